''' <summary>
''' A list dialog that returns OK as soon as the selection in lstCombo changes.
''' </summary>
Public Class frmCombo

    Public result As String = ""

    Private Sub lstCombo_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstCombo.SelectedIndexChanged
        DialogResult = DialogResult.OK
    End Sub

End Class
