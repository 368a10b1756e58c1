' Stands in for ComponentOne C1FlexGrid: the grid control C1.Win.C1FlexGrid.C1FlexGrid.
' It draws its own cells, keeps rows, columns, data, styles, selection, subtotals, sorting,
' editing, LoadGrid/SaveGrid (GridFile.vb), SaveExcel and printing (GridPrinter.vb).
'
' ColumnInfo (designer property, also read from .resx entries "grid.ColumnInfo"):
'   "<cols>,<fixedCols>,0,0,0,<defaultColWidth>,Columns:" followed by one entry per column
'   that differs from the default, entries separated by a tab: <index>{Key:Value;Key:Value;}
'   Keys: Name (the column key), Caption, Width, Visible, AllowEditing, AllowMerging, AllowSorting,
'   DataType, Format, ComboList, TextAlign, and Style; text values are quoted "...",
'   a quote inside doubled; Style holds a style text such as
'   "Format:""N2"";DataType:System.Decimal;TextAlign:RightCenter;".
'   Example: 3,1,0,0,0,85,Columns:0{Width:17;}<TAB>1{Name:"sum";Caption:"Bedrag";
'   Style:"Format:""N2"";DataType:System.Decimal;TextAlign:RightCenter;";}<TAB>2{Name:"method";}
' StyleInfo: entries "<StyleName>{Key:Value;...}" separated by tabs or line breaks; keys as
'   in CellStyle.vb (BackColor, ForeColor, Font, TextAlign, Format, DataType, WordWrap). A name
'   that is not a built-in style (Normal, Alternate, Fixed, Highlight, Focus, Subtotal0-5)
'   creates that style, e.g. "CustomStyle1{BackColor:LightYellow;}".
' See FORMAT.txt beside this file.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _rows As RowCollection
        Private ReadOnly _cols As ColumnCollection
        Private ReadOnly _styles As CellStyleCollection
        Private ReadOnly _tree As GridTree
        Private _row As Integer = -1, _col As Integer = -1, _rowSel As Integer = -1, _colSel As Integer = -1
        Private _redraw As Boolean = True
        Private _allowAddNew As Boolean
        Private _visualStyle As VisualStyle = VisualStyle.Custom
        Private _styleInfo As String = ""

        Public Event AfterEdit(sender As Object, e As RowColEventArgs)
        Public Event BeforeEdit(sender As Object, e As RowColEventArgs)
        Public Event StartEdit(sender As Object, e As RowColEventArgs)
        Public Event CellButtonClick(sender As Object, e As RowColEventArgs)
        Public Event BeforeRowColChange(sender As Object, e As RangeEventArgs)
        Public Event AfterRowColChange(sender As Object, e As RangeEventArgs)
        Public Event SelChange(sender As Object, e As EventArgs)
        Public Event AfterSelChange(sender As Object, e As RangeEventArgs)
        Public Event AfterResizeRow(sender As Object, e As RowColEventArgs)
        Public Event AfterResizeColumn(sender As Object, e As RowColEventArgs)
        Public Event AfterDragRow(sender As Object, e As DragRowColEventArgs)
        Public Event AfterDragColumn(sender As Object, e As DragRowColEventArgs)
        Public Event AfterSort(sender As Object, e As SortColEventArgs)
        Public Event BeforeAddRow(sender As Object, e As RowColEventArgs)
        Public Event AfterAddRow(sender As Object, e As RowColEventArgs)
        Public Event AfterDeleteRow(sender As Object, e As RowColEventArgs)
        Public Event OwnerDrawCell(sender As Object, e As OwnerDrawCellEventArgs)
        Public Event MouseEnterCell(sender As Object, e As RowColEventArgs)

        Public Sub New()
            _styles = New CellStyleCollection(Me)
            _rows = New RowCollection(Me)
            _cols = New ColumnCollection(Me)
            _tree = New GridTree(Me)
            _rows.Count = 50
            _cols.Count = 10
            _row = 1 : _rowSel = 1 : _col = 1 : _colSel = 1
            SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.Selectable, True)
            BackColor = SystemColors.Window
            InitView()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

#Region "Settings"
        Public ReadOnly Property Rows As RowCollection
            Get
                Return _rows
            End Get
        End Property

        Public ReadOnly Property Cols As ColumnCollection
            Get
                Return _cols
            End Get
        End Property

        Public ReadOnly Property Styles As CellStyleCollection
            Get
                Return _styles
            End Get
        End Property

        Public ReadOnly Property Tree As GridTree
            Get
                Return _tree
            End Get
        End Property

        Public Property AllowEditing As Boolean = True
        Public Property AllowDelete As Boolean
        Public Property AllowDragging As AllowDraggingEnum = AllowDraggingEnum.Columns
        Public Property AllowSorting As AllowSortingEnum = AllowSortingEnum.SingleColumn
        Public Property AllowResizing As AllowResizingEnum = AllowResizingEnum.Columns
        Public Property SubtotalPosition As SubtotalPositionEnum = SubtotalPositionEnum.AboveData
        Public Property KeyActionTab As KeyActionEnum = KeyActionEnum.None
        Public Property KeyActionEnter As KeyActionEnum = KeyActionEnum.MoveDown
        Public Property ShowCellLabels As Boolean
        Public Property ShowSort As Boolean = True
        Public Property EditOptions As EditFlags
        Public Property ScrollOptions As ScrollFlags
        Public Property AutoResize As Boolean
        Public Property BorderStyle As Util.BaseControls.BorderStyleEnum = Util.BaseControls.BorderStyleEnum.Fixed3D
        Public Property ScrollBars As ScrollBars = ScrollBars.Both

        Public Property AllowMerging As AllowMergingEnum
        Public Property SelectionMode As SelectionModeEnum
        Public Property ExtendLastCol As Boolean
        Public Property ShowCursor As Boolean
        Public Property FocusRect As FocusRectEnum = FocusRectEnum.Heavy
        Public Property HighLight As HighLightEnum = HighLightEnum.Always
        Public Property DrawMode As DrawModeEnum
        Public Property VisualStyle As VisualStyle
            Get
                Return _visualStyle
            End Get
            Set(value As VisualStyle)
                _visualStyle = value
                _styles.ApplyVisualStyle(value)
                Dirty(False)
            End Set
        End Property

        Public Property StyleInfo As String
            Get
                Return _styleInfo
            End Get
            Set(value As String)
                _styleInfo = If(value, "")
                _styles.Parse(_styleInfo)
                Dirty(False)
            End Set
        End Property

        ''' <summary>While False the grid is not repainted (set True to repaint once).</summary>
        Public Property Redraw As Boolean
            Get
                Return _redraw
            End Get
            Set(value As Boolean)
                _redraw = value
                If value Then Dirty(True)
            End Set
        End Property

        ''' <summary>With AllowAddNew a new-row template is kept as the last row; typing in it
        ''' adds a row (BeforeAddRow, AfterAddRow).</summary>
        Public Property AllowAddNew As Boolean
            Get
                Return _allowAddNew
            End Get
            Set(value As Boolean)
                If value = _allowAddNew Then Return
                _allowAddNew = value
                If value Then
                    Dim r = _rows.NewItem()
                    r.IsNewRow = True
                    _rows.List.Add(r)
                Else
                    _rows.List.RemoveAll(Function(r) r.IsNewRow)
                End If
                ClampSelection()
                Dirty(True)
            End Set
        End Property

        Private _columnInfo As String = ""

        ''' <summary>Column layout in the text form described at the top of this file; setting it
        ''' sets the columns.</summary>
        Public Property ColumnInfo As String
            Get
                Return _columnInfo
            End Get
            Set(value As String)
                _columnInfo = If(value, "")
                ApplyColumnInfo(_columnInfo)
            End Set
        End Property

        Private Sub ApplyColumnInfo(value As String)
            Dim p = value.IndexOf("Columns:", StringComparison.Ordinal)
            Dim head = If(p < 0, value, value.Substring(0, p)).Split(","c)
            Dim n As Integer
            If head.Length > 0 AndAlso Integer.TryParse(head(0), n) Then _cols.Count = n
            If head.Length > 1 AndAlso Integer.TryParse(head(1), n) Then _cols.Fixed = n
            If head.Length > 5 AndAlso Integer.TryParse(head(5), n) Then _cols.DefaultSize = n
            If p < 0 Then Return
            Dim rest = value.Substring(p + 8)
            ' Entries: <index>{...}; braces inside quoted values are skipped.
            Dim i = 0
            While i < rest.Length
                Dim b = rest.IndexOf("{"c, i)
                If b < 0 Then Exit While
                Dim idx As Integer
                If Not Integer.TryParse(rest.Substring(i, b - i).Trim(), idx) Then Exit While
                Dim j = b + 1, inQuote = False
                While j < rest.Length AndAlso (inQuote OrElse rest(j) <> "}"c)
                    If rest(j) = """"c Then inQuote = Not inQuote
                    j += 1
                End While
                If idx >= 0 AndAlso idx < _cols.Count Then ApplyColumnEntry(_cols(idx), rest.Substring(b + 1, j - b - 1))
                i = j + 1
            End While
        End Sub

        Private Sub ApplyColumnEntry(c As Column, body As String)
            For Each kv In CellStyle.SplitPairs(body, ";"c)
                Dim v = kv.Value
                Select Case kv.Key.ToLowerInvariant()
                    Case "name" : c.Name = v
                    Case "caption" : c.Caption = v
                    Case "width" : c.Width = CInt(v)
                    Case "visible" : c.Visible = Boolean.Parse(v)
                    Case "allowediting" : c.AllowEditing = Boolean.Parse(v)
                    Case "allowmerging" : c.AllowMerging = Boolean.Parse(v)
                    Case "datatype" : c.DataType = CellStyle.ParseType(v)
                    Case "format" : c.Format = v
                    Case "combolist" : c.ComboList = v
                    Case "textalign" : c.TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), v, True), TextAlignEnum)
                    Case "style"
                        Dim s = c.Style
                        s.ParseString(v)
                        ' Format, DataType and TextAlign of a column style belong to the column.
                        If s._format IsNot Nothing Then c.Format = s._format : s._format = Nothing
                        If s._dataType IsNot Nothing Then c.DataType = s._dataType : s._dataType = Nothing
                        If s._align.HasValue Then c.TextAlign = s._align.Value : s._align = Nothing
                End Select
            Next
        End Sub
#End Region

#Region "Cell data"
        Private Function ColIndex(colName As String) As Integer
            Dim i = _cols.IndexOf(colName)
            If i < 0 Then Throw New ArgumentException("Column '" & colName & "' not found.")
            Return i
        End Function

        Default Public Property Item(row As Integer, col As Integer) As Object
            Get
                Return GetData(row, col)
            End Get
            Set(value As Object)
                SetData(row, col, value)
            End Set
        End Property

        Default Public Property Item(row As Integer, colName As String) As Object
            Get
                Return GetData(row, colName)
            End Get
            Set(value As Object)
                SetData(row, colName, value)
            End Set
        End Property

        Public Function GetData(row As Integer, col As Integer) As Object
            Return _rows(row).GetCell(_cols(col))
        End Function

        Public Function GetData(row As Integer, colName As String) As Object
            Return GetData(row, ColIndex(colName))
        End Function

        ''' <summary>Stores a value, converted to the column's DataType where it converts (an
        ''' empty text becomes Nothing); a value that does not convert is kept as given.</summary>
        Public Function SetData(row As Integer, col As Integer, value As Object) As Boolean
            Dim c = _cols(col)
            Dim t = If(_rows(row).DataType, c.DataType)
            If row < _rows.Fixed Then t = Nothing
            If TypeOf value Is DBNull Then value = Nothing
            If t IsNot Nothing AndAlso value IsNot Nothing AndAlso Not t.IsInstanceOfType(value) AndAlso t IsNot GetType(Object) Then
                value = Coerce(value, t)
            End If
            _rows(row).SetCell(c, value)
            Dirty(False)
            Return True
        End Function

        Public Function SetData(row As Integer, colName As String, value As Object) As Boolean
            Return SetData(row, ColIndex(colName), value)
        End Function

        Friend Shared Function Coerce(value As Object, t As Type) As Object
            Dim u = If(Nullable.GetUnderlyingType(t), t)
            If TypeOf value Is String AndAlso u IsNot GetType(String) Then
                Dim s = CStr(value).Trim()
                If s = "" Then Return Nothing
                If u Is GetType(Boolean) Then
                    If s = "1" OrElse s = "-1" Then Return True
                    If s = "0" Then Return False
                End If
            End If
            Try
                If u.IsEnum Then Return [Enum].ToObject(u, value)
                Return Convert.ChangeType(value, u, CultureInfo.CurrentCulture)
            Catch ex As Exception When TypeOf ex Is FormatException OrElse TypeOf ex Is InvalidCastException OrElse TypeOf ex Is OverflowException OrElse TypeOf ex Is ArgumentException
                Return value
            End Try
        End Function

        ''' <summary>The cell's text as shown: formatted with the cell, row or column Format.</summary>
        Public Function GetDataDisplay(row As Integer, col As Integer) As String
            Dim v = GetData(row, col)
            If v Is Nothing Then Return ""
            Dim fmt = ""
            Dim cs = GetCellStyle(row, col)
            If cs IsNot Nothing Then fmt = cs.Format
            If fmt = "" AndAlso _rows(row).StyleOrNothing IsNot Nothing Then fmt = _rows(row).Style.Format
            If fmt = "" AndAlso row >= _rows.Fixed Then fmt = _cols(col).Format
            If fmt = "" Then fmt = _rows(row).Format
            If fmt <> "" AndAlso TypeOf v Is IFormattable Then
                Try
                    Return CType(v, IFormattable).ToString(fmt, CultureInfo.CurrentCulture)
                Catch ex As FormatException
                End Try
            End If
            If TypeOf v Is Date AndAlso CDate(v).TimeOfDay = TimeSpan.Zero Then Return CDate(v).ToShortDateString()
            Return v.ToString()
        End Function

        Public Function GetDataDisplay(row As Integer, colName As String) As String
            Return GetDataDisplay(row, ColIndex(colName))
        End Function

        Public Sub SetCellStyle(row As Integer, col As Integer, style As CellStyle)
            Dim r = _rows(row)
            If r.CellStyles Is Nothing Then r.CellStyles = New Dictionary(Of Column, CellStyle)
            If style Is Nothing Then r.CellStyles.Remove(_cols(col)) Else r.CellStyles(_cols(col)) = style
            Dirty(False)
        End Sub

        Public Sub SetCellStyle(row As Integer, col As Integer, styleName As String)
            SetCellStyle(row, col, _styles(styleName))
        End Sub

        ''' <summary>The style set on the cell, or Nothing.</summary>
        Public Function GetCellStyle(row As Integer, col As Integer) As CellStyle
            Dim s As CellStyle = Nothing
            Dim r = _rows(row)
            If r.CellStyles IsNot Nothing Then r.CellStyles.TryGetValue(_cols(col), s)
            Return s
        End Function

        Public Sub SetCellImage(row As Integer, col As Integer, image As Image)
            Dim r = _rows(row)
            If r.Images Is Nothing Then r.Images = New Dictionary(Of Column, Image)
            If image Is Nothing Then r.Images.Remove(_cols(col)) Else r.Images(_cols(col)) = image
            Dirty(False)
        End Sub

        Friend Function GetCellImage(row As Integer, col As Integer) As Image
            Dim img As Image = Nothing
            Dim r = _rows(row)
            If r.Images IsNot Nothing Then r.Images.TryGetValue(_cols(col), img)
            Return img
        End Function

        Public Sub SetUserData(row As Integer, col As Integer, data As Object)
            Dim r = _rows(row)
            If r.CellUserData Is Nothing Then r.CellUserData = New Dictionary(Of Column, Object)
            r.CellUserData(_cols(col)) = data
        End Sub

        Public Function GetCellRange(row As Integer, col As Integer) As CellRange
            Return New CellRange(Me, row, col, row, col)
        End Function

        Public Function GetCellRange(row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer) As CellRange
            Return New CellRange(Me, row1, col1, row2, col2)
        End Function

        ''' <summary>Adds a row (before the new-row template) filled from tab-separated text,
        ''' starting at column 0; with an index the row is inserted there.</summary>
        Public Function AddItem(text As String) As Row
            Dim r = _rows.Add()
            FillRow(r.Index, text)
            Return r
        End Function

        Public Function AddItem(text As String, index As Integer) As Row
            Dim r = _rows.Insert(index)
            FillRow(index, text)
            Return r
        End Function

        Private Sub FillRow(row As Integer, text As String)
            Dim parts = If(text, "").Split(ControlChars.Tab)
            For c = 0 To Math.Min(parts.Length, _cols.Count) - 1
                SetData(row, c, If(parts(c) = "", Nothing, parts(c)))
            Next
        End Sub

        Public Sub RemoveItem(index As Integer)
            _rows.Remove(index)
            ClampSelection()
        End Sub

        Public Sub Clear()
            Clear(ClearFlags.All)
        End Sub

        Public Sub Clear(flags As ClearFlags)
            Clear(flags, 0, 0, _rows.Count - 1, _cols.Count - 1)
        End Sub

        Public Sub Clear(flags As ClearFlags, row As Integer, col As Integer)
            Clear(flags, row, col, row, col)
        End Sub

        Public Sub Clear(flags As ClearFlags, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            For r = Math.Max(row1, 0) To Math.Min(row2, _rows.Count - 1)
                Dim rw = _rows(r)
                For c = Math.Max(col1, 0) To Math.Min(col2, _cols.Count - 1)
                    Dim cl = _cols(c)
                    If (flags And ClearFlags.Content) <> 0 Then
                        If rw.Data IsNot Nothing Then rw.Data.Remove(cl)
                        If rw.Images IsNot Nothing Then rw.Images.Remove(cl)
                        If rw.CellUserData IsNot Nothing Then rw.CellUserData.Remove(cl)
                    End If
                    If (flags And ClearFlags.Style) <> 0 AndAlso rw.CellStyles IsNot Nothing Then rw.CellStyles.Remove(cl)
                Next
            Next
            Dirty(False)
        End Sub
#End Region

#Region "Selection"
        ''' <summary>The cursor row (-1 for none). Setting it raises the selection events.</summary>
        Public Property Row As Integer
            Get
                Return _row
            End Get
            Set(value As Integer)
                MoveTo(value, _col, value, _col)
            End Set
        End Property

        Public Property Col As Integer
            Get
                Return _col
            End Get
            Set(value As Integer)
                MoveTo(_row, value, _row, value)
            End Set
        End Property

        Public Property RowSel As Integer
            Get
                Return _rowSel
            End Get
            Set(value As Integer)
                MoveTo(_row, _col, value, _colSel)
            End Set
        End Property

        Public Property ColSel As Integer
            Get
                Return _colSel
            End Get
            Set(value As Integer)
                MoveTo(_row, _col, _rowSel, value)
            End Set
        End Property

        Friend ReadOnly Property Selection As CellRange
            Get
                Return New CellRange(Me, _row, _col, _rowSel, _colSel)
            End Get
        End Property

        Public Sub [Select](row As Integer, col As Integer)
            MoveTo(row, col, row, col)
        End Sub

        Public Sub [Select](row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            MoveTo(row1, col1, row2, col2)
        End Sub

        ''' <summary>Moves the cursor and selection, raising BeforeRowColChange (which may cancel),
        ''' AfterRowColChange, SelChange and AfterSelChange. Returns False when cancelled.</summary>
        Friend Function MoveTo(row As Integer, col As Integer, rowSel As Integer, colSel As Integer) As Boolean
            row = Math.Max(-1, Math.Min(row, _rows.Count - 1)) : rowSel = Math.Max(-1, Math.Min(rowSel, _rows.Count - 1))
            col = Math.Max(-1, Math.Min(col, _cols.Count - 1)) : colSel = Math.Max(-1, Math.Min(colSel, _cols.Count - 1))
            If row = _row AndAlso col = _col AndAlso rowSel = _rowSel AndAlso colSel = _colSel Then Return True
            Dim oldRange = Selection
            Dim newRange = New CellRange(Me, row, col, rowSel, colSel)
            Dim cellChanged = row <> _row OrElse col <> _col
            If cellChanged Then
                FinishEditing(False)
                Dim be As New RangeEventArgs(oldRange, newRange)
                RaiseEvent BeforeRowColChange(Me, be)
                If be.Cancel Then Return False
            End If
            _row = row : _col = col : _rowSel = rowSel : _colSel = colSel
            If _row >= 0 AndAlso _col >= 0 Then EnsureVisible(_rowSel, _colSel)
            Dirty(False)
            If cellChanged Then RaiseEvent AfterRowColChange(Me, New RangeEventArgs(oldRange, newRange))
            RaiseEvent SelChange(Me, EventArgs.Empty)
            RaiseEvent AfterSelChange(Me, New RangeEventArgs(oldRange, newRange))
            Return True
        End Function

        ''' <summary>Keeps the cursor inside the grid after rows or columns went away (no events).</summary>
        Friend Sub ClampSelection()
            Dim fix = Function(v As Integer, count As Integer, fixedCount As Integer) If(v >= count, If(count - 1 < fixedCount, -1, count - 1), v)
            _row = fix(_row, _rows.Count, _rows.Fixed) : _rowSel = fix(_rowSel, _rows.Count, _rows.Fixed)
            _col = fix(_col, _cols.Count, _cols.Fixed) : _colSel = fix(_colSel, _cols.Count, _cols.Fixed)
        End Sub
#End Region

#Region "Subtotals and sorting"
        ''' <summary>Removes all subtotal rows.</summary>
        Public Sub Subtotal(aggregate As AggregateEnum)
            If aggregate = AggregateEnum.Clear Then
                _rows.List.RemoveAll(Function(r) r.IsNode)
                ClampSelection()
                Dirty(True)
            End If
        End Sub

        Public Sub Subtotal(aggregate As AggregateEnum, level As Integer, groupOn As String, totalOn As String, caption As String)
            Subtotal(aggregate, level, If(groupOn = "", -1, ColIndex(groupOn)), ColIndex(totalOn), caption)
        End Sub

        Public Sub Subtotal(aggregate As AggregateEnum, level As Integer, groupOn As Integer, totalOn As String, caption As String)
            Subtotal(aggregate, level, groupOn, ColIndex(totalOn), caption)
        End Sub

        ''' <summary>Adds (or fills in) a subtotal row of the given level for every group of
        ''' data rows: a group ends where any column from the first scrollable one up to groupOn
        ''' changes (groupOn -1: the whole grid is one group). The aggregate of column totalOn is
        ''' put in the subtotal row, and caption (with {0} replaced by the group value) in column
        ''' groupOn, or in the first scrollable column for a grand total. Rows go below or above
        ''' their group after SubtotalPosition.</summary>
        Public Sub Subtotal(aggregate As AggregateEnum, level As Integer, groupOn As Integer, totalOn As Integer, caption As String)
            If aggregate = AggregateEnum.Clear Then Subtotal(aggregate) : Return
            Dim below = SubtotalPosition = SubtotalPositionEnum.BelowData
            ' Data rows (not nodes, not the new-row template), in order, cut into groups.
            Dim groups As New List(Of List(Of Row))
            Dim current As List(Of Row) = Nothing
            Dim prevKey As String = Nothing
            For i = _rows.Fixed To _rows.Count - 1
                Dim r = _rows(i)
                If r.IsNode OrElse r.IsNewRow Then Continue For
                Dim key = ""
                For c = _cols.Fixed To groupOn
                    key &= GetDataDisplay(i, c) & ChrW(1)
                Next
                If current Is Nothing OrElse key <> prevKey Then
                    current = New List(Of Row)
                    groups.Add(current)
                End If
                current.Add(r)
                prevKey = key
            Next
            Dim totalCol = _cols(totalOn)
            For Each g In groups
                Dim sum As Decimal = 0, count = 0
                For Each r In g
                    Dim v = r.GetCell(totalCol)
                    If v IsNot Nothing AndAlso IsNumeric(v) Then sum += CDec(v) : count += 1
                Next
                Dim node = FindOrAddNode(g, level, below, groupOn < 0)
                ' Only Average is handled separately in this stub; every other aggregate, Count,
                ' Max and Min included, writes the sum. C1FlexGrid computes the aggregate that is
                ' named.
                Dim value As Object = If(aggregate = AggregateEnum.Average, If(count = 0, 0D, sum / count), sum)
                node.SetCell(totalCol, If(totalCol.DataType IsNot Nothing, Coerce(value, totalCol.DataType), value))
                Dim capCol = If(groupOn >= 0, _cols(groupOn), _cols(Math.Min(_cols.Fixed, _cols.Count - 1)))
                If capCol IsNot totalCol AndAlso caption IsNot Nothing Then
                    Dim groupValue = If(groupOn >= 0, GetDataDisplay(g(0).Index, groupOn), "")
                    node.SetCell(capCol, caption.Replace("{0}", groupValue))
                End If
            Next
            Dirty(True)
        End Sub

        ''' <summary>The subtotal row of this level next to the group, made when missing. Below:
        ''' after the group's last row, past deeper-level nodes; above: before its first row,
        ''' past deeper-level nodes.</summary>
        Private Function FindOrAddNode(group As List(Of Row), level As Integer, below As Boolean, grandTotal As Boolean) As Row
            Dim stepDir = If(below, 1, -1)
            Dim i = If(below, group(group.Count - 1).Index + 1, group(0).Index - 1)
            While i >= _rows.Fixed AndAlso i < _rows.Count AndAlso _rows(i).IsNode
                If _rows(i).NodeLevel = level AndAlso _rows(i).GrandTotal = grandTotal Then Return _rows(i)
                If _rows(i).NodeLevel < level Then Exit While
                i += stepDir
            End While
            Dim node = _rows.NewItem()
            node.NodeLevel = level
            node.GrandTotal = grandTotal
            node.Style = NodeStyle(level, grandTotal)
            _rows.List.Insert(If(below, i, i + 1), node)
            Return node
        End Function

        ''' <summary>Grand totals (no group column) take GrandTotal, others Subtotal0-5 by level.</summary>
        Friend Function NodeStyle(level As Integer, grandTotal As Boolean) As CellStyle
            If grandTotal Then Return _styles(CellStyleEnum.GrandTotal)
            Return _styles(CType(CellStyleEnum.Subtotal0 + Math.Min(Math.Max(level, 0), 5), CellStyleEnum))
        End Function

        Public Sub Sort(flags As SortFlags, col As Integer)
            Sort(flags, col, col)
        End Sub

        ''' <summary>Sorts the scrollable rows (the new-row template stays last) on the columns
        ''' col1 to col2: numbers and dates by value, text case-insensitively, empty first.</summary>
        Public Sub Sort(flags As SortFlags, col1 As Integer, col2 As Integer)
            FinishEditing(False)
            Dim first = _rows.Fixed
            Dim tmpl = _rows.List.Where(Function(r) r.IsNewRow).ToList()
            Dim body = _rows.List.Skip(first).Where(Function(r) Not r.IsNewRow).ToList()
            Dim cols = Enumerable.Range(Math.Min(col1, col2), Math.Abs(col2 - col1) + 1).Select(Function(c) _cols(c)).ToList()
            ' Of the flags, only Descending is read in this stub. IgnoreCase, AsDisplayed and
            ' UseColSort make no difference, and text always compares case-insensitively;
            ' C1FlexGrid applies each of these flags.
            Dim sign = If((flags And SortFlags.Descending) <> 0, -1, 1)
            Dim keyed = body.Select(Function(r, n) New With {.Row = r, .N = n}).ToList()
            keyed.Sort(Function(a, b)
                           For Each c In cols
                               Dim d = CompareValues(a.Row.GetCell(c), b.Row.GetCell(c))
                               If d <> 0 Then Return d * sign
                           Next
                           Return a.N.CompareTo(b.N)
                       End Function)
            _rows.List.RemoveRange(first, _rows.List.Count - first)
            _rows.List.AddRange(keyed.Select(Function(k) k.Row))
            _rows.List.AddRange(tmpl)
            Dirty(True)
        End Sub

        Private Shared Function CompareValues(a As Object, b As Object) As Integer
            If a Is Nothing OrElse b Is Nothing Then Return If(a Is Nothing, 0, 1) - If(b Is Nothing, 0, 1)
            If TypeOf a Is Date AndAlso TypeOf b Is Date Then Return CDate(a).CompareTo(CDate(b))
            If TypeOf a IsNot String AndAlso TypeOf b IsNot String AndAlso IsNumeric(a) AndAlso IsNumeric(b) Then Return CDec(a).CompareTo(CDec(b))
            Return String.Compare(a.ToString(), b.ToString(), StringComparison.CurrentCultureIgnoreCase)
        End Function
#End Region

#Region "Sizing"
        Public Sub AutoSizeCols()
            AutoSizeCols(0)
        End Sub

        ''' <summary>Gives every visible column the width of its widest text plus extraSpace.</summary>
        Public Sub AutoSizeCols(extraSpace As Integer)
            For c = 0 To _cols.Count - 1
                If _cols(c).Visible Then AutoSizeCol(c, extraSpace)
            Next
        End Sub

        Public Sub AutoSizeCol(col As Integer)
            AutoSizeCol(col, 0)
        End Sub

        Private Sub AutoSizeCol(col As Integer, extraSpace As Integer)
            Dim w = 0
            Using g = CreateGraphics()
                For r = 0 To _rows.Count - 1
                    If Not _rows(r).Visible Then Continue For
                    Dim t = GetDataDisplay(r, col)
                    Dim img = GetCellImage(r, col)
                    Dim tw = If(t = "", 0, CInt(Math.Ceiling(g.MeasureString(t, CellFont(r, col)).Width)))
                    If img IsNot Nothing Then tw += img.Width + 2
                    w = Math.Max(w, tw)
                Next
            End Using
            If w > 0 Then _cols(col).Width = w + 6 + extraSpace
        End Sub

        ''' <summary>Makes every row tall enough for its texts (multi-line texts grow a row).</summary>
        Public Sub AutoSizeRows()
            Using g = CreateGraphics()
                For r = 0 To _rows.Count - 1
                    Dim h = _rows.DefaultSize
                    For c = 0 To _cols.Count - 1
                        If Not _cols(c).Visible Then Continue For
                        Dim t = GetDataDisplay(r, c)
                        If t = "" OrElse Not (t.Contains(vbLf) OrElse t.Contains(vbCr) OrElse DisplayStyle(r, c, True).WordWrap) Then Continue For
                        Dim sz = g.MeasureString(t, CellFont(r, c), Math.Max(ColWidth(c) - 4, 1))
                        h = Math.Max(h, CInt(Math.Ceiling(sz.Height)) + 4)
                    Next
                    _rows(r)._size = If(h = _rows.DefaultSize, -1, h)
                Next
            End Using
            Dirty(True)
        End Sub

        Private Function CellFont(r As Integer, c As Integer) As Font
            Dim s = GetCellStyle(r, c)
            If s IsNot Nothing AndAlso s._font IsNot Nothing Then Return s._font
            If _rows(r).StyleOrNothing IsNot Nothing AndAlso _rows(r).Style._font IsNot Nothing Then Return _rows(r).Style._font
            If _cols(c).StyleOrNothing IsNot Nothing AndAlso _cols(c).Style._font IsNot Nothing Then Return _cols(c).Style._font
            Return If(r < _rows.Fixed, _styles(CellStyleEnum.Fixed).Font, _styles.Normal.Font)
        End Function
#End Region

    End Class

End Namespace
