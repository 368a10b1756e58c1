' Stand-in for the Axis number-plate cameras (their plate-recognition app's allow list): one HTTP
' server on 127.0.0.1 for each port given, each port one camera. With HTTP basic login checked
' (401 otherwise), POST /local/fflprapp/allow_list.cgi stores the XML list posted as that camera's
' list; GET of the same path gives back the last list stored. Other paths answer 404.
' Usage: dotnet AxisCamera.dll [login=axis] [password=axispass] [ports=27040,27041]
Imports System.IO
Imports System.Net
Imports System.Text

Module Program
    Const ListPath As String = "/local/fflprapp/allow_list.cgi"
    ReadOnly Lists As New Dictionary(Of Integer, String)

    Sub Main(args As String())
        Dim login = If(args.Length > 0, args(0), "axis")
        Dim password = If(args.Length > 1, args(1), "axispass")
        Dim ports = If(args.Length > 2, args(2), "27040,27041").Split(","c).Select(AddressOf Integer.Parse).ToList()
        Dim expected = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(login & ":" & password))
        Dim listener As New HttpListener()
        For Each p In ports
            listener.Prefixes.Add("http://127.0.0.1:" & p & "/")
            Lists(p) = "<?xml version=""1.0"" encoding=""utf-8""?><bw_list mode=""allow""></bw_list>"
        Next
        listener.Start()
        Console.WriteLine("Axis camera stand-in on 127.0.0.1:" & String.Join(",", ports))
        Do
            Dim ctx = listener.GetContext()
            Dim req = ctx.Request, res = ctx.Response
            Dim port = req.LocalEndPoint.Port
            Dim answer = ""
            If req.Url.AbsolutePath <> ListPath OrElse Not Lists.ContainsKey(port) Then
                res.StatusCode = 404 : answer = "Not found"
            ElseIf req.Headers("Authorization") <> expected Then
                res.StatusCode = 401 : answer = "Unauthorized"
                res.AddHeader("WWW-Authenticate", "Basic realm=""AXIS""")
            ElseIf req.HttpMethod = "POST" Then
                Using r As New StreamReader(req.InputStream, Encoding.UTF8)
                    Lists(port) = r.ReadToEnd()
                End Using
                Console.WriteLine(Now.ToString("s") & " list posted to " & port)
                answer = "OK"
            Else
                answer = Lists(port)
                res.ContentType = "text/xml; charset=utf-8"
            End If
            Dim b = Encoding.UTF8.GetBytes(answer)
            res.ContentLength64 = b.Length
            res.OutputStream.Write(b, 0, b.Length)
            res.Close()
        Loop
    End Sub
End Module
