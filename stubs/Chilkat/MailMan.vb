' Stands in for Chilkat.MailMan: SMTP over MailKit's SmtpClient, POP3 over MailKit's Pop3Client.
Imports MailKit.Security

Public Class MailMan
    Implements IDisposable

    Public Property LastErrorText As String = ""
    Public Property SmtpHost As String = ""
    Public Property SmtpUsername As String = ""
    Public Property SmtpPassword As String = ""
    Public Property SmtpPort As Integer = 25
    Public Property SmtpSsl As Boolean
    Public Property StartTLS As Boolean
    Public Property MailHost As String = ""
    Public Property MailPort As Integer = 110
    Public Property PopUsername As String = ""
    Public Property PopPassword As String = ""
    Public Property PopSsl As Boolean

    ' Licence check: this stand-in holds no licence, so it never unlocks.
    Public Function UnlockComponent(code As String) As Boolean
        LastErrorText = "The component is not unlocked: no valid unlock code."
        Return False
    End Function

    Public Function SendEmail(email As Email) As Boolean
        Try
            Using c As New MailKit.Net.Smtp.SmtpClient()
                c.ServerCertificateValidationCallback = Function(s1, s2, s3, s4) True ' Chilkat does not require certificate verification by default
                c.Connect(SmtpHost, SmtpPort, If(SmtpSsl, SecureSocketOptions.SslOnConnect, If(StartTLS, SecureSocketOptions.StartTls, SecureSocketOptions.None)))
                If Not String.IsNullOrEmpty(SmtpUsername) Then c.Authenticate(SmtpUsername, SmtpPassword)
                c.Send(email.Msg)
                ' The connection is closed after each message, whereas Chilkat keeps the SMTP
                ' connection open for later SendEmail calls.
                c.Disconnect(True)
            End Using
            LastErrorText = ""
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            email.LastErrorText = ex.Message
            Return False
        End Try
    End Function

    ' Downloads every message from the POP3 mailbox and deletes them there.
    Public Function TransferMail() As EmailBundle
        Try
            Using c As New MailKit.Net.Pop3.Pop3Client()
                c.ServerCertificateValidationCallback = Function(s1, s2, s3, s4) True
                c.Connect(MailHost, MailPort, If(PopSsl, SecureSocketOptions.SslOnConnect, SecureSocketOptions.None))
                c.Authenticate(PopUsername, PopPassword)
                Dim b As New EmailBundle()
                For i = 0 To c.Count - 1
                    b.Mails.Add(New Email With {.Msg = c.GetMessage(i)})
                Next
                If c.Count > 0 Then c.DeleteMessages(0, c.Count)
                c.Disconnect(True)
                LastErrorText = ""
                Return b
            End Using
        Catch ex As Exception
            LastErrorText = ex.Message
            Return Nothing
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class
