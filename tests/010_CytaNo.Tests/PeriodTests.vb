Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

' The limits of a statistic's period, on this part's own rows of 2011.
Public Class PeriodTests
    ''' <summary>The main window with the progress bar that the product overview moves (017's pbMain).</summary>
    Public Class ProgressHost
        Inherits MainHost
        Public pbMain As New ToolStripProgressBar
    End Class

    ' Statistiek > Nieuwe klanten per maand: a customer created on 1 May counts in May only.
    <Fact>
    Public Sub NewCustomerOfTheFirstCountsInItsOwnMonthOnly()
        Dim f = Open(Of frmSCustomer)()
        Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry,fldtypecustomer) values (0,'2011-05-01',0,0)")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & id & ",0,'CytaNoTest Mei','')")
        Try
            Only(f.btColumn, "2011")
            All(f.mnType)
            Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem.PerformClick()))
            Dim y = Col(f.VS, "2011")
            Assert.Equal({2.0, 1.0}, {f.VS(4, y), f.VS(5, y)})
        Finally
            Exec("delete from tblcustomercontacts where fldcustomerid = " & id)
            Exec("delete from tblcustomerids where fldcustomerid = " & id)
        End Try
    End Sub

    ''' <summary>Statistiek > product per maand, with year typed in its search.</summary>
    Private Function Overview(year As String) As frmReservationProductOverview
        Open(Of frmGetAges)().Close() ' the test database with this part's rows, as every screen here
        Dim h As New ProgressHost
        clGlobal.Mainform = h
        h.Show()
        Dim f As New frmReservationProductOverview With {.MdiParent = h}
        f.Show()
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim d = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal)
                                If d Is Nothing Then Return
                                tm.Stop()
                                d.Controls.OfType(Of TextBox)().First().Text = year
                                d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                            End Sub
        tm.Start()
        f.btSearch.PerformClick()
        Return f
    End Function

    Private Function ProductRow(f As frmReservationProductOverview) As Integer
        Return Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(r) Not f.vs.Rows(r).IsNode AndAlso CStr(f.vs(r, "description")) = "CytaNoTest product")
    End Function

    ' Year 2011: the product invoiced for the March 2011 stay (2 x 121) is listed.
    <Fact>
    Public Sub PastYearsInvoicedProductIsListed()
        Dim f = Overview("2011")
        Assert.Equal(242D, CDec(f.vs(ProductRow(f), "maa")))
    End Sub

    ' A day stay counts as one night in its month, also on the first of a month.
    <Fact>
    Public Sub DayStaysCountInTheirMonth()
        Open(Of frmGetAges)().Close()
        Dim cust = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Aerts'")
        Dim p = Scalar("select fldproductid from tblproducts where flddescription = 'CytaNoTest product'")
        Dim ids As New List(Of Long)
        For Each d In {"2011-03-20", "2011-06-01"}
            ids.Add(Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldbegindate,fldenddate,fldmakedate,fldadults,fldextratext) values (" & cust & ",1,2011,'" & d & "','" & d & "','2011-01-05',2,'CytaNoTest')"))
            Exec("insert into tblreservationproducts (fldreservationid,fldproductid,fldnights,fldqty,fldsum) values (" & ids.Last() & "," & p & ",1,1,50)")
        Next
        Try
            Dim f = Overview("2011")
            Assert.Equal({292D, 50D}, {CDec(f.vs(ProductRow(f), "maa")), CDec(f.vs(ProductRow(f), "jun"))})
        Finally
            Exec("delete from tblreservationproducts where fldreservationid in (" & String.Join(",", ids) & ")")
            Exec("delete from tblreservation where fldreservationid in (" & String.Join(",", ids) & ")")
        End Try
    End Sub
End Class
