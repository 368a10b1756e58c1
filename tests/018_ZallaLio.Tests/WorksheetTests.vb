' Follows a worksheet from entry to invoice in ZallaLio's worksheet form. Hours and products are
' entered in two grids and saved to tblsheet and tblsheetitems1, then the sheet is invoiced. After
' that the sheet points at the invoice, and a later save is refused. The tests set JalveRix's
' global ST1 and ST2 entries before opening the form, and Pick answers the product dialog.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Public Class WorksheetTests
    ''' <summary>Picks the product in JalveRix's product dialog and confirms it.</summary>
    Private Function Pick(id As Long) As Action(Of Form)
        Return Sub(f)
                   Dim vs = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsProduct")
                   ' The row is found by the productid column, so the order of the list does not
                   ' matter.
                   vs.Row = Enumerable.Range(1, vs.Rows.Count - 1).First(Function(i) CLng(vs(i, "productid")) = id)
                   Click(f, "btOK")
               End Sub
    End Function

    <Fact>
    Public Sub WorkSheetBecomesAnInvoice()
        Start()
        Dim hour = Product("ZallaTest uur", 40), mulch = Product("ZallaTest schors", 12.5)
        ' The hour product goes into ST2(188). The assertions below find the invoiced hours on
        ' that product at its price of 40.
        ST2(188) = hour : ST1(16) = False : ST1(4) = False
        Dim c = Customer("Rapport")
        Dim f = Open(Of ZallaLio.frmWorksheets)(Sub(x) x.fromCustomer = c)
        Dim cn = New clMySQL().open()
        f.loadsheets(cn, c, CType(0, ZallaLio.frmWorksheets.Invoiced))
        cn.Close()
        f.btNew.PerformButtonClick()
        Edit(f.vsTime, 1, "from", "08:00")
        ' 08:00 to 10:30 is 2.5 hours, which is the fldqty expected on the hour product's invoice
        ' line.
        Edit(f.vsTime, 1, "till", "10:30")
        Edit(f.vsTime, 1, "description", "Snoeien")
        Answer(Pick(mulch))
        f.mnbtProduct.PerformClick()
        Edit(f.vsProducts, 1, "qty", "3")
        f.btSave.PerformClick()
        ' The new customer has just this one sheet, so the query returns its id.
        Dim sheet = CLng(Scalar("select fldsheetid from tblsheet where fldcustomerid = " & c))
        Assert.Equal("Snoeien", CStr(Scalar("select flddescription from tblsheetitems1 where fldsheetid = " & sheet)))
        ' Invoicing must link the sheet to the new invoice and open that invoice through the main
        ' form.
        f.RapportFacturereToolStripMenuItem.PerformClick()
        Dim inv = CLng(Scalar("select fldinvoiceid from tblinvoice where fldcustomerid = " & c))
        Assert.Equal(inv, CLng(Scalar("select fldinvoiceid from tblsheet where fldsheetid = " & sheet)))
        Assert.Equal(2.5, CDbl(Scalar("select fldqty from tblinvoicedetail where fldinvoiceid = " & inv & " and fldproductid = " & hour)))
        Assert.Equal(40.0, CDbl(Scalar("select fldprice from tblinvoicedetail where fldinvoiceid = " & inv & " and fldproductid = " & hour)))
        Assert.Equal(3.0, CDbl(Scalar("select fldqty from tblinvoicedetail where fldinvoiceid = " & inv & " and fldproductid = " & mulch)))
        Assert.Contains("invoice " & inv, CType(Mainform, MainHost).Opened)
        f.Close()
    End Sub
    <Fact>
    Public Sub CancelledCustomerPickBillsNoSheets()
        Start()
        Dim c = Customer("Open rapport")
        Exec("insert into tblsheet (flddate,fldcustomerid,fldinvoicefrom) values (curdate()," & c & ",curdate())")
        Dim f = Open(Of ZallaLio.frmWorksheets)()
        ' Cancelling the customer pick must end the run before any invoice is made for the
        ' customer.
        Answer(Sub(d) Click(d, "btCancel"))
        f.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.PerformClick()
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblinvoice where fldcustomerid = " & c)))
        f.Close()
    End Sub

    <Fact>
    Public Sub InvoicedSheetIsNoLongerSaved()
        Start()
        ST2(188) = Product("ZallaTest uur", 40) : ST1(16) = False : ST1(4) = False
        Dim c = Customer("Gefactureerd")
        Dim sheet = Exec("insert into tblsheet (flddate,fldcustomerid,fldinvoicefrom) values (curdate()," & c & ",curdate())")
        Exec("insert into tblsheetitems1 (fldsheetid,fldindex,fldfrom,fldtill,flddescription) values (" & sheet & ",1,'08:00','09:00','Maaien')")
        Dim f = Open(Of ZallaLio.frmWorksheets)(Sub(x) x.fromCustomer = c)
        Dim cn = New clMySQL().open()
        f.loadsheets(cn, c, CType(0, ZallaLio.frmWorksheets.Invoiced))
        cn.Close()
        ' Tree node keys are "S" plus the sheet id.
        f.tvSheet.SelectedNode = f.tvSheet.Nodes.Find("S" & sheet, True)(0)
        f.RapportFacturereToolStripMenuItem.PerformClick()
        ' A non-zero fldinvoiceid shows that the sheet is now on an invoice.
        Assert.NotEqual(0L, CLng(Scalar("select fldinvoiceid from tblsheet where fldsheetid = " & sheet)))
        ' The sheet now on the invoice is edited and saved.
        Edit(f.vsTime, 1, "description", "Snoeien")
        Dim said As New List(Of String)
        Answer(Read(said, "OK"))
        f.btSave.PerformClick()
        ' The save is refused, so the stored description is still Maaien, and the message says the
        ' sheet is invoiced.
        Assert.Equal("Maaien", CStr(Scalar("select flddescription from tblsheetitems1 where fldsheetid = " & sheet)))
        Assert.Contains("gefactureerd", said(0))
        f.Close()
    End Sub
End Class
