' Charts and tabulates per-period reservation statistics for customers of type 3, with one chart
' series and one grid column for each pair of checked year and checked operator. On load, setMenu
' fills two drop-down menus with check items. It reads each item's checked state from the register
' under the form name plus "(statistic)", and ColumnChanged writes it back when the item is
' clicked. Each statistics menu handler calls getStatistic with a period size, a statistic kind, a
' cumulative flag and a heading. getStatistic then runs one database query per period on the
' x-axis for every pair. Legend clicks restyle or hide series, and btPrint prints either the chart
' or the grid, depending on the selected tab.
Imports JalveRix
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid

Public Class frmSTouroperator
    ''' <summary>
    ''' Each method opens its own connection through this helper and closes it again on both the
    ''' success path and the error path.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Used for merging the toolbar and for reading and saving register values.
    ''' </summary>
    Dim cm As New clCommon
    ''' <summary>
    ''' Saved appearance for each chart series, indexed like the series of chart group 0. It stays
    ''' Nothing until the first left-click on the legend. getStatistic does not reset it, so an
    ''' entry saved for index s applies to whichever series holds that index after a rebuild.
    ''' </summary>
    Dim initialSeriesStuff() As PublicChart.SeriesStuff = Nothing
    ''' <summary>
    ''' Holds only the menu item created last in setMenu. Every item gets its Click handler through
    ''' AddHandler there, not through this field.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    Public blnInvoice As Boolean = True

    ''' <summary>
    ''' Re-runs the toolbar merge on every client-size change, passing the current window state
    ''' along with this form's toolbar.
    ''' </summary>
    Private Sub frmSTouroperator_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes the merge so the main form's toolbar does not keep this form's buttons after it
    ''' closes.
    ''' </summary>
    Private Sub frmSTouroperator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' The menus must exist before any statistic runs, because getStatistic builds series only from
    ''' their checked items.
    ''' </summary>
    Private Sub frmSTouroperator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        setMenu()
    End Sub

    ''' <summary>
    ''' Builds the year items, whose Tag holds the year string, and the operator items, whose Tag
    ''' holds the customer id that every statistics query filters on. Each item's checked state
    ''' comes from the register, keyed by the item text and defaulting to 1. So a year or operator
    ''' seen for the first time starts out checked, and two items with the same text share one
    ''' register entry.
    ''' </summary>
    Private Sub setMenu()
        Dim conn As ADODB.Connection = Nothing
        Try
            conn = mysql.open("", "", "", "", True)
            Dim rs As New ADODB.Recordset
            ' Lists each distinct reservation year once, in ascending order, which also sets the
            ' order of the outer loop in getStatistic.
            rs.Open(" SELECT fldyear from tblreservation group by fldyear order by fldyear;", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rs.EOF = False
                Dim zyear As String = rs("fldyear").Value
                column = New ToolStripMenuItem(zyear)
                column.CheckOnClick = True
                Dim selected As Boolean = cm.GetRegister(Me.Name & "(statistic)", zyear, 1)
                column.Checked = selected
                column.Tag = zyear
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf Me.ColumnChanged
                rs.MoveNext()
            End While
            rs.Close()
            Dim rsto As New ADODB.Recordset
            ' The LEFT JOIN on the contact with index 0 keeps operators that have no such contact.
            ' For those, name comes back NULL and the text falls back to the id below.
            rsto.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1))as name from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 where tblcustomerids.fldtypecustomer = " & 3 & " AND tblcustomerids.flddeleted = 0 ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1;", conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rsto.EOF = False
                ' An operator without a contact name is listed under its customer id, as the register key can't be empty.
                Dim zto As String = If(("" & rsto("name").Value) = "", CStr(rsto("fldcustomerid").Value), rsto("name").Value)
                column = New ToolStripMenuItem(zto)
                column.CheckOnClick = True
                Dim selected As Boolean = cm.GetRegister(Me.Name & "(statistic)", zto, 1)
                column.Checked = selected
                ' The Tag is the id, not the shown text, so renaming a contact changes the
                ' register key but not the queries.
                column.Tag = rsto("fldcustomerid").Value
                mnTO.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf Me.ColumnChanged

                rsto.MoveNext()
            End While
            rsto.Close()
            mysql.Close(conn)
        Catch ex As Exception
            If conn IsNot Nothing Then mysql.Close(conn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' With CheckOnClick set, Checked has already been toggled when Click is raised, so the new
    ''' state is saved. The key is the item text, matching what setMenu reads. The chart is not
    ''' rebuilt here: the change takes effect on the next getStatistic.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim btn As ToolStripMenuItem = CType(sender, ToolStripMenuItem)
        Dim selected As Boolean = btn.Checked
        cm.SaveRegister(Me.Name & "(statistic)", btn.Text, selected)
    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ' Opens the chart control's own design wizard for the current chart.
        ch.ShowWizard()
    End Sub
    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub
    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
        ' Saved under the plain form name, not the "(statistic)" section. The same checked state
        ' then shows or hides the chart header.
        cm.SaveRegister(Me.Name, "titeltooltripmenuitem", TitelToolStripMenuItem.Checked)
        ch.Header.Visible = TitelToolStripMenuItem.Checked
    End Sub

    Private Sub LegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegendeToolStripMenuItem.Click
        cm.SaveRegister(Me.Name, "legendetoolstripmenuitem", LegendeToolStripMenuItem.Checked)
        ch.Legend.Visible = LegendeToolStripMenuItem.Checked
    End Sub

    Private Sub OpmaakdatumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpmaakdatumToolStripMenuItem.Click
        cm.SaveRegister(Me.Name, "opmaakdatumtoolstripmenuitem", OpmaakdatumToolStripMenuItem.Checked)
        ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Handles a left-click on a legend entry, where s is the series index reported by the legend.
    ''' For example, with the array at length 4 and s = 6, Create(6 + 1 - 4 = 3) is appended, giving
    ''' length 7 so that index 6 exists. NextStuff then moves that series on to its next color, fill
    ''' and symbol combination.
    ''' </summary>
    Private Sub CycleSeries(ByVal s As Integer)
        '1 time define the initial values
        If initialSeriesStuff Is Nothing Then
            ' Created once, with entries for four series, the first time a legend entry is cycled,
            ' and grown below, keeping the saved entries, for a later series.
            initialSeriesStuff = PublicChart.SeriesStuff.Create(4)
        End If
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(PublicChart.SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()
        'cycle through various color, fill, symbol 
        Dim sd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(sd)
    End Sub

    ''' <summary>
    ''' Handles a right-click: GetStuff writes the appearance saved for index s back onto the
    ''' series.
    ''' </summary>
    Private Sub ResetSeries(ByVal s As Integer)
        'only when the initial values have been defined
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then
            ' Until CycleSeries has run for this series there is nothing saved to restore, so a
            ' right-click does nothing.
            Exit Sub
        End If
        Dim sd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).GetStuff(sd)
    End Sub

    ''' <summary>
    ''' Handles a middle click: a shown series is hidden, and any other display state becomes Show.
    ''' </summary>
    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        Dim sd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        If sd.Display.Equals(SeriesDisplayEnum.Show) Then
            sd.Display = SeriesDisplayEnum.Hide
        Else
            sd.Display = SeriesDisplayEnum.Show
        End If
    End Sub

    Private Sub ch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ch.MouseUp
        ' you cannot identify the series from the points or the axes
        '
        ' we have to figure out solely from the legend object
        ' 1 - if the click was in the legend
        '      2 - loop through all the visible entries in the legend
        '          if any of them were clicked
        '          3 - get the clicked series index (guaranteed to match C1Chart)
        '          4 - Use this series index throughout
        Dim ch As C1Chart = CType(sender, C1Chart)
        Dim sigrp As Integer = 0
        ' Starts at -1 so that a legend hit reporting no series index is ignored by the check
        ' below.
        Dim sidx As Integer = -1
        Dim cr As ChartRegionEnum
        Dim leg As Legend
        '
        cr = ch.ChartRegionFromCoord(e.X, e.Y)
        '
        If cr.Equals(ChartRegionEnum.Legend) Then
            leg = ch.Legend
            If leg.SeriesFromCoord(e.X, e.Y, sigrp, sidx) Then
                If sidx >= 0 Then
                    ' Other mouse buttons, such as the extra side buttons, do nothing.
                    If e.Button.Equals(MouseButtons.Left) Then
                        CycleSeries(sidx)
                    ElseIf e.Button.Equals(MouseButtons.Right) Then
                        ResetSeries(sidx)
                    ElseIf e.Button.Equals(MouseButtons.Middle) Then
                        ToggleSeriesDisplay(sidx)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' Tab 0 prints the chart and tab 1 prints the grid; any other tab index does nothing.
        Select Case tbPages.SelectedIndex
            Case 0
                ' When clGlobal.VIRTUAL is False, the chart is sent straight to the printer on a
                ' landscape page, scaled to fit a 1120 by 790 rectangle. Otherwise an image of the
                ' chart goes through the print preview helper.
                If clGlobal.VIRTUAL = False Then
                    Dim psettings As New Printing.PageSettings
                    psettings.Landscape = True

                    Dim printRE As New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(C1.Win.C1Chart.PrintScaleEnum.ScaleToFit, printRE, psettings)
                Else
                    Dim pre As New clPrintPreview()
                    pre.Printimage(ch.GetImage, clGlobal.Mainform, False, False, "Toeroperator", True)
                End If
            Case 1
                Dim pre As New clPrintPreview()
                ' The grid printout uses the chart header as its title, so it carries the heading
                ' and age range that getStatistic set.
                pre.PrintFlex(VS, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, ch.Header.Text, False)
        End Select
    End Sub

    ''' <summary>
    ''' Rebuilds the chart and grid from scratch. It clears the series, then relies on
    ''' procedures.setChartX to set the x-axis range and grid rows for the chosen period size. For
    ''' every checked year, and within it every checked operator, it adds a grid column and a
    ''' series, then fills one point per x index from one query. VAR1 and VAR2 feed only the
    ''' age-group query and the heading.
    ''' </summary>
    Private Sub getStatistic(ByVal lType As Enums.XChart, _
                            ByVal lStatistic As Enums.TypeStatistic, _
                            Optional ByVal lCumulatief As Boolean = False, _
                            Optional ByVal Description As String = "", _
                            Optional ByVal VAR1 As String = "", _
                            Optional ByVal VAR2 As String = "")
        Dim sum As Double
        Dim conn As ADODB.Connection = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ' Layout, redraw and cursor are suspended here and restored in the Finally block, so
            ' an error cannot leave the form frozen.
            ch.SuspendLayout()
            VS.Redraw = False

            ch.ChartArea.AxisY.AutoMax = True
            ch.ChartGroups(0).ChartData.SeriesList.Clear()
            procedures.setChartX(ch, VS, lType)
            ' Gives the header row room for the two-line column captions built below.
            VS.Rows(0).Height = 34

            ch.Header.Text = Description
            ' For example, VAR1 "0" and VAR2 "4" produce a heading of the description followed by
            ' " (0 -> 4)".
            If VAR1.Length > 0 Then
                ch.Header.Text = ch.Header.Text & " (" & VAR1 & " -> " & VAR2 & ")"
            End If
            sum = 0

            conn = mysql.open("", "", "", "", True)
            For Each tiFirst As ToolStripMenuItem In btColumn.DropDownItems
                If tiFirst.Checked = True Then
                    For Each tiTO As ToolStripMenuItem In mnTO.DropDownItems
                        If tiTO.Checked = True Then
                            ' The running total restarts for each year and operator pair, so
                            ' cumulative series do not carry over between columns.
                            sum = 0
                            ' The grid grows by one column per pair, and the new last column
                            ' receives this pair's values.
                            VS.Cols.Count += 1
                            Dim col As Integer = VS.Cols.Count() - 1
                            Dim Serie As New ChartDataSeries
                            Dim year As String = tiFirst.Tag
                            Serie.Label = tiTO.Text & " (" & year & ")"
                            ' The caption holds the operator on one line and the year on the next,
                            ' separated by a line feed.
                            VS(0, col) = tiTO.Text & vbLf & tiFirst.Tag
                            VS.Cols(col).DataType = GetType(Double)
                            VS.Cols(col).Format = "N2"
                            ' The year is a string from the menu Tag and is converted implicitly
                            ' by DateSerial.
                            Dim startDate As Date = DateSerial(year, 1, 1) 'First of the year
                            If lType = Enums.XChart.Week Then
                                ' Week charts start at the date procedures.GetStartOfFirstWeek
                                ' returns for the year, not at the first of the year.
                                startDate = procedures.GetStartOfFirstWeek(year)
                            End If
                            ' endDate starts equal to startDate, so each pass takes the previous
                            ' end as its new start and the periods join without gaps. For Month,
                            ' pass one runs from the year's first day up to one month later, and
                            ' pass two from there a month further. A period size other than the
                            ' three handled leaves endDate equal to startDate, which gives an
                            ' empty range.
                            Dim endDate As Date = startDate
                            ' i is both the x value of the point and the grid row it is written
                            ' to, so setChartX must leave grid rows up to AxisX.Max.
                            For i As Integer = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                                'datum vaststellen
                                startDate = endDate
                                Select Case lType
                                    Case Enums.XChart.Week
                                        endDate = startDate.AddDays(7)
                                    Case Enums.XChart.Month
                                        endDate = startDate.AddMonths(1)
                                    Case Enums.XChart.quarter
                                        endDate = startDate.AddMonths(3)
                                End Select
                                Dim pData As Double = 0
                                Dim sql As String = ""
                                Select Case lStatistic
                                    Case Enums.TypeStatistic._Reservations
                                        '_Reservations
                                        sql = " SELECT count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 and fldtoid = " & tiTO.Tag & ";"
                                    Case Enums.TypeStatistic._Input
                                        'Reservations
                                        sql = " SELECT count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 AND fldmakedate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldmakedate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 and fldtoid = " & tiTO.Tag & ";"
                                    Case Enums.TypeStatistic._Persons
                                        '_Persons
                                        sql = " SELECT sum(fldadults+fldchild1+fldchild2) as qty from tblreservation WHERE flddeleted = 0 AND fldmakedate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldmakedate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 and fldtoid = " & tiTO.Tag & ";"
                                    Case Enums.TypeStatistic._AverageDuration
                                        '_AverageDuration
                                        sql = " SELECT avg(datediff(fldenddate,fldbegindate)) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 and fldtoid = " & tiTO.Tag & ";"

                                    Case Enums.TypeStatistic._AverageInput
                                        '_AverageWaiting
                                        sql = " SELECT avg(datediff(fldbegindate,fldmakedate)) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 and fldtoid = " & tiTO.Tag & ";"

                                    Case Enums.TypeStatistic._UsedObjects
                                        '_UsedObjects
                                        conn.Execute("drop table if exists `" & clGlobal.intTerminal & "_tmp`;")
                                        conn.Execute("create table `" & clGlobal.intTerminal & "_tmp` (`fldreservationid` INT(11) NOT NULL DEFAULT '0',`fldbegindate` datetime default null, `fldenddate` datetime default null) ENGINE=HEAP Default CHARSET=latin1;")
                                        ' Copies every reservation that overlaps the period at
                                        ' all: it begins before the period ends and ends after the
                                        ' period starts.
                                        conn.Execute("insert into `" & clGlobal.intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate) select fldreservationid,fldbegindate,fldenddate from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldtoid = " & tiTO.Tag & " AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldenddate > '" & Format(startDate, "yyyy-MM-dd") & "';")
                                        ' These two updates clip each stay to the period. For
                                        ' example, a stay that starts 3 days before the period and
                                        ' ends 2 days into it becomes 2 nights, and with 2 objects
                                        ' booked it adds 4 to qty.
                                        conn.Execute("update `" & clGlobal.intTerminal & "_tmp` set fldbegindate = '" & Format(startDate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(startDate, "yyyy-MM-dd") & "';")
                                        conn.Execute("update `" & clGlobal.intTerminal & "_tmp` set fldenddate = '" & Format(endDate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(endDate, "yyyy-MM-dd") & "';")
                                        'aantal_Objecten_per_aantal_nights
                                        sql = " select sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = " & clGlobal.intTerminal & "_tmp.fldreservationid)*datediff(fldenddate,fldbegindate))as qty FROM " & clGlobal.intTerminal & "_tmp;"
                                    Case Enums.TypeStatistic._QTYArrDep
                                        '_QTYArrDep
                                        sql = " SELECT (select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldtoid = " & tiTO.Tag & ")+(select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 AND fldenddate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldtoid = " & tiTO.Tag & ") as qty"
                                    Case Enums.TypeStatistic._AverageAge
                                        '_AverageAge
                                        sql = "select avg(datediff(now(),fldbirthdate)/365) as qty from tblcustomercontacts where fldbirthdate is not null and fldindex = 0 and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 and fldtoid = " & tiTO.Tag & " AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"

                                        '_AverageAgeAll
                                    Case Enums.TypeStatistic._AverageAgeAll
                                        ' Same as above but over every contact of those customers,
                                        ' not only index 0.
                                        sql = "select avg(datediff(now(),fldbirthdate)/365) as qty from tblcustomercontacts where fldbirthdate is not null and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 and fldtoid = " & tiTO.Tag & " AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"
                                    Case Enums.TypeStatistic._AgeGroup
                                        ' Both bounds are exclusive and compared on fractional
                                        ' years: with 0 and 4, an age of 3.9 counts but 4.1 does
                                        ' not.
                                        sql = "select count(fldcustomerid) as qty from tblcustomercontacts where fldbirthdate is not null and datediff(now(),fldbirthdate)/365 > " & VAR1 & " and datediff(now(),fldbirthdate)/365 < " & VAR2 & " and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 and fldtoid = " & tiTO.Tag & " AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"
                                    Case Enums.TypeStatistic._AveragePersonsPerReservation
                                        '_AveragePersonsPerReservation
                                        sql = "select avg((select count(fldcustomerid) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer))as qty from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 and fldtoid = " & tiTO.Tag & " AND fldbegindate >= '" & Format(startDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "';"
                                    Case Enums.TypeStatistic._Total
                                        '_Total
                                        sql = " select sum(fldnights*fldqty*fldprice) as qty from tblinvoice LEFT JOIN tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 and tblinvoice.fldinvoicedate >= '" & Format(startDate, "yyyy-MM-dd") & "' and tblinvoice.fldinvoicedate < '" & Format(endDate, "yyyy-MM-dd") & "' and tblinvoice.fldcustomerid = " & tiTO.Tag & ";"
                                End Select

                                Dim rs As New ADODB.Recordset
                                rs.Open(sql, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                ' No row, or NULL as an aggregate over no rows returns, leaves the
                                ' value at 0.
                                If rs.EOF = False Then
                                    If Not IsDBNull(rs("qty").Value) Then
                                        pData = rs("qty").Value
                                    End If
                                End If
                                rs.Close()
                                ' For example, period values 3, 0 and 5 give cumulative points 3,
                                ' 3 and 8. The chart point is rounded to 2 decimals, while the
                                ' grid gets the unrounded value displayed with N2.
                                sum = sum + pData
                                If lCumulatief = False Then
                                    Dim p As New PointF(i, Math.Round(pData, 2))
                                    Serie.PointData.Add(p)
                                    VS(i, col) = pData
                                Else
                                    Dim p As New PointF(i, Math.Round(sum, 2))
                                    Serie.PointData.Add(p)
                                    VS(i, col) = sum
                                End If
                            Next
                            ' The series is added only after all its points are filled.
                            ch.ChartGroups(0).ChartData.SeriesList.Add(Serie)
                        End If
                    Next
                End If
            Next

            ' Removes the last temporary table once every series has been built.
            If lStatistic = Enums.TypeStatistic._UsedObjects Then
                conn.Execute("drop table if exists `" & clGlobal.intTerminal & "_tmp`;")
            End If
            mysql.Close(conn)

        Catch ex As Exception
            If conn IsNot Nothing Then mysql.Close(conn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            ch.ResumeLayout()
            Me.Cursor = Cursors.Default
            VS.Redraw = True
        End Try
    End Sub

    Private Sub WeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem.Click
        ' VB matches the named argument case-insensitively, so description fills the Description
        ' parameter while lCumulatief keeps its default of False.
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Reservations, description:="Aantal reserveringen")
    End Sub

    Private Sub MaandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Reservations, description:="Aantal reserveringen")
    End Sub

    Private Sub KwartaalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Reservations, description:="Aantal reserveringen")
    End Sub

    Private Sub WeekToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem1.Click
        ' The positional True turns on the running total, so each point shows the sum of all
        ' periods up to that one.
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Reservations, True, "Aantal reserveringen (Cumulatief)")
    End Sub

    Private Sub MaandToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem1.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Reservations, True, "Aantal reserveringen (Cumulatief)")
    End Sub

    Private Sub KwartaalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem1.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Reservations, True, "Aantal reserveringen (Cumulatief)")
    End Sub

    Private Sub WeekToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Persons, description:="Aantal personen")
    End Sub

    Private Sub MaandToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Persons, description:="Aantal personen")
    End Sub

    Private Sub KwartaalToolStripMenuItem4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem4.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Persons, description:="Aantal personen")
    End Sub

    Private Sub WeekToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageDuration, description:="Gemiddelde verblijfsduur")
    End Sub

    Private Sub MaandToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageDuration, description:="Gemiddelde verblijfsduur")
    End Sub

    Private Sub KwartaalToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem5.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageDuration, description:="Gemiddelde verblijfsduur")
    End Sub

    Private Sub WeekToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem7.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._UsedObjects, description:="Objecten per nacht")
    End Sub
    Private Sub MaandToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem7.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._UsedObjects, description:="Objecten per nacht")
    End Sub
    Private Sub KwartaalToolStripMenuItem7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem7.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._UsedObjects, description:="Objecten per nacht")
    End Sub

    Private Sub WeekToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem9.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._QTYArrDep, description:="Aantal aankomers + vertrekkers")
    End Sub
    Private Sub MaandToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem9.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._QTYArrDep, description:="Aantal aankomers + vertrekkers")
    End Sub
    Private Sub KwartaalToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem9.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._QTYArrDep, description:="Aantal aankomers + vertrekkers")
    End Sub

    Private Sub WeekToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem13.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAge, description:="Gemiddelde leeftijd klanten")
    End Sub
    Private Sub MaandToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem13.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAge, description:="Gemiddelde leeftijd klanten")
    End Sub
    Private Sub KwartaalToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem13.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAge, description:="Gemiddelde leeftijd klanten")
    End Sub

    Private Sub WeekToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem14.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAgeAll, description:="Gemiddelde leeftijd klanten + personen")
    End Sub
    Private Sub MaandToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem14.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAgeAll, description:="Gemiddelde leeftijd klanten + personen")
    End Sub
    Private Sub KwartaalToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem14.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAgeAll, description:="Gemiddelde leeftijd klanten + personen")
    End Sub

    Private Sub WeekToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem15.Click
        Try
            ' The range starts at 0 and 4 and is offered to procedures.GetAges. Only when that
            ' returns True is the chart built with ageLow and ageHigh, which convert to strings
            ' for VAR1 and VAR2.
            Dim ageLow As Integer = 0
            Dim ageHigh As Integer = 4
            If procedures.GetAges(ageLow, ageHigh) = True Then
                getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AgeGroup, description:="Aantal personen leeftijdsgroep ", VAR1:=ageLow, VAR2:=ageHigh)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub
    Private Sub MaandToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem15.Click
        Try
            Dim ageLow As Integer = 0
            Dim ageHigh As Integer = 4
            If procedures.GetAges(ageLow, ageHigh) = True Then
                getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AgeGroup, description:="Aantal personen leeftijdsgroep ", VAR1:=ageLow, VAR2:=ageHigh)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub
    Private Sub KwartaalToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem15.Click
        Try
            Dim ageLow As Integer = 0
            Dim ageHigh As Integer = 4
            If procedures.GetAges(ageLow, ageHigh) = True Then
                getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AgeGroup, description:="Aantal personen leeftijdsgroep ", VAR1:=ageLow, VAR2:=ageHigh)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub WeekToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem16.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AveragePersonsPerReservation, description:="Gemiddeld aantal personen per reservering")
    End Sub
    Private Sub MaandToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem16.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AveragePersonsPerReservation, description:="Gemiddeld aantal personen per reservering")
    End Sub
    Private Sub KwartaalToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem16.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AveragePersonsPerReservation, description:="Gemiddeld aantal personen per reservering")
    End Sub

    Private Sub WeekToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem8.Click
        ' Revenue is filtered on the invoice customer id, so only invoices made out to the
        ' operator itself count here.
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Total, description:="Opbrengst")
    End Sub
    Private Sub MaandToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem8.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Total, description:="Opbrengst")
    End Sub
    Private Sub KwartaalToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem8.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Total, description:="Opbrengst")
    End Sub

    Private Sub WeekToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem10.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Total, True, description:="Opbrengst (Cumulatief)")
    End Sub
    Private Sub MaandToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem10.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Total, True, description:="Opbrengst (Cumulatief)")
    End Sub
    Private Sub KwartaalToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem10.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Total, True, description:="Opbrengst (Cumulatief)")
    End Sub
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which undoes the toolbar merge.
        Me.Close()
    End Sub
End Class
