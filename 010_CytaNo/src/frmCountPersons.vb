' Shows, for each day in the selected date range, how many adults, children, reservations, objects
' and animals are present under the checked filters. Load fills the filter lists, runs a first
' count, then loads the invoice groups and sets blnLoaded. GetCount rebuilds a filtered summary
' query for every day and writes one row per day into vs. Filter controls call GetCount again:
' check lists through BeginInvoke, the other controls only once blnLoaded is True. Print, preview
' and Excel export pass the filled vs to shared helpers.
Imports JalveRix

Public Class frmCountPersons
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Stays False until Load has finished, so changes to the checkboxes, date selection or invoice
    ''' group made during setup do not start a recount before the form is ready.
    ''' </summary>
    Private blnLoaded As Boolean = False
    Dim cm As New clCommon
    Private Sub frmCountPersons_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Merges or unmerges this form's toolbar depending on the current WindowState.
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmCountPersons_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge, so the main form's toolstrip does not keep this form's buttons
        ' after it closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmCountPersons_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then btpreview.Visible = False
        'Fill reservation type combobox
        cm.InsertReservationType(lstType)

        'Fill reservation status combobox
        cm.InsertReservationStatus(lstStatus, False, True, ResStatus.Onbepaald)
        cm.GetTariffs(lstTarieven)
        ' Sets today's date before the first GetCount, which reads its date range from
        ' mv.SelectionStart and SelectionEnd.
        mv.TodayDate = Now.Date
        ' The animals column is shown only when ST1(229) is True, but GetCount fills it either
        ' way.
        vs.Cols("animals").Visible = ST1(229)
        'Fill countpersons
        GetCount()

        Dim cnn As ADODB.Connection
        cnn = mysql.open
        cm.getInvoiceGroups(cnn, cbInvoiceGroup)
        mysql.Close(cnn)
        ' Set only after the invoice groups are loaded, which turns on the recount in the
        ' CheckedChanged, DateSelected and SelectedIndexChanged handlers.
        blnLoaded = True
        mv.MaxDate = DateSerial(MaxYear - 1, 12, 31)
    End Sub

    Private Sub GetCount()
        Dim strmsg As String = ""
        ' lngsub records how far GetCount got and is passed to the error handler with the last SQL
        ' text. Errors while the filters are built report the last step reached.
        Dim lngsub As Long = 10
        Try
            lngsub = 15
            Me.Cursor = Cursors.WaitCursor
            Dim cnn As ADODB.Connection
            cnn = mysql.open("", "", "", "", True)
            vs.Redraw = False
            Dim jdate As DateTime = mv.SelectionStart
            Dim jenddate As DateTime = mv.SelectionEnd
            Dim [cdate] As DateTime = jdate
            Dim x As Integer = 0
            ' One header row plus one row per day, with both ends of the range included. For
            ' example, a range from the 1st to the 3rd gives DateDiff 2, so Rows.Count is 4 and
            ' rows 1 to 3 hold the days.
            vs.Rows.Count = 1 + DateDiff(DateInterval.Day, jdate, jenddate) + 1
            Dim xrow As Integer = 1
            lngsub = 100
            For x = 0 To DateDiff(DateInterval.Day, jdate, jenddate)

                [cdate] = jdate.AddDays(x)

                'Insert base SQL
                strmsg = " WHERE tblreservation.fldcustomer <> 0 AND tblreservation.flddeleted = 0 "


                ' Loop through the items in the type listbox
                'and add them to the WHERE clause
                Dim strItem As String = ""
                lngsub = 200
                ' Checked items in one list are joined with OR, and each list's group is added
                ' with AND. A list with nothing checked adds no condition, so it does not restrict
                ' the count.
                For Each tmp As clsLibrary.lstItem In lstType.CheckedItems

                    If strItem.Length > 0 Then
                        strItem += " OR "
                    End If

                    strItem += " tblreservation.fldtype = " & tmp.GetID
                Next
                lngsub = 300
                If strItem.Length > 0 Then
                    strMsg = strMsg & " AND (" & strItem & ")"
                End If

                'Loop through the items in the status control
                'and add them to the WHERE clause
                strItem = ""
                lngsub = 400
                For Each tmp As clsLibrary.lstItem In lstStatus.CheckedItems

                    If strItem.Length > 0 Then
                        strItem += " OR "
                    End If

                    strItem += "tblreservation.fldstatus = " & tmp.GetID
                Next
                lngsub = 500
                If strItem.Length > 0 Then
                    strMsg = strMsg & " AND (" & strItem & ")"
                End If

                'Loop through the tariffs checkedlistbox 
                'and add them to the WHERE clause
                strItem = ""
                lngsub = 600
                lngsub = 700
                For Each tmp As clsLibrary.lstItem In lstTarieven.CheckedItems

                    If strItem.Length > 0 Then
                        strItem += " OR "
                    End If

                    strItem += "tblreservation.fldtariffid = " & tmp.GetID
                Next
                lngsub = 800
                If strItem.Length > 0 Then
                    strMsg = strMsg & " AND (" & strItem & ")"
                End If

                'Check if arrivals must be included in the 
                'the pers count
                lngsub = 900
                ' A reservation is present on cdate when it began before that day. When the box is
                ' checked, one that begins on cdate also counts, so arrival days are included.
                If chkArrivels.Checked Then
                    strMsg = strMsg & " AND tblreservation.fldbegindate <= '" & Format([cdate], "yyyy-MM-dd") & "'"
                Else
                    strMsg = strMsg & " AND tblreservation.fldbegindate < '" & Format([cdate], "yyyy-MM-dd") & "'"
                End If

                'Check if departs must be included in the 
                'the pers count
                lngsub = 1000
                ' Likewise, a reservation ending on cdate counts only when chkDEP is checked.
                ' Otherwise its end date must be later than cdate.
                If chkDEP.Checked Then
                    strMsg = strMsg & " AND tblreservation.fldenddate >= '" & Format([cdate], "yyyy-MM-dd") & "'"
                Else
                    strMsg = strMsg & " and tblreservation.fldenddate > '" & Format([cdate], "yyyy-MM-dd") & "'"
                End If
                ' Index 0 adds no filter. Any other index is put directly into the query as the
                ' fldgroupid value.
                If cbInvoiceGroup.SelectedIndex > 0 Then
                    strMsg = strMsg & " and fldreservationid in (select fldreservationid from tblreservationobjects where fldobjectid in (select fldobjectid from tblobjects where fldgroupid = " & cbInvoiceGroup.SelectedIndex & "))"
                End If
                ' When ST1(331) is True, only reservations with at least one object whose fldnis
                ' is 1 are counted.
                If ST1(331) Then
                    strMsg = strMsg & " and fldreservationid in (select fldreservationid from tblreservationobjects where fldobjectid in (select fldobjectid from tblobjects where fldnis = 1)) "
                End If
                lngsub = 1100
                ' One summary row per day. For objects, a subquery counts each reservation's
                ' linked objects, and the counts are added up over all matching reservations.
                strMsg = "select sum(fldadults)as adults,sum(fldchild1)as child1,sum(fldchild2)as child2,count(fldreservationid) as reservations,sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)) as objects, sum(fldanimals) as animals from tblreservation " & strMsg & ";"

                Dim rs As New ADODB.Recordset
                lngsub = 1200
                rs.Open(strMsg, cnn)
                vs(xrow, "date") = [cdate]
                Dim intCount As Long = 0
                lngsub = 1300
                ' A SUM over no matching reservations comes back as NULL, so each NULL field is
                ' written as 0 instead.
                If Not IsDBNull(rs.Fields("adults").Value) Then
                    lngsub = 1400
                    vs(xrow, "adults") = rs.Fields("adults").Value
                    intCount = intCount + rs.Fields("adults").Value

                Else
                    lngsub = 1450
                    vs(xrow, "adults") = 0
                End If
                lngsub = 1500
                If Not IsDBNull(rs.Fields("child1").Value) Then
                    lngsub = 1600
                    vs(xrow, "child1") = rs.Fields("child1").Value
                    intCount = intCount + rs.Fields("child1").Value
                Else
                    lngsub = 1650
                    vs(xrow, "child1") = 0
                End If
                lngsub = 1700
                If Not IsDBNull(rs.Fields("child2").Value) Then
                    lngsub = 1800
                    vs(xrow, "child2") = rs.Fields("child2").Value
                    intCount = intCount + rs.Fields("child2").Value
                Else
                    lngsub = 1850
                    vs(xrow, "child2") = 0
                End If
                lngsub = 1900
                ' Total is adults plus child1 plus child2. For example, 4 adults, 2 child1 and 1
                ' child2 give 7. Objects and animals are not part of it.
                vs(xrow, "total") = intCount

                If Not IsDBNull(rs.Fields("reservations").Value) Then
                    lngsub = 2000
                    vs(xrow, "reservations") = rs.Fields("reservations").Value
                Else
                    lngsub = 2050
                    vs(xrow, "reservations") = 0
                End If
                lngsub = 2100
                If Not IsDBNull(rs.Fields("objects").Value) Then
                    lngsub = 2200
                    vs(xrow, "objects") = rs.Fields("objects").Value
                Else
                    lngsub = 2250
                    vs(xrow, "objects") = 0
                End If
                lngsub = 2300
                If Not IsDBNull(rs.Fields("animals").Value) Then
                    lngsub = 2400
                    vs(xrow, "animals") = rs.Fields("animals").Value
                Else
                    lngsub = 2450
                    vs(xrow, "animals") = 0
                End If
                xrow += 1
            Next
            lngsub = 2500
            mysql.Close(cnn)
        Catch ex As Exception
            ' Any failure stops the whole loop. The message includes the last SQL string built and
            ' the lngsub step.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strmsg, lngsub, False, False)
        Finally
            ' Runs even after an error, so drawing and the normal cursor are always restored.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub lstType_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles lstType.ItemCheck
        ' ItemCheck fires before CheckedItems includes the new state, so the recount is posted to
        ' run after the change takes effect. These check-list handlers do not test blnLoaded.
        BeginInvoke(New MethodInvoker(AddressOf GetCount))
    End Sub
     
    Private Sub lstStatus_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles lstStatus.ItemCheck
        BeginInvoke(New MethodInvoker(AddressOf GetCount))
    End Sub

    Private Sub lstTarieven_SelectedValueChanged(sender As Object, e As System.EventArgs) Handles lstTarieven.ItemCheck
        BeginInvoke(New MethodInvoker(AddressOf GetCount))
    End Sub

    Private Sub chkArrivels_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkArrivels.CheckedChanged
        If blnLoaded Then GetCount()
    End Sub

    Private Sub chkDEP_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDEP.CheckedChanged
        If blnLoaded Then GetCount()
    End Sub

    Private Sub mv_DateSelected(sender As System.Object, e As System.Windows.Forms.DateRangeEventArgs) Handles mv.DateSelected
        If blnLoaded Then GetCount()
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim clp As New clPrintPreview
        ' Prints vs directly. The preview button makes the same call with the fourth argument
        ' True.
        clp.PrintFlex(vs, clGlobal.Mainform, 0, False, Me.Text, False)
    End Sub

    Private Sub btpreview_Click(sender As System.Object, e As System.EventArgs) Handles btpreview.Click
        Dim clp As New clPrintPreview
        clp.PrintFlex(vs, clGlobal.Mainform, 0, True, Me.Text, False)
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        If blnLoaded Then GetCount()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' Exports the grid to Excel using the form's caption as the title.
        cm.SaveExcel(vs, Me.Text, "personen telling")
    End Sub
End Class
