' Lists every non-deleted object that has a LoRa device in the grid vs, showing its on/off flag
' and latest reading, and writes the on/off flag back to tblobjects as soon as a cell is edited.
' LoadLora fills the grid on load and on refresh. The print, preview, screen and Excel actions all
' work from what the grid currently holds. Each database call opens its own connection through the
' shared mysql helper and closes it again.
Imports ADODB
Imports C1.Win.C1FlexGrid

Public Class frmLoraOnOffStatus
    Private mysql As New JalveRix.clMySQL
    Private Cm As New JalveRix.clCommon
    Private Sub frmLoraOnOffStatus_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadLora()
    End Sub
    Private Sub LoadLora()
        ' Both subqueries take the tblloravalues row with the highest fldid for the object, so
        ' value and time come from the same newest reading; an object without readings gets NULL
        ' for both.
        Dim sql As String = "select fldobjectid,fldobjectname,fldloraonoffstatus,fldlorapulseperunit,(select fldvalue from tblloravalues where fldobjectid = tblobjects.fldobjectid order by fldid desc limit 1) as fldvalue," & _
                                 "(select flddatetime from tblloravalues where fldobjectid = tblobjects.fldobjectid order by fldid desc limit 1) as flddatetime" & _
                                 " from tblobjects where flddeleted = 0 and fldloradevice <> '';"
        Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        Try
        rs.Open(sql, conn, 0, 1)
        ' Row 0 is the header, so data rows start at 1 and the count is records plus one.
        vs.Rows.Count = rs.RecordCount + 1
        Dim i As Integer = 1
        While Not rs.EOF
            Dim it As New JalveRix.clsLibrary.lstItem(CStr(rs.Fields("fldobjectid").Value), CStr(rs.Fields("fldobjectname").Value), "", 0L)
            vs(i, "object") = it
            vs(i, "onoff") = CBool(rs.Fields("fldloraonoffstatus").Value)
            ' Raw pulses are divided by pulses per unit, so 1500 at 100 per unit shows 15.
            vs(i, "value") = If(IsDBNull(rs.Fields("fldvalue").Value), Nothing, rs.Fields("fldvalue").Value / rs.Fields("fldlorapulseperunit").Value)
            vs(i, "datetime") = rs.Fields("flddatetime").Value
            i += 1
            rs.MoveNext()
        End While
        Finally
            ' Close only if open, because rs.Open may have thrown first.
            If (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
            mysql.Close(conn)
        End Try
    End Sub
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Nothing is left to save here, since vs_AfterEdit writes each change at once.
    ''' </summary>
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub
    Private Sub btRefresh_Click(sender As Object, e As EventArgs) Handles btRefresh.Click
        LoadLora()
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim PP As New JalveRix.clPrintPreview
        PP.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim PP As New JalveRix.clPrintPreview
        PP.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim PP As New JalveRix.clPrintPreview
        PP.PrintForm(Me, True)
    End Sub

    Private Sub btExcel_Click(sender As Object, e As EventArgs) Handles btExcel.Click
        Dim cm As New JalveRix.clCommon
        cm.SaveExcel(vs, "Electra", "aan/uit+meterstanden")
    End Sub

    Private Sub vs_AfterEdit(sender As Object, e As RowColEventArgs) Handles vs.AfterEdit
        ' The edited cell is read as the new state and stored as '1' or '0' against the row's
        ' object id.
        Dim onoff As Boolean = CBool(vs(e.Row, e.Col))
        Dim l As JalveRix.clsLibrary.lstItem = vs(e.Row, "object")
        Dim v As String = "0"
        If onoff = True Then v = "1"
        Dim sql As String = "update tblobjects set fldloraonoffstatus = '" & v & "' where fldobjectid = " & l.GetID & ";"
        Dim connect As ADODB.Connection = mysql.open("", "", "", "", True)
        connect.Execute(sql)
        mysql.Close(connect)
    End Sub
End Class
