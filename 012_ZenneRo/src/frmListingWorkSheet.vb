' Lists worksheets in a grid, either for a date range the user picks or for one customer, and
' turns each worksheet into several grid rows: one per work-time line, one per product line and
' one for a non-empty internal note, depending on which type items are checked in the menu. On
' load, captions are translated first and then the column menu is built from those captions, so
' saved visibility settings are keyed by the translated caption text. Print, preview and export
' all read the grid as it was last filled. The toolbar is merged on each client-size change and
' the merge is undone on closing.
Imports JalveRix.clGlobal

Public Class frmListingWorkSheet
    Dim mysql As New JalveRix.clMySQL
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    Dim CM As New JalveRix.clCommon

    Private Sub translate()
        Try
            ' Captions and tooltips are only replaced when _ML is set; otherwise the designer
            ' texts stay.
            If _ML Then
                Me.Text = _TL(1613)
                Me.btSearch.ToolTipText = _TL(1614)
                Me.btPrint.ToolTipText = _TL(1615)
                Me.btPreview.ToolTipText = _TL(1616)
                Me.btExport.ToolTipText = _TL(1617)
                Me.btColumn.ToolTipText = _TL(1618)
                Me.ToolStripDropDownButton1.ToolTipText = _TL(1619)
                Me.ToolStripLabel1.Text = _TL(1620)
                'GRID
                Me.vs.Cols("customer").Caption = _TL(1621)
                Me.vs.Cols("date").Caption = _TL(1622)
                Me.vs.Cols("id").Caption = _TL(1623)
                Me.vs.Cols("type").Caption = _TL(1624)
                Me.vs.Cols("description").Caption = _TL(1625)
            End If
        Catch f As Exception
            mysql.Errorhandler(f.Message, f.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A customer id of 0 means a date-range listing; any other value lists every worksheet of that
    ''' customer with no date limit.
    ''' </summary>
    Public Sub GetReports(Optional ByVal lcustomerid As Long = 0)
        Dim strSearch As String = ""
        Dim conn As ADODB.Connection
        conn = mysql.open
        Try
            vs.Redraw = False
            ' Only the header row is kept, so each call rebuilds the grid from scratch and data
            ' rows start at index 1.
            vs.Rows.Count = 1
            Dim iPos As Integer
            Dim result As Boolean = True
            Dim lDateFrom As Date = Now.Date
            Dim lDateTill As Date = Now.Date
            Dim Cc As New JalveRix.clCommon
            ' In date mode, the user picks the range first. If Selectdates returns False, no query
            ' runs and the grid stays empty.
            If lcustomerid = 0 Then
                result = Cc.Selectdates(lDateFrom, lDateTill)
                Me.txtDates.Text = lDateFrom & " <-> " & lDateTill
            Else
                Me.txtDates.Text = Cc.GetCustomerName(conn, lcustomerid)
                ' For a single customer the search button and the customer column are hidden,
                ' since every row would show the same customer.
                Me.btSearch.Visible = False
                Me.vs.Cols("customer").Visible = False
            End If
            Dim rsTemp As ADODB.Recordset
            Dim rsW As ADODB.Recordset
            Dim rsP As ADODB.Recordset
            If result Then
                'zoeken van alle werktijdrods
                strSearch = " SELECT tblsheet.fldcustomerid,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts WHERE tblcustomercontacts.fldcustomerid = tblsheet.fldcustomerid and tblcustomercontacts.fldindex = 0) as name,tblsheet.flddate,tblsheet.fldsheetid,tblsheet.fldinternal FROM tblsheet "
                If lcustomerid = 0 Then
                    ' Dates are formatted yyyy-MM-dd and both bounds are inclusive, so picking the
                    ' same day for both lists just that day.
                    strSearch &= " WHERE tblsheet.flddate >= '" & Format(lDateFrom, "yyyy-MM-dd") & "' AND tblsheet.flddate <= '" & Format(lDateTill, "yyyy-MM-dd") & "' "
                Else
                    strSearch &= " WHERE tblsheet.fldcustomerid = " & lcustomerid & " "
                End If
                strSearch &= " ORDER BY tblsheet.flddate,tblsheet.fldsheetid;"
                rsTemp = New ADODB.Recordset
                iPos = 1
                ' A static cursor is used here and for the item queries because the item loops
                ' need RecordCount to grow the grid before filling it.
                rsTemp.Open(strSearch, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rsTemp.EOF
                    ' Rows are written in a fixed order per worksheet: work times, then products,
                    ' then the note. For example, a sheet with 2 work times, 3 products and a note
                    ' adds 6 rows.
                    If WerktijdenToolStripMenuItem.Checked Then
                        'Zoeken van werktijden
                        strSearch = " SELECT fldfrom,fldtill,flddescription from tblsheetitems1 where fldsheetid = " & rsTemp.Fields("fldsheetid").Value & " ORDER BY fldindex;"
                        rsW = New ADODB.Recordset
                        rsW.Open(strSearch, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        ' The grid is enlarged by the whole record count at once, and iPos walks
                        ' through the new rows.
                        vs.Rows.Count += rsW.RecordCount
                        Do While Not rsW.EOF
                            vs.Item(iPos, "customerid") = rsTemp.Fields("fldcustomerid").Value
                            vs.Item(iPos, "customer") = rsTemp.Fields("name").Value
                            vs.Item(iPos, "date") = rsTemp.Fields("flddate").Value
                            vs.Item(iPos, "id") = rsTemp.Fields("fldsheetid").Value
                            vs.Item(iPos, "type") = "Werktijd"
                            ' The description shows the work description followed by its from and
                            ' till values in brackets.
                            vs.Item(iPos, "description") = rsW.Fields("flddescription").Value & "  (" & rsW.Fields("fldfrom").Value & " <-> " & rsW.Fields("fldtill").Value & ")"
                            iPos += 1
                            rsW.MoveNext()
                        Loop
                        rsW.Close()
                    End If
                    If ProductenToolStripMenuItem.Checked Then
                        'zoeken van producten
                        strSearch = " SELECT flddescription, fldqty,fldprice from tblsheetitems2 where fldsheetid = " & rsTemp.Fields("fldsheetid").Value & " ORDER BY fldindex;"
                        rsP = New ADODB.Recordset
                        rsP.Open(strSearch, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
                        vs.Rows.Count += rsP.RecordCount
                        Do While Not rsP.EOF
                            vs.Item(iPos, "customerid") = rsTemp.Fields("fldcustomerid").Value
                            vs.Item(iPos, "customer") = rsTemp.Fields("name").Value
                            vs.Item(iPos, "date") = rsTemp.Fields("flddate").Value
                            vs.Item(iPos, "id") = rsTemp.Fields("fldsheetid").Value
                            vs.Item(iPos, "type") = "Producten"
                            vs.Item(iPos, "description") = rsP.Fields("fldqty").Value & " x " & rsP.Fields("flddescription").Value
                            iPos += 1
                            rsP.MoveNext()
                        Loop
                        rsP.Close()
                    End If
                    ' A note adds at most one row per worksheet, and only when the internal text
                    ' is non-empty.
                    If NotasToolStripMenuItem.Checked Then
                        Dim nota As String = rsTemp.Fields("fldinternal").Value
                        If nota.Length > 0 Then
                            vs.Rows.Count += 1
                            vs.Item(iPos, "customerid") = rsTemp.Fields("fldcustomerid").Value
                            vs.Item(iPos, "customer") = rsTemp.Fields("name").Value
                            vs.Item(iPos, "date") = rsTemp.Fields("flddate").Value
                            vs.Item(iPos, "id") = rsTemp.Fields("fldsheetid").Value
                            vs.Item(iPos, "type") = "nota"
                            vs.Item(iPos, "description") = rsTemp.Fields("fldinternal").Value
                            iPos += 1
                        End If
                    End If
                    rsTemp.MoveNext()
                Loop
                rsTemp.Close()
                ' Sizing runs once after all rows are in, while redraw is still off.
                vs.AutoSizeCols()
                vs.AutoSizeRows()
            End If
        Catch f As Exception
            mysql.Errorhandler(f.Message, f.ToString, True, strSearch)
        Finally
            ' The connection is closed and redraw restored even when a query fails, so the grid
            ' never stays frozen.
            mysql.Close(conn)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        GetReports()
    End Sub
    Private Sub setMenu()
        Dim i As Integer = 0
        ' The loop starts at column index 3, so the first three columns get no menu entry and
        ' their visibility can't be toggled.
        For i = 3 To vs.Cols.Count - 1
            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            ' A column with no stored setting defaults to 1, so it starts visible.
            Dim custo As Object = CBool(CM.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
            column.Checked = custo
            vs.Cols(i).visible = custo
            ' The column index in Tag is what ColumnChanged uses to find the grid column again.
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next i
    End Sub
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As EventArgs) Handles column.Click
        Dim klick As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = klick
        ' The setting is saved under the menu text, which equals the caption setMenu read it with,
        ' so the next load finds it again.
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, klick)
    End Sub
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim lsPrint As New JalveRix.clPrintPreview
        ' The page title joins the form title and the dates or customer text that GetReports put
        ' in txtDates.
        lsPrint.PrintFlex(vs, MainForm, C1.Win.C1FlexGrid.PrintGridFlags.None, , Me.Text & " ==> " & txtDates.Text)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim lsPrint As New JalveRix.clPrintPreview
        ' This differs from btPrint only in passing True as the fourth argument.
        lsPrint.PrintFlex(vs, MainForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text & " ==> " & txtDates.Text)
    End Sub


    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim se As New JalveRix.clCommon
        ' The export takes the grid's current contents, using the form title as its name.
        se.SaveExcel(vs, Me.Text)
    End Sub

    Private Sub frmListingWorkSheet_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' This runs on every client-size change and passes the current WindowState, so the merge
        ' follows maximize and restore.
        CM.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmListingWorkSheet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This removes this form's toolbar items from the main toolbar so they don't remain there
        ' after the form closes.
        ToolStripManager.RevertMerge(MainForm.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmListingWorkSheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When VIRTUAL is set, the preview button is hidden, leaving print and export.
        If VIRTUAL Then btPreview.Visible = False
        translate()
        setMenu()
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
