' Builds occupation statistics for reservation objects, split by year and section, and shows them
' as series on ch and as columns in the grid VS. setMenu runs on load: it fills one checkable menu
' with the distinct reservation years and another with the sections, and restores each item's
' checked state. The period menu handlers call getStatistic, which makes one series and one grid
' column for every checked year and section pair, then queries MySQL once per period of that
' series. Legend clicks on ch restyle, reset or hide single series, and the print button prints ch
' or VS depending on the selected tab.
Imports ADODB
Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid
Imports JalveRix.clsLibrary
Imports JalveRix
Imports JalveRix.Enums


Public Class frmSOccupation
    Dim mysql As New clMySQL
    Dim cm As New clCommon

    ''' <summary>
    ''' Per-series style state for the legend click handlers, indexed by series position; stays
    ''' Nothing until the first left click and only grows afterwards.
    ''' </summary>
    Private initialSeriesStuff() As PublicChart.SeriesStuff = Nothing

    ''' <summary>
    ''' Shared by every year and section item that setMenu creates; each new item is assigned here
    ''' in turn, so the field ends up holding only the last one.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem


#Region "Form"

    Private Sub frmSOccupation_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Merging depends on the window state, so it is redone whenever the client size changes.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmSOccupation_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge into Mainform.toolstrip so the main toolbar does not keep this form's
        ' buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmSOccupation_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        setMenu()
    End Sub

    ''' <summary>
    ''' Fills btColumn with one item per reservation year and mnSections with one item per entry in
    ''' Sections, and sets each item's Checked from stored settings. getStatistic later reads only
    ''' the Checked and Tag values of these items, so this must run before any statistic is built.
    ''' </summary>
    Private Sub setMenu()
        Dim cnSearch As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset
        Dim YearName As String
        Dim Checked As Boolean
        Dim SectionName As String
        Dim SectionChecked As Boolean


        Try
            ' On any failure the connection is closed in the Catch block and the error goes to
            ' mysql.Errorhandler, so menus can end up partly filled.
            cnSearch = mysql.open("", "", "", "", True)

            rs = New ADODB.Recordset
            ' Grouping on fldyear gives each year once, in ascending order, so the year items
            ' appear sorted.
            rs.Open(" SELECT fldyear from tblreservation group by fldyear order by fldyear;", cnSearch)
            While rs.EOF = False
                YearName = rs.Fields("fldyear").Value
                column = New ToolStripMenuItem(YearName)
                column.CheckOnClick = True
                ' The stored key is the form name plus "(statistic)" and the item text, with a
                ' default of 1, so new years and sections start checked. ColumnChanged saves under
                ' the same key.
                Checked = cm.GetRegister(Me.Name & "(statistic)", YearName, 1)
                column.Checked = Checked
                ' Tag holds the year string; getStatistic converts it back into a start date.
                column.Tag = YearName
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged

                rs.MoveNext()
            End While
            rs.Close()

            'sections
            For Each index As lstItem In Sections
                SectionName = index.GetDescription()
                column = New ToolStripMenuItem(SectionName)
                column.CheckOnClick = True
                SectionChecked = cm.GetRegister(Me.Name & "(statistic)", SectionName, 1)
                column.Checked = SectionChecked
                ' Tag holds the section ID, which getStatistic splices directly into its SQL as
                ' fldsectionid.
                column.Tag = index.GetID()
                mnSections.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
            Next

            mysql.Close(cnSearch)
        Catch ex As Exception
            If cnSearch IsNot Nothing Then mysql.Close(cnSearch)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Saves the new Checked state under the clicked item's Text, the same key setMenu reads. It
    ''' does not rebuild the chart; the change applies on the next getStatistic call.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim Checked As Boolean = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
        cm.SaveRegister(Me.Name & "(statistic)", CType(sender, System.Windows.Forms.ToolStripMenuItem).Text, Checked)
    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub

    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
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
    ''' Moves series s to its next style variant. The state array is created lazily with four
    ''' entries and grows so that index s exists. For example, with length 4 and s = 6, Create(6 + 1
    ''' - 4) appends three entries, giving length 7.
    ''' </summary>
    Private Sub CycleSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing Then
            initialSeriesStuff = PublicChart.SeriesStuff.Create(4)
        End If
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(PublicChart.SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()

        ' Only the first chart group is used, which matches getStatistic, the only code that adds
        ' series.
        Dim csd As ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(csd)
    End Sub

    ''' <summary>
    ''' Returns series s to the style kept in its state entry. When no state exists yet for s, the
    ''' series is left unchanged.
    ''' </summary>
    Private Sub ResetSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then
            ' nothing to do.
        Else
            Dim csd As ChartDataSeries = ch.ChartGroups(0).ChartData(s)
            initialSeriesStuff(s).GetStuff(csd)
        End If
    End Sub

    ''' <summary>
    ''' Flips series s between Show and Hide; any other display value becomes Show.
    ''' </summary>
    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        Dim csd As ChartDataSeries = ch.ChartGroups(0).ChartData(s)

        If csd.Display.Equals(SeriesDisplayEnum.Show) Then
            csd.Display = SeriesDisplayEnum.Hide
        Else
            csd.Display = SeriesDisplayEnum.Show
        End If
    End Sub

    ''' <summary>
    ''' Responds only to clicks on legend entries. The local ch is taken from sender and hides the
    ''' field of the same name inside this method.
    ''' </summary>
    Private Sub ch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ch.MouseUp
        Dim ch As C1Chart = CType(sender, C1Chart)

        Dim idx As Integer = 0
        ' Starts at -1 so a legend hit that returns no series index is ignored by the csIdx >= 0
        ' check.
        Dim csIdx As Integer = -1

        Dim cr As ChartRegionEnum = ch.ChartRegionFromCoord(e.X, e.Y)

        If cr.Equals(ChartRegionEnum.Legend) Then
            Dim leg As Legend = ch.Legend
            If leg.SeriesFromCoord(e.X, e.Y, idx, csIdx) Then

                If csIdx >= 0 Then
                    If e.Button.Equals(MouseButtons.Left) Then
                        ' cycle through all variants for this series
                        CycleSeries(csIdx)
                    ElseIf e.Button.Equals(MouseButtons.Right) Then
                        ' restore to first style
                        ResetSeries(csIdx)
                    ElseIf e.Button.Equals(MouseButtons.Middle) Then
                        ToggleSeriesDisplay(csIdx)
                    End If
                End If
            End If
        End If
    End Sub

#End Region

#Region "PRINT"

    ''' <summary>
    ''' What is printed depends on the tab: tab 0 prints ch, tab 1 prints the grid VS using ch's
    ''' header text as title, and any other tab does nothing.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click

        Select Case tbPages.SelectedIndex

            Case 0
                ' When VIRTUAL is false, ch is printed directly, scaled to fit a fixed landscape
                ' rectangle. Otherwise an image of ch is passed to clPrintPreview.
                If Not VIRTUAL Then
                    Dim ps As New Drawing.Printing.PageSettings
                    ps.Landscape = True
                    Dim rc As Rectangle = New Rectangle(0, 0, 1120, 790) ' papier letter landscape
                    ch.PrintChart(PrintScaleEnum.ScaleToFit, rc, ps)
                Else
                    Dim pp As New clPrintPreview
                    pp.Printimage(ch.GetImage(), Mainform, False, False, "", True)
                End If

            Case 1
                Dim pp As New clPrintPreview
                pp.PrintFlex(VS, Mainform, PrintGridFlags.None, False, ch.Header.Text, False)

        End Select
    End Sub

#End Region

    ''' <summary>
    ''' Rebuilds the chart and grid for one period type and one statistic. Years are the outer loop
    ''' and sections the inner loop, so series appear year by year. Each period's value comes from
    ''' an SQL result column named qty; when it is missing or NULL the value is 0. VAR1 and VAR2 are
    ''' used only to extend the header text.
    ''' </summary>
    Private Sub getStatistic(ByVal lType As XChart, ByVal lStatistic As Enums.TypeStatistic, Optional ByVal lCumulatief As Boolean = False, Optional ByVal Description As String = "", Optional ByVal VAR1 As String = "", Optional ByVal VAR2 As String = "")
        Dim sqlstring As String = ""
        Dim actualValue As Double
        Dim cnSearch As ADODB.Connection = Nothing
        Dim ToolColumn As ToolStripMenuItem
        Dim ToolSection As ToolStripMenuItem
        Dim col As Integer
        Dim row As Integer
        Dim tmpStartdate As Date
        Dim tmpEnddate As Date
        Dim Point As C1.Win.C1Chart.ChartDataSeries
        Dim year As String
        Dim periodValue As Double

        Try
            Me.Cursor = Cursors.WaitCursor
            ' Layout and redraw are suspended while the data is filled in; the Finally block
            ' resumes them and restores the cursor even when an error occurs.
            ch.SuspendLayout()
            VS.Redraw = False

            ch.ChartArea.AxisY.AutoMax = True
            ' Clearing the series list means each call replaces the earlier series instead of
            ' adding to them.
            ch.ChartGroups(0).ChartData.SeriesList.Clear()

            setChartX(ch, VS, lType)
            ' The header row is made taller so each column's two-line caption, section and year
            ' split by Chr(10), can be seen.
            VS.Rows(0).Height = 34

            ch.Header.Text = Description
            ' With VAR1 = "A" and VAR2 = "B" the header becomes Description & " (A -> B)".
            If VAR1.Length > 0 Then ch.Header.Text &= " (" & VAR1 & " -> " & VAR2 & ")"

            actualValue = 0
            cnSearch = mysql.open("", "", "", "", True)


            For Each ToolColumn In btColumn.DropDownItems
                If ToolColumn.Checked Then
                    For Each ToolSection In mnSections.DropDownItems
                        If ToolSection.Checked Then
                            ' The running total restarts for each year and section pair, so
                            ' cumulative values never carry over between series.
                            actualValue = 0

                            VS.Cols.Count += 1
                            col = VS.Cols.Count - 1
                            Point = New C1.Win.C1Chart.ChartDataSeries

                            year = CType(ToolColumn.Tag, String)
                            Point.Label = ToolSection.Text & " (" & year & ")"
                            VS(0, col) = ToolSection.Text & Chr(10) & year

                            VS.Cols(col).DataType = GetType(Double)
                            VS.Cols(col).Format = "N2"

                            ' The year string from the Tag is implicitly converted to a number
                            ' here. Week series start at the value returned by
                            ' GetStartOfFirstWeek, not on day 1 of month 1.
                            tmpStartdate = DateSerial(year, 1, 1)
                            If lType = XChart.Week Then tmpStartdate = GetStartOfFirstWeek(year)
                            tmpEnddate = tmpStartdate


                            ' row is used both as the point's x value and as the grid row index,
                            ' so the x axis range set before this loop must line up with the grid
                            ' rows. Each pass makes the previous end date the new start date,
                            ' giving back-to-back periods. For months, the first period runs from
                            ' month 1 day 1 to month 2 day 1, the next from month 2 day 1 to month
                            ' 3 day 1.
                            For row = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                                tmpStartdate = tmpEnddate
                                Select Case lType

                                    Case XChart.quarter
                                        tmpEnddate = tmpStartdate.AddMonths(3)

                                    Case XChart.Month
                                        tmpEnddate = tmpStartdate.AddMonths(1)

                                    Case XChart.Week
                                        tmpEnddate = tmpStartdate.AddDays(7)

                                End Select

                                periodValue = 0

                                Select Case lStatistic

                                    Case Enums.TypeStatistic._Occupation
                                        ' A table named after intTerminal is dropped and rebuilt
                                        ' in memory (HEAP) for every period and section, so it
                                        ' only ever holds one period's rows.
                                        cnSearch.Execute("drop table if exists `" & intTerminal & "_tmp`;")
                                        cnSearch.Execute("create table `" & intTerminal & "_tmp` (" & _
                                                        "`fldreservationid` INT(11) NOT NULL DEFAULT '0'," & _
                                                        "`fldbegindate` datetime default null, `fldenddate` datetime default null) " & _
                                                        "ENGINE=HEAP Default CHARSET=latin1;")

                                        ' Copies one row per reservation-object link whose
                                        ' reservation overlaps the period: begins before the
                                        ' period end, ends after the period start, is not deleted
                                        ' and has a nonzero customer. The object must belong to
                                        ' the current section in the period's year.
                                        cnSearch.Execute("insert into `" & intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate) " & _
                                                         "select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate " & _
                                                         "from tblreservationobjects " & _
                                                         "left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid " & _
                                                         "left join tblobjectsections on tblreservationobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & tmpStartdate.Year & _
                                                         " where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 " & _
                                                         " AND tblreservation.fldbegindate < '" & Format(tmpEnddate, "yyyy-MM-dd") & "' AND tblreservation.fldenddate > '" & Format(tmpStartdate, "yyyy-MM-dd") & "' and tblobjectsections.fldsectionid = " & ToolSection.Tag & ";")

                                        ' These two updates clip each reservation to the period,
                                        ' so days outside the period are not counted.
                                        cnSearch.Execute("update `" & intTerminal & "_tmp` set fldbegindate = '" & Format(tmpStartdate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(tmpStartdate, "yyyy-MM-dd") & "';")
                                        cnSearch.Execute("update `" & intTerminal & "_tmp` set fldenddate = '" & Format(tmpEnddate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(tmpEnddate, "yyyy-MM-dd") & "';")

                                        sqlstring = "select "
                                        sqlstring += "("
                                        ' Percentage equals occupied object-days times 100,
                                        ' divided by the number of non-deleted objects in the
                                        ' section that year times the days in the period. With 10
                                        ' objects, a 30-day period and 150 occupied days this
                                        ' gives 150 * 100 / (10 * 30) = 50.
                                        sqlstring += "(sum(datediff(fldenddate,fldbegindate))*100)"
                                        sqlstring += "/"
                                        sqlstring += "((select count(tblobjects.fldobjectid) from tblobjects left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & tmpStartdate.Year & " where fldsectionid = " & ToolSection.Tag & " and tblobjects.flddeleted = 0)"
                                        ' When the section has no objects the divisor is 0, MySQL
                                        ' returns NULL, and the period value stays 0.
                                        sqlstring &= "*datediff('" & Format(tmpEnddate, "yyyy-MM-dd") & "','" & Format(tmpStartdate, "yyyy-MM-dd") & "')) )as qty"
                                        sqlstring &= " from " & intTerminal & "_tmp;"


                                    Case Enums.TypeStatistic._UsedObjects
                                        cnSearch.Execute("drop table if exists `" & intTerminal & "_tmp`;")
                                        cnSearch.Execute("create table `" & intTerminal & "_tmp` (" & _
                                                        "`fldreservationid` INT(11) NOT NULL DEFAULT '0'," & _
                                                        "`fldbegindate` datetime default null, `fldenddate` datetime default null) " & _
                                                        "ENGINE=HEAP Default CHARSET=latin1;")

                                        cnSearch.Execute("insert into `" & intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate) " & _
                                                         "select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate " & _
                                                         "from tblreservationobjects " & _
                                                         "left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid " & _
                                                         "left join tblobjectsections on tblreservationobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & tmpStartdate.Year & _
                                                         " where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 " & _
                                                         " AND tblreservation.fldbegindate < '" & Format(tmpEnddate, "yyyy-MM-dd") & "' AND tblreservation.fldenddate > '" & Format(tmpStartdate, "yyyy-MM-dd") & "' and tblobjectsections.fldsectionid = " & ToolSection.Tag & ";")

                                        cnSearch.Execute("update `" & intTerminal & "_tmp` set fldbegindate = '" & Format(tmpStartdate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(tmpStartdate, "yyyy-MM-dd") & "';")
                                        cnSearch.Execute("update `" & intTerminal & "_tmp` set fldenddate = '" & Format(tmpEnddate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(tmpEnddate, "yyyy-MM-dd") & "';")
                                        ' Returns the clipped occupied object-days as a raw count,
                                        ' without dividing by capacity.
                                        sqlstring = "select sum(datediff(fldenddate,fldbegindate)) as qty from " & intTerminal & "_tmp"
                                End Select

                                Dim rs = New ADODB.Recordset
                                rs.Open(sqlstring, cnSearch)
                                If Not rs.EOF Then
                                    ' SUM over an empty table returns NULL, so periods without
                                    ' reservations keep periodValue = 0.
                                    If Not IsDBNull(rs.Fields("qty").Value) Then
                                        periodValue = rs.Fields("qty").Value
                                    End If
                                End If
                                rs.Close()


                                ' The running total is updated in both modes, but it is only shown
                                ' when lCumulatief is True.
                                actualValue += periodValue 'cumulatief berekenen
                                If Not lCumulatief Then
                                    ' Only the chart point is rounded to two decimals; the grid
                                    ' cell gets the full value and shows it with the column's N2
                                    ' format.
                                    Dim myPoint As PointF = New PointF(row, Math.Round(periodValue, 2))
                                    Point.PointData.Add(myPoint)
                                    VS(row, col) = periodValue
                                Else
                                    Dim myPoint As PointF = New PointF(row, Math.Round(actualValue, 2))
                                    Point.PointData.Add(myPoint)
                                    VS(row, col) = actualValue
                                End If

                            Next row

                            ch.ChartGroups(0).ChartData.SeriesList.Add(Point)
                        End If 'enduse section
                    Next 'next sections
                End If 'end use Column
            Next 'next Column

            ' Only the _UsedObjects statistic drops the per-terminal table here. Each period also
            ' drops and recreates it before use.
            If lStatistic = Enums.TypeStatistic._UsedObjects Then
                cnSearch.Execute("drop table if exists `" & intTerminal & "_tmp`;")
            End If

            mysql.Close(cnSearch)

        Catch ex As Exception
            If cnSearch IsNot Nothing Then mysql.Close(cnSearch)
            ' sqlstring holds the last SELECT that was built, or is still empty if the failure
            ' happened before the first one.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sqlstring, 0, False, False)
        Finally
            ch.ResumeLayout()
            Me.Cursor = Cursors.Default
            VS.Redraw = True
        End Try
    End Sub


    Private Sub WeekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem.Click
        ' Percentage statistics are called non-cumulative only; the cumulative handlers below all
        ' use _UsedObjects.
        getStatistic(XChart.Week, Enums.TypeStatistic._Occupation, , "Bezetting (%)")
    End Sub

    Private Sub MaandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem.Click
        getStatistic(XChart.Month, Enums.TypeStatistic._Occupation, , "Bezetting (%)")
    End Sub

    Private Sub KwartaalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem.Click
        getStatistic(XChart.quarter, Enums.TypeStatistic._Occupation, , "Bezetting (%)")
    End Sub

    Private Sub WeekToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem1.Click
        getStatistic(XChart.Week, Enums.TypeStatistic._UsedObjects, , "Bezetting (aantallen)")
    End Sub

    Private Sub MaandToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem1.Click
        getStatistic(XChart.Month, Enums.TypeStatistic._UsedObjects, , "Bezetting (aantallen)")
    End Sub

    Private Sub KwartaalToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem1.Click
        getStatistic(XChart.quarter, Enums.TypeStatistic._UsedObjects, , "Bezetting (aantallen)")
    End Sub

    Private Sub WeekToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeekToolStripMenuItem2.Click
        ' Passing True makes each plotted value and grid value the running sum of all earlier
        ' periods for that series.
        getStatistic(XChart.Week, Enums.TypeStatistic._UsedObjects, True, "Bezetting (aantallen) (Cumulatief)")
    End Sub

    Private Sub MaandToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaandToolStripMenuItem2.Click
        getStatistic(XChart.Month, Enums.TypeStatistic._UsedObjects, True, "Bezetting (aantallen) (Cumulatief)")
    End Sub

    Private Sub BezettingaantallencumulatiefToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KwartaalToolStripMenuItem2.Click
        getStatistic(XChart.quarter, Enums.TypeStatistic._UsedObjects, True, "Bezetting (aantallen) (Cumulatief)")
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub


End Class
