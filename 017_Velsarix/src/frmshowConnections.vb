' Shows the tblconnections rows with the user name, computer and date of each, and refills the
' list on load and on every Timer1 tick. On load, translate runs first. When clGlobal._ML is set,
' it replaces the form caption and three column captions with translated text. LoadConnections
' then fills vs. Double-clicking while column 3 is current deletes every row of tblconnections.
' That handler does not reload vs, so the emptied list appears at the next load.
Imports JalveRix

Public Class frmshowConnections
    Private mysql As New clMySQL
    Private Sub frmshowConnections_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        translate()
        LoadConnections()
    End Sub
    Private Sub LoadConnections()
        Dim db As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            ' Redraw is turned off while rows are written and turned back on after the Try block,
            ' so it is restored whether or not loading failed.
            vs.Redraw = False

            db = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            ' The correlated subquery fetches the user name for each connection's flduserid. A
            ' connection with no matching tblusers row gets a null user.
            rs.Open(" SELECT fldpc,flddatetime,(select fldusername from tblusers where tblusers.flduserid = tblconnections.flduserid) as user from tblconnections;", db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            Dim i As Integer = 1
            ' Index 0 is left for the header, so for 5 records the row count becomes 6 and rows 1
            ' to 5 are filled.
            vs.Rows.Count = rs.RecordCount + 1
            While Not rs.EOF
                vs(i, 1) = rs.Fields("user").Value
                vs(i, 2) = rs.Fields("fldpc").Value
                vs(i, 3) = rs.Fields("flddatetime").Value
                i = i + 1
                rs.MoveNext()
            End While
            ' On success both objects are closed here. On failure the Catch closes only those
            ' whose State shows them still open.
            rs.Close()
            mysql.Close(db)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If db IsNot Nothing AndAlso db.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(db)
        End Try
        vs.Redraw = True
    End Sub
    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        LoadConnections()
    End Sub
    Private Sub translate()
        Try
            ' When _ML is false the designer captions stay. Any exception is only logged, so the
            ' load handler still goes on to LoadConnections.
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(346)
                vs.Cols("user").Caption = clGlobal._TL(347)
                vs.Cols("computer").Caption = clGlobal._TL(348)
                vs.Cols("from").Caption = clGlobal._TL(349)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub

    Private Sub ToolStripSeparator1_DoubleClick(sender As System.Object, e As System.EventArgs) Handles ToolStripSeparator1.DoubleClick

    End Sub


    ''' <summary>
    ''' Although it is named like a Click handler, this is wired to the DoubleClick event of vs.
    ''' </summary>
    Private Sub vs_Click(sender As System.Object, e As System.EventArgs) Handles vs.DoubleClick
        ' Column 3 is the date column ("from"). A double-click there removes all rows of
        ' tblconnections, because the delete has no WHERE filter.
        If vs.Col = 3 Then
            Try
                Dim db As ADODB.Connection
                db = mysql.open("", "", "", "", True)
                db.Execute("delete from tblconnections;", , -1)
                mysql.Close(db)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)

            End Try

        End If

    End Sub
End Class
