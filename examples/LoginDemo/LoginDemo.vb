'Example host of LoginDLL: LoginDemo.exe databasePath iniParamsPath title
Module LoginDemo
    <STAThread()>
    Sub Main(ByVal args As String())
        Dim signedIn As Boolean = New LoginDLL.AuthenticationService().Login(args(0), args(1), args(2))
        Console.WriteLine("Login: " & signedIn)
        If signedIn Then
            '登录后主程序提供修改密码
            Dim frmChange As New LoginDLL.frmChangePassword
            frmChange.ShowDialog()
        End If
    End Sub
End Module
