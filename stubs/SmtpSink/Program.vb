' Stand-in for the SMTP servers that the suite's mail programs send through (the customers' own
' mail servers): a small SMTP server on 127.0.0.1 over the SmtpServer package. Each accepted
' message is written as an .eml file into the folder given; recipients in the refused domain are
' refused at RCPT TO, as a real server refuses an unknown address.
' Usage: mono SmtpSink.exe [port=2525] [folder=/var/lib/smtpsink] [refused domain=refused.example]
Imports System.Buffers
Imports System.IO
Imports System.Threading
Imports SmtpServer
Imports SmtpServer.Mail
Imports SmtpServer.Protocol
Imports SmtpServer.Storage

Module Program
    Public Folder As String = "/var/lib/smtpsink"
    Public RefusedDomain As String = "refused.example"

    Sub Main(args As String())
        Dim port As Integer = If(args.Length > 0, CInt(args(0)), 2525)
        If args.Length > 1 Then Folder = args(1)
        If args.Length > 2 Then RefusedDomain = args(2)
        Directory.CreateDirectory(Folder)
        Dim options = New SmtpServerOptionsBuilder().ServerName("localhost").Endpoint(New EndpointDefinitionBuilder().Endpoint(New System.Net.IPEndPoint(System.Net.IPAddress.Loopback, port)).Build()).Build()
        Dim services As New SmtpServer.ComponentModel.ServiceProvider()
        services.Add(New FolderStore())
        services.Add(New RefusingFilter())
        Dim server As New SmtpServer.SmtpServer(options, services)
        Console.WriteLine("SMTP stand-in on 127.0.0.1:" & port & ", mails into " & Folder)
        server.StartAsync(CancellationToken.None).Wait()
    End Sub

    Private Class FolderStore
        Inherits MessageStore
        Public Overrides Function SaveAsync(context As ISessionContext, transaction As IMessageTransaction, buffer As ReadOnlySequence(Of Byte), cancellationToken As CancellationToken) As Task(Of SmtpResponse)
            Dim name = Path.Combine(Folder, Now.ToString("yyyyMMddHHmmssfff") & "_" & Guid.NewGuid().ToString("N").Substring(0, 6) & ".eml")
            Using f As New FileStream(name, FileMode.Create)
                For Each segment As ReadOnlyMemory(Of Byte) In buffer
                    Dim bytes = segment.ToArray()
                    f.Write(bytes, 0, bytes.Length)
                Next
            End Using
            Return Task.FromResult(SmtpResponse.Ok)
        End Function
    End Class

    Private Class RefusingFilter
        Inherits MailboxFilter
        Public Overrides Function CanDeliverToAsync(context As ISessionContext, [to] As IMailbox, from As IMailbox, cancellationToken As CancellationToken) As Task(Of Boolean)
            Return Task.FromResult(Not String.Equals([to].Host, RefusedDomain, StringComparison.OrdinalIgnoreCase))
        End Function
    End Class
End Module
