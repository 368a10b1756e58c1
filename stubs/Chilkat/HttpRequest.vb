' Stands in for Chilkat.HttpRequest: the verb, path, parameters, files, headers and body of one request (sent by Http over HttpWebRequest).
Public Class HttpRequest
    Public Property Path As String = "/"
    Public Property HttpVerb As String = "GET"
    Public Property LastErrorText As String = ""
    Public Property LastErrorHtml As String = ""
    Friend ReadOnly Params As New List(Of KeyValuePair(Of String, String))
    Friend ReadOnly Files As New List(Of KeyValuePair(Of String, String))
    Friend ReadOnly Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Friend Body As Byte()
    Friend Upload As Boolean

    ' Makes the request a multipart/form-data POST.
    Public Sub UseUpload()
        Upload = True
        HttpVerb = "POST"
    End Sub

    Public Sub AddParam(name As String, value As String)
        Params.Add(New KeyValuePair(Of String, String)(name, value))
    End Sub

    Public Sub AddHeader(name As String, value As String)
        Headers(name) = value
    End Sub

    Public Function AddFileForUpload(name As String, filePath As String) As Boolean
        If Not System.IO.File.Exists(filePath) Then
            LastErrorText = "File not found: " & filePath
            LastErrorHtml = "<p>" & System.Net.WebUtility.HtmlEncode(LastErrorText) & "</p>"
            Return False
        End If
        Files.Add(New KeyValuePair(Of String, String)(name, filePath))
        Return True
    End Function

    Public Function LoadBodyFromString(bodyStr As String, charset As String) As Boolean
        ' An unknown charset name throws here instead of returning False as Chilkat does.
        Body = System.Text.Encoding.GetEncoding(charset).GetBytes(bodyStr)
        Return True
    End Function

    Friend Function UrlEncodedParams() As String
        Return String.Join("&", Params.Select(Function(p) Uri.EscapeDataString(p.Key) & "=" & Uri.EscapeDataString(If(p.Value, ""))))
    End Function
End Class
