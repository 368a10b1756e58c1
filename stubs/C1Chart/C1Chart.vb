' Stand-in for ComponentOne C1Chart (C1.Win.C1Chart): a WinForms control that draws the series of
' its first chart group as lines with markers, with header, footer, axis titles and annotations
' (values or value labels) and a legend; it prints, gives its image and shows a property dialog.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Namespace Global.C1.Win.C1Chart

    Public Enum SeriesDisplayEnum
        Show
        Hide
    End Enum

    Public Enum AnnotationMethodEnum
        Values
        ValueLabels
    End Enum

    Public Enum TickLabelsEnum
        NextToAxis
    End Enum

    Public Enum ChartRegionEnum
        Nowhere
        Header
        Footer
        Legend
        ChartArea
    End Enum

    Public Enum PrintScaleEnum
        Scaled
        ScaleToFit
        Zoom
    End Enum

    Public Class ChartDataSeries
        Private _display As SeriesDisplayEnum
        Friend Owner As C1Chart
        Public Property Label As String = ""
        Public ReadOnly Property PointData As New List(Of PointF)
        Public Property Display As SeriesDisplayEnum
            Get
                Return _display
            End Get
            Set(value As SeriesDisplayEnum)
                _display = value
                If Owner IsNot Nothing Then Owner.Invalidate()
            End Set
        End Property
        Public ReadOnly Property LineStyle As New ChartLineStyle(Me)
        Public ReadOnly Property SymbolStyle As New ChartSymbolStyle(Me)
        Friend Sub Changed()
            If Owner IsNot Nothing Then Owner.Invalidate()
        End Sub
    End Class

    Public Enum LinePatternEnum
        Solid
        Dash
        Dot
        DashDot
    End Enum

    Public Enum SymbolShapeEnum
        None
        Dot
        Box
        Tri
        Diamond
    End Enum

    ''' <summary>How a series' line is drawn (its colour comes from the chart's palette).</summary>
    Public Class ChartLineStyle
        Private ReadOnly _series As ChartDataSeries
        Private _pattern As LinePatternEnum
        Friend Sub New(series As ChartDataSeries)
            _series = series
        End Sub
        Public Property Pattern As LinePatternEnum
            Get
                Return _pattern
            End Get
            Set(value As LinePatternEnum)
                _pattern = value
                _series.Changed()
            End Set
        End Property
    End Class

    ''' <summary>The marker drawn at each point of a series.</summary>
    Public Class ChartSymbolStyle
        Private ReadOnly _series As ChartDataSeries
        Private _shape As SymbolShapeEnum = SymbolShapeEnum.Box
        Friend Sub New(series As ChartDataSeries)
            _series = series
        End Sub
        Public Property Shape As SymbolShapeEnum
            Get
                Return _shape
            End Get
            Set(value As SymbolShapeEnum)
                _shape = value
                _series.Changed()
            End Set
        End Property
    End Class

    Public Class ChartDataSeriesCollection
        Inherits ObjectModel.Collection(Of ChartDataSeries)
        Private ReadOnly _owner As C1Chart
        Friend Sub New(owner As C1Chart)
            _owner = owner
        End Sub
        Protected Overrides Sub InsertItem(index As Integer, item As ChartDataSeries)
            item.Owner = _owner
            MyBase.InsertItem(index, item)
            _owner.Invalidate()
        End Sub
        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            _owner.Invalidate()
        End Sub
    End Class

    Public Class ChartData
        Public ReadOnly Property SeriesList As ChartDataSeriesCollection
        Friend Sub New(owner As C1Chart)
            SeriesList = New ChartDataSeriesCollection(owner)
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As ChartDataSeries
            Get
                Return SeriesList(index)
            End Get
        End Property
    End Class

    Public Class ChartGroup
        Public ReadOnly Property ChartData As ChartData
        Friend Sub New(owner As C1Chart)
            ChartData = New ChartData(owner)
        End Sub
    End Class

    Public Class ChartGroups
        Private ReadOnly _groups() As ChartGroup
        Friend Sub New(owner As C1Chart)
            ' Both groups are created, but Draw, the legend and SeriesFromCoord read only group 0,
            ' so series put in group 1 never appear in this stub, unlike C1Chart, which plots the
            ' second group against its second Y axis.
            _groups = {New ChartGroup(owner), New ChartGroup(owner)}
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As ChartGroup
            Get
                Return _groups(index)
            End Get
        End Property
    End Class

    Public Class ValueLabelsCollection
        Friend ReadOnly Items As New SortedList(Of Double, String)
        Public Sub Add(value As Double, text As String)
            Items(value) = text
        End Sub
        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    Public Class Axis
        Private _min As Double = Double.NaN, _max As Double = Double.NaN
        Public Property Text As String = ""
        Public Property AnnoMethod As AnnotationMethodEnum
        Public Property AnnotationRotation As Integer
        ''' <summary>
        ''' TickLabels is stored but never read, because Draw always puts annotations next to the
        ''' axis; in C1Chart this setting moves or hides the tick labels.
        ''' </summary>
        Public Property TickLabels As TickLabelsEnum
        Public Property Visible As Boolean = True
        Public Property AutoMin As Boolean = True
        Public Property AutoMax As Boolean = True
        Public ReadOnly Property ValueLabels As New ValueLabelsCollection

        Public Property Min As Double
            Get
                Return _min
            End Get
            Set(value As Double)
                _min = value
                AutoMin = False
            End Set
        End Property

        Public Property Max As Double
            Get
                Return _max
            End Get
            Set(value As Double)
                _max = value
                AutoMax = False
            End Set
        End Property
    End Class

    Public Class Area
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class Title
        Public Property Text As String = ""
        Public Property Visible As Boolean = True
    End Class

    Public Class Legend
        Private ReadOnly _chart As C1Chart
        Public Property Visible As Boolean = True
        Friend Sub New(chart As C1Chart)
            _chart = chart
        End Sub

        ''' <summary>Finds the legend entry under a point; group is always 0.</summary>
        Public Function SeriesFromCoord(x As Integer, y As Integer, ByRef group As Integer, ByRef series As Integer) As Boolean
            For i = 0 To _chart.LegendEntries.Count - 1
                If _chart.LegendEntries(i).Contains(x, y) Then
                    group = 0
                    series = i
                    Return True
                End If
            Next
            Return False
        End Function
    End Class

    Public Class C1Chart
        Inherits Control
        Implements ISupportInitialize

        Private Shared ReadOnly Palette() As Color = {Color.RoyalBlue, Color.OrangeRed, Color.ForestGreen, Color.Goldenrod, Color.MediumPurple, Color.Teal, Color.Crimson, Color.SaddleBrown, Color.DeepPink, Color.SlateGray}
        Private _headerRect, _footerRect, _legendRect, _plotRect As Rectangle
        Friend ReadOnly LegendEntries As New List(Of Rectangle)

        ''' <summary>
        ''' PropBag is only kept as a string in this stub, so setting it restores nothing, whereas
        ''' in C1Chart it holds the chart's saved properties and applying it rebuilds the chart from
        ''' them.
        ''' </summary>
        Public Property PropBag As String
        Public Property BorderStyle As BorderStyle
        Public ReadOnly Property ChartArea As New Area
        Public ReadOnly Property ChartGroups As ChartGroups
        Public ReadOnly Property Header As New Title
        Public ReadOnly Property Footer As New Title
        Public ReadOnly Property Legend As Legend

        Public Sub New()
            ChartGroups = New ChartGroups(Me)
            Legend = New Legend(Me)
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
            BackColor = Color.White
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Draw(e.Graphics, ClientRectangle)
        End Sub

        Public Function ChartRegionFromCoord(x As Integer, y As Integer) As ChartRegionEnum
            If Legend.Visible AndAlso _legendRect.Contains(x, y) Then Return ChartRegionEnum.Legend
            If Header.Visible AndAlso _headerRect.Contains(x, y) Then Return ChartRegionEnum.Header
            If Footer.Visible AndAlso _footerRect.Contains(x, y) Then Return ChartRegionEnum.Footer
            If ClientRectangle.Contains(x, y) Then Return ChartRegionEnum.ChartArea
            Return ChartRegionEnum.Nowhere
        End Function

        Public Function GetImage() As Image
            Dim bmp As New Bitmap(Math.Max(1, Width), Math.Max(1, Height))
            Using g = Graphics.FromImage(bmp)
                g.Clear(BackColor)
                Draw(g, New Rectangle(0, 0, bmp.Width, bmp.Height))
            End Using
            Return bmp
        End Function

        ''' <summary>Prints the chart on one page into rect (Scaled keeps the screen size, the others fit it).</summary>
        Public Sub PrintChart(scale As PrintScaleEnum, rect As Rectangle, pageSettings As PageSettings)
            Using doc As New PrintDocument
                If pageSettings IsNot Nothing Then doc.DefaultPageSettings = pageSettings
                AddHandler doc.PrintPage, Sub(s, e)
                                              Dim r = If(rect.IsEmpty, e.MarginBounds, rect)
                                              If scale = PrintScaleEnum.Scaled Then
                                                  r.Size = New Size(Math.Min(r.Width, Width), Math.Min(r.Height, Height))
                                              ElseIf scale <> PrintScaleEnum.Zoom AndAlso Width > 0 AndAlso Height > 0 Then
                                                  Dim f = Math.Min(r.Width / Width, r.Height / Height)
                                                  r.Size = New Size(CInt(Width * f), CInt(Height * f))
                                              End If
                                              Dim state = e.Graphics.Save()
                                              e.Graphics.SetClip(r)
                                              Draw(e.Graphics, r)
                                              e.Graphics.Restore(state)
                                          End Sub
                doc.Print()
            End Using
        End Sub

        ''' <summary>
        ''' ShowWizard opens the same property grid as ShowProperties in this stub; C1Chart shows
        ''' its own chart wizard here.
        ''' </summary>
        Public Sub ShowWizard()
            ShowProperties()
        End Sub

        ''' <summary>Lets the user change the chart's properties in a property grid.</summary>
        Public Sub ShowProperties()
            Using f As New Form With {.Text = Name, .Size = New Size(420, 560), .StartPosition = FormStartPosition.CenterParent}
                f.Controls.Add(New PropertyGrid With {.Dock = DockStyle.Fill, .SelectedObject = Me})
                f.ShowDialog(FindForm())
            End Using
            Invalidate()
        End Sub

        Private Function Visible_Series() As List(Of ChartDataSeries)
            Return ChartGroups(0).ChartData.SeriesList.Where(Function(s) s.Display = SeriesDisplayEnum.Show).ToList()
        End Function

        Private Shared Function Nice(v As Double) As Double
            If v <= 0 Then Return 1
            Dim p = Math.Pow(10, Math.Floor(Math.Log10(v)))
            For Each m In {1.0, 2.0, 2.5, 5.0, 10.0}
                If m * p >= v Then Return m * p
            Next
            Return 10 * p
        End Function

        Private Sub Range(axis As Axis, values As IEnumerable(Of Double), ByRef lo As Double, ByRef hi As Double)
            Dim any = values.Any()
            lo = If(axis.AutoMin OrElse Double.IsNaN(axis.Min), If(any, Math.Min(0, values.Min()), 0), axis.Min)
            hi = If(axis.AutoMax OrElse Double.IsNaN(axis.Max), If(any, values.Max(), 1), axis.Max)
            If axis.ValueLabels.Items.Count > 0 AndAlso axis.AnnoMethod = AnnotationMethodEnum.ValueLabels AndAlso axis.AutoMax Then hi = Math.Max(hi, axis.ValueLabels.Items.Keys.Max())
            If axis.AutoMax AndAlso hi > lo Then
                Dim stepV = Nice((hi - lo) / 5)
                hi = Math.Ceiling(hi / stepV) * stepV
            End If
            If hi <= lo Then hi = lo + 1
        End Sub

        ''' <summary>Annotation positions and texts for an axis.</summary>
        Private Function Ticks(axis As Axis, lo As Double, hi As Double, room As Integer, labelSize As Integer) As List(Of KeyValuePair(Of Double, String))
            Dim list As New List(Of KeyValuePair(Of Double, String))
            If axis.AnnoMethod = AnnotationMethodEnum.ValueLabels Then
                For Each kv In axis.ValueLabels.Items
                    If kv.Key >= lo AndAlso kv.Key <= hi Then list.Add(kv)
                Next
                Return list
            End If
            Dim count = Math.Max(1, room \ Math.Max(1, labelSize))
            Dim stepV = Nice((hi - lo) / count)
            Dim v = Math.Ceiling(lo / stepV) * stepV
            While v <= hi + stepV / 1000
                list.Add(New KeyValuePair(Of Double, String)(v, Math.Round(v, 6).ToString()))
                v += stepV
            End While
            Return list
        End Function

        Friend Sub Draw(g As Graphics, bounds As Rectangle)
            g.SmoothingMode = SmoothingMode.AntiAlias
            Dim series = Visible_Series()
            Dim all = ChartGroups(0).ChartData.SeriesList
            Dim r = Rectangle.Inflate(bounds, -6, -6)
            Using titleFont As New Font(Font.FontFamily, Font.Size + 3, FontStyle.Bold), textBrush As New SolidBrush(ForeColor)
                _headerRect = Rectangle.Empty : _footerRect = Rectangle.Empty : _legendRect = Rectangle.Empty
                LegendEntries.Clear()
                If Header.Visible AndAlso Header.Text <> "" Then
                    Dim h = CInt(g.MeasureString(Header.Text, titleFont, r.Width).Height) + 4
                    _headerRect = New Rectangle(r.X, r.Y, r.Width, h)
                    g.DrawString(Header.Text, titleFont, textBrush, _headerRect, New StringFormat With {.Alignment = StringAlignment.Center})
                    r = New Rectangle(r.X, r.Y + h, r.Width, r.Height - h)
                End If
                If Footer.Visible AndAlso Footer.Text <> "" Then
                    Dim h = CInt(g.MeasureString(Footer.Text, Font).Height) + 4
                    _footerRect = New Rectangle(r.X, r.Bottom - h, r.Width, h)
                    g.DrawString(Footer.Text, Font, textBrush, _footerRect, New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Far})
                    r.Height -= h
                End If
                Dim lineH = CInt(Font.GetHeight(g)) + 4
                If Legend.Visible AndAlso all.Count > 0 Then
                    Dim w = CInt(all.Max(Function(s) g.MeasureString(s.Label, Font).Width)) + 30
                    _legendRect = New Rectangle(r.Right - w, r.Y + 10, w, all.Count * lineH + 6)
                    g.DrawRectangle(Pens.Gray, _legendRect)
                    For i = 0 To all.Count - 1
                        Dim entry As New Rectangle(_legendRect.X + 3, _legendRect.Y + 3 + i * lineH, w - 6, lineH)
                        LegendEntries.Add(entry)
                        Using p As New Pen(Palette(i Mod Palette.Length), 2) With {.DashStyle = CType(all(i).LineStyle.Pattern, DashStyle)}
                            g.DrawLine(p, entry.X, entry.Y + lineH \ 2, entry.X + 16, entry.Y + lineH \ 2)
                        End Using
                        g.DrawString(all(i).Label, Font, If(all(i).Display = SeriesDisplayEnum.Show, textBrush, Brushes.Gray), entry.X + 20, entry.Y + 1)
                    Next
                    r.Width -= w + 8
                End If

                Dim ax = ChartArea.AxisX, ay = ChartArea.AxisY
                Dim xlo, xhi, ylo, yhi As Double
                Range(ax, series.SelectMany(Function(s) s.PointData.Select(Function(p) CDbl(p.X))), xlo, xhi)
                Range(ay, series.SelectMany(Function(s) s.PointData.Select(Function(p) CDbl(p.Y))), ylo, yhi)
                Dim yLabelW = If(ay.Visible, 50, 0), xLabelH = If(ax.AnnotationRotation <> 0, 70, lineH)
                If ay.Visible AndAlso ay.AnnoMethod = AnnotationMethodEnum.ValueLabels AndAlso ay.ValueLabels.Items.Count > 0 Then yLabelW = CInt(ay.ValueLabels.Items.Values.Max(Function(t) g.MeasureString(t, Font).Width)) + 8
                Dim left = r.X + yLabelW + If(ay.Text <> "", lineH, 0)
                _plotRect = Rectangle.FromLTRB(left, r.Y + 8, r.Right - 8, r.Bottom - xLabelH - If(ax.Text <> "", lineH, 0) - 4)
                If _plotRect.Width < 10 OrElse _plotRect.Height < 10 Then Return
                Dim pr = _plotRect
                Dim px = Function(v As Double) CSng(pr.X + (v - xlo) / (xhi - xlo) * pr.Width)
                Dim py = Function(v As Double) CSng(pr.Bottom - (v - ylo) / (yhi - ylo) * pr.Height)

                ' axes, grid and annotations
                Dim right As New StringFormat With {.Alignment = StringAlignment.Far, .LineAlignment = StringAlignment.Center}
                Dim center As New StringFormat With {.Alignment = StringAlignment.Center}
                If ay.Visible Then
                    For Each t In Ticks(ay, ylo, yhi, pr.Height, lineH * 2)
                        Dim y = py(t.Key)
                        g.DrawLine(Pens.Gainsboro, pr.X, y, pr.Right, y)
                        g.DrawString(t.Value, Font, textBrush, New RectangleF(r.X, y - lineH, pr.X - r.X - 4, lineH * 2), right)
                    Next
                End If
                Dim labelW = If(ax.AnnotationRotation <> 0, lineH, 40)
                For Each t In Ticks(ax, xlo, xhi, pr.Width, labelW)
                    Dim x = px(t.Key)
                    g.DrawLine(Pens.Gray, x, pr.Bottom, x, pr.Bottom + 3)
                    ' Any nonzero AnnotationRotation turns the X labels by a fixed 90 degrees in
                    ' this stub, and Draw also reserves a fixed 70 pixels for them; C1Chart
                    ' rotates annotations by the angle given.
                    If ax.AnnotationRotation <> 0 Then
                        Dim st = g.Save()
                        g.TranslateTransform(x, pr.Bottom + 4)
                        g.RotateTransform(90)
                        g.DrawString(t.Value, Font, textBrush, 0, -lineH / 2.0F)
                        g.Restore(st)
                    Else
                        g.DrawString(t.Value, Font, textBrush, x, pr.Bottom + 4, center)
                    End If
                Next
                g.DrawRectangle(Pens.Gray, pr)
                If ax.Text <> "" Then g.DrawString(ax.Text, Font, textBrush, New RectangleF(pr.X, r.Bottom - lineH, pr.Width, lineH), center)
                If ay.Text <> "" Then
                    Dim st = g.Save()
                    g.TranslateTransform(r.X, pr.Y + pr.Height / 2.0F)
                    g.RotateTransform(-90)
                    g.DrawString(ay.Text, Font, textBrush, 0, 0, center)
                    g.Restore(st)
                End If

                ' series
                g.SetClip(Rectangle.Inflate(pr, 4, 4))
                For i = 0 To all.Count - 1
                    If all(i).Display <> SeriesDisplayEnum.Show OrElse all(i).PointData.Count = 0 Then Continue For
                    Dim pts = all(i).PointData.Select(Function(p) New PointF(px(p.X), py(p.Y))).ToArray()
                    Using p As New Pen(Palette(i Mod Palette.Length), 2) With {.DashStyle = CType(all(i).LineStyle.Pattern, DashStyle)}, b As New SolidBrush(Palette(i Mod Palette.Length))
                        If pts.Length > 1 Then g.DrawLines(p, pts)
                        For Each pt In pts
                            Select Case all(i).SymbolStyle.Shape
                                Case SymbolShapeEnum.None
                                Case SymbolShapeEnum.Dot : g.FillEllipse(b, pt.X - 3, pt.Y - 3, 6, 6)
                                Case SymbolShapeEnum.Tri : g.FillPolygon(b, {New PointF(pt.X, pt.Y - 4), New PointF(pt.X + 4, pt.Y + 3), New PointF(pt.X - 4, pt.Y + 3)})
                                Case SymbolShapeEnum.Diamond : g.FillPolygon(b, {New PointF(pt.X, pt.Y - 4), New PointF(pt.X + 4, pt.Y), New PointF(pt.X, pt.Y + 4), New PointF(pt.X - 4, pt.Y)})
                                Case Else : g.FillRectangle(b, pt.X - 3, pt.Y - 3, 6, 6)
                            End Select
                        Next
                    End Using
                Next
                g.ResetClip()
            End Using
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
