' Stand-in for the web-module site that takes online booking requests for a licence and receives
' the park's scripts and files: one HTTP server on 127.0.0.1.
' - POST /requests?id=<licence>: the body is one booking request in the site's format
'   (KEY#:#value fields joined by #!#, with ID#:#<uuid>); it waits to be fetched. This is what a
'   guest booking on the site does.
' - GET /presys/getrequests.php?id=<licence> (and /module/getrequestsv2.php): the waiting requests,
'   each after the word REQUEST; "NO REQUEST" when none wait, "NO CLIENT" for a licence that never
'   had a request.
' - POST of a multipart upload (field attach1) to /presys/webexecute.php, /presys/execute.php,
'   /module/uploadlayout.php or /module/uploadtariffpic.php: the file is kept in the upload folder;
'   a script's "delete from tblrequest where flduuid = '<uuid>'" removes that request.
' Usage: dotnet WebModule.dll [port=27061] [upload folder=/var/lib/webmodule]
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Module Program
    ReadOnly Requests As New Dictionary(Of String, List(Of KeyValuePair(Of String, String)))(StringComparer.OrdinalIgnoreCase)
    ReadOnly Latin1 As Encoding = Encoding.Latin1

    Sub Main(args As String())
        Dim port = If(args.Length > 0, CInt(args(0)), 27061)
        Dim folder = If(args.Length > 1, args(1), "/var/lib/webmodule")
        Directory.CreateDirectory(folder)
        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("web-module stand-in on 127.0.0.1:" & port & ", uploads in " & folder)
        Do
            Dim ctx = listener.GetContext()
            Dim req = ctx.Request, res = ctx.Response
            Dim body As Byte()
            Using ms As New MemoryStream()
                req.InputStream.CopyTo(ms)
                body = ms.ToArray()
            End Using
            Dim licence = If(req.QueryString("id"), "")
            Dim answer As String
            Select Case req.Url.AbsolutePath.ToLowerInvariant()
                Case "/requests"
                    Dim text = Encoding.UTF8.GetString(body)
                    Dim uuid = Regex.Match(text, "(?:^|#!#)ID#:#([^#]*)").Groups(1).Value
                    If Not Requests.ContainsKey(licence) Then Requests(licence) = New List(Of KeyValuePair(Of String, String))
                    Requests(licence).Add(New KeyValuePair(Of String, String)(uuid, text))
                    answer = "OK"
                Case "/presys/getrequests.php", "/module/getrequestsv2.php"
                    If Not Requests.ContainsKey(licence) Then
                        answer = "NO CLIENT"
                    ElseIf Requests(licence).Count = 0 Then
                        answer = "NO REQUEST"
                    Else
                        answer = String.Concat(Requests(licence).Select(Function(r) "REQUEST" & r.Value))
                    End If
                Case "/presys/webexecute.php", "/presys/execute.php", "/module/uploadlayout.php", "/module/uploadtariffpic.php"
                    answer = Keep(req.ContentType, body, folder)
                Case Else
                    res.StatusCode = 404 : answer = "Not found"
            End Select
            Console.WriteLine(Now.ToString("s") & " " & req.HttpMethod & " " & req.Url.PathAndQuery & " -> " & answer.Split(ChrW(10))(0))
            Dim b = Encoding.UTF8.GetBytes(answer)
            res.ContentType = "text/plain; charset=utf-8"
            res.ContentLength64 = b.Length
            res.OutputStream.Write(b, 0, b.Length)
            res.Close()
        Loop
    End Sub

    ' The uploaded file of a multipart body, kept under its name; the requests a script deletes go.
    Function Keep(contentType As String, body As Byte(), folder As String) As String
        Dim boundary = "--" & Regex.Match(If(contentType, ""), "boundary=""?([^"";]+)").Groups(1).Value
        For Each part In Latin1.GetString(body).Split({boundary}, StringSplitOptions.None)
            Dim name = Regex.Match(part, "filename=""([^""]*)""").Groups(1).Value
            Dim start = part.IndexOf(vbCrLf & vbCrLf)
            If name = "" OrElse start < 0 Then Continue For
            Dim content = part.Substring(start + 4)
            If content.EndsWith(vbCrLf) Then content = content.Substring(0, content.Length - 2)
            File.WriteAllBytes(Path.Combine(folder, Path.GetFileName(name)), Latin1.GetBytes(content))
            For Each m As Match In Regex.Matches(content, "delete from tblrequest where flduuid = '([^']*)'", RegexOptions.IgnoreCase)
                For Each list In Requests.Values
                    list.RemoveAll(Function(r) r.Key = m.Groups(1).Value)
                Next
            Next
            Return "OK"
        Next
        Return "ERROR no file"
    End Function
End Module
