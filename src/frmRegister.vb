''' <summary>
''' Registration dialog: Save runs CheckInput, which shows the first rule that fails in a message
''' box and keeps the form open, then asks AccountService.ExistsUser whether the phone or name is
''' taken. Only when every check passes does it call AddUser, report success and close. Cancel
''' closes without writing.
''' </summary>
Public Class frmRegister
    Dim clsAccount As AccountService
    Public Sub New()

        clsAccount = New AccountService
        ' 此调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化代码
    End Sub
#Region "按钮单击事件"
    '******************************************************************************
    '*
    '*(名    称)：Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
    '*(作    用)：取消
    '*
    '******************************************************************************
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    '******************************************************************************
    '*
    '*(名    称)：Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
    '*(作    用)：注册
    '*
    '******************************************************************************
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If CheckInput() = False Then
            Exit Sub
        End If
        ' Fields are stored untrimmed and the name keeps its case, which GetPassword hashes into
        ' the stored password.
        clsAccount.AddUser(txtUserName.Text, txtRealName.Text, txtPhoneNumber.Text, txtPassword.Text)
        MessageBox.Show("注册成功!", "信息提示")
        Me.Close()
    End Sub

#End Region

    Private Function CheckInput() As Boolean
        If Trim(txtUserName.Text) = "" Then
            MessageBox.Show("用户名不能为空!", "信息提示")
            Return False
        End If
        ' Exactly 11 characters are required, but digits are not checked; "1370000000" (10
        ' characters) is refused.
        If Trim(txtPhoneNumber.Text) = "" Or txtPhoneNumber.Text.Length <> 11 Then
            MessageBox.Show("请输入正确手机号!", "信息提示")
            Return False
        End If
        If String.IsNullOrEmpty(txtPassword.Text) = True Then
            MessageBox.Show("密码不能为空!", "信息提示")
            Return False
        End If
        ' The range is 6 to 18 inclusive: "dave" (4) fails and "dave01" (6) passes.
        If txtPassword.Text.Length < 6 Or txtPassword.Text.Length > 18 Then
            MessageBox.Show("请输入6-18位密码!", "信息提示")
            Return False
        End If
        If txtPassword.Text <> txtPasswordsure.Text Then
            MessageBox.Show("确认密码输入不一致!", "信息提示")
            Return False
        End If
        Dim existsValue As String = ""
        ' A result of 0 falls through to True; a taken phone is reported before a taken name
        ' because ExistsUser checks the phone first.
        Select Case clsAccount.ExistsUser(txtUserName.Text, txtPhoneNumber.Text, existsValue)
            Case 1
                MessageBox.Show("该手机号已注册过!", "信息提示")
                Return False
            Case 2
                MessageBox.Show("该用户名已存在!", "信息提示")
                Return False
        End Select
        Return True
    End Function

End Class
