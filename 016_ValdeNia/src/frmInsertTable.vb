''' <summary>Asks for a number of rows and columns and puts an empty table of that size at the input position.</summary>
Public Class frmInsertTable
    Inherits Form
    Public tx As TXTextControl.TextControl
    Private WithEvents btOK As New Button With {.Text = "OK", .Location = New Point(110, 75)}
    Private nRows As New NumericUpDown With {.Minimum = 1, .Maximum = 100, .Value = 2, .Location = New Point(110, 10)}
    Private nCols As New NumericUpDown With {.Minimum = 1, .Maximum = 20, .Value = 3, .Location = New Point(110, 40)}

    Public Sub New()
        Text = "Tabel invoegen"
        ClientSize = New Size(240, 110)
        FormBorderStyle = FormBorderStyle.FixedDialog
        Controls.AddRange({New Label With {.Text = "Rijen", .Location = New Point(10, 12)}, nRows, New Label With {.Text = "Kolommen", .Location = New Point(10, 42)}, nCols, btOK})
        AcceptButton = btOK
    End Sub

    ' A row is a paragraph with a tab between its cells.
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        tx.Selection.Text = String.Join(vbLf, Enumerable.Repeat(New String(ControlChars.Tab, nCols.Value - 1), nRows.Value)) & vbLf
        DialogResult = DialogResult.OK
    End Sub
End Class
