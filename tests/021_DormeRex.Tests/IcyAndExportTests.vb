' Tests the ICY power posts, the Luxembourg police export, the camping barometer upload and the
' copy of an invoice into a second company database. Each export test notes a start time or a
' folder listing before the call. It then finds its output as the newer file that holds its own
' reservation. Database flags such as fldlufichestate and fldcbexported are checked afterwards to
' show the rows were marked. The invoice tests first build velsarix_export from the booking
' database's table layout and point ST3(115) at it.
Imports System.IO
Imports Xunit
Imports DormeRex
Imports JalveRix.clGlobal

' The ICY power posts (stubs/IcyPosts on ST3(165):ST2(290)) and the exports.
Public Class IcyAndExportTests
    Public Sub New()
        Env.Ready()
    End Sub

    <Fact>
    Public Sub SwitchesAPowerPostAndReadsItsState()
        Dim icy As New icy
        ' Post 2101 is switched on with power 10 and read back the same.
        Assert.True(icy.setdevice(2101, True, 10))
        Dim post = icy.GetDevice(2101)
        Assert.True(post.GetOnOff())
        Assert.Equal(10D, post.getPower())
        Assert.True(icy.setdevice(2101, False, 25))
        post = icy.GetDevice(2101)
        Assert.False(post.GetOnOff())
        ' Asking for 25 while switching off reads back as power 16.
        Assert.Equal(16D, post.getPower())
        ' ChangeDevice returns the request body it sent. Power 2 appears there as 4, and the text
        ' is compared in full, field order included.
        Assert.Equal("{""devicetype"":""campere"",""deviceid"":5,""campereparameters"":{""enabled"":true,""power"":4}}", icy.ChangeDevice(5, True, 2))
    End Sub

    <Fact>
    Public Sub APostOfAnOrganisationWithoutBranchReadsAsEmpty()
        ' An organisation without a branch must give a post with no parameters. The globals are
        ' reset in Finally so other tests are not affected.
        icyOrganization = "elders" : icyBranch = ""
        Try
            Assert.Null(New icy().GetDevice(2101).campereparameters)
        Finally
            icyOrganization = "" : icyBranch = ""
        End Try
    End Sub

    <Fact>
    Public Sub LuxembourgPoliceCardOfAGuestWithoutCityGetsThePlaceholder()
        Guest(2101041, "Stad", 2101041)
        ' State 1 queues the reservation for the police export. With the city set to null, the
        ' Town attribute must get the "-----" placeholder.
        Exec("velsarix", "update tblreservation set fldlufichestate = 1 where fldreservationid = 2101041",
             "update tblcustomercontacts set fldcity = null where fldcustomerid = 2101041")
        Dim start = Now.AddSeconds(-1)
        Using answers As New Dialogs("OK")
            Call New ExportFicheLU().ExportXML()
        End Using
        ' Files in My Documents written since start are scanned for this reservation's CheckInId,
        ' because other queued reservations may be written as well.
        Dim xml = Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), "*.xml").Where(Function(p) File.GetLastWriteTime(p) >= start).Select(Function(p) File.ReadAllText(p)).First(Function(x) x.Contains("CheckInId=""2101041"""))
        Assert.Contains("Town=""-----""", xml)
    End Sub

    <Fact>
    Public Sub LuxembourgPoliceExportWritesTheRegistrationCardsAndMarksThem()
        Guest(2101040, "Lux", 2101040)
        Exec("velsarix", "update tblreservation set fldlufichestate = 1 where fldreservationid = 2101040",
             "update tblcustomercontacts set fldidcard = 'ID921040', fldbirthplace = 'Ettelbruck' where fldcustomerid = 2101040")
        ' The last transmission id sits in setting 206 of terminal 0, and the export must use the
        ' next one.
        Dim before = CLng(Scalar("velsarix", "select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 206"))
        Dim docs = Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments)
        Dim start = Now.AddSeconds(-1)
        Using answers As New Dialogs("OK")
            Call New ExportFicheLU().ExportXML()
        End Using
        Dim xml = Directory.GetFiles(docs, "*.xml").Where(Function(p) File.GetLastWriteTime(p) >= start).Select(Function(p) File.ReadAllText(p)).First(Function(x) x.Contains("CheckInId=""2101040"""))
        Assert.Contains("PassportNumber=""ID921040""", xml)
        Assert.Contains("TransmissionId=""" & (before + 1) & """", xml)
        ' After export the reservation moves from state 1 to 2.
        Assert.Equal(2, CInt(Scalar("velsarix", "select fldlufichestate from tblreservation where fldreservationid = 2101040")))
    End Sub

    <Fact>
    Public Sub CampingBarometerSendsTheMonthsArrivalsAndFlagsThem()
        Guest(2101050, "Barometer", 2101050)
        ' The stay from 5 to 12 March 2033 is 7 nights, and fldcbexported 0 makes it eligible.
        Exec("velsarix", "update tblreservation set fldbegindate = '2033-03-05', fldenddate = '2033-03-12', fldcbexported = 0 where fldreservationid = 2101050")
        ' The barometer import is the stand-in (setting campingbarometerurl), which keeps each upload
        ' in /var/lib/campingbarometer; the park's barometer id is set as the menu asks for it.
        ST3(120) = "PARK2101050"
        Dim file = Path.Combine(Path.GetTempPath(), "barometer921050.xml")
        ' The listing taken before the upload lets Except(...).Single pick the one new kept file;
        ' Single fails if the upload kept none or several.
        Dim before = Directory.GetFiles("/var/lib/campingbarometer")
        Using answers As New Dialogs()
            Call New campingbarometer().CreateXML(2033, 3, file)
        End Using
        Dim kept = IO.File.ReadAllText(Directory.GetFiles("/var/lib/campingbarometer").Except(before).Single())
        Assert.Contains("<bedrijf>PARK2101050</bedrijf>", kept)
        Assert.Contains("<boeknr>2101050</boeknr>", kept)
        Assert.Contains("<nachten>7</nachten>", kept)
        Assert.Equal(1, CInt(Scalar("velsarix", "select fldcbexported from tblreservation where fldreservationid = 2101050")))
    End Sub

    <Fact>
    Public Sub CampingBarometerSendsAGuestWithoutCountryAndFlagsAStayIntoTheNextMonth()
        Guest(2101051, "Grens", 2101051)
        ' Country 0 must be sent as XX. The stay runs from 28 April into 3 May and is still sent,
        ' and flagged, with April's arrivals.
        Exec("velsarix", "update tblcustomerids set fldcountry = 0 where fldcustomerid = 2101051",
             "update tblreservation set fldbegindate = '2033-04-28', fldenddate = '2033-05-03', fldcbexported = 0 where fldreservationid = 2101051")
        ST3(120) = "PARK2101051"
        Dim before = Directory.GetFiles("/var/lib/campingbarometer")
        Using answers As New Dialogs()
            Call New campingbarometer().CreateXML(2033, 4, Path.Combine(Path.GetTempPath(), "barometer921051.xml"))
        End Using
        Assert.Contains("<land>XX</land>", IO.File.ReadAllText(Directory.GetFiles("/var/lib/campingbarometer").Except(before).Single()))
        Assert.Equal(1, CInt(Scalar("velsarix", "select fldcbexported from tblreservation where fldreservationid = 2101051")))
    End Sub

    ' The second company's database (ST3(115)'s second entry), made like the booking database.
    Private Shared Sub ExportDatabase()
        ' Collects every velsarix table name so the export database gets the same layout.
        Dim tables = New List(Of String)
        Dim c = Open()
        Dim rs = c.Execute("select table_name from information_schema.tables where table_schema = 'velsarix'")
        While Not rs.EOF
            tables.Add(rs.Fields(0).Value)
            rs.MoveNext()
        End While
        c.Close()
        Exec("velsarix", "create database if not exists velsarix_export")
        ' "create table ... like" copies structure only. "if not exists" and the later "insert
        ' ignore" let reruns pass over tables and rows already there.
        Exec("velsarix", tables.Select(Function(t) "create table if not exists velsarix_export." & t & " like velsarix." & t).ToArray())
        ' Only settings, invoice groups and pay methods are copied as data; every other table
        ' starts empty.
        Exec("velsarix", {"tblsettings1", "tblsettings2", "tblsettings3", "tblinvoicegroup", "tblpaymethods"}.Select(Function(t) "insert ignore into velsarix_export." & t & " select * from velsarix." & t).ToArray())
        ' Invoice group 1, 'export', is made sure to exist in the export database.
        Exec("velsarix_export", "insert ignore into tblinvoicegroup (fldid,fldgroup,fldstart) values (1,'export',0)")
        ' Entries are split by "|". The second entry names velsarix_export on 127.0.0.1.
        ST3(115) = "|export;127.0.0.1;velsarix_export;velsarix;velsarix"
    End Sub

    <Fact>
    Public Sub InvoiceIsCopiedIntoTheSecondCompanyDatabase()
        ExportDatabase()
        Guest(2101060, "Export", 2101060)
        Exec("velsarix", "replace into tblproducts (fldproductid,flddescription,flddefaultprice,flddeleted) values (2101,'Zwembad 921',3.5,0)",
             "delete from tblinvoicepayment where fldcustomerid = 2101060",
             "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,fldcustomerid,fldreservationid) values (0,50,'voorschot',1,now(),2101060,2101060)")
        Dim grid As New C1.Win.C1FlexGrid.C1FlexGrid
        grid.Cols.Count = 8 : grid.Rows.Count = 3
        ' Each value is paired with its index and written to row 1 from column 1 on. Quantity 2
        ' times price 3.5 gives the 7 later checked as fldqty * fldprice.
        For Each v In New Object() {"2101", "", "Zwembad 921", "21", "2", 3.5, "7"}.Select(Function(x, i) New With {x, i})
            grid.SetData(1, v.i + 1, v.x)
        Next
        ' The row's UserData marks it as a manual line.
        grid.Rows(1).UserData = calcType.enManual
        Dim invoice As Long
        ' Exporting raises two prompts, answered btcancel and No.
        Using answers As New Dialogs("btcancel", "No")
            invoice = New exInvoice(2101060, 2101060, Languages.Dutch, grid).ExportInvoice()
            Assert.Equal(2, answers.Seen.Count)
        End Using
        Assert.True(invoice > 0)
        Assert.Equal(2101060, CInt(Scalar("velsarix_export", "select fldcustomerid from tblinvoice where fldinvoiceid = " & invoice)))
        Assert.Equal("Export", Scalar("velsarix_export", "select fldname from tblcustomercontacts where fldcustomerid = 2101060"))
        Assert.Equal(7D, CDec(Scalar("velsarix_export", "select fldqty * fldprice from tblinvoicedetail where fldproductid = 2101 and fldinvoiceid = " & invoice)))
        ' The 50 advance now belongs to the new invoice in the export database.
        Assert.Equal(50D, CDec(Scalar("velsarix_export", "select sum(fldsum) from tblinvoicepayment where fldinvoiceid = " & invoice)))
        ' The 50 has left velsarix: the customer's payments there now sum to 0.
        Assert.Equal(0D, CDec(Scalar("velsarix", "select sum(fldsum) from tblinvoicepayment where fldcustomerid = 2101060")))
    End Sub

    <Fact>
    Public Sub ALineThatCannotBeWrittenStaysInTheGrid()
        ExportDatabase()
        Guest(2101062, "Regel", 2101062)
        ' The line's product is not in the export database, so its invoice line cannot be written.
        Exec("velsarix_export", "delete from tblproducts where fldproductid = 2101999")
        Dim grid As New C1.Win.C1FlexGrid.C1FlexGrid
        grid.Cols.Count = 8 : grid.Rows.Count = 3
        For Each v In New Object() {"2101999", "", "Weg 921", "21", "2", 3.5, "7"}.Select(Function(x, i) New With {x, i})
            grid.SetData(1, v.i + 1, v.x)
        Next
        grid.Rows(1).UserData = calcType.enManual
        Using answers As New Dialogs("OK", "btcancel", "No")
            Assert.True(New exInvoice(2101062, 2101062, Languages.Dutch, grid).ExportInvoice() > 0)
        End Using
        ' The failed line keeps its description in column 3 of the grid.
        Assert.Equal("Weg 921", grid.GetDataDisplay(1, 3))
    End Sub

    ''' <summary>An advance export and then the final one copy the open payment once.</summary>
    <Fact>
    Public Sub AnAdvanceAndTheFinalExportCopyTheOpenPaymentOnce()
        ExportDatabase()
        Guest(2101061, "Tweemaal", 2101061)
        Exec("velsarix", "delete from tblinvoicepayment where fldcustomerid = 2101061",
             "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,fldcustomerid,fldreservationid) values (0,50,'voorschot',1,now(),2101061,2101061)")
        ' Payments for this customer in the export database are cleared, so the final sum counts
        ' only what these two exports copy.
        Exec("velsarix_export", "delete from tblinvoicepayment where fldcustomerid = 2101061")
        Dim grid As New C1.Win.C1FlexGrid.C1FlexGrid
        ' The grid has the header and one blank row, so neither export carries a product line.
        grid.Cols.Count = 8 : grid.Rows.Count = 2
        ' The advance export (argument True) takes one more answer, "0", before the same two
        ' prompts as the final export.
        Using answers As New Dialogs("0", "btcancel", "No")
            Assert.True(New exInvoice(2101061, 2101061, Languages.Dutch, grid).ExportInvoice(True) > 0)
        End Using
        Using answers As New Dialogs("btcancel", "No")
            Assert.True(New exInvoice(2101061, 2101061, Languages.Dutch, grid).ExportInvoice() > 0)
        End Using
        ' The 50 payment appears once in total, not once per export.
        Assert.Equal(50D, CDec(Scalar("velsarix_export", "select sum(fldsum) from tblinvoicepayment where fldcustomerid = 2101061")))
    End Sub
End Class
