' Stands in for ComponentOne C1FlexGrid: rows, columns, their collections, cell ranges and the
' outline tree settings. Cell data, cell styles, images and user data live in the Row, keyed by
' the Column object, so inserting, removing and moving rows or columns carries them along.
Namespace C1.Win.C1FlexGrid

    Public MustInherit Class RowCol
        Friend Grid As C1FlexGrid
        Private _visible As Boolean = True
        Private _style As CellStyle
        Friend _size As Integer = -1
        Private _textAlign As TextAlignEnum?
        Public UserData As Object

        Public Property Visible As Boolean
            Get
                Return _visible
            End Get
            Set(value As Boolean)
                _visible = value : Grid.Dirty(True)
            End Set
        End Property

        Public Property AllowEditing As Boolean = True

        Public Property AllowMerging As Boolean

        ''' <summary>The style of the whole row or column (Nothing until set or read).</summary>
        Public Property Style As CellStyle
            Get
                ' Reading Style here creates, stores and returns a new style based on Normal when
                ' none is set, so it never gives Nothing in this stub; in C1FlexGrid, Style stays
                ' Nothing until a custom style is assigned, and StyleNew is the member that
                ' creates one on demand.
                If _style Is Nothing Then _style = New CellStyle(Grid, "", Grid.Styles.Normal)
                Return _style
            End Get
            Set(value As CellStyle)
                _style = value : Grid.Dirty(False)
            End Set
        End Property

        Friend ReadOnly Property StyleOrNothing As CellStyle
            Get
                Return _style
            End Get
        End Property

        ''' <summary>Values put into this row's or column's cells are converted to this type.</summary>
        Public Property DataType As Type

        Public Property Format As String = ""

        Public Property TextAlign As TextAlignEnum
            Get
                Return If(_textAlign, TextAlignEnum.GeneralCenter)
            End Get
            Set(value As TextAlignEnum)
                _textAlign = value : Grid.Dirty(False)
            End Set
        End Property

        Friend ReadOnly Property TextAlignSet As TextAlignEnum?
            Get
                Return _textAlign
            End Get
        End Property

        ''' <summary>"a|b|c": drop-down list; "|a|b": editable list; "...": a cell button that
        ''' raises CellButtonClick.</summary>
        Public Property ComboList As String = ""

        Public MustOverride ReadOnly Property Index As Integer
    End Class

    Public Class Row
        Inherits RowCol
        Friend Data As Dictionary(Of Column, Object)
        Friend CellStyles As Dictionary(Of Column, CellStyle)
        Friend Images As Dictionary(Of Column, Image)
        Friend CellUserData As Dictionary(Of Column, Object)
        Friend _selected As Boolean
        Friend NodeLevel As Integer = -1
        Friend GrandTotal As Boolean
        Friend IsNewRow As Boolean

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return Grid.Rows.IndexOf(Me)
            End Get
        End Property

        ''' <summary>Height in pixels, -1 for the default (Rows.DefaultSize).</summary>
        Public Property Height As Integer
            Get
                Return _size
            End Get
            Set(value As Integer)
                _size = value : Grid.Dirty(True)
            End Set
        End Property

        Friend ReadOnly Property HeightDisplay As Integer
            Get
                Return If(_size < 0, Grid.Rows.DefaultSize, _size)
            End Get
        End Property

        ''' <summary>True for subtotal (outline node) rows.</summary>
        Public ReadOnly Property IsNode As Boolean
            Get
                Return NodeLevel >= 0
            End Get
        End Property

        Public Property Selected As Boolean
            Get
                If Grid.SelectionMode = SelectionModeEnum.ListBox Then Return _selected
                If Grid.SelectionMode = SelectionModeEnum.Row OrElse Grid.SelectionMode = SelectionModeEnum.RowRange Then
                    Dim i = Index
                    Return i >= Math.Min(Grid.Row, Grid.RowSel) AndAlso i <= Math.Max(Grid.Row, Grid.RowSel) AndAlso Grid.Row >= 0
                End If
                Return False
            End Get
            Set(value As Boolean)
                _selected = value : Grid.Dirty(False)
            End Set
        End Property

        Default Public Property Item(col As Integer) As Object
            Get
                Return Grid.GetData(Index, col)
            End Get
            Set(value As Object)
                Grid.SetData(Index, col, value)
            End Set
        End Property

        Default Public Property Item(colName As String) As Object
            Get
                Return Grid.GetData(Index, colName)
            End Get
            Set(value As Object)
                Grid.SetData(Index, colName, value)
            End Set
        End Property

        Friend Function GetCell(c As Column) As Object
            Dim v As Object = Nothing
            If Data IsNot Nothing Then Data.TryGetValue(c, v)
            Return v
        End Function

        Friend Sub SetCell(c As Column, v As Object)
            If Data Is Nothing Then Data = New Dictionary(Of Column, Object)
            If v Is Nothing Then Data.Remove(c) Else Data(c) = v
        End Sub
    End Class

    Public Class Column
        Inherits RowCol
        Private _name As String = ""
        Private _caption As String = ""
        Private _textAlignFixed As TextAlignEnum?

        Friend Sub New(grid As C1FlexGrid)
            Me.Grid = grid
        End Sub

        Public Overrides ReadOnly Property Index As Integer
            Get
                Return Grid.Cols.IndexOf(Me)
            End Get
        End Property

        ''' <summary>The column key used by Cols(name), Item(row, name) and the like.</summary>
        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = If(value, "")
            End Set
        End Property

        ''' <summary>The text of the column in the first fixed row.</summary>
        Public Property Caption As String
            Get
                If Grid.Rows.Fixed > 0 AndAlso Grid.Rows.Count > 0 Then Return If(Grid.Rows(0).GetCell(Me), "").ToString()
                Return _caption
            End Get
            Set(value As String)
                _caption = If(value, "")
                If Grid.Rows.Fixed > 0 AndAlso Grid.Rows.Count > 0 Then Grid.Rows(0).SetCell(Me, value) : Grid.Dirty(False)
            End Set
        End Property

        ''' <summary>Width in pixels, -1 for the default (Cols.DefaultSize).</summary>
        Public Property Width As Integer
            Get
                Return _size
            End Get
            Set(value As Integer)
                _size = value : Grid.Dirty(True)
            End Set
        End Property

        Friend ReadOnly Property WidthDisplay As Integer
            Get
                Return If(_size < 0, Grid.Cols.DefaultSize, _size)
            End Get
        End Property

        Public Property TextAlignFixed As TextAlignEnum
            Get
                Return If(_textAlignFixed, TextAlignEnum.CenterCenter)
            End Get
            Set(value As TextAlignEnum)
                _textAlignFixed = value : Grid.Dirty(False)
            End Set
        End Property

        ''' <summary>Style of this column's fixed (header) cells.</summary>
        Public Property StyleFixed As CellStyle

        ''' <summary>Moves the column to another position.</summary>
        Public Sub Move(newIndex As Integer)
            Grid.Cols.MoveItem(Index, newIndex)
        End Sub
    End Class

    ''' <summary>The shared part of the row and column collections.</summary>
    Public MustInherit Class RowColCollection(Of T As RowCol)
        Implements IEnumerable(Of T)
        Friend ReadOnly Grid As C1FlexGrid
        Friend ReadOnly List As New List(Of T)
        Private _fixed As Integer = 1
        Private _defaultSize As Integer

        Friend Sub New(grid As C1FlexGrid, defaultSize As Integer)
            Me.Grid = grid : _defaultSize = defaultSize
        End Sub

        Friend MustOverride Function NewItem() As T
        Friend Overridable Sub OnRemoved(item As T)
        End Sub

        Public Property Count As Integer
            Get
                Return List.Count
            End Get
            Set(value As Integer)
                If value < 0 Then value = 0
                ' A new-row template (AllowAddNew) stays the last row and counts in Count.
                Dim tail As T = If(List.Count > 0 AndAlso IsTemplate(List(List.Count - 1)), List(List.Count - 1), Nothing)
                If tail IsNot Nothing Then
                    List.RemoveAt(List.Count - 1)
                    value = Math.Max(value - 1, Math.Min(_fixed, value))
                End If
                While List.Count < value
                    List.Add(NewItem())
                End While
                While List.Count > value
                    Dim it = List(List.Count - 1)
                    List.RemoveAt(List.Count - 1)
                    OnRemoved(it)
                End While
                If tail IsNot Nothing Then List.Add(tail)
                Grid.ClampSelection()
                Grid.Dirty(True)
            End Set
        End Property

        Public Property Fixed As Integer
            Get
                Return _fixed
            End Get
            Set(value As Integer)
                _fixed = value
                If List.Count < value Then Count = value
                Grid.ResetScroll()
                Grid.Dirty(True)
            End Set
        End Property

        Public Property DefaultSize As Integer
            Get
                Return _defaultSize
            End Get
            Set(value As Integer)
                _defaultSize = value : Grid.Dirty(True)
            End Set
        End Property

        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return List(index)
            End Get
        End Property

        Public Function IndexOf(item As T) As Integer
            Return List.IndexOf(item)
        End Function

        Friend Overridable Function IsTemplate(item As T) As Boolean
            Return False
        End Function

        Public Function Add() As T
            Dim it = NewItem()
            List.Insert(If(List.Count > 0 AndAlso IsTemplate(List(List.Count - 1)), List.Count - 1, List.Count), it)
            Grid.Dirty(True)
            Return it
        End Function

        Public Function Insert(index As Integer) As T
            Dim it = NewItem()
            List.Insert(index, it)
            Grid.Dirty(True)
            Return it
        End Function

        Public Sub Remove(index As Integer)
            Dim it = List(index)
            List.RemoveAt(index)
            OnRemoved(it)
            Grid.ClampSelection()
            Grid.Dirty(True)
        End Sub

        Friend Sub MoveItem(from As Integer, [to] As Integer)
            Dim it = List(from)
            List.RemoveAt(from)
            List.Insert(Math.Min([to], List.Count), it)
            Grid.Dirty(True)
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return List.GetEnumerator()
        End Function

        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class RowCollection
        Inherits RowColCollection(Of Row)

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid, 17)
        End Sub

        Friend Overrides Function NewItem() As Row
            Return New Row(Grid)
        End Function

        Friend Overrides Function IsTemplate(item As Row) As Boolean
            Return item.IsNewRow
        End Function

        ''' <summary>Smallest height a row can be given by dragging its border.</summary>
        Public Property MinSize As Integer

        ''' <summary>The rows whose Selected is True.</summary>
        Public ReadOnly Property Selected As List(Of Row)
            Get
                Return List.Where(Function(r) r.Selected).ToList()
            End Get
        End Property
    End Class

    Public Class ColumnCollection
        Inherits RowColCollection(Of Column)

        Friend Sub New(grid As C1FlexGrid)
            MyBase.New(grid, 85)
        End Sub

        Friend Overrides Function NewItem() As Column
            Return New Column(Grid)
        End Function

        Friend Overrides Sub OnRemoved(item As Column)
            For Each r In Grid.Rows.List
                If r.Data IsNot Nothing Then r.Data.Remove(item)
                If r.CellStyles IsNot Nothing Then r.CellStyles.Remove(item)
                If r.Images IsNot Nothing Then r.Images.Remove(item)
                If r.CellUserData IsNot Nothing Then r.CellUserData.Remove(item)
            Next
        End Sub

        ''' <summary>The column with that key (case ignored), or Nothing.</summary>
        Default Public Overloads ReadOnly Property Item(name As String) As Column
            Get
                Dim i = IndexOf(name)
                Return If(i < 0, Nothing, List(i))
            End Get
        End Property

        Public Overloads Function IndexOf(name As String) As Integer
            Return List.FindIndex(Function(c) String.Equals(c.Name, name, StringComparison.OrdinalIgnoreCase))
        End Function

    End Class

    ''' <summary>A block of cells from (r1, c1) to (r2, c2).</summary>
    Public Class CellRange
        Private ReadOnly _grid As C1FlexGrid
        Public r1 As Integer
        Public c1 As Integer
        Public r2 As Integer
        Public c2 As Integer

        Friend Sub New(grid As C1FlexGrid, row1 As Integer, col1 As Integer, row2 As Integer, col2 As Integer)
            _grid = grid : r1 = row1 : c1 = col1 : r2 = row2 : c2 = col2
        End Sub

        Private Iterator Function Cells() As IEnumerable(Of Point)
            For r = Math.Min(r1, r2) To Math.Max(r1, r2)
                For c = Math.Min(c1, c2) To Math.Max(c1, c2)
                    Yield New Point(c, r)
                Next
            Next
        End Function

        ''' <summary>Reads the top-left cell; sets every cell of the range.</summary>
        Public Property Data As Object
            Get
                Return _grid.GetData(r1, c1)
            End Get
            Set(value As Object)
                For Each p In Cells()
                    _grid.SetData(p.Y, p.X, value)
                Next
            End Set
        End Property

        Public Property Style As CellStyle
            Get
                Return _grid.GetCellStyle(r1, c1)
            End Get
            Set(value As CellStyle)
                For Each p In Cells()
                    _grid.SetCellStyle(p.Y, p.X, value)
                Next
            End Set
        End Property

        Friend Function Contains(row As Integer, col As Integer) As Boolean
            Return row >= Math.Min(r1, r2) AndAlso row <= Math.Max(r1, r2) AndAlso col >= Math.Min(c1, c2) AndAlso col <= Math.Max(c1, c2)
        End Function
    End Class

    ''' <summary>Outline settings: the column in which subtotal rows show their outline.</summary>
    Public Class GridTree
        Private ReadOnly _grid As C1FlexGrid
        Private _column As Integer = -1
        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
        End Sub
        Public Property Column As Integer
            Get
                Return _column
            End Get
            Set(value As Integer)
                _column = value : _grid.Dirty(False)
            End Set
        End Property
    End Class

End Namespace
