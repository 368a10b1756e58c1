' Stands in for TX Text Control's TextControl; backed by a WinForms RichTextBox.
' Document model kept in the RichTextBox:
' - Load/Save: every StreamType except HTMLFormat and AdobePDF is written as RTF (this file's own
'   writer, with \paperw/\margl.. page settings); Load reads RTF (RTF tables: \cell becomes a tab,
'   \row a paragraph end) or, when the file is not RTF, plain text. AdobePDF goes through PDFsharp
'   (Render.vb); HTMLFormat is written from the same runs.
' - Tables: consecutive paragraphs that hold tab characters form one table, a tab between two
'   cells; a line break inside a cell is kept as a vertical tab (ChrW(11), RTF \u11?).
' - Images: each sits in the text as U+FFFC, matched in order with the Images list; RTF keeps it as
'   \u-4? followed by {\*\txsimg BASE64-PNG}.
' - Mail-merge fields are plain text codes (<<12>>) found with Find and replaced through Selection.
Imports System.Drawing.Printing
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions

Public Enum StreamType
    MSWord = 1
    HTMLFormat = 2
    InternalUnicodeFormat = 3
    WordprocessingML = 7
    AdobePDF = 12
End Enum

Public Enum ViewMode
    PageView = 1
    WebLayout = 3
End Enum

Public Enum EditMode
    SelectAndChange = 0
End Enum

Public Enum BorderStyle
    None = 0
    FixedSingle = 1
End Enum

<Flags>
Public Enum FindOptions
    NoMessageBox = 8
End Enum

Public Enum HeaderFooterType
    Header = 1
    Footer = 2
    FirstHeader = 4
    FirstFooter = 8
End Enum

' Margins in hundredths of an inch.
Public Class PageMargins
    Public Property Left As Double
    Public Property Top As Double
    Public Property Right As Double
    Public Property Bottom As Double

    Public Sub New(left As Double, top As Double, right As Double, bottom As Double)
        Me.Left = left : Me.Top = top : Me.Right = right : Me.Bottom = bottom
    End Sub
End Class

Public Class SaveSettings
    Public Property PageMargins As PageMargins
    Public Property PageSize As Size
    Public Property ImageMaxResolution As Integer
    Public Property DocumentBasePath As String = ""
End Class

Public Class TextControl
    Inherits RichTextBox

    Public Event Changed As EventHandler
    Public Event InputPositionChanged As EventHandler

    Friend ReadOnly ImageList As New List(Of Image)
    Private quiet As Boolean
    Private _buttonBar As ButtonBar

    Public Sub New()
        Selection = New Selection(Me)
        Tables = New TableCollection(Me)
        Images = New ImageCollection(Me)
        HeadersAndFooters = New HeaderFooterCollection()
        AcceptsTab = True
    End Sub

    Public ReadOnly Property Selection As Selection
    Public ReadOnly Property Tables As TableCollection
    Public ReadOnly Property Images As ImageCollection
    Public ReadOnly Property HeadersAndFooters As HeaderFooterCollection
    ' Page size in hundredths of an inch (A4).
    Public Property PageSize As Size = New Size(827, 1169)
    Public Property PageMargins As New PageMargins(100, 100, 100, 100)
    Public Property ViewMode As ViewMode = ViewMode.PageView
    Public Property DocumentTargetMarkers As Boolean
    Public Property RulerBar As RulerBar
    Public Property VerticalRulerBar As RulerBar
    Public Property StatusBar As StatusBar

    Public Property ButtonBar As ButtonBar
        Get
            Return _buttonBar
        End Get
        Set(value As ButtonBar)
            _buttonBar = value
            If value IsNot Nothing Then value.Target = Me
        End Set
    End Property

    Public Shadows Property BorderStyle As TXTextControl.BorderStyle
        Get
            Return If(MyBase.BorderStyle = System.Windows.Forms.BorderStyle.None, TXTextControl.BorderStyle.None, TXTextControl.BorderStyle.FixedSingle)
        End Get
        Set(value As TXTextControl.BorderStyle)
            MyBase.BorderStyle = If(value = TXTextControl.BorderStyle.None, System.Windows.Forms.BorderStyle.None, System.Windows.Forms.BorderStyle.FixedSingle)
        End Set
    End Property

    Public Property EditMode As EditMode
        Get
            ' This always returns SelectAndChange, even after the setter made the box read-only;
            ' TX Text Control returns the mode that was last set.
            Return EditMode.SelectAndChange
        End Get
        Set(value As EditMode)
            [ReadOnly] = value <> EditMode.SelectAndChange
        End Set
    End Property

    ' Zoom in percent.
    Public Shadows Property ZoomFactor As Integer
        Get
            Return CInt(MyBase.ZoomFactor * 100)
        End Get
        Set(value As Integer)
            MyBase.ZoomFactor = value / 100.0F
        End Set
    End Property

    Public ReadOnly Property Pages As Integer
        Get
            Return Math.Max(1, GdiLayout().Pages.Count)
        End Get
    End Property

    Public ReadOnly Property CanCopy As Boolean
        Get
            Return SelectionLength > 0
        End Get
    End Property

    Public Shadows ReadOnly Property CanPaste As Boolean
        Get
            Return Clipboard.ContainsText()
        End Get
    End Property

#Region "Events"
    Protected Overrides Sub OnTextChanged(e As EventArgs)
        MyBase.OnTextChanged(e)
        If Not quiet Then RaiseEvent Changed(Me, EventArgs.Empty)
    End Sub

    Protected Overrides Sub OnSelectionChanged(e As EventArgs)
        MyBase.OnSelectionChanged(e)
        If quiet Then Return
        If StatusBar IsNot Nothing Then
            Dim t = Text, p = Math.Min(SelectionStart, t.Length)
            Dim lineStart = If(p = 0, 0, t.LastIndexOf(ChrW(10), p - 1) + 1)
            StatusBar.Text = StatusBar.LineText & t.Substring(0, p).Split(ChrW(10)).Length & "   " & StatusBar.ColumnText & (p - lineStart + 1)
        End If
        RaiseEvent InputPositionChanged(Me, EventArgs.Empty)
    End Sub
#End Region

#Region "Editing"
    ' Deletes the selected text.
    Public Shadows Sub Clear()
        SelectedText = ""
    End Sub

    Public Sub ResetContents()
        MyBase.Clear()
        ImageList.Clear()
        SelectionFont = Font
        SelectionAlignment = System.Windows.Forms.HorizontalAlignment.Left
    End Sub

    ' Puts text at the input position; inside a table a line break stays within the cell.
    Friend Sub InsertText(value As String)
        value = value.Replace(vbCrLf, vbLf).Replace(vbCr, vbLf)
        If ParagraphAt(SelectionStart).Contains(vbTab) Then value = value.Replace(vbLf, ChrW(11))
        SelectedText = value
    End Sub

    ' Replaces a range without moving the input position past text that stays before it.
    Friend Sub ReplaceRange(start As Integer, length As Integer, value As String)
        Dim s0 = SelectionStart
        [Select](start, length)
        SelectedText = value
        If s0 > start Then s0 = Math.Max(start + value.Length, s0 + value.Length - length)
        [Select](Math.Min(s0, TextLength), 0)
    End Sub

    Friend Function ParagraphAt(pos As Integer) As String
        Dim t = Text
        pos = Math.Min(pos, t.Length)
        Dim a = If(pos = 0, 0, t.LastIndexOf(ChrW(10), pos - 1) + 1)
        Dim b = t.IndexOf(ChrW(10), pos)
        Return t.Substring(a, If(b < 0, t.Length, b) - a)
    End Function

    ' Finds text from a position on (case-insensitive) and selects it; -1 when it is not there.
    Public Overloads Function Find(text As String, start As Integer, options As FindOptions) As Integer
        ' options is ignored, so no message box ever appears and the search always runs forward
        ' and case-insensitive; in TX Text Control these flags choose case matching, direction and
        ' the message box.
        Dim i = Me.Text.IndexOf(text, Math.Max(0, Math.Min(start, TextLength)), StringComparison.OrdinalIgnoreCase)
        If i >= 0 Then [Select](i, text.Length)
        Return i
    End Function

    ' The find window: searches on from the selection, wrapping to the start.
    Public Overloads Sub Find()
        Dim f As New Form With {.Text = "Zoeken", .FormBorderStyle = FormBorderStyle.FixedToolWindow, .ClientSize = New Size(330, 40), .ShowInTaskbar = False}
        Dim tb As New TextBox With {.Location = New Point(8, 10), .Width = 220}
        Dim bt As New System.Windows.Forms.Button With {.Text = "Volgende", .Location = New Point(236, 8), .Width = 86}
        AddHandler bt.Click, Sub()
                                 If tb.Text = "" Then Return
                                 If Find(tb.Text, SelectionStart + SelectionLength, FindOptions.NoMessageBox) < 0 AndAlso Find(tb.Text, 0, FindOptions.NoMessageBox) < 0 Then
                                     MessageBox.Show("'" & tb.Text & "' niet gevonden.", "Zoeken")
                                 End If
                             End Sub
        f.Controls.AddRange({tb, bt})
        f.AcceptButton = bt
        f.Show(FindForm())
    End Sub
#End Region

#Region "Dialogs"
    Public Sub FontDialog()
        Using d As New System.Windows.Forms.FontDialog With {.Font = If(SelectionFont, Font), .Color = SelectionColor, .ShowColor = True}
            If d.ShowDialog(FindForm()) = DialogResult.OK Then SelectionFont = d.Font : SelectionColor = d.Color
        End Using
    End Sub

    Public Sub ParagraphFormatDialog()
        ' Only alignment can be changed here; TX Text Control's paragraph dialog also sets indents
        ' and line spacing.
        Dim names = {"Links", "Rechts", "Midden"}
        Dim r = Ask("Alinea", {"Uitlijning"}, {names(SelectionAlignment)}, names)
        If r IsNot Nothing Then SelectionAlignment = CType(Array.IndexOf(names, r(0)), System.Windows.Forms.HorizontalAlignment)
    End Sub

    ' Puts a bullet before each selected paragraph, or takes it away when the first one has it.
    Public Sub ListFormatDialog()
        ' Bullets are plain "• " text put into the paragraphs, not list formatting as in TX Text
        ' Control, so they are saved, searched and counted as ordinary characters.
        Dim t = Text, a = If(SelectionStart = 0, 0, t.LastIndexOf(ChrW(10), SelectionStart - 1) + 1)
        Dim starts As New List(Of Integer) From {a}
        For i = a To Math.Min(SelectionStart + SelectionLength, t.Length) - 2
            If t(i) = ChrW(10) Then starts.Add(i + 1)
        Next
        Dim remove = t.Substring(a).StartsWith("• ")
        For i = starts.Count - 1 To 0 Step -1
            If remove Then
                If t.Substring(starts(i)).StartsWith("• ") Then ReplaceRange(starts(i), 2, "")
            Else
                ReplaceRange(starts(i), 0, "• ")
            End If
        Next
    End Sub

    ' Page size and margins, in centimetres.
    Public Sub SectionFormatDialog(page As Integer)
        Dim cm = Function(d As Double) (d * 0.0254).ToString("0.00")
        Dim r = Ask("Pagina-instelling (cm)", {"Breedte", "Hoogte", "Marge links", "Marge boven", "Marge rechts", "Marge onder"},
                    {cm(PageSize.Width), cm(PageSize.Height), cm(PageMargins.Left), cm(PageMargins.Top), cm(PageMargins.Right), cm(PageMargins.Bottom)})
        If r Is Nothing Then Return
        Dim v = r.Select(Function(s) Double.Parse(s) / 0.0254).ToArray()
        PageSize = New Size(CInt(v(0)), CInt(v(1)))
        PageMargins = New PageMargins(v(2), v(3), v(4), v(5))
    End Sub

    ''' <summary>
    ''' This shows a fixed message instead of a dialog, as ImageAttributesDialog and
    ''' TextFrameAttributesDialog below also do, where TX Text Control opens its table, image and
    ''' text frame dialogs.
    ''' </summary>
    Public Sub TableFormatDialog()
        MessageBox.Show("Tabellen hebben hier geen eigen opmaak: een tab scheidt de cellen.", "Tabel")
    End Sub

    Public Sub ImageAttributesDialog()
        MessageBox.Show("Afbeeldingen staan hier op ware grootte, beperkt tot de paginabreedte.", "Afbeelding")
    End Sub

    Public Sub TextFrameAttributesDialog()
        MessageBox.Show("Dit document kent geen tekstkaders.", "Tekstkader")
    End Sub

    ' A small modal form: one text box per field, or a list for the first field when choices are
    ' given. Returns the values, or Nothing when cancelled.
    Private Function Ask(title As String, fields As String(), values As String(), Optional choices As String() = Nothing) As String()
        Using f As New Form With {.Text = title, .FormBorderStyle = FormBorderStyle.FixedDialog, .MaximizeBox = False, .MinimizeBox = False,
                                  .StartPosition = FormStartPosition.CenterParent, .ClientSize = New Size(300, fields.Length * 30 + 50)}
            Dim boxes As New List(Of Control)
            For i = 0 To fields.Length - 1
                f.Controls.Add(New Label With {.Text = fields(i), .Location = New Point(10, 13 + i * 30), .Width = 110})
                Dim c As Control
                If i = 0 AndAlso choices IsNot Nothing Then
                    Dim cb As New ComboBox With {.DropDownStyle = ComboBoxStyle.DropDownList}
                    cb.Items.AddRange(choices)
                    cb.SelectedItem = values(0)
                    c = cb
                Else
                    c = New TextBox With {.Text = values(i)}
                End If
                c.Location = New Point(125, 10 + i * 30) : c.Width = 160
                f.Controls.Add(c) : boxes.Add(c)
            Next
            Dim ok As New System.Windows.Forms.Button With {.Text = "OK", .DialogResult = DialogResult.OK, .Location = New Point(125, fields.Length * 30 + 15)}
            Dim cancel As New System.Windows.Forms.Button With {.Text = "Annuleren", .DialogResult = DialogResult.Cancel, .Location = New Point(210, fields.Length * 30 + 15)}
            f.Controls.AddRange({ok, cancel})
            f.AcceptButton = ok : f.CancelButton = cancel
            If f.ShowDialog(FindForm()) <> DialogResult.OK Then Return Nothing
            Return boxes.Select(Function(c) c.Text).ToArray()
        End Using
    End Function
#End Region

#Region "Load and save"
    ''' <summary>
    ''' type is ignored and the content decides: RTF when it starts with {\rtf, plain text
    ''' otherwise. Word and WordprocessingML files are therefore not read the way TX Text Control
    ''' reads them.
    ''' </summary>
    Public Sub Load(path As String, type As StreamType)
        Dim s = Encoding.GetEncoding(28591).GetString(File.ReadAllBytes(path))
        quiet = True
        Try
            ImageList.Clear()
            If s.StartsWith("{\rtf") Then
                LoadRtf(s)
            Else
                MyBase.Clear()
                MyBase.Text = File.ReadAllText(path).Replace(vbCrLf, vbLf)
            End If
        Finally
            quiet = False
        End Try
    End Sub

    Private Sub LoadRtf(s As String)
        Dim pics As New List(Of Image)
        s = Regex.Replace(s, "\{\\\*\\txsimg ([A-Za-z0-9+/=]*)\}", Function(m)
                                                                      pics.Add(New Image(Convert.FromBase64String(m.Groups(1).Value)))
                                                                      Return ""
                                                                  End Function)
        ' page settings, twips to hundredths of an inch
        Dim tw = Function(word As String, d As Double) As Double
                     Dim m = Regex.Match(s, "\\" & word & "(\d+)")
                     Return If(m.Success, Math.Round(CInt(m.Groups(1).Value) / 14.4), d)
                 End Function
        PageSize = New Size(CInt(tw("paperw", PageSize.Width)), CInt(tw("paperh", PageSize.Height)))
        PageMargins = New PageMargins(tw("margl", PageMargins.Left), tw("margt", PageMargins.Top), tw("margr", PageMargins.Right), tw("margb", PageMargins.Bottom))
        ' RTF tables: a cell end becomes a tab, except the last of a row; a row end ends the paragraph
        Dim ends = Regex.Matches(s, "\\(cell|row)(?![a-z])")
        Dim sb As New StringBuilder, at = 0
        For i = 0 To ends.Count - 1
            sb.Append(s, at, ends(i).Index - at)
            If ends(i).Groups(1).Value = "row" Then
                sb.Append("\par")
            ElseIf i + 1 = ends.Count OrElse ends(i + 1).Groups(1).Value <> "row" Then
                sb.Append("\tab")
            End If
            at = ends(i).Index + ends(i).Length
        Next
        sb.Append(s, at, s.Length - at)
        Rtf = sb.ToString()
        ImageList.AddRange(pics)
    End Sub

    ''' <summary>
    ''' Every type except AdobePDF and HTMLFormat is written as RTF, where TX Text Control writes
    ''' the format that type names.
    ''' </summary>
    Public Sub Save(path As String, type As StreamType, Optional settings As SaveSettings = Nothing)
        Dim paras = GetParas()
        Select Case type
            Case StreamType.AdobePDF
                Render.Pdf(Me, paras).Save(path)
            Case StreamType.HTMLFormat
                File.WriteAllText(path, ToHtml(paras, If(settings?.DocumentBasePath, ""), path), New UTF8Encoding(False))
            Case Else
                File.WriteAllText(path, ToRtf(paras), Encoding.GetEncoding(28591))
        End Select
    End Sub

    Friend Shared Function FontName(f As Font) As String
        Return If(String.IsNullOrEmpty(f.OriginalFontName), f.Name, f.OriginalFontName)
    End Function

    ' The images that have their mark in the text, in text order.
    Friend Function Pictures() As List(Of Image)
        Dim n = Text.Count(Function(c) c = ChrW(&HFFFC))
        If ImageList.Count > n Then ImageList.RemoveRange(n, ImageList.Count - n)
        Return ImageList
    End Function

    ' The text as paragraphs of runs of one font and colour, read from the RichTextBox.
    Friend Function GetParas() As List(Of Para)
        Dim res As New List(Of Para), t = Text
        Dim s0 = SelectionStart, l0 = SelectionLength
        quiet = True
        Try
            Dim p As New Para With {.Align = AlignAt(0)}
            res.Add(p)
            Dim last As Run = Nothing
            For k = 0 To t.Length - 1
                If t(k) = ChrW(10) Then
                    p = New Para With {.Align = AlignAt(k + 1)}
                    res.Add(p) : last = Nothing
                    Continue For
                End If
                [Select](k, 1)
                Dim f = If(SelectionFont, Font), c = SelectionColor
                If last Is Nothing OrElse Not last.Font.Equals(f) OrElse last.Color.ToArgb <> c.ToArgb Then
                    last = New Run With {.Font = f, .Color = c}
                    p.Runs.Add(last)
                End If
                last.Text.Append(t(k))
            Next
        Finally
            [Select](s0, l0)
            quiet = False
        End Try
        Return res
    End Function

    Private Function AlignAt(pos As Integer) As System.Windows.Forms.HorizontalAlignment
        Try
            [Select](pos, 0)
            Return SelectionAlignment
        Catch ex As Exception
            Return System.Windows.Forms.HorizontalAlignment.Left
        End Try
    End Function

    Private Function ToRtf(paras As List(Of Para)) As String
        Dim fonts As New List(Of String) From {FontName(Font)}, colors As New List(Of Integer)
        Dim body As New StringBuilder, pics = Pictures(), pic = 0
        For i = 0 To paras.Count - 1
            body.Append("\pard").Append({"\ql", "\qr", "\qc"}(paras(i).Align)).Append(" ")
            For Each r In paras(i).Runs
                Dim fn = FontName(r.Font), argb = r.Color.ToArgb
                If Not fonts.Contains(fn) Then fonts.Add(fn)
                If argb <> Color.Black.ToArgb AndAlso Not colors.Contains(argb) Then colors.Add(argb)
                body.Append("{\f" & fonts.IndexOf(fn) & "\fs" & CInt(r.Font.SizeInPoints * 2))
                If r.Font.Bold Then body.Append("\b")
                If r.Font.Italic Then body.Append("\i")
                If r.Font.Underline Then body.Append("\ul")
                body.Append("\cf" & (colors.IndexOf(argb) + 1) & " ")
                For Each ch In r.Text.ToString()
                    Dim v = AscW(ch)
                    Select Case ch
                        Case "\"c, "{"c, "}"c : body.Append("\"c).Append(ch)
                        Case ChrW(9) : body.Append("\tab ")
                        Case ChrW(&HFFFC)
                            body.Append("\u-4?")
                            If pic < pics.Count Then body.Append("{\*\txsimg " & Convert.ToBase64String(pics(pic).Png) & "}")
                            pic += 1
                        Case Else
                            If v >= 32 AndAlso v < 128 Then body.Append(ch) Else body.Append("\u" & If(v > 32767, v - 65536, v) & "?")
                    End Select
                Next
                body.Append("}")
            Next
            If i < paras.Count - 1 Then body.Append("\par").Append(vbCrLf)
        Next
        Dim head As New StringBuilder("{\rtf1\ansi\deff0\uc1{\fonttbl")
        For i = 0 To fonts.Count - 1
            head.Append("{\f" & i & "\fnil " & fonts(i) & ";}")
        Next
        head.Append("}{\colortbl;")
        For Each argb In colors
            Dim c = Color.FromArgb(argb)
            head.Append("\red" & c.R & "\green" & c.G & "\blue" & c.B & ";")
        Next
        head.Append("}" & String.Format("\paperw{0}\paperh{1}\margl{2}\margr{3}\margt{4}\margb{5}", CInt(PageSize.Width * 14.4), CInt(PageSize.Height * 14.4),
                    CInt(PageMargins.Left * 14.4), CInt(PageMargins.Right * 14.4), CInt(PageMargins.Top * 14.4), CInt(PageMargins.Bottom * 14.4)) & vbCrLf)
        Return head.ToString() & body.ToString() & "}"
    End Function

    ' HTML with one <p> a paragraph and a <table> for each table; images are written as PNG files
    ' into basePath (or beside the HTML file) and named by their full path. Merge codes (<<12>>)
    ' stay as they are.
    Private Function ToHtml(paras As List(Of Para), basePath As String, path As String) As String
        If basePath = "" Then basePath = IO.Path.GetDirectoryName(IO.Path.GetFullPath(path))
        Dim inv = Globalization.CultureInfo.InvariantCulture
        Dim pics = Pictures(), pic = 0, inTable = False
        Dim sb As New StringBuilder("<html><head><meta charset=""utf-8""></head><body>" & vbCrLf)
        For Each p In paras
            Dim isRow = Render.IsRow(p)
            If isRow <> inTable Then sb.Append(If(isRow, "<table>", "</table>")) : inTable = isRow
            sb.Append(If(isRow, "<tr><td>", "<p style=""margin:0;text-align:" & {"left", "right", "center"}(p.Align) & """>"))
            If p.Runs.Count = 0 Then sb.Append("&nbsp;")
            For Each r In p.Runs
                Dim span = "<span style=""font-family:'" & FontName(r.Font) & "';font-size:" & r.Font.SizeInPoints.ToString(inv) & "pt" &
                    If(r.Font.Bold, ";font-weight:bold", "") & If(r.Font.Italic, ";font-style:italic", "") & If(r.Font.Underline, ";text-decoration:underline", "") &
                    ";color:#" & (r.Color.ToArgb And &HFFFFFF).ToString("x6") & """>"
                sb.Append(span)
                For Each ch In r.Text.ToString()
                    Select Case ch
                        Case ChrW(9) : sb.Append("</span></td><td>" & span)
                        Case ChrW(11) : sb.Append("<br>")
                        Case "&"c : sb.Append("&amp;")
                        Case "<"c : sb.Append("&lt;")
                        Case ">"c : sb.Append("&gt;")
                        Case ChrW(&HFFFC)
                            If pic < pics.Count Then
                                Dim file = IO.Path.Combine(basePath, "image" & (pic + 1) & ".png")
                                IO.File.WriteAllBytes(file, pics(pic).Png)
                                sb.Append("<img src=""" & file & """>")
                            End If
                            pic += 1
                        Case Else : sb.Append(ch)
                    End Select
                Next
                sb.Append("</span>")
            Next
            sb.Append(If(isRow, "</td></tr>", "</p>") & vbCrLf)
        Next
        If inTable Then sb.Append("</table>")
        sb.Append("</body></html>")
        Return sb.Replace("&lt;&lt;", "<<").Replace("&gt;&gt;", ">>").ToString()
    End Function
#End Region

#Region "Print"
    ' Prints the document as it is now; the handlers stay on the PrintDocument, so a preview can
    ' draw it again.
    Public Sub Print(document As PrintDocument)
        Dim pages = GdiLayout().Pages, nr = 0
        AddHandler document.BeginPrint, Sub(s, e) nr = If(document.PrinterSettings.PrintRange = PrintRange.SomePages, Math.Max(0, document.PrinterSettings.FromPage - 1), 0)
        AddHandler document.PrintPage, Sub(s, e)
                                            If e.Graphics IsNot Nothing AndAlso nr < pages.Count Then Render.Draw(e.Graphics, pages(nr))
                                            nr += 1
                                            Dim last = pages.Count
                                            If document.PrinterSettings.PrintRange = PrintRange.SomePages Then last = Math.Min(last, document.PrinterSettings.ToPage)
                                            e.HasMorePages = nr < last
                                        End Sub
        document.Print()
    End Sub

    Friend Function GdiLayout() As Render
        Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
            Return New Render(Me, GetParas(), Function(s, f) g.MeasureString(s, f, PointF.Empty, Render.Typographic).Width * 72 / g.DpiX)
        End Using
    End Function
#End Region
End Class

Public Class Selection
    Private ReadOnly tx As TextControl

    Friend Sub New(tx As TextControl)
        Me.tx = tx
    End Sub

    Public Property Start As Integer
        Get
            Return tx.SelectionStart
        End Get
        Set(value As Integer)
            tx.Select(value, 0)
        End Set
    End Property

    Public ReadOnly Property Length As Integer
        Get
            Return tx.SelectionLength
        End Get
    End Property

    Public Property Text As String
        Get
            Return tx.SelectedText
        End Get
        Set(value As String)
            tx.InsertText(value)
        End Set
    End Property

    Private ReadOnly Property Current As Font
        Get
            Return If(tx.SelectionFont, tx.Font)
        End Get
    End Property

    Public Property FontName As String
        Get
            Return TextControl.FontName(Current)
        End Get
        Set(value As String)
            tx.SelectionFont = New Font(value, Current.SizeInPoints, Current.Style)
        End Set
    End Property

    ' Font size in twips (20 a point).
    Public Property FontSize As Integer
        Get
            Return CInt(Current.SizeInPoints * 20)
        End Get
        Set(value As Integer)
            tx.SelectionFont = New Font(TextControl.FontName(Current), value / 20.0F, Current.Style)
        End Set
    End Property
End Class

' Headers and footers are not kept by this stand-in: an item only carries its type.
Public Class HeaderFooterCollection
    Public Function GetItem(type As HeaderFooterType) As HeaderFooter
        Return New HeaderFooter With {.Type = type}
    End Function
End Class

Public Class HeaderFooter
    Public Property Type As HeaderFooterType

    ''' <summary>
    ''' This does nothing here, as no header or footer is kept; in TX Text Control it makes the
    ''' header or footer the part being edited.
    ''' </summary>
    Public Sub Activate()
    End Sub
End Class
