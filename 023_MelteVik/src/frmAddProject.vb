' Backs a form that creates or edits one row of tblprojects and does not write to the database
' until OK is pressed. LoadProject fills the controls and the record fields from a stored row, and
' NewProject resets them for a new entry. SaveProject turns the controls back into a single
' REPLACE statement. Projectid links the calls: 0 means the row does not exist yet, and after the
' first save it holds the real ID, so a later save overwrites that same row.
Imports JalveRix


Public Class frmAddProject
    ''' <summary>
    ''' Key of the row being edited; 0 until a row is loaded or inserted.
    ''' </summary>
    Dim Projectid As Long = 0
    ''' <summary>
    ''' Customer linked to the project; 0 means no customer, and LoadProject clears the customer box
    ''' in that case.
    ''' </summary>
    Dim intcustomerid As Long = 0
    Dim mysql As New clMySQL

    ''' <summary>
    ''' Resets the key and customer to 0 so the next save inserts a new row, and fills defaults of
    ''' today, 08:00 and 7 hours.
    ''' </summary>
    Public Sub NewProject()
        Projectid = 0
        intcustomerid = 0
        txtproject.Clear()
        txtMembers.Clear()
        txtDescription1.Clear()
        txtDescription2.Clear()
        dtfrom.Value = Now.Date
        cbFrom.Text = "08:00"
        cbDuration.Text = "7"


    End Sub

    ''' <summary>
    ''' Does nothing when the project name is empty. Any conversion or database error goes to
    ''' Errorhandler, so the caller cannot tell whether the save succeeded.
    ''' </summary>
    Private Sub SaveProject()
        If txtproject.Text.Length > 0 Then
            Dim conn As ADODB.Connection = Nothing
            Try
                Dim strSQL As String = "replace into tblprojects (fldid,fldproject,fldmembers,fldcustomerid,fldfrom,fldduration,fldcolor,flddescription1, flddescription2)values("
                ' Backslashes are doubled before quotes are escaped; the other order would double
                ' the backslash just added in front of each quote.
                strSQL = strSQL & Projectid & ",'" & txtproject.Text.Replace("\", "\\").Replace("'", "\'") _
                & "','" & txtMembers.Text.Replace("\", "\\").Replace("'", "\'") _
                & "'," & intcustomerid & ",'"
                Dim dtDate As String = Format(dtfrom.Value, "yyyy-MM-dd") & " " & cbFrom.Text & ":00"
                Dim dtEndDay As Date = dtfrom.Value & " 20:00:00"
                ' Implicit conversion of the combo text; non-numeric text throws and ends in the
                ' Catch block.
                Dim intduration As Integer = cbDuration.Text
                Dim dtEnd As Date = dtfrom.Value & " " & cbFrom.Text & ":00"

                ' Shortens the duration so the project ends by 20:00 on its day, e.g. start 15:00
                ' with 7 hours ends at 22:00, DateDiff gives 2, so 5 hours is stored.
                If dtEnd.AddHours(intduration) > dtEndDay Then
                    intduration = intduration - DateDiff(DateInterval.Hour, dtEndDay, dtEnd.AddHours(intduration))
                End If

                strSQL = strSQL & dtDate & "'," & intduration & ","

                ' Defaults to 1 when no colour option is checked.
                Dim intcolor As Integer = 1

                If opt1.Checked = True Then
                    intcolor = 1
                ElseIf opt2.Checked = True Then
                    intcolor = 2
                ElseIf opt3.Checked = True Then
                    intcolor = 3
                ElseIf opt4.Checked = True Then
                    intcolor = 4
                ElseIf opt5.Checked = True Then
                    intcolor = 5
                ElseIf opt6.Checked = True Then
                    intcolor = 6
                ElseIf opt7.Checked = True Then
                    intcolor = 7
                ElseIf opt8.Checked = True Then
                    intcolor = 8
                ElseIf opt9.Checked = True Then
                    intcolor = 9
                ElseIf opt10.Checked = True Then
                    intcolor = 10
                ElseIf opt11.Checked = True Then
                    intcolor = 11
                ElseIf opt12.Checked = True Then
                    intcolor = 12
                End If

                strSQL = strSQL & intcolor & ",'" & txtDescription1.Text.Replace("\", "\\").Replace("'", "\'") & "','" & txtDescription2.Text.Replace("\", "\\").Replace("'", "\'") & "');"

                conn = mysql.open()
                conn.Execute(strSQL)
                'bij een insert, pas dan de ID op van het project
                If Projectid = 0 Then Projectid = mysql.GetInsertID(conn)
            Catch myerror As Exception
                mysql.Errorhandler(myerror.Message, myerror.ToString)
            Finally
                If conn IsNot Nothing Then mysql.Close(conn)
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Leaves every control unchanged when no row has the given ID.
    ''' </summary>
    Public Sub LoadProject(ByVal lID As Long)
        Dim conn As ADODB.Connection = Nothing
        Dim mypaducts As ADODB.Recordset = Nothing
        Try
            conn = mysql.open()
            Dim strSQL As String = "Select * from tblprojects where fldid = " & lID & ";"
            mypaducts = New ADODB.Recordset
            mypaducts.Open(strSQL, conn)
            If mypaducts.EOF = False Then
                Projectid = mypaducts.Fields("fldid").Value
                txtMembers.Text = (mypaducts.Fields("fldmembers").Value)
                txtproject.Text = (mypaducts.Fields("fldproject").Value)
                txtDescription1.Text = (mypaducts.Fields("flddescription1").Value)
                txtDescription2.Text = (mypaducts.Fields("flddescription2").Value)

                Dim mycommon As New clCommon
                If mypaducts.Fields("fldcustomerid").Value <> 0 Then
                    intcustomerid = mypaducts.Fields("fldcustomerid").Value
                    txtcustomer.Text = (mycommon.GetCustomerName(conn, mypaducts.Fields("fldcustomerid").Value))
                Else
                    intcustomerid = 0
                    txtcustomer.Clear()
                End If

                ' A stored colour outside 1 to 12 leaves the option buttons as they were.
                Select Case mypaducts.Fields("fldcolor").Value
                    Case 1 : opt1.Checked = True
                    Case 2 : opt2.Checked = True
                    Case 3 : opt3.Checked = True
                    Case 4 : opt4.Checked = True
                    Case 5 : opt5.Checked = True
                    Case 6 : opt6.Checked = True
                    Case 7 : opt7.Checked = True
                    Case 8 : opt8.Checked = True
                    Case 9 : opt9.Checked = True
                    Case 10 : opt10.Checked = True
                    Case 11 : opt11.Checked = True
                    Case 12 : opt12.Checked = True
                End Select
                Dim dtDate As Date = (mypaducts.Fields("fldfrom").Value)
                dtfrom.Value = dtDate.Date
                ' Only the hour is kept, so a stored start of 09:30 shows as 09:00 and is saved
                ' back as 09:00.
                Dim sTime = Format(TimeSerial(dtDate.Hour, 0, 0), "HH:mm")

                cbFrom.Text = sTime
                cbDuration.Text = (mypaducts.Fields("fldduration").Value)
            End If
        Catch myerror As Exception
            mysql.Errorhandler(myerror.Message, myerror.ToString)
        Finally
            ' The recordset is closed only if it actually opened, because Open may have thrown
            ' before that.
            If mypaducts IsNot Nothing AndAlso mypaducts.State = ADODB.ObjectStateEnum.adStateOpen Then mypaducts.Close()
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub

    Private Sub frmAddProject_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btMove_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' The form closes after the save attempt even if saving failed or was skipped.
        SaveProject()
        Me.Close()
    End Sub

    Private Sub Panel1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs)

    End Sub
End Class
