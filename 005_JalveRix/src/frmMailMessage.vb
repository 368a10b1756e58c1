' Shows one mail message read-only, with its sender, recipient, subject and body, in a form whose
' toolbar merges into the main window's toolbar. A caller runs ShowMail before showing the form,
' and it fills the fields only when the message is found. Translate applies the multilingual
' captions on load, and the merged toolbar is rebuilt on resize and undone on close.
Imports System.Windows.Forms

Public Class frmMailMessage
    Dim mysql As New clMySQL
    Dim cm As New clCommon

    Private Sub Translate()
        Try
            If (_ML) Then
                Me.Text = _TL(1989)
                btSave.ToolTipText = _TL(1990)
                btDelete.ToolTipText = _TL(1991)
                btPrint.ToolTipText = _TL(1992)
                btPreview.ToolTipText = _TL(1993)

                Label1.Text = _TL(1994)
                Label3.Text = _TL(1995) 'naar
                Label2.Text = _TL(1996) ' onderwerp

                btOk.Text = _TL(1997)
                btcancel.Text = _TL(1998)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Public Function ShowMail(ByVal lReceived As Boolean, ByVal lID As Long) As Boolean
        ' Stays False unless a message with a positive ID loads, and exceptions are passed to
        ' Errorhandler without changing the result.
        ShowMail = False
        Try
            Dim mailItem As New MailHandling.Mail(lReceived, lID)

            ' An ID of zero or less means not found, so only the warning appears and the fields
            ' stay empty.
            If (mailItem.GetID > 0) Then
                txtFrom.Text = mailItem.GetFrom
                txtto.Text = mailItem.GetTo
                txtMessage.Text = mailItem.GetSubject
                ' The body is a file loaded into the browser control, so printing and preview act
                ' on that document.
                body.Navigate(mailItem.GetBodyFile)
                ShowMail = True
            Else
                MessageBox.Show(IIf(_ML, _TL(2000), "Mail werd niet gevonden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        body.ShowPrintDialog()
    End Sub

    Private Sub btPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btPreview.ButtonClick
        body.ShowPrintPreviewDialog()
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview

        pp.PrintForm(Me, True)
    End Sub

    Private Sub frmMailMessage_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every resize so the merge follows the current window state.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmMailMessage_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Without this revert the main toolbar would keep this form's buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmMailMessage_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If VIRTUAL Then btPreview.Visible = False
        Translate()
    End Sub

    Private Sub btcancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btOk_Click(sender As System.Object, e As System.EventArgs) Handles btOk.Click
        ' OK needs a non-empty recipient, otherwise the form stays open after the notice.
        If (txtto.Text.Length > 0) Then
            Me.Close()
        Else
            MessageBox.Show(IIf(_ML, _TL(1999), "E-mail adres onbekend!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Class
