' Shows the warnings nobody has acknowledged yet (flduserid = 0) in the vswarning grid and lets
' the user acknowledge them. LoadWarnings fills the grid when the form loads. OK runs
' CheckWarning, which writes the current user's id onto each ticked warning and then hides the
' main form's warning button once no unacknowledged warnings remain. The toolbar is merged into
' the main form's toolstrip while the form is open and unmerged when it closes.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmWarningReport
    Dim mysql As New clMySQL
    Dim cm As New clCommon

    Private Sub frmWarningReport_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmWarningReport_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reverting on close keeps this form's buttons from staying on the main toolstrip.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmWarningReport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadWarnings()
    End Sub

    Private Sub LoadWarnings()
        Dim con As ADODB.Connection = mysql.open
        Try
            ' Redraw is switched back on in Finally, so the grid repaints even if the query fails.
            vswarning.Redraw = False
            Dim query As String = "select fldid,fldwarning,flddatetime from tblwarning where flduserid = 0 order by fldid;"
            Dim rs As New ADODB.Recordset
            rs.Open(query, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' The extra row is the header at row 0; data rows start at 1.
            vswarning.Rows.Count = rs.RecordCount + 1
            Dim r As Integer = 1
            ' Filling stops at the end of the records or after row 250, whichever comes first.
            Do Until rs.EOF Or r > 250
                vswarning(r, "flddatetime") = rs("flddatetime").Value
                ' The cell holds an lstItem that pairs the id with the text, so CheckWarning can
                ' get the id back through GetID.
                vswarning(r, "fldwarning") = New clsLibrary.lstItem(rs("fldid").Value, rs("fldwarning").Value)
                rs.MoveNext()
                r += 1
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(con)
            vswarning.AutoSizeRows()
            vswarning.Redraw = True
        End Try
    End Sub

    Private Sub CheckWarning()
        Dim con As ADODB.Connection = mysql.open
        Try
            Dim query As String = ""
            ' Each ticked data row gets its own parameterised update, which makes it non-zero and
            ' drops it out of LoadWarnings' filter.
            For r As Integer = 1 To vswarning.Rows.Count - 1
                If vswarning(r, "ok") = True Then
                    Dim ws As JalveRix.clsLibrary.lstItem = vswarning(r, "fldwarning")
                    query = "update tblwarning set flduserid = ? where fldid  = ?;"
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = con
                    cmd.CommandText = query
                    cmd.Parameters.Append(cmd.CreateParameter("flduserid", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , CInt(JalveRix.clGlobal.CurrentUser)))
                    cmd.Parameters.Append(cmd.CreateParameter("fldid", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , CInt(ws.GetID)))
                    cmd.Execute()
                End If
            Next

            ' The button is only hidden when the count is zero; nothing here shows it again.
            query = "select count(fldid) as total from tblwarning where flduserid = 0;"
            Dim rs As New ADODB.Recordset
            rs.Open(query, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If rs("total").Value = 0 Then
                    Mainform.btwarningmessage.visible = False
                End If
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(con)
        End Try
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' Updates run before closing; Cancel closes without writing anything.
        CheckWarning()
        Me.Close()
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btSelectAll_Click(sender As Object, e As EventArgs) Handles btSelectAll.Click
        ' Only ticks the boxes; nothing is saved until OK.
        For r As Integer = 1 To vswarning.Rows.Count - 1
            vswarning(r, "ok") = True
        Next
    End Sub

End Class
