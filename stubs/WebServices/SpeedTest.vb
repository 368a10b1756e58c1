' Stand-in for the cloud server's speed-test file that 017's Help -> Speedtest downloads with
' WebClient and times (setting speedtesturl, in JalveRix's settings).
'   GET /speedtest/nothing.tst -> a file of a fixed 5 MB (5,242,880 bytes), sent with its length.
Imports System.Net

Module SpeedTest
    Const Size As Integer = 5 * 1024 * 1024

    Sub Answer(ctx As HttpListenerContext)
        If ctx.Request.Url.AbsolutePath <> "/speedtest/nothing.tst" Then Reply(ctx, 404, "not found") : Return
        Console.WriteLine(Now.ToString("s") & " GET " & ctx.Request.Url.PathAndQuery & " -> 200 " & Size & " bytes")
        ctx.Response.ContentType = "application/octet-stream"
        ctx.Response.ContentLength64 = Size
        Dim block(65535) As Byte
        For sent = 0 To Size - 1 Step block.Length
            ctx.Response.OutputStream.Write(block, 0, Math.Min(block.Length, Size - sent))
        Next
    End Sub
End Module
