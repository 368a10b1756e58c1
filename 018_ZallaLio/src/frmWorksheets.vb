' Shows worksheets from tblsheet in a tree grouped by customer and then by year, lets the user
' edit one sheet's time rows and product rows, and turns unbilled sheets into invoice detail
' lines. loadsheets fills the tree through LoadSheet. Selecting a sheet leaf runs GetSheet, which
' fills the header fields and both grids and then locks or unlocks them through BlockSheet
' depending on the invoice id. SaveSheet writes the header and then deletes and reinserts every
' item row. CreateInvoice picks an existing invoice or makes a new one and calls
' SheetDetailToInvoice for each sheet, which writes the detail lines and stamps the sheet with the
' invoice id. The fields CurrentSheet, SheetCustomer, CurrentInvoice, blnNewsheet and blnloading
' carry the state of the displayed sheet between these steps.
Imports ADODB
Imports JalveRix
Public Class frmWorksheets

    ''' <summary>
    ''' Filter used by loadsheets. unchecked adds no condition, yes keeps sheets whose fldinvoiceid
    ''' is not 0, and no keeps sheets whose fldinvoiceid is 0.
    ''' </summary>
    Public Enum Invoiced
        [unchecked] = 0
        yes = 1
        no = 2
    End Enum
    ''' <summary>
    ''' Customer of the sheet on screen. GetSheet, NewSheet and the customer-change menu set it, and
    ''' SaveSheet writes it to fldcustomerid. A value above 0 makes btCustomer visible after a sheet
    ''' is selected.
    ''' </summary>
    Public SheetCustomer As Long = 0
    Public NotInvoiced As Boolean = False
    Private mysql As New clMySQL
    ''' <summary>
    ''' Id of the displayed sheet. 0 means it is not yet in the database, so SaveSheet inserts
    ''' instead of updating, and the delete, invoice and document actions refuse to run.
    ''' </summary>
    Private CurrentSheet As Long = 0
    ''' <summary>
    ''' User id written to flduserid. It is taken from the record when a sheet is loaded, and it is
    ''' set to CurrentUser for new and duplicated sheets.
    ''' </summary>
    Private CurrentSheetUser As Long = 0
    ''' <summary>
    ''' Customer filter passed to loadsheets, where 0 means all customers. NewSheet also uses it as
    ''' the default customer, and Createinvoices uses it to choose between billing one customer and
    ''' billing every customer.
    ''' </summary>
    Private CurrentCustomer As Long = 0
    ''' <summary>
    ''' fldinvoiceid of the displayed sheet. A non-zero value makes GetSheet lock the form and makes
    ''' SaveSheet refuse to save.
    ''' </summary>
    Private CurrentInvoice As Long = 0
    ''' <summary>
    ''' Date of the sheet. Only the insert in SaveSheet writes it, because the update statement
    ''' leaves flddate alone. btCalendar can change it until the first save disables that button.
    ''' </summary>
    Private CurrentDate As Date = Now.Date
    Private CM As New clCommon
    ''' <summary>
    ''' Customer filter used to rebuild the tree after a delete. The add-to-last-invoice menu also
    ''' requires it to be above 0.
    ''' </summary>
    Public fromCustomer As Long = 0
    ''' <summary>
    ''' True while the form holds nothing the user has entered, and SaveSheet refuses to save while
    ''' it is True. Edits to either grid, the internal text, added products or comments, a customer
    ''' change and a successful GetSheet all set it to False.
    ''' </summary>
    Private blnNewsheet As Boolean = True
    ''' <summary>
    ''' True only while GetSheet runs, so that assigning dtinvoicefrom there does not fire
    ''' ChangeMonthText and rewrite the product descriptions.
    ''' </summary>
    Private blnloading As Boolean = False
    ''' <summary>
    ''' Appends one tree leaf per matching sheet and never clears the tree first, so a caller that
    ''' reloads must clear tvSheet.Nodes beforehand, as btDelete does. Sheets with fldcustomerid 0
    ''' are always left out. Any error goes to the error handler and stops the load partway through.
    ''' </summary>
    Public Sub loadsheets(ByVal dbconn As ADODB.Connection, ByVal lSheetCustomer As Long, Optional ByVal lInvoiced As Invoiced = Invoiced.unchecked)
        Try
            Dim rs As New ADODB.Recordset
            Dim sql As String
            ' cname is the name of the customer's contact with fldindex 0. It becomes the text of
            ' the customer node and is also the first sort key.
            sql = " SELECT tblsheet.fldsheetid,tblsheet.fldcustomerid,tblsheet.flddate,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblsheet.fldcustomerid and tblcustomercontacts.fldindex = 0) as cname from tblsheet where fldcustomerid <> 0 "
            CurrentCustomer = lSheetCustomer
            ' Only a positive customer id narrows the list. 0 lists the sheets of every customer.
            If CurrentCustomer > 0 Then
                sql &= " and tblsheet.fldcustomerid = " & CurrentCustomer
            End If
            ' Choosing the no-invoice filter also shows ToolStripSeparator5 and hides lblOpen. The
            ' unchecked value changes neither the query nor the controls.
            Select Case lInvoiced
                Case Invoiced.yes
                    sql &= " AND tblsheet.fldinvoiceid <> 0 "
                Case Invoiced.no
                    sql &= " AND tblsheet.fldinvoiceid = 0 "
                    ToolStripSeparator5.Visible = True
                    lblOpen.Visible = False
            End Select
            ' Sorting by name, then date, then id means that within each customer and year node
            ' the leaves are added in date order, with ties broken by id.
            sql &= " ORDER BY cname,flddate,fldsheetid;"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF

                LoadSheet(CLng(rs.Fields("fldcustomerid").Value), CStr(rs.Fields("cname").Value), CDate(rs.Fields("flddate").Value), CLng(rs.Fields("fldsheetid").Value))

                rs.MoveNext()
            Loop
            rs.Close()
            ' The caption is reset on every call, and the customer name is appended only when the
            ' list is filtered to one customer.
            Text = IIf(_ML, _TL(875), "Rapporten")
            If CurrentCustomer > 0 Then
                Text &= "  (" & CM.GetCustomerName(dbconn, CurrentCustomer) & ")"
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Places one sheet in the three-level tree and returns its leaf. Node keys are "C" plus the
    ''' customer id, "Y" plus the year, and "S" plus the sheet id. Missing customer and year nodes
    ''' are created first. For example, customer 12 and sheet 345 become C12, then Y followed by the
    ''' year, then S345. The leaf is added without checking whether it already exists, so a second
    ''' call with the same sheet adds a second node.
    ''' </summary>
    Private Function LoadSheet(ByVal lcustomerid As Long, ByVal lCName As String, ByVal lDate As Date, ByVal lsheetID As Long) As TreeNode
        Dim lkeycustomer As String = "C" & lcustomerid
        If tvSheet.Nodes.IndexOfKey(lkeycustomer) = -1 Then
            tvSheet.Nodes.Add(lkeycustomer, lCName)
        End If
        Dim lkeyYear As String = "Y" & lDate.Year
        ' Year nodes are looked up under their customer, so the same year appears once for each
        ' customer.
        If tvSheet.Nodes(lkeycustomer).Nodes.IndexOfKey(lkeyYear) = -1 Then
            tvSheet.Nodes(lkeycustomer).Nodes.Add(lkeyYear, lDate.Year)
        End If

        Dim lkeysheet As String = "S" & lsheetID
        Dim tmpNode As TreeNode
        ' The leaf text is the sheet id, a '#', and the date written as eight digits in year,
        ' month, day order.
        tmpNode = tvSheet.Nodes(lkeycustomer).Nodes(lkeyYear).Nodes.Add(lkeysheet, lsheetID & "#" & Format(lDate, "yyyyMMdd"))
        Return tmpNode
    End Function
    ''' <summary>
    ''' The first letter of the node key tells the node's kind. Only an "S" leaf loads a sheet,
    ''' using a connection opened just for that load. A customer node, a year node or any key
    ''' shorter than two characters clears the form through NewSheet(True) instead.
    ''' </summary>
    Private Sub tvSheet_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles tvSheet.AfterSelect
        Try
            ' btCustomer is hidden first and is shown again only when the loaded sheet has a
            ' customer.
            btCustomer.Visible = False
            Dim lkey As String = ""
            Dim lSheetID As Long = 0
            lkey = tvSheet.SelectedNode.Name
            If lkey.Length > 1 Then
                If lkey.Substring(0, 1) = "S" Then
                    ' A key such as "S345" yields sheet id 345.
                    lSheetID = CLng(lkey.Substring(1))
                End If
            End If
            If lSheetID > 0 Then
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open()
                GetSheet(dbconn, lSheetID)
                mysql.Close(dbconn)
                If SheetCustomer > 0 Then
                    btCustomer.Visible = True
                End If
            Else
                NewSheet(True)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares a copy of the displayed sheet. The product grid and SheetCustomer are kept, while
    ''' the time rows, internal text and id are cleared and the user and date are reset, so the next
    ''' SaveSheet inserts a new sheet. Unlike NewSheet, it leaves dtinvoicefrom, the edit
    ''' permissions and blnNewsheet as they were, so a sheet loaded by GetSheet can be saved as a
    ''' copy straight away.
    ''' </summary>
    Private Sub duplicate()
        Try
            ' Setting the row count to 1 leaves only the caption row and removes every time entry.
            vsTime.Rows.Count = 1
            txtInternal.Clear()
            txtUser.Clear()
            txtDate.Clear()
            CurrentSheet = 0
            lblCurrentID.Text = "?"
            CurrentSheetUser = CurrentUser
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open()
            txtUser.Text = CM.GetUserName(dbconn, CurrentSheetUser)
            mysql.Close(dbconn)

            ' The copy has no invoice, so it stays editable and SaveSheet will accept it.
            CurrentInvoice = 0
            Label6.Visible = False
            CurrentDate = Now.Date
            txtDate.Text = CurrentDate
            btCalendar.Enabled = True
            ' Deselects and collapses the tree so that no node points at the source sheet any
            ' more.
            tvSheet.SelectedNode = Nothing
            tvSheet.CollapseAll()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Blanks the form for a new sheet. With block True, as used when a customer or year node is
    ''' selected and after a delete, the customer label is emptied and the edit permissions are left
    ''' unchanged. With block False, as used by the New button, a customer is taken from the list
    ''' filter or asked for. If one is found the sheet is unlocked, otherwise it is locked and shows
    ''' "?".
    ''' </summary>
    Private Sub NewSheet(Optional ByVal block As Boolean = False)
        Try
            vsProducts.Rows.Count = 1
            vsTime.Rows.Count = 1
            txtInternal.Clear()
            txtUser.Clear()
            txtDate.Clear()
            dtinvoicefrom.Value = Now.Date
            CurrentSheet = 0
            lblCurrentID.Text = "?"
            CurrentSheetUser = CurrentUser
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open()
            txtUser.Text = CM.GetUserName(dbconn, CurrentSheetUser)
            mysql.Close(dbconn)

            ' SheetCustomer takes the list filter value even when block is True, so a later save
            ' in a filtered list uses that customer.
            SheetCustomer = CurrentCustomer
            If block = False Then
                If CurrentCustomer = 0 Then
                    ' Without a list filter the user picks a customer. A result of 0 leads to the
                    ' locked branch below.
                    SheetCustomer = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
                End If
                If SheetCustomer <> 0 Then
                    ' In this branch block is False, so Not block unlocks the sheet, while
                    ' BlockSheet(block) in the Else branch locks it.
                    BlockSheet(Not block)
                    dbconn = mysql.open()
                    lblCustomer.Text = CM.GetCustomerName(dbconn, SheetCustomer)
                    mysql.Close(dbconn)
                Else
                    BlockSheet(block)
                    lblCustomer.Text = "?"
                End If
            Else
                lblCustomer.Text = ""
            End If

            CurrentInvoice = 0
            Label6.Visible = False
            CurrentDate = Now.Date
            txtDate.Text = CurrentDate
            btCalendar.Enabled = True
            tvSheet.SelectedNode = Nothing
            tvSheet.CollapseAll()
            ' Set last because clearing txtInternal above can raise TextChanged, which sets this
            ' flag to False.
            blnNewsheet = True

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' True makes the sheet editable: product rows can be deleted, time rows added and deleted, the
    ''' internal text edited and products added. False, which is also the default, turns all of
    ''' these off.
    ''' </summary>
    Private Sub BlockSheet(Optional ByVal lValue As Boolean = False)

        vsProducts.AllowDelete = lValue
        vsTime.AllowAddNew = lValue
        vsTime.AllowDelete = lValue
        txtInternal.ReadOnly = Not lValue
        mnbtProduct.Enabled = lValue
    End Sub
    ''' <summary>
    ''' Loads the sheet's header, then its time rows from tblsheetitems1 and its product rows from
    ''' tblsheetitems2, both ordered by fldindex so the grids keep the order in which they were
    ''' saved. The locking step at the end runs even when no sheet is found, using the
    ''' CurrentInvoice it already had. The Finally block clears blnloading even after an error.
    ''' </summary>
    Private Sub GetSheet(ByVal dbconn As ADODB.Connection, ByVal ID As Long)
        Try
            ' Set before dtinvoicefrom is assigned below, so that its ValueChanged handler skips
            ' ChangeMonthText.
            blnloading = True
            Dim rs As New ADODB.Recordset
            Dim lFound As Boolean = False
            Dim lCommon As New clCommon
            ' username and customername come from subqueries and are NULL when the user or the
            ' index-0 contact does not exist.
            rs.Open(" SELECT tblsheet.*, (select fldusername from tblusers where tblusers.flduserid = tblsheet.flduserid)as username, (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblsheet.fldcustomerid and tblcustomercontacts.fldindex = 0) as customername from tblsheet where fldsheetid = " & ID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                CurrentSheet = CLng(rs.Fields("fldsheetid").Value)
                lblCurrentID.Text = CStr(rs.Fields("fldsheetid").Value)
                CurrentDate = CDate(rs.Fields("flddate").Value)
                txtDate.Text = CStr(rs.Fields("flddate").Value)
                dtinvoicefrom.Value = CDate(rs.Fields("fldinvoicefrom").Value)
                CurrentSheetUser = CLng(rs.Fields("flduserid").Value)
                ' A missing user record shows "?" instead of failing on the NULL value.
                If Not IsDBNull(rs.Fields("username").Value) Then
                    txtUser.Text = CStr(rs.Fields("username").Value)
                Else
                    txtUser.Text = "?"
                End If
                SheetCustomer = CLng(rs.Fields("fldcustomerid").Value)
                If Not IsDBNull(rs.Fields("customername").Value) Then
                    lblCustomer.Text = CStr(rs.Fields("customername").Value)
                End If

                CurrentInvoice = CLng(rs.Fields("fldinvoiceid").Value)
                txtInternal.Text = CStr(rs.Fields("fldinternal").Value)
                lFound = True
                ' A loaded sheet counts as having content, so it can be saved without any further
                ' edit.
                blnNewsheet = False
            End If
            rs.Close()
            If lFound Then
                ' Adding new rows is turned off while the rows are filled. BlockSheet sets it
                ' again at the end.
                vsTime.Redraw = False
                vsTime.AllowAddNew = False
                Dim rs2 As New ADODB.Recordset
                rs2.Open(" SELECT fldfrom,fldtill,flddescription from tblsheetitems1 where fldsheetid = " & CurrentSheet & " ORDER BY fldindex;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The row count is the number of items plus the fixed caption row, and the items
                ' fill rows 1 onward.
                vsTime.Rows.Count = rs2.RecordCount + 1
                Dim ir As Integer = 1
                Do While Not rs2.EOF
                    vsTime.SetData(ir, "from", rs2.Fields("fldfrom").Value)
                    vsTime.SetData(ir, 2, rs2.Fields("fldtill").Value)
                    vsTime.SetData(ir, "description", rs2.Fields("flddescription").Value)
                    ir += 1
                    rs2.MoveNext()
                Loop
                rs2.Close()
                vsTime.Redraw = True
                vsProducts.Redraw = False
                ' Cell styles are cleared from row 1 up to the second-to-last existing row before
                ' the grid is refilled.
                vsProducts.Clear(C1.Win.C1FlexGrid.ClearFlags.Style, 1, 0, vsProducts.Rows.Count - 2, vsProducts.Cols.Count - 1)
                Dim rs3 As New ADODB.Recordset
                rs3.Open(" SELECT fldproductid,flddescription,fldqty,fldprice,(select fldtva from tblproducts where tblproducts.fldproductid = tblsheetitems2.fldproductid) as tva from tblsheetitems2 where fldsheetid = " & CurrentSheet & " ORDER BY fldindex;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ir = 1
                vsProducts.Rows.Count = rs3.RecordCount + 1
                Do While Not rs3.EOF
                    vsProducts.SetData(ir, "productid", rs3.Fields("fldproductid").Value)
                    vsProducts.SetData(ir, "description", rs3.Fields("flddescription").Value)
                    ' A product id of 0 marks a comment row, so only its description is shown and
                    ' quantity, price and subtotal stay empty.
                    If rs3.Fields("fldproductid").Value <> 0 Then
                        vsProducts.SetData(ir, "qty", rs3.Fields("fldqty").Value)
                        ' The stored price is shown through ViewPrice with the product's rate.
                        ' SaveSheet passes the grid price back through SavePrice with that same
                        ' product's rate.
                        vsProducts.SetData(ir, "price", lCommon.ViewPrice(CDbl(rs3.Fields("fldprice").Value), CByte(rs3.Fields("tva").Value)))
                        ' The subtotal is quantity times displayed price. For example, quantity 3
                        ' at a displayed price of 20 gives 60.
                        vsProducts.SetData(ir, "sub", rs3.Fields("fldqty").Value * lCommon.ViewPrice(CDbl(rs3.Fields("fldprice").Value), CByte(rs3.Fields("tva").Value)))
                    End If
                    ir += 1
                    rs3.MoveNext()
                Loop
                rs3.Close()
                vsProducts.Redraw = True
            End If
            ' An unbilled sheet is editable and shows the invoice-from date. A billed sheet is
            ' locked, shows Label6 and hides the date.
            If CurrentInvoice = 0 Then
                BlockSheet(True)
                Label6.Visible = False
                Label7.Visible = True
                dtinvoicefrom.Visible = True
            Else
                BlockSheet()
                Label6.Visible = True
                Label7.Visible = False
                dtinvoicefrom.Visible = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            blnloading = False
        End Try
    End Sub
    ''' <summary>
    ''' Reads a time written as "HH:mm": characters 0-1 give the hours and characters 3-4 the
    ''' minutes. For example, "08:30" gives 8:30. The text needs at least five characters.
    ''' </summary>
    Private Function GetTime(ByVal ltxt As String) As Date
        GetTime = TimeSerial(CInt(ltxt.Substring(0, 2)), CInt(ltxt.Substring(3, 2)), 0)
    End Function
    ''' <summary>
    ''' Refuses to save when nothing has been entered or when the sheet is already billed. A sheet
    ''' without an id gets a new tblsheet row, and an existing one has its header updated. The time
    ''' and product rows are then replaced completely: the old rows are deleted and every grid row
    ''' is inserted again, with its grid row number as fldindex.
    ''' </summary>
    Private Sub SaveSheet()
        Try
            If Not blnNewsheet Then
                If CurrentInvoice = 0 Then
                    Dim tmpNode As TreeNode = Nothing
                    If CurrentSheet = 0 Then
                        If SheetCustomer = 0 Then
                            ' The customer is chosen in this order: the sheet's own customer, then
                            ' the list filter, then a prompt.
                            If CurrentCustomer > 0 Then
                                SheetCustomer = CurrentCustomer
                            Else
                                SheetCustomer = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
                            End If
                        End If

                        Dim dbconn As ADODB.Connection
                        dbconn = mysql.open()

                        ' Backslashes are escaped before quotes so that the backslash added for a
                        ' quote is not doubled. For example, O'Brien is stored as O\'Brien.
                        ' fldinvoiceid starts at 0, which marks the sheet as unbilled.
                        Dim sql As String = "insert into tblsheet (fldsheetid,flddate,fldcustomerid,flduserid,fldinternal,fldinvoiceid,fldinvoicefrom)values(0,'" & Format(CurrentDate, "yyyy-MM-dd") & "'," & SheetCustomer & "," & CurrentSheetUser & ",'" & txtInternal.Text.Replace("\", "\\").Replace("'", "\'") & "',0,'" & Format(dtinvoicefrom.Value, "yyyy-MM-dd") & "');"
                        dbconn.Execute(sql)
                        ' The new id is read through the same connection that ran the insert, so
                        ' the connection has to stay open between the two calls.
                        CurrentSheet = mysql.GetInsertID(dbconn)
                        lblCurrentID.Text = CurrentSheet
                        tmpNode = LoadSheet(SheetCustomer, CM.GetCustomerName(dbconn, SheetCustomer), Now.Date, CurrentSheet)
                        mysql.Close(dbconn)

                        ' The date is locked after the first save because later saves use the
                        ' update statement, which does not write flddate.
                        btCalendar.Enabled = False
                    Else
                        Dim sql As String
                        ' Updates customer, user, internal text and invoice-from date. flddate and
                        ' fldinvoiceid are left unchanged.
                        sql = "update tblsheet set fldcustomerid = " & SheetCustomer & ",flduserid = " & CurrentSheetUser & ",fldinternal = '" & txtInternal.Text.Replace("\", "\\").Replace("'", "\'") & "',fldinvoicefrom = '" & Format(dtinvoicefrom.Value, "yyyy-MM-dd") & "' where fldsheetid = " & CurrentSheet & ";"
                        Dim dbconn As ADODB.Connection
                        dbconn = mysql.open()
                        dbconn.Execute(sql)
                        mysql.Close(dbconn)
                    End If
                    If CurrentSheet <> 0 Then
                        Dim lSql As String = ""
                        ' The loop stops at Rows.Count - 2, which skips the last row: the empty
                        ' add-new row that the unlocked time grid shows. For example, a caption
                        ' row, three entries and the new row make five rows, so rows 1 to 3 are
                        ' saved.
                        For ir As Integer = 1 To vsTime.Rows.Count - 2
                            ' Empty start and end times are saved as "00:00" and are written back
                            ' into the grid as well.
                            If vsTime.GetData(ir, "from") = "" Then vsTime.SetData(ir, "from", "00:00")
                            If vsTime.GetData(ir, "till") = "" Then vsTime.SetData(ir, "till", "00:00")
                            If lSql.Length > 0 Then lSql &= ","
                            lSql &= "("
                            lSql &= Str(CurrentSheet)
                            ' fldindex is the grid row number, so reloading in fldindex order
                            ' gives the same row order.
                            lSql &= "," & ir
                            lSql += ",'" & CStr(vsTime.GetData(ir, "from")).Replace("\", "\\").Replace("'", "\'") & "'"
                            lSql += ",'" & CStr(vsTime.GetData(ir, "till")).Replace("\", "\\").Replace("'", "\'") & "'"
                            Dim ltxt As String = vsTime.GetData(ir, "description")
                            ' Only an empty cell, which returns Nothing, gets the default
                            ' description. An empty string is saved as it is.
                            If IsNothing(ltxt) Then
                                ltxt = "Werktijd"
                            End If
                            lSql &= ",'" & ltxt.Replace("\", "\\").Replace("'", "\'") & "')"
                        Next
                        Dim dbconn As ADODB.Connection
                        dbconn = mysql.open()
                        ' The delete always runs, so a sheet saved with no time rows ends up with
                        ' none in the database.
                        dbconn.Execute("DELETE FROM tblsheetitems1 WHERE fldsheetid = " & CurrentSheet & ";")
                        If lSql.Length > 0 Then
                            lSql = " insert into tblsheetitems1 (fldsheetid,fldindex,fldfrom,fldtill,flddescription) values " & lSql & ";"
                            dbconn.Execute(lSql)
                        End If
                        lSql = ""
                        ' Every product row is saved. Product rows are added through AddItem
                        ' rather than an add-new row, so there is no trailing empty row to skip.
                        For ir As Integer = 1 To vsProducts.Rows.Count - 1
                            Dim lproductid As Long = vsProducts.GetData(ir, "productid")
                            If lSql.Length > 0 Then lSql &= ","
                            lSql &= "("
                            lSql &= Str(CurrentSheet)
                            lSql &= "," & ir
                            lSql &= "," & lproductid
                            lSql &= ",'" & CStr(vsProducts.GetData(ir, "description")).Replace("\", "\\").Replace("'", "\'") & "'"
                            If lproductid <> 0 Then
                                lSql &= "," & Str(vsProducts.GetData(ir, "qty"))
                                ' The price is converted back through SavePrice using the
                                ' product's rate read from the database. Str always writes a
                                ' period as the decimal separator, whatever the regional settings.
                                Dim lprice As Double = CM.SavePrice(vsProducts.GetData(ir, "price"), CByte(CM.GetProductTVA(dbconn, lproductid)))
                                lSql &= "," & Trim(Str(lprice))
                            Else
                                ' Comment rows are stored with quantity 0 and price 0.
                                lSql += ",0"
                                lSql += ",0"
                            End If
                            lSql += ")"
                        Next

                        dbconn.Execute("delete from tblsheetitems2 where fldsheetid = " & CurrentSheet & ";")
                        If lSql.Length > 0 Then
                            lSql = " insert into tblsheetitems2 (fldsheetid,fldindex,fldproductid,flddescription,fldqty,fldprice) values " & lSql & ";"
                            dbconn.Execute(lSql)
                        End If
                        mysql.Close(dbconn)
                        If Not IsNothing(tmpNode) Then
                            ' Selecting the new leaf fires AfterSelect, which reloads the freshly
                            ' inserted sheet from the database through GetSheet.
                            tvSheet.SelectedNode = tmpNode
                        End If
                    End If
                Else
                    MessageBox.Show(IIf(_ML, _TL(876), "Een worksheet die reeds gefactureerd is, kan niet meer bewaard worden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                MessageBox.Show("Geen rapport om te bewaren", "Bewaren", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Asks for a product and appends it as a row with quantity 1. Price and subtotal are both the
    ''' product's default price shown through ViewPrice, since quantity 1 makes them equal. The
    ''' tab-separated text fills column 0 with nothing, then product id, description, quantity,
    ''' price and subtotal. The connection is closed in Finally whatever happens.
    ''' </summary>
    Private Sub mnbtProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtProduct.Click
        Dim dbconn As ADODB.Connection = mysql.open()
        Try
            Dim lprodid As Long
            Dim lproduct As String = ""
            lprodid = CM.SelectProduct(dbconn, lproduct, clGlobal.enTypeProduct.ALL, False)
            If lprodid <> 0 Then
                With vsProducts
                    .Redraw = False
                    .AllowAddNew = False
                    Dim rs As New ADODB.Recordset
                    rs.Open(" SELECT fldproductid,flddescription,flddefaultprice,fldtva from tblproducts where fldproductid = " & lprodid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then
                        .AddItem(ControlChars.Tab & rs.Fields("fldproductid").Value & ControlChars.Tab & rs.Fields("flddescription").Value & ControlChars.Tab & "1" & ControlChars.Tab & CM.ViewPrice(CDbl(rs.Fields("flddefaultprice").Value), CByte(rs.Fields("fldtva").Value)) & ControlChars.Tab & CM.ViewPrice(CDbl(rs.Fields("flddefaultprice").Value), CByte(rs.Fields("fldtva").Value)))
                        ' Adding a product counts as content, so SaveSheet will accept the sheet.
                        blnNewsheet = False
                    End If

                    rs.Close()
                    .Redraw = True
                End With
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            SaveSheet()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the form through clPrintPreview. The preview button below passes True for a preview.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim prn As New clPrintPreview
        prn.PrintForm(Me)
    End Sub
    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim prn As New clPrintPreview
        prn.PrintForm(Me, True)
    End Sub
    ''' <summary>
    ''' Runs only when ST2(189) is not 0 and the sheet has been saved. It then passes the sheet id
    ''' to ValdeNia.editor.MergeSheet on a connection opened for the call.
    ''' </summary>
    Private Sub btGetdocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btGetdocument.Click
        Try
            If ST2(189) <> 0 Then
                Try
                    If CurrentSheet <> 0 Then
                        Dim dbconn As ADODB.Connection
                        Dim ctl As New ValdeNia.editor
                        dbconn = mysql.open()
                        ctl.MergeSheet(dbconn, CurrentSheet)
                        mysql.Close(dbconn)
                    Else
                        MessageBox.Show(IIf(_ML, _TL(877), "Rapport aanduiden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString)
                End Try
            Else
                MessageBox.Show(IIf(_ML, _TL(878), "Rapport document niet ingesteld!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Recomputes the subtotal in column 5 as column 3 times column 4 after a product row's
    ''' quantity or price is edited. For example, 2 at 12.5 gives 25. Comment rows, which have
    ''' product id 0, are skipped.
    ''' </summary>
    Private Sub vsProducts_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsProducts.AfterEdit
        If (e.Col = 3 Or e.Col = 4) And vsProducts.GetData(e.Row, "productid") <> 0 Then
            Dim lprice As Double = vsProducts.GetData(e.Row, 3) * vsProducts.GetData(e.Row, 4)
            CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).SetData(e.Row, 5, lprice)
        End If
    End Sub

    ''' <summary>
    ''' Returns the id of the invoice that received lines, or 0 when nothing was billed. With a
    ''' sheet id, only that sheet is billed, and only if its invoice-from date is today or earlier.
    ''' It does not check whether the sheet is already billed, so callers check that first. Without
    ''' a sheet id, every unbilled sheet of the customer that is due is billed in date order. A
    ''' customer id of 0 or less shows a warning and returns 0.
    ''' </summary>
    Private Function CreateInvoice(ByVal dbconn As ADODB.Connection, ByVal lCustomerID As Long, Optional ByVal lSheetID As Long = 0, Optional ByVal ExistingInvoice As Boolean = False) As Long
        Dim lInvoice As Long = 0
        Dim lsql As String = ""
        Try
            If lCustomerID > 0 Then
                Dim lYes = False
                If lSheetID > 0 Then
                    Dim rs0 As New ADODB.Recordset
                    rs0.Open("SELECT fldinvoicefrom from tblsheet where fldsheetid = " & lSheetID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs0.EOF Then
                        If rs0.Fields("fldinvoicefrom").Value <= Now.Date Then
                            lYes = True
                        End If
                    End If
                    rs0.Close()
                Else
                    Dim rs0 As New ADODB.Recordset
                    ' COUNT always returns exactly one row, so the field is read without an EOF
                    ' check.
                    rs0.Open(" SELECT Count(fldsheetid) as sheets from tblsheet where fldinvoiceid = 0 and fldinvoicefrom <= curdate() and fldcustomerid = " & lCustomerID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rs0.Fields("sheets").Value > 0 Then
                        lYes = True
                    End If
                    rs0.Close()
                End If
                If lYes Then
                    Dim xCM As New clCommon
                    Dim lYear = xCM.GetInvoiceYear()
                    ' With ExistingInvoice set, the customer's latest invoice (the highest id) is
                    ' reused, but only when both fldnochange and fldaccounting are 0. Otherwise a
                    ' new invoice is created below.
                    If ExistingInvoice Then
                        lsql = "select fldinvoiceid,fldnochange,fldaccounting from tblinvoice where fldcustomerid = " & lCustomerID & " ORDER BY fldinvoiceid DESC LIMIT 1;"
                        Dim rs4 As New ADODB.Recordset
                        rs4.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not rs4.EOF Then
                            If rs4.Fields("fldnochange").Value = 0 And rs4.Fields("fldaccounting").Value = 0 Then
                                lInvoice = rs4.Fields("fldinvoiceid").Value
                            End If
                        End If
                        rs4.Close()
                    End If
                    If lInvoice = 0 Then
                        lInvoice = CM.CreateNewInvoice(dbconn, lCustomerID, 0, "", "", 0, False, 0)
                    End If
                    If lSheetID > 0 Then
                        SheetDetailToInvoice(dbconn, lCustomerID, lInvoice, lSheetID)
                    Else

                        Dim rs5 As New ADODB.Recordset
                        ' Selects the same due, unbilled sheets that were counted above, ordered
                        ' by date and then id, so invoice lines follow the order of the sheets.
                        rs5.Open(" SELECT fldsheetid from tblsheet where fldcustomerid = " & lCustomerID & " AND fldinvoiceid = 0 and fldinvoicefrom <= '" & Format(Now.Date, "yyyy-MM-dd") & "' ORDER BY flddate,fldsheetid;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        Do While Not rs5.EOF

                            SheetDetailToInvoice(dbconn, lCustomerID, lInvoice, rs5.Fields("fldsheetid").Value)

                            rs5.MoveNext()
                        Loop
                        rs5.Close()
                    End If
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(879), "Voor kant 0 kan geen factuur gemaakt worden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return lInvoice
    End Function
    ''' <summary>
    ''' Builds one multi-row insert for tblinvoicedetail. It holds a comment line naming the sheet,
    ''' one line per time row priced per hour, optionally an indented comment per time row, and one
    ''' line per product or comment row. It then stamps the sheet with the invoice id. The sequence
    ''' numbers continue after the invoice's current highest. Any error goes to the handler together
    ''' with the last SQL text.
    ''' </summary>
    Private Sub SheetDetailToInvoice(ByVal dbconn As ADODB.Connection, ByVal lcustomerid As Long, ByVal lInvoiceid As Long, ByVal lSheetid As Long)
        Dim lsql As String = ""
        Try
            Dim lContractant As Boolean = False
            Dim rs4 As New ADODB.Recordset
            rs4.Open("select fldcontractant from tblcustomerids where fldcustomerid = " & lcustomerid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs4.EOF Then
                ' Contractant customers get VAT code 1 on every priced line below.
                lContractant = CBool(rs4.Fields("fldcontractant").Value)
            End If
            rs4.Close()

            Dim rs2 As New ADODB.Recordset
            Dim lBookIndex As Integer = 1
            ' MAX returns NULL for an invoice without lines, which leaves the sequence at 1. For
            ' example, an invoice whose highest sequence is 7 gets its first new line at 8.
            lsql = "SELECT max(fldsequence) as sequence from tblinvoicedetail where fldinvoiceid = " & lInvoiceid & ";"
            rs2.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not IsDBNull(rs2.Fields("sequence").Value) Then
                lBookIndex = rs2.Fields("sequence").Value + 1
            End If
            rs2.Close()


            Dim lArticlenr As String = ""
            ' Used only when the product lookup below finds no row.
            Dim lAccount As String = "700000"
            Dim lDescription As String = ""
            Dim lTVA As Byte = 0
            Dim lPrice As Double
            Dim rs3 As New ADODB.Recordset
            lsql = " SELECT flddate from tblsheet where fldsheetid = " & lSheetid & ";"
            rs3.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Dim sqlinsert As String = ""
            If Not rs3.EOF Then
                ' First row: a comment line (fldcomment 1) with price 0 that carries "RAPPORT :",
                ' the sheet id and the date. Its values follow the column order of the insert at
                ' the end. Every later row is added with a leading comma after this one.
                sqlinsert &= "(" & lInvoiceid
                sqlinsert &= "," & lBookIndex
                lBookIndex += 1
                sqlinsert &= ",1"
                sqlinsert &= ",''"
                sqlinsert &= ",0"
                sqlinsert &= ",'RAPPORT : " & lSheetid & "#" & Format(rs3.Fields("flddate").Value, "yyyyMMdd") & "'"
                sqlinsert += ",0"
                sqlinsert += ",0"
                sqlinsert &= ",2"
                sqlinsert &= ",0"
                sqlinsert &= ",0)"
            End If
            rs3.Close()

            Dim rs1 As New ADODB.Recordset
            ' Time rows are billed as the product whose id is ST2(188). Its article number,
            ' account, description, rate and default price apply unless overridden below.
            lsql = "select fldtva,fldaccount,fldarticlenr,flddescription,flddefaultprice from tblproducts where fldproductid = " & clGlobal.ST2(188) & ";"
            rs1.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs1.EOF Then
                lArticlenr = rs1.Fields("fldarticlenr").Value
                lAccount = rs1.Fields("fldaccount").Value
                lDescription = rs1.Fields("flddescription").Value
                If Not lContractant Then
                    lTVA = rs1.Fields("fldtva").Value
                Else
                    lTVA = 1
                End If
                lPrice = rs1.Fields("flddefaultprice").Value
            End If
            rs1.Close()
            Dim rs5 As New ADODB.Recordset
            ' A non-zero hourly price stored for the customer replaces the product's default
            ' price.
            lsql = " select fldhourprice from tblcustomerids WHERE fldcustomerid = " & lcustomerid & " and fldhourprice <> 0;"
            rs5.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs5.EOF Then
                lPrice = rs5.Fields("fldhourprice").Value
            End If
            rs5.Close()
            Dim rs As New ADODB.Recordset
            lsql = " SELECT fldfrom,fldtill,flddescription from tblsheetitems1 where fldsheetid = " & lSheetid & ";"
            rs.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            Dim lFrom, lTill As String
            Dim dteFrom, dteTill As System.DateTime
            Dim lhours As Double
            Dim ldesc As String
            Do While Not rs.EOF
                lFrom = rs.Fields("fldfrom").Value
                lTill = rs.Fields("fldtill").Value
                ' Both times are read as "HH:mm". The end time's minutes are taken from character
                ' 3 to the end of the text.
                dteFrom = TimeSerial(CInt(lFrom.Substring(0, 2)), CInt(lFrom.Substring(3, 2)), 0)
                dteTill = TimeSerial(CInt(lTill.Substring(0, 2)), CInt(lTill.Substring(3)), 0)
                ' Hours are the minute difference divided by 60 and rounded to two decimals. For
                ' example, 08:30 to 12:15 is 225 minutes, which gives 3.75. An end time earlier
                ' than the start time gives a negative number.
                lhours = Math.Round(DateDiff(DateInterval.Minute, dteFrom, dteTill) / 60, 2)
                ldesc = rs.Fields("flddescription").Value
                sqlinsert &= ",(" & lInvoiceid
                sqlinsert &= "," & lBookIndex
                lBookIndex += 1
                sqlinsert &= ",0"
                sqlinsert &= ",'" & SqlEscape(lArticlenr) & "'"
                sqlinsert &= ",'" & SqlEscape(lAccount) & "'"
                ' If ST1(16) is set, one line shows "from - till ==> description". Otherwise the
                ' line shows the product description with the times in parentheses, and a
                ' non-empty sheet description follows as a separate indented comment line.
                If clGlobal.ST1(16) Then
                    sqlinsert &= ",'" & SqlEscape(lFrom) & " - " & SqlEscape(lTill) & " ==> " & ldesc.Replace("\", "\\").Replace("'", "\'") & "'"
                Else
                    sqlinsert &= ",'" & lDescription.Replace("\", "\\").Replace("'", "\'") & "  (" & SqlEscape(lFrom) & " - " & SqlEscape(lTill) & ")'"
                End If
                sqlinsert &= "," & Trim(Str(lPrice))
                ' When the customer is a contractant, lTVA is already 1, so both branches give the
                ' same code.
                sqlinsert += "," & IIf(lContractant, "1", lTVA)
                ' The hours go into fldqty. fldnights is 1 and fldproductid is the hour product.
                sqlinsert &= "," & Trim(Str(lhours))
                sqlinsert &= ",1"
                sqlinsert &= "," & clGlobal.ST2(188) & ")"
                If Not clGlobal.ST1(16) Then
                    If ldesc.Length > 0 Then
                        sqlinsert &= ",(" & lInvoiceid
                        sqlinsert &= "," & lBookIndex
                        lBookIndex += 1
                        sqlinsert &= ",1"
                        sqlinsert &= ",''"
                        sqlinsert &= ",0"
                        sqlinsert &= ",'    " & ldesc.Replace("\", "\\").Replace("'", "\'") & "'"
                        sqlinsert += ",0"
                        sqlinsert += ",0"
                        sqlinsert += ",1"
                        sqlinsert += ",0"
                        sqlinsert &= ",0)"
                    End If
                End If
                rs.MoveNext()
            Loop
            rs.Close()


            Dim rs2new As New ADODB.Recordset
            Dim lamount As Double
            Dim lquantity As Double
            lsql = "select tblsheetitems2.fldproductid,tblsheetitems2.flddescription,tblsheetitems2.fldqty,tblsheetitems2.fldprice,tblproducts.fldtva,tblproducts.fldarticlenr,tblproducts.fldaccount from tblsheetitems2 LEFT JOIN tblproducts ON tblsheetitems2.fldproductid = tblproducts.fldproductid WHERE tblsheetitems2.fldsheetid = " & lSheetid & " ORDER BY tblsheetitems2.fldindex ;"
            rs2new.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs2new.EOF Then

                Do While Not rs2new.EOF
                    ' Product rows take article number and account from tblproducts through the
                    ' LEFT JOIN, and the price stored on the sheet. Comment rows, with product id
                    ' 0, become comment lines with every amount set to 0.
                    If rs2new.Fields("fldproductid").Value <> 0 Then
                        sqlinsert &= ",(" & lInvoiceid
                        sqlinsert &= "," & lBookIndex
                        lBookIndex += 1
                        sqlinsert &= ",0"
                        sqlinsert += ",'" & SqlEscape(rs2new.Fields("fldarticlenr").Value) & "'"
                        sqlinsert += ",'" & SqlEscape(rs2new.Fields("fldaccount").Value) & "'"
                        sqlinsert &= ",'" & CStr(rs2new.Fields("flddescription").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                        lamount = rs2new.Fields("fldprice").Value
                        ' For a contractant customer with ST1(4) set, the price is converted with
                        ' CalcExclTVA using the product's rate before it is written.
                        If lContractant And clGlobal.ST1(4) Then
                            lamount = CM.CalcExclTVA(lamount, CM.GetProductTVA(dbconn, CLng(rs2new.Fields("fldproductid").Value), False))
                        End If
                        sqlinsert &= "," & Trim(Str(lamount))
                        sqlinsert += "," & IIf(lContractant, "1", rs2new.Fields("fldtva").Value)
                        lquantity = rs2new.Fields("fldqty").Value
                        sqlinsert &= "," & Trim(Str(lquantity))
                        sqlinsert &= ",1"
                        sqlinsert += "," & rs2new.Fields("fldproductid").Value & ")"
                    Else
                        sqlinsert &= ",(" & lInvoiceid
                        sqlinsert &= "," & lBookIndex
                        lBookIndex += 1
                        sqlinsert &= ",1"
                        sqlinsert &= ",''"
                        sqlinsert &= ",0"
                        sqlinsert &= ",'" & CStr(rs2new.Fields("flddescription").Value).Replace("\", "\\").Replace("'", "\'") & "'"
                        sqlinsert += ",0"
                        sqlinsert += ",0"
                        sqlinsert += ",0"
                        sqlinsert += ",0"
                        sqlinsert += "," & rs2new.Fields("fldproductid").Value & ")"


                    End If
                    rs2new.MoveNext()
                Loop
            End If
            rs2new.Close()

            If sqlinsert.Length > 0 Then
                lsql = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values" & sqlinsert & ";"
                dbconn.Execute(lsql)
            End If
            ' Runs only if the insert did not throw, because an exception jumps straight to the
            ' handler. A failed insert therefore leaves the sheet unbilled.
            lsql = " update tblsheet set fldinvoiceid = " & lInvoiceid & " WHERE fldsheetid = " & lSheetid & ";"
            dbconn.Execute(lsql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , lsql)
        End Try

    End Sub
    ''' <summary>
    ''' Returns an empty string for Nothing or DBNull. Otherwise it escapes backslashes and then
    ''' quotes, so a\b'c becomes a\\b\'c.
    ''' </summary>
    Private Function SqlEscape(ByVal value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value).Replace("\", "\\").Replace("'", "\'")
    End Function
    ''' <summary>
    ''' Bills the displayed sheet. The invoice id is read again from the database rather than taken
    ''' from CurrentInvoice. If it is 0, an invoice is made (reusing the customer's last open
    ''' invoice when that menu item is checked), shown, and the form is locked.
    ''' </summary>
    Private Sub RapportFacturereToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RapportFacturereToolStripMenuItem.Click
        Try
            If CurrentSheet <> 0 Then
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open()
                Dim rs As New ADODB.Recordset
                Dim lInvoice As Long = 0
                rs.Open("SELECT fldinvoiceid from tblsheet where fldsheetid = " & CurrentSheet & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs.EOF Then
                    lInvoice = rs.Fields("fldinvoiceid").Value
                End If
                rs.Close()
                If lInvoice = 0 Then

                    lInvoice = CreateInvoice(dbconn, SheetCustomer, CurrentSheet, RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Checked)
                    ' CreateInvoice returns 0 when the invoice-from date is still in the future,
                    ' so nothing is shown and the form stays editable.
                    If lInvoice <> 0 Then
                        clGlobal.Mainform.showinvoice(dbconn, lInvoice)
                        CurrentInvoice = lInvoice
                        BlockSheet()
                        Label6.Visible = True
                    End If
                Else
                    MessageBox.Show(IIf(_ML, _TL(880), "Dit rapport is reeds gefactureerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
                mysql.Close(dbconn)
            Else
                MessageBox.Show(IIf(_ML, _TL(877), "Rapport aanduiden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub OpenstaandeRapportenFacturerenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenstaandeRapportenFacturerenToolStripMenuItem.Click
        Createinvoices(RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Checked)
    End Sub
    ''' <summary>
    ''' With a customer filter, one invoice is made for that customer, and only if they have due,
    ''' unbilled sheets. Without a filter, it loops over every customer that has such sheets (the
    ''' GROUP BY gives one row per customer), makes one invoice each, and shows each one. All of
    ''' this runs on one connection.
    ''' </summary>
    Private Sub Createinvoices(Optional ByVal ExistingInvoice As Boolean = False)
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open()
            If CurrentCustomer <> 0 Then
                Dim rs As New ADODB.Recordset
                Dim lCs As Integer = 0
                rs.Open(" SELECT fldsheetid from tblsheet where fldcustomerid = " & CurrentCustomer & " AND fldinvoiceid = 0 and fldinvoicefrom <= '" & Format(Now.Date, "yyyy-MM-dd") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                lCs = rs.RecordCount
                rs.Close()
                If lCs > 0 Then
                    Dim lInvoice As Long = CreateInvoice(dbconn, CurrentCustomer, , ExistingInvoice)
                    If lInvoice <> 0 Then
                        clGlobal.Mainform.showinvoice(dbconn, lInvoice)
                    End If
                End If
            Else
                Dim rs As New ADODB.Recordset
                rs.Open("select fldcustomerid from tblsheet where fldinvoiceid = 0 and fldinvoicefrom <= '" & Format(Now.Date, "yyyy-MM-dd") & "' GROUP BY fldcustomerid;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Do While Not rs.EOF
                    Dim lInvoice As Long = CreateInvoice(dbconn, rs.Fields("fldcustomerid").Value, 0, ExistingInvoice)
                    If lInvoice <> 0 Then
                        clGlobal.Mainform.showinvoice(dbconn, lInvoice)
                    End If

                    rs.MoveNext()
                Loop
                rs.Close()
            End If
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form closes after SaveSheet even when the save was refused, because SaveSheet shows its
    ''' own messages and catches its own errors.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            SaveSheet()
            Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btCalendar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalendar.Click
        Dim xCM As New clCommon
        ' txtDate is refreshed from CurrentDate only when SelectDate returns True.
        If xCM.SelectDate(CurrentDate) Then
            txtDate.Text = CurrentDate
        End If
    End Sub
    ''' <summary>
    ''' Quantity, price and subtotal (columns 3 to 5) cannot be edited on comment rows, which have
    ''' product id 0. Row 0 is the caption row and is ignored.
    ''' </summary>
    Private Sub vsProducts_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsProducts.AfterRowColChange
        Try
            If e.NewRange.r1 > 0 Then
                If vsProducts.Item(e.NewRange.r1, "productid") = 0 And (e.NewRange.c1 = 3 Or e.NewRange.c1 = 4 Or e.NewRange.c1 = 5) Then
                    vsProducts.AllowEditing = False
                Else
                    vsProducts.AllowEditing = True
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub mnbtComment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtComment.Click
        Try
            Dim lcomment As String
            ' An empty answer, including a cancelled box, adds nothing.
            lcomment = InputBox("Comment", "Geef commentaar!")
            If lcomment.Length > 0 Then
                ' A comment row has product id 0 and empty quantity, price and subtotal cells,
                ' matching what GetSheet shows for stored comments.
                vsProducts.AddItem(ControlChars.Tab & "0" & ControlChars.Tab & lcomment & ControlChars.Tab & "" & ControlChars.Tab & "" & ControlChars.Tab & "")
                blnNewsheet = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btCustomer_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.ButtonClick
        Try
            ' Opens the sheet's customer in the main form, using a connection opened just for that
            ' call.
            If SheetCustomer > 0 Then
                Dim dbconn As ADODB.Connection = mysql.open()
                clGlobal.Mainform.ShowCustomer(dbconn, SheetCustomer)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Changes the customer of a saved sheet in memory only. It reaches the database on the next
    ''' SaveSheet, and clearing blnNewsheet lets that save go ahead.
    ''' </summary>
    Private Sub KlantWijzigenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KlantWijzigenToolStripMenuItem.Click
        Try
            If CurrentSheet <> 0 Then
                If MessageBox.Show(IIf(_ML, _TL(881), "Klant voor dit rapport wijzigen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                    Dim lcustomerID = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
                    If lcustomerID > 0 Then
                        SheetCustomer = lcustomerID
                        Dim dbconn As ADODB.Connection = mysql.open()
                        lblCustomer.Text = CM.GetCustomerName(dbconn, SheetCustomer)
                        mysql.Close(dbconn)
                        blnNewsheet = False
                    End If
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(877), "Rapport aanduiden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Deletes the sheet header and both of its item tables. It then rebuilds the tree with
    ''' fromCustomer as the filter and no invoice filter, and blanks the form.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        If CurrentSheet > 0 Then
            If MessageBox.Show(IIf(_ML, _TL(882), "Rapport verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then

                Dim lsql As String = ""
                Try
                    Dim dbconn As ADODB.Connection
                    dbconn = mysql.open()
                    lsql = "delete from tblsheet where fldsheetid = " & CurrentSheet & ";"
                    dbconn.Execute(lsql)
                    lsql = "delete from tblsheetitems1 where fldsheetid = " & CurrentSheet & ";"
                    dbconn.Execute(lsql)
                    lsql = "delete from tblsheetitems2 where fldsheetid = " & CurrentSheet & ";"
                    dbconn.Execute(lsql)
                    ' loadsheets only adds nodes, so the tree is cleared first to avoid showing
                    ' every sheet twice.
                    tvSheet.Nodes.Clear()
                    loadsheets(dbconn, fromCustomer)
                    mysql.Close(dbconn)
                    NewSheet(True)
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, , lsql)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Merges or unmerges this form's toolbar according to the window state.
    ''' </summary>
    Private Sub frmWorksheets_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    Private Sub frmWorksheets_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge into the main form's toolbar so that the buttons do not stay
        ' there after the form closes.
        System.Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmWorksheets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The preview button is hidden when clGlobal.VIRTUAL is set.
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
    End Sub
    ''' <summary>
    ''' When _ML is set, replaces the form caption, tooltips, labels and grid column captions with
    ''' the _TL texts. Grid columns are addressed by their names.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Text = _TL(844)
                btNew.ToolTipText = _TL(845)
                btSave.ToolTipText = _TL(846)
                btDelete.ToolTipText = _TL(847)
                btPrint.ToolTipText = _TL(848)
                btPreview.ToolTipText = _TL(849)
                mnbtProduct.ToolTipText = _TL(850)
                mnbtComment.ToolTipText = _TL(851)
                btCustomer.ToolTipText = _TL(852)
                KlantWijzigenToolStripMenuItem.Text = _TL(853)
                btGetdocument.ToolTipText = _TL(854)
                btInvoice.ToolTipText = _TL(855)
                RapportFacturereToolStripMenuItem.Text = _TL(856)
                OpenstaandeRapportenFacturerenToolStripMenuItem.Text = _TL(857)
                lblOpen.Text = _TL(858)
                Label5.Text = _TL(859)
                Label1.Text = _TL(860)
                Label6.Text = _TL(861)
                Label7.Text = _TL(862)
                vsTime.Cols("from").Caption = _TL(863)
                vsTime.Cols("till").Caption = _TL(864)
                vsTime.Cols("description").Caption = _TL(865)
                Label2.Text = _TL(866)
                vsProducts.Cols("description").Caption = _TL(867)
                vsProducts.Cols("qty").Caption = _TL(868)
                vsProducts.Cols("price").Caption = _TL(869)
                vsProducts.Cols("sub").Caption = _TL(870)
                Label3.Text = _TL(871)
                Label4.Text = _TL(872)
                btok.Text = _TL(873)
                btCancel.Text = _TL(874)
                OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.Text = _TL(3134)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub
    Private Sub OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.Click
        ' Without a list filter, it asks for a customer, bills that customer through
        ' Createinvoices, and then resets CurrentCustomer to 0 so the list filter stays as it was.
        ' The reset also runs when no customer was picked.
        If CurrentCustomer = 0 Then
            Dim xCM As New clCommon
            CurrentCustomer = xCM.GetCustomerID(clGlobal.enCustomerType.Common, "")
            If CurrentCustomer > 0 Then Createinvoices(RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Checked)
            CurrentCustomer = 0
        Else
            Createinvoices(RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Checked)
        End If
    End Sub


    Private Sub btNew_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.ButtonClick
        Try
            NewSheet()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub DuplicateWorksheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuplicateWorksheetToolStripMenuItem.Click
        duplicate()
    End Sub

    Private Sub lblOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblOpen.Click

    End Sub

    ''' <summary>
    ''' Adding or editing a time row counts as content, so SaveSheet will accept the sheet.
    ''' </summary>
    Private Sub vsTime_AfterAddRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsTime.AfterAddRow
        blnNewsheet = False
    End Sub

    Private Sub vsTime_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsTime.AfterEdit
        blnNewsheet = False
    End Sub

    Private Sub txtInternal_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtInternal.TextChanged
        blnNewsheet = False
    End Sub

    ''' <summary>
    ''' Bills CurrentCustomer's due, unbilled sheets, always asking CreateInvoice to reuse the
    ''' customer's latest open invoice. It runs only when fromCustomer is above 0 and at least one
    ''' such sheet exists.
    ''' </summary>
    Private Sub RapportenOpLaatsteFactuurToevoegenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Click
        'deze optie is alleen beschikbaar wanneer CurrentCustomer ingevuld is/ enkel 1 klant kan aangeduid worden (op factuur alle rapporten toevoegen van deze klant)
        If fromCustomer > 0 Then
            Try
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open()
                Dim lCs As Integer = 0
                Dim rs As New ADODB.Recordset
                rs.Open(" SELECT fldsheetid from tblsheet where fldcustomerid = " & CurrentCustomer & " AND fldinvoiceid = 0 and fldinvoicefrom <= '" & Format(Now.Date, "yyyy-MM-dd") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                lCs = rs.RecordCount
                rs.Close()
                If lCs > 0 Then
                    Dim lInvoice As Long = CreateInvoice(dbconn, CurrentCustomer, 0, True)
                    If lInvoice <> 0 Then
                        clGlobal.Mainform.showinvoice(dbconn, lInvoice)
                    End If
                End If
                mysql.Close(dbconn)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try
        Else
            MessageBox.Show("Deze functie werkt enkel voor 1 klant (niet algemeen)", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Only changes made by the user rewrite the month names. Assignments made inside GetSheet are
    ''' skipped through blnloading.
    ''' </summary>
    Private Sub dtinvoicefrom_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtinvoicefrom.ValueChanged
        If blnloading = False Then
            ChangeMonthText(dtinvoicefrom.Value.Month)
        End If
    End Sub
    ''' <summary>
    ''' Replaces any Dutch month name in each product description with the name of the chosen month.
    ''' Lower-case names are capitalised first so that the second set of replacements catches both
    ''' spellings. For example, "Huur maart" with month 5 becomes "Huur Maart" and then "Huur Mei".
    ''' Matching is by plain substring, so a month name inside a longer word is replaced as well.
    ''' </summary>
    Private Sub ChangeMonthText(ByVal lMonth As Integer)
        Dim lMonthSelected As String = ""
        Select Case lMonth
            Case 1
                lMonthSelected = "Januari"
            Case 2
                lMonthSelected = "Februari"
            Case 3
                lMonthSelected = "Maart"
            Case 4
                lMonthSelected = "April"
            Case 5
                lMonthSelected = "Mei"
            Case 6
                lMonthSelected = "Juni"
            Case 7
                lMonthSelected = "Juli"
            Case 8
                lMonthSelected = "Augustus"
            Case 9
                lMonthSelected = "September"
            Case 10
                lMonthSelected = "Oktober"
            Case 11
                lMonthSelected = "November"
            Case 12
                lMonthSelected = "December"
        End Select

        Dim lDesc As String
        ' Every product row is processed, comment rows included.
        For ir As Integer = 1 To vsProducts.Rows.Count - 1
            lDesc = vsProducts.GetData(ir, "description")
            lDesc = lDesc.Replace("januari", "Januari")
            lDesc = lDesc.Replace("februari", "Februari")
            lDesc = lDesc.Replace("maart", "Maart")
            lDesc = lDesc.Replace("april", "April")
            lDesc = lDesc.Replace("mei", "Mei")
            lDesc = lDesc.Replace("juni", "Juni")
            lDesc = lDesc.Replace("juli", "Juli")
            lDesc = lDesc.Replace("augustus", "Augustus")
            lDesc = lDesc.Replace("september", "September")
            lDesc = lDesc.Replace("oktober", "Oktober")
            lDesc = lDesc.Replace("november", "November")
            lDesc = lDesc.Replace("december", "December")

            lDesc = lDesc.Replace("Januari", lMonthSelected)
            lDesc = lDesc.Replace("Februari", lMonthSelected)
            lDesc = lDesc.Replace("Maart", lMonthSelected)
            lDesc = lDesc.Replace("April", lMonthSelected)
            lDesc = lDesc.Replace("Mei", lMonthSelected)
            lDesc = lDesc.Replace("Juni", lMonthSelected)
            lDesc = lDesc.Replace("Juli", lMonthSelected)
            lDesc = lDesc.Replace("Augustus", lMonthSelected)
            lDesc = lDesc.Replace("September", lMonthSelected)
            lDesc = lDesc.Replace("Oktober", lMonthSelected)
            lDesc = lDesc.Replace("November", lMonthSelected)
            lDesc = lDesc.Replace("December", lMonthSelected)
            vsProducts.SetData(ir, "description", lDesc)
        Next

    End Sub

    ''' <summary>
    ''' Makes one copy of the displayed sheet for each month after the current one up to December,
    ''' each with its invoice-from date on the first of that month. For example, in month 9 it makes
    ''' three copies, for months 10, 11 and 12, and in December it makes none. Setting dtinvoicefrom
    ''' fires ChangeMonthText, which rewrites the month names. SaveSheet then selects the new leaf,
    ''' and AfterSelect loads it, so each later copy is made from the one before.
    ''' </summary>
    Private Sub Dupliceer12xperMaandToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dupliceer12xperMaandToolStripMenuItem.Click

        Dim lcurrentmonth As Integer = Now.Date.Month
        For i = lcurrentmonth + 1 To 12
            duplicate()
            dtinvoicefrom.Value = DateSerial(Now.Date.Year, i, 1)
            SaveSheet()
            ' Lets the form process pending messages between copies, so the tree and the grids
            ' redraw while the loop runs.
            System.Windows.Forms.Application.DoEvents()
        Next i
    End Sub

End Class
