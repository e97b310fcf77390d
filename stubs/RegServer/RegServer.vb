' Stand-in for the registration server: an HttpListener on a loopback prefix (first argument, default
' http://127.0.0.1:8765/) that refuses every registration: GET /reg?soft=..&mc=..&com=..&sn=.. answers 200 with
' the plain body REFUSED, any other path 404. Tests start it in-process: New RegServer.RegServer().Start(prefix).
Public Class RegServer
    Private S_Listener As HttpListener

    Public Sub Start(Optional ByVal prefix As String = "http://127.0.0.1:8765/")
        S_Listener = New HttpListener()
        S_Listener.Prefixes.Add(prefix)
        S_Listener.Start()
        Dim t As New Thread(AddressOf Serve)
        t.IsBackground = True
        t.Start(S_Listener)
    End Sub

    Private Sub Serve(ByVal listener As Object)
        Dim l As HttpListener = listener
        While l.IsListening
            Try
                Dim ctx As HttpListenerContext = l.GetContext()
                Dim isReg As Boolean = ctx.Request.Url.AbsolutePath = "/reg"
                Dim body As Byte() = Text.Encoding.UTF8.GetBytes(If(isReg, "REFUSED", "Not Found"))
                ctx.Response.StatusCode = If(isReg, 200, 404)
                ctx.Response.ContentType = "text/plain; charset=utf-8"
                ctx.Response.ContentLength64 = body.Length
                ctx.Response.OutputStream.Write(body, 0, body.Length)
                ctx.Response.Close()
            Catch ex As Exception
            End Try
        End While
    End Sub

    Public Sub [Stop]()
        If S_Listener IsNot Nothing Then S_Listener.Close()
        S_Listener = Nothing
    End Sub
End Class

Module Program
    Sub Main(ByVal args As String())
        Dim prefix As String = If(args.Length > 0, args(0), "http://127.0.0.1:8765/")
        Dim server As New RegServer()
        server.Start(prefix)
        Console.WriteLine("RegServer listening on " & prefix)
        Thread.Sleep(Timeout.Infinite)
    End Sub
End Module
