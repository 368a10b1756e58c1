''' <summary>
''' Print preview: doc is shown in C1PrintPreviewControl1 (or any document put in it), and can be
''' saved as PDF or queued as a mail.
''' </summary>
Public Class frmPreview
    Inherits System.Windows.Forms.Form

    Public doc As New C1.C1Preview.C1PrintDocument
    Friend WithEvents C1PrintPreviewControl1 As New C1.Win.C1Preview.C1PrintPreviewControl

    Public Sub New()
        Text = "Afdrukvoorbeeld"
        Size = New Size(900, 700)
        C1PrintPreviewControl1.Dock = DockStyle.Fill
        C1PrintPreviewControl1.Document = doc
        Controls.Add(C1PrintPreviewControl1)
    End Sub

    ''' <summary>
    ''' Writes the previewed document to GlobalDir\documents\(title)_(id).pdf and returns that path;
    ''' lShow also shows the preview.
    ''' </summary>
    Public Function SaveAsPDF(ByVal lID As Long, ByVal lShow As Boolean) As String
        Dim folder As String = IO.Path.Combine(GlobalDir, "documents")
        IO.Directory.CreateDirectory(folder)
        Dim file As String = IO.Path.Combine(folder, doc.DocumentInfo.Title & "_" & lID & ".pdf")
        Dim pdf As C1.C1Preview.Export.PdfExporter = C1.C1Preview.Export.ExportProviders.PdfExportProvider.NewExporter()
        pdf.Document = C1PrintPreviewControl1.Document
        pdf.Export(file)
        If lShow Then Show()
        Return file
    End Function

    ''' <summary>
    ''' Queues the document as a PDF attachment in a mail to lEmail (GlobalDir\mail\output, sent by
    ''' MailHandling.SendMessages).
    ''' </summary>
    Public Sub SendAsMail(ByVal lEmail As String)
        Dim folder As String = IO.Path.Combine(GlobalDir, "mail", "output")
        IO.Directory.CreateDirectory(folder)
        Dim mail As New Net.Mail.MailMessage(New Net.Mail.MailAddress(ST3(105), ST3(3)), New Net.Mail.MailAddress(lEmail))
        mail.Subject = doc.DocumentInfo.Title
        mail.Attachments.Add(New Net.Mail.Attachment(SaveAsPDF(Now.Ticks, False)))
        Dim smtp As New Net.Mail.SmtpClient With {.DeliveryMethod = Net.Mail.SmtpDeliveryMethod.SpecifiedPickupDirectory, .PickupDirectoryLocation = folder}
        smtp.Send(mail)
        mail.Dispose()
    End Sub
End Class
