' Shows one day's GDPR transaction records in a grid, newest first, and lets the user choose
' another day, add a registration, print, preview or export. Every reload queries the records for
' the day held in currentdate, refills the grid and updates the header label. That label text is
' then reused as the title for printing and export.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Imports TordeDor
Public Class frmgdprregister
    ''' <summary>
    ''' Starts as today with no time part; the date picker works on this field, and every reload
    ''' reads it.
    ''' </summary>
    Private currentdate As Date = Now.Date
    Private mysql As New clMySQL
    Private CM As New clCommon
    Private Sub frmgdprregister_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        Loadregistrations()
    End Sub
    Private Sub Loadregistrations()
        Dim sql As String
        Dim rs As ADODB.Recordset
        Dim cn = mysql.open("", "", "", "", True)
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Try
            vs.Redraw = False
            lbldate.Text = "GDPR-registratie voor " & Format(currentdate, "dd/MM/yyyy")
            ' The range runs from midnight of the chosen day up to, but not including, midnight of
            ' the next day, so it catches every time within that day.
            sql = "select * from tblgdprtransactions where flddatetime >= '" & Format(currentdate, "yyyy-MM-dd") & "' and flddatetime < '" & Format(currentdate.AddDays(1), "yyyy-MM-dd") & "' order by fldid desc;"
            rs = New ADODB.Recordset
            rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the grid's header row, so data rows start at 1.
            vs.Rows.Count = rs.RecordCount + 1
            Dim idx As Integer = 0
            Do While Not rs.EOF
                idx += 1
                vs(idx, "id") = rs.Fields("fldid").Value
                vs(idx, "datetime") = rs.Fields("flddatetime").Value
                vs(idx, "user") = rs.Fields("flduser").Value
                vs(idx, "customer") = rs.Fields("fldcustomer").Value
                vs(idx, "action") = rs.Fields("fldaction").Value
                vs(idx, "reason") = rs.Fields("fldreason").Value
                vs(idx, "type") = rs.Fields("fldtype").Value
                vs(idx, "receiver") = rs.Fields("fldreceivers").Value
                vs(idx, "info1") = rs.Fields("fldinfo1").Value
                vs(idx, "info2") = rs.Fields("fldinfo2").Value
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            ' Runs even after an error, so the connection is always closed and the grid's redraw
            ' and the cursor are always restored.
            mysql.Close(cn)
            vs.AutoSizeCols()
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btSelectedDates_Click(sender As Object, e As EventArgs) Handles btSelectedDates.Click
        ' The grid reloads only when SelectDate returns True.
        If CM.SelectDate(currentdate, "Selecteer datum") Then
            Loadregistrations()
        End If
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim PP As New clPrintPreview
        ' The info2 column is hidden only while printing and is shown again afterwards.
        vs.Cols("info2").Visible = False
        PP.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, False, lbldate.Text, True)
        vs.Cols("info2").Visible = True
    End Sub
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim PP As New clPrintPreview
        vs.Cols("info2").Visible = False
        PP.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.None, True, lbldate.Text, True)
        vs.Cols("info2").Visible = True
    End Sub
    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        CM.ExportExcel(vs, lbldate.Text)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Using frm As New frmAddGDPRRegistration
            frm.ShowDialog()
        End Using
        ' Reloads after the dialog closes so that a newly added registration appears.
        Loadregistrations()
    End Sub
End Class
