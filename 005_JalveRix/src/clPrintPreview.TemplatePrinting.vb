' Builds a paged invoice or ticket document from a stored layout array and the template's field
' table, then prints, previews, mails or saves it as PDF. PrintTemplate picks the layout array,
' reloading the invoice layout when the invoice's group uses another template, and loads the data
' through clTemplate. It may add guarantee and contractant rows to the detail list, then draws
' each page in turn: an optional logo, positioned fields from tblfields, column headers and one
' page's share of detail rows. Totals appear only on the last page. After EndDoc, the destination
' and the printing flags decide the output, and extra ticket runs may follow.
Option Explicit On

Imports System.IO
Imports ADODB
Imports JalveRix.clsLibrary
Imports C1.C1Preview

Partial Public Class clPrintPreview
    ''' <summary>
    ''' Returns only what SaveAsPDF gives back for the two PDF destinations, and an empty string in
    ''' every other case, including after an error. lID is an invoice id when lType is Invoice and
    ''' is passed as the record id to clTemplate otherwise. The document is built when lPreview is
    ''' True or the layout's copy count is above zero. Printing happens only when lPreview is False,
    ''' and Destination is only consulted when lPreview is True. lcopy is only passed on to
    ''' getDescription.
    ''' </summary>
    Public Function PrintTemplate(ByVal dbconn As Connection, ByVal lType As TemplateType, ByVal lID As Long, Optional ByVal lPreview As Boolean = True, Optional ByVal Destination As InvoiceDestination = InvoiceDestination.preview, Optional ByVal lcopy As Boolean = False) As String
        ' Holds only the guarantee query once it is built, so the error handler gets that text, or
        ' an empty string if the failure came before it.
        Dim _sql As String = ""
        Dim _Reservationid As Long = 0
        Dim _secondarylanguage As String = ""
        Dim _customerEmail As String = ""

        Try
            Dim Templates() As String
            Dim _currenttemplate As Integer = 0
            Dim TemplateID As Integer
            ' For invoices the layout comes from the invoice's group. If the subquery finds no
            ' row, TemplateID stays 0 and that template id is compared and loaded instead.
            If lType = TemplateType.Invoice Then
                TemplateID = 0
                Dim SQL As String = "select fldtemplate from tblinvoicegroup where fldid = (select fldgroupid from tblinvoice where fldinvoiceid = " & lID & ");"

                Dim rs As New Recordset()
                rs.Open(SQL, dbconn)
                If Not rs.EOF Then TemplateID = CInt(rs.Fields("fldtemplate").Value)
                rs.Close()
                ' The reload happens only when the group's template differs from the one already
                ' in clGlobal, so repeated prints from one group do not reload it.
                If TemplateID <> clGlobal.CurrentInvoiceTemplate Then
                    Dim Setup As New clSetup
                    Setup.LoadInvoiceTemplate(dbconn, CByte(TemplateID))
                End If
                ' Templates refers to the shared clGlobal array rather than a copy, so the default
                ' written into entry 76 further down stays for later calls. _currenttemplate is
                ' read back from clGlobal after any reload, and it selects the tblfields rows.
                Templates = clGlobal.InvoiceTemplate
                _currenttemplate = clGlobal.CurrentInvoiceTemplate
            Else
                ' Tickets always use the ticket layout, and their field rows are chosen by the
                ' setting in ST2(186).
                Templates = clGlobal.TicketTemplate
                _currenttemplate = CInt(clGlobal.ST2(186))
            End If

            ' Entry 5 is the copy count used when printing. With a count of zero and no preview,
            ' nothing is rendered, but the ticket runs at the end can still take place.
            If CDbl(Templates(5)) > 0 Or lPreview Then
                Dim Invoice As New clsLibrary.clTemplate(lType, lID, dbconn)
                ' Sum of quantity times price over the unvalidated guarantees. It stays 0 for
                ' tickets, when ST1(58) is off or when there is no reservation, and feeds fields
                ' 78 and 79.
                Dim ReservationBail As Double = 0
                _Reservationid = Invoice.getReservationid

                If lType = TemplateType.Invoice Then
                    If clGlobal.ST1(58) = True Then
                        If _Reservationid > 0 Then
                            Dim rsguarantees As New Recordset
                            ' Only guarantees with fldvalidated = 0 are listed, oldest first by
                            ' flddatetime, with each product's description taken from tblproducts.
                            _sql = " select  (select flddescription from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid) as description, fldqty, fldprice as price from tblguarantees where fldreservationid = " & _Reservationid & " AND fldvalidated = 0 ORDER BY flddatetime;"
                            rsguarantees.Open(_sql, dbconn)
                            If Not rsguarantees.EOF Then
                                ' Adds a blank separator row and then a heading row. The fifth
                                ' argument, where the guarantee rows pass their quantity, is read
                                ' back through getQTY when rows flagged True are drawn, so 4 gives
                                ' the bold-underlined style and 5 gives the bold right-aligned
                                ' total.
                                Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", "", 1, 0, 0, 0, 0, 0))
                                Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", CStr(IIf(clGlobal._ML, clGlobal._TL(3080), "Waarborgen") & " & Diversen"), 1, 4, 0, 0, 0, 0))
                                Do While Not rsguarantees.EOF
                                    Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(False, "-", CStr(rsguarantees.Fields("description").Value), 1, CDbl(rsguarantees.Fields("fldqty").Value), CDbl(rsguarantees.Fields("price").Value), 0, 0, 0))
                                    ' Example: two guarantees of 2 x 50 and 1 x 25 give
                                    ' ReservationBail = 125, which the total row shows and field
                                    ' 79 adds to the unpaid amount.
                                    ReservationBail += rsguarantees.Fields("fldqty").Value * rsguarantees.Fields("price").Value
                                    rsguarantees.MoveNext()
                                Loop
                                Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", CStr(IIf(clGlobal._ML, clGlobal._TL(3103), "Totaal waarborgen")), 0, 5, ReservationBail, 0, 0, 0))
                            End If
                            ' The recordset is closed whether or not it returned rows. The heading
                            ' and total rows are only added when at least one guarantee exists.
                            rsguarantees.Close()
                        End If
                    End If

                    ' For contractant invoices, two blank rows and two setup texts from ST3(122)
                    ' and ST3(123) are appended in the bold-underlined style. This happens after
                    ' the guarantees, so they always come last in the list.
                    Dim blnContractant As Boolean = False
                    Dim rscontractant As New Recordset
                    rscontractant.Open("select fldcontractant from tblinvoice where fldinvoiceid = " & lID & ";", dbconn)
                    If Not rscontractant.EOF Then
                        blnContractant = CBool(rscontractant.Fields("fldcontractant").Value)
                    End If
                    rscontractant.Close()
                    If blnContractant Then
                        Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", "", 0, 0, 0, 0, 0, 0))
                        Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", "", 0, 0, 0, 0, 0, 0))
                        Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", clGlobal.ST3(122), 0, 4, 0, 0, 0, 0))
                        Invoice.getDetail.Add(New clsLibrary.clTemplateDetail(True, "", clGlobal.ST3(123), 0, 4, 0, 0, 0, 0))
                    End If
                End If

                ' Lines per page come from entry 73, which is also the height of the frame drawn
                ' around the details: divide by 15, take off 18 for the header band, then
                ' integer-divide by 17, the height of each row. Example: 6000 / 15 = 400, minus 18
                ' is 382, and 382 \ 17 = 22 rows. If the result is 0, the page count division
                ' below throws and the Catch handles it.
                Dim LinesPerPage As Object = CLng(CDbl(Templates(73)) / 15 - 18) \ 17

                Dim ndets As Integer = Invoice.getDetail.Count
                ' Integer division of one less than the count, plus one, so zero details still
                ' give one page. Example: 30 rows at 22 per page gives 29 \ 22 + 1 = 2 pages.
                Dim NumberOfPages As Object = ((ndets - 1) \ LinesPerPage) + 1

                Dim doc As New frmPreview
                ' Entry 1 is the paper width. After Px, exactly 794 selects A4 and 561 selects A5,
                ' and any other width falls back to A4. As a result, the conditions-page Select
                ' below always matches one of its two cases.
                Dim PaperWidth As Integer = Px(CInt(Templates(1)))
                If PaperWidth = 794 Then
                    doc.doc.PageLayout.PageSettings.PaperKind = Printing.PaperKind.A4
                ElseIf PaperWidth = 561 Then
                    doc.doc.PageLayout.PageSettings.PaperKind = Printing.PaperKind.A5
                Else
                    doc.doc.PageLayout.PageSettings.PaperKind = Printing.PaperKind.A4

                End If

                doc.doc.DocumentInfo.Author = "velsarix"
                doc.doc.DocumentInfo.Title = "invoice"
                doc.doc.PageLayout.PageSettings.Landscape = False
                ' All margins are zero, so every position drawn below is measured from the paper
                ' edge.
                doc.doc.PageLayout.PageSettings.BottomMargin = "0mm"
                doc.doc.PageLayout.PageSettings.TopMargin = "0mm"
                doc.doc.PageLayout.PageSettings.LeftMargin = "0mm"
                doc.doc.PageLayout.PageSettings.RightMargin = "0mm"
                doc.doc.AllowNonReflowableDocs = True

                Dim PageCounter As Integer = 0
                ' Each pass draws one full page: logo, fields, headers and that page's slice of
                ' detail rows. The first pass opens the document and every later pass starts a new
                ' page.
                For PageCounter = 1 To NumberOfPages
                    If PageCounter = 1 Then
                        doc.doc.StartDoc()
                    Else
                        ' When entry 77 is set, a conditions page is inserted before each page
                        ' after the first, and another after the last page, so every invoice page
                        ' is followed by one. The RTF text comes from conditions.rtf in GlobalDir.
                        ' If that file is missing, a fixed or translated notice is printed
                        ' instead.
                        If CBool(Templates(77)) = True Then
                            doc.doc.NewPage()
                            Dim fout As String = IO.Path.Combine(GlobalDir, "conditions.rtf")
                            Dim str As String = CStr(IIf(clGlobal._ML, clGlobal._TL(2202), "Voorwaarden zijn niet gekend voor dit systeem!"))
                            If My.Computer.FileSystem.FileExists(fout) = True Then
                                Dim sr As New StreamReader(fout)
                                str = sr.ReadToEnd()
                                sr.Close()
                            End If
                            Select Case doc.doc.PageLayout.PageSettings.PaperKind
                                Case Printing.PaperKind.A4
                                    doc.doc.RenderDirectRichText("10mm", "10mm", str, "180mm", "277mm")
                                Case Printing.PaperKind.A5
                                    doc.doc.RenderDirectRichText("6mm", "6mm", str, "138mm", "190mm")
                            End Select
                        End If
                        doc.doc.NewPage()
                    End If

                    ' Entry 3 turns the logo on, but it is drawn only if customerlogo.bmp exists.
                    ' It is drawn on every page at the position in entries 74 and 75, with the
                    ' width from entry 4, and its aspect ratio is kept.
                    If CBool(Templates(3)) = True Then
                        If My.Computer.FileSystem.FileExists(IO.Path.Combine(GlobalDir, "customerlogo.bmp")) Then
                            Dim imgalign As New C1.C1Preview.ImageAlign
                            imgalign.KeepAspectRatio = True
                            imgalign.StretchHorz = True
                            imgalign.StretchVert = True

                            Dim img As Bitmap
                            img = New Bitmap(IO.Path.Combine(GlobalDir, "customerlogo.bmp"))
                            doc.doc.RenderDirectImage(Calcmm(Px(CInt(Templates(74)))), Calcmm(Px(CInt(Templates(75)))), img, Calcmm(Px(CInt(Templates(4)))), "", imgalign)
                        End If
                    End If

                    ' The same customer email is read on each page, and the last value read is the
                    ' address maildirect sends to.
                    _customerEmail = Invoice.getCustomer.getEmail

                    Dim rs As New Recordset
                    rs = New Recordset
                    ' The field rows are read again on every page because fields 51 and the total
                    ' fields change with PageCounter. Only rows with fldtype 0 for the current
                    ' template are drawn.
                    rs.Open(" SELECT * from tblfields where fldtype = " & 0 & " AND fldtemplate = " & _currenttemplate & ";", dbconn)
                    Do While Not rs.EOF
                        Dim strdata As String = ""
                        ' Ids 1 to 21 take setup texts from ST3, with two gaps: id 16 reads
                        ' ST3(19) and id 17 reads ST3(21). Ids 50 to 121 take invoice, customer
                        ' and reservation data, and any other id prints its own fldtext.
                        Select Case rs.Fields("fldid").Value
                            Case 1 : strdata = clGlobal.ST3(3)
                            Case 2 : strdata = clGlobal.ST3(4)
                            Case 3 : strdata = clGlobal.ST3(5)
                            Case 4 : strdata = clGlobal.ST3(6)
                            Case 5 : strdata = clGlobal.ST3(7)
                            Case 6 : strdata = clGlobal.ST3(8)
                            Case 7 : strdata = clGlobal.ST3(9)
                            Case 8 : strdata = clGlobal.ST3(10)
                            Case 9 : strdata = clGlobal.ST3(11)
                            Case 10 : strdata = clGlobal.ST3(12)
                            Case 11 : strdata = clGlobal.ST3(13)
                            Case 12 : strdata = clGlobal.ST3(14)
                            Case 13 : strdata = clGlobal.ST3(15)
                            Case 14 : strdata = clGlobal.ST3(16)
                            Case 15 : strdata = clGlobal.ST3(17)
                            Case 16 : strdata = clGlobal.ST3(19)
                            Case 17 : strdata = clGlobal.ST3(21)
                            Case 18 : strdata = clGlobal.ST3(22)
                            Case 19 : strdata = clGlobal.ST3(23)
                            Case 20 : strdata = clGlobal.ST3(24)
                            Case 21 : strdata = clGlobal.ST3(25)

                            Case 50 : strdata = Invoice.getDescription(lcopy)
                            ' With more than one page the number gets a page suffix. Example:
                            ' invoice 1234 on page 2 of 3 shows "1234 (2/3)". A single page shows
                            ' the plain number.
                            Case 51 : strdata = CStr(IIf(NumberOfPages = 1, Invoice.getInvoice(), String.Concat(String.Concat(Invoice.getInvoice() & " (", CStr(PageCounter)), "/") & NumberOfPages & ")"))
                            Case 52 : strdata = Invoice.getDateFormat
                            Case 53 : strdata = Invoice.getPayDateFormat()
                            Case 54 : strdata = Invoice.getRef1
                            Case 55 : strdata = Invoice.getRef2()
                            Case 56 : strdata = Invoice.getPayRef
                            ' Amount fields are filled only on the last page. Earlier pages show
                            ' dashes for the main totals and nothing for the per-rate VAT lines,
                            ' so a partial page never shows a total.
                            Case 57, 87, 88 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(0), "-----"))
                            Case 58, 80, 81, 82 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getInclformat(0), "-----"))
                            Case 59 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(0), "-----"))
                            Case 60 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAPercentage(1), ""))
                            Case 61 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(1), ""))
                            Case 62 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(1), ""))
                            Case 63 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAPercentage(2), ""))
                            Case 64 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(2), ""))
                            Case 65 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(2), ""))
                            Case 66 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAPercentage(3), ""))
                            Case 67 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(3), ""))
                            Case 68 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(3), ""))
                            Case 69 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAPercentage(4), ""))
                            Case 70 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(4), ""))
                            Case 71 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(4), ""))
                            Case 72 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAPercentage(5), ""))
                            Case 73 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getExclFormat(5), ""))
                            Case 74 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getTVAFormat(5), ""))
                            Case 75 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getInclformat(0), ""))
                            Case 76 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getPayedFormat, ""))
                            Case 77 : strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getUnpayedformat, ""))
                            Case 78
                                If lType = TemplateType.Invoice Then
                                    ' Fields 78 and 79 are filled only for invoices. 78 shows the
                                    ' guarantee total, and 79 shows the unpaid amount plus
                                    ' guarantees: for example, 200 unpaid and 125 in guarantees
                                    ' shows 325.
                                    strdata = CStr(IIf(PageCounter = NumberOfPages, GetCurformat(ReservationBail), "-----"))
                                End If
                            Case 79
                                If lType = TemplateType.Invoice Then
                                    strdata = CStr(IIf(PageCounter = NumberOfPages, GetCurformat(Invoice.getUnpayed(False) + ReservationBail), "-----"))
                                End If
                            Case 84
                                If lType = TemplateType.Invoice Then
                                    Dim rstot As New Recordset
                                    ' Sums every invoice of the customer, taking the detail total
                                    ' as nights x qty x price and the payment total from
                                    ' tblinvoicepayment. A DBNull sum counts as 0. Field 84 also
                                    ' subtracts this invoice's inclusive amount, giving the
                                    ' balance before this invoice.
                                    rstot.Open(" SELECT sum((SELECT SUM(fldNights*fldQTY*fldPrice) FROM tblInvoiceDetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalInvoice,SUM((SELECT SUM(fldsum) FROM tblinvoicepayment WHERE tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalPayed FROM tblinvoice WHERE tblinvoice.fldcustomerid = " & Invoice.getCustomerid & " GROUP BY tblinvoice.fldcustomerid;", dbconn)
                                    Dim dbltotinvoice, dbltotpayed As Double
                                    If Not IsDBNull(rstot.Fields("totalinvoice").Value) Then dbltotinvoice = CDbl(rstot.Fields("totalinvoice").Value) Else dbltotinvoice = 0
                                    If Not IsDBNull(rstot.Fields("totalpayed").Value) Then dbltotpayed = CDbl(rstot.Fields("totalpayed").Value) Else dbltotpayed = 0
                                    ' Example: 1000 invoiced in total, 600 paid and 300 for this
                                    ' invoice gives 100 for field 84. Fields 85 and 86 below show
                                    ' 400, because they leave this invoice in.
                                    strdata = CStr(IIf(PageCounter = NumberOfPages, GetCurformat(dbltotinvoice - Invoice.getIncl(0) - dbltotpayed), "----"))
                                    rstot.Close()
                                End If
                            Case 85, 86
                                If lType = TemplateType.Invoice Then
                                    Dim rstot As New Recordset
                                    rstot.Open(" SELECT sum((SELECT SUM(fldNights*fldQTY*fldPrice) FROM tblInvoiceDetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalInvoice,SUM((SELECT SUM(fldsum) FROM tblinvoicepayment WHERE tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid)) as TotalPayed FROM tblinvoice WHERE tblinvoice.fldcustomerid = " & Invoice.getCustomerid & " GROUP BY tblinvoice.fldcustomerid;", dbconn)
                                    Dim dbltotinvoice, dbltotpayed As Double
                                    If Not IsDBNull(rstot.Fields("totalinvoice").Value) Then dbltotinvoice = CDbl(rstot.Fields("totalinvoice").Value) Else dbltotinvoice = 0
                                    If Not IsDBNull(rstot.Fields("totalpayed").Value) Then dbltotpayed = CDbl(rstot.Fields("totalpayed").Value) Else dbltotpayed = 0
                                    rstot.Close()
                                    strdata = CStr(IIf(PageCounter = NumberOfPages, GetCurformat(dbltotinvoice - dbltotpayed), "----"))
                                End If

                            Case 89
                                strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getKTP_Format, ""))
                            Case 90, 91
                                strdata = CStr(IIf(PageCounter = NumberOfPages, Invoice.getFormat_inclKTP(), ""))

                            Case 100 : strdata = Invoice.getCustomer.getID
                            Case 101 : strdata = Invoice.getCustomer.getName
                            Case 102 : strdata = Invoice.getCustomer.GetFirstname(True)
                            Case 103 : strdata = Invoice.getCustomer.getTitle
                            Case 104 : strdata = Invoice.getCustomer.getFirstnameAndName
                            Case 105 : strdata = Invoice.getCustomer.getNameAndFirstname
                            Case 106 : strdata = Invoice.getCustomer.getTitleAndFirstnameAndName
                            Case 107 : strdata = Invoice.getCustomer.getTitleAndNameAndfirstname
                            Case 108 : strdata = Invoice.getCustomer.getAdress
                            Case 109 : strdata = Invoice.getCustomer.getZip
                            Case 110 : strdata = Invoice.getCustomer.getCity
                            Case 111 : strdata = Invoice.getCustomer.getState
                            Case 112 : strdata = Invoice.getCustomer.getCountry
                            Case 113 : strdata = Invoice.getCustomer.getZipAndCity
                            Case 114 : strdata = Invoice.getCustomer.getCountyAndZipAndCity
                            Case 115 : strdata = Invoice.getCustomer.getTVA
                            Case 116
                                ' Reservation fields stay empty when the document has no
                                ' reservation id, so getReservation is never called for them in
                                ' that case.
                                If _Reservationid > 0 Then
                                    strdata = Invoice.getReservation.getRes
                                Else
                                    strdata = ""
                                End If
                            Case 117
                                If _Reservationid > 0 Then
                                    strdata = Invoice.getReservation.getBeginFormat
                                Else
                                    strdata = ""
                                End If
                            Case 118
                                If _Reservationid > 0 Then
                                    strdata = CStr(Invoice.getReservation.getEndFormat)
                                Else
                                    strdata = ""
                                End If
                            Case 119
                                If _Reservationid > 0 Then
                                    strdata = Invoice.getReservation.getObjects
                                Else
                                    strdata = ""
                                End If
                            Case 120
                                strdata = Invoice.getCustomer.getLanguageFormat
                            Case 121
                                strdata = Invoice.getCustomer.GetFirstname(False)
                            Case Else
                                strdata = CStr(rs.Fields("fldtext").Value)
                        End Select

                        ' In Visual Basic, comparing a String to Nothing is also true for an empty
                        ' string. Together with the length test, this means empty values draw
                        ' nothing.
                        If strdata = Nothing Then strdata = ""
                        If strdata.Length > 0 Then
                            ' Each field carries its own font, style flags, colour and position.
                            ' The position goes through Px and then Calcmm, the same conversion
                            ' used for the logo.
                            Dim _fontstyle As Byte = GetFontStyle(CBool(rs.Fields("fldfontbold").Value), CBool(rs.Fields("fldfontitalic").Value), CBool(rs.Fields("fldfontunderline").Value), CBool(rs.Fields("fldfontstrikethru").Value))
                            Dim _fieldfont As New Font(rs.Fields("fldfontname").Value.ToString, CSng(rs.Fields("fldfontsize").Value), _fontstyle, GraphicsUnit.Point)
                            doc.doc.RenderDirectText(Calcmm(Px(CInt(rs.Fields("fldleft").Value))), Calcmm(Px(CInt(rs.Fields("fldtop").Value))), strdata, "", _fieldfont, Color.FromArgb(CInt(rs.Fields("fldfontcolor").Value)), AlignHorzEnum.Left)
                        End If
                        rs.MoveNext()
                    Loop
                    rs.Close()

                    Dim s1 As String = "0mm"
                    Dim s2 As String = "0mm"
                    Dim s3 As String = "0mm"
                    Dim s4 As String = "0mm"
                    Dim s5 As String = "0mm"
                    Dim s6 As String = "0mm"
                    ' A missing entry 76 defaults to showing the article column. The value is
                    ' written into the shared array itself.
                    If Templates(76) Is Nothing Then
                        Templates(76) = CStr(True)
                    End If
                    ' The column starts are running totals of entry 18, the left edge, plus the
                    ' widths in entries 12 to 16, each divided by 15. Example: 300, 900 and 3000
                    ' give s1 = 20, s2 = 80 and s3 = 280 before Calcmm. Without the article
                    ' column, width 12 is left out, so s1 and s2 are equal.
                    If CBool(Templates(76)) = True Then
                        s1 = Calcmm(CLng(CDbl(Templates(18)) / 15))
                        s2 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(12)) / 15)))
                        s3 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(12)) / 15) + (CDbl(Templates(13)) / 15)))
                        s4 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(12)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15)))
                        s5 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(12)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15) + (CDbl(Templates(15)) / 15)))
                        s6 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(12)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15) + (CDbl(Templates(15)) / 15) + (CDbl(Templates(16)) / 15)))
                    Else
                        s1 = Calcmm(CLng(CDbl(Templates(18)) / 15))
                        s2 = Calcmm(CLng(CDbl(Templates(18)) / 15))
                        s3 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(13)) / 15)))
                        s4 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15)))
                        s5 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15) + (CDbl(Templates(15)) / 15)))
                        s6 = Calcmm(CLng((CDbl(Templates(18)) / 15) + (CDbl(Templates(13)) / 15) + (CDbl(Templates(14)) / 15) + (CDbl(Templates(15)) / 15) + (CDbl(Templates(16)) / 15)))
                    End If

                    ' Top of the header band. The header rule sits 18 below it and the first
                    ' detail row starts there too.
                    Dim st1 As Long = CLng(CDbl(Templates(19)) / 15)

                    'headers
                    If CBool(Templates(76)) = True Then doc.doc.RenderDirectText(s1 & " + 2mm", Calcmm(st1), CStr(Templates(6)), Calcmm(CLng(CDbl(Templates(12)) / 15)), New Font(CStr(Templates(27)), CSng(Templates(28)), GetFontStyle(CBool(Templates(30)), CBool(Templates(31)), CBool(Templates(32)), CBool(Templates(33))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(29))), AlignHorzEnum.Left)
                    ' Each header reads its text from entries 6 to 11 and its font from a block of
                    ' seven entries: name, size, colour, then bold, italic, underline and
                    ' strikethrough flags. The article and VAT headers depend on entries 76 and
                    ' 69, and the last three headers are centred.
                    doc.doc.RenderDirectText(s2 & " + 2mm", Calcmm(st1), CStr(Templates(7)), Calcmm(CLng(CDbl(Templates(13)) / 15)), New Font(CStr(Templates(34)), CSng(Templates(35)), GetFontStyle(CBool(Templates(37)), CBool(Templates(38)), CBool(Templates(39)), CBool(Templates(40))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(36))), AlignHorzEnum.Left)
                    doc.doc.RenderDirectText(s3, Calcmm(st1), CStr(Templates(8)), Calcmm(CLng(CDbl(Templates(14)) / 15)), New Font(CStr(Templates(41)), CSng(Templates(42)), GetFontStyle(CBool(Templates(44)), CBool(Templates(45)), CBool(Templates(46)), CBool(Templates(47))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(43))), AlignHorzEnum.Center)
                    doc.doc.RenderDirectText(s4, Calcmm(st1), CStr(Templates(9)), Calcmm(CLng(CDbl(Templates(15)) / 15)), New Font(CStr(Templates(48)), CSng(Templates(49)), GetFontStyle(CBool(Templates(51)), CBool(Templates(52)), CBool(Templates(53)), CBool(Templates(54))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(50))), AlignHorzEnum.Center)
                    doc.doc.RenderDirectText(s5, Calcmm(st1), CStr(Templates(10)), Calcmm(CLng(CDbl(Templates(16)) / 15)), New Font(CStr(Templates(55)), CSng(Templates(56)), GetFontStyle(CBool(Templates(58)), CBool(Templates(59)), CBool(Templates(60)), CBool(Templates(61))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(57))), AlignHorzEnum.Center)
                    If CBool(Templates(69)) = True Then
                        doc.doc.RenderDirectText(s6, Calcmm(st1), CStr(Templates(11)), Calcmm(CLng(CDbl(Templates(17)) / 15)), New Font(CStr(Templates(62)), CSng(Templates(63)), GetFontStyle(CBool(Templates(65)), CBool(Templates(66)), CBool(Templates(67)), CBool(Templates(68))), GraphicsUnit.Point), Color.FromArgb(CInt(Templates(64))), AlignHorzEnum.Center)
                    End If

                    ' The header rule is drawn unless entry 78 is set, and it spans from s1 across
                    ' the width in entry 72. Entry 71 adds a frame with that width and the height
                    ' from entry 73.
                    If CBool(Templates(78)) = False Then doc.doc.RenderDirectLine(s1, Calcmm(st1 + 18), Calcmm(CLng((CDbl(Templates(72)) / 15) + (CDbl(Templates(18)) / 15))), Calcmm(st1 + 18), New C1.C1Preview.LineDef("0.5pt", Color.Black, Drawing2D.DashStyle.Solid))
                    If CBool(Templates(71)) = True Then doc.doc.RenderDirectRectangle(s1, Calcmm(st1), Calcmm(CLng(CDbl(Templates(72)) / 15)), Calcmm(CLng(CDbl(Templates(73)) / 15)), New C1.C1Preview.LineDef("0.5pt", Color.Black, Drawing2D.DashStyle.Solid), Color.Transparent)

                    Dim _fdetail As New Font(CStr(Templates(20)), CSng(Templates(21)), GetFontStyle(CBool(Templates(23)), CBool(Templates(24)), CBool(Templates(25)), CBool(Templates(26))), GraphicsUnit.Point)
                    ' Row x of page p shows detail (p - 1) * LinesPerPage + x - 1. Example: with
                    ' 22 rows per page, page 2 row 1 is index 22. Each row sits 17 below the one
                    ' before, counting from 18 under the header top.
                    For x As Integer = 1 To CInt(LinesPerPage)
                        Dim i As Integer = ((PageCounter * LinesPerPage) - LinesPerPage) + x - 1
                        Dim dtop As String = Calcmm(CLng((CDbl(Templates(19)) / 15) + 18 + (x * 17) - 17))
                        ' Once the index passes the last detail the loop stops, so the last page
                        ' stops after its final row.
                        If i <= ndets - 1 Then

                            'ignore comments
                            If Not Invoice.getDetail.Item(i).IsComment Then
                                ' Rows not flagged as comments fill the normal columns. Number
                                ' columns are right-aligned in their width minus 10. ST1(4)
                                ' chooses the Ex price and subtotal formats over the plain ones.
                                ' The VAT column shows the rate from clGlobal.TVA for the row's
                                ' VAT index, followed by "%".
                                If CBool(Templates(76)) = True Then
                                    doc.doc.RenderDirectText(s1, dtop, CStr(Invoice.getDetail.Item(i).getArticle), Calcmm(CLng(CDbl(Templates(12)) / 15)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                End If
                                doc.doc.RenderDirectText(s2 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(13)) / 15)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                doc.doc.RenderDirectText(s3, dtop, Invoice.getDetail.Item(i).getSTRQTY, Calcmm(CLng(CDbl(Templates(14)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                If clGlobal.ST1(4) = True Then
                                    doc.doc.RenderDirectText(s4, dtop, Invoice.getDetail.Item(i).getPriceFormatEx, Calcmm(CLng(CDbl(Templates(15)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getSubTotalExFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                Else
                                    doc.doc.RenderDirectText(s4, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(15)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getSubTotalFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                End If
                                If CBool(Templates(69)) = True Then doc.doc.RenderDirectText(s6, dtop, CStr(clGlobal.TVA(Invoice.getDetail.Item(i).getTVA)) & "%", Calcmm(CLng(CDbl(Templates(17)) / 15)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Center)
                            Else
                                ' For comment rows the quantity selects the style. 0 and 1 give
                                ' plain text across the width in entry 72, 2 is underlined, 3
                                ' bold, 4 bold and underlined, and 5 bold and right-aligned in the
                                ' description width. Except for 6, a price appears in the subtotal
                                ' column only when it is above zero.
                                Select Case Invoice.getDetail.Item(i).getQTY
                                    Case 0
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(72)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 1
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(72)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 2
                                        Dim _fdetailU As New Font(_fdetail.Name, _fdetail.Size, FontStyle.Underline, GraphicsUnit.Point)
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(72)) / 15 - 10)), _fdetailU, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetailU, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 3
                                        Dim _fdetailB As New Font(_fdetail.Name, _fdetail.Size, FontStyle.Bold, GraphicsUnit.Point)
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(72)) / 15 - 10)), _fdetailB, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetailB, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 4
                                        Dim _fdetailBU As New Font(_fdetail.Name, _fdetail.Size, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng(CDbl(Templates(72)) / 15 - 10)), _fdetailBU, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Left)
                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetailBU, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 5
                                        Dim _fdetailB As New Font(_fdetail.Name, _fdetail.Size, FontStyle.Bold, GraphicsUnit.Point)
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng((CDbl(Templates(13)) / 15) - 5)), _fdetailB, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)

                                        If Invoice.getDetail.Item(i).getPrice > 0 Then doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetailB, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                    Case 6
                                        ' Style 6 fills the nights, price and nights-subtotal
                                        ' columns from the row, drawing the label, price and
                                        ' subtotal in bold and the nights count in the plain
                                        ' detail font.
                                        Dim _fdetailNights As New Font(_fdetail.Name, _fdetail.Size, FontStyle.Bold, GraphicsUnit.Point)
                                        doc.doc.RenderDirectText(s1 & " + 2mm", dtop, Invoice.getDetail.Item(i).getDesciption, Calcmm(CLng((CDbl(Templates(13)) / 15) - 5)), _fdetailNights, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                        doc.doc.RenderDirectText(s3, dtop, Invoice.getDetail.Item(i).getSTRNights, Calcmm(CLng(CDbl(Templates(14)) / 15 - 10)), _fdetail, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                        doc.doc.RenderDirectText(s4, dtop, Invoice.getDetail.Item(i).getPriceFormat, Calcmm(CLng(CDbl(Templates(15)) / 15 - 10)), _fdetailNights, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                        doc.doc.RenderDirectText(s5, dtop, Invoice.getDetail.Item(i).getSubTotalNightsFormat, Calcmm(CLng(CDbl(Templates(16)) / 15 - 10)), _fdetailNights, Color.FromArgb(CInt(Templates(22))), AlignHorzEnum.Right)
                                End Select
                            End If
                        Else
                            Exit For
                        End If
                    Next
                Next

                ' The conditions page after the last page completes the pattern of one conditions
                ' page after each invoice page.
                If CBool(Templates(77)) = True Then
                    doc.doc.NewPage()
                    Dim fout As String = IO.Path.Combine(GlobalDir, "conditions.rtf")
                    Dim str As String = CStr(IIf(clGlobal._ML, clGlobal._TL(2202), "Voorwaarden zijn niet gekend voor dit systeem!"))
                    If My.Computer.FileSystem.FileExists(fout) = True Then
                        Dim sr As New StreamReader(fout)
                        str = sr.ReadToEnd()
                        sr.Close()
                    End If
                    Select Case doc.doc.PageLayout.PageSettings.PaperKind
                        Case Printing.PaperKind.A4
                            doc.doc.RenderDirectRichText("10mm", "10mm", str, "180mm", "277mm")
                        Case Printing.PaperKind.A5
                            doc.doc.RenderDirectRichText("6mm", "6mm", str, "138mm", "190mm")
                    End Select
                End If

                doc.doc.EndDoc()

                ' Printing always builds the whole document first. VIRTUAL sends it to
                ' PrintVirtual instead of a printer, and in both cases the invoice may then be
                ' marked unchangeable.
                If lPreview = False Then
                    If VIRTUAL Then
                        PrintVirtual(doc)
                    Else
                        Dim ps As New Printing.PrinterSettings
                        ' When ST1(230) is off, one print job carries the copy count from entry 5.
                        ' When it is on, each job has one copy and the document is sent as many
                        ' times as entry 5 says. Entry 77 also switches the printer to vertical
                        ' duplex, and the printer name comes from ST3(26).
                        If ST1(230) = False Then
                            ps.Copies = CShort(Templates(5))
                        Else
                            ps.Copies = CShort(1)
                        End If

                        If CBool(Templates(77)) = True Then ps.Duplex = Printing.Duplex.Vertical Else ps.Duplex = Printing.Duplex.Simplex
                        ps.PrinterName = clGlobal.ST3(26)

                        If ST1(230) = False Then
                            doc.doc.Print(ps, True)
                        Else
                            For x As Integer = 1 To CInt(Templates(5))
                                doc.doc.Print(ps, True)
                            Next
                        End If
                    End If

                    ' When ST2(84) is 1, printing an invoice sets fldnochange on it. Previews,
                    ' mails and PDFs never set it.
                    If lType = TemplateType.Invoice And ST2(84) = 1 Then
                        dbconn.Execute(" update tblinvoice set fldnochange = 1 where fldinvoiceid = " & lID & ";", , -1)
                    End If

                Else

                    ' With preview requested, Destination decides the output. maildirect mails to
                    ' the customer's email address, and the two PDF cases differ only in the
                    ' Boolean passed to SaveAsPDF. preview shows the form inside Mainform unless
                    ' VIRTUAL is set.
                    Select Case Destination
                        Case InvoiceDestination.maildirect
                            doc.SendAsMail(_customerEmail)
                            Application.DoEvents()
                        Case InvoiceDestination.mailinvoice
                            _secondarylanguage = doc.SaveAsPDF(lID, False)
                            Application.DoEvents()
                        Case InvoiceDestination.preview
                            If VIRTUAL = False Then
                                doc.MdiParent = Mainform
                                doc.Show()
                            End If
                        ' print builds the document but neither shows nor saves it.
                        Case InvoiceDestination.print
                        Case InvoiceDestination.pfd
                            ' Only the two PDF destinations set the return value.
                            _secondarylanguage = doc.SaveAsPDF(lID, True)
                            Application.DoEvents()
                    End Select

                End If
            End If

            ' Entry 70 gives how many extra ticket runs follow a real print. Invoices call
            ' TicketInvoice and tickets call TicketPrint that many times. This check is outside
            ' the build block, so it runs even when nothing was rendered.
            If CDbl(Templates(70)) > 0 And lPreview = False Then
                If lType = TemplateType.Invoice Then
                    For x As Integer = 1 To CInt(Templates(70))
                        TicketInvoice(dbconn, lID)
                    Next
                ElseIf lType = TemplateType.Ticket Then
                    For x As Integer = 1 To CInt(Templates(70))
                        TicketPrint(dbconn, lID)
                    Next
                End If
            End If

        Catch ex As Exception
            ' Every failure, including a database error or a bad layout value, is only reported
            ' here, and the method then returns whatever the return value holds at that point.
            mysql.Errorhandler(ex.Message, ex.ToString, True, _sql, 0, False, False)
        Finally
        End Try
        Return _secondarylanguage
    End Function

End Class
