' Saves the invoice shown on the form and moves between invoices, keeping the form fields, the
' detail grid and the database in step. The handlers share form state (cInvoiceID, cCustomerID,
' cReservationID, blnFixed, blnchanged): edit handlers set blnchanged, and GetInvoice saves
' pending edits before it loads another record. SaveInvoice creates an invoice row on first save
' when cInvoiceID is 0, then updates the header and replaces every detail row with the current
' grid lines. Credit and multi-copy reuse SaveInvoice by setting cInvoiceID back to 0, so that the
' next save creates a new invoice.
Imports System.Drawing.Printing
Imports System.IO.StringReader
Imports TXTextControl
Imports System.Data.Odbc
Imports TXTextControl.DocumentServer.PDF
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing while blnFixed is True, and with no customer it only shows a message. On error
    ''' the handler gets the most recently built SQL text, which is why strSQL is declared outside
    ''' the Try.
    ''' </summary>
    Private Sub SaveInvoice(dbconn As ADODB.Connection)
        Dim strSQL As String = ""
        Try
            If blnFixed = False Then
                If cCustomerID > 0 Then
                    If cInvoiceID = 0 Then
                        Dim oCommon As New clCommon
                        ' The new id drives the rest of the method. The payment reference and the
                        ' year/number label are then read back from the new row so the form shows
                        ' them.
                        cInvoiceID = oCommon.CreateNewInvoice(dbconn, cCustomerID, 0, "", "", 0, False, 0)
                        strSQL = " SELECT fldpayref, fldinvoiceyear,fldinvoicenumber from tblinvoice where fldinvoiceid = " & cInvoiceID & ";"
                        Dim rs As New Recordset
                        rs.Open(strSQL, dbconn)
                        If rs.EOF = False Then
                            Me.txtRef3.Text = rs("fldpayref").Value
                            lblInvoiceID.Text = rs("fldinvoiceyear").Value & "/ " & rs("fldinvoicenumber").Value
                        End If
                        rs.Close()
                        ' Links the invoice to a reservation only when the form was opened with
                        ' one.
                        If cReservationID <> 0 Then
                            strSQL = "update tblinvoice set fldreservationid = " & cReservationID & " where fldinvoiceid = " & cInvoiceID & ";"
                            dbconn.Execute(strSQL)
                        End If

                    End If

                    If cInvoiceID > 0 Then
                        ' Dates are defaulted only when the invoice date box is empty, as on a
                        ' fresh invoice. The pay date is today plus ST2(85) days, and the same
                        ' rule is used by the credit handler.
                        If Me.txtInvoiceDate.Text.Length = 0 Then
                            Me.txtInvoiceDate.Text = Now.Date
                            Me.dtPaydate.Value = Now.AddDays(ST2(85)).Date
                        End If
                        ' Backslashes are doubled before quotes are escaped, so the backslash
                        ' added for a quote is not doubled again. For example, O'Brien becomes
                        ' O\'Brien.
                        strSQL = " update tblinvoice set fldpaydate = '" & Format(Me.dtPaydate.Value.Date, "yyyy-MM-dd") & "',fldref1 ='" & Me.txtRef1.Text.Replace("\", "\\").Replace("'", "\'") & "',fldref2 = '" & Me.txtRef2.Text.Replace("\", "\\").Replace("'", "\'") & "',fldcustomerid = " & cCustomerID & ",fldcontractant = " & IIf(chkContractant.Checked = True, "1", "0") & " WHERE fldinvoiceid = " & cInvoiceID & ";"
                        dbconn.Execute(strSQL)
                        Dim strdetail As String = ""
                        Dim rows As Integer = 0
                        With Me.vsdetail
                            Dim cProduct As Long, sProductName As String, sComment As String, dPrice As Double, cTVA As Byte, dQty As Integer, dTotal As Double
                            ' Row 0 is the header and the last row is left for adding new lines,
                            ' so both are skipped. A grid of 4 rows saves rows 1 and 2, and each
                            ' row index becomes its fldsequence.
                            For rows = 1 To .Rows.Count - 2
                                If strdetail.Length > 0 Then strdetail = strdetail & ","
                                strdetail = strdetail & "(" & cInvoiceID & "," & rows
                                cProduct = .GetData(rows, 1)
                                sProductName = .GetDataDisplay(rows, 2)
                                ' A product id of 0 marks a free-text comment line. It is stored
                                ' with fldcomment 1, an empty article number, account 700000, the
                                ' text as description, and zeros in the numeric fields.
                                If cProduct = 0 Then
                                    strdetail = strdetail & ",1,'',700000,'" & sProductName.Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0," & cProduct & ")"
                                Else
                                    sComment = .GetDataDisplay(rows, 3)
                                    dQty = .GetData(rows, 4)
                                    dTotal = .GetData(rows, 5)
                                    dPrice = .GetData(rows, 6)
                                    ' When ST1(4) is set, the grid price is converted with the
                                    ' row's tva value through CalcInclTVA before it is stored.
                                    If ST1(4) = True Then
                                        dPrice = Common.CalcInclTVA(dPrice, .GetData(rows, "tva"))
                                    End If
                                    ' The stored VAT value is the row rate's index in the TVA
                                    ' array, found by binary search, not the rate itself. mnbtAdd
                                    ' does the reverse lookup with TVA(cTva).
                                    cTVA = Array.BinarySearch(TVA, .GetData(rows, "tva"))
                                    ' Value order follows the insert column list: column 6 goes to
                                    ' fldprice, column 5 to fldqty, column 4 to fldnights, and the
                                    ' account is looked up from tblproducts inside the insert.
                                    strdetail = strdetail & ",0,'" & sProductName.Replace("\", "\\").Replace("'", "\'") & "',(select fldaccount from tblproducts where tblproducts.fldproductid = " & cProduct & "),'" & sComment.Replace("\", "\\").Replace("'", "\'") & "'," & Str(dPrice).Trim & "," & cTVA & "," & Str(dTotal).Trim & "," & Str(dQty).Trim & "," & cProduct & ")"
                                End If
                            Next
                            ' All detail rows are deleted before the insert, so lines removed from
                            ' the grid disappear from the database. With an empty grid the invoice
                            ' is left with no details.
                            strSQL = "delete from tblinvoicedetail where fldinvoiceid = " & cInvoiceID & ";"
                            dbconn.Execute(strSQL)
                            If strdetail.Length > 0 Then
                                strSQL = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values" & strdetail
                                dbconn.Execute(strSQL)
                            End If
                        End With
                        ' Cleared only after header and details are written; an exception skips
                        ' this line, so the form stays dirty.
                        blnchanged = False
                    End If
                Else
                    MsgBox(IIf(_ML = True, _TL(1065), "Geen klant!"), MsgBoxStyle.Information, IIf(_ML = True, _TL(17), "Waarschuwing"))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
        End Try
    End Sub
    Private Sub btPay_Click(sender As System.Object, e As System.EventArgs) Handles btPay.Click
        DoPayment()
    End Sub
    ''' <summary>
    ''' Requires a customer. The payment grid is reloaded only when PayRegistration returns True,
    ''' using a connection from its own clMySQL instance.
    ''' </summary>
    Public Sub DoPayment()
        Dim sql As New clMySQL
        Try
            If cCustomerID > 0 Then
                Dim bPaid As Boolean = PR.PayRegistration(cInvoiceID, cCustomerID, cReservationID, 0)
                If bPaid = True Then
                    Dim dbconn = sql.open()
                    LoadPay(dbconn)
                    sql.Close(dbconn)
                End If
            Else
                MsgBox(IIf(_ML = True, _TL(1065), "Geen klant!"), MsgBoxStyle.Information, IIf(_ML = True, _TL(17), "Waarschuwing"))
            End If
        Catch ex As Exception
            sql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens a connection only for the save. If SaveInvoice fails, it reports the error itself and
    ''' the connection is still closed here.
    ''' </summary>
    Private Sub mnbtSave_Click(sender As System.Object, e As System.EventArgs) Handles mnbtSave.Click
        Dim dbconn As Connection
        Try
            dbconn = mysql.open()
            SaveInvoice(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnbtLast_Click(sender As System.Object, e As System.EventArgs) Handles mnbtLast.Click
        Dim dbconn As Connection
        Try
            dbconn = mysql.open()
            GetInvoice(dbconn, Search._Last)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' First and Last stay within the year from GetInvoiceYear, while Previous and Next step by id
    ''' across all years relative to cInvoiceID. Unsaved edits are saved first on the same
    ''' connection. When MIN or MAX finds no row (for example Next on the newest invoice), the value
    ''' is NULL and the form stays as it is.
    ''' </summary>
    Private Sub GetInvoice(dbconn As ADODB.Connection, Optional lsearch As Search = Search._First)
        Dim str As String
        Try
            If blnchanged = True Then
                SaveInvoice(dbconn)
            End If
            str = ""
            Dim oCommon As New clCommon
            Dim youhavetopayyear = oCommon.GetInvoiceYear()
            Select Case lsearch
                Case Search._First
                    str = "SELECT MIN(fldinvoiceid) as invoiceid from tblinvoice where fldinvoiceyear = " & youhavetopayyear & ";"
                Case Search._Previous
                    str = "select max(fldinvoiceid) as invoiceid from tblinvoice where fldinvoiceid < " & cInvoiceID & ";"
                Case Search._Next
                    str = "select min(fldinvoiceid) as invoiceid from tblinvoice where fldinvoiceid > " & cInvoiceID & ";"
                Case Search._Last
                    str = " select max(fldinvoiceid) as invoiceid from tblinvoice where fldinvoiceyear = " & youhavetopayyear & ";"
            End Select
            Dim rs As New Recordset
            rs.Open(str, dbconn)
            If IsDBNull(rs(0).Value) = False Then
                LoadInvoice(dbconn, rs(0).Value)
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Any edit to the references or pay date marks the invoice dirty, so navigation saves it
    ''' first.
    ''' </summary>
    Private Sub txtRef1_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRef1.TextChanged
        blnchanged = True
    End Sub

    Private Sub txtRef2_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtRef2.TextChanged
        blnchanged = True
    End Sub

    Private Sub dtPaydate_ValueChanged(sender As System.Object, e As System.EventArgs) Handles dtPaydate.ValueChanged
        blnchanged = True
    End Sub

    Private Sub mnbtFirst_Click(sender As System.Object, e As System.EventArgs) Handles mnbtFirst.Click
        Dim dbconn As Connection
        Try
            dbconn = mysql.open()
            GetInvoice(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnbtPrevious_Click(sender As System.Object, e As System.EventArgs) Handles mnbtPrevious.Click
        Dim dbconn As Connection
        Try
            dbconn = mysql.open()
            GetInvoice(dbconn, Search._Previous)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnbtNext_Click(sender As System.Object, e As System.EventArgs) Handles mnbtNext.Click
        Dim dbconn As Connection
        Try
            dbconn = mysql.open()
            GetInvoice(dbconn, Search._Next)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Skipped for fixed invoices. The added row has an empty column 0, "0" as product id and the
    ''' text in column 2, so SaveInvoice writes it as a comment line.
    ''' </summary>
    Private Sub mnbtComment_Click(sender As Object, e As System.EventArgs) Handles mnbtComment.Click
        Try
            If blnFixed = False Then
                Dim rep As String = InputBox("Commentaar :", "Geef commentaar")
                If rep.Length > 0 Then
                    With vsdetail
                        .AllowAddNew = False
                        .AddItem(vbTab & "0" & vbTab & rep)
                        .AllowAddNew = True
                        blnchanged = True
                    End With
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub cmdDeleteLine_Click(sender As System.Object, e As System.EventArgs) Handles cmdDeleteLine.Click
        Try
            If blnFixed = False Then
                With vsdetail
                    ' Row is greater than 0 only when a data row is selected, so the header can
                    ' never be removed. Totals are recalculated right after the removal.
                    If .Row > 0 Then
                        .RemoveItem(.Row)
                        blnchanged = True
                        calcTotal()
                    End If
                End With
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The connection is opened before the Try and closed in Finally, so it is released even when
    ''' product selection or the query fails.
    ''' </summary>
    Private Sub mnbtAdd_Click(sender As System.Object, e As System.EventArgs) Handles mnbtAdd.Click
        Dim dbconn As ADODB.Connection = mysql.open()
        Try
            If blnFixed = False Then
                Dim Add As String = ""
                Dim cProduct As Long
                cProduct = Common.SelectProduct(dbconn, Add)
                If cProduct <> 0 Then
                    With Me.vsdetail
                        .Redraw = False
                        .AllowAddNew = False
                        Dim rs As New ADODB.Recordset
                        rs.Open(" SELECT fldtva,flddefaultprice,fldarticlenr from tblproducts where fldproductid = " & cProduct & ";", dbconn)
                        If rs.EOF = False Then
                            With Me.vsPay
                                Dim cTva As Integer = rs("fldtva").Value
                                ' A contractant invoice always uses VAT index 1, whatever the
                                ' product's own VAT code is.
                                If chkContractant.Checked = True Then cTva = 1
                                Dim dprice As Double = Common.ViewPrice(rs("flddefaultprice").Value, cTva)
                                ' Columns 4 and 5 start at 1, columns 6 and 7 both get the
                                ' displayed price, and the last column gets the rate from TVA for
                                ' the chosen index.
                                Me.vsdetail.AddItem(vbTab & cProduct & vbTab & rs("fldarticlenr").Value & vbTab & Add & vbTab & 1 & vbTab & 1 & vbTab & dprice & vbTab & dprice & vbTab & TVA(cTva))
                                calcTotal()
                            End With
                        End If
                        rs.Close()
                        .AllowAddNew = True
                        .Redraw = True
                    End With
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Only opens the customer view when a customer is set.
    ''' </summary>
    Private Sub mnbtShowCustomer_Click(sender As System.Object, e As System.EventArgs) Handles mnbtShowCustomer.Click
        Try
            If cCustomerID <> 0 Then
                Dim dbconn As ADODB.Connection = mysql.open()
                Mainform.ShowCustomer(dbconn, cCustomerID)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Turns the current invoice into an unsaved credit note. Clearing cInvoiceID makes the next
    ''' SaveInvoice create a new invoice, and payments and the pay reference are cleared.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles mnbtCredit.Click
        cInvoiceID = 0
        lblInvoiceID.Text = "xxxx/xxxx"
        txtInvoiceDate.Text = Now.Date
        Me.dtPaydate.Value = Now.Date.AddDays(ST2(85))
        Me.vsPay.Rows.Count = 1
        Me.txtRef3.Clear()
        With Me.vsdetail
            Fixed(False)
            For rows = 1 To .Rows.Count - 2
                ' Column 5 is negated and column 7 recomputed as column 4 × column 5 × column 6.
                ' For example, 2, 1 and 10 become 2, -1 and 10, giving -20. Rows with a
                ' non-numeric column 5 are left as they are.
                If IsNumeric(.GetData(rows, 5)) Then
                    .SetData(rows, 5, .GetData(rows, 5) * -1)
                    .SetData(rows, 7, .GetData(rows, 4) * .GetData(rows, 5) * .GetData(rows, 6))
                End If
            Next
            calcTotal()
        End With
    End Sub

    ''' <summary>
    ''' Each new grid row starts with "1" in column 4 and marks the invoice dirty, unless the
    ''' invoice is fixed.
    ''' </summary>
    Private Sub vsDetail_BeforeAddRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsdetail.BeforeAddRow
        Try
            If blnFixed = False Then
                DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).SetData(e.Row, 4, "1")
                blnchanged = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Needs a loaded invoice. For each selected customer the id is reset and SaveInvoice writes
    ''' the current grid as a new invoice, then LoadInvoice loads it, so the next copy is made from
    ''' the one just saved.
    ''' </summary>
    Private Sub mnbtCopyMultiple_Click(sender As System.Object, e As System.EventArgs) Handles mnbtCopyMultiple.Click
        Try
            If cInvoiceID <> 0 Then
                Dim ids() As Long
                Dim i As Integer
                Dim oCommon As New clCommon
                ids = oCommon.getCustomerIDs()
                Dim dbconn As ADODB.Connection = mysql.open()

                For i = 0 To ids.Length - 1
                    cInvoiceID = 0
                    cCustomerID = ids(i)
                    Me.lblCustomer.Text = oCommon.SetFullCustomer(dbconn, ids(i))
                    Me.txtRef3.Clear()
                    Me.vsPay.Rows.Count = 1
                    SaveInvoice(dbconn)
                    LoadInvoice(dbconn, cInvoiceID)
                Next
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The wait cursor is restored in Finally even if selection or loading fails. Only a positive
    ''' id from SelectInvoice is loaded.
    ''' </summary>
    Private Sub mnbtOpen_Click(sender As System.Object, e As System.EventArgs) Handles mnbtOpen.Click
        Dim dbconn As Connection
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim invoiceid As Long = PR.SelectInvoice(0, 0)
            If invoiceid > 0 Then
                dbconn = mysql.open()
                LoadInvoice(dbconn, invoiceid)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Only changes the form: the label and contractant flag are refreshed, and the customer is
    ''' written to the invoice on the next SaveInvoice.
    ''' </summary>
    Private Sub btChangeCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btChangeCustomer.Click
        Try
            If blnFixed = False Then
                Dim oCommon As New clCommon
                Dim iCustomer As Long = oCommon.GetCustomerID()
                If iCustomer > 0 Then
                    Me.cCustomerID = iCustomer
                    Dim dbconn As ADODB.Connection = mysql.open()
                    Me.lblCustomer.Text = oCommon.SetFullCustomer(dbconn, iCustomer)
                    Me.chkContractant.Checked = Getcustomercontractant(dbconn, cCustomerID)
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
