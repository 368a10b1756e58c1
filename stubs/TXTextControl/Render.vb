' Stands in for TX Text Control's page output: lays TextControl's text runs out on pages (points)
' and draws them on a printer page (System.Drawing) or a PDF page (PDFsharp 6.2.4 with TrueType
' fonts from /usr/share/fonts). Table rows (paragraphs with tabs) get columns as wide as their
' widest cell, shrunk to the page width.
Imports System.IO
Imports System.Text.RegularExpressions
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Friend Class Para
    Friend Align As System.Windows.Forms.HorizontalAlignment
    Friend ReadOnly Runs As New List(Of Run)
End Class

Friend Class Run
    Friend ReadOnly Text As New System.Text.StringBuilder
    Friend Font As Font
    Friend Color As Color
End Class

' A word (with its trailing spaces) or a picture, placed on a page.
Friend Class Piece
    Friend X, Y, W, H As Single
    Friend Text As String
    Friend Font As Font
    Friend Color As Color
    Friend Pic As Image
End Class

Friend Class Line
    Friend ReadOnly Items As New List(Of Piece)
    Friend W, H As Single
End Class

Friend Class Render
    Friend Shared ReadOnly Typographic As StringFormat = MakeFormat()
    Friend ReadOnly Pages As New List(Of List(Of Piece))
    Friend ReadOnly PageW, PageH As Single
    Private ReadOnly measure As Func(Of String, Font, Single)
    Private ReadOnly pics As List(Of Image)
    Private ReadOnly def As Font
    Private ReadOnly left, top, width, bottom As Single
    Private pic As Integer, y As Single

    Private Shared Function MakeFormat() As StringFormat
        Dim f = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
        f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces
        Return f
    End Function

    Friend Shared Function IsRow(p As Para) As Boolean
        Return p.Runs.Any(Function(r) r.Text.ToString().Contains(vbTab))
    End Function

    Friend Sub New(tx As TextControl, paras As List(Of Para), measure As Func(Of String, Font, Single))
        Me.measure = measure : pics = tx.Pictures() : def = tx.Font
        PageW = tx.PageSize.Width * 0.72F : PageH = tx.PageSize.Height * 0.72F
        left = CSng(tx.PageMargins.Left * 0.72) : top = CSng(tx.PageMargins.Top * 0.72)
        width = PageW - left - CSng(tx.PageMargins.Right * 0.72) : bottom = PageH - CSng(tx.PageMargins.Bottom * 0.72)
        NewPage()
        Dim i = 0
        While i < paras.Count
            If IsRow(paras(i)) Then
                Dim j = i
                While j < paras.Count AndAlso IsRow(paras(j))
                    j += 1
                End While
                Table(paras.GetRange(i, j - i))
                i = j
            Else
                ' Paragraphs get no indents or spacing here, and each line is 1.2 times its
                ' largest font size, unlike TX Text Control, which applies each paragraph's own
                ' indents and spacing.
                For Each ln In Wrap(paras(i).Runs, width)
                    If y + ln.H > bottom AndAlso y > top Then NewPage()
                    Put(ln, left, paras(i).Align, width, y)
                    y += ln.H
                Next
                i += 1
            End If
        End While
    End Sub

    Private Sub NewPage()
        Pages.Add(New List(Of Piece))
        y = top
    End Sub

    ' Breaks runs into lines no wider than maxW; a vertical tab forces a new line.
    Private Function Wrap(runs As List(Of Run), maxW As Single) As List(Of Line)
        Dim lines As New List(Of Line), ln As New Line
        lines.Add(ln)
        For Each r In runs
            For Each m As Match In Regex.Matches(r.Text.ToString(), "\uFFFC|\u000B|[^ \u000B\uFFFC]+ *| +")
                Dim pc As New Piece With {.Font = r.Font, .Color = r.Color}
                If m.Value = ChrW(11) Then
                    If ln.H = 0 Then ln.H = r.Font.SizeInPoints * 1.2F
                    ln = New Line : lines.Add(ln)
                    Continue For
                ElseIf m.Value = ChrW(&HFFFC) Then
                    pic += 1
                    If pic > pics.Count Then Continue For
                    pc.Pic = pics(pic - 1)
                    Dim sc = Math.Min(1.0F, Math.Min(maxW / pc.Pic.Size.Width, (bottom - top) / 2 / pc.Pic.Size.Height))
                    pc.W = pc.Pic.Size.Width * sc : pc.H = pc.Pic.Size.Height * sc
                Else
                    pc.Text = m.Value : pc.W = measure(m.Value, r.Font) : pc.H = r.Font.SizeInPoints * 1.2F
                End If
                If ln.Items.Count > 0 AndAlso ln.W + pc.W > maxW AndAlso (pc.Pic IsNot Nothing OrElse pc.Text.Trim() <> "") Then ln = New Line : lines.Add(ln)
                pc.X = ln.W : ln.W += pc.W : ln.H = Math.Max(ln.H, pc.H)
                ln.Items.Add(pc)
            Next
        Next
        For Each l In lines
            If l.H = 0 Then l.H = If(runs.Count > 0, runs(runs.Count - 1).Font, def).SizeInPoints * 1.2F
        Next
        Return lines
    End Function

    ' Places a line at height yy, aligned in the width w from x0; pieces sit on the line's bottom.
    Private Sub Put(ln As Line, x0 As Single, align As System.Windows.Forms.HorizontalAlignment, w As Single, yy As Single)
        Dim dx = x0 + If(align = System.Windows.Forms.HorizontalAlignment.Center, (w - ln.W) / 2, If(align = System.Windows.Forms.HorizontalAlignment.Right, w - ln.W, 0))
        For Each pc In ln.Items
            pc.X += dx : pc.Y = yy + ln.H - pc.H
            Pages(Pages.Count - 1).Add(pc)
        Next
    End Sub

    ' The runs of a row, split at its tabs into cells.
    Private Shared Function Cells(p As Para) As List(Of List(Of Run))
        Dim res As New List(Of List(Of Run)) From {New List(Of Run)}
        For Each r In p.Runs
            Dim parts = r.Text.ToString().Split(ChrW(9))
            For k = 0 To parts.Length - 1
                If k > 0 Then res.Add(New List(Of Run))
                If parts(k) <> "" Then
                    Dim part As New Run With {.Font = r.Font, .Color = r.Color}
                    part.Text.Append(parts(k))
                    res(res.Count - 1).Add(part)
                End If
            Next
        Next
        Return res
    End Function

    ''' <summary>
    ''' Tables here have no borders and no set column widths. Each column is as wide as its widest
    ''' cell plus a 12-point gap, scaled down as a whole to fit the page width.
    ''' </summary>
    Private Sub Table(rows As List(Of Para))
        Const gap As Single = 12
        Dim cellRuns = rows.Select(Function(p) Cells(p)).ToList()
        Dim colW(cellRuns.Max(Function(c) c.Count) - 1) As Single
        Dim first = pic
        For Each rc In cellRuns
            For c = 0 To rc.Count - 1
                colW(c) = Math.Max(colW(c), Wrap(rc(c), Single.MaxValue).Max(Function(l) l.W) + gap)
            Next
        Next
        pic = first
        Dim total = colW.Sum()
        If total > width Then
            For c = 0 To colW.Length - 1
                colW(c) *= width / total
            Next
        End If
        For r = 0 To cellRuns.Count - 1
            Dim laid = cellRuns(r).Select(Function(cr, c) Wrap(cr, colW(c) - gap)).ToList()
            Dim rowH = laid.Max(Function(ls) ls.Sum(Function(l) l.H))
            If y + rowH > bottom AndAlso y > top Then NewPage()
            Dim x = left
            For c = 0 To laid.Count - 1
                Dim yy = y
                For Each ln In laid(c)
                    Put(ln, x, rows(r).Align, colW(c) - gap, yy)
                    yy += ln.H
                Next
                x += colW(c)
            Next
            y += rowH
        Next
    End Sub

    ' Draws in points. Words are filled as outlines: Mono's DrawString misplaces text on bitmap
    ' (preview) pages and enlarges it on printer pages when PageUnit is Point.
    Friend Shared Sub Draw(g As Graphics, page As List(Of Piece))
        g.PageUnit = GraphicsUnit.Point
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        For Each pc In page
            If pc.Pic IsNot Nothing Then
                g.DrawImage(pc.Pic.Picture(), pc.X, pc.Y, pc.W, pc.H)
                Continue For
            End If
            Dim size = pc.Font.SizeInPoints
            Using b As New SolidBrush(pc.Color), path As New Drawing2D.GraphicsPath()
                ' outlines are made ten times larger and scaled down, as small ones are snapped to whole units
                path.AddString(pc.Text, pc.Font.FontFamily, CInt(pc.Font.Style), size * 10, PointF.Empty, Typographic)
                path.Transform(New Drawing2D.Matrix(0.1F, 0, 0, 0.1F, pc.X, pc.Y))
                g.FillPath(b, path)
                If pc.Font.Underline Then g.FillRectangle(b, pc.X, pc.Y + size, pc.W, size / 15)
            End Using
        Next
    End Sub

    ''' <summary>
    ''' Text is set in the Liberation or DejaVu faces that FontResolver picks, not in the document's
    ''' own fonts as TX Text Control's PDF export uses, and the pages carry no headers or footers.
    ''' </summary>
    Friend Shared Function Pdf(tx As TextControl, paras As List(Of Para)) As PdfDocument
        FontResolver.Install()
        Dim xfonts As New Dictionary(Of Font, XFont)
        Dim xf = Function(f As Font) As XFont
                     If Not xfonts.ContainsKey(f) Then xfonts(f) = New XFont(TextControl.FontName(f), f.SizeInPoints, CType(f.Style, XFontStyleEx))
                     Return xfonts(f)
                 End Function
        Dim lay As Render
        Using mc = XGraphics.CreateMeasureContext(New XSize(1000, 1000), XGraphicsUnit.Point, XPageDirection.Downwards)
            lay = New Render(tx, paras, Function(s, f) CSng(mc.MeasureString(s, xf(f)).Width))
        End Using
        Dim doc As New PdfDocument()
        For Each pg In lay.Pages
            Dim page = doc.AddPage()
            page.Width = XUnit.FromPoint(lay.PageW) : page.Height = XUnit.FromPoint(lay.PageH)
            Using g = XGraphics.FromPdfPage(page)
                For Each pc In pg
                    If pc.Pic IsNot Nothing Then
                        g.DrawImage(XImage.FromStream(New MemoryStream(pc.Pic.Png)), pc.X, pc.Y, pc.W, pc.H)
                    Else
                        g.DrawString(pc.Text, xf(pc.Font), New XSolidBrush(XColor.FromArgb(pc.Color.ToArgb())), pc.X, pc.Y, XStringFormats.TopLeft)
                    End If
                Next
            End Using
        Next
        Return doc
    End Function
End Class

' Maps any font family to a TrueType file under /usr/share/fonts: Liberation (Arial/Times/Courier
' metrics) or else DejaVu, Sans, Serif or Mono by the family's name, in its bold/italic face where
' that file is there (else simulated).
Friend Class FontResolver
    Implements IFontResolver

    Private Shared ReadOnly files As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

    Friend Shared Sub Install()
        SyncLock files
            If GlobalFontSettings.FontResolver IsNot Nothing Then Return
            For Each f In Directory.GetFiles("/usr/share/fonts", "*.ttf", SearchOption.AllDirectories)
                files(Path.GetFileNameWithoutExtension(f)) = f
            Next
            GlobalFontSettings.FontResolver = New FontResolver()
        End SyncLock
    End Sub

    Public Function ResolveTypeface(familyName As String, isBold As Boolean, isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
        Dim n = familyName.ToLowerInvariant()
        Dim bases = If(n.Contains("mono") OrElse n.Contains("courier"), {"LiberationMono", "DejaVuSansMono"},
                    If(Not n.Contains("sans") AndAlso {"serif", "roman", "times", "georgia", "garamond", "cambria", "book"}.Any(Function(k) n.Contains(k)),
                       {"LiberationSerif", "DejaVuSerif"}, {"LiberationSans", "DejaVuSans"}))
        Dim style = If(isBold, "Bold", "") & If(isItalic, "Italic", "")
        For Each b In bases
            For Each face In {b & "-" & If(style = "", "Regular", style), b & "-" & style.Replace("Italic", "Oblique")}
                If files.ContainsKey(face) Then Return New FontResolverInfo(face)
            Next
            If style = "" AndAlso files.ContainsKey(b) Then Return New FontResolverInfo(b)
        Next
        For Each face In bases.SelectMany(Function(b) {b & "-Regular", b})
            If files.ContainsKey(face) Then Return New FontResolverInfo(face, isBold, isItalic)
        Next
        Return New FontResolverInfo(files.Keys.First(), isBold, isItalic)
    End Function

    Public Function GetFont(faceName As String) As Byte() Implements IFontResolver.GetFont
        Return File.ReadAllBytes(files(faceName))
    End Function
End Class
