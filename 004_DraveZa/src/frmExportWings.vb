''' <summary>
''' Collects a year and month, runs one Wings export for that period (optionally for all customers),
''' then closes; Cancel closes without exporting.
''' </summary>
Public Class frmExportWings
    Dim cm As New JalveRix.clCommon
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub frmExportWings_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The current year is added when it is missing so that the text set below matches an entry
        ' in the list.
        If Not cbYear.Items.Contains(CStr(Now.Year)) Then cbYear.Items.Add(CStr(Now.Year))
        Me.cbYear.Text = Now.Year
        Me.cbMonth.SelectedIndex = 0
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Dim w As New Wings
        ' CInt throws if the year text is not numeric, and the month is passed as its zero-based
        ' position in the list.
        w.WingsExportALL(CInt(Me.cbYear.Text), Me.cbMonth.SelectedIndex, Me.chkAllCustomers.Checked)
        Me.Close()
    End Sub

    Private Sub cbYear_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbYear.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbMonth_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMonth.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub
End Class
