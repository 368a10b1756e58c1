' Stands in for Chilkat.Mht: turns an HTML file and the local images it names into MIME text (MimeKit).
Imports System.Text.RegularExpressions
Imports MimeKit

Public Class Mht
    Public Property UseCids As Boolean
    Public Property LastErrorText As String = ""

    ' Licence check: this stand-in holds no licence, so it never unlocks.
    Public Function UnlockComponent(code As String) As Boolean
        LastErrorText = "The component is not unlocked: no valid unlock code."
        Return False
    End Function

    Public Function GetEML(htmlPath As String) As String
        Try
            Dim dir = System.IO.Path.GetDirectoryName(System.IO.Path.GetFullPath(htmlPath))
            Dim b As New BodyBuilder()
            Dim html = Regex.Replace(System.IO.File.ReadAllText(htmlPath), "(\b(?:src|background)\s*=\s*"")([^""]+)("")",
                Function(m)
                    Dim src = m.Groups(2).Value
                    ' Any src with a colon (http:, data: and so on) is left as it stands, so only
                    ' local files are embedded. Chilkat's Mht would also fetch and embed web
                    ' images.
                    If src Like "*:*" Then Return m.Value
                    Dim file = System.IO.Path.Combine(dir, Uri.UnescapeDataString(src).Replace("\"c, System.IO.Path.DirectorySeparatorChar))
                    If Not System.IO.File.Exists(file) Then Return m.Value
                    Dim part = b.LinkedResources.Add(file)
                    If Not UseCids Then
                        part.ContentLocation = New Uri(src, UriKind.Relative)
                        Return m.Value
                    End If
                    part.ContentId = MimeKit.Utils.MimeUtils.GenerateMessageId()
                    Return m.Groups(1).Value & "cid:" & part.ContentId & m.Groups(3).Value
                End Function, RegexOptions.IgnoreCase)
            b.HtmlBody = html
            Dim msg As New MimeMessage()
            msg.Body = b.ToMessageBody()
            msg.Prepare(EncodingConstraint.SevenBit)
            Return msg.ToString()
        Catch ex As Exception
            LastErrorText = ex.Message
            Return Nothing
        End Try
    End Function
End Class
