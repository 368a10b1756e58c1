' Shows totals of invoice or ticket detail lines, summed per product and VAT code and grouped
' either per account or per product group. getOverview fills the form. It stores the chosen mode
' in the form's fields, builds one SQL query, writes one row per result into vs, and then adds
' per-group and grand-total subtotal rows. The search button and the invoice group box call
' getOverview again with those stored fields. setMenu builds a show/hide menu for the columns, and
' each choice is kept per form through CM.GetRegister and CM.SaveRegister.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Imports ADODB


Public Class frmListTotalAccount
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Mode flags, overwritten by every getOverview call and read back by the search, print and
    ''' invoice group handlers; True selects invoices, False tickets.
    ''' </summary>
    Public blninvoice As Boolean = True
    ''' <summary>
    ''' True groups rows by product group (fldgroup), False by account (fldaccount).
    ''' </summary>
    Public blnGroup As Boolean = False
    ''' <summary>
    ''' Holds only the most recently built menu item, since setMenu creates one per column.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem
    Dim CM As New clCommon
    ''' <summary>
    ''' Stays False until Load has filled cbInvoiceGroup, so a SelectedIndexChanged raised while
    ''' filling doesn't run a query.
    ''' </summary>
    Dim blnloaded As Boolean = False
    ''' <summary>
    ''' Report range; both ends start at today and persist between runs, so a rerun without date
    ''' selection reuses them.
    ''' </summary>
    Dim dtStart As Date = Now().Date
    Dim dtend As Date = Now().Date
    ''' <summary>
    ''' Customer of the last run, where 0 means a date-range report; kept so an invoice group change
    ''' reruns for the same customer.
    ''' </summary>
    Dim cCustomerid As Long = 0

    ''' <summary>
    ''' Replaces tips, label and column captions only when _ML is True, and must run before setMenu
    ''' because the menu items copy the captions.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(1689)
                btSearch.ToolTipText = _TL(1690)
                btPrint.ToolTipText = _TL(1691)
                btPreview.ToolTipText = _TL(1692)
                btExport.ToolTipText = _TL(1693)
                btColumn.ToolTipText = _TL(1694)
                ToolStripLabel1.Text = _TL(1695)
                vs.Cols("type").Caption = _TL(1696)
                vs.Cols("description").Caption = _TL(1697)
                vs.Cols("excl").Caption = _TL(1698)
                vs.Cols("incl").Caption = _TL(1699)
                vs.Cols("tva").Caption = _TL(1700)
                vs.Cols("tva%").Caption = _TL(1701)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmListTotalAccount_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Called on every resize, including maximise and restore, with the current WindowState.
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListTotalAccount_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes any merge of ToolStrip1 into Mainform.toolstrip when this form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListTotalAccount_Load(sender As Object, e As EventArgs) Handles Me.Load
        If VIRTUAL = True Then btPreview.Visible = False
        Translate()
        setMenu()

        ' The connection is opened only to fill cbInvoiceGroup and is closed before blnloaded is
        ' set.
        Dim Dbc As ADODB.Connection = mysql.open("", "", "", "", True)
        CM.getInvoiceGroups(Dbc, cbInvoiceGroup)
        mysql.Close(Dbc)
        blnloaded = True

    End Sub

    ''' <summary>
    ''' A non-zero lCustomerid reports that customer's invoices regardless of dates and hides the
    ''' search button; selectdates False reuses dtStart and dtend without asking.
    ''' </summary>
    Public Sub getOverview(Optional ByVal lInvoice As Boolean = True, Optional ByVal lGroup As Boolean = False, Optional ByVal lCustomerid As Long = 0, Optional ByVal selectdates As Boolean = True)
        Dim i As Integer
        Dim rc As Recordset = Nothing
        Dim Dbc As ADODB.Connection = Nothing
        Try
            Dim sql As String

            cCustomerid = lCustomerid
            blninvoice = lInvoice
            ToolStripLabel2.Visible = blninvoice
            cbInvoiceGroup.Visible = blninvoice
            blnGroup = lGroup
            vs.Redraw = False
            Me.Cursor = Cursors.WaitCursor

            If blnGroup = False Then
                Me.Text = IIf(_ML = True, _TL(1705), "Totalen per rekening")
                vs.Cols("type").Caption = IIf(_ML = True, _TL(1704), "Rekening")
            Else
                Me.Text = IIf(_ML = True, _TL(1706), "Totalen per groep")
                vs.Cols("type").Caption = IIf(_ML = True, _TL(1707), "Groep")

            End If
            If blninvoice = True Then
                Me.Text += IIf(_ML = True, _TL(1708), "    (Facturen)")
            Else
                Me.Text += IIf(_ML = True, _TL(1709), "    (Rekeningen)")
            End If
            Dbc = mysql.open("", "", "", "", True)
            ' Customer mode shows the customer name where the date range would otherwise appear.
            If lCustomerid = 0 Then
                If selectdates = True Then
                    CM.Selectdates(dtStart, dtend)
                End If
                txtDates.Text = dtStart & " <-> " & dtend

            Else
                txtDates.Text = CM.GetCustomerName(Dbc, lCustomerid)
                btSearch.Visible = False
            End If
            sql = ""
            ' Sums nights × qty × price per product and VAT code, leaving out comment lines
            ' (fldcomment not 0) and product ids of 0 or below.
            If blninvoice = True Then
                sql &= "select tblinvoicedetail.fldtva,tblinvoicedetail.fldproductid,sum(tblinvoicedetail.fldnights*tblinvoicedetail.fldqty*tblinvoicedetail.fldprice) as total "
                If blnGroup = False Then
                    sql &= ",(select fldaccount from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldType"
                Else
                    sql &= ",(select fldgroup from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldtype"
                End If
                sql &= ",(select flddescription from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid ) as flddescription"
                sql &= " from tblinvoice LEFT JOIN tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid "
                sql &= "where tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid > 0 "
                If lCustomerid = 0 Then
                    ' The upper bound is the day after dtend with "<", so records at any time on
                    ' dtend are included.
                    sql &= " and tblinvoice.fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate <'" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                Else
                    sql &= " AND tblinvoice.fldcustomerid = " & lCustomerid
                End If
                ' The combo's index is used directly as fldgroupid, and index 0 applies no group
                ' filter.
                If cbInvoiceGroup.SelectedIndex > 0 Then sql &= " and tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
                ' Ordering by fldtype keeps rows of one account or group together, which the
                ' level-1 subtotals need because they break on every change in column 1.
                sql &= " group by tblinvoicedetail.fldproductid,tblinvoicedetail.fldtva order by fldtype;"
            Else
                ' Ticket totals ignore lCustomerid and cbInvoiceGroup and always filter
                ' flddatetime on the date range.
                sql &= "select tblticketdetail.fldtva,tblticketdetail.fldproductid,sum(tblticketdetail.fldnights*tblticketdetail.fldqty*tblticketdetail.fldprice) as total"
                If blnGroup = False Then
                    sql &= ",(select fldaccount from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldtype"
                Else
                    sql &= ",(select fldgroup from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldtype"
                End If
                sql &= ",(select flddescription from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid ) as flddescription"
                sql &= " from tblticket LEFT JOIN tblticketdetail on tblticket.fldticketid = tblticketdetail.fldticketid "
                sql &= "where tblticketdetail.fldproductid > 0 "
                sql &= " and tblticket.flddatetime >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblticket.flddatetime <'" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                sql &= " group by tblticketdetail.fldproductid,tblticketdetail.fldtva order by fldtype;"
            End If
            rc = New Recordset
            rc.Open(sql, Dbc)
            Dim tvalow As Double
            Dim tvahigh As Double
            Dim tvaprice As Double
            ' Removes subtotal rows of the previous run before the rows are resized and refilled.
            vs.Subtotal(AggregateEnum.Clear)
            ' One row per record plus row 0 for the header, which is why i starts at 1.
            vs.Rows.Count = rc.RecordCount + 1
            i = 1
            While Not rc.EOF
                vs.Item(i, "type") = rc.Fields("fldtype").Value
                vs.Item(i, "description") = rc.Fields("flddescription").Value
                tvaprice = 0
                ' A NULL sum counts as 0.
                If IsDBNull(rc.Fields("total").Value) = False Then
                    tvaprice = rc.Fields("total").Value
                End If
                ' The summed total includes VAT, so the excl value is total / (1 + rate/100) and
                ' the VAT is the remainder; for example, a total of 121 with TVA(...) returning 21
                ' puts 100 in excl and 21 in tva.
                tvahigh = (tvaprice / (1 + (TVA(rc.Fields("fldtva").Value) / 100)))
                tvalow = tvaprice - tvahigh
                vs.Item(i, "excl") = tvahigh
                vs.Item(i, "incl") = tvaprice
                vs.Item(i, "tva") = tvalow
                vs.Item(i, "tva%") = TVA(rc.Fields("fldtva").Value) & "%"
                i = i + 1
                rc.MoveNext()
            End While
            rc.Close()
            mysql.Close(Dbc)
            ' Tree lines go in column 1, the same column the level-1 subtotals group on.
            vs.Tree.Column = 1

            ' Level 0 with groupOn -1 adds one grand-total row over columns 3 to 5.
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 3, IIf(_ML = True, _TL(1710), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 4, IIf(_ML = True, _TL(1710), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 5, IIf(_ML = True, _TL(1710), "Totalen"))

            ' Level 1 adds a total row for each run of equal values in column 1, and {0} in the
            ' caption becomes that value.
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 3, IIf(_ML = True, _TL(1711), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 4, IIf(_ML = True, _TL(1711), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 5, IIf(_ML = True, _TL(1711), "Totaal voor ") & "{0}")

            vs.AutoSizeCols(1)

        Catch ex As Exception
            ' Closes only what is still open, since the connection may already have been closed
            ' after the loop.
            If rc IsNot Nothing AndAlso rc.State <> ObjectStateEnum.adStateClosed Then rc.Close()
            If Dbc IsNot Nothing AndAlso Dbc.State <> ObjectStateEnum.adStateClosed Then mysql.Close(Dbc)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs on success and on failure, so vs never stays with Redraw off.
            vs.Redraw = True
            Me.Cursor = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Adds one checkable item per column from index 2 onward, with visibility read from the
    ''' setting keyed by form name and caption (default 1, visible); Tag keeps the column index for
    ''' ColumnChanged.
    ''' </summary>
    Private Sub setMenu()
        Dim i As Integer = 0

        For i = 2 To vs.Cols.Count - 1
            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            Dim vis As Boolean = CM.GetRegister(Me.Name, vs.Cols(i).Caption, 1)
            column.Checked = vis
            vs.Cols(i).Visible = vis
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub

    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        ' Shows or hides the column in the item's Tag and saves the state under the item text, the
        ' same caption key setMenu reads.
        Dim vis As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols(CType(sender, ToolStripMenuItem).Tag).visible = vis
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, vis)
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        ' The printed title adds the invoice group name only in invoice mode.
        pp.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, False, Text & " ==> " & txtDates.Text & IIf(blninvoice = True, " (" & cbInvoiceGroup.Text & ")", ""), False)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim pp As New clPrintPreview
        ' Unlike btPrint, the preview title carries no invoice group name.
        pp.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, True, Me.Text & " ==> " & txtDates.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        ' A local clCommon instance, separate from the form's CM field.
        Dim CM As New clCommon
        CM.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        ' Reruns with the stored mode, customer 0 and a fresh date selection.
        getOverview(blninvoice, blnGroup)
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub cbInvoiceOverview_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        ' Reruns without asking for dates and keeps the stored customer.
        If blnloaded = True Then getOverview(blninvoice, blnGroup, cCustomerid, False)
    End Sub
End Class
