' Stands in for Chilkat.Http: HTTP(S) requests over HttpWebRequest (plain sockets for a SOCKS proxy).
Imports System.Net

Public Class Http
    Public Property LastErrorText As String = ""
    Public Property LastMethodSuccess As Boolean
    Public Property LastStatus As Integer
    Public Property Login As String = ""
    Public Property Password As String = ""
    Public Property NtlmAuth As Boolean
    Public Property DigestAuth As Boolean
    Public Property FollowRedirects As Boolean = True
    ''' <summary>
    ''' The session log gets only one line per request: the time, verb, URL and either the status or
    ''' the error. Chilkat writes the full request and response text there.
    ''' </summary>
    Public Property SessionLogFilename As String = ""
    Public Property ProxyDomain As String = ""
    Public Property ProxyPort As Integer
    Public Property ProxyLogin As String = ""
    Public Property ProxyPassword As String = ""
    Public Property ProxyLoginDomain As String = ""
    Public Property ProxyAuthMethod As String = ""
    Public Property SocksVersion As Integer
    Public Property SocksHostname As String = ""
    Public Property SocksPort As Integer = 1080
    Public Property SocksUsername As String = ""
    Public Property SocksPassword As String = ""
    Private ReadOnly _headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    ' Licence check: this stand-in holds no licence, so it never unlocks.
    Public Function UnlockComponent(code As String) As Boolean
        LastErrorText = "The component is not unlocked: no valid unlock code."
        Return False
    End Function

    ' A header sent with every later request of this object.
    Public Sub SetRequestHeader(name As String, value As String)
        _headers(name) = value
    End Sub

    ' The body of a GET as text; Nothing when it fails or the status is 400 or more.
    Public Function QuickGetStr(url As String) As String
        Dim r = Send("GET", url, Nothing, Nothing, Nothing)
        If r Is Nothing OrElse r.StatusCode >= 400 Then
            If r IsNot Nothing Then LastErrorText = "HTTP status " & r.StatusCode
            LastMethodSuccess = False
            Return Nothing
        End If
        Return r.BodyStr
    End Function

    Public Function Download(url As String, localPath As String) As Boolean
        Dim r = Send("GET", url, Nothing, Nothing, Nothing)
        If r Is Nothing OrElse r.StatusCode >= 300 Then
            If r IsNot Nothing Then LastErrorText = "HTTP status " & r.StatusCode
            LastMethodSuccess = False
            Return False
        End If
        ' A failure writing the file escapes here as an exception, whereas Chilkat methods report
        ' failure by returning false.
        System.IO.File.WriteAllBytes(localPath, r.Body)
        Return True
    End Function

    Public Function PostXml(url As String, xmlContent As String, charset As String) As HttpResponse
        ' An unknown charset name makes GetEncoding throw out of this method here, whereas Chilkat
        ' reports failure through its return value.
        Return Send("POST", url, "text/xml; charset=" & charset, System.Text.Encoding.GetEncoding(charset).GetBytes(xmlContent), Nothing)
    End Function

    Public Function PostUrlEncoded(url As String, req As HttpRequest) As HttpResponse
        Return Send("POST", url, "application/x-www-form-urlencoded", System.Text.Encoding.UTF8.GetBytes(req.UrlEncodedParams()), req.Headers)
    End Function

    ' Sends req to host:port (https when ssl): multipart upload, loaded body, or parameters.
    Public Function SynchronousRequest(domain As String, port As Integer, ssl As Boolean, req As HttpRequest) As HttpResponse
        Dim url = If(ssl, "https://", "http://") & domain & ":" & port & req.Path
        Dim verb = req.HttpVerb.ToUpperInvariant()
        If req.Upload Then
            Dim boundary = "----------" & Guid.NewGuid().ToString("N")
            Dim ms As New System.IO.MemoryStream()
            Dim put = Sub(s As String)
                          Dim b = System.Text.Encoding.UTF8.GetBytes(s)
                          ms.Write(b, 0, b.Length)
                      End Sub
            For Each p In req.Params
                put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & p.Key & """" & vbCrLf & vbCrLf & p.Value & vbCrLf)
            Next
            For Each f In req.Files
                put("--" & boundary & vbCrLf & "Content-Disposition: form-data; name=""" & f.Key & """; filename=""" & System.IO.Path.GetFileName(f.Value) & """" & vbCrLf & "Content-Type: application/octet-stream" & vbCrLf & vbCrLf)
                ' If a file was removed after AddFileForUpload accepted it, this throws out of
                ' SynchronousRequest instead of returning Nothing as Chilkat would.
                Dim data = System.IO.File.ReadAllBytes(f.Value)
                ms.Write(data, 0, data.Length)
                put(vbCrLf)
            Next
            put("--" & boundary & "--" & vbCrLf)
            Return Send(verb, url, "multipart/form-data; boundary=" & boundary, ms.ToArray(), req.Headers)
        End If
        If req.Body IsNot Nothing Then Return Send(verb, url, Nothing, req.Body, req.Headers)
        If req.Params.Count > 0 Then
            If verb = "GET" OrElse verb = "DELETE" Then
                url &= If(url.Contains("?"), "&", "?") & req.UrlEncodedParams()
            Else
                Return Send(verb, url, "application/x-www-form-urlencoded", System.Text.Encoding.UTF8.GetBytes(req.UrlEncodedParams()), req.Headers)
            End If
        End If
        Return Send(verb, url, Nothing, Nothing, req.Headers)
    End Function

    ' One request; the reply whatever its status, or Nothing (LastMethodSuccess False) when none came.
    Private Function Send(method As String, url As String, contentType As String, body As Byte(), extra As Dictionary(Of String, String)) As HttpResponse
        LastMethodSuccess = False
        LastStatus = 0
        Try
            Dim headers As New Dictionary(Of String, String)(_headers, StringComparer.OrdinalIgnoreCase)
            If extra IsNot Nothing Then
                For Each h In extra
                    headers(h.Key) = h.Value
                Next
            End If
            If contentType IsNot Nothing Then headers("Content-Type") = contentType
            Dim r As HttpResponse
            ' SOCKS is chosen only by a non-empty SocksHostname. SocksVersion then picks SOCKS4
            ' when it is 4 and SOCKS5 for any other value, so 0 does not turn SOCKS off as it does
            ' in Chilkat.
            If SocksHostname <> "" Then
                r = SendSocks(method, New Uri(url), headers, body)
            Else
                r = SendWeb(method, url, headers, body)
            End If
            LastStatus = r.StatusCode
            LastMethodSuccess = True
            LastErrorText = ""
            Log(method & " " & url & " -> " & r.StatusCode)
            Return r
        Catch ex As Exception
            ' LastErrorText gets only the exception message, not the detailed call log that
            ' Chilkat builds.
            LastErrorText = ex.Message
            Log(method & " " & url & " -> " & ex.Message)
            Return Nothing
        End Try
    End Function

    Private Function SendWeb(method As String, url As String, headers As Dictionary(Of String, String), body As Byte()) As HttpResponse
        Dim w = CType(WebRequest.Create(url), HttpWebRequest)
        w.Method = method
        w.AllowAutoRedirect = FollowRedirects
        w.ServerCertificateValidationCallback = Function(a, b, c, f) True ' Chilkat does not require certificate verification by default
        If NtlmAuth OrElse DigestAuth Then
            w.Credentials = If(Login = "", CredentialCache.DefaultCredentials, New NetworkCredential(Login, Password))
        ElseIf Login <> "" Then
            w.Headers("Authorization") = "Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(Login & ":" & Password))
        End If
        If ProxyDomain <> "" Then
            Dim p As New WebProxy(ProxyDomain, If(ProxyPort = 0, 80, ProxyPort))
            If ProxyLogin <> "" Then
                Dim cred As New NetworkCredential(ProxyLogin, ProxyPassword, ProxyLoginDomain)
                If ProxyAuthMethod <> "" Then
                    Dim cc As New CredentialCache()
                    cc.Add(p.Address, ProxyAuthMethod, cred)
                    p.Credentials = cc
                Else
                    p.Credentials = cred
                End If
            End If
            w.Proxy = p
        End If
        For Each h In headers
            If h.Key.Equals("Content-Type", StringComparison.OrdinalIgnoreCase) Then
                w.ContentType = h.Value
            Else
                w.Headers(h.Key) = h.Value
            End If
        Next
        If body IsNot Nothing Then
            w.ContentLength = body.Length
            Using s = w.GetRequestStream()
                s.Write(body, 0, body.Length)
            End Using
        End If
        Dim resp As HttpWebResponse
        Try
            resp = CType(w.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            resp = CType(ex.Response, HttpWebResponse)
        End Try
        Using resp
            Dim ms As New System.IO.MemoryStream()
            resp.GetResponseStream().CopyTo(ms)
            Return New HttpResponse With {.StatusCode = resp.StatusCode, .Body = ms.ToArray(), .Charset = resp.CharacterSet}
        End Using
    End Function

    ' HTTP/1.0 through a SOCKS4 or SOCKS5 proxy.
    Private Function SendSocks(method As String, u As Uri, headers As Dictionary(Of String, String), body As Byte()) As HttpResponse
        ' Over SOCKS this path ignores FollowRedirects, NtlmAuth, DigestAuth and the HTTP proxy
        ' settings. A redirect reply comes back as it is, and Login is sent only as Basic
        ' authentication.
        Using tcp As New Sockets.TcpClient(SocksHostname, SocksPort)
            Dim s As System.IO.Stream = tcp.GetStream()
            Dim port = CUShort(u.Port)
            Dim portBytes = {CByte(port >> 8), CByte(port And 255)}
            Dim ask = Function(req As Byte(), n As Integer) As Byte()
                          s.Write(req, 0, req.Length)
                          Dim a(n - 1) As Byte, got = 0
                          While got < n
                              Dim k = s.Read(a, got, n - got)
                              If k = 0 Then Throw New System.IO.IOException("SOCKS proxy closed the connection")
                              got += k
                          End While
                          Return a
                      End Function
            If SocksVersion = 4 Then
                Dim ip = Dns.GetHostAddresses(u.Host).First(Function(a) a.AddressFamily = Sockets.AddressFamily.InterNetwork).GetAddressBytes()
                Dim r = ask(New Byte() {4, 1}.Concat(portBytes).Concat(ip).Concat(System.Text.Encoding.ASCII.GetBytes(SocksUsername)).Concat(New Byte() {0}).ToArray(), 8)
                If r(1) <> 90 Then Throw New Exception("SOCKS4 proxy refused the connection (" & r(1) & ")")
            Else
                Dim auth As Byte = If(SocksUsername <> "", 2, 0)
                If ask(New Byte() {5, 1, auth}, 2)(1) <> auth Then Throw New Exception("SOCKS5 proxy refused the authentication method")
                If auth = 2 Then
                    Dim un = System.Text.Encoding.UTF8.GetBytes(SocksUsername), pw = System.Text.Encoding.UTF8.GetBytes(SocksPassword)
                    If ask(New Byte() {1, CByte(un.Length)}.Concat(un).Concat(New Byte() {CByte(pw.Length)}).Concat(pw).ToArray(), 2)(1) <> 0 Then Throw New Exception("SOCKS5 proxy refused the login")
                End If
                Dim host = System.Text.Encoding.ASCII.GetBytes(u.Host)
                Dim r = ask(New Byte() {5, 1, 0, 3, CByte(host.Length)}.Concat(host).Concat(portBytes).ToArray(), 5)
                If r(1) <> 0 Then Throw New Exception("SOCKS5 proxy refused the connection (" & r(1) & ")")
                ask(New Byte() {}, If(r(3) = 1, 5, If(r(3) = 4, 17, r(4) + 2)))
            End If
            If u.Scheme = "https" Then
                Dim ssl As New System.Net.Security.SslStream(s, False, Function(a, b, c, f) True)
                ssl.AuthenticateAsClient(u.Host)
                s = ssl
            End If
            Dim head As New System.Text.StringBuilder()
            head.Append(method & " " & u.PathAndQuery & " HTTP/1.0" & vbCrLf & "Host: " & u.Authority & vbCrLf)
            If Login <> "" Then head.Append("Authorization: Basic " & Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(Login & ":" & Password)) & vbCrLf)
            For Each h In headers
                head.Append(h.Key & ": " & h.Value & vbCrLf)
            Next
            If body IsNot Nothing Then head.Append("Content-Length: " & body.Length & vbCrLf)
            Dim hb = System.Text.Encoding.ASCII.GetBytes(head.Append(vbCrLf).ToString())
            s.Write(hb, 0, hb.Length)
            If body IsNot Nothing Then s.Write(body, 0, body.Length)
            Dim all As New System.IO.MemoryStream()
            s.CopyTo(all)
            Dim raw = all.ToArray()
            Dim text = System.Text.Encoding.ASCII.GetString(raw)
            Dim split = text.IndexOf(vbCrLf & vbCrLf)
            Dim lines = text.Substring(0, split).Split({vbCrLf}, StringSplitOptions.None)
            Dim ctLine = lines.FirstOrDefault(Function(l) l.StartsWith("Content-Type:", StringComparison.OrdinalIgnoreCase))
            Dim cs = If(ctLine Is Nothing OrElse Not ctLine.Contains("charset="), Nothing, ctLine.Substring(ctLine.IndexOf("charset=") + 8).Trim(""""c, " "c))
            Return New HttpResponse With {.StatusCode = CInt(lines(0).Split(" "c)(1)), .Body = raw.Skip(split + 4).ToArray(), .Charset = cs}
        End Using
    End Function

    Private Sub Log(line As String)
        If SessionLogFilename = "" Then Return
        Try
            System.IO.File.AppendAllText(SessionLogFilename, Now.ToString("s") & " " & line & Environment.NewLine)
        Catch
        End Try
    End Sub
End Class
