<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

'One test for each feature of the library, through AuthenticationService and the forms as a host meets them.
Public Class LoginTests
    ''' <summary>
    ''' xUnit makes a new instance for each test, so every test gets its own empty temp folder with
    ''' no database or ini file yet.
    ''' </summary>
    Private ReadOnly folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid.ToString)).FullName
    Private ReadOnly databasePath As String = IO.Path.Combine(folder, "users.mdb")
    Private ReadOnly iniPath As String = IO.Path.Combine(folder, "params.ini")

    Private Sub AddUsers()
        ' Set before LinkAccess because the connection string is built from it; it is the same
        ' file that Login later receives.
        databasefullpath = databasePath
        Dim account As New AccountService
        account.LinkAccess()
        account.CreateTable()
        ' Bob's phone 13900000002 and Alice's 13800000001 recur below, in phone sign-in, in the
        ' taken-phone check during registration and in the SMS reset.
        account.AddUser("Bob", "Bob B", "13900000002", "bobpass1")
        account.AddUser("Alice", "Alice A", "13800000001", "alice01")
    End Sub

    Private Function Login(ByVal driver As Driver) As Boolean
        ' Login blocks in its modal form, so it runs inside Driver.Run, whose timer carries out
        ' the queued steps meanwhile.
        Return driver.Run(Function() New AuthenticationService().Login(databasePath, iniPath, "Title"))
    End Function

    Private Function SignInStep(ByVal user As String, ByVal password As String, Optional ByVal remember As Boolean = False) As Action(Of frmLogin)
        Return Sub(f)
                   f.txtUser.Text = user
                   f.txtPass.Text = password
                   f.chkRemember.Checked = remember
                   f.btnLogin.PerformClick()
               End Sub
    End Function

    Private Function SignIn(ByVal user As String, ByVal password As String, Optional ByVal remember As Boolean = False) As Driver
        Return New Driver().On(SignInStep(user, password, remember))
    End Function

    'A sign-in that must fail: returns the error that the form shows.
    Private Function SignInError(ByVal user As String, ByVal password As String) As String
        Dim errorText As String = Nothing
        ' The failed click leaves frmLogin on top, so the second step runs on the next tick, reads
        ' the error label and closes the form; Login then has to return False.
        Assert.False(Login(SignIn(user, password).On(Of frmLogin)(Sub(f)
                                                                        errorText = f.lblError.Text
                                                                        f.Close()
                                                                    End Sub)))
        Return errorText
    End Function

    <Fact>
    Public Sub AddNumbersReturnsTheSum()
        Assert.Equal(5, New AuthenticationService().AddNumbers(2, 3))
    End Sub

    <Fact>
    Public Sub LoginSignsInByUserNameInAnyCaseOrByPhone()
        AddUsers()
        ' "ALICE" matches the stored "Alice" because the name lookup ignores case; the only
        ' message box is the timing notice.
        Dim driver As Driver = SignIn("ALICE", "alice01")
        Assert.True(Login(driver))
        Assert.StartsWith("登录耗时：", driver.Messages.Single)
        Assert.True(Login(SignIn("13900000002", "bobpass1")))
        ' The stored hash typed as a password must be refused, since the typed text gets hashed
        ' again.
        Assert.Equal("用户名或密码错误", SignInError("bob", New AccountService().GetPassword("Bob", "bobpass1")))
    End Sub

    <Fact>
    Public Sub LoginShowsErrorsAndReturnsFalseWhenClosed()
        Dim driver As New Driver
        driver.On(Of frmLogin)(Sub(f)
                                   ' The title is expected centred: Left = CInt((Width -
                                   ' lblTitle.Width) / 2), and CInt rounds halves to even, so
                                   ' widths of 400 and 151 give 124.
                                   Assert.Equal(CInt((f.Width - f.lblTitle.Width) / 2), f.lblTitle.Left)
                                   ' The three clicks check the errors in order: missing name,
                                   ' missing password, then unknown credentials.
                                   f.btnLogin.PerformClick()
                                   Assert.Equal("请输入用户名", f.lblError.Text)
                                   f.txtUser.Text = "nobody"
                                   f.btnLogin.PerformClick()
                                   Assert.Equal("请输入密码", f.lblError.Text)
                                   f.txtPass.Text = "secret1"
                                   f.btnLogin.PerformClick()
                                   Assert.Equal("用户名或密码错误", f.lblError.Text)
                                   f.Close()
                               End Sub)
        Assert.False(Login(driver))
    End Sub

    <Fact>
    Public Sub RememberPasswordFillsTheNextLoginOnlyWhenTicked()
        AddUsers()
        ' Ticking remember makes the next form open prefilled.
        Assert.True(Login(SignIn("bob", "bobpass1", True)))
        Dim driver As New Driver
        driver.On(Of frmLogin)(Sub(f)
                                   Assert.Equal("bob", f.txtUser.Text)
                                   Assert.True(f.chkRemember.Checked)
                                   f.chkRemember.Checked = False
                                   ' Signing in with remember unticked rewrites the saved state,
                                   ' so the third login still gets the name but an empty password.
                                   f.btnLogin.PerformClick()
                               End Sub)
        Assert.True(Login(driver))
        driver = New Driver().On(Of frmLogin)(Sub(f)
                                                  Assert.Equal("bob", f.txtUser.Text)
                                                  Assert.Equal("", f.txtPass.Text)
                                                  f.Close()
                                              End Sub)
        Assert.False(Login(driver))
    End Sub

    Private Function Register(ByVal user As String, ByVal phone As String, ByVal password As String, ByVal passwordsure As String) As Action(Of frmRegister)
        Return Sub(f)
                   f.txtUserName.Text = user
                   f.txtRealName.Text = "Real " & user
                   f.txtPhoneNumber.Text = phone
                   f.txtPassword.Text = password
                   f.txtPasswordsure.Text = passwordsure
                   f.btnSave.PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub RegisteredUserSignsInByUserNameAndPhone()
        Dim driver As New Driver
        ' A label has no PerformClick, so Driver.Click raises its click event. After registration
        ' closes, frmLogin is on top again and signs in as "Carol", whatever the case.
        driver.On(Of frmLogin)(Sub(f) Driver.Click(f.lblReg)).On(Register("carol", "13700000003", "carol01", "carol01")) _
              .On(SignInStep("Carol", "carol01"))
        Assert.True(Login(driver))
        ' First, not Single: the sign-in adds its timing notice after the registration message.
        Assert.Equal("注册成功!", driver.Messages.First)
        Assert.True(Login(SignIn("13700000003", "carol01")))
    End Sub

    <Fact>
    Public Sub RegisterRefusesBadInputAndTakenPhoneOrName()
        AddUsers()
        Dim driver As New Driver
        ' A refused save keeps the same frmRegister open, so each Register step refills it: a
        ' 10-digit phone, a 4-character password, a mismatched confirmation, Alice's phone, then
        ' "BOB" against the stored "Bob".
        driver.On(Of frmLogin)(Sub(f) Driver.Click(f.lblReg)) _
              .On(Register("dave", "1370000000", "dave01", "dave01")) _
              .On(Register("dave", "13700000004", "dave", "dave")) _
              .On(Register("dave", "13700000004", "dave01", "dave02")) _
              .On(Register("dave", "13800000001", "dave01", "dave01")) _
              .On(Register("BOB", "13700000004", "dave01", "dave01")) _
              .On(Of frmRegister)(Sub(f) f.btnCancel.PerformClick()) _
              .On(Of frmLogin)(Sub(f) f.Close())
        Assert.False(Login(driver))
        Assert.Equal({"请输入正确手机号!", "请输入6-18位密码!", "确认密码输入不一致!", "该手机号已注册过!", "该用户名已存在!"}, driver.Messages)
    End Sub

    <Fact>
    Public Sub ForgotPasswordResetsByPhoneWithTheTextedCode()
        AddUsers()
        ' Port 0 lets the OS pick a free port; the probe is stopped so the gateway process can
        ' bind it.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim port As Integer = CType(probe.LocalEndpoint, Net.IPEndPoint).Port
        probe.Stop()
        Dim outbox As String = IO.Path.Combine(folder, "outbox.txt")
        ' This is the gateway key that SendSMS reads; ReadAllLines also splits on a bare line
        ' feed.
        IO.File.WriteAllText(iniPath, "[SMS]" & vbLf & "gateway=http://127.0.0.1:" & port & "/" & vbLf)
        Dim gateway As Process = Process.Start(New ProcessStartInfo("mono", "SmsGateway.exe " & port & " """ & outbox & """") With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = AppDomain.CurrentDomain.BaseDirectory})
        Dim driver As New Driver
        Try
            ' Waits for the gateway's startup line so its listener is up before any code is sent.
            gateway.StandardOutput.ReadLine() '网关已启动
            driver.On(Of frmLogin)(Sub(f)
                                       ' A typed password that should be gone once the reset
                                       ' returns to the login form.
                                       f.txtPass.Text = "typed"
                                       Driver.Click(f.btnForgot)
                                   End Sub) _
                  .On(Of frmForgotPassword)(Sub(f)
                                                f.txtPhoneNumber.Text = "13700000009"
                                                ' An unregistered phone is refused and sends
                                                ' nothing. Bob's phone then sends a code, and
                                                ' editing the phone and clicking again sends a
                                                ' second one, so the outbox holds two lines and the
                                                ' later code counts.
                                                f.btnCode.PerformClick()
                                                f.txtPhoneNumber.Text = "13900000002"
                                                f.btnCode.PerformClick()
                                                f.txtPhoneNumber.Text = "1390000000"
                                                f.txtPhoneNumber.Text = "13900000002"
                                                f.btnCode.PerformClick()
                                            End Sub) _
                  .Until(Of frmForgotPassword)(Function(f) f.btnCode.Text.EndsWith("s")) _
                  .On(Of frmForgotPassword)(Sub(f)
                                                Dim sms As String() = IO.File.ReadAllLines(outbox)
                                                Assert.Equal(2, sms.Length)
                                                Assert.StartsWith("13900000002" & vbTab, sms(1))
                                                ' SendSMS puts the code at the end of the text, so
                                                ' its 6 digits are the line's last characters.
                                                f.txtCode.Text = Right(sms(1), 6)
                                                Assert.Equal("验证通过", f.btnCode.Text)
                                                f.btnOK.PerformClick()
                                            End Sub) _
                  .On(Of frmForgotChange)(Sub(f)
                                              f.txtPassword.Text = "newpass1"
                                              f.txtPasswordsure.Text = "newpass2"
                                              f.btnSave.PerformClick()
                                              f.txtPasswordsure.Text = "newpass1"
                                              ' The mismatched confirmation is refused first; the
                                              ' matching one resets the password.
                                              f.btnSave.PerformClick()
                                          End Sub) _
                  .On(Of frmLogin)(Sub(f)
                                       Assert.Equal("", f.txtPass.Text)
                                       f.Close()
                                   End Sub)
            Assert.False(Login(driver))
        Finally
            ' Killed in Finally so the gateway never outlives a failing test.
            gateway.Kill()
        End Try
        Assert.Equal({"该手机号未注册过!", "确认密码输入不一致!", "密码重置成功!"}, driver.Messages)
        Assert.True(Login(SignIn("bob", "newpass1")))
        Assert.Equal("用户名或密码错误", SignInError("bob", "bobpass1"))
    End Sub

    <Fact>
    Public Sub ChangePasswordChecksTheOldOneThenTheNewOneSignsIn()
        AddUsers()
        Assert.True(Login(SignIn("13900000002", "bobpass1")))
        Dim driver As New Driver
        driver.On(Of frmChangePassword)(Sub(f)
                                            ' Fields persist between clicks. The 3-character "new"
                                            ' is refused before the old password is checked, then
                                            ' a wrong old password is refused, then the stored
                                            ' hash typed as the old one, and finally the right one
                                            ' succeeds.
                                            f.txtPasswordOld.Text = "bobpass1"
                                            f.txtPassword.Text = "new"
                                            f.txtPasswordsure.Text = "new"
                                            f.btnSave.PerformClick()
                                            f.txtPasswordOld.Text = "wrong01"
                                            f.txtPassword.Text = "newpass1"
                                            f.txtPasswordsure.Text = "newpass1"
                                            f.btnSave.PerformClick()
                                            f.txtPasswordOld.Text = New AccountService().GetPassword("Bob", "bobpass1")
                                            f.btnSave.PerformClick()
                                            f.txtPasswordOld.Text = "bobpass1"
                                            f.btnSave.PerformClick()
                                        End Sub)
        ' The change dialog is shown directly, as a host does after a successful login.
        driver.Run(Function() New frmChangePassword().ShowDialog())
        Assert.Equal({"请输入6-18位密码!", "原密码错误!", "原密码错误!", "修改密码成功!"}, driver.Messages)
        Assert.True(Login(SignIn("Bob", "newpass1")))
        Assert.Equal("用户名或密码错误", SignInError("Bob", "bobpass1"))
    End Sub
End Class
