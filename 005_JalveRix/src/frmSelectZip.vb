''' <summary>
''' A dialog that closes with OK or Cancel from its two buttons. On load, when clGlobal._ML is True,
''' its title and button captions are replaced with numbered clGlobal._TL entries.
''' </summary>
Public Class frmSelectZip

    Private Sub Translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2462) 'Selecteer gemeente
                btok.Text = clGlobal._TL(2463)
                btcancel.Text = clGlobal._TL(2464) '&Annuleren
            End If


        Catch ex As Exception
            ' A clMySQL instance is created only when a caption error occurs, and is used only to
            ' report it with the third argument False.
            Dim mysql As New clMySQL
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmSelectZip_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Translate()
    End Sub
End Class
