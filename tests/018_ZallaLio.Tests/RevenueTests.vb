' Checks the revenue reports by reading a figure, adding one known stay, and checking that the
' figure moved by the expected amount. The stay has an invoice and a calculated product line.
' Because only the difference is compared, other data in the database does not matter.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

Public Class RevenueTests
    ''' <summary>A two-night stay invoiced at 100 and calculated at 40: 70 a night.</summary>
    Private Sub Stay(d As Date)
        Dim c = Customer("Omzet")
        Dim r = Res(c, Format(d, "yyyy-MM-dd"), Format(d.AddDays(2), "yyyy-MM-dd"))
        Dim inv = Exec("insert into tblinvoice (fldinvoiceyear,fldcustomerid,fldreservationid) values (" & d.Year & "," & c & "," & r & ")")
        ' The invoice line is qty 1 × 1 night × 100, which is 100. The product line below adds 2 ×
        ' 1 × 20, which is 40.
        Exec("insert into tblinvoicedetail (fldinvoiceid,fldqty,fldnights,fldprice) values (" & inv & ",1,1,100)")
        Exec("insert into tblreservationproducts (fldreservationid,fldsequence,fldqty,fldnights,fldsum) values (" & r & ",1,2,1,20)")
    End Sub

    Private Function Day(d As Date) As Double
        Dim f = Open(Of ZallaLio.frmReturnByDay)()
        Try
            For i = 1 To f.vs.Rows.Count - 1
                ' Row dates are matched as dd/MM/yyyy text, and column 1 holds the day's amount.
                ' Finally closes the form both on return and on throw.
                If CStr(f.vs(i, 0)) = Format(d, "dd/MM/yyyy") Then Return CDbl(f.vs(i, 1))
            Next
            Throw New Exception("no row for " & d)
        Finally
            f.Close()
        End Try
    End Function

    <Fact>
    Public Sub RevenueByDaySpreadsTheInvoiceOverTheNights()
        Dim d = Now.Date.AddDays(20)
        Dim before = Day(d), departure = Day(d.AddDays(2))
        Stay(d)
        ' 50 is 100 invoiced spread over the 2 nights, so the calculated 40 does not count here.
        Assert.Equal(before + 50, Day(d), 2)
        ' The departure day is not a night of the stay.
        Assert.Equal(departure, Day(d.AddDays(2)), 2)
    End Sub

    <Fact>
    Public Sub RevenueByMonthAddsInvoiceAndCalculation()
        ' Arriving on 30 March puts both nights, the 30th and the 31st, in March and in the first
        ' quarter.
        Dim d = New Date(Now.Year + 1, 3, 30)
        Dim f = Open(Of ZallaLio.frmReturnByMonth)()
        Dim before = CDbl(f.vs(3, 6))
        Stay(d)
        Answer(Press("Yes"))
        f.btSearch.PerformClick()
        ' 140 is 100 invoiced plus 40 calculated. Row 3 of the month report is read both before
        ' and after.
        Assert.Equal(before + 140, CDbl(f.vs(3, 6)), 2)
        f.Close()
        ' The quarter report puts both nights in the first quarter.
        f = Open(Of ZallaLio.frmReturnByMonth)(Sub(x) x.blnByMonth = False)
        ' The quarter report has a header row and four quarter rows. The figure may already
        ' include other data, hence >=.
        Assert.Equal(5, f.vs.Rows.Count)
        Assert.Equal("1ste kwartaal", CStr(f.vs(1, 0)))
        Assert.True(CDbl(f.vs(1, 6)) >= 140)
        f.Close()
    End Sub
End Class
