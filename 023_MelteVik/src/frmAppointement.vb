' Edits one appointment row in tblschedule, storing its time, duration, texts, importance, label,
' assigned user and optional links to a customer and a reservation. LoadItem fills the controls
' from an existing row, and PrepareNewItem resets them for a new entry. SaveItem writes the
' controls back with a REPLACE INTO keyed on ItemID, and btDelete_Click marks the row deleted.
' ItemID, cCustomerID and cReservationID are the state these methods share, with 0 meaning "none".
' Each database step opens its own connection through clMySQL and closes it afterwards.
Imports ADODB
Imports JalveRix
Public Class frmAppointement
    ''' <summary>
    ''' Linked customer id; 0 means no customer is linked. It is written into fldlinkedcustomer on
    ''' save.
    ''' </summary>
    Dim cCustomerID As Long = 0
    ''' <summary>
    ''' Linked reservation id; 0 means no reservation is linked. The customer and reservation
    ''' buttons keep it consistent with cCustomerID.
    ''' </summary>
    Dim cReservationID As Long = 0
    Dim MySQL As New clMySQL
    ''' <summary>
    ''' Id of the row being edited; 0 means it has not been stored yet. SaveItem sets it after the
    ''' first insert, so later saves replace the same row.
    ''' </summary>
    Dim ItemID As Long = 0
    Dim CM As New clCommon

    ''' <summary>
    ''' Builds one REPLACE INTO statement from the controls and runs it. Errors go to Errorhandler
    ''' and are not rethrown.
    ''' </summary>
    Private Sub SaveItem()
        Try
            Dim sSubject As String = txtSubject.Text
            Dim sLocation As String = txtLocation.Text
            Dim sBody As String = txtBody.Text
            ' Check boxes and radio buttons are mapped to the small numbers stored in the table.
            ' Importance is 0 low, 1 normal (the default when neither rbLow nor rbHigh is checked)
            ' and 2 high, matching the decoding in LoadItem.
            Dim Reminder As Byte = 0
            If chkReminder.Checked Then
                Reminder = 1
            End If
            Dim Dismiss As Byte = 0
            If chkDismiss.Checked Then
                Dismiss = 1
            End If
            Dim Importance As Byte = 1
            If rbLow.Checked Then
                Importance = 0
            End If
            If rbHigh.Checked Then
                Importance = 2
            End If
            Dim intLabel As clsLibrary.lstItem = CType(cbType.SelectedItem, clsLibrary.lstItem)

            ' The label number is the id of the selected cbType item. LoadLabels gives ids 0 to 11
            ' in list order, so LoadItem can restore it by index.
            Dim Label As Byte = CByte(intLabel.GetID())
            Dim selecteduser As clsLibrary.lstItem = CType(cbUsers.SelectedItem, clsLibrary.lstItem)
            Dim selecteduserid As Long = 0
            ' With no user selected, the appointment is stored with user id 0, which is the first
            ' "Algemeen" entry in cbUsers.
            If Not IsNothing(selecteduser) Then
                selecteduserid = selecteduser.GetID
            End If

            ' The start time is read from cbtime text shaped like "HH:mm", for example "09:45",
            ' which adds 9 hours and 45 minutes to the chosen date.
            Dim dtStart As Date = dtDate.Value
            dtStart = dtStart.AddHours(cbtime.Text.Substring(0, 2))
            dtStart = dtStart.AddMinutes(cbtime.Text.Substring(3, 2))
            Dim startTime As Date = TimeSerial(0, 0, 0)
            ' The duration text is read the same way, as hours and minutes, and converted to
            ' minutes. For example "01:30" gives TimeSerial(1,30,0), which is 90 minutes after
            ' midnight.
            Dim endTime As Date = TimeSerial(cbDuration.Text.Substring(0, 2), cbDuration.Text.Substring(3, 2), 0)
            Dim Duration As Integer = DateDiff(DateInterval.Minute, startTime, endTime)
            ' fldid is ItemID, so an existing row is overwritten and ItemID 0 creates a row whose
            ' id is read back below. Subject, location and body go in as the three ? parameters;
            ' the other values are numbers or a formatted date placed into the text. flddeleted is
            ' reset to 0 and fldupdate to now().
            Dim sSql As String = " REPLACE INTO tblschedule (fldid,fldstart,fldduration,fldsubject,fldlocation,fldbody,fldimportance,fldlabel,fldlinkedcustomer,fldlinkedreservation,flddeleted,flddismiss,fldupdate,flduserid,fldreminder)values(" & ItemID & ",'" & Format(dtStart, "yyyy-MM-dd HH:mm:ss") & "'," & Duration & ",?,?,?," & Importance & "," & Label & "," & cCustomerID & "," & cReservationID & ",0," & Dismiss & ",now()," & selecteduserid & "," & Reminder & ");"

            Dim cn As Connection = MySQL.open("", "", "", "", True)
            Try
                Dim cmd As New Command
                cmd.ActiveConnection = cn
                cmd.CommandText = sSql
                cmd.CommandType = CommandTypeEnum.adCmdText
                ' The parameter size is at least 1, so an empty text box still gives a nonzero
                ' size. The three parameters must be appended in the same order as the ? marks.
                cmd.Parameters.Append(cmd.CreateParameter("subject", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, sSubject.Length), sSubject))
                cmd.Parameters.Append(cmd.CreateParameter("location", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, sLocation.Length), sLocation))
                cmd.Parameters.Append(cmd.CreateParameter("body", DataTypeEnum.adLongVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, sBody.Length), sBody))
                cmd.Execute()
                ' The generated id is fetched only for a new row, so a second Save click updates
                ' it instead of adding another appointment.
                If ItemID = 0 Then ItemID = MySQL.GetInsertID(cn, "")
            Finally
                MySQL.Close(cn)
            End Try
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the row with the given id into the controls. If no row matches, it falls back to a
    ''' blank new item with no links.
    ''' </summary>
    Public Sub LoadItem(ByVal lItemid As Long)
        Try
            Dim myCn As Connection = MySQL.open("", "", "", "", True)
            ' The subquery builds the customer's display name from the contact with fldindex 0 of
            ' the linked customer. It yields NULL when there is no such contact, and that case is
            ' handled below.
            Dim sSql As String = " SELECT tblschedule.fldstart,tblschedule.fldduration,tblschedule.fldsubject,tblschedule.fldlocation,tblschedule.fldbody,tblschedule.fldimportance,tblschedule.fldlabel,tblschedule.fldlinkedcustomer,tblschedule.fldlinkedreservation,tblschedule.flddismiss,tblschedule.flduserid,tblschedule.fldreminder,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts WHERE tblcustomercontacts.fldcustomerid = tblschedule.fldlinkedcustomer AND tblcustomercontacts.fldindex = 0) as name from tblschedule where fldid = " & lItemid & ";"
            Dim rs As New Recordset
            Try
                rs.Open(sSql, myCn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
                If Not rs.EOF Then
                    ' ItemID changes only when the row exists, so a later SaveItem overwrites this
                    ' row.
                    ItemID = lItemid
                    Dim dTime As Date = rs.Fields("fldstart").Value
                    dtDate.Value = dTime.Date
                    ' cbtime is indexed in quarter hours from midnight: 08:30 gives 8*4 + 30/15 =
                    ' 34. PrepareNewItem's default index 32 is therefore 08:00.
                    Dim iTime As Integer = (dTime.Hour * 4) + (dTime.Minute / 15)
                    cbtime.SelectedIndex = iTime

                    ' cbDuration is indexed in quarter hours starting at 15 minutes: 90 minutes
                    ' gives 90/15 - 1 = 5, and 15 minutes gives index 0.
                    Dim Duration As Integer = ((rs.Fields("fldduration").Value / 15) - 1)
                    cbDuration.SelectedIndex = Duration

                    txtSubject.Text = rs.Fields("fldsubject").Value
                    txtLocation.Text = rs.Fields("fldlocation").Value

                    txtBody.Text = rs.Fields("fldbody").Value

                    ' The label list must exist before the stored label number can be used as an
                    ' index into it.
                    LoadLabels()
                    cbType.SelectedIndex = rs.Fields("fldlabel").Value

                    If rs.Fields("fldimportance").Value = 0 Then
                        rbLow.Checked = True
                    ElseIf rs.Fields("fldimportance").Value = 1 Then
                        rbNormal.Checked = True
                    Else
                        rbHigh.Checked = True
                    End If

                    Dim hasreminder As Boolean = CBool(rs.Fields("fldreminder").Value)
                    chkReminder.Checked = hasreminder

                    Dim isdisimiss As Boolean = CBool(rs.Fields("flddismiss").Value)
                    chkDismiss.Checked = isdisimiss

                    cCustomerID = rs.Fields("fldlinkedcustomer").Value
                    cReservationID = rs.Fields("fldlinkedreservation").Value
                    If IsDBNull(rs.Fields("name").Value) Then
                        txtCustomer.Clear()
                    Else
                        txtCustomer.Text = rs.Fields("name").Value
                    End If
                    If cReservationID = 0 Then
                        txtReservation.Clear()
                    Else
                        ' The reservation description is fetched over the same open connection
                        ' before it is closed in Finally.
                        txtReservation.Text = CM.getReservationDescription(myCn, rs.Fields("fldlinkedreservation").Value, False)
                    End If
                    ' The user list is filled, if still empty, before SelectUser searches it for
                    ' the stored user id.
                    LoadUsers(False, -1)
                    SelectUser(rs.Fields("flduserid").Value)
                Else
                    PrepareNewItem(0, 0)
                End If
            Finally
                ' The recordset is closed only if it is open, since Open may have thrown before
                ' opening it.
                If (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
                MySQL.Close(myCn)
            End Try
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmAppointement_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The preview button is hidden when clGlobal.VIRTUAL is set. The reservation controls
        ' below are shown or hidden together according to clGlobal.ST1(2).
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
        LoadLabels()
        btmnReservation.Visible = clGlobal.ST1(2)
        Label7.Visible = clGlobal.ST1(2)
        btReservation.Visible = clGlobal.ST1(2)
        txtReservation.Visible = clGlobal.ST1(2)
    End Sub

    ''' <summary>
    ''' Fills cbType once with the fixed labels 0 to 11. The item-count guard lets LoadItem and
    ''' PrepareNewItem call it repeatedly without adding duplicates.
    ''' </summary>
    Private Sub LoadLabels()
        If cbType.Items.Count = 0 Then
            cbType.Items.Add(New clsLibrary.lstItem("0", "Normaal", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("1", "Belangrijk", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("2", "Zakelijk", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("3", "Prive", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("4", "Attentie", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("5", "Deadline", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("6", "Verplaatsing", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("7", "Voorbereiding", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("8", "Verjaardag", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("9", "Contacteren", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("10", "Telefoon", "", 0))
            cbType.Items.Add(New clsLibrary.lstItem("11", "Aandacht", "", 0))
            cbType.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills cbUsers once: first the id-0 entry "Algemeen", then every user with flddeleted = 0,
    ''' sorted by name. Its two parameters are not read in this body.
    ''' </summary>
    Private Sub LoadUsers(Optional ByVal lAll As Boolean = False, Optional ByVal selecteduser As Long = -1)
        Try
            If cbUsers.Items.Count = 0 Then
                cbUsers.Items.Add(New clsLibrary.lstItem("0", "Algemeen", "", 0))
                Dim cn As Connection = MySQL.open("", "", "", "", True)
                Dim rs As New Recordset
                rs.Open(" SELECT flduserid,fldusername from tblusers WHERE flddeleted = 0 ORDER BY fldusername;", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
                Do While Not rs.EOF
                    cbUsers.Items.Add(New clsLibrary.lstItem(rs.Fields("flduserid").Value, rs.Fields("fldusername").Value, "", 0))
                    rs.MoveNext()
                Loop
                rs.Close()
                MySQL.Close(cn)
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Resets every control for a new appointment, with ItemID 0, today's date, 08:00, the shortest
    ''' duration, normal importance and the general user. It then applies the optional customer and
    ''' reservation links.
    ''' </summary>
    Public Sub PrepareNewItem(Optional ByVal lCustomerid As Long = 0, Optional ByVal lReservationid As Long = 0)
        Try
            ItemID = 0
            dtDate.Value = Now.Date
            cbtime.SelectedIndex = 32
            rbNormal.Checked = True
            cCustomerID = lCustomerid
            LoadLabels()
            cbType.SelectedIndex = 0

            txtSubject.Clear()
            txtLocation.Clear()
            txtBody.Clear()
            chkDismiss.Checked = False
            cbDuration.SelectedIndex = 0
            chkReminder.Checked = False
            LoadUsers(False, -1)
            cbUsers.SelectedIndex = 0
            If cCustomerID = 0 Then
                txtCustomer.Clear()
            Else
                Dim myCn As Connection = MySQL.open("", "", "", "", True)
                ' When a customer is given, its name also becomes the default subject.
                txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
                txtSubject.Text = txtCustomer.Text
                MySQL.Close(myCn)
            End If
            cReservationID = lReservationid
            If cReservationID = 0 Then
                txtReservation.Clear()
            Else
                Dim myCn As Connection = MySQL.open("", "", "", "", True)
                txtReservation.Text = CM.getReservationDescription(myCn, cReservationID, False)
                ' With only a reservation given, the customer is taken from that reservation. The
                ' customer picker button is then hidden.
                If cCustomerID = 0 Then
                    cCustomerID = CM.CustomerFromReservation(myCn, cReservationID)
                    txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
                    btmnCustomer.Visible = False
                End If
                ' The subject becomes "customer ==> reservation", replacing the customer-only
                ' subject set above.
                txtSubject.Text = txtCustomer.Text & " ==> " & txtReservation.Text
                btmnReservation.Visible = False
                MySQL.Close(myCn)
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Selects the cbUsers item whose id equals lUserid; if several match, the last one wins. If
    ''' none matches, for example a user who has since been deleted, the first entry "Algemeen" is
    ''' selected.
    ''' </summary>
    Private Sub SelectUser(ByVal lUserid As Long)
        Try
            Dim hasValue As Boolean = False
            For Each [type] As clsLibrary.lstItem In cbUsers.Items
                If [type].GetID() = lUserid Then
                    hasValue = True
                    cbUsers.SelectedItem = [type]
                End If
            Next
            If Not hasValue Then cbUsers.SelectedIndex = 0
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnew.Click
        PrepareNewItem(0, 0)
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        SaveItem()

    End Sub

    ''' <summary>
    ''' Saves and then closes with OK. SaveItem reports its own errors, so the dialog closes in
    ''' either case.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        SaveItem()
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Acts only on an item that has been stored (ItemID &gt; 0), and only after the user answers
    ''' Yes. The prompt uses translated texts when clGlobal._ML is set and Dutch defaults otherwise.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Try
            If ItemID > 0 Then
                If MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(381), _
                                   "Agenda punt verwijderen?"), _
                                   IIf(clGlobal._ML, clGlobal._TL(17), _
                                   "Waarschuwing"), MessageBoxButtons.YesNo, _
                                   MessageBoxIcon.Question, _
                                   MessageBoxDefaultButton.Button1) = _
                                   Windows.Forms.DialogResult.Yes Then
                    Dim myCn As Connection = MySQL.open("", "", "", "", True)
                    ' The row is only flagged deleted with a new fldupdate; it is not removed. The
                    ' form is then reset to a blank item.
                    myCn.Execute(" update tblschedule set flddeleted = 1,fldupdate = now() where fldid = " & ItemID & ";")
                    MySQL.Close(myCn)
                    PrepareNewItem(0, 0)
                End If
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        ' The second argument of PrintForm is False for printing here and True for the preview
        ' button below.
        pp.PrintForm(Me, False)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Picks a customer. A result of 0 clears the customer field, and any reservation link is left
    ''' unchanged.
    ''' </summary>
    Private Sub btmnCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnCustomer.Click
        Try
            cCustomerID = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
            If cCustomerID = 0 Then
                txtCustomer.Clear()
            Else
                Dim myCn As Connection = MySQL.open("", "", "", "", True)
                txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
                MySQL.Close(myCn)
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btmnReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnReservation.Click
        Try
            ' Picks a reservation filtered by the current customer. The customer is then replaced
            ' by the reservation's own customer, so both links agree.
            cReservationID = CM.SelectReservation(cCustomerID, 0)
            If cReservationID = 0 Then
                txtReservation.Clear()
            Else
                Dim myCn As Connection = MySQL.open("", "", "", "", True)
                txtReservation.Text = CM.getReservationDescription(myCn, cReservationID, False)
                cCustomerID = CM.CustomerFromReservation(myCn, cReservationID)
                txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
                MySQL.Close(myCn)
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            ' A new customer may not own the linked reservation, so the reservation link is
            ' dropped before the customer is chosen.
            If cReservationID > 0 Then
                cReservationID = 0
                txtReservation.Clear()
            End If
            cCustomerID = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
            Dim myCn As Connection = MySQL.open("", "", "", "", True)
            If cCustomerID > 0 Then
                txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
            Else
                txtCustomer.Clear()
            End If
            MySQL.Close(myCn)

        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            ' Same flow as btmnReservation_Click: a nonzero reservation also sets the customer
            ' from that reservation, and 0 only clears the reservation text.
            cReservationID = CM.SelectReservation(cCustomerID, 0)
            If cReservationID <> 0 Then
                Dim myCn As Connection = MySQL.open("", "", "", "", True)
                txtReservation.Text = CM.getReservationDescription(myCn, cReservationID, False)
                cCustomerID = CM.CustomerFromReservation(myCn, cReservationID)
                txtCustomer.Text = CM.GetCustomerName(myCn, cCustomerID)
                MySQL.Close(myCn)
            Else
                txtReservation.Clear()
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces the captions with entries from clGlobal._TL only when clGlobal._ML is set;
    ''' otherwise the designer texts stay. Unlike the other handlers, errors here are passed with
    ''' the third Errorhandler argument set to False.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(383)

                btnew.ToolTipText = clGlobal._TL(384)
                btSave.ToolTipText = clGlobal._TL(385)
                btDelete.ToolTipText = clGlobal._TL(386)
                btPrint.ToolTipText = clGlobal._TL(387)
                btPreview.ToolTipText = clGlobal._TL(388)
                ToolStripLabel1.Text = clGlobal._TL(389)
                btmnCustomer.ToolTipText = clGlobal._TL(419)
                btmnReservation.ToolTipText = clGlobal._TL(418)

                Label1.Text = clGlobal._TL(390)
                Label2.Text = clGlobal._TL(391)
                Label8.Text = clGlobal._TL(392)
                rbLow.Text = clGlobal._TL(393)
                rbNormal.Text = clGlobal._TL(394)
                rbHigh.Text = clGlobal._TL(395)
                Label9.Text = clGlobal._TL(396)

                chkReminder.Text = clGlobal._TL(397)
                chkDismiss.Text = clGlobal._TL(398)

                Label3.Text = clGlobal._TL(399)
                Label4.Text = clGlobal._TL(400)
                Label5.Text = clGlobal._TL(401)
                Label6.Text = clGlobal._TL(402)
                Label7.Text = clGlobal._TL(403)

                btOK.Text = clGlobal._TL(404)
                btcancel.Text = clGlobal._TL(405)

            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbType_FormatStringChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbType.FormatStringChanged
        ' Each FormatStringChanged event on cbType hands the combo to CM.GetCombo with both
        ' numeric arguments set to 0.
        CM.GetCombo(sender, 0, 0)
    End Sub


End Class
