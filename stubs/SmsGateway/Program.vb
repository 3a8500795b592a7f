'******************************************************************************
'*
'* Stand-in for the SMS gateway that AccountService.SendSMS calls: no message leaves this machine.
'* Usage: mono SmsGateway.exe port [outbox]
'* It listens on http://127.0.0.1:port/ and writes each message it receives (?phone=...&text=...)
'* as "phone<TAB>text" to its console and to the outbox file (default outbox.txt).
'*
'******************************************************************************
Module Program
    Sub Main(ByVal args As String())
        Dim outbox As String = If(args.Length > 1, args(1), "outbox.txt")
        Dim listener As New Net.HttpListener
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("SMS gateway on http://127.0.0.1:" & args(0) & "/, outbox " & outbox)
        Do
            Dim context As Net.HttpListenerContext = listener.GetContext()
            Dim message As String = context.Request.QueryString("phone") & vbTab & context.Request.QueryString("text")
            Console.WriteLine(message)
            IO.File.AppendAllText(outbox, message & Environment.NewLine)
            context.Response.Close()
        Loop
    End Sub
End Module
