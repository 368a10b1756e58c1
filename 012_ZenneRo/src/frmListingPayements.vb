' Lists payments from tblinvoicepayment in the vs grid, lets the user edit, relink and delete
' them, and writes the changes back. frmListingPayements_Load translates captions, builds the
' column and pay-method menus from saved register settings, fills the invoice group list, sets
' blnLoaded and calls loadPay. loadPay queries either one customer's payments or a date range,
' applies the type, group and method filters and adds subtotals. Edits stay in the grid until
' btSave_Click runs SavePay, which rewrites the visible data rows in one REPLACE statement and
' then deletes the ids queued in lstPaymentToDelete, logging each one to tblerrors. Filter changes
' and saves call loadPay again, which rebuilds the grid from the database.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix

Public Class frmListingPayements
    ''' <summary>
    ''' Shared helper whose open, Close and Errorhandler calls the methods here use for connections
    ''' and error reporting.
    ''' </summary>
    Dim MySQL As New clMySQL
    ''' <summary>
    ''' Runs only when clGlobal._ML is set, and replaces the form title, toolbar tooltips, labels
    ''' and grid column captions with clGlobal._TL values keyed by number. Exceptions go to
    ''' Errorhandler with the third argument False, while the other handlers here pass True.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1419)
                Me.btNew.ToolTipText = clGlobal._TL(1420)
                Me.btSave.ToolTipText = clGlobal._TL(1421)
                Me.btDelete.ToolTipText = clGlobal._TL(1422)
                Me.btSearch.ToolTipText = clGlobal._TL(1423)
                Me.btPrint.ToolTipText = clGlobal._TL(1424)
                Me.btPreview.ToolTipText = clGlobal._TL(1425)
                Me.btExport.ToolTipText = clGlobal._TL(1426)
                Me.btInvoice.ToolTipText = clGlobal._TL(1427)
                Me.btCustomer.ToolTipText = clGlobal._TL(1428)
                Me.btReservation.ToolTipText = clGlobal._TL(1429)
                Me.btMethods.ToolTipText = clGlobal._TL(1430)
                Me.btColumn.ToolTipText = clGlobal._TL(1431)
                Me.ToolStripLabel1.Text = clGlobal._TL(1432)
                ' Columns are addressed by name, so the grid must define columns with exactly
                ' these names. setMenu later uses the resulting captions as register keys.
                Me.vs.Cols.Item("method").Caption = clGlobal._TL(1433)
                Me.vs.Cols.Item("date").Caption = clGlobal._TL(1434)
                Me.vs.Cols.Item("sum").Caption = clGlobal._TL(1435)
                Me.vs.Cols.Item("info").Caption = clGlobal._TL(1436)
                Me.vs.Cols.Item("customerid").Caption = clGlobal._TL(1437)
                Me.vs.Cols.Item("customer").Caption = clGlobal._TL(1438)
                Me.vs.Cols.Item("invoiceid").Caption = clGlobal._TL(1439)
                Me.vs.Cols.Item("reservationid").Caption = clGlobal._TL(1440)
                Me.vs.Cols.Item("userid").Caption = clGlobal._TL(1441)
                Me.vs.Cols.Item("terminal").Caption = clGlobal._TL(1442)
                Me.vs.Cols.Item("export").Caption = clGlobal._TL(1443)
                Me.Label1.Text = clGlobal._TL(1444)
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Both dates default to today, so the first loadPay(False) from Load lists only today's
    ''' payments. loadPay with dates requested passes them to Selectdates.
    ''' </summary>
    Dim dtStart As Date = Now.Date
    Dim dtEnd As Date = Now.Date
    ''' <summary>
    ''' When nonzero, loadPay lists all payments of this customer instead of the date range and
    ''' hides btSearch. A caller can set it before the form loads.
    ''' </summary>
    Public cCustomerid As Long = 0
    ''' <summary>
    ''' Ids of rows removed by btDelete_Click. The database rows are deleted only when SavePay runs,
    ''' and the list is cleared only after all of those deletes succeed.
    ''' </summary>
    Dim lstPaymentToDelete As New List(Of Long)
    ''' <summary>
    ''' Stays False until Load has finished its setup. loadPay and
    ''' cbInvoiceGroup_SelectedIndexChanged check it, so events raised while Load fills cbType and
    ''' cbInvoiceGroup do not query early.
    ''' </summary>
    Dim blnLoaded As Boolean = False
    Dim cm As New clCommon
    ''' <summary>
    ''' Adds one checkable btMethods menu item for each pay method with a non-empty description,
    ''' restoring its check state from the register under this form's name and the description, with
    ''' "1" as the default. The item's Tag holds the method id, which loadPay turns into fldmethod
    ''' conditions. The same id and description go into cbMethods, which SavePay searches to turn a
    ''' grid description back into an id.
    ''' </summary>
    Private Sub SetMethods()
        Dim strName As String
        Dim blnChecked As Boolean
        Try
            For Each payment As clsLibrary.lstItem In clGlobal.PayMethodes
                strName = payment.GetDescription
                If strName.Length > 0 Then
                    Me.Methods = New ToolStripMenuItem(strName)
                    Me.Methods.CheckOnClick = True
                    blnChecked = cm.GetRegister(Me.Name, payment.GetDescription, CStr(1))
                    Me.Methods.Checked = blnChecked
                    Me.Methods.Tag = payment.GetID
                    Me.btMethods.DropDownItems.Add(Me.Methods)
                    AddHandler Methods.Click, AddressOf MethodsChanged
                    Me.cbMethods.Items.Add(New clsLibrary.lstItem(payment.GetID, payment.GetDescription, "", 0))
                End If
            Next
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Stores the new check state under the item's text. The grid is not reloaded here, so the
    ''' method filter takes effect on the next loadPay, for example via btSearch.
    ''' </summary>
    Private Sub MethodsChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Methods.Click
        Dim blnCheck As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        cm.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, CStr(blnCheck))
    End Sub
    ''' <summary>
    ''' Runs once at Load over columns 1 through the second-to-last. Each column visible at that
    ''' moment gets a checkable btColumn menu item whose Tag is the column index, and its visibility
    ''' is set from the state saved under its caption, default "1". A column that is already hidden
    ''' gets no item, and its saved state is forced to 0, so SetColumn keeps it hidden on every
    ''' reload.
    ''' </summary>
    Private Sub setMenu()
        Dim intLoop As Integer = 0
        Dim blnSave As Boolean
        For intLoop = 1 To Me.vs.Cols.Count - 2
            If DirectCast(Me.vs.Cols(intLoop), C1.Win.C1FlexGrid.Column).Visible = True Then
                Me.column = New ToolStripMenuItem(Me.vs.Cols.Item(intLoop).Caption)
                Me.column.CheckOnClick = True
                blnSave = cm.GetRegister(Me.Name, Me.vs.Cols.Item(intLoop).Caption, CStr(1))
                Me.column.Checked = blnSave
                DirectCast(Me.vs.Cols(intLoop), C1.Win.C1FlexGrid.Column).Visible = blnSave
                Me.column.Tag = intLoop
                Me.btColumn.DropDownItems.Add(Me.column)
                AddHandler Me.column.Click, AddressOf ColumnChanged
            Else
                cm.SaveRegister(Me.Name, Me.vs.Cols.Item(intLoop).Caption, CStr(0))
            End If
        Next
    End Sub
    ''' <summary>
    ''' Called at the start of each loadPay to reapply the saved visibility of columns 1 through the
    ''' second-to-last, keyed by caption. The result therefore matches what setMenu and
    ''' ColumnChanged stored.
    ''' </summary>
    Private Sub SetColumn()
        Dim intLoop As Integer = 0
        Dim blnSave As Boolean
        For intLoop = 1 To Me.vs.Cols.Count - 2
            blnSave = cm.GetRegister(Me.Name, Me.vs.Cols.Item(intLoop).Caption, CStr(1))
            DirectCast(Me.vs.Cols(intLoop), C1.Win.C1FlexGrid.Column).Visible = blnSave
        Next
    End Sub
    ''' <summary>
    ''' Tag holds the column index set in setMenu, so the grid column is toggled directly. The state
    ''' is saved under the menu text, which equals the caption that SetColumn looks up.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim blnCheck As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        Me.vs.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = blnCheck
        cm.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, CStr(blnCheck))
    End Sub
    ''' <summary>
    ''' Writes the grid back in two passes on one connection. First, all visible data rows go out as
    ''' a single multi-row REPLACE INTO, so existing ids are overwritten; then each id queued in
    ''' lstPaymentToDelete is deleted. The connection is opened before the Try, so a failure to open
    ''' reaches the caller. Later failures also reach the caller after Finally closes the recordset
    ''' and connection, leaving lstPaymentToDelete filled.
    ''' </summary>
    Private Sub SavePay()
        Dim cnn As ADODB.Connection
        Dim rs As ADODB.Recordset = Nothing
        Dim strSql As String = ""
        Dim strSqlExecute As String
        Dim intLoop As Integer = 0
        Dim lPayID As Long
        Dim lInvoiceID As Long
        Dim lMethods As Integer
        Dim dtDate As Date
        Dim dSum As Double

        Dim intExport As Integer
        Dim lCustomerID As Long
        Dim lReservationID As Long
        Dim strInfo As String
        Dim lUserID As Long
        Dim lTerminal As Long

        cnn = MySQL.open("", "", "", "", True)
        Try
        For intLoop = 1 To Me.vs.Rows.Count - 1
            ' Node rows, such as the subtotal rows that loadPay adds, carry no payment and are
            ' skipped. Hidden rows are skipped as well.
            If Me.vs.Rows.item(intLoop).IsNode = False Then
                lPayID = Me.vs.Item(intLoop, "id")
                If CType(Me.vs.Rows.Item(intLoop), C1.Win.C1FlexGrid.Row).Visible = True Then
                    ' The method cell holds a description chosen from the ComboList. It is matched
                    ' against cbMethods to get the id, and a description with no match is saved as
                    ' method 0.
                    lMethods = 0
                    Dim strMethod As String = CStr(Me.vs.Item(intLoop, "method"))
                    For Each item As clsLibrary.lstItem In Me.cbMethods.Items
                        If item.GetDescription = strMethod Then
                            lMethods = item.GetID
                            Exit For
                        End If
                    Next
                    dtDate = Me.vs.Item(intLoop, "date")
                    dSum = Me.vs.Item(intLoop, "sum")
                    intExport = 0
                    If CType(Me.vs.Item(intLoop, "export"), Boolean) Then intExport = 1
                    strInfo = Me.vs.Item(intLoop, "info")
                    ' The link cells hold lstItem objects set by loadPay or vs_CellButtonClick. An
                    ' empty cell stores id 0.
                    lInvoiceID = 0
                    Dim invoice As clsLibrary.lstItem = Me.vs.Item(intLoop, "invoiceid")
                    If Not IsNothing(invoice) Then lInvoiceID = invoice.GetID
                    lCustomerID = 0
                    Dim customer As clsLibrary.lstItem = Me.vs.Item(intLoop, "customer")
                    If Not IsNothing(customer) Then lCustomerID = customer.GetID
                    lReservationID = 0
                    Dim reservation As clsLibrary.lstItem = Me.vs.Item(intLoop, "reservationid")
                    If Not IsNothing(reservation) Then lReservationID = reservation.GetID
                    lUserID = 0
                    Dim user As clsLibrary.lstItem = Me.vs.Item(intLoop, "userid")
                    If Not IsNothing(user) Then lUserID = user.GetID
                    lTerminal = Me.vs.Item(intLoop, "terminal")
                    ' Each row adds one parenthesised value tuple, separated from the previous one
                    ' by a comma, in the same column order as the REPLACE list below. For example,
                    ' a row with id 15, no invoice and sum 12.5 starts "(15,0,12.5,".
                    If strSql.Length > 0 Then strSql &= ","
                    strSql &= "(" & CStr(lPayID)
                    strSql &= "," & CStr(lInvoiceID)
                    ' Str always writes a period as the decimal separator whatever the culture,
                    ' plus a leading space for non-negative values, which Trim removes: 12.5
                    ' becomes " 12.5" and then "12.5".
                    strSql &= "," & Trim(Str(dSum))
                    ' Backslashes are doubled before quotes are escaped, so the text a'b is
                    ' written as 'a\'b' inside the SQL literal. In the reverse order, the
                    ' backslash added for the quote would itself be doubled.
                    strSql &= ",'" & strInfo.Replace("\", "\\").Replace("'", "\'") & "'"
                    strSql &= "," & CStr(lMethods)
                    ' The date is written with its time of day, so flddatetime keeps its time on
                    ' save.
                    strSql &= ",'" & Format(dtDate, "yyyy-MM-dd HH:mm:ss") & "'"
                    strSql &= "," & CStr(lUserID)
                    strSql &= "," & CStr(lTerminal)
                    strSql &= "," & CStr(lCustomerID)
                    strSql &= "," & CStr(lReservationID)
                    strSql &= "," & CStr(intExport) & ")"
                End If
            End If
        Next
        ' With no visible data rows nothing is replaced, but the delete pass still runs.
        If strSql.Length > 0 Then
            strSql = " replace into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport) values " & strSql & ";"
            cnn.Execute(strSql)
        End If
        ' For each queued id, the current row is read first so that a REPLACE statement able to
        ' restore it can be recorded in tblerrors under 'delete payment' after the DELETE. If the
        ' id is no longer in the table, the logged text is only the statement prefix and invoiceid
        ' stays 0.
        For Each payid As Long In Me.lstPaymentToDelete
            Dim invoiceid As Long = 0
            strSql = "select * from tblinvoicepayment where fldid = " & CStr(payid) & ";"
            strSqlExecute = "replace into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values("
            rs = New ADODB.Recordset
            rs.Open(strSql, cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                invoiceid = rs.Fields("fldinvoiceid").Value
                strSqlExecute &= rs.Fields("fldid").Value
                strSqlExecute &= "," & rs.Fields("fldinvoiceid").Value
                Dim dsumInvoice As Double = rs.Fields("fldsum").Value
                strSqlExecute &= "," & Trim(Str(dsumInvoice))
                Dim strText As String = rs.Fields("fldinfo").Value
                strSqlExecute &= ",'" & strText.Replace("\", "\\").Replace("'", "\'") & "'"
                strSqlExecute &= "," & rs.Fields("fldmethod").Value
                strSqlExecute &= ",'" & rs.Fields("flddatetime").Value & "'"
                strSqlExecute &= "," & rs.Fields("flduserid").Value
                strSqlExecute &= "," & rs.Fields("fldterminal").Value
                strSqlExecute &= "," & rs.Fields("fldcustomerid").Value
                strSqlExecute &= "," & rs.Fields("fldreservationid").Value
                strSqlExecute &= "," & rs.Fields("fldexport").Value & ");"
            End If
            rs.Close()
            strSql = ""
            cnn.Execute(" DELETE FROM tblinvoicepayment WHERE fldid = " & CStr(payid) & ";")
            strSql = "insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'delete payment','" & strSqlExecute.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "'," & clGlobal.CurrentUser & ");"
            cnn.Execute(strSql)
            ' Deleting a payment that was linked to an invoice resets that invoice's fldpayed to
            ' 0.
            If invoiceid > 0 Then
                cnn.Execute("update tblinvoice set fldpayed = 0 where fldinvoiceid = " & CStr(invoiceid) & ";")
            End If
        Next
        ' Reached only when every delete succeeded; an exception leaves the ids queued for the
        ' next save.
        Me.lstPaymentToDelete.Clear()
        Finally
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            MySQL.Close(cnn)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid from tblinvoicepayment. With lGetDates True it first calls Selectdates
    ''' with dtStart and dtEnd and reloads only if that returns True; with False it reuses the
    ''' current dates. It returns at once until Load has set blnLoaded. Errors go to Errorhandler,
    ''' and Finally closes the recordset and connection and restores Redraw, so the grid repaints
    ''' even after a failure.
    ''' </summary>
    Public Sub loadPay(Optional ByVal lGetDates As Boolean = True)
        Dim cnn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Dim intRecord As Integer
        Dim strSql As String
        Dim strMethods As String
        Dim strCombo As String
        If blnLoaded = False Then Exit Sub
        Dim dto As JalveRix.clCommon
        Dim mnuItem As ToolStripMenuItem

        Dim blnDataPresent As Boolean = True

        Try
            If lGetDates Then
                dto = New JalveRix.clCommon
                blnDataPresent = dto.Selectdates(dtStart, dtEnd)
            End If

            If blnDataPresent Then
                Me.vs.Redraw = False

                ' Rows 1 to the end are cleared in every column, keeping header row 0. When only
                ' the header exists there is nothing to clear.
                If vs.Rows.Count > 1 Then vs.Clear(ClearFlags.All, 1, 0, Me.vs.Rows.Count - 1, Me.vs.Cols.Count - 1)

                'IMPORT REGISTER SETUP
                SetColumn()

                'SET METHOD COMBOLIST
                strCombo = ""
                ' The ComboList is all pay method descriptions joined with pipes; for example, two
                ' methods A and B give "A|B". SavePay maps the chosen text back through cbMethods.
                For Each item As clsLibrary.lstItem In clGlobal.PayMethodes
                    If strCombo.Length > 0 Then strCombo &= "|"
                    strCombo &= item.GetDescription
                Next
                Me.vs.Cols.Item("method").ComboList = strCombo

                ' "..." gives these cells an ellipsis button that raises vs_CellButtonClick, where
                ' the linked record is picked.
                Me.vs.Cols.Item("customer").ComboList = "..."
                Me.vs.Cols.Item("invoiceid").ComboList = "..."
                Me.vs.Cols.Item("reservationid").ComboList = "..."
                Me.vs.Cols.Item("export").DataType = GetType(Boolean)

                cnn = MySQL.open("", "", "", "", True)
                Me.vs.Redraw = False

                ' Subtotal rows from the previous load are removed before new ones are added, and
                ' the outline tree is drawn in column 1.
                Me.vs.Tree.Column = 1
                Me.vs.Subtotal(AggregateEnum.Clear)

                If dtStart = dtEnd Then
                    Me.txtListDescription.Text = CStr(dtStart)
                Else
                    Me.txtListDescription.Text = CStr(dtStart) & " - " & CStr(dtEnd)
                End If

                strSql = "Select tblinvoicepayment.fldid,tblinvoicepayment.fldmethod,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod)as method,"
                strSql &= "tblinvoicepayment.flddatetime,tblinvoicepayment.fldsum,tblinvoicepayment.fldinfo,tblinvoicepayment.fldcustomerid,"
                strSql &= "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 WHERE tblcustomerids.fldcustomerid = tblinvoicepayment.fldcustomerid) as customer,"
                strSql &= "tblinvoicepayment.fldinvoiceid, (select tblinvoice.fldinvoiceyear from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoiceyear,(select tblinvoice.fldinvoicenumber from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoicenumber,"
                strSql &= "tblinvoicepayment.fldreservationid, (select fldyear from tblreservation WHERE tblreservation.fldreservationid = tblinvoicepayment.fldreservationid) as fldyear,(select fldresnr from tblreservation WHERE tblreservation.fldreservationid = tblinvoicepayment.fldreservationid) as fldresnr,"
                strSql &= "tblinvoicepayment.flduserid, (select fldusername from tblusers where tblusers.flduserid = tblinvoicepayment.flduserid) as username,tblinvoicepayment.fldterminal,tblinvoicepayment.fldexport,"
                strSql &= "(select fldsectionname from tblsections where fldsectionid = (select fldsectionid from tblreservationobjects where tblreservationobjects.fldreservationid = tblinvoicepayment.fldreservationid limit 1) limit 1) as section"
                strSql &= " from tblinvoicepayment "

                ' A customer filter replaces the date range completely, so all of that customer's
                ' payments appear regardless of date.
                If Me.cCustomerid <> 0 Then
                    strSql &= " WHERE tblinvoicepayment.fldcustomerid = " & CStr(Me.cCustomerid) & " "
                    Me.btSearch.Visible = False
                Else
                    ' The end bound is the day after dtEnd with a strict less-than, so payments at
                    ' any time on dtEnd are included. With start and end both on day D, the range
                    ' is D 00:00 up to but not including D+1.
                    strSql &= "where flddatetime >= '" & Format(dtStart, "yyyy-MM-dd") & "' AND flddatetime < '" & Format(dtEnd.AddDays(1), "yyyy-MM-dd") & "'"
                End If

                'FILTER PAYMENTS
                If Me.cbType.SelectedIndex = 1 Then
                    ' cbType index 1 keeps payments linked to an invoice, index 2 keeps those
                    ' without one, and index 0 adds no condition.
                    strSql &= " and tblinvoicepayment.fldinvoiceid > 0 "
                ElseIf Me.cbType.SelectedIndex = 2 Then
                    strSql &= " and tblinvoicepayment.fldinvoiceid = 0"
                End If

                ' Index 0 means no group filter; a higher index is used directly as fldgroupid.
                If Me.cbInvoiceGroup.SelectedIndex > 0 Then
                    strSql &= " and tblinvoicepayment.fldinvoiceid in (select fldinvoiceid from tblinvoice where fldgroupid = " & Me.cbInvoiceGroup.SelectedIndex & ") "
                End If

                strMethods = ""

                ' Checked method items are OR-ed by their Tag ids; for example, tags 1 and 3 give
                ' " AND (fldmethod = 1 OR fldmethod = 3)". With nothing checked, no method
                ' condition is added and every method is listed.
                For Each mnuItem In btMethods.DropDownItems
                    If mnuItem.Checked = True Then
                        If strMethods.Length > 0 Then strMethods &= " OR "
                        strMethods += "fldmethod = " & mnuItem.Tag
                    End If
                Next

                If strMethods.Length > 0 Then strMethods = " AND (" & strMethods & ")"
                strSql &= strMethods
                strSql &= " ORDER BY fldmethod,flddatetime,fldsum;"

                rs = New ADODB.Recordset
                rs.Open(strSql, cnn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Me.vs.Redraw = False

                ' The grid gets one header row plus one row per record, and rows are then filled
                ' from index 1 in query order.
                Me.vs.Rows.Count = rs.RecordCount + 1

                intRecord = 1


                While Not rs.EOF
                    Me.vs.Item(intRecord, "id") = rs.Fields("fldid").Value
                    Me.vs.Item(intRecord, "method") = rs.Fields("method").Value
                    Me.vs.Item(intRecord, "date") = rs.Fields("flddatetime").Value
                    ' A NULL sum leaves the cell empty; any other sum is rounded to two decimals.
                    If Not IsDBNull(rs.Fields("fldsum").Value) Then Me.vs.Item(intRecord, "sum") = Math.Round(rs.Fields("fldsum").Value, 2)
                    ' Concatenating with "" turns a DBNull info value into an empty string, which
                    ' SavePay relies on when it calls Replace on it.
                    Me.vs.Item(intRecord, "info") = "" & rs.Fields("fldinfo").Value
                    Me.vs.Item(intRecord, "customerid") = rs.Fields("fldcustomerid").Value
                    ' The customer cell always gets an lstItem, even without a customer name, so
                    ' SavePay writes fldcustomerid back as loaded.
                    Me.vs.Item(intRecord, "customer") = New clsLibrary.lstItem(rs.Fields("fldcustomerid").Value, "" & rs.Fields("customer").Value, "", 0)
                    ' An invoice link is shown only for a non-null, non-zero id, as year, slash
                    ' and number; for example, year Y and number 17 give "Y/ 17". Otherwise the
                    ' cell stays empty and SavePay writes 0.
                    If Not IsDBNull(rs.Fields("fldinvoiceid").Value) AndAlso rs.Fields("fldinvoiceid").Value <> 0 Then Me.vs.Item(intRecord, "invoiceid") = New clsLibrary.lstItem(rs.Fields("fldinvoiceid").Value, rs.Fields("fldinvoiceyear").Value & "/ " & rs.Fields("fldinvoicenumber").Value, "", 0)
                    ' The reservation cell is filled only when a reservation number was found,
                    ' shown as year, comma and number. Without one, SavePay writes
                    ' fldreservationid 0.
                    If Not IsDBNull(rs.Fields("fldresnr").Value) Then Me.vs.Item(intRecord, "reservationid") = New clsLibrary.lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "", 0)
                    If Not IsDBNull(rs.Fields("section").Value) Then Me.vs.Item(intRecord, "section") = rs.Fields("section").Value
                    ' The user cell is filled only when a user name was found; otherwise SavePay
                    ' writes flduserid 0.
                    If Not IsDBNull(rs.Fields("username").Value) Then Me.vs.Item(intRecord, "userid") = New clsLibrary.lstItem(rs.Fields("flduserid").Value, rs.Fields("username").Value, "", 0)
                    Me.vs.Item(intRecord, "export") = rs.Fields("fldexport").Value
                    Me.vs.Item(intRecord, "terminal") = rs.Fields("fldterminal").Value

                    vs.Rows(intRecord).Visible = True
                    intRecord += 1
                    rs.MoveNext()
                End While
                rs.Close()
                ' The first call adds one grand total of column 3 at level 0 over the whole grid.
                ' The second adds a level-1 total of column 3 for each run of equal values in
                ' column 1, with {0} replaced by that value. The captions come from clGlobal._TL
                ' when clGlobal._ML is set.
                Me.vs.Subtotal(AggregateEnum.Sum, 0, -1, 3, IIf(clGlobal._ML, clGlobal._TL(1447), "TOTAAL :"))
                Me.vs.Subtotal(AggregateEnum.Sum, 1, 1, 3, IIf(clGlobal._ML, clGlobal._TL(1448), "Totaal voor ") & "{0}")
                Me.vs.AutoSizeCols(1)
                MySQL.Close(cnn)

            End If

        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If cnn IsNot Nothing Then MySQL.Close(cnn)
            Me.vs.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Calls loadPay with dates requested, so Selectdates runs before the reload.
    ''' </summary>
    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        loadPay()
    End Sub

    ''' <summary>
    ''' Passes the window state and ToolStrip1 to cm.MergeToolbar on every client size change.
    ''' FormClosing reverts any merge of ToolStrip1 into the main form's toolstrip.
    ''' </summary>
    Private Sub frmListingPayements_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListingPayements_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' The order matters. Translate runs before setMenu so the translated captions become the
    ''' register keys and menu texts. The reservation column is shown or hidden before setMenu so
    ''' that decision is saved. SetMethods fills btMethods and cbMethods before loadPay reads them,
    ''' and blnLoaded is set last so the cbType assignment below does not load with half-built
    ''' menus.
    ''' </summary>
    Private Sub frmListingPayements_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cnn As ADODB.Connection
        If clGlobal.VIRTUAL Then
            Me.btPreview.Visible = False
        End If
        Translate()

        ' Subtotal0 styles the grand total row and Subtotal1 the per-group rows that loadPay adds.
        ' Subtotal2 and Subtotal3 are styled, but loadPay uses only levels 0 and 1.
        Me.vs.Styles(CellStyleEnum.Subtotal0).BackColor = Color.Black
        Me.vs.Styles(CellStyleEnum.Subtotal0).ForeColor = Color.White
        Me.vs.Styles(CellStyleEnum.Subtotal0).Font = New Font(Me.vs.Font, FontStyle.Bold)

        Me.vs.Styles(CellStyleEnum.Subtotal1).BackColor = Color.Yellow
        Me.vs.Styles(CellStyleEnum.Subtotal1).ForeColor = Color.DarkBlue

        Me.vs.Styles(CellStyleEnum.Subtotal2).BackColor = Color.DarkRed
        Me.vs.Styles(CellStyleEnum.Subtotal2).ForeColor = Color.White

        Me.vs.Styles(CellStyleEnum.Subtotal3).BackColor = Color.LightBlue
        Me.vs.Styles(CellStyleEnum.Subtotal3).ForeColor = Color.Black

        Me.vs.AutoSizeCols(1)

        Me.btReservation.Visible = clGlobal.ST1(2)
        Me.vs.Cols.Item("reservationid").Visible = clGlobal.ST1(2)

        'IMPORT REGISTER SETUP
        setMenu()
        SetMethods()

        ' This raises cbType_SelectedIndexChanged, whose loadPay call returns at once because
        ' blnLoaded is still False.
        Me.cbType.SelectedIndex = 0
        Me.txtType.Text = Me.cbType.Text
        cnn = MySQL.open("", "", "", "", True)
        cm.getInvoiceGroups(cnn, Me.cbInvoiceGroup)
        MySQL.Close(cnn)
        Me.blnLoaded = True
        ' False skips Selectdates, so the first list shows today's payments or, when cCustomerid
        ' is set, that customer's payments.
        loadPay(False)
    End Sub

    ''' <summary>
    ''' Saves and then reloads without asking for dates. If SavePay throws, the error is reported
    ''' and the reload is skipped, so the grid keeps the unsaved edits.
    ''' </summary>
    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            Me.SavePay()
            loadPay(False)
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only edits in column 12 are handled: the payment id and the new value are logged to
    ''' tblerrors under 'change export status'. The payment itself is not updated here; the value
    ''' reaches tblinvoicepayment only through SavePay.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As RowColEventArgs) Handles vs.AfterEdit
        Dim cnn As ADODB.Connection
        Dim strMessage As String
        Dim strSql As String

        If e.Col = 12 Then
            cnn = MySQL.open("", "", "", "", True)
            strMessage = "payid = " & Me.vs.Item(e.Row, "id") & vbCrLf & "Nieuwe status : " & Me.vs.Item(e.Row, e.Col)

            strSql = "insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'change export status','" & strMessage.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "'," & clGlobal.CurrentUser & ");"
            cnn.Execute(strSql)
            MySQL.Close(cnn)

        End If

    End Sub

    ''' <summary>
    ''' Handles the ellipsis buttons. Each case opens a picker and stores the result as an lstItem
    ''' in the cell, which SavePay reads back by id.
    ''' </summary>
    Private Sub vs_CellButtonClick(sender As Object, e As RowColEventArgs) Handles vs.CellButtonClick
        With Me.vs.Cols(e.Col).Name

            Select Case .ToString

                Case "customer"

                    ' The customer can be picked only when the row has neither an invoice nor a
                    ' reservation; otherwise a warning is shown and nothing changes. A chosen id
                    ' also updates the customerid column.
                    Dim ResID As clsLibrary.lstItem = Me.vs.Item(e.Row, "invoiceid")
                    If IsNothing(ResID) Then
                        Dim resCustomer As clsLibrary.lstItem = Me.vs.Item(e.Row, "reservationid")
                        If IsNothing(resCustomer) Then

                            Dim cCustomer As New clCommon
                            Dim lCustomerid = cCustomer.GetCustomerID(clGlobal.enCustomerType.Common, "")
                            ' A result of 0 means no customer was chosen, and the row stays
                            ' unchanged.
                            If lCustomerid <> 0 Then
                                Dim cnn As ADODB.Connection = MySQL.open("", "", "", "", True)
                                Me.vs.Item(e.Row, e.Col) = New clsLibrary.lstItem(lCustomerid, cCustomer.GetCustomerName(cnn, lCustomerid), "", 0)
                                Me.vs.Item(e.Row, "customerid") = lCustomerid
                                MySQL.Close(cnn)
                            End If
                        Else
                            MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1449), "Voor een betaling waarvan de reservering gekend is, kan de klant niet meer gewijzigd worden."), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Else
                        MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1450), "Voor een betaling waarvan de factuur gekend is, kan de klant niet meer gewijzigd worden."), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                Case "invoiceid"

                    ' Invoice selection needs a customer, and the row's reservation id, or 0
                    ' without one, is passed along. A returned 0 clears the invoice link, so
                    ' SavePay will write fldinvoiceid 0.
                    Dim Customer As clsLibrary.lstItem = Me.vs.Item(e.Row, "customer")
                    If Not IsNothing(Customer) Then
                        Dim proc As New Procedures
                        Dim lReservationid As Long = 0
                        Dim reservation As clsLibrary.lstItem = Me.vs.Item(e.Row, "reservationid")
                        If Not IsNothing(reservation) Then lReservationid = reservation.GetID

                        Dim invoiceid = proc.SelectInvoice(Customer.GetID, lReservationid)

                        If invoiceid = 0 Then
                            Me.vs.Item(e.Row, e.Col) = Nothing
                        Else
                            Dim cm As New clCommon
                            Dim cnn = MySQL.open("", "", "", "", True)
                            Me.vs.Item(e.Row, e.Col) = New clsLibrary.lstItem(invoiceid, cm.GetInvoiceDescription(cnn, invoiceid, False, 0), "", 0)
                            MySQL.Close(cnn)
                        End If
                    Else
                        MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1451), "Klant moet gekend zijn om een factuur te kunnen selecteren."), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If


                Case "reservationid"

                    ' Reservation selection also needs a customer. Only a positive result replaces
                    ' the cell, so a picker returning 0 keeps the old link.
                    Dim Customer As clsLibrary.lstItem = Me.vs.Item(e.Row, "customer")
                    If Not IsNothing(Customer) Then
                        Dim invoice As clsLibrary.lstItem = Me.vs.Item(e.Row, "invoiceid")
                        Dim proc As New Procedures
                        Dim reservationid = proc.SelectReservation(Customer.GetID, 0, clGlobal.ResStatus.Onbepaald, True)
                        If reservationid > 0 Then
                            Dim cm As New clCommon
                            Dim cnn = MySQL.open("", "", "", "", True)
                            Me.vs.Item(e.Row, "reservationid") = New clsLibrary.lstItem(reservationid, cm.getReservationDescription(cnn, reservationid, False), "", 0)
                            MySQL.Close(cnn)
                        End If
                    Else
                        MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1452), "Klant moet gekend zijn om een reservering te kunnen selecteren."), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If

                ' A result of 0 leaves the user cell unchanged.
                Case "userid"

                    Dim cm As New clCommon
                    Dim userid As Integer = cm.SelectUser()
                    If userid <> 0 Then
                        Dim cnn = MySQL.open("", "", "", "", True)
                        Me.vs.Item(e.Row, e.Col) = New clsLibrary.lstItem(userid, cm.GetUserName(cnn, userid), "", 0)
                        MySQL.Close(cnn)
                    End If

            End Select
        End With
    End Sub

    ''' <summary>
    ''' Only queues the deletion: the row leaves the grid at once, but tblinvoicepayment changes
    ''' only when SavePay runs, so closing without saving keeps the payment. Subtotal node rows and
    ''' row 0 are ignored. A row whose id is not numeric is removed from the grid without being
    ''' queued.
    ''' </summary>
    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Try
            'DELETE PAYMENT
            If CType(Me.vs.Row, Integer) > 0 Then
                If Not CType(Me.vs.Rows(Me.vs.Row), C1.Win.C1FlexGrid.Row).IsNode Then
                    If MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1453), "Betaling verwijderen?"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                        If IsNumeric(Me.vs.Item(Me.vs.Row, "id")) Then
                            Dim lPaymentID As Long = Me.vs.Item(Me.vs.Row, "id")
                            Me.lstPaymentToDelete.Add(lPaymentID)
                        End If
                        Me.vs.RemoveItem(Me.vs.Row)
                    End If
                End If
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        p.PrintFlex(Me.vs, clGlobal.Mainform, PrintGridFlags.None, False, Me.Text & " ==> " & Me.txtListDescription.Text, True)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim p As New clPrintPreview
        p.PrintFlex(Me.vs, clGlobal.Mainform, PrintGridFlags.None, True, Me.Text & " ==> " & Me.txtListDescription.Text, True)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim p As New clCommon
        p.SaveExcel(Me.vs, Me.Text, IIf(clGlobal._ML, clGlobal._TL(1454), "Betalingen"))
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim p As New clPrintPreview
        p.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Opens the invoice linked to the current data row; node rows and rows without an invoice link
    ''' do nothing.
    ''' </summary>
    Private Sub btInvoice_Click(sender As Object, e As EventArgs) Handles btInvoice.Click
        Try
            If Me.vs.Row > 0 Then
                If Not Me.vs.Rows(Me.vs.Row).IsNode Then
                    Dim invoiceid As clsLibrary.lstItem = Me.vs.Item(Me.vs.Row, "invoiceid")
                    If Not IsNothing(invoiceid) Then
                        Dim cnn As ADODB.Connection = MySQL.open("", "", "", "", True)
                        clGlobal.Mainform.ShowInvoice(cnn, invoiceid.GetID)
                        MySQL.Close(cnn)
                    End If
                End If
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer of the current data row; node rows and rows without a customer item do
    ''' nothing.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            If Me.vs.Row > 0 Then
                If Not Me.vs.Rows(Me.vs.Row).IsNode Then
                    Dim customer As clsLibrary.lstItem = Me.vs.Item(Me.vs.Row, "customer")
                    If Not IsNothing(customer) Then
                        Dim cnn As ADODB.Connection = MySQL.open("", "", "", "", True)
                        clGlobal.Mainform.Showcustomer(cnn, customer.GetID)
                        MySQL.Close(cnn)
                    End If
                End If
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the linked reservation of the current data row without opening a connection here; rows
    ''' without a reservation link do nothing.
    ''' </summary>
    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            If Me.vs.Row > 0 Then
                If Not Me.vs.Rows(Me.vs.Row).IsNode Then
                    Dim reservation As clsLibrary.lstItem = Me.vs.Item(Me.vs.Row, "reservationid")
                    If Not IsNothing(reservation) Then
                        clGlobal.Mainform.Showreservation(reservation.GetID)
                    End If
                End If
            End If
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs)
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs)
        Me.SavePay()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Calls PayRegistration with zero ids. The grid is not reloaded here, so a new payment appears
    ''' after the next search or save.
    ''' </summary>
    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        Try
            Dim proc As New Procedures
            proc.PayRegistration(0, 0, 0, 0)
        Catch ex As Exception
            MySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each type change reloads with the current dates; during Load the call returns early inside
    ''' loadPay.
    ''' </summary>
    Private Sub cbType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbType.SelectedIndexChanged
        loadPay(False)
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The null-conditional leaves selectedtext as Nothing when SelectFromList returns Nothing, so
    ''' an empty choice changes nothing. Setting SelectedItem raises cbType_SelectedIndexChanged,
    ''' which reloads when the index actually changes.
    ''' </summary>
    Private Sub btSelectType_Click(sender As Object, e As EventArgs) Handles btSelectType.Click
        Dim selectedtext = cm.SelectFromList(Me.cbType)?.ToString
        If Not IsNothing(selectedtext) Then
            Me.txtType.Text = selectedtext
            Me.cbType.SelectedItem = selectedtext
        End If
    End Sub

    ''' <summary>
    ''' The blnLoaded check stops getInvoiceGroups, which fills this combo during Load, from
    ''' triggering an early query.
    ''' </summary>
    Private Sub cbInvoiceGroup_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbInvoiceGroup.SelectedIndexChanged
        If blnLoaded Then
            loadPay(False)
        End If
    End Sub
End Class
