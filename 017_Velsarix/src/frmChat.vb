''' <summary>
''' A form that closes itself when btexit is clicked.
''' </summary>
Public Class frmChat

    Private Sub btexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btexit.Click
        Me.Close()
    End Sub
End Class
