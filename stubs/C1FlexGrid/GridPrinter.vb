' Stands in for ComponentOne C1FlexGrid: PrintParameters, a real PrintDocument that prints the
' grid's cells page by page, with the fixed rows repeated on each page and a header and footer.
Imports System.Drawing.Printing

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid
        Private _printer As GridPrinter

        Public ReadOnly Property PrintParameters As GridPrinter
            Get
                If _printer Is Nothing Then _printer = New GridPrinter(Me)
                Return _printer
            End Get
        End Property
    End Class

    Public Class GridPrinter
        Private ReadOnly _grid As C1FlexGrid
        Private _doc As PrintDocument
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
                    _doc = New PrintDocument()
                    AddHandler _doc.BeginPrint, Sub() _nextRow = -1
                    AddHandler _doc.PrintPage, AddressOf PrintPage
                End If
                Return _doc
            End Get
        End Property

        Private Sub PrintPage(sender As Object, e As PrintPageEventArgs)
            Dim g = e.Graphics
            ' Margins taken from the page as drawn (Mono swaps MarginBounds for landscape but not
            ' the page it draws on).
            Dim mg = e.PageSettings.Margins
            Dim m = Rectangle.FromLTRB(e.PageBounds.Left + mg.Left, e.PageBounds.Top + mg.Top, e.PageBounds.Right - mg.Right, e.PageBounds.Bottom - mg.Bottom)
            Dim rows = _grid.Rows, cols = _grid.Cols
            If _nextRow < 0 Then _nextRow = rows.Fixed : _page = 0
            _page += 1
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
            _grid.RenderAll(g, _nextRow, last, widths)
            g.Restore(state)
            If Footer <> "" Then DrawBand(g, Footer, FooterFont, m.Left, m.Bottom - footH, m.Width)
            _nextRow = last + 1
            e.HasMorePages = _nextRow < rows.Count AndAlso Not rows(_nextRow).IsNewRow
            If Not e.HasMorePages Then _nextRow = -1
        End Sub

        ''' <summary>Draws "left[TAB]centre[TAB]right" across the width; returns its height.</summary>
        Private Shared Function DrawBand(g As Graphics, text As String, font As Font, left As Integer, top As Integer, width As Integer) As Integer
            Dim parts = text.Split(ControlChars.Tab)
            Dim h = 0
            For i = 0 To Math.Min(parts.Length, 3) - 1
                Dim sz = g.MeasureString(parts(i), font, width)
                h = Math.Max(h, CInt(Math.Ceiling(sz.Height)))
                Using sf As New StringFormat With {.Alignment = CType(If(parts.Length = 1, 0, i), StringAlignment)}
                    g.DrawString(parts(i), font, Brushes.Black, New RectangleF(left, top, width, sz.Height + 1), sf)
                End Using
            Next
            Return h
        End Function
    End Class

End Namespace
