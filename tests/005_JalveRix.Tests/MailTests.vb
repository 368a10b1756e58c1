' Runs MailHandling's sending and receiving against servers on the loopback address. The sending
' test drops one .eml file into the output folder under GlobalDir and expects it to reach the
' sink, leave the folder and be logged in tblsendmails. The receiving test serves a POP3 dialogue
' from a background task while DownloadPop3 runs on the test thread, then looks for the mail in
' tblmails. A fresh tag in each subject separates this run's mail from earlier ones.
Imports System.Net
Imports System.Net.Sockets
Imports JalveRix
Imports Xunit

' MailHandling against local servers: the SMTP stand-in (stubs/SmtpSink, 127.0.0.1:2525 as ST2(265)
' says, mails into /var/lib/smtpsink) and a one-message POP3 mailbox on 127.0.0.1:110 served here.
Public Class MailTests
    <Fact>
    Public Sub SendMessagesSendsTheQueuedEmlFiles()
        Db.Start()
        clGlobal.ST1(20) = True : clGlobal.ST1(29) = True
        Dim tag = Guid.NewGuid().ToString("N")
        Dim output = IO.Path.Combine(clGlobal.GlobalDir, "mail", "output")
        IO.Directory.CreateDirectory(output)
        ' Emptying the folder first means the count of 1 from SendMessages refers to this file
        ' alone.
        Array.ForEach(IO.Directory.GetFiles(output), AddressOf IO.File.Delete)
        IO.File.WriteAllText(IO.Path.Combine(output, tag & ".eml"), "From: park@camping.example" & vbCrLf & "To: gast@ok.example" & vbCrLf & "Subject: Bevestiging " & tag & vbCrLf & vbCrLf & "Tot binnenkort" & vbCrLf)
        Assert.Equal(1, New MailHandling().SendMessages())
        Assert.Contains(IO.Directory.GetFiles("/var/lib/smtpsink", "*.eml"), Function(f) IO.File.ReadAllText(f).Contains(tag))
        Assert.Empty(IO.Directory.GetFiles(output))
        Assert.Equal(1, CInt(Db.Scalar("select count(*) from tblsendmails where fldmessage like '%" & tag & "%'")))
    End Sub

    <Fact>
    Public Sub DownloadPop3StoresTheMailboxInTblmails()
        Db.Start()
        ' The loopback host and a login are set here; the mock replies +OK to any USER and PASS.
        clGlobal.ST3(52) = "127.0.0.1" : clGlobal.ST3(53) = "camping" : clGlobal.ST3(54) = "geheim"
        Dim tag = Guid.NewGuid().ToString("N")
        Dim mail = "From: gast@ok.example" & vbCrLf & "To: park@camping.example" & vbCrLf & "Subject: Vraag " & tag & vbCrLf & vbCrLf & "Is er plaats?" & vbCrLf
        ' The listener must be listening before DownloadPop3 connects. Port 110 must be free and
        ' bindable by the test process.
        Dim server = New TcpListener(IPAddress.Loopback, 110)
        server.Start()
        Dim mailbox = Task.Run(Sub()
                                   Using c = server.AcceptTcpClient(), s = c.GetStream(), r As New IO.StreamReader(s), w As New IO.StreamWriter(s) With {.AutoFlush = True, .NewLine = vbCrLf}
                                       w.WriteLine("+OK POP3")
                                       Do
                                           Dim cmd = r.ReadLine()
                                           If cmd Is Nothing Then Exit Do
                                           Select Case cmd.Split(" "c)(0).ToUpper()
                                               Case "USER", "PASS", "DELE", "NOOP" : w.WriteLine("+OK")
                                               ' STAT announces one message of the mail's length.
                                               ' RETR sends the mail followed by a line holding a
                                               ' single dot, which ends a POP3 multi-line reply.
                                               Case "STAT" : w.WriteLine("+OK 1 " & mail.Length)
                                               Case "RETR" : w.Write("+OK" & vbCrLf & mail & "." & vbCrLf)
                                               Case "QUIT" : w.WriteLine("+OK") : Exit Do
                                               Case Else : w.WriteLine("-ERR")
                                           End Select
                                       Loop
                                   End Using
                               End Sub)
        Dim count = New MailHandling().DownloadPop3()
        ' The wait is capped at 5 seconds, so a client that never sends QUIT cannot hang the test.
        mailbox.Wait(5000)
        server.Stop()
        Assert.Equal(1, count)
        Assert.Equal(1, CInt(Db.Scalar("select count(*) from tblmails where fldmail like '%" & tag & "%'")))
    End Sub
End Class
