' Shows two C1Schedule views of the tblschedule table: one holds rows with flduserid 0, the other
' the current user's rows, both limited to a window from one year back to two years ahead. Form
' load does a full load. After that, the timer and each edit action call LoadAll with Initial
' False. That call reads only rows whose fldupdate is later than the newest stamp kept in each
' schedule's Tag, then replaces or removes the matching appointments. Drag edits in either view
' are written back by the AppointmentChanged handlers, which blnUpdateBuzy silences while a load
' is running. Selection records the row id and any linked customer or reservation ids that the
' toolbar buttons act on.
Imports C1.C1Schedule
Imports C1.Win.C1Schedule
Imports JalveRix
Imports JalveRix.clGlobal
Imports ADODB

Public Class frmAgenda

    Private labelid As Int64 = 0
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Mindate and Maxdate are computed once, when the form is created, so the date window stays
    ''' fixed while the form is open and the timer never moves it.
    ''' </summary>
    Dim Mindate As Date = Now.Date.AddYears(-1)
    Dim Maxdate As Date = Now.Date.AddYears(2)
    ''' <summary>
    ''' LoadAll sets this flag while it adds and deletes appointments itself, so the change and
    ''' selection handlers ignore those events instead of writing them back or reading links.
    ''' </summary>
    Dim blnUpdateBuzy As Boolean = False
    ''' <summary>
    ''' Holds the fldid of the selected appointment, with 0 meaning nothing is selected; Delete,
    ''' Move to and Open do nothing while it is 0.
    ''' </summary>
    Dim SelectedItem As Int64 = 0
    ''' <summary>
    ''' Linked ids read on selection; 0 means no link, and the matching button then stays hidden.
    ''' </summary>
    Dim cCustomerid As Int64 = 0
    Dim cReservationid As Int64 = 0

    Private Sub btNew_Click(sender As Object, e As EventArgs) Handles btNew.Click
        Try
            Dim frm As New frmAppointement
            frm.PrepareNewItem(0, 0)
            ' A refresh happens only when the dialog returns OK, and it is incremental, so only
            ' rows changed since the last stamp are read.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                LoadAll(dbconn, False)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The common view queries with the default user id 0 and the personal view with CurrentUser.
    ''' LoadItems catches its own exceptions, so the flag is cleared again even after a failed load.
    ''' </summary>
    Private Sub LoadAll(dbconn As Connection, Optional Initial As Boolean = True)
        blnUpdateBuzy = True
        LoadItems(dbconn, common_schedule, Initial)
        LoadItems(dbconn, personal_schedule, Initial, clGlobal.CurrentUser)
        blnUpdateBuzy = False
    End Sub

    Private Sub frmAgenda_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            Translate()
            common_calendar.CalendarInfo.FirstDate = Mindate
            common_calendar.CalendarInfo.LastDate = Maxdate
            Personal_Calendar.CalendarInfo.FirstDate = Mindate
            Personal_Calendar.CalendarInfo.LastDate = Maxdate
            ' Each Tag holds the highest fldupdate seen so far for its view; seeding it with
            ' Mindate makes the first query accept rows updated after that moment.
            common_schedule.Tag = Mindate
            personal_schedule.Tag = Mindate
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            LoadAll(dbconn)
            mysql.Close(dbconn)
            ' The timer starts only after the first full load, so every tick runs an incremental
            ' load against stamps that are already seeded.
            tmrCalendar.Enabled = True

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Duration arrives in minutes, so 90 becomes a TimeSpan of 1:30. The label is looked up by
    ''' index in common_schedule's label storage for both views. Tag keeps the fldid that later
    ''' loads match against.
    ''' </summary>
    Private Sub AddItem(lSchedule As C1.Win.C1Schedule.C1Schedule, lID As Int64, lSubject As String, dtStart As DateTime, lDuration As Integer, lLocation As String, lLabelID As Byte, Importance As Byte)
        Dim lAppointment As New C1.C1Schedule.Appointment
        lAppointment.AllDayEvent = False
        lAppointment.Start = dtStart
        lAppointment.Duration = New TimeSpan(0, lDuration, 0)
        lAppointment.Location = lLocation
        lAppointment.Subject = lSubject
        lAppointment.Tag = lID
        lAppointment.Label = common_schedule.DataStorage.LabelStorage.Labels(lLabelID)
        lAppointment.Importance = Importance
        lSchedule.DataStorage.AppointmentStorage.Appointments.Add(lAppointment)
    End Sub

    ''' <summary>
    ''' A full load skips deleted rows and does not check existing appointments. An incremental load
    ''' also reads deleted rows: each row first removes the appointment with the same fldid, then
    ''' adds it back only if it is not deleted. That is how edits replace items and soft deletes
    ''' remove them.
    ''' </summary>
    Private Sub LoadItems(dbconn As Connection, lSchedule As C1.Win.C1Schedule.C1Schedule, ByVal InitialLoad As Boolean, Optional lUserid As Int64 = 0)
        Try
            Dim sSQL As String = " SElECt fldid,fldstart,fldduration,fldsubject,fldlocation,fldimportance,fldlabel,fldupdate,flddeleted from tblschedule " &
                                 "where flduserid = " & lUserid & " AND fldstart >= '" & Format(Mindate, "yyyy-MM-dd") & "' AND fldstart <= '" & Format(Maxdate, "yyyy-MM-dd") &
                                 "' AND fldupdate > '" & Format(CDate(lSchedule.Tag), "yyyy-MM-dd HH:mm:ss") & "' "
            If InitialLoad Then
                sSQL &= " AND flddeleted = 0 "
            End If
            sSQL &= " ORDER BY fldstart;"
            Dim rs As New Recordset
            rs.Open(sSQL, dbconn)
            While Not rs.EOF
                If Not InitialLoad Then
                    ' The loop stops right after the first delete, so enumeration of the
                    ' collection does not go on after it has been changed.
                    For Each lApp In lSchedule.DataStorage.AppointmentStorage.Appointments
                        ' Tag holds the fldid that AddItem stored, which links an appointment back
                        ' to its row.
                        If lApp.Tag = rs.Fields("fldid").Value Then
                            lApp.Delete()
                            Exit For
                        End If
                    Next
                End If
                ' A row marked deleted is only removed by the loop above and never added again.
                If rs.Fields("flddeleted").Value = 0 Then
                    AddItem(lSchedule, rs.Fields("fldid").Value, rs.Fields("fldsubject").Value, rs.Fields("fldstart").Value, rs.Fields("fldduration").Value, rs.Fields("fldlocation").Value, rs.Fields("fldlabel").Value, rs.Fields("fldimportance").Value)
                End If
                ' Rows arrive ordered by fldstart, not by fldupdate, so the highest stamp is found
                ' by comparing each row. For example, with Tag at 10:00:00 and rows updated at
                ' 10:07 and then 10:05, Tag ends at 10:07, and the next tick asks for fldupdate
                ' after 10:07:00.
                If CDate(lSchedule.Tag) < rs.Fields("fldupdate").Value Then
                    lSchedule.Tag = rs.Fields("fldupdate").Value
                End If
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' This tick has no exception handling of its own; a failed open surfaces here, while failures
    ''' inside LoadItems are reported there.
    ''' </summary>
    Private Sub tmrCalendar_Tick(sender As Object, e As EventArgs) Handles tmrCalendar.Tick
        Dim dbconn As Connection = mysql.open("", "", "", "", True)
        LoadAll(dbconn, False)
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Writes start, duration (TotalMinutes, so 1:30 becomes 90) and the text fields, and sets
    ''' fldupdate to now(). The next incremental load therefore reads the row back and rebuilds the
    ''' appointment from the database.
    ''' </summary>
    Private Sub Common_Schedule_AppointmentChanged(sender As Object, e As AppointmentEventArgs) Handles common_schedule.AppointmentChanged
        Try
            If Not blnUpdateBuzy Then
                Dim sSQL As String = " update tblschedule set fldstart = '" & Format(e.Appointment.Start, "yyyy-MM-dd HH:mm:ss") & "',fldduration = " & e.Appointment.Duration.TotalMinutes & ",fldsubject = ?,fldlocation = ?,fldupdate = now() WHERE fldid = " & e.Appointment.Tag & ";"
                ' A missing subject or location is stored as an empty string.
                Dim lSubject As String = If(e.Appointment.Subject, "")
                Dim lLocation As String = If(e.Appointment.Location, "")
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = dbconn
                cmd.CommandText = sSQL
                ' Math.Max keeps the declared parameter size at least 1, so an empty string still
                ' gets a positive size.
                cmd.Parameters.Append(cmd.CreateParameter("fldsubject", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(lSubject.Length, 1), lSubject))
                cmd.Parameters.Append(cmd.CreateParameter("fldlocation", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(lLocation.Length, 1), lLocation))
                cmd.Execute()
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same write as the common view's handler; the row is found only by fldid, whichever view
    ''' raised the event.
    ''' </summary>
    Private Sub Personal_Schedule_AppointmentChanged(sender As Object, e As AppointmentEventArgs) Handles personal_schedule.AppointmentChanged
        Try
            If Not blnUpdateBuzy Then
                Dim sSQL As String = " update tblschedule set fldstart = '" & Format(e.Appointment.Start, "yyyy-MM-dd HH:mm:ss") & "',fldduration = " & e.Appointment.Duration.TotalMinutes & ",fldsubject = ?,fldlocation = ?,fldupdate = now() WHERE fldid = " & e.Appointment.Tag & ";"
                Dim lSubject As String = If(e.Appointment.Subject, "")
                Dim lLocation As String = If(e.Appointment.Location, "")
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = dbconn
                cmd.CommandText = sSQL
                cmd.Parameters.Append(cmd.CreateParameter("fldsubject", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(lSubject.Length, 1), lSubject))
                cmd.Parameters.Append(cmd.CreateParameter("fldlocation", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(lLocation.Length, 1), lLocation))
                cmd.Execute()
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Only the first selected appointment is used. Buttons and linked ids are reset first and
    ''' shown again only for positive link values, so a missing row leaves them hidden.
    ''' </summary>
    Private Sub Common_Schedule_SelectedAppointmentsChanged(sender As Object, e As SelectedAppointmentsChangedEventArgs) Handles common_schedule.SelectedAppointmentsChanged
        If Not blnUpdateBuzy Then
            If Not IsNothing(e.Appointments) Then
                SelectedItem = e.Appointments(0).Tag
                txtCurrentItem.Text = e.Appointments(0).Subject
                btcustomer.Visible = False
                btReservation.Visible = False
                cCustomerid = 0
                cReservationid = 0
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                Dim rs As New Recordset
                rs.Open(" SELECT fldlinkedcustomer,fldlinkedreservation from tblschedule WHERE fldid = " & SelectedItem & ";", dbconn)
                If Not rs.EOF Then
                    If rs.Fields("fldlinkedcustomer").Value > 0 Then
                        btcustomer.Visible = True
                        cCustomerid = rs.Fields("fldlinkedcustomer").Value
                    End If
                    If rs.Fields("fldlinkedreservation").Value > 0 Then
                        btReservation.Visible = True
                        cReservationid = rs.Fields("fldlinkedreservation").Value
                    End If
                End If
                rs.Close()
                mysql.Close(dbconn)
            Else
                SelectedItem = 0
                txtCurrentItem.Clear()
                btcustomer.Visible = False
                btReservation.Visible = False
                cCustomerid = 0
                cReservationid = 0
            End If
        End If
    End Sub

    ''' <summary>
    ''' Deleting is a soft delete: flddeleted is set to 1 and fldupdate is touched, so the
    ''' incremental load in LoadAll picks the row up and removes its appointment.
    ''' </summary>
    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        If SelectedItem > 0 Then
            If MessageBox.Show(IIf(_ML, _TL(381), "Agenda punt verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                dbconn.Execute(" UPDATE tblschedule set flddeleted = 1,fldupdate = now() where fldid = " & SelectedItem & ";")
                SelectedItem = 0
                txtCurrentItem.Clear()
                btcustomer.Visible = False
                btReservation.Visible = False
                cCustomerid = 0
                cReservationid = 0
                LoadAll(dbconn, False)
                mysql.Close(dbconn)
            End If
        End If
    End Sub

    Private Sub DayViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DayViewToolStripMenuItem.Click
        common_schedule.ViewType = ScheduleViewEnum.DayView
        personal_schedule.ViewType = ScheduleViewEnum.DayView
    End Sub

    Private Sub WorkWeekViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WorkWeekViewToolStripMenuItem.Click
        common_schedule.ViewType = ScheduleViewEnum.WorkWeekView
        personal_schedule.ViewType = ScheduleViewEnum.WorkWeekView
    End Sub

    Private Sub WeekViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles WeekViewToolStripMenuItem.Click
        common_schedule.ViewType = ScheduleViewEnum.WeekView
        personal_schedule.ViewType = ScheduleViewEnum.WeekView
    End Sub

    Private Sub MonthViewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MonthViewToolStripMenuItem.Click
        common_schedule.ViewType = ScheduleViewEnum.MonthView
        personal_schedule.ViewType = ScheduleViewEnum.MonthView
    End Sub

    Private Sub btToday_Click(sender As Object, e As EventArgs) Handles btToday.Click
        common_schedule.GoToDate(Now.Date)
        personal_schedule.GoToDate(Now.Date)
    End Sub

    ''' <summary>
    ''' Moves the selected item to another day but keeps its time of day. For an item at 14:30 and a
    ''' chosen day three days later, DateDiff gives 3 and AddDays(3) keeps 14:30.
    ''' </summary>
    Private Sub btMoveTo_Click(sender As Object, e As EventArgs) Handles btMoveTo.Click
        Try
            If SelectedItem > 0 Then
                Dim _com As New clCommon
                Dim newdate As Date = Now.Date
                If _com.SelectDate(newdate, "") Then
                    Dim dbconn As Connection = mysql.open("", "", "", "", True)
                    Dim rs As New Recordset
                    rs.Open("SELECT fldstart from tblschedule where fldid = " & SelectedItem & ";", dbconn)
                    If Not rs.EOF Then
                        Dim startDate As Date = rs.Fields("fldstart").Value
                        ' The day difference uses the stored start's date part, so the time of day
                        ' does not affect the count.
                        Dim toAdd As Int32 = CType(DateDiff(DateInterval.Day, startDate.Date, newdate, FirstDayOfWeek.Sunday, FirstWeekOfYear.Jan1), Int32)
                        newdate = startDate.AddDays(toAdd)
                        dbconn.Execute(" update tblschedule set fldstart = '" & Format(newdate, "yyyy-MM-dd HH:mm:ss") & "',fldupdate = now() WHERE fldid = " & SelectedItem & ";")
                        ' SelectedItem is not cleared here, so the moved item stays the current
                        ' item.
                        LoadAll(dbconn, False)
                    End If
                    rs.Close()
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Editing happens in the dialog; when it returns OK, the selection and link state are cleared
    ''' before the incremental reload.
    ''' </summary>
    Private Sub btOpen_Click(sender As Object, e As EventArgs) Handles btOpen.Click
        Try
            If SelectedItem > 0 Then
                Dim frm As New frmAppointement
                frm.LoadItem(SelectedItem)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim dbconn As Connection = mysql.open("", "", "", "", True)
                    SelectedItem = 0
                    txtCurrentItem.Clear()
                    btcustomer.Visible = False
                    btReservation.Visible = False
                    cCustomerid = 0
                    cReservationid = 0
                    LoadAll(dbconn, False)
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btcustomer_Click(sender As Object, e As EventArgs) Handles btcustomer.Click
        Try
            If cCustomerid > 0 Then
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                ' The open connection is passed in and closed only after ShowCustomer returns.
                Mainform.ShowCustomer(dbconn, cCustomerid)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Try
            If cReservationid > 0 Then
                Mainform.ShowReservation(cReservationid)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' This button closes the form just as OK does.
    ''' </summary>
    Private Sub btMove_Click(sender As Object, e As EventArgs) Handles btMove.Click
        Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Close()
    End Sub

    ''' <summary>
    ''' Texts are replaced only when _ML is set; otherwise the designer texts stay. Failures here go
    ''' to Errorhandler with its third argument False, unlike the other handlers.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(365)
                btNew.Text = _TL(366)
                btOpen.Text = _TL(367)
                btDelete.Text = _TL(368)
                DayViewToolStripMenuItem.Text = _TL(369)
                WorkWeekViewToolStripMenuItem.Text = _TL(370)
                WeekViewToolStripMenuItem.Text = _TL(371)
                MonthViewToolStripMenuItem.Text = _TL(372)
                btToday.Text = _TL(373)
                btMoveTo.Text = _TL(382)
                ToolStripLabel1.Text = _TL(374)
                btcustomer.Text = _TL(375)
                btReservation.Text = _TL(376)
                common_calendar.Text = _TL(377)
                Personal_Calendar.Text = _TL(378)
                btOK.Text = _TL(379)
                btMove.Text = _TL(380)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the common view. The form is temporarily enlarged so the schedule lays out taller.
    ''' The control's client rectangle is then drawn into a 1000 by 3500 bitmap and passed to the
    ''' preview, and the original size is restored afterwards.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim oldwidth As Int64 = Me.Width
        Dim oldheight As Int64 = Me.Height
        Me.Width = 970
        Me.Height = 4000
        Me.Refresh()
        Dim clientrect As New Rectangle
        clientrect = common_schedule.ClientRectangle
        Dim bmp As Bitmap = New Bitmap(1000, 3500)
        ' Only the part of the client rectangle that fits within the bitmap's 1000 by 3500 pixels
        ' ends up in the image.
        common_schedule.DrawToBitmap(bmp, clientrect)
        Dim preview As New clPrintPreview
        preview.Printimage(bmp, Mainform, True, False, "", False)
        bmp = Nothing
        Me.Width = oldwidth
        Me.Height = oldheight
    End Sub

    Private Sub common_schedule_Load(sender As Object, e As EventArgs) Handles common_schedule.Load

    End Sub
End Class
