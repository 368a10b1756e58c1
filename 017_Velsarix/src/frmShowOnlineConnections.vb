' Lists the tblconnections rows for the current virtual account, ordered by fldstart, when the
' form opens. The Load handler calls getconnections. It opens a connection to the account server
' using the settings held in clGlobal and reads the rows forward-only and read-only. It then
' copies each row's user name, browser id, start and last-active values into vs. The toolbar
' button closes the form.
Imports JalveRix

Public Class frmShowOnlineConnections

    Private mysql As New clMySQL
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub getconnections()
        Dim rsTemp As ADODB.Recordset = Nothing
        Dim dbTemp As ADODB.Connection = Nothing
        Try
            Dim sql As String

            sql = "select * from tblconnections where fldaccountid = " & clGlobal.VirtualAccountID & " order by fldstart;"
            dbTemp = mysql.open(clGlobal.ACCOUNTSERVER, clGlobal.ACCOUNTDATABASE, clGlobal.ACCOUNTUID, clGlobal.ACCOUNTPWD, True)
            rsTemp = New ADODB.Recordset
            rsTemp.Open(sql, dbTemp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            ' Index 0 is left for the header, so vs is sized to the record count plus one and rows
            ' are filled from index 1.
            vs.Rows.Count = rsTemp.RecordCount + 1
            Dim i As Integer = 1
            While Not rsTemp.EOF
                vs(i, "user") = rsTemp.Fields("fldusername").Value
                vs(i, "browser") = rsTemp.Fields("fldbrowserid").Value
                vs(i, "from") = rsTemp.Fields("fldstart").Value
                vs(i, "last") = rsTemp.Fields("fldlastactive").Value
                i += 1
                rsTemp.MoveNext()
            End While
        Catch ex As Exception
            ' A failure is shown only as a message box, and the Finally block still releases both
            ' objects.
            MessageBox.Show(ex.Message)
        Finally
            ' The recordset is closed only if it reached the open state, because an exception can
            ' be raised before or during Open.
            If rsTemp IsNot Nothing AndAlso rsTemp.State = ADODB.ObjectStateEnum.adStateOpen Then
                rsTemp.Close()
            End If
            If dbTemp IsNot Nothing Then
                mysql.Close(dbTemp)
            End If
        End Try

    End Sub

    Private Sub frmShowOnlineConnections_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        getconnections()
    End Sub
End Class
