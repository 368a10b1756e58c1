' Handles the object and tariff side of the reservation form: object search with late-departure
' and tariff-link checks, tariff and tour-operator list loading, and form events for activation,
' closing, shortcuts and type changes. SearchObjects is the hub. It runs CM.SelectObjects to fill
' lstObjects, then reads those items as clReservationObjects to run the checks, and may pick a
' tariff through LoadTariffs. cbTarif_DropDown and cbTO_DropDown rebuild their lists each time
' they open and keep the previous selection. LoadTariffs depends on cbReservationType and, for
' type 7, on cbTO, so both must be set before tariffs are loaded.
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid

Imports ADODB

Imports JalveRix
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Imports JalveRix.clMysql

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the object search, then for an existing reservation appends one more tuple to
    ''' ResFollowUp. For example, reservation 15, user 4 and terminal 2 append ",(0,15,4,2,3,'…')",
    ''' where the last value is the current time formatted yyyy-MM-dd HH:mm:ss.
    ''' </summary>
    Private Sub ObjectSelection()
        SearchObjects()
        If cReservationid > 0 Then
            ResFollowUp = ResFollowUp & ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",3,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
        End If
    End Sub
    Private Sub SearchObjects()

        Dim strsql As String = ""
        Dim BLNRESET As Object = False
        Try
            Dim blncontinue As Object = True
            ' Both dates are read once up front, so all later queries and checks in this run use
            ' the same values.
            Dim datFrom As Date = CDate(dtFrom.Value)
            Dim datTill As Date = CDate(dtTill.Value)
            ' Any date before 1 January 1980 counts as invalid. The search is then skipped and an
            ' invalid-date message goes to Errorhandler.
            If datFrom < DateSerial(1980, 1, 1) Then
                blncontinue = False
            ElseIf datTill < DateSerial(1980, 1, 1) Then
                blncontinue = False
            End If
            If blncontinue Then


                CM.SelectObjects(lstObjects, cReservationid, datFrom, datTill, cbTarif.selectedItem)
                ' When ST1(329) is True, each listed object is checked for a reservation that ends
                ' on the new arrival date. All the checks share one connection.
                If ST1(329) = True Then
                    Dim blnlateleaver As Boolean = False
                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    For Each xObject As clReservationObjects In lstObjects.Items

                        ' Finds non-deleted reservations holding this object whose end date equals
                        ' datFrom. Only the first returned row is inspected.
                        Dim strSQL2 As String = "select fldlatedeparture,fldinout from tblreservation where flddeleted = 0 and fldenddate = '" & Format(datFrom, "yyyy-MM-dd") & "' and fldreservationid in (select fldreservationid from tblreservationobjects where fldobjectid = " & xObject.GetID & ");"
                        Dim rs As New ADODB.Recordset
                        rs.Open(strSQL2, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If rs.EOF = False Then
                            ' A late leaver is flagged when fldlatedeparture is true and fldinout
                            ' is not 2. One hit is enough for the warning.
                            If CBool(rs("fldlatedeparture").Value) And rs("fldinout").Value <> 2 Then
                                blnlateleaver = True
                            End If
                        End If
                        rs.Close()

                    Next
                    mysql.Close(dbconn)

                    If blnlateleaver Then
                        ' The dialog defaults to No (Button2). Choosing No clears the found
                        ' objects and sets BLNRESET, so the search runs again after the Try block.
                        If MessageBox.Show("Op minstens 1 object is er een late vertrekker gedetecteerd." & vbLf & "Verder gaan met deze objecten?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            BLNRESET = True
                            lstObjects.Items.Clear()
                        End If
                    End If

                End If
                If lstObjects.Items.Count > 0 Then
                    Dim itmLstitem As lstItem = CType(cbTarif.selectedItem, lstItem)

                    ' With no tariff chosen, the tariff list is loaded and the first tariff linked
                    ' to the first object is selected, if that tariff appears in cbTarif.
                    If IsNothing(itmLstitem) Then


                        Dim cObjectid As Long = CType(lstObjects.Items(0), clReservationObjects).GetID
                        strsql = " select fldtariffid from tbltariffobjects where fldobjectid = " & cObjectid & ";"

                        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                        LoadTariffs(dbconn, 0, txtTariffFilter.Text)

                        Dim rs As New ADODB.Recordset
                        rs.Open(strsql, dbconn, 0, 1)


                        While rs.EOF = False
                            For Each itm As lstItem In cbTarif.Items
                                If itm.GetID = rs.Fields("fldtariffid").Value Then
                                    cbTarif.selectedItem = itm
                                    ' The GoTo leaves both the inner item loop and the outer
                                    ' recordset loop at once. The recordset and connection are
                                    ' then closed at FOUND.
                                    GoTo FOUND
                                End If
                            Next
                            rs.MoveNext()
                        End While
FOUND:
                        rs.Close()
                        mysql.Close(dbconn)
                    Else
                        ' When ST1(30) is False, every object must be linked to the chosen tariff.
                        ' A tariff with zero linked objects skips the check, so any object is
                        ' accepted.
                        If Not ST1(30) Then
                            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                            Dim rs As New ADODB.Recordset
                            Dim cTotalObjects As Long = 0
                            rs.Open("select count(fldobjectid) from tbltariffobjects where fldtariffid = " & itmLstitem.GetID & ";", dbconn, 0, 1)
                            If rs.EOF = False Then
                                cTotalObjects = rs.Fields(0).Value
                            End If
                            rs.Close()

                            Dim blnOck As Boolean = False

                            If cTotalObjects > 0 Then

                                For Each xObject As clReservationObjects In lstObjects.Items
                                    rs = New ADODB.Recordset
                                    rs.Open(" select fldobjectid from tbltariffobjects where fldtariffid = " & itmLstitem.GetID & " and fldobjectid = " & xObject.GetID & ";", dbconn, 0, 1)
                                    ' No row means this object is not linked to the tariff. The
                                    ' loop stops at the first such object, since one is enough for
                                    ' the message.
                                    If rs.EOF Then
                                        blnOck = True
                                        rs.Close()
                                        Exit For
                                    End If
                                    rs.Close()
                                Next

                            End If
                            mysql.Close(dbconn)
                            ' IIf picks _TL(1197) when _ML is true; otherwise it uses the Dutch
                            ' literal.
                            If blnOck Then MessageBox.Show(IIf(_ML, _TL(1197), "Er zijn objecten gebruikt die niet aan het tarief gekoppeld zijn!"), IIf(_ML, _TL(17), "Melding"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If

                ' When ST1(192) is True, clAlotment gets the period, selected tariff, object count
                ' and reservation id on the UI thread, and its RUNCheck runs on a background
                ' thread. The form does not wait for it, and the thread does not keep the process
                ' alive at exit.
                If ST1(192) = True Then
                    Dim tlmt As New ZallaLio.clAlotment
                    tlmt._From = CDate(dtFrom.Value)
                    tlmt._Till = CDate(dtTill.Value)
                    tlmt._Tariff = cbTarif.selectedItem
                    tlmt._QTY = lstObjects.Items.Count
                    tlmt._Reservation = cReservationid
                    Dim tTo As New System.Threading.Thread(AddressOf tlmt.RUNCheck)
                    tTo.IsBackground = True
                    tTo.Start()
                End If


            Else
                mysql.Errorhandler(IIf(_ML, _TL(1198), "Datum zijn ongeldig"), "SearchObjects", False, "", 0, False, False)
            End If
        Catch ex As Exception
            ' strsql is only filled by the tariff lookup for the first object. An error raised
            ' anywhere else is logged with an empty statement.
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql, 0, False, False)
        End Try

        ' Runs the search again after the user declined the late-leaver warning. Because
        ' lstObjects was cleared, the repeat search starts from an empty list.
        If BLNRESET Then SearchObjects()

    End Sub
    ''' <summary>
    ''' Starts RentingProducts.RunCheck for the current period and reservation on a background
    ''' thread and returns at once.
    ''' </summary>
    Private Sub CheckRenting()
        Dim Renting As New ZallaLio.RentingProducts
        Renting._From = CDate(dtFrom.Value)
        Renting._Till = CDate(dtTill.Value)
        Renting._Reservationid = cReservationid
        Dim tRenting As New System.Threading.Thread(AddressOf Renting.RunCheck)
        tRenting.IsBackground = True
        tRenting.Start()

    End Sub

    ''' <summary>
    ''' Each time the form is activated for a saved reservation, dtLastCalculation is refreshed from
    ''' the database, falling back to today when the stored value is NULL. Database errors are
    ''' swallowed. CheckReservation still runs from Finally, and CheckCustomer runs for new and
    ''' saved reservations alike.
    ''' </summary>
    Private Sub frmReservation_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If cReservationid <> 0 Then


            Try
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim strSql As String = "select fldlastcalculationdate from tblreservation where fldreservationid = " & cReservationid & ";"
                Dim aRs As New ADODB.Recordset
                aRs.Open(strSql, dbconn, 0, 1)
                Dim intCount As Integer = aRs.RecordCount
                If aRs.EOF = False Then
                    If Not IsDBNull(aRs.Fields("fldlastcalculationdate").Value) Then
                        dtLastCalculation.Value = aRs.Fields("fldlastcalculationdate").Value
                    Else
                        dtLastCalculation.Value = Now.Date
                    End If

                End If
                aRs.Close()
                mysql.Close(dbconn)
            Catch ex As Exception
            Finally
                CheckReservation()
            End Try
        End If
        CheckCustomer()
    End Sub

    Private Sub frmReservation_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Called on every client-size change, including minimise and maximise, with the current
        ' WindowState and ToolStrip1.
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmReservation_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        ' Preload 1 and 2 each map to their own readiness flag on Mainform. Any other value leaves
        ' both flags untouched.
        If Preload = 1 Then
            Mainform.res1ready = PreLoadState.NotReady
        ElseIf Preload = 2 Then
            Mainform.res2ready = PreLoadState.NotReady
        End If
    End Sub

    Private Sub frmReservation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes ToolStrip1's items from Mainform.toolstrip before the form closes, so the main
        ' toolbar does not keep them.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmReservation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Alt is tested first, so Ctrl+Alt combinations do nothing. Only Ctrl+B, C, E, O and R are
        ' handled, and Ctrl+O reruns the object search.
        If e.Alt Then
            Exit Sub
        ElseIf e.Control Then
            If e.KeyCode = Keys.B Then
                Calculation()
            ElseIf e.KeyCode = Keys.C Then
                GoToCalculation()
            ElseIf e.KeyCode = Keys.E Then
                GoToExtra()
            ElseIf e.KeyCode = Keys.O Then
                SearchObjects()
            ElseIf e.KeyCode = Keys.R Then
                GoToReservation()
            End If
        ElseIf e.Shift Then
            Exit Sub
        End If
    End Sub

    Public Sub LoadInitialvalues()

        ' Selects the reservation type whose id equals ST2(54). If none matches, the current
        ' selection stays.
        For b = 0 To cbReservationType.Items.Count - 1
            Dim itm As lstItem = cbReservationType.Items(b)
            If itm.GetID = ST2(54) Then
                cbReservationType.SelectedIndex = b
                Exit For
            End If
        Next

        Dim bb As Integer = 0

        ' bb is declared outside the loop so its value survives the loop. If no status matches
        ' ST2(196), bb ends equal to the item count.
        For bb = 0 To cbReservationStatus_1.Items.Count - 1
            Dim itm As lstItem = CType(Me.cbReservationStatus_1.Items(bb), lstItem)
            If itm.GetID = ST2(196) Then
                Exit For
            End If

        Next
        ' For example, with 3 statuses and no match, bb is 3, the test fails, and the status
        ' selection is left unchanged.
        If bb < cbReservationStatus_1.Items.Count Then cbReservationStatus_1.SelectedIndex = bb

        ResetMinMax()


        dtFrom.Value = Now.Date
        ' The departure defaults to one day after today's arrival, and the control date to today
        ' plus ST2(195) days.
        dtTill.Value = dtFrom.Value.Date.AddDays(1)

        dtControle.Value = Now.Date.AddDays(ST2(195))

        ' blnLoaded is set only after all defaults are in place.
        blnLoaded = True

    End Sub

    Private Sub cbReservationType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbReservationType.SelectedIndexChanged
        Dim selItem As clsLibrary.lstItem = CType(cbReservationType.selectedItem, clsLibrary.lstItem)
        Dim intTypeId As Integer
        If selItem IsNot Nothing Then
            intTypeId = CInt(selItem.GetID)
            ' Types 1 and 2 show chkNoBulkEnergy; every other type hides it.
            If intTypeId = 1 Or intTypeId = 2 Then
                chkNoBulkEnergy.Visible = True
            Else
                chkNoBulkEnergy.Visible = False
            End If
            If intTypeId = 7 Then
                pnTO.Visible = True
                btPaymentForTo.Visible = True
                Panel3.Dock = DockStyle.Bottom
                ' The early exit for type 7 leaves pnVisitor and the object buttons in whatever
                ' state the previous type set.
                Exit Sub
            Else
                pnTO.Visible = False
                Panel3.Dock = DockStyle.Top
                btPaymentForTo.Visible = False
            End If
            If intTypeId = 8 Then
                pnVisitor.Visible = True
                Panel3.Dock = DockStyle.Bottom
                chkOBJFixed.Visible = False
                ' Type 8 disables all four object buttons and hides chkOBJFixed. Other types
                ' enable the buttons only while chkOBJFixed is unchecked.
                bttSelectObjects.Enabled = False
                bttLayout.Enabled = False
                bttGetObject.Enabled = False
                bttDeleteObject.Enabled = False
            Else
                pnVisitor.Visible = False
                Panel3.Dock = DockStyle.Top



                bttSelectObjects.Enabled = Not chkOBJFixed.Checked
                chkOBJFixed.Visible = True
                bttGetObject.Enabled = Not chkOBJFixed.Checked
                bttDeleteObject.Enabled = Not chkOBJFixed.Checked
                bttLayout.Enabled = Not chkOBJFixed.Checked

            End If

        End If
    End Sub

    Private Sub cbTarif_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTarif.DropDown
        ' The list is rebuilt from the database on every drop-down so that the current filter and
        ' dates apply. The old selection is kept in Original before the clear.
        Dim Original As lstItem = CType(cbTarif.selectedItem, lstItem)
        Dim TariffId As Long = 0
        cbTarif.Items.Clear()
        If Not Original Is Nothing Then TariffId = Original.GetID
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        LoadTariffs(dbconn, TariffId, txtTariffFilter.Text)
        If cbTarif.SelectedIndex >= 0 Then TariffId = 0

        mysql.Close(dbconn)

        ' LoadTariffs takes the id by value, so TariffId is cleared above when LoadTariffs
        ' selected that tariff. A tariff missing from the list is then appended again and
        ' selected as the last item.
        If TariffId > 0 Then
            cbTarif.Items.Add(Original)
            cbTarif.SelectedIndex = cbTarif.Items.Count - 1
        End If

    End Sub

    ''' <summary>
    ''' Appends to cbTarif without clearing it, so callers clear first when needed. If a row's id
    ''' equals cTariffid, that item is selected, and zeroing the ByVal copy means only the first
    ''' matching row is selected. Nothing is loaded when no reservation type is selected.
    ''' </summary>
    Private Sub LoadTariffs(ByVal dbconn As ADODB.Connection, Optional ByVal cTariffid As Long = 0, Optional ByVal filter As String = "")
        Dim selReservationType As lstItem = CType(cbReservationType.selectedItem, lstItem)
        Dim strsql As String = ""
        Try

            Dim strFilter As String = ""
            ' The filter text is matched anywhere in the tariff name. Backslashes and single
            ' quotes are doubled so the text stays inside the LIKE literal.
            If filter.Length > 0 Then strFilter = " and fldtariffname like '%" & filter.Replace("\", "\\").Replace("'", "''") & "%' "
            If Not selReservationType Is Nothing Then


                Dim strTO As String = ""

                ' For type 7, tariffs are limited to the selected tour operator. When none is
                ' selected, only rows with fldto 0 are returned.
                If selReservationType.GetID = 7 Then
                    Dim itmTO As lstItem = CType(cbTO.SelectedItem, lstItem)
                    If Not itmTO Is Nothing Then
                        strTO = " AND fldto = " & itmTO.GetID
                    Else
                        strTO = " AND fldto = 0"
                    End If
                End If

                ' For type 3, the tariff must also have a period in tbltariffperiod. With ST1(260)
                ' False the period must cover the whole stay: a 10th–12th stay matches a period
                ' from the 1st to the 31st. With ST1(260) True the period must lie inside the stay
                ' instead, and rows are grouped by name.
                If selReservationType.GetID = 3 Then
                    If ST1(260) = False Then
                        strsql = "SELECT fldtariffid,fldtariffname from tbltariffnames where fldtarifftype = " & selReservationType.GetID & " AND flddeleted = 0 " & strFilter & strTO
                        strsql = strsql & "and tbltariffnames.fldtariffid in (select tbltariffperiod.fldtariffid from tbltariffperiod where fldfrom <= '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldtill >= '" & Format(dtTill.Value, "yyyy-MM-dd") & "')"
                        strsql = strsql & " ORDER BY fldtariffname;"
                    Else
                        strsql = "SELECT fldtariffid,fldtariffname from tbltariffnames where fldtarifftype = " & selReservationType.GetID & " AND flddeleted = 0 " & strFilter & strTO
                        strsql = strsql & "and tbltariffnames.fldtariffid in (select tbltariffperiod.fldtariffid from tbltariffperiod where fldfrom >= '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldtill <= '" & Format(dtTill.Value, "yyyy-MM-dd") & "')"
                        strsql = strsql & " GROUP by fldtariffname ORDER BY fldtariffname;"
                    End If

                    Dim rs As New ADODB.Recordset
                    rs.Open(strsql, dbconn, 0, 1)
                    While rs.EOF = False
                        Me.cbTarif.Items.Add(New clsLibrary.lstItem(rs("fldtariffid").Value, rs("fldtariffname").Value, "", 0))
                        If rs("fldtariffid").Value = cTariffid Then
                            cbTarif.SelectedIndex = cbTarif.Items.Count - 1
                            cTariffid = 0
                        End If
                        rs.MoveNext()
                    End While
                    rs.Close()
                Else

                    strsql = "SELECT fldtariffid,fldtariffname from tbltariffnames where fldtarifftype = " & selReservationType.GetID & " AND flddeleted = 0 " & strFilter & strTO & " ORDER BY fldtariffname;"
                    Dim rs As New ADODB.Recordset
                    rs.Open(strsql, dbconn, 0, 1)
                    While rs.EOF = False
                        Me.cbTarif.Items.Add(New clsLibrary.lstItem(rs("fldtariffid").Value, rs("fldtariffname").Value, "", 0))
                        If rs("fldtariffid").Value = cTariffid Then
                            cbTarif.SelectedIndex = cbTarif.Items.Count - 1
                            cTariffid = 0
                        End If
                        rs.MoveNext()
                    End While
                    rs.Close()

                End If
            End If
        Catch ex As Exception
            ' Errors are logged together with the SQL that was built. The list then keeps whatever
            ' items were added before the failure.
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql, 0, False, False)
        End Try

    End Sub


    ''' <summary>
    ''' Loads non-deleted customers of type Touroperator, named from their fldindex 0 contact. The
    ''' LEFT JOIN keeps customers that have no such contact. TariffId here holds the previously
    ''' selected customer id.
    ''' </summary>
    Private Sub cbTO_DropDown(sender As Object, e As EventArgs) Handles cbTO.DropDown
        Dim Original As lstItem = CType(cbTO.SelectedItem, lstItem)
        Dim TariffId As Long = 0
        cbTO.Items.Clear()
        If Not Original Is Nothing Then TariffId = Original.GetID
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        rs.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1))" &
                "as name from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0" &
                " where tblcustomerids.fldtypecustomer = " & JalveRix.clGlobal.enCustomerType.Touroperator &
                " AND tblcustomerids.flddeleted = 0 ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1;", dbconn, 0, 1)
        While rs.EOF = False
            ' The & "" forces the name value to a String before it becomes the item text.
            cbTO.Items.Add(New JalveRix.clsLibrary.lstItem(rs("fldcustomerid").value, rs("name").value & "", "", 0))
            If rs("fldcustomerid").value = TariffId Then
                cbTO.SelectedIndex = cbTO.Items.Count - 1
                TariffId = 0
            End If
            rs.MoveNext()
        End While
        rs.Close()
        mysql.Close(dbconn)
        ' If the previous tour operator is no longer returned by the query, it is appended again
        ' and stays selected as the last item.
        If TariffId > 0 Then
            cbTO.Items.Add(Original)
            cbTO.SelectedIndex = cbTO.Items.Count - 1
        End If

    End Sub

End Class
