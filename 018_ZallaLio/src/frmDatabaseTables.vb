' Runs SQL typed into the sql box and writes the result into vs, and keeps a list of named saved
' queries in tblquerys. On load, saved rows that are not flagged deleted become lstItem entries in
' cbquery, each carrying an id, a name and the SQL text. Picking an entry copies its SQL into the
' sql box, where btOK runs it. Saving inserts a new row when nothing is selected and otherwise
' rewrites the selected row's SQL, while deleting only sets its deleted flag. Every database
' action opens its own connection through mysql and closes it in a Finally block.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Public Class frmDatabaseTables

    ''' <summary>
    ''' Shared by every handler, but no handler keeps a connection between events.
    ''' </summary>
    Private mysql As New clMySQL
    Private CM As New clCommon

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        ' An empty query box makes the click do nothing.
        If sql.Text.Length > 0 Then
            Dim foutmelding As String = ""
            Dim db As ADODB.Connection = mysql.open("", "", "", "", True)
            Try

                ' Redraw and the cursor are put back in the Finally block, so they are restored
                ' even when the query fails.
                vs.Redraw = False
                Cursor = Cursors.WaitCursor
                Dim strSql As String = sql.Text
                Dim rs As New ADODB.Recordset
                rs.Open(strSql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' Row 0 is kept for field names, so 5 records give 6 rows.
                vs.Rows.Count = rs.RecordCount + 1
                If Not rs.EOF Then
                    ' Data starts at column 1, so three fields give four columns.
                    vs.Cols.Count = rs.Fields.Count + 1
                    For i As Integer = 0 To rs.Fields.Count - 1
                        vs.Item(0, i + 1) = rs.Fields(i).Name
                    Next

                    Dim iRow = 1
                    While Not rs.EOF
                        For i As Integer = 0 To rs.Fields.Count - 1
                            ' Concatenating with an empty string turns the value into text, and a
                            ' database null becomes a blank cell.
                            vs.Item(iRow, i + 1) = "" & rs.Fields(i).Value
                        Next
                        iRow = iRow + 1
                        rs.MoveNext()
                    End While

                End If
                rs.Close()
            Catch ex As Exception
                ' The message is only stored here and shown after Finally, so the connection is
                ' closed and the display restored before the modal box opens.
                foutmelding = ex.Message
            Finally
                mysql.Close(db)
                vs.AutoSizeCols(1)
                vs.Redraw = True
                Cursor = Cursors.Default
            End Try

            If foutmelding.Length > 0 Then
                ' The caption is _TL(17) when _ML is set and the literal otherwise, the same
                ' pattern used throughout the form.
                MsgBox(foutmelding, MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
            End If

        End If

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub frmDatabaseTables_ClientSizeChanged(ByVal sender As Object, ByVal e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every resize and passes the current window state.
        CM.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmDatabaseTables_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Takes ToolStrip1's merged items back out of the main form's toolstrip so they do not
        ' stay there after this form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmDatabaseTables_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            translate()
            If VIRTUAL Then btPreview.Visible = False


            '-- load queries ------------------------>
            Dim db = mysql.open("", "", "", "", True)
            Try
                Dim rs As New ADODB.Recordset
                ' Rows with flddeleted set are skipped, and ordering by name makes the list
                ' alphabetical.
                rs.Open("select fldid,fldname,fldsql from tblquerys where flddeleted = 0 ORDER BY fldname;", db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    cbquery.Items.Add(New lstItem(rs.Fields("fldid").Value, rs.Fields("fldname").Value, rs.Fields("fldsql").Value, 0))
                    rs.MoveNext()
                End While
                rs.Close()
            Finally
                mysql.Close(db)
            End Try
            '<-- load queries -------------------------

        Catch ex As Exception
            ' Failures in translation and in loading the list both end up here.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.Click
        ClearQuery()
        ' Leaving one row and one column drops the previous result.
        vs.Rows.Count = 1
        vs.Cols.Count = 1
    End Sub

    Private Sub ClearQuery()
        ' Setting -1 raises SelectedIndexChanged, which ignores -1, so the SQL box is cleared
        ' separately below.
        cbquery.SelectedIndex = -1
        txtQuery.Clear()
        sql.Clear()
    End Sub

    Private Sub btVerwijderen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btVerwijderen.Click
        Try
            Dim selecteditem As lstItem = cbquery.SelectedItem

            If Not IsNothing(selecteditem) Then
                Dim db = mysql.open("", "", "", "", True)
                Try
                    ' The row stays in the table with its flag set, so Load leaves it out from
                    ' then on.
                    db.Execute("update tblquerys set flddeleted = 1 where fldid = " & selecteditem.GetID() & ";")
                    ' RemoveAt needs the current SelectedIndex, so this must run before ClearQuery
                    ' sets it to -1.
                    cbquery.Items.RemoveAt(cbquery.SelectedIndex)

                    ClearQuery()
                Finally
                    mysql.Close(db)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim selecteditem As lstItem = cbquery.SelectedItem

            If IsNothing(selecteditem) Then
                Dim naam As String = InputBox(IIf(_ML, _TL(717), "Naam:"), IIf(_ML, _TL(718), "Geef een naam voor de query!"))

                ' Cancelling the input box returns an empty string, so nothing is saved.
                If naam.Length > 0 Then
                    Dim db = mysql.open("", "", "", "", True)
                    Dim id As Long
                    Try
                        ' Backslashes are doubled before quotes are escaped, so the backslash
                        ' added for a quote is not doubled again. For example, O'Brien is stored
                        ' as O\'Brien.
                        db.Execute("insert into tblquerys (fldid,fldname,fldsql,flddeleted)values(0,'" & naam.Replace("\", "\\").Replace("'", "\'") & "','" & sql.Text.Replace("\", "\\").Replace("'", "\'") & "',0);")
                        id = mysql.GetInsertID(db, "")
                    Finally
                        mysql.Close(db)
                    End Try

                    ' Selecting the new entry raises SelectedIndexChanged, which writes the same
                    ' SQL back into the box.
                    cbquery.Items.Add(New lstItem(CStr(id), naam, sql.Text, 0))
                    cbquery.SelectedIndex = cbquery.Items.Count - 1

                    txtQuery.Text = cbquery.Text
                End If
            Else
                'goto update
                Dim db = mysql.open("", "", "", "", True)
                Try
                    db.Execute("update tblquerys set fldsql = '" & sql.Text.Replace("\", "\\").Replace("'", "\'") & "' where fldid = " & selecteditem.GetID() & ";")
                Finally
                    mysql.Close(db)
                End Try
                ' The name is kept and only the SQL is replaced, and the entry keeps its place in
                ' the list.
                cbquery.Items(cbquery.SelectedIndex) = New lstItem(selecteditem.GetID(), selecteditem.GetDescription(), sql.Text, 0)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbquery_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbquery.SelectedIndexChanged
        ' Skips the case where the selection was cleared.
        If cbquery.SelectedIndex > -1 Then
            Dim item As lstItem = cbquery.SelectedItem
            sql.Text = item.GetInfo()
        End If
    End Sub

    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(706)
                btNew.ToolTipText = _TL(707)
                btSave.ToolTipText = _TL(708)
                btVerwijderen.ToolTipText = _TL(709)

                btPrint.ToolTipText = _TL(710)
                btPreview.ToolTipText = _TL(711)
                SchermToolStripMenuItem.Text = _TL(712)

                ToolStripLabel1.Text = _TL(713)

                ToolStripLabel2.Text = _TL(714)

                btok.Text = _TL(715)
                btcancel.Text = _TL(716)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectQuery_Click(sender As Object, e As EventArgs) Handles btSelectQuery.Click
        Dim selecteditem As lstItem = CM.SelectFromList(cbquery)
        If Not IsNothing(selecteditem) Then
            txtQuery.Text = selecteditem.GetDescription()
            ' Setting the selection raises SelectedIndexChanged, which loads that query's SQL into
            ' the box.
            cbquery.SelectedItem = selecteditem
        End If

    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        ' Print and preview differ only in the fourth argument, and both fit vs to the page width.
        Call New clPrintPreview().PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Call New clPrintPreview().PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Call New clPrintPreview().PrintForm(Me, True)
    End Sub
End Class
