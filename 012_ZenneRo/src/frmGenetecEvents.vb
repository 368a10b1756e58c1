' Shows event log rows of type 1 in a text box, adding only rows newer than those already shown.
' The form load handler, the timer and the refresh button all call getLog. getLog reads rows with
' an fldid above lastId, formats each one as an indented block, appends the blocks and moves
' lastId forward. The delete button removes the type 1 rows and clears the box, and the save
' button writes the box text to a file in the user's Documents folder.
Imports JalveRix
Imports ADODB

Public Class frmGenetecEvents
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Highest fldid shown so far; it starts at 0, so the first getLog call loads every type 1 row.
    ''' </summary>
    Dim lastId As Long = 0

    Private Sub ToolStripButton2_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            If MessageBox.Show("Weet u zeker dat u alle events wilt verwijderen?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim db As Connection = mysql.open("", "", "", "", True)
                Try
                    ' Uses the same fldtype filter as getLog, so only rows this form shows are
                    ' deleted.
                    Dim sql As String = "DELETE FROM tbleventlog where fldtype = 1;"
                    db.Execute(sql)
                Finally
                    mysql.Close(db)
                End Try
                ' lastId is not reset here, so the following getLog call adds only rows with an
                ' fldid above the last one shown.
                Me.txtEvents.Clear()
                Call getLog()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error")
        End Try
    End Sub

    Private Sub frmGenetecEvents_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Call getLog()
        ' The timer starts only after the first full load, so each tick asks only for new rows.
        Timer1.Enabled = True
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
    Private Sub getLog()
        ' Eight spaces; continuation lines of multi-line fields are indented by three of these (24
        ' spaces).
        Dim tab As String = _
      "        "
        Try
            Dim db As Connection = mysql.open("", "", "", "", True)
            ' Ordering by fldid means lastId holds the largest id read once the loop ends.
            Dim sql As String = "select * from tbleventlog where fldtype = 1 and fldid > " & lastId & " ORDER BY fldid;"
            Dim rs As New Recordset
            Dim s = ""
            Try
            rs.Open(sql, db, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
            While Not rs.EOF
                lastId = rs.Fields("fldid").Value
                s += rs.Fields("flddatetime").Value & vbCrLf
                s += tab & "Transaction   : " & rs.Fields("fldtransaction").Value & vbCrLf
                ' Empty request, response or error fields are left out of the block.
                If rs.Fields("fldrequest").Value <> "" Then
                    Dim f As String = rs.Fields("fldrequest").Value
                    ' For example, "a" & vbLf & "b" becomes "a", a line feed, 24 spaces and "b",
                    ' so later lines sit under the field text.
                    f = f.Replace(vbLf, vbLf & tab & tab & tab)
                    s += tab & "Request       : " & f & vbCrLf
                End If
                If rs.Fields("fldresponse").Value <> "" Then
                    Dim f As String = rs.Fields("fldresponse").Value
                    f = f.Replace(vbLf, vbLf & tab & tab & tab)

                    s += tab & "Response      : " & f & vbCrLf
                End If
                If rs.Fields("flderror").Value <> "" Then
                    Dim f As String = rs.Fields("flderror").Value
                    f = f.Replace(vbLf, vbLf & tab & tab & tab)

                    s += tab & "Info/Error    : " & f & vbCrLf
                End If
                rs.MoveNext()
            End While
            Finally
            If rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            mysql.Close(db)
            ' This runs in Finally, so rows read before an error are still added; the caret then
            ' moves to the end and the box scrolls to the newest text.
            If s <> "" Then
                Me.txtEvents.AppendText(s)
                Me.txtEvents.SelectionStart = txtEvents.Text.Length
                Me.txtEvents.ScrollToCaret()
            End If
            End Try
        Catch ex As Exception
            ' Pauses the timer while the error box is open so ticks don't stack more error
            ' dialogs, then restores its earlier state.
            Dim ticking As Boolean = Timer1.Enabled
            Timer1.Enabled = False
            MessageBox.Show(ex.Message, "Error")
            Timer1.Enabled = ticking
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        Call getLog()
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        ' The name comes from the current time, and WriteAllText is called with append set to
        ' True, so a file that already has that name is added to.
        Dim Filepath As String = My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Format(Now(), "yyyyMMddhhmmss") & ".txt"
        My.Computer.FileSystem.WriteAllText(Filepath, Me.txtEvents.Text, True)
        MessageBox.Show("Events weg geschreven naar bestand : " & Filepath & ".", "info")

    End Sub

    Private Sub btrefresh_Click(sender As System.Object, e As System.EventArgs) Handles btrefresh.Click
        Call getLog()
    End Sub
End Class
