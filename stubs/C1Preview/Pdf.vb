' Stands in for ComponentOne C1Preview's PDF output and its page rendering of PrintDocuments.
' Backed by PDFsharp 6.2.4 (with a font resolver over the TrueType files under /usr/share/fonts,
' or the Windows font folder) and by System.Drawing.Printing: a PrintDocument's own BeginPrint /
' PrintPage / EndPrint run onto bitmaps, which needs no installed printer. A PrintDocument with a
' public PrintedPages property (the C1FlexGrid stand-in's GridPrintDocument: per page a list of
' steps with Kind "fill"/"line"/"text"/"image", Rect, Clip, Color, Text, Font, FontSize, Align,
' LineAlign, Image, in hundredths of an inch) is written as PDF text and vector graphics instead.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Reflection
Imports PdfSharp.Drawing
Imports PdfSharp.Fonts
Imports PdfSharp.Pdf

Namespace C1.C1Preview

    ''' <summary>PDFsharp font resolver: any family maps to a TrueType file found on the machine
    ''' (the same name if there, else Liberation or DejaVu Sans/Serif/Mono by the family's kind).</summary>
    Friend Class FontFinder
        Implements IFontResolver

        Private Shared ReadOnly Files As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)

        Friend Shared Sub Install()
            SyncLock Files
                If GlobalFontSettings.FontResolver IsNot Nothing Then Return
                For Each folder In {"/usr/share/fonts", "/usr/local/share/fonts", Environment.GetFolderPath(Environment.SpecialFolder.Fonts)}
                    If folder <> "" AndAlso Directory.Exists(folder) Then
                        For Each f In Directory.GetFiles(folder, "*.ttf", SearchOption.AllDirectories)
                            Dim key = Path.GetFileNameWithoutExtension(f).Replace(" ", "").ToLower()
                            If Not Files.ContainsKey(key) Then Files.Add(key, f)
                        Next
                    End If
                Next
                If Files.Count = 0 Then Throw New FileNotFoundException("No TrueType fonts found for PDF output (install fonts-dejavu-core).")
                GlobalFontSettings.FontResolver = New FontFinder
            End SyncLock
        End Sub

        Public Function ResolveTypeface(ByVal familyName As String, ByVal isBold As Boolean, ByVal isItalic As Boolean) As FontResolverInfo Implements IFontResolver.ResolveTypeface
            Dim fam = familyName.Replace(" ", "").ToLower()
            Dim bases As String()
            If fam.Contains("mono") OrElse fam.Contains("cour") OrElse fam.Contains("consol") Then
                bases = {fam, "liberationmono", "dejavusansmono", "cour"}
            ElseIf fam.Contains("times") OrElse fam.Contains("roman") OrElse fam.Contains("georgia") OrElse (fam.Contains("serif") AndAlso Not fam.Contains("sans")) Then
                bases = {fam, "liberationserif", "dejavuserif", "times"}
            Else
                bases = {fam, "liberationsans", "dejavusans", "arial"}
            End If
            Dim regular = {"", "-regular", "-book"}
            Dim styled = If(isBold AndAlso isItalic, {"-bolditalic", "-boldoblique", "bi"}, If(isBold, {"-bold", "bd"}, If(isItalic, {"-italic", "-oblique", "i"}, regular)))
            For Each b In bases
                For Each s In styled
                    If Files.ContainsKey(b & s) Then Return New FontResolverInfo(b & s)
                Next
                For Each s In regular
                    If Files.ContainsKey(b & s) Then Return New FontResolverInfo(b & s, isBold, isItalic)
                Next
            Next
            Return New FontResolverInfo(Files.Keys.First(), isBold, isItalic)
        End Function

        Public Function GetFont(ByVal faceName As String) As Byte() Implements IFontResolver.GetFont
            Return File.ReadAllBytes(Files(faceName))
        End Function
    End Class

    ''' <summary>PDFsharp surface for page operations.</summary>
    Friend Class PdfCanvas
        Inherits PageCanvas
        Private ReadOnly G As XGraphics
        Friend ReadOnly Streams As New List(Of MemoryStream)

        Sub New(ByVal g As XGraphics)
            Me.G = g
        End Sub

        Private Shared Function MakeFont(ByVal op As PageOp) As XFont
            Return New XFont(op.FontName, op.FontSize, CType(op.FontStyle, XFontStyleEx), New XPdfFontOptions(PdfFontEncoding.Unicode))
        End Function

        Protected Overrides Function Measure(ByVal op As PageOp) As Double
            Return G.MeasureString(op.Text, MakeFont(op)).Width
        End Function

        Protected Overrides Sub DrawText(ByVal op As PageOp, ByVal x As Double)
            If op.Text = "" Then Return
            G.DrawString(op.Text, MakeFont(op), New XSolidBrush(XColor.FromArgb(op.Color)), x, op.Y, XStringFormats.TopLeft)
        End Sub

        Protected Overrides Sub DrawPicture(ByVal op As PageOp)
            Dim ms As New MemoryStream
            op.Image.Save(ms, Imaging.ImageFormat.Png)
            ms.Position = 0
            Streams.Add(ms)
            G.DrawImage(XImage.FromStream(ms), op.X, op.Y, op.W, op.H)
        End Sub

        Private Function MakePen(ByVal op As PageOp) As XPen
            Return New XPen(XColor.FromArgb(op.Color), op.LineWidth) With {.DashStyle = CType(op.Dash, XDashStyle)}
        End Function

        Protected Overrides Sub DrawLine(ByVal op As PageOp)
            G.DrawLine(MakePen(op), op.X, op.Y, op.W, op.H)
        End Sub

        Protected Overrides Sub DrawRect(ByVal op As PageOp)
            If Color.FromArgb(op.Fill).A > 0 Then
                G.DrawRectangle(MakePen(op), New XSolidBrush(XColor.FromArgb(op.Fill)), op.X, op.Y, op.W, op.H)
            Else
                G.DrawRectangle(MakePen(op), op.X, op.Y, op.W, op.H)
            End If
        End Sub
    End Class

    Friend Module PdfOut

        ''' <summary>Writes a C1PrintDocument's pages as PDF text and graphics, with its outlines.</summary>
        Sub SaveDocument(ByVal doc As C1PrintDocument, ByVal fileName As String)
            doc.EnsurePages()
            FontFinder.Install()
            Dim streams As New List(Of MemoryStream)
            Using pdf As New PdfDocument
                pdf.Info.Title = doc.DocumentInfo.Title
                pdf.Info.Author = doc.DocumentInfo.Author
                For i = 0 To Math.Max(doc.Pages.Count, 1) - 1
                    Dim p = pdf.AddPage()
                    p.Width = XUnit.FromPoint(doc.PageSize.Width)
                    p.Height = XUnit.FromPoint(doc.PageSize.Height)
                    If i < doc.Pages.Count Then
                        Using gfx = XGraphics.FromPdfPage(p)
                            Dim c As New PdfCanvas(gfx)
                            c.Draw(doc.Pages(i))
                            streams.AddRange(c.Streams)
                        End Using
                    End If
                Next
                For Each o In doc.Outlines.Items
                    If o.Item2.PageIndex >= 0 AndAlso o.Item2.PageIndex < pdf.PageCount Then pdf.Outlines.Add(o.Item1, pdf.Pages(o.Item2.PageIndex))
                Next
                pdf.Save(fileName)
            End Using
            streams.ForEach(Sub(s) s.Dispose())
        End Sub

        ''' <summary>Writes any PrintDocument as PDF: each page it prints becomes a 150 dpi image, or
        ''' the steps it recorded in PrintedPages.</summary>
        Sub SavePrintDocument(ByVal pd As PrintDocument, ByVal fileName As String)
            Dim sizes As New List(Of SizeF)
            Dim recorded = pd.GetType().GetProperty("PrintedPages")
            Dim pages = PageRenderer.Render(pd, If(recorded Is Nothing, 150, 96), sizes)
            Dim streams As New List(Of MemoryStream)
            Using pdf As New PdfDocument
                pdf.Info.Title = pd.DocumentName
                For i = 0 To pages.Count - 1
                    Dim p = pdf.AddPage()
                    p.Width = XUnit.FromPoint(sizes(i).Width)
                    p.Height = XUnit.FromPoint(sizes(i).Height)
                    If recorded IsNot Nothing Then
                        Using gfx = XGraphics.FromPdfPage(p)
                            DrawSteps(gfx, recorded.GetValue(pd)(i), streams)
                        End Using
                        pages(i).Dispose()
                        Continue For
                    End If
                    Dim ms As New MemoryStream
                    pages(i).Save(ms, Imaging.ImageFormat.Png)
                    ms.Position = 0
                    streams.Add(ms)
                    Using gfx = XGraphics.FromPdfPage(p)
                        gfx.DrawImage(XImage.FromStream(ms), 0, 0, sizes(i).Width, sizes(i).Height)
                    End Using
                    pages(i).Dispose()
                Next
                pdf.Save(fileName)
            End Using
            streams.ForEach(Sub(s) s.Dispose())
        End Sub

        ''' <summary>Draws one page's recorded steps (late bound, in hundredths of an inch).</summary>
        Private Sub DrawSteps(ByVal gfx As XGraphics, ByVal steps As IEnumerable, ByVal streams As List(Of MemoryStream))
            FontFinder.Install()
            gfx.ScaleTransform(0.72)
            For Each s In steps
                Dim r As RectangleF = s.Rect, c As RectangleF = s.Clip
                Dim col = XColor.FromArgb(CInt(s.Color.ToArgb()))
                Select Case s.Kind
                    Case "fill" : gfx.DrawRectangle(New XSolidBrush(col), r.X, r.Y, r.Width, r.Height)
                    Case "line" : gfx.DrawLine(New XPen(col, 1), r.Left, r.Top, r.Right, r.Bottom)
                    Case Else
                        Dim state = gfx.Save()
                        gfx.IntersectClip(New XRect(c.X, c.Y, c.Width, c.Height))
                        If s.Kind = "text" Then
                            Dim font = New XFont(s.Font.Name, s.FontSize / 0.72, CType(s.Font.Style, XFontStyleEx), New XPdfFontOptions(PdfFontEncoding.Unicode))
                            Dim fmt As New XStringFormat With {.Alignment = CType(CInt(s.Align), XStringAlignment), .LineAlignment = CType(CInt(s.LineAlign), XLineAlignment)}
                            Dim lines = CStr(s.Text).Replace(vbCr, "").Split(ControlChars.Lf)
                            For k = 0 To lines.Length - 1
                                If lines(k) <> "" Then gfx.DrawString(lines(k), font, New XSolidBrush(col), New XRect(r.X, r.Y + k * font.GetHeight(), r.Width, r.Height), fmt)
                            Next
                        Else
                            Dim ms As New MemoryStream
                            s.Image.Save(ms, Imaging.ImageFormat.Png)
                            ms.Position = 0
                            streams.Add(ms)
                            gfx.DrawImage(XImage.FromStream(ms), r.X, r.Y, r.Width, r.Height)
                        End If
                        gfx.Restore(state)
                End Select
            Next
        End Sub
    End Module

    Friend Module PageRenderer

        ''' <summary>Reads a page setting; where no printer is installed Mono's getters throw, and the
        ''' value set on the object is read from its field.</summary>
        Private Function Setting(ByVal o As Object, ByVal prop As String, ByVal dflt As Object) As Object
            Try
                Return o.GetType().GetProperty(prop).GetValue(o)
            Catch
                Dim f = o.GetType().GetField(Char.ToLower(prop(0)) & prop.Substring(1), BindingFlags.NonPublic Or BindingFlags.Instance)
                Return If(f?.GetValue(o), dflt)
            End Try
        End Function

        ''' <summary>Runs the document's print events onto one bitmap a page at dpi; sizes gets each
        ''' page's size in points.</summary>
        Function Render(ByVal pd As PrintDocument, ByVal dpi As Single, ByVal sizes As List(Of SizeF)) As List(Of Bitmap)
            Dim ps = pd.DefaultPageSettings
            Dim paper = TryCast(Setting(ps, "PaperSize", Nothing), PaperSize)
            Dim mg = CType(Setting(ps, "Margins", New Margins(100, 100, 100, 100)), Margins)
            Dim w = If(paper Is Nothing, 827, paper.Width), h = If(paper Is Nothing, 1169, paper.Height)
            If CBool(Setting(ps, "Landscape", False)) Then
                Dim t = w : w = h : h = t
            End If
            Dim bounds As New Rectangle(0, 0, w, h)
            Dim margins As New Rectangle(mg.Left, mg.Top, w - mg.Left - mg.Right, h - mg.Top - mg.Bottom)
            Dim flags = BindingFlags.NonPublic Or BindingFlags.Instance
            Dim run = Sub(name As String, e As EventArgs) GetType(PrintDocument).GetMethod(name, flags).Invoke(pd, {e})
            Dim pages As New List(Of Bitmap)
            run("OnBeginPrint", New PrintEventArgs())
            Dim args As PrintPageEventArgs
            Do
                Dim bmp As New Bitmap(CInt(w * dpi / 100), CInt(h * dpi / 100))
                bmp.SetResolution(dpi, dpi)
                Using g = Graphics.FromImage(bmp)
                    g.Clear(Color.White)
                    g.PageUnit = GraphicsUnit.Pixel
                    g.ScaleTransform(dpi / 100, dpi / 100)
                    args = New PrintPageEventArgs(g, margins, bounds, ps)
                    ' No QueryPageSettings event is raised before each page here, unlike
                    ' PrintDocument.Print, so every page is drawn with DefaultPageSettings and
                    ' gets the same size.
                    run("OnPrintPage", args)
                End Using
                pages.Add(bmp)
                sizes.Add(New SizeF(w * 0.72F, h * 0.72F))
            Loop While args.HasMorePages AndAlso Not args.Cancel
            ' If a PrintPage handler throws, EndPrint is never raised here, whereas
            ' PrintDocument.Print still raises EndPrint when printing stops on an exception.
            run("OnEndPrint", New PrintEventArgs())
            Return pages
        End Function
    End Module

End Namespace
