'******************************************************************************
'*
'* Stand-in for the Jet OLE DB provider (Microsoft.Jet.OLEDB.4.0) off Windows, where Mono has no OleDb.
'* Only the members that LoginDLL calls. The work is handed on to SQLite through Mono's own provider
'* (Mono.Data.Sqlite) on the file that the connection string's Data Source names, so that file is a
'* SQLite database. Compiled into LoginDLL only where the OS is not Windows (see LoginDLL.vbproj).
'*
'******************************************************************************
Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Connection As Common.DbConnection = Common.DbProviderFactories.GetFactory("Mono.Data.Sqlite").CreateConnection()

        Public Sub New(ByVal connectionString As String)
            Dim builder As New Common.DbConnectionStringBuilder With {.ConnectionString = connectionString}
            Connection.ConnectionString = "Data Source=" & builder("Data Source").ToString
        End Sub

        Public Sub Open()
            Connection.Open()
        End Sub

        Public Sub Close()
            Connection.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Command As Common.DbCommand
        Public ReadOnly Parameters As OleDbParameterCollection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            Command = connection.Connection.CreateCommand()
            Command.CommandText = sql.Replace("Lcase(", "lower(") 'Access的Lcase在SQLite中为lower
            Parameters = New OleDbParameterCollection(Command)
        End Sub

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Command.ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Return Command.ExecuteNonQuery()
        End Function
    End Class

    Public Class OleDbParameterCollection
        Private ReadOnly Command As Common.DbCommand

        Friend Sub New(ByVal command As Common.DbCommand)
            Me.Command = command
        End Sub

        '?参数按添加顺序绑定，名称不用
        Public Sub AddWithValue(ByVal parameterName As String, ByVal value As Object)
            Dim parameter As Common.DbParameter = Command.CreateParameter()
            parameter.Value = value
            Command.Parameters.Add(parameter)
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As Common.DbDataReader

        Friend Sub New(ByVal reader As Common.DbDataReader)
            Me.Reader = reader
        End Sub

        Public ReadOnly Property HasRows() As Boolean
            Get
                Return Reader.HasRows
            End Get
        End Property

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function GetValue(ByVal ordinal As Integer) As Object
            Return Reader.GetValue(ordinal)
        End Function

        Public Sub Close()
            Reader.Close()
        End Sub
    End Class

    Public Class OleDbDataAdapter
    End Class

End Namespace
