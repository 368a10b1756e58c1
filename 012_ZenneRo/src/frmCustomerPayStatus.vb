' Lists invoices and payments for one customer, for a date range, or for all common customers.
' Each invoice becomes a row in vs with its billed total, followed by one row per payment booked
' against it. The per-customer views also add payments with invoice id 0. Sum subtotals are then
' added over the debit and credit columns. LoadOverview (type 0) and LoadOverviewCustomerList
' (type 1) each rebuild vs from scratch over one connection. The sort options and the
' invoice-group combo rerun whichever view type records, reusing SORT, CurrentCustomer and
' dtstart/dtend. blnLoaded, set on the first activation, keeps those handlers idle during
' construction and load, and NewLoad stops the activation right after a load from reloading.
Imports JalveRix
Imports JalveRix.clGlobal
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports ADODB

Public Class frmCustomerPayStatus

    ''' <summary>
    ''' Zero means the date-range view; Activated reloads the single-customer view only when this is
    ''' above zero.
    ''' </summary>
    Private CurrentCustomer As Long = 0
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Set True at the end of each successful load so the next Activated event consumes it instead
    ''' of reloading a second time.
    ''' </summary>
    Private NewLoad As Boolean = False
    Private CustomerName As String = ""
    ''' <summary>
    ''' Spliced straight into the ORDER BY clauses; only "ASC" or "DESC" are ever assigned to it.
    ''' </summary>
    Private SORT As String = "ASC"
    ''' <summary>
    ''' Stays False until the first activation, so CheckedChanged and SelectedIndexChanged fired
    ''' while the form is being built do not start a load.
    ''' </summary>
    Private blnLoaded As Boolean = False
    Private cm As New JalveRix.clCommon
    ''' <summary>
    ''' 0 after LoadOverview, 1 after LoadOverviewCustomerList; the sort and group handlers pick the
    ''' reload by it.
    ''' </summary>
    Private type As Byte = 0
    ''' <summary>
    ''' Range kept between loads; reloads called with selectdates False reuse the last range instead
    ''' of passing it to cm.Selectdates again.
    ''' </summary>
    Private dtstart As Date = Now.Date
    Private dtend As Date = Now.Date

    ''' <summary>
    ''' Runs only when _ML is set; the column keys must match those the load methods write to.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(1212)
                btPrint.ToolTipText = _TL(1213)
                btPreview.ToolTipText = _TL(1214)
                btInvoice.ToolTipText = _TL(1215)
                btExport.ToolTipText = _TL(1216)

                vs.Cols("customer").Caption = _TL(70) 'klant
                vs.Cols("invoice").Caption = _TL(1217) 'factuur
                vs.Cols("flddate").Caption = _TL(1218) 'datum
                vs.Cols("flddebet").Caption = _TL(1219) 'af ter betaling
                vs.Cols("fldcredit").Caption = _TL(1220) 'bijbetalingen
                vs.Cols("fldmethod").Caption = _TL(1221) 'betalingsister
                vs.Cols("fldinfo").Caption = _TL(1222) 'info

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' this will load the overview of al the customers and there status
    ''' </summary>
    ''' <param name="selectdates"></param>
    ''' <remarks></remarks>
    Public Sub LoadOverviewCustomerList(Optional ByVal selectdates As Boolean = True)
        ' Set before any work so later sort or group changes reload this view.
        type = 1
        Dim thisCustomer() As Long = cm.getCustomerIDs(clGlobal.enCustomerType.Common)
        Dim CONNECTION As Connection = mysql.open("", "", "", "", True)
        Dim SQL As String = ""

        'get all the customers with a status
        If thisCustomer.Length > 0 Then

            ' Reloads from the handlers pass False and keep the previous dtstart/dtend.
            If selectdates Then cm.Selectdates(dtstart, dtend)

            Try
                cm.SetPBMain("", thisCustomer.Length)
                vs.Redraw = False
                ' Keeps only the header row; every data and subtotal row below is rebuilt.
                vs.Rows.Count = 1
                For Each li As Long In thisCustomer
                    ' Stepped once per customer against the count passed to cm.SetPBMain above.
                    Mainform.pbmain.value += 1
                    Dim tmpName As String = ""

                    ' Name comes from the contact with fldindex 0; tmpName stays empty when the
                    ' customer has no such contact.
                    SQL = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid = " & li & " AND fldindex = 0;"

                    Dim RS As New Recordset
                    RS.Open(SQL, CONNECTION)
                    If Not RS.EOF Then tmpName = RS.Fields(0).Value
                    RS.Close()

                    'get all the invoices by the selected customer
                    SQL = "select fldinvoiceid,fldinvoiceyear,fldinvoicenumber, fldinvoicedate," &
                                "(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid) as total " &
                                "from tblinvoice where fldcustomerid = " & li & " AND fldinvoicedate >= '" & Format(dtstart, "yyyy-MM-dd") & "' " &
                                    "and fldinvoicedate <= '" & Format(dtend, "yyyy-MM-dd") & "' "

                    'invoice group
                    If cbInvoiceGroup.SelectedIndex > 0 Then
                        ' The combo position is used directly as fldgroupid; position 0 adds no
                        ' group filter.
                        SQL &= " and tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
                    End If

                    ' Invoices come in year, then number order, in the direction held in SORT.
                    SQL &= " ORDER BY fldinvoiceyear " & SORT & ",fldinvoicenumber " & SORT & ";"

                    RS = New Recordset
                    RS.Open(SQL, CONNECTION)
                    Do Until RS.EOF
                        vs.Rows.Count = vs.Rows.Count + 1
                        Dim rij As Integer = vs.Rows.Count - 1

                        vs.Item(rij, "customer") = tmpName

                        ' Label is year, slash, space, number, e.g. fldinvoiceyear 24 and
                        ' fldinvoicenumber 17 give "24/ 17". The same object is reused on this
                        ' invoice's payment rows so they share its invoice cell.
                        Dim tmpInvoice As New clsLibrary.lstItem(RS.Fields("fldinvoiceid").Value, RS.Fields("fldinvoiceyear").Value & "/ " & RS.Fields("fldinvoicenumber").Value, "", 0)
                        vs.Item(rij, "invoice") = tmpInvoice
                        vs.Item(rij, "flddate") = RS.Fields("fldinvoicedate").Value
                        ' total is the sum of nights × qty × price over the detail lines, e.g. 2 ×
                        ' 3 × 50 = 300; it is NULL when the invoice has no detail lines, so 0 is
                        ' shown.
                        If Not IsDBNull(RS.Fields("total").Value) Then
                            vs.Item(rij, "flddebet") = RS.Fields("total").Value
                        Else
                            vs.Item(rij, "flddebet") = 0
                        End If
                        ' Invoice rows carry only debit and payment rows only credit, so the two
                        ' column sums compare billed against paid.
                        vs.Item(rij, "fldcredit") = 0


                        'get al the payments for this invoice
                        SQL = "select flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method,fldsum,fldinfo " &
                                "from tblinvoicepayment where fldinvoiceid = " & RS.Fields("fldinvoiceid").Value & ";"

                        ' Each payment row is appended directly after its invoice row, keeping
                        ' them adjacent for grouping.
                        Dim rs2 As New Recordset
                        rs2.Open(SQL, CONNECTION)
                        Do Until rs2.EOF
                            vs.Rows.Count = vs.Rows.Count + 1
                            rij = vs.Rows.Count - 1

                            vs.Item(rij, "customer") = tmpName
                            vs.Item(rij, "invoice") = tmpInvoice
                            vs.Item(rij, "flddate") = rs2.Fields("flddatetime").Value
                            vs.Item(rij, "flddebet") = 0
                            vs.Item(rij, "fldcredit") = rs2.Fields("fldsum").Value
                            vs.Item(rij, "fldmethod") = rs2.Fields("method").Value
                            vs.Item(rij, "fldinfo") = rs2.Fields("fldinfo").Value

                            rs2.MoveNext()
                        Loop
                        rs2.Close()

                        RS.MoveNext()
                    Loop
                    RS.Close()

                    'get all the payments without invoice for this customer
                    RS = New Recordset
                    ' Payments with fldinvoiceid 0 belong to no invoice; no date condition is
                    ' applied to them.
                    RS.Open("select flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method,fldsum,fldinfo " &
                           "from tblinvoicepayment where fldcustomerid = " & li & " AND fldinvoiceid = 0 ORDER BY flddatetime;", CONNECTION)
                    Do Until RS.EOF
                        vs.Rows.Count = vs.Rows.Count + 1
                        Dim rij As Integer = vs.Rows.Count - 1

                        vs.Item(rij, "customer") = tmpName
                        vs.Item(rij, "invoice") = "?"
                        vs.Item(rij, "flddate") = RS.Fields("flddatetime").Value
                        vs.Item(rij, "flddebet") = 0
                        vs.Item(rij, "fldcredit") = RS.Fields("fldsum").Value
                        vs.Item(rij, "fldmethod") = RS.Fields("method").Value
                        vs.Item(rij, "fldinfo") = RS.Fields("fldinfo").Value

                        RS.MoveNext()
                    Loop
                    RS.Close()


                Next


                ' Level-1 subtotals below group on column 1 as well, one group per run of equal
                ' values.
                vs.Tree.Column = 1
                ' Removes the previous subtotal rows first; without it each reload would stack
                ' another set.
                vs.Subtotal(AggregateEnum.Clear)
                ' Level 0 with group column -1 adds one grand-total row over all data; level 1
                ' totals each group. Both are done for columns 4 and 5.
                vs.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Totalen")
                vs.Subtotal(AggregateEnum.Sum, 1, 1, 4, "Totaal voor {0}")
                vs.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Totalen")
                vs.Subtotal(AggregateEnum.Sum, 1, 1, 5, "Totaal voor {0}")

                vs.AutoSizeCols(1)

                NewLoad = True

            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                ' Runs on success and failure, so the grid repaints and the connection and
                ' progress bar are released either way.
                vs.Redraw = True
                mysql.Close(CONNECTION)
                cm.ResetPBMain()
            End Try
        Else
            ' No customer ids: the form closes without loading anything.
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' the main load routine for filling the flexgrid
    ''' </summary>
    ''' <param name="lCustomer"></param>
    ''' <remarks></remarks>
    Public Sub LoadOverview(Optional ByVal lCustomer As Long = 0, Optional ByVal selectdates As Boolean = True)
        Dim CONNECTION As Connection = Nothing
        ' Recorded first so the sort and group handlers later rerun this view.
        type = 0
        Try

            ' Hidden here because this view shows either one customer or puts each invoice's
            ' customer name into fldinfo.
            vs.Cols("customer").Visible = False
            CurrentCustomer = lCustomer ' klant

            Dim SQL As String = ""

            ' Single-customer mode applies no date filter. The name lookup uses its own
            ' connection, closed before the main one opens.
            If lCustomer > 0 Then ' specific customer selected
                Dim tmpCONNECTION As Connection = mysql.open("", "", "", "", True)


                'get all the invoices by the selected customer
                SQL = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid = " & CurrentCustomer & " AND fldindex = 0;"
                Dim RS As New Recordset
                RS.Open(SQL, tmpCONNECTION)
                If Not RS.EOF Then
                    CustomerName = RS.Fields(0).Value
                    Me.Text = "Betalings status (" & RS.Fields(0).Value & ")"
                End If

                RS.Close()
                mysql.Close(tmpCONNECTION)

                SQL = "select fldinvoiceid,fldinvoiceyear,fldinvoicenumber, fldinvoicedate," &
                            "(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid) as total " &
                            "from tblinvoice where fldcustomerid = " & CurrentCustomer

            Else
                ' Date-range mode: all customers' invoices between dtstart and dtend.
                If selectdates Then cm.Selectdates(dtstart, dtend)


                Me.Text = ("Betalings status " & dtstart & " tot " & dtend)
                ' The upper bound is the day after dtend, exclusive, so invoices stamped at any
                ' time on dtend still match. The LEFT JOIN gives a NULL customer name when no
                ' fldindex 0 contact exists.
                SQL = "select fldinvoiceid,fldinvoiceyear,fldinvoicenumber, fldinvoicedate," &
                            "(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid) as total," &
                            "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 WHERE tblcustomerids.fldcustomerid = tblinvoice.fldcustomerid) as customer " &
                            " from tblinvoice where fldinvoicedate >= '" & Format(dtstart, "yyyy-MM-dd") & "' AND fldinvoicedate < '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
            End If

            'invoice group
            If cbInvoiceGroup.SelectedIndex > 0 Then
                SQL &= " and tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
            End If

            ' Same year-then-number ordering in the SORT direction for both modes.
            SQL &= " ORDER BY fldinvoiceyear " & SORT & ",fldinvoicenumber " & SORT & ";"

            ' Opened only after the SQL is built, so a failure earlier leaves CONNECTION as
            ' Nothing.
            CONNECTION = mysql.open("", "", "", "", True)
            vs.Redraw = False
            vs.Rows.Count = 1

            Dim RS2 As New Recordset
            RS2.Open(SQL, CONNECTION)
            Do Until RS2.EOF
                vs.Rows.Count = vs.Rows.Count + 1
                Dim rij As Integer = vs.Rows.Count - 1

                ' One object shared by the invoice row and its payment rows, so they fall into one
                ' level-1 group on the invoice column.
                Dim tmpInvoice As New clsLibrary.lstItem(RS2.Fields("fldinvoiceid").Value, RS2.Fields("fldinvoiceyear").Value & "/ " & RS2.Fields("fldinvoicenumber").Value, "", 0)
                vs.Item(rij, "invoice") = tmpInvoice
                vs.Item(rij, "flddate") = RS2.Fields("fldinvoicedate").Value

                If Not IsDBNull(RS2.Fields("total").Value) Then
                    vs.Item(rij, "flddebet") = RS2.Fields("total").Value
                Else
                    vs.Item(rij, "flddebet") = 0
                End If
                vs.Item(rij, "fldcredit") = 0
                ' Only in date mode does the query return a customer column; the name fills the
                ' invoice row's info cell.
                If lCustomer = 0 Then vs.Item(rij, "fldinfo") = RS2.Fields("customer").Value

                'get al the payments for this invoice
                SQL = "select flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method,fldsum,fldinfo " &
                        "from tblinvoicepayment where fldinvoiceid = " & RS2.Fields("fldinvoiceid").Value & ";"

                Dim RS3 As New Recordset
                RS3.Open(SQL, CONNECTION)
                Do Until RS3.EOF
                    vs.Rows.Count = vs.Rows.Count + 1
                    rij = vs.Rows.Count - 1

                    vs.Item(rij, "invoice") = tmpInvoice
                    vs.Item(rij, "flddate") = RS3.Fields("flddatetime").Value
                    vs.Item(rij, "flddebet") = 0
                    vs.Item(rij, "fldcredit") = RS3.Fields("fldsum").Value
                    vs.Item(rij, "fldmethod") = RS3.Fields("method").Value
                    vs.Item(rij, "fldinfo") = RS3.Fields("fldinfo").Value

                    RS3.MoveNext()
                Loop
                RS3.Close()

                RS2.MoveNext()
            Loop
            RS2.Close()

            'get all the payments without invoice for this customer
            If lCustomer > 0 Then
                ' Single-customer mode only; the date view lists no unlinked payments.
                RS2 = New Recordset
                RS2.Open("select flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method,fldsum,fldinfo " &
                       "from tblinvoicepayment where fldcustomerid = " & CurrentCustomer & " AND fldinvoiceid = 0 ORDER BY flddatetime;", CONNECTION)
                Do Until RS2.EOF
                    vs.Rows.Count = vs.Rows.Count + 1
                    Dim rij As Integer = vs.Rows.Count - 1

                    ' A plain string rather than an invoice item. These rows sit together at the
                    ' end and form their own "?" group, and btInvoice ignores them.
                    vs.Item(rij, "invoice") = "?"
                    vs.Item(rij, "flddate") = RS2.Fields("flddatetime").Value
                    vs.Item(rij, "flddebet") = 0
                    vs.Item(rij, "fldcredit") = RS2.Fields("fldsum").Value
                    vs.Item(rij, "fldmethod") = RS2.Fields("method").Value
                    vs.Item(rij, "fldinfo") = RS2.Fields("fldinfo").Value

                    RS2.MoveNext()
                Loop
                RS2.Close()

            End If


            ' Tree and level-1 subtotals use column 2, giving one "Totaal voor" line per invoice
            ' with its payments.
            vs.Tree.Column = 2

            vs.Subtotal(AggregateEnum.Clear)

            vs.Subtotal(AggregateEnum.Sum, 0, -1, 4, "Totalen")
            vs.Subtotal(AggregateEnum.Sum, 1, 2, 4, "Totaal voor {0}")
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 5, "Totalen")
            vs.Subtotal(AggregateEnum.Sum, 1, 2, 5, "Totaal voor {0}")

            vs.AutoSizeCols(1)

            NewLoad = True

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.Redraw = True
            ' Guards the case where an exception struck before the main connection was opened.
            If CONNECTION IsNot Nothing Then mysql.Close(CONNECTION)
        End Try


    End Sub

    Private Sub frmCustomerPayStatus_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        Try
            ' The activation right after a load only clears NewLoad. Later activations refresh a
            ' single-customer view; the date view is not refreshed here.
            If NewLoad = False Then
                If CurrentCustomer > 0 Then LoadOverview(CurrentCustomer)
            Else
                NewLoad = False
            End If
            ' From here on, sort and invoice-group changes trigger reloads.
            blnLoaded = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub frmCustomerPayStatus_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' The toolbar is merged according to the current window state whenever the client size
        ' changes.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmCustomerPayStatus_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge with Mainform.toolstrip so its items do not stay after the form
        ' closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmCustomerPayStatus_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' When VIRTUAL is set the preview button is hidden; printing stays available.
        If VIRTUAL Then btPreview.Visible = False
        translate()

        ' The stored sort order defaults to "0" (ascending) when nothing is saved.
        Dim sortOrder As String = cm.GetRegister(Me.Name, "SortOrder", "0")
        If sortOrder = "0" Then
            optASC.Checked = True
            SORT = "ASC"
            ' Ascending lists put subtotals below their rows, descending lists above, so totals
            ' stay at the end in reading order.
            vs.SubtotalPosition = SubtotalPositionEnum.BelowData
        Else
            optDesc.Checked = True
            SORT = "DESC"
            vs.SubtotalPosition = SubtotalPositionEnum.AboveData
        End If


        ' Level-0 (grand total) rows are bold white on black; level-1 rows white on dark blue.
        Dim cs As CellStyle = vs.Styles(CellStyleEnum.Subtotal0)
        cs.BackColor = Color.Black
        cs.ForeColor = Color.White
        cs.Font = New Font(vs.Font, FontStyle.Bold)

        cs = vs.Styles(CellStyleEnum.Subtotal1)
        cs.BackColor = Color.DarkBlue
        cs.ForeColor = Color.White

        cs = vs.Styles(CellStyleEnum.Subtotal2)
        cs.BackColor = Color.DarkRed
        cs.ForeColor = Color.White


        vs.AutoSizeCols(1)

        Dim CONNECTION As Connection = mysql.open("", "", "", "", True)
        ' Fills cbInvoiceGroup; any SelectedIndexChanged this raises does nothing because
        ' blnLoaded is still False.
        cm.getInvoiceGroups(CONNECTION, cbInvoiceGroup)
        mysql.Close(CONNECTION)
    End Sub

    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim cprev As New JalveRix.clPrintPreview
        ' Same call as btPrint except the fourth argument, True here for preview; the window title
        ' serves as heading.
        cprev.PrintFlex(vs, Me.ParentForm, PrintGridFlags.None, True, Me.Text, False)
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim cprev As New JalveRix.clPrintPreview
        cprev.PrintFlex(vs, Me.ParentForm, PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btInvoice_Click(sender As System.Object, e As System.EventArgs) Handles btInvoice.Click
        Try
            ' Subtotal rows are nodes and "?" rows hold a string, so only invoice and payment rows
            ' open an invoice, by the lstItem's id.
            If vs.Rows(vs.Row).IsNode = False Then
                If TypeOf vs(vs.Row, "invoice") Is clsLibrary.lstItem Then
                    Dim CONNECTION As Connection = mysql.open("", "", "", "", True)
                    Mainform.ShowInvoice(CONNECTION, CType(vs(vs.Row, "invoice"), clsLibrary.lstItem).GetID)
                    mysql.Close(CONNECTION)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        Try
            ' Export writes the grid cells as displayed, subtotal rows included.
            SaveFileDialog1.Filter = "*.xls|*.xls"
            If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                Dim sheetname As String = CustomerName
                sheetname = "book1"
                If sheetname.Length > 30 Then sheetname = sheetname.Substring(0, 30)
                vs.SaveExcel(SaveFileDialog1.FileName, sheetname, FileFlags.AsDisplayed)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub optASC_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optASC.CheckedChanged
        ' The Checked test makes only the newly checked option act. Each change is saved to the
        ' register, then the current view reloads.
        If optASC.Checked And blnLoaded Then
            cm.SaveRegister(Me.Name, "SortOrder", "0")
            SORT = "ASC"
            vs.SubtotalPosition = SubtotalPositionEnum.BelowData
            If type = 1 Then
                LoadOverviewCustomerList(False)
            Else
                ' selectdates defaults to True here, so with CurrentCustomer 0 the range goes
                ' through cm.Selectdates again.
                LoadOverview(CurrentCustomer)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of optASC_CheckedChanged for descending order, stored as "1".
    ''' </summary>
    Private Sub optDesc_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles optDesc.CheckedChanged
        If optDesc.Checked And blnLoaded Then
            cm.SaveRegister(Me.Name, "SortOrder", "1")
            SORT = "DESC"
            vs.SubtotalPosition = SubtotalPositionEnum.AboveData
            If type = 1 Then
                LoadOverviewCustomerList(False)
            Else
                LoadOverview(CurrentCustomer)
            End If
        End If
    End Sub

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Setting Checked here fires the CheckedChanged handlers, but blnLoaded is still False so
        ' no load runs.
        Dim sortOrder As String = cm.GetRegister(Me.Name, "SortOrder", "0")
        If sortOrder = "0" Then
            optASC.Checked = True
            SORT = "ASC"
            vs.SubtotalPosition = SubtotalPositionEnum.BelowData
        Else
            optDesc.Checked = True
            SORT = "DESC"
            vs.SubtotalPosition = SubtotalPositionEnum.AboveData
        End If

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    Private Sub mnbtCancel_Click(sender As System.Object, e As System.EventArgs) Handles mnbtCancel.Click
        ' Closing runs FormClosing, which reverts the toolbar merge.
        Me.Close()
    End Sub


    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        If blnLoaded Then
            ' Reloads with selectdates False so the current date range is kept.
            If type = 1 Then
                LoadOverviewCustomerList(False)
            ElseIf type = 0 Then
                LoadOverview(CurrentCustomer, False)
            End If
        End If
    End Sub
End Class
