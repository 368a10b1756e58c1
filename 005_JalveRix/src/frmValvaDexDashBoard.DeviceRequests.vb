' Fetches one unit's settings and readings from the remote unit-control service, fills the
' dashboard with them, and sends run commands back. get_device posts account, pwd and the unit id,
' then parses the JSON reply with Chilkat. It stores prices and device ids in form fields, shows
' the panel for the unit type, and adds each listed unit to lstDash. CalcPrice uses the price and
' power fields that get_device stored, so its results only make sense after a valid reply. run
' reuses cDevice_unit_id and cUnit_Id from the last valid get_device, so a unit must be loaded
' before a command is sent.
Partial Public Class frmValvaDexDashBoard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing is requested when account or pwd is empty. bln_refresh, set elsewhere, decides
    ''' whether the editable controls are rebuilt or only the live status fields are updated. Those
    ''' editable controls are the ranges, the restriction list and the value fields.
    ''' </summary>
    Private Sub get_device(ByVal id As String)
        ' unit_loading stays True for the whole request and is reset at the end, including when no
        ' credentials are set.
        Me.unit_loading = True
        If account.Length > 0 And pwd.Length > 0 Then
            Dim objHttp As New Chilkat.Http
            Dim bSuccess As Boolean
            bSuccess = False

            ' The request is only sent when the Chilkat unlock succeeds. Otherwise the form is
            ' left as it is, apart from the panel hiding on the next line.
            bSuccess = objHttp.UnlockComponent("CHILKAT_UNLOCK_CODE")
            ' Panels are hidden only when switching to a different unit. A refresh of the unit
            ' already shown keeps its panels visible while the new data arrives.
            If id <> cFull_Unit_ID Then Hide_Panels()
            If bSuccess = True Then

                Dim req As New Chilkat.HttpRequest
                req.AddParam("account", account)
                req.AddParam("pwd", pwd)
                req.AddParam("cmd", "device")
                req.AddParam("value", id)

                Dim resp As Chilkat.HttpResponse = objHttp.PostUrlEncoded("https://unitcontrol.example/velsarix.php", req)

                ' A missing response means the transport failed. The error text is logged through
                ' mysql.Errorhandler, the user is warned, and the dashboard form closes.
                If resp Is Nothing Then
                    mysql.Errorhandler(objHttp.LastErrorText, "", False, "", 0L, False, False)

                    MessageBox.Show("Error connection to ValvaDex System", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Me.Close()

                Else
                    Dim json As Chilkat.JsonObject
                    json = New Chilkat.JsonObject()
                    bSuccess = json.Load(resp.BodyStr)

                    ' A reply whose result is anything but "valid" skips all unit fields below but
                    ' still runs the unit-list loop after this block.
                    If json.StringOf("result") = "valid" Then
                        bln_Unit_Loading = True
                        ' cFull_Unit_ID changes only on a valid reply, so it keeps naming the unit
                        ' whose data is on screen.
                        cFull_Unit_ID = id
                        txtID.Text = cFull_Unit_ID
                        txtAlias.Text = json.StringOf("alias")
                        ' The object name comes from the local dic_objects map, not from the
                        ' reply, and an id missing from the map shows "?".
                        If dic_objects.ContainsKey(id) = True Then txtObject.Text = dic_objects(id) Else txtObject.Text = "?"
                        cDecreaseForPrice = json.StringOf("decreaseforprice")
                        cDevice_unit_id = json.StringOf("device_unit_id")
                        cUnit_Id = json.StringOf("unit_id")
                        cdefault_value = json.StringOf("default_value")
                        Dim output_run_status As Integer
                        Dim output_status As Integer
                        Dim _current_pulse As Integer
                        Dim _total As Decimal
                        _current_pulse = json.StringOf("current_pulse")
                        output_status = json.StringOf("output_status")
                        output_run_status = json.StringOf("output_run_status")
                        ' Pulses are scaled by the decreaseforprice divisor. For example, 1500
                        ' pulses with a divisor of 1000 give 1.5, which Format "fixed" shows as
                        ' 1.50.
                        _total = _current_pulse / cDecreaseForPrice
                        _type = json.StringOf("type")

                        ' Money and power fields arrive as integers scaled by 10000, so a price of
                        ' "2500" becomes 0.25. Decimal.Parse throws if one of these fields is
                        ' empty or not numeric.
                        cPrice = Decimal.Parse(json.StringOf("price")) / 10000
                        ' A transactionincl of 0 makes CalcPrice add transaction costs on top of
                        ' the price. Any other value means they are already included.
                        cTransactionIncl = IIf(json.StringOf("transactionincl") = 0, False, True)
                        cTransactionFixed = Decimal.Parse(json.StringOf("transactionfixed")) / 10000
                        ctransactionPercent = Decimal.Parse(json.StringOf("transactionpercent")) / 10000
                        power_restricion = Decimal.Parse(json.StringOf("power_restriction")) / 10000
                        power_default = Decimal.Parse(json.StringOf("power_default")) / 10000
                        power_max = Decimal.Parse(json.StringOf("power_max")) / 10000
                        power_percent = Decimal.Parse(json.StringOf("power_percent")) / 10000
                        Dim i As Integer
                        ' Only the group box for the reported type is made visible. An unknown
                        ' type shows no panel but still gets the notification fields filled below.
                        Select Case _type
                            Case "pe"
                                Me.grValvaDex01.Visible = True
                                pnalert.Visible = True
                                Me.txtValvaDex01Pulse.Text = _current_pulse
                                Me.txtValvadex01TotalValue.Text = Format(_total, "fixed")
                                Me.txtValvaDex01Current.Text = json.StringOf("average_current")
                                If output_status = 0 Then Me.txtValvaDex01Status.Text = "Uit" Else Me.txtValvaDex01Status.Text = "Aan"
                                ' Run status 0, 1 and 2 select the Normal, ON and OFF buttons. Any
                                ' other value leaves the radio buttons as they were.
                                If output_run_status = 0 Then Me.rbValvaDex01Normal.Checked = True Else If output_run_status = 1 Then Me.rbValvaDex01ON.Checked = True Else If output_run_status = 2 Then Me.rbValvaDex01OFF.Checked = True
                                ' These controls are rebuilt only when bln_refresh is False, so a
                                ' refresh leaves the user's current choices in them untouched.
                                If bln_refresh = False Then
                                    Me.cbValvaDex01Restriction.Items.Clear()
                                    ' Builds current-limit choices from power_default to power_max
                                    ' in steps of 2. For example, 16 to 25 gives 16, 18, 20, 22
                                    ' and 24 A. The entry equal to power_restricion is selected,
                                    ' and if none matches, nothing is selected.
                                    For i = power_default To power_max Step 2
                                        cbValvaDex01Restriction.Items.Add(New clsLibrary.lstItem(i, i.ToString & " A", "", 0L))
                                        If i = power_restricion Then cbValvaDex01Restriction.SelectedIndex = cbValvaDex01Restriction.Items.Count - 1
                                    Next
                                    ' The range is set before Value, so the value is checked
                                    ' against the new limits. A default below min_value is raised
                                    ' to the minimum.
                                    Me.nmValvadex01Value.Minimum = json.StringOf("min_value")
                                    Me.nmValvadex01Value.Maximum = json.StringOf("max_value")
                                    Me.nmValvadex01Value.Value = IIf(cdefault_value < Me.nmValvadex01Value.Minimum, Me.nmValvadex01Value.Minimum, cdefault_value)
                                    ' The price label depends on power_restricion and the
                                    ' transaction fields read above, through CalcPrice.
                                    Me.lblValvaDex01Price.Text = "(" & Format(CalcPrice(Me.nmValvadex01Value.Value), "fixed") & "€)"
                                End If
                                Me.chkOverPowered.Checked = IIf(json.StringOf("output_power_interruption") = 0, False, True)
                            Case "pw"
                                Me.grValvaDex02.Visible = True
                                pnalert.Visible = True
                                Me.txtValvadex02Pulse.Text = _current_pulse
                                Me.txtValvadex02CurrentValue.Text = Format(_total, "fixed")
                                If output_status = 0 Then Me.txtValvadex02Status.Text = "Uit" Else Me.txtValvadex02Status.Text = "Aan"
                                If output_run_status = 0 Then Me.rbValvaDex02Normal.Checked = True Else If output_run_status = 1 Then Me.rbValvadex02ON.Checked = True Else If output_run_status = 2 Then Me.rbValvaDex02OFF.Checked = True
                                If bln_refresh = False Then
                                    Me.nmValvaDex02Value.Minimum = json.StringOf("min_value")
                                    Me.nmValvaDex02Value.Maximum = json.StringOf("max_value")
                                    ' cdefault_value is used only when it is above the minimum;
                                    ' otherwise the minimum is used.
                                    Me.nmValvaDex02Value.Value = IIf(cdefault_value > Me.nmValvaDex02Value.Minimum, cdefault_value, Me.nmValvaDex02Value.Minimum)
                                    Me.lblValvaDex02Price.Text = "(" & Format(CalcPrice(Me.nmValvaDex02Value.Value), "fixed") & "€)"
                                End If
                            Case "me"
                                grValvaDex03.Visible = True
                                ' Measurement 1 fills only grme2 with the p_ range. Measurement 2
                                ' fills grme1 with the p_ range on a first load and puts the c_
                                ' range in grme2. Any other value shows the group with no detail
                                ' box.
                                Dim t As Integer = json.StringOf("measurement")
                                If t = 1 Then
                                    ' Counts are divided by the same decreaseforprice divisor as
                                    ' the total. get_Value turns a missing count into 0, and
                                    ' get_Date turns a missing date into the current time.
                                    Dim p_from As Decimal = Me.get_Value(json.StringOf("p_frompulse")) / cDecreaseForPrice
                                    Dim p_till As Decimal = Me.get_Value(json.StringOf("p_tillpulse")) / cDecreaseForPrice
                                    Dim p_diff As Decimal = p_till - p_from
                                    grme2.Visible = True
                                    ' The label gives start value and time, end value and time,
                                    ' and the difference. For example, 100.00 to 112.50 Kwh ends
                                    ' with "==> 12.50 Kwh".
                                    lblme2.Text = "Van " & Format(p_from, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("p_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(p_till, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("p_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(p_diff, "fixed") & " Kwh"
                                ElseIf t = 2 Then
                                    Dim c_from As Decimal
                                    Dim c_till As Decimal
                                    Dim c_diff As Decimal

                                    If bln_refresh = False Then
                                        Dim p_from As Decimal = Me.get_Value(json.StringOf("p_frompulse")) / cDecreaseForPrice
                                        Dim p_till As Decimal = Me.get_Value(json.StringOf("p_tillpulse")) / cDecreaseForPrice
                                        Dim p_diff As Decimal = p_till - p_from
                                        grme1.Visible = True
                                        lblme1.Text = "Van " & Format(p_from, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("p_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(p_till, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("p_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(p_diff, "fixed") & " Kwh"
                                    End If
                                    c_from = Me.get_Value(json.StringOf("c_frompulse")) / cDecreaseForPrice
                                    c_till = Me.get_Value(json.StringOf("c_tillpulse")) / cDecreaseForPrice
                                    c_diff = c_till - c_from
                                    grme2.Visible = True
                                    lblme2.Text = "Van " & Format(c_from, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("c_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(c_till, "fixed") & " Kwh op " & Format(Me.get_Date(json.StringOf("c_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(c_diff, "fixed") & " Kwh"
                                End If
                            Case "mw"
                                grValvaDex04.Visible = True
                                ' Same layout and measurement rules as the "me" case, but in
                                ' litres and with the grmw controls.
                                Dim t As Integer = json.StringOf("measurement")
                                If t = 1 Then
                                    Dim p_from As Decimal = Me.get_Value(json.StringOf("p_frompulse")) / cDecreaseForPrice
                                    Dim p_till As Decimal = Me.get_Value(json.StringOf("p_tillpulse")) / cDecreaseForPrice
                                    Dim p_diff As Decimal = p_till - p_from
                                    grmw2.Visible = True
                                    lblmw2.Text = "Van " & Format(p_from, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("p_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(p_till, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("p_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(p_diff, "fixed") & " L"
                                ElseIf t = 2 Then
                                    Dim c_from As Decimal
                                    Dim c_till As Decimal
                                    Dim c_diff As Decimal

                                    If bln_refresh = False Then
                                        Dim p_from As Decimal = Me.get_Value(json.StringOf("p_frompulse")) / cDecreaseForPrice
                                        Dim p_till As Decimal = Me.get_Value(json.StringOf("p_tillpulse")) / cDecreaseForPrice
                                        Dim p_diff As Decimal = p_till - p_from
                                        grmw1.Visible = True
                                        lblmw1.Text = "Van " & Format(p_from, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("p_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(p_till, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("p_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(p_diff, "fixed") & " L"
                                    End If
                                    c_from = Me.get_Value(json.StringOf("c_frompulse")) / cDecreaseForPrice
                                    c_till = Me.get_Value(json.StringOf("c_tillpulse")) / cDecreaseForPrice
                                    c_diff = c_till - c_from
                                    grmw2.Visible = True
                                    lblmw2.Text = "Van " & Format(c_from, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("c_fromdate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "Tot " & Format(c_till, "fixed") & " L op " & Format(Me.get_Date(json.StringOf("c_tilldate")), "dd/MM/yyyy HH:mm:ss") & vbCrLf & "==> " & Format(c_diff, "fixed") & " L"
                                End If
                            Case "pt"
                                pnalert.Visible = True
                                Me.grValvaDex05.Visible = True
                                Dim h As Integer
                                Dim m As Integer
                                Dim s As Integer
                                Dim sec As Integer

                                ' Splits a seconds count into hours, minutes and seconds. For
                                ' example, 3725 gives h = 1, sec = 125, s = 5 and m = 2, shown as
                                ' 01:02:05. Counts of 24 hours or more wrap, because TimeSerial
                                ' rolls into the next day and HH shows only the hour of day.
                                h = (_current_pulse - (_current_pulse Mod 3600)) / 3600 : sec = _current_pulse - (h * 3600)
                                s = sec Mod 60
                                m = (sec - s) / 60
                                Me.txtValvaDex05Time.Text = Format(TimeSerial(h, m, s), "HH:mm:ss")
                                If output_status = 0 Then Me.txtValvaDex05Status.Text = "Uit" Else Me.txtValvaDex05Status.Text = "Aan"
                                If output_run_status = 0 Then Me.rbValvaDex05Normal.Checked = True Else If output_run_status = 1 Then Me.rbValvaDex05ON.Checked = True Else If output_run_status = 2 Then Me.rbValvaDex05OFF.Checked = True
                                If bln_refresh = False Then
                                    Me.nmValvaDex05Value.Minimum = json.StringOf("min_value")
                                    Me.nmValvaDex05Value.Maximum = json.StringOf("max_value")
                                    ' A default below the minimum keeps the control's current
                                    ' Value. Since the new Minimum has just been applied, that
                                    ' Value is already at least the minimum.
                                    Me.nmValvaDex05Value.Value = IIf(cdefault_value >= (Me.nmValvaDex05Value.Minimum), cdefault_value, Me.nmValvaDex05Value.Value)
                                    Me.lblValvaDex05Price.Text = "(" & Format(CalcPrice(Me.nmValvaDex05Value.Value), "fixed") & "€)"
                                End If
                        End Select
                        ' Notification fields are filled for every valid reply, whatever the type.
                        ' Each flag is off only when the reply gives 0.
                        Me.txtNotificationPhone.Text = json.StringOf("sms")
                        Me.txtNotificationmail.Text = json.StringOf("email")

                        chkSMSStart.Checked = IIf(json.StringOf("sms_on_start") = 0, False, True)
                        chkSMSLow.Checked = IIf(json.StringOf("sms_on_low") = 0, False, True)
                        chkSMSEND.Checked = IIf(json.StringOf("sms_on_end") = 0, False, True)
                        chkEmailStart.Checked = IIf(json.StringOf("email_on_start") = 0, False, True)
                        chkEmailLow.Checked = IIf(json.StringOf("email_on_low") = 0, False, True)
                        chkEmailEnd.Checked = IIf(json.StringOf("email_on_end") = 0, False, True)

                        ' This is cleared only on a valid reply; after an invalid one,
                        ' bln_Unit_Loading keeps the value it had before.
                        bln_Unit_Loading = False
                    End If
                    Dim qty As Integer
                    ' The unit list is read whether or not the result was valid. Entries are keyed
                    ' by the index, ";" and the field name, counting from 1, and a qty of 0 adds
                    ' nothing.
                    qty = json.StringOf("qty")
                    ' Each unit is appended to lstDash with the image key for its type. Unknown
                    ' types are skipped, and nothing here clears lstDash first.
                    For i1 As Integer = 1 To qty
                        Dim full_unit_id As String = json.StringOf(i1 & ";full_unit_id")
                        Dim type As String = json.StringOf(i1 & ";type")


                        Select Case type
                            Case "pe"
                                lstDash.Items.Add(New ListViewItem(full_unit_id, "valvadex01"))
                            Case "pw"
                                lstDash.Items.Add(New ListViewItem(full_unit_id, "valvadex02"))
                            Case "me"
                                lstDash.Items.Add(New ListViewItem(full_unit_id, "valvadex03"))
                            Case "mw"
                                lstDash.Items.Add(New ListViewItem(full_unit_id, "valvadex04"))
                            Case "pt"
                                lstDash.Items.Add(New ListViewItem(full_unit_id, "valvadex05"))
                        End Select
                    Next
                End If
            End If
        End If
        Me.unit_loading = False
    End Sub

    ''' <summary>
    ''' Returns the price for qty units: qty times cPrice, plus a surcharge for "pe" units whose
    ''' restriction differs from the default. For example, 10 units at 0.25 give 2.50. With a
    ''' default of 16 A, a restriction of 20 A and power_percent 5, the surcharge is 2.50/100 × (4 ×
    ''' 5) = 0.50, giving 3.00.
    ''' </summary>
    Private Function CalcPrice(ByVal qty As Decimal) As Decimal
        Dim price As Decimal = Nothing
        price = qty * cPrice
        If _type = "pe" And power_percent <> 0 And power_default <> power_restricion Then
            price += (price / 100) * ((power_restricion - power_default) * power_percent)
        End If

        ' When costs are not included, the transaction cost is a percentage of the price, never
        ' below 0.01, and the fixed fee comes after it. For example, 2 % of 3.00 adds 0.06, and a
        ' fixed fee of 0.25 then gives 3.31.
        If cTransactionIncl = False Then
            Dim transaction As Decimal
            transaction = (price / 100) * ctransactionPercent
            If transaction < 0.01 Then
                transaction = 0.01D
            End If
            price += transaction
            If price <> 0 Then price += cTransactionFixed
        End If

        Return price
    End Function

    ''' <summary>
    ''' Returns 0 for any text that IsNumeric rejects, such as an empty or missing field.
    ''' </summary>
    Private Function get_Value(ByVal t As String) As Decimal
        Dim value As Decimal = Nothing
        If IsNumeric(t) Then value = t
        Return value
    End Function

    ''' <summary>
    ''' Falls back to the current time when the text is not a date, so a missing date shows as now.
    ''' </summary>
    Private Function get_Date(ByVal t As String) As Date
        Dim value As Date = Now()
        If IsDate(t) Then value = Date.Parse(t)
        Return value
    End Function

    ''' <summary>
    ''' Posts a command for the loaded unit: id goes as id and value as d3. d1 and d2 are the device
    ''' and unit ids stored by the last valid get_device reply. Returns True only when the reply
    ''' body loads as JSON, and its content is not inspected.
    ''' </summary>
    Private Function run(ByVal id As Integer, ByVal value As String) As Boolean
        Dim blnResult As Boolean = False
        If account.Length > 0 And pwd.Length > 0 Then
            Dim objHttp As New Chilkat.Http
            Dim bSuccess As Boolean
            bSuccess = False

            bSuccess = objHttp.UnlockComponent("CHILKAT_UNLOCK_CODE")
            If bSuccess = True Then
                Dim req As New Chilkat.HttpRequest
                req.AddParam("l", "nl")
                req.AddParam("id", id)
                req.AddParam("d1", cDevice_unit_id)
                req.AddParam("d2", cUnit_Id)
                req.AddParam("d3", value)
                Dim resp As Chilkat.HttpResponse = objHttp.PostUrlEncoded("https://unitcontrol.example/run.php", req)
                If resp Is Nothing Then
                    ' A failed request here only shows the error text and returns False. Unlike
                    ' get_device, the form stays open.
                    System.Windows.Forms.MessageBox.Show(objHttp.LastErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim json As Chilkat.JsonObject
                    json = New Chilkat.JsonObject()
                    bSuccess = json.Load(resp.BodyStr)
                    If bSuccess Then
                        blnResult = True
                    End If
                End If
            End If
        End If
        Return blnResult
    End Function

End Class
