''' <summary>
''' Dialog whose buttons only set DialogResult; the ShowDialog caller reads OK or Cancel once it
''' closes.
''' </summary>
Public Class frmTariffSetArrDep

    Private Sub btcancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Handles btok's click, not another button.
    ''' </summary>
    Private Sub btSetArr_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
