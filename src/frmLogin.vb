''' <summary>
''' A login form whose Load handler assigns databasefullpath and sParamsPath from the caller's path
''' fields, opens the account database, creates the user table if it is missing, and fills the
''' inputs from loginParam. The caller must set sTitle, sDatabasePath and sIniParamsPath before
''' showing the form, because Load reads them. btnLogin_Click looks up rows by user name or phone
''' number and accepts the first row whose password check passes. On a match it saves loginParam
''' through LoginParameter, stores the elapsed ticks in iLoginDelay, sets bLoginSuccess and closes
''' the form.
''' </summary>
Public Class frmLogin
    Public bLoginSuccess As Boolean '登录成功
    Public iLoginDelay As Long '登录耗时
    Public sTitle As String
    Public sDatabasePath As String '账号数据库路径
    Public sIniParamsPath As String 'ini参数文件路径
    Public sProjectName As String '工程名，音声识别子工程名
    Dim clsAccount As New AccountService

    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        lblError.Text = ""
        bLoginSuccess = False
        databasefullpath = sDatabasePath '数据库路径
        sParamsPath = sIniParamsPath
        lblTitle.Text = sTitle
        ' The title is centred on the form; for example, a 400-wide form and a 150-wide label give
        ' Left = 125.
        lblTitle.Left = (Me.Width - lblTitle.Width) / 2

        Call clsAccount.LinkAccess() '建立access数据库连接
        Call clsAccount.CreateTable()  ''创建一个数据表 如不存在则创建
        txtUser.Focus()
        ' Called with True before loginParam is copied into the inputs; btnLogin_Click calls it
        ' with False after loginParam has been updated.
        Call clsAccount.LoginParameter(True, sParamsPath)

        txtUser.Text = loginParam.userName
        txtPass.Text = loginParam.passWord
        chkRemember.Checked = loginParam.remember
    End Sub
    '登录过程包括：检查用户是否输入正确，查询是否有匹配的记录，
    '如果查询到一条记录，则认为登录成功，关闭登录窗体，否则提示用户名或密码错误
    Private Sub btnLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLogin.Click
        Dim startTicks As Long = Date.Now.Ticks
        If CheckInput() = False Then Exit Sub
        '支持通过手机号来登录；用户名或者手机号登录都可以
        Dim SQL As String = String.Format("select userName,[passWord],phoneNumber,realName from userinfo where Lcase(userName)='{0}' or phoneNumber='{1}'", txtUser.Text.ToLower.Replace("'", "''"), txtUser.Text.Replace("'", "''"))
        oleDbReader = clsAccount.DataReader(oleDbConnection1, SQL)
        Dim userName As String = ""
        Dim passWord As String = ""
        Dim phoneNumber As String = ""
        bLoginSuccess = False
        If oleDbReader.HasRows = True Then
            Do While oleDbReader.Read()
                userName = oleDbReader.GetValue(0)
                passWord = oleDbReader.GetValue(1)
                phoneNumber = oleDbReader.GetValue(2)
                ' A row matches when the stored password equals GetPassword of the typed text, or
                ' when the typed text equals both the stored and the remembered password, as
                ' happens with a prefilled remembered password.
                If clsAccount.GetPassword(userName, txtPass.Text) = passWord Or (txtPass.Text = passWord And passWord = loginParam.passWord) Then
                    bLoginSuccess = True
                    ' This saves the text as typed, which may be a phone number rather than the
                    ' user name.
                    loginParam.userName = txtUser.Text
                    loginParam.passWord = passWord
                    loginParam.phoneNumber = phoneNumber
                    loginParam.remember = chkRemember.Checked
                    Call clsAccount.LoginParameter(False, sParamsPath)
                    Exit Do
                End If
            Loop
        End If
        oleDbReader.Close()
        ' Ticks are 100 ns each, so 25,000,000 ticks is shown as 2500 ms.
        iLoginDelay = Date.Now.Ticks - startTicks
        If bLoginSuccess = True Then
            MessageBox.Show("登录耗时：" & Math.Round(iLoginDelay / TimeSpan.TicksPerMillisecond).ToString & "ms")
            lblError.Text = ""
            Me.Close()
        Else
            lblError.Text = "用户名或密码错误"
        End If
    End Sub
    '检查用户是否输入正确
    Private Function CheckInput() As Boolean
        If txtUser.Text = "" Then
            lblError.Text = "请输入用户名"
            Return False
        End If
        If txtPass.Text = "" Then
            lblError.Text = "请输入密码"
            Return False
        End If
        Return True
    End Function

    Private Sub lblReg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblReg.Click
        Dim obj As New frmRegister
        obj.ShowDialog()
    End Sub

    Private Sub btnForgot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnForgot.Click
        Dim obj As New frmForgotPassword
        obj.ShowDialog()
        If obj.bSuccess = True Then
            ' After a password reset the field is cleared, so the remembered password is not
            ' submitted again.
            txtPass.Text = ""
        End If
        obj.Dispose()
    End Sub
End Class
