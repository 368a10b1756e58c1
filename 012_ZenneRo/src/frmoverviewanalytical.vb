' Shows an analytical report of sold lines within a date range: invoice detail lines, or ticket
' detail lines when blnInvoice is False. The lines are sorted and subtotalled by the five analytic
' keys each product has in tblproductsanalytical. Load translates the captions, styles the total
' rows, builds the column-visibility menu from saved settings and fills the invoice-group combo.
' The report itself is built only when getOverview runs, from the search button or a group change,
' and getOverview copies each record into a grid row and then lets the grid insert grand-total and
' per-key subtotal rows. The toolbar prints, previews or exports the grid, or opens the invoice
' behind the selected line.
Imports C1.Win.C1FlexGrid.Util
Imports JalveRix
Imports JalveRix.clsLibrary

Public Class frmOverviewAnalytical
    Inherits System.Windows.Forms.Form
    Dim mysql As New JalveRix.clMySQL
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Chooses between the invoice report and the ticket report. Load and every getOverview read
    ''' it, so a caller has to set it before the form loads.
    ''' </summary>
    Public blnInvoice As Boolean = True
    Dim cm As New JalveRix.clCommon
    Private blnloaded As Boolean = False
    ''' <summary>
    ''' The current report range; both ends start at today. getOverview(False) reuses the range as
    ''' it stands, so a group change before any search reports today only.
    ''' </summary>
    Dim dtstart As DateTime = Now.Date
    Dim dtend As DateTime = Now.Date

#Region "Translate display form"
    ''' <summary>
    ''' When multi-language mode is on, replaces the title, the tooltips and every column caption
    ''' with numbered texts from _TL; otherwise the designer texts stay. It runs before setMenu, so
    ''' the saved settings are keyed on the translated captions.
    ''' </summary>
    Private Sub Translate()
        Try
            If JalveRix.clGlobal._ML = True Then
                Me.Text = JalveRix.clGlobal._TL(1738)
                btSearch.ToolTipText = JalveRix.clGlobal._TL(1739)
                btPrint.ToolTipText = JalveRix.clGlobal._TL(1740)
                btPreview.ToolTipText = JalveRix.clGlobal._TL(1741)
                btExport.ToolTipText = JalveRix.clGlobal._TL(1742)
                ToolStripButton1.ToolTipText = JalveRix.clGlobal._TL(1743)
                btColumn.ToolTipText = JalveRix.clGlobal._TL(1744)
                ToolStripLabel1.Text = JalveRix.clGlobal._TL(1745)
                vs.Cols("key1").Caption = JalveRix.clGlobal._TL(1746)
                vs.Cols("key2").Caption = JalveRix.clGlobal._TL(1747)
                vs.Cols("key3").Caption = JalveRix.clGlobal._TL(1748)
                vs.Cols("key4").Caption = JalveRix.clGlobal._TL(1749)
                vs.Cols("key5").Caption = JalveRix.clGlobal._TL(1750)
                vs.Cols("date").Caption = JalveRix.clGlobal._TL(1751)
                vs.Cols("invoice").Caption = JalveRix.clGlobal._TL(1752)
                vs.Cols("description").Caption = JalveRix.clGlobal._TL(1753)
                vs.Cols("qty").Caption = JalveRix.clGlobal._TL(1754)
                vs.Cols("priceex").Caption = JalveRix.clGlobal._TL(1755)
                vs.Cols("pricein").Caption = JalveRix.clGlobal._TL(1756)
                vs.Cols("subex").Caption = JalveRix.clGlobal._TL(1757)
                vs.Cols("tva").Caption = JalveRix.clGlobal._TL(1758)
                vs.Cols("subin").Caption = JalveRix.clGlobal._TL(1759)
                vs.Cols("tva%").Caption = JalveRix.clGlobal._TL(1760)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub
#End Region

#Region "Set menu"
    ''' <summary>
    ''' Adds one checkable menu entry for each grid column from index 2 to the last. Each column's
    ''' visibility is restored from the register under this form's name and the column caption,
    ''' defaulting to 1 (visible) when nothing is stored. The column index is kept in Tag so
    ''' ColumnChanged can find the column again; the caption serves only as the register key.
    ''' </summary>
    Private Sub setMenu()
        Dim col As Integer = 0
        For col = 2 To vs.Cols.Count - 1
            column = New ToolStripMenuItem(vs.Cols(col).Caption)
            column.CheckOnClick = True
            Dim blnVis As Boolean = CBool(cm.GetRegister(Me.Name, vs.Cols(col).Caption, 1))
            column.Checked = blnVis
            vs.Cols(col).Visible = blnVis
            column.Tag = col
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub
#End Region

#Region "Column change"
    ''' <summary>
    ''' Applies the item's new checked state to the column its Tag points at and saves it under the
    ''' item text, the same key setMenu reads. Hiding a key column also drops its subtotal level the
    ''' next time getOverview runs.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim bla As Boolean
        bla = CType(sender, ToolStripMenuItem).Checked

        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = bla
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, bla)
    End Sub
#End Region

#Region "Form functions"
    ''' <summary>
    ''' Merges the form's toolbar according to the current WindowState each time the client size
    ''' changes; FormClosing undoes the merge.
    ''' </summary>
    Private Sub frmOverviewAnalytical_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmOverviewAnalytical_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmOverviewAnalytical_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' Preview is hidden when clGlobal.VIRTUAL is set; direct printing remains available.
        If JalveRix.clGlobal.VIRTUAL = True Then
            btPreview.Visible = False
        End If
        Translate()
        ' These are the styles the grid applies to the total rows that getOverview inserts; only
        ' the grand-total style and the first three subtotal styles are changed.
        With vs.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
            .BackColor = System.Drawing.Color.Black
            .ForeColor = System.Drawing.Color.White
            .Font = New System.Drawing.Font(vs.Font, System.Drawing.FontStyle.Bold)
        End With
        With vs.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
            .BackColor = System.Drawing.Color.DarkBlue
            .ForeColor = System.Drawing.Color.White
        End With

        With vs.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
            .BackColor = System.Drawing.Color.DarkRed
            .ForeColor = System.Drawing.Color.White
        End With

        With vs.Styles.Item(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
            .BackColor = System.Drawing.Color.LightBlue
            .ForeColor = System.Drawing.Color.Black
        End With

        vs.AutoSizeCols(1)
        setMenu()
        Dim connection As ADODB.Connection
        ' This connection is opened only to fill cbInvoiceGroup and is closed straight away;
        ' getOverview opens its own.
        connection = mysql.open("", "", "", "", True)
        cm.getInvoiceGroups(connection, cbInvoiceGroup)
        mysql.Close(connection)
        ' Only the invoice query has a group filter, so the combo and its label are shown only for
        ' invoices.
        lblinvoicegroup.Visible = blnInvoice
        cbInvoiceGroup.Visible = blnInvoice
        ' Set last, so that filling the combo above does not run getOverview through
        ' SelectedIndexChanged.
        blnloaded = True
    End Sub
#End Region

#Region "Show Overview"
    ''' <summary>
    ''' Rebuilds the whole report: optionally asks for a new date range, queries the detail lines,
    ''' fills one grid row per record and adds the total rows. With selectdates False the stored
    ''' range is kept, which is how a group change refreshes without a dialog.
    ''' </summary>
    Private Sub getOverview(Optional ByVal selectdates As Boolean = True)
        Dim connection As ADODB.Connection = Nothing
        Dim recs As ADODB.Recordset = Nothing
        Try
            If selectdates = True Then
                cm.Selectdates(dtstart, dtend)
            End If
            txtDates.Text = dtstart & " - " & dtend
            Dim query As String = ""
            If blnInvoice = True Then
                query &= "select tblinvoice.fldinvoiceid, tblinvoice.fldinvoiceyear,tblinvoice.fldinvoicenumber, tblinvoice.fldinvoicedate,"
                query &= "tblinvoicedetail.flddescription,tblinvoicedetail.fldqty,tblinvoicedetail.fldnights,tblinvoicedetail.fldprice,"
                query &= "tblinvoicedetail.fldTVA,"
                ' Each key comes from its own subquery on the line's product. A product with no
                ' row in tblproductsanalytical gets NULL keys, which later show as empty text and
                ' group together.
                query &= "(select fldkey1 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblinvoicedetail.fldproductid) as key1,"
                query &= "(select fldkey2 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblinvoicedetail.fldproductid) as key2,"
                query &= "(select fldkey3 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblinvoicedetail.fldproductid) as key3,"
                query &= "(select fldkey4 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblinvoicedetail.fldproductid) as key4,"
                query &= "(select fldkey5 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblinvoicedetail.fldproductid) as key5 "
                ' Only lines with fldcomment 0 and a nonzero product id are reported. Because
                ' these tests are on detail columns, invoices without such lines drop out despite
                ' the LEFT JOIN.
                query &= "from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 "


                ' The upper bound is the day after dtend and is exclusive, so the whole end day is
                ' included: a range ending on day D keeps rows stamped late on D but not rows at
                ' midnight of D+1.
                query &= " AND tblinvoice.fldinvoicedate >= '" & Format(dtstart, "yyyy-MM-dd") & "'" & " AND tblinvoice.fldinvoicedate < '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                ' Combo index 0 means no group filter; any other selected index is used directly
                ' as fldgroupid.
                If cbInvoiceGroup.SelectedIndex > 0 Then
                    query &= " and tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
                End If
                ' Sorting by key1 to key5 first is required: vs.Subtotal breaks only where
                ' adjacent rows differ, so unsorted keys would give repeated subtotals for the
                ' same key.
                query &= "order by key1,key2,key3,key4,key5,tblinvoice.fldinvoiceid,tblinvoicedetail.fldsequence;"
                Me.Text = IIf(clGlobal._ML = True, clGlobal._TL(1763), "Analytish overzicht (Facturen)")
            Else
                query &= "select tblticket.fldticketid,tblticket.flddatetime,"
                query &= "tblticketdetail.flddescription,tblticketdetail.fldqty,tblticketdetail.fldnights,tblticketdetail.fldprice,"
                query &= "tblticketdetail.fldTVA,"
                query &= "(select fldkey1 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblticketdetail.fldproductid) as key1,"
                query &= "(select fldkey2 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblticketdetail.fldproductid) as key2,"
                query &= "(select fldkey3 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblticketdetail.fldproductid) as key3,"
                query &= "(select fldkey4 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblticketdetail.fldproductid) as key4,"
                query &= "(select fldkey5 from tblproductsanalytical where tblproductsanalytical.fldproductid= tblticketdetail.fldproductid) as key5 "
                query &= "from tblticket LEFT JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE tblticketdetail.fldproductid <> 0 "


                query &= " AND tblticket.flddatetime >= '" & Format(dtstart, "yyyy-MM-dd") & "'" & " AND tblticket.flddatetime < '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "

                query &= "order by key1,key2,key3,key4,key5,tblticket.fldticketid,tblticketdetail.fldsequence;"
                ' Ticket rows carry ticket ids rather than invoices, so the button that opens an
                ' invoice is hidden.
                ToolStripButton1.Visible = False
                Me.Text = IIf(clGlobal._ML = True, clGlobal._TL(1764), "Analytish overzicht (Rekening)")

            End If
            ' Redraw stays off while the rows and totals are built; the Finally block turns it
            ' back on, even after an error.
            vs.Redraw = False
            ' Setting the count to one clears the previous report and its total rows, leaving only
            ' the header row.
            vs.Rows.Count = 1
            connection = mysql.open("", "", "", "", True)
            recs = New ADODB.Recordset
            recs.Open(query, connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' Row 0 is the header, so the records fill rows 1 to RecordCount.
            vs.Rows.Count = recs.RecordCount + 1
            Dim rij As Integer = 1
            While recs.EOF = False
                ' Concatenating with an empty string turns a NULL key into empty text.
                vs.Item(rij, "key1") = "" & recs.Fields("key1").Value
                vs.Item(rij, "key2") = "" & recs.Fields("key2").Value
                vs.Item(rij, "key3") = "" & recs.Fields("key3").Value
                vs.Item(rij, "key4") = "" & recs.Fields("key4").Value
                vs.Item(rij, "key5") = "" & recs.Fields("key5").Value
                If blnInvoice = True Then
                    vs.Item(rij, "date") = recs.Fields("fldinvoicedate").Value
                    ' The cell holds a lstItem built from the invoice id, with year, slash and
                    ' number as its display text; ToolStripButton1_Click reads it back to open the
                    ' invoice. For tickets the ticket id is used in both places.
                    vs.Item(rij, "invoice") = New lstItem(recs.Fields("fldinvoiceid").Value, recs.Fields("fldinvoiceyear").Value & "/ " & recs.Fields("fldinvoicenumber").Value, "", 0)
                Else
                    vs.Item(rij, "date") = recs.Fields("flddatetime").Value
                    vs.Item(rij, "invoice") = New lstItem(recs.Fields("fldticketid").Value, recs.Fields("fldticketid").Value, "", 0)
                End If

                vs.Item(rij, "description") = recs.Fields("flddescription").Value

                ' The quantity shown is fldqty times fldnights; for example, 2 units for 3 nights
                ' gives 6.
                Dim aantal As Double = recs.Fields("fldqty").Value * recs.Fields("fldnights").Value
                vs.Item(rij, "qty") = aantal
                Dim bedrex As Double = recs.Fields("fldprice").Value

                ' fldprice goes into pricein unchanged, and the result of cm.CalcExclTVA on it
                ' goes into priceex, using the rate that clGlobal.TVA gives for the line's fldtva.
                Dim bedrin As Double = cm.CalcExclTVA(bedrex, clGlobal.TVA(recs.Fields("fldtva").Value))
                vs.Item(rij, "priceex") = bedrin
                vs.Item(rij, "pricein") = bedrex
                ' Line totals start from price times quantity: fldprice 10 with the quantity 6
                ' above gives subin 60. subex is CalcExclTVA of 60 at the line's rate, and tva is
                ' 60 minus subex.
                Dim bedragin As Double = bedrex * aantal
                Dim bedragex As Double = cm.CalcExclTVA(bedragin, clGlobal.TVA(recs.Fields("fldtva").Value))
                Dim btwbed As Double = bedragin - bedragex
                vs.Item(rij, "subex") = bedragex
                vs.Item(rij, "tva") = btwbed
                vs.Item(rij, "subin") = bedragin
                vs.Item(rij, "tva%") = clGlobal.TVA(recs.Fields("fldtva").Value) & "%"
                rij = rij + 1
                recs.MoveNext()

            End While
            recs.Close()

            mysql.Close(connection)

            ' Column 1 holds the outline tree that the subtotal rows hang from.
            vs.Tree.Column = 1
            ' Removes the total rows left by earlier Subtotal calls before new ones are added.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
            ' Level 0 with group column -1 adds a grand-total row. The three calls sum grid
            ' columns 12, 13 and 14, which are addressed by index and must stay in step with the
            ' grid's column layout.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 12, IIf(clGlobal._ML = True, clGlobal._TL(1765), "Totalen"))
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 13, IIf(clGlobal._ML = True, clGlobal._TL(1765), "Totalen"))
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 14, IIf(clGlobal._ML = True, clGlobal._TL(1765), "Totalen"))

            ' Each visible key column adds a subtotal level, with level n grouping on column n and
            ' the {0} in the caption taking the group's key. A hidden key column gets no subtotal
            ' rows.
            If vs.Cols("key1").Visible = True Then
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 12, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 13, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 14, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
            End If
            If vs.Cols("key2").Visible = True Then
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 2, 2, 12, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 2, 2, 13, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 2, 2, 14, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
            End If
            If vs.Cols("key3").Visible = True Then
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 3, 3, 12, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 3, 3, 13, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 3, 3, 14, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
            End If
            If vs.Cols("key4").Visible = True Then
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 4, 4, 12, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 4, 4, 13, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 4, 4, 14, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
            End If
            If vs.Cols("key5").Visible = True Then
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 5, 5, 12, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 5, 5, 13, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
                vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 5, 5, 14, IIf(clGlobal._ML = True, clGlobal._TL(1766), "Totaal voor ") & "{0}")
            End If
            vs.AutoSizeCols(1)

        Catch ex As Exception
            ' The error goes to mysql.Errorhandler, and the grid may be left holding a partly
            ' filled report.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vs.Redraw = True
            ' The recordset and connection are closed here only if an error left them open; the
            ' normal path has already closed both.
            If recs IsNot Nothing AndAlso recs.State <> ADODB.ObjectStateEnum.adStateClosed Then recs.Close()
            If connection IsNot Nothing AndAlso connection.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(connection)
        End Try
    End Sub
    
#End Region
    
#Region "Tool bar actions"
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click

        ' Runs with the date prompt, unlike the refresh after a group change.
        getOverview()
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim printprev As New JalveRix.clPrintPreview
        ' Prints the grid, titled with the form text and the shown date range; btPreview makes the
        ' same call with the preview flag set to True.
        printprev.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text & " ==> " & txtDates.Text)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim printprev As New JalveRix.clPrintPreview
        printprev.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text & " ==> " & txtDates.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim printprev As New JalveRix.clPrintPreview
        ' Hands the whole form, rather than the grid, to PrintForm.
        printprev.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        ' Uses a local clCommon instead of the form's cm field; the export is named after the
        ' form's current title.
        Dim cm As New JalveRix.clCommon
        cm.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim item As lstItem
            ' Only a data row below the header can open an invoice; subtotal rows are nodes and
            ' carry no lstItem.
            If vs.Row > 0 Then
                If vs.Rows(vs.Row).IsNode = False Then
                    item = vs.Item(vs.Row, "invoice")
                    If IsNothing(item) = False Then
                        Dim connection As ADODB.Connection
                        connection = mysql.open("", "", "", "", True)
                        ' The connection is closed in Finally even if ShowInvoice fails.
                        Try
                            JalveRix.clGlobal.Mainform.ShowInvoice(connection, item.GetID())
                        Finally
                            mysql.Close(connection)
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

#End Region

    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        ' Ignored until Load completes. After that, the report is rebuilt for the stored date
        ' range without prompting.
        If blnloaded = True Then
            getOverview(False)
        End If
    End Sub
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which reverts the toolbar merge.
        Close()
    End Sub
End Class
