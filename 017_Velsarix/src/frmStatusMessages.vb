' Shows the entries of the shared clGlobal.lstStatusMessages list in a list box, where the user
' can copy one entry or clear them all. A caller must invoke LoadMessages, because Load only
' translates the captions. On resize, the window state and ToolStrip1 go to cm.MergeToolbar, and
' closing reverts the merge from the main form's toolstrip.
Imports JalveRix

Public Class frmStatusMessages
    Dim cm As New clCommon

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click

        Me.Close()
    End Sub   

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' Clearing the shared list means these messages are not loaded again; Cancel closes
        ' without touching it.
        clGlobal.lstStatusMessages.Clear()

        Me.Close()
    End Sub

    Sub LoadMessages()
        Dim lst As String

        ' Appends without clearing lstMessages first, so calling this twice lists every message
        ' twice.
        For Each lst In clGlobal.lstStatusMessages
            lstMessages.Items.Add(lst)
        Next
    End Sub

    Private Sub frmStatusMessages_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmStatusMessages_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmStatusMessages_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Translate()

    End Sub

    Private Sub Translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(352)
                btOK.Text = clGlobal._TL(353)
                btCancel.Text = clGlobal._TL(354)
            End If
        Catch ex As Exception
            Dim db As New clMySQL
            db.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub lstMessages_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.DoubleClick
        ' SelectedIndex is -1 when nothing is selected, so a double-click on empty space does
        ' nothing.
        If lstMessages.SelectedIndex > -1 Then
            MsgBox(lstMessages.SelectedItem)
            Clipboard.SetText(CStr(lstMessages.SelectedItem))

        End If
    End Sub

    Private Sub lstMessages_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstMessages.SelectedIndexChanged

    End Sub
End Class
