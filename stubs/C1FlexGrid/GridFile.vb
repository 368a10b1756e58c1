' Stands in for ComponentOne C1FlexGrid: LoadGrid/SaveGrid in the stand-in's own .flx text
' format, and SaveExcel (written with NPOI).
'
' .flx format (FileFormatEnum.Flx), UTF-8 text, one record a line, fields split by tabs:
'   FLX1
'   <rows> <fixedRows> <cols> <fixedCols>
'   C <col> <name> <width> <visible 1|0> <data type full name> <format> <text align>   (every column)
'   R <row> <height> <visible 1|0> <subtotal level, -1 for a data row> <grand total 1|0>  (rows not at default)
'   D <row> <col> <text>                                                             (non-empty cells)
' Texts are escaped: backslash as \\, tab as \t, CR as \r, LF as \n. Captions are the cells of
' row 0. Cell texts are the invariant form of the value (dates as yyyy-MM-ddTHH:mm:ss), read back
' into the column's data type where they convert; with FileFlags.AsDisplayed the displayed texts
' are saved instead. LoadGrid reads every record whatever its flags.
' Example:
'   FLX1
'   3	1	2	0
'   C	0	name	120	1		
'   C	1	sum	80	1	System.Decimal	N2	RightCenter
'   D	0	0	Naam
'   D	0	1	Bedrag
'   D	1	0	Jansen
'   D	1	1	12.5
Imports System.Globalization
Imports System.IO
Imports System.Text

Namespace C1.Win.C1FlexGrid

    Partial Public Class C1FlexGrid

        Public Sub SaveGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            Dim inv = CultureInfo.InvariantCulture
            Using w As New StreamWriter(fileName, False, New UTF8Encoding(False))
                w.WriteLine("FLX1")
                w.WriteLine(String.Join(vbTab, _rows.Count, _rows.Fixed, _cols.Count, _cols.Fixed))
                For c = 0 To _cols.Count - 1
                    Dim cl = _cols(c)
                    w.WriteLine(String.Join(vbTab, "C", c, Esc(cl.Name), cl.Width, If(cl.Visible, 1, 0), If(cl.DataType Is Nothing, "", cl.DataType.FullName), Esc(cl.Format), If(cl.TextAlignSet.HasValue, cl.TextAlign.ToString(), "")))
                Next
                For r = 0 To _rows.Count - 1
                    Dim rw = _rows(r)
                    If rw.Height >= 0 OrElse Not rw.Visible OrElse rw.IsNode Then w.WriteLine(String.Join(vbTab, "R", r, rw.Height, If(rw.Visible, 1, 0), rw.NodeLevel, If(rw.GrandTotal, 1, 0)))
                Next
                For r = 0 To _rows.Count - 1
                    For c = 0 To _cols.Count - 1
                        Dim v = GetData(r, c)
                        If v Is Nothing Then Continue For
                        Dim t As String
                        If (flags And FileFlags.AsDisplayed) <> 0 Then
                            t = GetDataDisplay(r, c)
                        ElseIf TypeOf v Is Date Then
                            t = CDate(v).ToString("yyyy-MM-ddTHH:mm:ss", inv)
                        ElseIf TypeOf v Is IFormattable Then
                            t = CType(v, IFormattable).ToString(Nothing, inv)
                        Else
                            t = v.ToString()
                        End If
                        w.WriteLine(String.Join(vbTab, "D", r, c, Esc(t)))
                    Next
                Next
            End Using
        End Sub

        ''' <summary>Replaces the grid's rows, columns and cells with those of a .flx file.</summary>
        Public Sub LoadGrid(fileName As String, format As FileFormatEnum, flags As FileFlags)
            Dim inv = CultureInfo.InvariantCulture
            Dim lines = File.ReadAllLines(fileName, Encoding.UTF8)
            If lines.Length < 2 OrElse lines(0) <> "FLX1" Then Throw New IOException("Not a grid file: " & fileName)
            Dim redraw = _redraw
            _redraw = False
            AllowAddNew = False
            Subtotal(AggregateEnum.Clear)
            Dim head = lines(1).Split(ControlChars.Tab)
            _rows.Count = 0 : _cols.Count = 0
            _rows.Fixed = CInt(head(1)) : _cols.Fixed = CInt(head(3))
            _rows.Count = CInt(head(0)) : _cols.Count = CInt(head(2))
            For Each line In lines.Skip(2)
                Dim f = line.Split(ControlChars.Tab)
                Select Case f(0)
                    Case "C"
                        Dim cl = _cols(CInt(f(1)))
                        cl.Name = Unesc(f(2)) : cl.Width = CInt(f(3)) : cl.Visible = f(4) = "1"
                        cl.DataType = CellStyle.ParseType(f(5)) : cl.Format = Unesc(f(6))
                        If f.Length > 7 AndAlso f(7) <> "" Then cl.TextAlign = CType([Enum].Parse(GetType(TextAlignEnum), f(7)), TextAlignEnum)
                    Case "R"
                        Dim rw = _rows(CInt(f(1)))
                        rw.Height = CInt(f(2)) : rw.Visible = f(3) = "1"
                        rw.NodeLevel = CInt(f(4)) : rw.GrandTotal = f(5) = "1"
                        If rw.IsNode Then rw.Style = NodeStyle(rw.NodeLevel, rw.GrandTotal)
                    Case "D"
                        Dim r = CInt(f(1)), c = CInt(f(2))
                        Dim t = Unesc(f(3))
                        Dim dt = _cols(c).DataType
                        Dim v As Object = t
                        If dt IsNot Nothing AndAlso r >= _rows.Fixed Then
                            Try
                                v = Convert.ChangeType(t, If(Nullable.GetUnderlyingType(dt), dt), inv)
                            Catch ex As FormatException
                            End Try
                        End If
                        _rows(r).SetCell(_cols(c), v)
                End Select
            Next
            _row = -1 : _rowSel = -1
            _redraw = redraw
            Dirty(True)
        End Sub

        Private Shared Function Esc(s As String) As String
            Return If(s, "").Replace("\", "\\").Replace(vbTab, "\t").Replace(vbCr, "\r").Replace(vbLf, "\n")
        End Function

        Private Shared Function Unesc(s As String) As String
            Dim sb As New StringBuilder
            Dim i = 0
            While i < s.Length
                If s(i) = "\"c AndAlso i + 1 < s.Length Then
                    Select Case s(i + 1)
                        Case "t"c : sb.Append(vbTab)
                        Case "r"c : sb.Append(vbCr)
                        Case "n"c : sb.Append(vbLf)
                        Case Else : sb.Append(s(i + 1))
                    End Select
                    i += 2
                Else
                    sb.Append(s(i)) : i += 1
                End If
            End While
            Return sb.ToString()
        End Function

        ''' <summary>Writes the grid to an Excel file (.xlsx, else .xls). Flags: IncludeFixedCells
        ''' writes the fixed rows and columns, VisibleOnly skips hidden ones, SelectedRowsOnly keeps
        ''' the rows marked Selected (when there are any), AsDisplayed writes the shown texts
        ''' (numbers stay numbers).</summary>
        Public Sub SaveExcel(fileName As String, sheetName As String, flags As FileFlags)
            FinishEditing(False)
            Dim wb As NPOI.SS.UserModel.IWorkbook
            If Path.GetExtension(fileName).Equals(".xlsx", StringComparison.OrdinalIgnoreCase) Then
                wb = New NPOI.XSSF.UserModel.XSSFWorkbook()
            Else
                wb = New NPOI.HSSF.UserModel.HSSFWorkbook()
            End If
            Dim sh = wb.CreateSheet(NPOI.SS.Util.WorkbookUtil.CreateSafeSheetName(If(String.IsNullOrEmpty(sheetName), "Sheet1", sheetName)))
            Dim bold = wb.CreateCellStyle()
            Dim boldFont = wb.CreateFont()
            boldFont.IsBold = True
            bold.SetFont(boldFont)
            Dim withFixed = (flags And FileFlags.IncludeFixedCells) <> 0
            Dim visibleOnly = (flags And FileFlags.VisibleOnly) <> 0
            Dim anySelected = (flags And FileFlags.SelectedRowsOnly) <> 0 AndAlso _rows.List.Any(Function(x) x._selected)
            Dim cols = Enumerable.Range(0, _cols.Count).Where(Function(c) (withFixed OrElse c >= _cols.Fixed) AndAlso (Not visibleOnly OrElse _cols(c).Visible)).ToList()
            Dim outRow = 0
            For r = 0 To _rows.Count - 1
                Dim rw = _rows(r)
                Dim isFixed = r < _rows.Fixed
                If isFixed AndAlso Not withFixed Then Continue For
                If visibleOnly AndAlso Not rw.Visible Then Continue For
                If rw.IsNewRow OrElse (anySelected AndAlso Not isFixed AndAlso Not rw._selected) Then Continue For
                Dim xr = sh.CreateRow(outRow)
                outRow += 1
                For n = 0 To cols.Count - 1
                    Dim c = cols(n)
                    Dim v = GetData(r, c)
                    If v Is Nothing Then Continue For
                    Dim cell = xr.CreateCell(n)
                    If TypeOf v IsNot String AndAlso TypeOf v IsNot Boolean AndAlso TypeOf v IsNot Date AndAlso IsNumeric(v) Then
                        cell.SetCellValue(CDbl(v))
                    ElseIf TypeOf v Is Boolean Then
                        cell.SetCellValue(CBool(v))
                    Else
                        cell.SetCellValue(If((flags And FileFlags.AsDisplayed) <> 0 OrElse TypeOf v Is Date, GetDataDisplay(r, c), v.ToString()))
                    End If
                    If isFixed OrElse rw.IsNode Then cell.CellStyle = bold
                Next
            Next
            For n = 0 To cols.Count - 1
                sh.SetColumnWidth(n, Math.Min(255, Math.Max(4, _cols(cols(n)).WidthDisplay \ 7)) * 256)
            Next
            Using fs As New FileStream(fileName, FileMode.Create, FileAccess.Write)
                wb.Write(fs)
            End Using
        End Sub

    End Class

End Namespace
