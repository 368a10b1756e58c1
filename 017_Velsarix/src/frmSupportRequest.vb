' Support request window whose code only sets its translated title and closes on the Close button.
' On resize it passes ToolStrip1 to CM.MergeToolbar, and when closing it reverts the merge from
' the main form's toolstrip.
Imports JalveRix

Public Class frmSupportRequest

    Dim CM As New clCommon

    Private Sub translate()
        Try
            ' The title is replaced only when clGlobal._ML is True, so otherwise the designer
            ' caption stays. Any exception goes to clMySQL's Errorhandler instead of escaping from
            ' Load.
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(919)
            End If
        Catch ex As Exception
            Dim db As New clMySQL
            db.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    Private Sub frmSupportRequest_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmSupportRequest_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmSupportRequest_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        translate()
    End Sub
End Class
