' Shows a log window that retitles itself on load from a global translation lookup and closes when
' its exit button is clicked.
Imports JalveRix
Public Class frmCompuBonusLog

    Private Sub frmCompuBonusLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        translate()
    End Sub

    Private Sub translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(449)
            End If
        Catch ex As Exception
            Dim myerror As New clMySQL()
            ' Errors while retitling are reported rather than rethrown, so the window still opens
            ' with its designer title.
            myerror.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
