' Shows guarantee records for a chosen date range in a C1FlexGrid, filtered by validated status
' and by the sign of the quantity. On load the form translates its captions, builds a
' column-visibility menu from stored settings, sets the loaded flag and then fills the grid. The
' date picker and every filter control call the same loader, which does nothing until that flag is
' set. Toolbar buttons print, preview or export the grid, or open the customer or reservation held
' in the selected row's lstItem cells.
Imports C1.Win.C1FlexGrid

Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Public Class frmWarrantyRegistrations
    Dim mysql As New JalveRix.clMySQL
    Dim CM As New JalveRix.clCommon
    ''' <summary>
    ''' Inclusive date range for the query. Both bounds start at today, so the first load lists only
    ''' today's records; btSearch passes them to Selectdates and reloads only when it returns True.
    ''' </summary>
    Dim dtfrom As Date = Now.Date
    Dim dttill As Date = Now.Date
    ''' <summary>
    ''' Keeps LoadRegistrations a no-op until Load has translated the captions and built the column
    ''' menu.
    ''' </summary>
    Dim boloaded As Boolean = False
#Region "translations"
    ''' <summary>
    ''' Captions change only when _ML is set; grid columns are found by key, so a missing key throws
    ''' and is passed to Errorhandler.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Text = _TL(1871)
                btSearch.ToolTipText = _TL(1872)
                btPrint.ToolTipText = _TL(1873)
                btPreview.ToolTipText = _TL(1874)
                btExport.ToolTipText = _TL(1875)
                btCustomer.ToolTipText = _TL(1876)
                btReservation.ToolTipText = _TL(1877)
                ToolStripLabel1.Text = _TL(1878)
                optINOUT.Text = _TL(1879)
                optIN.Text = _TL(1880)
                optOUT.Text = _TL(1881)
                chkValidated.Text = _TL(1882)
                vs.Cols("datetime").Caption = _TL(1883)
                vs.Cols("description").Caption = _TL(1884)
                vs.Cols("qty").Caption = _TL(1885)
                vs.Cols("price").Caption = _TL(1886)
                vs.Cols("sub").Caption = _TL(1887)
                vs.Cols("extratext").Caption = _TL(1888)
                vs.Cols("method").Caption = _TL(1889)
                vs.Cols("reservation").Caption = _TL(1890)
                vs.Cols("object").Caption = _TL(1891)
                vs.Cols("customer").Caption = _TL(1892)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region
#Region "init"

    Private Sub frmWarrantyRegistrations_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every client-size change, so maximizing or restoring passes the new WindowState
        ' to MergeToolbar.
        CM.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmWarrantyRegistrations_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge into the main form's toolstrip so this form's buttons do not stay there
        ' after closing.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmWarrantyRegistrations_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then btPreview.Visible = False

        ' translate must run before setMenu, because setMenu uses the column captions as keys for
        ' the stored visibility settings.
        translate()
        setMenu()
        Application.DoEvents()
        
        ' Must be set before the call below, or LoadRegistrations would return without querying.
        boloaded = True
        LoadRegistrations()
    End Sub
#End Region
#Region "menu"
    ''' <summary>
    ''' Reassigned for each menu item, so it ends up referring to the last one created; setMenu
    ''' wires every item with AddHandler.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem
    Private Sub setMenu()
        Dim i As Integer = 0

        ' Starts at 2, so column 0 and column 1, which the loader fills by index with the
        ' date-time, get no menu entry and keep their designer visibility.
        For i = 2 To vs.Cols.Count - 1

            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True

            ' The stored value is read under the form name and the current caption with a default
            ' of 1, so a column with no saved setting is shown.
            Dim bol As Object = CBool(CM.GetRegister(Name, vs.Cols(i).Caption, 1))


            column.Checked = bol
            vs.Cols(i).Visible = bol
            ' The column index is kept in Tag so ColumnChanged can find the column without
            ' matching captions.
            column.Tag = i

            btColumn.DropDownItems.Add(column)

            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub
    ''' <summary>
    ''' CheckOnClick has already toggled Checked before Click fires, so the new state is read here;
    ''' it is saved under the item text, the same key setMenu reads, and CStr gives "True" or
    ''' "False", which CBool reads back.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As EventArgs) Handles column.Click
        Dim bol As Boolean

        If CType(sender, ToolStripMenuItem).Checked Then
            bol = True
        Else
            bol = False
        End If
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = bol

        CM.SaveRegister(Name, CType(sender, ToolStripMenuItem).Text, CStr(bol))

    End Sub
#End Region
#Region "grid"
    Private Sub LoadRegistrations()

        Try

            If boloaded Then
                Cursor = Cursors.WaitCursor
                ' With equal bounds the period box shows one date; otherwise it shows both, joined
                ' by an arrow.
                If dtfrom = dttill Then
                    txtPeriod.Text = CStr(dtfrom)
                Else
                    txtPeriod.Text = CStr(dtfrom) & " <-> " & CStr(dttill)
                End If
                ' Subqueries add the product description, the pay method, the reservation year,
                ' number and customer, and the name of the customer contact with fldindex 0.
                ' Subtotal is qty times price, so 2 at 15.50 gives 31.00. The upper bound is the
                ' day after dttill with a strict less-than, so records at any time on dttill
                ' itself are kept.
                Dim sql As String = "SELECT fldid, fldproductid,(select flddescription from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid) as flddescription,fldqty,fldprice,fldfreetext,flddatetime,(fldqty*fldprice) as subtotal,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblguarantees.fldpayid) as method,tblguarantees.fldreservationid, (select fldyear from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldyear,(select fldresnr from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as fldresnr,(select fldcustomer from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as customerid,(select (select fldname from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) from tblreservation where tblreservation.fldreservationid = tblguarantees.fldreservationid) as name, tblguarantees.fldguarantee,tblguarantees.fldvalidated " & _
                "from tblguarantees " & _
                "where flddatetime >= '" & Format(dtfrom, "yyyy-MM-dd") & "' AND flddatetime < '" & Format(dttill.AddDays(1), "yyyy-MM-dd") & "' "
                'add validated requirement
                If Not chkValidated.Checked Then sql &= " AND fldvalidated = 0 "

                ' optIN counts zero quantities as incoming, optOUT keeps only negative ones, and
                ' optINOUT adds no condition.
                If optIN.Checked Then
                    sql &= " AND fldQTY >= 0"
                ElseIf optOUT.Checked Then
                    sql &= " AND fldqty < 0"

                End If

                ' Rows are written in recordset order, so this ordering is the grid's display
                ' order.
                sql &= " ORDER BY flddatetime;"

                ' Redraw is switched off while rows are written; the outer Finally turns it back
                ' on even after an error.
                vs.Redraw = False
                Dim common As New JalveRix.clCommon
                Dim mysqlconn As Connection = mysql.Open
                Dim rs As New Recordset
                Try
                rs.Open(sql, mysqlconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The extra row keeps row 0 for the header, which is why data rows start at index
                ' 1.
                vs.Rows.Count = rs.RecordCount + 1
                Dim i As Integer = 1
                Do While Not rs.EOF

                    vs.item(i, 1) = rs.Fields("flddatetime").Value
                    Dim descr As String = "?"
                    If Not IsDBNull(rs.Fields("flddescription").Value) Then descr = rs.Fields("flddescription").Value
                    ' lstItem pairs the product ID with its text so the cell can still give the
                    ' ID; a product with no description shows "?".
                    vs.item(i, "description") = New clsLibrary.lstItem(rs.Fields("fldproductid").Value, descr, "")
                    vs.item(i, "qty") = rs.Fields("fldqty").Value
                    vs.item(i, "price") = rs.Fields("fldprice").Value
                    vs.item(i, "sub") = rs.Fields("subtotal").Value
                    If Not IsDBNull(rs.Fields("fldfreetext").Value) Then vs.item(i, "extratext") = rs.Fields("fldfreetext").Value Else vs.item(i, "extratext") = ""
                    vs.item(i, "method") = rs.Fields("method").Value
                    ' A reservation shows as "year, number"; without a reservation number the cell
                    ' gets ID "0" and text "?".
                    If Not IsDBNull(rs.Fields("fldresnr").Value) Then vs.item(i, "reservation") = New clsLibrary.lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "") Else vs.item(i, "reservation") = New clsLibrary.lstItem("0", "?", "")
                    If Not IsDBNull(rs.Fields("name").Value) Then vs.item(i, "customer") = New clsLibrary.lstItem(rs.Fields("customerid").Value, rs.Fields("name").Value, "") Else vs.item(i, "customer") = New clsLibrary.lstItem("0", "?", "")
                    ' Reuses the open connection and runs one extra lookup for every row.
                    vs.item(i, "object") = common.GetReservationObjects(mysqlconn, rs.Fields("fldreservationid").Value)

                    i = i + 1
                    rs.MoveNext()
                Loop
                Finally
                    ' The recordset is closed only if still open, and the connection is released
                    ' before the outer handler reports any error.
                    If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
                    mysql.Close(mysqlconn)
                End Try
            End If
        Catch ex As Exception
            ' On an error, rows written before the failure stay in the grid.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Sizes columns from index 1 onward to fit the loaded data.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            Cursor = Cursors.Default
        End Try
    End Sub
#End Region
#Region "buttons"
    Private Sub chkValidated_CheckedChanged(sender As Object, e As EventArgs) Handles chkValidated.CheckedChanged
        LoadRegistrations()

    End Sub
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        Dim common As New JalveRix.clCommon
        ' Reloads only when the date dialog reports success, so a cancelled dialog leaves the grid
        ' as it was.
        If common.Selectdates(dtfrom, dttill) Then
            LoadRegistrations()
        End If

    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim print As New clPrintPreview()
        ' Print and preview differ only by the True argument; both title the output with the form
        ' text and the period.
        print.PrintFlex(vs, Mainform, PrintGridFlags.None, , Text & " ==> " & txtPeriod.Text)
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick

        Dim print As New clPrintPreview()
        print.PrintFlex(vs, Mainform, PrintGridFlags.None, True, Text & " ==> " & txtPeriod.Text)
    End Sub
    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim common As New JalveRix.clCommon
        common.SaveExcel(vs, Text)
    End Sub
    Private Sub btCustomer_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btCustomer.Click
        Try
            ' Row 0 is the header and a negative Row means nothing is selected; the type check
            ' skips cells that hold no lstItem.
            If vs.Row > 0 Then
                If TypeOf vs.item(vs.Row, "customer") Is lstItem Then
                    Dim sql As Connection = mysql.Open
                    ' A connection is opened just for showcustomer and closed once it returns.
                    Mainform.showcustomer(sql, CType(vs.item(vs.Row, "customer"), lstItem).GetID)
                    mysql.Close(sql)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btReservation_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                If TypeOf vs.item(vs.Row, "reservation") Is lstItem Then
                    ' Rows without a reservation carry the placeholder ID "0", which is passed on
                    ' as it is.
                    Mainform.showreservation(CType(vs.item(vs.Row, "reservation"), lstItem).GetID)


                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Close()
    End Sub
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Close()

    End Sub
#End Region
#Region "validation"
    ''' <summary>
    ''' Switching options also raises CheckedChanged on the option being unchecked, so each handler
    ''' reloads only for the option that became checked, giving one query per switch.
    ''' </summary>
    Private Sub optINOUT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optINOUT.CheckedChanged
        If optINOUT.Checked Then
            LoadRegistrations()
        End If
    End Sub
    Private Sub optIN_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optIN.CheckedChanged
        If optIN.Checked Then
            LoadRegistrations()
        End If
    End Sub

    Private Sub optOUT_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optOUT.CheckedChanged
        If optOUT.Checked Then
            LoadRegistrations()
        End If
    End Sub

#End Region
#Region "exit"
    Private Sub btExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which removes the merged toolbar.
        Close()
    End Sub
#End Region
End Class
