' Stand-in for ComponentOne C1Schedule's WinForms controls (C1.Win.C1Schedule): C1Schedule draws the
' appointments of its storage in a day, work-week or week time grid or a month grid, selects them
' with the mouse and moves (drag) or resizes (drag the bottom edge) them; C1Calendar is a
' MonthCalendar that moves its schedule to the picked date.
Imports System.ComponentModel
Imports C1.C1Schedule
Imports C1.C1Schedule.Printing

Namespace Global.C1.Win.C1Schedule

    Public Enum ScheduleViewEnum
        DayView
        WorkWeekView
        WeekView
        MonthView
    End Enum

    Public Class SelectedAppointmentsChangedEventArgs
        Inherits EventArgs
        ''' <summary>The selected appointments, or Nothing when none is selected.</summary>
        Public ReadOnly Property Appointments As List(Of Appointment)
        Public Sub New(appointments As List(Of Appointment))
            Me.Appointments = appointments
        End Sub
    End Class

    Public Class C1Schedule
        Inherits UserControl
        Implements ISupportInitialize

        Private _viewType As ScheduleViewEnum = ScheduleViewEnum.DayView
        Private _date As Date = Date.Today
        Private _selected As Appointment
        Private ReadOnly _boxes As New List(Of KeyValuePair(Of Rectangle, Appointment))
        ' time grid geometry of the last paint
        Private _days As New List(Of Date), _gridTop, _slotH, _colX, _colW As Integer, _dayStart As TimeSpan
        ' drag state
        Private _drag As Appointment, _resize As Boolean, _grab As TimeSpan, _downAt As Point, _moved As Boolean
        Private _newStart As Date, _newDuration As TimeSpan

        Public Event AppointmentChanged As EventHandler(Of AppointmentEventArgs)
        Public Event SelectedAppointmentsChanged As EventHandler(Of SelectedAppointmentsChangedEventArgs)

        Public ReadOnly Property DataStorage As New DataStorage
        Public ReadOnly Property CalendarInfo As New CalendarInfo
        Public ReadOnly Property PrintInfo As New PrintInfo
        Public Property GroupPageSize As Integer
        Public Property ShowTitle As Boolean = True

        Public Sub New()
            DoubleBuffered = True
            BackColor = Color.White
            ResizeRedraw = True
            Dim apps = DataStorage.AppointmentStorage.Appointments
            apps.ListChanged = Sub()
                                   If _selected IsNot Nothing AndAlso Not apps.Contains(_selected) Then _selected = Nothing
                                   Invalidate()
                               End Sub
            apps.ChangedHandler = Sub(a)
                                      Invalidate()
                                      RaiseEvent AppointmentChanged(Me, New AppointmentEventArgs(a))
                                  End Sub
        End Sub

        Public Property ViewType As ScheduleViewEnum
            Get
                Return _viewType
            End Get
            Set(value As ScheduleViewEnum)
                _viewType = value
                Invalidate()
            End Set
        End Property

        Public Sub GoToDate(d As Date)
            If d < CalendarInfo.FirstDate Then d = CalendarInfo.FirstDate
            If d > CalendarInfo.LastDate Then d = CalendarInfo.LastDate
            _date = d.Date
            Invalidate()
        End Sub

        Private Function WeekStartOf(d As Date) As Date
            Return d.AddDays(-((7 + d.DayOfWeek - CalendarInfo.WeekStart) Mod 7))
        End Function

        Private Function VisibleDays() As List(Of Date)
            Dim first = WeekStartOf(_date)
            Select Case _viewType
                Case ScheduleViewEnum.DayView : Return New List(Of Date) From {_date}
                Case ScheduleViewEnum.WeekView : Return Enumerable.Range(0, 7).Select(Function(i) first.AddDays(i)).ToList()
                Case ScheduleViewEnum.WorkWeekView
                    Dim work = If(CalendarInfo.WorkDays.Count > 0, CalendarInfo.WorkDays, New List(Of DayOfWeek) From {DayOfWeek.Monday, DayOfWeek.Tuesday, DayOfWeek.Wednesday, DayOfWeek.Thursday, DayOfWeek.Friday})
                    Return Enumerable.Range(0, 7).Select(Function(i) first.AddDays(i)).Where(Function(d) work.Contains(d.DayOfWeek)).ToList()
                Case Else
                    first = WeekStartOf(New Date(_date.Year, _date.Month, 1))
                    Return Enumerable.Range(0, 42).Select(Function(i) first.AddDays(i)).ToList()
            End Select
        End Function

        Private Function AppsOn(d As Date) As List(Of Appointment)
            Return DataStorage.AppointmentStorage.Appointments.Where(Function(a) a.Start < d.AddDays(1) AndAlso a.Start.Add(a.Duration) > d OrElse a.Start.Date = d).OrderBy(Function(a) a.Start).ToList()
        End Function

        Private Function Fill(a As Appointment) As Color
            Return If(a.Label Is Nothing OrElse a.Label.Color = Color.White, Color.FromArgb(220, 232, 250), a.Label.Color)
        End Function

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g = e.Graphics
            _boxes.Clear()
            _days = VisibleDays()
            Dim lineH = CInt(Font.GetHeight(g)) + 4
            Dim top = 0
            Dim culture = CalendarInfo.CultureInfo
            If ShowTitle Then
                Dim title = _days.First().ToString(CalendarInfo.DateFormatString, culture) & If(_days.Count > 1, " - " & _days.Last().ToString(CalendarInfo.DateFormatString, culture), "")
                g.FillRectangle(Brushes.SteelBlue, 0, 0, Width, lineH + 4)
                g.DrawString(title, New Font(Font, FontStyle.Bold), Brushes.White, 4, 2)
                top = lineH + 4
            End If
            Dim centre As New StringFormat With {.Alignment = StringAlignment.Center}
            If _viewType = ScheduleViewEnum.MonthView Then
                Dim cw = Width \ 7, rh = (Height - top - lineH) \ 6
                For i = 0 To 6
                    g.DrawString(culture.DateTimeFormat.GetAbbreviatedDayName(_days(i).DayOfWeek), Font, Brushes.Black, New RectangleF(i * cw, top, cw, lineH), centre)
                Next
                For i = 0 To 41
                    Dim cell As New Rectangle((i Mod 7) * cw, top + lineH + (i \ 7) * rh, cw, rh)
                    g.FillRectangle(If(_days(i).Month = _date.Month, Brushes.White, Brushes.WhiteSmoke), cell)
                    g.DrawRectangle(Pens.LightGray, cell)
                    g.DrawString(_days(i).Day.ToString(), Font, If(_days(i) = Date.Today, Brushes.Red, Brushes.Black), cell.X + 2, cell.Y + 1)
                    Dim y = cell.Y + lineH
                    For Each a In AppsOn(_days(i))
                        If y + lineH > cell.Bottom Then Exit For
                        Dim box As New Rectangle(cell.X + 2, y, cw - 4, lineH - 1)
                        DrawBox(g, a, box, a.Start.ToString("t", culture) & " " & a.Subject)
                        y += lineH
                    Next
                Next
                Return
            End If

            ' time grid: the day's working hours, widened to hold the appointments shown
            Dim scale = If(CalendarInfo.TimeScale > TimeSpan.Zero, CalendarInfo.TimeScale, TimeSpan.FromMinutes(30))
            Dim dayStart = CalendarInfo.StartDayTime, dayEnd = CalendarInfo.EndDayTime
            For Each d In _days
                For Each a In AppsOn(d).Where(Function(x) Not x.AllDayEvent)
                    If a.Start.Date = d AndAlso a.Start.TimeOfDay < dayStart Then dayStart = TimeSpan.FromHours(Math.Floor(a.Start.TimeOfDay.TotalHours))
                    Dim fin = a.Start.Add(a.Duration)
                    Dim endT = If(fin.Date > d, TimeSpan.FromDays(1), fin.TimeOfDay)
                    If endT > dayEnd Then dayEnd = TimeSpan.FromHours(Math.Min(24, Math.Ceiling(endT.TotalHours)))
                Next
            Next
            Dim slots = Math.Max(1, CInt(Math.Ceiling((dayEnd - dayStart).TotalMinutes / scale.TotalMinutes)))
            _colX = 50
            _colW = Math.Max(1, (Width - _colX) \ _days.Count)
            For i = 0 To _days.Count - 1
                Dim head As New Rectangle(_colX + i * _colW, top, _colW, lineH)
                g.FillRectangle(If(_days(i) = Date.Today, Brushes.LightYellow, Brushes.Gainsboro), head)
                g.DrawString(_days(i).ToString("ddd " & CalendarInfo.DateFormatString, culture), Font, Brushes.Black, head, centre)
            Next
            top += lineH
            Dim allDay = _days.Select(Function(d) AppsOn(d).Where(Function(a) a.AllDayEvent).ToList()).ToList()
            Dim bandRows = allDay.Max(Function(l) l.Count)
            For i = 0 To _days.Count - 1
                For j = 0 To allDay(i).Count - 1
                    DrawBox(g, allDay(i)(j), New Rectangle(_colX + i * _colW + 1, top + j * lineH, _colW - 2, lineH - 1), allDay(i)(j).Subject)
                Next
            Next
            top += bandRows * lineH
            _gridTop = top
            _dayStart = dayStart
            _slotH = Math.Max(lineH, (Height - top) \ slots)
            For s = 0 To slots
                Dim y = top + s * _slotH
                Dim t = dayStart.Add(TimeSpan.FromTicks(scale.Ticks * s))
                g.DrawLine(If(t.Minutes = 0, Pens.Silver, Pens.Gainsboro), _colX, y, Width, y)
                If t.Minutes = 0 AndAlso s < slots Then g.DrawString(New Date(t.Ticks).ToString("HH:mm"), Font, Brushes.Black, 2, y + 1)
            Next
            For i = 0 To _days.Count
                g.DrawLine(Pens.Silver, _colX + i * _colW, _gridTop, _colX + i * _colW, Height)
            Next
            For i = 0 To _days.Count - 1
                Dim apps = AppsOn(_days(i)).Where(Function(a) Not a.AllDayEvent).ToList()
                ' side by side lanes for overlapping appointments
                Dim laneEnds As New List(Of Date), lanes As New Dictionary(Of Appointment, Integer)
                For Each a In apps
                    Dim lane = laneEnds.FindIndex(Function(x) x <= a.Start)
                    If lane < 0 Then laneEnds.Add(Date.MinValue) : lane = laneEnds.Count - 1
                    laneEnds(lane) = a.Start.Add(a.Duration)
                    lanes(a) = lane
                Next
                Dim laneW = Math.Max(1, (_colW - 6) \ Math.Max(1, laneEnds.Count))
                For Each a In apps
                    Dim st = If(a.Start < _days(i), _days(i), a.Start)
                    Dim fin = a.Start.Add(a.Duration)
                    If fin > _days(i).AddDays(1) Then fin = _days(i).AddDays(1)
                    Dim y1 = YOf(st - _days(i)), y2 = Math.Max(YOf(fin - _days(i)), y1 + lineH)
                    DrawBox(g, a, New Rectangle(_colX + i * _colW + 2 + lanes(a) * laneW, y1, laneW - 2, y2 - y1), a.Start.ToString("t", culture) & " " & a.Subject & If(String.IsNullOrEmpty(a.Location), "", " (" & a.Location & ")"))
                Next
            Next
            If _drag IsNot Nothing AndAlso _moved Then
                Dim i = _days.IndexOf(_newStart.Date)
                If i >= 0 Then
                    Using p As New Pen(Color.Black, 2) With {.DashStyle = Drawing2D.DashStyle.Dash}
                        Dim y1 = YOf(_newStart.TimeOfDay)
                        g.DrawRectangle(p, _colX + i * _colW + 2, y1, _colW - 6, Math.Max(YOf(_newStart.TimeOfDay + _newDuration) - y1, 4))
                    End Using
                End If
            End If
        End Sub

        Private Function YOf(t As TimeSpan) As Integer
            Dim scale = If(CalendarInfo.TimeScale > TimeSpan.Zero, CalendarInfo.TimeScale, TimeSpan.FromMinutes(30))
            Return _gridTop + CInt((t - _dayStart).TotalMinutes / scale.TotalMinutes * _slotH)
        End Function

        Private Sub DrawBox(g As Graphics, a As Appointment, box As Rectangle, text As String)
            Using b As New SolidBrush(Fill(a))
                g.FillRectangle(b, box)
            End Using
            g.DrawRectangle(If(a Is _selected, New Pen(Color.Black, 2), Pens.SteelBlue), box)
            g.DrawString(text, Font, Brushes.Black, New RectangleF(box.X + 2, box.Y + 1, box.Width - 3, box.Height - 1))
            _boxes.Add(New KeyValuePair(Of Rectangle, Appointment)(box, a))
        End Sub

        Private Function HitBox(p As Point) As KeyValuePair(Of Rectangle, Appointment)
            Return _boxes.LastOrDefault(Function(kv) kv.Key.Contains(p))
        End Function

        ''' <summary>Date and time under a point of the time grid, snapped to the time scale.</summary>
        Private Function TimeAt(p As Point) As Date
            Dim scale = If(CalendarInfo.TimeScale > TimeSpan.Zero, CalendarInfo.TimeScale, TimeSpan.FromMinutes(30))
            Dim i = Math.Max(0, Math.Min(_days.Count - 1, (p.X - _colX) \ Math.Max(1, _colW)))
            Dim slot = Math.Round((p.Y - _gridTop) / CDbl(Math.Max(1, _slotH)))
            Return _days(i).Add(_dayStart).AddTicks(CLng(slot * scale.Ticks))
        End Function

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            Focus()
            Dim hit = HitBox(e.Location)
            If hit.Value IsNot _selected Then
                _selected = hit.Value
                Invalidate()
                RaiseEvent SelectedAppointmentsChanged(Me, New SelectedAppointmentsChangedEventArgs(If(_selected Is Nothing, Nothing, New List(Of Appointment) From {_selected})))
            End If
            If hit.Value IsNot Nothing AndAlso e.Button = MouseButtons.Left AndAlso _viewType <> ScheduleViewEnum.MonthView AndAlso Not hit.Value.AllDayEvent AndAlso e.Y >= _gridTop Then
                _drag = hit.Value
                _resize = e.Y >= hit.Key.Bottom - 5
                _grab = TimeAt(e.Location) - _drag.Start
                _downAt = e.Location
                _moved = False
            End If
        End Sub

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            MyBase.OnMouseMove(e)
            If _drag Is Nothing Then
                Dim hit = HitBox(e.Location)
                Cursor = If(hit.Value IsNot Nothing AndAlso _viewType <> ScheduleViewEnum.MonthView AndAlso e.Y >= hit.Key.Bottom - 5, Cursors.SizeNS, Cursors.Default)
                Return
            End If
            If Not _moved AndAlso Math.Abs(e.Y - _downAt.Y) + Math.Abs(e.X - _downAt.X) < 4 Then Return
            _moved = True
            Dim t = TimeAt(e.Location)
            If _resize Then
                _newStart = _drag.Start
                _newDuration = If(t > _drag.Start, t - _drag.Start, CalendarInfo.TimeScale)
            Else
                _newStart = t - _grab
                Dim scale = CalendarInfo.TimeScale.Ticks
                If scale > 0 Then _newStart = New Date(CLng(Math.Round(_newStart.Ticks / CDbl(scale))) * scale)
                _newDuration = _drag.Duration
            End If
            Invalidate()
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            MyBase.OnMouseUp(e)
            Dim app = _drag
            _drag = Nothing
            If app IsNot Nothing AndAlso _moved AndAlso (_newStart <> app.Start OrElse _newDuration <> app.Duration) Then app.SetTimes(_newStart, _newDuration)
            Invalidate()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A month calendar that moves its schedule to the date picked.</summary>
    Public Class C1Calendar
        Inherits MonthCalendar
        Implements ISupportInitialize

        Public Property AutoSizeElement As C1.Framework.AutoSizeElement
        Public Property Schedule As C1Schedule
        Public ReadOnly Property CalendarInfo As New CalendarInfo

        Public Sub New()
            CalendarInfo.RangeChanged = Sub()
                                            MinDate = If(CalendarInfo.FirstDate < DateTimePicker.MinimumDateTime, DateTimePicker.MinimumDateTime, CalendarInfo.FirstDate)
                                            MaxDate = If(CalendarInfo.LastDate > DateTimePicker.MaximumDateTime, DateTimePicker.MaximumDateTime, CalendarInfo.LastDate)
                                        End Sub
        End Sub

        ''' <summary>Number of months shown, one under the other.</summary>
        Public Shadows Property CalendarDimensions As Integer
            Get
                Return MyBase.CalendarDimensions.Width * MyBase.CalendarDimensions.Height
            End Get
            Set(value As Integer)
                MyBase.CalendarDimensions = New Size(1, Math.Max(1, value))
            End Set
        End Property

        Protected Overrides Sub OnCreateControl()
            ' After the base call the control's Font is replaced by one of the same family and
            ' style, raised to at least 11 points. A smaller font set on this calendar therefore
            ' does not last past handle creation, whereas a plain MonthCalendar keeps the Font it
            ' was given.
            MyBase.OnCreateControl()
            ' Mono draws the day cells only after a font change once the handle exists
            Font = New Font(Font.FontFamily, Math.Max(11.0F, Font.Size), Font.Style)
        End Sub

        Protected Overrides Sub OnDateSelected(e As DateRangeEventArgs)
            MyBase.OnDateSelected(e)
            If Schedule IsNot Nothing Then Schedule.GoToDate(e.Start)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
