' Modal dialog that collects a date, a PDF category and a description, which the caller reads from
' the public fields after closing; DialogResult or blncancel tells OK from cancel.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmpdfinput
    Public blncancel As Boolean = False
    Public dtDate As DateTime = Now.Date
    Public ltype As PDFtype = 0
    Public Description1 As String = 0
    Private Sub frmpdfinput_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        pcDate.Value = Now.Date
    End Sub

    Private Sub btSelectDatum_Click(sender As Object, e As EventArgs) Handles btSelectDatum.Click

        Dim ddd As New clCommon
        Dim d As Date = pcDate.Value
        ' pcDate is only updated when SelectDate returns True, reading the chosen date back from
        ' d.
        If ddd.SelectDate(d) = True Then
            pcDate.Value = d
        End If
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        blncancel = True
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        dtDate = pcDate.Value
        ' If no option is checked, ltype keeps its earlier value, 0 on first use.
        If optDefault.Checked = True Then
            ltype = PDFtype.normal
        ElseIf optinvoice.Checked = True Then
            ltype = PDFtype.Invoice
        ElseIf optreport.Checked = True Then
            ltype = PDFtype.Work
        ElseIf optBestelling.Checked = True Then
            ltype = PDFtype.Order
        ElseIf optFax.Checked = True Then
            ltype = PDFtype.Fax
        ElseIf optOther.Checked = True Then
            ltype = PDFtype.Other
        End If

        Description1 = txtDescription1.Text
        ' Setting DialogResult closes the form when shown with ShowDialog.
        Me.DialogResult = DialogResult.OK
    End Sub
End Class
