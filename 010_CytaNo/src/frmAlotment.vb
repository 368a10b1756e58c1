' Builds a per-day occupancy table for the tariffs checked in lstTariff over the from–Till period,
' and lets the user print or preview it. GetAlotment is the single rebuild path. It resizes the
' grid vs and adds three columns per checked tariff. Then, for each day, it queries the booked
' object count and the allotment, and fills those in along with the occupancy percentage. It runs
' when the tariff selection changes or a new period is chosen, and the week in cbWeek limits which
' reservations count by their creation date.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary
Public Class frmAlotment
    Dim mysql As clMySQL = New clMySQL
    ''' <summary>
    ''' Period start and end, both included as grid rows; the default runs from today to the same
    ''' day next month, and btPeriode can replace them.
    ''' </summary>
    Dim from As Date = Now.Date
    Dim Till As Date = Now.Date.AddMonths(1)
    Dim cm As New clCommon
    ''' <summary>
    ''' Merges this form's toolbar according to the window state; FormClosing reverts the merge on
    ''' the main form's toolstrip.
    ''' </summary>
    Private Sub frmAlotment_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmAlotment_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)

    End Sub

    Private Sub frmAlotment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If

        ' Fills the tariff list first, then preselects the last week entry as the default cut-off
        ' week, with txtWeek showing the same text.
        cm.GetTariffs(lstTariff)
        cbWeek.SelectedIndex = cbWeek.Items.Count - 1
        txtWeek.Text = cbWeek.Text

    End Sub

    ''' <summary>
    ''' Any change in the selection rebuilds the whole grid from the currently checked tariffs.
    ''' </summary>
    Private Sub lstTariff_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstTariff.SelectedValueChanged
        GetAlotment()
    End Sub

    Private Sub GetAlotment()
        Dim Sql As String = ""
        Dim dbs As Connection = Nothing
        Dim rs As Recordset = Nothing
        Try

            txtPeriode.Text = from & " <-> " & Till
            ' Redraw stays off while the grid is rebuilt and is switched back on in Finally, so an
            ' error cannot leave the grid frozen.
            vs.Redraw = False
            ' Two header rows plus one row per day, both ends included: 1 March to 3 March gives
            ' DateDiff 2 and 5 rows, with the dates in rows 2 to 4.
            vs.Rows.Count = 3 + DateDiff(DateInterval.Day, from, Till)
            ' Only the date column remains, so tariff columns from the previous build are dropped
            ' before being re-added below.
            vs.Cols.Count = 1
            vs.Clear(ClearFlags.Content)

            dbs = mysql.open("", "", "", "", True)
            Dim dt As Date
            Dim c As Integer = 0
            dt = from
            ' Row 0 holds the same tariff description in all three columns of a tariff so they can
            ' merge into one header.
            vs.Rows(0).AllowMerging = True
            ' Reservations made after the end of the selected week, taken in the year of the
            ' period start, are left out of the counts.
            Dim connectend As Date = GetEndOfWeek(from.Year, cbWeek.Text)
            For Each itm As lstItem In lstTariff.CheckedItems
                Dim tariff As Long = itm.GetID
                ' Each tariff gets an objects, alotment and percent column, named with its ID so
                ' cells can be addressed by name.
                vs.Cols.Count += 3
                vs.Cols(vs.Cols.Count - 3).Name = "objects_" & tariff
                vs.Cols(vs.Cols.Count - 2).Name = "alotment_" & tariff
                vs.Cols(vs.Cols.Count - 1).Name = "percent_" & tariff
                vs(0, "objects_" & tariff) = itm.GetDescription
                vs(0, "alotment_" & tariff) = itm.GetDescription
                vs(0, "percent_" & tariff) = itm.GetDescription
                vs(1, "objects_" & tariff) = "Objecten"
                vs(1, "alotment_" & tariff) = "Alotment"
                vs(1, "percent_" & tariff) = "Bezetting %"
                vs.Cols("objects_" & tariff).UserData = itm
                vs.Cols("alotment_" & tariff).UserData = itm
                vs.Cols("percent_" & tariff).UserData = itm
                vs.Cols("objects_" & tariff).AllowEditing = False
                vs.Cols("alotment_" & tariff).AllowEditing = False
                vs.Cols("percent_" & tariff).AllowEditing = False
                vs.Cols("objects_" & tariff).DataType = GetType(Long)
                vs.Cols("alotment_" & tariff).DataType = GetType(Long)
                vs.Cols("percent_" & tariff).DataType = GetType(Double)
                vs.Cols("percent_" & tariff).Format = "N2"
                vs.Cols("objects_" & tariff).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols("objects_" & tariff).TextAlignFixed = TextAlignEnum.CenterCenter
                vs.Cols("alotment_" & tariff).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols("alotment_" & tariff).TextAlignFixed = TextAlignEnum.CenterCenter
                vs.Cols("percent_" & tariff).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols("percent_" & tariff).TextAlignFixed = TextAlignEnum.CenterCenter
            Next

            For c = 0 To DateDiff(DateInterval.Day, from, Till)
                dt = from.AddDays(c)
                vs(c + 2, 0) = dt
                ' count is the first data column of the current tariff; it starts after the date
                ' column and steps by three, matching the order in which the columns were added.
                Dim count As Integer = 1
                For Each itm As lstItem In lstTariff.CheckedItems
                    ' qty counts objects in undeleted customer reservations for this tariff that
                    ' occupy the night of dt (begin on or before dt, end after it); alot is the
                    ' stored allotment for that tariff and date.
                    Sql = "select (select fldcuralot from tbltariffarrdep where fldtariffid = " & itm.GetID & " and flddate = '" & Format(dt, "yyyy-MM-dd") & "') as alot,count(fldobjectid) as qty from tblreservationobjects where " _
                     & "fldreservationid in (select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and " _
                     & "fldtariffid = " & itm.GetID & " and fldbegindate <= '" & Format(dt, "yyyy-MM-dd") & "' and fldenddate > '" & Format(dt, "yyyy-MM-dd") & "' and " _
                     & "fldmakedate <= '" & Format(connectend, "yyyy-MM-dd") & "');"
                    rs = New Recordset

                    rs.Open(Sql, dbs)
                    If Not rs.EOF Then
                        If Not IsDBNull(rs.Fields("qty").Value) Then
                            vs(c + 2, count) = rs.Fields("qty").Value
                        Else
                            vs(c + 2, count) = "0"
                        End If
                        If Not IsDBNull(rs.Fields("alot").Value) Then
                            vs(c + 2, count + 1) = rs.Fields("alot").Value
                        Else
                            vs(c + 2, count + 1) = "0"
                        End If
                        ' Percent is filled only when both values exist: qty 6 and alot 8 give
                        ' 6*100/8 = 75, shown as 75.00, while a zero allotment gives 0 instead of
                        ' dividing.
                        If Not IsDBNull(rs.Fields("qty").Value) And Not IsDBNull(rs.Fields("alot").Value) Then
                            If rs.Fields("alot").Value <> 0 Then
                                Dim cal As Double = (rs.Fields("qty").Value * 100) / rs.Fields("alot").Value
                                vs(c + 2, count + 2) = cal
                            Else
                                vs(c + 2, count + 2) = 0
                            End If
                        End If
                        rs.Close()
                        count += 3
                    End If
                Next

            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, Sql, 0L, False, False)
        Finally
            ' Closes the last recordset and the connection even after an error, then fits the
            ' columns to the new content.
            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If dbs IsNot Nothing Then mysql.Close(dbs)
            vs.AutoSizeCols()
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btPeriode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPeriode.Click
        ' The grid is rebuilt only when the date dialog returns True.
        If cm.Selectdates(from, Till) Then
            GetAlotment()
        End If
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pv As New clPrintPreview
        ' Print and preview pass the same title, made of the period plus the week label, and
        ' differ only in the fourth argument.
        pv.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, False, "Periode : " & txtPeriode.Text & "(" & ToolStripLabel2.Text & " " & cbWeek.Text & ")", False)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pv As New clPrintPreview
        pv.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, True, "Periode : " & txtPeriode.Text & "(" & ToolStripLabel2.Text & " " & cbWeek.Text & ")", False)
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub btSelectWeek_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectWeek.Click
        ' A Nothing result from the list dialog leaves the week unchanged; a new week is not
        ' applied to the grid until the next rebuild.
        Dim Tmp As String = cm.SelectFromList(cbWeek)?.ToString
        If Not IsNothing(Tmp) Then
            txtWeek.Text = Tmp
            cbWeek.SelectedItem = Tmp
        End If
    End Sub
End Class
