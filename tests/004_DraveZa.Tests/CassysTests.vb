Imports Xunit
Imports JalveRix.clGlobal
Imports DraveZa

' The Cassys till link as 017's Cassys menu runs it, against a till database on 127.0.0.1.
Public Class CassysTests
    ''' <summary>
    ''' receipts holds pairs of pay method and quantity. Till(plu, 7, "Dranken", 1, 2, 2, 4) makes
    ''' receipt plu-0, paid by method 1 for 2 items, and plu-2, paid by method 2 for 4. Every line
    ''' is priced 2.5 with VAT code 3.
    ''' </summary>
    Private Sub Till(plu As String, group As Integer, groupname As String, ParamArray receipts() As Double)
        ST3(69) = "127.0.0.1" : ST3(70) = "drz004till" : ST3(71) = "velsarix" : ST3(72) = "velsarix" : ST3(73) = ""
        Exec("insert into drz004till.tblarticles (fldplu, flddescription, fldbtw1, fldprice1, fldgroep) values (?, ?, 3, 2.5, ?)", plu, "Art " & plu, group)
        ' receipts: pay method, quantity, pay method, quantity, ...
        For i = 0 To receipts.Length - 1 Step 2
            ' Receipt numbers start with the article code and a dash, which is the pattern the
            ' tests use to exclude everyone else's receipts.
            Dim bon = plu & "-" & i
            Exec("insert into drz004till.tblbackupofficial (fldbonnumber, fldpaymethod, flddatetime, fldgroupname) values (?, ?, now(), ?)", bon, receipts(i), groupname)
            Exec("insert into drz004till.tblbackupofficialdetail (fldbonnumber, fldplu, flddescription, fldprice, fldqty, fldbtw) values (?, ?, ?, 2.5, ?, 3)", bon, plu, "Art " & plu, receipts(i + 1))
        Next
    End Sub

    <Fact>
    Public Sub ImportsTheProductsAndMakesOneInvoiceFromTheReceipts()
        Start()
        Dim plu = "P" & Rnd.Next()
        ' Method 1 pays 2 × 2.5 = 5 and method 2 pays 4 × 2.5 = 10, so one line of 6 at 2.5 and
        ' payments "1:5|card:10" are expected.
        Till(plu, 7, "Dranken", 1, 2, 2, 4)
        ' Marks every receipt not belonging to this article as exported, so the invoice covers
        ' only this test's receipts.
        Exec("update drz004till.tblbackupofficial set fldexport = 1 where fldbonnumber not like ?", plu & "-%")
        Dim card = Exec("insert into tblpaymethods (fldcassysid, fldmethod) values (2, 'Bancontact')")
        Dim customer = NewCustomer("Kassaklant")
        ST2(136) = customer : ST2(131) = 1
        Dim c As New cassys
        Assert.True(c.ImportCassysProducts(False, True))
        ' The import must create a type 3 product carrying the till's code, description, price
        ' 2.5, VAT 3 and account 700000.
        Dim product = CLng(Scalar("select fldproductid from tblproducts where fldarticlenr = ? and fldtype = 3 and flddescription = ? and flddefaultprice = 2.5 and fldtva = 3 and fldaccount = 700000", plu, "Art " & plu))

        Dim inv = c.CassysBCKInvoice(True)
        Assert.Equal(customer, CLng(Scalar("select fldcustomerid from tblinvoice where fldinvoiceid = ? and fldref1 = 'Cassys'", inv)))
        ' One line for the article: 6 sold at 2.5.
        Assert.Equal(plu & "|6|2.5|3|700000|" & product, Scalar("select concat_ws('|', fldarticlenr, fldqty + 0e0, fldprice + 0e0, fldtva, fldaccount, fldproductid) from tblinvoicedetail where fldinvoiceid = ?", inv))
        ' One payment per pay method: till method 2 is mapped to Bancontact, method 1 (no mapping) falls back to 1.
        Assert.Equal("1:5|" & card & ":10", Scalar("select group_concat(concat(fldmethod, ':', fldsum + 0e0) order by fldsum separator '|') from tblinvoicepayment where fldinvoiceid = ? and fldcustomerid = ?", inv, customer))
        ' After invoicing, no receipt in the till is left unexported.
        Assert.Equal(0, CInt(Scalar("select count(*) from drz004till.tblbackupofficial where fldexport = 0")))
        ' Nothing left: no second invoice.
        Assert.Equal(0, c.CassysBCKInvoice(True))
    End Sub

    <Fact>
    Public Sub OverviewShowsTheSalesPerGroupWithSubtotals()
        Start()
        Dim g = "G" & Rnd.Next()
        ' Article a sells 3 + 1 = 4 at 2.5, giving 10. Article b sells 2, giving 5. The group
        ' subtotal is therefore 15.
        Till(g & "a", 8, g, 1, 3, 1, 1)
        Till(g & "b", 8, g, 2, 2)
        Dim f As New frmCassysOverview With {.Type = enTypeProduct.Cassys}
        f.Show()
        ' Row 0 is the header, so data rows run from 1 to Count - 1.
        Dim rows = Enumerable.Range(1, f.vs.Rows.Count - 1)
        Dim a = rows.Single(Function(r) f.vs(r, "plu") = g & "a")
        ' Str puts a leading space before a positive number, hence Trim. Quantity and total go
        ' through CDbl so their grid formatting does not matter.
        Assert.Equal({g, "Art " & g & "a", "4", "2.5", "10"}, {f.vs(a, "group"), f.vs(a, "description"), CStr(CDbl(f.vs(a, "qty"))), Str(f.vs(a, "price")).Trim(), CStr(CDbl(f.vs(a, "total")))})
        ' The subtotal is a node row whose group column reads "Totaal voor " followed by the
        ' group.
        Dim subtotal = rows.Single(Function(r) f.vs.Rows(r).IsNode AndAlso f.vs(r, "group") = "Totaal voor " & g)
        Assert.Equal(15.0, CDbl(f.vs(subtotal, "total")))
        Assert.Equal("Overzicht Cassys", f.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ARunTheTillFailsToMarkLeavesNoInvoiceAndTheNextBillsOnce()
        Start()
        Dim plu = "F" & Rnd.Next()
        Till(plu, 7, "Dranken", 1, 2)
        Exec("update drz004till.tblbackupofficial set fldexport = 1 where fldbonnumber not like ?", plu & "-%")
        Dim customer = NewCustomer("Kassafout")
        ST2(136) = customer : ST2(131) = 1
        ' The till refuses to mark its receipts exported.
        Exec("create trigger drz004till.nomark before update on drz004till.tblbackupofficial for each row signal sqlstate '45000' set message_text = 'till busy'")
        Dim c As New cassys
        Try
            ' With the trigger in place, every update of the receipts fails, and the call must
            ' return 0. Finally drops the trigger even if the assert fails.
            Assert.Equal(0, c.CassysBCKInvoice(True))
        Finally
            Exec("drop trigger drz004till.nomark")
        End Try
        ' The failed run must leave no invoice for this customer behind.
        Assert.Equal(0, CInt(Scalar("select count(*) from tblinvoice where fldcustomerid = ?", customer)))
        Dim inv = c.CassysBCKInvoice(True)
        ' The next run bills exactly once: the newest invoice is the returned one, and its lines
        ' sum to 2 × 2.5 = 5.
        Assert.Equal(inv & "|5", Scalar("select concat(max(i.fldinvoiceid), '|', sum(fldqty*fldprice) + 0e0) from tblinvoice i join tblinvoicedetail d on d.fldinvoiceid = i.fldinvoiceid where fldcustomerid = ?", customer))
    End Sub
End Class
