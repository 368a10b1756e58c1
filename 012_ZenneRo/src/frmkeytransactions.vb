' Lists key transactions for a chosen date range in the grid vs, showing each transaction's
' customer as the name of that customer's contact with fldindex 0, or "-" when there is none. On
' load the grid shows today. The toolbar button reloads it for the range left in fromdate and
' tilldate after Selectdates. Printing sends the grid with the form title and the range text. Each
' loadTrans call opens its own connection and closes it in Finally.
Imports ADODB
Imports JalveRix.clCommon
Imports ZenneRo.clInterface
Imports JalveRix.clMySQL
Imports C1.Win

Public Class frmkeytransactions
    Dim mysql As New JalveRix.clMySQL
    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Me.Close()
    End Sub

    Private Sub frmkeytransactions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtdate.Text = Format(Now.Date, "dd/MM/yyyy")
        loadTrans(Now.Date, Now.Date)

    End Sub
    Private Sub loadTrans(ByVal from As DateTime, ByVal till As DateTime)
        ' The upper bound is midnight after till and is exclusive, so when from and till are the
        ' same day, that whole day is selected. Newest ids come first.
        Dim sqlstring As String = _
        "select fldid,flddatetime,fldkey,fldinfo,ifnull((select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where fldcustomerid = tblkeytransactions.fldcustomerid and fldindex = 0),'-') as customer from tblkeytransactions where flddatetime >= '" & Format(from, "yyyy-MM-dd") & "' and flddatetime < '" & Format(till.AddDays(1), "yyyy-MM-dd") & "' order by fldid desc;"
        Dim cn As ADODB.Connection
        cn = mysql.open("", "", "", "", True)
        ' Redraw stays off while rows are filled and is turned back on after the Try, even when
        ' loading fails.
        vs.Redraw = False
        Try
            Dim rs As New ADODB.Recordset
            rs.Open(sqlstring, cn)
            ' Row 0 is the header, so the first record goes in row 1 and the grid holds
            ' RecordCount + 1 rows.
            vs.Rows.Count = rs.RecordCount + 1
            Dim currentrow As Integer = 0
            While Not rs.EOF
                currentrow = currentrow + 1
                vs(currentrow, "id") = rs.Fields("fldid").Value
                vs(currentrow, "flddatetime") = Format(rs.Fields("flddatetime").Value, "dd/MM/yyyy HH:mm:ss")
                vs(currentrow, "fldkey") = rs.Fields("fldkey").Value
                vs(currentrow, "fldinfo") = rs.Fields("fldinfo").Value
                vs(currentrow, "customer") = rs.Fields("customer").Value
                rs.MoveNext()
            End While
            rs.Close()

        Catch ex As Exception
            ' On error the message is shown, and rows already filled stay in the grid.
            MsgBox(ex.Message)
        Finally
            mysql.Close(cn)
        End Try
        vs.AutoSizeCols()
        vs.Redraw = True

    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim common As New JalveRix.clCommon
        Dim fromdate = Now.Date
        Dim tilldate = Now.Date
        common.Selectdates(fromdate, tilldate)
        txtdate.Text = Format(fromdate, "dd/MM/yyyy") & "  <>  " & Format(tilldate, "dd/MM/yyyy")
        loadTrans(fromdate, tilldate)
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New JalveRix.clPrintPreview
        pp.PrintFlex(vs, Me, C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text & " => " & txtdate.Text, False)
    End Sub
End Class
