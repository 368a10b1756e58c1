' Lists message detail lines in a C1FlexGrid, either for a date range or for one customer,
' narrowed by three status menu items. LoadMessages is the central routine: it stores the customer
' id in ccustomerid, builds the SQL text, and fills the grid one row per record. Button handlers,
' the status items and the Activated event call it again with the stored customer id, so the same
' view is rebuilt after each edit. Load translates captions, builds the column-visibility menu
' from registry values and, when setting 264 is on, fills the object combo. Add, change and delete
' act on the selected grid row, and cells holding RTF text are drawn by OwnerDrawCell.
Imports System.Windows.Forms
Imports System.Windows
Imports System.Drawing
Imports ADODB
Imports JalveRix
Imports JalveRix.clsLibrary
Imports ZallaLio

Public Class frmListMessages

    ''' <summary>
    ''' One shared instance opens and closes the connections and reports errors for every handler on
    ''' the form.
    ''' </summary>
    Private mysql As New clMySQL
    ''' <summary>
    ''' The default range runs from three months before today up to today. LoadMessages replaces it
    ''' only when Selectdates succeeds, so later reloads keep the last chosen range.
    ''' </summary>
    Dim dtstart As Date = Now.Date.AddMonths(-3)
    Dim dtend As Date = Now.Date
    ''' <summary>
    ''' Zero means date-range mode and any other value means single-customer mode. Only LoadMessages
    ''' assigns this field, and every reload passes it back in.
    ''' </summary>
    Dim ccustomerid As Long = 0

    ''' <summary>
    ''' Captions change only when the multi-language flag is on; otherwise the designer text stays.
    ''' Because each column is looked up by key, a missing key throws, and the captions after it
    ''' keep their designer text.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1645)
                btNew.ToolTipText = clGlobal._TL(1646)
                btAddMessage.ToolTipText = clGlobal._TL(1647)
                btChange.ToolTipText = clGlobal._TL(1648)
                btDelete.ToolTipText = clGlobal._TL(1649)
                btSearch.ToolTipText = clGlobal._TL(1650)
                btPrint.ToolTipText = clGlobal._TL(1651)
                btPreview.ToolTipText = clGlobal._TL(1652)
                btExport.ToolTipText = clGlobal._TL(1653)
                btCustomer.ToolTipText = clGlobal._TL(1654)
                btMethods.ToolTipText = clGlobal._TL(1655)
                OpenToolStripMenuItem.Text = clGlobal._TL(1656)
                BezigToolStripMenuItem.Text = clGlobal._TL(1657)
                AfgewerktToolStripMenuItem.Text = clGlobal._TL(1658)
                btColumn.ToolTipText = clGlobal._TL(1659)
                ToolStripLabel1.Text = clGlobal._TL(1660)
                vs.Cols.Item("customer").Caption = clGlobal._TL(1661)

                vs.Cols.Item("id").Caption = clGlobal._TL(1662)
                vs.Cols.Item("datetime").Caption = clGlobal._TL(1663)
                vs.Cols.Item("status").Caption = clGlobal._TL(1664)
                vs.Cols.Item("user").Caption = clGlobal._TL(1665)
                vs.Cols.Item("description").Caption = clGlobal._TL(1666)
                btChange.Text = clGlobal._TL(1668)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' After OK the list is rebuilt in the current mode without asking again for dates.
    ''' </summary>
    Private Sub btNew_Click(sender As System.Object, e As System.EventArgs) Handles btNew.Click
        Try
            Dim f As New frmAddMessage
            If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                LoadMessages(False, ccustomerid)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' NewDate matters only in date mode, where it asks for a range. If Selectdates returns False,
    ''' result stays False and the grid keeps its old rows. In customer mode the search button is
    ''' hidden and the description shows the customer's name.
    ''' </summary>
    Public Sub LoadMessages(Optional NewDate As Boolean = True, Optional lCustomerid As Long = 0)
        Try
            Dim strsql As String
            Dim rs As ADODB.Recordset
            Dim conn As ADODB.Connection
            Dim Row As Integer
            Dim result As Boolean = True
            Dim cmn As New clCommon
            Dim strwhere As String
            Dim dtdate As Date
            Dim strdesc As String
            ' Redraw stays off while rows are filled. The outer Finally turns it back on even when
            ' the inner block fails.
            vs.Redraw = False
            ccustomerid = lCustomerid
            Try
                conn = mysql.open()
                If ccustomerid = 0 Then
                    btSearch.Visible = True
                    If NewDate Then
                        result = cmn.Selectdates(dtstart, dtend)
                        If result Then
                            txtListDescription.Text = dtstart & " <-> " & dtend
                        End If
                    End If
                Else
                    txtListDescription.Text = cmn.GetCustomerName(conn, ccustomerid)
                    btSearch.Visible = False
                End If
                If result Then
                    ' The query starts from the detail rows and left-joins the headers, so each
                    ' detail line becomes one grid row. Name comes from the customer contact with
                    ' index 0, and the user name comes from a subquery.
                    strsql = " SELECT tblmessage.fldid,tblmessage.fldcustomerid,(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblmessage.fldcustomerid and tblcustomercontacts.fldindex = 0) as name,tblmessage.fldstatus,tblmessagedetail.flddatetime,tblmessagedetail.fldmessage,tblmessagedetail.flduserid,(select fldusername from tblusers where tblusers.flduserid = tblmessagedetail.flduserid) as username,tblmessagedetail.fldmessageid from tblmessagedetail LEFT JOIN tblmessage on tblmessagedetail.fldid = tblmessage.fldid "
                    If ccustomerid = 0 Then
                        ' The upper bound is the day after dtend, so entries with a time of day on
                        ' dtend itself still match. For example, an end date of the 10th gives the
                        ' bound '...-11'.
                        strsql = strsql & " WHERE tblmessagedetail.flddatetime >='" & Format(dtstart, "yyyy-MM-dd") & "' AND tblmessagedetail.flddatetime <= '" & Format(dtend.AddDays(1), "yyyy-MM-dd") & "' "
                    Else
                        strsql = strsql & " WHERE tblmessage.fldcustomerid = " & ccustomerid & " "
                    End If
                    'start status
                    strwhere = ""
                    ' The checked status items are joined with OR inside brackets and ANDed onto
                    ' the WHERE. With the first and third checked this gives "AND
                    ' (tblmessage.fldstatus = 0 OR tblmessage.fldstatus = 2)". With none checked,
                    ' no status filter is added.
                    If OpenToolStripMenuItem.Checked Then
                        strwhere = strwhere & "tblmessage.fldstatus = 0"
                    End If
                    If BezigToolStripMenuItem.Checked Then
                        If strwhere.Length > 0 Then
                            strwhere = strwhere & " OR "
                        End If
                        strwhere = strwhere & "tblmessage.fldstatus = 1"
                    End If
                    If AfgewerktToolStripMenuItem.Checked Then
                        If strwhere.Length > 0 Then
                            strwhere = strwhere & " OR "
                        End If
                        strwhere = strwhere & "tblmessage.fldstatus = 2"
                    End If
                    If strwhere.Length > 0 Then
                        strsql = strsql & " AND (" & strwhere & ")"
                    End If
                    'end status

                    strsql = strsql & " ORDER BY name,tblmessage.fldid,tblmessagedetail.flddatetime;"
                    rs = New ADODB.Recordset
                    ' Rows are ordered by contact name, then message id, then time, so the lines
                    ' of one message stay together.
                    rs.Open(strsql, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' Row 0 is the header, so the grid needs one more row than there are records,
                    ' and filling starts at row 1.
                    vs.Rows.Count = rs.RecordCount + 1
                    Row = 1
                    While rs.EOF = False
                        vs.Item(Row, "customerid") = rs.Fields("fldcustomerid").Value
                        vs.Item(Row, "customer") = rs.Fields("name").Value
                        vs.Item(Row, "id") = rs.Fields("fldid").Value
                        dtdate = CDate(rs.Fields("flddatetime").Value)
                        ' Only the date part is shown; the time of day is dropped.
                        vs.Item(Row, "datetime") = dtdate.Date

                        ' Codes 0, 1 and 2 use the same captions as the three filter items. Any
                        ' other code leaves the status cell empty.
                        If rs.Fields("fldstatus").Value = 0 Then
                            vs.Item(Row, "status") = IIf(clGlobal._ML, clGlobal._TL(1656), "open")
                        ElseIf rs.Fields("fldstatus").Value = 1 Then
                            vs.Item(Row, "status") = IIf(clGlobal._ML, clGlobal._TL(1657), "bezig")
                        ElseIf rs.Fields("fldstatus").Value = 2 Then
                            vs.Item(Row, "status") = IIf(clGlobal._ML, clGlobal._TL(1658), "afgewerkt")
                        End If

                        ' The text may be RTF, which OwnerDrawCell renders instead of showing it
                        ' raw.
                        strdesc = rs.Fields("fldmessage").Value
                        vs.Item(Row, "description") = strdesc
                        ' messageid identifies one detail line and is used by change and delete.
                        ' The id column is the header id that add-message uses.
                        vs.Item(Row, "messageid") = rs.Fields("fldmessageid").Value

                        Row = Row + 1
                        rs.MoveNext()
                    End While
                End If
                vs.Redraw = True
                ' Columns are sized from column 1 onward, then rows are fitted to their content,
                ' and then the columns are sized again.
                vs.AutoSizeCols(1)
                vs.AutoSizeRows()
                vs.AutoSizeCols(1)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            Finally
                ' The recordset is closed only if it is open, and the connection is handed back on
                ' success and on error.
                If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then
                    rs.Close()
                End If
                If conn IsNot Nothing Then
                    mysql.Close(conn)
                End If
            End Try
        Finally
            vs.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' A cell whose display text starts with "{\rtf" is drawn as rich text. The background is
    ''' painted first, then the RTF is rendered into the cell bounds with the style's colours, then
    ''' the border. Setting Handled stops the grid's own drawing, which would otherwise show the raw
    ''' RTF codes. Zero-size cells are skipped.
    ''' </summary>
    Private Sub vs_OwnerDrawCell(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.OwnerDrawCellEventArgs) Handles vs.OwnerDrawCell
        Dim s As String = vs.GetDataDisplay(e.Row, e.Col)
        If (e.Bounds.Width = 0) Or (e.Bounds.Height = 0) Then
            Return
        End If
        If (s.StartsWith("{\rtf")) Then
            e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Background)
            Me._rtf.Rtf = s
            Me._rtf.ForeColor = e.Style.ForeColor
            Me._rtf.BackColor = e.Style.BackColor
            Me._rtf.RenderTo(e.Graphics, e.Bounds)
            e.DrawCell(C1.Win.C1FlexGrid.DrawCellFlags.Border)
            e.Handled = True
        End If
    End Sub

    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        ' With the default arguments this asks for a new range and resets the form to date mode.
        LoadMessages()
    End Sub

    Private Sub btAddMessage_Click(sender As System.Object, e As System.EventArgs) Handles btAddMessage.Click
        Try
            ' Row 0 is the header, so a value above zero means a data row is selected.
            If vs.Row > 0 Then
                Dim f As New frmAddMessage
                ' The new detail line is attached to the header id of the selected row.
                f.AddMessageFor(CLng(vs.Item(vs.Row, "id")))
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    LoadMessages(False, ccustomerid)
                End If
            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1669), "Melding selecteren!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btChange_Click(sender As System.Object, e As System.EventArgs) Handles btChange.Click
        Dim Messageid As Integer
        Try
            If vs.Row > 0 Then
                Dim f As New frmAddMessage
                ' The edit opens the single detail line given by messageid, not the whole message.
                Messageid = CInt(vs.Item(vs.Row, "messageid"))
                f.GetMessage(Messageid)
                If f.ShowDialog = Windows.Forms.DialogResult.OK Then
                    LoadMessages(False, ccustomerid)
                End If
            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1669), "Melding selecteren!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one checkable item for each column from index 3 to Count-2, so the first three columns
    ''' and the last one get no item. Visibility is read from the registry under the form name and
    ''' the column caption, defaulting to 1 (visible). Running after Translate means the translated
    ''' caption is the registry key. Tag keeps the column index for ColumnChanged.
    ''' </summary>
    Private Sub setMenu()
        Dim Regvalue As Object
        For i As Integer = 3 To (vs.Cols.Count - 2)
            column = New System.Windows.Forms.ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            Regvalue = CBool(CM.GetRegister(Me.Name, vs.Cols(i).Caption, 1))
            column.Checked = Regvalue
            vs.Cols(i).Visible = Regvalue
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub

    ''' <summary>
    ''' Uses the item's Tag as the column index and its text as the registry key, and saves the
    ''' checked state as "True" or "False".
    ''' </summary>
    Private Sub ColumnChanged(sender As System.Object, e As System.EventArgs) Handles column.Click
        Dim bl As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = bl
        CM.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, CStr(bl))
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim P As JalveRix.clPrintPreview = New JalveRix.clPrintPreview
        ' Prints the grid at actual size, titled with the form text and the current range or
        ' customer name.
        P.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, False, Me.Text & " ==> " & txtListDescription.Text)
    End Sub

    Private Sub btPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim P As JalveRix.clPrintPreview = New JalveRix.clPrintPreview
        ' Same as print, but with the preview flag set to True.
        P.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, True, Me.Text & " ==> " & txtListDescription.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim P As JalveRix.clPrintPreview = New JalveRix.clPrintPreview
        ' Prints an image of the whole form rather than the grid data.
        P.PrintForm(Me)
    End Sub
    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        Dim CM As New clCommon
        ' Exports the grid as it stands, named after the form title.
        CM.SaveExcel(vs, Me.Text)
    End Sub

    ''' <summary>
    ''' This runs on every activation, including the return from this form's own dialogs. It reloads
    ''' in the current mode, with the stored dates or customer, and does not ask for new dates.
    ''' </summary>
    Private Sub frmListMessages_Activated(sender As Object, e As System.EventArgs) Handles Me.Activated
        LoadMessages(False, ccustomerid)
    End Sub
    Private Sub frmListMessages_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' The toolbar merge depends on the window state. FormClosing undoes it on the main form's
        ' toolstrip.
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListMessages_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Preview is hidden when the VIRTUAL flag is set. Translate has to run before setMenu because
    ''' the menu text and registry keys come from the column captions.
    ''' </summary>
    Private Sub frmListMessages_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
        setMenu()
        If clGlobal.ST1(264) Then
            ' When setting 264 is on, the customer column header becomes "Object" and the combo
            ' gets an "Alle" item with id 0, followed by every non-deleted object in section/sort
            ' order.
            vs.Item(0, "customer") = "Object"
            ToolStripLabel2.Visible = True
            cbobject.Visible = True
            Dim conn As ADODB.Connection
            conn = mysql.open()
            cbobject.Items.Add(New clsLibrary.lstItem(0, "Alle", "", 0))
            Dim strsql As String = "select fldobjectname,fldobjectid from tblobjects where flddeleted = 0 order by fldsection,fldsort,fldobjectid;"
            Dim rs As New ADODB.Recordset
            rs.Open(strsql, conn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rs.EOF = False
                cbobject.Items.Add(New clsLibrary.lstItem(rs.Fields("fldobjectid").Value, rs.Fields("fldobjectname").Value, "", 0))
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(conn)

        End If
    End Sub

    ''' <summary>
    ''' Deletes one detail line after a Yes/No prompt that defaults to No. The grid row is removed
    ''' locally instead of reloading the list.
    ''' </summary>
    Private Sub btDelete_Click(sender As System.Object, e As System.EventArgs) Handles btDelete.Click
        Try
            If vs.Row > 0 Then

                If MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1670), "Melding verwijderen?"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim conn As ADODB.Connection
                    conn = mysql.open()
                    conn.Execute(" delete from tblmessagedetail where fldmessageid = " & CLng(vs.Item(vs.Row, "messageid")) & ";")
                    ' Any header left with no detail lines is deleted, so removing the last line
                    ' of a message also removes the message.
                    conn.Execute(" delete from tblmessage where fldid not in (select fldid from tblmessagedetail);")
                    vs.Rows.Remove(vs.Row)
                    mysql.Close(conn)
                    vs.AutoSizeCols(1)
                End If
            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1669), "Melding selecteren!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btCustomer.Click
        Dim lcustomerid As Long
        Dim conn As ADODB.Connection
        Try
            If vs.Row > 0 Then
                ' The customer id comes from the hidden customerid column. A value of 0 means no
                ' customer is linked, and a warning is shown instead.
                lcustomerid = vs.Item(vs.Row, "customerid")
                If lcustomerid <> 0 Then
                    conn = mysql.open()
                    clGlobal.Mainform.showcustomer(conn, lcustomerid)
                    mysql.Close(conn)
                Else
                    MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1671), "Geen klant"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            Else
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(1669), "Melding selecteren!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    Private Sub OpenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpenToolStripMenuItem.Click
        ' Each status item reloads the list, so the new check state takes effect at once in the
        ' current mode.
        LoadMessages(False, ccustomerid)
    End Sub

    Private Sub BezigToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BezigToolStripMenuItem.Click
        LoadMessages(False, ccustomerid)
    End Sub

    Private Sub AfgewerktToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AfgewerktToolStripMenuItem.Click
        LoadMessages(False, ccustomerid)
    End Sub

    Private Sub btRefresh_Click(sender As System.Object, e As System.EventArgs) Handles btRefresh.Click
        ' Refresh only re-fits row heights and does not reload any data.
        vs.AutoSizeRows()

    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Holds the most recent item created by setMenu.
    ''' </summary>
    Friend WithEvents column As ToolStripMenuItem
    ''' <summary>
    ''' Form-level helper used for registry settings and toolbar merging.
    ''' </summary>
    Dim CM As New clCommon
    ''' <summary>
    ''' One RTF renderer is reused for every owner-drawn cell.
    ''' </summary>
    Private _rtf As New clRTF.RTF
End Class
