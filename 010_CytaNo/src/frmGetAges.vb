''' <summary>
''' Dialog whose two button handlers set DialogResult, which closes the form when shown with
''' ShowDialog and returns Cancel or OK to its caller.
''' </summary>
Public Class frmGetAges

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
