' Stands in for TX Text Control's tables and images, kept as text in the RichTextBox of TextControl:
' a table is a run of consecutive paragraphs holding tabs (one row a paragraph, a tab between two
' cells); an image is a U+FFFC mark in the text matched in order with TextControl.ImageList.
Imports System.IO

Public Enum TableAddPosition
    Before = 0
    After = 1
End Enum

Public Enum HorizontalAlignment
    Left = 0
End Enum

Public Enum ImageInsertionMode
    AsCharacter = 0
End Enum

Public Class TableCollection
    Private ReadOnly tx As TextControl

    Friend Sub New(tx As TextControl)
        Me.tx = tx
    End Sub

    ' The table at the input position, or Nothing.
    Public Function GetItem() As Table
        Dim paras = tx.Text.Split(ChrW(10))
        Dim i = tx.Text.Substring(0, Math.Min(tx.SelectionStart, tx.TextLength)).Split(ChrW(10)).Length - 1
        If Not paras(i).Contains(vbTab) Then Return Nothing
        While i > 0 AndAlso paras(i - 1).Contains(vbTab)
            i -= 1
        End While
        Return New Table(tx, i)
    End Function
End Class

Public Class Table
    Private ReadOnly tx As TextControl
    Private ReadOnly first As Integer

    Friend Sub New(tx As TextControl, first As Integer)
        Me.tx = tx : Me.first = first
        Rows = New TableRowCollection(Me)
        Columns = New TableColumnCollection(Me)
        Cells = New TableCellCollection(Me)
    End Sub

    Public ReadOnly Property Rows As TableRowCollection
    Public ReadOnly Property Columns As TableColumnCollection
    Public ReadOnly Property Cells As TableCellCollection

    Friend ReadOnly Property Control As TextControl
        Get
            Return tx
        End Get
    End Property

    ' The rows as they are now: start position and text of each.
    Friend Function RowList() As List(Of KeyValuePair(Of Integer, String))
        Dim res As New List(Of KeyValuePair(Of Integer, String)), pos = 0, i = 0
        For Each p In tx.Text.Split(ChrW(10))
            If i >= first Then
                If Not p.Contains(vbTab) Then Exit For
                res.Add(New KeyValuePair(Of Integer, String)(pos, p))
            End If
            pos += p.Length + 1 : i += 1
        Next
        Return res
    End Function

    ' The 1-based row holding the input position, or 0.
    Friend Function CurrentRow() As Integer
        Dim rows = RowList(), s = tx.SelectionStart
        For r = 0 To rows.Count - 1
            If s >= rows(r).Key AndAlso s <= rows(r).Key + rows(r).Value.Length Then Return r + 1
        Next
        Return 0
    End Function
End Class

Public Class TableRowCollection
    Private ReadOnly table As Table

    Friend Sub New(table As Table)
        Me.table = table
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return table.RowList().Count
        End Get
    End Property

    ' The row at the input position.
    Public Function GetItem() As TableRow
        Dim r = table.CurrentRow()
        Return If(r = 0, Nothing, New TableRow With {.Row = r})
    End Function

    ' Adds empty rows with as many cells as the table has, next to the row at the input position.
    Public Sub Add(position As TableAddPosition, count As Integer)
        Dim rows = table.RowList(), r = Math.Max(table.CurrentRow(), 1) - 1
        Dim empty = New String(ChrW(9), table.Columns.Count - 1)
        For n = 1 To count
            If position = TableAddPosition.After Then
                table.Control.ReplaceRange(rows(r).Key + rows(r).Value.Length, 0, vbLf & empty)
            Else
                table.Control.ReplaceRange(rows(r).Key, 0, empty & vbLf)
            End If
        Next
    End Sub
End Class

Public Class TableRow
    Public Property Row As Integer
End Class

Public Class TableColumnCollection
    Private ReadOnly table As Table

    Friend Sub New(table As Table)
        Me.table = table
    End Sub

    Public ReadOnly Property Count As Integer
        Get
            Return table.RowList().Max(Function(r) r.Value.Split(ChrW(9)).Length)
        End Get
    End Property
End Class

Public Class TableCellCollection
    Private ReadOnly table As Table

    Friend Sub New(table As Table)
        Me.table = table
    End Sub

    ' The cell at a 1-based row and column, or Nothing.
    Public Function GetItem(row As Integer, column As Integer) As TableCell
        Dim rows = table.RowList()
        If row < 1 OrElse row > rows.Count OrElse column < 1 Then Return Nothing
        Dim cells = rows(row - 1).Value.Split(ChrW(9))
        If column > cells.Length Then Return Nothing
        Dim pos = rows(row - 1).Key
        For c = 0 To column - 2
            pos += cells(c).Length + 1
        Next
        Return New TableCell(table.Control, pos, cells(column - 1).Length)
    End Function
End Class

Public Class TableCell
    Private ReadOnly tx As TextControl
    Private ReadOnly at As Integer
    Private ReadOnly length As Integer

    Friend Sub New(tx As TextControl, at As Integer, length As Integer)
        Me.tx = tx : Me.at = at : Me.length = length
    End Sub

    ' 1-based position of the cell's first character.
    Public ReadOnly Property Start As Integer
        Get
            Return at + 1
        End Get
    End Property

    Public Property Text As String
        Get
            Return tx.Text.Substring(at, length).Replace(ChrW(11), vbCrLf)
        End Get
        Set(value As String)
            tx.ReplaceRange(at, length, value.Replace(vbCrLf, ChrW(11)).Replace(vbLf, ChrW(11)))
        End Set
    End Property
End Class

Public Class ImageCollection
    Implements IEnumerable(Of Image)

    Private ReadOnly tx As TextControl

    Friend Sub New(tx As TextControl)
        Me.tx = tx
    End Sub

    ' Puts the image in the text at a 0-based position, as a character.
    Public Sub Add(image As Image, alignment As HorizontalAlignment, textPosition As Integer, insertionMode As ImageInsertionMode)
        textPosition = Math.Max(0, Math.Min(textPosition, tx.TextLength))
        tx.Pictures().Insert(tx.Text.Substring(0, textPosition).Count(Function(c) c = ChrW(&HFFFC)), image)
        tx.ReplaceRange(textPosition, 0, ChrW(&HFFFC))
    End Sub

    Public Function GetEnumerator() As IEnumerator(Of Image) Implements IEnumerable(Of Image).GetEnumerator
        Return tx.Pictures().ToList().GetEnumerator()
    End Function

    Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
        Return GetEnumerator()
    End Function
End Class

Public Class Image
    ' The picture as PNG, and its size in points.
    Friend ReadOnly Png As Byte()
    Friend ReadOnly Size As SizeF
    Public Property ExportFilterIndex As Integer

    Public Sub New(fileName As String, filterIndex As Integer)
        Me.New(File.ReadAllBytes(fileName))
        ExportFilterIndex = filterIndex
    End Sub

    Friend Sub New(data As Byte())
        Using ms As New MemoryStream(data), bmp = System.Drawing.Image.FromStream(ms), png As New MemoryStream()
            bmp.Save(png, Imaging.ImageFormat.Png)
            Me.Png = png.ToArray()
            Size = New SizeF(bmp.Width * 72.0F / bmp.HorizontalResolution, bmp.Height * 72.0F / bmp.VerticalResolution)
        End Using
    End Sub

    Friend Function Picture() As System.Drawing.Image
        Return System.Drawing.Image.FromStream(New MemoryStream(Png))
    End Function
End Class
