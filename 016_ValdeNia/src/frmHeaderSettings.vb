''' <summary>Chooses which header or footer of the document to edit.</summary>
Public Class frmHeaderSettings
    Inherits Form
    ''' <summary>
    ''' Set by the caller before the dialog is shown; the double-click handler activates a header or
    ''' footer in it.
    ''' </summary>
    Public tx As TXTextControl.TextControl
    Private WithEvents lst As New ListBox With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Kop- en voettekst"
        ClientSize = New Size(220, 90)
        ' The items are the enum values themselves, so the selected item can go straight to
        ' GetItem.
        lst.Items.AddRange({TXTextControl.HeaderFooterType.Header, TXTextControl.HeaderFooterType.Footer, TXTextControl.HeaderFooterType.FirstHeader, TXTextControl.HeaderFooterType.FirstFooter})
        Controls.Add(lst)
    End Sub

    Private Sub lst_DoubleClick(sender As Object, e As EventArgs) Handles lst.DoubleClick
        If lst.SelectedItem Is Nothing Then Return
        tx.HeadersAndFooters.GetItem(lst.SelectedItem).Activate()
        ' Setting DialogResult closes the modal dialog.
        DialogResult = DialogResult.OK
    End Sub
End Class
