''' <summary>
''' Runs an SMS password reset: the code button confirms the number is registered, requests a code
''' from CreateValidateCode(6), sends it and starts a countdown, typing in the code box marks a
''' match in the button caption, and OK re-validates before opening the change dialog. The handlers
''' share sendCode, sendPhone and sendTime, and editing the phone number clears them, so a code only
''' counts for the number it was sent to.
''' </summary>
Public Class frmForgotPassword 

    Dim sendCode As String = ""
    Dim sendPhone As String = ""
    Dim sendTime As Integer = 0

    Dim duration As Integer = 3000 '默认设置
    ''' <summary>
    ''' Set to True only when the change dialog reports success, so callers can read it after this
    ''' form closes.
    ''' </summary>
    Public bSuccess As Boolean
    Private clsAccount As New AccountService


    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
       
        Me.Close()

    End Sub

    ''' <summary>
    ''' Checks stop at the first failure; verification is read from btnCode's caption, which
    ''' txtCode_TextChanged sets.
    ''' </summary>
    Private Function CheckInput() As Boolean
        If Trim(txtPhoneNumber.Text) = "" Then
            MessageBox.Show("手机号不能为空!", "信息提示")
            Return False
        End If
        ' Only the length is checked, so any 11 characters pass.
        If txtPhoneNumber.Text.Length <> 11 Then
            MessageBox.Show("请输入正确手机号!", "信息提示")
            Return False
        End If
        If txtPhoneNumber.Text <> sendPhone Then
            MessageBox.Show("该手机号与验证码发送手机不一致!", "信息提示")
            Return False
        End If

        If Trim(txtCode.Text) = "" Then
            MessageBox.Show("验证码不能为空!", "信息提示")
            Return False
        End If

        If sendTime < 0 Then
            MessageBox.Show("验证码已过期，请重新获取!", "信息提示")
            Return False
        End If

        If Trim(btnCode.Text) <> "验证通过" Then
            MessageBox.Show("验证码输入错误!", "信息提示")
            Return False
        End If

       
        Dim existsValue As String = ""
        ' Any return value other than 1 counts as an unregistered number.
        Dim iExists As Integer = clsAccount.ExistsUser(loginParam.userName, txtPhoneNumber.Text, existsValue)
        If iExists <> 1 Then
            MessageBox.Show("该手机号未注册过!", "信息提示")
            Return False
        End If
        Return True
    End Function

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If CheckInput() = True Then
            Dim FrmChangePwd As New frmForgotChange
            FrmChangePwd.phoneNumber = txtPhoneNumber.Text
            FrmChangePwd.ShowDialog()

            ' This form closes whether or not the change succeeded.
            If FrmChangePwd.bSuccess Then
                Me.bSuccess = True
            End If

            FrmChangePwd.Dispose()

            Me.Close()
        End If

       
    End Sub

    '发送短信验证码
    Private Sub btnCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCode.Click
        If Trim(txtPhoneNumber.Text) = "" Or txtPhoneNumber.Text.Length <> 11 Then
            MessageBox.Show("请输入正确的手机号", "信息提示")
            Exit Sub
        End If

        Dim existsValue As String = ""
        Dim iExists As Integer = clsAccount.ExistsUser(loginParam.userName, txtPhoneNumber.Text, existsValue)
        If iExists <> 1 Then
            MessageBox.Show("该手机号未注册过!", "信息提示")
            Exit Sub
        End If

        ' Refuses a resend while a countdown is still running.
        If tm_vcode.Enabled = True Or sendTime > 0 Then
            Exit Sub
        End If


        ' Countdown of 120 ticks; after the first tick the caption reads "119s".
        sendTime = 2 * 60
        sendPhone = txtPhoneNumber.Text
        tm_vcode.Enabled = True
        sendCode = clsAccount.CreateValidateCode(6)

        '短信发送验证码
        AccountService.SendSMS(txtPhoneNumber.Text, sendCode)
    End Sub

    Private Sub tm_vcode_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tm_vcode.Tick
        If sendTime > 0 Then
            sendTime -= 1
            btnCode.Text = sendTime.ToString & "s"
        Else
            ' Reached once the count is zero: stops the timer and clears sendCode, so the old code
            ' no longer matches.
            tm_vcode.Enabled = False
            btnCode.Text = "验证码"
            sendCode = ""
        End If
    End Sub

    Private Sub txtCode_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCode.TextChanged
        If txtCode.Text = sendCode And txtPhoneNumber.Text <> "" And txtPhoneNumber.Text = sendPhone Then
            '验证通过
            tm_vcode.Enabled = False
            btnCode.Text = "验证通过"
        Else
            If tm_vcode.Enabled = False Then
                btnCode.Text = "验证码"
            End If
        End If


    End Sub

    Private Sub txtPhoneNumber_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPhoneNumber.TextChanged
        ' Any edit to the number discards the pending code and countdown.
        tm_vcode.Enabled = False
        btnCode.Text = "验证码"
        sendTime = 0
        sendCode = ""
    End Sub
End Class
