' On every client-size change, the form passes its window state and ToolStrip1 to cm.MergeToolbar.
Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

#Region " Form code"

    Private Sub frmSReservation_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

#End Region

End Class
