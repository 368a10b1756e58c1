' Builds customer statistics as series in ch and matching numeric columns in VS, with dropdown
' menus that choose which creation years, customer types and advertising sources are included. On
' load, setMenu fills the year, advertising and type dropdowns and restores each item's checked
' state through cm, and ColumnChanged writes that state back on every click. Each statistic menu
' item calls getStatistic, which turns the checked items into SQL filters and queries one value
' per X-axis interval for every checked year. It then adds one series and one grid column per
' year, or per year and advertising source. Legend clicks restyle, reset or hide a series, and
' btPrint prints whichever tab page is selected.
Imports System.Drawing.Printing
Imports System.Math
Imports ADODB
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports JalveRix

Public Class frmSCustomer


    ''' <summary>
    ''' Every database access in this form goes through mysql: open returns an ADODB connection that
    ''' is handed back to mysql.Close, and exceptions are passed to mysql.Errorhandler.
    ''' </summary>
    Dim mysql As New clMySQL()
    Dim cm As New clCommon()
    ''' <summary>
    ''' Slot array indexed by series position in ch's first chart group; it only grows, and
    ''' ResetSeries treats a missing slot as nothing to undo.
    ''' </summary>
    Private initialSeriesStuff() As PublicChart.SeriesStuff = Nothing
    ''' <summary>
    ''' Holds only the most recently created dropdown item; setMenu reuses it as a scratch variable
    ''' for every year, advertising and type entry.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem

    ''' <summary>
    ''' Runs on each client-area resize, so the merge is redone with the current WindowState when
    ''' the form is maximized or restored.
    ''' </summary>
    Private Sub frmSCustomer_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes the merge of ToolStrip1 into the main form's toolstrip before the form goes away, so
    ''' the main toolbar does not keep this form's buttons.
    ''' </summary>
    Private Sub frmSCustomer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmSCustomer_Load(sender As Object, e As EventArgs) Handles Me.Load
        setMenu()
    End Sub

    ''' <summary>
    ''' Fills three dropdowns: creation years from the database, then the advertising sources and
    ''' customer types held in clGlobal, each as a CheckOnClick item whose stored state is read
    ''' under the section Me.Name plus "(statistic)".
    ''' </summary>
    Private Sub setMenu()
        Try
            Dim lConn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim lRs As New ADODB.Recordset
            ' One row per distinct creation year; the year text becomes the item's caption, tag
            ' and storage key, and getStatistic later turns the tag back into a date.
            lRs.Open(" select year(fldcreatedate) as fldyear from tblcustomerids group by year(fldcreatedate);", lConn, 0, 1)
            While Not lRs.EOF
                Dim lyear As String = lRs.Fields("fldyear").Value
                column = New ToolStripMenuItem(lyear)
                column.CheckOnClick = True
                ' The caption is the key and 1 is passed as the default, the same key
                ' ColumnChanged writes through the item's Text.
                Dim lChk As Boolean = cm.GetRegister(Me.Name & "(statistic)", lyear, 1)
                column.Checked = lChk
                column.Tag = lyear
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf Me.ColumnChanged
                lRs.MoveNext()
            End While

            lRs.Close()
            mysql.Close(lConn)
            ' Advertising and type items carry GetID in Tag rather than their caption, because
            ' getStatistic inserts Tag directly as the value compared with fldreclame or
            ' fldtypecustomer.
            For Each lStr In clGlobal.Advertising
                Dim lDescription As String = lStr.GetDescription
                column = New ToolStripMenuItem(lDescription)
                column.CheckOnClick = True
                Dim lChk As Boolean = cm.GetRegister(Me.Name & "(statistic)", lDescription, 1)
                column.Checked = lChk
                column.Tag = lStr.GetID
                mnAdvertising.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf Me.ColumnChanged
            Next

            For Each lStr In clGlobal.TypeCustomer
                Dim lDescription As String = lStr.GetDescription
                column = New ToolStripMenuItem(lDescription)
                column.CheckOnClick = True
                Dim lChk As Boolean = cm.GetRegister(Me.Name & "(statistic)", lDescription, 1)
                column.Checked = lChk
                column.Tag = lStr.GetID
                mnType.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf Me.ColumnChanged
            Next

        Catch ex As Exception
            ' Any failure, including a failed year query, ends up here; items added before the
            ' failure stay in the menus.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try



    End Sub

    ''' <summary>
    ''' CheckOnClick has already flipped Checked when Click fires, so the value saved is the new
    ''' state, under the same section and caption key that setMenu reads.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim lChk As Boolean = CType(sender, ToolStripMenuItem).Checked
        cm.SaveRegister(Me.Name & "(statistic)", CType(sender, ToolStripMenuItem).Text, lChk)
    End Sub

    Private Sub WizardToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WizardToolStripMenuItem.Click
        Me.ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PropertiesToolStripMenuItem.Click
        Me.ch.ShowProperties()
    End Sub

    Private Sub TitelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TitelToolStripMenuItem.Click
        ' Each display toggle stores its checked state as text under the section Me.Name, apart
        ' from the "(statistic)" section, and then shows or hides the matching part of ch.
        cm.SaveRegister(Me.Name, "titeltooltripmenuitem", CStr(TitelToolStripMenuItem.Checked))
        Me.ch.Header.Visible = TitelToolStripMenuItem.Checked
    End Sub

    Private Sub LegendeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LegendeToolStripMenuItem.Click
        cm.SaveRegister(Me.Name, "legendetoolstripmenuitem", CStr(LegendeToolStripMenuItem.Checked))
        Me.ch.Legend.Visible = LegendeToolStripMenuItem.Checked
    End Sub

    Private Sub OpmaakdatumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpmaakdatumToolStripMenuItem.Click
        cm.SaveRegister(Me.Name, "opmaakdatumtoolstripmenuitem", CStr(OpmaakdatumToolStripMenuItem.Checked))
        Me.ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
    End Sub

    ''' <summary>
    ''' Left-click handler for legend entry s; each series index owns its own slot, so repeated
    ''' clicks on one entry advance that slot's state and leave the other series untouched.
    ''' </summary>
    Private Sub CycleSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing Then
            ' Style slots for four series are created on the first left click, and more for a
            ' later series.
            initialSeriesStuff = PublicChart.SeriesStuff.Create(4)
        End If
        ' Grows the array just enough to reach index s: with 4 slots and s = 6, Create(3) is
        ' appended for a length of 7, so indices 0 to 6 exist and earlier slots keep their state.
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(PublicChart.SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()
        Dim cds As ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(cds)
    End Sub

    ''' <summary>
    ''' Right-click counterpart that hands the series back to its slot's GetStuff; if the array is
    ''' still Nothing or has no slot at s, the click does nothing.
    ''' </summary>
    Private Sub ResetSeries(ByVal s As Integer)
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then
            Return
        End If

        Dim cds As ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).GetStuff(cds)
    End Sub

    ''' <summary>
    ''' Middle-click handler; any Display value other than Show counts as hidden and is switched to
    ''' Show.
    ''' </summary>
    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        Dim cds As ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        If cds.Display.Equals(SeriesDisplayEnum.Show) Then
            cds.Display = SeriesDisplayEnum.Hide
        Else
            cds.Display = SeriesDisplayEnum.Show
        End If
    End Sub

    Private Sub ch_MouseUp(sender As Object, e As MouseEventArgs) Handles ch.MouseUp
        Dim c1c As C1.Win.C1Chart.C1Chart = DirectCast(sender, C1.Win.C1Chart.C1Chart)

        ' g and s are filled in by SeriesFromCoord; s starts at -1 so a hit that yields no series
        ' index fails the s >= 0 check.
        Dim g As Integer = 0
        Dim s As Integer = -1

        ' Only releases over the legend are acted on; releases on the plot area or elsewhere are
        ' ignored.
        Dim ChartRegion As ChartRegionEnum = c1c.ChartRegionFromCoord(e.X, e.Y)

        If ChartRegion.Equals(ChartRegionEnum.Legend) Then
            Dim lg As Legend = c1c.Legend
            If lg.SeriesFromCoord(e.X, e.Y, g, s) Then
                If s >= 0 Then
                    If e.Button.Equals(MouseButtons.Left) Then
                        CycleSeries(s)
                    ElseIf e.Button.Equals(MouseButtons.Right) Then
                        ResetSeries(s)
                    ElseIf e.Button.Equals(MouseButtons.Middle) Then
                        ToggleSeriesDisplay(s)

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Tab 0 prints ch and tab 1 prints VS; any other selected tab prints nothing.
    ''' </summary>
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Select Case tbPages.SelectedIndex
            Case 0
                ' When clGlobal.VIRTUAL is False the chart goes straight to the printer in
                ' landscape, scaled to fit a 1120 by 790 rectangle; otherwise its image goes
                ' through clPrintPreview.
                If clGlobal.VIRTUAL = False Then
                    Dim pgSet As New System.Drawing.Printing.PageSettings
                    pgSet.Landscape = True
                    Dim printArea As Rectangle = New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(PrintScaleEnum.ScaleToFit, printArea, pgSet)
                Else
                    Dim prn As New clPrintPreview
                    prn.Printimage(ch.GetImage, clGlobal.Mainform, False, False, "", True)
                End If
                Exit Select
            Case 1
                Dim prn As New clPrintPreview
                ' The grid printout reuses ch's header as its title, so it carries the description
                ' and range that getStatistic set.
                prn.PrintFlex(Me.VS, clGlobal.Mainform, PrintGridFlags.None, False, ch.Header.Text, False)
                Exit Select
        End Select
    End Sub


    ''' <summary>
    ''' Rebuilds ch and VS for one statistic: lType picks week, month or quarter intervals,
    ''' lStatistic picks the query, lCumulatief switches points to running totals, and Description
    ''' becomes the header. All interval queries share the one connection opened before the year
    ''' loop.
    ''' </summary>
    Private Sub getStatistic(ByVal lType As Enums.XChart, ByVal lStatistic As Enums.TypeStatistic, Optional lCumulatief As Boolean = False, Optional Description As String = "", Optional VAR1 As String = "", Optional VAR2 As String = "")
        Try
            ' Cursor, layout and redraw are restored in Finally, so they come back even when a
            ' query throws.
            Me.Cursor = Cursors.WaitCursor
            Me.ch.SuspendLayout()
            Me.VS.Redraw = False
            Me.ch.ChartArea.AxisY.AutoMax = True
            ' Old series are cleared before procedures.setChartX runs, and the interval loops
            ' below read ch's X-axis Min and Max only after that call.
            Me.ch.ChartGroups(0).ChartData.SeriesList.Clear()
            Call procedures.setChartX(ch, VS, lType)
            ch.Header.Text = Description
            ' With VAR1 = "A" and VAR2 = "B" the header becomes Description followed by " (A ->
            ' B)"; VAR2 on its own is never shown.
            If VAR1.Length > 0 Then
                Dim ltitle = ch.Header
                ltitle.Text = ltitle.Text & " (" & VAR1 & " -> " & VAR2 & ")"
            End If
            ' Each filter is an OR chain over the checked items' tags; for type tags 1 and 3 it
            ' reads " fldtypecustomer = 1  OR  fldtypecustomer = 3 " and is later wrapped as AND
            ' (...). With nothing checked the string stays empty and no condition is added, so
            ' every value passes.
            Dim lQryCustomerTypes As String = ""
            For Each lItem As ToolStripMenuItem In mnType.DropDownItems
                If lItem.Checked Then
                    If lQryCustomerTypes.Length > 0 Then lQryCustomerTypes = lQryCustomerTypes & " OR "
                    lQryCustomerTypes = lQryCustomerTypes & " fldtypecustomer = " & lItem.Tag & " "
                End If
            Next

            Dim lQryLanguage As String = ""
            For Each lItem As ToolStripMenuItem In mnLanguage.DropDownItems
                If lItem.Checked Then
                    If lQryLanguage.Length > 0 Then lQryLanguage = lQryLanguage & " OR "
                    lQryLanguage = lQryLanguage & " fldlanguage = " & lItem.Tag & " "
                End If
            Next

            ' The advertising filter is used only by _AverageAgeAll; the _Advertising branch
            ' instead builds one series per checked source with its own fldreclame condition and
            ' leaves out the language filter.
            Dim lQryAdvertising As String = ""
            For Each lItem As ToolStripMenuItem In mnAdvertising.DropDownItems
                If lItem.Checked Then
                    If lQryAdvertising.Length > 0 Then lQryAdvertising = lQryAdvertising & " OR "
                    lQryAdvertising = lQryAdvertising & " fldreclame = " & lItem.Tag & " "
                End If
            Next


            Dim lYearQry As String = ""
            ' lTotaal is reset for each series, so running totals never carry over between years
            ' or sources.
            Dim lTotaal As Double = 0

            Dim lConn1 As ADODB.Connection = mysql.open("", "", "", "", True)

            ' Only checked year items produce output; if none are checked, ch ends up with no
            ' series and VS gets no new columns.
            For Each lColumn As ToolStripMenuItem In btColumn.DropDownItems
                If lColumn.Checked Then
                    If Not lStatistic = Enums.TypeStatistic._Advertising Then
                        lTotaal = 0
                        ' One new rightmost grid column per series; row 0 holds its heading and
                        ' data rows are addressed by the X value, so an X axis starting at 0 would
                        ' overwrite the heading.
                        Me.VS.Cols.Count += 1
                        Dim lacol As Integer = Me.VS.Cols.Count - 1
                        Dim ChartDs As New ChartDataSeries
                        Dim lYear As String = lColumn.Tag
                        ChartDs.Label = lYear
                        VS.Item(0, lacol) = lYear
                        VS.Cols(lacol).DataType = GetType(System.Double)
                        VS.Cols(lacol).Format = "N2"

                        ' DateSerial turns the year tag from text into a date; week mode starts
                        ' instead at procedures.GetStartOfFirstWeek for that year.
                        Dim lDateStart As Date = DateSerial(lYear, 1, 1)
                        If lType = Enums.XChart.Week Then
                            lDateStart = procedures.GetStartOfFirstWeek(lYear)
                        End If
                        ' lDateEND starts equal to lDateStart, so the first pass moves the window
                        ' start to the origin, and every later pass begins where the previous one
                        ' ended, giving gap-free half-open windows that match the >= and < tests
                        ' in the queries.
                        Dim lDateEND As Date = lDateStart

                        For lquarter As Integer = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                            lDateStart = lDateEND
                            ' In Month mode with year tag Y, the first pass covers 1 January up to
                            ' but not including 1 February of Y, and the next covers 1 February to
                            ' 1 March. An lType outside the three cases leaves the end equal to
                            ' the start, an empty window that yields 0.
                            Select Case lType
                                Case Enums.XChart.Week
                                    lDateEND = lDateStart.AddDays(7)
                                Case Enums.XChart.Month
                                    lDateEND = lDateStart.AddMonths(1)
                                Case Enums.XChart.quarter
                                    lDateEND = lDateStart.AddMonths(3)
                            End Select

                            Dim lKwartaal As Double = 0
                            Dim lQry1 As String = ""
                            Select Case lStatistic
                                Case Enums.TypeStatistic._NewCustomer
                                    ' _NewCustomer counts non-deleted customers created in the
                                    ' window, narrowed by the type and language filters.
                                    lQry1 = " SELECT Count(fldcustomerid) as qty from tblcustomerids where flddeleted = 0 and fldcreatedate >= '" & Format(lDateStart, "yyyy-MM-dd") & "' and fldcreatedate < '" & Format(lDateEND, "yyyy-MM-dd") & "'" & IIf(lQryCustomerTypes.Length = 0, "", " AND (" & lQryCustomerTypes & ")") & IIf(lQryLanguage.Length = 0, "", " AND (" & lQryLanguage & ")") & ";"
                                Case Enums.TypeStatistic._AverageAge
                                    ' _AverageAge joins only the contact with fldindex = 0 and
                                    ' averages the age at creation as days divided by 365, so 7300
                                    ' days gives 20; contacts without a birth date drop out
                                    ' through the IS NOT NULL test.
                                    lQry1 = "select avg(datediff(tblcustomerids.fldcreatedate,tblcustomercontacts.fldbirthdate)/365)as qty from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 WHERE tblcustomerids.flddeleted = 0 and tblcustomercontacts.fldbirthdate is not null and fldcreatedate >= '" & Format(lDateStart, "yyyy-MM-dd") & "' and fldcreatedate < '" & Format(lDateEND, "yyyy-MM-dd") & "'" & IIf(lQryCustomerTypes.Length = 0, "", " AND (" & lQryCustomerTypes & ")") & IIf(lQryLanguage.Length = 0, "", " AND (" & lQryLanguage & ")") & ";"
                                Case Enums.TypeStatistic._AverageAgeAll
                                    ' _AverageAgeAll joins every contact of each customer, so each
                                    ' person with a birth date counts once in the average, and
                                    ' this is the only query that also applies the advertising
                                    ' filter.
                                    lQry1 = "select avg(datediff(tblcustomerids.fldcreatedate,tblcustomercontacts.fldbirthdate)/365) as qty from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid  WHERE tblcustomerids.flddeleted = 0 and tblcustomercontacts.fldbirthdate is not null and fldcreatedate >= '" & Format(lDateStart, "yyyy-MM-dd") & "' and fldcreatedate < '" & Format(lDateEND, "yyyy-MM-dd") & "'" & IIf(lQryCustomerTypes.Length = 0, "", " AND (" & lQryCustomerTypes & ")") & IIf(lQryLanguage.Length = 0, "", " AND (" & lQryLanguage & ")") & IIf(lQryAdvertising.Length = 0, "", " and (" & lQryAdvertising & ")") & ";"
                            End Select

                            Dim lRs As New ADODB.Recordset
                            lRs.Open(lQry1, lConn1, 0, 1)
                            ' An empty result, or the NULL that AVG returns when no row matches,
                            ' leaves the interval at 0.
                            If Not lRs.EOF Then
                                If Not IsDBNull(lRs.Fields("qty").Value) Then
                                    lKwartaal = CType(lRs.Fields("qty").Value, Double)
                                End If
                            End If
                            lRs.Close()
                            lTotaal = lTotaal + lKwartaal
                            ' With interval values 3, 5 and 2, plain mode plots 3, 5, 2 and
                            ' cumulative mode plots 3, 8, 10. The chart gets the value rounded to
                            ' two decimals as a Single, while the grid keeps the unrounded Double
                            ' and shows it with N2.
                            If Not lCumulatief Then
                                Dim Point As New PointF(lquarter, CSng(Round(lKwartaal, 2)))
                                ChartDs.PointData.Add(Point)
                                VS.Item(lquarter, lacol) = lKwartaal
                            Else
                                Dim Point As New PointF(lquarter, CSng(Round(lTotaal, 2)))
                                ChartDs.PointData.Add(Point)
                                VS.Item(lquarter, lacol) = lTotaal
                            End If
                        Next
                        ch.ChartGroups(0).ChartData.SeriesList.Add(ChartDs)
                    Else
                        ' For _Advertising, each checked source under each checked year becomes
                        ' its own series, labelled as the source text followed by the year in
                        ' brackets, with source and year on two lines in the grid heading.
                        For Each lItem As ToolStripMenuItem In mnAdvertising.DropDownItems
                            If lItem.Checked Then
                                lTotaal = 0
                                Me.VS.Cols.Count += 1
                                Dim lacol As Integer = Me.VS.Cols.Count - 1
                                Dim ChartDs As New ChartDataSeries
                                Dim lYear As String = lColumn.Tag
                                ChartDs.Label = lItem.Text & " (" & lYear & ")"
                                VS.Item(0, lacol) = lItem.Text & vbLf & lYear
                                VS.Cols(lacol).DataType = GetType(System.Double)
                                VS.Cols(lacol).Format = "N2"

                                Dim lDateStart As Date = DateSerial(lYear, 1, 1)
                                If lType = Enums.XChart.Week Then
                                    lDateStart = procedures.GetStartOfFirstWeek(lYear)
                                End If
                                Dim lDateEND As Date = lDateStart


                                For lquarter As Integer = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                                    lDateStart = lDateEND
                                    Select Case lType
                                        Case Enums.XChart.Week
                                            lDateEND = lDateStart.AddDays(7)
                                        Case Enums.XChart.Month
                                            lDateEND = lDateStart.AddMonths(1)
                                        Case Enums.XChart.quarter
                                            lDateEND = lDateStart.AddMonths(3)
                                    End Select

                                    Dim lKwartaal As Double = 0
                                    Dim lQry1 As String = ""
                                    ' Same count as _NewCustomer but limited to this one source
                                    ' through fldreclame, keeping the type filter and leaving out
                                    ' the language filter.
                                    lQry1 = " SELECT Count(fldcustomerid) as qty from tblcustomerids where flddeleted = 0 and fldcreatedate >= '" & Format(lDateStart, "yyyy-MM-dd") & "' and fldcreatedate < '" & Format(lDateEND, "yyyy-MM-dd") & "'" & IIf(lQryCustomerTypes.Length = 0, "", " AND (" & lQryCustomerTypes & ")") & " AND fldreclame = " & lItem.Tag & ";"

                                    Dim lRs As New ADODB.Recordset
                                    lRs.Open(lQry1, lConn1, 0, 1)
                                    If Not lRs.EOF Then
                                        If Not IsDBNull(lRs.Fields("qty").Value) Then
                                            lKwartaal = CType(lRs.Fields("qty").Value, Double)
                                        End If
                                    End If
                                    lRs.Close()
                                    lTotaal = lTotaal + lKwartaal
                                    If Not lCumulatief Then
                                        Dim Point As New PointF(lquarter, CSng(Round(lKwartaal, 2)))
                                        ChartDs.PointData.Add(Point)
                                        VS.Item(lquarter, lacol) = lKwartaal
                                    Else
                                        Dim Point As New PointF(lquarter, CSng(Round(lTotaal, 2)))
                                        ChartDs.PointData.Add(Point)
                                        VS.Item(lquarter, lacol) = lTotaal
                                    End If
                                Next
                                ch.ChartGroups(0).ChartData.SeriesList.Add(ChartDs)
                            End If
                        Next
                    End If
                End If
            Next
            ' For _UsedObjects, a table named after clGlobal.intTerminal with a _tmp suffix is
            ' dropped before the connection closes.
            If lStatistic = Enums.TypeStatistic._UsedObjects Then
                lConn1.Execute("drop table if exists `" & clGlobal.intTerminal & "_tmp`;")
            End If
            mysql.Close(lConn1)
        Catch ex As Exception
            ' A failing query stops the whole rebuild; series and columns already added before it
            ' stay in ch and VS.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            Me.ch.ResumeLayout()
            Me.Cursor = Cursors.Default
            Me.VS.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Each handler below fixes the interval type, the statistic and the header text; the
    ''' cumulative items pass True for lCumulatief and add "(Cumulatief)" to the title. None of them
    ''' pass VAR1, so no range is appended to the header.
    ''' </summary>
    Private Sub WeekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._NewCustomer, , "Nieuwe klanten")
    End Sub

    Private Sub MaandToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._NewCustomer, , "Nieuwe klanten")
    End Sub

    Private Sub KwartaalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._NewCustomer, , "Nieuwe klanten")
    End Sub

    Private Sub WeekToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem1.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._NewCustomer, True, "Nieuwe klanten (Cumulatief)")
    End Sub

    Private Sub MaandToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem1.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._NewCustomer, True, "Nieuwe klanten (Cumulatief)")
    End Sub

    Private Sub KwartaalToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem1.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._NewCustomer, True, "Nieuwe klanten (Cumulatief)")
    End Sub

    Private Sub WeekToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem2.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAge, , "Gemiddelde leeftijd klanten")
    End Sub

    Private Sub MaandToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem2.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAge, , "Gemiddelde leeftijd klanten")
    End Sub

    Private Sub KwartaalToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem2.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAge, , "Gemiddelde leeftijd klanten")
    End Sub

    Private Sub WeekToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._AverageAgeAll, , "Gemiddelde leeftijd klanten + personen")
    End Sub

    Private Sub MaandToolStripMenuItem5_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem5.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._AverageAgeAll, , "Gemiddelde leeftijd klanten + personen")
    End Sub

    Private Sub JaarToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles JaarToolStripMenuItem.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._AverageAgeAll, , "Gemiddelde leeftijd klanten + personen")
    End Sub


    ''' <summary>
    ''' These items pass _Advertising, which sends getStatistic down its per-source branch.
    ''' </summary>
    Private Sub WeekToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem3.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Advertising, , "Advertising")
    End Sub

    Private Sub MaandToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem3.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Advertising, , "Advertising")
    End Sub

    Private Sub KwartaalToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem3.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Advertising, , "Advertising")
    End Sub

    Private Sub WeekToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles WeekToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Week, Enums.TypeStatistic._Advertising, True, "Advertising (Cumulatief)")
    End Sub

    Private Sub MaandToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles MaandToolStripMenuItem4.Click
        getStatistic(Enums.XChart.Month, Enums.TypeStatistic._Advertising, True, "Advertising (Cumulatief)")
    End Sub

    Private Sub KwartaalToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles KwartaalToolStripMenuItem4.Click
        getStatistic(Enums.XChart.quarter, Enums.TypeStatistic._Advertising, True, "Advertising (Cumulatief)")
    End Sub
  
    ''' <summary>
    ''' Closing the form also raises FormClosing, which reverts the toolbar merge.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
