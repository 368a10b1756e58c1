' Lists invoices in vs in one of several modes (open, paid, a search result, one customer or all)
' and acts on the selected rows. Loadinvoices fills a temporary percentage column in
' tblinvoicedetail, runs one SELECT with correlated subqueries and a WHERE that depends on the
' mode, then fills each row with amounts, outstanding balance and days since the pay date, and
' adds subtotal rows. The invoice, customer and reservation cells hold clsLibrary.lstItem objects,
' and the toolbar handlers read their GetID back to open, pay, print or mail the matching records.
' The paycontrol column mirrors tblinvoice.fldpayed and is written back on edit, after a payment
' and by the reset action. Column visibility is saved per column caption through cm's register
' calls.
Imports C1.Win.C1FlexGrid
Imports ValdeNia
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmInvoiceListing

    ''' <summary>
    ''' Set by Loadinvoices to the mode of the most recent load.
    ''' </summary>
    Dim [Type] As InvoiceTypeList
    ''' <summary>
    ''' Selects the WHERE/ORDER BY that Loadinvoices appends to its base query. The exported and all
    ''' modes append nothing, so they return every invoice in the order the server chooses.
    ''' </summary>
    Public Enum InvoiceTypeList
        topay = 1
        all = 2
        payed = 3
        exported = 4
        search = 5
        customer = 6
    End Enum
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Read only by the customer mode of Loadinvoices, so a caller sets it before calling
    ''' Loadinvoices(InvoiceTypeList.customer). Left at 0, the query filters on customer id 0.
    ''' </summary>
    Public CCustomerid As Long = 0
    Dim cm As New clCommon
    ''' <summary>
    ''' Builds one checkable menu entry under btColumn for each currently visible column from index
    ''' 1 up, and applies the saved visibility. Columns hidden before this runs (the reservation
    ''' columns when ST1(2) is false) get no menu entry, so they can't be turned back on from the
    ''' menu.
    ''' </summary>
    Private Sub setMenu()
        Dim index As Integer = 0
        For index = 1 To vs.Cols.Count - 1 Step 1
            If vs.Cols(index).Visible Then
                column = New ToolStripMenuItem(vs.Cols(index).Caption)
                column.CheckOnClick = True
                ' The saved value is keyed by form name plus column caption and defaults to 1
                ' (visible) when nothing has been stored yet. Because the key is the caption,
                ' translated captions are stored under separate keys from untranslated ones.
                Dim lchecked As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(index).Caption, 1))
                column.Checked = lchecked
                vs.Cols(index).Visible = lchecked
                ' The column index in Tag is what ColumnChanged uses to find the column again. The
                ' menu text is only used as the register key.
                column.Tag = index
                btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
            End If
        Next
    End Sub
    ''' <summary>
    ''' Applies a menu item's checked state to the column whose index is in its Tag, and saves it
    ''' under the item's text, which is the same key setMenu reads.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim lvisible As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = lvisible
        cm.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, lvisible)
    End Sub
    ''' <summary>
    ''' Replaces the form title, toolbar tooltips and column captions with _TL values, but only when
    ''' _ML is true. Otherwise the designer captions stay. It has to run before setMenu, because
    ''' setMenu copies the captions into the menu and uses them as register keys.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(1251)
                'toolbar tooltips
                btSearch.ToolTipText = _TL(1255)
                btPrint.ToolTipText = _TL(1256)
                btPreview.ToolTipText = _TL(1257)
                btExport.ToolTipText = _TL(1258)
                btInvoice.ToolTipText = _TL(1259)
                btCustomer.ToolTipText = _TL(1260)
                btReservation.ToolTipText = _TL(1261)
                btPayement.ToolTipText = _TL(1262)
                btPrintInvoices.ToolTipText = _TL(1263)
                btPrintenveloppes.ToolTipText = _TL(1264)
                btBegeleidendebrief.ToolTipText = _TL(1266)
                btBetalingsherinnering.ToolTipText = _TL(1267)
                btAddProducts.ToolTipText = _TL(1268)
                ToolStripLabel1.Text = _TL(1269)
                vs.Cols("invoice").Caption = _TL(1270)
                vs.Cols("customer").Caption = _TL(1271)
                vs.Cols("reservation").Caption = _TL(1272)
                vs.Cols("object").Caption = _TL(1273)
                vs.Cols("fldinvoicedate").Caption = _TL(1274)
                vs.Cols("fldpaydate").Caption = _TL(1275)
                vs.Cols("qtyday").Caption = _TL(1276)
                vs.Cols("totalktp").Caption = _TL(1277)
                vs.Cols("payed").Caption = _TL(1278)
                vs.Cols("topay").Caption = _TL(1279)
                vs.Cols("paycontrol").Caption = _TL(1280)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Passes the window state and this form's toolbar to cm.MergeToolbar on every client-size
    ''' change, including maximise and restore.
    ''' </summary>
    Private Sub frmInvoiceListing_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    ''' <summary>
    ''' Undoes the toolbar merge into Mainform.toolstrip, so the main toolbar doesn't keep this
    ''' form's buttons after it closes.
    ''' </summary>
    Private Sub frmInvoiceListing_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmInvoiceListing_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' When VIRTUAL is set, the preview button is hidden and only direct printing stays
        ' available from the toolbar.
        If VIRTUAL Then btPreview.Visible = False
        Translate()
        If ST1(2) Then
            btReservation.Visible = True
        Else
            btReservation.Visible = False
        End If
        ' The four reservation-related columns follow the same ST1(2) flag as btReservation. They
        ' are set before setMenu, so when hidden they are left out of the column menu.
        vs.Cols("reservation").Visible = ST1(2)
        vs.Cols("object").Visible = ST1(2)
        vs.Cols("resfromdate").Visible = ST1(2)
        vs.Cols("restilldate").Visible = ST1(2)
        setMenu()
        ToolStripSeparator1.Visible = False
        ' Only administrators can tick paycontrol directly. vs_AfterEdit then writes that tick to
        ' the database.
        If CurrentUserFunction = UserFunction.uf_Administrator Then
            vs.Cols("paycontrol").AllowEditing = True
        Else
            vs.Cols("paycontrol").AllowEditing = False
        End If
    End Sub
    ''' <summary>
    ''' Reloads every row of vs for the given mode and replaces any earlier content. Errors are
    ''' reported through mysql.Errorhandler with the SQL text and the row index reached. Whatever
    ''' happens, the Finally block turns redraw back on and restores the cursor.
    ''' </summary>
    Public Sub Loadinvoices(ByVal typelist As InvoiceTypeList)
        ' DoEvents lets the wait cursor show before the blocking database work starts.
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()
        Dim msql As String = ""
        Dim index As Integer = 0
        Dim lcon As ADODB.Connection = Nothing
        Try
            lcon = mysql.open()
            'check version
            Try
                ' Adds fldtvapercent so the totalexcl subquery can divide by a per-line
                ' percentage. If the column already exists, the ALTER throws and the exception is
                ' ignored. The Finally block then fills the column in either case.
                lcon.Execute("ALTER TABLE tblinvoicedetail ADD COLUMN `fldtvapercent` decimal(10,2) NOT NULL DEFAULT '0';")
            Catch ex As Exception
                'column is present
            Finally
                ' Copies the rate TVA(n) into every detail line whose fldtva code is n, for codes
                ' 1 to 5. Lines with any other code keep the default 0, so their totalexcl equals
                ' their gross amount.
                lcon.Execute("update tblinvoicedetail set fldtvapercent = " & TVA(1) & " where fldtva = 1;")
                lcon.Execute("update tblinvoicedetail set fldtvapercent = " & TVA(2) & " where fldtva = 2;")
                lcon.Execute("update tblinvoicedetail set fldtvapercent = " & TVA(3) & " where fldtva = 3;")
                lcon.Execute("update tblinvoicedetail set fldtvapercent = " & TVA(4) & " where fldtva = 4;")
                lcon.Execute("update tblinvoicedetail set fldtvapercent = " & TVA(5) & " where fldtva = 5;")
            End Try
            ' Redraw stays off while rows are filled and is switched back on in the outer Finally
            ' block.
            vs.Redraw = False
            [Type] = typelist
            Me.Cursor = Cursors.WaitCursor

            ' Per invoice: total = sum of nights × qty × price. totalexcl divides each line by (1
            ' + percent/100) and rounds the sum to 2 decimals. Example: qty 2, nights 3, price 10
            ' at 21 gives 60 / 1.21 = 49.59. payed = sum of the payment rows. customer is the
            ' contact with fldindex 0. The modes below only append text to this string.
            msql = " SELECT fldinvoiceid, fldinvoicedate,fldpaydate,fldinvoiceyear,fldinvoicenumber,(select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblinvoice.fldcustomerid and tblcustomercontacts.fldindex = 0)as customer, tblinvoice.fldcustomerid, (select fldyear from tblreservation where tblreservation.fldreservationid = tblinvoice.fldreservationid)as fldyear,(select fldresnr from tblreservation where tblreservation.fldreservationid = tblinvoice.fldreservationid)as fldresnr,(select fldbegindate from tblreservation where tblreservation.fldreservationid = tblinvoice.fldreservationid)as fldbegindate,(select fldenddate from tblreservation where tblreservation.fldreservationid = tblinvoice.fldreservationid)as fldenddate, tblinvoice.fldreservationid, (select fldinvoicemail from tblcustomerids where tblcustomerids.fldcustomerid = tblinvoice.fldcustomerid)as invoicemail, (select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) as total,(select round(sum((fldqty*fldnights*fldprice)/(1+(fldtvapercent/100))),2)  from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) as totalexcl,(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as payed,tblinvoice.fldpayed from tblinvoice "
            'type modify
            Select Case typelist
                ' Before listing open invoices, a separate connection marks as paid every unpaid
                ' invoice whose detail total minus payments is zero or less.
                Case InvoiceTypeList.topay
                    txtListDescription.Text = IIf(_ML, _TL(1284), "Openstaande facturen op ") & Now.Date
                    'sync invoices  topay / payed
                    Dim lcon1 As ADODB.Connection = mysql.open
                    ' In MySQL, a subtraction with a NULL side yields NULL, and the comparison is
                    ' then not true. So invoices with no payment rows, or with no detail lines,
                    ' stay unpaid here. Example: total 150, payments 100 + 50 gives 0, which is <=
                    ' 0, so fldpayed becomes 1.
                    lcon1.Execute("update tblinvoice set fldpayed = 1 where fldpayed = 0 and ((select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) - (select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) <= 0) ;")
                    mysql.Close(lcon1)
                    msql = msql & " where fldpayed = 0 order by fldinvoiceyear,fldinvoicenumber ASC;"
                    'hide not wanted items
                    ToolStripSeparator5.Visible = False
                    btAddProducts.Visible = False
                    btSearch.Visible = False
                Case InvoiceTypeList.exported

                ' Any non-zero fldpayed counts as paid, the complement of the topay filter.
                Case InvoiceTypeList.payed
                    msql = msql & " where fldpayed <> 0 order by fldinvoiceyear,fldinvoicenumber ASC;"
                    btPayement.Visible = False
                    ToolStripSeparator3.Visible = False
                    btSearch.Visible = False
                ' Builds WHERE (fldinvoiceid = a OR fldinvoiceid = b ...) from the ids returned by
                ' Procedures.SelectInvoices. The {0} starting value is replaced by that result.
                Case InvoiceTypeList.search
                    Dim invoices() As Long = {0}

                    Dim p As New Procedures
                    invoices = p.SelectInvoices()
                    Dim i As Long = 0
                    Dim mdby As String = ""
                    ' The first id opens the parenthesis and every later id adds an OR clause. The
                    ' closing parenthesis is appended after the loop.
                    For i = 0 To UBound(invoices)
                        If mdby.Length = 0 Then
                            mdby = mdby & " WHERE ( fldinvoiceid = " & invoices(i) & " "
                        Else
                            mdby = mdby & " OR fldinvoiceid = " & invoices(i) & " "
                        End If
                    Next
                    mdby = mdby & ")"
                    ' Sort direction comes from the order of the returned ids. Example: {5, 9}
                    ' gives ascending. {9, 5}, or a single id where first equals last, gives
                    ' descending.
                    If invoices(0) < invoices(UBound(invoices)) Then
                        msql = msql & mdby & " ORDER BY fldinvoiceyear,fldinvoicenumber;"
                    Else
                        msql = msql & mdby & " order by fldinvoiceyear,fldinvoicenumber desc;"
                    End If
                Case InvoiceTypeList.all

                ' No space comes before "where", so this relies on the base query ending in a
                ' space.
                Case InvoiceTypeList.customer
                    msql = msql & "where tblinvoice.fldcustomerid = " & CCustomerid & " ORDER BY tblinvoice.fldinvoiceyear,tblinvoice.fldinvoicenumber;"
            End Select
            Dim lrs As New ADODB.Recordset
            ' Forward-only, read-only cursor, enough for one pass over the rows. The same lcon is
            ' also passed to AllReservationObjects while this recordset is open.
            lrs.Open(msql, lcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            vs.Rows.Count = lrs.RecordCount + 1
            '   first column contains combined item
            '   extra invisible columns containe invoiceid (index 0) and invoice type (index 1)
            index = 1
            Do While Not lrs.EOF
                ' Row 0 is the header row, so data starts at index 1. The invoice lstItem gets the
                ' id, the text "year/ number", the invoice date and the reservation id.
                ' PrintAllInvoices later reads this cell for the mail subject and for getInfoLong.
                vs.Item(index, "invoice") = New clsLibrary.lstItem(CStr(lrs.Fields("fldinvoiceid").Value), lrs.Fields("fldinvoiceyear").Value & "/ " & lrs.Fields("fldinvoicenumber").Value, lrs.Fields("fldinvoicedate").Value, lrs.Fields("fldreservationid").Value)
                ' A customer with no index-0 contact gets an empty description but still keeps its
                ' id, so customer-based actions work.
                vs.Item(index, "customer") = New clsLibrary.lstItem(CStr(lrs.Fields("fldcustomerid").Value), IIf(IsDBNull(lrs.Fields("customer").Value), "", lrs.Fields("customer").Value), , 0)
                vs.Item(index, "invoicemail") = lrs.Fields("invoicemail").Value
                ' Reservation cells are filled only when the invoice has a reservation id above 0
                ' and the reservation still has a resnr. Otherwise they stay empty, and the TypeOf
                ' checks in the handlers treat the reservation as 0.
                If lrs.Fields("fldreservationid").Value > 0 Then
                    If Not IsDBNull(lrs.Fields("fldresnr").Value) Then
                        vs.Item(index, "reservation") = New clsLibrary.lstItem(CStr(lrs.Fields("fldreservationid").Value), lrs.Fields("fldyear").Value & ", " & lrs.Fields("fldresnr").Value, , 0)
                        vs.Item(index, "object") = New clsLibrary.AllReservationObjects(lcon, lrs.Fields("fldreservationid").Value)
                        ' Begin and end dates are first converted with cm.ByteTostring. If that
                        ' throws, the raw field values are formatted as dd/MM/yyyy instead.
                        Try
                            Dim lfdat As Date = cm.ByteTostring(lrs.Fields("fldbegindate").Value)
                            Dim ltdat As Date = cm.ByteTostring(lrs.Fields("fldenddate").Value)
                            vs.Item(index, "resfromdate") = lfdat
                            vs.Item(index, "restilldate") = ltdat
                        Catch ex As Exception
                            vs.Item(index, "resfromdate") = Format(lrs.Fields("fldbegindate").Value, "dd/MM/yyyy")
                            vs.Item(index, "restilldate") = Format(lrs.Fields("fldenddate").Value, "dd/MM/yyyy")
                        End Try
                    End If
                End If
                vs.Item(index, "fldinvoicedate") = lrs.Fields("fldinvoicedate").Value
                vs.Item(index, "fldpaydate") = lrs.Fields("fldpaydate").Value
                'qty of dayas
                Dim idays As Integer = 0
                ' Days from the pay date to today. Example: a pay date 10 days ago gives 10. Today
                ' or a future date stores the string "0".
                idays = DateDiff(DateInterval.Day, lrs.Fields("fldpaydate").Value, Now.Date)
                If idays > 0 Then
                    vs.Item(index, "qtyday") = idays
                Else
                    vs.Item(index, "qtyday") = "0"
                End If
                'total invoice
                Dim dktp As Decimal = 0
                Dim dTotalKtp As Decimal = 0
                If Not IsDBNull(lrs.Fields("totalexcl").Value) Then dTotalKtp = lrs.Fields("totalexcl").Value

                vs.Item(index, "totalexcl") = dTotalKtp
                ' ktp is 2% of the amount excluding the percentage. Example: totalexcl 49.59 gives
                ' 0.9918, and totalktp = total 60 + 0.9918 = 60.9918.
                dktp = dTotalKtp / 100 * 2
                Dim dtotal As Double = 0
                If Not IsDBNull(lrs.Fields("total").Value) Then dtotal = lrs.Fields("total").Value
                vs.Item(index, "total") = dtotal
                Dim dpayed As Double = 0
                If Not IsDBNull(lrs.Fields("payed").Value) Then dpayed = lrs.Fields("payed").Value
                vs.Item(index, "ktp") = dktp
                vs.Item(index, "totalktp") = dtotal + dktp
                vs.Item(index, "payed") = dpayed
                ' A missing total or missing payment sum counts as 0 here, so an invoice without
                ' payments shows its full total as still to pay.
                Dim dtopay As Double = dtotal - dpayed
                vs.Item(index, "topay") = dtopay
                ' paycontrol shows the stored flag, not the computed balance, so a row can be
                ' ticked while topay is not 0. The reset action acts on exactly that case.
                If lrs.Fields("fldpayed").Value = 0 Then
                    vs.Item(index, "paycontrol") = False
                Else
                    vs.Item(index, "paycontrol") = True
                End If
                index = index + 1
                lrs.MoveNext()
            Loop
            lrs.Close()

            ' Clear removes the subtotal rows of an earlier load, so reloading doesn't stack them.
            ' The grand-total rows then sum columns 11 to 16 by position, so reordering columns in
            ' the designer changes what is totalled.
            vs.Tree.Column = 1
            vs.Subtotal(AggregateEnum.Clear)
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 11, IIf(_ML, _TL(1285), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 12, IIf(_ML, _TL(1285), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 13, IIf(_ML, _TL(1285), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 14, IIf(_ML, _TL(1285), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 15, IIf(_ML, _TL(1285), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 16, IIf(_ML, _TL(1285), "Totalen"))
            vs.AutoSizeCols(1)
            ' Removes the column added at the start, once all amounts have been read. If an
            ' exception skips this line, the column stays. The next load's ADD then throws and is
            ' ignored, and the updates refill it.
            lcon.Execute("ALTER TABLE tblinvoicedetail DROP COLUMN fldtvapercent;")
            mysql.Close(lcon)
        Catch ex As Exception
            ' The record index shows which row was being filled when the failure happened.
            mysql.Errorhandler(ex.Message, ex.ToString, True, msql & vbLf & "Record : " & CStr(index))
            If lcon IsNot Nothing Then mysql.Close(lcon)
        Finally
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try

    End Sub
    ''' <summary>
    ''' Opens the invoice of the current row. Row 0 and cells that don't hold an lstItem are
    ''' ignored.
    ''' </summary>
    Private Sub btInvoice_Click(sender As Object, e As EventArgs) Handles btInvoice.Click
        Try
            If vs.Row > 0 Then
                If TypeOf vs.Item(vs.Row, "invoice") Is clsLibrary.lstItem Then
                    Dim lcon As ADODB.Connection = mysql.open()
                    Mainform.showinvoice(lcon, (DirectCast(vs.Item(vs.Row, "invoice"), clsLibrary.lstItem)).GetID)
                    mysql.Close(lcon)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' Same pattern as btInvoice_Click, using the customer cell's id.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            If vs.Row > 0 Then
                If TypeOf vs.Item(vs.Row, "customer") Is clsLibrary.lstItem Then
                    Dim lcon As ADODB.Connection = mysql.open()
                    Mainform.showcustomer(lcon, (DirectCast(vs.Item(vs.Row, "customer"), clsLibrary.lstItem)).GetID)
                    mysql.Close(lcon)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Only needs the reservation id. Mainform.showreservation is called without a connection.
    ''' </summary>
    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                If TypeOf vs.Item(vs.Row, "reservation") Is clsLibrary.lstItem Then
                    Mainform.showreservation(DirectCast(vs.Item(vs.Row, "reservation"), clsLibrary.lstItem).GetID)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' MakePayment reports its own errors, so this outer handler only catches what escapes it.
    ''' </summary>
    Private Sub btPayement_Click(sender As Object, e As EventArgs) Handles btPayement.Click
        Try
            MakePayment()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Registers a payment for the current row through Procedures.PayRegistration and then re-reads
    ''' that invoice's totals to refresh the row. Other rows and the subtotal rows are not
    ''' recalculated.
    ''' </summary>
    Private Sub MakePayment()
        Try
            If vs.Row > 0 Then
                ' Both the invoice and the customer cell must hold lstItems. A missing reservation
                ' is passed as 0.
                If TypeOf vs.Item(vs.Row, "invoice") Is clsLibrary.lstItem And TypeOf vs.Item(vs.Row, "customer") Is clsLibrary.lstItem Then
                    Dim linvoiceid As Long = DirectCast(vs.Item(vs.Row, "invoice"), clsLibrary.lstItem).GetID
                    Dim lcustomerid As Long = DirectCast(vs.Item(vs.Row, "customer"), clsLibrary.lstItem).GetID
                    Dim lreservationid As Long = 0
                    If TypeOf vs.Item(vs.Row, "reservation") Is clsLibrary.lstItem Then
                        lreservationid = DirectCast(vs.Item(vs.Row, "reservation"), clsLibrary.lstItem).GetID
                    End If
                    ' A customer id of 0 or less stops here with a warning instead of registering
                    ' a payment.
                    If lcustomerid > 0 Then
                        Dim p As New Procedures
                        Dim dTopay As Double = 0
                        ' The outstanding amount shown in the row is offered as the default. A
                        ' non-numeric cell gives 0.
                        If IsNumeric(vs.Item(vs.Row, "topay")) Then dTopay = vs.Item(vs.Row, "topay")
                        ' The row is refreshed only when PayRegistration returns True, so a
                        ' cancelled registration leaves the cells unchanged.
                        If p.PayRegistration(linvoiceid, lcustomerid, lreservationid, dTopay) Then
                            Dim lcon As ADODB.Connection = mysql.open
                            ' Re-reads total, payments and the stored paid flag for this one
                            ' invoice, using the same subqueries as the list query.
                            Dim sql As String = " SELECT (select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) as total,(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as payed,fldpayed from tblinvoice where fldinvoiceid = " & linvoiceid & ";"
                            Dim lrs As New ADODB.Recordset
                            lrs.Open(sql, lcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If Not lrs.EOF Then
                                vs.Item(vs.Row, "total") = lrs.Fields("total").Value
                                vs.Item(vs.Row, "payed") = lrs.Fields("payed").Value
                                vs.Item(vs.Row, "topay") = lrs.Fields("total").Value - lrs.Fields("payed").Value
                                ' paycontrol takes the database flag, so the checkbox reflects any
                                ' change to fldpayed made during the registration.
                                vs.Item(vs.Row, "paycontrol") = CBool(lrs.Fields("fldpayed").Value)
                            End If
                            lrs.Close()
                            mysql.Close(lcon)

                        End If
                    Else
                        MsgBox(IIf(_ML, _TL(1286), "Geen klant!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' For each selected row: with lmail set and a non-empty invoice address, renders the invoice
    ''' as an attachment and mails it with the customer's language document. Otherwise it prints the
    ''' invoice and, when ST1(218) is set, also prints the matching language document. One
    ''' connection serves the whole loop.
    ''' </summary>
    Private Sub PrintAllInvoices(Optional ByVal lmail As Boolean = False)
        'print all invoices that are selected
        Dim msg As String = "Print de geselecteerde facturen?"
        If lmail Then
            msg = "Print/mail de geselecteerde facturen?"
        End If
        Dim lcon As ADODB.Connection = Nothing
        Try
            ' Nothing happens unless the user answers Yes.
            If MessageBox.Show(IIf(_ML, _TL(1287), msg), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then

                Dim linvoiceindex As Integer = 1
                lcon = mysql.open()
                Dim lpath As String = ""

                ' Walks all rows from 1 and acts only on selected ones. Rows without an invoice
                ' lstItem are skipped.
                For linvoiceindex = 1 To vs.Rows.Count - 1
                    If vs.Rows(linvoiceindex).Selected Then
                        Dim lprint As New clPrintPreview
                        If TypeOf vs.Item(linvoiceindex, "invoice") Is clsLibrary.lstItem Then
                            Dim linvoiceid As Long
                            linvoiceid = (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetID
                            'get invoice mailaddress
                            Dim invoicemail As String = ""
                            'get language of customer
                            Dim lrs As New ADODB.Recordset
                            Dim lang As Languages = Languages.Undefined
                            Dim lcustomerid As Long = 0
                            ' Reads the invoice address, language and id of the customer that owns
                            ' this invoice. If no customer row matches, the address stays empty,
                            ' so the invoice is printed, and the language stays Undefined, which
                            ' is handled like Dutch.
                            lrs.Open("select fldinvoicemail,fldlanguage,fldcustomerid from tblcustomerids where fldcustomerid = (select fldcustomerid from tblinvoice where fldinvoiceid = " & linvoiceid & ");", lcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If Not lrs.EOF Then
                                invoicemail = lrs.Fields("fldinvoicemail").Value
                                lang = lrs.Fields("fldlanguage").Value
                                lcustomerid = lrs.Fields("fldcustomerid").Value
                            End If
                            lrs.Close()
                            ' Mail mode falls back to printing for customers without an invoice
                            ' address.
                            If lmail And invoicemail.Length > 0 Then
                                'mail
                                Dim mFileAttach As String = lprint.PrintTemplate(lcon, _
                                 TemplateType.Invoice, linvoiceid, _
                                 True, InvoiceDestination.mailinvoice)
                                Dim mcls As New editor
                                Dim msubject As String = ""
                                Dim mdockey As Long = 0
                                ' The language picks both the document key (ST2 74 to 77) and the
                                ' subject prefix. The subject combines the invoice cell's
                                ' description and info. Any other language value leaves mdockey at
                                ' 0, so no mail is sent.
                                Select Case CInt(lang)
                                    Case Languages.Dutch, Languages.Undefined
                                        mdockey = ST2(74)
                                        msubject = "Factuur " & _
                                                (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetDescription & _
                                                "    (" & (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetInfo & ")"
                                    Case Languages.French
                                        mdockey = ST2(75)
                                        msubject = "Facture " & _
                                                (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetDescription & _
                                                "    (" & (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetInfo & ")"
                                    Case Languages.English
                                        mdockey = ST2(76)
                                        msubject = "Invoice  " & _
                                                (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetDescription & _
                                                "   (" & (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetInfo & ")"
                                    Case Languages.German
                                        mdockey = ST2(77)
                                        msubject = "Rechnung " & _
                                                (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetDescription & _
                                                "    (" & (CType(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem)).GetInfo & ")"

                                End Select
                                ' A key of 0 means no document is configured for that language,
                                ' and the rendered attachment is then not sent.
                                If mdockey > 0 Then
                                    mcls.Maildocument(lcon, mdockey, IO.Path.Combine(GlobalDir, "mail", "output"), _
                                                  lcustomerid, DirectCast(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem).getInfoLong, _
                                                  linvoiceid, mFileAttach, msubject, invoicemail, False, "", Nothing, True, "")
                                End If

                            Else
                                'print
                                lprint.PrintTemplate(lcon, _
                                TemplateType.Invoice, linvoiceid, _
                                False, InvoiceDestination.print)

                                ' PrintTemplate has already printed the invoice. This optional
                                ' step prints the same language-specific document the mail branch
                                ' would use.
                                If ST1(218) Then
                                    'factuur autoprinten?
                                    Dim fdoc As New editor
                                    ' Each call gets the path returned by the previous one, so the
                                    ' calls share a single lpath across all selected invoices.
                                    Select Case CInt(lang)
                                        Case Languages.Dutch, Languages.Undefined
                                            If ST2(74) > 0 Then
                                                lpath = fdoc.PrintDocument(lcon, ST2(74), lcustomerid, DirectCast(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem).getInfoLong, linvoiceid, lpath, 0, False)
                                            End If

                                        Case Languages.French
                                            If ST2(75) > 0 Then
                                                lpath = fdoc.PrintDocument(lcon, ST2(75), lcustomerid, DirectCast(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem).getInfoLong, linvoiceid, lpath, 0, False)
                                            End If

                                        Case Languages.English
                                            If ST2(76) > 0 Then
                                                lpath = fdoc.PrintDocument(lcon, ST2(76), lcustomerid, DirectCast(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem).getInfoLong, linvoiceid, lpath, 0, False)
                                            End If

                                        Case Languages.German
                                            If ST2(77) > 0 Then
                                                lpath = fdoc.PrintDocument(lcon, ST2(77), lcustomerid, DirectCast(vs.Item(linvoiceindex, "invoice"), clsLibrary.lstItem).getInfoLong, linvoiceid, lpath, 0, False)
                                            End If
                                    End Select
                                End If
                            End If
                        End If
                        ' Keeps the UI responsive between invoices during long print or mail runs.
                        Application.DoEvents()
                    End If
                Next linvoiceindex
                mysql.Close(lcon)
                ' Printdoc is disposed only when at least one document call returned a non-empty
                ' path.
                If lpath.Length > 0 Then
                    Printdoc.Dispose()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
            If lcon IsNot Nothing Then mysql.Close(lcon)
        End Try
    End Sub
    ''' <summary>
    ''' Prints the envelope document (ST2(187)) once for each selected row's customer. With no
    ''' envelope document configured, it only shows a warning.
    ''' </summary>
    Private Sub btPrintenveloppes_Click(sender As Object, e As EventArgs) Handles btPrintenveloppes.Click
        'print enveloppes die geselecteerd zijn
        Try
            If ST2(187) > 0 Then
                Dim msql1 As New editor
                Dim cmm As New clCommon
                ' Customer ids come one per selected row, so two selected invoices of the same
                ' customer print two envelopes.
                Dim lselected() As Long = getSelectedCustomers()
                Dim lpath As String = ""
                ' A connection is opened and closed for each customer, while lpath is carried
                ' across iterations as in PrintAllInvoices.
                For Each lcustomer As Long In lselected
                    Dim lcon As ADODB.Connection = mysql.open()
                    lpath = msql1.PrintDocument(lcon, ST2(187), lcustomer, 0, 0, lpath, 0, False)
                    mysql.Close(lcon)
                Next
                If lpath.Length > 0 Then
                    Printdoc.Dispose()
                End If

            Else
                MessageBox.Show(IIf(_ML, _TL(1288), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' Returns the customer ids of the selected rows, in row order, with duplicates kept. Example:
    ''' rows 1 and 3 selected, with customers 7 and 9, give {7, 9}. With no selected row, the
    ''' initial {0} is returned unchanged.
    ''' </summary>
    Private Function getSelectedCustomers() As Array
        Dim customers() As Long = {0}
        Dim cust As Integer = 0
        Try
            For linvoiceindex As Integer = 1 To vs.Rows.Count - 1
                If vs.Rows(linvoiceindex).Selected Then
                    ' The array is resized for every selected row, but cust only advances when a
                    ' customer lstItem was stored. A selected row without one reuses that slot for
                    ' the next row.
                    ReDim Preserve customers(cust)
                    If TypeOf vs.Item(linvoiceindex, "customer") Is clsLibrary.lstItem Then
                        customers(cust) = DirectCast(vs.Item(linvoiceindex, "customer"), clsLibrary.lstItem).GetID
                        cust = cust + 1
                    End If
                End If
            Next
        Catch ex As Exception
            Dim mysql As New clMySQL
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        Return customers
    End Function
    ''' <summary>
    ''' Passes the same per-row customer ids, duplicates included, to clPrintPreview.PrintLabels
    ''' over one connection.
    ''' </summary>
    Private Sub btPrintLabels_Click(sender As Object, e As EventArgs) Handles btPrintLabels.Click
        Try
            Dim lprint As New clPrintPreview
            Dim cm As New clCommon
            Dim lselected() As Long = getSelectedCustomers()
            Dim lcon As ADODB.Connection = mysql.open()
            lprint.PrintLabels(lcon, lselected)
            mysql.Close(lcon)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' For each selected row, prints the language-specific document with key ST2 74 to 77, the same
    ''' keys used for invoice mails. The invoice, customer and reservation ids are passed, and each
    ''' is 0 when its cell holds no lstItem.
    ''' </summary>
    Private Sub btBegeleidendebrief_Click(sender As Object, e As EventArgs) Handles btBegeleidendebrief.Click
        'print begeleidende brief voor facturen die geseleteerd zijn
        Try
            Dim lcon As ADODB.Connection = mysql.open()
            Dim cm As New clCommon
            Dim index As Integer = 0
            Dim lpath As String = ""
            For index = 1 To vs.Rows.Count - 1
                If vs.Rows(index).Selected Then
                    Dim linvoiceid As Object = 0
                    If TypeOf vs.Item(index, "invoice") Is clsLibrary.lstItem Then
                        linvoiceid = (CType(vs.Item(index, "invoice"), clsLibrary.lstItem)).GetID
                    End If
                    Dim lcustomernr As Long = 0
                    If TypeOf vs.Item(index, "customer") Is clsLibrary.lstItem Then
                        lcustomernr = (CType(vs.Item(index, "customer"), clsLibrary.lstItem)).GetID
                    End If
                    Dim lreservationnr As Long = 0
                    If TypeOf vs.Item(index, "reservation") Is clsLibrary.lstItem Then
                        lreservationnr = (CType(vs.Item(index, "reservation"), clsLibrary.lstItem)).GetID
                    End If
                    ' The language is looked up per row through cm.CustomerLanguage. Undefined is
                    ' handled like Dutch, and other values print nothing.
                    Dim mLanguage As Languages = cm.CustomerLanguage(lcon, lcustomernr)
                    Dim lprint As New editor
                    Select Case mLanguage
                        Case Languages.Dutch, Languages.Undefined
                            If ST2(74) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(74), lcustomernr, lreservationnr, linvoiceid, lpath, 0, False)
                            End If
                        Case Languages.French
                            If ST2(75) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(75), lcustomernr, lreservationnr, linvoiceid, lpath, 0, False)
                            End If
                        Case Languages.English
                            If ST2(76) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(76), lcustomernr, lreservationnr, linvoiceid, lpath, 0, False)
                            End If
                        Case Languages.German
                            If ST2(77) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(77), lcustomernr, lreservationnr, linvoiceid, lpath, 0, False)
                            End If
                    End Select
                End If


            Next
            mysql.Close(lcon)
            If lpath.Length > 0 Then
                Printdoc.Dispose()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Same flow as btBegeleidendebrief_Click, but uses the document keys ST2 78 to 81 and passes
    ''' True as the last PrintDocument argument instead of False.
    ''' </summary>
    Private Sub btBetalingsherinnering_Click(sender As Object, e As EventArgs) Handles btBetalingsherinnering.Click
        'als engelse en duitse voorwaarden bestaan, kun je runtime afleiden uit taalinstelling van de klant
        Try
            Dim lcon As ADODB.Connection = mysql.open()
            Dim cm As New clCommon
            Dim index As Integer = 0
            Dim lpath As String = ""
            For index = 1 To vs.Rows.Count - 1
                If vs.Rows(index).Selected Then
                    Dim linvoiceid As Object = 0
                    If TypeOf vs.Item(index, "invoice") Is clsLibrary.lstItem Then
                        linvoiceid = (CType(vs.Item(index, "invoice"), clsLibrary.lstItem)).GetID
                    End If
                    Dim lcustomernr As Long = 0
                    If TypeOf vs.Item(index, "customer") Is clsLibrary.lstItem Then
                        lcustomernr = (CType(vs.Item(index, "customer"), clsLibrary.lstItem)).GetID
                    End If
                    Dim lreservationnr As Long = 0
                    If TypeOf vs.Item(index, "reservation") Is clsLibrary.lstItem Then
                        lreservationnr = (CType(vs.Item(index, "reservation"), clsLibrary.lstItem)).GetID
                    End If
                    Dim mLanguage As Languages = cm.CustomerLanguage(lcon, lcustomernr)
                    Dim lprint As New editor
                    Select Case mLanguage
                        Case Languages.Dutch, Languages.Undefined
                            If ST2(78) > 0 Then
                                ' A language whose key is 0 prints nothing for that row, and the
                                ' loop moves on.
                                lpath = lprint.PrintDocument(lcon, ST2(78), lcustomernr, lreservationnr, linvoiceid, lpath, 0, True)
                            End If
                        Case Languages.French
                            If ST2(79) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(79), lcustomernr, lreservationnr, linvoiceid, lpath, 0, True)
                            End If
                        Case Languages.English
                            If ST2(80) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(80), lcustomernr, lreservationnr, linvoiceid, lpath, 0, True)
                            End If
                        Case Languages.German
                            If ST2(81) > 0 Then
                                lpath = lprint.PrintDocument(lcon, ST2(81), lcustomernr, lreservationnr, linvoiceid, lpath, 0, True)
                            End If
                    End Select

                End If

            Next
            mysql.Close(lcon)
            If lpath.Length > 0 Then
                Printdoc.Dispose()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    Private Sub btOK_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub
    ''' <summary>
    ''' Passes vs and the list description text to PrintFlex at actual size. The True argument is
    ''' the only difference from btPrint_Click.
    ''' </summary>
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim l As New clPrintPreview
        l.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, True, txtListDescription.Text)
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim l As New clPrintPreview
        l.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, False, txtListDescription.Text)
    End Sub
    ''' <summary>
    ''' Prints the form itself rather than the contents of vs.
    ''' </summary>
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim l As New clPrintPreview
        l.PrintForm(Me)
    End Sub
    ''' <summary>
    ''' Saves the contents of vs through cm.SaveExcel under the name "Facturen".
    ''' </summary>
    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        cm.SaveExcel(vs, "Facturen")
    End Sub
    ''' <summary>
    ''' Reloads the list in search mode, which asks Procedures.SelectInvoices for the ids to show.
    ''' </summary>
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Loadinvoices(InvoiceTypeList.search)
    End Sub
    ''' <summary>
    ''' Runs after any cell edit and writes the row's current paycontrol value to
    ''' tblinvoice.fldpayed, whichever column was edited. Only the invoice's flag changes, and the
    ''' amounts are left as they are.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As RowColEventArgs) Handles vs.AfterEdit
        'Change the value of field pay control
        Dim msql As String = ""
        Try
            Dim lpaycontrol As Boolean = vs.Item(e.Row, "paycontrol")
            ' Assigning the cell to an lstItem variable throws if the cell holds another type. The
            ' Catch then reports the error, with msql still empty.
            Dim linvoice As clsLibrary.lstItem = vs.Item(e.Row, "invoice")
            If Not IsNothing(linvoice) Then
                Dim lcon As ADODB.Connection = mysql.open
                If lpaycontrol Then
                    msql = "update tblinvoice set fldpayed = 1 where fldinvoiceid = " & linvoice.GetID & ";"
                Else
                    msql = "update tblinvoice set fldpayed = 0 where fldinvoiceid = " & linvoice.GetID & ";"
                End If
                lcon.Execute(msql)
                mysql.Close(lcon)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, msql)
        End Try
    End Sub
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Close()
    End Sub

    Private Sub MailPrintToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MailPrintToolStripMenuItem.Click
        PrintAllInvoices(True)
    End Sub

    Private Sub PrintAlleFacturenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintAlleFacturenToolStripMenuItem.Click

        PrintAllInvoices()

    End Sub
    Private Sub vs_Click(sender As Object, e As EventArgs) Handles vs.Click

    End Sub
    ''' <summary>
    ''' For each row with an invoice lstItem, unticks paycontrol and sets fldpayed to 0 when the row
    ''' still shows an outstanding amount. Example: total 100 and payed 60 give topay 40, so a
    ''' ticked row is cleared. Rows with topay 0 are never touched, and nothing is ever set to paid.
    ''' It relies on the topay values from the last load or payment refresh, not on fresh database
    ''' values.
    ''' </summary>
    Private Sub reset_invoice_apy_control()
        Dim lcon = mysql.open
        Dim linvoice As Object
        Try
            Dim lrow As Integer
            For lrow = 1 To vs.Rows.Count - 1
                linvoice = 0
                If TypeOf vs.Item(lrow, "invoice") Is clsLibrary.lstItem Then
                    linvoice = DirectCast(vs.Item(lrow, "invoice"), clsLibrary.lstItem).GetID()
                    Dim ltopay As Decimal = vs.Item(lrow, "topay")
                    ' Any non-zero outstanding amount counts, including negative amounts from
                    ' overpayment.
                    If ltopay <> 0 Then
                        If vs.Item(lrow, "paycontrol") Then
                            vs.Item(lrow, "paycontrol") = False
                            Dim msql As String = "update tblinvoice set fldpayed = 0 where fldinvoiceid = " & linvoice & ";"
                            lcon.Execute(msql)
                        End If
                    End If
                End If
            Next

            ' Return still runs the Finally block, so the connection opened before the Try is
            ' closed on success and on error.
            Return
        Catch ex As Exception
            MsgBox(ex.Message)

        Finally
            mysql.Close(lcon)
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation defaults to the second button (No). The reset runs only when the user
    ''' explicitly answers Yes.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        If MessageBox.Show("Betalings controle controler en aanpassen?" & vbLf & "Deze bewerking is onomkeerbaar",
                           "WAARSCHUWING", _
                            MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Exclamation, _
                            MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
            reset_invoice_apy_control()

        End If
    End Sub
End Class
