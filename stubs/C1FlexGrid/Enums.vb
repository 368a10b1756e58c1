' Stands in for ComponentOne C1FlexGrid: the enumerations and event argument classes of
' namespace C1.Win.C1FlexGrid that the suite uses.
Namespace C1.Win.C1FlexGrid

    Public Enum AggregateEnum
        Clear = 0
        Sum = 1
        Average = 2
    End Enum

    Public Enum SubtotalPositionEnum
        AboveData = 0
        BelowData = 1
    End Enum

    Public Enum AllowDraggingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    Public Enum AllowSortingEnum
        None = 0
        SingleColumn = 1
        MultiColumn = 2
    End Enum

    Public Enum AllowResizingEnum
        None = 0
        Columns = 1
        Rows = 2
        Both = 3
    End Enum

    ''' <summary>Free: equal neighbours merge in rows and columns whose AllowMerging is set;
    ''' FixedOnly: only fixed cells; RestrictCols/RestrictAll: as Free, a column merges only where
    ''' the cells to its left merge too; Nodes: only subtotal rows; Spill: long text runs over
    ''' empty neighbours.</summary>
    Public Enum AllowMergingEnum
        None = 0
        Free = 1
        ''' <summary>
        ''' ComponentOne's AllowMergingEnum also has RestrictRows, with value 2, between Free and
        ''' RestrictCols. This stub has no member for 2, so the value 2 cast to this type has no
        ''' name here.
        ''' </summary>
        RestrictCols = 3
        RestrictAll = 4
        FixedOnly = 5
        Spill = 6
        Nodes = 7
    End Enum

    Public Enum SelectionModeEnum
        [Default] = 0
        Cell = 1
        CellRange = 2
        Row = 3
        RowRange = 4
        Column = 5
        ListBox = 6
    End Enum

    Public Enum TextAlignEnum
        LeftTop = 0
        LeftCenter = 1
        LeftBottom = 2
        CenterTop = 3
        CenterCenter = 4
        CenterBottom = 5
        RightTop = 6
        RightCenter = 7
        RightBottom = 8
        GeneralTop = 9
        GeneralCenter = 10
        GeneralBottom = 11
    End Enum

    Public Enum KeyActionEnum
        None = 0
        MoveDown = 1
        MoveAcross = 2
    End Enum

    <Flags>
    Public Enum FileFlags
        None = 0
        IncludeFixedCells = 1
        VisibleOnly = 2
        SelectedRowsOnly = 4
        AsDisplayed = 8
        IncludeMergedRanges = 16
    End Enum

    ''' <summary>Flx (3): the stand-in's own text format, see GridFile.vb.</summary>
    Public Enum FileFormatEnum
        Flx = 3
    End Enum

    <Flags>
    Public Enum ClearFlags
        Content = 1
        Style = 2
        All = 3
    End Enum

    <Flags>
    Public Enum PrintGridFlags
        None = 0
        ActualSize = 1
        FitToPage = 2
        FitToPageWidth = 4
        ExtendLastCol = 8
    End Enum

    Public Enum CellStyleEnum
        Normal = 0
        Alternate = 1
        Fixed = 2
        Highlight = 3
        Focus = 4
        GrandTotal = 13
        Subtotal0 = 14
        Subtotal1 = 15
        Subtotal2 = 16
        Subtotal3 = 17
        Subtotal4 = 18
        Subtotal5 = 19
    End Enum

    Public Enum VisualStyle
        Custom = 0
        System = 1
        Office2003 = 2
        Office2007Blue = 3
        Office2010 = 4
        Office2010Blue = 5
        Office2010Black = 6
    End Enum

    Public Enum FocusRectEnum
        None = 0
        Heavy = 2
    End Enum

    Public Enum EditFlags
        None = 0
    End Enum

    <Flags>
    Public Enum DrawCellFlags
        Background = 1
        Border = 2
        Content = 4
        All = 7
    End Enum

    <Flags>
    Public Enum SortFlags
        None = 0
        Ascending = 1
        Descending = 2
    End Enum

    <Flags>
    Public Enum ScrollFlags
        None = 0
        DelayedScroll = 1
    End Enum

    Public Enum HighLightEnum
        Never = 0
        Always = 1
    End Enum

    Public Enum DrawModeEnum
        Normal = 0
        OwnerDraw = 1
    End Enum

    Namespace Util.BaseControls
        Public Enum BorderStyleEnum
            None = 0
            FixedSingle = 1
            Fixed3D = 2
        End Enum
    End Namespace

    Public Class RowColEventArgs
        Inherits EventArgs
        Public Row As Integer
        Public Col As Integer
        Public Cancel As Boolean
        Public Sub New(row As Integer, col As Integer)
            Me.Row = row : Me.Col = col
        End Sub
    End Class

    Public Class RangeEventArgs
        Inherits EventArgs
        Public OldRange As CellRange
        Public NewRange As CellRange
        Public Cancel As Boolean
        Public Sub New(oldRange As CellRange, newRange As CellRange)
            Me.OldRange = oldRange : Me.NewRange = newRange
        End Sub
    End Class

    Public Class DragRowColEventArgs
        Inherits EventArgs
        Public Row As Integer
        Public Col As Integer
        Public Position As Integer
        Public Cancel As Boolean
        Public Sub New(row As Integer, col As Integer, position As Integer)
            Me.Row = row : Me.Col = col : Me.Position = position
        End Sub
    End Class

    Public Class SortColEventArgs
        Inherits EventArgs
        Public Col As Integer
        Public Order As SortFlags
        Public Cancel As Boolean
        Public Handled As Boolean
        Public Sub New(col As Integer, order As SortFlags)
            Me.Col = col : Me.Order = order
        End Sub
    End Class

    Public Class OwnerDrawCellEventArgs
        Inherits EventArgs
        Private ReadOnly _grid As C1FlexGrid
        Public ReadOnly Row As Integer
        Public ReadOnly Col As Integer
        Public ReadOnly Graphics As Graphics
        Public ReadOnly Bounds As Rectangle
        Public Style As CellStyle
        Public Text As String
        Public Image As Image
        Public Handled As Boolean
        Friend Sub New(grid As C1FlexGrid, g As Graphics, row As Integer, col As Integer, bounds As Rectangle, style As CellStyle, text As String, image As Image)
            _grid = grid : Graphics = g : Me.Row = row : Me.Col = col : Me.Bounds = bounds : Me.Style = style : Me.Text = text : Me.Image = image
        End Sub
        ''' <summary>Draws parts of the cell with the grid's own painter.</summary>
        Public Sub DrawCell(flags As DrawCellFlags)
            _grid.PaintCell(Graphics, Bounds, Style, Text, Image, flags, Row, Col)
        End Sub
    End Class

End Namespace
