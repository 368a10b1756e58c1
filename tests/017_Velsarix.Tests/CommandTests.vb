' Clicks menu items and runs handlers of the main window as a user would, and each test checks the
' rows, settings or windows the command leaves behind. Every test gets a fresh instance that
' starts, logs on and clears the queued dialog answers, so replies meant for one test never reach
' another. Tests that change globals, settings, triggers or files keep the old values and put them
' back in Finally, because the main window and the database stay shared with later tests.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class CommandTests
    Public Sub New()
        Start()
        Logon()
        Answers.Clear()
    End Sub

    ' An invoice of 100 (in year 2049, so its structured communication is unique) to pay.
    Private Shared Function Invoice(ByRef number As Integer) As Long
        ' Takes the next free number of year 2049, or 1 when that year has none, and hands it back
        ' through the ByRef argument; the invoice is unpaid with one detail line of 1 × 100.
        number = CInt(Scalar("select ifnull(max(fldinvoicenumber),0) + 1 from tblinvoice where fldinvoiceyear = 2049"))
        Dim c = Open()
        c.Execute("insert into tblinvoice (fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldcustomerid,fldreservationid,fldpayed) values (2049," & number & ",curdate(),curdate(),0,0,0)")
        Dim id = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tblinvoicedetail (fldinvoiceid,fldqty,fldnights,fldprice,fldsequence,flddescription) values (" & id & ",1,1,100,1,'v17')")
        c.Close()
        Return id
    End Function

    ''' <summary>
    ''' Writes the file, gives its path as the answer that the next dialog gets, then clicks the
    ''' menu item that imports it.
    ''' </summary>
    Private Shared Sub Import(menu As String, file As String, content As String)
        IO.File.WriteAllText(file, content)
        Answers.Reply(file)
        Click(menu)
    End Sub

    <Fact>
    Public Sub FortisCsvPaysTheInvoiceOfItsCommunication()
        Dim number As Integer, id = Invoice(number)
        ' paper is the sequence number, e.g. 2049-5; c is the 12-digit communication, e.g.
        ' 204900000597 for number 5, which the file shows as +++204/9000/00597+++ through the
        ' splits at 3 and 7.
        Dim paper = "2049-" & number, c = "2049" & number.ToString("000000") & "97"
        Import("FortisToolStripMenuItem", IO.Path.Combine(Files, "v17fortis.csv"),
               "Volgnummer;Uitvoeringsdatum;Valutadatum;Bedrag;Valuta;Tegenpartij;Details;Rekening" & vbCrLf &
               paper & ";14/12/2049;14/12/2049;100,00;EUR;BE68539007547034;MEDEDELING : +++" & c.Substring(0, 3) & "/" & c.Substring(3, 4) & "/" & c.Substring(7) & "+++ BANKREFERENTIE 1;BE71096123456769" & vbCrLf)
        Assert.Equal(100D, CDec(Scalar("select sum(fldsum) from tblinvoicepayment where fldinvoiceid = " & id)))
        Assert.Equal(1, CInt(Scalar("select fldpayed from tblinvoice where fldinvoiceid = " & id)))
        ' The bank line is also kept in tblpayments under the file's Rekening value and its
        ' sequence number.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblpayments where fldaccount = 'BE71096123456769' and fldid = '" & paper & "'")))
    End Sub

    <Fact>
    Public Sub CodaPaysTheInvoiceOfItsCommunication()
        Dim number As Integer, id = Invoice(number)
        ' Padded to 21 characters so the fields after it start at fixed positions.
        Dim reference = ("V17" & number).PadRight(21)
        Dim line = Function(s As String) s.PadRight(128).Substring(0, 128)
        ' 101 followed by the 12-digit communication padded to 50, giving 53 characters in all.
        Dim communication = "101" & ("2049" & number.ToString("000000") & "97").PadRight(50)
        Import("INGcodasToolStripMenuItem", IO.Path.Combine(Files, "v17.bc2"), String.Join(vbCrLf,
            line("0000014124930005        "),
            line("12001BE71096123456769           EUR"),
            line("2100010000" & reference & "0" & "000000000100000" & "141249" & "00000000" & "0" & communication & "141249" & "001" & "0" & "1" & "00"),
            line("2200010000" & "v17 betaling".PadRight(53)).Substring(0, 125) & "100",
            line("2300010000" & "BE68539007547034".PadRight(30)).Substring(0, 125) & "000",
            line("9")) & vbCrLf)
        Assert.Equal(100D, CDec(Scalar("select sum(fldsum) from tblinvoicepayment where fldinvoiceid = " & id)))
        Assert.Equal(1, CInt(Scalar("select fldpayed from tblinvoice where fldinvoiceid = " & id)))
    End Sub

    <Fact>
    Public Sub ExpiredReservationsGoToFinished()
        ' past ended a day ago and must become finished; now still runs for two more days and must
        ' stay arrived.
        Dim past = Reservation("Verlopen", ResStatus.Aangekomen, -5, -1), now = Reservation("Lopend", ResStatus.Aangekomen, -1, 2)
        Answers.Reply("Yes")
        Click("VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1")
        Assert.Equal(ResStatus.Afgewerkt, CInt(Scalar("select fldstatus from tblreservation where fldreservationid = " & past)))
        Assert.Equal(ResStatus.Aangekomen, CInt(Scalar("select fldstatus from tblreservation where fldreservationid = " & now)))
    End Sub

    ' Bewerken -> Klant via eID: the card's holder becomes a customer, whose screen opens.
    <Fact>
    Public Sub TheEidCardOpensItsCustomer()
        ' The ticks make the national number unique, so the final query finds only the customer
        ' that this card creates.
        Dim card = IO.Path.Combine(IO.Path.GetTempPath(), "v17eid.txt"), number = "v17" & Now.Ticks
        IO.File.WriteAllLines(card, {"name=Kaarthouder", "firstname1=" & number, "birthdate=01/02/1990", "nationalnumber=" & number})
        Dim licence = ST1(124), reader = ST3(S3.SmartCardReaderName)
        ' Both settings are set only for the click and are restored in Finally even if it throws.
        ST1(124) = True : ST3(S3.SmartCardReaderName) = card
        Try
            ' Closing other windows first means that the customer window found afterwards was
            ' opened by this click.
            CloseChildren()
            Click("KlantViaElectronischeIdentiteitskaartToolStripMenuItem")
        Finally
            ST1(124) = licence : ST3(S3.SmartCardReaderName) = reader
        End Try
        Assert.Equal("Kaarthouder", Scalar("select fldname from tblcustomercontacts where fldnationalnumber = '" & number & "'"))
        Assert.Contains(Children(), Function(c) TypeOf c Is ZenneRo.frmCustomer)
    End Sub

    ' What closing the window runs (the window itself stays for the other tests, started anew).
    <Fact>
    Public Sub ClosingTheWindowWritesTheLogOff()
        ' Counts this machine's connection rows for the logged-on user: one while logged on, none
        ' after closing.
        Dim rows = Function() CLng(Scalar("select count(*) from tblconnections where fldpc = '" & Environment.MachineName & "' and flduserid = " & CurrentUser))
        Assert.Equal(1L, rows())
        Run(Main, "frmmain_FormClosing", Main, New FormClosingEventArgs(CloseReason.UserClosing, False))
        Assert.Equal(0L, rows())
        Assert.Equal("*****", UI(Function() Main.lblCurrentuser.Text))
        ' Setting 191 is reset to 0 before every frmmain_Load in these tests; the reload leaves a
        ' loaded window for the tests that follow.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Run(Main, "frmmain_Load", Main, EventArgs.Empty)
    End Sub

    ' In a browser session a close put off by an update download keeps the session's connection row.
    <Fact>
    Public Sub AClosePutOffByTheUpdateKeepsTheBrowserSession()
        Dim account = {ACCOUNTSERVER, ACCOUNTDATABASE, ACCOUNTUID, ACCOUNTPWD}, host = Main.mVirtualUI
        Dim session = Main.GetType().GetField("VirtualConnectionID", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        Dim c = New clMySQL().open("127.0.0.1", "accounts", "velsarix", "velsarix")
        c.Execute("insert into tblconnections (fldpc,fldusername) values ('v17 browser','" & User & "')")
        Dim id = New clMySQL().GetInsertID(c, "")
        ' The globals point at the same accounts database that holds the new row, so the closing
        ' code works on that row.
        ACCOUNTSERVER = "127.0.0.1" : ACCOUNTDATABASE = "accounts" : ACCOUNTUID = "velsarix" : ACCOUNTPWD = "velsarix"
        Try
            UI(Sub()
                   Main.mVirtualUI = New Velsarix.Cybele.Thinfinity.VirtualUI
                   session.SetValue(Main, id)
                   ' The flags are set only around the direct Invoke; Finally clears them again in
                   ' case it throws.
                   VIRTUAL = True : blnDownloadUpdate = True
                   Main.GetType().GetMethod("frmmain_FormClosing", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Main, {Main, New FormClosingEventArgs(CloseReason.UserClosing, False)})
                   VIRTUAL = False : blnDownloadUpdate = False
               End Sub)
            Assert.Equal(1L, CLng(c.Execute("select count(*) from tblconnections where fldid = " & id).Fields(0).Value))
        Finally
            VIRTUAL = False : blnDownloadUpdate = False
            ACCOUNTSERVER = account(0) : ACCOUNTDATABASE = account(1) : ACCOUNTUID = account(2) : ACCOUNTPWD = account(3)
            UI(Sub()
                   ' The session id goes back to 0, the old host is restored and the test row is
                   ' deleted, whether or not the assertion passed.
                   session.SetValue(Main, 0L)
                   Main.mVirtualUI = host
               End Sub)
            c.Execute("delete from tblconnections where fldid = " & id)
            c.Close()
        End Try
    End Sub

    ' A language file line without the English column gives its Dutch text, and the lines after it
    ' still load.
    <Fact>
    Public Sub ALanguageLineWithoutEnglishKeepsLoadingTheRest()
        Dim file = IO.Path.Combine(Application.StartupPath, "lng.csv"), saved = {_TL(1), _TL(2)}
        ' Nothing marks that no lng.csv existed, so Finally deletes the test file instead of
        ' rewriting it.
        Dim kept = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        IO.File.WriteAllText(file, "1;a;b;Dag;Jour" & vbCrLf & "2;a;b;Ja;Oui;Yes" & vbCrLf)
        Try
            UI(Sub() Main.LoadLanguage(Languages.English))
            Assert.Equal("Dag|Yes", _TL(1) & "|" & _TL(2))
        Finally
            If kept Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, kept)
            _TL(1) = saved(0) : _TL(2) = saved(1)
        End Try
    End Sub

    ' Onderhoud -> Opruimen van de verwijderde klanten: a customer still in use keeps its history.
    <Fact>
    Public Sub CleaningDeletedCustomersKeepsTheHistoryOfOthers()
        Dim c = Open()
        ' flddeleted 0 keeps the customer in use, so the cleanup must leave its history row.
        c.Execute("insert into tblcustomerids (flddeleted) values (0)")
        Dim customer = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tblcustomerhistory (fldcustomerid,fldtext,flddatetime) values (" & customer & ",'v17',now())")
        c.Close()
        Click("OpruimenVanDeVerwijderdeKlantenToolStripMenuItem")
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblcustomerhistory where fldcustomerid = " & customer)))
    End Sub

    ' A start with December of last year still to send to the camping barometer sends it and keeps
    ' January of this year as the next month.
    <Fact>
    Public Sub TheStartSendsDecemberToTheCampingBarometer()
        ' started lies one second back, so files written within the same second still count as new
        ' in the cleanup.
        Dim licence = ST1(208), id = ST3(120), proxy = Net.WebRequest.DefaultWebProxy, started = Now.AddSeconds(-1)
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (208,0,1)",
             "replace into tblsettings3 (fldid,fldterminal,fldvalue) values (120,0,'v17baro')",
             "replace into tblsettings2 (fldid,fldterminal,fldvalue) values (197,0," & Today.Year - 1 & "),(198,0,12)")
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9") ' the site's post goes nowhere outside
        Try
            Run(Main, "frmmain_FormClosing", Main, New FormClosingEventArgs(CloseReason.UserClosing, False))
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
            Run(Main, "frmmain_Load", Main, EventArgs.Empty)
        Finally
            Net.WebRequest.DefaultWebProxy = proxy
            ' Both the database rows and the in-memory values are restored; If turns the saved
            ' Boolean into 1 or 0.
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (208,0," & If(licence, 1, 0) & ")",
                 "replace into tblsettings3 (fldid,fldterminal,fldvalue) values (120,0,'" & id & "')")
            ST1(208) = licence : ST3(120) = id
            For Each f In IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "*.xml").Where(Function(x) IO.File.GetLastWriteTime(x) >= started AndAlso IO.File.ReadAllText(x).Contains("v17baro"))
                IO.File.Delete(f)
            Next
        End Try
        ' With Today.Year as Y, the settings start at Y-1 and 12 and must end as Y and 1.
        Assert.Equal(Today.Year & "/1", Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 197") & "/" & Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 198"))
    End Sub
End Class
