' Stand-in for the registration server, a licence server that can't be had here.
' It refuses every check, naming the system code and the user code that it received.
Imports System.Net
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim listener As New HttpListener()
        listener.Prefixes.Add(If(args.Length > 0, args(0), "http://localhost:8085/"))
        listener.Start()
        Do
            Dim context = listener.GetContext()
            Dim query = context.Request.QueryString
            Dim answer = Encoding.UTF8.GetBytes("Registration refused: system " & query("sysdep") & ", user " & query("uscode"))
            context.Response.ContentType = "text/plain; charset=utf-8"
            context.Response.OutputStream.Write(answer, 0, answer.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
