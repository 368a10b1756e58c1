' Supports the customer form by tracking edits, closing, resizing and launching helper dialogs. A
' shared Customer_Change flag is set by the change events of many fields. do_close can save
' through DoSaveCustomer before it closes the form. Timer1 runs the toolbar merge once each time
' it is enabled.
Imports JalveRix
Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The save runs unless lsave is passed as False, and the dialog result is Cancel whether or
    ''' not a save ran.
    ''' </summary>
    Private Sub do_close(Optional ByVal lsave As Boolean = True)
        If lsave Then DoSaveCustomer()
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Turning the timer off first makes each tick a one-shot, so the merge happens once per
        ' enable.
        Timer1.Enabled = False
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmCustomer_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        rs.ResizeAllControls(Me)
    End Sub

    ''' <summary>
    ''' Editing any listed control marks the customer as changed; nothing here clears the flag.
    ''' </summary>
    Private Sub _Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txttva.TextChanged, txtprof.TextChanged, txtStatus.TextChanged, txtExtra1.TextChanged, chkWarning.CheckedChanged, txtExtra2.TextChanged, txtNationNumber.TextChanged, lstCriteria.SelectedValueChanged, txtPhone2.TextChanged, txtfax2.TextChanged, txtMobile2.TextChanged, txtAccount1.TextChanged, txtAccount4.TextChanged, txtAccount3.TextChanged, txtAccount2.TextChanged, txthourPrice.ValueChanged, chkcontractant.CheckedChanged, txtURL.TextChanged, txtSector.TextChanged, cbInvoicecontact.SelectedIndexChanged, txtfax1.TextChanged, txtinvoicemail.TextChanged, txtdamagevalue.TextChanged
        Customer_Change = True
    End Sub

    Private Sub picSMS_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picSMS.Click
        Dim _frmsendsms As New frmsendsms
        _frmsendsms.txtnumber.Text = txtMobile2.Text
        _frmsendsms.ShowDialog()
    End Sub
    Private Sub btValvaDexAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btValvaDexAdd.Click
        Dim frm As New JalveRix.frmValvaDexAddCode
        ' These values come from the Customer1 controls, not from this form's own phone and mail
        ' fields.
        frm.txtPhone.Text = Customer1.txtmobile1.Text
        frm.txtemail.Text = Customer1.txtemail1.Text
        frm.ShowDialog()
    End Sub

End Class
