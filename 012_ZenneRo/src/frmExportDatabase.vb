' Shows a dialog for picking an export target, with the choices built from translated strings. The
' OK and cancel buttons only set DialogResult, which closes the modal dialog.
Imports JalveRix
Public Class frmExportDatabase
    ''' <summary>
    ''' Despite its name, this handler is wired to btcancel.
    ''' </summary>
    Private Sub mnbtReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmExportDatabase_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Translate()
        ' Default entry with id -1, labelled ST3(116), or "Velsarix" when that text is empty.
        lstExport.Items.Add(New clsLibrary.lstItem(-1, IIf(ST3(116).Length = 0, "Velsarix", ST3(116)), "", 0))
        ' Each pipe-separated entry is split on semicolons, and only its first field is used as
        ' the label. The item id is the entry's position, so "A;x|B;y" gives ids 0 "A" and 1 "B".
        Dim lst() As String = Split(ST3(115), "|")
        Dim a As Integer = 0
        For a = 0 To lst.Length - 1
            Dim itm() As String = Split(lst(a), ";")
            lstExport.Items.Add(New clsLibrary.lstItem(a, itm(0), "", 0))
        Next
        ' Index 0 is always the default entry with id -1.
        lstExport.SelectedIndex = 0
    End Sub
    Private Sub Translate()
        Try
            ' The title is translated only when _ML is True, and any failure goes to Errorhandler
            ' so loading continues.
            If _ML = True Then
                Me.Text = _TL(1021)
            End If
        Catch ex As Exception
            Dim a As New clMySQL
            a.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub
End Class
