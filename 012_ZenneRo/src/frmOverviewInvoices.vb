' Shows invoice detail lines in a grid, either for a chosen date range or for one customer or
' reservation, with amounts excluding tax derived from the stored prices and with per-invoice and
' grand totals. GetOverview builds the SQL, fills the grid row by row and then adds the subtotal
' rows. The search button, the invoice-group combo and outside callers all go through it. The last
' customer, reservation and date range are kept in fields, so a group change can rerun the same
' query. The grid can be printed, previewed or exported.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmOverviewInvoices

    ''' <summary>
    ''' Filter ids from the last GetOverview call, kept so a group change reruns the same mode; zero
    ''' means no filter on that id.
    ''' </summary>
    Private cCustomerid As Long = 0
    Private cReservationid As Long = 0
    Private mysql As New clMySQL
    Private cm As New clCommon
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Stays False until Load has finished, so selection changes raised while the group list is
    ''' filled run no query.
    ''' </summary>
    Dim blnloaded As Boolean = False
    ''' <summary>
    ''' Range handed to cm.Selectdates and kept between calls, so a rerun without the date dialog
    ''' reuses it; both start as today.
    ''' </summary>
    Dim dtStart As Date = Now.Date
    Dim dtend As Date = Now.Date

    Private Sub translate()
        Try
            ' Captions change only when _ML is set. setMenu later uses these captions as setting
            ' keys, so this must run first.
            If _ML Then
                Me.Text = _TL(1769)
                btSearch.ToolTipText = _TL(1770)
                btPrint.ToolTipText = _TL(1771)
                btPreview.ToolTipText = _TL(1772)
                btExport.ToolTipText = _TL(1773)
                btColumn.ToolTipText = _TL(1774)
                ToolStripLabel1.Text = _TL(1775)
                vs.Cols("invoice").Caption = _TL(1776)
                vs.Cols("description").Caption = _TL(1777)
                vs.Cols("qty").Caption = _TL(1778)

                vs.Cols("priceexcl").Caption = _TL(1779)
                vs.Cols("priceincl").Caption = _TL(1780)
                vs.Cols("subexcl").Caption = _TL(1781)
                vs.Cols("subincl").Caption = _TL(1782)
                vs.Cols("tva").Caption = _TL(1783)
                vs.Cols("tva%").Caption = _TL(1784)
                vs.Cols("group").Caption = _TL(1785)
                vs.Cols("account").Caption = _TL(1786)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub setMenu()
        Dim i As Integer = 0
        ' Columns from index 2 on get a checkable menu entry, and lower ones are never toggled.
        ' The saved visibility is read per form name and caption, with 1 (shown) as the default.
        ' Tag holds the column index for ColumnChanged.
        For i = 2 To vs.Cols.Count - 1
            column = New System.Windows.Forms.ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True

            Dim b As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
            column.Checked = b
            vs.Cols(i).Visible = b
            column.Tag = i
            btColumn.DropDownItems.Add(column)

            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub

    ''' <summary>
    ''' Finds the column through the item's Tag and saves the state under the item's Text, which is
    ''' the same caption key setMenu reads back.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim state As Boolean = CType(sender, System.Windows.Forms.ToolStripMenuItem).Checked
        vs.Cols.Item(CType(sender, System.Windows.Forms.ToolStripMenuItem).Tag).visible = state
        cm.SaveRegister(Me.Name, CType(sender, System.Windows.Forms.ToolStripMenuItem).Text, CType(state, String))
    End Sub


    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim cp As New clPrintPreview
        ' The title joins the form text with txtDates, which holds the range or the customer or
        ' reservation text from the last load. Preview differs only by passing True as the fourth
        ' argument.
        cp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text + " ==> " + txtDates.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cp As New clPrintPreview
        cp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text + " ==> " + txtDates.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cp As New clPrintPreview
        cp.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        cm.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub

    ''' <summary>
    ''' With both ids zero, lists invoices in a date range, asking for it unless blnselectdates is
    ''' False. Otherwise it filters on the customer, or failing that the reservation. Any
    ''' invoice-group choice applies on top.
    ''' </summary>
    Public Sub GetOverview(Optional ByVal lCustomerid As Long = 0, Optional ByVal lReservationid As Long = 0, Optional ByVal blnselectdates As Boolean = True)
        Dim M_CONN As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            vs.Redraw = False
            Cursor = Cursors.WaitCursor

            Dim blnok As Boolean = True
            cCustomerid = lCustomerid
            cReservationid = lReservationid

            ' If the dialog returns False, nothing is queried and the grid keeps its old rows.
            If cCustomerid = 0 And lReservationid = 0 Then
                If blnselectdates Then
                    blnok = cm.Selectdates(dtStart, dtend)
                End If
            End If
            If blnok Then
                M_CONN = mysql.open("", "", "", "", True)

                ' Group and account come from per-row subqueries on the line's product, so a
                ' missing product leaves them empty.
                Dim strsql As String = " SELECT tblinvoice.fldinvoiceid,tblinvoice.fldinvoiceyear,tblinvoice.fldinvoicenumber,tblinvoice.fldinvoicedate,tblinvoicedetail.flddescription,tblinvoicedetail.fldnights,tblinvoicedetail.fldqty,tblinvoicedetail.fldprice,tblinvoicedetail.fldtva,tblinvoicedetail.fldproductid,(select tblproducts.fldgroup from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid)as fldgroup,(select tblproducts.fldaccount from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldaccount from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid "
                If cCustomerid = 0 And lReservationid = 0 Then
                    ' Both bounds are inclusive and compared as yyyy-MM-dd strings.
                    strsql = strsql + " where tblinvoice.fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate <= '" & Format(dtend, "yyyy-MM-dd") & "'"
                    txtDates.Text = dtStart & " <-> " & dtend
                Else
                    ' The customer takes precedence when both ids are set. The search button is
                    ' hidden because these views use no date range.
                    If cCustomerid > 0 Then
                        strsql = strsql + " WHERE tblinvoice.fldcustomerid = " & cCustomerid
                        'gettext customer name
                        Dim cm As New clCommon
                        txtDates.Text = cm.GetCustomerName(M_CONN, cCustomerid)
                        btSearch.Visible = False
                    ElseIf lReservationid > 0 Then
                        strsql = strsql + " WHERE tblinvoice.fldreservationid = " & lReservationid
                        Dim cm As New clCommon
                        txtDates.Text = cm.getReservationDescription(M_CONN, lReservationid, False)
                        btSearch.Visible = False
                    End If
                End If
                ' Added after whichever WHERE was chosen. It drops comment lines and lines with no
                ' product.
                strsql += " AND tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 "
                ' Index 0 means all groups. Any other index is used directly as the group id.
                If cbInvoiceGroup.SelectedIndex > 0 Then
                    strsql += " and  tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
                End If
                strsql += "ORDER BY tblinvoice.fldinvoiceid,tblinvoicedetail.fldsequence;"

                rs = New ADODB.Recordset
                rs.Open(strsql, M_CONN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

                ' Row 0 is the header, so records fill rows 1 to RecordCount.
                vs.Rows.Count = rs.RecordCount + 1
                Dim i As Integer = 1
                While rs.EOF = False
                    ' Every line of one invoice gets identical text here, which the per-invoice
                    ' subtotals below group on.
                    vs.Item(i, "invoice") = rs.Fields("fldinvoiceyear").Value & "/ " & rs.Fields("fldinvoicenumber").Value & vbLf & "(" & rs.Fields("fldinvoicedate").Value & ")"
                    vs.Item(i, "description") = rs.Fields("flddescription").Value
                    ' Quantity counts nights too, e.g. 3 nights × 2 = 6.
                    Dim dqty As Double = rs.Fields("fldnights").Value * rs.Fields("fldqty").Value

                    vs.Item(i, "qty") = dqty


                    Dim dprice_incl As Double = CType(rs.Fields("fldprice").Value, Double)
                    ' Stored prices include tax. E.g. 121 at 21 gives 121 / 1.21 = 100.
                    Dim dprice_excl As Double = dprice_incl / (1 + (TVA(rs.Fields("fldtva").Value) / 100))


                    vs.Item(i, "priceexcl") = dprice_excl
                    vs.Item(i, "priceincl") = dprice_incl

                    ' With qty 6 and price 121 at 21: incl 726, excl 600, tax column 126.
                    Dim dsubincl As Double = dqty * dprice_incl
                    Dim dsubexcl As Double = dsubincl / (1 + (TVA(rs.Fields("fldtva").Value) / 100))

                    vs.Item(i, "subexcl") = dsubexcl
                    vs.Item(i, "subincl") = dsubincl

                    vs.Item(i, "tva") = dsubincl - dsubexcl
                    vs.Item(i, "tva%") = TVA(rs.Fields("fldtva").Value) & "%"


                    vs.Item(i, "group") = rs.Fields("fldgroup").Value

                    vs.Item(i, "account") = rs.Fields("fldaccount").Value

                    i += 1
                    rs.MoveNext()
                End While
                rs.Close()
                mysql.Close(M_CONN)

                vs.Tree.Column = 1

                ' Clearing first removes the subtotal rows of a previous run. Level -1 adds grand
                ' totals and level 1 adds one total per value of column 1, the tree column. The
                ' totals cover the same three column indexes, and {0} takes the group value.
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 6, IIf(_ML, _TL(1789), "Totalen"))
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 7, IIf(_ML, _TL(1789), "Totalen"))
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 8, IIf(_ML, _TL(1789), "Totalen"))

                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 6, IIf(_ML, _TL(1790), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 7, IIf(_ML, _TL(1790), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 8, IIf(_ML, _TL(1790), "Totaal voor ") & "{0}")
                vs.AutoSizeCols(1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.Redraw = True
            Cursor = Cursors.Default
            ' Closes only what is still open, which covers an exception thrown after opening; the
            ' normal path has already closed both.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If M_CONN IsNot Nothing AndAlso M_CONN.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(M_CONN)
        End Try
    End Sub


    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        Try
            GetOverview()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The toolbar merge follows the window state, and FormClosing undoes the merge into Mainform's
    ''' toolstrip.
    ''' </summary>
    Private Sub frmOverviewInvoices_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles MyBase.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmOverviewInvoices_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Windows.Forms.ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmOverviewInvoices_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' When VIRTUAL is set, only printing and export are offered, with no preview.
        If VIRTUAL Then
            btPreview.Visible = False
        End If

        Me.translate()

        ' The group list must be filled before setMenu and before blnloaded is set.
        Dim M_CONN As ADODB.Connection = mysql.open("", "", "", "", True)
        cm.getInvoiceGroups(M_CONN, cbInvoiceGroup)
        mysql.Close(M_CONN)

        Me.setMenu()

        blnloaded = True
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns with the stored ids and without the date dialog, so date mode reuses the last range.
    ''' </summary>
    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        If blnloaded Then
            GetOverview(cCustomerid, cReservationid, False)
        End If
    End Sub
End Class
