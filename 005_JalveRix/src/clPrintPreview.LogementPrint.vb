' Builds and prints a reservation's fiche, or only queues it. When ST1(209) is true, PrintLogement
' just makes sure tblprintfiches holds a row for the reservation. Otherwise it loads the
' reservation and its customer and sets up a frmPreview document whose paper depends on the
' tblpictures row with id 1. It then draws an optional background image and every tblfields row of
' type 2 as positioned text, and sends the document to a printer or to PrintVirtual. A nonzero
' ST2(134) adds a second pass that redraws the whole layout shifted, and any exception is reported
' through mysql.Errorhandler.
Imports JalveRix.clsLibrary
Imports System
Imports Microsoft
Partial Public Class clPrintPreview


    'print out logement fiche from the templates of preparation
    Public Sub PrintLogement(ByVal dbconn As ADODB.Connection, ByVal lReservation As Long, Optional ByVal lindex As Integer = 0, Optional ByVal ExtraCopy As Integer = 0)
        Dim strSQL As String = ""
        Dim intStatus As Integer = 0
        ' Declared outside the Try so the Catch block can close it if a failure leaves it open.
        Dim oRecPic As ADODB.Recordset = Nothing
        Try
            'If ST1 index 209 is set, the fiche is queued in tblprintfiches. Otherwise it is rendered with the preview function in the code below ...
            If ST1(209) = True Then
                Dim oRs = New ADODB.Recordset
                strSQL = "select * from tblprintfiches where fldreservationid = " & lReservation & ";"
                oRs.Open(strSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                ' The select only checks whether this reservation already has a row; the insert
                ' runs only when none exists, so calling again before it is printed adds no
                ' duplicate. The new row gets fldid 0 and fldprinted 0.
                If oRs.EOF = True Then
                    strSQL = "insert into tblprintfiches(fldid,fldreservationid,fldprinted)values(0," & lReservation & ",0);"
                    dbconn.Execute(strSQL)
                End If
                oRs.Close()
            Else
                Const pic As Byte = 1
                intStatus = -1
                ' The reservation is loaded first because its getCustomer result selects the
                ' customer; lindex is passed to the customer constructor and later also blocks the
                ' car, children and partner items when it is not 0.
                Dim r As New clsLibrary.clReservation(lReservation, dbconn)
                intStatus = 1
                Dim cl As New clsLibrary.clCustomer(r.getCustomer(), dbconn, lindex)
                intStatus = 2
                Dim pre As New frmPreview
                ' The 210 and 297 defaults hold when tblpictures has no row with id 1. The stored
                ' width divided by 56.7 goes into pHeight, and only pHeight is checked: a value of
                ' 148 switches the paper to A5. For example, a stored width of 8392 gives 148.007,
                ' which rounds to 148.
                Dim pHeight As Integer = 210
                Dim pWidth As Integer = 297
                oRecPic = New ADODB.Recordset
                oRecPic.Open(" SELECT fldheight,fldwidth from tblpictures where fldpictureid = " & pic & ";", dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                If Not oRecPic.EOF Then
                    pHeight = oRecPic.Fields.Item("fldwidth").Value / 56.7
                    pWidth = oRecPic.Fields.Item("fldheight").Value / 56.7
                End If
                oRecPic.Close()
                If pHeight = 148 Then
                    pre.doc.PageLayout.PageSettings.PaperKind = System.Drawing.Printing.PaperKind.A5
                End If
                ' ST2 values 11 and 12 divided by 15 form the millimetre origin shared by the
                ' background image and every field.
                Dim lxLogement As Integer = ST2(11) / 15
                Dim lyLogement As Integer = ST2(12) / 15
                pre.doc.DocumentInfo.Author = "velsarix"
                pre.doc.DocumentInfo.Title = "fiche"
                ' Landscape is the inverse of ST1(104), and all four margins are zeroed before
                ' StartDoc.
                pre.doc.PageLayout.PageSettings.Landscape = Not ST1(104)
                pre.doc.PageLayout.PageSettings.BottomMargin = "0mm"
                pre.doc.PageLayout.PageSettings.TopMargin = "0mm"
                pre.doc.PageLayout.PageSettings.LeftMargin = "0mm"
                pre.doc.PageLayout.PageSettings.RightMargin = "0mm"
                pre.doc.AllowNonReflowableDocs = True
                pre.doc.StartDoc()
                intStatus = 3
                Dim page As Byte = 1
                ' Only a positive copy makes the loop run twice; copy_y alone never adds a pass.
                ' On the second pass copy and copy_y are added to the origin once, and everything
                ' is drawn again on the same document. For example, ST2(134) = 1500 gives copy
                ' 100, so the second layout starts 100 mm further right.
                Dim copy As Integer = ST2(134) / 15
                Dim copy_y As Integer = ST2(135) / 15
                If copy > 0 Then
                    page = 2
                End If
                intStatus = 4
                For index As Byte = 1 To page
                    If index = 2 Then
                        lxLogement += copy
                        lyLogement += copy_y
                    End If
                    intStatus = 5
                    ' The background is drawn only when both blnLogementBackground and ST1(35) are
                    ' true. Its size comes from the same tblpictures row, with fldheight as height
                    ' and fldwidth as width. If the row is missing, both sizes stay 0. The image
                    ' stretches to that box but keeps its aspect ratio.
                    If blnLogementBackground And ST1(35) Then
                        Dim imgHeight As Integer
                        Dim imgWidth As Integer
                        oRecPic = New ADODB.Recordset
                        strSQL = " SELECT fldheight,fldwidth from tblpictures where fldpictureid = " & pic & ";"
                        oRecPic.Open(strSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                        If Not oRecPic.EOF Then
                            imgHeight = oRecPic.Fields.Item("fldheight").Value / 56.7
                            imgWidth = oRecPic.Fields.Item("fldwidth").Value / 56.7
                        End If
                        oRecPic.Close()
                        Dim imgalign As New C1.C1Preview.ImageAlign
                        imgalign.KeepAspectRatio = True
                        imgalign.StretchHorz = True
                        imgalign.StretchVert = True
                        pre.doc.RenderDirectImage(lxLogement & "mm", lyLogement & "mm", _
                                                  LogementBackground, _
                                                  imgWidth & "mm", imgHeight & "mm", _
                                                  imgalign)
                    End If

                    intStatus = 6
                    oRecPic = New ADODB.Recordset
                    ' Each tblfields row of type 2 is one item on the fiche, and the query is run
                    ' again for every pass.
                    strSQL = " SELECT * from tblfields WHERE fldtype = " & 2 & ";"
                    oRecPic.Open(strSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                    Do Until oRecPic.EOF
                        Dim txt As String = ""
                        ' Rows with fldid below 1000 are matched against FicheItems and filled
                        ' from the customer or the reservation; fldid 1000 or more prints the
                        ' row's fldtext as stored. IIf evaluates both arguments, so each getter
                        ' still runs when lReservation is 0, and only its result is discarded.
                        If oRecPic.Fields.Item("fldid").Value < 1000 Then 'free text
                            Select Case oRecPic.Fields.Item("fldid").Value
                                Case FicheItems.Name
                                    txt = IIf(lReservation <> 0, cl.getName(), "")
                                Case FicheItems.Firstname
                                    txt = IIf(lReservation <> 0, cl.GetFirstname(True), "")
                                Case FicheItems.Firstname2
                                    txt = IIf(lReservation <> 0, cl.GetFirstname(False), "")
                                Case FicheItems.Adress
                                    txt = IIf(lReservation <> 0, cl.getAdress(), "")
                                Case FicheItems.AdressZipCity
                                    txt = IIf(lReservation <> 0, cl.getAdress() & " " & cl.getZip() & " " & cl.getCity(), "")
                                Case FicheItems.Autonummer
                                    If lReservation <> 0 Then
                                        ' A plain If is used here, so GetAutonummer is called only
                                        ' when a reservation is given.
                                        txt = CM.GetAutonummer(dbconn)
                                    Else
                                        txt = ""
                                    End If
                                Case FicheItems.Begindate
                                    txt = IIf(lReservation <> 0, r.getBeginFormat(), "")
                                Case FicheItems.BirthDate
                                    txt = IIf(lReservation <> 0, cl.getBirthdate(), "")
                                Case FicheItems.BirthPlace
                                    txt = IIf(lReservation <> 0, cl.getBirthplace(), "")
                                Case FicheItems.CarID
                                    ' Car, children and partner items are filled only for lindex
                                    ' 0; for any other index txt stays empty and the item is not
                                    ' drawn.
                                    If lindex = 0 Then
                                        txt = IIf(lReservation <> 0, cl.getCarId(1), "")
                                    End If
                                Case FicheItems.ChildrenNames
                                    If lindex = 0 Then
                                        txt = IIf(lReservation <> 0, cl.GetChilrdenNames(dbconn), "")
                                    End If
                                Case FicheItems.ChildrenQTY
                                    If lindex = 0 Then
                                        txt = IIf(lReservation <> 0, cl.GetChildrenQTY(dbconn), "")
                                    End If
                                Case FicheItems.country
                                    txt = IIf(lReservation <> 0, cl.getCountry(), "")
                                Case FicheItems.EndDate
                                    txt = IIf(lReservation <> 0, r.getEndFormat(), "")
                                Case FicheItems.IDCard
                                    txt = IIf(lReservation <> 0, cl.getIDcard(), "")
                                Case FicheItems.IDGiveBy
                                    txt = IIf(lReservation <> 0, cl.getIDGiveby(), "")
                                Case FicheItems.KeyNumber
                                    txt = IIf(lReservation <> 0, cl.getKeyNumber(), "")
                                Case FicheItems.Nation
                                    txt = IIf(lReservation <> 0, cl.getNation(), "")
                                Case FicheItems.NightQTY
                                    txt = IIf(lReservation <> 0, r.getQTYNights, "")
                                Case FicheItems.Objects
                                    txt = IIf(lReservation <> 0, r.getObjects, "")
                                Case FicheItems.PartnerFirstname
                                    If lindex = 0 Then
                                        txt = IIf(lReservation <> 0, cl.getPartnerfirstname(), "")
                                    End If
                                Case FicheItems.PartnerName
                                    If lindex = 0 Then
                                        txt = IIf(lReservation <> 0, cl.GetPartnername, "")
                                    End If
                                Case FicheItems.ZipCity
                                    txt = IIf(lReservation <> 0, cl.getZipAndCity, "")
                                ' An fldid below 1000 that matches no FicheItems case yields empty
                                ' text, so nothing is rendered for it.
                                Case Else
                                    txt = ""
                            End Select
                        Else
                            txt = oRecPic.Fields.Item("fldtext").Value
                        End If
                        intStatus = 7
                        ' Stored positions are divided by 15, scaled by 210/794, added to the
                        ' origin and corrected by 3 and 1. For example, fldleft 1500 with
                        ' lxLogement 10 gives 1500/15 = 100, then 210*100/794 ≈ 26.45, then 10 +
                        ' 26.45 - 3 = 33.45, which is stored as 33.
                        Dim L As Integer = lxLogement + (210 * (oRecPic.Fields.Item("fldleft").Value / 15)) / 794 - 3
                        Dim t As Integer = lyLogement + (210 * (oRecPic.Fields.Item("fldtop").Value / 15)) / 794 - 1
                        ' Empty text skips the font setup and the rendering for that row.
                        If txt.Length > 0 Then
                            ' GetFontStyle folds the four style flags into one value for the Font
                            ' constructor, and the colour comes from fldfontcolor through
                            ' Color.FromArgb.
                            Dim fontstyle As Byte = GetFontStyle(oRecPic.Fields.Item("fldfontbold").Value, oRecPic.Fields.Item("fldfontitalic").Value, oRecPic.Fields.Item("fldfontunderline").Value, oRecPic.Fields.Item("fldfontstrikethru").Value)
                            Dim f As New Font(oRecPic.Fields.Item("fldfontname").Value.ToString(), oRecPic.Fields.Item("fldfontsize").Value, fontstyle, GraphicsUnit.Point)
                            pre.doc.RenderDirectText(L & "mm", t & "mm", txt, "", f, Color.FromArgb(oRecPic.Fields.Item("fldfontcolor").Value), C1.C1Preview.AlignHorzEnum.Left)
                        End If
                        ' The recordset is closed after the loop, so the next pass can reopen it
                        ' with the same query.
                        oRecPic.MoveNext()
                    Loop
                    'end of fields
                    oRecPic.Close()
                Next
                pre.doc.EndDoc()
                intStatus = 8
                Dim pset As New Drawing.Printing.PrinterSettings
                ' A normal call takes the copy count from ST2(93); any nonzero ExtraCopy forces a
                ' single copy.
                If ExtraCopy = 0 Then
                    pset.Copies = ST2(93)
                Else
                    pset.Copies = 1
                End If
                ' When VIRTUAL is set the document goes to PrintVirtual; otherwise it prints on
                ' the printer named by ST3(2). The preview form is disposed in both cases.
                If Not VIRTUAL Then
                    pset.PrinterName = ST3(2)
                    pre.doc.Print(pset, True)
                Else
                    PrintVirtual(pre)
                End If
                pre.Dispose()
            End If
        Catch ex As Exception
            ' The error report carries the reservation id and the index, and oRecPic is then
            ' closed only if it is still open.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "reservationid = " & lReservation & ", index = " & lindex)
            If oRecPic IsNot Nothing AndAlso oRecPic.State <> ADODB.ObjectStateEnum.adStateClosed Then
                oRecPic.Close()
            End If
        End Try
    End Sub

End Class
