' Shows a grid of reservation revenue per month or per quarter for six calendar years, from four
' years back to next year. The first activation and each later recalculation run one query per
' year, then spread each reservation's amount evenly over its nights and sum the parts per period.
' The radio buttons choose whether that amount is the invoiced total, the product calculation or
' both. The year-contract checkbox decides whether reservations of type 1 are left out. blnByMonth
' must be set before the form loads, because Load builds the row layout and the calculation fills
' rows by the same flag.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Public Class frmReturnByMonth
    Dim cm As New clCommon
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Stays False until the first activation has filled the grid; the filter handlers check it so
    ''' they do nothing before then.
    ''' </summary>
    Dim blnloaded As Boolean = False
    ''' <summary>
    ''' Public so the caller can pick quarter mode before showing the form; changing it after Load
    ''' leaves the row labels and the filled rows out of step.
    ''' </summary>
    Public blnByMonth As Boolean = True
    ''' <summary>
    ''' Activated fires on every return to the form, so the flag limits the calculation to the first
    ''' time.
    ''' </summary>
    Private Sub frmReturnByMonth_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        If blnloaded = False Then
            ShowResult()
            blnloaded = True
        End If

    End Sub

    Private Sub frmReturnByMonth_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Takes this form's toolbar items back out of the main form's toolbar so they do not stay
    ''' there after the form closes.
    ''' </summary>
    Private Sub frmReturnByMonth_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(CType(clGlobal.Mainform.toolstrip, ToolStrip), ToolStrip1)
    End Sub

    Private Sub frmReturnByMonth_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If clGlobal.VIRTUAL = True Then btPreview.Visible = False
        ' Row 0 and column 0 hold the headers, so periods start at row 1; quarter mode cuts the
        ' grid to a header row plus four quarter rows.
        If blnByMonth Then
            vs(1, 0) = "Januari"
            vs(2, 0) = "Februari"
            vs(3, 0) = "Maart"
            vs(4, 0) = "April"
            vs(5, 0) = "Mei"
            vs(6, 0) = "Juni"
            vs(7, 0) = "Juli"
            vs(8, 0) = "Augustus"
            vs(9, 0) = "September"
            vs(10, 0) = "Oktober"
            vs(11, 0) = "November"
            vs(12, 0) = "December"
        Else
            vs.Rows.Count = 5
            vs(1, 0) = "1ste kwartaal"
            vs(2, 0) = "2de kwartaal"
            vs(3, 0) = "3de kwartaal"
            vs(4, 0) = "4de kwartaal"
            Me.Text = "Omzetten per kwartaal op basis van de reserveringen"
        End If
        ' Columns 1 to 6 hold the years from four years back to next year, in the same order in
        ' which ShowResult fills them.
        vs(0, 1) = Now.Date.Year - 4
        vs(0, 2) = Now.Date.Year - 3
        vs(0, 3) = Now.Date.Year - 2
        vs(0, 4) = Now.Date.Year - 1
        vs(0, 5) = Now.Date.Year
        vs(0, 6) = Now.Date.Year + 1

    End Sub
    ''' <summary>
    ''' Fills grid column col with one year's period totals when col is not 0, and returns the value
    ''' at index col of the month array.
    ''' </summary>
    Private Function GetReturnByMonth(ByVal lYear As Integer, Optional ByVal col As Integer = 0) As Double
        Dim strSQL As String = ""
        Dim dblResult As Double = 0
        Dim conn As ADODB.Connection = Nothing
        Dim rsReser As ADODB.Recordset = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            vs.Redraw = False
            Dim DateStart As Date
            Dim DateEnd As Date
            DateStart = DateSerial(lYear, 1, 1)
            DateEnd = DateSerial(lYear, 12, 31)
            Dim ReturnMonths(12) As Double
            ReturnMonths(0) = 0
            ReturnMonths(1) = 0
            ReturnMonths(2) = 0
            ReturnMonths(3) = 0
            ReturnMonths(4) = 0
            ReturnMonths(5) = 0
            ReturnMonths(6) = 0
            ReturnMonths(7) = 0
            ReturnMonths(8) = 0
            ReturnMonths(9) = 0
            ReturnMonths(10) = 0
            ReturnMonths(11) = 0
            ReturnMonths(12) = 0
            Dim ReturnQuarters(4) As Double
            ReturnQuarters(0) = 0
            ReturnQuarters(1) = 0
            ReturnQuarters(2) = 0
            ReturnQuarters(3) = 0
            ReturnQuarters(4) = 0
            ' The subqueries add up the invoice lines and the reservation product lines of each
            ' reservation, and diff is the number of nights.
            strSQL = "select tblreservation.fldreservationid, tblreservation.fldbegindate,tblreservation.fldenddate,datediff(tblreservation.fldenddate,tblreservation.fldbegindate)as diff, "
            strSQL &= "(select sum(fldprice*fldqty*fldnights) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid) as total, "
            strSQL &= "(select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid) as calc "
            ' Takes each reservation that overlaps the year at all, not only those inside it; days
            ' outside the year are dropped later, day by day.
            strSQL &= "from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate <= '" & Format(DateEnd, "yyyy-MM-dd") & "' and fldenddate >= '" & Format(DateStart, "yyyy-MM-dd") & "'"
            ' With the box unchecked, reservations whose fldtype is 1 are left out of the query.
            If chkIncludeYearContracts.Checked = False Then strSQL &= " and tblreservation.fldtype <> " & 1
            strSQL &= ";"
            conn = mysql.open("", "", "", "", True)
            rsReser = New ADODB.Recordset
            rsReser.Open(strSQL, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)
            Dim dblTotal As Decimal
            Dim dblcalc As Decimal
            Dim dblToCalc As Decimal
            Dim dblDay As Decimal
            Do While rsReser.EOF = False
                dblDay = 0
                dblTotal = 0
                If IsDBNull(rsReser.Fields("total").Value) = False Then dblTotal = rsReser.Fields("total").Value

                dblcalc = 0
                If IsDBNull(rsReser.Fields("calc").Value) = False Then dblcalc = rsReser.Fields("calc").Value

                dblToCalc = 0
                ' With neither of the first two buttons checked, the invoiced total and the
                ' calculation are added together.
                If rbInvoiced.Checked = True Then
                    dblToCalc = dblTotal
                ElseIf rbCalculation.Checked = True Then
                    dblToCalc = dblcalc
                Else
                    dblToCalc = dblTotal + dblcalc
                End If

                ' Gives a per-night amount rounded to cents, so period sums can differ from the
                ' full amount by rounding; zero nights give 0 and the reservation adds nothing.
                If rsReser.Fields("diff").Value <> 0 Then dblDay = Math.Round(dblToCalc / rsReser.Fields("diff").Value, 2)
                If dblDay <> 0 Then
                    Dim idx As Integer = 0
                    Dim d As Date
                    Dim dtBegin As Date = rsReser.Fields("fldbegindate").Value
                    ' Walks the nights from the begin date, leaving out the end date. For example,
                    ' 2023-12-30 to 2024-01-03 has diff 4 and 400 gives 100 a night, so for 2024
                    ' January gets 200 and for 2023 December gets 200.
                    For idx = 0 To rsReser.Fields("diff").Value - 1
                        d = dtBegin.AddDays(idx)
                        If d.Year = lYear Then
                            If blnByMonth Then
                                ReturnMonths(d.Month) += CDbl(dblDay)
                            Else
                                Select Case d.Month
                                    Case 1, 2, 3
                                        ReturnQuarters(1) += CDbl(dblDay)
                                    Case 4, 5, 6
                                        ReturnQuarters(2) += CDbl(dblDay)
                                    Case 7, 8, 9
                                        ReturnQuarters(3) += CDbl(dblDay)
                                    Case 10, 11, 12
                                        ReturnQuarters(4) += CDbl(dblDay)
                                End Select

                            End If
                        End If

                    Next
                End If
                rsReser.MoveNext()
            Loop
            rsReser.Close()
            mysql.Close(conn)
            ' The month array is still read here in quarter mode, where none of its entries have
            ' been added to.
            dblResult = ReturnMonths(col)
            ' With the default col of 0 nothing is written to the grid; every period cell of the
            ' column is overwritten, so stale values vanish.
            If col <> 0 Then
                Dim i As Integer = 0
                If blnByMonth Then
                    For i = 1 To 12
                        vs(i, col) = ReturnMonths(i)
                    Next
                Else
                    For i = 1 To 4
                        vs(i, col) = ReturnQuarters(i)
                    Next
                End If
            End If

        Catch ex As Exception
            ' Passes the message and the SQL text to the shared error handler; the Finally block
            ' still closes open objects and turns redraw back on.
            mysql.Errorhandler(ex.Message, ex.ToString, False, strSQL, 0, False, False)
        Finally
            ' After a normal run both are already closed, so the state checks keep them from being
            ' closed twice.
            If rsReser IsNot Nothing AndAlso rsReser.State <> ADODB.ObjectStateEnum.adStateClosed Then rsReser.Close()
            If conn IsNot Nothing AndAlso conn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(conn)
            vs.AutoSizeCols()
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
        Return dblResult
    End Function

    ''' <summary>
    ''' Runs six separate queries, one per year column, and ignores the returned values.
    ''' </summary>
    Private Sub ShowResult()
        GetReturnByMonth(Now.Date.Year - 4, 1)
        GetReturnByMonth(Now.Date.Year - 3, 2)
        GetReturnByMonth(Now.Date.Year - 2, 3)
        GetReturnByMonth(Now.Date.Year - 1, 4)
        GetReturnByMonth(Now.Date.Year, 5)
        GetReturnByMonth(Now.Date.Year + 1, 6)
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        If MessageBox.Show("Herbereken?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            ' Clears only the value cells, keeping the row and column headers set in Load.
            vs.Clear(ClearFlags.Content, 1, 1, vs.Rows.Count - 1, vs.Cols.Count - 1)
            ShowResult()
        End If

    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        cm.SaveExcel(vs, Me.Text, "book1")
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim printobj As New clPrintPreview
        printobj.PrintForm(Me, True)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim printobj As New clPrintPreview
        ' The print and export buttons make the same call and differ only in the fourth argument.
        printobj.PrintFlex(vs, Me, PrintGridFlags.ActualSize, False, Me.Text, False)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim printobj As New clPrintPreview
        printobj.PrintFlex(vs, Me, PrintGridFlags.ActualSize, True, Me.Text, False)
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each filter change recalculates all six years at once, but only after the first activation.
    ''' </summary>
    Private Sub chkIncludeYearContracts_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkIncludeYearContracts.CheckedChanged
        If blnloaded = True Then
            ShowResult()
        End If
    End Sub

    Private Sub rbInvoiced_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInvoiced.CheckedChanged
        If blnloaded = True Then
            ShowResult()
        End If
    End Sub

    Private Sub rbCalculation_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCalculation.CheckedChanged
        If blnloaded = True Then
            ShowResult()
        End If
    End Sub

    Private Sub rbInvoicedAndCalculated_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbInvoicedAndCalculated.CheckedChanged
        If blnloaded = True Then
            ShowResult()
        End If
    End Sub
End Class
