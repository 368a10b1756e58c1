' Shows one customer's history notes in the grid vs, newest first, and lets the user add, edit,
' delete and print them. Loadhistory must be called first; it stores currentcustomer, which the
' insert in Save relies on, and fills the grid. Selecting a grid row copies that note's text and
' id into txtMessage and cID. A cID of zero makes the next save an insert, and any other value
' makes it an update of that note. Each button handler opens its own connection through mysql and
' closes it again, and exceptions go to mysql.Errorhandler instead of propagating.
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmCustomerHistory
    ''' <summary>
    ''' Customer id stored by Loadhistory and reused by the title query, the history query and the
    ''' insert in Save.
    ''' </summary>
    Dim currentcustomer As Long
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Id of the note shown in txtMessage, where zero means a note not yet stored; it is set by row
    ''' selection and after an insert, and reset by emptyFields.
    ''' </summary>
    Dim cID As Long
    ''' <summary>
    ''' Becomes True only when Save reaches its end without an exception; btOK reads it to decide
    ''' whether the dialog closes.
    ''' </summary>
    Dim cSaved As Boolean
    Dim CM As New clCommon

    Public Sub Loadhistory(dbconn As ADODB.Connection, lcustomerid As Long)
        Try
            currentcustomer = lcustomerid
            Dim strSQL As String
            '**load text customer above**
            strSQL = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid = " & currentcustomer & " AND fldindex = 0;"
            Dim customerRS As New ADODB.Recordset
            customerRS.Open(strSQL, dbconn)
            If customerRS.EOF = False Then
                Me.Text = "Historiek (" & customerRS.Fields(0).Value & ")"
            End If
            customerRS.Close()

            vs.Redraw = False
            strSQL = " SELECT fldid,flddatetime,fldtext,(select fldusername from tblusers where tblusers.flduserid = tblcustomerhistory.flduserid) as user from tblcustomerhistory where fldcustomerid = " & currentcustomer & " order by flddatetime DESC;"
            Dim historyRS As New ADODB.Recordset
            historyRS.Open(strSQL, dbconn)
            ' Row 0 is the header, so a customer with 3 notes gives 4 rows and the loop fills rows
            ' 1 to 3.
            vs.Rows.Count = historyRS.RecordCount + 1
            Dim i As Integer = 1
            While Not historyRS.EOF

                ' Column 1 holds the id that Save and btDelete match on, and column 4 holds the
                ' text that Save rewrites after an update.
                vs.Item(i, 1) = historyRS.Fields("fldid").Value
                vs.Item(i, 2) = historyRS.Fields("flddatetime").Value
                vs.Item(i, 3) = historyRS.Fields("user").Value
                vs.Item(i, 4) = historyRS.Fields("fldtext").Value
                i = i + 1
                historyRS.MoveNext()
            End While
            historyRS.Close()
            vs.AutoSizeCols(1)
            vs.Redraw = True
            ' Parking on the header row leaves no note selected, and the AfterRowColChange handler
            ' ignores row 0.
            vs.Row = 0
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub LoadLine(dbconn As ADODB.Connection, lID As Long)
        Try
            Dim historyRS As ADODB.Recordset
            Dim strSQL As String = " SELECT fldid,flddatetime,fldtext, (select fldusername from tblusers where tblusers.flduserid = tblcustomerhistory.flduserid) as user from tblcustomerhistory where fldid = " & lID & ";"
            historyRS = New ADODB.Recordset
            historyRS.Open(strSQL, dbconn)
            If historyRS.EOF = False Then
                ' The leading tab leaves column 0 empty so the four values fall into columns 1 to
                ' 4; inserting at position 1 puts the newest note directly under the header,
                ' matching the DESC order used by Loadhistory.
                vs.AddItem(vbTab & historyRS.Fields("fldid").Value & vbTab & historyRS.Fields("flddatetime").Value & vbTab & historyRS.Fields("user").Value & vbTab & historyRS.Fields("fldtext").Value, 1)
            End If

            historyRS.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub emptyFields()
        vs.Row = 0
        txtMessage.Clear()
        cID = 0
    End Sub
    Private Sub vs_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        Try
            ' Only a move to a different data row reloads the editor, so a column change within
            ' the same row does not overwrite text being typed.
            If e.OldRange.r1 <> e.NewRange.r1 And e.NewRange.r1 > 0 Then
                txtMessage.Text = vs.Item(e.NewRange.r1, "fldtext")
                cID = vs.Item(e.NewRange.r1, "fldid")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub Save(dbconn As ADODB.Connection)
        Try
            Dim strSQL As String = ""
            If cID = 0 Then
                ' cID is zero in this branch, so 0 is sent as fldid; the stored id is read back
                ' afterwards through GetInsertID.
                strSQL = "insert into tblcustomerhistory (fldid,fldcustomerid,flduserid,fldtext,flddatetime)values(" & cID & "," & currentcustomer & "," & CurrentUser & ",?,now())"
            Else
                strSQL = "update tblcustomerhistory set fldtext = ? WHERE fldid = " & cID & ";"
            End If
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = dbconn
            cmd.CommandText = strSQL
            cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
            Dim messageText As String = txtMessage.Text
            ' The message travels as a parameter rather than inside the SQL text, and its size is
            ' at least 1 so an empty message still yields a valid parameter.
            cmd.Parameters.Append(cmd.CreateParameter("fldtext", ADODB.DataTypeEnum.adLongVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, messageText.Length), messageText))
            cmd.Execute()
            ' After an insert the new id is kept in cID, so a second save of the same note updates
            ' it instead of inserting a duplicate, and LoadLine adds it to the grid.
            If cID = 0 Then
                cID = mysql.GetInsertID(dbconn, "")
                LoadLine(dbconn, cID)
            Else
                ' The grid row whose column 1 id equals cID gets the new text, so the list matches
                ' the database without a reload.
                For r As Integer = 1 To vs.Rows.Count - 1
                    If CLng(vs.Item(r, 1)) = cID Then vs.Item(r, 4) = messageText
                Next
            End If
            cSaved = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Try
            If MsgBox(IIf(_ML, _TL(698), "Geselecteerde historiek verwijderen?"), MsgBoxStyle.YesNo + MsgBoxStyle.Question, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                Dim i As Integer = 0
                ' Walking backwards means RemoveItem never shifts the rows that are still to be
                ' checked.
                For i = vs.Rows.Count - 1 To 1 Step -1
                    If vs.Rows(i).Selected = True Then
                        dbconn.Execute("delete from tblcustomerhistory where fldid = " & vs.Item(i, 1) & ";")
                        vs.RemoveItem(i)
                    End If
                Next
                ' Resetting cID prevents a following save from updating a note that was just
                ' deleted.
                emptyFields()
                Finally
                ' The connection is closed even when one of the deletes throws.
                mysql.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim CPV As New clPrintPreview
        CPV.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim CPV As New clPrintPreview
        CPV.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SchermToolStripMenuItem.Click
        Dim CPV As New clPrintPreview
        CPV.PrintForm(Me, True)
    End Sub

    Private Sub frmCustomerHistory_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Merges this form's toolbar according to the window state whenever the client size
        ' changes.
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmCustomerHistory_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge into the main form's toolstrip so its buttons do not remain after this
        ' form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmCustomerHistory_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' The form is recentred on its parent after every move.
        CenterToParent()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' With no note selected and an empty text there is nothing to store, so cSaved is True and
        ' the dialog closes without touching the database; otherwise only a successful Save sets
        ' it.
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
        ' A failed save leaves cSaved False, keeping the dialog open so the text is not lost.
        If Not cSaved Then Exit Sub
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        emptyFields()
    End Sub

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmCustomerHistory_Load(sender As Object, e As EventArgs) Handles Me.Load
        Translate()
        ' In VIRTUAL mode the preview button is hidden, while direct print stays available.
        If VIRTUAL = True Then
            btPreview.Visible = False
        End If

    End Sub
    ''' <summary>
    ''' Replaces captions and tooltips with _TL texts only when _ML is True; otherwise the designer
    ''' texts remain.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(686)
                btNew.ToolTipText = _TL(687)
                btSave.ToolTipText = _TL(688)
                btDelete.ToolTipText = _TL(689)
                btPrint.ToolTipText = _TL(690)
                btPreview.ToolTipText = _TL(691)
                SchermToolStripMenuItem.Text = _TL(692)
                vs.Cols("flddatetime").Caption = _TL(693)
                vs.Cols("flduser").Caption = _TL(694)
                vs.Cols("fldtext").Caption = _TL(695)
                btOK.Text = _TL(696)
                btCancel.Text = _TL(697)
            End If
        Catch ex As Exception
            ' Unlike the other handlers, errors here pass False as the third Errorhandler
            ' argument.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
End Class
