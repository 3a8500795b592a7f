''' <summary>
''' Adds two integers, and shows a login form modally with the given database path, settings path
''' and title, returning the form's success flag.
''' </summary>
Public Class AuthenticationService
    Public Function AddNumbers(ByVal Number1 As Integer, ByVal Number2 As Integer) As Integer
        Return Number1 + Number2
    End Function

    Public Function Login(ByVal databasepath As String, ByVal sIniParamsPath As String, ByVal sTitle As String) As Boolean
        Dim frmLogin As frmLogin
        frmLogin = New frmLogin
        frmLogin.sDatabasePath = databasepath
        frmLogin.sIniParamsPath = sIniParamsPath
        frmLogin.sTitle = sTitle
        ' ShowDialog blocks until the form closes, so the flag is final when it is read.
        frmLogin.ShowDialog()
        frmLogin.Dispose()
        If frmLogin.bLoginSuccess Then
            Return True
        Else
            Return False
        End If
    End Function

End Class
