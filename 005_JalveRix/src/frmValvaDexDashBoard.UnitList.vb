' Fills the dashboard unit list from a "devices" query posted to a web service with Chilkat, and
' sends commands for the open unit through run with a command and a value. Every search control's
' change handler rebuilds the whole list by querying again, but only once bln_loaded is true. The
' output-mode radios, shared by three unit panels, send mode values "0", "1" or "2". They stay
' silent while bln_Unit_Loading is set, so radios can be set during loading without sending
' anything. The timer reloads the open unit through get_device with bln_refresh set, and each
' amount box keeps its price label in step through CalcPrice.
Partial Public Class frmValvaDexDashBoard
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Empties the list first, so a failed or empty query leaves it blank. The JSON reply gives a
    ''' count under "qty" and fields per unit under keys made from a 1-based index, ";" and a field
    ''' name, such as "3;alias".
    ''' </summary>
    Private Sub load_units_in_list()
        lstDash.Clear()
        If account.Length > 0 And pwd.Length > 0 Then
            Dim http As New Chilkat.Http
            Dim success As Boolean = False

            ' If the unlock fails, nothing is posted and no message appears, so the list just
            ' stays empty.
            success = http.UnlockComponent("CHILKAT_UNLOCK_CODE")
            If (success = True) Then
                Dim req As New Chilkat.HttpRequest
                req.AddParam("account", account)
                req.AddParam("pwd", pwd)
                req.AddParam("cmd", "devices")
                Dim resp As Chilkat.HttpResponse = http.PostUrlEncoded("https://devices.example/presys.php", req)
                ' A missing response means the post itself failed, and Chilkat's LastErrorText
                ' explains why.
                If resp Is Nothing Then
                    MessageBox.Show(http.LastErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Else
                    Dim respJsonStr As String = resp.BodyStr
                    Dim jsonResp As New Chilkat.JsonObject
                    success = jsonResp.Load(respJsonStr)
                    Dim iMax As Integer = jsonResp.StringOf("qty")
                    Dim full_Unit_ID As String
                    Dim output_status As Integer
                    Dim output_run_status As Integer
                    ' With a qty of 0 the loop never runs. The filters run in order, and each
                    ' later one applies only while bln_choice is still true.
                    For index As Integer = 1 To iMax

                        full_Unit_ID = jsonResp.StringOf(index & ";full_unit_id")
                        output_status = jsonResp.StringOf(index & ";output_status")
                        output_run_status = jsonResp.StringOf(index & ";output_run_status")
                        Dim bln_choice As Boolean = True
                        ' A unit passes the object filter only if dic_objects has an entry keyed
                        ' by this unit ID whose value equals the search text exactly. The
                        ' ContainsValue check skips the scan when no entry holds that text.
                        If txtSearchObject.Text.Length > 0 Then
                            bln_choice = False
                            If dic_objects.ContainsValue(txtSearchObject.Text) Then
                                For Each ele In dic_objects
                                    If ele.Value = txtSearchObject.Text And ele.Key = full_Unit_ID Then
                                        bln_choice = True
                                        Exit For
                                    End If
                                Next
                            End If
                        End If
                        ' The ID and alias filters need an exact match with the whole text, not a
                        ' partial one.
                        If txtSearchID.Text.Length > 0 And bln_choice = True Then
                            If txtSearchID.Text <> full_Unit_ID Then
                                bln_choice = False
                            End If
                        End If
                        If txtSearchAlias.Text.Length > 0 And bln_choice = True Then
                            If txtSearchAlias.Text <> jsonResp.StringOf(index & ";alias") Then
                                bln_choice = False
                            End If
                        End If

                        ' Status indices below 2 must equal the unit's output_status. For example,
                        ' index 1 keeps only units whose status is 1, while any index of 2 or more
                        ' turns this filter off.
                        If cbSearchStatus.SelectedIndex < 2 And bln_choice = True Then
                            If cbSearchStatus.SelectedIndex <> output_status Then
                                bln_choice = False
                            End If
                        End If
                        ' Likewise, mode indices below 3 must equal output_run_status, and 3 or
                        ' more lists every mode.
                        If cbSearchModus.SelectedIndex < 3 And bln_choice = True Then
                            If cbSearchModus.SelectedIndex <> output_run_status Then
                                bln_choice = False
                            End If
                        End If
                        If bln_choice = True Then
                            Dim relation_code As String = jsonResp.StringOf(index & ";type")
                            ' The type code picks the list image, e.g. "pw" shows as "valvadex02".
                            ' The type radio filter is applied last, and units with any other code
                            ' are never listed.
                            Select Case relation_code
                                Case "pe"
                                    If rbSearchAll.Checked Or rbSearchPE.Checked Then
                                        lstDash.Items.Add(New ListViewItem(full_Unit_ID, "valvadex01"))
                                    End If

                                Case "pw"
                                    If rbSearchAll.Checked Or rbSearchPW.Checked Then
                                        lstDash.Items.Add(New ListViewItem(full_Unit_ID, "valvadex02"))
                                    End If
                                Case "me"
                                    If rbSearchAll.Checked Or rbSearchME.Checked Then
                                        lstDash.Items.Add(New ListViewItem(full_Unit_ID, "valvadex03"))
                                    End If
                                Case "mw"
                                    If rbSearchAll.Checked Or rbSearchMW.Checked Then
                                        lstDash.Items.Add(New ListViewItem(full_Unit_ID, "valvadex04"))
                                    End If
                                Case "pt"
                                    If rbSearchAll.Checked Or rbSearchPT.Checked Then
                                        lstDash.Items.Add(New ListViewItem(full_Unit_ID, "valvadex05"))
                                    End If
                            End Select
                        End If
                    Next
                End If
            End If
        Else
            MessageBox.Show("Geen ValvaDex account!", "WAARSSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' CheckedChanged fires on the radio being cleared as well as on the one being set, so only the
    ''' newly checked radio sends mode "0". Nothing is sent during unit loading or before the form
    ''' has loaded.
    ''' </summary>
    Private Sub rbNormal_CheckedChanged(sender As Object, e As EventArgs) Handles rbValvaDex01Normal.CheckedChanged, rbValvaDex02Normal.CheckedChanged, rbValvaDex05Normal.CheckedChanged
        If bln_Unit_Loading = False Then
            Dim rb As RadioButton = sender
            If rb.Checked = True Then
                If bln_loaded = True Then
                    If run(clsLibrary.Sturing_ValvaDex.Unit_Output_Mode, "0") = False Then
                        Error_run_message()

                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is the shared warning for a command that run reports as not done.
    ''' </summary>
    Private Sub Error_run_message()
        MessageBox.Show("Commando werd niet uitgevoerd", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
    End Sub

    ''' <summary>
    ''' Sends output mode "1" under the same guards as the Normal radios.
    ''' </summary>
    Private Sub rbON_CheckedChanged(sender As Object, e As EventArgs) Handles rbValvaDex01ON.CheckedChanged, rbValvadex02ON.CheckedChanged, rbValvaDex05ON.CheckedChanged
        If bln_Unit_Loading = False Then
            Dim rb As RadioButton = sender
            If rb.Checked = True Then
                If bln_loaded = True Then
                    If run(clsLibrary.Sturing_ValvaDex.Unit_Output_Mode, "1") = False Then
                        Error_run_message()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sends output mode "2" under the same guards.
    ''' </summary>
    Private Sub rbOFF_CheckedChanged(sender As Object, e As EventArgs) Handles rbValvaDex01OFF.CheckedChanged, rbValvaDex02OFF.CheckedChanged, rbValvaDex05OFF.CheckedChanged
        If bln_Unit_Loading = False Then
            Dim rb As RadioButton = sender
            If rb.Checked = True Then
                If bln_loaded = True Then
                    If run(clsLibrary.Sturing_ValvaDex.Unit_Output_Mode, "2") = False Then
                        Error_run_message()
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' The dialog defaults to No, so pressing Enter does not reset the unit, and run's result is
    ''' ignored here.
    ''' </summary>
    Private Sub reset_Unit(sender As Object, e As EventArgs) Handles btValvadex01Reset.Click, btValvaDex02Reset.Click, btValvaDex05Reset.Click
        If MessageBox.Show("Unit resetten?", "VRAAG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            run(clsLibrary.Sturing_ValvaDex.reset_unit, "0")
        End If
    End Sub

    ''' <summary>
    ''' Only a positive amount is sent. Setting the box back to cdefault_value afterwards fires its
    ''' ValueChanged handler, which refreshes the price label.
    ''' </summary>
    Private Sub btValvaDex01Add_Click(sender As Object, e As EventArgs) Handles btValvaDex01Add.Click
        If nmValvadex01Value.Value > 0 Then
            run(clsLibrary.Sturing_ValvaDex.Add_Power, nmValvadex01Value.Value)
            nmValvadex01Value.Value = cdefault_value
        End If
    End Sub

    ''' <summary>
    ''' Each tick reloads the open unit while one is selected. bln_refresh is set before get_device
    ''' so that the call can tell a timer refresh from a first load.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If cFull_Unit_ID <> "" Then
            bln_refresh = True
            get_device(cFull_Unit_ID)

        End If
    End Sub

    ''' <summary>
    ''' The start buttons of both measurement panels send the same command with value "0".
    ''' </summary>
    Private Sub Ne_Measurement_Click(sender As Object, e As EventArgs) Handles btMeStart.Click, btmwStart.Click
        run(clsLibrary.Sturing_ValvaDex.Start_Measurement, "0")
    End Sub

    ''' <summary>
    ''' This does the same add-power step as the other Add buttons, for the 05 panel.
    ''' </summary>
    Private Sub Button5_Click(sender As Object, e As EventArgs) Handles Button5.Click
        If nmValvaDex05Value.Value > 0 Then
            run(clsLibrary.Sturing_ValvaDex.Add_Power, nmValvaDex05Value.Value)
            nmValvaDex05Value.Value = cdefault_value
        End If
    End Sub

    ''' <summary>
    ''' This does the same add-power step for the 02 panel.
    ''' </summary>
    Private Sub btValvaDex02Add_Click(sender As Object, e As EventArgs) Handles btValvaDex02Add.Click
        If nmValvaDex02Value.Value > 0 Then
            run(clsLibrary.Sturing_ValvaDex.Add_Power, nmValvaDex02Value.Value)
            nmValvaDex02Value.Value = cdefault_value
        End If
    End Sub

    ''' <summary>
    ''' The price shows as a fixed-point number with two decimals. For example, a CalcPrice of 12.5
    ''' displays as "(12.50€)".
    ''' </summary>
    Private Sub nmValvadex01Value_ValueChanged(sender As Object, e As EventArgs) Handles nmValvadex01Value.ValueChanged
        lblValvaDex01Price.Text = "(" & Format(CalcPrice(nmValvadex01Value.Value), "fixed") & "€)"
    End Sub

    Private Sub nmValvaDex02Value_ValueChanged(sender As Object, e As EventArgs) Handles nmValvaDex02Value.ValueChanged
        lblValvaDex02Price.Text = "(" & Format(CalcPrice(nmValvaDex02Value.Value), "fixed") & "€)"
    End Sub

    Private Sub nmValvaDex05Value_ValueChanged(sender As Object, e As EventArgs) Handles nmValvaDex05Value.ValueChanged
        lblValvaDex05Price.Text = "(" & Format(CalcPrice(nmValvaDex05Value.Value), "fixed") & "€)"
    End Sub

    ''' <summary>
    ''' This handler checks unit_loading, a different flag from the one the radios use, so the list
    ''' can be filled without sending a command. The selected item must be a clsLibrary.lstItem, and
    ''' its GetID value becomes the command value.
    ''' </summary>
    Private Sub cbValvaDex01Restriction_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbValvaDex01Restriction.SelectedIndexChanged
        If unit_loading = False Then
            Dim liLocation As clsLibrary.lstItem = cbValvaDex01Restriction.SelectedItem
            run(clsLibrary.Sturing_ValvaDex.Set_Venster, liLocation.GetID)
        End If
    End Sub

    ''' <summary>
    ''' Every keystroke in any search box posts a new query and rebuilds the list.
    ''' </summary>
    Private Sub search_text_list(sender As Object, e As EventArgs) Handles txtSearchObject.TextChanged, txtSearchAlias.TextChanged, txtSearchID.TextChanged
        If bln_loaded = True Then
            load_units_in_list()
        End If
    End Sub

    ''' <summary>
    ''' Only the radio that becomes checked triggers a reload, so switching type queries once, not
    ''' twice.
    ''' </summary>
    Private Sub rbSearch_type_list(sender As Object, e As EventArgs) Handles rbSearchPT.CheckedChanged, rbSearchMW.CheckedChanged, rbSearchME.CheckedChanged, rbSearchPW.CheckedChanged, rbSearchPE.CheckedChanged, rbSearchAll.CheckedChanged
        Dim rb As RadioButton = sender
        If rb.Checked = True And bln_loaded = True Then
            load_units_in_list()
        End If
    End Sub

    ''' <summary>
    ''' Changing status or mode reloads the list from the server, not from data already loaded.
    ''' </summary>
    Private Sub search_status_list(sender As Object, e As EventArgs) Handles cbSearchModus.SelectedIndexChanged, cbSearchStatus.SelectedIndexChanged
        If bln_loaded = True Then
            load_units_in_list()
        End If
    End Sub

    ''' <summary>
    ''' The code dialog opens modally and blocks the dashboard until it is closed.
    ''' </summary>
    Private Sub btVoicher_Click(sender As Object, e As EventArgs) Handles btVoicher.Click
        Dim frm As New frmValvaDexAddCode
        frm.ShowDialog()
    End Sub

End Class
