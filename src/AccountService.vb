'账号数据库（userinfo表）、登录参数文件与短信验证码
Public Class AccountService
    ''' <summary>
    ''' Shared so all CreateValidateCode calls draw from one sequence; Random instances created in
    ''' quick succession can share a seed.
    ''' </summary>
    Private Shared ReadOnly random As New Random

    '******************************************************************************
    '*
    '*(名    称)：Public Sub LinkAccess()
    '*(作    用)：建立access数据库连接，数据库为databasefullpath
    '*
    '******************************************************************************
    Public Sub LinkAccess()
        ' databasefullpath must be set first. This opens the connection that every NewCommand
        ' uses, so LinkAccess must run before CreateTable, AddUser, ExistsUser or
        ' ResetUserPassword.
        strConnect = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & databasefullpath
        oleDbConnection1 = New OleDb.OleDbConnection(strConnect)
        oleDbConnection1.Open()
    End Sub

    '创建用户表userinfo，已存在则保留原表及记录
    Public Sub CreateTable()
        ' Any failure is swallowed, so an existing userinfo table keeps its rows.
        Try
            NewCommand("create table userinfo (userName text(50), [passWord] text(50), phoneNumber text(20), realName text(50))").ExecuteNonQuery()
        Catch ex As Exception
            '表已存在
        End Try
    End Sub

    Public Function DataReader(ByVal connection As OleDb.OleDbConnection, ByVal sql As String) As OleDb.OleDbDataReader
        Return New OleDb.OleDbCommand(sql, connection).ExecuteReader()
    End Function

    '******************************************************************************
    '*
    '*(名    称)：Public Sub LoginParameter(ByVal bRead As Boolean, ByVal path As String)
    '*(作    用)：bRead为True时从ini参数文件读取loginParam，为False时写入；不记住密码时不保存密码
    '*
    '******************************************************************************
    Public Sub LoginParameter(ByVal bRead As Boolean, ByVal path As String)
        If bRead Then
            loginParam.userName = ReadIni(path, "Login", "userName")
            loginParam.passWord = ReadIni(path, "Login", "passWord")
            ' A missing file or key reads as "", which gives empty fields and remember False; only
            ' the text "True", which Boolean.ToString writes below, turns it on.
            loginParam.remember = ReadIni(path, "Login", "remember") = "True"
        Else
            WriteIni(path, "Login", "userName", loginParam.userName)
            ' With remember off the password is written empty, so the next read prefills only the
            ' user name.
            WriteIni(path, "Login", "passWord", If(loginParam.remember, loginParam.passWord, ""))
            WriteIni(path, "Login", "remember", loginParam.remember.ToString)
        End If
    End Sub

    '保存的密码：用户名与密码的MD5
    Public Function GetPassword(ByVal userName As String, ByVal password As String) As String
        ' The name is hashed together with the password, so case matters: "Bob"+"bobpass1" and
        ' "bob"+"bobpass1" differ, and callers must pass the name as stored.
        Dim hash As Byte() = Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(userName & password))
        Return BitConverter.ToString(hash).Replace("-", "")
    End Function

    '按手机号重置密码，成功返回True
    Public Function ResetUserPassword(ByVal phoneNumber As String, ByVal password As String) As Boolean
        ' The stored name is fetched first because the new hash depends on it; an unknown phone
        ' returns False without writing.
        Dim userName As String = FirstValue("select userName from userinfo where phoneNumber=?", phoneNumber)
        If userName Is Nothing Then Return False
        Return NewCommand("update userinfo set [passWord]=? where phoneNumber=?", GetPassword(userName, password), phoneNumber).ExecuteNonQuery() > 0
    End Function

    '手机号已注册返回1，仅用户名已存在返回2，都不存在返回0；existsValue为查到的用户名
    Public Function ExistsUser(ByVal userName As String, ByVal phoneNumber As String, ByRef existsValue As String) As Integer
        ' The phone is checked first: when both phone and name are taken the result is 1, and
        ' existsValue is the name registered to that phone.
        existsValue = FirstValue("select userName from userinfo where phoneNumber=?", phoneNumber)
        If existsValue IsNot Nothing Then Return 1
        ' Both sides are lowercased, so "BOB" finds "Bob" and gives 2; appending "" turns a
        ' Nothing name into an empty string.
        existsValue = FirstValue("select userName from userinfo where Lcase(userName)=?", LCase(userName & ""))
        If existsValue IsNot Nothing Then Return 2
        Return 0
    End Function

    '注册新用户
    Public Sub AddUser(ByVal userName As String, ByVal realName As String, ByVal phoneNumber As String, ByVal password As String)
        NewCommand("insert into userinfo (userName,[passWord],phoneNumber,realName) values (?,?,?,?)", userName, GetPassword(userName, password), phoneNumber, realName).ExecuteNonQuery()
    End Sub

    '生成length位数字验证码
    Public Function CreateValidateCode(ByVal length As Integer) As String
        Dim code As String = ""
        ' Each digit is drawn separately from 0 to 9 and kept as text, so leading zeros survive; a
        ' length of 0 gives "".
        For i As Integer = 1 To length
            code &= random.Next(10).ToString
        Next
        Return code
    End Function

    '******************************************************************************
    '*
    '*(名    称)：Public Shared Sub SendSMS(ByVal phoneNumber As String, ByVal code As String)
    '*(作    用)：通过短信网关发送验证码，网关地址为ini参数文件[SMS]节的gateway
    '*
    '******************************************************************************
    Public Shared Sub SendSMS(ByVal phoneNumber As String, ByVal code As String)
        Using client As New Net.WebClient
            ' The gateway is read from the [SMS] section on each call. Both query values are
            ' escaped, and the code ends the text, so it is the message's last characters.
            client.DownloadString(ReadIni(sParamsPath, "SMS", "gateway") & "?phone=" & Uri.EscapeDataString(phoneNumber) & "&text=" & Uri.EscapeDataString("您的验证码是" & code))
        End Using
    End Sub

    Private Function NewCommand(ByVal sql As String, ByVal ParamArray values() As Object) As OleDb.OleDbCommand
        Dim command As New OleDb.OleDbCommand(sql, oleDbConnection1)
        ' Values bind by position to the ? placeholders, so their count and order must match the
        ' SQL.
        For Each value As Object In values
            command.Parameters.AddWithValue("?", value)
        Next
        Return command
    End Function

    '查询结果第一行第一列，无记录返回Nothing
    Private Function FirstValue(ByVal sql As String, ByVal ParamArray values() As Object) As Object
        Dim reader As OleDb.OleDbDataReader = NewCommand(sql, values).ExecuteReader()
        ' Only the first row is read; the reader is closed before returning so none stays open on
        ' the connection.
        FirstValue = If(reader.Read(), reader.GetValue(0), Nothing)
        reader.Close()
    End Function

    'ini文件读写：[section] key=value
    Private Shared Function ReadIni(ByVal path As String, ByVal section As String, ByVal key As String) As String
        If Not IO.File.Exists(path) Then Return ""
        Dim inSection As Boolean = False
        For Each line As String In IO.File.ReadAllLines(path)
            If line.Trim.StartsWith("[") Then
                inSection = line.Trim = "[" & section & "]"
            ElseIf inSection And line.Split("="c)(0).Trim = key Then
                Return line.Substring(line.IndexOf("=") + 1).Trim
            End If
        Next
        Return ""
    End Function

    Private Shared Sub WriteIni(ByVal path As String, ByVal section As String, ByVal key As String, ByVal value As String)
        Dim lines As New List(Of String)
        If IO.File.Exists(path) Then lines.AddRange(IO.File.ReadAllLines(path))
        Dim i As Integer = lines.FindIndex(Function(line) line.Trim = "[" & section & "]")
        If i < 0 Then
            lines.Add("[" & section & "]")
            i = lines.Count - 1
        End If
        i += 1
        ' The scan stops at the next header or at a line with this key, which is then replaced;
        ' otherwise the pair goes at the end of the section. Example: writing userName to a file
        ' holding [SMS] and gateway appends [Login] at index 2 and inserts the pair at 3.
        Do While i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[") AndAlso lines(i).Split("="c)(0).Trim <> key
            i += 1
        Loop
        If i < lines.Count AndAlso Not lines(i).Trim.StartsWith("[") Then lines.RemoveAt(i)
        lines.Insert(i, key & "=" & value)
        IO.File.WriteAllLines(path, lines)
    End Sub
End Class
