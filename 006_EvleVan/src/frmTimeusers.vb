' Maintains the tbltimeusers table of card IDs and names through the grid vs. LoadPersons fills
' the grid from the table, sorted by name and then card ID. SavePersons replaces the whole table
' with the grid's rows inside one transaction. Saving from the toolbar reloads the grid
' afterwards, while OK saves and then closes. The form's toolbar is merged when the client size
' changes and unmerged from the main form's toolbar on closing.
Option Explicit On
Imports JalveRix
Imports ADODB
Public Class frmTimeUsers
    Dim mysql As New clMySQL
    Dim SQL As String
    Dim cm As New clCommon
    Private Sub LoadPersons()
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try


            SQL = "select * from tbltimeusers order by fldname,fldcardid;"
            cn = mysql.open("", "", "", "", True)

            rs = New ADODB.Recordset
            rs.Open(SQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            ' Data goes into rows 1 to n, and one more row follows it. For example, 3 records give
            ' 5 rows with data in rows 1–3, which is exactly the range SavePersons reads back.
            vs.Rows.Count = rs.RecordCount + 2
            Dim row As Integer = 1
            While Not rs.EOF
                vs(row, "cardid") = rs.Fields("fldcardid").Value
                vs(row, "name") = rs.Fields("fldname").Value
                row = row + 1
                rs.MoveNext()
            End While
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, SQL, 0, False, False)
        Finally
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub
    Private Sub SavePersons()
        Dim cn As ADODB.Connection = Nothing
        Dim inTrans As Boolean = False
        Try
            SQL = ""
            Dim values As New List(Of String)
            Dim row As Integer = 1
            ' Stops before the final row, the extra one LoadPersons leaves after the data, so that
            ' row is not stored.
            For row = 1 To vs.Rows.Count - 2
                If SQL.Length > 0 Then SQL += ","
                Dim cardid As String = CStr(vs(row, "cardid"))
                Dim pname As String = CStr(vs(row, "name"))
                ' Builds one multi-row statement, such as "(?,?),(?,?)" for two rows, with values
                ' holding card ID then name per row in the same order as the placeholders.
                SQL += "(?,?)"
                values.Add(cardid)
                values.Add(pname)
            Next
            cn = mysql.open("", "", "", "", True)
            cn.BeginTrans()
            inTrans = True
            ' The delete and the insert share one transaction, so a failure partway keeps the old
            ' rows.
            cn.Execute("delete from tbltimeusers;")
            ' With no grid rows, the table is simply left empty.
            If SQL.Length > 0 Then
                SQL = "replace into tbltimeusers (fldcardid,fldname) values" & SQL & ";"
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = cn
                cmd.CommandText = SQL
                For Each value As String In values
                    ' The declared size is kept at least 1 so that an empty cell still gets a
                    ' valid parameter length.
                    cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(value)), value))
                Next
                cmd.Execute()
            End If
            cn.CommitTrans()
            inTrans = False
        Catch ex As Exception
            ' Rolls back only once BeginTrans has succeeded. Any rollback error is swallowed so
            ' the original error is the one reported.
            If inTrans Then
                Try
                    cn.RollbackTrans()
                Catch
                End Try
            End If
            mysql.Errorhandler(ex.Message, ex.ToString, True, SQL, 0, False, False)
        Finally
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub
    Private Sub mnbtsave_Click(sender As System.Object, e As System.EventArgs) Handles mnbtsave.Click
        SavePersons()
        ' Reloading shows the stored rows in their sorted order.
        LoadPersons()
    End Sub
    Private Sub btOK_Click(sender As System.Object, e As System.EventArgs) Handles btok.Click
        ' The form closes even if saving failed, because SavePersons reports its own errors
        ' instead of rethrowing them.
        SavePersons()
        Me.Close()
    End Sub

    Private Sub btCancel_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    Private Sub mnbtPrint_Click(sender As System.Object, e As System.EventArgs) Handles mnbtPrint.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub
    Private Sub mnbtPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles mnbtPreview.ButtonClick
        Dim pp As New clPrintPreview
        ' The True argument selects preview, where the print handler passes False.
        pp.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    Private Sub frmTimeUsers_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmTimeUsers_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmTimeUsers_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' In VIRTUAL mode the preview button is hidden before the grid is filled.
        If clGlobal.VIRTUAL Then mnbtPreview.Visible = False
        LoadPersons()
    End Sub
End Class
