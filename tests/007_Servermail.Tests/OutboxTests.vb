' Puts pairs of message and database-pointer files into the outbox, runs the server form's send
' routine once, and checks the effects. For a normal send, each mail's unique subject must appear
' exactly once in the sink's saved messages, the sent-mail table must grow by one row per mail,
' and no file carrying the run's tag may remain in the outbox. The constructor empties the outbox,
' and xUnit builds a new instance for every test, so leftovers from earlier runs cannot be sent
' along.
Imports System.IO
Imports Xunit

' frmserver's outbox job end to end: .eml + .txt in the outbox, mails at the local SMTP server
' (stubs/SmtpSink on 127.0.0.1:2525, folder /var/lib/smtpsink), rows in the database.
Public Class OutboxTests
    Const Sink As String = "/var/lib/smtpsink"
    Const Db As String = "127.0.0.1;velsarix;velsarix;velsarix"
    ReadOnly Outbox As String = Path.Combine("/var/lib/presysfolder", "outbox")

    Public Sub New()
        If Directory.Exists(Outbox) Then Array.ForEach(Directory.GetFiles(Outbox), AddressOf File.Delete)
    End Sub

    ''' <summary>
    ''' Writes a minimal header-and-body message and a text file holding the database descriptor
    ''' under the same base name. Because both files share the name, the tag reaches both, and the
    ''' final outbox check covers the pair together.
    ''' </summary>
    Private Sub Drop(name As String, toAddress As String, subject As String)
        Directory.CreateDirectory(Outbox)
        File.WriteAllText(Path.Combine(Outbox, name & ".eml"), "From: park@camping.example" & vbCrLf & "To: " & toAddress & vbCrLf & "Subject: " & subject & vbCrLf & vbCrLf & "Beste gast" & vbCrLf)
        File.WriteAllText(Path.Combine(Outbox, name & ".txt"), Db)
    End Sub

    Private Shared Function Scalar(sql As String) As Object
        Dim conn As New ADODB.Connection
        conn.Open("DRIVER={MySQL ODBC 5.1 Driver};SERVER=127.0.0.1;DATABASE=velsarix;UID=velsarix;PWD=velsarix")
        Dim rs As New ADODB.Recordset
        rs.Open(sql, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v = rs.Fields(0).Value
        conn.Close()
        Return v
    End Function

    ''' <summary>
    ''' Counts the saved messages whose full text contains the given text. It returns zero while the
    ''' sink folder does not exist yet, so a before-count also works on a fresh machine.
    ''' </summary>
    Private Shared Function SinkCount(text As String) As Integer
        If Not Directory.Exists(Sink) Then Return 0
        Return Directory.GetFiles(Sink, "*.eml").Count(Function(f) File.ReadAllText(f).Contains(text))
    End Function

    <Fact>
    Public Sub SendsTheOutboxAndArchivesEachMail()
        ' A GUID without dashes makes subjects and file names unique to this run, so mails and
        ' files from earlier runs never match.
        Dim tag = Guid.NewGuid().ToString("N")
        Dim before = CInt(Scalar("select count(*) from tblsendmails"))
        Drop("a" & tag, "gast1@ok.example", "Bevestiging 1 " & tag)
        Drop("b" & tag, "gast2@ok.example", "Bevestiging 2 " & tag)
        Using f As New Servermail.frmserver
            f.Show()
            f.SendMessages()
        End Using
        Assert.Equal(1, SinkCount("Bevestiging 1 " & tag))
        Assert.Equal(1, SinkCount("Bevestiging 2 " & tag))
        Assert.Equal(before + 2, CInt(Scalar("select count(*) from tblsendmails")))
        Assert.Empty(Directory.GetFiles(Outbox, "*" & tag & "*"))
    End Sub

    <Fact>
    Public Sub RefusedRecipientBouncesToTheSenderAndWritesAWarning()
        Dim tag = Guid.NewGuid().ToString("N")
        ' Bounces and warnings from earlier runs stay in the sink and the table, so counts are
        ' taken before the run and compared as differences.
        Dim bounces = SinkCount("Fout bij versturen naarnobody@refused.example")
        Dim warnings = CInt(Scalar("select count(*) from tblwarning where fldwarning like '%nobody@refused.example%'"))
        Drop("c" & tag, "nobody@refused.example", "Factuur " & tag)
        Using f As New Servermail.frmserver
            f.Show()
            f.SendMessages()
        End Using
        Assert.Equal(bounces + 1, SinkCount("Fout bij versturen naarnobody@refused.example"))
        Assert.Equal(warnings + 1, CInt(Scalar("select count(*) from tblwarning where fldwarning like '%nobody@refused.example%'")))
        Assert.Empty(Directory.GetFiles(Outbox, "*" & tag & "*"))
    End Sub
End Class
