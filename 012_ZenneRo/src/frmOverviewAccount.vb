' Lists the invoice or ticket detail lines of a date range, sorted by the product's account, with
' a sum per account and a grand total in the grid vs. blnInvoice picks the source tables and is
' read by Load, for the group combo's visibility, and by every getOverview call. Load translates
' captions, styles the subtotal rows, builds the column menu and fills the invoice group combo. A
' search then asks for dates, queries the database, fills one grid row per detail line and adds
' the subtotal rows. Column visibility is stored in the register under the column caption, so it
' survives between sessions.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix.clsLibrary
Imports JalveRix
Public Class frmOverviewAccount
    Dim mysql As New clMySQL
    ''' <summary>
    ''' True reads tblinvoice/tblinvoicedetail; False reads tblticket/tblticketdetail, hides the
    ''' group combo in Load and hides the open-invoice button on the first search.
    ''' </summary>
    Public blnInvoice As Boolean = True
    ''' <summary>
    ''' Reassigned for each menu item in setMenu; every item is also wired with AddHandler.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    Dim cm As New clCommon
    ''' <summary>
    ''' Set only at the end of Load, so SelectedIndexChanged events raised while the combo is filled
    ''' do not start a query.
    ''' </summary>
    Dim blnloaded As Boolean
    ''' <summary>
    ''' Both default to today and are kept between searches, so a group change can rerun the query
    ''' with the same range.
    ''' </summary>
    Dim dtstart As Date = Now.Date
    Dim dtend As Date = Now.Date
    ''' <summary>
    ''' Runs only when _ML is set; captions are found by column key, not position. Load calls it
    ''' before setMenu, so menu items and register keys use the translated captions.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(1712)
                Me.btSearch.ToolTipText = _TL(1713)
                Me.btPrint.ToolTipText = _TL(1714)
                Me.btPreview.ToolTipText = _TL(1715)
                Me.btExport.ToolTipText = _TL(1716)
                Me.ToolStripButton1.ToolTipText = _TL(1717)
                Me.btColumn.ToolTipText = _TL(1718)
                Me.ToolStripLabel1.Text = _TL(1719) ' "Datum :"
                Me.vs.Cols("account").Caption = _TL(1720) 'rekening"
                Me.vs.Cols("date").Caption = _TL(1721)   'datum"
                Me.vs.Cols("invoice").Caption = _TL(1722)   'factuur"
                Me.vs.Cols("description").Caption = _TL(1737)   'beschrijving"
                Me.vs.Cols("qty").Caption = _TL(1723)   'aantal"
                Me.vs.Cols("priceex").Caption = _TL(1724)   'prijs excl"
                Me.vs.Cols("pricein").Caption = _TL(1725)   'prijs incl"
                Me.vs.Cols("subex").Caption = _TL(1726)   'Totaal excl"
                Me.vs.Cols("tva").Caption = _TL(1727)   ' Tva"
                Me.vs.Cols("subin").Caption = _TL(1728)   ' Total Incl."
                Me.vs.Cols("tva%").Caption = _TL(1729)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one check item per column from index 2 on, so columns 0 and 1 can never be hidden. A
    ''' caption with no register entry defaults to 1, which means visible. Tag keeps the column
    ''' index so ColumnChanged can find the column again.
    ''' </summary>
    Private Sub setMenu()
        Dim i As Integer = 0
        For i = 2 To vs.Cols.Count - 1
            column = New System.Windows.Forms.ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            Dim mychecked As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
            column.Checked = mychecked
            vs.Cols(i).Visible = mychecked
            column.Tag = i
            Me.btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf Me.ColumnChanged
        Next
    End Sub
    ''' <summary>
    ''' Shows or hides the column stored in Tag and saves the state under the item's text, which
    ''' equals the caption that setMenu reads back.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim val = DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Checked
        vs.Cols.Item(DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Tag).visible = val
        cm.SaveRegister(Me.Name, DirectCast(sender, System.Windows.Forms.ToolStripMenuItem).Text, val)
    End Sub
    Private Sub frmOverviewAccount_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Merges or unmerges this form's toolbar into the main form's, depending on the window
        ' state.
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub
    Private Sub frmOverviewAccount_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge so the main toolbar does not keep this form's buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    Private Sub frmOverviewAccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then Me.btPreview.Visible = False
        translate()
        With vs
            'alle style gegevens instellen
            .Styles(CellStyleEnum.Subtotal0).BackColor = Color.Black
            .Styles(CellStyleEnum.Subtotal0).ForeColor = Color.White
            .Styles(CellStyleEnum.Subtotal0).Font = New System.Drawing.Font(vs.Font, FontStyle.Bold)

            .Styles(CellStyleEnum.Subtotal1).BackColor = Color.DarkBlue
            .Styles(CellStyleEnum.Subtotal1).ForeColor = Color.White

            .Styles(CellStyleEnum.Subtotal2).BackColor = Color.DarkRed
            .Styles(CellStyleEnum.Subtotal2).ForeColor = Color.White

            .Styles(CellStyleEnum.Subtotal3).BackColor = Color.LightBlue
            .Styles(CellStyleEnum.Subtotal3).ForeColor = Color.Black
            ' The four subtotal styles colour the total rows that getOverview adds at levels 0 and
            ' 1.
            .AutoSizeCols(1)

        End With
        setMenu()
        Dim connection = mysql.open
        ' The connection is used only to fill the group combo and is closed at once.
        cm.getInvoiceGroups(connection, cbInvoiceGroup)
        mysql.Close(connection)
        lblinvoicegroup.Visible = blnInvoice
        cbInvoiceGroup.Visible = blnInvoice

        blnloaded = True
    End Sub
    ''' <summary>
    ''' newdates False keeps dtstart/dtend; the group combo uses this so changing the group does not
    ''' ask for dates again.
    ''' </summary>
    Private Sub getOverview(Optional newdates As Boolean = True)
        Dim connection As ADODB.Connection = Nothing
        Dim recordset As ADODB.Recordset = Nothing
        Try
            If newdates Then cm.Selectdates(dtstart, dtend)
            Me.txtDates.Text = dtstart & " - " & dtend

            Dim strsql = ""
            If blnInvoice Then
                strsql &= "select tblinvoice.fldinvoiceid, tblinvoice.fldinvoiceyear,tblinvoice.fldinvoicenumber, tblinvoice.fldinvoicedate,"
                strsql &= "tblinvoicedetail.flddescription,tblinvoicedetail.fldqty,tblinvoicedetail.fldnights,tblinvoicedetail.fldprice,"
                strsql &= "tblinvoicedetail.fldTVA,(select fldaccount from tblproducts where tblinvoicedetail.fldproductid = tblproducts.fldproductid) as account "
                ' The WHERE on detail fields drops invoices with no matching detail, and also
                ' drops comment lines and lines without a product.
                strsql &= "from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 "
                ' The end bound is the day after dtend and is exclusive, so every time on the last
                ' day is included: start and end both on day D give D up to, but not including,
                ' D+1.
                strsql &= " AND tblinvoice.fldinvoicedate >= '" & Format(dtstart, "yyyy-MM-dd") & "' AND tblinvoice.fldinvoicedate < '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                ' Index 0 means all groups; any other index is used directly as fldgroupid, so the
                ' combo order must match the group ids.
                If cbInvoiceGroup.SelectedIndex > 0 Then strsql &= " and tblinvoice.fldgroupid = " & cbInvoiceGroup.SelectedIndex & " "
                ' Sorting by account first is required, because Subtotal starts a new group each
                ' time the value in column 1 changes.
                strsql &= "order by account,tblinvoice.fldinvoiceid,tblinvoicedetail.fldsequence;"
                Me.Text = IIf(_ML, _TL(1732), "Overzicht per rekening (Facturen)")
            Else
                strsql &= "select tblticket.fldticketid,tblticket.flddatetime,"
                strsql &= "tblticketdetail.flddescription,tblticketdetail.fldqty,tblticketdetail.fldnights,tblticketdetail.fldprice,"
                strsql &= "tblticketdetail.fldTVA,(select fldaccount from tblproducts where tblticketdetail.fldproductid = tblproducts.fldproductid) as account "
                strsql &= "from tblticket LEFT JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE tblticketdetail.fldproductid <> 0 "
                strsql &= " AND tblticket.flddatetime >= '" & Format(dtstart, "yyyy-MM-dd") & "' AND tblticket.flddatetime < '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                strsql &= "order by account,tblticket.fldticketid,tblticketdetail.fldsequence;"
                Me.ToolStripButton1.Visible = False
                Me.Text = IIf(_ML, _TL(1733), "Overzicht per rekening (Rekening)")
            End If
            ' Redraw stays off while rows are filled; Finally turns it back on even after an
            ' error.
            vs.Redraw = False
            vs.Rows.Count = 1
            connection = mysql.open()
            recordset = New ADODB.Recordset
            recordset.Open(strsql, connection)

            ' Rows are sized in advance to one per record plus the header row, and vsrow fills
            ' them in order.
            vs.Rows.Count = recordset.RecordCount + 1
            Dim vsrow As Integer = 1
            While Not recordset.EOF
                vs(vsrow, "account") = recordset.Fields("account").Value
                If blnInvoice Then
                    vs(vsrow, "date") = recordset.Fields("fldinvoicedate").Value
                    ' lstItem holds the invoice id, used by ToolStripButton1 to open the invoice,
                    ' and shows "year/ number"; for tickets both parts are the ticket id.
                    vs(vsrow, "invoice") = New lstItem(recordset.Fields("fldinvoiceid").Value, recordset.Fields("fldinvoiceyear").Value & "/ " & recordset.Fields("fldinvoicenumber").Value)
                Else
                    vs(vsrow, "date") = recordset.Fields("flddatetime").Value
                    vs(vsrow, "invoice") = New lstItem(recordset.Fields("fldticketid").Value, recordset.Fields("fldticketid").Value)
                End If
                vs(vsrow, "description") = recordset.Fields("flddescription").Value
                ' Quantity shown is quantity times nights, e.g. 2 rooms for 3 nights gives 6.
                Dim qty As Double = recordset.Fields("fldqty").Value * recordset.Fields("fldnights").Value
                vs(vsrow, "qty") = qty
                ' fldprice is used as the price including TVA; the excluding amounts are derived
                ' with the rate that TVA returns for fldtva.
                Dim pricein As Double = recordset.Fields("fldprice").Value
                Dim priceex As Double = cm.CalcExclTVA(pricein, TVA(recordset.Fields("fldtva").Value))
                vs(vsrow, "priceex") = priceex
                vs(vsrow, "pricein") = pricein
                Dim totalin As Double = pricein * qty
                Dim subex As Double = cm.CalcExclTVA(totalin, TVA(recordset.Fields("fldtva").Value))

                ' TVA is the line total including TVA minus its excluding part: price 12.10 and
                ' qty 2 give 24.20, and if CalcExclTVA returns 20.00 the TVA column shows 4.20.
                Dim tvaAmount As Double = totalin - subex
                vs(vsrow, "subex") = subex
                vs(vsrow, "tva") = tvaAmount
                vs(vsrow, "subin") = totalin
                ' The rate is stored as text with a percent sign, so it is not summed.
                vs(vsrow, "tva%") = TVA(recordset.Fields("fldtva").Value) & "%"
                vsrow += 1
                recordset.MoveNext()
            End While
            recordset.Close()
            mysql.Close(connection)
            ' Cleared after a normal close so Finally does not close the connection a second time.
            connection = Nothing
            'flex tree-showing is activated
            vs.Tree.Column = 1
            vs.Subtotal(AggregateEnum.Clear)
            'Subtotal 
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 8, IIf(_ML, _TL(1734), "Totalen"))
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 9, IIf(_ML, _TL(1734), "Totalen"))
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 10, IIf(_ML, _TL(1734), "Totalen"))
            ' Level 1 groups on column 1 and adds one sum row per account; {0} in the caption is
            ' replaced by the group's value.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 8, IIf(_ML, _TL(1735), "Totaal voor ") & "{0}")
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 9, IIf(_ML, _TL(1735), "Totaal voor ") & "{0}")
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 10, IIf(_ML, _TL(1735), "Totaal voor ") & "{0}")
            vs.AutoSizeCols(1)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vs.Redraw = True
            ' Reached after an error part way through, when the recordset or connection may still
            ' be open.
            If recordset IsNot Nothing AndAlso recordset.State = ObjectStateEnum.adStateOpen Then recordset.Close()
            If connection IsNot Nothing Then mysql.Close(connection)
        End Try
    End Sub
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        getOverview()
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim printFlex As New clPrintPreview
        ' Printed straight away; btPreview passes True to show a preview instead. Both titles join
        ' the form caption and the date range.
        printFlex.PrintFlex(vs, Mainform, PrintGridFlags.None, , Me.Text & " ==> " & txtDates.Text)
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As EventArgs) Handles btPreview.ButtonClick
        Dim printFlex As New clPrintPreview
        printFlex.PrintFlex(vs, Mainform, PrintGridFlags.None, True, Me.Text & " ==> " & txtDates.Text)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim printFlex As New clPrintPreview
        printFlex.PrintForm(Me)
    End Sub
    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        ' Local instance; it hides the form field of the same name.
        Dim cm As New clCommon
        cm.SaveExcel(vs, Me.Text)
    End Sub

    ''' <summary>
    ''' Opens the invoice of the selected detail line. Subtotal rows are nodes and are skipped, and
    ''' a row with no lstItem in "invoice" does nothing.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try

            If vs.Row > 0 Then
                If Not vs.Rows(vs.Row).IsNode Then
                    Dim item As lstItem = vs(vs.Row, "invoice")
                    If Not IsNothing(item) Then
                        Dim con = mysql.open
                        Mainform.ShowInvoice(con, item.GetID)
                        mysql.Close(con)
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Reruns the query with the current dates once Load has finished.
    ''' </summary>
    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        If blnloaded Then
            getOverview(False)
        End If
    End Sub

    Private Sub cbInvoiceGroup_Click(sender As Object, e As EventArgs) Handles cbInvoiceGroup.Click

    End Sub
End Class
