' Implements a dialog for finding reservations and returning the chosen one or ones to the caller.
' Init fills the year and status filters, resolves an optional customer and object, and runs a
' first search capped at 250 rows. After that, filter controls, buttons and the Enter key call
' SearchReservations, which builds one SQL query from the current filters and fills the grid.
' SelectReservation reads reservation ids from grid column 1 into result or Reservations and hides
' the form with DialogResult OK. The flags blnloading and blnchangedate stop event handlers from
' searching while Init or code is setting controls.
Imports C1.Win.C1FlexGrid
Imports JalveRix.clGlobal

Public Class frmSearchReservation
    ''' <summary>
    ''' Customer filter; 0 adds no customer condition to the query. It is set by Init, by the
    ''' customer picker, or by resolving the typed customer name.
    ''' </summary>
    Private cCustomerID As Long = 0
    ''' <summary>
    ''' Object filter; 0 means none. SearchReservations re-derives it from txtObject on every run.
    ''' </summary>
    Private cObjectId As Long = 0
    ''' <summary>
    ''' Reservation id chosen in single-row selection mode, read by the caller after the dialog
    ''' hides.
    ''' </summary>
    Public result As Long = 0
    Private PR As New clCommon
    Private mysql As New clMySQL
    ''' <summary>
    ''' Ids of all selected rows when the grid is in ListBox selection mode.
    ''' </summary>
    Public Reservations() As Long
    ''' <summary>
    ''' Stays True until the Finally in Init, so the combo changes made there do not start extra
    ''' searches through auto_search.
    ''' </summary>
    Private blnloading As Boolean = True


    Private Sub Translate()
        Try
            ' Captions are only replaced when _ML is True; otherwise the designer texts stay. Grid
            ' columns are addressed by key, so this needs the columns to exist under these names.
            If _ML = True Then
                Text = _TL(2407)
                Label1.Text = _TL(2408)
                Label4.Text = _TL(2409)
                Label2.Text = _TL(2410)
                Label3.Text = _TL(2411)
                Label6.Text = _TL(2412)

                vsRes.Cols("reservation").Caption = _TL(2413)
                vsRes.Cols("customer").Caption = _TL(2414)
                vsRes.Cols("begindate").Caption = _TL(2415)
                vsRes.Cols("enddate").Caption = _TL(2416)
                vsRes.Cols("objects").Caption = _TL(2417)

                label5.Text = _TL(2418)
                btok.Text = _TL(2419)
                btcancel.Text = _TL(2420)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Init must run before the form is shown, because it builds the year list, sets the starting
    ''' filters and runs the first search.
    ''' </summary>
    Public Sub Init(dbconn As ADODB.Connection, lcustomerid As Long, lObjectid As Long, Optional lStatus As ResStatus = ResStatus.Onbepaald)
        Dim SQL As String = ""
        Try
            cCustomerID = lcustomerid
            cObjectId = lObjectid

            ' Item order matters: index 0 is a date range, index 1 is no year filter, index 2 to
            ' 12 run from five years ahead down to five years back, so index 7 is the current
            ' year.
            cbYear.Items.Add("Periode")
            cbYear.Items.Add("Onbepaald")
            cbYear.Items.Add(Now.Date.AddYears(5).Year)
            cbYear.Items.Add(Now.Date.AddYears(4).Year)
            cbYear.Items.Add(Now.Date.AddYears(3).Year)
            cbYear.Items.Add(Now.Date.AddYears(2).Year)
            cbYear.Items.Add(Now.Date.AddYears(1).Year)
            cbYear.Items.Add(Now.Year)
            cbYear.Items.Add(Now.Date.AddYears(-1).Year)
            cbYear.Items.Add(Now.Date.AddYears(-2).Year)
            cbYear.Items.Add(Now.Date.AddYears(-3).Year)
            cbYear.Items.Add(Now.Date.AddYears(-4).Year)
            cbYear.Items.Add(Now.Date.AddYears(-5).Year)
            ' The later steps can override this choice. A customer forces index 0. If no status is
            ' passed, index 1 always wins. Example: Init(conn, 0, 0) ends on index 1, so there is
            ' no year filter.
            If lObjectid = 0 Then
                cbYear.SelectedIndex = 7
            Else
                cbYear.SelectedIndex = 0
            End If


            If cCustomerID > 0 Then
                txtcustomer.Text = PR.GetCustomerName(dbconn, cCustomerID)
                btcustomer.Enabled = False
                cbYear.SelectedIndex = 0
            End If

            ' An object id that is not found in tblobjects is reset to 0, so it adds no filter.
            If cObjectId > 0 Then
                Dim rs As New ADODB.Recordset
                SQL = " SELECT fldobjectname from tblobjects where fldobjectid = " & cObjectId & ";"
                rs.Open(SQL, dbconn, 0, 1)
                If Not rs.EOF Then
                    txtObject.Text = rs.Fields("fldobjectname").Value
                Else
                    cObjectId = 0
                End If
                rs.Close()
            End If

            Dim cm As New clCommon
            cm.InsertReservationStatus(cbStatus, True, True, ResStatus.Onbepaald)

            If Not lStatus = ResStatus.Onbepaald Then
                For Each itm As clsLibrary.lstItem In cbStatus.Items
                    If itm.GetID = lStatus Then
                        cbStatus.SelectedItem = itm
                        Exit For
                    End If
                Next
            Else
                cbYear.SelectedIndex = 1
            End If

            ' blnchangedate keeps the two date assignments from each firing a search through the
            ' ValueChanged handlers.
            blnchangedate = True
            dtFrom.Value = DateSerial(Now.Year, 1, 1)
            dtTill.Value = DateSerial(Now.Year, 12, 31)
            blnchangedate = False

            ' The first search is limited to 250 rows, which also makes label5 visible.
            SearchReservations(250)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, SQL, 0, False, False)
        Finally
            blnloading = False
        End Try
    End Sub

    Private searchbuzy As Boolean = False

    Private Sub SearchReservations(Optional limit As Integer = 0)
        searchbuzy = True

        Me.Cursor = Cursors.WaitCursor
        Dim SQL As String = ""
        Try

            ' A typed name without an id is resolved first by an exact match on the contact with
            ' fldindex 0. If that fails, the customer picker is opened with the text. If it still
            ' yields 0, the text box is cleared.
            If cCustomerID = 0 And txtcustomer.Text.Length > 0 Then
                Dim tmpdb = mysql.open("", "", "", "", True)
                ' Backslashes are doubled before quotes are escaped, so the escape characters
                ' added for quotes are not doubled again.
                SQL = " select fldcustomerid from tblcustomercontacts where fldname = '" & txtcustomer.Text.Replace("\", "\\").Replace("'", "\'") & "' and fldindex = 0;"
                Dim rstmp As New ADODB.Recordset
                rstmp.Open(SQL, tmpdb, 0, 1)
                If rstmp.RecordCount = 1 Then
                    cCustomerID = rstmp.Fields("fldcustomerid").Value
                    txtcustomer.Text = PR.GetCustomerName(tmpdb, cCustomerID)
                End If
                mysql.Close(tmpdb)
                If cCustomerID = 0 Then
                    cCustomerID = PR.GetCustomerID(enCustomerType.Common, txtcustomer.Text)

                    If cCustomerID = 0 Then txtcustomer.Clear()
                End If
            End If

            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)

            ' Only an exact name match against an object that is not deleted sets the filter. An
            ' empty text clears it.
            If txtObject.Text.Length > 0 Then
                Dim rs As New ADODB.Recordset
                rs.Open(" SELECT fldobjectid from tblobjects where fldobjectname = '" & txtObject.Text.Replace("\", "\\").Replace("'", "\'") & "' AND flddeleted = 0;", dbconn, 0, 1)
                If Not rs.EOF Then
                    cObjectId = rs.Fields("fldobjectid").Value
                Else
                    cObjectId = 0
                End If
                rs.Close()
            Else
                cObjectId = 0
            End If


            SQL = " SELECT fldreservationid, fldyear,fldresnr,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND tblcustomercontacts.fldindex = 0) as name,fldbegindate,fldenddate, " & _
                   " ifnull((select group_concat(fldobjectname separator ', ') from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where fldreservationid = tblreservation.fldreservationid),'') as objects " & _
                   " from tblreservation "
            ' The base condition leaves out deleted reservations and reservations with customer 0.
            Dim Where As String = " WHERE tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 "
               ' A numeric year filters on fldyear. With chkAddYear ticked, the following year is
               ' included too, for example "2024" gives fldyear 2024 or 2025. Of the text items,
               ' only index 0 filters fldbegindate between the two pickers; index 1 adds no date
               ' condition.
               If IsNumeric(cbYear.Text) Then
                   If chkAddYear.Checked = False Then
                       Where = Where & " AND fldyear = " & Val(cbYear.Text) & " "
                   Else
                       Dim previous As Integer = Int(cbYear.Text)
                       Dim nexty As Integer = previous + 1

                       Where = Where & " AND (fldyear = " & previous & " OR fldyear = " & nexty & ") "
                   End If
               Else
                   If cbYear.SelectedIndex = 0 Then
                       Where = Where & " and tblreservation.fldbegindate >= '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldbegindate <= '" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
                   End If
               End If

               If Not cCustomerID = 0 Then
                   Where = Where & " AND fldcustomer = " & cCustomerID & " "
               End If

               ' Val followed by Str and Trim turns the typed number into a bare numeric literal.
               If IsNumeric(txtNumber.Text) Then
                   Where = Where & " AND fldresnr = " & Trim(Str(Val(txtNumber.Text))) & " "
               End If

               If Not cObjectId = 0 Then
                   Where = Where & " AND  fldreservationid IN (SELECT fldreservationid from tblreservationobjects WHERE fldobjectid = " & cObjectId & ")"
               End If


            ' Status index 0 adds no status condition.
            If cbStatus.SelectedIndex > 0 Then
                Dim item As clsLibrary.lstItem = cbStatus.SelectedItem
                Where = Where & " AND tblreservation.fldstatus = " & item.GetID
            End If

            SQL = SQL & Where & _
                 " ORDER BY fldbegindate DESC, fldresnr desc "
            ' Only a positive limit adds LIMIT, and label5 is shown exactly when the list may be
            ' capped.
            If limit > 0 Then
                SQL = SQL & " limit " & limit & ";"
                label5.Visible = True
            Else
                label5.Visible = False
            End If

            ' Redraw is turned off while filling to avoid repainting per cell. Row 0 is the
            ' header, so data starts at row 1, and column 1 holds the reservation id that
            ' SelectReservation reads back.
            With vsRes
                .Redraw = False
                Dim rs As New ADODB.Recordset
                rs.Open(SQL, dbconn, 0, 1)
                .Rows.Count = rs.RecordCount + 1
                Dim i As Integer = 1
                Do Until rs.EOF
                    vsRes.Item(i, 1) = rs.Fields("fldreservationid").Value
                    ' The reservation column shows year and number, for example "2024, 17".
                    vsRes.Item(i, 2) = rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value
                    vsRes.Item(i, 3) = rs.Fields("name").Value
                    vsRes.Item(i, 4) = rs.Fields("fldbegindate").Value
                    vsRes.Item(i, 5) = rs.Fields("fldenddate").Value
                    vsRes.Item(i, 6) = rs.Fields("objects").Value
                    i += 1
                    rs.MoveNext()
                Loop
                rs.Close()
                .AutoSizeCols(1)
                .Redraw = True
            End With
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, SQL, 0, False, False)
        Finally
            vsRes.Focus()
            searchbuzy = False
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub SelectReservation()
        ' In single-row mode, the dialog only closes when a data row with a positive id is
        ' current.
        If vsRes.SelectionMode = SelectionModeEnum.Row Then
            If vsRes.Row > 0 Then
                result = vsRes.GetData(vsRes.Row, 1)
                If result > 0 Then
                    DialogResult = DialogResult.OK
                    ' Hiding instead of closing leaves the instance alive, so the caller can still
                    ' read result and Reservations.
                    Me.Hide()
                End If
            End If
        ElseIf vsRes.SelectionMode = SelectionModeEnum.ListBox Then
            Dim counter As Integer = 0
            For i As Integer = 1 To vsRes.Rows.Count - 1 Step 1
                If vsRes.Rows(i).Selected Then
                    ReDim Preserve Reservations(counter)
                    Reservations(counter) = vsRes.GetData(i, 1)
                    counter += 1
                End If
            Next i
            DialogResult = DialogResult.OK
            Me.Hide()
        End If
    End Sub

    Private Sub vsRes_DoubleClick(sender As Object, e As System.EventArgs) Handles vsRes.DoubleClick
        SelectReservation()
    End Sub

    Private Sub frmSearchReservation_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Enter searches when any text filter has content and selects the current row otherwise.
        If e.KeyCode = Keys.Enter Then
            If txtcustomer.Text.Length > 0 Or txtNumber.Text.Length > 0 Or txtObject.Text.Length > 0 Then
                SearchReservations()
            Else
                SelectReservation()
            End If
        End If
    End Sub

    Private cm As New clCommon
    Private blnchangedate As Boolean = False


    Private Sub frmSearchReservation_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Translate()
        ' With the search panel hidden, the grid takes the whole form.
        If pnsearch.Visible = False Then
            vsRes.Dock = DockStyle.Fill
        End If
        ' The add-year option is restored from the stored setting, with 0 as the default.
        chkAddYear.Checked = cm.GetRegister(Me.Name, chkAddYear.Name, 0)

    End Sub

    Private Sub btcustomer_Click(sender As Object, e As EventArgs) Handles btcustomer.Click
        Dim cm As New clCommon
        ' The picker is called with an empty name. A non-positive id clears the customer text, and
        ' cCustomerID keeps that value.
        cCustomerID = cm.GetCustomerID(clGlobal.enCustomerType.Common, "")
        If cCustomerID > 0 Then
            Dim dbconn = mysql.open("", "", "", "", True)
            txtcustomer.Text = PR.GetCustomerName(dbconn, cCustomerID)
            mysql.Close(dbconn)
            SearchReservations()
        Else
            txtcustomer.Clear()
        End If
    End Sub

    Private Sub btcancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        DialogResult = DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btok_Click(sender As System.Object, e As System.EventArgs) Handles btok.Click
        SelectReservation()
    End Sub

    ''' <summary>
    ''' This handler is shared by the filter controls and the search button. It does nothing while
    ''' Init is still running.
    ''' </summary>
    Private Sub auto_search(sender As Object, e As EventArgs) Handles txtNumber.LostFocus, txtObject.LostFocus, cbYear.SelectedIndexChanged, cbStatus.SelectedIndexChanged, btsearchReservation.Click
        If blnloading = False Then
            Try
                SearchReservations()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try

        End If
    End Sub

    ''' <summary>
    ''' Only the three text boxes are cleared. Year, status, dates and the stored customer id are
    ''' left as they are.
    ''' </summary>
    Private Sub btreset_Click(sender As System.Object, e As System.EventArgs) Handles btreset.Click
        txtObject.Clear()
        txtNumber.Clear()
        txtcustomer.Clear()
        SearchReservations()
    End Sub

    Private Sub chkAddYear_CheckedChanged(sender As Object, e As EventArgs) Handles chkAddYear.CheckedChanged
        ' Every toggle is saved, so the next opening of the form restores it in Load.
        cm.SaveRegister(Me.Name, chkAddYear.Name, chkAddYear.Checked)
    End Sub

    Private Sub btCalendar_Click(sender As Object, e As EventArgs) Handles btCalendar.Click
        Dim begindate As Date = dtFrom.Value
        Dim enddate As Date = dtTill.Value

        ' Both dates are assigned under blnchangedate and then searched once, rather than once per
        ' picker.
        If cm.Selectdates(begindate, enddate) = True Then
            blnchangedate = True
            dtFrom.Value = begindate
            dtTill.Value = enddate
            blnchangedate = False
            SearchReservations()
        End If

    End Sub

    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged

        ' A manual date change searches straight away. Changes made by code under blnchangedate do
        ' not.
        If Not blnchangedate = True Then
            SearchReservations()
        End If
    End Sub

    Private Sub dtTill_ValueChanged(sender As Object, e As EventArgs) Handles dtTill.ValueChanged
        If Not blnchangedate = True Then
            SearchReservations()
        End If
    End Sub
End Class
