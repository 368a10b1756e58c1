' Prints two receipt-printer documents for a reservation: a language-specific overview with dates,
' objects with their latest meter reading, rented products and guarantee totals, and a
' registration slip for one customer contact that draws a new sequence number on every print. Both
' methods open the connection before their Try, then open the Epson printer, reset its mode, print
' the TicketHF header and their data, and feed and cut only when ST1(132) is set. The Finally
' blocks close the connection, and close the printer only when lPrintOpen shows that OpenPrint
' returned.
Imports ADODB
Partial Public Class clPrintPreview
    ''' <summary>
    ''' The whole overview comes from one row: objects, rented products and guarantees are packed
    ''' into ';'-separated lists of '|'-separated fields, and ifnull turns each missing list into an
    ''' empty string so the &lt;&gt; "" checks below can test it.
    ''' </summary>
    Public Sub PrintReservationOverview(ByVal lreservationid As Long)
        Dim lConn As ADODB.Connection = mysql.open
        ' Guarantees are summed per product over all of the reservation's rows, and products whose
        ' quantities net to zero are dropped. Quantity and price are multiplied by 100 and
        ' rounded, so 2 units at 25.00 travel as "200|2500|" followed by the five descriptions.
        Dim qry As String = "select fldyear,fldresnr,date_format(fldbegindate,'%d/%m/%Y')as fldbegindate,date_format(fldenddate,'%d/%m/%Y')as fldenddate," & _
            "(select concat(fldfirstname1,' ',fldname) from tblcustomercontacts where fldcustomerid = fldcustomer and fldindex =0) as fldname ," & _
            "(select fldlanguage from tblcustomerids where fldcustomerid = fldcustomer) as fldlanguage," & _
            "ifnull((select group_concat(concat(tblreservationobjects.fldobjectid,'|',fldobjectname,'|',fldsectionid,'|',fldobjectsize,'|',                                    " & _
                                   "ifnull((select concat(fldvalue,'|',date_format(flddate,'%d/%m/%Y')) from tblenergydata where tblenergydata.fldobjectid = tblobjects.fldobjectid and tblenergydata.fldtype = 1 order by fldid desc limit 1),'|')                            " & _
                               ") order by tblobjects.fldsort separator ';') " & _
        "        from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid " & _
        "        where fldreservationid = tblreservation.fldreservationid),'') as objects, " & _
 "ifnull((select group_concat(concat(fldqty*fldnights,' x ',flddescription) order by fldsequence separator ';') from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid and tblreservationproducts.fldproductid in (select fldproductid from tblproducts where fldqtyextra>0)),'')as rentproducts," & _
 "ifnull((select group_concat(borg separator ';') " & _
"        from (select sum(fldqty) as qty,concat(round(sum(fldqty)*100,0),'|',round(fldprice*100,0),'|',(select concat(flddescription,'|',flddescnl,'|',flddescfr,'|',flddescen,'|',flddescdu) from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid))as borg from tblguarantees where tblguarantees.fldreservationid = " & lreservationid & " group by fldproductid having qty <> 0 " & _
 " )as subquery) ,'')as guarantee " & _
 " from tblreservation " & _
 " where fldreservationid = " & lreservationid & ";"
        Dim lEpsonP As Epsonprn = Nothing
        Dim lPrintOpen As Boolean = False
        Try
            lEpsonP = New Epsonprn
            lEpsonP.OpenPrint(ST3(106))
            lPrintOpen = True
            prnPrint(Chr(27) & "!" & Chr(0) & vbCr & Chr(27) & "c6" & Chr(1) & Chr(27) & "R3" & vbCrLf, lEpsonP, ST3(106))
            prnPrint(TicketHF(lConn, 1), lEpsonP, ST3(106))
            Dim MyRS As New ADODB.Recordset
            MyRS.Open(qry, lConn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not MyRS.EOF Then
                ' Every label array is indexed by fldlanguage: 0 Dutch, 1 French, 2 English, 3
                ' German, and 4 English again. A language outside 0 to 4 throws, and the Catch
                ' logs it with only part of the ticket printed.
                Dim Title() As String = {"Overzicht resevering", "Aperçu réservation", "Overview reservation", "Übersicht" & vbLf & "Reservierung", "Overview reservation"}
                Dim strRes() As String = {"Reservering : ", "Réservation : ", "Reservarion id : ", "Reservierung : ", "Reservarion id : "}
                Dim strGuestName() As String = {"Naam : ", "Nom : ", "Name :", "Name : ", "Name : "}
                Dim strStartDate() As String = {"Begindatum : ", "Date de début : ", "Begin date : ", "Anfangsdatum : ", "Begin date : "}
                Dim strEndDate() As String = {"Einddatum : ", "Date de départ: ", "End date : ", "Abreisedatum : ", "End date : "}

                Dim strObject() As String = {"Object : ", "Objet : ", "Object : ", "Objekt : ", "Object : "}
                Dim strElec() As String = {"Electriciteits stand : ", "Valeur électricité : ", "Electricity value : ", "Stromwert : ", "Electricity value : "}
                Dim strQBEcode() As String = {" op ", " sur ", " on ", " auf ", " on "}

                Dim strRentprducts() As String = {"Huur product", "Produits loués", "Rented products", "Gemietete Produkte", "Rented products"}
                Dim strGuarantee() As String = {"Waarborg", "Guarantie", "Guarantee", "Guarantie", "Guarantee"}
                Dim strNone() As String = {"Geen", "non", "none", "Nein", "none"}
                Dim strTotal() As String = {"Totaal bedrag borg : ", "Total : ", "Total : ", "Gesamtbetrag : ", "Total : "}


                ' The title is centred and printed in the '8' mode, then mode 0 and left alignment
                ' are restored so that only the title is affected. The German title holds a line
                ' feed and prints on two lines.
                prnPrint(Chr(27) & "a1" & Chr(27) & "!8" & Title(MyRS.Fields("fldlanguage").Value) & Chr(27) & "!" & Chr(0) & Chr(27) & "a0", lEpsonP, ST3(106))
                prnPrint(Chr(27) & "a0" & vbLf & strGuestName(MyRS.Fields("fldlanguage").Value) & MyRS.Fields("fldname").Value, lEpsonP, ST3(106))
                prnPrint(strRes(MyRS.Fields("fldlanguage").Value) & MyRS.Fields("fldyear").Value & "/" & MyRS.Fields("fldresnr").Value, lEpsonP, ST3(106))
                prnPrint(strStartDate(MyRS.Fields("fldlanguage").Value) & MyRS.Fields("fldbegindate").Value, lEpsonP, ST3(106))
                prnPrint(strEndDate(MyRS.Fields("fldlanguage").Value) & MyRS.Fields("fldenddate").Value, lEpsonP, ST3(106))
                If MyRS.Fields("objects").Value <> "" Then
                    prnPrint(vbLf & Chr(27) & "-" & Chr(1) & strObject(MyRS.Fields("fldlanguage").Value) & Chr(27) & "-" & Chr(0), lEpsonP, ST3(106))

                    ' Each object splits into id, name, section, size, reading value and reading
                    ' date. Only the newest tblenergydata row of type 1 for each object is
                    ' included.
                    Dim strObjects() As String = Split(MyRS.Fields("objects").Value, ";")
                    For Each tobject As String In strObjects
                        Dim strObject2() As String = Split(tobject, "|")
                        prnPrint("  " & strObject2(1), lEpsonP, ST3(106))
                        ' With no reading, ifnull supplies a lone '|', so elements 4 and 5 exist
                        ' but are empty and the reading lines are skipped.
                        If strObject2(4) <> "" Then
                            prnPrint("    " & strElec(MyRS.Fields("fldlanguage").Value) & strObject2(4) & " KwH", lEpsonP, ST3(106))
                            prnPrint("    " & strQBEcode(MyRS.Fields("fldlanguage").Value) & strObject2(5), lEpsonP, ST3(106))
                        End If
                    Next


                End If
                prnPrint("  ", lEpsonP, ST3(106))
                ' Only products with fldqtyextra > 0 are listed, and each line shows quantity
                ' times nights, so 2 items for 3 nights print "6 x" and the description.
                If MyRS.Fields("rentproducts").Value <> "" Then
                    prnPrint(Chr(27) & "-" & Chr(1) & strRentprducts(MyRS.Fields("fldlanguage").Value) & Chr(27) & "-" & Chr(0), lEpsonP, ST3(106))
                    Dim strrentproducts() As String = Split(MyRS.Fields("rentproducts").Value, ";")
                    For Each toprod As String In strrentproducts
                        prnPrint(toprod, lEpsonP, ST3(106))
                    Next
                    prnPrint(" ", lEpsonP, ST3(106))
                End If
                ' The guarantee heading is always printed. When the list is empty, the word for
                ' none follows it instead.
                prnPrint(Chr(27) & "-" & Chr(1) & strGuarantee(MyRS.Fields("fldlanguage").Value) & Chr(27) & "-" & Chr(0), lEpsonP, ST3(106))
                If MyRS.Fields("guarantee").Value <> "" Then
                    Dim strGuarantees() As String = Split(MyRS.Fields("guarantee").Value, ";")
                    Dim iGuaranteesTotal As Decimal = 0
                    For Each toGuarantee In strGuarantees

                        ' Elements 0 and 1 are divided by 100 to undo the packing. With
                        ' "200|2500|…" they give 2 and 25 and a line total of 50. The first number
                        ' printed on the line is element 0.
                        Dim strGuarantee2() As String = Split(toGuarantee, "|")
                        Dim rprice As Decimal = CDec(strGuarantee2(0)) / 100
                        Dim qty As Decimal = CDec(strGuarantee2(1)) / 100
                        Dim total As Decimal = rprice * qty
                        iGuaranteesTotal = iGuaranteesTotal + total
                        ' Elements 3 to 6 are the Dutch, French, English and German descriptions.
                        ' Language 4 reuses element 5, the English one, and element 2 is never
                        ' shown.
                        Dim guaranteedescr() As String = {strGuarantee2(3), strGuarantee2(4), strGuarantee2(5), strGuarantee2(6), strGuarantee2(5)}
                        prnPrint("    " & rprice & " x " & guaranteedescr(MyRS.Fields("fldlanguage").Value) & " = €" & Format(total, "fixed") & "-", lEpsonP, ST3(106))
                    Next
                    ' Format "fixed" prints two decimals, so a sum of 50 prints as 50.00 in the
                    ' system's number format.
                    prnPrint("  " & strTotal(MyRS.Fields("fldlanguage").Value) & Format(iGuaranteesTotal, "fixed"), lEpsonP, ST3(106))
                Else
                    prnPrint(strNone(MyRS.Fields("fldlanguage").Value), lEpsonP, ST3(106))
                End If


            End If
            MyRS.Close()
            ' This trailer feeds seven lines before ESC i, where the other tickets feed three.
            If ST1(132) = True Then
                prnPrint(vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & vbLf & Chr(27) & "i" & vbCrLf, lEpsonP, ST3(106))
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(lConn)
            If lPrintOpen Then
                lEpsonP.ClosePrint()
            End If
        End Try
    End Sub
    ''' <summary>
    ''' Prints a registration slip for one contact of the reservation's customer, with fixed Dutch
    ''' labels. lIndex chooses the contact, and only contact 0 also gets the partner and children
    ''' section.
    ''' </summary>
    Public Sub PrintLogementOnTicket(ByVal lReservation As Long, Optional ByVal lIndex As Integer = 0)
        Dim lConn As ADODB.Connection = mysql.open
        Dim Qry As String = ""
        Dim lEPSON As Epsonprn = Nothing
        Dim lPrintOpen As Boolean = False
        Try
            lEPSON = New Epsonprn

            lEPSON.OpenPrint(ST3(106))
            lPrintOpen = True
            prnPrint(Chr(27) & "!" & Chr(0) & vbCr & Chr(27) & "c6" & Chr(1) & Chr(27) & "R3" & vbCrLf, lEPSON, ST3(106))
            prnPrint(TicketHF(lConn, 1), lEPSON, ST3(106))
            Dim myres As New clsLibrary.clReservation(lReservation, lConn)
            ' The customer id comes from the reservation, and lIndex is passed on to clCustomer,
            ' which decides which contact's details the getters return.
            Dim New_mycustomer As New clsLibrary.clCustomer(myres.getCustomer, lConn, lIndex)
            Dim MyCounter As String = ""
            Dim MyQBECode As New ADODB.Recordset
            ' The slip number is a counter stored in the tblsettings2 row with terminal 0 and id
            ' ST2(92). The dynamic, optimistic-lock cursor lets this recordset write the row back.
            Qry = " SELECT * from tblsettings2 WHERE fldterminal = 0 and fldid = " & ST2(92) & ";"
            MyQBECode.Open(Qry, lConn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
            ' When no counter row exists yet, one is created with value 0, so the first slip ever
            ' printed gets ID 1.
            If MyQBECode.EOF Then
                MyQBECode.AddNew()
                MyQBECode.Fields("fldterminal").Value = 0
                MyQBECode.Fields("fldid").Value = ST2(92)
                MyQBECode.Fields("fldvalue").Value = 0
            End If
            ' The counter is incremented and saved before any customer data is printed. A stored
            ' 41 prints "ID : 42" and stores 42, and the number stays used even if a later step
            ' fails.
            MyQBECode.Fields("fldvalue").Value += 1
            MyCounter = MyQBECode.Fields("fldvalue").Value
            MyQBECode.Update()
            MyQBECode.Close()

            prnPrint("ID : " & MyCounter, lEPSON, ST3(106))
            prnPrint(" ", lEPSON, ST3(106))
            prnPrint("Naam : ", lEPSON, ST3(106))
            prnPrint("  " & New_mycustomer.getFirstnameAndName(), lEPSON, ST3(106))
            prnPrint("  Geboortedatum : " & New_mycustomer.getBirthdate(), lEPSON, ST3(106))
            prnPrint("  Geboorteplaats : " & New_mycustomer.getBirthplace(), lEPSON, ST3(106))
            prnPrint("  Autokenteken : " & New_mycustomer.getCarId(1), lEPSON, ST3(106))
            prnPrint("  ID : " & New_mycustomer.getIDcard(), lEPSON, ST3(106))
            prnPrint("  Uitgegeven door : " & New_mycustomer.getIDGiveby(), lEPSON, ST3(106))
            prnPrint(Chr(27) & "|2C" & "Adres : ", lEPSON, ST3(106))

            prnPrint("  " & New_mycustomer.getAdress(), lEPSON, ST3(106))
            prnPrint("  " & New_mycustomer.getZipAndCity(), lEPSON, ST3(106))
            prnPrint("  " & New_mycustomer.getCountry(), lEPSON, ST3(106))
            prnPrint("Reservering", lEPSON, ST3(106))
            prnPrint("  Resnr° : " & myres.getRes(), lEPSON, ST3(106))
            prnPrint("  Begin : " & myres.getBeginFormat(), lEPSON, ST3(106))
            prnPrint("  Einde : " & myres.getEndFormat(), lEPSON, ST3(106))
            prnPrint("  Aantal nachten : " & myres.getQTYNights, lEPSON, ST3(106))
            prnPrint("  Object(en) : " & myres.getObjects, lEPSON, ST3(106))
            ' The partner name and the children count and names are printed only for contact 0.
            ' Other contacts' slips end after the reservation block.
            If lIndex = 0 Then
                prnPrint("Partner info", lEPSON, ST3(106))
                prnPrint("  " & New_mycustomer.getPartnerfirstname() & " " & New_mycustomer.GetPartnername, lEPSON, ST3(106))
                prnPrint("  Aantal kinderen : " & New_mycustomer.GetChildrenQTY(lConn), lEPSON, ST3(106))
                prnPrint("  Namen : " & New_mycustomer.GetChilrdenNames(lConn), lEPSON, ST3(106))
            End If

            ' Three line feeds move the last line past the cutter before ESC i.
            If ST1(132) = True Then
                prnPrint(vbLf & vbLf & vbLf & Chr(27) & "i" & vbCrLf, lEPSON, ST3(106))
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(lConn)
            If lPrintOpen Then
                lEPSON.ClosePrint()
            End If
        End Try
    End Sub
End Class
