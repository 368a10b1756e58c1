' Three outside web servers that the suite calls at an address of its settings, each on its own
' port of 127.0.0.1; each file says what it stands in for:
'   PostalCodes.vb (27090), CampingBarometer.vb (27091), SpeedTest.vb (27092).
' Usage: dotnet WebServices.dll [postal port=27090] [barometer port=27091] [speed-test port=27092]
'                               [barometer upload folder=/var/lib/campingbarometer]
Imports System.Net
Imports System.Text
Imports System.Threading

Module Program
    Sub Main(args As String())
        Dim arg = Function(i As Integer, d As String) If(args.Length > i, args(i), d)
        Dim barometer As New CampingBarometer(arg(3, "/var/lib/campingbarometer"))
        Serve("postal codes", CInt(arg(0, "27090")), AddressOf PostalCodes.Answer)
        Serve("camping barometer", CInt(arg(1, "27091")), AddressOf barometer.Answer)
        Serve("speed test", CInt(arg(2, "27092")), AddressOf SpeedTest.Answer)
        Thread.Sleep(Timeout.Infinite)
    End Sub

    ' One listener a server, answering its requests in turn on a thread of its own.
    Sub Serve(name As String, port As Integer, answer As Action(Of HttpListenerContext))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine(name & " stand-in on 127.0.0.1:" & port)
        Dim t As New Thread(Sub()
                                Do
                                    Dim ctx = listener.GetContext()
                                    Try
                                        answer(ctx)
                                    Catch ex As Exception
                                        Console.WriteLine(name & ": " & ex.Message)
                                    End Try
                                    ctx.Response.Close()
                                Loop
                            End Sub)
        t.Start()
    End Sub

    Sub Reply(ctx As HttpListenerContext, status As Integer, text As String)
        Console.WriteLine(Now.ToString("s") & " " & ctx.Request.HttpMethod & " " & ctx.Request.Url.PathAndQuery & " -> " & status & " " & text.Split(ChrW(10))(0))
        Dim b = Encoding.UTF8.GetBytes(text)
        ctx.Response.StatusCode = status
        ctx.Response.ContentType = "text/plain; charset=utf-8"
        ctx.Response.ContentLength64 = b.Length
        ctx.Response.OutputStream.Write(b, 0, b.Length)
    End Sub
End Module
