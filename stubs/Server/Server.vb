' Stand-in for the program's server, which these machines can't reach. Usage: Server PORT
' An HttpListener on 127.0.0.1 that answers geturl.php?version=free with the link of the stand-in
' installer that it serves itself, any other version (a registration key) with incorrect_key, since it
' stands in for a licence server and refuses every key, and GET / with 200.
Imports System.Net

Public Module Program
    Sub Main(args As String())
        Dim prefix As String = "http://127.0.0.1:" & args(0) & "/"
        Dim installer As Byte() = IO.File.ReadAllBytes(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Installer.exe"))
        Dim listener As New HttpListener
        listener.Prefixes.Add(prefix)
        listener.Start()
        Do
            Dim context As HttpListenerContext = listener.GetContext()
            Dim body As Byte() = {}
            Select Case context.Request.Url.AbsolutePath
                Case "/software/keylock/geturl.php"
                    body = Text.Encoding.UTF8.GetBytes(If(context.Request.QueryString("version") = "free", prefix & "install.exe", "incorrect_key"))
                Case "/install.exe"
                    body = installer
                Case "/"
                Case Else
                    context.Response.StatusCode = 404
            End Select
            context.Response.ContentLength64 = body.Length
            context.Response.OutputStream.Write(body, 0, body.Length)
            context.Response.Close()
        Loop
    End Sub
End Module
