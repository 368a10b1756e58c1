' Lists the people on reservations that are active on each day of a chosen date range, with one
' grid row per contact per day, limited to the checked sections. On load, captions are translated
' first and then setMenu builds the Sections and Columns drop-downs from stored check states, so
' the two calls must stay in that order. Search runs GetPersons, which asks for dates, queries
' once per day and fills the grid vs. The other toolbar buttons act on the selected row (customer,
' reservation) or on the whole grid (print, preview, export).
Imports C1.Win.C1FlexGrid
Imports ADODB
Imports System.Resources
Imports JalveRix
Imports JalveRix.clsLibrary

Public Class frmListingReservationPersons
    ''' <summary>
    ''' Shared helper used to open and close connections and to report every caught exception in
    ''' this form.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Holds only the menu item most recently created in setMenu; each loop pass reassigns it.
    ''' </summary>
    Friend WithEvents Section As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    Private cm As New JalveRix.clCommon

    ''' <summary>
    ''' Runs only when _ML is set; otherwise the designer captions remain. Column captions set here
    ''' also become the setting keys and menu texts in setMenu, so a different language reads and
    ''' writes different stored keys.
    ''' </summary>
    Private Sub translate()
        Try
            If JalveRix.clGlobal._ML Then
                Me.Text = JalveRix.clGlobal._TL(1528)
                Me.btSections.ToolTipText = JalveRix.clGlobal._TL(1529)
                Me.btSearch.ToolTipText = JalveRix.clGlobal._TL(1530)
                Me.btPrint.ToolTipText = JalveRix.clGlobal._TL(1531)
                Me.btPreview.ToolTipText = JalveRix.clGlobal._TL(1532)
                Me.btExport.ToolTipText = JalveRix.clGlobal._TL(1533)
                Me.btCustomer.ToolTipText = JalveRix.clGlobal._TL(1534)
                Me.btReservation.ToolTipText = JalveRix.clGlobal._TL(1535)
                Me.btColumn.ToolTipText = JalveRix.clGlobal._TL(1536)
                vs.Cols("date").Caption = JalveRix.clGlobal._TL(1537)
                vs.Cols("reservation").Caption = JalveRix.clGlobal._TL(1538)
                vs.Cols("object").Caption = JalveRix.clGlobal._TL(1539)
                vs.Cols("name").Caption = JalveRix.clGlobal._TL(1540)
                vs.Cols("firstname").Caption = JalveRix.clGlobal._TL(1541)
                vs.Cols("adress").Caption = JalveRix.clGlobal._TL(1542)
                vs.Cols("zipcode").Caption = JalveRix.clGlobal._TL(1543)
                vs.Cols("city").Caption = JalveRix.clGlobal._TL(1554)
                vs.Cols("state").Caption = JalveRix.clGlobal._TL(1544)
                vs.Cols("country").Caption = JalveRix.clGlobal._TL(1545)
                vs.Cols("nation").Caption = JalveRix.clGlobal._TL(1546)
                vs.Cols("id").Caption = JalveRix.clGlobal._TL(1547)
                vs.Cols("idgiveby").Caption = JalveRix.clGlobal._TL(1548)
                vs.Cols("birthdate").Caption = JalveRix.clGlobal._TL(1549)
                vs.Cols("birthplace").Caption = JalveRix.clGlobal._TL(1550)
                vs.Cols("carid").Caption = JalveRix.clGlobal._TL(1551)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Merges or unmerges the toolbar according to the current window state each time the client
    ''' size changes.
    ''' </summary>
    Private Sub frmListingReservationPersons_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListingReservationPersons_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge so the main form's toolbar does not keep this form's buttons
        ' after it closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmListingReservationPersons_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When clGlobal.VIRTUAL is set, preview is hidden but direct printing stays available.
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        translate()
        setMenu()
    End Sub

    Private Sub setMenu()
        Try
            'ut sections
            For Each subitem As lstItem In clGlobal.Sections
                Section = New ToolStripMenuItem(subitem.GetDescription)
                Section.CheckOnClick = True
                ' The stored value is converted with CBool, so 1 and any other nonzero value give
                ' a checked item.
                Dim value As Boolean = CBool(cm.GetRegister(Me.Name, subitem.GetDescription, 1))
                Section.Checked = value
                ' The section ID in Tag is later put straight into the section filter in
                ' GetPersons.
                Section.Tag = subitem.GetID
                btSections.DropDownItems.Add(Section)
                AddHandler Section.Click, AddressOf SectionChanged
            Next

            ' Column 0 and the last two columns get no menu entry, so their visibility is never
            ' changed here; with 20 columns, indices 1 to 17 are listed.
            For i As Integer = 1 To vs.Cols.Count - 3
                column = New ToolStripMenuItem(vs.Cols(i).Caption)
                column.CheckOnClick = True
                Dim value As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
                column.Checked = value
                vs.Cols(i).Visible = value
                ' The column index in Tag lets ColumnChanged find the grid column again.
                column.Tag = i
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim checked As Boolean = CType(sender, ToolStripMenuItem).Checked
        ' The setting is saved under the item text, which is the column caption, matching the key
        ' read in setMenu.
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = checked
        'save in register
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, checked)
    End Sub
    ''' <summary>
    ''' Builds the section filter, asks for a date range, then runs one query per day and appends
    ''' its rows, so a reservation spanning three days lists its contacts three times.
    ''' </summary>
    Private Sub GetPersons()
        Dim cmm As clCommon
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor

            Dim Action As Boolean
            Dim Where As String = ""
            ' Checked sections are joined with OR; with none checked, Where stays empty and no
            ' section filter is applied.
            For Each subitem As ToolStripMenuItem In btSections.DropDownItems
                If subitem.Checked Then
                    If Where.Length > 0 Then Where &= " OR "
                    Where += " tblreservation.fldreservationid IN (select tblreservationobjects.fldreservationid from tblreservationobjects LEFT JOIN tblobjects ON tblreservationobjects.fldobjectid = tblobjects.fldobjectid WHERE tblobjects.flddeleted = 0 AND tblobjects.fldsection = " & subitem.Tag & ")"
                End If
            Next
            ' Both dates start as today and are passed to Selectdates, whose result decides
            ' whether anything is loaded.
            Dim begdate As Date = Now.Date
            Dim enddate As Date = Now.Date

            cmm = New clCommon
            Action = cmm.Selectdates(begdate, enddate)
            If Action Then
                vs.Redraw = False

                ' Keeps only the header row, dropping the previous search's results.
                vs.Rows.Count = 1
                Dim LoopDate As Date = begdate

                ' Inclusive day count: from the 1st to the 3rd, DateDiff gives 2, so days is 3. An
                ' end date before the start date makes days zero or less and the loop does not
                ' run.
                Dim days As Integer = DateDiff(DateInterval.Day, begdate, enddate) + 1
                Dim x As Integer = 0
                Dim Newrow As Integer = 0
                cn = mysql.open()
                Dim sql As String
                Newrow = 1
                For x = 1 To days
                    sql = " select tblreservation.fldreservationid,tblreservation.fldcustomer,tblreservation.fldyear,tblreservation.fldresnr, " _
                        & "(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry," _
                        & "tblcustomerids.fldcarid1 ,tblcustomerids.fldcarid2,tblcustomerids.fldcarid3,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldstate," _
                        & "(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomercontacts.fldnation) as fldnation,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby,tblcustomercontacts.fldsex "
                    sql &= " FROM tblreservation LEFT JOIN tblcustomercontacts ON tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid " _
                               & "LEFT JOIN tblcustomerids ON tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid "

                    ' A reservation matches LoopDate when the date lies between its begin and end
                    ' dates, both ends included, compared as yyyy-MM-dd text.
                    sql &= " WHERE tblreservation.flddeleted = 0 and tblreservation.fldbegindate <= '" & Format(LoopDate, "yyyy-MM-dd") & "' and tblreservation.fldenddate >= '" & Format(LoopDate, "yyyy-MM-dd") & "' "

                    If Where.Length > 0 Then sql += " AND (" & Where & ")"
                    ' Ordering by year, number and contact index keeps each reservation's contacts
                    ' together within a day.
                    sql += " ORDER BY tblreservation.fldyear, tblreservation.fldresnr,tblcustomercontacts.fldindex;"

                    rs = New ADODB.Recordset
                    rs.Open(sql, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    ' Rows are added before filling so that every Newrow index written below
                    ' already exists.
                    vs.Rows.Count = vs.Rows.Count + rs.RecordCount

                    Do Until rs.EOF
                        vs(Newrow, "date") = LoopDate
                        vs(Newrow, "reservation") = rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value
                        vs(Newrow, "reservationid") = rs.Fields("fldreservationid").Value
                        vs(Newrow, "customerid") = rs.Fields("fldcustomer").Value

                        ' Reuses the open connection to fetch the objects text for this
                        ' reservation.
                        Dim s As String = cmm.GetReservationObjects(cn, CType(rs.Fields("fldreservationid").Value, Long))
                        vs(Newrow, "object") = s

                        ' Concatenating with "" turns a DBNull field into an empty string.
                        vs(Newrow, "name") = "" & rs.Fields("fldname").Value
                        vs(Newrow, "firstname") = "" & rs.Fields("fldfirstname1").Value
                        vs(Newrow, "adress") = "" & rs.Fields("fldadress").Value
                        vs(Newrow, "zipcode") = "" & rs.Fields("fldzipcode").Value
                        vs(Newrow, "city") = "" & rs.Fields("fldcity").Value
                        vs(Newrow, "state") = "" & rs.Fields("fldstate").Value
                        vs(Newrow, "country") = "" & rs.Fields("fldcountry").Value
                        vs(Newrow, "nation") = "" & rs.Fields("fldnation").Value
                        vs(Newrow, "id") = "" & rs.Fields("fldidcard").Value
                        vs(Newrow, "idgiveby") = "" & rs.Fields("fldidgiveby").Value
                        ' Birthdate is set only when present, because concatenation would turn the
                        ' date into text.
                        If Not IsDBNull(rs.Fields("fldbirthdate").Value) Then
                            vs(Newrow, "birthdate") = rs.Fields("fldbirthdate").Value
                        End If
                        vs(Newrow, "birthplace") = "" & rs.Fields("fldbirthplace").Value
                        ' Only the first car ID is shown, although three are selected.
                        vs(Newrow, "carid") = "" & rs.Fields("fldcarid1").Value
                        Newrow += 1

                        rs.MoveNext()
                    Loop
                    rs.Close()
                    LoopDate = LoopDate.AddDays(1)
                Next
                ' Setting cn to Nothing keeps the Finally block from closing it a second time.
                mysql.Close(cn)
                cn = Nothing
            End If
            ' Runs even when the date dialog was cancelled, sizing columns from index 1.
            vs.AutoSizeCols(1)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' After an error, closes whatever is still open and always restores redraw and the
            ' cursor.
            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only saves the new state; results change on the next search, since GetPersons reads the
    ''' Checked flags directly.
    ''' </summary>
    Private Sub SectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Section.Click
        Dim checked As Boolean = CType(sender, ToolStripMenuItem).Checked
        'save in register
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, checked)
    End Sub

    Private Sub btPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' This local cm hides the form's clCommon field within the method.
        Dim cm As New JalveRix.clPrintPreview
        ' False prints directly; the preview handler passes True.
        cm.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, False, Me.Text)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cm As New JalveRix.clPrintPreview
        cm.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, True, Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cm As New JalveRix.clPrintPreview
        ' Prints the form as shown on screen, not the grid contents.
        cm.PrintForm(Me)
    End Sub

    Private Sub btExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        ' Exports the grid's current contents, titled with the form caption.
        cm.SaveExcel(vs, Me.Text)
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        GetPersons()
    End Sub

    Private Sub btCustomer_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Dim cn As Connection
        Try
            ' A row index above 0 skips the header row and the case where no row is selected.
            If vs.Row > 0 Then
                cn = mysql.open()
                ' A connection is opened just for this call and closed afterwards; if the call
                ' throws, the close is skipped.
                clGlobal.Mainform.showcustomer(cn, vs(vs.Row, "customerid"))
                mysql.Close(cn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btReservation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                ' Guards against rows whose reservationid cell was never filled.
                If vs.Item(vs.Row, "reservationid") IsNot Nothing Then
                    clGlobal.Mainform.showreservation(vs(vs.Row, "reservationid"))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
