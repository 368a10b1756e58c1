' Lists customers whose invoiced total exceeds their payments by at least 0.01, showing today's
' open amount and the open amount at the start of each of the previous five years.
' GetOpenCustomers fills the grid: one query picks the customers and their current totals, then
' five parameterized queries per customer compute the balance before January 1 of each year. Load
' only hides buttons and translates captions, so the grid stays empty until GetOpenCustomers is
' called. The toolbar buttons print, preview or export the grid, or open the selected customer.
' The form's toolstrip is merged on resize and reverted from the main form's toolstrip on closing.
Imports JalveRix
Imports JalveRix.clsLibrary

Imports ZallaLio
Imports ADODB
Imports JalveRix.locApollo
Public Class frmListingOpencustomers

    Private mySQL As New JalveRix.clMySQL
    Private cm As New JalveRix.clCommon

    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'SUB    :   translate
    'Purpose:   translate form
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Private Sub translate()
        Try
            ' Captions are replaced by translated text indices only when multi-language mode is
            ' on; otherwise the designer text stays.
            If clGlobal._ML Then


                Me.Text = clGlobal._TL(1409)


                Me.btPrint.ToolTipText = clGlobal._TL(1410)
                Me.btPreview.ToolTipText = clGlobal._TL(1411)
                Me.btExport.ToolTipText = clGlobal._TL(1412)
                Me.btCustomer.ToolTipText = clGlobal._TL(1413)

                vs.Cols("customer").Caption = clGlobal._TL(1414)
               
                vs.Cols("today").Caption = clGlobal._TL(1415)
                
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub frmListingOpencustomers_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListingOpencustomers_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge so the main toolstrip does not keep this form's buttons after the form
        ' closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListingOpencustomers_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The preview button is hidden when the VIRTUAL flag is set.
        If clGlobal.VIRTUAL Then btPreview.Visible = False
        translate()
    End Sub
#Region "load and show data"
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    'SUB    :   GetOpenCustomers
    'Purpose:   Load all customers with an open balance into the grid
    '+++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++
    Public Sub GetOpenCustomers()

        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Me.Cursor = Cursors.WaitCursor
            vs.Redraw = False
            ' Headers of columns 2 to 6 get January 1 of each of the previous five years, oldest
            ' first; in 2024, column 2 shows 1 January 2019 and column 6 shows 1 January 2023,
            ' after the "Op " or translated prefix.
            vs(0, 2) = IIf(clGlobal._ML, clGlobal._TL(1418), "Op ") & DateSerial(Now.Year, 1, 1).AddYears(-5)
            vs(0, 3) = IIf(clGlobal._ML, clGlobal._TL(1418), "Op ") & DateSerial(Now.Year, 1, 1).AddYears(-4)
            vs(0, 4) = IIf(clGlobal._ML, clGlobal._TL(1418), "Op ") & DateSerial(Now.Year, 1, 1).AddYears(-3)
            vs(0, 5) = IIf(clGlobal._ML, clGlobal._TL(1418), "Op ") & DateSerial(Now.Year, 1, 1).AddYears(-2)
            vs(0, 6) = IIf(clGlobal._ML, clGlobal._TL(1418), "Op ") & DateSerial(Now.Year, 1, 1).AddYears(-1)
            ' Invoiced is the sum of nights times quantity times price over non-comment lines with
            ' a product id above zero, and payed falls back to 0. The WHERE clause repeats both
            ' sums, so only balances of at least 0.01 remain. A customer without such lines has a
            ' NULL invoiced sum, so the comparison is NULL and the customer is left out.
            Dim sSQL As String = " Select tblcustomerids.fldcustomerid,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0) as name,"
            sSQL += " (SELECT sum(fldnights*fldqty*fldprice) from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid > 0 AND tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid) as invoiced,"
            sSQL += " COALESCE((SELECT SUM(fldsum) from tblinvoicepayment where tblinvoicepayment.fldcustomerid = tblcustomerids.fldcustomerid), 0) as payed"
            sSQL += " from(tblcustomerids) "
            sSQL += " where (select sum(fldnights*fldqty*fldprice) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid > 0 and tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid)"
            sSQL += " - COALESCE((select sum(fldsum) from tblinvoicepayment WHERE tblinvoicepayment.fldcustomerid = tblcustomerids.fldcustomerid), 0) >= 0.01;"


            cn = mySQL.open("", "", "", "", True)
            rs = New ADODB.Recordset
            rs.Open(sSQL, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
            ' The extra row is the fixed header row, so data starts at row 1.
            vs.Rows.Count = rs.RecordCount + 1
            Dim x As Integer = 1
            While Not rs.EOF
                ' The cell keeps an lstItem with the customer id and name; btCustomer_Click reads
                ' the id back through GetID.
                vs(x, "customer") = New clsLibrary.lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0L)

                ' This current balance is not rounded, unlike the yearly columns below.
                Dim open As Double = rs.Fields("invoiced").Value - rs.Fields("payed").Value
                vs(x, "today") = open


                ' Each pass writes column y+1 and then moves the cutoff forward one year, so the
                ' columns line up with the headers set above.
                Dim oDateTime As Date = DateSerial(Now.Year, 1, 1).AddYears(-5)
                For y As Integer = 1 To 5
                    Dim rs2 As ADODB.Recordset
                    
                    Dim sSql2 As String = "select " & _
                        "(select sum(fldnights*fldqty*fldprice) from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid > 0 and tblinvoice.fldinvoicedate < ? AND tblinvoice.fldcustomerid = ?) as invoiced,"

                    sSql2 &= "(select sum(fldsum) from tblinvoicepayment WHERE flddatetime < ? AND fldcustomerid = ?) as payed;"

                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = cn
                    cmd.CommandText = sSql2
                    ' The parameters are positional and must follow the order of the ?
                    ' placeholders: date, customer, date, customer. Because the query uses a
                    ' strict less-than, invoices and payments dated on the cutoff day itself are
                    ' not counted.
                    cmd.Parameters.Append(cmd.CreateParameter("invoicedate", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 10, Format(oDateTime, "yyyy-MM-dd")))
                    cmd.Parameters.Append(cmd.CreateParameter("invoicecustomer", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, CStr(rs.Fields("fldcustomerid").Value)))
                    cmd.Parameters.Append(cmd.CreateParameter("paymentdate", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 10, Format(oDateTime, "yyyy-MM-dd")))
                    cmd.Parameters.Append(cmd.CreateParameter("paymentcustomer", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, CStr(rs.Fields("fldcustomerid").Value)))
                    rs2 = cmd.Execute()

                    Dim amountTotal As Double = 0
                    Dim amountPayed As Double = 0

                    ' A NULL sum means no matching rows and counts as 0. Each sum is rounded to
                    ' two decimals before subtracting, so invoiced 100.004 with no payments gives
                    ' a due of 100.00.
                    If Not IsDBNull(rs2.Fields("invoiced").Value) Then
                        amountTotal = Math.Round(rs2.Fields("invoiced").Value, 2)
                    End If
                    If Not IsDBNull(rs2.Fields("payed").Value) Then
                        amountPayed = Math.Round(rs2.Fields("payed").Value, 2)
                    End If
                    rs2.Close()

                    ' Unlike the today column, these yearly balances are not filtered and can be
                    ' zero or negative.
                    Dim due As Double = amountTotal - amountPayed

                    vs(x, y + 1) = due

                    oDateTime = oDateTime.AddYears(1)
                   
                Next
                x += 1

                rs.MoveNext()
            End While

            rs.Close()
            mySQL.Close(cn)
        Catch ex As Exception
            ' On failure, only the recordset or connection that is still open gets closed.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State <> ObjectStateEnum.adStateClosed Then mySQL.Close(cn)
            mySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            ' Redraw and the cursor are restored whether loading succeeded or not.
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            ' Row 0 is the header, so only a selected data row opens a customer.
            If vs.Row > 0 Then
                Dim cn As ADODB.Connection = mySQL.open("", "", "", "", True)
                ' A connection is opened just for this call and closed right after it.
                clGlobal.Mainform.showcustomer(cn, DirectCast(vs(vs.Row, "customer"), clsLibrary.lstItem).GetID)

                mySQL.Close(cn)
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub
#End Region

#Region "toolstrip"

   
   
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        ' Apart from the fourth argument, False here and True in the preview handler, the print
        ' and preview calls are the same, and both use the form caption as the title.
        p.PrintFlex(Me.vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, True)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim p As New clPrintPreview
        p.PrintFlex(Me.vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, True)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim p As New clPrintPreview
        ' Prints the form as it appears on screen rather than the grid contents.
        p.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        ' Exports the grid to Excel, using the form caption and the sheet name "sheet1".
        cm.SaveExcel(vs, Text, "sheet1")
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

#End Region
End Class
