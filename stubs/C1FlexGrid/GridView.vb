' Stands in for ComponentOne C1FlexGrid: painting, scrolling, mouse, keyboard and in-cell editing
' of the grid control.
Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid

        Private _vScroll As VScrollBar
        Private _hScroll As HScrollBar
        Private _topRow As Integer = 1, _leftCol As Integer = 1
        Private _layoutDirty As Boolean = True
        Private _inScrollUpdate As Boolean
        ' Editing
        Private _editor As Control
        Private _ownEditor As Boolean
        Private _editRow As Integer = -1, _editCol As Integer = -1
        Private _textEditor As TextBox
        Private _comboEditor As ComboBox
        Private _externalEditorParent As Control
        ' Mouse
        Private _resizeCol As Integer = -1, _resizeRow As Integer = -1, _resizeStart As Integer, _resizeOrig As Integer
        Private _dragRow As Integer = -1, _dragCol As Integer = -1
        Private _downCell As Point = New Point(-1, -1)
        Private _selecting As Boolean
        Private _mouseCell As Point = New Point(-1, -1)
        Private _sortCol As Integer = -1
        Private _sortDescending As Boolean

        Private Sub InitView()
            _vScroll = New VScrollBar With {.Dock = DockStyle.Right, .Visible = False}
            _hScroll = New HScrollBar With {.Dock = DockStyle.Bottom, .Visible = False}
            AddHandler _vScroll.ValueChanged, Sub() If Not _inScrollUpdate Then TopRow = _vScroll.Value
            AddHandler _hScroll.ValueChanged, Sub() If Not _inScrollUpdate Then LeftCol = _hScroll.Value
            Controls.Add(_vScroll)
            Controls.Add(_hScroll)
        End Sub

        Friend Sub ResetScroll()
            If _rows Is Nothing OrElse _cols Is Nothing Then Return
            _topRow = _rows.Fixed : _leftCol = _cols.Fixed
        End Sub

        ''' <summary>Asks for a repaint; layoutChanged when sizes, counts or visibility changed.</summary>
        Friend Sub Dirty(layoutChanged As Boolean)
            If layoutChanged Then _layoutDirty = True
            If _redraw AndAlso IsHandleCreated Then Invalidate()
        End Sub

#Region "Geometry"
        Public Property TopRow As Integer
            Get
                Return _topRow
            End Get
            Set(value As Integer)
                _topRow = Math.Max(_rows.Fixed, Math.Min(value, Math.Max(_rows.Count - 1, _rows.Fixed)))
                SyncScrollBars()
                Dirty(False)
            End Set
        End Property

        Public Property LeftCol As Integer
            Get
                Return _leftCol
            End Get
            Set(value As Integer)
                _leftCol = Math.Max(_cols.Fixed, Math.Min(value, Math.Max(_cols.Count - 1, _cols.Fixed)))
                SyncScrollBars()
                Dirty(False)
            End Set
        End Property

        ''' <summary>The client area left for the scrollable cells (below and right of the fixed
        ''' cells, without the scroll bars).</summary>
        Public ReadOnly Property ScrollableRectangle As Rectangle
            Get
                Dim fw = FixedWidth(), fh = FixedHeight()
                Dim area = DataArea()
                Return New Rectangle(fw, fh, Math.Max(area.Width - fw, 0), Math.Max(area.Height - fh, 0))
            End Get
        End Property

        Private Function DataArea() As Rectangle
            Dim w = ClientSize.Width - If(_vScroll.Visible, _vScroll.Width, 0)
            Dim h = ClientSize.Height - If(_hScroll.Visible, _hScroll.Height, 0)
            Return New Rectangle(0, 0, Math.Max(w, 0), Math.Max(h, 0))
        End Function

        Private Function LastVisibleCol() As Integer
            For c = _cols.Count - 1 To 0 Step -1
                If _cols(c).Visible Then Return c
            Next
            Return -1
        End Function

        Friend Function ColWidth(c As Integer) As Integer
            Dim cl = _cols(c)
            If Not cl.Visible Then Return 0
            Dim w = cl.WidthDisplay
            If ExtendLastCol AndAlso c = LastVisibleCol() AndAlso c >= _leftCol Then
                w = Math.Max(w, DataArea().Width - ColX(c))
            End If
            Return w
        End Function

        Friend Function RowHeight(r As Integer) As Integer
            Dim rw = _rows(r)
            Return If(rw.Visible, rw.HeightDisplay, 0)
        End Function

        Private Function FixedWidth() As Integer
            Dim w = 0
            For c = 0 To Math.Min(_cols.Fixed, _cols.Count) - 1
                If _cols(c).Visible Then w += _cols(c).WidthDisplay
            Next
            Return w
        End Function

        Private Function FixedHeight() As Integer
            Dim h = 0
            For r = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                h += RowHeight(r)
            Next
            Return h
        End Function

        ''' <summary>Left edge of a column on screen (may be negative or beyond the client).</summary>
        Private Function ColX(c As Integer) As Integer
            Dim x = 0
            If c < _cols.Fixed Then
                For i = 0 To c - 1
                    If _cols(i).Visible Then x += _cols(i).WidthDisplay
                Next
                Return x
            End If
            x = FixedWidth()
            If c >= _leftCol Then
                For i = _leftCol To c - 1
                    If _cols(i).Visible Then x += _cols(i).WidthDisplay
                Next
            Else
                For i = c To _leftCol - 1
                    If _cols(i).Visible Then x -= _cols(i).WidthDisplay
                Next
            End If
            Return x
        End Function

        Private Function RowY(r As Integer) As Integer
            Dim y = 0
            If r < _rows.Fixed Then
                For i = 0 To r - 1
                    y += RowHeight(i)
                Next
                Return y
            End If
            y = FixedHeight()
            If r >= _topRow Then
                For i = _topRow To r - 1
                    y += RowHeight(i)
                Next
            Else
                For i = r To _topRow - 1
                    y -= RowHeight(i)
                Next
            End If
            Return y
        End Function

        ''' <summary>Rows shown on screen: fixed ones, then from TopRow down to the bottom edge.</summary>
        Private Function VisibleRows(height As Integer) As List(Of Integer)
            Dim list As New List(Of Integer)
            Dim y = 0
            For r = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                list.Add(r) : y += RowHeight(r)
            Next
            Dim i = _topRow
            While i < _rows.Count AndAlso y < height
                If _rows(i).Visible Then list.Add(i) : y += RowHeight(i)
                i += 1
            End While
            Return list
        End Function

        Private Function VisibleCols(width As Integer) As List(Of Integer)
            Dim list As New List(Of Integer)
            Dim x = 0
            For c = 0 To Math.Min(_cols.Fixed, _cols.Count) - 1
                If _cols(c).Visible Then list.Add(c) : x += _cols(c).WidthDisplay
            Next
            Dim i = _leftCol
            While i < _cols.Count AndAlso x < width
                If _cols(i).Visible Then list.Add(i) : x += _cols(i).WidthDisplay
                i += 1
            End While
            Return list
        End Function

        ''' <summary>The cell under a client point as (col, row); -1 where there is none.</summary>
        Private Function CellAt(pt As Point) As Point
            Dim area = DataArea()
            If Not area.Contains(pt) Then Return New Point(-1, -1)
            Dim row = -1, col = -1
            For Each r In VisibleRows(area.Height)
                Dim y = RowY(r)
                If pt.Y >= y AndAlso pt.Y < y + RowHeight(r) Then row = r : Exit For
            Next
            For Each c In VisibleCols(area.Width)
                Dim x = ColX(c)
                If pt.X >= x AndAlso pt.X < x + ColWidth(c) Then col = c : Exit For
            Next
            Return New Point(col, row)
        End Function

        ''' <summary>The rectangle of a cell (or of the merged block it belongs to).</summary>
        Friend Function CellRect(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Rectangle
            Dim w = 0, h = 0
            For c = c1 To c2
                w += ColWidth(c)
            Next
            For r = r1 To r2
                h += RowHeight(r)
            Next
            Return New Rectangle(ColX(c1), RowY(r1), w, h)
        End Function

        Private Sub EnsureVisible(row As Integer, col As Integer)
            If Not IsHandleCreated Then Return
            Dim area = DataArea()
            If row >= _rows.Fixed AndAlso row < _rows.Count Then
                If row < _topRow Then
                    TopRow = row
                Else
                    While _topRow < row AndAlso RowY(row) + RowHeight(row) > area.Height
                        _topRow += 1
                    End While
                End If
            End If
            If col >= _cols.Fixed AndAlso col < _cols.Count Then
                If col < _leftCol Then
                    LeftCol = col
                Else
                    While _leftCol < col AndAlso ColX(col) + _cols(col).WidthDisplay > area.Width
                        _leftCol += 1
                    End While
                End If
            End If
            SyncScrollBars()
        End Sub

        Private Sub SyncScrollBars()
            If _inScrollUpdate Then Return
            _inScrollUpdate = True
            Try
                Dim totalH = 0, totalW = 0
                For r = 0 To _rows.Count - 1
                    totalH += RowHeight(r)
                    If totalH > ClientSize.Height Then Exit For
                Next
                For c = 0 To _cols.Count - 1
                    If _cols(c).Visible Then totalW += _cols(c).WidthDisplay
                    If totalW > ClientSize.Width Then Exit For
                Next
                Dim needV = (ScrollBars And ScrollBars.Vertical) <> 0 AndAlso (totalH > ClientSize.Height OrElse _topRow > _rows.Fixed)
                Dim needH = (ScrollBars And ScrollBars.Horizontal) <> 0 AndAlso (totalW > ClientSize.Width OrElse _leftCol > _cols.Fixed)
                If _vScroll.Visible <> needV Then _vScroll.Visible = needV
                If _hScroll.Visible <> needH Then _hScroll.Visible = needH
                If _topRow >= _rows.Count OrElse _topRow < _rows.Fixed Then _topRow = _rows.Fixed
                If _leftCol >= _cols.Count OrElse _leftCol < _cols.Fixed Then _leftCol = _cols.Fixed
                If needV Then
                    _vScroll.Minimum = _rows.Fixed
                    _vScroll.Maximum = Math.Max(_rows.Count - 1, _rows.Fixed)
                    _vScroll.LargeChange = Math.Max(1, DataArea().Height \ Math.Max(_rows.DefaultSize, 1) - _rows.Fixed)
                    _vScroll.Value = Math.Max(_vScroll.Minimum, Math.Min(_topRow, _vScroll.Maximum))
                End If
                If needH Then
                    _hScroll.Minimum = _cols.Fixed
                    _hScroll.Maximum = Math.Max(_cols.Count - 1, _cols.Fixed)
                    _hScroll.LargeChange = Math.Max(1, Math.Min(5, _cols.Count \ 4))
                    _hScroll.Value = Math.Max(_hScroll.Minimum, Math.Min(_leftCol, _hScroll.Maximum))
                End If
            Finally
                _inScrollUpdate = False
            End Try
        End Sub

        Protected Overrides Sub OnResize(e As EventArgs)
            MyBase.OnResize(e)
            _layoutDirty = True
            Invalidate()
        End Sub
#End Region

#Region "Merging and styles"
        Private Function MergeMode(r As Integer, c As Integer) As Boolean
            Select Case AllowMerging
                ' Spill is treated here the same as None, so long text stays clipped to its own
                ' cell; in C1FlexGrid, Spill lets text run on into empty neighbouring cells.
                Case AllowMergingEnum.None, AllowMergingEnum.Spill : Return False
                Case AllowMergingEnum.FixedOnly : Return r < _rows.Fixed OrElse c < _cols.Fixed
                Case AllowMergingEnum.Nodes : Return _rows(r).IsNode
                Case Else : Return True
            End Select
        End Function

        Private Function SameCell(r1 As Integer, c1 As Integer, r2 As Integer, c2 As Integer) As Boolean
            Dim a = GetData(r1, c1), b = GetData(r2, c2)
            If a Is Nothing OrElse b Is Nothing Then Return False
            If (r1 < _rows.Fixed) <> (r2 < _rows.Fixed) OrElse (c1 < _cols.Fixed) <> (c2 < _cols.Fixed) Then Return False
            If TypeOf a Is String OrElse a.GetType().IsValueType Then Return a.Equals(b)
            Return a Is b
        End Function

        ''' <summary>The block of equal neighbouring cells a cell merges into: along the row when
        ''' the row allows merging, else down the column when the column does.</summary>
        Friend Function MergedRange(r As Integer, c As Integer) As Rectangle
            If Not MergeMode(r, c) Then Return New Rectangle(c, r, 1, 1)
            Dim rw = _rows(r)
            If rw.AllowMerging OrElse AllowMerging = AllowMergingEnum.Nodes Then
                Dim a = c, b = c
                While a - 1 >= 0 AndAlso SameCell(r, a - 1, r, c)
                    a -= 1
                End While
                While b + 1 < _cols.Count AndAlso SameCell(r, b + 1, r, c)
                    b += 1
                End While
                If b > a Then Return New Rectangle(a, r, b - a + 1, 1)
            End If
            If _cols(c).AllowMerging Then
                Dim a = r, b = r
                While a - 1 >= 0 AndAlso SameCell(a - 1, c, r, c) AndAlso (AllowMerging <> AllowMergingEnum.RestrictCols AndAlso AllowMerging <> AllowMergingEnum.RestrictAll OrElse c = 0 OrElse SameLeft(a - 1, a, c))
                    a -= 1
                End While
                While b + 1 < _rows.Count AndAlso SameCell(b + 1, c, r, c) AndAlso (AllowMerging <> AllowMergingEnum.RestrictCols AndAlso AllowMerging <> AllowMergingEnum.RestrictAll OrElse c = 0 OrElse SameLeft(b, b + 1, c))
                    b += 1
                End While
                Return New Rectangle(c, a, 1, b - a + 1)
            End If
            Return New Rectangle(c, r, 1, 1)
        End Function

        Private Function SameLeft(ra As Integer, rb As Integer, c As Integer) As Boolean
            For i = 0 To c - 1
                If Not Object.Equals(GetData(ra, i), GetData(rb, i)) Then Return False
            Next
            Return True
        End Function

        Friend Function IsSelected(r As Integer, c As Integer) As Boolean
            If _row < 0 OrElse _col < 0 OrElse r < _rows.Fixed OrElse c < _cols.Fixed Then Return False
            Select Case SelectionMode
                Case SelectionModeEnum.ListBox : Return _rows(r)._selected
                Case SelectionModeEnum.Row, SelectionModeEnum.RowRange : Return r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel)
                Case SelectionModeEnum.Column : Return c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel)
                Case SelectionModeEnum.Cell : Return r = _row AndAlso c = _col
                Case Else
                    Return r >= Math.Min(_row, _rowSel) AndAlso r <= Math.Max(_row, _rowSel) AndAlso c >= Math.Min(_col, _colSel) AndAlso c <= Math.Max(_col, _colSel) AndAlso (r <> _row OrElse c <> _col)
            End Select
        End Function

        ''' <summary>The style a cell is drawn with: Normal/Fixed/Alternate, then column, row and
        ''' cell styles, then the highlight.</summary>
        Friend Function DisplayStyle(r As Integer, c As Integer, forPrint As Boolean) As CellStyle
            Dim fixedCell = r < _rows.Fixed OrElse c < _cols.Fixed
            Dim baseStyle = If(fixedCell, _styles(CellStyleEnum.Fixed), _styles.Normal)
            Dim s = baseStyle.Overlay(Nothing)
            If Not fixedCell AndAlso (r - _rows.Fixed) Mod 2 = 1 Then s = s.Overlay(_styles.Alternate)
            If Not fixedCell Then
                s = s.Overlay(_cols(c).StyleOrNothing)
                If _cols(c).TextAlignSet.HasValue Then s._align = _cols(c).TextAlign
            ElseIf r < _rows.Fixed AndAlso c >= _cols.Fixed Then
                s._align = _cols(c).TextAlignFixed
            End If
            If r < _rows.Fixed Then s = s.Overlay(_cols(c).StyleFixed)
            s = s.Overlay(_rows(r).StyleOrNothing)
            s = s.Overlay(GetCellStyle(r, c))
            ' Every HighLight value except Never highlights the selection here, whether or not the
            ' grid has focus; in C1FlexGrid, WithFocus shows the highlight only while the grid is
            ' focused.
            If Not forPrint AndAlso HighLight <> HighLightEnum.Never AndAlso IsSelected(r, c) Then s = s.Overlay(_styles(CellStyleEnum.Highlight))
            Return s
        End Function
#End Region

#Region "Painting"
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Not _redraw Then Return
            If _layoutDirty Then _layoutDirty = False : SyncScrollBars()
            Dim g = e.Graphics
            Dim area = DataArea()
            Using b As New SolidBrush(BackColor)
                g.FillRectangle(b, area)
            End Using
            Dim rowsShown = VisibleRows(area.Height)
            Dim colsShown = VisibleCols(area.Width)
            Dim done As New HashSet(Of Rectangle)
            Dim fw = FixedWidth(), fh = FixedHeight()
            For Each r In rowsShown
                For Each c In colsShown
                    Dim m = MergedRange(r, c)
                    If m.Width * m.Height > 1 Then
                        If done.Contains(m) Then Continue For
                        done.Add(m)
                    End If
                    Dim rect = CellRect(m.Top, m.Left, m.Bottom - 1, m.Right - 1)
                    ' Scrolled cells never draw over the fixed ones.
                    Dim clip = area
                    If r >= _rows.Fixed Then clip = Rectangle.FromLTRB(clip.Left, fh, clip.Right, clip.Bottom)
                    If c >= _cols.Fixed Then clip = Rectangle.FromLTRB(fw, clip.Top, clip.Right, clip.Bottom)
                    g.SetClip(clip)
                    DrawCell(g, m.Top, m.Left, rect, False)
                Next
            Next
            g.ResetClip()
            ' The cursor cell.
            If _row >= _rows.Fixed AndAlso _col >= _cols.Fixed AndAlso _row < _rows.Count AndAlso _col < _cols.Count AndAlso FocusRect <> FocusRectEnum.None AndAlso SelectionMode <> SelectionModeEnum.ListBox AndAlso SelectionMode <> SelectionModeEnum.Row Then
                Dim m = MergedRange(_row, _col)
                Dim rect = CellRect(m.Top, m.Left, m.Bottom - 1, m.Right - 1)
                If rect.Right > fw AndAlso rect.Bottom > fh Then
                    ' Every FocusRect value except None draws this same black two-pixel frame;
                    ' C1FlexGrid draws a different frame for each value, such as Light, Heavy or
                    ' Raised.
                    Using p As New Pen(Color.Black, 2)
                        g.DrawRectangle(p, rect.X + 1, rect.Y + 1, rect.Width - 2, rect.Height - 2)
                    End Using
                End If
            End If
            If BorderStyle <> Util.BaseControls.BorderStyleEnum.None Then ControlPaint.DrawBorder(g, ClientRectangle, SystemColors.ControlDark, ButtonBorderStyle.Solid)
            MyBase.OnPaint(e)
        End Sub

        ''' <summary>Draws one cell (or merged block) with its style, raising OwnerDrawCell.</summary>
        Friend Sub DrawCell(g As Graphics, r As Integer, c As Integer, rect As Rectangle, forPrint As Boolean)
            If rect.Width <= 0 OrElse rect.Height <= 0 Then Return
            Dim style = DisplayStyle(r, c, forPrint)
            Dim text = GetDataDisplay(r, c)
            Dim img = GetCellImage(r, c)
            If DrawMode = DrawModeEnum.OwnerDraw Then
                Dim e As New OwnerDrawCellEventArgs(Me, g, r, c, rect, style, text, img)
                RaiseEvent OwnerDrawCell(Me, e)
                If e.Handled Then Return
                style = e.Style : text = e.Text : img = e.Image
            End If
            PaintCell(g, rect, style, text, img, DrawCellFlags.All, r, c)
            ' Row cursor glyph in the fixed column.
            If Not forPrint AndAlso ShowCursor AndAlso c = 0 AndAlso _cols.Fixed > 0 AndAlso r = _row AndAlso r >= _rows.Fixed Then
                Dim cy = rect.Top + rect.Height \ 2
                g.FillPolygon(Brushes.Black, {New Point(rect.Right - 9, cy - 4), New Point(rect.Right - 9, cy + 4), New Point(rect.Right - 4, cy)})
            End If
            ' Cell button of a "..." column.
            If Not forPrint AndAlso r = _row AndAlso c = _col AndAlso r >= _rows.Fixed AndAlso _cols(c).ComboList = "..." Then
                Dim b = ButtonRect(rect)
                ControlPaint.DrawButton(g, b, ButtonState.Normal)
                Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    g.DrawString("...", Font, Brushes.Black, b, sf)
                End Using
            End If
            ' Sort glyph in the header of the sorted column.
            If Not forPrint AndAlso ShowsSortGlyph(r, c) Then
                Dim x = rect.Right - 10, cy = rect.Top + rect.Height \ 2
                Dim pts = If(_sortDescending, {New Point(x, cy - 2), New Point(x + 6, cy - 2), New Point(x + 3, cy + 2)}, {New Point(x, cy + 2), New Point(x + 6, cy + 2), New Point(x + 3, cy - 2)})
                g.FillPolygon(Brushes.Gray, pts)
            End If
        End Sub

        Private Function ShowsSortGlyph(r As Integer, c As Integer) As Boolean
            Return ShowSort AndAlso c = _sortCol AndAlso r = _rows.Fixed - 1
        End Function

        Private Shared Function ButtonRect(cell As Rectangle) As Rectangle
            Return New Rectangle(cell.Right - 18, cell.Top + 1, 17, cell.Height - 2)
        End Function

        ''' <summary>Paints background, content (text, check box, image) and grid lines.</summary>
        Friend Sub PaintCell(g As Graphics, rect As Rectangle, style As CellStyle, text As String, img As Image, flags As DrawCellFlags, r As Integer, c As Integer)
            If style Is Nothing Then style = _styles.Normal
            Dim fixedCell = r < _rows.Fixed OrElse c < _cols.Fixed
            If (flags And DrawCellFlags.Background) <> 0 Then
                Using b As New SolidBrush(style.BackColor)
                    g.FillRectangle(b, rect)
                End Using
                Recorder?.Record("fill", rect, style.BackColor)
            End If
            If (flags And DrawCellFlags.Content) <> 0 Then
                Dim inner = Rectangle.Inflate(rect, -2, 0)
                ' Outline indent of subtotal rows in the tree column.
                If c = _tree.Column AndAlso r >= 0 AndAlso r < _rows.Count AndAlso _rows(r).IsNode Then
                    inner = Rectangle.FromLTRB(inner.Left + 10 * _rows(r).NodeLevel, inner.Top, inner.Right, inner.Bottom)
                End If
                If img IsNot Nothing Then
                    Dim ih = Math.Min(img.Height, rect.Height - 2), iw = If(img.Height = 0, 0, img.Width * ih \ Math.Max(img.Height, 1))
                    g.DrawImage(img, New Rectangle(inner.Left, rect.Top + (rect.Height - ih) \ 2, iw, ih))
                    Recorder?.Record("image", New Rectangle(inner.Left, rect.Top + (rect.Height - ih) \ 2, iw, ih), Color.Empty, image:=img)
                    inner = Rectangle.FromLTRB(inner.Left + iw + 2, inner.Top, inner.Right, inner.Bottom)
                End If
                Dim v = If(r >= 0 AndAlso r < _rows.Count AndAlso c >= 0 AndAlso c < _cols.Count, GetData(r, c), Nothing)
                Dim isBool = Not fixedCell AndAlso (TypeOf v Is Boolean OrElse (v Is Nothing AndAlso c >= 0 AndAlso c < _cols.Count AndAlso _cols(c).DataType Is GetType(Boolean) AndAlso Not _rows(r).IsNode))
                If isBool Then
                    Dim box = New Rectangle(rect.Left + (rect.Width - 13) \ 2, rect.Top + (rect.Height - 13) \ 2, 13, 13)
                    ControlPaint.DrawCheckBox(g, box, If(v IsNot Nothing AndAlso CBool(v), ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
                    If Recorder IsNot Nothing Then
                        Dim bmp As New Bitmap(13, 13)
                        Using bg = Graphics.FromImage(bmp)
                            ControlPaint.DrawCheckBox(bg, New Rectangle(0, 0, 13, 13), If(v IsNot Nothing AndAlso CBool(v), ButtonState.Checked Or ButtonState.Flat, ButtonState.Flat))
                        End Using
                        Recorder.Record("image", box, Color.Empty, image:=bmp)
                    End If
                ElseIf text <> "" Then
                    Dim numeric = v IsNot Nothing AndAlso TypeOf v IsNot String AndAlso IsNumeric(v)
                    Using sf = AlignFormat(style.TextAlign, numeric, style.WordWrap), b As New SolidBrush(style.ForeColor)
                        g.DrawString(text, style.Font, b, inner, sf)
                        Recorder?.Record("text", inner, style.ForeColor, text, style.Font, sf)
                    End Using
                End If
            End If
            If (flags And DrawCellFlags.Border) <> 0 Then
                ' Grid lines here always take one fixed colour for fixed cells and another for
                ' scrollable ones, and ignore any border set on the cell style; C1FlexGrid draws
                ' them from the style's Border settings.
                Using p As New Pen(If(fixedCell, SystemColors.ControlDark, Color.FromArgb(208, 215, 229)))
                    g.DrawLine(p, rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1)
                    g.DrawLine(p, rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1)
                    Recorder?.Record("line", RectangleF.FromLTRB(rect.Right - 1, rect.Top, rect.Right - 1, rect.Bottom - 1), p.Color)
                    Recorder?.Record("line", RectangleF.FromLTRB(rect.Left, rect.Bottom - 1, rect.Right - 1, rect.Bottom - 1), p.Color)
                End Using
            End If
        End Sub

        Private Shared Function AlignFormat(a As TextAlignEnum, numeric As Boolean, wrap As Boolean) As StringFormat
            Dim f As New StringFormat With {.Trimming = StringTrimming.EllipsisCharacter}
            If Not wrap Then f.FormatFlags = StringFormatFlags.NoWrap
            f.LineAlignment = CType(CInt(a) Mod 3, StringAlignment)
            Dim h = CInt(a) \ 3
            f.Alignment = If(h < 3, CType(h, StringAlignment), If(numeric, StringAlignment.Far, StringAlignment.Near))
            Return f
        End Function

        ''' <summary>A picture of the whole grid (all rows and columns, not only those on screen).</summary>
        Public Function CreateImage() As Image
            Dim w = 0, h = 0
            For c = 0 To _cols.Count - 1
                If _cols(c).Visible Then w += _cols(c).WidthDisplay
            Next
            For r = 0 To _rows.Count - 1
                h += RowHeight(r)
            Next
            Dim bmp As New Bitmap(Math.Max(w, 1), Math.Max(h, 1))
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                RenderAll(g, 0, _rows.Count - 1, Nothing)
            End Using
            Return bmp
        End Function

        ''' <summary>A picture of the cells from (row1, col1) to (row2, col2), with the fixed rows above
        ''' row1; the metafile type is not used.</summary>
        Public Function CreateImage(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer, emfType As Drawing.Imaging.EmfType) As Image
            Dim x = 0, w = 0, h = 0
            For c = 0 To Math.Min(col2, _cols.Count - 1)
                If Not _cols(c).Visible Then Continue For
                If c < col1 Then x += _cols(c).WidthDisplay Else w += _cols(c).WidthDisplay
            Next
            For r = 0 To Math.Min(row2, _rows.Count - 1)
                If _rows(r).Visible AndAlso (r >= row1 OrElse r < _rows.Fixed) Then h += RowHeight(r)
            Next
            ' A plain bitmap comes back whatever emfType asks for, while C1FlexGrid returns a
            ' metafile of that type.
            Dim bmp As New Bitmap(Math.Max(w, 1), Math.Max(h, 1))
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.TranslateTransform(-x, 0)
                RenderAll(g, row1, Math.Min(row2, _rows.Count - 1), Nothing)
            End Using
            Return bmp
        End Function

        ''' <summary>Draws rows r1 to r2 (after the fixed rows) from the top-left of g, each column
        ''' at its own width (or the widths given); returns the height used.</summary>
        Friend Function RenderAll(g As Graphics, r1 As Integer, r2 As Integer, widths As Dictionary(Of Integer, Integer)) As Integer
            Dim rowsList As New List(Of Integer)
            For r = 0 To Math.Min(_rows.Fixed, _rows.Count) - 1
                If _rows(r).Visible AndAlso r < r1 Then rowsList.Add(r)
            Next
            For r = r1 To r2
                If _rows(r).Visible Then rowsList.Add(r)
            Next
            Dim colsList = Enumerable.Range(0, _cols.Count).Where(Function(c) _cols(c).Visible).ToList()
            Dim xs As New Dictionary(Of Integer, Integer), x = 0
            For Each c In colsList
                xs(c) = x
                x += If(widths IsNot Nothing AndAlso widths.ContainsKey(c), widths(c), _cols(c).WidthDisplay)
            Next
            Dim y = 0
            For Each r In rowsList
                Dim hgt = _rows(r).HeightDisplay
                For Each c In colsList
                    Dim wdt = If(widths IsNot Nothing AndAlso widths.ContainsKey(c), widths(c), _cols(c).WidthDisplay)
                    DrawCell(g, r, c, New Rectangle(xs(c), y, wdt, hgt), True)
                Next
                y += hgt
            Next
            Return y
        End Function
#End Region

#Region "Mouse"
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If Not Focused Then Focus()
            FinishEditing(False)
            Dim cell = CellAt(e.Location)
            _downCell = cell
            If e.Button = MouseButtons.Left Then
                ' Resizing a column (border in a fixed row) or a row (border in a fixed column).
                Dim rc = ResizeColAt(e.Location), rr = ResizeRowAt(e.Location)
                If rc >= 0 Then
                    _resizeCol = rc : _resizeStart = e.X : _resizeOrig = _cols(rc).WidthDisplay
                ElseIf rr >= 0 Then
                    _resizeRow = rr : _resizeStart = e.Y : _resizeOrig = _rows(rr).HeightDisplay
                ElseIf cell.Y >= 0 AndAlso cell.X >= 0 Then
                    Dim r = cell.Y, c = cell.X
                    If r >= _rows.Fixed AndAlso c < _cols.Fixed AndAlso (AllowDragging And AllowDraggingEnum.Rows) <> 0 Then _dragRow = r
                    If r < _rows.Fixed AndAlso c >= _cols.Fixed AndAlso (AllowDragging And AllowDraggingEnum.Columns) <> 0 Then _dragCol = c
                    If r >= _rows.Fixed Then
                        If c < _cols.Fixed Then c = Math.Max(_col, _cols.Fixed)
                        ClickSelect(r, c, ModifierKeys)
                        _selecting = True
                        Dim cr = CellRect(r, c, r, c)
                        If _cols(c).ComboList = "..." AndAlso ButtonRect(cr).Contains(e.Location) Then
                            RaiseEvent CellButtonClick(Me, New RowColEventArgs(r, c))
                        ElseIf TypeOf GetData(r, c) Is Boolean OrElse _cols(c).DataType Is GetType(Boolean) Then
                            If CanEdit(r, c) Then ToggleBool(r, c)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseDown(e)
        End Sub

        Private Sub ClickSelect(r As Integer, c As Integer, mods As Keys)
            If SelectionMode = SelectionModeEnum.ListBox Then
                If (mods And Keys.Control) = 0 Then
                    For Each rw In _rows.List
                        rw._selected = False
                    Next
                End If
                If (mods And Keys.Shift) <> 0 AndAlso _row >= _rows.Fixed Then
                    For i = Math.Min(_row, r) To Math.Max(_row, r)
                        _rows(i)._selected = True
                    Next
                Else
                    _rows(r)._selected = Not (_rows(r)._selected AndAlso (mods And Keys.Control) <> 0)
                End If
                MoveTo(r, c, r, c)
                Invalidate()
            ElseIf (mods And Keys.Shift) <> 0 AndAlso _row >= 0 AndAlso SelectionAllowsRange() Then
                MoveTo(_row, _col, r, c)
            Else
                MoveTo(r, c, r, c)
            End If
        End Sub

        Private Function SelectionAllowsRange() As Boolean
            Return SelectionMode <> SelectionModeEnum.Cell AndAlso SelectionMode <> SelectionModeEnum.Row
        End Function

        Private Function ResizeColAt(pt As Point) As Integer
            If (AllowResizing And AllowResizingEnum.Columns) = 0 OrElse pt.Y >= FixedHeight() Then Return -1
            For Each c In VisibleCols(DataArea().Width)
                Dim right = ColX(c) + ColWidth(c)
                If Math.Abs(pt.X - right) <= 2 Then Return c
            Next
            Return -1
        End Function

        Private Function ResizeRowAt(pt As Point) As Integer
            If (AllowResizing And AllowResizingEnum.Rows) = 0 OrElse pt.X >= FixedWidth() Then Return -1
            For Each r In VisibleRows(DataArea().Height)
                Dim bottom = RowY(r) + RowHeight(r)
                If Math.Abs(pt.Y - bottom) <= 2 Then Return r
            Next
            Return -1
        End Function

        Protected Overrides Sub OnMouseMove(e As MouseEventArgs)
            If _resizeCol >= 0 Then
                _cols(_resizeCol).Width = Math.Max(4, _resizeOrig + e.X - _resizeStart)
            ElseIf _resizeRow >= 0 Then
                _rows(_resizeRow).Height = Math.Max(Math.Max(4, _rows.MinSize), _resizeOrig + e.Y - _resizeStart)
            Else
                Cursor = If(ResizeColAt(e.Location) >= 0, Cursors.VSplit, If(ResizeRowAt(e.Location) >= 0, Cursors.HSplit, Cursors.Default))
                Dim cell = CellAt(e.Location)
                If cell <> _mouseCell Then
                    _mouseCell = cell
                    If cell.X >= 0 AndAlso cell.Y >= 0 Then RaiseEvent MouseEnterCell(Me, New RowColEventArgs(cell.Y, cell.X))
                    If _selecting AndAlso e.Button = MouseButtons.Left AndAlso _dragRow < 0 AndAlso _dragCol < 0 AndAlso cell.Y >= _rows.Fixed AndAlso cell.X >= _cols.Fixed AndAlso SelectionAllowsRange() Then
                        If SelectionMode = SelectionModeEnum.ListBox Then
                            For i = Math.Min(_row, cell.Y) To Math.Max(_row, cell.Y)
                                _rows(i)._selected = True
                            Next
                            Invalidate()
                        Else
                            MoveTo(_row, _col, cell.Y, cell.X)
                        End If
                    End If
                End If
            End If
            MyBase.OnMouseMove(e)
        End Sub

        Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
            Dim cell = CellAt(e.Location)
            If _resizeCol >= 0 Then
                Dim c = _resizeCol : _resizeCol = -1
                RaiseEvent AfterResizeColumn(Me, New RowColEventArgs(-1, c))
            ElseIf _resizeRow >= 0 Then
                Dim r = _resizeRow : _resizeRow = -1
                RaiseEvent AfterResizeRow(Me, New RowColEventArgs(r, -1))
            ElseIf _dragRow >= 0 AndAlso cell.Y >= _rows.Fixed AndAlso cell.Y <> _dragRow Then
                _rows.MoveItem(_dragRow, cell.Y)
                MoveTo(cell.Y, _col, cell.Y, _col)
                RaiseEvent AfterDragRow(Me, New DragRowColEventArgs(_dragRow, -1, cell.Y))
            ElseIf _dragCol >= 0 AndAlso cell.X >= _cols.Fixed AndAlso cell.X <> _dragCol Then
                _cols.MoveItem(_dragCol, cell.X)
                RaiseEvent AfterDragColumn(Me, New DragRowColEventArgs(-1, _dragCol, cell.X))
            ElseIf e.Button = MouseButtons.Left AndAlso cell = _downCell AndAlso cell.Y >= 0 AndAlso cell.Y = _rows.Fixed - 1 AndAlso cell.X >= _cols.Fixed AndAlso AllowSorting <> AllowSortingEnum.None Then
                ' A click on the header sorts on that column, flipping the order on a second click.
                _sortDescending = cell.X = _sortCol AndAlso Not _sortDescending
                _sortCol = cell.X
                Dim order = If(_sortDescending, SortFlags.Descending, SortFlags.Ascending)
                Sort(order, cell.X)
                RaiseEvent AfterSort(Me, New SortColEventArgs(cell.X, order))
            End If
            _dragRow = -1 : _dragCol = -1 : _selecting = False
            MyBase.OnMouseUp(e)
        End Sub

        Protected Overrides Sub OnMouseWheel(e As MouseEventArgs)
            TopRow = _topRow - Math.Sign(e.Delta) * 3
            MyBase.OnMouseWheel(e)
        End Sub

        Protected Overrides Sub OnDoubleClick(e As EventArgs)
            MyBase.OnDoubleClick(e)
            Dim cell = CellAt(PointToClient(MousePosition))
            If cell.Y >= _rows.Fixed AndAlso cell.X >= _cols.Fixed AndAlso cell.Y = _row AndAlso cell.X = _col AndAlso Not TypeOf GetData(_row, _col) Is Boolean Then StartEditing(_row, _col, Nothing)
        End Sub
#End Region

#Region "Keyboard"
        Protected Overrides Function IsInputKey(keyData As Keys) As Boolean
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End, Keys.PageUp, Keys.PageDown, Keys.Enter
                    Return True
                Case Keys.Tab
                    Return KeyActionTab <> KeyActionEnum.None
            End Select
            Return MyBase.IsInputKey(keyData)
        End Function

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            MyBase.OnKeyDown(e)
            If e.Handled OrElse _rows.Count <= _rows.Fixed Then Return
            Dim r = Math.Max(_row, _rows.Fixed), c = Math.Max(_col, _cols.Fixed)
            If _row < _rows.Fixed AndAlso (e.KeyCode = Keys.Down OrElse e.KeyCode = Keys.Up) Then
                r = NextVisibleRow(_rows.Fixed - 1, 1)
                MoveTo(r, c, r, c)
                e.Handled = True
                Return
            End If
            Select Case e.KeyCode
                Case Keys.Up : r = NextVisibleRow(r, -1)
                Case Keys.Down : r = NextVisibleRow(r, 1)
                Case Keys.Left : c = NextVisibleCol(c, -1)
                Case Keys.Right : c = NextVisibleCol(c, 1)
                ' PageUp and PageDown move a fixed ten rows here; C1FlexGrid moves by a page of
                ' the rows that fit on screen.
                Case Keys.PageUp : r = Math.Max(_rows.Fixed, r - 10)
                Case Keys.PageDown : r = Math.Min(_rows.Count - 1, r + 10)
                Case Keys.Home : c = NextVisibleCol(_cols.Fixed - 1, 1)
                Case Keys.End : c = NextVisibleCol(_cols.Count, -1)
                Case Keys.Enter
                    ' Only MoveDown and MoveAcross move the cursor here; any other value, such as
                    ' MoveAcrossOut, still marks the key handled but leaves the cursor in place,
                    ' unlike C1FlexGrid, which moves across for MoveAcrossOut.
                    If KeyActionEnter = KeyActionEnum.MoveDown Then r = NextVisibleRow(r, 1)
                    If KeyActionEnter = KeyActionEnum.MoveAcross Then MoveAcross(r, c)
                Case Keys.Tab
                    If KeyActionTab = KeyActionEnum.MoveDown Then r = NextVisibleRow(r, If(e.Shift, -1, 1))
                    If KeyActionTab = KeyActionEnum.MoveAcross Then MoveAcross(r, c)
                Case Keys.F2
                    StartEditing(r, c, Nothing) : Return
                Case Keys.Space
                    If TypeOf GetData(r, c) Is Boolean OrElse _cols(c).DataType Is GetType(Boolean) Then
                        If CanEdit(r, c) Then ToggleBool(r, c)
                        e.Handled = True
                    End If
                    Return
                Case Keys.Delete
                    If AllowDelete Then DeleteSelectedRows() : e.Handled = True
                    Return
                Case Else
                    Return
            End Select
            e.Handled = True
            If SelectionMode = SelectionModeEnum.ListBox AndAlso r <> _row Then
                For Each rw In _rows.List
                    rw._selected = False
                Next
                _rows(r)._selected = True
            End If
            If e.Shift AndAlso e.KeyCode <> Keys.Tab AndAlso SelectionAllowsRange() Then MoveTo(_row, _col, r, c) Else MoveTo(r, c, r, c)
        End Sub

        Private Sub MoveAcross(ByRef r As Integer, ByRef c As Integer)
            Dim nc = NextVisibleCol(c, 1)
            If nc = c Then
                r = NextVisibleRow(r, 1)
                c = NextVisibleCol(_cols.Fixed - 1, 1)
            Else
                c = nc
            End If
        End Sub

        Private Function NextVisibleRow(r As Integer, dir As Integer) As Integer
            Dim i = r + dir
            While i >= _rows.Fixed AndAlso i < _rows.Count
                If _rows(i).Visible Then Return i
                i += dir
            End While
            Return r
        End Function

        Private Function NextVisibleCol(c As Integer, dir As Integer) As Integer
            Dim i = c + dir
            While i >= _cols.Fixed AndAlso i < _cols.Count
                If _cols(i).Visible Then Return i
                i += dir
            End While
            Return c
        End Function

        Protected Overrides Sub OnKeyPress(e As KeyPressEventArgs)
            MyBase.OnKeyPress(e)
            If e.Handled OrElse Char.IsControl(e.KeyChar) OrElse e.KeyChar = " "c AndAlso _row >= 0 AndAlso _col >= 0 AndAlso TypeOf GetData(_row, _col) Is Boolean Then Return
            If _row >= _rows.Fixed AndAlso _col >= _cols.Fixed Then
                StartEditing(_row, _col, e.KeyChar.ToString())
                e.Handled = True
            End If
        End Sub

        ''' <summary>Deletes the selected rows (ListBox) or the cursor row, raising AfterDeleteRow.</summary>
        Private Sub DeleteSelectedRows()
            Dim victims = If(SelectionMode = SelectionModeEnum.ListBox, _rows.List.Where(Function(x) x._selected).ToList(), New List(Of Row))
            If victims.Count = 0 AndAlso _row >= _rows.Fixed Then victims.Add(_rows(_row))
            For Each v In victims
                Dim i = v.Index
                If i < _rows.Fixed OrElse v.IsNewRow Then Continue For
                _rows.Remove(i)
                ClampSelection()
                RaiseEvent AfterDeleteRow(Me, New RowColEventArgs(i, -1))
            Next
        End Sub
#End Region

#Region "Editing"
        ''' <summary>The control editing the current cell (Nothing when not editing). A handler of
        ''' StartEdit may set it to use its own control as the editor for that edit.</summary>
        Public Property Editor As Control
            Get
                Return _editor
            End Get
            Set(value As Control)
                _editor = value
                _ownEditor = False
            End Set
        End Property

        Private Function CanEdit(r As Integer, c As Integer) As Boolean
            Return AllowEditing AndAlso r >= _rows.Fixed AndAlso c >= _cols.Fixed AndAlso r < _rows.Count AndAlso c < _cols.Count AndAlso _cols(c).AllowEditing AndAlso _rows(r).AllowEditing AndAlso Not _rows(r).IsNode
        End Function

        Private Sub ToggleBool(r As Integer, c As Integer)
            Dim be As New RowColEventArgs(r, c)
            RaiseEvent BeforeEdit(Me, be)
            If be.Cancel Then Return
            Dim v = GetData(r, c)
            If Not AddNewRowIfTemplate(r) Then Return
            SetData(r, c, Not (v IsNot Nothing AndAlso CBool(v)))
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        ''' <summary>Opens an editor over the cell (BeforeEdit and StartEdit may cancel).</summary>
        Friend Function StartEditing(row As Integer, col As Integer, typed As String) As Boolean
            FinishEditing(False)
            If Not CanEdit(row, col) Then Return False
            If row <> _row OrElse col <> _col Then If Not MoveTo(row, col, row, col) Then Return False
            Dim e As New RowColEventArgs(row, col)
            RaiseEvent BeforeEdit(Me, e)
            If e.Cancel Then Return False
            _editor = Nothing
            e = New RowColEventArgs(row, col)
            RaiseEvent StartEdit(Me, e)
            If e.Cancel Then _editor = Nothing : Return False
            Dim list = _cols(col).ComboList
            If _editor Is Nothing Then
                _ownEditor = True
                If list.Contains("|") Then
                    If _comboEditor Is Nothing Then
                        _comboEditor = New ComboBox With {.Visible = False}
                        AddHandler _comboEditor.KeyDown, AddressOf Editor_KeyDown
                        AddHandler _comboEditor.Leave, Sub() FinishEditing(False)
                        Controls.Add(_comboEditor)
                    End If
                    _comboEditor.Items.Clear()
                    _comboEditor.Items.AddRange(list.Split("|"c).Where(Function(s) s <> "").ToArray())
                    _comboEditor.DropDownStyle = If(list.StartsWith("|"), ComboBoxStyle.DropDown, ComboBoxStyle.DropDownList)
                    _editor = _comboEditor
                Else
                    If _textEditor Is Nothing Then
                        _textEditor = New TextBox With {.Visible = False, .BorderStyle = Windows.Forms.BorderStyle.None}
                        AddHandler _textEditor.KeyDown, AddressOf Editor_KeyDown
                        AddHandler _textEditor.Leave, Sub() FinishEditing(False)
                        Controls.Add(_textEditor)
                    End If
                    _editor = _textEditor
                End If
            ElseIf _editor.Parent IsNot Me Then
                _externalEditorParent = _editor.Parent
                _editor.Parent = Me
                AddHandler _editor.KeyDown, AddressOf Editor_KeyDown
            End If
            _editRow = row : _editCol = col
            Dim rect = CellRect(row, col, row, col)
            _editor.Bounds = If(TypeOf _editor Is ComboBox, New Rectangle(rect.X, rect.Y, rect.Width, _editor.Height), Rectangle.Inflate(rect, -1, -1))
            _editor.Font = DisplayStyle(row, col, True).Font
            Dim text = If(typed, GetDataDisplay(row, col))
            If TypeOf _editor Is ComboBox AndAlso CType(_editor, ComboBox).DropDownStyle = ComboBoxStyle.DropDownList Then
                Dim cb = CType(_editor, ComboBox)
                cb.SelectedIndex = cb.FindStringExact(GetDataDisplay(row, col))
            Else
                _editor.Text = text
            End If
            _editor.Visible = True
            _editor.BringToFront()
            _editor.Focus()
            If TypeOf _editor Is TextBox Then CType(_editor, TextBox).SelectionStart = text.Length
            Return True
        End Function

        Private Sub Editor_KeyDown(sender As Object, e As KeyEventArgs)
            Select Case e.KeyCode
                Case Keys.Escape
                    FinishEditing(True) : Focus() : e.Handled = True
                Case Keys.Enter, Keys.Tab
                    If TypeOf sender Is ComboBox AndAlso CType(sender, ComboBox).DroppedDown AndAlso e.KeyCode = Keys.Enter Then Return
                    FinishEditing(False) : Focus()
                    OnKeyDown(New KeyEventArgs(e.KeyData))
                    e.Handled = True
                Case Keys.Up, Keys.Down
                    If TypeOf sender Is TextBox Then
                        FinishEditing(False) : Focus()
                        OnKeyDown(New KeyEventArgs(e.KeyData))
                        e.Handled = True
                    End If
            End Select
        End Sub

        ''' <summary>Ends an edit: stores the editor's text (unless cancelled) and raises AfterEdit.</summary>
        Friend Sub FinishEditing(cancel As Boolean)
            If _editRow < 0 OrElse _editor Is Nothing Then Return
            Dim ed = _editor, r = _editRow, c = _editCol
            _editRow = -1 : _editCol = -1
            Dim text = ed.Text
            ed.Visible = False
            If Not _ownEditor Then
                RemoveHandler ed.KeyDown, AddressOf Editor_KeyDown
                If _externalEditorParent IsNot Nothing Then ed.Parent = _externalEditorParent : _externalEditorParent = Nothing
            End If
            _editor = Nothing
            If cancel OrElse r >= _rows.Count OrElse c >= _cols.Count Then Return
            If text = GetDataDisplay(r, c) Then Return
            If Not AddNewRowIfTemplate(r) Then Return
            SetData(r, c, text)
            RaiseEvent AfterEdit(Me, New RowColEventArgs(r, c))
        End Sub

        ''' <summary>An edit in the new-row template turns it into a row (BeforeAddRow may cancel)
        ''' and puts a fresh template below it.</summary>
        Private Function AddNewRowIfTemplate(r As Integer) As Boolean
            If Not _rows(r).IsNewRow Then Return True
            Dim e As New RowColEventArgs(r, -1)
            _rows(r).IsNewRow = False
            RaiseEvent BeforeAddRow(Me, e)
            If e.Cancel Then _rows(r).IsNewRow = True : Return False
            Dim t = _rows.NewItem()
            t.IsNewRow = True
            _rows.List.Add(t)
            Dirty(True)
            RaiseEvent AfterAddRow(Me, New RowColEventArgs(r, -1))
            Return True
        End Function
#End Region

    End Class

End Namespace
