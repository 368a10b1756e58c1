' Tests the calculation on the reservation card. xUnit builds a new instance for every test, so
' the constructor rebuilds the data with Fresh and prices two objects through one tariff each
' time, and f holds at most one card per test. Calc creates and saves that card on first use and
' returns its calculation control. The other tests press its buttons and menu items inside
' Dialogs, answering named dialogs with Ans. They then check totals on the card and rows in the
' invoice, ticket and product tables.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

''' <summary>The calculation on the reservation card: products, discount, invoice and till ticket.</summary>
Public Class CalculationTests
    Private ReadOnly cust, pBike As Long
    Private f As ZenneRo.frmReservation

    ''' <summary>A tariff pricing a pitch 20 a night (discount allowed) and a person 5 a night; a
    ''' bike for rent and a discount product.</summary>
    Public Sub New()
        Fresh()
        Dim o = Obj("A"), o2 = Obj("B")
        ' The pitch product is priced per object and allows discount, while the person product is
        ' priced per person; both objects belong to the tariff.
        Tariff("tarief", ReservationType.Type_Period, {o, o2}, Product("staanplaats", 20, 1), 20.0, enDefaultValue.Objecten, Product("persoon", 5), 5.0, enDefaultValue.Personen)
        pBike = Product("fiets", 7)
        ' The discount product's id is stored here, and the check on the saved discount line later
        ' looks it up by this id.
        ST2(83) = Product("korting", 0)
        cust = Customer("Claes")
    End Sub

    ''' <summary>The reservation saved from its card; the card's calculation control.</summary>
    Private Function Calc() As Control
        ' The card is created only once per test, so repeated Calc calls all work on the same
        ' reservation.
        If f Is Nothing Then
            Using New Dialogs()
                ' Customer, days 10 to 13 and both objects: 3 nights for 2 pitches at 20 give 120,
                ' and the person lines bring the total to 150.
                f = NewCard(cust, 10, 13, "tarief", "A", "B")
                Item(f, "mnBTSave").PerformClick()
            End Using
        End If
        Return Ctl(Of ZenneRo.Calculation)(f, "Calculation1")
    End Function

    <Fact>
    Public Sub ProductsAndDiscountAreAddedAndSaved()
        Using New Dialogs(Ans("frmSelectProduct", Sub(d)
                                                      Dim vs = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(d, "vsProduct")
                                                      For r = 1 To vs.Rows.Count - 1
                                                          ' Selects the row whose description is the tagged
                                                          ' bike and also makes it the current row.
                                                          If CStr(vs(r, "description")) = Tag & " fiets" Then vs.Rows(r).Selected = True : vs.Row = r
                                                      Next
                                                      Item(d, "btOK").PerformClick()
                                                  End Sub))
            Item(Calc, "btAddProduct").PerformClick()
            ' 10 % off the products that allow discount: the pitch (120), not the persons or the bike.
            Item(Calc, "ToolStripMenuItem2").PerformClick()
            ' The result is 150 plus the bike's 7 minus 10 % of the pitch's 120, so 150 + 7 - 12 =
            ' 145.
            Assert.Equal("145,00", Total(f))
            Item(f, "mnBTSave").PerformClick()
        End Using
        ' The bike line is stored with calc 1, quantity 1 and price 7.
        Assert.Equal("1/1.0000/7.0000", CStr(Scalar("select concat_ws('/',fldcalc,fldqty,fldsum) from tblreservationproducts where fldreservationid = " & f.cReservationid & " and fldproductid = " & pBike)))
        ' The discount line's quantity times its price is -12.
        Assert.Equal(-12D, CDec(Scalar("select fldqty*fldsum from tblreservationproducts where fldreservationid = " & f.cReservationid & " and fldproductid = " & ST2(83))))
        f.Close()
    End Sub

    <Fact>
    Public Sub PercentageRuleFromTheDepartureDayGivesNoDiscount()
        ' Set back in Finally, because this setting is shared with later tests.
        ST1(222) = True
        Try
            ' The rule's period starts on the day the stay ends, so it covers no night of the stay
            ' and the total stays at 150.
            Exec("insert into tbltariffdiscount (fldtariffid,fldfrom,fldtill,fldtype) select fldtariffid,'2030-06-13','2030-06-20'," & enDiscountMethods._p10 & " from tbltariffnames where fldtariffname = '" & Tag & " tarief'")
            Calc()
            Assert.Equal("150,00", Total(f))
            f.Close()
        Finally
            ST1(222) = False
        End Try
    End Sub

    <Fact>
    Public Sub SevenOfEightRuleNamesItsDiscountLine()
        ST1(222) = True
        Try
            Exec("insert into tbltariffdiscount (fldtariffid,fldfrom,fldtill,fldtype) select fldtariffid,'2030-06-01','2030-06-30'," & enDiscountMethods._78 & " from tbltariffnames where fldtariffname = '" & Tag & " tarief'")
            Using New Dialogs()
                ' Days 10 to 18 make 8 nights, which the 7-of-8 rule covers.
                f = NewCard(cust, 10, 18, "tarief", "A", "B")
            End Using
            ' 8 nights of two pitches at 20: one night of the eight (40) off, named after its rule.
            Dim vs = Grid(f)
            ' At least one line in column 3 must start with the discount product's name and end
            ' with (7/8).
            Assert.Contains(Enumerable.Range(1, vs.Rows.Count - 1).Select(Function(r) CStr(vs(r, 3))), Function(d) d.StartsWith(Tag & " korting") AndAlso d.EndsWith("(7/8)"))
            f.Close()
        Finally
            ST1(222) = False
        End Try
    End Sub

    <Fact>
    Public Sub InvoiceIsMadeFromTheCalculation()
        Using New Dialogs(Ans("frmInvoiceQuestion", Sub(d) Ctl(Of Button)(d, "btShow").PerformClick()))
            ' PerformButtonClick presses the main part of the split button, not its drop-down.
            CType(Item(Calc, "FactuurToolStripMenuItem"), ToolStripSplitButton).PerformButtonClick()
        End Using
        Dim inv = CLng(Scalar("select fldinvoiceid from tblinvoice where fldreservationid = " & f.cReservationid & " and fldcustomerid = " & cust))
        ' The invoice lines add up to the calculation's 150.
        Assert.Equal(150D, CDec(Scalar("select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where fldinvoiceid = " & inv)))
        ' The invoiced lines leave the calculation, and the invoice opens.
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid = " & f.cReservationid)))
        ' Main.Opened records the opened invoice as the word invoice followed by its id.
        Assert.Contains("invoice " & inv, Main.Opened)
        f.Close()
    End Sub

    <Fact>
    Public Sub TicketIsMadeFromTheCalculation()
        ST1(43) = True : ST1(182) = False
        Using New Dialogs()
            Item(Calc, "btTicket").PerformClick()
        End Using
        Dim ticket = CLng(Scalar("select fldticketid from tblticket where fldreservationid = " & f.cReservationid & " and fldcustomerid = " & cust))
        Assert.Equal(150D, CDec(Scalar("select sum(fldnights*fldqty*fldprice) from tblticketdetail where fldticketid = " & ticket)))
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid = " & f.cReservationid)))
        Assert.Contains(Main.MdiChildren, Function(c) c.GetType().Name = "frmTicket")
        ' Closes the ticket window and every other child window, so none is left over for the next
        ' test.
        For Each c In Main.MdiChildren : c.Close() : Next
    End Sub

    <Fact>
    Public Sub RecalculatingEverythingReplacesTheLines()
        ' Answers the calculation choice by pressing the button whose text asks to recalculate
        ' everything.
        Using New Dialogs(Ans("frmCalcSelection", Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Alles opnieuw berekenen").PerformClick()))
            f = NewCard(cust, 10, 13, "tarief", "A", "B")
            ' Back to the card's first page, the calculation button again.
            Ctl(Of C1.Win.C1Command.C1DockingTab)(f, "C1DockingTab1").TabPages(0).Show()
            Ctl(Of Button)(f, "btCalculation").PerformClick()
            Assert.Equal("150,00", Total(f))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub EmptyCalculationIsNotInvoiced()
        Using New Dialogs()
            ' Removing every line first leaves the calculation empty before the invoice is asked
            ' for.
            Item(Calc, "AlleLijnenVerwijderenToolStripMenuItem").PerformClick()
            CType(Item(Calc, "FactuurToolStripMenuItem"), ToolStripSplitButton).PerformButtonClick()
            ' The warning that there is nothing to charge was shown.
            Assert.Contains(Dialogs.Seen, Function(s) s.Contains("Er is niet om aan te rekenen"))
        End Using
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblinvoice where fldreservationid = " & f.cReservationid)))
        f.Close()
    End Sub

    <Fact>
    Public Sub LinesMovedToACustomerFollowItsOwnLines()
        Dim other = Customer("Peeters")
        ' The other customer already owns a bike line with sequence 1.
        Exec("insert into tblcustomerproducts (fldcustomerid,fldsequence,fldproductid,flddescription,fldqty,fldsum,fldcalc) values (" & other & ",1," & pBike & ",'fiets',1,7,1)")
        Dim c = Calc()
        Using New Dialogs(Ans("frmSearchCustomerSimple", Sub(d)
                                                             Ctl(Of TextBox)(d, "txtName").Text = Tag & " Peeters"
                                                             Ctl(Of Button)(d, "btSearch").PerformClick()
                                                             ' Row 1 is the first row of the search results.
                                                             Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(d, "vsResult").Row = 1
                                                             Item(d, "btOK").PerformClick()
                                                         End Sub))
            Item(c, "TransfererenNaarKlantToolStripMenuItem").PerformClick()
        End Using
        ' The bike the customer had keeps 1; the pitch and the persons come after it.
        Assert.Equal("1,2,3", CStr(Scalar("select group_concat(fldsequence order by fldsequence) from tblcustomerproducts where fldcustomerid = " & other)))
        f.Close()
    End Sub
End Class
