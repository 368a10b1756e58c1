' Builds print jobs for images, grids, invoice panels and whole forms with the C1 preview library,
' and holds helpers for unit conversion, text measuring and formatting. Each print method fills a
' new frmPreview, either its doc or its preview control's document. Then, depending on lPreview
' and VIRTUAL, it shows the form as a preview, prints it, or hands it to PrintVirtual, which
' exports a PDF to a print-queue folder and passes the path to Mainform. PrintForm captures a form
' with GetFormImage and feeds the bitmap to Printimage. Calcmm's scale of 794 pixels to 210 mm
' ties panel pixel positions to millimetre positions on the page, and getTextwidth reuses it.
Imports C1.C1Preview
Imports System.Drawing.Printing
Imports System.IO

Partial Public Class clPrintPreview
    Private Const TicketBold = (ChrW(27) + ChrW(124) + "bC") '"␛|bC"
    Private Const TicketUnderline = (ChrW(27) + ChrW(124) + "uC") '"␛|uC"
    Private Const TicketWide = (ChrW(27) + ChrW(124) + "2C") '"␛|2C"
    Private Const ticketNormal = (ChrW(27) + ChrW(124) + "N") '"␛|N"
    Private Const TicketLogo = (ChrW(27) + ChrW(124) + "1B") '"␛|1B"
    Private Const TicketCut = (ChrW(27) + ChrW(124) + "fP") '"␛|fP"
    Private Const TicketDrawer1 = (ChrW(27) + ChrW(112) + ChrW(0)) '"␛p␀"
    Private Const TicketDrawer2 = (ChrW(27) + ChrW(112) + ChrW(1)) '"␛p␁"
    Private Const TicketCenter = (ChrW(27) + ChrW(124) + "cA") '"␛|cA"
    Private Const TicketRight = (ChrW(27) + ChrW(124) + "rA") '"␛|rA"
    Private Const Ticket2mm = (ChrW(27) + ChrW(124) + "200uF") '"␛|200uF"
    Private Const Ticket5mm = (ChrW(27) + ChrW(124) + "500uF") '"␛|500uF"

    Private Const FontNormal As Integer = 0
    Private Const Font9x7 As Integer = 1
    Private Const FontVet As Integer = 8
    Private Const PrinterFontUnderline As Integer = 128
    Private Const DoubleHeight As Integer = 16
    Private Const DoubleWidth As Integer = 32
    Private Const Aligncenter As Integer = 1

    Private Const GS As Byte = &H1D

    ''' <summary>
    ''' Used by Printimage, PrintFlex and PrintForm to report caught exceptions through
    ''' Errorhandler.
    ''' </summary>
    Private mysql As clMySQL = New clMySQL
    Private CM As New clCommon
    ''' <summary>
    ''' Win32 BitBlt, used by GetFormImage to copy pixels from the form's device context into the
    ''' bitmap's.
    ''' </summary>
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Int32, ByVal nYDest _
As Int32, ByVal nWidth As Int32, ByVal nHeight As Int32, ByVal _
hdcSrc As IntPtr, ByVal nXSrc As Int32, ByVal nYSrc As Int32, ByVal _
dwRop As Int32) As Boolean

    ''' <summary>
    ''' Wraps one image in a C1 document with 5 mm top and bottom margins, 8 mm side margins, a
    ''' centred lHeader and a page-number footer, then previews or prints it. lParent only matters
    ''' on the preview path, where it becomes the MDI parent.
    ''' </summary>
    Public Sub Printimage(ByVal lImage As Image, ByVal lParent As Form, Optional ByVal lPreview As Boolean = True, Optional ByVal lStretch As Boolean = False, Optional ByVal lHeader As String = "", Optional ByVal lLandscape As Boolean = True)
        Dim prn As frmPreview
        Dim imgl As ImageAlign
        Try
            prn = New frmPreview
            prn.doc.DocumentInfo.Author = "velsarix"
            prn.doc.DocumentInfo.Title = "print"
            prn.doc.PageLayout.PageSettings.Landscape = lLandscape
            prn.doc.PageLayout.PageSettings.BottomMargin = "5mm"
            prn.doc.PageLayout.PageSettings.TopMargin = "5mm"
            prn.doc.PageLayout.PageSettings.LeftMargin = "8mm"
            prn.doc.PageLayout.PageSettings.RightMargin = "8mm"
            prn.doc.PageLayout.PageHeader = New RenderText(lHeader)
            prn.doc.PageLayout.PageHeader.Style.TextAlignHorz = AlignHorzEnum.Center
            prn.doc.PageLayout.PageHeader.Style.Spacing.Bottom = "1mm"
            prn.doc.PageLayout.PageHeader.Style.Borders.Bottom = LineDef.Default
            ' [PageNo] and [PageCount] are tags the C1 document replaces with the page number and
            ' page total when it renders.
            prn.doc.PageLayout.PageFooter = New RenderText("Pagina [PageNo] van [PageCount]")
            prn.doc.PageLayout.PageFooter.Style.TextAlignHorz = AlignHorzEnum.Center
            prn.doc.PageLayout.PageFooter.Style.Spacing.Top = "1mm"
            prn.doc.PageLayout.PageFooter.Style.Borders.Top = LineDef.Default
            imgl = New ImageAlign
            ' BestFit scales the image to the area it gets, which the stretch branch below widens
            ' or heightens.
            imgl.BestFit = True
            Dim renderimage As RenderImage = New RenderImage(lImage, imgl)
            prn.doc.Outlines.Add("Layout", renderimage)
            prn.doc.Body.Children.Add(renderimage)
            If lStretch Then
                ' Picks which side to pin by aspect ratio. A 1000x600 image gives 1000/1.4578947 ≈
                ' 686 > 600, so its width is set to 281 mm. A 1000x800 image fails the test, so
                ' its height is set to 190 mm in landscape or 260 mm in portrait.
                If (lImage.Width / 1.4578947) > lImage.Height Then
                    prn.doc.Body.Children(0).Width = New Unit(281, UnitTypeEnum.Mm)
                ElseIf lLandscape Then
                    prn.doc.Body.Children(0).Height = New Unit(190, UnitTypeEnum.Mm)
                Else
                    prn.doc.Body.Children(0).Height = New Unit(260, UnitTypeEnum.Mm)
                End If
            End If

            ' Lays out the body after the size changes and before it is printed or shown.
            prn.doc.Reflow()
            ' With lPreview False the document prints at once, or goes to PrintVirtual when
            ' VIRTUAL is set. With lPreview True and VIRTUAL set, nothing is shown or printed.
            If Not lPreview Then
                Dim setting As New PrinterSettings
                setting.Duplex = Drawing.Printing.Duplex.Default
                If VIRTUAL Then
                    PrintVirtual(prn)
                Else
                    prn.doc.Print(setting, True)
                End If
            Else
                If Not VIRTUAL Then
                    Try
                        ' A failed MdiParent assignment, such as a parent that is not an MDI
                        ' container, is swallowed, and Finally still shows the form.
                        prn.MdiParent = lParent
                    Catch ex As Exception
                    Finally
                        prn.Show()
                    End Try
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the preview control's document to a PDF in PRESYSFOLDER\Database\printqueue, named
    ''' from the current time down to ten-thousandths of a second, and gives the full path to
    ''' Mainform.SendPDFToBrowser. Being Shared, it needs no instance, but callers must fill the
    ''' document first.
    ''' </summary>
    Public Shared Sub PrintVirtual(ByVal prn As frmPreview)
        Dim pdfFile As String
        Dim folder As String = IO.Path.Combine(PRESYSFOLDER, Database, "printqueue")
        pdfFile = Format(Now, "yyyyMMddhhmmssffff")
        Dim pdfExp As C1.C1Preview.Export.PdfExporter = TryCast(C1.C1Preview.Export.ExportProviders.PdfExportProvider.NewExporter(), C1.C1Preview.Export.PdfExporter)
        pdfExp.Document = prn.C1PrintPreviewControl1.Document
        ' With options off, the exporter writes the file without showing its options dialog.
        pdfExp.ShowOptions = False
        pdfExp.Export(IO.Path.Combine(folder, pdfFile + ".pdf"))
        pdfExp = Nothing
        Mainform.SendPDFToBrowser(IO.Path.Combine(folder, pdfFile + ".pdf"))
    End Sub
    ''' <summary>
    ''' Prints or previews a C1FlexGrid through the grid's own PrintDocument, which becomes the
    ''' preview control's document. step_ records how far the method got and is passed to
    ''' Errorhandler with the header, so a logged failure shows which stage threw.
    ''' </summary>
    Public Sub PrintFlex(ByVal lflex As C1.Win.C1FlexGrid.C1FlexGrid, ByVal lParent As Form, ByVal lPrintflags As C1.Win.C1FlexGrid.PrintGridFlags, Optional ByVal lPreview As Boolean = True, Optional ByVal lHeader As String = "", Optional ByVal lLandscape As Boolean = False)
        Dim prnUnit As Unit
        Dim prn As frmPreview
        Dim ishowcursor As Boolean
        Dim step_ As Long = 0
        Try
            prn = New frmPreview
            ishowcursor = lflex.ShowCursor
            prn.doc.PageLayout.PageSettings.LeftMargin = 10
            prn.doc.PageLayout.PageSettings.RightMargin = 10
            step_ = 10
            ' Redraw goes off, the cursor is hidden and the selection moves to cell 0,0 while the
            ' print document is set up. The cursor and redraw settings are restored at step 60.
            lflex.Redraw = False
            lflex.ShowCursor = False
            lflex.Select(0, 0)
            lflex.PrintParameters.Header = lHeader
            ' Now is turned into text with the current culture's date format.
            lflex.PrintParameters.Footer = "Print :" & Now
            lflex.PrintParameters.PrintGridFlags = lPrintflags
            step_ = 20
            prn.C1PrintPreviewControl1.SuspendLayout()
            If lLandscape Then
                lflex.PrintParameters.PrintDocument.DefaultPageSettings.Landscape = True
            Else
                lflex.PrintParameters.PrintDocument.DefaultPageSettings.Landscape = False
            End If
            step_ = 30
            ' PageSettings margins are in hundredths of an inch, so 39 is about 10 mm on each
            ' side.
            lflex.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Left = 39
            lflex.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Right = 39
            lflex.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Top = 39
            lflex.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Bottom = 39
            step_ = 40
            ' Assigning the grid's PrintDocument is what fills the preview. It sits between
            ' SuspendLayout and ResumeLayout so the control lays out once.
            prn.C1PrintPreviewControl1.Document = lflex.PrintParameters.PrintDocument
            step_ = 50
            prn.C1PrintPreviewControl1.ResumeLayout()
            step_ = 60
            lflex.ShowCursor = ishowcursor
            lflex.Redraw = True
            ' Unlike Printimage, VIRTUAL takes precedence over lPreview here, so a virtual run
            ' exports a PDF whichever mode was asked for.
            If VIRTUAL Then
                PrintVirtual(prn)
            Else
                If Not lPreview Then
                    step_ = 100

                    Dim setting As New PrinterSettings
                    setting.Duplex = Drawing.Printing.Duplex.Simplex
                    step_ = 110
                    ' Printing goes through the preview pane, and the form, never shown, is then
                    ' closed.
                    prn.C1PrintPreviewControl1.PreviewPane.Print()
                    step_ = 120
                    prn.Close()
                Else
                    step_ = 200

                    ' A parent is assigned only if it is an MDI container, so a plain form parent
                    ' gets a free-standing preview.
                    If lParent.IsMdiContainer Then prn.MdiParent = lParent
                    prn.Show()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , "Print header = " & lHeader, step_)
        End Try

    End Sub

    ''' <summary>
    ''' Redraws an invoice layout panel onto one page: the logo picture box, the vsdetail grid as an
    ''' image, and every Label, each at its panel position converted to millimetres by Calcmm. The
    ''' panel must contain controls named piclogo and vsdetail; a missing one raises an exception,
    ''' caught below and shown in a message box.
    ''' </summary>
    Public Sub PrintInvoiceSETUP(ByVal lSheet As Panel, ByVal lParent As Form, Optional ByVal lPreview As Boolean = True)
        Dim prn As frmPreview
        Dim lctrls As Object
        Try
            prn = New frmPreview
            ' Panel width picks the paper: 794 px maps to A4 and 561 px to A5, where Calcmm(561) ≈
            ' 148.4 mm is close to A5's 148 mm width. Any other width falls back to A4.
            Select Case lSheet.Width
                Case 794
                    prn.doc.PageLayout.PageSettings.PaperKind = PaperKind.A4
                Case 561
                    prn.doc.PageLayout.PageSettings.PaperKind = PaperKind.A5
                Case Else
                    prn.doc.PageLayout.PageSettings.PaperKind = PaperKind.A4
            End Select

            prn.doc.DocumentInfo.Author = "velsarix"
            prn.doc.DocumentInfo.Title = "invoice_template"
            prn.doc.PageLayout.PageSettings.Landscape = False
            ' Zero margins keep each control's offset in the panel equal to its offset from the
            ' page edge.
            prn.doc.PageLayout.PageSettings.BottomMargin = "0mm"
            prn.doc.PageLayout.PageSettings.TopMargin = "0mm"
            prn.doc.PageLayout.PageSettings.LeftMargin = "0mm"
            prn.doc.PageLayout.PageSettings.RightMargin = "0mm"
            prn.doc.AllowNonReflowableDocs = True
            prn.doc.StartDoc()

            If lSheet.Controls("piclogo").Visible Then
                Dim piclogo As ImageAlign = New ImageAlign
                piclogo.KeepAspectRatio = True
                piclogo.StretchHorz = True
                piclogo.StretchVert = True
                ' The height argument is empty, so the logo's height follows from the given width
                ' and KeepAspectRatio.
                prn.doc.RenderDirectImage(Calcmm(lSheet.Controls("piclogo").Left), Calcmm(lSheet.Controls("piclogo").Top), CType(lSheet.Controls("piclogo"), System.Windows.Forms.PictureBox).Image, Calcmm(lSheet.Controls("piclogo").Width), "", piclogo)
            End If


            If lSheet.Controls("vsdetail").Visible Then
                Dim imgdetail As ImageAlign = New ImageAlign
                imgdetail.KeepAspectRatio = True
                imgdetail.StretchHorz = True
                imgdetail.StretchVert = True
                ' CreateImage snapshots the grid as a bitmap, so it is placed as a single picture
                ' rather than as a paged grid.
                Dim Imgflex As Image = CType(lSheet.Controls("vsdetail"), C1.Win.C1FlexGrid.C1FlexGrid).CreateImage
                prn.doc.RenderDirectImage(Calcmm(lSheet.Controls("vsdetail").Left), Calcmm(lSheet.Controls("vsdetail").Top), Imgflex, Calcmm(lSheet.Controls("vsdetail").Width), "", imgdetail)
            End If


            ' Labels are rendered whether they are visible or not, unlike the logo and grid. Late
            ' binding reads left, top and text from the Object.
            For Each lctrls In lSheet.Controls
                If TypeOf (lctrls) Is Label Then

                    prn.doc.RenderDirectText(Calcmm(lctrls.left), Calcmm(lctrls.top), lctrls.text, "", CType(lctrls, System.Windows.Forms.Label).Font, CType(lctrls, System.Windows.Forms.Label).ForeColor, AlignHorzEnum.Left)

                End If
            Next
            prn.doc.EndDoc()

            If lPreview Then
                If Not VIRTUAL Then
                    prn.MdiParent = lParent
                    prn.Show()
                End If
            Else
                If Not VIRTUAL Then
                    Dim prin As New PrinterSettings
                    ' The printer name comes from ST3(26). On the preview path, nothing is shown
                    ' when VIRTUAL is set.
                    prin.PrinterName = ST3(26)
                    prn.doc.Print((prin))
                Else
                    PrintVirtual(prn)
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message + ChrW(10) + ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Scales a pixel offset to millimetres at 794 px = 210 mm, so 397 gives 105, returned as
    ''' "105mm". Str always writes a period as the decimal separator and puts a leading space before
    ''' positive values, which Trim removes.
    ''' </summary>
    Public Function Calcmm(ByVal lValue As Long) As String
        Dim temp As Double
        temp = (210 * lValue) / 794
        Return Trim(Str(temp)) + "mm"

    End Function

    ''' <summary>
    ''' Multiplies by 15 and divides by 1440, the number of twips per inch, so 96 gives 1440/1440 =
    ''' 1, returned as "1in".
    ''' </summary>
    Public Function PixelsToInch(ByVal lPix As Long) As String
        Dim temp As Double
        temp = lPix * 15
        temp = temp / 1440
        Return Trim(Str(temp) + "in")

    End Function
    ''' <summary>
    ''' The Double quotient is converted back to Integer by rounding, not truncation, so 30 gives 2
    ''' and 38 gives 2.53, which becomes 3.
    ''' </summary>
    Public Function PX(ByVal lvalue As Integer) As Integer
        Return lvalue / 15
    End Function
    ''' <summary>
    ''' Captures a form into a new bitmap the size of the form's outer bounds. It copies from the
    ''' form's client device context with a negative source offset to reach the border and title
    ''' bar. The caller owns the returned bitmap and must dispose it.
    ''' </summary>
    Public Function GetFormImage(ByVal lform As Form) As Bitmap
        Dim gfxScreenshot As Graphics
        gfxScreenshot = lform.CreateGraphics()
        Dim FormSize As New Size
        FormSize = lform.Size
        Dim bmpScreenshot As New Bitmap(FormSize.Width, FormSize.Height, gfxScreenshot)

        ' Create a graphic from the Bitmap.
        Dim gfxBitmap As Graphics = Graphics.FromImage(bmpScreenshot)

        ' Get the device context of the screen.
        Dim dc1 As IntPtr = gfxScreenshot.GetHdc
        ' Get the device context of the Bitmap.
        Dim dc2 As IntPtr = gfxBitmap.GetHdc
        ' Copy the screen image to the Bitmap.
        Dim xDelta As Integer    ' Width of x frame.
        Dim yDelta As Integer    ' Height of y frame including title.
        xDelta = lform.Width - lform.ClientRectangle.Width
        yDelta = lform.Height - lform.ClientRectangle.Height
        Dim xSize As Integer
        Dim SM1 As Integer
        ' Half the width difference is taken as one side border, and the rest of the height
        ' difference as title bar plus top border. An 816x489 form with an 800x450 client gives
        ' xDelta 16, SM1 8, yDelta 39 and ySize 31, so copying starts at (-8, -31) from the client
        ' origin.
        SM1 = xDelta \ 2
        Dim ySize As Integer
        ySize = yDelta - SM1
        ' 13369376 is SRCCOPY, a plain copy of the source pixels. The width and height passed add
        ' up to the form's outer size.
        BitBlt(dc2, 0, 0, lform.ClientRectangle.Width + xDelta, lform.ClientRectangle.Height + yDelta, dc1, -SM1, -ySize, 13369376)


        ' Free resources.
        gfxScreenshot.ReleaseHdc(dc1)
        ' Both device contexts are released before their Graphics objects are disposed, since a
        ' Graphics holding an HDC must release it first.
        gfxBitmap.ReleaseHdc(dc2)
        gfxBitmap.Dispose()
        gfxScreenshot.Dispose()
        Return bmpScreenshot
    End Function

    ''' <summary>
    ''' Prints or previews a form's screenshot through Printimage: stretched, in landscape, with the
    ''' form's caption as header and its ParentForm as MDI parent.
    ''' </summary>
    Public Sub PrintForm(ByVal lForm As Form, Optional ByVal lPreview As Boolean = True)
        Try
            Dim screenshot As Bitmap = GetFormImage(lForm)
            Dim Img As Image
            Dim Mstream As New MemoryStream
            Dim imgformat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp
            ' The bitmap is round-tripped through a BMP stream and then copied with New Bitmap. An
            ' image from Image.FromStream needs its stream kept open, but the copy survives the
            ' stream being closed.
            screenshot.Save(Mstream, imgformat)
            screenshot.Dispose()
            Using streamImg As Image = Image.FromStream(Mstream)
                Img = New Bitmap(streamImg)
            End Using
            Mstream.Close()
            Mstream.Dispose()
            Printimage(Img, lForm.ParentForm, lPreview, True, lForm.Text, True)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Measures with a Graphics over a throwaway 1x1 bitmap, so no control or screen is needed.
    ''' </summary>
    Public Function TrimText(ByVal lText As String, ByVal lFont As Font, ByVal MaxWidth As Integer, Optional ByVal lfront As Boolean = False) As String
        Dim txt As String = lText
        Dim bm As New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim sizeM As New SizeF
        sizeM = gr.MeasureString(txt, lFont)

        ' Characters are cut from the start until the width drops strictly below MaxWidth or no
        ' text is left, so the end of the text is what stays. With lfront set, two characters go
        ' on each pass.
        Do Until sizeM.Width < MaxWidth OrElse txt.Length = 0
            If lfront = False Then
                txt = txt.Substring(1, txt.Length - 1)
            Else
                ' When one character is left, Math.Min keeps Substring from passing the end, and
                ' the result is an empty string.
                txt = txt.Substring(Math.Min(2, txt.Length))
            End If
            sizeM = gr.MeasureString(txt, lFont)
        Loop
        gr.Dispose()
        bm.Dispose()
        Return txt
    End Function
    ''' <summary>
    ''' Rounds to two decimals and formats with two fixed places, so 3.14159 gives "3.14" and 2
    ''' gives "2.00". The decimal separator follows the current culture.
    ''' </summary>
    Public Function GetCurformat(ByVal lvalue As Double) As String
        Dim temp As Double
        Dim ostring As Object
        temp = Math.Round(lvalue, 2)
        ostring = Format(temp, "0.00")
        Return ostring
    End Function

    ''' <summary>
    ''' Packs the flags as bold 1, italic 2, underline 4 and strikeout 8, the same values as
    ''' System.Drawing.FontStyle, so bold with underline gives 5. Each Boolean is compared with the
    ''' string "0" under loose typing, which is true only for a True flag.
    ''' </summary>
    Public Function GetFontStyle(ByVal lBold As Boolean, ByVal lItalic As Boolean, ByVal lfontunderline As Boolean, ByVal lfontStrikeThru As Boolean) As Byte
        Dim lstyle As Byte
        lstyle = 0
        If lBold <> "0" Then
            lstyle = lstyle + 1
        End If
        If lItalic <> "0" Then
            lstyle = lstyle + 2
        End If
        If lfontunderline <> "0" Then
            lstyle = lstyle + 4
        End If
        If lfontStrikeThru <> "0" Then
            lstyle = lstyle + 8
        End If
        Return lstyle
    End Function
    ''' <summary>
    ''' Measures the text's width in pixels, rounds it and converts it with Calcmm, so 100 px comes
    ''' back as about "26.448mm".
    ''' </summary>
    Public Function getTextwidth(ByVal lText As String, ByVal lfont As Font) As String
        Dim bm As New Bitmap(1, 1, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim gr As Graphics = Graphics.FromImage(bm)
        Dim sizeM As New SizeF
        sizeM = gr.MeasureString(lText, lfont)
        gr.Dispose()
        bm.Dispose()
        Return Calcmm(Math.Round(sizeM.Width))
    End Function

End Class
