' Builds one throwaway MySQL database from db/schema.sql and registers it as a book-direct
' account. It then seeds settings, letters, two password-reset requests, four guests with
' reservations and five outbox mails that have no data file. It runs servermailextra.exe under
' mono until three mails are archived in tblsendmails or three minutes pass, then kills the
' process. ServerMailRun is an xUnit class fixture, so this happens once and every Fact in
' ServerMailTests only reads what the pass left behind. Tag is appended to names, addresses and
' file names so each assert finds this run's rows and mails among those of earlier runs.
Imports System.IO
Imports Xunit

' servermailextra.exe as it runs on the mail server: it reads the book-direct accounts from the
' central accounts database (its settings: 127.0.0.1, velsarix) and makes one pass over them after
' 25 seconds. The test's account is a database of its own made from db/schema.sql; its mails go
' through the outbox to the SMTP stand-in at ST3(104):ST2(265) = 127.0.0.1:2525.
Public Class ServerMailRun
    Implements IDisposable
    ''' <summary>
    ''' Serves as the database name, as the account's flddatabase, and as a folder under
    ''' PRESYSFOLDER that is wiped before the run.
    ''' </summary>
    Public Const Db As String = "servermailextra_tests"
    ''' <summary>
    ''' Ticks Mod 100000000 keeps at most the last eight digits, without zero padding: ticks ending
    ''' in 1234567890 give "34567890".
    ''' </summary>
    Public ReadOnly Tag As String = (Now.Ticks Mod 100000000).ToString
    ''' <summary>
    ''' Keyed by guest name ("reset", "booked", ...). Reservations gets an entry only for guests
    ''' made with a tariff other than 0.
    ''' </summary>
    Public ReadOnly Customers As New Dictionary(Of String, Long)
    Public ReadOnly Reservations As New Dictionary(Of String, Long)
    ''' <summary>
    ''' The new row's id in accounts.tblaccounts; Dispose deletes it so later runs do not pick up
    ''' this database.
    ''' </summary>
    Private ReadOnly Account As Long

    Public Sub New()
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        ' Climbs from the build folder to the first parent holding db/schema.sql, so the shell
        ' command below can use that relative path with root as its working folder.
        Do Until File.Exists(Path.Combine(root, "db", "schema.sql"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        ' With "&&", the schema is loaded only when the drop and create succeed. Shell waits for
        ' bash to exit, so the inserts below find the tables in place.
        Shell("bash", "-c ""mysql -h127.0.0.1 -uvelsarix -pvelsarix -e 'drop database if exists " & Db & "; create database " & Db & "' && mysql -h127.0.0.1 -uvelsarix -pvelsarix " & Db & " < db/schema.sql""", root)
        If Directory.Exists(Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, Db)) Then Directory.Delete(Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, Db), True)
        ' fldbookdirect = 1 is what makes the program include this database in its pass. Exec
        ' returns last_insert_id, which is the account id.
        Account = Exec("accounts", "insert into tblaccounts (fldhost,flddatabase,fldusername,fldpassword,fldbookdirect) values ('127.0.0.1',?,'velsarix','velsarix',1)", Db)
        ' 194: paid reservations get the confirmation letter; 296: unpaid ones are auto-deleted.
        Exec(Db, "update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid in (194,296)")
        Exec(Db, "update tblsettings1 set fldvalue = 0 where fldterminal = 0 and fldid = 191")
        ' Stores the same address that the stray mails carry in their From line.
        Exec(Db, "update tblsettings3 set fldvalue = ? where fldterminal = 0 and fldid = ?", "park@bookdirect.example", 105)
        ' Settings 267 and 269 take the ids of a Dutch and an English reset letter. The reset
        ' request below asks for 'en', and the test expects the English text.
        Exec(Db, "update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", Letter("Uw nieuw paswoord, <<22>> <<21>>"), 267)
        Exec(Db, "update tblsettings2 set fldvalue = ? where fldterminal = 0 and fldid = ?", Letter("Your new password, <<22>> <<21>>"), 269)
        ' Only tariff 1 in language 0 gets its confirm, no-confirm and auto-delete letters. Tariff
        ' 2 has no row here, which is the "notariff" case.
        Exec(Db, "insert into tbltarifflanguage (fldtariffid,fldlanguage,flddocconfirm,flddocnoconfirm,flddocautodelete) values (1,0,?,?,?)", Letter("Bevestiging <<139>> voor <<21>>"), Letter("Ontvangen <<21>>"), Letter("Geannuleerd <<139>> voor <<21>>"))
        ' Guest with tariff 0 makes only the customer and returns its id, so the request points at
        ' a real customer.
        Exec(Db, "insert into tblpasswords (fldgroup,fldextra,fldcustomerid) values ('bookdirect','en',?)", Guest("reset", 0, 0, -1))
        ' A reset request of a customer id that has no customer record.
        Exec(Db, "insert into tblpasswords (fldgroup,fldextra,fldcustomerid) values ('bookdirect','nl',999999)")
        ' The booked guest has status 10 and was created now; the unpaid one has status 5 and is
        ' three hours old. The notariff guest uses tariff 2, which has no letters, and the recent
        ' one has status 5 and was created now. The tests expect 20, 20, 14 and an untouched 5.
        Guest("booked", 1, 10, 0)
        Guest("unpaid", 1, 5, -3)
        Guest("notariff", 2, 10, 0)
        Guest("recent", 1, 5, 0)
        ' Mails left in the outbox without their .txt data file; they must not hold up the others.
        Directory.CreateDirectory(Path.GetDirectoryName(Stray(1)))
        ' Names carry Tag, so Dispose and the test touch only these five files.
        For i = 1 To 5
            File.WriteAllText(Stray(i), "From: park@bookdirect.example" & vbCrLf & "To: stray@ok.example" & vbCrLf & "Subject: stray" & vbCrLf & vbCrLf & "x")
        Next
        ' UseShellExecute must be False for EnvironmentVariables to apply to the started process.
        Dim exe As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "servermailextra.exe") & """") With {.UseShellExecute = False}
        exe.EnvironmentVariables("LANG") = "nl_BE.UTF-8"
        Dim p = Process.Start(exe)
        ' One pass: the mails are archived in tblsendmails once sent.
        Dim until = Now.AddMinutes(3)
        ' Polls once a second until the three expected mails (reset, booked, unpaid) are archived.
        ' On a timeout the run just ends, and the Facts fail on their own asserts.
        Do Until Exec(Db, "select count(*) from tblsendmails") >= 3 OrElse Now > until
            Threading.Thread.Sleep(1000)
        Loop
        ' Gives the pass two more seconds after the third archived mail before the process is
        ' killed.
        Threading.Thread.Sleep(2000)
        p.Kill()
    End Sub

    ''' <summary>
    ''' Removes only the account row and the stray files. The test database and the received .eml
    ''' files stay.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Exec("accounts", "delete from tblaccounts where fldid = ?", Account)
        For i = 1 To 5
            File.Delete(Stray(i))
        Next
    End Sub

    Public Function Stray(i As Integer) As String
        ' With Tag "34567890" and i = 2, this gives outbox/stray34567890-2.eml under PRESYSFOLDER.
        Return Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "outbox", "stray" & Tag & "-" & i & ".eml")
    End Function

    Private Shared Sub Shell(exe As String, args As String, dir As String)
        Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .WorkingDirectory = dir}).WaitForExit()
    End Sub

    ''' <summary>
    ''' Opens a new connection for each call and binds v to the ? marks in order. Text starting with
    ''' lowercase "select" returns the first field. Any other statement returns last_insert_id()
    ''' from the same connection, so an update or delete gives 0. A NULL value also gives 0.
    ''' </summary>
    Public Shared Function Exec(database As String, sql As String, ParamArray v() As Object) As Long
        Dim c As ADODB.Connection = New JalveRix.clMySQL().open("127.0.0.1", database, "velsarix", "velsarix")
        Dim cmd As New ADODB.Command With {.ActiveConnection = c, .CommandText = sql}
        For Each x In v
            cmd.Parameters.Append(cmd.CreateParameter("", , , , x))
        Next
        Dim rs As ADODB.Recordset = cmd.Execute()
        ' last_insert_id is kept per connection, so it must be read on c before c is closed.
        Dim result As Object = If(sql.StartsWith("select"), rs.Fields(0).Value, c.Execute("select last_insert_id()").Fields(0).Value)
        c.Close()
        Return If(IsDBNull(result), 0, CLng(result))
    End Function

    Private Function Letter(body As String) As Long
        ' Wraps the body in a minimal RTF document stored as ASCII bytes, under a name carrying
        ' Tag. The returned letter id is what the settings and tariff rows point to.
        Return Exec(Db, "insert into tbldefaultletters (fldlettername,fldversion,fldletter) values (?,1,?)", "Book direct " & Tag, Text.Encoding.ASCII.GetBytes("{\rtf1\ansi " & body & "\par}"))
    End Function

    ' A customer with a book-direct reservation on tariff in the given status, made hours ago.
    Private Function Guest(name As String, tariff As Integer, status As Integer, hours As Integer) As Long
        ' Each mail is later found by this address: the guest name plus Tag, at @ok.example.
        Dim c = Exec(Db, "insert into tblcustomerids (fldlanguage,fldemail1) values (0,?)", name & Tag & "@ok.example")
        ' Contact index 0 holds the name (guest name plus Tag) and the fixed first name that the
        ' asserted letter texts show.
        Exec(Db, "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (?,0,?,'Jan')", c, name & Tag)
        Customers(name) = c
        If tariff = 0 Then Return c
        ' fldresnr is set to the customer id and the year to 2027. That is why the letters are
        ' expected to read "2027, " followed by the customer id.
        Reservations(name) = Exec(Db, "insert into tblreservation (fldcustomer,fldtariffid,fldyear,fldresnr,fldbegindate,fldenddate) values (?,?,2027,?,'2027-07-01','2027-07-08')", c, tariff, c)
        ' A negative hours value dates the creation in the past, so -3 makes the unpaid
        ' reservation three hours old.
        Exec(Db, "insert into tblbookdirectreservations (fldreservationid,fldstatus,fldcreation) values (?,?,now() + interval ? hour)", Reservations(name), status, hours)
        Return c
    End Function
End Class

''' <summary>
''' Every Fact gets the same ServerMailRun instance, so all of them judge the one pass made in its
''' constructor.
''' </summary>
Public Class ServerMailTests
    Implements IClassFixture(Of ServerMailRun)
    Private ReadOnly Run As ServerMailRun

    Public Sub New(run As ServerMailRun)
        Me.Run = run
    End Sub

    Private Function Status(name As String) As Long
        Return ServerMailRun.Exec(ServerMailRun.Db, "select fldstatus from tblbookdirectreservations where fldreservationid = ?", Run.Reservations(name))
    End Function

    Private Function Warnings(text As String) As Long
        ' Counts tblwarning rows that contain the text anywhere, through LIKE '%text%'.
        Return ServerMailRun.Exec(ServerMailRun.Db, "select count(*) from tblwarning where fldwarning like ?", "%" & text & "%")
    End Function

    ' The one mail the SMTP stand-in received for this guest.
    Private Function Received(name As String) As MimeKit.MimeMessage
        ' Loads every .eml in the sink folder and requires exactly one addressed to this guest's
        ' tagged address. Single fails when there are none or several.
        Return Directory.GetFiles("/var/lib/smtpsink", "*.eml").Select(Function(f) MimeKit.MimeMessage.Load(f)).Single(Function(m) m.To.ToString.Contains(name & Run.Tag & "@"))
    End Function

    <Fact>
    Public Sub APasswordResetIsMailedInTheRequestedLanguageAndCleared()
        ' The 'en' request got the English letter. Afterwards no request row keeps a non-empty
        ' fldextra.
        Assert.Contains("Your new password, Jan reset" & Run.Tag, Received("reset").HtmlBody)
        Assert.Equal(0L, ServerMailRun.Exec(ServerMailRun.Db, "select count(*) from tblpasswords where fldextra <> ''"))
    End Sub

    <Fact>
    Public Sub AResetWithoutCustomerRecordIsWarnedAndCleared()
        ' The request for customer 999999, which has no customer record, gives one warning and is
        ' cleared like the other.
        Assert.Equal(1L, Warnings("Geen document voor reset paswoord"))
        Assert.Equal(0L, ServerMailRun.Exec(ServerMailRun.Db, "select count(*) from tblpasswords where fldcustomerid = 999999 and fldextra <> ''"))
    End Sub

    <Fact>
    Public Sub ABookedAndPaidReservationGetsItsConfirmation()
        Dim mail = Received("booked")
        ' Tariff 1's confirm letter is sent with exactly one attachment, and the status goes from
        ' 10 to 20.
        Assert.Contains("Bevestiging 2027, " & Run.Customers("booked") & " voor booked" & Run.Tag, mail.HtmlBody)
        Assert.Single(mail.Attachments)
        Assert.Equal(20L, Status("booked"))
    End Sub

    <Fact>
    Public Sub AnUnpaidReservationIsCancelledWithAWarning()
        ' The three-hour-old unpaid reservation gets the auto-delete letter, ends at 20 and leaves
        ' two distinct warnings.
        Assert.Contains("Geannuleerd 2027, " & Run.Customers("unpaid") & " voor unpaid" & Run.Tag, Received("unpaid").HtmlBody)
        Assert.Equal(20L, Status("unpaid"))
        Assert.Equal(1L, Warnings("Deze reservering werd verwijderd"))
        Assert.Equal(1L, Warnings("GEEN online betaling"))
    End Sub

    <Fact>
    Public Sub WithoutALetterForTheTariffNothingIsSentAndARecentUnpaidOneWaits()
        ' With no letter for tariff 2, status 10 becomes 14 without a mail. The recent unpaid
        ' reservation keeps status 5, and only three mails are archived.
        Assert.Equal(14L, Status("notariff"))
        Assert.Equal(1L, Warnings("Geen document verstuurd"))
        Assert.Equal(5L, Status("recent"))
        Assert.Equal(3L, ServerMailRun.Exec(ServerMailRun.Db, "select count(*) from tblsendmails"))
    End Sub

    <Fact>
    Public Sub AMailWithoutItsDataFileStaysWhileTheOthersAreSent()
        ' All five data-less mails are still in the outbox, and the three guest mails still
        ' reached the sink.
        Assert.All(Enumerable.Range(1, 5), Sub(i) Assert.True(File.Exists(Run.Stray(i))))
        Assert.All({"reset", "booked", "unpaid"}, Sub(n) Assert.NotNull(Received(n)))
    End Sub
End Class
