' Exercises the agenda forms: frmAgenda with its common and personal schedules, the
' frmAppointement dialog, frmReminders and the Agenda entry points for customers and reservations.
' Each form is shown as an MDI child of a bare MDI container that is first made clGlobal.Mainform
' and is closed at the end of the test. The agenda loads only rows whose fldupdate is newer than
' the newest it holds, counted in whole seconds, so tests sleep just over a second between writes
' that must be picked up. Dialog answers are queued with Ui.Answer before the click that opens the
' dialog. Reminder rows inserted directly are dismissed again so they stop showing as due in later
' tests.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Schedule
Imports JalveRix
Imports MelteVik
Imports Xunit

' The agenda jobs as 017's Agenda menu, 012's customer and reservation screens and 017's start-up
' reminders open them, against MariaDB. Every subject carries a tag of the test's own.
Public Class AgendaTests
    Private Shared Function NewTag() As String
        ' "Ag" plus eight hex digits of a new GUID, so subjects from different tests never
        ' collide.
        Return "Ag" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ''' <summary>
    ''' The agenda forms are given this form as MdiParent, and it is also set as Mainform.
    ''' </summary>
    Private Shared Function NewMain() As Form
        Dim main As New Form With {.IsMdiContainer = True, .Size = New Size(1200, 900)}
        clGlobal.Mainform = main
        main.Show()
        Return main
    End Function

    ''' <summary>The agenda as the Agenda menu opens it. It loads what changed after the newest
    ''' fldupdate it holds, counted in seconds, so a second passes before the test writes.</summary>
    Private Shared Function OpenAgenda() As frmAgenda
        Dim a As New frmAgenda With {.MdiParent = NewMain()}
        a.Show()
        ' 1100 ms makes the next write land in a later second than the newest fldupdate the agenda
        ' has already loaded.
        Threading.Thread.Sleep(1100)
        Return a
    End Function

    Private Shared Function Subjects(a As Form, schedule As String) As List(Of String)
        ' Reads the subjects straight from the named schedule control's appointment storage, which
        ' is what the agenda shows.
        Return Ui.Ctl(Of C1Schedule)(a, schedule).DataStorage.AppointmentStorage.Appointments.Select(Function(x) x.Subject).ToList()
    End Function

    Private Shared Function Row(sql As String) As Object
        Return Db.Scalar(sql)
    End Function

    ''' <summary>Fills the appointment dialog and presses OK.</summary>
    Private Shared Function Fill(subject As String, Optional user As String = "Algemeen") As Action(Of Form)
        Return Sub(f)
                   Ui.Ctl(Of TextBox)(f, "txtSubject").Text = subject
                   Dim users = CType(Ui.Item(f, "cbUsers"), ToolStripComboBox)
                   ' The user is picked by display text; First throws when no entry has that text.
                   users.SelectedItem = users.Items.Cast(Of Object)().First(Function(u) u.ToString() = user)
                   Ui.Item(f, "btOK").PerformClick()
               End Sub
    End Function

    <Fact>
    Public Sub AddsCommonAndPersonalAppointments()
        Db.Start()
        ' Current user 1, whose personal appointment is expected under flduserid 1 below.
        clGlobal.CurrentUser = 1
        Dim a = OpenAgenda()
        Dim common = NewTag(), personal = NewTag()
        Ui.Answer(Fill(common))
        Ui.Item(a, "btNew").PerformClick()
        ' The second write has to fall in a later second than the first, or the agenda would not
        ' load it.
        Threading.Thread.Sleep(1100)
        Ui.Answer(Fill(personal, "admin"))
        Ui.Item(a, "btNew").PerformClick()
        Assert.Contains(common, Subjects(a, "common_schedule"))
        Assert.Contains(personal, Subjects(a, "personal_schedule"))
        ' A personal appointment appears only on the personal schedule.
        Assert.DoesNotContain(personal, Subjects(a, "common_schedule"))
        Assert.Equal(1, CInt(Row("select flduserid from tblschedule where fldsubject = '" & personal & "'")))
        a.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub EditsAndDeletesAnAppointment()
        Db.Start()
        Dim a = OpenAgenda()
        Dim tag = NewTag()
        Ui.Answer(Fill(tag))
        Ui.Item(a, "btNew").PerformClick()
        Dim id = CLng(Row("select fldid from tblschedule where fldsubject = '" & tag & "'"))
        ' Dragged two hours later in the agenda.
        Dim app = Ui.Ctl(Of C1Schedule)(a, "common_schedule").DataStorage.AppointmentStorage.Appointments.First(Function(x) x.Subject = tag)
        ' Moving Start in storage is written to the table at once; the hour 10 asserted below
        ' means the new appointment began at 8 before the two-hour move.
        app.Start = app.Start.AddHours(2)
        Assert.Equal(10, CDate(Row("select fldstart from tblschedule where fldid = " & id)).Hour)
        ' Opened as the agenda's Open button does, and given a new subject.
        Dim f As New frmAppointement
        ' Loaded before ShowDialog, and the answer is queued first because ShowDialog blocks until
        ' the handler presses OK.
        f.LoadItem(id)
        Ui.Answer(Sub(d)
                      Ui.Ctl(Of TextBox)(d, "txtSubject").Text = tag & "b"
                      Ui.Item(d, "btOK").PerformClick()
                  End Sub)
        Assert.Equal(DialogResult.OK, f.ShowDialog())
        Assert.Equal(tag & "b", Row("select fldsubject from tblschedule where fldid = " & id))
        ' Saving the new subject leaves the moved start hour of 10 untouched.
        Assert.Equal(10, CDate(Row("select fldstart from tblschedule where fldid = " & id)).Hour)
        ' Deleted in the dialog; the open agenda drops it at its next 10 s sync.
        Dim g As New frmAppointement
        g.LoadItem(id)
        g.Show()
        ' Yes answers the delete confirmation that btDelete raises.
        Dim left = Ui.Answer(Ui.Press("Yes"))
        Ui.Item(g, "btDelete").PerformClick()
        Assert.Empty(left)
        ' Deletion only sets flddeleted to 1 and keeps the row.
        Assert.Equal(1, CInt(Row("select flddeleted from tblschedule where fldid = " & id)))
        ' Polls for up to 15 s; DoEvents lets the agenda's own sync timer run, which takes up to
        ' 10 s to drop the deleted appointment.
        Dim until = Now.AddSeconds(15)
        Do While Subjects(a, "common_schedule").Any(Function(s) s.StartsWith(tag)) AndAlso Now < until
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Assert.DoesNotContain(tag & "b", Subjects(a, "common_schedule"))
        g.Close()
        a.MdiParent.Close()
    End Sub

    ''' <summary>Nieuw, Bewaren, the agenda's 10 s sync while the dialog is open, then OK: the
    ''' appointment is drawn once, and Verwijderen takes it off at once.</summary>
    <Fact>
    Public Sub SavedTwiceInTheDialogIsShownOnceAndDeletedAtOnce()
        Db.Start()
        Dim a = OpenAgenda()
        Dim tag = NewTag()
        ' Calls the agenda's private timer handler by reflection, forcing a sync while the dialog
        ' is still open; a renamed handler makes GetMethod return Nothing and the call throw.
        Dim sync = Sub() a.GetType().GetMethod("tmrCalendar_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {Nothing, EventArgs.Empty})
        ' Inside the dialog: Bewaren saves once, the sync loads that row, and after a second the
        ' same appointment is saved again through OK.
        Ui.Answer(Sub(f)
                      Ui.Ctl(Of TextBox)(f, "txtSubject").Text = tag
                      Ui.Item(f, "btSave").PerformClick()
                      sync()
                      Threading.Thread.Sleep(1100)
                      Fill(tag)(f)
                  End Sub)
        Ui.Item(a, "btNew").PerformClick()
        ' Despite two saves and a sync in between, exactly one appointment with the subject is
        ' drawn.
        Assert.Equal(1, Subjects(a, "common_schedule").Where(Function(s) s = tag).Count())
        Dim schedule = Ui.Ctl(Of C1Schedule)(a, "common_schedule")
        Dim app = schedule.DataStorage.AppointmentStorage.Appointments.First(Function(x) x.Subject = tag)
        ' Raises the selection handler by reflection with this appointment, so btDelete acts on
        ' it.
        a.GetType().GetMethod("Common_Schedule_SelectedAppointmentsChanged", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(a, {schedule, New SelectedAppointmentsChangedEventArgs(New List(Of C1.C1Schedule.Appointment) From {app})})
        Threading.Thread.Sleep(1100)
        Ui.Answer(Ui.Press("Yes"))
        Ui.Item(a, "btDelete").PerformClick()
        ' Gone right after the delete, without waiting for the 10 s sync.
        Assert.DoesNotContain(tag, Subjects(a, "common_schedule"))
        a.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub AddsAnAppointmentForACustomerAndAReservation()
        Db.Start()
        Dim name = NewTag()
        Dim cust = Db.NewCustomer(name)
        ' Db.Exec returns the insert id, which becomes the reservation id.
        Dim res = Db.Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr) values (" & cust & ",26,4711)")
        Call New Agenda().AddItemForCustomer(cust)
        Dim f = Application.OpenForms.OfType(Of frmAppointement)().Last()
        ' The subject is the contact name plus the first name "Lien" that NewCustomer writes.
        Assert.Equal(name & " Lien", Ui.Ctl(Of TextBox)(f, "txtSubject").Text)
        Ui.Item(f, "btOK").PerformClick()
        Assert.Equal(CLng(cust), CLng(Row("select fldlinkedcustomer from tblschedule where fldsubject = '" & name & " Lien'")))

        Call New Agenda().AddItemForReservation(res)
        f = Application.OpenForms.OfType(Of frmAppointement)().Last()
        Ui.Item(f, "btOK").PerformClick()
        ' For a reservation the subject adds " ==> " with fldyear and fldresnr, here "26, 4711".
        Dim subject = name & " Lien ==> 26, 4711"
        Assert.Equal(CLng(res), CLng(Row("select fldlinkedreservation from tblschedule where fldsubject = '" & subject & "'")))
        Assert.Equal(CLng(cust), CLng(Row("select fldlinkedcustomer from tblschedule where fldsubject = '" & subject & "'")))
    End Sub

    <Fact>
    Public Sub ListsAndDismissesReminders()
        Db.Start()
        Dim tag = NewTag()
        ' Started an hour ago with a reminder and not dismissed, so frmReminders lists it as due.
        Dim id = Db.Exec("insert into tblschedule (fldstart,fldduration,fldsubject,fldreminder,flddismiss,fldupdate) values (now() - interval 1 hour,15,'" & tag & "',1,0,now())")
        Dim r As New frmReminders With {.MdiParent = NewMain()}
        r.Show()
        Dim vs = Ui.Ctl(Of C1FlexGrid)(r, "vs")
        ' Row 0 is the header, so the search starts at row 1; First throws if the tag is not
        ' listed.
        Dim found = Enumerable.Range(1, vs.Rows.Count - 1).First(Function(i) CStr(vs(i, "subject")) = tag)
        ' Ticked the way a user does: the row's dismiss cell and the space bar.
        vs.Row = found
        vs.Col = vs.Cols("flddismiss").Index
        ' OnKeyDown is protected, so it is reached through Control by reflection to press Space on
        ' the dismiss cell.
        GetType(Control).GetMethod("OnKeyDown", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(vs, {New KeyEventArgs(Keys.Space)})
        Assert.Equal(1, CInt(Row("select flddismiss from tblschedule where fldid = " & id)))
        ' Reloading after the dismiss is what removes the row from the grid.
        r.LoadItems()
        Assert.DoesNotContain(tag, Enumerable.Range(1, vs.Rows.Count - 1).Select(Function(i) CStr(vs(i, "subject"))))
        r.MdiParent.Close()
    End Sub

    <Fact>
    Public Sub TheCustomerButtonFollowsTheSelectedReminder()
        Db.Start()
        Dim tag = NewTag()
        ' Row "a" is linked to customer 0 and row "b" to a new customer, so only b should show the
        ' customer button.
        Db.Exec("insert into tblschedule (fldstart,fldduration,fldsubject,fldreminder,flddismiss,fldupdate,fldlinkedcustomer) values (now() - interval 1 hour,15,'" & tag & "a',1,0,now(),0),(now() - interval 1 hour,15,'" & tag & "b',1,0,now()," & Db.NewCustomer(tag) & ")")
        Dim r As New frmReminders With {.MdiParent = NewMain()}
        Try
            r.Show()
            Dim vs = Ui.Ctl(Of C1FlexGrid)(r, "vs")
            vs.Row = Enumerable.Range(1, vs.Rows.Count - 1).First(Function(i) CStr(vs(i, "subject")) = tag & "b")
            Assert.True(Ui.Item(r, "btcustomer").Visible)
            vs.Row = Enumerable.Range(1, vs.Rows.Count - 1).First(Function(i) CStr(vs(i, "subject")) = tag & "a")
            Assert.False(Ui.Item(r, "btcustomer").Visible)
        Finally
            ' Runs even if an assert fails, so neither row keeps showing as a due reminder in
            ' later tests.
            Db.Exec("update tblschedule set flddismiss = 1 where fldsubject like '" & tag & "%'")
            r.MdiParent.Close()
        End Try
    End Sub

    ''' <summary>Of two due reminders, the one deleted in its appointment dialog is no longer reminded.</summary>
    <Fact>
    Public Sub ADeletedAppointmentIsNoLongerReminded()
        Db.Start()
        Dim kept = NewTag(), gone = NewTag()
        Db.Exec("insert into tblschedule (fldstart,fldduration,fldsubject,fldreminder,flddismiss,fldupdate) values (now() - interval 1 hour,15,'" & kept & "',1,0,now())")
        Dim id = Db.Exec("insert into tblschedule (fldstart,fldduration,fldsubject,fldreminder,flddismiss,fldupdate) values (now() - interval 1 hour,15,'" & gone & "',1,0,now())")
        Dim g As New frmAppointement
        g.LoadItem(id)
        g.Show()
        Ui.Answer(Ui.Press("Yes"))
        ' Deleted before frmReminders loads, so its list is built after the delete.
        Ui.Item(g, "btDelete").PerformClick()
        Dim r As New frmReminders With {.MdiParent = NewMain()}
        r.Show()
        Dim vs = Ui.Ctl(Of C1FlexGrid)(r, "vs")
        Dim listed = Enumerable.Range(1, vs.Rows.Count - 1).Select(Function(i) CStr(vs(i, "subject"))).ToList()
        Assert.Contains(kept, listed)
        Assert.DoesNotContain(gone, listed)
        ' The kept reminder is dismissed so it does not stay due for later tests.
        Db.Exec("update tblschedule set flddismiss = 1 where fldsubject = '" & kept & "'")
        r.MdiParent.Close()
    End Sub
End Class
