' Stand-in for the web sign-in service that the login screen (AddAccount) posts to; the real
' service can't be reached here. It answers a form POST with opt=1 "success" when logusrnm and
' logpass match an account of the accounts file (one user:password a line), and "failed" otherwise.
' Usage: mono SignIn.exe ADDRESS PORT ACCOUNTS_FILE
Public Module SignIn
    Sub Main(args As String())
        Start(args(0), CInt(args(1)), args(2))
        Console.WriteLine("Sign-in stand-in listening on http://" & args(0) & ":" & args(1) & "/")
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub

    Public Function Start(address As String, port As Integer, accountsFile As String) As HttpListener
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://" & address & ":" & port & "/")
        listener.Start()
        Dim worker As New Threading.Thread(Sub() Serve(listener, accountsFile)) With {.IsBackground = True}
        worker.Start()
        Return listener
    End Function

    Private Sub Serve(listener As HttpListener, accountsFile As String)
        While listener.IsListening
            Dim context As HttpListenerContext
            Try
                context = listener.GetContext()
            Catch ex As Exception When Not listener.IsListening
                Return
            End Try
            Dim form As New Dictionary(Of String, String)
            Using reader As New StreamReader(context.Request.InputStream)
                For Each pair In reader.ReadToEnd().Split("&"c)
                    Dim parts = pair.Split({"="c}, 2)
                    If parts.Length = 2 Then form(parts(0)) = Uri.UnescapeDataString(parts(1).Replace("+", " "))
                Next
            End Using
            Dim user As String = "", pass As String = "", opt As String = ""
            form.TryGetValue("logusrnm", user)
            form.TryGetValue("logpass", pass)
            form.TryGetValue("opt", opt)
            Dim known = File.ReadAllLines(accountsFile).Contains(user & ":" & pass)
            Dim reply = Text.Encoding.UTF8.GetBytes(If(opt = "1" AndAlso known, "success", "failed"))
            context.Response.OutputStream.Write(reply, 0, reply.Length)
            context.Response.Close()
        End While
    End Sub
End Module
