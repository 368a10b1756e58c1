' Builds and handles the options and printing toolbar of a reservation statistics form that shows
' a C1 chart and a flex grid. On load, setMenu fills dropdowns with one checkable item per
' reservation year and per section, and restores every checked state from the register. Click
' handlers write each new checked state back under the same key, so the next load shows the same
' choices. Legend clicks restyle, reset or hide one series of the first chart group, and the print
' button outputs the chart or the grid, depending on the selected tab.
Imports JalveRix
Imports JalveRix.clGlobal
Imports PublicChart

Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

    Private Sub frmSReservation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's ToolStrip1 items back out of the main form's toolstrip so that they do
        ' not stay there after the form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmSReservation_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Selects the last week entry, then copies its text into txtWeek before the menus are
        ' built.
        cbWeek.SelectedIndex = cbWeek.Items.Count - 1
        txtWeek.Text = cbWeek.Text
        setMenu()
    End Sub

    Private Sub setMenu()
        Dim connection As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            ' Each year in tblreservation gives one checkable menu item whose text and Tag are the
            ' year string, for example "2019".
            connection = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            rs.Open(" SELECT fldyear from tblreservation group by fldyear order by fldyear;", connection)
            While Not rs.EOF
                Dim s As String = rs.Fields("fldyear").Value
                column = New System.Windows.Forms.ToolStripMenuItem(s)
                column.CheckOnClick = True
                ' The register key is the item's text under the "(statistic)" section, with 1 as
                ' the default, so years never saved before start checked.
                Dim b As Boolean = cm.GetRegister(Me.Name & "(statistic)", s, 1)
                column.Checked = b
                column.Tag = s
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
                rs.MoveNext()
            End While
            ' This closes the recordset on success, so the Finally block checks the adStateOpen
            ' bit and closes it only when an exception left it open.
            rs.Close()

            Dim r As String
            ' Section items store the description as their text (also the register key) and the
            ' section ID as their Tag.
            For Each i As clsLibrary.lstItem In Sections
                r = i.GetDescription
                ColumnSection = New System.Windows.Forms.ToolStripMenuItem(r)
                ColumnSection.CheckOnClick = True
                Dim b As Boolean = cm.GetRegister(Me.Name & "(sections)", r, 1)
                ColumnSection.Checked = b
                ColumnSection.Tag = i.GetID
                btSection.DropDownItems.Add(ColumnSection)
                AddHandler ColumnSection.Click, AddressOf sectionChanged
            Next
            ' These fixed items read from the same "(statistic)" section as the year items, keyed
            ' by their visible text.
            JaarToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", JaarToolStripMenuItem.Text, "1")
            SeizoenToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", SeizoenToolStripMenuItem.Text, "1")
            PeriodeToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", PeriodeToolStripMenuItem.Text, "1")
            DagberekeningToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", DagberekeningToolStripMenuItem.Text, "1")
            MidWeekEndToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", MidWeekEndToolStripMenuItem.Text, "1")
            TouroperatorToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", TouroperatorToolStripMenuItem.Text, "1")
            BezoekerToolStripMenuItem.Checked = cm.GetRegister(Me.Name & "(statistic)", BezoekerToolStripMenuItem.Text, "1")
        Catch ex As Exception
            ' Any failure while querying or building the menus is passed to mysql.Errorhandler,
            ' and the menus stay partly filled.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If rs IsNot Nothing AndAlso (rs.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then
                rs.Close()
            End If
            If connection IsNot Nothing Then
                mysql.Close(connection)
            End If
        End Try
    End Sub

    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles JaarToolStripMenuItem.Click, SeizoenToolStripMenuItem.Click, PeriodeToolStripMenuItem.Click, _
                                                                                                DagberekeningToolStripMenuItem.Click, MidWeekEndToolStripMenuItem.Click, TouroperatorToolStripMenuItem.Click, _
                                                                                                BezoekerToolStripMenuItem.Click, column.Click
        ' Sender is read late-bound. CheckOnClick has already flipped Checked when Click runs, so
        ' the new state is what gets saved, keyed by the item's text, which setMenu reads back.
        Dim b As Boolean = sender.Checked
        cm.SaveRegister(Me.Name & "(statistic)", sender.Text, b)
    End Sub

    Private Sub sectionChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ColumnSection.Click
        ' Saved under "(sections)" by the description text, matching the key setMenu reads.
        Dim b As Boolean = sender.Checked
        cm.SaveRegister(Me.Name & "(sections)", sender.Text, b)
    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub


    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
        ' Each display toggle saves its state under the form's own section with a fixed lowercase
        ' key, then shows or hides the matching chart part.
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
    ''' Keeps one SeriesStuff slot per series index. Example: with 4 slots and s = 5, 5 + 1 - 4 = 2
    ''' slots are added, giving indices 0 to 5, and the existing slots keep their state.
    ''' </summary>
    Private Sub CycleSeries(ByVal s As Integer)
        ' The first cycle creates four slots; a higher series adds slots, keeping the saved ones.
        If initialSeriesStuff Is Nothing Then
            initialSeriesStuff = SeriesStuff.Create(4)
        End If
        If s >= initialSeriesStuff.Length Then initialSeriesStuff = initialSeriesStuff.Concat(SeriesStuff.Create(s + 1 - initialSeriesStuff.Length)).ToArray()
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).NextStuff(csd)
    End Sub

    Private Sub ResetSeries(ByVal s As Integer)
        ' Nothing is reset for a series that has no slot yet, which covers any click made before
        ' the first cycle.
        If initialSeriesStuff Is Nothing OrElse s >= initialSeriesStuff.Length Then
            Exit Sub
        End If
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        initialSeriesStuff(s).GetStuff(csd)
    End Sub

    Private Sub ToggleSeriesDisplay(ByVal s As Integer)
        Dim csd As C1.Win.C1Chart.ChartDataSeries = ch.ChartGroups(0).ChartData(s)
        ' Any display value other than Show becomes Show, and Show becomes Hide.
        If (csd.Display.Equals(C1.Win.C1Chart.SeriesDisplayEnum.Show)) Then
            csd.Display = C1.Win.C1Chart.SeriesDisplayEnum.Hide
        Else
            csd.Display = C1.Win.C1Chart.SeriesDisplayEnum.Show
        End If
    End Sub

    Private Sub ch_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ch.MouseUp
        ' This local ch shadows the form's chart field and refers to the chart that raised the
        ' event.
        Dim ch As C1.Win.C1Chart.C1Chart = CType(sender, C1.Win.C1Chart.C1Chart)

        Dim index As Integer = 0
        Dim group As Integer = -1
        Dim cr As C1.Win.C1Chart.ChartRegionEnum = ch.ChartRegionFromCoord(e.X, e.Y)
        If (cr.Equals(C1.Win.C1Chart.ChartRegionEnum.Legend)) Then
            Dim l As C1.Win.C1Chart.Legend = ch.Legend
            ' SeriesFromCoord fills index and group by reference. The group value is the one used
            ' as the series number, always inside ChartGroups(0).
            If (l.SeriesFromCoord(e.X, e.Y, index, group)) Then
                If Not (group < 0) Then
                    ' Left click cycles the series' stored style, right click restores it through
                    ' GetStuff, and middle click toggles visibility. Other buttons do nothing.
                    If (e.Button.Equals(MouseButtons.Left)) Then
                        CycleSeries(group)
                    ElseIf (e.Button.Equals(MouseButtons.Right)) Then
                        ResetSeries(group)
                    ElseIf (e.Button.Equals(MouseButtons.Middle)) Then
                        ToggleSeriesDisplay(group)
                    End If
                End If
            End If
        End If
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Select Case tbPages.SelectedIndex
            Case 0
                ' With VIRTUAL false, the chart prints directly, landscape and scaled into a 1120
                ' by 790 rectangle. Otherwise its image goes through the print preview class.
                If VIRTUAL = False Then
                    Dim ps As New Printing.PageSettings
                    ps.Landscape = True
                    Dim rect As New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(C1.Win.C1Chart.PrintScaleEnum.Scaled, rect, ps)

                Else
                    Dim pp As New clPrintPreview
                    pp.Printimage(ch.GetImage, clGlobal.Mainform)
                End If
            Case 1
                Dim pp As New clPrintPreview
                Dim tekst = ch.Header.Text
                ' The week is appended to the grid title only when it is not "52". For example,
                ' week "30" gives the header text followed by two spaces, the label text, a space
                ' and "30".
                If Not cbWeek.Text = "52" Then
                    tekst += "  " + ToolStripLabel2.Text + " " + cbWeek.Text
                End If
                pp.PrintFlex(VS, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, , tekst)
        End Select
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Closing raises FormClosing, which reverts the toolbar merge.
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub


    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        ' Closes the form, which runs the same toolbar revert as every other close path.
        Me.Close()
    End Sub
End Class
