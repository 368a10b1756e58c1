' Stand-in for the ICY power-post ("campere") cloud API: an HTTP server on 127.0.0.1 with Basic
' authentication. It keeps each post's state: switched on or off, its power limit in ampere and its
' meter in kWh, which runs while the post is on (power x 230 V).
'   GET /icyapi/v1/organization                                     -> [{"organization":..}]
'   GET /icyapi/v1/organization/{org}/branch                        -> [{"branch":..}]
'   GET /icyapi/v1/organization/{org}/branch/{br}/devices/campere/{n} -> the post's state
'   PUT the same path, body {"campereparameters":{"enabled":..,"power":..}} -> switches the post
' Usage: dotnet IcyPosts.dll [port=27011] [login=icy] [password=icy]
Imports System.Net
Imports System.Text
Imports System.Text.Json
Imports System.Text.Json.Nodes

Module Program
    Const Organization As String = "camping"
    Const Branch As String = "main"

    Class Post
        Public Enabled As Boolean
        Public Power As Decimal = 16
        Public Meter As Double
        Public Since As DateTime = Now
        ' Brings the meter up to now: kWh = A x 230 V x hours / 1000 while the post is on.
        Public Sub Run()
            If Enabled Then Meter += CDbl(Power) * 230 * (Now - Since).TotalHours / 1000
            Since = Now
        End Sub
    End Class

    ReadOnly Posts As New Dictionary(Of Long, Post)

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 27011)
        Dim auth = "Basic " & Convert.ToBase64String(Encoding.UTF8.GetBytes(If(args.Length > 1, args(1), "icy") & ":" & If(args.Length > 2, args(2), "icy")))
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("ICY stand-in on 127.0.0.1:" & port)
        Do
            Dim ctx = listener.GetContext()
            Dim status As Integer = 200
            Dim body As String
            Try
                If ctx.Request.Headers("Authorization") <> auth Then
                    status = 401 : body = "{""error"":""unauthorized""}"
                Else
                    body = Handle(ctx.Request)
                    If body Is Nothing Then status = 404 : body = "{""error"":""not found""}"
                End If
            Catch ex As Exception
                status = 400 : body = "{""error"":" & JsonSerializer.Serialize(ex.Message) & "}"
            End Try
            Console.WriteLine(ctx.Request.HttpMethod & " " & ctx.Request.RawUrl & " -> " & status & " " & body)
            Dim bytes = Encoding.UTF8.GetBytes(body)
            ctx.Response.StatusCode = status
            ctx.Response.ContentType = "application/json; charset=utf-8"
            ctx.Response.OutputStream.Write(bytes, 0, bytes.Length)
            ctx.Response.Close()
        Loop
    End Sub

    Function Handle(req As HttpListenerRequest) As String
        Dim p = req.Url.AbsolutePath.Trim("/"c).Split("/"c)
        If p.Length < 3 OrElse p(0) <> "icyapi" OrElse p(1) <> "v1" OrElse p(2) <> "organization" Then Return Nothing
        If p.Length = 3 Then Return "[{""organization"":""" & Organization & """}]"
        If p(3) <> Organization Then Return Nothing
        If p.Length = 5 AndAlso p(4) = "branch" Then Return "[{""branch"":""" & Branch & """}]"
        If p.Length <> 9 OrElse p(4) <> "branch" OrElse p(5) <> Branch OrElse p(6) <> "devices" OrElse p(7) <> "campere" Then Return Nothing
        Dim id = Long.Parse(p(8))
        Dim post As Post = Nothing
        If Not Posts.TryGetValue(id, post) Then
            post = New Post()
            Posts(id) = post
        End If
        post.Run()
        If req.HttpMethod = "PUT" Then
            Dim json = JsonNode.Parse(New IO.StreamReader(req.InputStream, Encoding.UTF8).ReadToEnd())
            Dim parameters = json("campereparameters")
            If parameters("enabled") IsNot Nothing Then post.Enabled = parameters("enabled").GetValue(Of Boolean)()
            If parameters("power") IsNot Nothing Then post.Power = parameters("power").GetValue(Of Decimal)()
        End If
        ' The parameters are text, as the clients read them into a string dictionary.
        Return "{""devicetype"":""campere"",""deviceid"":" & id & ",""campereparameters"":{""enabled"":""" & post.Enabled.ToString().ToLowerInvariant() &
               """,""power"":""" & post.Power.ToString(Globalization.CultureInfo.InvariantCulture) & """,""metercounter"":""" & post.Meter.ToString("0.000", Globalization.CultureInfo.InvariantCulture) & """}}"
    End Function
End Module
