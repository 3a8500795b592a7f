''' <summary>
''' Sets a new password for the account whose phone number the caller placed in phoneNumber, after
''' checking that it is 6 to 18 characters and matches the confirmation. bSuccess becomes True only
''' when the reset succeeds, so the caller can read it after the form closes.
''' </summary>
Public Class frmForgotChange
    Dim clsAccount As AccountService
    Public phoneNumber As String
    Public bSuccess As Boolean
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
    '*(建立时间)：2018.06.17
    '*(修改时间)：
    '*
    '******************************************************************************
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If CheckInput() = False Then
            Exit Sub
        End If
        ' A failed reset leaves the form open and bSuccess unchanged, so the user can retry.
        If clsAccount.ResetUserPassword(phoneNumber, Me.txtPassword.Text) = True Then
            MessageBox.Show("密码重置成功!", "信息提示")
            bSuccess = True
            Me.Close()
        Else
            MessageBox.Show("密码重置失败!", "信息提示")
        End If
    End Sub

#End Region

    Private Function CheckInput() As Boolean
        If String.IsNullOrEmpty(txtPassword.Text) = True Then
            MessageBox.Show("密码不能为空!", "信息提示")
            Return False
        End If
        ' The length limits are the same as on the change-password form: 6 and 18 characters are
        ' accepted.
        If txtPassword.Text.Length < 6 Or txtPassword.Text.Length > 18 Then
            MessageBox.Show("请输入6-18位密码!", "信息提示")
            Return False
        End If
        ' The confirmation must match exactly, including letter case.
        If txtPassword.Text <> txtPasswordsure.Text Then
            MessageBox.Show("确认密码输入不一致!", "信息提示")
            Return False
        End If
        Return True
    End Function


End Class
