Imports System.Windows.Forms
Imports Xunit

' Statistiek > Reserveringen (frmSReservation): one grid column and one chart series per year.
Public Class ReservationTests
    Private Shared Function Screen() As frmSReservation
        Dim f = Open(Of frmSReservation)()
        Only(f.btColumn, "2011", "2012")
        Only(f.btSection)
        All(f.mnTypes)
        Return f
    End Function

    Private Shared Function Point(f As frmSReservation, series As Integer, x As Integer) As Single
        Return f.ch.ChartGroups(0).ChartData.SeriesList(series).PointData.First(Function(p) p.X = x).Y
    End Function

    <Fact>
    Public Sub CountsPerWeekMonthAndQuarterInGridAndChart()
        Dim f = Screen()
        Dim msgs = Boxes(Sub() f.MaandToolStripMenuItem.PerformClick())
        Assert.Empty(msgs)
        Dim y1 = Col(f.VS, "2011"), y2 = Col(f.VS, "2012")
        Assert.Equal({2.0, 0.0, 1.0}, {f.VS(3, y1), f.VS(4, y1), f.VS(8, y1)})
        Assert.Equal({1.0, 1.0}, {f.VS(5, y2), f.VS(11, y2)})
        Assert.Equal(2.0F, Point(f, 0, 3))
        Assert.Equal(1.0F, Point(f, 1, 11))

        f.KwartaalToolStripMenuItem.PerformClick()
        Assert.Equal({2.0, 0.0, 1.0, 0.0}, {f.VS(1, y1), f.VS(2, y1), f.VS(3, y1), f.VS(4, y1)})

        f.WeekToolStripMenuItem.PerformClick()
        ' Week 1 of 2011 starts on Monday 3 January: 10 March is in week 10, 30 March in week 13.
        Assert.Equal({1.0, 1.0, 1.0}, {f.VS(10, y1), f.VS(13, y1), f.VS(31, y1)})
        Assert.Equal(3.0, Enumerable.Range(1, 52).Sum(Function(r) CDbl(f.VS(r, y1))))
        Assert.Equal(52, f.ch.ChartGroups(0).ChartData.SeriesList(0).PointData.Count)
    End Sub

    <Fact>
    Public Sub CutOffWeekLeavesOutLaterBookings()
        Dim f = Screen()
        f.cbWeek.Text = "1"
        f.MaandToolStripMenuItem.PerformClick()
        ' Only the March stay booked on 5 January 2011 (week 1) is counted.
        Assert.Equal(1.0, f.VS(3, Col(f.VS, "2011")))
    End Sub

    <Fact>
    Public Sub CumulativeAddsUpTheYear()
        Dim f = Screen()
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
        f.ch.GetImage()
        Dim at As Point = Nothing
        For x = f.ch.Width - 1 To 0 Step -2
            For y = 0 To f.ch.Height - 1 Step 2
                Dim g, s As Integer
                If f.ch.ChartRegionFromCoord(x, y) = C1.Win.C1Chart.ChartRegionEnum.Legend AndAlso f.ch.Legend.SeriesFromCoord(x, y, g, s) AndAlso s = 0 Then at = New Point(x, y)
            Next
        Next
        Dim click = Sub(b As MouseButtons) GetType(Control).GetMethod("OnMouseUp", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(f.ch, {New MouseEventArgs(b, 1, at.X, at.Y, 0)})
        Dim series = f.ch.ChartGroups(0).ChartData.SeriesList(0)
        click(MouseButtons.Left)
        Assert.Equal(C1.Win.C1Chart.LinePatternEnum.Dash, series.LineStyle.Pattern)
        click(MouseButtons.Right)
        Assert.Equal(C1.Win.C1Chart.LinePatternEnum.Solid, series.LineStyle.Pattern)
        click(MouseButtons.Middle)
        Assert.Equal(C1.Win.C1Chart.SeriesDisplayEnum.Hide, series.Display)
    End Sub
End Class
