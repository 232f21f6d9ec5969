' Stand-in for the vendor's update and feedback script (sysProtocolScriptOnTheWeb). Listens on
' 127.0.0.1 only. "action=update" answers the latest version it was given on its command line,
' with a second line "IMPORTANT" when started with "important"; a POSTed "action=feedback" is
' appended to feedback.txt in the working folder.
'   mono UpdateServer.exe <port> <latest version> [important]
Imports System
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Web

Module Program

    Sub Main(args As String())
        If args.Length < 2 Then
            Console.Error.WriteLine("usage: UpdateServer.exe <port> <latest version> [important]")
            Environment.Exit(2)
        End If
        Dim latest As String = args(1)
        If args.Length > 2 AndAlso args(2) = "important" Then latest &= vbLf & "IMPORTANT"
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & args(0) & "/")
        listener.Start()
        Console.WriteLine("listening on 127.0.0.1:" & args(0) & ", latest version " & args(1))
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Dim fields = ctx.Request.QueryString
            If ctx.Request.HttpMethod = "POST" Then
                Using reader As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
                    fields = HttpUtility.ParseQueryString(reader.ReadToEnd(), Encoding.UTF8)
                End Using
            End If
            Dim answer As String
            Dim status As Integer = 200
            Select Case fields("action")
                Case "update"
                    answer = latest
                Case "feedback"
                    File.AppendAllText("feedback.txt", DateTime.Now.ToString("s") & " " & fields("product") & " " & fields("version") & " " & fields("lang") & " " & fields("pcid") & ": " & fields("text") & Environment.NewLine)
                    answer = "OK"
                Case Else
                    answer = "unknown action"
                    status = 400
            End Select
            Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & " action=" & fields("action") & " -> " & status)
            Dim body() As Byte = Encoding.UTF8.GetBytes(answer)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.OutputStream.Write(body, 0, body.Length)
            ctx.Response.Close()
        Loop
    End Sub

End Module
