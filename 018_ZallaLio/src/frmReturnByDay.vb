' Shows revenue per day over a date range by spreading each reservation's invoiced total evenly
' across its nights and summing the shares per calendar day in the grid vs, with an average row at
' the bottom. On load, GetReturn runs with the default window held in dt1 and dt2. The search
' button runs it again with those fields after cm.Selectdates returns True. The form's toolbar is
' merged into the main form's toolbar on resize and unmerged on closing.
Imports C1.Win.C1FlexGrid
Imports JalveRix


Public Class frmReturnByDay
    Private mysql As New clMySQL
    ''' <summary>
    ''' The default window runs from one month before today to one month after; both ends are
    ''' included, so array gets one slot per day.
    ''' </summary>
    Private dt1 As Date = Now.Date.AddMonths(-1)
    Private dt2 As Date = Now.Date.AddMonths(1)
    Private cm As New clCommon
    Private Sub frmReturnByDay_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmReturnByDay_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim tspmain As ToolStrip = CType(clGlobal.Mainform.toolstrip, ToolStrip)
        ToolStripManager.RevertMerge(tspmain, ToolStrip1)
    End Sub

    Private Sub frmReturnByDay_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        GetReturn(dt1, dt2)
    End Sub
    Private Sub GetReturn(dtbegin As Date, dtend As Date)
        Dim strsql As String = ""
        Dim conn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Me.vs.Redraw = False
            Me.Cursor = Cursors.WaitCursor
            ' Day count between the range ends; array(count) has count+1 slots and the grid gets
            ' one extra row for the header, e.g. a 60-day gap gives 61 days and 62 rows.
            Dim count As Integer = DateDiff(DateInterval.Day, dtbegin, dtend)
            Dim array(count) As Double
            vs.Rows.Count = count + 2
            For i = 0 To UBound(array)
                array(i) = 0
                vs(i + 1, 0) = Format(dtbegin.AddDays(i), "dd/MM/yyyy")
            Next


            strsql = "select tblreservation.fldreservationid, tblreservation.fldbegindate,tblreservation.fldenddate,datediff(tblreservation.fldenddate,tblreservation.fldbegindate)as diff, "
            strsql &= "(select sum(fldprice*fldqty*fldnights) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid) as total "
            ' Picks undeleted reservations with a customer that overlap the range: they begin on
            ' or before its end and end on or after its start.
            strsql &= "from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate <= '" & Format(dtend, "yyyy-MM-dd") & "' and fldenddate >= '" & Format(dtbegin, "yyyy-MM-dd") & "'"

            If Not chkIncludeYearContracts.Checked Then 'als Jaarcontracten niet meegerekend moeten worden, dat dan deze overslaan
                strsql &= " and tblreservation.fldtype <> 1 "
            End If
            strsql &= ";"
            conn = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            rs.Open(strsql, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF
                Dim pricebyday As Double = 0
                ' Skips reservations with no invoice total or with zero nights, which also keeps
                ' the division from dividing by zero.
                If Not IsDBNull(rs.Fields("total").Value) AndAlso rs.Fields("diff").Value <> 0 Then
                    pricebyday = Math.Round(rs.Fields("total").Value / rs.Fields("diff").Value, 2)
                End If
                If pricebyday <> 0 Then
                    Dim index As Integer = 0
                    Dim targetdate As Date = rs.Fields("fldbegindate").Value
                    ' The end date counts as checkout, so it gets no share. For example, a stay
                    ' from the 10th to the 13th has diff 3, so a total of 300 adds 100 to each of
                    ' the 10th, 11th and 12th.
                    For index = 0 To rs.Fields("diff").Value - 1
                        Dim getdate As Date = targetdate.AddDays(index)
                        Dim total As Integer = DateDiff(DateInterval.Day, dtbegin, getdate)
                        ' Nights outside the range are dropped, so reservations that cross the
                        ' range edges add only their inside nights.
                        If total >= 0 And total <= UBound(array) Then
                            array(total) += pricebyday
                        End If
                    Next
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(conn)

            Dim gem As Decimal = 0
            'opmaak scherm
            For i = 0 To UBound(array)
                vs(i + 1, 1) = array(i)
                gem += array(i)
            Next
            ' Adds a blank spacer row and a final row that holds the mean daily revenue over every
            ' day in the range, including days with zero revenue.
            vs.Rows.Count += 2
            vs(vs.Rows.Count - 1, 0) = "Gemiddelde"
            vs(vs.Rows.Count - 1, 1) = gem / (UBound(array) + 1)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        Finally
            ' Closes the recordset and connection only if an exception left them open; the normal
            ' path has already closed them above.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If conn IsNot Nothing AndAlso conn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(conn)
            vs.Redraw = True
            vs.AutoSizeCols()
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        ' The report is only rebuilt when the date selection returns True.
        If cm.Selectdates(dt1, dt2) Then
            GetReturn(dt1, dt2)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        cm.SaveExcel(Me.vs, Me.Text, "book1")
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(Me.vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim pp As New clPrintPreview
        ' Same call as btPrint except for the fourth argument, which is True here.
        pp.PrintFlex(Me.vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub chkIncludeYearContracts_CheckedChanged(sender As Object, e As EventArgs) Handles chkIncludeYearContracts.CheckedChanged

    End Sub
End Class
