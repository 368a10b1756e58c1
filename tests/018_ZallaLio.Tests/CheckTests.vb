' Tests the availability checks for tariff allotments and rented products against rows made
' through the Host helpers, and reads what the warning dialog shows. Warned sets up a one-shot
' Answer before it runs the check, because the check does not return while the modal warning is
' open.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

Public Class CheckTests
    ''' <summary>Reads the grid of the warning dialog that opens and closes it with its exit button.</summary>
    Private Function Warned(run As Action, grid As String) As List(Of String)
        Dim rows As New List(Of String)
        ' Answer must come before run(): its timer fires inside the dialog's modal loop, reads the
        ' data rows from 1 (past the header row) and the columns from 1, and closes the dialog so
        ' that run can return.
        Answer(Sub(f)
                   Dim vs = Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, grid)
                   For i = 1 To vs.Rows.Count - 1
                       rows.Add(String.Join(";", Enumerable.Range(1, vs.Cols.Count - 1).Select(Function(c) vs.GetDataDisplay(i, c))))
                   Next
                   f.Close()
               End Sub)
        run()
        Return rows
    End Function

    <Fact>
    Public Sub AllotmentCheckWarnsOnAFullDay()
        Start()
        Dim d = Now.Date.AddDays(40)
        Dim o = Obj("Alot")
        Res(Customer("Alot"), Format(d, "yyyy-MM-dd"), Format(d.AddDays(2), "yyyy-MM-dd"), o, 918)
        ' One object of the allotment left on the first day, two on the second.
        Exec("insert into tbltariffarrdep (fldtariffid,flddate,fldcuralot) values (918,'" & Format(d, "yyyy-MM-dd") & "',1),(918,'" & Format(d.AddDays(1), "yyyy-MM-dd") & "',3)")
        Dim check As New ZallaLio.clAlotment With {._From = d, ._Till = d.AddDays(1), ._QTY = 1, ._Tariff = New clsLibrary.lstItem("918", "ZallaTest tarief")}
        Dim rows = Warned(AddressOf check.RUNCheck, "VS")
        ' Each expected row holds the date, then 2, then the fldcuralot value stored for that day
        ' (1, then 3).
        Assert.Equal({Format(d, "dd/MM/yyyy") & ";2;1", Format(d.AddDays(1), "dd/MM/yyyy") & ";2;3"}, rows)
        ' With room on every day no warning opens.
        check._QTY = 0
        Exec("update tbltariffarrdep set fldcuralot = 5 where fldtariffid = 918")
        ' No Answer is set up for this call, so a warning dialog would stay open; the call
        ' returning shows that none opened.
        check.RUNCheck()
    End Sub

    <Fact>
    Public Sub RentingCheckWarnsWhenStockRunsOut()
        Start()
        Dim bike = Product("ZallaTest fiets", 10, 1)
        Dim d = Now.Date.AddDays(60)
        Dim cn = New clMySQL().open()
        Dim renting As New ZallaLio.RentingProducts
        Dim last As Long
        For Each who In {"Huur1", "Huur2"}
            last = Res(Customer(who), Format(d, "yyyy-MM-dd"), Format(d.AddDays(1), "yyyy-MM-dd"))
            Exec("insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,fldqty,fldnights) values (" & last & ",1," & bike & ",1,1)")
            ' Both reservations go through DetectProducts on the one shared connection, and last
            ' ends up holding the second reservation's id.
            renting.DetectProducts(cn, last)
        Next
        cn.Close()
        Assert.Equal(1.0, CDbl(Scalar("select fldqty from tblreservationitems where fldreservationid = " & last & " and fldproductid = " & bike)))
        Dim rows = Warned(Sub() renting.checkReservation(last), "vs")
        ' The warning row reads the date, the product name, 2 (one bike on each of the two
        ' reservations) and 1, which matches the qtyextra the product was made with.
        Assert.Equal(Format(d, "dd/MM/yyyy") & ";ZallaTest fiets;2;1", rows(0))
    End Sub

    <Fact>
    Public Sub RentedItemsAddUpLinesOfOneProduct()
        Dim tandem = Product("ZallaTest tandem", 10, 5)
        Dim d = Now.Date.AddDays(70)
        Dim r = Res(Customer("Huur3"), Format(d, "yyyy-MM-dd"), Format(d.AddDays(2), "yyyy-MM-dd"))
        Exec("insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,fldqty,fldnights) values (" & r & ",1," & tandem & ",1,1),(" & r & ",2," & tandem & ",2,1)")
        Dim cn = New clMySQL().open()
        Call New ZallaLio.RentingProducts().DetectProducts(cn, r)
        cn.Close()
        ' The query has no product filter, so it reads one item row; the two lines of 1 and 2
        ' tandems must have become a single row of 3.
        Assert.Equal(3.0, CDbl(Scalar("select fldqty from tblreservationitems where fldreservationid = " & r)))
    End Sub
End Class
