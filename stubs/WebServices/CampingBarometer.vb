' Stand-in for the camping-barometer import (campingbarometer/importXMLbestand.php) that JalveRix
' clWeb.SendXML posts a month's bookings to (setting campingbarometerurl), after DormeRex
' campingbarometer.CreateXML (monthly at start with ST1(208), and Tools -> Versturen gegevens camping
' barometer).
'   POST id=<park id>&xml=<the XML file> (form-encoded; the XML is the last field, sent as written)
' The XML must be a <boekingen> list whose <bedrijf> is that id: then it is kept, one file per upload
' (<folder>/<yyyyMMdd-HHmmss-fff>-<id>.xml), and the answer is "DONE", which the caller waits for.
' Otherwise the answer is "ERROR <why>" and nothing is kept.
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Xml.Linq

Public Class CampingBarometer
    ReadOnly Folder As String

    Public Sub New(folder As String)
        Me.Folder = folder
        Directory.CreateDirectory(folder)
    End Sub

    Public Sub Answer(ctx As HttpListenerContext)
        If ctx.Request.Url.AbsolutePath <> "/campingbarometer/importXMLbestand.php" Then Reply(ctx, 404, "not found") : Return
        Dim body As String
        Using r As New StreamReader(ctx.Request.InputStream, Encoding.UTF8)
            body = r.ReadToEnd()
        End Using
        Dim at = body.IndexOf("&xml=")
        If Not body.StartsWith("id=") OrElse at < 0 Then Reply(ctx, 200, "ERROR no id or xml") : Return
        Dim id = WebUtility.UrlDecode(body.Substring(3, at - 3))
        Dim xml = WebUtility.UrlDecode(body.Substring(at + 5))
        Dim doc As XDocument
        Try
            doc = XDocument.Parse(xml)
        Catch ex As Exception
            Reply(ctx, 200, "ERROR xml: " & ex.Message) : Return
        End Try
        If doc.Root.Name <> "boekingen" Then Reply(ctx, 200, "ERROR no boekingen") : Return
        If id = "" OrElse CStr(doc.Root.Element("bedrijf")) <> id Then Reply(ctx, 200, "ERROR bedrijf is not " & id) : Return
        Dim name = Now.ToString("yyyyMMdd-HHmmss-fff") & "-" & String.Concat(id.Where(Function(ch) Char.IsLetterOrDigit(ch))) & ".xml"
        File.WriteAllText(Path.Combine(Folder, name), xml)
        Reply(ctx, 200, "DONE")
    End Sub
End Class
