' Stands in for ComponentOne C1Preview's C1PrintDocument (namespace C1.C1Preview). Backed by
' System.Drawing: the document is a list of pages, each a list of drawing operations in points
' from the page's top-left corner. Direct rendering (StartDoc, RenderDirect*, NewPage, EndDoc)
' adds operations to the current page; Reflow lays the Body's RenderText/RenderImage children and
' the page header and footer out into pages. Pages are drawn with GDI+ (print, preview) or with
' PDFsharp (Export, see Pdf.vb).
'
' File format of Save/Load (this stand-in's own, UTF-8 XML; lengths in points, colours ARGB
' integers, numbers in invariant culture):
'   <C1PrintDocument paperkind="A4" landscape="False" left=".." top=".." right=".." bottom=".."
'                    author=".." title="..">
'     <page>                       (each element carries x y w h lw size style color fill align dash font)
'       <text ...>one line of text</text>   (aligned in x..x+w by align 0/1/2; w=0: no box)
'       <image ...>base64 PNG</image>       (in the box x, y, w, h)
'       <line .../>                         (from x,y to w,h; lw width, dash a DashStyle)
'       <rect .../>                         (fill ARGB, alpha 0 for none)
'     </page>
'   </C1PrintDocument>
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Namespace C1.C1Preview

    ''' <summary>One thing drawn on a page. Text is one line, aligned in [X, X+W] when W > 0.</summary>
    Friend Class PageOp
        Public Kind As String
        Public X, Y, W, H, LineWidth As Double
        Public Text, FontName As String
        Public FontSize As Single
        Public FontStyle, Color, Fill, Align, Dash As Integer
        Public Image As Image

        Private Shared ReadOnly Inv As CultureInfo = CultureInfo.InvariantCulture

        Function ToXml() As XElement
            Dim e As New XElement(Kind)
            For Each a In {Tuple.Create("x", X), Tuple.Create("y", Y), Tuple.Create("w", W), Tuple.Create("h", H), Tuple.Create("lw", LineWidth), Tuple.Create("size", CDbl(FontSize))}
                e.SetAttributeValue(a.Item1, a.Item2.ToString("R", Inv))
            Next
            For Each a In {Tuple.Create("style", FontStyle), Tuple.Create("color", Color), Tuple.Create("fill", Fill), Tuple.Create("align", Align), Tuple.Create("dash", Dash)}
                e.SetAttributeValue(a.Item1, a.Item2.ToString(Inv))
            Next
            e.SetAttributeValue("font", FontName)
            If Kind = "text" Then e.Value = Text
            If Image IsNot Nothing Then
                Using ms As New MemoryStream
                    Image.Save(ms, Imaging.ImageFormat.Png)
                    e.Value = Convert.ToBase64String(ms.ToArray())
                End Using
            End If
            Return e
        End Function

        Shared Function FromXml(ByVal e As XElement) As PageOp
            Dim d = Function(n As String) Double.Parse(If(e.Attribute(n)?.Value, "0"), Inv)
            Dim i = Function(n As String) Integer.Parse(If(e.Attribute(n)?.Value, "0"), Inv)
            Dim op As New PageOp With {.Kind = e.Name.LocalName, .X = d("x"), .Y = d("y"), .W = d("w"), .H = d("h"), .LineWidth = d("lw"),
                .FontSize = CSng(d("size")), .FontStyle = i("style"), .Color = i("color"), .Fill = i("fill"), .Align = i("align"), .Dash = i("dash"),
                .FontName = e.Attribute("font")?.Value}
            If op.Kind = "text" Then op.Text = e.Value
            If op.Kind = "image" Then op.Image = Image.FromStream(New MemoryStream(Convert.FromBase64String(e.Value)))
            Return op
        End Function
    End Class

    ''' <summary>Draws page operations on a surface; subclasses for GDI+ and PDFsharp.</summary>
    Friend MustInherit Class PageCanvas
        Protected MustOverride Function Measure(ByVal op As PageOp) As Double
        Protected MustOverride Sub DrawText(ByVal op As PageOp, ByVal x As Double)
        Protected MustOverride Sub DrawPicture(ByVal op As PageOp)
        Protected MustOverride Sub DrawLine(ByVal op As PageOp)
        Protected MustOverride Sub DrawRect(ByVal op As PageOp)

        Sub Draw(ByVal ops As IEnumerable(Of PageOp))
            For Each op In ops
                Select Case op.Kind
                    Case "text"
                        Dim x = op.X
                        If op.W > 0 AndAlso op.Align <> AlignHorzEnum.Left Then
                            Dim free = op.W - Measure(op)
                            x += If(op.Align = AlignHorzEnum.Center, free / 2, free)
                        End If
                        DrawText(op, x)
                    Case "image" : DrawPicture(op)
                    Case "line" : DrawLine(op)
                    Case "rect" : DrawRect(op)
                End Select
            Next
        End Sub
    End Class

    ''' <summary>GDI+ surface; scales the Graphics so that one world unit is a point.</summary>
    Friend Class GdiCanvas
        Inherits PageCanvas
        Private ReadOnly G As Graphics

        Sub New(ByVal g As Graphics)
            Me.G = g
            ToPoints(g)
            g.TextRenderingHint = Text.TextRenderingHint.AntiAlias
        End Sub

        Shared Sub ToPoints(ByVal g As Graphics)
            g.PageUnit = GraphicsUnit.Pixel
            g.ScaleTransform(g.DpiX / 72.0F, g.DpiY / 72.0F)
        End Sub

        Private Shared Function MakeFont(ByVal op As PageOp) As Font
            Return New Font(op.FontName, op.FontSize, CType(op.FontStyle, FontStyle), GraphicsUnit.World)
        End Function

        Protected Overrides Function Measure(ByVal op As PageOp) As Double
            Using f = MakeFont(op)
                Return G.MeasureString(op.Text, f, PointF.Empty, StringFormat.GenericTypographic).Width
            End Using
        End Function

        Protected Overrides Sub DrawText(ByVal op As PageOp, ByVal x As Double)
            Using f = MakeFont(op), b As New SolidBrush(Color.FromArgb(op.Color))
                G.DrawString(op.Text, f, b, CSng(x), CSng(op.Y), StringFormat.GenericTypographic)
            End Using
        End Sub

        Protected Overrides Sub DrawPicture(ByVal op As PageOp)
            G.DrawImage(op.Image, New RectangleF(CSng(op.X), CSng(op.Y), CSng(op.W), CSng(op.H)))
        End Sub

        Private Function MakePen(ByVal op As PageOp) As Pen
            Return New Pen(Color.FromArgb(op.Color), CSng(op.LineWidth)) With {.DashStyle = CType(op.Dash, DashStyle)}
        End Function

        Protected Overrides Sub DrawLine(ByVal op As PageOp)
            Using p = MakePen(op)
                G.DrawLine(p, CSng(op.X), CSng(op.Y), CSng(op.W), CSng(op.H))
            End Using
        End Sub

        Protected Overrides Sub DrawRect(ByVal op As PageOp)
            If Color.FromArgb(op.Fill).A > 0 Then
                Using b As New SolidBrush(Color.FromArgb(op.Fill))
                    G.FillRectangle(b, CSng(op.X), CSng(op.Y), CSng(op.W), CSng(op.H))
                End Using
            End If
            Using p = MakePen(op)
                G.DrawRectangle(p, CSng(op.X), CSng(op.Y), CSng(op.W), CSng(op.H))
            End Using
        End Sub
    End Class

    Public Class OutlineNodeCollection
        Friend ReadOnly Items As New List(Of Tuple(Of String, RenderObject))

        Public Sub Add(ByVal text As String, ByVal target As RenderObject)
            Items.Add(Tuple.Create(text, target))
        End Sub
    End Class

    <DesignerCategory("Code")>
    Public Class C1PrintDocument
        Inherits Component

        Public ReadOnly Property DocumentInfo As New DocumentInfo
        Public ReadOnly Property PageLayouts As New PageLayouts
        Public ReadOnly Property Body As New RenderArea
        Public ReadOnly Property Outlines As New OutlineNodeCollection
        Public Property AllowNonReflowableDocs As Boolean

        Friend ReadOnly Pages As New List(Of List(Of PageOp))
        ''' <summary>Page size in points of the laid-out pages.</summary>
        Friend PageSize As SizeF
        Private _direct As Boolean
        ''' <summary>Raised when the pages change (EndDoc, Reflow, Load), for the preview.</summary>
        Friend Event Changed As EventHandler

        Private Shared ReadOnly Meter As Graphics = MakeMeter()

        Private Shared Function MakeMeter() As Graphics
            Dim g = Graphics.FromImage(New Bitmap(1, 1))
            g.PageUnit = GraphicsUnit.Point
            Return g
        End Function

        Public ReadOnly Property PageLayout As PageLayout
            Get
                Return PageLayouts.Default
            End Get
        End Property

        Public ReadOnly Property CurrentPage As C1Page
            Get
                Return New C1Page(Math.Max(1, Pages.Count))
            End Get
        End Property

        Private ReadOnly Property Settings As C1PageSettings
            Get
                Return PageLayout.PageSettings
            End Get
        End Property

        Public Sub StartDoc()
            Pages.Clear()
            _direct = True
            PageSize = Settings.PageSize()
            Pages.Add(New List(Of PageOp))
        End Sub

        Public Sub NewPage()
            Pages.Add(New List(Of PageOp))
        End Sub

        Public Sub EndDoc()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Lays the Body out into pages (a directly rendered document keeps its pages).</summary>
        Public Sub Reflow()
            If Not _direct Then Layout()
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        Friend Sub EnsurePages()
            If Pages.Count = 0 AndAlso Not _direct Then Layout()
        End Sub

        Private Function Cur() As List(Of PageOp)
            If Pages.Count = 0 Then StartDoc()
            Return Pages(Pages.Count - 1)
        End Function

        Private ReadOnly Property Ox As Double
            Get
                Return Settings.LeftMargin.Pt
            End Get
        End Property

        Private ReadOnly Property Oy As Double
            Get
                Return Settings.TopMargin.Pt
            End Get
        End Property

        ' ---- direct rendering (positions are from the page's top-left margin corner) ----

        Public Sub RenderDirectText(ByVal x As Unit, ByVal y As Unit, ByVal text As String, ByVal width As Unit, ByVal font As Font, ByVal textColor As Color, Optional ByVal horzAlign As AlignHorzEnum = AlignHorzEnum.Left)
            AddText(Cur(), Ox + x.Pt, Oy + y.Pt, text, If(width.IsAuto, 0, width.Pt), font, textColor, horzAlign, Double.MaxValue)
        End Sub

        ''' <summary>Rich text is drawn as its plain text, wrapped in the box, in the first font size it names.</summary>
        Public Sub RenderDirectRichText(ByVal x As Unit, ByVal y As Unit, ByVal rtf As String, ByVal width As Unit, ByVal height As Unit)
            Dim size = Regex.Match(If(rtf, ""), "\\fs(\d+)")
            Using f As New Font("Arial", If(size.Success, CSng(size.Groups(1).Value) / 2, 10), FontStyle.Regular, GraphicsUnit.Point)
                AddText(Cur(), Ox + x.Pt, Oy + y.Pt, RtfToText(rtf), width.Pt, f, Color.Black, AlignHorzEnum.Left, If(height.IsAuto, Double.MaxValue, height.Pt))
            End Using
        End Sub

        Public Sub RenderDirectImage(ByVal x As Unit, ByVal y As Unit, ByVal image As Image, ByVal width As Unit, ByVal height As Unit, ByVal align As ImageAlign)
            Dim r = FitImage(image, Ox + x.Pt, Oy + y.Pt, width, height, align)
            Cur().Add(New PageOp With {.Kind = "image", .X = r.X, .Y = r.Y, .W = r.Width, .H = r.Height, .Image = image})
        End Sub

        Public Sub RenderDirectLine(ByVal x1 As Unit, ByVal y1 As Unit, ByVal x2 As Unit, ByVal y2 As Unit, ByVal lineDef As LineDef)
            Cur().Add(New PageOp With {.Kind = "line", .X = Ox + x1.Pt, .Y = Oy + y1.Pt, .W = Ox + x2.Pt, .H = Oy + y2.Pt, .LineWidth = lineDef.Width.Pt, .Color = lineDef.Color.ToArgb(), .Dash = lineDef.Dash})
        End Sub

        Public Sub RenderDirectLine(ByVal x1 As Unit, ByVal y1 As Unit, ByVal x2 As Unit, ByVal y2 As Unit, ByVal lineColor As Color, ByVal lineWidth As Unit)
            RenderDirectLine(x1, y1, x2, y2, New LineDef(lineWidth, lineColor, DashStyle.Solid))
        End Sub

        Public Sub RenderDirectRectangle(ByVal x As Unit, ByVal y As Unit, ByVal width As Unit, ByVal height As Unit, ByVal lineDef As LineDef, ByVal fillColor As Color)
            Cur().Add(New PageOp With {.Kind = "rect", .X = Ox + x.Pt, .Y = Oy + y.Pt, .W = width.Pt, .H = height.Pt, .LineWidth = lineDef.Width.Pt, .Color = lineDef.Color.ToArgb(), .Dash = lineDef.Dash, .Fill = fillColor.ToArgb()})
        End Sub

        Public Sub RenderDirectRectangle(ByVal x As Unit, ByVal y As Unit, ByVal width As Unit, ByVal height As Unit, ByVal lineColor As Color, ByVal lineWidth As Unit)
            RenderDirectRectangle(x, y, width, height, New LineDef(lineWidth, lineColor, DashStyle.Solid), Color.Transparent)
        End Sub

        ' ---- layout helpers ----

        ''' <summary>Adds the wrapped lines of text as one op each; returns the height used.</summary>
        Private Shared Function AddText(ByVal page As List(Of PageOp), ByVal x As Double, ByVal y As Double, ByVal text As String, ByVal w As Double, ByVal font As Font, ByVal color As Color, ByVal align As AlignHorzEnum, ByVal maxH As Double) As Double
            Dim lh As Double = font.GetHeight(72.0F)
            Dim n = 0
            For Each line In Wrap(text, font, w)
                If (n + 1) * lh > maxH + 0.01 Then Exit For
                page.Add(New PageOp With {.Kind = "text", .X = x, .Y = y + n * lh, .W = w, .Text = line, .FontName = font.Name, .FontSize = font.SizeInPoints, .FontStyle = font.Style, .Color = color.ToArgb(), .Align = align})
                n += 1
            Next
            Return n * lh
        End Function

        ''' <summary>Splits text into lines at line breaks and, when w > 0, between words to fit w points.</summary>
        Private Shared Function Wrap(ByVal text As String, ByVal font As Font, ByVal w As Double) As List(Of String)
            Dim res As New List(Of String)
            For Each para In If(text, "").Replace(vbCrLf, vbLf).Replace(vbCr, vbLf).Split(ChrW(10))
                Dim line = ""
                For Each word In If(w > 0, para.Split(" "c), {para})
                    Dim t = If(line = "", word, line & " " & word)
                    If line <> "" AndAlso Meter.MeasureString(t, font, PointF.Empty, StringFormat.GenericTypographic).Width > w Then
                        res.Add(line)
                        line = word
                    Else
                        line = t
                    End If
                Next
                res.Add(line)
            Next
            Return res
        End Function

        ''' <summary>The image's rectangle at (x, y): natural size, or the given box, kept to the image's
        ''' proportions unless the align stretches it without keeping them.</summary>
        Private Shared Function FitImage(ByVal img As Image, ByVal x As Double, ByVal y As Double, ByVal w As Unit, ByVal h As Unit, ByVal al As ImageAlign) As RectangleF
            Dim nw = img.Width * 72.0 / If(img.HorizontalResolution > 0, img.HorizontalResolution, 96)
            Dim nh = img.Height * 72.0 / If(img.VerticalResolution > 0, img.VerticalResolution, 96)
            If w.IsAuto AndAlso h.IsAuto Then Return New RectangleF(CSng(x), CSng(y), CSng(nw), CSng(nh))
            Dim bw = If(w.IsAuto, h.Pt * nw / nh, w.Pt), bh = If(h.IsAuto, w.Pt * nh / nw, h.Pt)
            If al IsNot Nothing AndAlso Not al.KeepAspectRatio Then Return New RectangleF(CSng(x), CSng(y), CSng(bw), CSng(bh))
            Dim s = Math.Min(bw / nw, bh / nh)
            Return New RectangleF(CSng(x), CSng(y), CSng(nw * s), CSng(nh * s))
        End Function

        ''' <summary>Plain text of an RTF string (a string that is not RTF is returned as it is).</summary>
        Friend Shared Function RtfToText(ByVal rtf As String) As String
            If rtf Is Nothing OrElse Not rtf.TrimStart().StartsWith("{\rtf") Then Return rtf
            Dim sb As New StringBuilder
            Dim depth = 0, skipDepth = -1, skipChars = 0
            For Each m As Match In Regex.Matches(rtf, "\\'([0-9a-fA-F]{2})|\\([a-z]+)(-?\d+)? ?|\\([^a-z])|([{}])|[\r\n]+|([^\\{}\r\n]+)")
                If m.Groups(5).Success Then
                    If m.Value = "{" Then depth += 1 Else If depth = skipDepth Then skipDepth = -1
                    If m.Value = "}" Then depth -= 1
                ElseIf skipDepth >= 0 OrElse m.Value.StartsWith(vbCr) OrElse m.Value.StartsWith(vbLf) Then
                ElseIf m.Groups(1).Success Then
                    If skipChars > 0 Then skipChars -= 1 Else sb.Append(Encoding.GetEncoding(1252).GetString({Convert.ToByte(m.Groups(1).Value, 16)}))
                ElseIf m.Groups(2).Success Then
                    Select Case m.Groups(2).Value
                        Case "par", "line" : sb.Append(vbLf)
                        Case "tab" : sb.Append(vbTab)
                        Case "u"
                            sb.Append(ChrW(CInt(m.Groups(3).Value) And &HFFFF))
                            skipChars = 1
                        Case "fonttbl", "colortbl", "stylesheet", "info", "pict", "header", "footer", "listtable", "listoverridetable", "generator"
                            skipDepth = depth
                    End Select
                ElseIf m.Groups(4).Success Then
                    If m.Groups(4).Value = "*" Then skipDepth = depth Else If "\{}".Contains(m.Groups(4).Value) Then sb.Append(m.Groups(4).Value)
                Else
                    Dim t = m.Value
                    If skipChars > 0 Then t = t.Substring(1) : skipChars = 0
                    sb.Append(t)
                End If
            Next
            Return sb.ToString().Trim()
        End Function

        ''' <summary>Height of a header or footer block: spacing, borders and text lines.</summary>
        Private Shared Function BlockHeight(ByVal ro As RenderObject, ByVal cw As Double) As Double
            Dim t = TryCast(ro, RenderText)
            If t Is Nothing Then Return 0
            Return ro.Style.Spacing.Top.Pt + ro.Style.Spacing.Bottom.Pt + If(ro.Style.Borders.Top?.Width.Pt, 0) + If(ro.Style.Borders.Bottom?.Width.Pt, 0) + Wrap(t.Text, t.Font, cw).Count * t.Font.GetHeight(72.0F)
        End Function

        ''' <summary>Draws a header or footer block at y, with [PageNo] and [PageCount] filled in.</summary>
        Private Shared Sub PlaceBlock(ByVal page As List(Of PageOp), ByVal ro As RenderObject, ByVal x As Double, ByVal y As Double, ByVal cw As Double, ByVal no As Integer, ByVal count As Integer)
            Dim t = TryCast(ro, RenderText)
            ' A header or footer that is not a RenderText draws nothing here, and BlockHeight
            ' gives it no height, unlike ComponentOne C1Preview, where the page header and footer
            ' can be any render object.
            If t Is Nothing Then Return
            Dim b = ro.Style.Borders
            If b.Top IsNot Nothing Then
                page.Add(New PageOp With {.Kind = "line", .X = x, .Y = y, .W = x + cw, .H = y, .LineWidth = b.Top.Width.Pt, .Color = b.Top.Color.ToArgb(), .Dash = b.Top.Dash})
                y += b.Top.Width.Pt
            End If
            y += ro.Style.Spacing.Top.Pt
            ' Header and footer text is always drawn black, and any text colour on the style is
            ' ignored, unlike ComponentOne C1Preview, which uses the style's text colour.
            y += AddText(page, x, y, t.Text.Replace("[PageNo]", CStr(no)).Replace("[PageCount]", CStr(count)), cw, t.Font, Color.Black, ro.Style.TextAlignHorz, Double.MaxValue)
            y += ro.Style.Spacing.Bottom.Pt
            If b.Bottom IsNot Nothing Then page.Add(New PageOp With {.Kind = "line", .X = x, .Y = y, .W = x + cw, .H = y, .LineWidth = b.Bottom.Width.Pt, .Color = b.Bottom.Color.ToArgb(), .Dash = b.Bottom.Dash})
        End Sub

        ''' <summary>Lays Body's children out top to bottom, a new page when one does not fit.</summary>
        Private Sub Layout()
            Pages.Clear()
            PageSize = Settings.PageSize()
            Dim left = Settings.LeftMargin.Pt, cw = PageSize.Width - left - Settings.RightMargin.Pt
            Dim top = Settings.TopMargin.Pt, bottom = PageSize.Height - Settings.BottomMargin.Pt
            Dim bodyTop = top + BlockHeight(PageLayout.PageHeader, cw), bodyBottom = bottom - BlockHeight(PageLayout.PageFooter, cw)
            Dim page As New List(Of PageOp)
            Pages.Add(page)
            Dim y = bodyTop
            Dim room = Sub(h As Double)
                           If y + h > bodyBottom AndAlso y > bodyTop Then
                               page = New List(Of PageOp)
                               Pages.Add(page)
                               y = bodyTop
                           End If
                       End Sub
            ' Only RenderText and RenderImage children are laid out; any other kind of render
            ' object in Body, such as a table or a nested area, produces no output and takes no
            ' room, unlike ComponentOne C1Preview, which lays out every kind of render object.
            For Each ro In Body.Children
                If TypeOf ro Is RenderText Then
                    Dim t = CType(ro, RenderText)
                    For Each line In Wrap(t.Text, t.Font, cw)
                        room(t.Font.GetHeight(72.0F))
                        If ro.PageIndex < 0 Then ro.PageIndex = Pages.Count - 1
                        ' Body text is always drawn black, whatever colour its style sets, unlike
                        ' ComponentOne C1Preview, which honours the style's text colour.
                        y += AddText(page, left, y, line, cw, t.Font, Color.Black, ro.Style.TextAlignHorz, Double.MaxValue)
                    Next
                ElseIf TypeOf ro Is RenderImage Then
                    Dim ri = CType(ro, RenderImage)
                    Dim r = FitImage(ri.Image, left, y, ro.Width, ro.Height, ri.ImageAlign)
                    If ri.ImageAlign IsNot Nothing AndAlso ri.ImageAlign.BestFit Then
                        Dim s = Math.Min(cw / r.Width, (bodyBottom - bodyTop) / r.Height)
                        If Not (ro.Width.IsAuto AndAlso ro.Height.IsAuto) Then s = Math.Min(1, s)
                        r.Size = New SizeF(CSng(r.Width * s), CSng(r.Height * s))
                    End If
                    room(r.Height)
                    ro.PageIndex = Pages.Count - 1
                    page.Add(New PageOp With {.Kind = "image", .X = left, .Y = y, .W = r.Width, .H = r.Height, .Image = ri.Image})
                    y += r.Height
                End If
            Next
            For i = 0 To Pages.Count - 1
                PlaceBlock(Pages(i), PageLayout.PageHeader, left, top, cw, i + 1, Pages.Count)
                PlaceBlock(Pages(i), PageLayout.PageFooter, left, bottom - BlockHeight(PageLayout.PageFooter, cw), cw, i + 1, Pages.Count)
            Next
        End Sub

        ' ---- output ----

        ''' <summary>A PrintDocument that prints these pages with the given printer settings.</summary>
        Friend Function MakePrintDocument(ByVal printer As PrinterSettings) As PrintDocument
            EnsurePages()
            Dim pd As New PrintDocument With {.DocumentName = DocumentInfo.Title, .PrinterSettings = printer}
            Dim portrait = New C1PageSettings With {.PaperKind = Settings.PaperKind}.PageSize()
            pd.DefaultPageSettings = New PageSettings(printer) With {.Landscape = PageSize.Width > PageSize.Height,
                .PaperSize = New PaperSize(Settings.PaperKind.ToString(), CInt(portrait.Width / 0.72), CInt(portrait.Height / 0.72)), .Margins = New Margins(0, 0, 0, 0)}
            Dim index = 0
            AddHandler pd.BeginPrint, Sub() index = 0
            AddHandler pd.PrintPage, Sub(s, e)
                                         ' Drawn as a 200 dpi image: Mono's printer surface misplaces scaled text.
                                         Dim hx = e.PageSettings.HardMarginX, hy = e.PageSettings.HardMarginY
                                         Dim state = e.Graphics.Save()
                                         GdiCanvas.ToPoints(e.Graphics)
                                         e.Graphics.TranslateTransform(-hx * 0.72F, -hy * 0.72F)
                                         If index < Pages.Count Then
                                             Using bmp = PageBitmap(index, 200)
                                                 e.Graphics.DrawImage(bmp, 0, 0, PageSize.Width, PageSize.Height)
                                             End Using
                                         End If
                                         e.Graphics.Restore(state)
                                         index += 1
                                         e.HasMorePages = index < Pages.Count
                                     End Sub
            Return pd
        End Function

        ''' <summary>
        ''' The showProgress argument is ignored here, so no progress display appears while
        ''' printing, unlike ComponentOne C1Preview, where it asks for one.
        ''' </summary>
        Public Sub Print(ByVal printerSettings As PrinterSettings, Optional ByVal showProgress As Boolean = False)
            Using pd = MakePrintDocument(printerSettings)
                pd.Print()
            End Using
        End Sub

        ''' <summary>Writes the document as PDF (the only export format of this stand-in).</summary>
        Public Sub Export(ByVal fileName As String)
            PdfOut.SaveDocument(Me, fileName)
        End Sub

        Public Sub Save(ByVal fileName As String)
            EnsurePages()
            Dim s = Settings
            Dim root As New XElement("C1PrintDocument",
                New XAttribute("paperkind", s.PaperKind), New XAttribute("landscape", s.Landscape),
                New XAttribute("left", s.LeftMargin.Pt), New XAttribute("top", s.TopMargin.Pt), New XAttribute("right", s.RightMargin.Pt), New XAttribute("bottom", s.BottomMargin.Pt),
                New XAttribute("author", DocumentInfo.Author), New XAttribute("title", DocumentInfo.Title),
                From p In Pages Select New XElement("page", From op In p Select op.ToXml()))
            root.Save(fileName)
        End Sub

        Public Sub Load(ByVal fileName As String)
            Dim root = XElement.Load(fileName)
            Dim pt = Function(n As String) New Unit(Double.Parse(root.Attribute(n).Value, CultureInfo.InvariantCulture), UnitTypeEnum.Point)
            PageLayout.PageSettings = New C1PageSettings(CBool(root.Attribute("landscape").Value), CType([Enum].Parse(GetType(PaperKind), root.Attribute("paperkind").Value), PaperKind), False, pt("left"), pt("top"), pt("right"), pt("bottom"))
            DocumentInfo.Author = root.Attribute("author").Value
            DocumentInfo.Title = root.Attribute("title").Value
            Pages.Clear()
            _direct = True
            PageSize = Settings.PageSize()
            For Each p In root.Elements("page")
                Pages.Add(p.Elements().Select(AddressOf PageOp.FromXml).ToList())
            Next
            RaiseEvent Changed(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Page index drawn on a white bitmap at dpi.</summary>
        Friend Function PageBitmap(ByVal index As Integer, ByVal dpi As Single) As Bitmap
            Dim bmp As New Bitmap(CInt(PageSize.Width * dpi / 72), CInt(PageSize.Height * dpi / 72))
            bmp.SetResolution(dpi, dpi)
            Using g = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                Call New GdiCanvas(g).Draw(Pages(index))
            End Using
            Return bmp
        End Function
    End Class

End Namespace
