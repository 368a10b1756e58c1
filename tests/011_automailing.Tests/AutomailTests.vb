' AutomailRun is an xUnit class fixture, and its constructor runs once for AutomailTests before
' any test. It rebuilds a separate database from the schema, seeds settings, letters and six
' guests, and then runs automailing.exe once under mono. The tests only read the outcome: the
' before and after flags on each reservation, the mails in the sink folder, the queue folder, and
' the archive and error tables. Every name and mail address carries Tag, so mails left in the
' shared sink folder by earlier runs are not matched. Exec is shared by both classes and opens its
' own connection on each call.
Imports System.IO
Imports Xunit

' automailing.exe run once as it is started each day ("automail.pdn;0"), on a database of its own
' made from db/schema.sql, so the run sees only these reservations; it sends through the SMTP
' stand-in at ST3(104) = 127.0.0.1 on the standard port 25 (mails in /var/lib/smtpsink).
Public Class AutomailRun
    Public Const Db As String = "automailing_tests"
    ''' <summary>
    ''' Ticks modulo 100000000 give at most eight digits, which differ from run to run.
    ''' </summary>
    Public ReadOnly Tag As String = (Now.Ticks Mod 100000000).ToString
    Public ReadOnly Ids As New Dictionary(Of String, Long)
    ''' <summary>
    ''' The outgoing folder the program uses for this database. The constructor clears it, so only
    ''' this run's mails can be in it.
    ''' </summary>
    Public ReadOnly Queue As String = Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, Db, "127.0.0.1", Db, "automail")

    Public Sub New()
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the test binaries through the parent folders until one of them holds
        ' db/schema.sql. The trailing slash is trimmed so that GetDirectoryName moves up one level
        ' each time.
        Do Until File.Exists(Path.Combine(root, "db", "schema.sql"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' Drops and recreates the database, then loads the schema; the && means the load only runs
        ' after the create has succeeded.
        Shell("bash", "-c ""mysql -h127.0.0.1 -uvelsarix -pvelsarix -e 'drop database if exists " & Db & "; create database " & Db & "' && mysql -h127.0.0.1 -uvelsarix -pvelsarix " & Db & " < db/schema.sql""", root)
        If Directory.Exists(Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, Db)) Then Directory.Delete(Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, Db), True)
        ' Before: 3 days, letters for Dutch (211) and English (213); after: 2 days, Dutch (216).
        ' 239 switches the mailing on, 20 archives what was sent; 191 = 0: a first start (fraud check).
        Exec("update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid in (20,239)")
        Exec("update tblsettings1 set fldvalue = 0 where fldterminal = 0 and fldid = 191")
        Exec("update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", 3, 210)
        Exec("update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", 2, 215)
        Exec("update tblsettings3 set fldvalue = ? where fldterminal = 0 and fldid = ?", "park@automail.example", 105)
        ' Letter returns the id of the inserted letter, and that id is stored as the setting's
        ' value.
        Exec("update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", Letter("Tot binnenkort <<22>> <<21>>"), 211)
        Exec("update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", Letter("See you soon <<22>> <<21>>"), 213)
        Exec("update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", Letter("Bedankt voor uw verblijf <<22>> <<21>>"), 216)
        ' Arrivals in 1 and 3 days (due), in 10 days (not due), a German guest without a letter,
        ' a departure 5 days ago (its before-mail long done) and a guest whose server refuses mail.
        Guest("soon", 0, 1, 4, "ok.example")
        Guest("english", 2, 3, 5, "ok.example")
        Guest("later", 0, 10, 12, "ok.example")
        Guest("german", 3, 2, 6, "ok.example")
        ' The before flag is already 1, so only the after-letter is left to send.
        Guest("gone", 0, -9, -5, "ok.example", 1)
        Guest("refused", 0, 1, 3, "refused.example")
        Dim pdn = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "automail.pdn")
        ' The connection file read by the program. It is written next to the executable, which
        ' then runs in that folder with the file name as its argument.
        File.WriteAllText(pdn, "server:127.0.0.1" & vbCrLf & "database:" & Db & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf & "port:3306")
        Shell("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "automailing.exe") & """ automail.pdn;0", AppDomain.CurrentDomain.BaseDirectory)
    End Sub

    Private Shared Sub Shell(exe As String, args As String, dir As String)
        Dim start As New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .WorkingDirectory = dir}
        start.EnvironmentVariables("LANG") = "nl_BE.UTF-8"
        Dim p = Process.Start(start)
        ' Waits up to 600000 ms, ten minutes, and then kills the process, so a run that hangs
        ' cannot block the tests.
        If Not p.WaitForExit(600000) Then p.Kill()
    End Sub

    ''' <summary>
    ''' Runs one statement, filling its positional ? parameters in order from v. A statement
    ''' starting with lowercase select returns its first field. Any other statement returns
    ''' last_insert_id from the same connection, which is the new row's id after an insert. A null
    ''' result comes back as 0.
    ''' </summary>
    Public Shared Function Exec(sql As String, ParamArray v() As Object) As Long
        Dim c As ADODB.Connection = New JalveRix.clMySQL().open("127.0.0.1", Db, "velsarix", "velsarix")
        Dim cmd As New ADODB.Command With {.ActiveConnection = c, .CommandText = sql}
        For Each x In v
            cmd.Parameters.Append(cmd.CreateParameter("", , , , x))
        Next
        Dim rs As ADODB.Recordset = cmd.Execute()
        Dim result As Object = If(sql.StartsWith("select"), rs.Fields(0).Value, c.Execute("select last_insert_id()").Fields(0).Value)
        c.Close()
        Return If(IsDBNull(result), 0, CLng(result))
    End Function

    Private Function Letter(body As String) As Long
        ' Wraps the body in a minimal RTF document and stores it as ASCII bytes. The mails checked
        ' below show <<22>> replaced by the first name and <<21>> by the tagged name.
        Return Exec("insert into tbldefaultletters (fldlettername,fldversion,fldletter) values (?,1,?)", "Automail " & Tag, Text.Encoding.ASCII.GetBytes("{\rtf1\ansi " & body & "\par}"))
    End Function

    Private Sub Guest(name As String, language As Integer, arrival As Integer, departure As Integer, domain As String, Optional docbefore As Integer = 0)
        Dim c = Exec("insert into tblcustomerids (fldlanguage,fldemail1) values (?,?)", language, name & Tag & "@" & domain)
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (?,0,?,'Jan')", c, name & Tag)
        ' Ids keeps each guest's reservation id under the guest's name, and the customer id is
        ' reused as the reservation number.
        Ids(name) = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate,flddocbefore) values (?,2026,?,curdate() + interval ? day,curdate() + interval ? day,?)", c, c, arrival, departure, docbefore)
    End Sub
End Class

Public Class AutomailTests
    Implements IClassFixture(Of AutomailRun)
    Private ReadOnly Run As AutomailRun

    Public Sub New(run As AutomailRun)
        Me.Run = run
    End Sub

    Private Function Flags(name As String) As String
        ' Returns the before and after flags as text, for example 1/0 when only the before-letter
        ' has gone out.
        Return AutomailRun.Exec("select flddocbefore from tblreservation where fldreservationid = ?", Run.Ids(name)) & "/" & AutomailRun.Exec("select flddocafter from tblreservation where fldreservationid = ?", Run.Ids(name))
    End Function

    ' The mails the SMTP stand-in received for this guest.
    Private Function Received(name As String) As List(Of MimeKit.MimeMessage)
        ' Loads every .eml in the sink folder and keeps the messages whose To contains the tagged
        ' name followed by @, so one guest's name never matches another guest's mail.
        Return Directory.GetFiles("/var/lib/smtpsink", "*.eml").Select(Function(f) MimeKit.MimeMessage.Load(f)).Where(Function(m) m.To.ToString.Contains(name & Run.Tag & "@")).ToList
    End Function

    <Fact>
    Public Sub GuestsArrivingWithinThreeDaysGetTheLetterOfTheirLanguage()
        Assert.Equal("1/0", Flags("soon"))
        Assert.Equal("1/0", Flags("english"))
        Assert.Contains("Tot binnenkort Jan soon" & Run.Tag, Received("soon").Single.HtmlBody)
        Assert.Contains("See you soon Jan english" & Run.Tag, Received("english").Single.HtmlBody)
        ' There is exactly one archive row for the sent mail, because archiving is switched on.
        Assert.Equal(1L, AutomailRun.Exec("select count(*) from tblsendmails where fldemail = ?", "soon" & Run.Tag & "@ok.example"))
    End Sub

    <Fact>
    Public Sub GuestsDepartedTwoDaysAgoOrMoreGetTheAfterLetter()
        Assert.Equal("1/1", Flags("gone"))
        Assert.Contains("Bedankt voor uw verblijf Jan gone" & Run.Tag, Received("gone").Single.HtmlBody)
    End Sub

    <Fact>
    Public Sub LaterArrivalsGetNothingAndALanguageWithoutLetterIsMarkedDone()
        Assert.Equal("0/0", Flags("later"))
        Assert.Empty(Received("later"))
        ' The value 3 marks the before-letter as dealt with even though no letter exists for that
        ' language, and nothing is sent.
        Assert.Equal("3/0", Flags("german"))
        Assert.Empty(Received("german"))
    End Sub

    <Fact>
    Public Sub ARefusedMailStaysQueuedAndIsNotArchived()
        Assert.Equal("1/0", Flags("refused"))
        ' The refused mail is the only file left in the queue.
        Assert.Single(Directory.GetFiles(Run.Queue))
        Assert.Equal(0L, AutomailRun.Exec("select count(*) from tblsendmails where fldemail = ?", "refused" & Run.Tag & "@refused.example"))
        ' At least one error row with this description was written during the run.
        Assert.True(AutomailRun.Exec("select count(*) from tblerrors where flddescription = 'Startup'") > 0)
    End Sub
End Class
