Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' Starts and menu commands as a user meets them, each checked by what comes out.
<Collection("017")>
Public Class JobTests
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
        Answers.Clear()
    End Sub

    ' A start without an argument and without a .pdn opens the database of the settings and writes
    ' the .pdn that the next start reads.
    <Fact>
    Public Sub AStartWithoutArgumentUsesTheSettingsAndWritesThePdn()
        Dim last = IO.Path.Combine(PRESYSFOLDER, "last_presys_connection.pdn"), preload = PreLoadConnection
        If IO.File.Exists(last) Then IO.File.Delete(last)
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Try
            PreLoadConnection = ""
            Run(Main, "frmmain_Load", Main, EventArgs.Empty)
            Assert.Equal(Global.Velsarix.My.MySettings.Default.database, Database)
            Assert.True(New clCommon().Read_Last_Config())
            Assert.Equal(Global.Velsarix.My.MySettings.Default.server & "|" & Global.Velsarix.My.MySettings.Default.database, Server & "|" & Database)
        Finally
            PreLoadConnection = preload
            If IO.File.Exists(last) Then IO.File.Delete(last)
        End Try
    End Sub

    ' A start with no database: its timer does no database work (no error box), File -> Converteren
    ' database makes an empty database, File -> Open of it loads its settings and the user logs on.
    <Fact>
    Public Sub AConvertedEmptyDatabaseOpensAndTakesTheLogOn()
        Dim settings = Global.Velsarix.My.MySettings.Default, preload = PreLoadConnection, named = {settings.server, settings.database}
        Dim last = IO.Path.Combine(PRESYSFOLDER, "last_presys_connection.pdn"), pdn = IO.Path.Combine(Files, "v17leeg.pdn")
        Exec("drop database if exists v17leeg", "create database v17leeg")
        If IO.File.Exists(last) Then IO.File.Delete(last)
        Try
            PreLoadConnection = "" : settings("server") = "" : settings("database") = ""
            Run(Main, "frmmain_Load", Main, EventArgs.Empty)
            Array.Clear(ST1, 0, ST1.Length) : Array.Clear(ST2, 0, ST2.Length) : Array.Clear(ST3, 0, ST3.Length) ' no settings loaded, as in a process of its own
            Main.GetType().GetField("blnDBOK", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(Main, False) ' no database opened yet
            Answers.Clear()
            For i = 1 To 21 ' the warning count is read every 20th tick
                Run(Main, "tmrConnection_Tick", Main, EventArgs.Empty)
            Next
            Click("ConverterenDatabaseToolStripMenuItem")
            Dim f = Children().OfType(Of EvleVan.frmConvert).Single()
            UI(Sub()
                   CType(M(f, "txtServer"), TextBox).Text = "127.0.0.1" : CType(M(f, "txtDatabase"), TextBox).Text = "v17leeg"
                   CType(M(f, "txtUID"), TextBox).Text = "velsarix" : CType(M(f, "txtPWD"), TextBox).Text = "velsarix"
               End Sub)
            Click("btConvert", f)
            Dim c = New clMySQL().open("127.0.0.1", "v17leeg", "velsarix", "velsarix") ' licensed, with the test user
            c.Execute("update tblsettings2 set fldvalue = case fldid when 141 then 100 else " & ProgramVersion * 159 & " end where fldid in (141,241) and fldterminal = 0")
            c.Execute("insert into tblusers (fldusername,fldpassword,fldfunction,fldlanguage,flddeleted,fldmailque) values ('" & User & "','" & Password & "',0,0,0,0)")
            c.Close()
            IO.File.WriteAllText(pdn, "server:127.0.0.1" & vbCrLf & "database:v17leeg" & vbCrLf & "pwd:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "port:3306")
            Answers.Reply(pdn)
            Click("OpenToolStripMenuItem")
            Assert.Equal("v17leeg", Database)
            Assert.DoesNotContain(Answers.Seen, Function(s) s.StartsWith("Fout!"))
            Logon()
            Assert.StartsWith(User, UI(Function() Main.lblCurrentuser.Text))
        Finally
            PreLoadConnection = preload : settings("server") = named(0) : settings("database") = named(1)
            IO.File.WriteAllText(pdn, "server:127.0.0.1" & vbCrLf & "database:" & Db & vbCrLf & "pwd:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "port:3306")
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
            Answers.Reply(pdn)
            Click("OpenToolStripMenuItem")
            Logon()
            Exec("drop database v17leeg")
            IO.File.Delete(pdn)
        End Try
    End Sub

    ' Onderhoud -> Afgewerkte reserveringen opruimen: the finished stay's product lines go, a running
    ' stay's stay (even one whose product id equals the finished reservation's id).
    <Fact>
    Public Sub CleaningFinishedReservationsDeletesTheirProductLines()
        Dim done = Reservation("Afgewerkt", ResStatus.Afgewerkt, -9, -2), running = Reservation("Lopend", ResStatus.Aangekomen, -1, 3)
        Exec("insert into tblreservationproducts (fldsequence,fldqty,fldproductid,fldreservationid) values (1,1,77," & done & "),(1,1," & done & "," & running & ")")
        Click("VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem")
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid = " & done)))
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid = " & running)))
    End Sub

    ' Toegangscontrole -> Kaarten loskoppelen: the card's key goes and the access system's card loses its customer.
    <Fact>
    Public Sub UnlinkingACardFreesItInBothDatabases()
        Dim card = "V17" & Now.Ticks
        Exec("insert into tblkeys (fldkey,fldcustomerid) values ('" & card & "',17)")
        Dim dal = New clMySQL().open("127.0.0.1", "dalnorio", "velsarix", "velsarix")
        dal.Execute("insert into cards (cd_card,cd_customers_id) values ('" & card & "',17)")
        Click("KaartenLoskoppelenToolStripMenuItem")
        Dim f = Children().OfType(Of DormeRex.DalnorioResetCard).Single()
        UI(Sub() CType(M(f, "txtCard"), TextBox).Text = card)
        Click("btAdd", f)
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblkeys where fldkey = '" & card & "'")))
        Dim rs = dal.Execute("select cd_customers_id from cards where cd_card = '" & card & "'")
        Assert.Equal(0, CInt(rs.Fields(0).Value))
        dal.Close()
    End Sub

    ' Tools -> Versturen gegevens camping barometer: last month's arrivals, to the default file.
    <Fact>
    Public Sub TheCampingBarometerSendsLastMonth()
        Dim month = Today.AddMonths(-1), started = Now.AddSeconds(-1)
        Dim first = New Date(month.Year, month.Month, 1)
        Dim r = Reservation("Barometer", ResStatus.Afgewerkt, (first.AddDays(4) - Today).Days, (first.AddDays(6) - Today).Days)
        Exec("update tblcustomerids set fldcountry = 1 where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = " & r & ")",
             "update tblreservation set fldcbexported = 1 where fldcbexported = 0 and fldreservationid <> " & r) ' sent before
        Dim licence = ST1(208), id = ST3(120), proxy = Net.WebRequest.DefaultWebProxy
        ST1(208) = True : ST3(120) = "v17baro"
        Net.WebRequest.DefaultWebProxy = New Net.WebProxy("http://127.0.0.1:9") ' the site's post goes nowhere outside
        Try
            Click("VersturenGegevensCampingBarometerToolStripMenuItem")
        Finally
            ST1(208) = licence : ST3(120) = id : Net.WebRequest.DefaultWebProxy = proxy
        End Try
        Dim sent = IO.Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "*.xml").Where(Function(x) IO.File.GetLastWriteTime(x) >= started).Single(Function(x) IO.File.ReadAllText(x).Contains("<bedrijf>v17baro</bedrijf>"))
        Dim xml = IO.File.ReadAllText(sent)
        IO.File.Delete(sent)
        Assert.Contains("<vanaf>" & first.ToString("yyyyMMdd") & "</vanaf>", xml)
        Assert.Contains("<boeknr>" & r & "</boeknr>", xml)
    End Sub

    ' Bewerken -> CAT zwembadkaart: the ticket has the price as written (4,50) and the receipt prints
    ' the product text as text and the code as the barcode.
    <Fact>
    Public Sub TheSwimmingCardBooksThePriceAndPrintsTheBarcode()
        Dim c = Open()
        c.Execute("insert into tblproducts (flddescription,flddefaultprice,flddeleted,fldtva) values ('v17 zwembad',4.5,0,1)")
        Dim product = New clMySQL().GetInsertID(c, "")
        c.Close()
        Dim printer = IO.Path.GetTempFileName(), receipt = ST3(106)
        ST3(106) = printer
        If Not TypeOf CATCONNECTION Is DormeRex.frmCATconnection Then UI(Sub() CATCONNECTION = New DormeRex.frmCATconnection)
        ' The screen is modal: the dialog answers wait while this test fills it in.
        Dim answering = CType(M(Answers, "timer"), Timer), f As DormeRex.frmCATactivateswimmingcodes = Nothing
        UI(Sub() answering.Enabled = False)
        Try
            Main.BeginInvoke(New MethodInvoker(Sub() CType(M(Main, "CATZwembadkaartToolStripMenuItem"), ToolStripItem).PerformClick()))
            Assert.True(WaitFor(Function() UI(Function() Application.OpenForms.OfType(Of DormeRex.frmCATactivateswimmingcodes).Any(Function(x) x.Visible))))
            UI(Sub()
                   f = Application.OpenForms.OfType(Of DormeRex.frmCATactivateswimmingcodes).First()
                   Dim products = CType(M(f, "cbProduct"), ComboBox)
                   products.SelectedItem = products.Items.Cast(Of clsLibrary.lstItem).First(Function(i) i.GetID = product)
                   CType(M(f, "btAdd"), Button).PerformClick()
                   CType(M(f, "btOK"), Button).PerformClick()
               End Sub)
        Finally
            UI(Sub() answering.Enabled = True)
        End Try
        Assert.True(WaitFor(Function() New IO.FileInfo(printer).Length > 0))
        ST3(106) = receipt
        Dim barcode = f.lstBarcodes.Single().GetInfo
        Dim printed = IO.File.ReadAllText(printer, Text.Encoding.GetEncoding(28591))
        Assert.Contains(ChrW(27) & "w" & ChrW(1) & "v17 zwembad" & ChrW(27) & "w", printed)
        Assert.Contains(ChrW(29) & "kE" & ChrW(barcode.Length) & barcode & ChrW(0), printed)
        Assert.Equal(4.5D, CDec(Scalar("select fldprice from tblticketdetail where fldproductid = " & product)))
    End Sub

    ' With reminders on (ST1(7)), a start shows the due reminders, and the start's own log-off
    ' state leaves them open.
    <Fact>
    Public Sub AStartShowsTheDueReminders()
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (7,0,1),(191,0,0)",
             "insert into tblschedule (fldstart,fldsubject,fldreminder,flddismiss) values (now() - interval 1 hour,'v17 herinnering',1,0)")
        Try
            Run(Main, "frmmain_Load", Main, EventArgs.Empty)
            Dim f = Children().OfType(Of MelteVik.frmReminders).Single()
            Dim grid As Object = M(f, "vs")
            Assert.Equal("v17 herinnering", UI(Function() CStr(grid(1, "subject"))))
        Finally
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (7,0,0)", "delete from tblschedule where fldsubject = 'v17 herinnering'")
            ST1(7) = False
        End Try
    End Sub

    ' The warnings button lists the open warnings; one that can't be shown (no text) leaves the
    ' others in the table and the button up.
    <Fact>
    Public Sub TheWarningListKeepsTheWarnings()
        Exec("insert into tblwarning (fldwarning,flddatetime,flduserid) values ('v17 open',now(),0),(null,now(),0)")
        Try
            UI(Sub() Main.btWarningMessage.Available = True)
            Click("btWarningMessage")
            Assert.Single(Children().OfType(Of Velsarix.frmWarningReport))
            Assert.Equal(1L, CLng(Scalar("select count(*) from tblwarning where fldwarning = 'v17 open'")))
            Assert.True(UI(Function() Main.btWarningMessage.Available))
        Finally
            Exec("delete from tblwarning where fldwarning = 'v17 open' or fldwarning is null")
        End Try
    End Sub

    ' Grondplan, Koppelen: after an object is detached the reservation colours stay on their own objects.
    <Fact>
    Public Sub DetachingAnObjectKeepsTheColoursOnTheirObjects()
        Reservation("Los", ResStatus.Definitief, -1, 3, Objs(1))
        Click("GrondplanToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmLayout).Single()
        UI(Sub() f.cbLayouts.SelectedItem = f.cbLayouts.Items.Cast(Of clsLibrary.cllayout).First(Function(l) l.GetID = Layout))
        Dim label = Function(i As Integer) UI(Function() f.PictureBox1.Controls("lblobject" & Objs(i)))
        Try
            UI(Sub() CType(M(f, "rbADD"), RadioButton).Checked = True)
            Answers.Reply("Yes")
            Run(f, "Objecthandler_MouseDown", label(0), New MouseEventArgs(MouseButtons.Left, 1, 2, 2, 0))
            UI(Sub() CType(M(f, "rbNormal"), RadioButton).Checked = True)
            Click("btRefresh", f)
            Assert.Equal(Color.Orange.ToArgb, UI(Function() label(1).BackColor.ToArgb))
        Finally
            Exec("update tblobjects set fldlayoutid = " & Layout & " where fldobjectid = " & Objs(0))
        End Try
    End Sub

    ' Grondplan, Koppelen on a second plan: a new object is stored on that plan.
    <Fact>
    Public Sub ANewObjectIsStoredOnThePlanItIsPlacedOn()
        Exec("insert into tbllayouts (fldlayoutname,fldfilename,fldversion,fldpicturedata) select 'v17 plan 2',fldfilename,fldversion,fldpicturedata from tbllayouts where fldlayoutid = " & Layout)
        Dim second = CLng(Scalar("select max(fldlayoutid) from tbllayouts where fldlayoutname = 'v17 plan 2'"))
        Click("GrondplanToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmLayout).Single()
        UI(Sub() f.cbLayouts.SelectedItem = f.cbLayouts.Items.Cast(Of clsLibrary.cllayout).First(Function(l) l.GetID = second))
        UI(Sub() CType(M(f, "rbADD"), RadioButton).Checked = True)
        ' The object dialog is modal: the dialog answers wait while this test fills it in.
        Dim answering = CType(M(Answers, "timer"), Timer)
        UI(Sub() answering.Enabled = False)
        Try
            Main.BeginInvoke(New MethodInvoker(Sub() Run(f, "PictureBox1_MouseUp", f.PictureBox1, New MouseEventArgs(MouseButtons.Left, 1, 40, 40, 0))))
            Assert.True(WaitFor(Function() UI(Function() Application.OpenForms.OfType(Of EvleVan.frmNewObject).Any(Function(x) x.Visible))))
            UI(Sub()
                   Dim n = Application.OpenForms.OfType(Of EvleVan.frmNewObject).First()
                   CType(M(n, "txtObject"), TextBox).Text = "v17 nieuw"
                   CType(M(n, "btok"), ToolStripItem).PerformClick()
               End Sub)
            UI(Sub() answering.Enabled = True) ' after the dialog's caller has stored the object
            Assert.Equal(second, CLng(Scalar("select fldlayoutid from tblobjects where fldobjectname = 'v17 nieuw'")))
        Finally
            UI(Sub() answering.Enabled = True)
            Exec("delete from tblobjects where fldobjectname = 'v17 nieuw'", "delete from tbllayouts where fldlayoutid = " & second)
        End Try
    End Sub

    ' Rekeningen -> Rekening exporteren naar een factuur (one day): a ticket another terminal saves
    ' while the invoice is written is not marked billed, so the next run bills it.
    <Fact>
    Public Sub ATicketSavedDuringTheExportStaysForTheNextRun()
        Dim billed = Today.AddDays(-4000), at = "'" & Today.AddDays(-4000).ToString("yyyy-MM-dd") & " 12:00:00'"
        Exec("insert into tblcustomerids (flddeleted,fldemail1,fldlanguage) values (0,'v17algemeen@example.org',0)",
             "insert into tblticket (flddatetime,fldaccounting,fldref1) values (" & at & ",0,'v17 eerst')",
             "insert into tblticketdetail (fldticketid,fldproductid,flddescription,fldnights,fldqty,fldprice) values (last_insert_id(),0,'v17',1,1,10)",
             "create trigger v17_laterticket after insert on tblinvoicepayment for each row insert into tblticket (flddatetime,fldaccounting,fldref1) values (" & at & ",0,'v17 later')") ' the other terminal, just before the marking
        Dim oneday = ST1(268), general = ST2(136), answering = CType(M(Answers, "timer"), Timer)
        ST1(268) = True : ST2(136) = CLng(Scalar("select max(fldcustomerid) from tblcustomerids where fldemail1 = 'v17algemeen@example.org'"))
        UI(Sub() answering.Enabled = False)
        Try
            Main.BeginInvoke(New MethodInvoker(Sub() CType(M(Main, "RekeningExporterenNaarEenFactuurToolStripMenuItem"), ToolStripItem).PerformClick()))
            Assert.True(WaitFor(Function() UI(Function() Application.OpenForms.OfType(Of frmCalendar).Any(Function(x) x.Visible))))
            UI(Sub()
                   Dim cal = Application.OpenForms.OfType(Of frmCalendar).First()
                   CType(M(cal, "MC"), MonthCalendar).SetDate(billed)
                   CType(M(cal, "cmdOK"), Button).PerformClick()
               End Sub)
            Assert.True(WaitFor(Function() CInt(Scalar("select fldaccounting from tblticket where fldref1 = 'v17 eerst'")) = 2))
            Assert.Equal(0, CInt(Scalar("select fldaccounting from tblticket where fldref1 = 'v17 later'")))
        Finally
            UI(Sub() answering.Enabled = True)
            ST1(268) = oneday : ST2(136) = general
            Exec("drop trigger if exists v17_laterticket",
                 "delete d from tblticketdetail d join tblticket t using (fldticketid) where t.fldref1 in ('v17 eerst','v17 later')",
                 "delete from tblticket where fldref1 in ('v17 eerst','v17 later')")
        End Try
    End Sub

    ' Facturatie -> Alle bedrijven: an invoice line that can't be written leaves no invoice of the
    ' company and keeps the product lines of both its stays for the next run.
    <Fact>
    Public Sub AFailedCompanyInvoiceLeavesNoHalfInvoice()
        Dim first = Reservation("Firma1", ResStatus.Afgewerkt, -9, -5), second = Reservation("Firma2", ResStatus.Afgewerkt, -4, -1), stays = first & "," & second
        Dim c = Open()
        c.Execute("insert into tblproducts (flddescription,flddeleted) values ('v17 verblijf',0)")
        Dim product = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tblcustomerids (flddeleted,fldtypecustomer) values (0," & enCustomerType.company & ")")
        Dim company = New clMySQL().GetInsertID(c, "")
        c.Close()
        Exec("update tblcustomerids set fldsociety = " & company & " where fldcustomerid in (select fldcustomer from tblreservation where fldreservationid in (" & stays & "))",
             "insert into tblreservationproducts (fldsequence,fldnights,fldqty,fldsum,fldproductid,fldreservationid,flddescription) values (1,1,1,10," & product & "," & first & ",'v17 goed'),(1,1,1,10," & product & "," & second & ",'v17 fout')",
             "create trigger v17_faileddetail before insert on tblinvoicedetail for each row begin if new.flddescription = 'v17 fout' then signal sqlstate '45000'; end if; end") ' the second stay's line fails
        Try
            Click("AlleBedrijvenToolStripMenuItem")
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblinvoice where fldcustomerid = " & company)))
            Assert.Equal(2L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid in (" & stays & ")")))
        Finally
            Exec("drop trigger if exists v17_faileddetail", "delete from tblreservationproducts where fldreservationid in (" & stays & ")")
        End Try
    End Sub
End Class
