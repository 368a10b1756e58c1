' The small input dialog frmTariff asks a new tariff's name with.
Public Class frmInput
    Inherits Form

    Private ReadOnly txtInput As New TextBox With {.Left = 12, .Top = 32, .Width = 300}

    Public Sub New(ByVal prompt As String, ByVal title As String)
        Text = title
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False
        ClientSize = New Size(326, 100)
        ' Setting DialogResult on each button makes a click close a modal dialog and return that
        ' value from ShowDialog, so no click handlers are needed.
        Dim btOK As New Button With {.Text = "OK", .Left = 156, .Top = 64, .DialogResult = DialogResult.OK}
        Dim btCancel As New Button With {.Text = "Annuleren", .Left = 237, .Top = 64, .DialogResult = DialogResult.Cancel}
        Controls.AddRange({New Label With {.Text = prompt, .Left = 12, .Top = 10, .AutoSize = True}, txtInput, btOK, btCancel})
        AcceptButton = btOK
        CancelButton = btCancel
    End Sub

    Public ReadOnly Property Result As String
        Get
            ' Trimmed on every read, so "  Tarief A " gives "Tarief A" and blank input gives "".
            ' The text is returned after Cancel too, so callers must check the dialog result
            ' first.
            Return txtInput.Text.Trim
        End Get
    End Property
End Class
