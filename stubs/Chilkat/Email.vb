' Stands in for Chilkat.Email: a mail message backed by MimeKit's MimeMessage (.eml in and out).
Imports MimeKit

Public Class Email
    Implements IDisposable

    Friend Msg As New MimeMessage()
    ''' <summary>
    ''' Chilkat fills LastErrorText after every method call, whether it succeeds or fails. This stub
    ''' sets it only when a load, save, MHT write or attachment fails, and it never clears it, so
    ''' after a success it may still hold the message of an earlier failure.
    ''' </summary>
    Public Property LastErrorText As String = ""

    Public Function LoadEml(path As String) As Boolean
        Try
            Msg = MimeMessage.Load(path)
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    Public Function SetFromMimeText(mimeText As String) As Boolean
        Try
            Msg = MimeMessage.Load(New System.IO.MemoryStream(System.Text.Encoding.UTF8.GetBytes(mimeText)))
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    Public Function SaveEml(path As String) As Boolean
        Try
            Msg.WriteTo(New FormatOptions With {.NewLineFormat = NewLineFormat.Dos}, path)
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    ' Writes the displayable body (HTML with its related parts, else the text) as an MHT file.
    Public Function CreateTempMht(path As String) As String
        Try
            Dim shown As MimeEntity = Msg.BodyParts.OfType(Of TextPart).FirstOrDefault(Function(p) p.IsHtml AndAlso Not p.IsAttachment)
            If shown Is Nothing Then shown = New TextPart("html") With {.Text = "<pre>" & System.Net.WebUtility.HtmlEncode(If(Msg.TextBody, "")) & "</pre>"}
            Dim related = FindRelated(Msg.Body)
            If related IsNot Nothing Then shown = related
            Using f = System.IO.File.Create(path)
                shown.WriteTo(f)
            End Using
            Return path
        Catch ex As Exception
            LastErrorText = ex.Message
            Return Nothing
        End Try
    End Function

    Private Shared Function FindRelated(e As MimeEntity) As MultipartRelated
        If TypeOf e Is MultipartRelated Then Return e
        If TypeOf e Is Multipart Then
            For Each c In CType(e, Multipart)
                Dim r = FindRelated(c)
                If r IsNot Nothing Then Return r
            Next
        End If
        Return Nothing
    End Function

    Private Shared Function Box(name As String, addr As String) As MailboxAddress
        Return New MailboxAddress(If(name, ""), If(addr, ""))
    End Function

    Private ReadOnly Property FromBox As MailboxAddress
        Get
            Return If(Msg.From.Mailboxes.FirstOrDefault(), Box("", ""))
        End Get
    End Property

    Public Property FromAddress As String
        Get
            Return FromBox.Address
        End Get
        Set(value As String)
            Dim n = FromBox.Name
            Msg.From.Clear()
            Msg.From.Add(Box(n, value))
        End Set
    End Property

    Public Property FromName As String
        Get
            Return If(FromBox.Name, "")
        End Get
        Set(value As String)
            Dim a = FromBox.Address
            Msg.From.Clear()
            Msg.From.Add(Box(value, a))
        End Set
    End Property

    Public Property ReplyTo As String
        Get
            Dim m = Msg.ReplyTo.Mailboxes.FirstOrDefault()
            Return If(m Is Nothing, "", m.Address)
        End Get
        Set(value As String)
            Msg.ReplyTo.Clear()
            Msg.ReplyTo.Add(Box("", value))
        End Set
    End Property

    ' Asks the receiving side for a receipt sent to the From address.
    Public Property ReturnReceipt As Boolean
        Get
            Return Msg.Headers.Contains("Return-Receipt-To")
        End Get
        Set(value As Boolean)
            Msg.Headers.Remove("Return-Receipt-To")
            If value Then Msg.Headers.Add("Return-Receipt-To", FromAddress)
        End Set
    End Property

    Public Function GetToAddr(index As Integer) As String
        Dim l = Msg.To.Mailboxes.ToList()
        Return If(index >= 0 AndAlso index < l.Count, l(index).Address, Nothing)
    End Function

    Public Property Subject As String
        Get
            Return If(Msg.Subject, "")
        End Get
        Set(value As String)
            Msg.Subject = value
        End Set
    End Property

    ' The HTML body when there is one, else the plain text.
    Public Property Body As String
        Get
            Return If(Msg.HtmlBody, If(Msg.TextBody, ""))
        End Get
        Set(value As String)
            Dim t = Msg.BodyParts.OfType(Of TextPart).FirstOrDefault(Function(p) Not p.IsAttachment AndAlso p.IsPlain)
            If t IsNot Nothing Then
                t.Text = value
            ElseIf TypeOf Msg.Body Is Multipart Then
                CType(Msg.Body, Multipart).Insert(0, New TextPart("plain") With {.Text = value})
            Else
                Msg.Body = New TextPart("plain") With {.Text = value}
            End If
        End Set
    End Property

    Public Function AddTo(friendlyName As String, emailAddress As String) As Boolean
        Msg.To.Add(Box(friendlyName, emailAddress))
        Return True
    End Function

    Public Function AddCC(friendlyName As String, emailAddress As String) As Boolean
        Msg.Cc.Add(Box(friendlyName, emailAddress))
        Return True
    End Function

    Public Function AddBcc(friendlyName As String, emailAddress As String) As Boolean
        Msg.Bcc.Add(Box(friendlyName, emailAddress))
        Return True
    End Function

    ' Adds or replaces a header field.
    Public Sub AddHeaderField(name As String, value As String)
        Msg.Headers(name) = value
    End Sub

    Public Function AddFileAttachment(path As String) As String
        Try
            Dim name = System.IO.Path.GetFileName(path)
            Dim a As New MimePart(MimeTypes.GetMimeType(name)) With {
                .Content = New MimeContent(New System.IO.MemoryStream(System.IO.File.ReadAllBytes(path))),
                .ContentDisposition = New ContentDisposition(ContentDisposition.Attachment),
                .ContentTransferEncoding = ContentEncoding.Base64,
                .FileName = name}
            Dim mixed = TryCast(Msg.Body, Multipart)
            If mixed Is Nothing OrElse mixed.ContentType.MediaSubtype.ToLower() <> "mixed" Then
                mixed = New Multipart("mixed")
                If Msg.Body IsNot Nothing Then mixed.Add(Msg.Body)
                Msg.Body = mixed
            End If
            mixed.Add(a)
            Return a.ContentType.MimeType
        Catch ex As Exception
            LastErrorText = ex.Message
            Return Nothing
        End Try
    End Function

    Public Sub DropAttachments()
        Drop(Msg.Body)
    End Sub

    Private Shared Sub Drop(e As MimeEntity)
        Dim m = TryCast(e, Multipart)
        If m Is Nothing Then Return
        For i = m.Count - 1 To 0 Step -1
            If m(i).IsAttachment Then m.RemoveAt(i) Else Drop(m(i))
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Msg.Dispose()
    End Sub
End Class
