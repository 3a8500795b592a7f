''' <summary>
''' Changes the signed-in user's password. The input is checked first. The old password is then
''' verified against every userinfo row whose name or phone matches loginParam.userName, and only
''' after that is the new password stored by phone number. Lookup and update both go through
''' AccountService, using the shared oleDbConnection1 and oleDbReader.
''' </summary>
Public Class frmChangePassword
    Dim clsAccount As AccountService
    Public Sub New()

        clsAccount = New AccountService
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。

    End Sub

#Region "按钮单击事件"
    '******************************************************************************
    '*
    '*(名    称)：Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    '*(作    用)：保存
    '*(建立时间)：2018.06.12
    '*(修改时间)：
    '*
    '******************************************************************************
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim qsql As String
        If CheckInput() = False Then
            Exit Sub
        End If
        ' Quotes are doubled so a name like O'Neil stays one literal, and the name is lowercased
        ' to match Lcase(userName).
        qsql = String.Format("select userName,[passWord],phoneNumber,realName from userinfo where Lcase(userName)='{0}' or phoneNumber='{1}'",
                             loginParam.userName.ToLower.Replace("'", "''"), loginParam.userName.Replace("'", "''"))
        oleDbReader = clsAccount.DataReader(oleDbConnection1, qsql)
        Dim sPasswordold, sdefaultUserName, sdefaultPassword As String
        Dim bOldPasswordMatched As Boolean = False
        sdefaultUserName = ""
        sdefaultPassword = ""
        If oleDbReader.HasRows = True Then
            ' Each returned row must match. If no rows come back, the flag stays False and the
            ' same error shows.
            While oleDbReader.Read()

                sdefaultUserName = oleDbReader.GetValue(0)
                sdefaultPassword = oleDbReader.GetValue(1)

                ' GetPassword is given the row's own user name, so each stored value is compared
                ' with the entered old password computed for that user.
                sPasswordold = clsAccount.GetPassword(sdefaultUserName, txtPasswordOld.Text)

                If sPasswordold <> sdefaultPassword Then
                    MessageBox.Show("原密码错误!")
                    oleDbReader.Close()
                    Exit Sub
                End If
                bOldPasswordMatched = True
            End While
        End If
        oleDbReader.Close()
        If Not bOldPasswordMatched Then
            MessageBox.Show("原密码错误!")
            Exit Sub
        End If
        ' The update is keyed on loginParam.phoneNumber, not on the rows read above.
        If clsAccount.ResetUserPassword(loginParam.phoneNumber, Me.txtPassword.Text) = True Then
            MessageBox.Show("修改密码成功!", "信息提示")

            Me.Close()
        Else
            MessageBox.Show("修改密码失败!", "信息提示")
        End If

    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

#End Region

    Private Function CheckInput() As Boolean
        If String.IsNullOrEmpty(txtPasswordOld.Text) = True Then
            MessageBox.Show("原密码不能为空!", "信息提示")
            Return False
        End If
        If String.IsNullOrEmpty(txtPassword.Text) = True Then
            MessageBox.Show("密码不能为空!", "信息提示")
            Return False
        End If
        ' Both bounds are inclusive: 6 or 18 characters pass, while 5 or 19 fail.
        If txtPassword.Text.Length < 6 Or txtPassword.Text.Length > 18 Then
            MessageBox.Show("请输入6-18位密码!", "信息提示")
            Return False
        End If
        If txtPassword.Text <> txtPasswordsure.Text Then
            MessageBox.Show("确认密码输入不一致!", "信息提示")
            Return False
        End If

        Return True
    End Function

End Class
