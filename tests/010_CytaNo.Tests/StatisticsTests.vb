' Each test opens one statistics screen and narrows it with Only to one year and one tagged group,
' section or tour operator. It then runs a monthly calculation from the screen's menu inside
' Boxes, expecting no message, and reads VS cells by their column header. Where a test adds
' reservations or a tariff, it removes them in Finally, so the other screens keep seeing the same
' rows.
Imports System.Windows.Forms
Imports Xunit

' The other chart screens of 017's Statistiek menu, on this part's own rows of 2011 and 2012.
Public Class StatisticsTests
    <Fact>
    Public Sub NewCustomersPerMonth()
        Dim f = Open(Of frmSCustomer)()
        Only(f.btColumn, "2011")
        All(f.mnType)
        Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem.PerformClick()))
        ' Row 4 is April, which holds two new customers.
        Assert.Equal(2.0, f.VS(4, Col(f.VS, "2011")))
    End Sub

    <Fact>
    Public Sub RevenuePerProductGroup()
        Dim f = Open(Of frmProducts)()
        Only(f.btColumn, "2011")
        Only(f.btGroups, "CytaNoTest")
        Assert.Empty(Boxes(Sub() f.VergelijkingPerMaandinclBTWToolStripMenuItem.PerformClick()))
        ' Headers combine the group and the year; March holds 242.
        Assert.Equal(242.0, f.VS(3, Col(f.VS, "CytaNoTest (2011)")))
        ' PointData is zero-based, so index 2 is the March point, and it agrees with the grid.
        Assert.Equal(242.0F, f.ch.ChartGroups(0).ChartData.SeriesList(0).PointData(2).Y)
    End Sub

    <Fact>
    Public Sub OccupancyOfASection()
        Dim f = Open(Of frmSOccupation)()
        Only(f.btColumn, "2011")
        Only(f.mnSections, "CytaNoTest")
        ' Occupancy is a percentage: 6 booked object-days out of 62 available gives 600/62, about
        ' 9.677, which is checked to three decimals.
        Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem.PerformClick()))
        ' March: 4 + 2 booked object-days of 2 objects x 31 days.
        Assert.Equal(600 / 62, CDbl(f.VS(3, Col(f.VS, "CytaNoTest"))), 3)
        f.MaandToolStripMenuItem1.PerformClick()
        ' The other menu item puts nights in column 1: 6 in March and 1 in April.
        Assert.Equal({6.0, 1.0}, {f.VS(3, 1), f.VS(4, 1)})
    End Sub

    <Fact>
    Public Sub ReservationsOfATourOperator()
        Dim f = Open(Of frmSTouroperator)()
        Only(f.btColumn, "2011", "2012")
        Only(f.mnTO, "CytaNoTest Reizen")
        Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem.PerformClick()))
        ' Tour operator headers are its name, a line feed and the year. Row 8 is August of the
        ' first year and row 11 is November of the second.
        Assert.Equal({1.0, 1.0}, {f.VS(8, Col(f.VS, "CytaNoTest Reizen" & vbLf & "2011")), f.VS(11, Col(f.VS, "CytaNoTest Reizen" & vbLf & "2012"))})
    End Sub

    <Fact>
    Public Sub TourOperatorObjectsPerNightAddUpOverlappingStays()
        Dim f = Open(Of frmSTouroperator)()
        Dim cust = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Baert'")
        Dim t = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Reizen'")
        ' A two-night August stay on the second object, booked under the tour operator, which
        ' overlaps the stay already there.
        Dim id = Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldbegindate,fldenddate,fldmakedate,fldadults,fldtoid,fldextratext) values (" & cust & ",1,2011,'2011-08-03','2011-08-05','2011-05-01',2," & t & ",'CytaNoTest')")
        Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) select " & id & ",fldobjectid from tblobjects where fldobjectname = 'CytaNoTest 2'")
        Try
            Only(f.btColumn, "2011")
            Only(f.mnTO, "CytaNoTest Reizen")
            Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem7.PerformClick()))
            ' August: 7 nights of one object plus 2 nights of another.
            Assert.Equal(9.0, f.VS(8, Col(f.VS, "CytaNoTest Reizen")))
        Finally
            Exec("delete from tblreservationobjects where fldreservationid = " & id)
            Exec("delete from tblreservation where fldreservationid = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub PersonCountFollowsACheckedTariff()
        Dim id = Exec("insert into tbltariffnames (fldtarifftype,fldtariffname) values (1,'CytaNoTest')")
        Try
            Dim f = Open(Of frmCountPersons)()
            f.mv.SelectionRange = New SelectionRange(#3/10/2011#, #3/10/2011#)
            f.chkDEP.Checked = False
            ' Switching the box off and on fires its change so the count gets filled; the single
            ' selected day gives 3.
            f.chkDEP.Checked = True
            Assert.Equal(3L, CLng(f.vs(1, "total")))
            ' The March stay has no tariff, so checking one leaves nobody to count.
            Assert.Empty(Boxes(Sub()
                                   ' FindIndex locates the new tariff by its id; a result of -1
                                   ' would make SetItemChecked throw.
                                   f.lstTarieven.SetItemChecked(f.lstTarieven.Items.Cast(Of JalveRix.clsLibrary.lstItem)().ToList().FindIndex(Function(x) x.GetID = id), True)
                                   ' DoEvents lets the refresh triggered by the check run before
                                   ' Boxes returns.
                                   Application.DoEvents()
                               End Sub))
            Assert.Equal(0L, CLng(f.vs(1, "total")))
        Finally
            Exec("delete from tbltariffnames where fldtariffid = " & id)
        End Try
    End Sub

    <Fact>
    Public Sub WeatherOverAChosenPeriod()
        Dim f = Open(Of frmSWeather)()
        ' Answers the calendar dialog that btPeriod opens by selecting four days and pressing OK.
        OnDialog("frmCalendar", Sub(d)
                              Dim mc = CType(d.Controls.Find("MC", True)(0), MonthCalendar)
                              mc.SelectionRange = New SelectionRange(#3/10/2011#, #3/13/2011#)
                              CType(d.Controls.Find("cmdOK", True)(0), Button).PerformClick()
                          End Sub)
        f.btPeriod.PerformClick()
        Assert.Empty(Boxes(Sub() f.EvaluatieToolStripMenuItem.PerformClick()))
        Assert.Equal({"Zeer goed", "Slecht", "Goed"}, {f.VS(1, 1), f.VS(2, 1), f.VS(3, 1)})
        ' The chart values follow the grid rows in the same order.
        Assert.Equal({4.0F, 1.0F, 3.0F}, f.ch.ChartGroups(0).ChartData.SeriesList(0).PointData.Select(Function(p) p.Y).ToArray())
        f.TemperatuurpersonenToolStripMenuItem.PerformClick()
        Assert.Equal({9, 3}, {f.VS(1, 1), f.VS(1, 2)})
    End Sub
End Class
