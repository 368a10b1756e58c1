' Stand-in for the vendor's licence server, which the suite asks whether an installation's
' licence key (a UUID) is valid. No licence can be granted here, so every well-formed question is
' answered with a refusal; a malformed one is rejected as such.
'   GET /validate?uuid=<36-character key>  -> 403 "refused <key>"
'   anything else                          -> 400 "bad request" / 404 "not found"
' Usage: dotnet LicenceServer.dll [port=27070]
Imports System.Net
Imports System.Text

Module Program
    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27070)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("licence server stand-in on 127.0.0.1:" & port)
        Do
            Dim ctx = listener.GetContext()
            Dim status As Integer, body As String
            Dim uuid As String = ctx.Request.QueryString("uuid")
            If ctx.Request.Url.AbsolutePath <> "/validate" Then
                status = 404 : body = "not found"
            ElseIf uuid Is Nothing OrElse Not Guid.TryParseExact(uuid, "D", Nothing) Then
                status = 400 : body = "bad request"
            Else
                status = 403 : body = "refused " & uuid
            End If
            Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & " -> " & status & " " & body)
            Dim bytes = Encoding.UTF8.GetBytes(body)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "text/plain; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub
End Module
