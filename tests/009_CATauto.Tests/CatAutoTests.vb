Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal

' CATauto.exe as it runs each day on the database of its settings (velsarix on 127.0.0.1), with
' the CAT server stand-in on ST3(132):ST3(133) (127.0.0.1:27010); mails go to the outbox.
Public Class CatAutoTests
    ''' <summary>
    ''' Field initializers run before the constructor body, so Outbox is built from PRESYSFOLDER as
    ''' it stands before this class sets anything.
    ''' </summary>
    Private ReadOnly Cat As New DormeRex.frmCATconnection
    Private ReadOnly Outbox As String = Path.Combine(PRESYSFOLDER, "outbox")

    Public Sub New()
        Server = "127.0.0.1" : Database = "velsarix" : UID = "velsarix" : PWD = "velsarix"
        ST3(132) = "127.0.0.1" : ST3(133) = "27010"
        CATCONNECTION = Cat
        ' The machine's folders: the run log and the program's data folder with its letters.
        Directory.CreateDirectory(Path.Combine(PRESYSFOLDER, "log"))
        Directory.CreateDirectory(Path.Combine(PRESYSFOLDER, "zenvanex", "bookdirect.example", "zenvanex", "defaultdocuments"))
        Directory.CreateDirectory(Outbox)
    End Sub

    Private Shared Sub Exec(ParamArray sqls As String())
        Dim c = New clMySQL().open("127.0.0.1", "velsarix", "velsarix", "velsarix")
        For Each s In sqls
            c.Execute(s)
        Next
        c.Close()
    End Sub

    ' A key card on the CAT server, valid for an earlier stay.
    Private Function Card() As String
        ' Creates a card valid for a past stay and returns the id from the server's reply. Tests
        ' then check whether the run rewrote its dates.
        Return Cat.GetXMLValue(Cat.WRITE("<MESSAGE><insert><card><cardtypeid>1</cardtypeid><begindate>01-01-2020</begindate><enddate>05-01-2020</enddate><blocked>0</blocked><superkey>0</superkey><title>Gast</title></card></insert></MESSAGE>"), "id")
    End Function

    Private Function Dates(card As String) As String
        ' Returns the begin and end dates joined by a space, in the dd-MM-yyyy form the card was
        ' created with.
        Dim reply = Cat.WRITE("<MESSAGE><select><condition><id>" & card & "</id></condition></select></MESSAGE>")
        Return Cat.GetXMLValue(reply, "begindate") & " " & Cat.GetXMLValue(reply, "enddate")
    End Function

    ' A customer arriving after days, staying nights, with the given key cards.
    Private Shared Sub Guest(id As Long, days As Integer, nights As Integer, ParamArray cards As String())
        ' Deleting first makes the fixed ids reusable across runs. The stay begins days from today
        ' and ends days + nights from today; days 0 with nights 7 gives today until today + 7.
        Exec("delete from tblcustomerids where fldcustomerid = " & id, "delete from tblcustomercontacts where fldcustomerid = " & id,
             "delete from tblreservation where fldreservationid = " & id, "delete from tblkeys where fldcustomerid = " & id,
             "insert into tblcustomerids (fldcustomerid,fldlanguage,fldemail1) values (" & id & ",0,'gast" & id & "@cat.example')",
             "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & id & ",0,'Gast" & id & "','Jan')",
             "insert into tblreservation (fldreservationid,fldcustomer,fldbegindate,fldenddate,flddeleted,fldyear,fldresnr) values (" & id & "," & id & ",curdate() + interval " & days & " day,curdate() + interval " & days + nights & " day,0,2026," & id & ")")
        For Each c In cards
            ' Removes the key from whichever customer held it before, so each card belongs to this
            ' guest only.
            Exec("delete from tblkeys where fldkey = '" & c & "'", "insert into tblkeys (fldcustomerid,fldkey,fldtype) values (" & id & ",'" & c & "',0)")
        Next
    End Sub

    Private Shared Sub Run()
        ' Quoting the path keeps it one argument even when the output folder contains spaces.
        Dim start As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CATauto.exe") & """") With {.UseShellExecute = False}
        ' The child's locale governs its date and number formatting.
        start.EnvironmentVariables("LANG") = "nl_BE.UTF-8"
        ' The test fails if the program has not exited within two minutes.
        Assert.True(Process.Start(start).WaitForExit(120000))
    End Sub

    ' The mails put in the outbox since then with this subject, taken out of it.
    Private Function Mails(since As Date, subject As String) As List(Of MimeKit.MimeMessage)
        Dim result As New List(Of MimeKit.MimeMessage)
        ' Only files written since the start time count. Tests take start one second early so a
        ' file written in the same second as the launch is still included.
        For Each f In Directory.GetFiles(Outbox, "*.eml").Where(Function(x) File.GetLastWriteTime(x) >= since)
            Dim m = MimeKit.MimeMessage.Load(f)
            If m.Subject <> subject Then Continue For
            result.Add(m)
            ' Matched mails are deleted together with their .txt companion so no later test counts
            ' them again.
            File.Delete(f) : File.Delete(Path.ChangeExtension(f, ".txt"))
        Next
        Return result
    End Function

    <Fact>
    Public Sub SendsTodaysArrivalsToTheCatServerAndMailsEachGuestOnce()
        Dim a1 = Card(), a2 = Card(), b = Card(), c = Card()
        ' Two guests arrive today and one tomorrow; only today's arrivals are expected on the
        ' server and in the mail.
        Guest(909001, 0, 7, a1, a2) : Guest(909002, 0, 3, b) : Guest(909003, 1, 4, c)
        ' Backslashes are doubled for the SQL literal so the stored RTF has single ones. Setting
        ' 312 is pointed at this letter.
        Exec("replace into tbldefaultletters (fldletterid,fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values (909001,'Uw kaart 909001',0,0,1,'{\\rtf1\\ansi Welkom <<21>>\\par}')",
             "update tblsettings2 set fldvalue = 909001 where fldid = 312 and fldterminal = 0")
        ' Any document file left from an earlier run is removed before this run.
        File.Delete(Path.Combine(PRESYSFOLDER, "zenvanex", "bookdirect.example", "zenvanex", "defaultdocuments", "0090900100000001.doc"))
        Dim start = Now.AddSeconds(-1)
        Try
            Run()
        Finally
            Exec("update tblsettings2 set fldvalue = 0 where fldid = 312 and fldterminal = 0")
        End Try
        Dim day = Format(Today, "dd-MM-yyyy")
        Assert.Equal(day & " " & Format(Today.AddDays(7), "dd-MM-yyyy"), Dates(a1))
        Assert.Equal(day & " " & Format(Today.AddDays(7), "dd-MM-yyyy"), Dates(a2))
        Assert.Equal(day & " " & Format(Today.AddDays(3), "dd-MM-yyyy"), Dates(b))
        ' The card of tomorrow's guest must keep its original dates.
        Assert.Equal("01-01-2020 05-01-2020", Dates(c))
        Dim sent = Mails(start, "Uw kaart 909001").Select(Function(m) m.To.ToString()).OrderBy(Function(x) x).ToList()
        ' Sorting makes the check independent of file order. Exactly one mail per guest is
        ' expected, even though the first guest holds two keys.
        Assert.Equal({"gast909001@cat.example", "gast909002@cat.example"}, sent)
        Assert.Contains(Directory.GetFiles(Path.Combine(PRESYSFOLDER, "log")), Function(f) File.GetLastWriteTime(f) >= start AndAlso File.ReadAllText(f).Contains("Sleutel " & a2 & " i behandeling."))
    End Sub

    <Fact>
    Public Sub AnEnglishGuestGetsTheLetterOfSetting314()
        Dim k = Card()
        Guest(909005, 0, 2, k)
        Exec("update tblcustomerids set fldlanguage = 2 where fldcustomerid = 909005",
             "replace into tbldefaultletters (fldletterid,fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values (909005,'Your card 909005',2,0,1,'{\\rtf1\\ansi Welcome\\par}')",
             "update tblsettings2 set fldvalue = 909005 where fldid = 314 and fldterminal = 0")
        File.Delete(Path.Combine(PRESYSFOLDER, "zenvanex", "bookdirect.example", "zenvanex", "defaultdocuments", "0090900500000001.doc"))
        Dim start = Now.AddSeconds(-1)
        Try
            Run()
        Finally
            Exec("update tblsettings2 set fldvalue = 0 where fldid = 314 and fldterminal = 0")
        End Try
        ' With language 2 on the customer and setting 314 pointing at the English letter, exactly
        ' one mail with that subject is expected.
        Assert.Equal("gast909005@cat.example", Assert.Single(Mails(start, "Your card 909005")).To.ToString())
    End Sub

    <Fact>
    Public Sub AGuestWithoutEmailStillGetsAllKeysWritten()
        Dim a = Card(), b = Card()
        Guest(909006, 0, 2, a, b)
        ' With no email address, both keys must still receive the stay dates.
        Exec("update tblcustomerids set fldemail1 = null where fldcustomerid = 909006")
        Run()
        Dim stay = Format(Today, "dd-MM-yyyy") & " " & Format(Today.AddDays(2), "dd-MM-yyyy")
        Assert.Equal(stay, Dates(a))
        Assert.Equal(stay, Dates(b))
    End Sub

    <Fact>
    Public Sub TestMailButtonMailsLetter118()
        Exec("replace into tbldefaultletters (fldletterid,fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values (118,'Testbrief',0,0,1,'{\\rtf1\\ansi Dit is een test\\par}')")
        GlobalDir = Path.Combine(PRESYSFOLDER, "zenvanex", "bookdirect.example", "zenvanex")
        File.Delete(Path.Combine(GlobalDir, "defaultdocuments", "0000011800000001.doc"))
        Dim start = Now.AddSeconds(-1)
        Using f As New CAT_auto.frmcatautomation
            ' The click handler is not public, so it is invoked through reflection with the form
            ' as sender.
            f.GetType().GetMethod("bttestmail_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {f, EventArgs.Empty})
        End Using
        Dim mail = Assert.Single(Mails(start, "TEST EMAIL"))
        ' The test mail goes to a fixed address, not to any guest.
        Assert.Equal("info@company.example", mail.To.ToString())
        Assert.Contains("Dit is een test", mail.HtmlBody)
    End Sub

    <Fact>
    Public Sub AKeyTheCatServerDoesNotKnowIsWarned()
        Dim key = CStr(90000000 + New Random().Next(9999999)) ' never made on the card server
        Guest(909004, 0, 2, key)
        Run()
        Dim c = New clMySQL().open("127.0.0.1", "velsarix", "velsarix", "velsarix")
        Dim rs As New ADODB.Recordset
        ' The warning is matched on its exact text including this key, so rows from earlier runs
        ' with other keys are not counted.
        rs.Open("select count(*) from tblwarning where fldwarning = 'kaart " & key & " is niet gekend Integer cat server'", c)
        Assert.Equal(1, CInt(rs.Fields(0).Value))
        c.Close()
    End Sub
End Class
