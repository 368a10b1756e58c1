' Exercises the tariff screen, whose tree groups tariffs by contract type, and checks the rows its
' actions write: a new tariff, a dated period with its arrival and departure days, a price line, a
' copy of the period to another tariff, a stored picture, and a tour operator's period placed
' under the operator's node. Nodes are selected with SelectNode, and dialogs are answered by
' WhenShown handlers registered before the button that opens them. Which branches the tree shows
' depends on the ST1 switches each test sets first.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' Stamgegevens -> Tarieven (frmTariff), as 017's menu opens it.
Public Class TariffTests
    Public Sub New()
        Start()
    End Sub

    Private Shared Sub SelectNode(f As frmTariff, key As String)
        ' Clearing the selection first makes the next assignment a real change, so the tree raises
        ' its selection events even when that node was already selected.
        f.TV1.SelectedNode = Nothing
        ' Find searches all levels for the key; indexing an empty result throws when the node is
        ' missing, which fails the test.
        f.TV1.SelectedNode = f.TV1.Nodes.Find(key, True)(0)
        ' Lets the handlers queued by the selection change run before the test continues.
        Application.DoEvents()
    End Sub

    <Fact>
    Public Sub NewTariffWithPeriodPricesArrivalDaysAndACopy()
        Start()
        ' With no contract type switched on the screen opens on an empty tree (Open checks for errors).
        For i = 82 To 88 : ST1(i) = False : Next
        ' Opening and closing once checks that the screen opens on the empty tree without errors.
        Open(New frmTariff).Close()
        ST1(84) = True
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim product = Exec("insert into tblproducts (fldproductid,flddescription,fldarticlenr,fldtype) values (0,'" & tag & "','T1',0)")
        ' The copy target is a second type 3 tariff, listed later in the copy dialog as "P : "
        ' plus its name.
        Dim other = Exec("insert into tbltariffnames (fldtariffname,fldtarifftype) values ('" & tag & " kopie',3)")
        Dim f = Open(New frmTariff)

        ' A new tariff on the period-contract branch.
        SelectNode(f, "period")
        WhenShown("frmInput", Function(d)
                                  d.Controls.OfType(Of TextBox)().First().Text = tag
                                  Ui.Press(d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK")) : Return True
                              End Function)
        Press(f.btNew)
        Dim tariff = CLng(Scalar("select fldtariffid from tbltariffnames where fldtariffname = '" & tag & "'"))
        Assert.Equal(3, CInt(Scalar("select fldtarifftype from tbltariffnames where fldtariffid = " & tariff)))

        ' A period of three days on it, open for arrival and departure every day.
        SelectNode(f, CStr(tariff))
        WhenShown("frmCalendar", Function(d)
                                     Ctl(Of MonthCalendar)(d, "MC").SelectionRange = New SelectionRange(#7/1/2023#, #7/3/2023#)
                                     Click(d, "cmdOK") : Return True
                                 End Function)
        ' With the new tariff's node selected, btNew adds a period to it instead of a new tariff.
        Press(f.btNew)
        ' The tariff id, " _ " and this period id form the key of the period node selected next.
        Dim period = CLng(Scalar("select fldperiodid from tbltariffperiod where fldtariffid = " & tariff))
        ' 1 to 3 July inclusive is three days, so three rows open for both arrival and departure
        ' are expected.
        Assert.Equal(3, CInt(Scalar("select count(*) from tbltariffarrdep where fldarr = 1 and flddep = 1 and fldtariffid = " & tariff)))

        ' A price line, and departure closed on the second day.
        SelectNode(f, tariff & " _ " & period)
        PickProduct(tag)
        Press(f.btNew)
        ' The culture-formatted 12.5 is typed into the first price row and expected back as
        ' exactly 12.5.
        Edit(f.vsprices, 1, "price", (12.5).ToString())
        f.TAB.SelectedIndex = 4
        ' Row 2 of the arrival grid is the period's second day, 2 July, so clearing its dep cell
        ' closes departure on that day.
        Assert.Equal(#7/2/2023#, CDate(f.vsarrdep(2, "date")))
        f.vsarrdep(2, "dep") = False
        Press(f.btSave)
        Assert.Equal(12.5D, CDec(Scalar("select fldprice from tbltariffprices where fldperiodid = " & period & " and fldproductid = " & product)))
        Assert.Equal(0, CInt(Scalar("select flddep from tbltariffarrdep where fldtariffid = " & tariff & " and flddate = '2023-07-02'")))

        ' The period copied to another tariff, with its prices and arrival days.
        WhenShown("frmSelectTariff", Function(d)
                                         Dim l = Ctl(Of ListBox)(d, "lstTariff")
                                         l.SelectedIndex = l.FindStringExact("P : " & tag & " kopie")
                                         Click(d, "btOK") : Return True
                                     End Function)
        Press(f.btCopyToDifferentTariff)
        Dim copy = CLng(Scalar("select fldperiodid from tbltariffperiod where fldtariffid = " & other))
        Assert.Equal(#7/1/2023#, CDate(Scalar("select fldfrom from tbltariffperiod where fldperiodid = " & copy)))
        Assert.Equal(12.5D, CDec(Scalar("select fldprice from tbltariffprices where fldperiodid = " & copy)))
        ' The copy must keep the closed departure on 2 July for the other tariff.
        Assert.Equal(0, CInt(Scalar("select flddep from tbltariffarrdep where fldtariffid = " & other & " and flddate = '2023-07-02'")))
        f.Close()
    End Sub

    <Fact>
    Public Sub PictureAddedToATariffIsCopiedToTheTariffPicturesFolder()
        ST1(84) = True
        ' Setting 128 points at a documents folder under the test files, where the copied picture
        ' is then looked for.
        ST3(128) = IO.Directory.CreateDirectory(IO.Path.Combine(Files, "documents")).FullName
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim tariff = Exec("insert into tbltariffnames (fldtariffname,fldtarifftype) values ('" & tag & "',3)")
        Dim jpg = IO.Path.Combine(Files, tag & ".jpg")
        Using b As New Drawing.Bitmap(120, 60)
            b.Save(jpg, Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Exec("insert into tbltariffpictures (fldtariffid,fldid) values (" & -tariff & ",1)") ' another tariff's picture in slot 1
        Dim f = Open(New frmTariff)
        SelectNode(f, CStr(tariff))
        OpenFile(jpg)
        ' No message box is expected while the picture is opened and copied.
        Assert.Empty(Boxes(Sub() Press(f.btOpenPic)))
        f.Close()
        Assert.Equal(tag & ".jpg", CStr(Scalar("select fldpic1 from tbltariffnames where fldtariffid = " & tariff)))
        Assert.Equal(IO.File.ReadAllBytes(jpg), IO.File.ReadAllBytes(IO.Path.Combine(ST3(128), "tariffpictures", tag & ".jpg")))
        ' The slot-1 row of the negated id must not keep this tariff from getting exactly one
        ' slot-1 row.
        Assert.Equal(1, CInt(Scalar("select count(*) from tbltariffpictures where fldid = 1 and fldtariffid = " & tariff)))
    End Sub

    <Fact>
    Public Sub PeriodTariffOfATourOperatorWithoutContactShowsUnderTheOperator()
        Dim keep = ST1(86)
        ST1(84) = True : ST1(86) = True
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' A type 3 customer with only an e-mail address serves as the tour operator.
        Dim op = Exec("insert into tblcustomerids (fldtypecustomer,fldemail1) values (3,'" & tag & "')") ' no contact, so no name
        Try
            Dim tariff = Exec("insert into tbltariffnames (fldtariffname,fldtarifftype,fldto) values ('" & tag & "',3," & op & ")")
            Exec("insert into tbltariffperiod (fldtariffid,fldfrom,fldtill) values (" & tariff & ",'2023-07-01','2023-07-03')")
            Dim f = Open(New frmTariff)
            ' The path runs from the tour-operator branch through the operator id and the tariff
            ' id to the tariff's 2023 node, which must hold the one period inserted above.
            Assert.Equal(1, f.TV1.Nodes("touroperator").Nodes(CStr(op)).Nodes(CStr(tariff)).Nodes(tariff & "year2023").Nodes.Count)
            f.Close()
        Finally
            ST1(86) = keep
            ' The operator is marked deleted rather than removed.
            Exec("update tblcustomerids set flddeleted = 1 where fldcustomerid = " & op)
        End Try
    End Sub
End Class
