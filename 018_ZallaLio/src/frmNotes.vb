' Lists, adds, edits and deletes rows of tblnotes attached to one record, or searches reservation
' notes by text. The caller passes an open connection, a type and a link id to LoadNotes, which
' keeps type and link in cnType and cLink, sets the caption and fills grid vs. Selecting a grid
' row copies its text and id into txtMessage and cID. Save inserts when cID is 0 and updates
' otherwise, then appends or refreshes the matching grid row. The Save, OK, delete and customer
' buttons each open and close their own connection through mysql.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports C1.Win.C1FlexGrid

Public Class frmNotes
    ''' <summary>
    ''' Note kind passed to LoadNotes and written as fldtype on insert: 1 and 3 take the customer
    ''' path, 2 reservation, 4 text search over reservation notes, 5 object.
    ''' </summary>
    Private cnType As Byte = 0
    ''' <summary>
    ''' Id of the record the notes belong to, written as fldlink on insert.
    ''' </summary>
    Private cLink As Long = 0

    Private mysql As New clMySQL
    ''' <summary>
    ''' fldid of the note being edited; 0 means the next Save inserts a new row.
    ''' </summary>
    Private cID As Long
    ''' <summary>
    ''' Set only by a Save that completes without an exception; btOK_Click reads it to decide
    ''' whether the form may close.
    ''' </summary>
    Private cSaved As Boolean
    Dim cm As New clCommon

    ''' <summary>
    ''' Replaces captions only when _ML is set, otherwise the design-time texts stay; an error is
    ''' passed to Errorhandler instead of stopping the form load.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                'form
                Me.Text = _TL(798)

                btNew.ToolTipText = _TL(799)
                btSave.ToolTipText = _TL(800)
                btDelete.ToolTipText = _TL(801)
                btPrint.ToolTipText = _TL(802)
                btPreview.ToolTipText = _TL(803)

                'headings 
                vs.Cols("flddatetime").Caption = _TL(804)
                vs.Cols("flduser").Caption = _TL(805)
                vs.Cols("fldtext").Caption = _TL(806)

                btok.Text = _TL(807)
                btcancel.Text = _TL(808)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a text command with one positional parameter bound to the single ? in strSql, so the
    ''' note text or search pattern is sent as a value rather than joined into the SQL. Nothing
    ''' becomes an empty string, and the size is clamped to at least 1, e.g. an empty text gives
    ''' size 1 and "abc" gives 3.
    ''' </summary>
    Private Function TextCommand(ByVal dbconn As ADODB.Connection, ByVal strSql As String, ByVal lText As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        Dim lValue As String = If(lText, "")
        cmd.ActiveConnection = dbconn
        cmd.CommandText = strSql
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.Parameters.Append(cmd.CreateParameter("text", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, lValue.Length), lValue))
        Return cmd
    End Function

    ''' <summary>
    ''' lIndex records the last step reached (10 to 70) and is passed with strSql to Errorhandler,
    ''' so a failure can be placed at a step.
    ''' </summary>
    Public Sub LoadNotes(ByVal dbconn As ADODB.Connection, ByVal lnType As Byte, ByVal lLink As Long, Optional ByVal lSearch As String = "")
        Dim strSql As String = ""
        Dim lIndex As Integer = 0
        Dim cmdSearch As ADODB.Command = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            cnType = lnType
            cLink = lLink

            lIndex = 10
            ' The caption uses the main contact, the row with fldindex = 0; notes are listed
            ' newest first.
            If cnType = 1 Or cnType = 3 Then 'customer
                lIndex = 20
                strSql = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid = " & cLink & " AND fldindex = 0;"
                Dim rsC As New ADODB.Recordset
                rsC.Open(strSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rsC.EOF Then
                    Me.Text = "Historiek (" & rsC.Fields(0).Value & ")"
                End If
                rsC.Close()

                strSql = " SELECT fldid,flddatetime,fldtext, (select fldusername from tblusers where tblusers.flduserid = tblnotes.flduserid) as user from tblnotes where fldtype = " & cnType & " AND fldlink = " & cLink & " order by flddatetime DESC;"
            ElseIf cnType = 2 Then 'reservation
                lIndex = 30
                strSql = " SELECT fldyear,fldresnr, (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND tblcustomercontacts.fldindex = 0)as name from tblreservation where fldreservationid = " & cLink & ";"
                Dim rsC As New ADODB.Recordset
                rsC.Open(strSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rsC.EOF Then
                    Me.Text = "Reservering " & rsC.Fields(0).Value & ", " & rsC.Fields(1).Value & " (" & rsC.Fields(2).Value & ")"
                End If
                rsC.Close()

                strSql = " SELECT fldid,flddatetime,fldtext, (select fldusername from tblusers where tblusers.flduserid = tblnotes.flduserid) as user from tblnotes where fldtype = " & cnType & " AND fldlink = " & cLink & " order by flddatetime DESC;"
            ElseIf cnType = 4 Then
                lIndex = 40
                ' Search mode shows the reservation and customer columns and their jump buttons,
                ' and hides New and Save.
                vs.Cols("reservation").Visible = True
                vs.Cols("customer").Visible = True
                ToolStripSeparator2.Visible = True
                btReservation.Visible = True
                btcustomer.Visible = True
                btNew.Visible = False
                btSave.Visible = False

                Me.Text = "Opzoeken reserverings nota's (" & lSearch & ")"

                ' Searches only type 2 notes, at most 250 rows, newest first; the text pattern
                ' goes through the ? parameter.
                strSql = " SELECT fldlink as fldreservationid, (select fldcustomer from tblreservation where fldreservationid = fldlink) as fldcustomerid, (select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where tblcustomercontacts.fldindex = 0 and tblcustomercontacts.fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = fldlink)) as name, fldid,flddatetime,fldtext, (select fldusername from tblusers where tblusers.flduserid = tblnotes.flduserid) as user from tblnotes where fldtype = 2 AND fldtext  like ? order by flddatetime DESC LIMIT 250;"
                ' Wraps the search in % for a contains match, e.g. "pool" becomes "%pool%".
                cmdSearch = TextCommand(dbconn, strSql, "%" & lSearch & "%")
            ElseIf cnType = 5 Then 'object
                lIndex = 45
                ' The object type hides the search-only columns and buttons again, since the same
                ' form instance may have been loaded in search mode.
                vs.Cols("reservation").Visible = False
                vs.Cols("customer").Visible = False
                ToolStripSeparator2.Visible = False
                btReservation.Visible = False
                btcustomer.Visible = False

                strSql = "select fldobjectname from tblobjects where fldobjectid = " & lLink & ";"
                Dim rsC As New ADODB.Recordset
                rsC.Open(strSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rsC.EOF Then
                    Me.Text = "Object : " & rsC.Fields("fldobjectname").Value
                End If
                rsC.Close()

                ' Object notes are listed oldest first, unlike the other types.
                strSql = "select fldid,flddatetime,fldtext,(select fldusername from tblusers where tblusers.flduserid = tblnotes.flduserid) as user from tblnotes where fldtype = " & cnType & " and fldlink = " & lLink & " order by flddatetime asc;"
            End If

            lIndex = 50
            vs.Redraw = False
            rs = New ADODB.Recordset
            ' Only the search path sets cmdSearch; the command already carries its connection, so
            ' none is passed here.
            If cmdSearch IsNot Nothing Then
                rs.Open(cmdSearch, Type.Missing, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Else
                rs.Open(strSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            End If
            ' Row 0 is the header, so data rows start at 1 and the count is records plus one.
            vs.Rows.Count = rs.RecordCount + 1
            Dim lRow As Integer = 1
            lIndex = 60
            Do While Not rs.EOF
                vs.Item(lRow, "fldid") = rs.Fields("fldid").Value
                vs.Item(lRow, "flddatetime") = rs.Fields("flddatetime").Value
                vs.Item(lRow, "flduser") = rs.Fields("user").Value
                vs.Item(lRow, "fldtext") = rs.Fields("fldtext").Value

                If cnType = 4 Then
                    ' Search rows store lstItem objects in these cells so btReservation_Click and
                    ' btcustomer_Click can read the ids later; the reservation description is
                    ' fetched per row through cm.
                    vs.Item(lRow, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, cm.getReservationDescription(dbconn, rs.Fields("fldreservationid").Value, False), "", 0)
                    vs.Item(lRow, "customer") = New lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0)
                End If

                lRow += 1
                rs.MoveNext()
            Loop
            rs.Close()

            lIndex = 70
            vs.AutoSizeCols(1)
            vs.AutoSizeRows()
            vs.Redraw = True
            vs.Row = 0
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, strSql, lIndex, False, False)
        Finally
            ' Closes a recordset left open by an exception and restores drawing even when loading
            ' failed.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            vs.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Appends the freshly inserted note as the last grid row, whatever sort order LoadNotes used,
    ''' and autosizes afterwards.
    ''' </summary>
    Private Sub LoadLine(ByVal dbconn As ADODB.Connection, ByVal lID As Long)
        Try
            Dim rs As ADODB.Recordset
            Dim strSql As String
            Dim lRow As Integer
            strSql = " SELECT fldid,flddatetime,fldtext, (select fldusername from tblusers where tblusers.flduserid = tblnotes.flduserid) as user from tblnotes where fldid = " & lID & ";"
            rs = New ADODB.Recordset
            rs.Open(strSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                vs.Rows.Count += 1
                lRow = vs.Rows.Count - 1
                vs.Item(lRow, "fldid") = rs.Fields("fldid").Value
                vs.Item(lRow, "flddatetime") = rs.Fields("flddatetime").Value
                vs.Item(lRow, "flduser") = rs.Fields("user").Value
                vs.Item(lRow, "fldtext") = rs.Fields("fldtext").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.AutoSizeCols(1)
            vs.AutoSizeRows()
            vs.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Moves the selection to the header row and clears cID, so the next Save inserts instead of
    ''' updating.
    ''' </summary>
    Private Sub emptyFields()
        vs.Row = 0
        txtMessage.Clear()
        cID = 0
    End Sub

    Private Sub vs_AfterRowColChange(ByVal sender As Object, ByVal e As RangeEventArgs) Handles vs.AfterRowColChange
        Try
            ' Acts only when the row changes and the new row is not header row 0; afterwards Save
            ' updates that note.
            If e.OldRange.r1 <> e.NewRange.r1 And e.NewRange.r1 > 0 Then
                txtMessage.Text = vs.Item(e.NewRange.r1, "fldtext")
                cID = vs.Item(e.NewRange.r1, "fldid")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try
            Dim strSql As String = ""
            If cID = 0 Then
                ' fldid is given as cID, which is 0 on this path; the id actually stored is read
                ' back through GetInsertID after execution.
                strSql = "insert into tblnotes (fldid,fldtype,fldlink,flduserid,fldtext,flddatetime)values(" & cID & "," & cnType & "," & cLink & "," & CurrentUser & ",?,now())"
            Else
                strSql = "update tblnotes set fldtext = ? WHERE fldid = " & cID & ";"
            End If
            ' Both statements carry one ? that is bound to the message text.
            Dim cmd As ADODB.Command = TextCommand(dbconn, strSql, Me.txtMessage.Text)
            cmd.Execute()
            If cID = 0 Then
                ' The new id becomes cID, so a second Save of the same text updates this row
                ' instead of inserting again.
                cID = mysql.GetInsertID(dbconn, "")
                LoadLine(dbconn, cID)
            Else
                ' Refreshes the grid text of the edited note; rows with other ids are left
                ' unchanged.
                For lRow As Integer = 1 To vs.Rows.Count - 1
                    If CLng(vs.Item(lRow, "fldid")) = cID Then vs.Item(lRow, "fldtext") = Me.txtMessage.Text
                Next
            End If
            ' Reached only if the statement and the grid update finished without an exception.
            cSaved = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            If MsgBox(IIf(_ML, _TL(809), "Geselecteerde nota's verwijderen?"), CType(MsgBoxStyle.Question + MsgBoxStyle.YesNo, MsgBoxStyle), IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                dbconn = mysql.open("", "", "", "", True)
                Dim i As Integer = 0
                ' Walks from the bottom because RemoveItem shifts later rows up; with rows 2 and 3
                ' selected, removing 3 first leaves row 2 at its index.
                For i = vs.Rows.Count - 1 To 1 Step -1
                    If vs.Rows(i).Selected Then
                        ' Each delete runs as soon as its row is found, so a failure midway keeps
                        ' the earlier deletions, and the Catch closes the connection.
                        dbconn.Execute("delete from tblnotes where fldid = " & Me.vs.Item(i, "fldid") & ";")
                        vs.RemoveItem(i)
                    End If
                Next
                emptyFields()
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim cPP As New clPrintPreview
        ' Prints at page width; the only difference from btPreview_ButtonClick is the fourth
        ' argument, False here and True there.
        cPP.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cPP As New clPrintPreview
        cPP.PrintFlex(Me.vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cpp As New clPrintPreview
        cpp.PrintForm(Me, True)
    End Sub

    Private Sub frmNotes_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Re-merges the form toolbar according to the current window state.
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmNotes_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge into the main form before this form goes away.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmCustomerHistory_Move(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Move
        ' Any move recentres the form on its parent, so it cannot stay dragged elsewhere.
        Me.CenterToParent()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        ' True means there is nothing to save: no note selected and an empty box. Otherwise Save
        ' runs, and cSaved only becomes true if it succeeds.
        cSaved = (cID = 0 AndAlso txtMessage.Text = "")
        Try
            If Not cSaved Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Save(dbconn)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' A failed save keeps the form open so the typed text is not lost.
        If Not cSaved Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNew.Click
        emptyFields()
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmNotes_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' With VIRTUAL set, the preview button is hidden before translation.
        If VIRTUAL Then btPreview.Visible = False
        Translate()
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        ' Row 0 is the header; the cells hold a lstItem only after a search load, otherwise
        ' nothing is opened.
        If vs.Row > 0 Then
            Dim rlstitem As lstItem = vs.Item(vs.Row, "reservation")
            If Not IsNothing(rlstitem) Then
                Mainform.showreservation(rlstitem.GetID)
            End If
        End If
    End Sub

    Private Sub btcustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcustomer.Click
        If vs.Row > 0 Then
            Dim clstitem As lstItem = vs.Item(vs.Row, "customer")
            If Not IsNothing(clstitem) Then
                ' showcustomer needs a connection, so one is opened just for this call and closed
                ' afterwards.
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Mainform.showcustomer(dbconn, clstitem.GetID)
                mysql.Close(dbconn)
            End If
        End If
    End Sub

End Class
