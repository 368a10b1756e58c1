' Stands in for ComponentOne C1FlexGrid: PrintParameters, a real PrintDocument that prints the
' grid's cells page by page, with the fixed rows repeated on each page and a header and footer.
' What each page draws is also recorded (GridPrintDocument.PrintedPages) for the C1Preview
' stand-in's PDF export, which writes it as PDF text and vector graphics.
Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid
        Private _printer As GridPrinter
        ''' <summary>Set while the printer draws cells: PaintCell records what it draws there.</summary>
        Friend Recorder As GridPrinter

        Public ReadOnly Property PrintParameters As GridPrinter
            Get
                If _printer Is Nothing Then _printer = New GridPrinter(Me)
                Return _printer
            End Get
        End Property
    End Class

    ''' <summary>One drawing step of a printed page, in the page's hundredths of an inch. Kind "fill"
    ''' (Rect in Color), "line" (from Rect's top-left to its bottom-right, in Color), "text" (Text in
    ''' Rect with Font at FontSize points, Color, Align and LineAlign, clipped to Clip) or "image"
    ''' (Image in Rect, clipped to Clip).</summary>
    Public Class PrintStep
        Public Kind As String
        Public Rect, Clip As RectangleF
        Public Color As Color
        Public Text As String
        Public Font As Font
        Public FontSize As Single
        Public Align, LineAlign As StringAlignment
        Public Image As Image
    End Class

    ''' <summary>The grid's PrintDocument; PrintedPages holds the steps each page drew in the last
    ''' print run (read by the C1Preview stand-in's PDF export).</summary>
    Public Class GridPrintDocument
        Inherits PrintDocument
        Public ReadOnly Property PrintedPages As New List(Of List(Of PrintStep))
    End Class

    Public Class GridPrinter
        Private ReadOnly _grid As C1FlexGrid
        Private _doc As GridPrintDocument
        Private _steps As List(Of PrintStep)
        Private _ox, _oy As Single, _scale As Single = 1, _clip As RectangleF
        Private _nextRow As Integer
        Private _page As Integer

        ''' <summary>Header and footer text; a tab splits it into left, centre and right parts.</summary>
        Public Property Header As String = ""
        Public Property Footer As String = ""
        Private ReadOnly HeaderFont As New Font("Arial", 10, FontStyle.Bold)
        Private ReadOnly FooterFont As New Font("Arial", 8)
        Public Property PrintGridFlags As PrintGridFlags = PrintGridFlags.FitToPageWidth

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub

        Public ReadOnly Property PrintDocument As PrintDocument
            Get
                If _doc Is Nothing Then
                    _doc = New GridPrintDocument()
                    AddHandler _doc.BeginPrint, Sub()
                                                    _nextRow = -1
                                                    _doc.PrintedPages.Clear()
                                                End Sub
                    AddHandler _doc.PrintPage, AddressOf PrintPage
                End If
                Return _doc
            End Get
        End Property

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim g = e.Graphics
            ' Mono's printer Graphics (Display units) draws text 100/72 too far out; points scaled to
            ' hundredths of an inch put text where the lines are.
            If g.PageUnit = GraphicsUnit.Display Then g.PageUnit = GraphicsUnit.Point : g.ScaleTransform(0.72F, 0.72F)
            ' Margins taken from the page as drawn (Mono swaps MarginBounds for landscape but not
            ' the page it draws on).
            Dim mg = e.PageSettings.Margins
            Dim m = Rectangle.FromLTRB(e.PageBounds.Left + mg.Left, e.PageBounds.Top + mg.Top, e.PageBounds.Right - mg.Right, e.PageBounds.Bottom - mg.Bottom)
            Dim rows = _grid.Rows, cols = _grid.Cols
            If _nextRow < 0 Then _nextRow = rows.Fixed : _page = 0
            _page += 1
            _steps = New List(Of PrintStep)
            _doc.PrintedPages.Add(_steps)
            _ox = 0 : _oy = 0 : _scale = 1 : _clip = e.PageBounds
            Dim top = m.Top
            If Header <> "" Then top += DrawBand(g, Header, HeaderFont, m.Left, m.Top, m.Width) + 6
            Dim footH = If(Footer <> "", CInt(Math.Ceiling(g.MeasureString("Xg", FooterFont).Height)), 0)
            Dim bodyH = m.Bottom - top - footH - If(footH > 0, 6, 0)
            ' Column widths and scale after the flags.
            Dim visCols = Enumerable.Range(0, cols.Count).Where(Function(c) cols(c).Visible).ToList()
            Dim widths As New Dictionary(Of Integer, Integer)
            Dim totalW = 0
            For Each c In visCols
                widths(c) = cols(c).WidthDisplay : totalW += widths(c)
            Next
            Dim fixedH = 0
            For r = 0 To Math.Min(rows.Fixed, rows.Count) - 1
                If rows(r).Visible Then fixedH += rows(r).HeightDisplay
            Next
            Dim totalH = fixedH
            For r = rows.Fixed To rows.Count - 1
                If rows(r).Visible AndAlso Not rows(r).IsNewRow Then totalH += rows(r).HeightDisplay
            Next
            Dim scale = 1.0F
            If (PrintGridFlags And (PrintGridFlags.FitToPageWidth Or PrintGridFlags.FitToPage)) <> 0 AndAlso totalW > m.Width Then scale = CSng(m.Width / totalW)
            If (PrintGridFlags And PrintGridFlags.FitToPage) = PrintGridFlags.FitToPage AndAlso totalH * scale > bodyH Then scale = CSng(bodyH / totalH)
            If (PrintGridFlags And PrintGridFlags.ExtendLastCol) <> 0 AndAlso visCols.Count > 0 AndAlso totalW * scale < m.Width Then
                widths(visCols.Last) += CInt(m.Width / scale) - totalW
            End If
            ' Rows that fit on this page.
            Dim avail = bodyH / scale - fixedH
            Dim last = _nextRow - 1, used = 0
            For r = _nextRow To rows.Count - 1
                If rows(r).IsNewRow Then Exit For
                Dim h = If(rows(r).Visible, rows(r).HeightDisplay, 0)
                If used + h > avail AndAlso last >= _nextRow Then Exit For
                used += h : last = r
            Next
            Dim state = g.Save()
            g.TranslateTransform(m.Left, top)
            g.ScaleTransform(scale, scale)
            g.SetClip(New RectangleF(0, 0, m.Width / scale, bodyH / scale))
            _ox = m.Left : _oy = top : _scale = scale : _clip = New RectangleF(m.Left, top, m.Width, bodyH)
            _grid.Recorder = Me
            _grid.RenderAll(g, _nextRow, last, widths)
            _grid.Recorder = Nothing
            _ox = 0 : _oy = 0 : _scale = 1 : _clip = e.PageBounds
            g.Restore(state)
            If Footer <> "" Then DrawBand(g, Footer, FooterFont, m.Left, m.Bottom - footH, m.Width)
            _nextRow = last + 1
            e.HasMorePages = _nextRow < rows.Count AndAlso Not rows(_nextRow).IsNewRow
            If Not e.HasMorePages Then _nextRow = -1
        End Sub

        ''' <summary>Draws "left[TAB]centre[TAB]right" across the width; returns its height.</summary>
        Private Function DrawBand(g As Graphics, text As String, font As Font, left As Integer, top As Integer, width As Integer) As Integer
            Dim parts = text.Split(ControlChars.Tab)
            Dim h = 0
            For i = 0 To Math.Min(parts.Length, 3) - 1
                Dim sz = g.MeasureString(parts(i), font, width)
                h = Math.Max(h, CInt(Math.Ceiling(sz.Height)))
                Using sf As New StringFormat With {.Alignment = CType(If(parts.Length = 1, 0, i), StringAlignment)}
                    g.DrawString(parts(i), font, Brushes.Black, New RectangleF(left, top, width, sz.Height + 1), sf)
                    Record("text", New RectangleF(left, top, width, sz.Height + 1), Color.Black, parts(i), font, sf)
                End Using
            Next
            Return h
        End Function

        ''' <summary>Records a step drawn at rect (in the Graphics' units of the moment) on the page.</summary>
        Friend Sub Record(kind As String, rect As RectangleF, color As Color, Optional text As String = Nothing, Optional font As Font = Nothing, Optional sf As StringFormat = Nothing, Optional image As Image = Nothing)
            Dim r As New RectangleF(_ox + rect.X * _scale, _oy + rect.Y * _scale, rect.Width * _scale, rect.Height * _scale)
            Dim c = RectangleF.Intersect(r, _clip)
            If c = RectangleF.Empty Then Return
            Dim s As New PrintStep With {.Kind = kind, .Rect = If(kind = "fill" OrElse kind = "line", c, r), .Clip = c, .Color = color, .Text = text, .Font = font, .Image = image}
            If font IsNot Nothing Then s.FontSize = font.SizeInPoints * _scale
            If sf IsNot Nothing Then s.Align = sf.Alignment : s.LineAlign = sf.LineAlignment
            _steps.Add(s)
        End Sub
    End Class

End Namespace
