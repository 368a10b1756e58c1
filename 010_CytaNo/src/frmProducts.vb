' Compares product-group revenue between invoice years as a chart and as a grid on the same form.
' On load, setMenu fills two check menus: one with every invoice year and one with every non-empty
' product group. Each tick state is saved to the register by ColumnChanged. A report menu then
' calls Statistic, which builds one chart series and one grid column for each ticked group and
' year. Each series sums invoice lines per week, month or quarter, optionally without VAT or as a
' running total. Clicks on the legend change, reset or hide single series, and btPrint prints
' whichever tab is showing.
Imports C1.Win.C1FlexGrid

Imports JalveRix

Public Class frmProducts
    ''' <summary>
    ''' Opened separately by setMenu and Statistic; each closes its own connection through
    ''' mysql.Close.
    ''' </summary>
    Private mysql As New clMySQL
    Private cm As New clCommon
    ''' <summary>
    ''' Per-series state that the legend clicks keep; it stays Nothing until the first left-click,
    ''' which is why ResetSeries does nothing before then.
    ''' </summary>
    Private initialSeriesStuff As PublicChart.SeriesStuff() = Nothing
    Public blnInvoice As Boolean = True
    ''' <summary>
    ''' Holds the last menu item built by setMenu; the year and group items share the ColumnChanged
    ''' handler through it.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem

    Private Sub frmProducts_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every client resize so the toolbar is merged again after the window state
        ' changes (for example on maximize).
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    Private Sub frmProducts_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Undoes the toolbar merge so the main form's toolstrip does not keep this form's buttons
        ' after it closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)

    End Sub
    Private Sub frmProducts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            ' Each display option is read from the register under this form's name, with 1 as the
            ' third argument, and applied to the chart at once; the keys must match the ones the
            ' click handlers save, including their spelling.
            TitelToolStripMenuItem.Checked = cm.GetRegister(Me.Name, "titeltooltripmenuitem", 1)
            ch.Header.Visible = TitelToolStripMenuItem.Checked

            LegendeToolStripMenuItem.Checked = cm.GetRegister(Me.Name, "legendetoolstripmenuitem", 1)
            ch.Legend.Visible = LegendeToolStripMenuItem.Checked

            OpmaakdatumToolStripMenuItem.Checked = cm.GetRegister(Me.Name, "opmaakdatumtoolstripmenuitem", 1)
            ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
            ' The footer shows the moment the form was opened, not the moment a report is built.
            ch.Footer.Text = Now

            ' Done last, after the display options, because it needs its own database connection.
            setMenu()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try


    End Sub

    ' alle intvoice jaar in popultate
    Private Sub setMenu()

        Dim mycn As ADODB.Connection
        Dim myrs As ADODB.Recordset
        Dim myrs2 As ADODB.Recordset
        Dim strInvoiceYear As String
        Dim ischecked As Boolean
        Dim strGroup As String
        Dim isGrpChecked As Boolean
        Try

            ' A fresh connection that is closed at the end of this method.
            mycn = mysql.open("", "", "", "", True)
            myrs = New ADODB.Recordset
            ' GROUP BY yields each invoice year once, in ascending order, so the menu lists years
            ' oldest first.
            myrs.Open(" SELECT fldinvoiceyear from tblinvoice group by fldinvoiceyear order by fldinvoiceyear;", mycn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not myrs.EOF
                strInvoiceYear = myrs.Fields("fldinvoiceyear").Value
                column = New ToolStripMenuItem(strInvoiceYear)
                column.CheckOnClick = True
                ' The tick state is kept under a separate register section, the form name plus
                ' "(statistic)". Years and groups share that section, keyed by their text.
                ischecked = cm.GetRegister(Me.Name & "(statistic)", strInvoiceYear, 1)
                column.Checked = ischecked
                ' Statistic reads the year back from Tag and passes it to DateSerial, so the Tag
                ' must stay a plain year.
                column.Tag = strInvoiceYear
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
                myrs.MoveNext()
            End While
            myrs.Close()

            myrs2 = New ADODB.Recordset
            myrs2.Open(" SELECT fldgroup from tblproducts GROUP BY fldgroup ORDER BY fldGroup;", mycn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not myrs2.EOF
                ' Empty group names are skipped, so products without a group never get a menu
                ' entry and are never charted.
                If myrs2.Fields("fldgroup").Value <> "" Then
                    strGroup = myrs2.Fields("fldgroup").Value
                    column = New ToolStripMenuItem(strGroup)
                    column.CheckOnClick = True
                    isGrpChecked = cm.GetRegister(Me.Name & "(statistic)", strGroup, 1)
                    column.Checked = isGrpChecked
                    ' Statistic matches this Tag against tblproducts.fldgroup in its parameterized
                    ' query.
                    column.Tag = strGroup
                    btGroups.DropDownItems.Add(column)
                    AddHandler column.Click, AddressOf ColumnChanged
                End If
                myrs2.MoveNext()
            End While
            myrs2.Close()

            mysql.Close(mycn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub


    ''' <summary>
    ''' Both menus route here. Because CheckOnClick has already flipped Checked by the time Click
    ''' fires, the new state is what gets saved.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim menu As ToolStripMenuItem = sender
        Dim ischecked As Boolean = menu.Checked
        ' Saved under menu.Text, which setMenu makes equal to the Tag, so the key matches the one
        ' read at load time.
        cm.SaveRegister(Me.Name & "(statistic)", menu.Text, ischecked)

    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub

    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
        ' Saved before the chart is updated; the key is the same one frmProducts_Load reads.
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
    ''' Left-click action on a legend entry: the series at index s is passed to the NextStuff method
    ''' of its stored SeriesStuff entry.
    ''' </summary>
    Private Sub CycleSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing Then
            ' Four entries are made on first use; more are added below only when a higher index is
            ' clicked.
            initialSeriesStuff = PublicChart.SeriesStuff.Create(4)
        End If
        ' Grows the array so index s exists. For example, with length 4 and s = 6, Create(3) is
        ' appended, giving length 7, so index 6 is valid.
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(PublicChart.SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()
        ' update the series
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(csd)
    End Sub

    ''' <summary>
    ''' Right-click action; it only works for series that already have a stored entry.
    ''' </summary>
    Private Sub ResetSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then
            ' No entry has been made for this series yet, so there is nothing to hand back.
            Exit Sub
        End If
        ' update the series
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        ' The series goes to the stored entry's GetStuff, which the mouse handler uses as the
        ' reset to the initial state.
        initialSeriesStuff(s).GetStuff(csd)
    End Sub

    ''' <summary>
    ''' Middle-click action; it flips one series between shown and hidden without touching its data.
    ''' </summary>
    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        ' update the series
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        ' Any state other than Show, for example Hide, is switched to Show.
        If (csd.Display.Equals(C1.Win.C1Chart.SeriesDisplayEnum.Show)) Then
            csd.Display = C1.Win.C1Chart.SeriesDisplayEnum.Hide
        Else
            csd.Display = C1.Win.C1Chart.SeriesDisplayEnum.Show
        End If
    End Sub

    Private Sub ch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ch.MouseUp
        ' determine which series are involved
        Dim ch As C1.Win.C1Chart.C1Chart = CType(sender, C1.Win.C1Chart.C1Chart)
        Dim group As Integer = 0
        ' Starts at -1 so that a miss in SeriesFromCoord or a click that is not on a series entry
        ' changes nothing.
        Dim series As Integer = -1
        Dim rgn As C1.Win.C1Chart.ChartRegionEnum = ch.ChartRegionFromCoord(e.X, e.Y)
        ' Only clicks on the legend are handled; clicks on the plot area are ignored.
        If rgn.Equals(C1.Win.C1Chart.ChartRegionEnum.Legend) Then
            Dim leg As C1.Win.C1Chart.Legend = ch.Legend
            If leg.SeriesFromCoord(e.X, e.Y, group, series) Then
                If (series >= 0) Then
                    If (e.Button.Equals(System.Windows.Forms.MouseButtons.Left)) Then
                        CycleSeries(series)
                    ElseIf (e.Button.Equals(System.Windows.Forms.MouseButtons.Right)) Then
                        ' reset to initial state
                        ResetSeries(series)
                    ElseIf (e.Button.Equals(System.Windows.Forms.MouseButtons.Middle)) Then
                        ToggleSeriesDisplay(series)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click

        ' The active tab decides the output: tab 0 prints the chart and tab 1 prints the grid.
        Select Case tbPages.SelectedIndex
            Case 0
                ' With VIRTUAL off the chart goes straight to the printer, in landscape and scaled
                ' to fit the fixed rectangle. Otherwise an image of the chart is sent through the
                ' print preview helper.
                If clGlobal.VIRTUAL = False Then
                    Dim pgs As New System.Drawing.Printing.PageSettings
                    pgs.Landscape = True
                    Dim rect As New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(C1.Win.C1Chart.PrintScaleEnum.ScaleToFit, rect, pgs)
                Else
                    Dim clspreview As New clPrintPreview
                    clspreview.Printimage(ch.GetImage(), clGlobal.Mainform, False, False, "", True)
                End If
            Case 1
                Dim clspreview As New clPrintPreview
                ' The chart header text is passed along with the grid, so the printout of the grid
                ' carries the same title as the chart.
                clspreview.PrintFlex(VS, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, False, ch.Header.Text, False)

        End Select

    End Sub

    ''' <summary>
    ''' Wraps a query that has one ? placeholder in an ADODB command that binds sGroup to it, so the
    ''' group name is never pasted into the SQL text.
    ''' </summary>
    Private Function CreateGroupCommand(ByVal mycn As ADODB.Connection, ByVal sSQL As String, ByVal sGroup As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = mycn
        cmd.CommandText = sSQL
        ' The parameter size is the string length but at least 1. An empty group still gets a
        ' valid varchar parameter of size 1.
        cmd.Parameters.Append(cmd.CreateParameter("fldgroup", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(sGroup)), sGroup))
        Return cmd
    End Function

    ''' <summary>
    ''' Clears the chart and builds one series per ticked group and ticked year. The outer loop runs
    ''' over btGroups and the inner loop over btColumn, so a series is labelled "group (year)" and
    ''' lGroup holds the year. For each x position from AxisX.Min to AxisX.Max, it sums invoice
    ''' lines for the group within one period and writes the value to the chart and to grid row
    ''' lCol.
    ''' </summary>
    Private Sub Statistic(ByVal lType As Enums.XChart, Optional ByVal TVAExcl As Boolean = False, Optional ByVal lCumulatief As Boolean = False)

        Try

            Cursor = Cursors.WaitCursor
            ch.SuspendLayout()
            ' Redraw and layout are switched off while points are added; the Finally block always
            ' turns them back on.
            VS.Redraw = False

            ch.ChartArea.AxisY.AutoMax = True
            ' Old series are removed so that a second report does not add to the first.
            ch.ChartGroups(0).ChartData.SeriesList.Clear()

            ' Sets the chart's x axis, which the period loop below uses as its bounds, for the
            ' chosen period type.
            procedures.setChartX(ch, VS, lType)

            If TVAExcl = True Then
                ch.ChartArea.AxisY.Text = "Bedrag Excl. BTW"
            Else
                ch.ChartArea.AxisY.Text = "Bedrag Incl. BTW"
            End If

            Dim mycn As ADODB.Connection
            mycn = mysql.open("", "", "", "", True)

            'series
            Dim column As ToolStripMenuItem
            Dim col As ToolStripMenuItem
            Dim lBeginDate As DateTime
            Dim lEindDate As DateTime
            Dim lCol, lFlexCol As Integer
            Dim lData As C1.Win.C1Chart.ChartDataSeries

            Dim sSQL As String
            Dim lGroup As String

            Dim total As Double = 0.0
            For Each column In Me.btGroups.DropDownItems
                If column.Checked = True Then
                    For Each col In btColumn.DropDownItems
                        If col.Checked = True Then

                            total = 0.0

                            ' Each series gets one extra grid column; row 0 of that column holds
                            ' the series label.
                            VS.Cols.Count = VS.Cols.Count + 1
                            lFlexCol = VS.Cols.Count - 1

                            lData = New C1.Win.C1Chart.ChartDataSeries
                            lGroup = col.Tag

                            'Lbl + toevoegen
                            lData.Label = column.Tag & " (" & lGroup & ")"
                            VS.Item(0, lFlexCol) = lData.Label
                            VS.Cols(lFlexCol).DataType = GetType(Double)
                            VS.Cols(lFlexCol).Format = "N2"

                            'LBEGINDATE 
                            lBeginDate = DateSerial(lGroup, 1, 1)
                            If lType = Enums.XChart.Week Then
                                lBeginDate = procedures.GetStartOfFirstWeek(lGroup)
                            End If

                            lEindDate = lBeginDate

                            ' Each pass turns the previous end into the new start, so the periods
                            ' join without gaps. For months, the first pass covers 1 January up to
                            ' 1 February and the second covers 1 February up to 1 March. For a
                            ' period type other than these three, begin and end stay equal, the
                            ' window is empty and the value is 0.
                            For lCol = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max

                                lBeginDate = lEindDate
                                Select Case lType
                                    Case Enums.XChart.Week
                                        lEindDate = lBeginDate.AddDays(7)
                                    Case Enums.XChart.Month
                                        lEindDate = lBeginDate.AddMonths(1)
                                    Case Enums.XChart.quarter
                                        lEindDate = lBeginDate.AddMonths(3)
                                End Select

                                Dim lRecordSet As ADODB.Recordset
                                Dim dValue As Double = 0.0
                                sSQL = ""

                                ' Without VAT, the rows are copied into a per-terminal in-memory
                                ' table named after clGlobal.intTerminal, so that each line's rate
                                ' can be looked up before summing. The table is dropped and
                                ' created again for every period.
                                If TVAExcl = True Then

                                    'temporary table __tmp in ram
                                    mycn.Execute("drop table if exists " & CStr(clGlobal.intTerminal) & "_tmp;")
                                    mycn.Execute("CREATE TABLE `" & CStr(clGlobal.intTerminal) & "_tmp` (`fldnights` varchar(5) NOT NULL default '99999',`fldqty` decimal(10,4) NOT NULL default '0',`fldprice` decimal(10,2) NOT NULL default '0.00',`fldtva` int(11) NOT NULL default '0',`fldTVApercent` int(11) NOT NULL default '0',`fldex` decimal(10,2) NOT NULL default '0') ENGINE=HEAP DEFAULT CHARSET=latin1;")

                                    ' The product group is bound as a parameter here, while the
                                    ' dates are written into the text as yyyy-MM-dd. The date
                                    ' range is half-open: from the start date inclusive up to the
                                    ' end date exclusive.
                                    CreateGroupCommand(mycn, "insert into " & CStr(clGlobal.intTerminal) & "_tmp (fldnights,fldqty,fldprice,fldtva) select tblinvoicedetail.fldnights,tblinvoicedetail.fldqty,tblinvoicedetail.fldprice,tblinvoicedetail.fldtva from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid LEFT JOIN tblproducts ON tblinvoicedetail.fldproductid = tblproducts.fldproductid where tblinvoice.fldinvoicedate >= '" & Format(lBeginDate, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate < '" & Format(lEindDate, "yyyy-MM-dd") & "' AND tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 AND tblproducts.fldgroup = ?;", CStr(column.Tag)).Execute()

                                    ' Each VAT code from 1 to 5 gets its percentage from its own
                                    ' tblsettings2 row for terminal 0. Lines with any other code
                                    ' keep the default 0 percent, so their full price counts.
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 45) where fldtva =1;")
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 46) where fldtva = 2;")
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 47) where fldtva = 3;")
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 48) where fldtva = 4;")
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldtvapercent = (select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 49) where fldtva = 5;")

                                    ' The price is treated as including VAT. Price 121 at 21
                                    ' percent, qty 2, nights 1 gives 121 / 1.21 * 2 = 200.
                                    mycn.Execute("update " & CStr(clGlobal.intTerminal) & "_tmp set fldex = fldprice/(1+fldtvapercent/100)*fldqty*fldnights;")
                                    sSQL = "SELECT SUM(fldex)as total from " & CStr(clGlobal.intTerminal) & "_tmp;"
                                Else
                                    ' With VAT included, no temporary table is needed; the same
                                    ' line filter is summed directly, with the group passed
                                    ' through the ? placeholder.
                                    sSQL = "SELECT SUM(fldqty*fldnights*fldprice)as total "
                                    sSQL += "FROM tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid "
                                    sSQL += "LEFT JOIN tblproducts ON tblinvoicedetail.fldproductid = tblproducts.fldproductid "
                                    sSQL += "WHERE tblinvoice.fldinvoicedate >= '" & Format(lBeginDate, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate < '" & Format(lEindDate, "yyyy-MM-dd") & "' AND tblinvoicedetail.fldcomment = 0 AND tblinvoicedetail.fldproductid <> 0 "
                                    sSQL += "AND tblproducts.fldgroup = ?;"

                                End If

                                ' The temporary-table sum has no placeholder and is opened as a
                                ' plain recordset; only the direct query needs the bound group.
                                If TVAExcl = True Then
                                    lRecordSet = New ADODB.Recordset
                                    lRecordSet.Open(sSQL, mycn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                Else
                                    lRecordSet = CreateGroupCommand(mycn, sSQL, CStr(column.Tag)).Execute()
                                End If

                                ' SUM returns NULL when no line matches the period, and in that
                                ' case the value stays 0.
                                If Not IsDBNull(lRecordSet.Fields("total").Value) Then
                                    dValue = lRecordSet.Fields("total").Value
                                End If
                                lRecordSet.Close()
                                ' total is reset for each series, so in cumulative mode every
                                ' series runs from 0 from its own first period.
                                total += dValue


                                'Total selected products
                                If Not lCumulatief Then
                                    ' Chart values are rounded to 2 decimals, while the grid keeps
                                    ' the unrounded sum and displays it with the N2 format.
                                    Dim cp As New PointF(CSng(lCol), Math.Round(dValue, 2))
                                    lData.PointData.Add(cp)

                                    ' flexgrid
                                    VS.Item(lCol, lFlexCol) = dValue
                                Else
                                    'cumulatief
                                    Dim cp As New PointF(CSng(lCol), Math.Round(total, 2))
                                    lData.PointData.Add(cp)
                                    ' flexgrid
                                    VS.Item(lCol, lFlexCol) = total

                                End If

                                ' The temporary table is dropped after each period, so none
                                ' remains once the loop ends.
                                If TVAExcl = True Then
                                    mycn.Execute("drop table if exists " & CStr(clGlobal.intTerminal) & "_tmp;")
                                End If

                            Next

                            ' Added only after all its points are filled, so the series appears in
                            ' the chart with its complete data.
                            ch.ChartGroups(0).ChartData.SeriesList.Add(lData)


                        End If
                    Next
                End If
            Next

            mysql.Close(mycn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally

            ' Runs on success and on error, so the form never stays with a wait cursor or with
            ' drawing switched off.
            Cursor = Cursors.Default
            ' turn the redraw back on, now that we're done
            VS.Redraw = True
            ch.ResumeLayout()

        End Try

    End Sub

    Private Sub VergelijkingPerWeekinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerWeekinclBTWToolStripMenuItem.Click
        ' The nine handlers below differ only in their arguments: period type, whether VAT is
        ' excluded, and whether totals are cumulative.
        Statistic(Enums.XChart.Week)
    End Sub
    Private Sub VergelijkingPerMaandinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerMaandinclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Month)
    End Sub
    Private Sub VergelijkingPerKwartaalinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerKwartaalinclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.quarter)
    End Sub
    Private Sub VergelijkingPerWeekexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerWeekexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Week, True)
    End Sub
    Private Sub VergelijkingPerMaandexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerMaandexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Month, True)
    End Sub
    Private Sub VergelijkingPerKwartaalexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VergelijkingPerKwartaalexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.quarter, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerWeekinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerWeekinclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Week, False, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerMaandinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerMaandinclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Month, False, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerKwartaalinclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerKwartaalinclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.quarter, False, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerWeekexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerWeekexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Week, True, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerMaandexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerMaandexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.Month, True, True)
    End Sub
    Private Sub CumulatieveVergelijkingPerKwartaalexclBTWToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles CumulatieveVergelijkingPerKwartaalexclBTWToolStripMenuItem.Click
        Statistic(Enums.XChart.quarter, True, True)
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        ' Closing fires FormClosing, which undoes the toolbar merge.
        Close()
    End Sub

End Class
