Imports JalveRix

Public Class frmShowOnlineConnections

    Private mysql As New clMySQL
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
    Private Sub getconnections()
        Try
            Dim sql As String
            Dim rsTemp As ADODB.Recordset
            Dim dbTemp As ADODB.Connection

            ' Only sessions of the current virtual account are listed, oldest start first.
            sql = "select * from tblconnections where fldaccountid = " & clGlobal.VirtualAccountID & " order by fldstart;"
            ' Connects to the account database, not the default one opened with empty arguments.
            dbTemp = mysql.open(clGlobal.ACCOUNTSERVER, clGlobal.ACCOUNTDATABASE, clGlobal.ACCOUNTUID, clGlobal.ACCOUNTPWD, True)
            rsTemp = New ADODB.Recordset
            rsTemp.Open(sql, dbTemp, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            vs.Rows.Count = rsTemp.RecordCount + 1
            Dim i As Integer = 1
            While Not rsTemp.EOF
                ' Cells are set by column name, so the grid's ColumnInfo must define user,
                ' browser, from and last.
                vs(i, "user") = rsTemp.Fields("fldusername").Value
                vs(i, "browser") = rsTemp.Fields("fldbrowserid").Value
                vs(i, "from") = rsTemp.Fields("fldstart").Value
                vs(i, "last") = rsTemp.Fields("fldlastactive").Value
                i += 1
                rsTemp.MoveNext()
            End While
            rsTemp.Close()
            mysql.Close(dbTemp)
        Catch ex As Exception

        End Try

    End Sub

    Private Sub frmShowOnlineConnections_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' The list is loaded once when the form opens, with no timer refresh.
        getconnections()
    End Sub
End Class
