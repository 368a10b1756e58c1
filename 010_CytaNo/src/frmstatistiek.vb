' Charts invoice revenue for the years picked in the btColumn dropdown, as one series in ch and
' one column in VS per checked year, grouped by week, month or quarter, gross or net of BTW, per
' period or as a running total. On load, the saved display toggles are restored and setMenu builds
' the year items from the invoice table. Every toggle and year item saves its check state through
' CM under the form's name. The overview menu items all go through getStatistic, which only plots
' years whose item is checked at that moment. Mouse clicks on the legend restyle, reset or hide
' single series.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmStatistiek
    Private mysql As New clMySQL
    Private CM As New clCommon
    ''' <summary>
    ''' setMenu assigns each new year item to this field in turn. The AddHandler there wires every
    ''' item's click, because the Handles clause follows only the item the field currently holds.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Adds one checkable item per distinct fldinvoiceyear, in ascending order. Nothing is cleared
    ''' first, so a second call would append the same years again. Each item's Tag holds the year
    ''' text, which getStatistic turns into dates.
    ''' </summary>
    Private Sub setMenu()
        Dim Connection As ADODB.Connection = Nothing
        Dim Rst As ADODB.Recordset = Nothing
        Try
            Connection = mysql.open("", "", "", "", True)
            Rst = New ADODB.Recordset

            Rst.Open(" SELECT fldinvoiceyear from tblinvoice group by fldinvoiceyear order by fldinvoiceyear;", Connection)

            While Not Rst.EOF
                Dim pngText As String = Rst.Fields("fldinvoiceyear").Value
                column = New ToolStripMenuItem(pngText)
                column.CheckOnClick = True

                ' The year text is the storage key, so a year's check state is kept between
                ' sessions. A year with no saved value gets the default 1 and starts checked.
                Dim Check As Boolean = CM.GetRegister(Me.Name, pngText, 1)
                column.Checked = Check
                column.Tag = pngText
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged

                Rst.MoveNext()
            End While
            Rst.Close()
            mysql.Close(Connection)
        Catch ex As Exception
            ' On failure, whatever is still open is closed before reporting. Items added before
            ' the error stay in the menu.
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
            If Connection IsNot Nothing AndAlso Connection.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(Connection)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' With CheckOnClick the item has already flipped its Checked state when Click fires, so the
    ''' new state is what gets stored. The chart is not redrawn; the change takes effect on the next
    ''' getStatistic call.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim Check As Boolean = CType(sender, ToolStripMenuItem).Checked
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, Check)
    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub

    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
        ' The key spelling here must match the one read in frmStatistiek_Load, or the saved title
        ' state is never found again.
        CM.SaveRegister(Me.Name, "titeltooltripmenuitem", TitelToolStripMenuItem.Checked)
        ch.Header.Visible = TitelToolStripMenuItem.Checked
    End Sub

    Private Sub frmStatistiek_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmStatistiek_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Undoes the merge of ToolStrip1 into the main form's toolstrip, so the main toolbar does
        ' not keep this form's buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    ''' <summary>
    ''' Restores the three display toggles before building the year menu. The footer is set from Now
    ''' once here, so it shows when the form opened, not when a chart was computed.
    ''' </summary>
    Private Sub frmStatistiek_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            TitelToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "titeltooltripmenuitem", 1)
            ch.Header.Visible = TitelToolStripMenuItem.Checked
            LegendeToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "legendetoolstripmenuitem", 1)
            ch.Legend.Visible = LegendeToolStripMenuItem.Checked
            OpmaakdatumToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "opmaakdatumtoolstripmenuitem", 1)
            ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
            ch.Footer.Text = Now
            Call setMenu()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub LegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegendeToolStripMenuItem.Click
        CM.SaveRegister(Me.Name, "legendetoolstripmenuitem", LegendeToolStripMenuItem.Checked)
        ch.Legend.Visible = LegendeToolStripMenuItem.Checked
    End Sub

    Private Sub OpmaakdatumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpmaakdatumToolStripMenuItem.Click
        CM.SaveRegister(Me.Name, "opmaakdatumtoolstripmenuitem", OpmaakdatumToolStripMenuItem.Checked)
        ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
    End Sub

    Private Sub OverzichtPerWeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerWeekToolStripMenuItem.Click
        getStatistic(Enums.XChart.Week)
    End Sub

    ''' <summary>
    ''' Holds one entry per series index, created on the first left click in the legend. Entries are
    ''' never removed, so the style state of an index outlives the series it was applied to.
    ''' </summary>
    Private initialSeriesStuff As PublicChart.SeriesStuff() = Nothing
    Private Sub CycleSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing Then
            initialSeriesStuff = PublicChart.SeriesStuff.Create(4)
        End If
        ' Grows the array so index s exists. Example: length 4 and s = 6 gives Create(6 + 1 - 4 =
        ' 3), for a new length of 7.
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(PublicChart.SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()
        Dim series As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(series)
    End Sub
    ''' <summary>
    ''' If an index was never cycled, no entry exists and there is nothing to restore, so the call
    ''' does nothing.
    ''' </summary>
    Private Sub ResetSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then Return
        Dim series As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).GetStuff(series)
    End Sub
    ''' <summary>
    ''' Only Show becomes Hide; every other Display value becomes Show.
    ''' </summary>
    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        Dim series As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        If series.Display = C1.Win.C1Chart.SeriesDisplayEnum.Show Then
            series.Display = C1.Win.C1Chart.SeriesDisplayEnum.Hide
        Else
            series.Display = C1.Win.C1Chart.SeriesDisplayEnum.Show
        End If
    End Sub
    ''' <summary>
    ''' Reacts only to clicks inside the legend that land on a series. Left cycles its style, right
    ''' restores it, and middle shows or hides it. The local ch is the sender and hides the field of
    ''' the same name.
    ''' </summary>
    Private Sub ch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ch.MouseUp
        Dim ch As C1.Win.C1Chart.C1Chart = CType(sender, C1.Win.C1Chart.C1Chart)


        ' hti only receives the hit-test output from SeriesFromCoord. serIndex starts at -1 so
        ' that "no series" is rejected below.
        Dim hti As Integer = 0, serIndex As Integer = -1
        Dim region As C1.Win.C1Chart.ChartRegionEnum = ch.ChartRegionFromCoord(e.X, e.Y)
        If region = C1.Win.C1Chart.ChartRegionEnum.Legend Then

            With ch.Legend
                Dim serExists As Boolean = .SeriesFromCoord(e.X, e.Y, hti, serIndex)
                If serExists Then
                    If serIndex >= 0 Then

                        If e.Button = Windows.Forms.MouseButtons.Left Then
                            CycleSeries(serIndex)
                        ElseIf e.Button = Windows.Forms.MouseButtons.Right Then
                            ResetSeries(serIndex)
                        ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
                            ToggleSeriesDisplay(serIndex)
                        End If
                    End If
                End If
            End With
        End If


    End Sub

    ''' <summary>
    ''' Rebuilds the chart from scratch. For each checked year it walks x from AxisX.Min to
    ''' AxisX.Max, which are set by setChartX, and gives every x one date window. Each window begins
    ''' where the previous one ended. It sums one invoice amount per window, then adds a point to
    ''' the series and a value to the year's VS column.
    ''' </summary>
    Private Sub getStatistic(ByVal lType As Enums.XChart, Optional ByVal TVAExcl As Boolean = False, Optional ByVal lCumulatief As Boolean = False)
        Dim Connection As ADODB.Connection = Nothing
        Dim Rst As ADODB.Recordset = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            ch.SuspendLayout()
            VS.Redraw = False
            ' AutoMax lets the Y axis rescale to the new totals instead of keeping the previous
            ' maximum.
            ch.ChartArea.AxisY.AutoMax = True
            ch.ChartGroups(0).ChartData.SeriesList.Clear()
            Call setChartX(ch, VS, lType)
            If TVAExcl Then
                ch.ChartArea.AxisY.Text = "Bedrag Excl. BTW"
            Else
                ch.ChartArea.AxisY.Text = "Bedrag Incl. BTW"
            End If
            Connection = mysql.open()
            Dim total As Double = 0
            For Each column As ToolStripMenuItem In btColumn.DropDownItems
                If column.Checked Then
                    ' The running total restarts for each year, so cumulative curves of different
                    ' years are comparable.
                    total = 0

                    VS.Cols.Count += 1
                    Dim intCol As Integer = VS.Cols.Count - 1

                    Dim Series As New C1.Win.C1Chart.ChartDataSeries()
                    Dim year As String = column.Tag
                    Series.Label = year
                    VS.Item(0, intCol) = year
                    VS.Cols(intCol).DataType = GetType(Double)
                    VS.Cols(intCol).Format = "N2"
                    Dim dtStart As Date = DateSerial(year, 1, 1)
                    ' In week mode the first window starts at GetStartOfFirstWeek(year) rather
                    ' than 1 January, so week 1 can begin in the previous calendar year.
                    If lType = Enums.XChart.Week Then
                        dtStart = GetStartOfFirstWeek(year)
                    End If
                    Dim dtEnd As Date = dtStart
                    ' Windows are half-open, because the queries use >= start and < end. Example,
                    ' month mode with the x axis at 1..12 for 2020: x = 1 covers 2020-01-01 up to
                    ' 2020-02-01, and x = 12 covers 2020-12-01 up to 2021-01-01. Any lType other
                    ' than the three cases leaves dtEnd equal to dtStart, so the window is empty
                    ' and sums to 0.
                    For i As Integer = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                        dtStart = dtEnd
                        Select Case lType
                            Case Enums.XChart.Week : dtEnd = dtStart.AddDays(7)
                            Case Enums.XChart.Month : dtEnd = dtStart.AddMonths(1)
                            Case Enums.XChart.quarter : dtEnd = dtStart.AddMonths(3)
                        End Select

                        Dim bedrag As Double = 0
                        Dim query As String = ""

                        ' The net amount needs a rate per detail row, so the period's rows are
                        ' copied into a HEAP table named after intTerminal. BTW codes 1 to 5 are
                        ' mapped to the rates in tblsettings2 ids 45 to 49 for terminal 0, and
                        ' each row's net value is computed. A row with any other code keeps rate
                        ' 0, so its net equals its gross. The table is dropped before creation and
                        ' again after each period.
                        If TVAExcl Then
                            Connection.Execute("drop table if exists " & intTerminal & "_tmp;")
                            Connection.Execute("CREATE TABLE `" & intTerminal & "_tmp` (`fldnights` varchar(5) NOT NULL default '99999',`fldqty` decimal(10,4) NOT NULL default '0',`fldprice` decimal(10,2) NOT NULL default '0.00',`fldtva` int(11) NOT NULL default '0',`fldTVApercent` int(11) NOT NULL default '0',`fldex` decimal(10,2) NOT NULL default '0') ENGINE=HEAP DEFAULT CHARSET=latin1;")
                            Connection.Execute("insert into " & intTerminal & "_tmp (fldnights,fldqty,fldprice,fldtva) select fldnights,fldqty,fldprice,fldtva from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate < '" & Format(dtEnd, "yyyy-MM-dd") & "' AND tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0;")
                            Connection.Execute("update " & intTerminal & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 45) where fldtva =1;")
                            Connection.Execute("update " & intTerminal & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 46) where fldtva = 2;")
                            Connection.Execute("update " & intTerminal & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 47) where fldtva = 3;")
                            Connection.Execute("update " & intTerminal & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 48) where fldtva = 4;")
                            Connection.Execute("update " & intTerminal & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 49) where fldtva = 5;")
                            ' Example: fldprice 121, rate 21, fldqty 2, fldnights 1 gives 121 /
                            ' 1.21 * 2 * 1 = 200.
                            Connection.Execute("update " & intTerminal & "_tmp set fldex = fldprice/(1+fldtvapercent/100)*fldqty*fldnights;")
                            query = "SELECT SUM(fldex)as total from " & intTerminal & "_tmp;"
                        Else
                            ' The gross sum is qty times nights times price. Filtering on
                            ' tblinvoicedetail columns in the WHERE clause drops invoices without
                            ' detail rows, even though the join is a LEFT JOIN.
                            query = " SELECT SUM(fldqty*fldnights*fldprice)as total from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoice.fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate < '" & Format(dtEnd, "yyyy-MM-dd") & "' AND tblinvoicedetail.fldcomment = 0 AND tblinvoicedetail.fldproductid <> 0;"
                        End If
                        Rst = New ADODB.Recordset
                        Rst.Open(query, Connection)

                        ' SUM returns NULL when a window has no rows, and bedrag then stays 0.
                        If Not IsDBNull(Rst.Fields("total").Value) Then bedrag = Rst.Fields("total").Value
                        Rst.Close()

                        total += bedrag
                        ' Per-period mode plots the window amount; cumulative mode plots the
                        ' running total. Example: windows of 100, 50 and 0 give 100, 150, 150. The
                        ' chart point is rounded to 2 decimals, while the grid keeps the unrounded
                        ' value and shows it through the N2 format.
                        If Not lCumulatief Then
                            Dim pnt As New PointF(i, Math.Round(bedrag, 2))
                            Series.PointData.Add(pnt)
                            ' The grid row equals the x value, and row 0 already holds the year
                            ' label set above.
                            VS.Item(i, intCol) = bedrag
                        Else
                            Dim pnt As New PointF(i, Math.Round(total, 2))
                            Series.PointData.Add(pnt)
                            VS.Item(i, intCol) = total
                        End If

                        If TVAExcl Then Connection.Execute("drop table if exists " & intTerminal & "_tmp;")

                    Next i
                    ch.ChartGroups(0).ChartData.SeriesList.Add(Series)
                End If
            Next
            mysql.Close(Connection)
        Catch ex As Exception
            If Rst IsNot Nothing AndAlso Rst.State = ADODB.ObjectStateEnum.adStateOpen Then Rst.Close()
            If Connection IsNot Nothing AndAlso Connection.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(Connection)
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Runs on success and failure alike, so the cursor, layout and grid redraw never stay
            ' suspended.
            ch.ResumeLayout()
            Me.Cursor = Cursors.Default
            VS.Redraw = True
        End Try

    End Sub


    Private Sub OverzichtPerMaandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerMaandToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month)
    End Sub

    Private Sub OverzichtPerKwartaalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerKwartaalToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter)
    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' The selected tab decides what is printed: tab 0 prints the chart, tab 1 prints VS with
        ' the chart's header text as title.
        Select Case tbPages.SelectedIndex
            Case 0
                ' When VIRTUAL is false, the chart is printed directly, in landscape, zoomed into
                ' a 1120 by 790 rectangle. Otherwise its image goes through clPrintPreview.
                If Not VIRTUAL Then
                    Dim ps As New System.Drawing.Printing.PageSettings()
                    ps.Landscape = True
                    Dim r As New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(C1.Win.C1Chart.PrintScaleEnum.Zoom, r, ps)
                Else
                    Dim prnPreview As New clPrintPreview

                    prnPreview.Printimage(ch.GetImage, Mainform, False, False, "Statistiek", True)
                End If
            Case 1
                Dim prnPreview As New clPrintPreview
                prnPreview.PrintFlex(VS, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, ch.Header.Text, False)
        End Select
    End Sub

    Private Sub OverzichtPerWeekExclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerWeekExclBTWToolStripMenuItem.Click
        ' The second argument of getStatistic excludes BTW; the third makes the result cumulative.
        getStatistic(Enums.XChart.Week, True)
    End Sub

    Private Sub OverzichtPerMaandExclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerMaandExclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, True)
    End Sub

    Private Sub OverzichtPerKwartaalExclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerKwartaalExclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, True)
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked

    End Sub

    Private Sub CumulatiefPerWeekInclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerWeekInclBTWToolStripMenuItem.Click
        ' The empty middle argument keeps TVAExcl at False, so this runs cumulative and including
        ' BTW.
        getStatistic(Enums.XChart.Week, , True)

    End Sub

    Private Sub CumulatiefPerMaandInclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerMaandInclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, , True)

    End Sub

    Private Sub CumulatiefPerKwartaalInclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerKwartaalInclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, , True)

    End Sub

    Private Sub CumulatiefPerWeekExclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerWeekExclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.Week, True, True)

    End Sub

    Private Sub CumulatiefPerMaandInToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerMaandInToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, True, True)
    End Sub

    Private Sub CumulatiefPerKwartaalExclBTWToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CumulatiefPerKwartaalExclBTWToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, True, True)

    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Public blnInvoice As Boolean = True
End Class
