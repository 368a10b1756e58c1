''' <summary>
''' Applies one set of key-card settings to many customers in a single run. The caller fills
''' lstcustomers first. After the user confirms, ResetAllReservations runs once on the cDalnorio
''' instance. Then, for each customer, a frmDalnorioCards form is opened, its vsKeys grid and three
''' zone combos are edited from this form's selections, SaveCards is called and the form is closed.
''' Every combo starts on an entry that leaves its field untouched, so only the fields the user
''' changes are written. The dropdown handlers pass their combo to GetCombo on the shared clCommon
''' instance.
''' </summary>
Public Class DalnorioPresets
    ''' <summary>
    ''' Customer ids to process, filled from outside before OK is pressed. If the list is empty, the
    ''' reset still runs and the completion message still appears, but no card form opens.
    ''' </summary>
    Public lstcustomers As New List(Of Long)
    Dim t As New cDalnorio
    Dim cm As New JalveRix.clCommon
    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub
    Private Sub btCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        ' Only Yes continues. No leaves this form open and changes nothing.
        If MessageBox.Show("Wijzigingen uitvoeren." & vbLf & "Wijzigingen kunnen niet ongedaan gemaakt worden.", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
            ' Runs once, before any customer is handled, and is not tied to the list.
            t.ResetAllReservations()
            For Each customer As Long In lstcustomers
                Dim fte As New frmDalnorioCards
                fte.customerid = customer
                fte.Show()
                ' Lets the new form process its pending window messages before its grid and combos
                ' are edited.
                Application.DoEvents()
                ' Subtracting 1 gives three states: index 0 becomes -1 and matches no case, so the
                ' field is left alone; index 1 becomes 0 and sets True; index 2 becomes 1 and sets
                ' False. The three selects below use the same mapping.
                Select Case cboNeutral.SelectedIndex - 1
                    Case 0
                        ' Rows are written from index 1 up; row 0 is never changed. Each selection
                        ' is applied to every remaining row of that customer.
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "neutral") = True
                        Next
                    Case 1
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "neutral") = False
                        Next
                End Select
                Select Case cboAntipassback.SelectedIndex - 1
                    Case 0
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "antipassback") = True
                        Next
                    Case 1
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "antipassback") = False
                        Next
                End Select
                Select Case cboActive.SelectedIndex - 1
                    Case 0
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "active") = True
                        Next
                    Case 1
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "active") = False
                        Next
                End Select
                Select Case cboSuperKey.SelectedIndex - 1
                    Case 0
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "superkey") = True
                        Next
                    Case 1
                        For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                            fte.vsKeys(b, "superkey") = False
                        Next
                End Select
                ' Index 0 means no change. Any other choice copies the combo's displayed text, not
                ' its index, into every row.
                If cboZone.SelectedIndex > 0 Then
                    For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                        fte.vsKeys(b, "zone") = cboZone.Text
                    Next
                End If
                If cbozoneinfo.SelectedIndex > 0 Then
                    For b As Integer = 1 To fte.vsKeys.Rows.Count - 1
                        fte.vsKeys(b, "zoneinfo") = cbozoneinfo.Text
                    Next
                End If
                ' The last item means no change. For example, with 5 items, index 4 is skipped,
                ' while index 2 sets cbzone1 to its third item. This only works if both lists hold
                ' their items in the same order.
                If cboMaxCamping.SelectedIndex < cboMaxCamping.Items.Count - 1 Then
                    fte.cbzone1.SelectedIndex = cboMaxCamping.SelectedIndex
                End If
                If cboMaxParking.SelectedIndex < cboMaxParking.Items.Count - 1 Then
                    fte.cbzone2.SelectedIndex = cboMaxParking.SelectedIndex
                End If
                If cboMaxCampingParking.SelectedIndex < cboMaxCampingParking.Items.Count - 1 Then
                    fte.cbzone3.SelectedIndex = cboMaxCampingParking.SelectedIndex
                End If
                Application.DoEvents()
                ' Saving happens per customer, after all edits. Each form is closed before the
                ' next one opens, so only one card form is open at a time.
                fte.SaveCards()
                Application.DoEvents()
                fte.Close()
            Next
            ' Shown once, after the whole list has been processed.
            MessageBox.Show("De wijzigingen werden in de toegangscontrole aangepast.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Me.Close()
        End If
    End Sub
    Private Sub DalnorioPresets_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Index 0 is the "leave unchanged" entry for the four flag combos and the two zone combos.
        cboActive.SelectedIndex = 0
        cboAntipassback.SelectedIndex = 0
        cboNeutral.SelectedIndex = 0
        cboSuperKey.SelectedIndex = 0
        cboZone.SelectedIndex = 0
        cbozoneinfo.SelectedIndex = 0
        ' The max lists instead use their last item as "leave unchanged", matching the checks in
        ' the OK handler.
        cboMaxCamping.SelectedIndex = cboMaxCamping.Items.Count - 1
        cboMaxParking.SelectedIndex = cboMaxParking.Items.Count - 1
        cboMaxCampingParking.SelectedIndex = cboMaxCampingParking.Items.Count - 1
    End Sub
    ''' <summary>
    ''' Each dropdown handler below passes the combo that raised the event to GetCombo with zeros as
    ''' the other two arguments.
    ''' </summary>
    Private Sub cboNeutral_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboNeutral.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboAntipassback_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboAntipassback.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboActive_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboActive.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboSuperKey_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSuperKey.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboZone_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboZone.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbozoneinfo_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbozoneinfo.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboMaxCamping_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaxCamping.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboMaxParking_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaxParking.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cboMaxCampingParking_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMaxCampingParking.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub
End Class
