' Builds a sales summary grid for a chosen date range, from either invoice lines or ticket lines,
' showing quantity plus tax-inclusive, tax-exclusive and tax amounts per product. Load translates
' captions, styles the subtotal rows, builds the column-visibility menu from saved settings, fills
' the invoice group combo and then calls GetOverview, through which every refresh passes.
' GetOverview runs one aggregate query and writes one row per displayable product. It folds Cassys
' and Shop products into one summary row each per tax code, then has the grid insert grand,
' per-tax and per-group subtotals. dtStart, dtEnd and blnInvoice are shared state read on each
' refresh, while the menu toggles only persist settings that the next refresh picks up.
Option Explicit On
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clCommon
Imports JalveRix.clPrintPreview
Imports JalveRix.clGlobal

Public Class frmOverviewSales
    Dim mysql As New JalveRix.clMySQL
    Dim CM As New JalveRix.clCommon
    ''' <summary>
    ''' Ends up holding the last column menu item created by setMenu, which reassigns it once per
    ''' grid column.
    ''' </summary>
    WithEvents column As ToolStripMenuItem
    ''' <summary>
    ''' True reads invoice tables and False reads ticket tables; GetOverview overwrites it with its
    ''' own argument on every refresh.
    ''' </summary>
    Public blnInvoice As Boolean = True
    ''' <summary>
    ''' Both dates start as today; GetOverview treats dtEnd as an inclusive day.
    ''' </summary>
    Dim dtStart As Date = Now.Date
    Dim dtEnd As Date = Now.Date
    ''' <summary>
    ''' Stays False until the first GetOverview in Load finishes, so combo selection changes raised
    ''' earlier do not start a query.
    ''' </summary>
    Dim blnloaded As Boolean = False

    ''' <summary>
    ''' Replaces texts only when _ML is set, and Load calls it before setMenu because the column
    ''' captions set here become both the menu item texts and the keys under which column visibility
    ''' is saved; errors are reported through Errorhandler and not rethrown.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(1792)
                Me.btSearch.ToolTipText = _TL(1793)
                Me.btPrint.ToolTipText = _TL(1794)
                Me.btPreview.ToolTipText = _TL(1795)
                Me.btExport.ToolTipText = _TL(1796)
                Me.ToolStripDropDownButton1.ToolTipText = _TL(1798)
                Me.LijstViaProductOmschrijvingToolStripMenuItem.Text = _TL(1799)
                Me.BTWTotalenVerbergenToolStripMenuItem.Text = _TL(1800)
                Me.GroepTotToolStripMenuItem.Text = _TL(1801)
                Me.btColumn.ToolTipText = _TL(1797)
                Me.ToolStripLabel1.Text = _TL(1802)
                vs.Cols("tva%").Caption = _TL(1803)
                vs.Cols("group").Caption = _TL(1804)
                vs.Cols("description").Caption = _TL(1805)
                vs.Cols("qty").Caption = _TL(1806)
                vs.Cols("incl").Caption = _TL(1807)
                vs.Cols("excl").Caption = _TL(1808)
                vs.Cols("tva").Caption = _TL(1809)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Hands the current window state to CM.MergeToolbar on every client size change, so the
    ''' toolbar handling follows maximizing and restoring.
    ''' </summary>
    Private Sub frmOverviewSales_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub
    Private Sub frmOverviewSales_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's items back out of the main form's toolbar so they do not remain there
        ' after the form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    Private Sub frmOverviewSales_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then Me.btPreview.Visible = False
        Translate()
        ' Subtotal0 to Subtotal2 style the level 0, 1 and 2 subtotal rows that GetOverview
        ' inserts.
        With Me.vs.Styles(CellStyleEnum.Subtotal0)
            .BackColor = Color.Black
            .ForeColor = Color.White
            .Font = New Font(Me.vs.Font, FontStyle.Bold)
        End With
        With Me.vs.Styles(CellStyleEnum.Subtotal1)
            .BackColor = Color.DarkBlue
            .ForeColor = Color.White
        End With
        With Me.vs.Styles(CellStyleEnum.Subtotal2)
            .BackColor = Color.DarkRed
            .ForeColor = Color.White
        End With
        With Me.vs.Styles(CellStyleEnum.Subtotal3)
            .BackColor = Color.LightBlue
            .ForeColor = Color.Black
        End With
        Me.vs.AutoSizeCols(1)
        '============= put register in menu ===============
        setMenu()
        ' Defaults when nothing is saved: description list off, tax-code totals shown, group
        ' totals hidden.
        LijstViaProductOmschrijvingToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "lijst", "0")
        BTWTotalenVerbergenToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "hidetva", "0")
        GroepTotToolStripMenuItem.Checked = CM.GetRegister(Me.Name, "hidegroup", "1")
        '============= put register in menu ===============
        If blnInvoice Then
            Me.Text = IIf(_ML, _TL(1812), "Overzicht facturatie")
        Else
            Me.Text = IIf(_ML, _TL(1813), "Overzicht rekeningen")
        End If
        '============= invoice group ====================
        Dim connection As Connection = mysql.open("", "", "", "", True)
        Call CM.getInvoiceGroups(connection, Me.cbInvoiceGroup)
        mysql.Close(connection)
        '============= invoice group ====================
        GetOverview(blnInvoice)
        blnloaded = True
    End Sub
    ''' <summary>
    ''' Refills the grid from scratch; callers pass blnInvoice, and the query shape depends on that
    ''' flag, the description-list toggle and the invoice group selection.
    ''' </summary>
    Private Sub GetOverview(Optional ByVal lInvoice As Boolean = True)
        blnInvoice = lInvoice
        lblinvoicegroup.Visible = blnInvoice
        cbInvoiceGroup.Visible = blnInvoice
        vs.Redraw = False
        ' A one-day range shows a single date instead of "start - end".
        If dtStart = dtEnd Then
            Me.txtDates.Text = dtStart
        Else
            Me.txtDates.Text = dtStart & " - " & dtEnd
        End If
        Dim strsql As String = ""
        If lInvoice Then
            Dim stinvoiceGroup As String = ""
            ' Index 0 applies no filter; any higher index is used directly as the fldgroupid
            ' value, so the combo order has to line up with group ids.
            If cbInvoiceGroup.SelectedIndex > 0 Then stinvoiceGroup = " and tblinvoice.fldgroupid = " & CStr(cbInvoiceGroup.SelectedIndex) & " "
            If LijstViaProductOmschrijvingToolStripMenuItem.Checked Then
                ' The date test is half-open, from dtStart at midnight up to but excluding
                ' midnight after dtEnd, so a one-day range covers every time on that day. Grouping
                ' also by the detail line's own description splits one product into several rows
                ' when its lines carry different texts. incl sums nights times quantity times
                ' price.
                strsql = strsql & " SELECT sum(fldqty) as qty, sum(fldnights*fldqty*fldprice) as incl,tblinvoicedetail.fldproductid,tblinvoicedetail.flddescription,tblinvoicedetail.fldtva, ifnull((select fldgroup from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid),'?') as fldgroup,ifnull((select fldtype from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid),0) as fldtype from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND fldinvoicedate < '" & Format(dtEnd.AddDays(1), "yyyy-MM-dd") & "' " & stinvoiceGroup & "AND fldcomment = 0 AND tblinvoicedetail.fldproductid <> 0 GROUP BY tblinvoicedetail.fldproductid,tblinvoicedetail.flddescription,tblinvoicedetail.fldtva ORDER BY tblinvoicedetail.fldtva,fldgroup,tblinvoicedetail.fldproductid,tblinvoicedetail.flddescription;"
            Else
                ' Here the description comes from tblproducts ('?' when the product is missing),
                ' so each product appears once per tax code. The ORDER BY on tax code first and
                ' group second is what the tax-code break logic and the adjacent-row subtotals
                ' below depend on.
                strsql = strsql & "SELECT sum(fldqty) as qty, sum(fldnights*fldqty*fldprice) as incl,tblinvoicedetail.fldproductid, ifnull((select flddescription from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid),'?')as flddescription, tblinvoicedetail.fldtva,ifnull((select fldgroup from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid),'?') as fldgroup , ifnull((select fldtype from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid),0) as fldtype from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE fldinvoicedate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND fldinvoicedate < '" & Format(dtEnd.AddDays(1), "yyyy-MM-dd") & "' " & stinvoiceGroup & "AND fldcomment = 0 AND tblinvoicedetail.fldproductid <> 0 GROUP BY tblinvoicedetail.fldproductid,tblinvoicedetail.fldtva ORDER BY tblinvoicedetail.fldtva,fldgroup,tblinvoicedetail.fldproductid,tblinvoicedetail.flddescription;"
            End If
            Me.Text = IIf(_ML, _TL(1812), "Overzicht facturatie")
        Else
            If LijstViaProductOmschrijvingToolStripMenuItem.Checked Then
                ' Tickets are filtered only by flddatetime and a nonzero product id, with no
                ' invoice group or fldcomment condition.
                strsql = strsql & " SELECT sum(fldqty) as qty, sum(fldnights*fldqty*fldprice) as incl,tblticketdetail.fldproductid,tblticketdetail.flddescription,tblticketdetail.fldtva,ifnull((select fldgroup from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid),'?') as fldgroup,ifnull((select fldtype from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid),0) as fldtype from tblticket LEFT JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE flddatetime >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND flddatetime < '" & Format(dtEnd.AddDays(1), "yyyy-MM-dd") & "' AND tblticketdetail.fldproductid <> 0 GROUP BY tblticketdetail.fldproductid,tblticketdetail.flddescription,tblticketdetail.fldtva ORDER BY tblticketdetail.fldtva,fldgroup,tblticketdetail.fldproductid,tblticketdetail.flddescription;"
            Else
                strsql = strsql & " SELECT sum(fldqty) as qty, sum(fldnights*fldqty*fldprice) as incl,tblticketdetail.fldproductid,ifnull((select flddescription from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid),'?') as flddescription,tblticketdetail.fldtva,ifnull((select fldgroup from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid),'?') as fldgroup,ifnull((select fldtype from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid),0) as fldtype from tblticket LEFT JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE flddatetime >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND flddatetime < '" & Format(dtEnd.AddDays(1), "yyyy-MM-dd") & "' AND tblticketdetail.fldproductid <> 0 GROUP BY tblticketdetail.fldproductid,tblticketdetail.fldtva ORDER BY tblticketdetail.fldtva,fldgroup,tblticketdetail.fldproductid,tblticketdetail.flddescription;"
            End If
            Me.Text = IIf(_ML, _TL(1813), "Overzicht rekeningen")
        End If
        Dim connection As Connection = mysql.open("", "", "", "", True)
        Dim recordset As New Recordset
        recordset.Open(strsql, connection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
        ' Leaves only the first row, dropping data and subtotal rows from the previous refresh.
        Me.vs.Rows.Count = 1
        Dim i As Integer
        i = Me.vs.Rows.Count - 0
        ' Tracks the tax code of the block being read, and the four accumulators gather Cassys and
        ' Shop amounts for that block only.
        Dim oldtva As Byte = 0
        Dim subtotal As Double = 0
        Dim subqty As Double = 0
        Dim subtotalshop As Double = 0
        Dim subqtyshop As Double = 0
        Do Until recordset.EOF
            Dim description = ""
            ' A Null description makes CStr throw, which is swallowed so the description stays
            ' empty.
            Try
                description = CStr(recordset.Fields("flddescription").Value)
            Catch ex As Exception
            End Try
            If description = Nothing Then description = ""
            ' On a change of tax code, the accumulated Cassys and Shop totals are written as rows
            ' under the previous code before the first row of the new code. A total of exactly
            ' zero, including one that nets out to zero, writes no row.
            If oldtva <> recordset.Fields("fldtva").Value Then
                If subtotal <> 0 Then
                    Me.vs.Rows.Count += 1
                    i = Me.vs.Rows.Count - 1
                    vs(i, "TVA%") = CStr(clGlobal.TVA(oldtva)) & "%"
                    vs(i, "description") = "Cassys"
                    vs(i, "group") = "Cassys"
                    vs(i, "qty") = subqty
                    Dim value As Double = subtotal
                    vs(i, "incl") = value
                    ' Backs the tax out of the inclusive amount: if TVA returns 21 for the code,
                    ' 121 incl gives 121 / 1.21 = 100 excl and 21 tax.
                    Dim excl As Double = value / ((100 + clGlobal.TVA(oldtva)) / 100)
                    vs(i, "excl") = excl
                    Dim tva As Double = value - excl
                    vs(i, "tva") = tva
                    subtotal = 0
                    subqty = 0
                End If
                If subtotalshop <> 0 Then
                    Me.vs.Rows.Count += 1
                    i = Me.vs.Rows.Count - 1
                    vs(i, "TVA%") = CStr(clGlobal.TVA(oldtva)) & "%"
                    vs(i, "description") = "SHOP"
                    vs(i, "group") = "SHOP"
                    vs(i, "qty") = subqtyshop
                    Dim value As Double = subtotalshop
                    vs(i, "incl") = value
                    Dim excl As Double = value / ((100 + clGlobal.TVA(oldtva)) / 100)
                    vs(i, "excl") = excl
                    Dim tva As Double = value - excl
                    vs(i, "tva") = tva
                    subtotalshop = 0
                    subqtyshop = 0
                End If
                oldtva = recordset.Fields("fldtva").Value
            End If
            '================= topren altijd zichtbaar =================================
            If recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.Normal Or recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.Guarantee Or recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.SmallSales Or recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.Rent Then
                Me.vs.Rows.Count += 1
                i = Me.vs.Rows.Count - 1
                vs(i, "TVA%") = CStr(clGlobal.TVA(recordset.Fields("fldtva").Value)) & "%"
                vs(i, "description") = description.Trim
                vs(i, "group") = recordset.Fields("fldgroup").Value
                vs(i, "qty") = recordset.Fields("qty").Value
                Dim value As Double = recordset.Fields("incl").Value
                vs(i, "incl") = value
                Dim excl As Double = value / ((100 + clGlobal.TVA(recordset.Fields("fldtva").Value)) / 100)
                vs(i, "excl") = excl
                Dim tva As Double = value - excl
                vs(i, "tva") = tva
            Else
                If recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.Cassys Then
                    subtotal += recordset.Fields("incl").Value
                    subqty += recordset.Fields("qty").Value
                ElseIf recordset.Fields("fldtype").Value = clGlobal.enTypeProduct.Shop Then
                    subtotalshop += recordset.Fields("incl").Value
                    subqtyshop += recordset.Fields("qty").Value
                End If
            End If
            recordset.MoveNext()
        Loop
        recordset.Close()
        ' After the loop the last block's Cassys and Shop totals are still pending and are written
        ' under the last tax code read.
        If subtotal <> 0 Then
            Me.vs.Rows.Count += 1
            i = Me.vs.Rows.Count - 1
            vs(i, "TVA%") = CStr(clGlobal.TVA(oldtva)) & "%"
            vs(i, "description") = "Cassys"
            vs(i, "group") = "Cassys"
            vs(i, "qty") = subqty
            Dim value As Double = subtotal
            vs(i, "incl") = value
            Dim excl As Double = value / ((100 + clGlobal.TVA(oldtva)) / 100)
            vs(i, "excl") = excl
            Dim tva As Double = value - excl
            vs(i, "tva") = tva
            subtotal = 0
            subqty = 0
        End If
        If subtotalshop <> 0 Then
            Me.vs.Rows.Count += 1
            i = Me.vs.Rows.Count - 1
            vs(i, "TVA%") = CStr(clGlobal.TVA(oldtva)) & "%"
            vs(i, "description") = "SHOP"
            vs(i, "group") = "SHOP"
            vs(i, "qty") = subqtyshop
            Dim value As Double = subtotalshop
            vs(i, "incl") = value
            Dim excl As Double = value / ((100 + clGlobal.TVA(oldtva)) / 100)
            vs(i, "excl") = excl
            Dim tva As Double = value - excl
            vs(i, "tva") = tva
            subtotalshop = 0
            subqtyshop = 0
        End If
        ' Draws the outline tree in column 1 so subtotal levels can be collapsed there.
        vs.Tree.Column = 1
        ' Removes existing subtotal rows before inserting new ones, so repeated refreshes do not
        ' stack them.
        vs.Subtotal(AggregateEnum.Clear)
        ' Level 0 with group column -1 adds one grand total over the whole grid, summing columns 4
        ' to 7 each in its own call.
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 4, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 5, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 6, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 7, IIf(_ML, _TL(1814), "Totalen"))
        If BTWTotalenVerbergenToolStripMenuItem.Checked = False Then
            ' Level 1 breaks whenever column 1 changes between adjacent rows, which gives one
            ' total per tax-code block because of the query order; {0} is filled with that group's
            ' value.
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 4, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 5, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 6, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 7, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        End If
        If GroepTotToolStripMenuItem.Checked = False Then
            ' Level 2 breaks on column 2 in the same way, and is added only when the group totals
            ' option is unchecked.
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 4, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 5, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 6, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 7, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        End If
        ' Sizing again after the subtotals lets the columns fit the inserted caption texts.
        vs.AutoSizeCols(1)
        mysql.Close(connection)
        vs.Redraw = True
    End Sub
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        ' Refreshes only when Selectdates returns True, and GetOverview then reads the range from
        ' dtStart and dtEnd.
        If CM.Selectdates(dtStart, dtEnd) Then
            GetOverview(blnInvoice)
        End If
    End Sub
    ''' <summary>
    ''' Creates one checkable menu item per grid column from index 2 upward, with the column index
    ''' in Tag. Each item's saved state (default visible) sets both the check mark and the column's
    ''' visibility.
    ''' </summary>
    Private Sub setMenu()
        '==================== add columns ====================
        Dim i As Integer = 0
        With Me.vs
            For i = 2 To .Cols.Count - 1
                Me.column = New ToolStripMenuItem(vs.Cols(i).Caption)
                column.CheckOnClick = True
                ' The setting key is the column caption, so a translated caption is stored under a
                ' different key than the untranslated one.
                Dim saved As Object = CBool(CM.GetRegister(Me.Name, vs.Cols(i).Caption, CStr(1)))
                Me.column.Checked = saved
                vs.Cols(i).Visible = saved
                Me.column.Tag = i
                Me.btColumn.DropDownItems.Add(column)
                AddHandler column.Click, AddressOf ColumnChanged
            Next
        End With
    End Sub
    ''' <summary>
    ''' With CheckOnClick, Checked already holds the toggled state when Click fires. The column is
    ''' found by the index in Tag and the setting is saved under the item text, which equals the
    ''' caption used when loading.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim check As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = check
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, check)
    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim printit As New clPrintPreview
        ' Differs from btPreview only in the fourth argument; the heading joins the form title and
        ' the shown date range.
        printit.PrintFlex(vs, Mainform, PrintGridFlags.None, False, Me.Text & " ==> " & Me.txtDates.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim printit As New clPrintPreview
        printit.PrintFlex(vs, Mainform, PrintGridFlags.None, True, Me.Text & " ==> " & Me.txtDates.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim printit As New clPrintPreview
        printit.PrintForm(Me, True)
    End Sub
    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim common As New clCommon
        ' Exports the grid as it stands, subtotal rows and hidden-column state included, with the
        ' form title passed along.
        common.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub
    ''' <summary>
    ''' Only stores the choice, and the grid keeps its current subtotals until the next GetOverview
    ''' reads the check state; the same holds for the two toggles below.
    ''' </summary>
    Private Sub GroepTotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GroepTotToolStripMenuItem.Click
        Dim saveit As Boolean = Me.GroepTotToolStripMenuItem.Checked
        CM.SaveRegister(Me.Name, "hidegroup", saveit)
    End Sub
    Private Sub BTWTotalenVerbergenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BTWTotalenVerbergenToolStripMenuItem.Click
        Dim saveit As Boolean = Me.BTWTotalenVerbergenToolStripMenuItem.Checked
        CM.SaveRegister(Me.Name, "hidetva", saveit)
    End Sub
    Private Sub LijstViaProductOmschrijvingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LijstViaProductOmschrijvingToolStripMenuItem.Click
        Dim saveit As Boolean = LijstViaProductOmschrijvingToolStripMenuItem.Checked
        CM.SaveRegister(Me.Name, "lijst", saveit)
    End Sub
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
    Private Sub cbInvoiceGroup_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        ' Refreshes with the current invoice/ticket mode once Load has completed.
        If blnloaded Then GetOverview(blnInvoice)
    End Sub
End Class
