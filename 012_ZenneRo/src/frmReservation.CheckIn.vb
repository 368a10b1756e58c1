' Event handlers and helpers of the reservation form that act on the loaded reservation, held in
' cReservationid, where zero means nothing is loaded or saved yet. Most of them open their own
' ADODB connection through mysql.open, run SQL or pass the connection to helpers, close it again,
' and send any exception to mysql.Errorhandler instead of letting it escape. The shared flag
' blnLoadingReservation lets code change the status combo without the status-change handler
' reacting to it. Checking in can move the status, push the reservation to the C A T server as an
' XML UPDATE, and send SMS texts read from tblsms. Extending turns the form into a new follow-on
' reservation.
Imports ADODB
Imports JalveRix.clGlobal
Imports JalveRix

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Flags the reservation's fiche to be sent again by setting fldlufichestate back to 1 and
    ''' clearing the sent checkbox.
    ''' </summary>
    Private Sub Button5_Click(sender As System.Object, e As System.EventArgs) Handles Button5.Click
        Try
            ' A reservation that was never saved has no row to update, so nothing happens.
            If cReservationid <> 0 Then
                ' Button2 makes No the default, so pressing Enter does not resend by accident.
                If MessageBox.Show("Fiche herzenden?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    chkSendLUOK.Checked = False
                    Dim oRsw As ADODB.Connection = Me.mysql.open("", "", "", "", True)
                    Dim stSQL As String = " update tblreservation set fldlufichestate = 1 where fldreservationid = " & cReservationid & ";"
                    oRsw.Execute(stSQL)
                    mysql.Close(oRsw)
                End If
            End If
        Catch ex As Exception
            ' The True argument differs from the silent handlers further down, which pass False
            ' here.
            Me.mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only when the check-in option becomes checked, not when it is cleared. Each follow-up
    ''' step is switched on or off by its own ST1 or ST3 setting.
    ''' </summary>
    Private Sub optStatusIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStatusIN.CheckedChanged
        If optStatusIN.Checked Then
            Try
                ' Skipped while a reservation is being loaded, so filling the form does not
                ' trigger status changes, C A T messages or SMS texts.
                If blnLoadingReservation = False Then
                    If ST1(249) = True Then 'Automatische statusaanpassing
                        ' The combo's SelectedIndex is read as a ResStatus value, so this only
                        ' works while the combo's item order matches the enum.
                        Dim tmpstatus As ResStatus = cbReservationStatus_1.SelectedIndex
                        Dim i As Integer, iPos As Integer
                        Dim k As Integer
                        ' Raising the flag stops cbReservationStatus_1_SelectedIndexChanged from
                        ' saving or starting the energy step when the index is changed below.
                        blnLoadingReservation = True
                        Select Case tmpstatus
                            ' These three statuses are moved to the item whose ID is 3. The loop
                            ' counts positions until it reaches that ID and then selects it.
                            Case ResStatus.Prospect, ResStatus.Voorlopig, ResStatus.onderhoud
                                iPos = 0
                                For i = 0 To (cbReservationStatus_1.Items.Count - 1)
                                    If CType(cbReservationStatus_1.Items.Item(iPos), JalveRix.clsLibrary.lstItem).GetID = 3 Then Exit For 'iPos blijft Status optie
                                    iPos = iPos + 1
                                Next
                                cbReservationStatus_1.SelectedIndex = iPos
                            ' Betaald moves to the item with ID 5, found the same way. Any other
                            ' status stays as it is.
                            Case ResStatus.Betaald
                                k = 0
                                For i = 0 To (cbReservationStatus_1.Items.Count - 1)
                                    If CType(cbReservationStatus_1.Items.Item(k), JalveRix.clsLibrary.lstItem).GetID = 5 Then Exit For
                                    k = k + 1
                                Next
                                cbReservationStatus_1.SelectedIndex = k
                        End Select
                        ' The flag is put back here, and so it stays True if an exception is
                        ' raised inside the Select.
                        blnLoadingReservation = False
                    End If
                    If ST1(255) = True Then
                        ' Sends this reservation's key to the C A T locations. EnableCATlocations
                        ' does so only when today falls within the stay.
                        EnableCATlocations()
                    End If
                    If ST1(271) = True Then
                        GetTelnorexKeys()
                    End If
                    If ST1(318) Then
                        showWarranty()
                    End If
                    ' An SMS is sent only when both ST3 settings are filled in and the customer
                    ' has a first mobile number.
                    If ST3(223).Length > 0 And ST3(224).Length > 0 And Customer1.txtmobile1.Text.Length > 0 Then
                        'verzenden van sms naar klant
                        Try
                            ' Kept in its own Try with False for the third argument, so an SMS
                            ' failure is handled apart from the rest of the check-in.
                            Dim oRsw As ADODB.Connection = Me.mysql.open("", "", "", "", True)
                            Dim oRso As New ADODB.Recordset
                            ' Picks the check-in texts (fldaction 1) in the customer's chosen
                            ' language, in fldsort order. Each row becomes one SMS.
                            oRso.Open("select fldmessage from tblsms where fldlanguage = " & CType(Customer1.cbLanguage.selectedItem, JalveRix.clsLibrary.lstItem).GetID & " and fldaction = 1 order by fldsort;", oRsw)
                            Do While Not oRso.EOF
                                ' A failed send only shows a notice for that text. The loop goes
                                ' on with the next row.
                                If CM.Send_SMS(Customer1.txtmobile1.Text, oRso.Fields("fldmessage").Value, "a") = False Then
                                    MessageBox.Show("SMS : " & oRso.Fields("fldmessage").Value & vbNewLine & "kon niet naar de SMS gateway verstuurd worden.", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                                oRso.MoveNext()
                            Loop
                            oRso.Close()
                            Me.mysql.Close(oRsw)
                        Catch ex As Exception
                            Me.mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
                        End Try
                    End If
                End If
            Catch ex As Exception
                Me.mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, "", 0, False, False)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Shows the stay from dtFrom to dtTill split by four counting helpers into weeks, weekends,
    ''' midweeks and single days. It only reports the result and changes nothing.
    ''' </summary>
    Private Sub btCheckMidweekend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCheckMidweekend.Click
        Dim singledays As Integer
        Dim midweek As Integer
        Dim weekends As Integer
        Dim weeks As Integer
        weeks = countweeks(dtFrom.Value, dtTill.Value)
        weekends = countweekend(dtFrom.Value, dtTill.Value)
        midweek = countmidweek(dtFrom.Value, dtTill.Value)
        singledays = CountSingleDays(dtFrom.Value, dtTill.Value)
        MsgBox("Weken : " & weeks & vbLf & "Weekends : " & weekends & vbLf & "midweek : " & midweek & vbLf & "enkele dagen : " & singledays, MsgBoxStyle.Information, "Info")
    End Sub
    ''' <summary>
    ''' For each object of the reservation that has a C A T location (fldcatlocation &gt; 0), sends
    ''' an UPDATE that sets the location's masterkey to the reservation id.
    ''' </summary>
    Private Sub EnableCATlocations()
        Try
            If cReservationid > 0 Then
                ' Runs only when today lies between the from and till dates. A future or past stay
                ' sends nothing.
                If dtFrom.Value <= (Now.Date) And dtTill.Value >= Now.Date Then
                    Dim oRsw As ADODB.Connection = Me.mysql.open("", "", "", "", True)
                    Dim oRso As ADODB.Recordset
                    Dim stSQL As String
                    Dim xml_argum, returnmessage, error_message As String
                    stSQL = "select tblobjects.fldobjectname, tblobjects.fldcatlocation from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & cReservationid & " and tblobjects.fldcatlocation > 0;"
                    oRso = New ADODB.Recordset
                    oRso.Open(stSQL, oRsw)
                    ' Only this path warns the user that no cards are linked. DisableCATlocations
                    ' says nothing in that case.
                    If Not oRso.EOF Then
                        Do While Not oRso.EOF
                            ' The message has the form MESSAGE/UPDATE with condition/id naming the
                            ' location and location/masterkey holding the new value. For location
                            ' 7 and reservation 1234 it reads
                            ' ...<id>7</id>...<masterkey>1234</masterkey>...
                            xml_argum = "<MESSAGE>"
                            xml_argum = xml_argum + "<UPDATE>"
                            xml_argum = xml_argum + "<condition>"
                            xml_argum += "<id>" & oRso.Fields("fldcatlocation").Value & "</id>"
                            xml_argum = xml_argum + "</condition>"
                            xml_argum = xml_argum + "<location>"
                            xml_argum = xml_argum + "<masterkey>" & cReservationid & "</masterkey>"
                            xml_argum = xml_argum + "</location>"
                            xml_argum = xml_argum + "</UPDATE>"
                            xml_argum = xml_argum + "</MESSAGE>"
                            returnmessage = CATCONNECTION.write(xml_argum)
                            ' An empty error element in the reply counts as success. Anything else
                            ' goes to the error handler with the server's text, and the loop moves
                            ' on to the next object.
                            error_message = CATCONNECTION.GetXMLValue(returnmessage, "error")
                            If error_message.Length = 0 Then
                                MsgBox("Reservering voor " & oRso.Fields("fldobjectname").Value & " werd naar C A T server verstuurd!", MsgBoxStyle.Information, "Melding")
                            Else
                                mysql.Errorhandler("cat communication error", error_message, True, "", 0, False, False)
                            End If
                            oRso.MoveNext()
                        Loop
                    Else
                        MessageBox.Show("Er zijn geen kaarten gekoppeld", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                    End If
                    oRso.Close()
                    Me.mysql.Close(oRsw)
                End If
            End If
        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors EnableCATlocations but sends an empty masterkey, which frees each linked location
    ''' again. There is no date check, so it works for any saved reservation.
    ''' </summary>
    Private Sub DisableCATlocations()
        Try
            If cReservationid > 0 Then
                Dim oRsw As ADODB.Connection = Me.mysql.open("", "", "", "", True)
                Dim oRso As ADODB.Recordset
                Dim stSQL As String
                Dim xml_argum, returnmessage, error_message As String
                stSQL = "select tblobjects.fldobjectname,tblobjects.fldcatlocation from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & cReservationid & " and tblobjects.fldcatlocation > 0;"
                oRso = New ADODB.Recordset
                oRso.Open(stSQL, oRsw)
                Do While Not oRso.EOF
                    xml_argum = "<MESSAGE>"
                    xml_argum = xml_argum + "<UPDATE>"
                    xml_argum = xml_argum + "<condition>"
                    xml_argum += "<id>" & oRso.Fields("fldcatlocation").Value & "</id>"
                    xml_argum = xml_argum + "</condition>"
                    xml_argum = xml_argum + "<location>"
                    ' The empty masterkey element is the only difference from the enabling
                    ' message.
                    xml_argum = xml_argum + "<masterkey></masterkey>"
                    xml_argum = xml_argum + "</location>"
                    xml_argum = xml_argum + "</UPDATE>"
                    xml_argum = xml_argum + "</MESSAGE>"
                    returnmessage = CATCONNECTION.write(xml_argum)
                    error_message = CATCONNECTION.GetXMLValue(returnmessage, "error")
                    If error_message.Length = 0 Then
                        MsgBox("De opheffing van de reservering voor " & oRso.Fields("fldobjectname").Value & " werd naar C A T server verstuurd!" & vbLf & oRso.Fields("fldobjectname").Value & " werd terug vrij gegeven voor alle kaarten.", MsgBoxStyle.Information, "Melding")
                    Else
                        mysql.Errorhandler("cat communication error", error_message, True, "", 0, False, False)
                    End If
                    oRso.MoveNext()
                Loop
                oRso.Close()
                Me.mysql.Close(oRsw)
            End If
        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub Panel2_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    ''' <summary>
    ''' Extends a stay by a number of nights the user enters, default 1. The form is turned into a
    ''' new reservation that starts on the old till date; the current one is left as it is.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim strnights As String = InputBox("Aantal nachten", "Reservering verlengen", "1")
            ' Cancel or text that is not a number ends the routine without opening a connection.
            ' Int drops any fraction, so 2.7 becomes 2 nights.
            If IsNumeric(strnights) Then
                Dim days As Integer = Int(strnights)
                Dim dtLastDate As Date = dtTill.Value
                Dim dtNewTill As Date = dtLastDate.AddDays(days)
                Dim oRsw As ADODB.Connection = Me.mysql.open("", "", "", "", True)
                ' Checks that the form's objects are free only for the added period, from the old
                ' till date to the new one.
                If CM.CheckObjectsFree(oRsw, CM.ObjectsToList(lstObjects), dtLastDate, dtNewTill, 0) Then
                    ' Despite its name, this keeps the id of the reservation being extended. It is
                    ' used below to copy its quantities.
                    Dim rNewReservationid As Long = cReservationid
                    ' Setting the id to 0 marks the form as a new, unsaved reservation, so the
                    ' next SaveReservation does not overwrite the original.
                    cReservationid = 0
                    CancelPaytermReserveringQuestion = 0
                    dtCreateDate = Now
                    txtresnr.Text = "****, ****"
                    ' Worked case: till 10 March and 3 nights gives a new stay from 10 March to 13
                    ' March.
                    dtTill.Value = dtLastDate.AddDays(days)
                    dtFrom.Value = dtLastDate
                    ' Clears the calculation before quantities are copied from the old reservation
                    ' and recalculated with DoCalculation.
                    Calculation1.LoadCalc(oRsw, 0, 0)
                    txtdossier.Clear()
                    btEWarranty.BackColor = Color.Green
                    btECompuBonus.BackColor = Color.Green
                    ' The control date is set ST2(195) days from today.
                    dtControle.Value = Now.Date.AddDays(ST2(195))
                    resetBT()
                    nmPay1.Value = 0
                    btCalcPayterms.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
                    btStatusPayment.BackColor = Color.Green
                    btKeys.BackColor = Color.Transparent
                    btExtraPersons.BackColor = Color.Transparent
                    btNotes.BackColor = Color.Transparent
                    btReservationnotes.ForeColor = Color.Black
                    Calculation1.getQTYFromOtherReservation(rNewReservationid)
                    DoCalculation()
                    If ST1(271) = True Then
                        ' Saves before opening the employees form. SetRes then receives whatever
                        ' cReservationid holds after the save.
                        SaveReservation()
                        Dim ef As New Telnorex.frmEmployees
                        ef.SetRes(cReservationid, dtFrom.Value, dtTill.Value)
                        ' Pumps messages until the employees form has loaded its data. Only after
                        ' that are the new end date and customer written.
                        While ef.dataloaded = False
                            Application.DoEvents()
                        End While
                        ef.setNewEnddate()
                        ef.WriteCustomer()
                        ef.Close()
                    End If
                End If
                ' Also reached when the objects are not free. In that case the form stays
                ' unchanged and no message is shown.
                Me.mysql.Close(oRsw)
            End If
        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbPurpose_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPurpose.DropDown
        ' Both purpose combos pass themselves and the form's position to CM.GetCombo when they
        ' open.
        CM.GetCombo(sender, Me.Left, Me.Top)
    End Sub

    Private Sub cbPurposeType_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPurposeType.DropDown
        CM.GetCombo(sender, Me.Left, Me.Top)
    End Sub

    ''' <summary>
    ''' If SaveReservation throws, the catch runs before DialogResult is set, and the form stays
    ''' open with its data.
    ''' </summary>
    Private Sub bt_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_ok.Click
        Try
            SaveReservation()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
            ' A form that is not top level is closed, while a top-level one is only hidden, so the
            ' caller can still read it afterwards.
            If Me.GetTopLevel = False Then
                Me.Close()
            Else
                Me.Hide()
            End If

        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Leaves without saving. It closes or hides the same way as bt_ok_Click.
    ''' </summary>
    Private Sub bt_cancel_click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bt_cancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        If Me.GetTopLevel = False Then
            Me.Close()
        Else
            Me.Hide()
        End If
    End Sub

    Private Sub NietAutomatischInlezenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutomatischInlezenToolStripMenuItem.Click
        GetEnergy(True)
    End Sub

    Private Sub frmReservation_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
    End Sub

    Private Sub btCreateNewVisitor_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCreateNewVisitor.ButtonClick
        ' Only a saved reservation can get a new visitor.
        If cReservationid > 0 Then
            Mainform.createnewvisitor(cReservationid)
        End If
    End Sub

    Private Sub LijstMetBezoekersToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LijstMetBezoekersToolStripMenuItem.Click
        If cReservationid > 0 Then
            Dim f As New frmShowVisitors
            f.StartPosition = FormStartPosition.Manual
            ' Centres the visitors list horizontally over this form. With Left 100, Width 800 and
            ' a list 400 wide, x is 100 + 400 - 200 = 300. The list sits 75 pixels below the top
            ' and is as tall as this form.
            Dim tmpx As Integer = ((Me.Width / 2) - (f.Width / 2)) + Me.Left
            Dim tmpy As Integer = Me.Top + 75
            f.Location = New Point(tmpx, tmpy)
            f.Height = Me.Height
            f.LoadAllvisitors(cReservationid)
            f.ShowDialog()
        End If
    End Sub

    Private Sub btOpen_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.ButtonClick
        Try
            ' A zero result counts as no choice, and then the current reservation stays loaded.
            Dim tmp As Long = pr.SelectReservation(0, 0, ResStatus.Onbepaald, True)
            If tmp <> 0 Then
                Dim oRsw As ADODB.Connection
                oRsw = Me.mysql.open("", "", "", "", True)
                LoadReservation(oRsw, tmp)
                Me.mysql.Close(oRsw)
            End If
        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lists reservations of the current customer and opens the chosen one through Mainform, not in
    ''' this form.
    ''' </summary>
    Private Sub LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                ' Passing the customer id, unlike btOpen, filters the selection to that customer.
                Dim rRes As Long = pr.SelectReservation(Customer1.CurrentCustomer, 0, ResStatus.Onbepaald, False)
                If rRes <> 0 Then
                    Mainform.ShowReservation(rRes)
                End If
            Else
                MessageBox.Show("Klant aangeven om specifieke reserveringen te kunnen zoeken.", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            Me.mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' When a status is chosen by hand for a saved reservation whose till date is today, and
    ''' ST1(270) is on, the reservation is saved first. The status-specific work runs only if that
    ''' save succeeds.
    ''' </summary>
    Private Sub cbReservationStatus_1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbReservationStatus_1.SelectedIndexChanged
        If (IsDBNull(dtTill.Value) = False And IsNothing(dtTill.Value) = False) Then
            Try
                If blnLoadingReservation = False And IsDate(dtTill.Value.Date) = True Then
                    ' The till date is compared by date only, so the time of day of dtTill does
                    ' not matter.
                    If (ST1(270) And cReservationid > 0 And dtTill.Value.Date = Now.Date) Then
                        If SaveReservation() = True Then
                            Select Case CType(cbReservationStatus_1.selectedItem, JalveRix.clsLibrary.lstItem).GetID
                                ' A finished reservation loads its energy data, reads the ICY
                                ' status and then applies SetICY, with DoEvents keeping the form
                                ' responsive between steps.
                                Case ResStatus.Afgewerkt
                                    Dim fEnergy As New ZallaLio.frmEnergyForReservation
                                    Me.Cursor = Cursors.WaitCursor
                                    Dim oRsw As ADODB.Connection
                                    oRsw = Me.mysql.open("", "", "", "", True)
                                    Application.DoEvents()
                                    fEnergy.LoadForReservation(oRsw, cReservationid, False)
                                    fEnergy.ReadICYStatus(True)
                                    Application.DoEvents()
                                    fEnergy.SetICY()
                                    Me.Cursor = Cursors.Default
                                    Me.mysql.Close(oRsw)
                                ' Prospect and onderhoud are matched but do nothing beyond the
                                ' save above.
                                Case ResStatus.Prospect, ResStatus.onderhoud
                            End Select
                        End If
                    End If
                End If
            Catch ex As Exception
                Me.mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            End Try
        End If
    End Sub

    Private Sub txtnightsdbl_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtnightsdbl.TextChanged
        ' Every text change passes the nights value straight to the calculation control.
        Calculation1.Days = txtnightsdbl.Text
    End Sub

    Private Sub bttSelectObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttSelectObjects.Click
        ObjectSelection()
    End Sub

End Class
