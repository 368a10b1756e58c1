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
End Class
