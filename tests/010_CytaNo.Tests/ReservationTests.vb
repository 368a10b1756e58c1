' Checks the reservation statistics screen. Every test builds the screen the same way through
' Screen, picks one calculation from its menu, and reads the counts back from VS cells by year
' column and from the chart points. Screen limits the columns to two years and selects every type,
' so the numbers depend only on the tagged test reservations. In the monthly view, row 3 is March
' and row 12 is December. Tests that add rows delete them again in Finally.
Imports System.Windows.Forms
Imports Xunit

' Statistiek > Reserveringen (frmSReservation): one grid column and one chart series per year.
Public Class ReservationTests
    ''' <summary>
    ''' Opens the screen with only the two year columns checked, btSection given no names through
    ''' Only, and every type selected in mnTypes.
    ''' </summary>
    Private Shared Function Screen() As frmSReservation
        Dim f = Open(Of frmSReservation)()
        Only(f.btColumn, "2011", "2012")
        Only(f.btSection)
        All(f.mnTypes)
        Return f
    End Function

    ''' <summary>
    ''' Returns the Y value of the point whose X equals x in one series; First throws if the series
    ''' has no such point.
    ''' </summary>
    Private Shared Function Point(f As frmSReservation, series As Integer, x As Integer) As Single
        Return f.ch.ChartGroups(0).ChartData.SeriesList(series).PointData.First(Function(p) p.X = x).Y
    End Function

    <Fact>
    Public Sub CountsPerWeekMonthAndQuarterInGridAndChart()
        Dim f = Screen()
        Dim msgs = Boxes(Sub() f.MaandToolStripMenuItem.PerformClick())
        Assert.Empty(msgs)
        Dim y1 = Col(f.VS, "2011"), y2 = Col(f.VS, "2012")
        ' Monthly rows for the first year: March holds 2, April 0 and August 1.
        Assert.Equal({2.0, 0.0, 1.0}, {f.VS(3, y1), f.VS(4, y1), f.VS(8, y1)})
        Assert.Equal({1.0, 1.0}, {f.VS(5, y2), f.VS(11, y2)})
        ' Series 0 belongs to the first year column, and its March point matches the grid's 2.
        Assert.Equal(2.0F, Point(f, 0, 3))
        Assert.Equal(1.0F, Point(f, 1, 11))

        f.KwartaalToolStripMenuItem.PerformClick()
        ' Quarters add up the months: the first quarter holds 2 and the third holds 1.
        Assert.Equal({2.0, 0.0, 1.0, 0.0}, {f.VS(1, y1), f.VS(2, y1), f.VS(3, y1), f.VS(4, y1)})

        f.WeekToolStripMenuItem.PerformClick()
        ' Week 1 of 2011 starts on Monday 3 January: 10 March is in week 10, 30 March in week 13.
        Assert.Equal({1.0, 1.0, 1.0}, {f.VS(10, y1), f.VS(13, y1), f.VS(31, y1)})
        ' The 52 week rows add up to 3, the same total as the months, so no stay is lost at a week
        ' boundary.
        Assert.Equal(3.0, Enumerable.Range(1, 52).Sum(Function(r) CDbl(f.VS(r, y1))))
        Assert.Equal(52, f.ch.ChartGroups(0).ChartData.SeriesList(0).PointData.Count)
    End Sub

    <Fact>
    Public Sub CutOffWeekLeavesOutLaterBookings()
        Dim f = Screen()
        ' A cut-off week of 1 keeps only the bookings made up to that week.
        f.cbWeek.Text = "1"
        f.MaandToolStripMenuItem.PerformClick()
        ' Only the March stay booked on 5 January 2011 (week 1) is counted.
        Assert.Equal(1.0, f.VS(3, Col(f.VS, "2011")))
    End Sub

    <Fact>
    Public Sub CumulativeAddsUpTheYear()
        Dim f = Screen()
        ' Running totals: by July the count has reached 2, and December holds the year's total of
        ' 3.
        f.MaandToolStripMenuItem1.PerformClick()
        Assert.Equal({2.0, 3.0}, {f.VS(7, Col(f.VS, "2011")), f.VS(12, Col(f.VS, "2011"))})
    End Sub

    <Fact>
    Public Sub NightsAreClippedToTheMonth()
        Dim f = Screen()
        Dim msgs = Boxes(Sub() f.MaandToolStripMenuItem23.PerformClick())
        Assert.Empty(msgs)
        ' 10-14 March is 4 nights; 30 March - 2 April gives 2 nights in March and 1 in April.
        Dim y1 = Col(f.VS, "2011")
        Assert.Equal({6.0, 1.0}, {f.VS(3, y1), f.VS(4, y1)})
        ' Once the run ends, no working table named after the terminal is left behind.
        Assert.Null(Scalar("show tables like '" & JalveRix.clGlobal.intTerminal & "_tmp'"))
    End Sub
    <Fact>
    Public Sub ObjectsPerNightAddUpTheStaysOfTheMonth()
        Dim f = Screen()
        Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem7.PerformClick()))
        ' March 2011: 4 nights of one object plus 2 nights of another.
        Assert.Equal(6.0, f.VS(3, Col(f.VS, "2011")))
    End Sub
    <Fact>
    Public Sub LegendClicksCycleRestoreAndHideASeries()
        Dim f = Screen()
        f.MaandToolStripMenuItem.PerformClick()
        ' Rendering once lays out the chart, so the coordinate lookups on the legend that follow
        ' are valid.
        f.ch.GetImage()
        Dim at As Point = Nothing
        ' Scans every second pixel, starting from the right edge. The last hit kept is the
        ' leftmost legend spot of series 0, and the point stays at 0,0 if no spot is found.
        For x = f.ch.Width - 1 To 0 Step -2
            For y = 0 To f.ch.Height - 1 Step 2
                Dim g, s As Integer
                If f.ch.ChartRegionFromCoord(x, y) = C1.Win.C1Chart.ChartRegionEnum.Legend AndAlso f.ch.Legend.SeriesFromCoord(x, y, g, s) AndAlso s = 0 Then at = New Point(x, y)
            Next
        Next
        ' OnMouseUp is protected, so reflection calls it with the chosen button at the point that
        ' was found.
        Dim click = Sub(b As MouseButtons) GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ch, {New MouseEventArgs(b, 1, at.X, at.Y, 0)})
        Dim series = f.ch.ChartGroups(0).ChartData.SeriesList(0)
        ' A left click dashes the line, a right click restores it to solid, and a middle click
        ' hides the series.
        click(MouseButtons.Left)
        Assert.Equal(C1.Win.C1Chart.LinePatternEnum.Dash, series.LineStyle.Pattern)
        click(MouseButtons.Right)
        Assert.Equal(C1.Win.C1Chart.LinePatternEnum.Solid, series.LineStyle.Pattern)
        click(MouseButtons.Middle)
        Assert.Equal(C1.Win.C1Chart.SeriesDisplayEnum.Hide, series.Display)
    End Sub
    <Fact>
    Public Sub AveragePersonsCountTheContactsOfTheCustomer()
        Dim f = Screen()
        Only(f.btSection, "CytaNoTest")
        Dim cust = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Aerts'")
        ' Adds a second contact with index 1 to the existing customer, so the average for that
        ' customer's two March stays becomes 2.
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & cust & ",1,'CytaNoTest Aerts 2','')")
        Try
            Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem16.PerformClick()))
            ' March 2011: two stays of a customer with two contacts.
            Assert.Equal(2.0, f.VS(3, Col(f.VS, "2011")))
        Finally
            ' Deleted by name, since Exec's id is not kept for this insert.
            Exec("delete from tblcustomercontacts where fldname = 'CytaNoTest Aerts 2'")
        End Try
    End Sub
    <Fact>
    Public Sub CheckedSectionHoldsForBothHalvesOfArrivalsAndRatios()
        Dim f = Screen()
        Only(f.btSection, "CytaNoTest")
        f.cbWeek.Text = "1"
        Dim a = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Aerts'")
        Dim b = Scalar("select fldcustomerid from tblcustomercontacts where fldname = 'CytaNoTest Baert'")
        Dim ids As New List(Of Long)
        ' Baert, back from 2010, stays in March 2011 without an object; Aerts books an object online.
        For Each v In {b & ",1,2010,'2010-06-01','2010-06-03','2010-01-05',0", b & ",1,2011,'2011-03-05','2011-03-07','2011-01-05',0", a & ",1,2011,'2011-03-20','2011-03-22','2011-01-05',1"}
            ids.Add(Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldbegindate,fldenddate,fldmakedate,fldemailimported,fldadults,fldextratext) values (" & v & ",2,'CytaNoTest')"))
        Next
        ' Only the third stay, the imported one, gets an object.
        Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) select " & ids(2) & ",fldobjectid from tblobjects where fldobjectname = 'CytaNoTest 2'")
        Try
            ' March in the section: 3 arrivals and 2 departures.
            Assert.Empty(Boxes(Sub() f.MaandToolStripMenuItem9.PerformClick()))
            Assert.Equal(5.0, f.VS(3, Col(f.VS, "2011")))
            ' No returning customer in the section, so the ratio is left at 0.
            f.MaandToolStripMenuItem12.PerformClick()
            ' Switching to another calculation keeps the week cut-off and the section chosen
            ' above.
            Assert.Equal(0.0, f.VS(3, Col(f.VS, "2011")))
            ' Booked in week 1: one online and one manual stay in the section.
            f.MaandToolStripMenuItem21.PerformClick()
            ' One online stay and one manual stay booked in week 1 give 1.
            Assert.Equal(1.0, f.VS(3, Col(f.VS, "2011")))
        Finally
            Exec("delete from tblreservationobjects where fldreservationid = " & ids(2))
            Exec("delete from tblreservation where fldreservationid in (" & String.Join(",", ids) & ")")
        End Try
    End Sub
End Class
