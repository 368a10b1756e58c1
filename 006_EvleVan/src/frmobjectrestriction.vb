' Edits object restrictions, which are date ranges during which a set of objects is blocked,
' stored in tblobjectsblocked as one row per object sharing the same fldbegin and fldend. On load
' the grid vs gets one row per range that has not yet ended, and the editor is reset. Picking a
' grid row copies that range's dates and objects into the pickers and lstObjects. Save replaces
' every row for the shown date pair and reloads the grid, and Delete removes them. The date pair
' acts as the restriction's key, so editing the dates and saving stores a new range and leaves the
' old one in place.
Imports JalveRix.clsLibrary
Imports JalveRix

Public Class frmobjectrestriction
    Dim cm As New clCommon
    Dim mysql As New clMySQL

    Private Sub btSelectObjects_Click(sender As Object, e As EventArgs) Handles btSelectObjects.Click
        ' Changes only the in-memory list; nothing reaches the database until Save runs.
        cm.SelectObjects(lstObjects, 0, dtFrom.Value, dtTill.Value, Nothing)
    End Sub

    Private Sub btDeleteObject_Click(sender As Object, e As EventArgs) Handles btDeleteObject.Click
        ' SelectedIndex is -1 when nothing is selected, so the guard avoids RemoveAt(-1).
        If lstObjects.SelectedIndex > -1 Then
            lstObjects.Items.RemoveAt(lstObjects.SelectedIndex)
        End If
    End Sub

    Private Sub btCalendar_Click(sender As Object, e As EventArgs) Handles btCalendar.Click
        Dim dtfrom1 As Date = Me.dtFrom.Value
        Dim dtTill1 As Date = Me.dtTill.Value
        ' Selectdates works on local copies. They are clamped because assigning a DateTimePicker
        ' Value outside MinDate or MaxDate throws ArgumentOutOfRangeException.
        If cm.Selectdates(dtfrom1, dtTill1) Then
            If dtfrom1 < Me.dtFrom.MinDate Then
                Me.dtFrom.Value = Me.dtFrom.MinDate
            Else
                Me.dtFrom.Value = dtfrom1
            End If
            If dtTill1 > Me.dtTill.MaxDate Then
                Me.dtTill.Value = Me.dtTill.MaxDate
            Else
                Me.dtTill.Value = dtTill1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the editor to today through tomorrow, both at midnight. Setting vs.Row to 0 lands on
    ''' the header row, which the row-change handler ignores because of its r1 &gt; 0 check.
    ''' </summary>
    Private Sub NewRestriction()
        Try
            dtFrom.Value = Now.Date
            dtTill.Value = Now().AddDays(1).Date
            lstObjects.Items.Clear()
            vs.Row = 0

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        NewRestriction()
    End Sub

    Private Sub frmobjectrestriction_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' One connection serves the grid load before the editor is reset, then it is closed.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            LoadRestriction(dbconn)
            NewRestriction()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub LoadRestriction(dbconn As ADODB.Connection)
        Dim rs As ADODB.Recordset
        Dim sql As String
        Dim row As Integer
        Try
            vs.Redraw = False
            ' Groups block rows by their exact date pair, keeping only ranges ending today or
            ' later. The subquery joins that pair's object names, ordered by fldsort and separated
            ' by "; ". For example, objects A and B blocked over the same dates give one row with
            ' the text "A; B".
            sql = "select fldbegin,fldend,(select group_concat(fldobjectname order by tblobjects.fldsort ASC separator '; ') from tblobjects where fldobjectid in (select fldobjectid from tblobjectsblocked where fldbegin = ob.fldbegin and fldend = ob.fldend))" & _
                  " as objects from tblobjectsblocked as ob where fldend >= curdate() group by fldbegin,fldend order by fldbegin,fldend; "
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn)
            ' Row 0 is the header, so data rows start at 1 and the count needs one extra row.
            vs.Rows.Count = rs.RecordCount + 1
            row = 1
            Do While rs.EOF = False
                vs.Item(row, 1) = rs.Fields("fldbegin").Value
                vs.Item(row, 2) = rs.Fields("fldend").Value
                vs.Item(row, 3) = rs.Fields("objects").Value
                row = row + 1
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub vs_AfterRowColChange(sender As Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        If e.NewRange.r1 > 0 Then
            Dim dbconn As ADODB.Connection = Nothing
            Try
                dbconn = mysql.open("", "", "", "", True)
                ' The dates are set first because the query below reads them back from the
                ' pickers.
                dtFrom.Value = CDate(vs.Item(e.NewRange.r1, 1))
                dtTill.Value = CDate(vs.Item(e.NewRange.r1, 2))
                lstObjects.Items.Clear()
                Dim sql As String
                Dim xobject As Long
                Dim xname As String
                ' Both dates are formatted as yyyy-MM-dd so they compare exactly with the stored
                ' fldbegin and fldend values.
                sql = "select fldobjectid,(select fldobjectname from tblobjects where fldobjectid=tblobjectsblocked.fldobjectid) as fldobjectname from tblobjectsblocked where fldbegin = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and " & _
            " fldend = '" & Format(dtTill.Value, "yyyy-MM-dd") & "' ; "
                Dim rs As New ADODB.Recordset
                rs.Open(sql, dbconn)
                Do While rs.EOF = False
                    xobject = rs.Fields("fldobjectid").Value
                    xname = rs.Fields("fldobjectname").Value
                    ' Only the id and name are real here; Save later reads each item back through
                    ' GetID.
                    lstObjects.Items.Add(New clReservationObjects(xobject, 0, xname, 0D))
                    rs.MoveNext()
                Loop
                rs.Close()
                mysql.Close(dbconn)
            Catch ex As Exception
                If dbconn IsNot Nothing Then mysql.Close(dbconn)
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try
        End If

    End Sub

    Private Sub Save(dbconn As ADODB.Connection)
        Dim sql As String
        Dim inTrans As Boolean = False
        Try
            ' Deleting and then reinserting inside one transaction makes the stored set match the
            ' list exactly. With an empty list the range is simply removed. inTrans ensures a
            ' rollback happens only after BeginTrans has succeeded.
            dbconn.BeginTrans()
            inTrans = True
            dbconn.Execute("delete from tblobjectsblocked where fldbegin = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldend = '" & _
            Format(dtTill.Value, "yyyy-MM-dd") & "'")
            For i = 0 To lstObjects.Items.Count - 1
                sql = "insert into tblobjectsblocked (fldobjectid,fldbegin,fldend,fldupdate,fldcomment)values(" & CType(lstObjects.Items.Item(i), clReservationObjects).GetID & ",'" & Format(dtFrom.Value, "yyyy-MM-dd") & "','" & Format(dtTill.Value, "yyyy-MM-dd") & "',now(),'');"
                dbconn.Execute(sql)
            Next
            dbconn.CommitTrans()
            inTrans = False
            ' Reloads after the commit on the same connection, so the grid shows the new state.
            LoadRestriction(dbconn)
        Catch ex As Exception
            If inTrans Then dbconn.RollbackTrans()
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' A single delete for the shown date pair removes every object in the restriction, then the
    ''' grid is reloaded and the list emptied.
    ''' </summary>
    Private Sub Delete()
        Dim dbconn As ADODB.Connection = Nothing
        Dim sql As String
        Try
            dbconn = mysql.open("", "", "", "", True)
            sql = "delete from tblobjectsblocked where fldbegin ='" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and " & _
            "fldend = '" & Format(dtTill.Value, "yyyy-MM-dd") & "';"
            dbconn.Execute(sql)
            LoadRestriction(dbconn)
            lstObjects.Items.Clear()
            mysql.Close(dbconn)
        Catch ex As Exception
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        Try
            ' Each click opens its own connection; Save reports its own errors through
            ' Errorhandler.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            dbconn.Close()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Delete()
    End Sub

    Private Sub btcancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        ' Closes without saving, so unsaved list or date changes are dropped.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves and then closes the form whether or not the save succeeded.
    ''' </summary>
    Private Sub btok_Click(sender As Object, e As EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Save(dbconn)
            dbconn.Close()
        Catch ex As Exception

        End Try
        Me.Close()
    End Sub
End Class
