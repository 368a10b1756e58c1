' Edits the extra persons (rows with fldindex above 0) stored for one customer in
' tblcustomercontacts, using a grid and a set of detail controls that mirror the selected grid
' row. LoadContacts fills the grid so that each contact's fldindex is its grid row number, and the
' fldindex 0 record only supplies the form caption. Grid edits are copied into the detail controls
' by vs_AfterEdit, and the LostFocus handlers copy control values back into the current row; every
' such change sets blnchanged. Savecontacts then rewrites all extra persons of CurrentCustomer in
' one transaction. CurrentCustomer must be set, normally by LoadContacts, before Load's nation
' lookup or any save does anything.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports Velsarix_Eid
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmExtraPersons

    ''' <summary>
    ''' Customer whose contacts are shown. 0 means none: Load skips the nation lookup and
    ''' Savecontacts writes nothing.
    ''' </summary>
    Public CurrentCustomer As Long = 0
    Private mysql As New clMySQL
    ''' <summary>
    ''' Set by edits, row drags, deletes and eID reads, and cleared after a load or a successful
    ''' save. Savecontacts only touches the database while it is True.
    ''' </summary>
    Private blnchanged As Boolean = False
    ''' <summary>
    ''' Re-entry guard for txtcity_GotFocus, whose postal lookup moves focus to txtAdress while it
    ''' is running.
    ''' </summary>
    Private blnZipsearch As Boolean = False
    ''' <summary>
    ''' Reservation the form was opened for. A value above 0 shows btfiche and lets it print.
    ''' </summary>
    Public cReservationid As Long = 0
    Private cm As New clCommon

    ''' <summary>
    ''' Replaces the captions, tooltips and grid headers with _TL results, but only when _ML is set.
    ''' Grid column captions reuse the same numbers as their matching labels, so label and column
    ''' stay alike.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(1908)
                btDelete.ToolTipText = _TL(1909)
                btSave.ToolTipText = _TL(1910)
                btPrint.ToolTipText = _TL(1911)
                btPreview.ToolTipText = _TL(1912)
                ToolStripButton5.ToolTipText = _TL(1913)
                Label6.Text = _TL(1914)
                Label7.Text = _TL(1915)
                Label9.Text = _TL(1916)
                Label10.Text = _TL(1917)
                Label8.Text = _TL(1918)
                Label29.Text = _TL(1919)
                Label11.Text = _TL(1920)
                Label15.Text = _TL(1921)
                Label12.Text = _TL(1922)
                Label13.Text = _TL(1923)
                Label32.Text = _TL(1924)
                optSexM.Text = _TL(1925)
                optSexF.Text = _TL(1926)
                Label3.Text = _TL(1927)
                Label2.Text = _TL(1928)
                Label1.Text = _TL(1929)
                vs.Cols("fldname").Caption = _TL(1914)
                vs.Cols("fldfirstname1").Caption = _TL(1915)
                vs.Cols("fldadress").Caption = _TL(1918)
                vs.Cols("fldzipcode").Caption = _TL(1916)
                vs.Cols("fldcity").Caption = _TL(1917)
                vs.Cols("fldbirthdate").Caption = _TL(1920)
                vs.Cols("fldbirthplace").Caption = _TL(1921)
                vs.Cols("fldidcard").Caption = _TL(1922)
                vs.Cols("fldidgiveby").Caption = _TL(1923)
                vs.Cols("fldsex").Caption = _TL(1924)
                vs.Cols("fldcivilstatus").Caption = _TL(1929)
            End If
        Catch ex As Exception
            ' The Catch means a failing caption lookup is only reported, and the form still opens.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Runs on every activation, so btfiche follows any change to cReservationid made while the
    ''' form is open.
    ''' </summary>
    Private Sub frmExtraPersons_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        If cReservationid > 0 Then
            btfiche.Visible = True
        Else
            btfiche.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys move the grid selection. Up stops at row 1, which keeps the header row 0 out of
    ''' reach. Down only advances while the row is below Rows.Count - 2; with 11 rows it stops at
    ''' row 9.
    ''' </summary>
    Private Sub frmExtraPersons_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                If vs.Row > 1 Then vs.Row = vs.Row - 1
            Case Keys.Down
                If vs.Row < (vs.Rows.Count - 2) Then vs.Row = vs.Row + 1
        End Select
    End Sub

    ''' <summary>
    ''' Prepares the grid and restores saved column positions. When a customer is already set, it
    ''' preselects the main contact's nation in cbNation.
    ''' </summary>
    Private Sub frmExtraPersons_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If VIRTUAL Then btPreview.Visible = False
        Translate()
        ' Puts a marker in the fixed column of row 1, the row that LoadContacts shows first in the
        ' detail controls.
        vs(1, 0) = "*"
        vs.Styles.Alternate.BackColor = Color.LightYellow
        Dim lcol As Integer = 0
        For lx As Integer = 1 To vs.Cols.Count - 1 'Skip the first column
            ' Reads the column position that vs_AfterDragColumn saved under the form and column
            ' name. 0 means nothing was saved, so the column stays where it is.
            lcol = cm.GetRegister(Me.Name, vs.Cols(lx).Name, 0)
            If lcol > 0 Then vs.Cols(lx).Move(lcol)
        Next
        If CurrentCustomer > 0 Then
            Dim cm As New clCommon
            Dim cn As ADODB.Connection = mysql.open
            Dim rs As New ADODB.Recordset
            ' fldindex 0 is the customer's own record. Its nation is the default shown for the
            ' extra persons.
            rs.Open("select fldnation from tblcustomercontacts where fldcustomerid = " & CurrentCustomer & " and fldindex = 0;", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If Not IsDBNull(rs.Fields("fldnation").Value) Then
                    cbNation.SelectedIndex = cm.GetCountyIndex(cbNation, rs.Fields("fldnation").Value)
                Else
                    ' A NULL nation is looked up as -1.
                    cbNation.SelectedIndex = cm.GetCountyIndex(cbNation, -1)
                End If
            End If
            rs.Close()
            mysql.Close(cn)
        End If
        'add sex
        If ST1(280) Then
            Label32.Visible = True
            optSex1.Visible = True
            optSexF.Visible = True
            optSexM.Visible = True
            vs.Cols("fldsex").Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Loads all extra persons of a customer into the grid. With lIndex above 0, only that one
    ''' contact is reloaded. Each record goes to the grid row equal to its fldindex; for example,
    ''' fldindex 3 fills row 3. Rows with no record keep whatever they held.
    ''' </summary>
    Public Sub LoadContacts(ByVal lcustomerid As Long, Optional ByVal lIndex As Integer = 0)
        Dim lindexcol As Integer = 0
        CurrentCustomer = lcustomerid
        Dim Msg$ = ""
        ' step_ records how far the load got, and it is passed to Errorhandler when something
        ' fails.
        Dim step_ As Long = 0
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            step_ = 1I
            ' The country list is rebuilt on every call. Loadrow, cbNation_LostFocus and the
            ' postal lookup all read their country from this combo.
            cbNation.Items.Clear()
            For Each _country As clsLibrary.lstCountry In (Country)
                cbNation.Items.Add(_country)
            Next

            step_ = 2I
            Msg$ = " SELECT * from tblcustomercontacts where fldcustomerid = " & CurrentCustomer
            ' The reload of a single row after an eID read relies on this filter, so that the
            ' other rows are not rewritten.
            If lIndex > 0 Then
                Msg$ &= " AND fldindex = " & lIndex
            End If
            Msg$ &= ";"
            step_ = 3I
            cn = mysql.open
            rs = New ADODB.Recordset
            step_ = 4I
            rs.Open(Msg$, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            vs.Redraw = False
            step_ = 5I
            Do Until rs.EOF
                ' The stored index doubles as the grid row number. This is why Savecontacts writes
                ' each row's number back as fldindex.
                lindexcol = rs.Fields("fldindex").Value
                If lindexcol > 0 Then
                    vs.Item(lindexcol, "fldname") = rs.Fields("fldname").Value
                    vs.Item(lindexcol, "fldfirstname1") = rs.Fields("fldfirstname1").Value
                    vs.Item(lindexcol, "fldfirstname2") = rs.Fields("fldfirstname2").Value
                    vs.Item(lindexcol, "fldadress") = rs.Fields("fldadress").Value
                    vs.Item(lindexcol, "fldzipcode") = rs.Fields("fldzipcode").Value
                    vs.Item(lindexcol, "fldcity") = rs.Fields("fldcity").Value
                    vs.Item(lindexcol, "fldstate") = rs.Fields("fldstate").Value
                    vs.Item(lindexcol, "fldnation") = rs.Fields("fldnation").Value
                    If Not IsDBNull(rs.Fields("fldbirthdate").Value) Then
                        ' 0001-01-01 is treated as no birthdate, so the cell is left empty.
                        If rs.Fields("fldbirthdate").Value <> "0001-01-01" Then
                            vs.Item(lindexcol, "fldbirthdate") = rs.Fields("fldbirthdate").Value
                        End If
                    End If
                    vs.Item(lindexcol, "fldbirthplace") = rs.Fields("fldbirthplace").Value
                    vs.Item(lindexcol, "fldidcard") = rs.Fields("fldidcard").Value
                    vs.Item(lindexcol, "fldidgiveby") = rs.Fields("fldidgiveby").Value
                    ' The stored codes become grid letters: 1 becomes M, 2 becomes V, and anything
                    ' else becomes ?. Savecontacts turns these letters back into the same codes.
                    If rs.Fields("fldsex").Value = "1" Then
                        vs.Item(lindexcol, "fldsex") = "M"
                    ElseIf rs.Fields("fldsex").Value = "2" Then
                        vs.Item(lindexcol, "fldsex") = "V"
                    Else
                        vs.Item(lindexcol, "fldsex") = "?"
                    End If
                    vs.Item(lindexcol, "fldprofession") = rs.Fields("fldprofession").Value
                    vs.Item(lindexcol, "fldidtitle") = rs.Fields("fldidtitle").Value
                    vs.Item(lindexcol, "fldnationalnumber") = rs.Fields("fldnationalnumber").Value
                    vs.Item(lindexcol, "fldchipid") = rs.Fields("fldchipid").Value
                    vs.Item(lindexcol, "fldidvalidtill") = rs.Fields("fldidvalidtill").Value
                    vs.Item(lindexcol, "fldcivilstatus") = rs.Fields("fldcivilstatus").Value
                Else
                    ' The main contact record (index 0) is not shown as a row. Its name is used as
                    ' the window title.
                    Me.Text = IIf(_ML, _TL(1932), "Extra personen : ") & rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
            cn = Nothing
            step_ = 100I
            ' Shows row 1 in the detail controls and clears blnchanged, because loading is not an
            ' edit.
            Loadrow(1)
            blnchanged = False
        Catch ex As Exception
            ' On failure, every 0001-01-01 birthdate in the table is set to NULL before the error
            ' is reported. A following load then finds NULL there instead of that date.
            Msg$ = "update tblcustomercontacts set fldbirthdate = null where fldbirthdate = '0001-01-01';"
            Dim cn2 As ADODB.Connection = mysql.open
            cn2.Execute(Msg$)
            mysql.Close(cn2)
            mysql.Errorhandler(ex.Message, ex.ToString, True, _
                    Msg$ & vbLf & "customer = " & CurrentCustomer, _
                    step_, False, False)
        Finally
            ' The Finally restores grid drawing and closes the recordset and connection if they
            ' are still open. cn was set to Nothing after the normal close, so it is not closed
            ' twice.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Copies one grid row into the detail controls. On Error Resume Next skips any assignment that
    ''' fails, such as a value that can't be converted, and moves to the next field.
    ''' </summary>
    Private Sub Loadrow(lRow As Integer)
        On Error Resume Next
        txtname.Text = vs.Item(lRow, "fldname")
        txtfirstname.Text = vs.Item(lRow, "fldfirstname1")
        txtfirstname2.Text = vs.Item(lRow, "fldfirstname2")
        txtAdress.Text = vs.Item(lRow, "fldadress")
        txtzipcode.Text = vs.Item(lRow, "fldzipcode")
        txtcity.Text = vs.Item(lRow, "fldcity")
        txtState.Text = vs.Item(lRow, "fldstate")
        Dim cm As New clCommon
        Dim ifldCountryid As Integer = vs.Item(lRow, "fldnation")
        ' A nation of -1 means none was chosen, so the customer's own country is shown instead.
        If ifldCountryid = -1 Then ifldCountryid = cm.getCustomerCountry(CurrentCustomer)
        cbNation.SelectedIndex = cm.GetCountyIndex(cbNation, ifldCountryid)
        ' Birthdates are shown as dd/MM/yyyy in the text box.
        txtbirthdate.Text = Format(vs.Item(lRow, "fldbirthdate"), "dd/MM/yyyy")
        txtBirthplace.Text = vs.Item(lRow, "fldbirthplace")
        txtID.Text = vs.Item(lRow, "fldidcard")
        txtIDGiven.Text = vs.Item(lRow, "fldidgiveby")
        txtProf.Text = vs.Item(lRow, "fldprofession")
        txtcivilStatus.Text = vs.Item(lRow, "fldcivilstatus")
        ' Only the letters M and V select a sex option; any other value selects optSex1.
        If vs.Item(lRow, "fldsex") = "M" Then
            optSexM.Checked = True
        ElseIf vs.Item(lRow, "fldsex") = "V" Then
            optSexF.Checked = True
        Else
            optSex1.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Saves the index of every column except the first after a drag, so that Load can restore the
    ''' order the next time the form opens.
    ''' </summary>
    Private Sub vs_AfterDragColumn(sender As Object, e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vs.AfterDragColumn
        Dim k As Integer = 0
        For k = 1 To vs.Cols.Count - 1 'Skip the first column
            cm.SaveRegister(Me.Name, vs.Cols(k).Name, vs.Cols(k).Index)
        Next
    End Sub

    ''' <summary>
    ''' When the name box is empty, copies the main contact's name (fldindex 0) into both the box
    ''' and the current grid row. It runs after a first name edit and after any detail text box
    ''' loses focus.
    ''' </summary>
    Private Sub AutoFillName()
        If txtname.Text.Length = 0 Then
            Dim cn As ADODB.Connection = mysql.open
            Dim rs As New ADODB.Recordset
            rs.Open(" SELECT fldname from tblcustomercontacts WHERE fldcustomerid = " & CurrentCustomer & " AND fldindex = 0;", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                txtname.Text = rs.Fields("fldname").Value
                vs.Item(vs.Row, "fldname") = rs.Fields("fldname").Value
            End If
            rs.Close()
            mysql.Close(cn)
        End If
    End Sub

    ''' <summary>
    ''' When the address box is empty, copies address, zip code, state and city from the main
    ''' contact into the boxes and the current row. After a grid edit, this only has an effect if
    ''' the address cell was left empty.
    ''' </summary>
    Private Sub AutoFillAdress()
        If txtAdress.TextLength = 0 Then
            Dim cn As ADODB.Connection = mysql.open
            Dim rs As New ADODB.Recordset
            rs.Open(" SELECT fldadress,fldcity,fldstate,fldzipcode from tblcustomercontacts WHERE fldcustomerid = " & CurrentCustomer & " AND fldindex = 0;", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                txtAdress.Text = rs.Fields("fldadress").Value
                vs.Item(vs.Row, "fldadress") = rs.Fields("fldadress").Value
                txtzipcode.Text = rs.Fields("fldzipcode").Value
                vs.Item(vs.Row, "fldzipcode") = rs.Fields("fldzipcode").Value
                txtState.Text = rs.Fields("fldstate").Value
                vs.Item(vs.Row, "fldstate") = rs.Fields("fldstate").Value
                txtcity.Text = rs.Fields("fldcity").Value
                vs.Item(vs.Row, "fldcity") = rs.Fields("fldcity").Value
            End If
            rs.Close()
            mysql.Close(cn)
        End If
    End Sub

    ''' <summary>
    ''' Dragging a row changes its number, and with it the fldindex it is saved under, so the
    ''' dragged state counts as a change.
    ''' </summary>
    Private Sub vs_AfterDragRow(sender As Object, e As C1.Win.C1FlexGrid.DragRowColEventArgs) Handles vs.AfterDragRow
        blnchanged = True
    End Sub

    ''' <summary>
    ''' Mirrors an edited cell into its detail control and applies the upper-case rules. Zip codes
    ''' are always upper-cased. City, birthplace and the issuing authority are upper-cased when
    ''' ST1(76) is set, and the ID card number when ST1(61) is set. The upper-cased text is written
    ''' back to the cell so grid and control match.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        Try
            vs.AutoSizeCols(1)
            Dim newStr As String = vs.Item(e.Row, e.Col)
            Select Case vs.Cols(e.Col).Name
                Case "fldname" : txtname.Text = newStr
                Case "fldfirstname1"
                    txtfirstname.Text = newStr
                    AutoFillName()
                Case "fldfirstname2" : txtfirstname2.Text = newStr
                Case "fldadress"
                    txtAdress.Text = newStr
                    AutoFillAdress()
                Case "fldzipcode"
                    newStr = UCase(newStr)
                    vs.Item(e.Row, e.Col) = newStr
                    txtzipcode.Text = newStr
                Case "fldcity"
                    If ST1(76) Then
                        newStr = UCase(newStr)
                        vs.Item(e.Row, e.Col) = newStr
                    End If
                    txtcity.Text = newStr
                Case "fldstate" : txtState.Text = newStr
                Case "fldbirthdate"
                    ' Text that is not a date is left in the cell but is not copied to
                    ' txtbirthdate.
                    If IsDate(newStr) Then txtbirthdate.Text = newStr
                Case "fldbirthplace"
                    If ST1(76) Then
                        newStr = UCase(newStr)
                        vs.Item(e.Row, e.Col) = newStr
                    End If
                    txtBirthplace.Text = newStr
                Case "fldidcard"
                    If ST1(61) Then
                        newStr = UCase(newStr)
                        vs.Item(e.Row, e.Col) = newStr
                    End If
                    txtID.Text = newStr
                Case "fldidgiveby"
                    If ST1(76) Then
                        newStr = UCase(newStr)
                        vs.Item(e.Row, e.Col) = newStr
                    End If
                    txtIDGiven.Text = newStr
                Case "fldsex"
                    If newStr = "M" Then
                        optSexM.Checked = True
                    ElseIf newStr = "V" Then
                        optSexF.Checked = True
                    Else
                        optSex1.Checked = True
                    End If
                Case "fldprofession"
                    txtProf.Text = newStr
                Case "fldcivilstatus"
                    txtcivilStatus.Text = newStr
            End Select
            blnchanged = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Column moves within the same row do not reload the detail controls; only a change of row
    ''' does.
    ''' </summary>
    Private Sub vs_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        If e.OldRange.r1 = e.NewRange.r1 Then Exit Sub
        Loadrow(e.NewRange.r1)
    End Sub

    ''' <summary>
    ''' When the city is empty, ST1(142) is set, a country is selected and a zip code is present,
    ''' fills city, region and street from GetPostalInfo using the country's ISO code. Focus then
    ''' jumps to the end of the address.
    ''' </summary>
    Private Sub txtcity_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtcity.GotFocus
        Try
            If blnZipsearch Then Exit Sub
            blnZipsearch = True
            If txtcity.Text.Length = 0 Then
                If ST1(142) Then
                    Dim cc As clsLibrary.lstCountry
                    cc = cbNation.SelectedItem
                    If Not IsNothing(cc) And txtzipcode.Text.Length > 0 Then
                        Dim str As String = ""
                        Dim strstreet As String = ""
                        Dim strregion As String = ""
                        Dim cm As New clCommon
                        cm.GetPostalInfo(cc.GetISO, txtzipcode.Text, str, strstreet, strregion)
                        txtcity.Text = str
                        txtState.Text = strregion
                        txtAdress.Text = strstreet
                        txtAdress.SelectionStart = txtAdress.Text.Length
                        ' Moving focus here triggers focus events again. blnZipsearch makes a
                        ' nested call return at once.
                        txtAdress.Focus()
                    End If
                End If
            End If
        Catch
        Finally
            ' The empty Catch drops lookup errors, and Finally always releases the guard so the
            ' next focus can search again.
            blnZipsearch = False
        End Try
    End Sub

    ''' <summary>
    ''' Shared LostFocus handler for all detail text boxes. Each box's Tag holds the grid column
    ''' name that its text is written to in the current row.
    ''' </summary>
    Private Sub SetCell(sender As Object, e As EventArgs) Handles txtname.LostFocus, _
    txtfirstname.LostFocus, _
    txtfirstname2.LostFocus, _
    txtAdress.LostFocus, _
    txtcity.LostFocus, _
    txtzipcode.LostFocus, _
    txtbirthdate.LostFocus, _
    txtBirthplace.LostFocus, _
    txtID.LostFocus, _
    txtIDGiven.LostFocus, _
    txtProf.LostFocus, _
    txtState.LostFocus, _
    txtcivilStatus.LostFocus
        ' Row 0 is the header row, so nothing is written while it is current.
        If vs.Row > 0 Then
            vs.Item(vs.Row, sender.Tag) = sender.text
            AutoFillName()
            blnchanged = True
        End If
    End Sub

    ''' <summary>
    ''' Each sex option writes its value to the current row only when it is the checked one as it
    ''' loses focus.
    ''' </summary>
    Private Sub optSex1_LostFocus(sender As Object, e As EventArgs) Handles optSex1.LostFocus
        If vs.Row > 0 Then
            If optSex1.Checked Then
                vs.Item(vs.Row, "fldsex") = "?"
                blnchanged = True
            End If
        End If
    End Sub

    Private Sub optSexM_LostFocus(sender As Object, e As EventArgs) Handles optSexM.LostFocus
        If vs.Row > 0 Then
            If optSexM.Checked Then
                ' With _ML set, the cell gets the _TL text rather than M. Savecontacts accepts
                ' both forms when it maps the value to code 1.
                vs.Item(vs.Row, "fldsex") = IIf(_ML, _TL(1925), "M")
                blnchanged = True
            End If
        End If
    End Sub

    Private Sub optSexF_LostFocus(sender As Object, e As EventArgs) Handles optSexF.LostFocus
        If vs.Row > 0 Then
            If optSexF.Checked Then
                vs.Item(vs.Row, "fldsex") = IIf(_ML, _TL(1926), "V")
                blnchanged = True
            End If
        End If
    End Sub

    Private Sub cbNation_DropDown(sender As Object, e As EventArgs) Handles cbNation.DropDown
        Dim cm As New clCommon
        cm.GetCombo(sender)
    End Sub

    ''' <summary>
    ''' Stores the selected country's ID, not its text, in fldnation. Savecontacts expects a number
    ''' there.
    ''' </summary>
    Private Sub cbNation_LostFocus(sender As Object, e As EventArgs) Handles cbNation.LostFocus
        Try
            If vs.Row > 0 Then
                Dim cc As clsLibrary.lstCountry
                cc = cbNation.SelectedItem
                If Not IsNothing(cc) Then
                    vs.Item(vs.Row, "fldnation") = cc.GetID
                    blnchanged = True
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rewrites all extra persons of CurrentCustomer: it deletes every record with fldindex above 0
    ''' and inserts one record per grid row that has a name or first name. A row's number becomes
    ''' its fldindex. Rows with both names empty are dropped, so their indexes stay unused.
    ''' </summary>
    Private Sub Savecontacts()
        Dim rows As Integer = 0
        Try
            ' Moving focus to the tool strip fires LostFocus on the active detail control first.
            ' Its pending value reaches the grid before the rows are read.
            ToolStrip1.Focus()

            If CurrentCustomer > 0 And blnchanged Then
                Dim strSQL As String = ""
                For rows = 1 To vs.Rows.Count - 1
                    Dim strName As String = "" & vs.Item(rows, "fldname")
                    Dim firstname1 As String = "" & vs.Item(rows, "fldfirstname1")
                    Dim newStr As String = ""
                    If strName.Length > 0 Or firstname1.Length > 0 Then
                        If strSQL.Length > 0 Then strSQL &= ","
                        strSQL &= "(" & CurrentCustomer
                        strSQL &= "," & rows
                        ' Backslashes are doubled before quotes are escaped, so the backslash
                        ' added for a quote is not doubled again. For example, O'Brien becomes
                        ' O\'Brien.
                        strSQL &= ",'" & strName.Replace("\", "\\").Replace("'", "\'") & "'"
                        strSQL &= ",'" & firstname1.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldfirstname2")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldadress")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldzipcode")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldcity")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldstate")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        ' A nation of -1 or 0 is replaced by the customer's country before saving.
                        ' A value that is not numeric is stored as -1.
                        If IsNumeric(vs.Item(rows, "fldnation")) Then
                            Dim lcountryid As Integer = vs.Item(rows, "fldnation")
                            If lcountryid = -1 Or lcountryid = 0 Then
                                Dim cl As New clCommon
                                lcountryid = cl.getCustomerCountry(CurrentCustomer)
                            End If
                            newStr = "" & lcountryid
                        Else
                            newStr = "-1"
                        End If
                        If IsNumeric(newStr) Then
                            strSQL &= "," & newStr
                        Else
                            strSQL &= ",-1"
                        End If
                        newStr = "" & vs.Item(rows, "fldbirthdate")
                        ' Birthdates are written as yyyy-MM-dd when the text parses as a date, and
                        ' as NULL otherwise.
                        If IsDate(newStr) Then
                            strSQL &= ",'" & Format(CType(newStr, Date), "yyyy-MM-dd") & "'"
                        Else
                            strSQL &= ",null"
                        End If
                        newStr = "" & vs.Item(rows, "fldbirthplace")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldidcard")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldidgiveby")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldsex")
                        ' Reverses the mapping from LoadContacts and the option handlers. M or its
                        ' _TL text gives 1, V or its _TL text gives 2, and anything else gives 0.
                        If newStr = "M" OrElse newStr = IIf(_ML, _TL(1925), "M") Then 'Male
                            strSQL &= ",'1'"
                        ElseIf newStr = "V" OrElse newStr = IIf(_ML, _TL(1926), "V") Then 'Female
                            strSQL &= ",'2'"
                        Else 'Unknown
                            strSQL &= ",'0'"
                        End If
                        newStr = "" & vs.Item(rows, "fldprofession")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldidtitle")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldnationalnumber")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldchipid")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldidvalidtill")
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "'"
                        newStr = "" & vs.Item(rows, "fldcivilstatus")
                        ' The 21 values per row must stay in the same order as the column list of
                        ' the insert statement below.
                        strSQL &= ",'" & newStr.Replace("\", "\\").Replace("'", "\'") & "')"
                    End If
                Next
                Dim CN As ADODB.Connection = mysql.open
                Dim blnTrans As Boolean = False
                Try
                    ' The delete and the insert share one transaction. blnTrans is still True if
                    ' either one throws, so Finally rolls back and the old contacts are kept.
                    CN.BeginTrans()
                    blnTrans = True
                    CN.Execute("delete from tblcustomercontacts where fldcustomerid = " & CurrentCustomer & " and fldindex > 0;")
                    If strSQL.Length > 0 Then
                        strSQL = "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldfirstname2,fldadress,fldzipcode,fldcity,fldstate,fldnation,fldbirthdate,fldbirthplace,fldidcard,fldidgiveby,fldsex,fldprofession,fldidtitle,fldnationalnumber,fldchipid,fldidvalidtill,fldcivilstatus)values" & strSQL & ";"
                        CN.Execute(strSQL)
                    End If
                    CN.CommitTrans()
                    blnTrans = False
                Finally
                    If blnTrans Then CN.RollbackTrans()
                    mysql.Close(CN)
                End Try
            End If
            ' Only reached when no exception occurred, so a failed save leaves blnchanged True and
            ' a later save tries again.
            blnchanged = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Empties the current row and resets its detail controls. The nation resets to the customer's
    ''' country and the sex option to M.
    ''' </summary>
    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        If vs.Row > 0 Then
            On Error Resume Next
            txtname.Text = ""
            txtfirstname.Text = ""
            txtfirstname2.Text = ""
            txtAdress.Text = ""
            txtzipcode.Text = ""
            txtcity.Text = ""
            txtState.Text = ""
            Dim cm As New clCommon
            Dim ifldCountryid As Integer = -1
            If ifldCountryid = -1 Then ifldCountryid = cm.getCustomerCountry(CurrentCustomer)
            cbNation.SelectedIndex = cm.GetCountyIndex(cbNation, ifldCountryid)
            txtbirthdate.Text = ""
            txtBirthplace.Text = ""
            txtID.Text = ""
            txtIDGiven.Text = ""
            txtProf.Text = ""
            txtcivilStatus.Text = ""
            optSexM.Checked = True
            vs.Clear(ClearFlags.Content, vs.Row, 0, vs.Row, vs.Cols.Count - 1)
            Dim row As Integer = vs.Row
            ' The row is removed and a blank one is inserted at the same position, so the rows
            ' below keep their numbers and, with them, their fldindex on save.
            vs.Rows.Remove(row)   'verwijderd nu de rij
            vs.Rows.Insert(row)   'voegt blanco lijn in
            blnchanged = True 'sets blnchanged True to save these changes when customer is changed
        End If
    End Sub

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            Savecontacts()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim print As New clPrintPreview
        ' Prints the grid with the window title as heading. The preview button passes True for the
        ' same output.
        print.PrintFlex(vs, Me, PrintGridFlags.None, , Me.Text)
    End Sub

    Private Sub btPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim print As New clPrintPreview
        print.PrintFlex(vs, Me, PrintGridFlags.None, True, Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim print As New clPrintPreview
        ' Prints the form as shown on screen.
        print.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Any move re-centres the form on its parent window.
    ''' </summary>
    Private Sub frmExtraPersons_Move(sender As Object, e As EventArgs) Handles Me.Move
        CenterToParent()
    End Sub

    ''' <summary>
    ''' Reads an identity card into the current row's contact through Eid.SaveIDTO. The row number
    ''' is passed as the contact index.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Try
            If vs.Row > 0 Then
                If ST1(124) Then 'Switch that activates the eID module
                    Dim gID As New Eid
                    Dim vl As ADODB.Connection = mysql.open
                    Try
                        If gID.SaveIDTO(vl, CurrentCustomer, vs.Row) Then
                            ' Reloads only the contact just written, then steps to the next row so
                            ' the next card fills the following person.
                            LoadContacts(CurrentCustomer, vs.Row)
                            If vs.Row < vs.Rows.Count - 1 Then vs.Row += 1
                        End If
                    Finally
                        mysql.Close(vl)
                    End Try
                    ' Set even when SaveIDTO returns False, and after LoadContacts has cleared the
                    ' flag.
                    blnchanged = True
                Else
                    MessageBox.Show(IIf(_ML, _TL(1933), "Eid module is niet geactiveerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the document for the current row's person on the reservation. ST1(221) selects the
    ''' ticket print, ST1(223) selects the editor document built from ST2(199) and ST3(126), and
    ''' otherwise PrintLogement is used.
    ''' </summary>
    Private Sub btfiche_Click(sender As Object, e As EventArgs) Handles btfiche.Click
        Dim cn As ADODB.Connection = Nothing
        Try
            If cReservationid > 0 Then
                Dim print As New clPrintPreview
                Me.Cursor = Cursors.WaitCursor
                cn = mysql.open
                If Not ST1(221) Then
                    If Not ST1(223) Then
                        print.PrintLogement(cn, cReservationid, vs.Row)
                    Else
                        Dim pr As New ValdeNia.editor
                        pr.PrintDocument(cn, ST2(199), CurrentCustomer, cReservationid, 0, ST3(126), vs.Row)
                    End If
                Else
                    print.PrintLogementOnTicket(cReservationid, vs.Row)
                End If
                mysql.Close(cn)
                ' cn is set to Nothing after the normal close, so Finally only closes it when an
                ' error happened before this point.
                cn = Nothing
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If cn IsNot Nothing Then mysql.Close(cn)
            ' The wait cursor is always reset, including after a failed print.
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        ' Setting DialogResult closes the form when it is shown as a dialog, without saving.
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try
            ' Savecontacts reports its own errors and does not rethrow them, so the form closes
            ' with OK after the attempt.
            Savecontacts()
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
