' Stand-in for ComponentOne C1Schedule's data classes (C1.C1Schedule and C1.C1Schedule.Printing):
' appointments, labels, storages, calendar settings and print styles.
Imports System.ComponentModel
Imports System.Globalization

Namespace Global.C1.C1Schedule

    Public Enum ImportanceEnum
        Low
        Normal
        High
    End Enum

    Public Class Label
        Public ReadOnly Property Text As String
        Public ReadOnly Property Color As Color
        Public Sub New(text As String, color As Color)
            Me.Text = text
            Me.Color = color
        End Sub
    End Class

    Public Class LabelCollection
        Inherits ObjectModel.Collection(Of Label)
    End Class

    ''' <summary>An appointment; changing one that is in a collection raises the schedule's AppointmentChanged.</summary>
    Public Class Appointment
        Friend Owner As AppointmentCollection
        Private _start As Date, _duration As TimeSpan, _subject As String, _location As String
        Private _allDay As Boolean, _label As Label, _importance As ImportanceEnum = ImportanceEnum.Normal

        Public Property Tag As Object

        Private Sub Changed()
            If Owner IsNot Nothing Then Owner.OnChanged(Me)
        End Sub

        Public Property Start As Date
            Get
                Return _start
            End Get
            Set(value As Date)
                _start = value : Changed()
            End Set
        End Property

        Public Property Duration As TimeSpan
            Get
                Return _duration
            End Get
            Set(value As TimeSpan)
                _duration = value : Changed()
            End Set
        End Property

        Public Property Subject As String
            Get
                Return _subject
            End Get
            Set(value As String)
                _subject = value : Changed()
            End Set
        End Property

        Public Property Location As String
            Get
                Return _location
            End Get
            Set(value As String)
                _location = value : Changed()
            End Set
        End Property

        Public Property AllDayEvent As Boolean
            Get
                Return _allDay
            End Get
            Set(value As Boolean)
                _allDay = value : Changed()
            End Set
        End Property

        Public Property Label As Label
            Get
                Return _label
            End Get
            Set(value As Label)
                _label = value : Changed()
            End Set
        End Property

        Public Property Importance As ImportanceEnum
            Get
                Return _importance
            End Get
            Set(value As ImportanceEnum)
                _importance = value : Changed()
            End Set
        End Property

        ''' <summary>Moves or resizes with one change notice (used by the schedule's drag).</summary>
        Friend Sub SetTimes(start As Date, duration As TimeSpan)
            _start = start
            _duration = duration
            Changed()
        End Sub

        ''' <summary>Removes the appointment from its collection.</summary>
        Public Sub Delete()
            If Owner IsNot Nothing Then Owner.Remove(Me)
        End Sub
    End Class

    Public Class AppointmentCollection
        Inherits ObjectModel.Collection(Of Appointment)
        Friend ChangedHandler As Action(Of Appointment)
        Friend ListChanged As Action

        Friend Sub OnChanged(app As Appointment)
            If ChangedHandler IsNot Nothing Then ChangedHandler(app)
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As Appointment)
            MyBase.InsertItem(index, item)
            item.Owner = Me
            If ListChanged IsNot Nothing Then ListChanged()
        End Sub
        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).Owner = Nothing
            MyBase.RemoveItem(index)
            If ListChanged IsNot Nothing Then ListChanged()
        End Sub
        Protected Overrides Sub ClearItems()
            For Each a In Me
                a.Owner = Nothing
            Next
            MyBase.ClearItems()
            If ListChanged IsNot Nothing Then ListChanged()
        End Sub
    End Class

    Public Class AppointmentEventArgs
        Inherits EventArgs
        Public ReadOnly Property Appointment As Appointment
        Public Sub New(appointment As Appointment)
            Me.Appointment = appointment
        End Sub
    End Class

    Public Class BaseStorage
        Implements ISupportInitialize
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class AppointmentStorage
        Inherits BaseStorage
        Public ReadOnly Property Appointments As New AppointmentCollection
    End Class

    Public Class LabelStorage
        Inherits BaseStorage
        Public ReadOnly Property Labels As New LabelCollection
        Public Sub New()
            ' Each label's text is the colour's name (White, IndianRed and so on), not the
            ' descriptive names C1Schedule gives its default labels.
            For Each c In {Color.White, Color.IndianRed, Color.CornflowerBlue, Color.LightGreen, Color.LightGray, Color.Orange, Color.LightSkyBlue, Color.Khaki, Color.MediumAquamarine, Color.Plum, Color.Wheat, Color.LightPink}
                Labels.Add(New Label(c.Name, c))
            Next
        End Sub
    End Class

    Public Class DataStorage
        Public ReadOnly Property AppointmentStorage As New AppointmentStorage
        Public ReadOnly Property LabelStorage As New LabelStorage
        ''' <summary>
        ''' The category, contact, owner, resource and status storages are bare BaseStorage objects
        ''' here with no collection at all. C1Schedule's storages hold lists of those objects.
        ''' </summary>
        Public ReadOnly Property CategoryStorage As New BaseStorage
        Public ReadOnly Property ContactStorage As New BaseStorage
        Public ReadOnly Property OwnerStorage As New BaseStorage
        Public ReadOnly Property ResourceStorage As New BaseStorage
        Public ReadOnly Property StatusStorage As New BaseStorage
    End Class

    Public Class CalendarInfo
        Private _first As Date = Date.MinValue, _last As Date = Date.MaxValue
        Friend RangeChanged As Action
        Public Property CultureInfo As CultureInfo = CultureInfo.CurrentCulture
        Public Property DateFormatString As String = "d"
        Public Property StartDayTime As TimeSpan = TimeSpan.FromHours(8)
        Public Property EndDayTime As TimeSpan = TimeSpan.FromHours(17)
        Public Property TimeScale As TimeSpan = TimeSpan.FromMinutes(30)
        Public Property WeekStart As DayOfWeek = DayOfWeek.Monday
        ''' <summary>
        ''' Starts empty in this stub, so no day counts as a working day until the caller adds some.
        ''' </summary>
        Public ReadOnly Property WorkDays As New List(Of DayOfWeek)

        Public Property FirstDate As Date
            Get
                Return _first
            End Get
            Set(value As Date)
                _first = value
                If RangeChanged IsNot Nothing Then RangeChanged()
            End Set
        End Property

        Public Property LastDate As Date
            Get
                Return _last
            End Get
            Set(value As Date)
                _last = value
                If RangeChanged IsNot Nothing Then RangeChanged()
            End Set
        End Property
    End Class

End Namespace

Namespace Global.C1.C1Schedule.Printing

    Public Enum PrintContextType
        DateRange
        Appointment
    End Enum

    Public Class PrintStyle
        Public Property Context As PrintContextType
        Public Property Description As String
        Public Property PreviewImage As Image
        Public Property StyleName As String
        Public Property StyleSource As String
    End Class

    Public Class PrintStyleCollection
        Inherits List(Of PrintStyle)
    End Class

    Public Class PrintInfo
        Public Property IsPrintingEnabled As Boolean = True
        Public ReadOnly Property PrintStyles As New PrintStyleCollection
    End Class

End Namespace
