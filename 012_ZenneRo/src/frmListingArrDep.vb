' Lists, day by day over a chosen date range, the objects that have a reservation starting or
' ending that day, with the arriving and departing reservation, customer, person count, extra text
' and, optionally, rented products side by side in a grid with two header rows. Load sets the
' header labels and builds the column menu. The first Activated event gets the section choice and
' fills the grid through LoadData. The date and section buttons change dtFrom/dtTill or
' SelectedSections and reload the same way, each time opening a connection, passing it to LoadData
' and closing it. Column visibility is saved per form and column label and restored when the menu
' is built again.
Imports JalveRix
Public Class frmListingArrDep
    ''' <summary>
    ''' Both dates start as today, so the first load covers a single day.
    ''' </summary>
    Dim dtFrom As Date = Now.Date
    Dim dtTill As Date = Now.Date
    ''' <summary>
    ''' Set after the first load so that later activations, such as switching back to this window,
    ''' do not query again.
    ''' </summary>
    Dim blnActivated As Boolean = False
    ''' <summary>
    ''' An empty list means LoadData applies no section filter.
    ''' </summary>
    Dim SelectedSections As New List(Of clsLibrary.lstItem)
    Dim mysql As New clMySQL
    Dim CM As New clCommon
    ''' <summary>
    ''' The caption and toolbar tooltips are replaced with _TL texts only when _ML is set; otherwise
    ''' the designer texts stay.
    ''' </summary>
    Private Sub Translation()
        If _ML Then
            Me.Text = _TL(1304)
            btSelectedDates.ToolTipText = _TL(1305)
            btSections.ToolTipText = _TL(1306)
            btPrint.ToolTipText = _TL(1307)
            btPreview.ToolTipText = _TL(1308)
            btExport.ToolTipText = _TL(1309)
            btColumn.ToolTipText = _TL(1310)
        End If
    End Sub
    ''' <summary>
    ''' Builds one checkable menu entry per non-fixed column, labelled "row0[row1]" from the two
    ''' header rows, so it must run after Load sets the header labels. The saved state under that
    ''' label (default 1) sets both the check mark and the column visibility, and Tag keeps the
    ''' column index for ColumnChanged.
    ''' </summary>
    Private Sub setMenu()
        Dim i As Integer = 0
        For i = vs.Cols.Fixed To vs.Cols.Count - 1
            Dim b As Boolean = True
            ' When ST1(193) is false, the two renting columns are hidden and get no menu entry, so
            ' the user cannot show them; LoadData also leaves them empty in that case.
            If (vs.Cols(i).Name = "rentingd" Or vs.Cols(i).Name = "rentinga") And Not ST1(193) Then
                b = False
                vs.Cols(i).Visible = False
            End If
            If b Then
                Dim t As String = vs(0, i) & "[" & vs(1, i) & "]"
                column = New ToolStripMenuItem(t)
                column.CheckOnClick = True
                Dim a = CBool(CM.GetRegister(Me.Name, t, 1))
                column.Checked = a
                vs.Cols(i).Visible = a
                column.Tag = i
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Uses the entry's Tag as the column index and its text as the register key, the same key
    ''' setMenu reads, so the choice is restored the next time the form opens.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim blnVisible As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = blnVisible
        CM.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, blnVisible)
    End Sub

    Private Sub frmListingArrDep_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' GetSections runs before the first query so that the section filter is in place for the
        ' first load.
        If Not blnActivated Then
            SelectedSections = CM.GetSections
            Dim dbconn = mysql.open("", "", "", "", True)
            LoadData(dbconn)
            mysql.Close(dbconn)

            blnActivated = True
        End If
    End Sub

    Private Sub frmListingArrDep_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Re-merges the toolbar whenever the client size changes; FormClosing undoes the merge
        ' with the main form's toolstrip.
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListingArrDep_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListingArrDep_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then
            Me.btPreview.Visible = False
        End If
        Translation()


        ' Row 1 holds the sub-headers for the arrival columns (suffix a) and the departure columns
        ' (suffix d); the renting labels are not translated.
        vs(1, "reservationa") = IIf(_ML, _TL(1317), "Reservering")
        vs(1, "customera") = IIf(_ML, _TL(1318), "Klant")
        vs(1, "persona") = IIf(_ML, _TL(1319), "Personen")
        vs(1, "extraa") = IIf(_ML, _TL(1320), "Extra")
        vs(1, "rentinga") = "Verhuur"

        vs(1, "reservationd") = IIf(_ML, _TL(1317), "Reservering")
        vs(1, "customerd") = IIf(_ML, _TL(1318), "Klant")
        vs(1, "persond") = IIf(_ML, _TL(1319), "Personen")
        vs(1, "extrad") = IIf(_ML, _TL(1320), "Extra")
        vs(1, "rentingd") = "Verhuur"


        ' Copying row 0 into row 1 gives the date and object columns equal text in both fixed
        ' cells, so with merging on those columns each shows as one tall header cell.
        vs(1, 0) = vs(0, 0)
        vs(1, 1) = vs(0, 1)

        ' Only fixed cells merge: equal neighbours in header row 0 join across, and columns 0 and
        ' 1 join down.
        vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        vs.Rows(0).AllowMerging = True
        vs.Cols(0).AllowMerging = True
        vs.Cols(1).AllowMerging = True
        setMenu()
    End Sub

    ''' <summary>
    ''' Rebuilds the grid on the caller's open connection: the header rows are kept, one row per
    ''' matching object is appended for each day, and the caption is rebuilt. Errors go to
    ''' mysql.Errorhandler, and the Finally block resizes the grid and turns redraw back on even
    ''' after a failed query.
    ''' </summary>
    Private Sub LoadData(ByVal dbconn As ADODB.Connection)
        Try
            vs.Redraw = False
            ' Dropping to the two header rows clears all earlier data rows before reloading.
            vs.Rows.Count = 2
            Dim strSec As String = ""
            ' With sections 4 and 7 this yields "fldsectionid = 4 OR fldsectionid = 7", which is
            ' later wrapped in parentheses so it does not mix with the other AND conditions.
            For Each li As clsLibrary.lstItem In SelectedSections
                If strSec.Length > 0 Then
                    strSec &= " OR "
                End If
                strSec &= " tblobjectsections.fldsectionid = " & li.GetID
            Next
            Dim i1 As Integer = 0
            Dim i As Integer = 0
            ' DateDiff counts whole days, so the range includes both ends: 1 to 3 March gives 2,
            ' and i runs 0, 1, 2 over three days; equal dates give one day.
            For i = i1 To DateDiff(DateInterval.Day, dtFrom, dtTill)
                Dim d As Date = dtFrom.AddDays(i)
                Dim y As Integer = d.Year
                Dim rs As New ADODB.Recordset
                ' The section join is limited to the year of the listed day, so a range that
                ' crosses a new year uses each year's section assignment.
                Dim strsql As String = " SELECT tblobjects.fldobjectid,fldobjectname from tblobjects left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & y & " WHERE tblobjects.flddeleted = 0 "
                If strSec.Length > 0 Then
                    strsql &= " AND (" & strSec & ")"
                End If
                strsql &= " AND tblobjects.fldobjectid IN (select fldobjectid from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid where tblreservation.flddeleted = 0 and (fldbegindate = '" & Format(d, "yyyy-MM-dd") & "' or fldenddate = '" & Format(d, "yyyy-MM-dd") & "'))"
                rs.Open(strsql, dbconn, 0, 1)

                ' intRow starts at the first appended row; the grid grows before these rows are
                ' filled.
                Dim intRow As Integer = vs.Rows.Count
                vs.Rows.Count += rs.RecordCount
                While Not rs.EOF
                    vs(intRow, 0) = d
                    vs(intRow, 1) = New clsLibrary.lstItem(rs.Fields("fldobjectid").Value, rs.Fields("fldobjectname").Value, "", 0)
                    ' For this object, fetches the reservations starting or ending on d, skipping
                    ' customer 0; persons adds adults and both child fields, and name comes from
                    ' the contact with index 0.
                    Dim strsql2 As String = " SELECT tblreservation.fldreservationid, tblreservation.fldbegindate, tblreservation.fldyear,tblreservation.fldresnr,(tblreservation.fldadults+tblreservation.fldchild1+tblreservation.fldchild2)as persons,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND tblcustomercontacts.fldindex = 0) as name,tblreservation.fldcustomer,tblreservation.fldextratext "
                    strsql2 += " FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 "
                    strsql2 += " AND tblreservationobjects.fldobjectid = " & rs.Fields("fldobjectid").Value & " AND (tblreservation.fldbegindate = '" & Format(d, "yyyy-MM-dd") & "' OR tblreservation.fldenddate = '" & Format(d, "yyyy-MM-dd") & "');"
                    Dim rs1 As New ADODB.Recordset
                    rs1.Open(strsql2, dbconn, 0, 1)
                    While Not rs1.EOF
                        ' A reservation that begins on d fills the arrival cells, and any other
                        ' returned row fills the departure cells. Each object row has one set of
                        ' each, so when several of the same kind are returned, the last one read
                        ' stays.
                        If rs1.Fields("fldbegindate").Value = d Then
                            ' The cell holds an lstItem with the reservation id and the text
                            ' "year, number".
                            vs(intRow, "reservationa") = New clsLibrary.lstItem(rs1.Fields("fldreservationid").Value, rs1.Fields("fldyear").Value & ", " & rs1.Fields("fldresnr").Value, "", 0)
                            vs(intRow, "customera") = New clsLibrary.lstItem(rs1.Fields("fldcustomer").Value, rs1.Fields("name").Value, "", 0)
                            vs(intRow, "persona") = rs1.Fields("persons").Value
                            vs(intRow, "extraa") = rs1.Fields("fldextratext").Value
                            If ST1(193) Then
                                vs(intRow, "rentinga") = CM.GetRentingProducts(dbconn, rs1.Fields("fldreservationid").Value)
                            End If
                        Else
                            vs(intRow, "reservationd") = New clsLibrary.lstItem(rs1.Fields("fldreservationid").Value, rs1.Fields("fldyear").Value & ", " & rs1.Fields("fldresnr").Value, "", 0)
                            vs(intRow, "customerd") = New clsLibrary.lstItem(rs1.Fields("fldcustomer").Value, rs1.Fields("name").Value, "", 0)
                            vs(intRow, "persond") = rs1.Fields("persons").Value
                            vs(intRow, "extrad") = rs1.Fields("fldextratext").Value
                            If ST1(193) Then
                                vs(intRow, "rentingd") = CM.GetRentingProducts(dbconn, rs1.Fields("fldreservationid").Value)
                            End If
                        End If
                        rs1.MoveNext()
                    End While
                    rs1.Close()
                    intRow += 1
                    rs.MoveNext()
                End While
                rs.Close()
            Next

            ' The caption shows a single date or "from <-> till", followed by the section
            ' descriptions joined by "/" in brackets when a filter is set.
            If dtFrom = dtTill Then
                Me.Text = IIf(_ML, _TL(1321), "Vertrekkers/Aankomers") & " [" & dtFrom & "]"
            Else
                Me.Text = IIf(_ML, _TL(1321), "Vertrekkers/Aankomers") & " [" & dtFrom & " <-> " & dtTill & "]"
            End If

            If SelectedSections.Count > 0 Then
                Me.Text += "  [" & IIf(_ML, _TL(1322), "secties") & " : "
                Dim strSections As String = ""
                For Each li As clsLibrary.lstItem In SelectedSections
                    If strSections.Length > 0 Then
                        strSections += "/"
                    End If
                    strSections += li.GetDescription
                Next
                If strSections.Length > 0 Then
                    Me.Text += strSections
                End If
                Me.Text += "]"
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vs.AutoSizeCols(1)
            vs.AutoSizeRows()
            vs.Redraw = True
        End Try

    End Sub

    Private Sub btSelectedDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectedDates.Click
        Try
            ' LoadData reads dtFrom and dtTill directly, so the reload uses whatever values they
            ' hold after Selectdates returns.
            CM.Selectdates(dtFrom, dtTill)
            Dim dbconn = mysql.open("", "", "", "", True)
            LoadData(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    Private Sub btSections_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSections.Click
        Try
            ' Replaces the section list with the result of GetSections; an empty result removes
            ' the filter.
            SelectedSections = CM.GetSections
            Dim dbconn = mysql.open("", "", "", "", True)
            LoadData(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Preview and print both pass the current caption as the title, so the output carries the date
    ''' range and sections.
    ''' </summary>
    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pre As New clPrintPreview
        pre.PrintFlex(vs, Mainform, False, True, Me.Text)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pre As New clPrintPreview
        pre.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, , Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pre As New clPrintPreview
        pre.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        CM.SaveExcel(vs, IIf(_ML, _TL(1323), "Reserveringen"), "book1")
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reassigned for each entry that setMenu creates, so afterwards it refers to the last one;
    ''' ColumnChanged finds the clicked entry through sender, not through this field.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
End Class
