' Lists reservations booked through tour operators whose stay falls inside a date range, for one
' chosen operator or for all of them. The grid shows customer amounts, operator amounts and open
' payments, with a subtotal per operator and a grand total. Load translates the captions, builds
' the column menu and fills the operator combo before the first reservation load, all on one
' connection; only then is the loading flag cleared. Changing the operator or the dates reopens a
' connection and rebuilds the grid through LoadReservations, whose Finally always ends in
' Subtotals. For a specific operator, CreateInvoiceForTO turns the listed reservations into
' invoice lines, attaches open payments to the new invoice, deletes the billed products and closes
' reservations left empty.
Imports JalveRix
Imports JalveRix.clsLibrary
Imports C1.Win.C1FlexGrid
Public Class frmListingTouroperator
    Dim mysql As New clMySQL
    ''' <summary>
    ''' The range runs from January 1 of the current year to today by default; both ends filter the
    ''' reservation query and are shown in txtDates.
    ''' </summary>
    Dim dtStart As Date = DateSerial(Now.Year, 1, 1)
    Dim dtstop As Date = Now.Date
    ''' <summary>
    ''' Stays True until Load has finished, so cbTO_SelectedIndexChanged ignores the selection
    ''' LoadTO sets in its Finally and the list is not loaded twice.
    ''' </summary>
    Dim blnLoading As Boolean = True
    ''' <summary>
    ''' Form-wide helper for saved column visibility, toolbar merging and list selection; some
    ''' handlers create their own local clCommon instead.
    ''' </summary>
    Dim cm As New clCommon

    ''' <summary>
    ''' Captions are replaced only when clGlobal._ML is set, otherwise the designer texts stay; this
    ''' must run before setMenu, whose menu texts and saved-setting keys come from the column
    ''' captions.
    ''' </summary>
    Private Sub translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1584)
                ToolStripLabel1.Text = clGlobal._TL(1585)
                btDates.ToolTipText = clGlobal._TL(1586)
                btPrint.ToolTipText = clGlobal._TL(1587)
                btPreview.ToolTipText = clGlobal._TL(1588)
                btExport.ToolTipText = clGlobal._TL(1589)
                btColumn.ToolTipText = clGlobal._TL(1590)
                btRemoveFromList.ToolTipText = clGlobal._TL(1591)
                btTO.ToolTipText = clGlobal._TL(1592)
                btCustomer.ToolTipText = clGlobal._TL(1593)
                btReservation.ToolTipText = clGlobal._TL(1594)
                btCreateInvoice.ToolTipText = clGlobal._TL(1595)

                lblWarning.Text = clGlobal._TL(1596)

                vs.Cols("toid").Caption = clGlobal._TL(1597)
                vs.Cols("to").Caption = clGlobal._TL(1598)
                vs.Cols("reservationid").Caption = clGlobal._TL(1599)
                vs.Cols("begindate").Caption = clGlobal._TL(1600)
                vs.Cols("enddate").Caption = clGlobal._TL(1601)
                vs.Cols("voicher").Caption = clGlobal._TL(1602)
                vs.Cols("customer").Caption = clGlobal._TL(1603)
                vs.Cols("calccustomer").Caption = clGlobal._TL(1604)
                vs.Cols("calcto").Caption = clGlobal._TL(1605)
                vs.Cols("topayed").Caption = clGlobal._TL(1606)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub setMenu()
        ' Column 0 gets no menu item; every other column gets a checkable item that shows or hides
        ' it.
        For i As Integer = 1 To vs.Cols.Count - 1
            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            ' The stored value is keyed by form name and column caption and defaults to 1
            ' (visible), so a caption in another language reads a different key.
            Dim tmp As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
            column.Checked = tmp
            vs.Cols(i).Visible = tmp
            ' The column index is kept in Tag so ColumnChanged can locate the column without
            ' matching captions.
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            ' Each item is wired explicitly, because the WithEvents field column only tracks the
            ' item most recently assigned to it.
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub

    ''' <summary>
    ''' Applies the checked state to the column found through Tag and saves it under the item text
    ''' (the caption), which setMenu reads back on the next open.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim state As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = state
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, state)
    End Sub

    Private Sub frmListingTouroperator_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        ' The merge depends on the window state; FormClosing reverts it so the main toolbar does
        ' not keep this form's buttons.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListingTouroperator_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Order matters: translate before setMenu (captions become keys), and LoadTO before
    ''' LoadReservations, because the reservation filter reads cbTO.SelectedItem.
    ''' </summary>
    Private Sub frmListingTouroperator_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If clGlobal.VIRTUAL Then btPreview.Visible = False
            translate()
            setMenu()
            txtDates.Text = CStr(dtStart) & " <-> " & CStr(dtstop)
            ' One connection serves both initial loads and is closed before blnLoading is cleared.
            Dim dbconn = mysql.open("", "", "", "", True)
            LoadTO(dbconn)
            LoadReservations(dbconn)
            mysql.Close(dbconn)
            blnLoading = False
            ' Hidden after setMenu has applied the saved visibility, so it is hidden on every
            ' open; the toid column shows the operator name instead.
            vs.Cols("to").Visible = False
            With vs.Styles(13)
                .BackColor = Color.Black
                .ForeColor = Color.White
                .Font = New Font(vs.Font, FontStyle.Bold)
            End With
            With vs.Styles(14)
                .BackColor = Color.DarkBlue
                .ForeColor = Color.White
            End With
            With vs.Styles(15)
                .BackColor = Color.DarkRed
                .ForeColor = Color.White
            End With

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub LoadTO(ByVal dbconn As ADODB.Connection)
        Try
            ' The first entry has ID 0, which LoadReservations treats as all operators (fldtoid <>
            ' 0) and which keeps the invoice button hidden.
            cbTO.Items.Add(New lstItem("0", IIf(clGlobal._ML, clGlobal._TL(1609), "Allemaal"), "", 0))

            Dim rs As New ADODB.Recordset
            ' Takes non-deleted customers of type 3 with their first contact (fldindex 0); the
            ' LEFT JOIN keeps operators without a contact, whose null name becomes empty text
            ' through & "".
            rs.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1))as name from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 where tblcustomerids.fldtypecustomer = " & 3 & " AND tblcustomerids.flddeleted = 0 ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1;", dbconn, 0, 1)
            While Not rs.EOF
                cbTO.Items.Add(New lstItem(CStr(rs.Fields("fldcustomerid").Value), CStr(rs.Fields("name").Value & ""), "", 0))
                rs.MoveNext()
            End While
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Runs even when the query fails, so the combo always starts on the all-operators
            ' entry and txtTO mirrors it.
            cbTO.SelectedIndex = 0
            txtTO.Text = cbTO.Text
        End Try
    End Sub

    Private Sub LoadReservations(ByVal dbconn As ADODB.Connection)
        Try
            vs.Redraw = True
            vs.Tree.Column = 1
            ' Subtotal rows are removed before clearing, so the clear and the later row count work
            ' only on data rows below header row 0.
            vs.Subtotal(AggregateEnum.Clear)
            If vs.Rows.Count > 1 Then vs.Clear(ClearFlags.Content, 1, 1, vs.Rows.Count - 1, vs.Cols.Count - 1)
            Dim ts = CType(cbTO.SelectedItem, lstItem)
            Dim touroperatorid As Long = 0
            If Not IsNothing(ts) Then
                touroperatorid = ts.GetID()
                ' Invoicing is offered only when a specific operator (ID above 0) is selected.
                If touroperatorid > 0 Then
                    btCreateInvoice.Visible = True
                Else
                    btCreateInvoice.Visible = False
                End If
            Else
                btCreateInvoice.Visible = False
            End If
            Dim rs As New ADODB.Recordset
            ' The warning label is only ever made visible here, never hidden again.
            If clGlobal.ST1(4) Then lblWarning.Visible = True
            Dim strsql As String = " select tblreservation.fldreservationid,tblreservation.fldyear,tblreservation.fldresnr,tblreservation.fldvoicher,tblreservation.fldcustomer,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts WHERE tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) as customer,tblreservation.fldbegindate,tblreservation.fldenddate"
            ' Both amounts sum nights*qty*fldsum per product, split on fldcalc: 2 goes to calcTO,
            ' anything else to calccustomer. For example, 3 nights, qty 2 and sum 50 with fldcalc
            ' 2 add 300 to calcTO.
            strsql &= ",(select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservation.fldreservationid = tblreservationproducts.fldreservationid and fldcalc <> " & 2 & ") as calccustomer,(select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservation.fldreservationid = tblreservationproducts.fldreservationid and fldcalc = " & 2 & ") as calcTO"
            strsql &= ",tblreservation.fldtoid,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts WHERE tblreservation.fldtoid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) as cTO"
            ' topayed sums payments from this operator for the reservation that are not yet on an
            ' invoice (fldinvoiceid 0); CreateInvoiceForTO later moves these onto its new invoice.
            strsql &= ",(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = 0 and tblinvoicepayment.fldcustomerid = tblreservation.fldtoid AND tblinvoicepayment.fldreservationid = tblreservation.fldreservationid) as topayed"
            strsql &= " FROM tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0"
            If touroperatorid = 0 Then
                strsql &= " AND fldtoid <> 0 "
            Else
                strsql &= " AND fldtoid = " & touroperatorid & " "
            End If
            ' Only stays lying wholly inside the range are listed; with the default range, a
            ' reservation from December 28 to January 3 is excluded because it begins before
            ' January 1. Sorting by fldtoid keeps each operator's rows together for the
            ' per-operator subtotals.
            strsql &= " AND tblreservation.fldbegindate >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND tblreservation.fldenddate <= '" & Format(dtstop, "yyyy-MM-dd") & "' ORDER BY fldtoid ,fldbegindate,fldenddate;"
            rs.Open(strsql, dbconn, 0, 1)
            ' Row 0 is the header, so record n lands in grid row n.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            While Not rs.EOF
                vs.Item(i, "toid") = rs.Fields("cto").Value
                ' lstItem cells pair a database ID with display text; the row buttons, the payment
                ' cell and invoicing read the ID back through GetID.
                vs.Item(i, "to") = New lstItem(rs.Fields("fldtoid").Value, rs.Fields("cto").Value & "")
                vs.Item(i, "reservationid") = New lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value)
                vs.Item(i, "begindate") = rs.Fields("fldbegindate").Value
                vs.Item(i, "enddate") = rs.Fields("fldenddate").Value
                vs.Item(i, "voicher") = rs.Fields("fldvoicher").Value
                vs.Item(i, "customer") = New lstItem(rs.Fields("fldcustomer").Value, rs.Fields("customer").Value)
                vs.Item(i, "calccustomer") = rs.Fields("calccustomer").Value
                vs.Item(i, "calcto") = rs.Fields("calcto").Value
                vs.Item(i, "topayed") = rs.Fields("topayed").Value
                i += 1
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Runs even after a failed query, so the grid always gets fresh subtotals and sized
            ' columns.
            Subtotals()
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub Subtotals()
        vs.Tree.Column = 1
        ' Existing subtotal rows are cleared first, so each call rebuilds them from the current
        ' data rows.
        vs.Subtotal(AggregateEnum.Clear)
        ' Level 0 with group column -1 gives one grand-total row. Columns 8, 9 and 10 are
        ' addressed by index, so reordering the grid columns changes which columns are summed.
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 8, IIf(clGlobal._ML, clGlobal._TL(1610), "Totalen"))
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 9, IIf(clGlobal._ML, clGlobal._TL(1610), "Totalen"))
        vs.Subtotal(AggregateEnum.Sum, 0, -1, 10, IIf(clGlobal._ML, clGlobal._TL(1610), "Totalen"))
        ' Level 1 groups on column 1; {0} in the caption is replaced by that column's value for
        ' each group.
        vs.Subtotal(AggregateEnum.Sum, 1, 1, 8, IIf(clGlobal._ML, clGlobal._TL(1611), "Totaal voor ") & "{0}")
        vs.Subtotal(AggregateEnum.Sum, 1, 1, 9, IIf(clGlobal._ML, clGlobal._TL(1611), "Totaal voor ") & "{0}")
        vs.Subtotal(AggregateEnum.Sum, 1, 1, 10, IIf(clGlobal._ML, clGlobal._TL(1611), "Totaal voor ") & "{0}")
    End Sub

  
    Private Sub cbTO_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTO.SelectedIndexChanged
        Try
            ' Skips the change raised while LoadTO fills and selects the combo during Load.
            If blnLoading = False Then  '' IGNORE unwanted changes
                Dim dbconn = mysql.open("", "", "", "", True)
                LoadReservations(dbconn)

                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDates.Click
        Try
            Dim cm As New clCommon
            ' When the dialog returns True, the shown range is rebuilt from dtStart and dtstop and
            ' the list is reloaded for it.
            If cm.Selectdates(dtStart, dtstop) Then
                txtDates.Text = CStr(dtStart) & " <-> " & CStr(dtstop)
                Dim dbconn = mysql.open("", "", "", "", True)
                LoadReservations(dbconn)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btRemoveFromList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRemoveFromList.Click
        Try
            ' Row 0 is the header and cannot be removed.
            If vs.Row > 0 Then
                ' Removes the row only from the grid, not from the database; because
                ' CreateInvoiceForTO walks the grid rows, a removed reservation is left off a
                ' later invoice.
                vs.Rows.Remove(vs.Row)
                Subtotals()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

   
    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            If vs.Row > 0 Then
                Dim cust As lstItem = vs.Item(vs.Row, "customer")
                ' Rows without a customer item, such as rows with an empty customer cell, are
                ' ignored.
                If Not IsNothing(cust) Then
                    Dim dbconn = mysql.open("", "", "", "", True)
                    clGlobal.Mainform.showcustomer(dbconn, cust.GetID())
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                Dim res As lstItem = vs.Item(vs.Row, "reservationid")
                ' Unlike the customer and operator buttons, this opens no database connection of
                ' its own.
                If Not IsNothing(res) Then clGlobal.Mainform.showreservation(res.GetID())
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTO.Click
        Try
            If vs.Row > 0 Then
                Dim cust As lstItem = vs.Item(vs.Row, "to")
                If Not IsNothing(cust) Then
                    Dim dbconn = mysql.open("", "", "", "", True)
                    clGlobal.Mainform.showcustomer(dbconn, cust.GetID())
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim clp As New clPrintPreview
        ' Preview and print differ only in the fourth argument (True for preview).
        clp.PrintFlex(vs, clGlobal.Mainform, 0, True, Me.Text)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim clp As New clPrintPreview
        clp.PrintFlex(vs, clGlobal.Mainform, 0, False, Me.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim clp As New clPrintPreview
        clp.PrintForm(Me)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        ' Exports the grid as shown, including subtotal rows and column visibility, to a sheet
        ' named sheet1.
        cm.SaveExcel(vs, Me.Text, "sheet1")
    End Sub

    ''' <summary>
    ''' Steps per listed reservation: one header line, then one line per operator-billed product
    ''' (fldcalc 2). Open payments are attached to the new invoice, those products are deleted, and
    ''' the reservation gets status 6 when no products remain. All lines go into a single INSERT
    ''' after the loop.
    ''' </summary>
    Private Sub CreateInvoiceForTO()
        Try
            Dim ts = CType(cbTO.SelectedItem, lstItem)
            Dim touroperatorid As Long = 0
            If Not IsNothing(ts) Then touroperatorid = ts.GetID()
            If touroperatorid > 0 Then
                Dim cm As New clCommon
                Dim dbconn = mysql.open("", "", "", "", True)
                Dim newinvoiceid = cm.CreateNewInvoice(dbconn, touroperatorid, 0, txtDates.Text)
                ' Removing subtotal rows first leaves the loop with only data rows to walk.
                vs.Subtotal(AggregateEnum.Clear)
                Dim td As String = ""
                Dim seq As Integer = 1
                ' index becomes fldsequence and runs on across all reservations. Two reservations
                ' with two and one operator products give sequences 0 to 4, with header lines at 0
                ' and 3.
                Dim index As Int32 = 0
                For i As Integer = 1 To vs.Rows.Count - 1
                    Dim rs As lstItem = vs.Item(i, "reservationid")
                    If Not IsNothing(rs) Then
                        Dim rsvs As New ADODB.Recordset
                        rsvs.Open(" SELECT fldbegindate,fldenddate,fldyear,fldresnr,fldvoicher,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as customer from tblreservation where fldreservationid = " & rs.GetID() & ";", dbconn, 0, 1)
                        If Not rsvs.EOF Then
                            If td.Length > 0 Then td &= ","
                            Dim description As String = "Voicher : " & rsvs.Fields("fldvoicher").Value & " ==> " & rsvs.Fields("fldyear").Value & ", " & rsvs.Fields("fldresnr").Value & "(" & rsvs.Fields("fldbegindate").Value & " <-> " & rsvs.Fields("fldenddate").Value & ")  " & rsvs.Fields("customer").Value
                            ' The header line has fldcomment 1 and zeros for account, price,
                            ' quantity, VAT, nights and product. Backslashes are doubled before
                            ' quotes are escaped, so the backslashes added for quotes are not
                            ' doubled again.
                            td = td & "(" & newinvoiceid & "," & index & ",1,'',0,'" & description.Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0,0)"
                            index += 1
                        End If
                        rsvs.Close()
                        Dim rv As New ADODB.Recordset
                        rv.Open(" SELECT tblreservationproducts.fldproductid, tblreservationproducts.flddescription,tblreservationproducts.fldnights,tblreservationproducts.fldqty,tblreservationproducts.fldsum,tblproducts.fldaccount,tblproducts.fldarticlenr,tblproducts.fldtva from tblreservationproducts LEFT JOIN tblproducts ON tblreservationproducts.fldproductid = tblproducts.fldproductid WHERE tblreservationproducts.fldreservationid = " & rs.GetID() & " AND fldcalc = " & 2 & " ORDER BY fldsequence;", dbconn, 0, 1)
                        While Not rv.EOF
                            Dim description = CStr(rv.Fields("flddescription").Value)
                            Dim qty = CDbl(rv.Fields("fldqty").Value)
                            Dim _amount = CDbl(rv.Fields("fldsum").Value)
                            ' Product lines have fldcomment 0; Str always writes a period as
                            ' decimal separator, whatever the locale, so amounts stay valid SQL
                            ' numbers.
                            td &= ",(" & newinvoiceid & "," & index & ",0,'" & rv.Fields("fldarticlenr").Value & "'," & rv.Fields("fldaccount").Value & ",'" & description.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(_amount)) & "," & Trim(Str(qty)) & "," & rv.Fields("fldtva").Value & "," & rv.Fields("fldnights").Value & "," & rv.Fields("fldproductid").Value & ")"
                            index += 1
                            rv.MoveNext()
                        End While
                        rv.Close()

                        ' Moves this operator's uninvoiced payments for the reservation onto the
                        ' new invoice, so they no longer count in topayed.
                        dbconn.Execute(" UPDATE tblinvoicepayment SET fldinvoiceid = " & newinvoiceid & " WHERE fldreservationid = " & rs.GetID() & " AND fldcustomerid = " & touroperatorid & " AND fldinvoiceid = 0;")
                        dbconn.Execute(" DELETE FROM tblreservationproducts where fldreservationid = " & rs.GetID() & " AND fldcalc = " & 2 & ";")
                        Dim rst As New ADODB.Recordset
                        rst.Open(" SELECT count(fldreservationid) from tblreservationproducts WHERE fldreservationid = " & rs.GetID() & ";", dbconn, 0, 1)
                        ' Only reservations left with no products at all are set to status 6.
                        If rst.Fields(0).Value = 0 Then
                            dbconn.Execute("update tblreservation set fldstatus = " & 6 & " WHERE fldreservationid = " & rs.GetID() & ";") '' close reservation
                        End If
                        rst.Close()
                    End If
                Next
                If td.Length > 0 Then
                    td = " INSERT INTO tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldqty,fldtva,fldnights,fldproductid)values" & td & ";"
                    dbconn.Execute(td)
                End If
                clGlobal.Mainform.showinvoice(dbconn, newinvoiceid)

                ' The grid is not reloaded, only its subtotals rebuilt; hiding the button means
                ' another invoice needs a reload by changing the operator or the dates.
                Subtotals()
                btCreateInvoice.Visible = False
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btCreateInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCreateInvoice.Click
        ' Requires at least one row besides the header.
        If vs.Rows.Count > 1 Then
            CreateInvoiceForTO()
        End If
    End Sub

    Private Sub vs_CellButtonClick(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.CellButtonClick
        Try
            Dim rs As lstItem = vs.Item(e.Row, "reservationid")
            If Not IsNothing(rs) Then
                Dim cp As New Procedures
                Dim ts As lstItem = vs.Item(e.Row, "to")
                ' After PayRegistration returns True, the clicked cell is refreshed with this
                ' operator's uninvoiced payment total for the reservation; a null sum is shown as
                ' 0. Subtotals are not recomputed.
                If cp.PayRegistration(0, ts.GetID(), rs.GetID()) Then
                    Dim dbconn = mysql.open("", "", "", "", True)
                    Dim rst As New ADODB.Recordset
                    rst.Open(" SELECT SUM(fldsum) from tblinvoicepayment where fldinvoiceid = 0 and fldreservationid = " & rs.GetID() & " and fldcustomerid = " & ts.GetID() & ";", dbconn, 0, 1)
                    If Not IsDBNull(rst.Fields(0).Value) Then
                        vs.Item(e.Row, e.Col) = rst.Fields(0).Value
                    Else
                        vs.Item(e.Row, e.Col) = 0
                    End If
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub vs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.Click

    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

#Region "Events"
    ''' <summary>
    ''' Holds the menu item setMenu created last; the others are reached only through AddHandler.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem
#End Region

    Private Sub btSelectTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectTO.Click
        ' Assigning SelectedItem raises cbTO_SelectedIndexChanged when the index changes, which
        ' reloads the list for the chosen operator.
        Dim selection As lstItem = cm.SelectFromList(cbTO)
        If Not IsNothing(selection) Then
            txtTO.Text = selection.GetDescription()
            cbTO.SelectedItem = selection
        End If
    End Sub
End Class
