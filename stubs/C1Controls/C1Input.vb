' Stand-in for ComponentOne C1Input (C1.Win.C1Input): C1TextBox over a WinForms TextBox that keeps a
' typed Value (DBNull when empty), C1NumericEdit with a numeric Value, C1DateEdit with a Date Value
' and a drop-down MonthCalendar.
Imports System.ComponentModel
Imports System.Globalization

Namespace Global.C1.Win.C1Input

    Public Enum VisualStyle
        System
        Office2007Blue
        Office2010
        Office2010Blue
    End Enum

    Public Enum FormatTypeEnum
        DefaultFormat
        ShortDate
        MediumTime
        [Integer]
        Currency
    End Enum

    <Flags> Public Enum FormatInfoInheritFlags
        None = 0
    End Enum

    <Flags> Public Enum DropDownControlButtonFlags
        None = 0
        DropDown = 2
    End Enum

    ''' <summary>Display or edit format; DefaultFormat means the control's own FormatType.</summary>
    Public Class FormatInfo
        Public Property FormatType As FormatTypeEnum
        Public Property Inherit As FormatInfoInheritFlags
        Public Property TrimEnd As Boolean
    End Class

    Public Class CalculatorInfo
        Public Property BackColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    Public Class C1TextBox
        Inherits TextBox
        Implements ISupportInitialize

        Private _value As Object = DBNull.Value
        Private _dataType As Type = GetType(String)
        Private _formatType As FormatTypeEnum
        Private _showing As Boolean
        Private _init As Boolean

        Public Event ValueChanged As EventHandler

        ''' <summary>
        ''' In this stub EditFormat is never read, and of DisplayFormat only FormatType is used
        ''' (Inherit and TrimEnd are ignored); C1TextBox formats with EditFormat while the box is
        ''' being edited and with DisplayFormat otherwise.
        ''' </summary>
        Public ReadOnly Property DisplayFormat As New FormatInfo
        Public ReadOnly Property EditFormat As New FormatInfo
        ''' <summary>
        ''' BorderColor, VisualStyle and VisualStyleBaseStyle are only stored in this stub, so the
        ''' box keeps the plain TextBox look; C1TextBox paints its border and theme from them.
        ''' </summary>
        Public Property BorderColor As Color
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
        Public Property ImagePadding As Padding
        Public Property TrimStart As Boolean
        Public Property NullText As String = ""

        Public Property DataType As Type
            Get
                Return _dataType
            End Get
            Set(value As Type)
                _dataType = value
                If Not IsDBNull(_value) Then _value = Convert.ChangeType(_value, value, CultureInfo.CurrentCulture)
                ShowValue()
            End Set
        End Property

        Public Property FormatType As FormatTypeEnum
            Get
                Return _formatType
            End Get
            Set(value As FormatTypeEnum)
                _formatType = value
                ShowValue()
            End Set
        End Property

        ''' <summary>The typed value (of DataType), or DBNull when the box is empty.</summary>
        Public Property Value As Object
            Get
                Return _value
            End Get
            Set(value As Object)
                If value Is Nothing OrElse IsDBNull(value) OrElse (TypeOf value Is String AndAlso CStr(value) = "" AndAlso _dataType IsNot GetType(String)) Then
                    value = DBNull.Value
                Else
                    value = Convert.ChangeType(value, _dataType, CultureInfo.CurrentCulture)
                End If
                Dim changed = Not Object.Equals(value, _value)
                _value = value
                ShowValue()
                If changed Then OnValueChanged(EventArgs.Empty)
            End Set
        End Property

        Protected Overridable Sub OnValueChanged(e As EventArgs)
            If Not _init Then RaiseEvent ValueChanged(Me, e)
        End Sub

        ''' <summary>Text for the value: the display format when not focused, plain text while editing.</summary>
        Protected Function FormatValue(v As Object, editing As Boolean) As String
            If IsDBNull(v) Then Return If(editing, "", NullText)
            Dim ft = If(DisplayFormat.FormatType <> FormatTypeEnum.DefaultFormat, DisplayFormat.FormatType, _formatType)
            Dim f = TryCast(v, IFormattable)
            If f Is Nothing Then Return v.ToString()
            Select Case ft
                Case FormatTypeEnum.ShortDate : Return f.ToString("d", CultureInfo.CurrentCulture)
                Case FormatTypeEnum.MediumTime : Return f.ToString("t", CultureInfo.CurrentCulture)
                Case FormatTypeEnum.Integer : Return f.ToString("0", CultureInfo.CurrentCulture)
                Case FormatTypeEnum.Currency : Return If(editing, f.ToString("0.00", CultureInfo.CurrentCulture), f.ToString("C", CultureInfo.CurrentCulture))
                Case Else
                    If TypeOf v Is Date Then Return f.ToString(If(CDate(v).TimeOfDay = TimeSpan.Zero, "d", "g"), CultureInfo.CurrentCulture)
                    Return f.ToString(Nothing, CultureInfo.CurrentCulture)
            End Select
        End Function

        Protected Sub ShowValue()
            _showing = True
            Text = FormatValue(_value, Focused)
            _showing = False
        End Sub

        ''' <summary>Reads the typed text into Value; False when it does not parse as DataType.</summary>
        Private Function ParseText() As Boolean
            Dim t = If(TrimStart, Text.TrimStart(), Text)
            Dim v As Object
            If t.Trim() = "" Then
                v = If(_dataType Is GetType(String), CObj(""), DBNull.Value)
            ElseIf _dataType Is GetType(Date) Then
                Dim d As Date
                If Not Date.TryParse(t, CultureInfo.CurrentCulture, DateTimeStyles.None, d) Then Return False
                v = d
            ElseIf _dataType Is GetType(String) Then
                v = t
            Else
                Dim n As Decimal
                If Not Decimal.TryParse(t, NumberStyles.Any, CultureInfo.CurrentCulture, n) Then Return False
                v = n
            End If
            If Not IsDBNull(v) Then v = Convert.ChangeType(v, _dataType, CultureInfo.CurrentCulture)
            If Object.Equals(v, _value) Then Return True
            _value = v
            OnValueChanged(EventArgs.Empty)
            Return True
        End Function

        ''' <summary>A date takes its value when the typing is done (leaving the box, Validating): a
        ''' half-typed year such as 20/12/202 is a date of its own.</summary>
        Protected Overrides Sub OnTextChanged(e As EventArgs)
            If Not _showing AndAlso Focused AndAlso _dataType IsNot GetType(Date) Then ParseText()
            MyBase.OnTextChanged(e)
        End Sub

        Protected Overrides Sub OnEnter(e As EventArgs)
            MyBase.OnEnter(e)
            _showing = True
            Text = FormatValue(_value, True)
            _showing = False
        End Sub

        Protected Overrides Sub OnValidating(e As CancelEventArgs)
            If Not ParseText() Then ShowValue()
            MyBase.OnValidating(e)
        End Sub

        Protected Overrides Sub OnLeave(e As EventArgs)
            If Text <> FormatValue(_value, True) Then ParseText()
            MyBase.OnLeave(e)
            _showing = True
            Text = FormatValue(_value, False)
            _showing = False
        End Sub

        ''' <summary>Up and Down keys step the value (numbers by Increment, dates by a day).</summary>
        Protected Overridable Sub Spin(direction As Integer)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If Not [ReadOnly] AndAlso (e.KeyCode = Keys.Up OrElse e.KeyCode = Keys.Down) AndAlso Not e.Alt Then
                ParseText()
                Spin(If(e.KeyCode = Keys.Up, 1, -1))
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            _init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            _init = False
        End Sub
    End Class

    Public Class C1NumericEdit
        Inherits C1TextBox

        Public Property Increment As Decimal = 1D
        ''' <summary>
        ''' VisibleButtons and Calculator are only stored in this stub, so no spin or drop-down
        ''' buttons and no calculator appear; C1NumericEdit shows its buttons according to these
        ''' flags.
        ''' </summary>
        Public Property VisibleButtons As DropDownControlButtonFlags
        Public ReadOnly Property Calculator As New CalculatorInfo

        Public Sub New()
            DataType = GetType(Decimal)
            Value = 0D
            TextAlign = HorizontalAlignment.Right
        End Sub

        Protected Overrides Sub Spin(direction As Integer)
            Value = If(IsDBNull(Value), 0D, CDec(Value)) + direction * Increment
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            MyBase.OnMouseWheel(e)
            If Focused AndAlso Not [ReadOnly] Then Spin(Math.Sign(e.Delta))
        End Sub
    End Class

    ''' <summary>The drop-down calendar of a C1DateEdit.</summary>
    Public Class DateEditCalendar
        Inherits MonthCalendar
        ''' <summary>
        ''' ShowClearButton and TodayText are only stored in this stub, and the MonthCalendar shows
        ''' no clear button; the C1DateEdit calendar shows a clear button when ShowClearButton is
        ''' set.
        ''' </summary>
        Public Property ShowClearButton As Boolean
        Public Property TodayText As String
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBaseStyle As VisualStyle
    End Class

    Public Class C1DateEdit
        Inherits C1TextBox

        Private ReadOnly _button As New Button With {.Dock = DockStyle.Right, .Width = 17, .TabStop = False, .Cursor = Cursors.Default}
        Private ReadOnly _drop As New ToolStripDropDown With {.Padding = Padding.Empty}
        Private _visibleButtons As DropDownControlButtonFlags = DropDownControlButtonFlags.DropDown

        Public ReadOnly Property Calendar As New DateEditCalendar
        Public Property AllowSpinLoop As Boolean

        Public Sub New()
            DataType = GetType(Date)
            FormatType = FormatTypeEnum.ShortDate
            Controls.Add(_button)
            AddHandler _button.Paint, Sub(s, e)
                                          Dim c = New Point(_button.Width \ 2, _button.Height \ 2)
                                          e.Graphics.FillPolygon(Brushes.Black, {New Point(c.X - 4, c.Y - 2), New Point(c.X + 4, c.Y - 2), New Point(c.X, c.Y + 2)})
                                      End Sub
            _drop.Items.Add(New ToolStripControlHost(Calendar) With {.Margin = Padding.Empty, .Padding = Padding.Empty})
            AddHandler _button.Click, Sub() DropDown()
            AddHandler Calendar.DateSelected, Sub(s, e)
                                                   _drop.Close()
                                                   Value = e.Start.Date.Add(If(IsDBNull(Value), TimeSpan.Zero, CDate(Value).TimeOfDay))
                                               End Sub
        End Sub

        Public Property VisibleButtons As DropDownControlButtonFlags
            Get
                Return _visibleButtons
            End Get
            Set(value As DropDownControlButtonFlags)
                _visibleButtons = value
                _button.Visible = value.HasFlag(DropDownControlButtonFlags.DropDown)
            End Set
        End Property

        ''' <summary>Opens the calendar under the box, on the current value.</summary>
        Public Sub DropDown()
            If [ReadOnly] Then Return
            If Not IsDBNull(Value) AndAlso CDate(Value) >= Calendar.MinDate AndAlso CDate(Value) <= Calendar.MaxDate Then Calendar.SetDate(CDate(Value))
            _drop.Show(Me, New Point(0, Height))
        End Sub

        ''' <summary>
        ''' Up and Down always move the whole date by one day in this stub, wherever the caret is,
        ''' and AllowSpinLoop is never read; C1DateEdit spins the date part under the caret.
        ''' </summary>
        Protected Overrides Sub Spin(direction As Integer)
            If Not IsDBNull(Value) Then Value = CDate(Value).AddDays(direction)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            If e.KeyCode = Keys.F4 OrElse (e.Alt AndAlso e.KeyCode = Keys.Down) Then
                DropDown()
                e.Handled = True
            End If
            MyBase.OnKeyDown(e)
        End Sub
    End Class

End Namespace
