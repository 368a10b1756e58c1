' Shows a list of reservations arriving or departing within a date range, optionally narrowed to
' chosen sections and tour operators, and lets the user print, export, open or batch-process the
' listed rows. Every filter change goes through one path: update the selection fields, open a
' connection, call LoadList, then close the connection. LoadList builds its SQL from
' CreateSearchquery, fills vs row by row, and sets the window title from CreateQueryDescription.
' The row cells hold lstItem objects, and the toolbar actions read their IDs back to open
' customers or reservations and to print envelopes and labels.
#Region "Imports"
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
#End Region

Public Class frmListingReservationSmall
#Region "Attributes"
    ''' <summary>
    ''' Filled by cm.GetSections on first activation and by btSections; each item becomes one OR-ed
    ''' subquery condition, and an empty list means no section filter at all.
    ''' </summary>
    Private SelectedSections As New List(Of lstItem)
    ''' <summary>
    ''' Stays empty until btTO is used, so the first load never filters on tour operator.
    ''' </summary>
    Private SelectedTo As New List(Of lstItem)
    Public Enum enTypeList
        Arrivals = 1
        Departures = 2
    End Enum
    ''' <summary>
    ''' Public so a caller can switch to departures; it must be set before the form is first
    ''' activated, because the first load happens then and later loads only come from the toolbar.
    ''' </summary>
    Public TypeList As enTypeList = enTypeList.Arrivals
    ''' <summary>
    ''' Both bounds default to today, so the first list covers a single day; the range is inclusive
    ''' at both ends.
    ''' </summary>
    Private dtfrom As DateTime = Now.Date
    Private dtTill As DateTime = Now.Date
    ''' <summary>
    ''' Activated fires every time the form regains focus; this flag limits the automatic load to
    ''' the first time.
    ''' </summary>
    Private blnActivated As Boolean = False
    Dim mysql As New clMySQL
    Dim cm As New clCommon
#End Region

#Region "Routines"
    ''' <summary>
    ''' Captions are replaced only when _ML is set; an error here is reported but does not stop the
    ''' Load handler from continuing with setMenu.
    ''' </summary>
    Private Sub translate()
        'local translation
        Try
            If _ML Then
                Me.Text = _TL(1555)
                Me.btSelectedDates.ToolTipText = _TL(1556)
                Me.btSections.ToolTipText = _TL(1557)
                Me.btTO.ToolTipText = _TL(1558)
                Me.btPrint.ToolTipText = _TL(1559)
                Me.btPreview.ToolTipText = _TL(1560)
                Me.btExport.ToolTipText = _TL(1561)
                Me.btCustomer.ToolTipText = _TL(1562)
                Me.btReservation.ToolTipText = _TL(1563)
                Me.btPrintenveloppes.ToolTipText = _TL(1564)
                Me.btPrintLabels.ToolTipText = _TL(1565)
                Me.btColumn.ToolTipText = _TL(1567)
                Me.btLoadIntoBigList.ToolTipText = _TL(1568)

                Me.vs.Cols("reservation").Caption = _TL(1569)
                Me.vs.Cols("begindate").Caption = _TL(1570)
                Me.vs.Cols("enddate").Caption = _TL(1571)
                Me.vs.Cols("object").Caption = _TL(1572)
                Me.vs.Cols("customer").Caption = _TL(1573)
                Me.vs.Cols("persons").Caption = _TL(1574)
                Me.vs.Cols("rent").Caption = _TL(1575)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Builds one checkable menu entry per column from index 1 on, skipping column 0; the saved
    ''' visibility is keyed by the column caption, and the default 1 makes columns visible when
    ''' nothing is stored yet.
    ''' </summary>
    Private Sub setMenu()
        'columns checked as displayed
        For i As Integer = 1 To Me.vs.Cols.Count - 1
            column = New ToolStripMenuItem(Me.vs.Cols(i).Caption)
            column.CheckOnClick = True
            Dim value As Boolean = cm.GetRegister(Me.Name, Me.vs.Cols(i).Caption, 1)
            column.Checked = value
            Me.vs.Cols(i).Visible = value
            ' The column index kept in Tag lets ColumnChanged find the column again without
            ' matching captions.
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub
    ''' <summary>
    ''' Saves under the menu text, which equals the caption setMenu read the setting with, so the
    ''' same key is written and read back.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles column.Click
        Dim value As Boolean = CType(sender, ToolStripMenuItem).Checked
        Me.vs.Cols.Item(CType(sender, ToolStripMenuItem).Tag).visible = value

        'save setting
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, value)
    End Sub
    ''' <summary>
    ''' The local cm shadows the field. blnActivated is set only after the load succeeds, so an
    ''' exception from GetSections or opening the connection makes the next activation try again.
    ''' </summary>
    Private Sub frmReservationSmallListing_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            If Not blnActivated Then
                Dim cm As New clCommon
                SelectedSections = cm.GetSections()
                Dim dbconn As ADODB.Connection = mysql.open
                LoadList(dbconn)
                mysql.Close(dbconn)
                blnActivated = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub frmListingReservationSmall_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        'merge tollbar with mainform
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)

    End Sub
    ''' <summary>
    ''' Undoes the merge done on resize, so this form's buttons do not stay on the main toolbar
    ''' after it closes.
    ''' </summary>
    Private Sub frmListingReservationSmall_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        System.Windows.Forms.ToolStripManager.RevertMerge(CType(Mainform.toolstrip, ToolStrip), Me.ToolStrip1)

    End Sub
    ''' <summary>
    ''' translate must run before setMenu, because the menu texts and the registry keys come from
    ''' the translated captions.
    ''' </summary>
    Private Sub frmReservationSmallListing_Load(sender As Object, e As EventArgs) Handles Me.Load
        If VIRTUAL Then btPreview.Visible = False
        'translation
        translate()
        setMenu()
        btTO.Visible = ST1(86)
    End Sub

    ''' <summary>
    ''' Create searchquery
    ''' </summary>
    ''' <remarks>Attention : The select of the fields is done in the loadlist</remarks>
    Private Function CreateSearchquery() As String
        ' Leaves out deleted reservations and those with customer 0.
        Dim strwhere As String = " WHERE tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 "
        Dim strsection As String = ""
        For Each item As clsLibrary.lstItem In Me.SelectedSections
            If strsection.Length > 0 Then strsection &= " OR "
            ' A reservation matches a section when any of its non-deleted objects lies in that
            ' section.
            strsection &= " tblreservation.fldreservationid IN (select tblreservationobjects.fldreservationid from tblreservationobjects LEFT JOIN tblobjects ON tblreservationobjects.fldobjectid = tblobjects.fldobjectid WHERE tblobjects.flddeleted = 0 AND tblobjects.fldsection = " & item.GetID & ")"
        Next
        Dim strTO As String = ""
        For Each item As clsLibrary.lstItem In Me.SelectedTo
            If strTO.Length > 0 Then strTO &= " OR "
            strTO &= "tblreservation.fldtoid = " & item.GetID
        Next

        ' Only the date part is formatted, and both bounds are inclusive, so from equal to till
        ' still matches that whole day.
        If Me.TypeList = enTypeList.Arrivals Then
            strwhere &= " AND fldbegindate >='" & Format(Me.dtfrom, "yyyy-MM-dd") & "' AND fldbegindate <='" & Format(Me.dtTill, "yyyy-MM-dd") & "'"
        ElseIf Me.TypeList = enTypeList.Departures Then
            strwhere &= " AND fldenddate >='" & Format(Me.dtfrom, "yyyy-MM-dd") & "' AND fldenddate <='" & Format(Me.dtTill, "yyyy-MM-dd") & "'"
        End If
        ' Each OR group is wrapped in parentheses so its ORs cannot escape the surrounding ANDs.
        If strTO.Length > 0 Then strwhere &= " AND (" & strTO & ")"
        If strsection.Length > 0 Then strwhere &= " AND (" & strsection & ")"
        If Me.TypeList = enTypeList.Arrivals Then
            strwhere &= " ORDER BY fldbegindate;"
        ElseIf Me.TypeList = enTypeList.Departures Then
            strwhere &= " ORDER BY fldenddate;"
        End If

        Return strwhere
    End Function
    ''' <summary>
    ''' create a query description of what has been selected
    ''' </summary>
    Private Function CreateQueryDescription() As String
        Dim str As String = ""
        If Me.TypeList = enTypeList.Arrivals Then
            str = IIf(_ML, _TL(1578), "Aankomers")
        ElseIf Me.TypeList = enTypeList.Departures Then
            str = IIf(_ML, _TL(1579), "Vertrekkers")
        End If
        ' The dates are concatenated through the default Date-to-String conversion, so their look
        ' follows the current culture settings.
        If Me.dtfrom = Me.dtTill Then
            str = str & " " & Me.dtfrom
        Else
            str = str & " " & Me.dtfrom & " <-> " & Me.dtTill
        End If

        If Me.SelectedSections.Count > 0 Then
            str += IIf(_ML, _TL(1580), " [Sectie : ")
            Dim str2 As String = ""
            For Each item As clsLibrary.lstItem In Me.SelectedSections
                If str2.Length > 0 Then str2 = str2 & "/"
                str2 = str2 & item.GetDescription
            Next
            str = str & str2 & "]"
        End If
        If Me.SelectedTo.Count > 0 Then
            str += IIf(_ML, _TL(1581), " [Touroperator : ")
            Dim str2 As String = ""
            For Each item As clsLibrary.lstItem In Me.SelectedTo
                If str2.Length > 0 Then str2 = str2 & "/"
                str2 = str2 & item.GetDescription
            Next
            str = str & str2 & "]"
        End If
        Return str
    End Function
    ''' <summary>
    ''' dbconn must stay open for the whole call, because each row also creates
    ''' AllReservationObjects and, optionally, an item query on the same connection. Row 0 is left
    ''' for headers, and data starts at index 1.
    ''' </summary>
    Private Sub LoadList(dbconn As ADODB.Connection)
        Try

            'FILL TABLE
            Dim strsql As String = " SELECT tblreservation.fldreservationid,fldyear,fldresnr, tblreservation.fldbegindate,tblreservation.fldenddate,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0)as name,tblreservation.fldcustomer,(fldadults+fldchild1+fldchild2)as persons from tblreservation " & CreateSearchquery()
            ' Redraw is switched back on in Finally, so a failed load does not leave vs frozen.
            Me.vs.Redraw = False
            Dim rs As ADODB.Recordset = New ADODB.RecordsetClass
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Me.vs.Rows.Count = rs.RecordCount + 1
            Dim idx As Integer = 1
            While rs.EOF = False
                ' The ID stored here is what btReservation and the batch print read back, and the
                ' text shows year and number, e.g. "2, 15" for year 2 and number 15.
                vs.Item(idx, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value)
                vs.Item(idx, "begindate") = rs.Fields("fldbegindate").Value
                vs.Item(idx, "enddate") = rs.Fields("fldenddate").Value
                vs.Item(idx, "object") = New AllReservationObjects(dbconn, rs.Fields("fldreservationid").Value)
                ' The customer ID in this cell feeds btCustomer, envelope printing and label
                ' printing.
                vs.Item(idx, "customer") = New lstItem(rs.Fields("fldcustomer").Value, rs.Fields("name").Value)
                vs.Item(idx, "persons") = rs.Fields("persons").Value
                'find all items
                If ST1(193) Then
                    Dim sReservation As String = ""
                    ' A second recordset is opened while the outer one is still being read. The
                    ' items are joined in fldsequence order with line feeds, e.g. "2 x A" then "1
                    ' x B" on the next line, which AutoSizeRows later turns into taller rows.
                    strsql = "select (select flddescription from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) as description, fldqty from tblreservationitems WHERE fldreservationid = " & rs.Fields("fldreservationid").Value & " ORDER BY fldsequence;"
                    Dim rs3 As New ADODB.Recordset
                    rs3.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If rs3.EOF = False Then
                        sReservation = rs3.Fields("fldqty").Value & " x " & rs3.Fields("description").Value
                        rs3.MoveNext()
                        While rs3.EOF = False
                            sReservation += vbLf & rs3.Fields("fldqty").Value & " x " & rs3.Fields("description").Value
                            rs3.MoveNext()
                        End While
                    End If
                    rs3.Close()
                    vs.Item(idx, "rent") = sReservation
                End If

                idx += 1
                rs.MoveNext()
            End While
            rs.Close()

            ' The title is set only after every row is filled, so an exception keeps the previous
            ' title.
            Me.Text = CreateQueryDescription()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            Me.vs.AutoSizeCols(1)
            Me.vs.AutoSizeRows()
            Me.vs.Redraw = True
        End Try

    End Sub

#End Region

#Region "Menu & toolbar"
    ''' <summary>
    ''' Reloads after the date dialog using whatever dtfrom and dtTill hold when Selectdates
    ''' returns.
    ''' </summary>
    Private Sub btSelectedDates_Click(sender As Object, e As EventArgs) Handles btSelectedDates.Click
        Try
            Dim cm As New clCommon
            cm.Selectdates(Me.dtfrom, Me.dtTill)
            'reload
            Dim dbconn As ADODB.Connection = mysql.open
            LoadList(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btSections_Click(sender As Object, e As EventArgs) Handles btSections.Click
        Try
            Dim cm As New clCommon
            ' Replaces the whole section selection rather than adding to it, then reloads on a
            ' fresh connection.
            Me.SelectedSections = cm.GetSections()
            Dim dbconn As ADODB.Connection = mysql.open
            LoadList(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btTO_Click(sender As Object, e As EventArgs) Handles btTO.Click
        Try
            Dim cm As New clCommon
            ' Same pattern as sections: the new tour operator list replaces the old one before
            ' reloading.
            Me.SelectedTo = cm.GetTo()
            Dim dbconn As ADODB.Connection = mysql.open
            LoadList(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Preview and print differ only in the boolean passed to PrintFlex; both use the title from
    ''' CreateQueryDescription as the heading.
    ''' </summary>
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(Me.vs, Mainform, 0, True, Me.Text)
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(Me.vs, Mainform, 0, False, Me.Text)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        pp.PrintForm(Me)
    End Sub
    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        cm.SaveExcel(Me.vs, Me.Text)
    End Sub
    ''' <summary>
    ''' Row 0 is the header, so a real row is required; the inner Finally closes the connection even
    ''' if showcustomer throws.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            If vs.Row > 0 Then
                Dim dbconn As ADODB.Connection = mysql.open
                Try
                    Call Mainform.showcustomer(dbconn, CType(vs.Item(vs.Row, "customer"), lstItem).GetID())
                Finally
                    mysql.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                ' The TypeOf test skips rows whose reservation cell holds no lstItem.
                If TypeOf vs.Item(vs.Row, "reservation") Is lstItem Then
                    Call Mainform.showreservation(CType(vs.Item(vs.Row, "reservation"), lstItem).GetID())
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btPrintenveloppes_Click(sender As Object, e As EventArgs) Handles btPrintenveloppes.Click
        Try
            ' Envelopes need ST2(187) to be greater than 0; otherwise only a warning is shown.
            If ST2(187) > 0 Then

                Dim dbconn As ADODB.Connection = mysql.open
                Dim cmachineditor As New ValdeNia.editor
                Dim cmcommon As New clCommon
                Dim ar() As Long = getSelectedCustomers()
                Dim sourcefile As String = ""
                Try
                    ' Each ID gets one PrintDocument call, and the path returned by one call is
                    ' passed into the next; Printdoc is disposed only when the final path is
                    ' non-empty.
                    For Each reservation As Long In ar
                        sourcefile = cmachineditor.PrintDocument(dbconn, ST2(187), reservation, 0, 0, sourcefile)
                    Next
                Finally
                    mysql.Close(dbconn)
                End Try
                If sourcefile.Length > 0 Then Printdoc.Dispose()

            Else
                MessageBox.Show(IIf(_ML, _TL(1583), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' list the customers of all selected rows
    ''' </summary>
    Private Function getSelectedCustomers() As Array
        Dim ar(0) As Long
        ar(0) = 0
        Dim idx As Integer = 0
        Try
            For i = 1 To Me.vs.Rows.Count - 1
                If Me.vs.Rows(i).Selected Then
                    Dim customer As lstItem = CType(CType(Me.vs.Item(i, "customer"), lstItem), lstItem)
                    If Not IsNothing(customer) Then
                        ReDim Preserve ar(idx)
                        ar(idx) = customer.GetID
                        idx += 1
                    End If
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        Return ar

    End Function
    Private Sub btPrintLabels_Click(sender As Object, e As EventArgs) Handles btPrintLabels.Click
        Try
            Dim cm As New clPrintPreview
            Dim cmcommon As New clCommon
            Dim ar() As Long = getSelectedCustomers()
            Dim dbconn As ADODB.Connection = mysql.open
            ' Labels are printed for the same customer IDs that the envelopes use.
            cm.PrintLabels(dbconn, ar)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' The big list gets the same filter and description, so it shows the same reservations with
    ''' its own columns; it is shown before the query runs.
    ''' </summary>
    Private Sub btLoadIntoBigList_Click(sender As Object, e As EventArgs) Handles btLoadIntoBigList.Click

        Try
            Dim frm As New frmlistingReservation
            frm.Show()
            Dim dbconn As ADODB.Connection = mysql.open
            Try
                frm.ExternalQuery(dbconn, CreateSearchquery, CreateQueryDescription)
            Finally
                mysql.Close(dbconn)
            End Try

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Prints every listed reservation by opening a reservation form for each row, printing it and
    ''' closing it. DoEvents lets each form show and close before the next one starts. The
    ''' connection comes from a separate clMySQL and is closed in Finally.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim cmsql As New clMySQL
        Dim dbconn As ADODB.Connection = cmsql.open
        Try
            For i As Integer = 1 To Me.vs.Rows.Count - 1
                Dim frm As New frmReservation
                Dim itm As lstItem = CType(vs.Item(i, "reservation"), lstItem)
                frm.MdiParent = Mainform
                frm.Show()
                frm.LoadReservation(dbconn, itm.GetID)
                Application.DoEvents()
                frm.PrintMe()
                frm.Close()
                Application.DoEvents()
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            cmsql.Close(dbconn)
        End Try

    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which reverts the toolbar merge.
        Me.Close()

    End Sub

#End Region
End Class
