' Runs MySQL diagnostic and maintenance statements picked from a combo box and shows their results
' in a flex grid that can be printed or previewed. Load fills the combo with numbered items, and
' btPerform_Click routes the chosen item's ID to one of two methods. DatabaseAdministration runs
' one server-wide statement, while DatabaseAdministrationShow lists the tables and runs a
' statement on each one, stacking all rows in the grid. Each method opens its own connection
' through the shared mysql field and closes it before returning, on errors too. The toolstrip is
' handed to cm.MergeToolbar on every client-size change and unmerged from the main form's
' toolstrip when the form closes.
Imports JalveRix
Public Class frmDatabaseMaintenance
    ''' <summary>
    ''' Used by both query methods and by every error handler; no connection is kept open here
    ''' between clicks.
    ''' </summary>
    Private mysql As New clMySQL
    Private cm As New clCommon

    Private Sub frmDatabaseMaintenance_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged

        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmDatabaseMaintenance_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Detaches this form's toolstrip from the main form's toolstrip as the form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmDatabaseMaintenance_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When clGlobal.VIRTUAL is set, only the preview button is hidden; the print button stays.
        If clGlobal.VIRTUAL Then
            Me.btPreview.Visible = False
        End If
        Me.Translate()

        ' The first argument is the ID that btPerform_Click routes on: 1 to 7 and 10 go to
        ' DatabaseAdministration, and 8, 9 and 11 to 15 go to DatabaseAdministrationShow. ID 10
        ' sits between 7 and 8, so list order differs from ID order. A changed ID must be matched
        ' in both Select Case blocks.
        Call cbCommand.Items.Add(New clsLibrary.lstItem(1, "Show table status", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(2, "Show privileges", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(3, "Show Status", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(4, "Show Variables", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(5, "Show open tables ", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(6, "Show collation", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(7, "Show Errors ", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(10, "Show engine", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(8, "Show Colums", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(9, "Show Indexes", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(11, "Analyze tables", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(12, "Check tables", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(13, "Checksum tables", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(14, "Optimize tables", "", 0))
        Call cbCommand.Items.Add(New clsLibrary.lstItem(15, "Repair tables", "", 0))

    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim PrintPreview As New clPrintPreview
        ' The only difference from the preview handler is the fourth argument, which is False here
        ' and True there.
        PrintPreview.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim PrintPreview As New clPrintPreview
        PrintPreview.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim PrintPreview As New clPrintPreview
        PrintPreview.PrintForm(Me, True)
    End Sub

    ''' <summary>
    ''' Runs the single statement chosen by Index and fills the grid. Column 0 is left empty, row 0
    ''' holds the field names, and the data starts at row 1, column 1.
    ''' </summary>
    Private Sub DatabaseAdministration(ByVal Index As Integer)
        Dim c As ADODB.Connection = Nothing
        Dim R As ADODB.Recordset = Nothing
        Try
            c = mysql.open("", "", "", "", True)
            R = New ADODB.Recordset
            Select Case Index
                Case 1
                    R.Open(" SHOW TABLE STATUS;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 2
                    R.Open(" SHOW PRIVILEGES;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 3
                    R.Open(" SHOW STATUS;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 4
                    R.Open(" SHOW VARIABLES;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 5
                    R.Open(" SHOW OPEN TABLES;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 6
                    R.Open(" SHOW COLLATION;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 10
                    R.Open(" SHOW ENGINES;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Case 7
                    R.Open(" SHOW ERRORS;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End Select


            Me.vs.Redraw = False
            ' The grid is reset to one column first, so an empty result shows no columns from an
            ' earlier run.
            Me.vs.Cols.Count = 1
            ' One row per record, plus row 0 for the header.
            Me.vs.Rows.Count = R.RecordCount + 1
            Dim I As Integer = 1
            If Not R.EOF Then
                ' Each field is shifted one column right past column 0. For example, 3 fields give
                ' Cols.Count 4, with the names in columns 1 to 3.
                Me.vs.Cols.Count = R.Fields.Count + 1
                For i1 As Integer = 0 To R.Fields.Count - 1
                    vs(0, i1 + 1) = R.Fields(i1).Name
                Next
                Do Until R.EOF
                    For i1 As Integer = 0 To R.Fields.Count - 1
                        ' Joining with "" turns a DBNull value into an empty string, so the
                        ' assignment does not fail.
                        vs(I, i1 + 1) = "" & R.Fields(i1).Value
                    Next
                    I += 1
                    R.MoveNext()
                Loop
            End If
            R.Close()
            Call mysql.Close(c)
            Call vs.AutoSizeCols(1)
            Me.vs.Redraw = True
        Catch Ex As Exception
            ' Redraw is turned back on first, so a failure never leaves the grid frozen. Only
            ' objects that are still open are closed after that.
            Me.vs.Redraw = True
            mysql.Errorhandler(Ex.Message, Ex.ToString, True, "", 0, False, False)
            If R IsNot Nothing AndAlso R.State <> ADODB.ObjectStateEnum.adStateClosed Then R.Close()
            If c IsNot Nothing AndAlso c.State <> ADODB.ObjectStateEnum.adStateClosed Then Call mysql.Close(c)
        End Try
    End Sub
    ''' <summary>
    ''' Lists every table with SHOW tables and runs the statement chosen by Index on each one. The
    ''' rows for all tables go under one header, with the table name in column 1 and the result
    ''' fields from column 2 on.
    ''' </summary>
    Private Sub DatabaseAdministrationShow(ByVal Index As Integer)
        Dim c As ADODB.Connection = Nothing
        Dim T As ADODB.Recordset = Nothing
        Dim R As ADODB.Recordset = Nothing
        Try
            c = mysql.open("", "", "", "", True)
            Me.vs.Cols.Count = 1
            vs.Rows.Count = 1
            Dim I As Integer = 1
            T = New ADODB.Recordset
            T.Open(" SHOW tables;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do Until T.EOF
                R = New ADODB.Recordset
                ' The name is wrapped in backticks and any backtick inside it is doubled. For
                ' example, a`b becomes `a``b`, so it stays one identifier in the statement.
                Dim TableName As String = "`" & Replace("" & T.Fields(0).Value, "`", "``") & "`"
                Select Case Index
                    Case 8
                        R.Open(" SHOW COLUMNS FROM " & TableName & ";", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Case 9
                        R.Open(" SHOW index FROM " & TableName & ";", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Case 11
                        R.Open(" ANALYZE TABLE " & TableName & ";", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Case 12
                        R.Open(" CHECK TABLE " & TableName & " EXTENDED;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Case 13
                        R.Open(" CHECKSUM TABLE " & TableName & " EXTENDED;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    Case 14
                        R.Open(" OPTIMIZE TABLE " & TableName & ";", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Case 15
                        R.Open(" REPAIR TABLE " & TableName & " EXTENDED;", c, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                End Select
                Me.vs.Redraw = False
                Me.vs.Rows.Count += R.RecordCount

                Do Until R.EOF
                    ' The header is built only once, from the first result that returns a row, and
                    ' the column count never changes after that. A result with 6 fields gives 8
                    ' columns: column 0 empty, Table in column 1, and the fields in columns 2 to
                    ' 7.
                    If Me.vs.Cols.Count = 1 Then
                        Me.vs.Cols.Count = R.Fields.Count + 2
                        vs(0, 1) = "Table"
                        ' Marks the Table column as mergeable, so the same table name on
                        ' consecutive rows can be shown as one cell.
                        vs.Cols(1).AllowMerging = True

                        For c2 As Integer = 0 To R.Fields.Count - 1
                            vs(0, c2 + 2) = R.Fields(c2).Name
                        Next
                    End If
                    vs(I, 1) = T.Fields(0).Value
                    For c2 As Integer = 0 To R.Fields.Count - 1
                        vs(I, c2 + 2) = "" & R.Fields(c2).Value
                    Next
                    I += 1
                    R.MoveNext()
                Loop
                ' R gets a new recordset on every pass, so each one is closed here. The Catch can
                ' only close the last one.
                R.Close()
                T.MoveNext()
            Loop
            T.Close()
            Call mysql.Close(c)
            Call vs.AutoSizeCols(1)
            Me.vs.Redraw = True
        Catch Ex As Exception
            Me.vs.Redraw = True
            mysql.Errorhandler(Ex.Message, Ex.ToString, True, "", 0, False, False)
            If R IsNot Nothing AndAlso R.State <> ADODB.ObjectStateEnum.adStateClosed Then R.Close()
            If T IsNot Nothing AndAlso T.State <> ADODB.ObjectStateEnum.adStateClosed Then T.Close()
            If c IsNot Nothing AndAlso c.State <> ADODB.ObjectStateEnum.adStateClosed Then Call mysql.Close(c)
        End Try
    End Sub
    Private Sub btPerform_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPerform.Click
        ' The wait cursor covers the whole query, and the line at the end puts the default cursor
        ' back.
        Cursor = Cursors.WaitCursor
        Try
            ' If nothing is selected, no statement runs.
            If Me.cbCommand.SelectedIndex > -1 Then
                Dim i As clsLibrary.lstItem = CType(Me.cbCommand.SelectedItem, clsLibrary.lstItem)
                Select Case i.GetID
                    ' IDs outside 1 to 15 fall through without any action.
                    Case 1 To 15
                        Select Case i.GetID
                            Case 1 To 7, 10
                                DatabaseAdministration(CInt(i.GetID))
                            Case 8, 9, 11 To 15
                                DatabaseAdministrationShow(CInt(i.GetID))
                        End Select

                End Select
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' This line is reached after the Catch as well, because the exception is handled there and
        ' not rethrown.
        Cursor = Cursors.Default
    End Sub
    Private Sub Translate()
        Try
            ' The texts are replaced only when clGlobal._ML is set; otherwise the designer texts
            ' stay.
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(699)
                Me.ToolStripLabel1.Text = clGlobal._TL(700)
                btPerform.ToolTipText = clGlobal._TL(701)
                btPrint.ToolTipText = clGlobal._TL(702)
                btPreview.ToolTipText = clGlobal._TL(703)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCommand_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCommand.Click
        Dim i As clsLibrary.lstItem
        ' A result of Nothing leaves both the combo box and the text box unchanged. Otherwise the
        ' chosen item's description goes into txtCommand and the item becomes the combo selection
        ' that btPerform_Click reads.
        i = CType(cm.SelectFromList(Me.cbCommand), clsLibrary.lstItem)
        If Not IsNothing(i) Then
            Me.txtCommand.Text = i.GetDescription
            Me.cbCommand.SelectedItem = i
        End If
    End Sub
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
