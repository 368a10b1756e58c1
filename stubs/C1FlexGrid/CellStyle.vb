' Stands in for ComponentOne C1FlexGrid: CellStyle and CellStyleCollection.
' A style holds only the values set on it; an unset value is read from the style it is based on
' (Normal, whose values come from the grid). The text form of a style (StyleInfo, and the Style
' entry of ColumnInfo) is "Key:Value;Key:Value;" with keys BackColor, ForeColor, Font, TextAlign,
' Format, DataType, WordWrap; a value may be quoted "..." with "" for a quote inside.
Imports System.ComponentModel
Imports System.Globalization

Namespace C1.Win.C1FlexGrid

    ''' <summary>
    ''' Each getter falls back in the same order: its own value, then the base style's, then the
    ''' grid's colour or font or a fixed default. Every setter except DataType also calls
    ''' Grid.Dirty(False). Overlay flattens a style's effective values into a new unbased style and
    ''' then lays another style's own values over them. ParseString fills values from SplitPairs
    ''' output, skipping keys it does not know and values that raise format or argument errors. The
    ''' collection starts with Normal plus eleven built-in styles based on it, gives them Custom
    ''' visual-style colours, and creates styles named in parsed text or by unknown numbers on first
    ''' lookup.
    ''' </summary>
    Public Class CellStyle
        Friend ReadOnly Grid As C1FlexGrid
        Friend BasedOn As CellStyle
        Private _name As String
        Friend _back As Color?
        Friend _fore As Color?
        Friend _font As Font
        Friend _align As TextAlignEnum?
        Friend _format As String
        Friend _dataType As Type
        Friend _wrap As Boolean?

        Friend Sub New(grid As C1FlexGrid, name As String, basedOn As CellStyle)
            Me.Grid = grid : _name = name : Me.BasedOn = basedOn
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _name
            End Get
        End Property

        Public Property BackColor As Color
            Get
                If _back.HasValue Then Return _back.Value
                If BasedOn IsNot Nothing Then Return BasedOn.BackColor
                Return Grid.BackColor
            End Get
            Set(value As Color)
                _back = value : Grid.Dirty(False)
            End Set
        End Property

        Public Property ForeColor As Color
            Get
                If _fore.HasValue Then Return _fore.Value
                If BasedOn IsNot Nothing Then Return BasedOn.ForeColor
                Return Grid.ForeColor
            End Get
            Set(value As Color)
                _fore = value : Grid.Dirty(False)
            End Set
        End Property

        Public Property Font As Font
            Get
                If _font IsNot Nothing Then Return _font
                If BasedOn IsNot Nothing Then Return BasedOn.Font
                Return Grid.Font
            End Get
            Set(value As Font)
                _font = value : Grid.Dirty(False)
            End Set
        End Property

        Public Property TextAlign As TextAlignEnum
            Get
                If _align.HasValue Then Return _align.Value
                If BasedOn IsNot Nothing Then Return BasedOn.TextAlign
                Return TextAlignEnum.GeneralCenter
            End Get
            Set(value As TextAlignEnum)
                _align = value : Grid.Dirty(False)
            End Set
        End Property

        Public Property Format As String
            Get
                If _format IsNot Nothing Then Return _format
                If BasedOn IsNot Nothing Then Return BasedOn.Format
                Return ""
            End Get
            Set(value As String)
                _format = value : Grid.Dirty(False)
            End Set
        End Property

        Public Property DataType As Type
            Get
                If _dataType IsNot Nothing Then Return _dataType
                If BasedOn IsNot Nothing Then Return BasedOn.DataType
                Return Nothing
            End Get
            Set(value As Type)
                _dataType = value
            End Set
        End Property

        Public Property WordWrap As Boolean
            Get
                If _wrap.HasValue Then Return _wrap.Value
                If BasedOn IsNot Nothing Then Return BasedOn.WordWrap
                Return False
            End Get
            Set(value As Boolean)
                _wrap = value : Grid.Dirty(False)
            End Set
        End Property

        ''' <summary>A new style holding this style's effective values with the values set on
        ''' the given style laid over them (used when a cell is drawn).</summary>
        Friend Function Overlay(top As CellStyle) As CellStyle
            Dim s As New CellStyle(Grid, _name, Nothing)
            s._back = BackColor : s._fore = ForeColor : s._font = Font : s._align = TextAlign
            s._format = Format : s._dataType = DataType : s._wrap = WordWrap
            If top IsNot Nothing Then
                If top._back.HasValue Then s._back = top._back
                If top._fore.HasValue Then s._fore = top._fore
                If top._font IsNot Nothing Then s._font = top._font
                If top._align.HasValue Then s._align = top._align
                If top._format IsNot Nothing Then s._format = top._format
                If top._dataType IsNot Nothing Then s._dataType = top._dataType
                If top._wrap.HasValue Then s._wrap = top._wrap
            End If
            Return s
        End Function

        ''' <summary>Sets the values named in "Key:Value;..." text; unknown keys are skipped.</summary>
        Friend Sub ParseString(text As String)
            For Each kv In SplitPairs(text, ";"c)
                Dim v = kv.Value
                Try
                    Select Case kv.Key.ToLowerInvariant()
                        Case "backcolor" : _back = ParseColor(v)
                        Case "forecolor" : _fore = ParseColor(v)
                        Case "font" : _font = CType(TypeDescriptor.GetConverter(GetType(Font)).ConvertFromInvariantString(v), Font)
                        Case "textalign" : _align = CType([Enum].Parse(GetType(TextAlignEnum), v, True), TextAlignEnum)
                        Case "format" : _format = v
                        Case "datatype" : _dataType = ParseType(v)
                        Case "wordwrap" : _wrap = Boolean.Parse(v)
                    End Select
                Catch ex As FormatException
                Catch ex As ArgumentException
                End Try
            Next
        End Sub

        Friend Shared Function ParseColor(v As String) As Color
            Return CType(TypeDescriptor.GetConverter(GetType(Color)).ConvertFromInvariantString(v), Color)
        End Function

        Friend Shared Function ParseType(v As String) As Type
            If v = "" Then Return Nothing
            Dim t = Type.GetType(v, False, True)
            If t Is Nothing Then t = Type.GetType("System." & v, False, True)
            Return t
        End Function

        ''' <summary>Splits "Key:Value;Key:"quoted;value";" into pairs. Quotes are doubled inside
        ''' a quoted value.</summary>
        Friend Shared Function SplitPairs(text As String, sep As Char) As List(Of KeyValuePair(Of String, String))
            Dim result As New List(Of KeyValuePair(Of String, String))
            Dim i = 0
            text = If(text, "")
            While i < text.Length
                Dim colon = text.IndexOf(":"c, i)
                If colon < 0 Then Exit While
                Dim key = text.Substring(i, colon - i).Trim()
                Dim j = colon + 1
                Dim value As New Text.StringBuilder
                If j < text.Length AndAlso text(j) = """"c Then
                    j += 1
                    While j < text.Length
                        If text(j) = """"c Then
                            If j + 1 < text.Length AndAlso text(j + 1) = """"c Then
                                value.Append(""""c) : j += 2 : Continue While
                            End If
                            j += 1 : Exit While
                        End If
                        value.Append(text(j)) : j += 1
                    End While
                    Dim e = text.IndexOf(sep, j)
                    i = If(e < 0, text.Length, e + 1)
                Else
                    Dim e = text.IndexOf(sep, j)
                    If e < 0 Then e = text.Length
                    value.Append(text.Substring(j, e - j))
                    i = e + 1
                End If
                result.Add(New KeyValuePair(Of String, String)(key, value.ToString()))
            End While
            Return result
        End Function
    End Class

    Public Class CellStyleCollection
        Private ReadOnly _grid As C1FlexGrid
        Private ReadOnly _list As New List(Of CellStyle)

        Friend Sub New(grid As C1FlexGrid)
            _grid = grid
            Dim normal As New CellStyle(grid, "Normal", Nothing)
            _list.Add(normal)
            For Each n In {"Alternate", "Fixed", "Highlight", "Focus", "GrandTotal", "Subtotal0", "Subtotal1", "Subtotal2", "Subtotal3", "Subtotal4", "Subtotal5"}
                _list.Add(New CellStyle(grid, n, normal))
            Next
            ApplyVisualStyle(VisualStyle.Custom)
        End Sub

        ''' <summary>Colours of the built-in styles for a visual style.</summary>
        Friend Sub ApplyVisualStyle(vs As VisualStyle)
            Dim office = vs <> VisualStyle.Custom AndAlso vs <> VisualStyle.System
            Dim fixedBack = If(office, Color.FromArgb(221, 231, 245), SystemColors.Control)
            Dim hiBack = If(office, Color.FromArgb(255, 219, 140), SystemColors.Highlight)
            Dim hiFore = If(office, Color.Black, SystemColors.HighlightText)
            Item(CellStyleEnum.Fixed)._back = fixedBack
            Item(CellStyleEnum.Fixed)._fore = SystemColors.ControlText
            Item(CellStyleEnum.Highlight)._back = hiBack
            Item(CellStyleEnum.Highlight)._fore = hiFore
            Item(CellStyleEnum.Focus)._back = If(office, Color.FromArgb(255, 240, 200), SystemColors.Window)
            Dim levels = {Color.Black, Color.DarkGray, Color.Gray, Color.LightGray, Color.Gainsboro, Color.WhiteSmoke, Color.WhiteSmoke}
            For i = 0 To 6
                Dim s = If(i = 0, Item(CellStyleEnum.GrandTotal), Item(CType(CellStyleEnum.Subtotal0 + i - 1, CellStyleEnum)))
                If Not s._back.HasValue Then s._back = levels(i)
                If Not s._fore.HasValue Then s._fore = If(i < 3, Color.White, Color.Black)
            Next
        End Sub

        Default Public ReadOnly Property Item(kind As CellStyleEnum) As CellStyle
            Get
                Return Item(CInt(kind))
            End Get
        End Property

        ''' <summary>A built-in style by its CellStyleEnum number; other numbers get a style of
        ''' their own ("Style" and the number), made on first use.</summary>
        Default Public ReadOnly Property Item(index As Integer) As CellStyle
            Get
                Dim name = If([Enum].IsDefined(GetType(CellStyleEnum), index), CType(index, CellStyleEnum).ToString(), "Style" & index)
                Return If(Item(name), Add(name))
            End Get
        End Property

        ''' <summary>The style of that name (case ignored), or Nothing.</summary>
        Default Public ReadOnly Property Item(name As String) As CellStyle
            Get
                For Each s In _list
                    If String.Equals(s.Name, name, StringComparison.OrdinalIgnoreCase) Then Return s
                Next
                Return Nothing
            End Get
        End Property

        Public ReadOnly Property Normal As CellStyle
            Get
                Return _list(0)
            End Get
        End Property

        Public ReadOnly Property Alternate As CellStyle
            Get
                Return Item(CellStyleEnum.Alternate)
            End Get
        End Property

        ''' <summary>Adds a style based on Normal; an existing style of that name is returned.</summary>
        Public Function Add(name As String) As CellStyle
            Dim s = Item(name)
            If s IsNot Nothing Then Return s
            s = New CellStyle(_grid, name, Normal)
            _list.Add(s)
            Return s
        End Function

        ''' <summary>Reads "Name{Key:Value;...}" entries separated by tabs or line breaks; named
        ''' styles are created where missing.</summary>
        Friend Sub Parse(text As String)
            For Each entry In If(text, "").Split({vbTab, vbCr, vbLf}, StringSplitOptions.RemoveEmptyEntries)
                Dim b = entry.IndexOf("{"c)
                If b <= 0 OrElse Not entry.TrimEnd().EndsWith("}") Then Continue For
                Dim s = Add(entry.Substring(0, b).Trim())
                Dim body = entry.Trim()
                s.ParseString(body.Substring(b + 1, body.Length - b - 2))
            Next
        End Sub

    End Class

End Namespace
