' Fetches pending reservation requests from a web booking module as one text reply and turns each
' into customer, contact, reservation, product and payment rows in the local database. The reply
' is split into requests on the token REQUEST, each request into key/value pairs on #!# and #:#,
' and the persons, fields and products values into records on #|# and fields on #F#. Each request
' is checked against tblwebmodule by its uuid and logged there. It is then validated and booked on
' a requested or a free object, and a summary mail built up in h and an optional document are
' sent. Delete statements for the handled requests collect in External, and after the whole batch
' SendReservations runs before they are sent to the remote side.
Imports TXTextControl
Imports JalveRix

Partial Public Class frmInterface
    Inherits Form

    ''' <summary>
    ''' Processes every request in one reply. When lAsk is True, the request text is typed in by the
    ''' user instead of fetched. Requests already logged are then processed again, and External is
    ''' not sent at the end. Everything after the status message runs inside one Try, so an
    ''' exception in any request stops the rest of the batch.
    ''' </summary>
    Private Sub CheckRequests(Optional ByVal lAsk As Boolean = False)
        Dim sql As String
        Dim strCustomerName As String
        Dim lang As clGlobal.Languages
        ' sql is declared outside the Try so that the outer Catch can pass the last statement
        ' built to the error handler.
        sql = ""
        lang = 0
        SetMessage(False, "Ophalen requests")
        Try
        Dim url As String = ""
        ' ST2(228) picks the endpoint: 0 uses the presys script and 1 uses the module v2 script,
        ' each given the licence value ST3(108) as id. Any other value leaves url empty. The same
        ' setting later decides where product descriptions come from and whether a discount line
        ' is added.
        If clGlobal.ST2(228) = 0 Then '* IXBOX
            url = My.Settings.webmodule & "/presys/getrequests.php?id=" & clGlobal.ST3(108)
        ElseIf clGlobal.ST2(228) = 1 Then '* Weboffice
            url = My.Settings.webmodule & "/module/getrequestsv2.php?id=" & clGlobal.ST3(108)
        End If
        Dim weblib As New JalveRix.clWeb


        ' strCustomerName is filled from the main person and is used as the mail sender name when
        ' ST1(226) asks for the customer's own address.
        strCustomerName = ""
        Dim request As String = ""

        ' In lAsk mode nothing is fetched. The typed string goes through exactly the same parsing
        ' as a fetched reply.
        If lAsk = False Then
            request = weblib.GETResult(url)
        Else
            request = InputBox("request", "Geef request string")
        End If

        SetMessage(False, url)
        ' The three special replies are compared after upper-casing and trimming, so " no request
        ' " also ends the run. Each of them exits before a database connection is opened.
        If Trim(request.ToUpper) = "NO CLIENT" Then
            mysql.Errorhandler("Webrequest", "No client found on webmodule for licence : " & clGlobal.ST3(108), False, "", 0, False, False)
            Exit Sub
        End If
        If Trim(request.ToUpper) = "NO REQUEST" Then
            SetMessage(False, "Geen nieuwe aanvragen")
            Exit Sub
        End If
        If Trim(request.ToUpper) = "ERROR" Then
            SetMessage(False, "fout ontvangen!")
            Exit Sub
        End If
        ' The whole reply passes through cm.CharTranslation once, before any splitting, so the
        ' separator tokens must survive that call.
        request = cm.CharTranslation(request)
        Dim con As ADODB.Connection
        con = mysql.open("", "", "", "", True)
        ' Splitting on REQUEST leaves a piece before the first marker, which is usually empty. For
        ' example, "REQUESTa…REQUESTb…" gives three pieces, and the count shown on the next line
        ' includes the empty one.
        Dim req() As String = Split(request, "REQUEST")
        SetMessage(False, "aantal aanvragen : " & req.Length)
        For Each element As String In req
            ' Pieces of two characters or less are skipped entirely: they are not logged, not
            ' booked and get no delete statement.
            If element.Length > 2 Then
                Dim h As String = ""
                Dim orgreq As String = ""
                ' The unparsed request text is kept in orgreq so it can be stored as fldmessage in
                ' tblwebmodule.
                orgreq = element
                ' lRight collects validation results. Any bad date, object id, discount or
                ' discount type clears it, and a cleared lRight skips all booking for this
                ' request.
                Dim lRight As Boolean = True
                Dim line() As String = Split(element, "#!#")
                Dim uuid As String = ""
                Dim tariffid As Long = 0
                ' Both dates default to today. If FROM or TILL is missing, todate equals fromdate
                ' and the date check after the loop rejects the request.
                Dim fromdate As Date = Now.Date
                Dim todate As Date = Now.Date
                Dim objectid As Long = 0
                Dim userkorting As String = ""
                Dim typekorting As Long = 0
                Dim personen As String = ""
                Dim fields As String = ""
                Dim products As String = ""
                Dim paystatus As String = ""
                Dim tid As String = ""
                Dim payamount As Double = 0
                ' Pairs are handled in the order they arrive, and keys are matched
                ' case-sensitively. Unknown keys are ignored. A later duplicate key overwrites an
                ' earlier one, but the lines added to h are kept for both.
                For Each elline As String In line
                    Dim keyline() As String = Split(elline, "#:#")
                    Select Case keyline(0)
                        Case "ID"
                            uuid = keyline(1)
                            SetMessage(False, "Request gevonden ==> " & uuid)
                            h &= "Request : " & uuid & " <br>"
                        Case "TARIFFID"
                            ' A non-numeric TARIFFID leaves tariffid at 0 without clearing lRight.
                            ' The request is still rejected later by the tariffid > 0 test.
                            If IsNumeric(keyline(1)) Then
                                tariffid = CType(keyline(1), Long)
                                SetMessage(False, "    Tariffid ==> " & tariffid)
                            End If
                        Case "FROM"
                            If IsDate(keyline(1)) Then
                                fromdate = keyline(1)
                                h &= "FROM : " & fromdate & "<br>"
                                SetMessage(False, "    Van :  ==> " & fromdate)
                            Else
                                lRight = False
                                SetMessage(False, "    Doorgegeven begin NOK : " & keyline(1))
                            End If
                        Case "TILL"
                            If IsDate(keyline(1)) Then
                                todate = keyline(1)
                                SetMessage(False, "    Tot ==> " & todate)
                                h &= "TILL : " & todate & "<br>"
                            Else
                                lRight = False
                                SetMessage(False, "    Doorgegeven einddatum NOK : " & keyline(1))
                            End If
                        Case "OBJECTID"
                            If IsNumeric(keyline(1)) Then
                                objectid = CType(keyline(1), Long)
                                SetMessage(False, "    object ==> " & objectid)
                                h &= "OBJECT ID : " & objectid & "<br>"
                            Else
                                lRight = False
                                SetMessage(False, "    doorgegeven object is niet numeric")
                            End If
                        Case "PAYSTATUS"
                            paystatus = keyline(1)
                        Case "TRANSACTIONID"
                            tid = keyline(1)
                        Case "PAYAMOUNT"
                            If IsNumeric(keyline(1)) Then
                                ' PAYAMOUNT is read as a whole number and divided by 100, so
                                ' "12550" gives 125.5. The status message shows paystatus and tid
                                ' only if those keys came earlier in the request.
                                payamount = CType(keyline(1), Long) / 100
                                SetMessage(False, "Betaling : " & paystatus & " (ID: " & tid & " / bedrag : " & payamount & ")")
                            End If
                        Case "DISCOUNT"
                            If IsNumeric(keyline(1)) Then
                                ' The discount stays as text because it is later inserted directly
                                ' as the fldsum of the discount product line. That is why it must
                                ' pass IsNumeric here.
                                userkorting = keyline(1)
                                SetMessage(False, "    korting ==> " & userkorting)
                                h &= "DISCOUNT : " & userkorting & "<br>"
                            Else
                                lRight = False
                                SetMessage(False, "    doorgegeven korting is niet numeric : " & keyline(1))
                            End If
                        Case "LANGUAGE"
                            Select Case keyline(1)
                                Case "NL"
                                    lang = clGlobal.Languages.Dutch
                                Case "FR"
                                    lang = clGlobal.Languages.French
                                Case "EN", "DE", "DA"
                                    '* not used yet
                            End Select
                        ' USEDTYPE picks the ratio label appended to the discount line's
                        ' description. Values 1 to 13 have labels, and any other value adds none.
                        Case "USEDTYPE"
                            If IsNumeric(keyline(1)) Then
                                typekorting = keyline(1)
                                h &= "DISCOUNT TYPE  : " & typekorting & "<br>"
                                SetMessage(False, "    gebruikt kortingstype ==> " & typekorting)
                            Else
                                lRight = False
                                SetMessage(False, "    Gebruikt kortingstype is niet numeric : " & keyline(1))
                            End If
                        Case "PERSONS"
                            personen = keyline(1)
                        Case "FIELDS"
                            fields = keyline(1)
                        Case "PRODUCTS"
                            products = keyline(1)
                    End Select
                Next
                ' Validation continues after all pairs are read. The end date must be strictly
                ' later than the start date, so a stay that begins and ends on the same day is
                ' rejected.
                SetMessage(False, "Start Reservering controleren")
                If todate <= fromdate Then
                    lRight = False
                    SetMessage(False, "Begindatum moet groter zijn dan de einddatum.")
                End If
                ' lDouble True means the request will be processed. It becomes False only when the
                ' uuid is already in tblwebmodule and the run is not in lAsk mode.
                Dim lDouble As Boolean = True
                Dim oPrev As New ADODB.Recordset
                ' Quotes and backslashes in the uuid are escaped for a MySQL string literal. The
                ' same two Replace calls are used on every text value placed into SQL below.
                oPrev.Open("SELECT fldid from tblwebmodule where flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';", con)
                If oPrev.EOF = False Then
                    If lAsk = False Then lDouble = False
                    SetMessage(False, "aanvraag is niet nieuw!")
                End If
                oPrev.Close()

                If lDouble = True Then
                    ' The request is logged before tariff, persons and object are checked. A
                    ' request rejected below is still recorded, so the next fetch treats it as not
                    ' new.
                    sql = "insert into tblwebmodule (flduuid,flddatetime,fldmessage)values('" & uuid.Replace("\", "\\").Replace("'", "\'") & "',now(),'" & orgreq.Replace("\", "\\").Replace("'", "\'") & "');"
                    con.Execute(sql)
                    ' Booking needs both a positive tariff and every earlier validation passed.
                    ' Otherwise the final Else logs the problem, and it only raises a warning when
                    ' the tariff is 0.
                    If tariffid > 0 And lRight = True Then
                        If personen.Length > 0 Then
                            ' Only the first person record is checked here, and its index field
                            ' must be 0. A main person listed second is reported as missing main
                            ' data.
                            Dim el() As String = Split(personen, "#|#")
                            Dim det() As String = Split(el(0), "#F#")
                            If det(0) = 0 Then
                                Dim name As String = det(1)
                                Dim firstname As String = det(2)
                                Dim birthdate As Date = Nothing
                                ' The main person's birth date is used only when the text parses
                                ' as a date, and then only for the duplicate-customer lookup.
                                If IsDate(det(3)) Then birthdate = det(3)
                                SetMessage(False, "Hoofdgegevens klant : Naam = " & name & "; Voornaam = " & firstname)
                                strCustomerName = firstname & " " & name
                                h &= "Name = " & name & "<br>Firstname = " & firstname & "<br>"

                                ' The 24 slots hold the customer fields by index, as the code
                                ' below uses them. 0 is language, 1 to 4 are address, zip, city
                                ' and state, and 5 is the country ISO code. 6 to 9 are email,
                                ' phone, fax and mobile, and 10 is mailing. 12 and 13 are id card
                                ' data, 14 is the message, 15 is the car id and 16 is the title.
                                ' 17 to 19 are adults and the two child counts. Slot 0 starts as
                                ' "0" and all other slots start empty.
                                Dim customer(23) As String
                                customer(0) = "0"
                                customer(1) = ""
                                customer(2) = ""
                                customer(3) = ""
                                customer(4) = ""
                                customer(5) = ""
                                customer(6) = ""
                                customer(7) = ""
                                customer(8) = ""
                                customer(9) = ""
                                customer(10) = ""
                                customer(11) = ""
                                customer(12) = ""
                                customer(13) = ""
                                customer(14) = ""
                                customer(15) = ""
                                customer(16) = ""
                                customer(17) = ""
                                customer(18) = ""
                                customer(19) = ""
                                customer(20) = ""
                                customer(21) = ""
                                customer(22) = ""
                                customer(23) = ""
                                ' Each field record is an index and a value. For example,
                                ' "2#F#9000" puts 9000 in slot 2 (zip). An index outside 0 to 23,
                                ' or a non-numeric index, raises an exception that ends the whole
                                ' batch.
                                Dim lines() As String = Split(fields, "#|#")
                                For Each element2 As String In lines
                                    If element2.Length > 0 Then
                                        Dim inf() As String = Split(element2, "#F#")
                                        customer(CType(inf(0), Integer)) = inf(1)
                                    End If
                                Next

                                ' The returned id is treated as an existing customer when it is
                                ' not 0. The lookup receives email, name, first name, zip, city
                                ' and address, in that order.
                                Dim customerid As Long = cm.CheckExistingCustomer(customer(6), name, firstname, customer(2), customer(3), customer(1), IIf(IsNothing(birthdate), "", birthdate), 0, 0)
                                ' The country ISO code in slot 5 is turned into a numeric id. That
                                ' id is written to the customer, to the main contact and to every
                                ' extra person.
                                Dim country As Long = cm.GetCountryIdFromIso(con, customer(5))
                                h &= "E-MAIL = " & customer(6) & "<br>"
                                h &= "PHONE = " & customer(7) & "<br>"
                                h &= "FAX = " & customer(8) & "<br>"
                                h &= "MOBILE = " & customer(9) & "<br>"
                                h &= "TITLE = " & customer(16) & "<br>"
                                h &= "CAR ID = " & customer(15) & "<br>"
                                h &= "COUNTY = " & customer(5) & "<br>"
                                ' Slot 0 arrives as a language code and is replaced by its numeric
                                ' code: NL 0, FR 1, EN 2, DE 3, DK or DA 4, and anything else 0.
                                ' This numeric code is later used to choose product description
                                ' columns and the tbltarifflanguage row.
                                Select Case customer(0)
                                    Case "NL", "nl"
                                        customer(0) = "0"
                                        h &= "LANGUAGE = NL<br>"
                                        ' When ST1(227) is set, the title sent by the web module
                                        ' is replaced by the default title for the language. DK
                                        ' and DA get the English default title.
                                        If clGlobal.ST1(227) Then customer(16) = cm.getDefaultTitle(clGlobal.Languages.Dutch)
                                    Case "FR", "fr"
                                        customer(0) = "1"
                                        h &= "LANGUAGE = FR<br>"
                                        If clGlobal.ST1(227) Then customer(16) = cm.getDefaultTitle(clGlobal.Languages.French)
                                    Case "EN", "en"
                                        customer(0) = "2"
                                        h &= "LANGUAGE = EN<br>"
                                        If clGlobal.ST1(227) Then customer(16) = cm.getDefaultTitle(clGlobal.Languages.English)
                                    Case "DE", "de"
                                        customer(0) = "3"
                                        h &= "LANGUAGE = DE<br>"
                                        If clGlobal.ST1(227) Then customer(16) = cm.getDefaultTitle(clGlobal.Languages.German)
                                    Case "DK", "DA", "dk", "da"
                                        customer(0) = "4"
                                        h &= "LANGUAGE = DK<br>"
                                        If clGlobal.ST1(227) Then customer(16) = cm.getDefaultTitle(clGlobal.Languages.English)
                                    Case Else
                                        customer(0) = "0"

                                End Select
                                h &= "MESSAGE = " & customer(14) & "<br>"
                                ' A customer id of 0 means no match was found. A new customer row
                                ' is inserted with id 0, and the new id is read back with
                                ' GetInsertID. Otherwise the existing row is updated in place.
                                If customerid = 0 Then
                                    sql = "insert into tblcustomerids (fldcustomerid,fldupdate,fldcreatedate,fldmailing,fldlanguage,fldcountry,fldemail1,fldphone1,fldfax1,fldmobile1,fldtitle,fldcarid1,fldcreditcard,fldccnameoncard,fldccnumber,fldccsecurity,fldccvalidtill)values"
                                    sql &= "(0"
                                    sql &= ",now()"
                                    sql &= ",now()"
                                    ' Non-numeric mailing or language values fall back to 1. Both
                                    ' are written without quotes, so they have to be numeric.
                                    sql &= "," & IIf(IsNumeric(customer(10)), customer(10), "1")
                                    sql &= "," & IIf(IsNumeric(customer(0)), customer(0), "1")
                                    sql &= "," & country
                                    sql &= ",'" & customer(6).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",'" & customer(7).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",'" & customer(8).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",'" & customer(9).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",'" & customer(16).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",'" & customer(15).Replace("\", "\\").Replace("'", "\'") & "'"
                                    ' A new customer starts with all five credit card columns
                                    ' empty. The update branch below does not touch those columns.
                                    sql &= ",'','','','','');"
                                    con.Execute(sql)
                                    customerid = mysql.GetInsertID(con, "")
                                Else
                                    sql = "update tblcustomerids "

                                    sql &= " SET fldupdate = now()"
                                    sql &= ",fldmailing = " & IIf(IsNumeric(customer(10)), customer(10), "1")

                                    sql &= ",fldlanguage = " & IIf(IsNumeric(customer(0)), customer(0), "1")
                                    sql &= ",fldcountry = " & country
                                    sql &= ",fldemail1 = '" & customer(6).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",fldphone1 = '" & customer(7).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",fldfax1 = '" & customer(8).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",fldmobile1 ='" & customer(9).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",fldtitle ='" & customer(16).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= ",fldcarid1='" & customer(15).Replace("\", "\\").Replace("'", "\'") & "'"
                                    sql &= " WHERE fldcustomerid = " & customerid & ";"
                                    con.Execute(sql)
                                End If

                                SetMessage(False, "Bewaren persoons gegevens")
                                ' All person records are handled again here, including the main
                                ' one. Index 0 updates the main contact with the address and
                                ' id-card data, and every other index writes a separate contact
                                ' row for that index.
                                For Each elper As String In el
                                    If elper.Length > 0 Then
                                        Dim inf() As String = Split(elper, "#F#")
                                        Dim index As Integer = inf(0)
                                        name = inf(1)
                                        firstname = inf(2)
                                        birthdate = Nothing

                                        If IsDate(inf(3)) Then
                                            birthdate = inf(3)
                                        Else
                                            ' A person without a valid birth date gets a fixed
                                            ' default date, so fldbirthdate is always written as a
                                            ' date in this loop.
                                            birthdate = DateSerial(2000, 1, 1)
                                        End If
                                        Dim birthplace As String = ""
                                        ' The birthplace is an optional sixth field. A shorter
                                        ' record falls into the Catch and leaves it empty. The sex
                                        ' field at position 4, read next, has no such guard.
                                        Try
                                            birthplace = inf(5)
                                        Catch expp As Exception
                                            birthplace = ""
                                        End Try

                                        h &= "EXTRA PERSON (NAME : " & name & " / FIRSTNAME : " & firstname & ")<br>"
                                        Dim sex As String = inf(4)
                                        ' For the main contact, the row for index 0 is created
                                        ' first if it does not exist. The UPDATE that follows can
                                        ' then set every column on an existing row.
                                        If index = 0 Then
                                            Dim pers As New ADODB.Recordset
                                            sql = " select fldcustomerid from tblcustomercontacts where fldcustomerid = " & customerid & " AND fldindex = 0;"
                                            pers.Open(sql, con)
                                            sql = ""
                                            If pers.EOF = True Then
                                                sql = "insert into tblcustomercontacts (fldcustomerid,fldindex)values(" & customerid & ",0);"
                                            End If
                                            pers.Close()
                                            If sql.Length > 0 Then con.Execute(sql)

                                            sql = " update tblcustomercontacts SET "
                                            sql &= "fldname = '" & name.Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldfirstname1 = '" & firstname.Replace("\", "\\").Replace("'", "\'") & "'"

                                            sql &= ",fldadress ='" & customer(1).Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldzipcode = '" & customer(2).Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldcity = '" & customer(3).Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldstate = '" & customer(4).Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldnation = " & country

                                            sql &= IIf(Not IsNothing(birthdate), ",fldbirthdate = '" & Format(birthdate, "yyyy-MM-dd") & "'", ",fldbirthdate = null ")
                                            sql &= ",fldbirthplace = '" & birthplace.Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldidcard = '" & customer(12).Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",fldidgiveby = '" & customer(13).Replace("\", "\\").Replace("'", "\'") & "'"

                                            ' Sex is written only when it is numeric, so a
                                            ' non-numeric value keeps what is already stored for
                                            ' the main contact.
                                            If IsNumeric(sex) Then sql &= ",fldsex = " & sex
                                            sql &= " where fldcustomerid = " & customerid & " and fldindex = 0;"
                                            con.Execute(sql)


                                            sql = "replace into tblcustomercontacts (fldcustomerid,fldindex,fldname"

                                            h &= "ADDRESS = " & customer(1) & "<br>"
                                            h &= "ZIP  = " & customer(2) & "<br>"
                                            h &= "CITY = " & customer(3) & "<br>"
                                            h &= "STATE = " & customer(4) & "<br>"
                                            h &= "ID CARD = " & customer(12) & " / " & customer(13) & "<br>"
                                        Else
                                            ' REPLACE INTO overwrites any row that collides on a
                                            ' unique key. A second request from the same customer
                                            ' therefore rewrites extra persons instead of adding
                                            ' more rows. A non-numeric sex is stored as '0'.
                                            sql = "replace into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldbirthdate,fldsex,fldnation,fldbirthplace)values"
                                            sql &= "(" & customerid
                                            sql &= "," & index
                                            sql &= ",'" & name.Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ",'" & firstname.Replace("\", "\\").Replace("'", "\'") & "'"


                                            sql &= IIf(Not IsNothing(birthdate), ",'" & Format(birthdate, "yyyy-MM-dd") & "'", ",null")
                                            sql &= IIf(IsNumeric(sex), ",'" & sex & "'", ",'0'")
                                            sql &= "," & country
                                            sql &= ",'" & birthplace.Replace("\", "\\").Replace("'", "\'") & "'"
                                            sql &= ");"
                                            con.Execute(sql)
                                        End If
                                    End If
                                Next

                                Dim lExactobject As Boolean = False
                                Dim lAlways As Boolean = False
                                Dim strObjectname As String = ""
                                ' A requested object that is free for the whole period is kept,
                                ' and lAlways marks it so the reservation gets fldpreventobject =
                                ' 1. If it is taken, or no object was requested, a free object for
                                ' the tariff is looked up instead, and fldpreventobject stays 0.
                                If objectid <> 0 Then
                                    strObjectname = cm.GetObjectName(con, objectid)
                                    SetMessage(False, "Object : " & strObjectname)
                                    h &= "ASKED OBJECT : " & strObjectname & "<br>"
                                    If cm.CheckObjectFree(con, objectid, fromdate, todate, 0) = True Then
                                        lExactobject = True
                                        lAlways = True
                                    End If

                                End If

                                If lExactobject = False Then
                                    objectid = cm.GetFreeobject(con, fromdate, todate, 0, tariffid, True)
                                    strObjectname = cm.GetObjectName(con, objectid)
                                    SetMessage(False, "Object : " & strObjectname)
                                    h &= "GIVEN OBJECT : " & strObjectname & "<br>"
                                End If
                                ' A result of 0 or less means no free object exists. The Else
                                ' branch then sends only the no-object document and creates no
                                ' reservation.
                                If objectid > 0 Then

                                    ' The reservation is first inserted with only a few columns.
                                    ' Its id from GetInsertID is needed by the reservation number
                                    ' update, the main UPDATE and every linked row after it.
                                    sql = " insert into tblreservation (fldreservationid,fldyear,flduserid,fldmakedate,flddeleted,fldproducts)values(0," & Year(fromdate) & "," & clGlobal.CurrentUser & ",curdate(),0,'');"
                                    con.Execute(sql)
                                    Dim reservationid As Long = mysql.GetInsertID(con, "")
                                    ' Reservation numbers run per year of the start date. If the
                                    ' highest number for that year is 41, this reservation gets
                                    ' 42. If the query returns NULL, it gets 1.
                                    sql = " SELECT max(fldresnr) from tblreservation where fldyear = " & Year(fromdate) & ";"
                                    Dim university As New ADODB.Recordset
                                    university.Open(sql, con)
                                    If IsDBNull(university.Fields(0).Value) = False Then
                                        sql = "update tblreservation set fldresnr = " & university.Fields(0).Value + 1 & " where fldreservationid = " & reservationid & ";"
                                        con.Execute(sql)
                                    Else
                                        sql = "update tblreservation set fldresnr = 1 where fldreservationid = " & reservationid & ";"
                                        con.Execute(sql)
                                    End If

                                    sql = " update tblreservation set fldcustomer = " & customerid
                                    sql &= ",fldbegindate = '" & Format(fromdate, "yyyy-MM-dd")
                                    sql &= "',fldenddate = '" & Format(todate, "yyyy-MM-dd")
                                    ' Trim(Str(Val(x))) always yields a number literal. "2" gives
                                    ' 2, while "" or "abc" gives 0, so empty guest counts cannot
                                    ' break the statement.
                                    sql &= "',fldadults = " & Trim(Str(Val(customer(17))))
                                    sql &= ",fldchild1 = " & Trim(Str(Val(customer(18))))
                                    sql &= ",fldchild2 = " & Trim(Str(Val(customer(19))))
                                    sql &= ",fldchangedate = now(),fldextratext = '" & customer(14).Replace("\", "\\").Replace("'", "\'")
                                    ' The check date is set seven days after today, whatever the
                                    ' stay dates are.
                                    sql &= "',fldvoicher = '',fldcheckdate = '" & Format(Now.Date.AddDays(7), "yyyy-MM-dd") & "'"
                                    If lAlways = True Then
                                        sql &= ",fldpreventobject = 1"
                                    Else
                                        sql &= ",fldpreventobject = 0"
                                    End If
                                    sql &= ",fldinout = 0"
                                    sql &= ",fldtariffid = " & tariffid
                                    sql &= ",fldversion = fldversion + 1"
                                    sql &= ",fldinternetchanged = 1"

                                    ' ST1(194) sets the reservation status to 1 or 0. The same
                                    ' setting later decides whether the confirm or the no-confirm
                                    ' document is looked up, so the status and the document always
                                    ' match.
                                    If clGlobal.ST1(194) = True Then
                                        sql &= ",fldstatus = " & 1
                                    Else
                                        sql &= ",fldstatus = " & 0
                                    End If
                                    sql &= ",fldtype = " & 4
                                    sql &= ",fldtoid = 0"
                                    sql &= ",fldchangedate = now() "

                                    '* payterm

                                    Dim terms As Double = 0
                                    sql &= ",fldpayterm = " & Trim(Str(terms))
                                    ' The first pay date is today plus ST2(117) days, and the
                                    ' second is ST2(118) days before the start. The second pay
                                    ' date is never earlier than today, and the first is never
                                    ' later than the second. For example, with 14 and 30 and a
                                    ' start 20 days away, the second date would be 10 days ago and
                                    ' becomes today, so the first date (today plus 14) also
                                    ' becomes today.
                                    Dim payterm1 As Date = Now.Date.AddDays(clGlobal.ST2(117))
                                    Dim payterm2 As Date = fromdate.AddDays(clGlobal.ST2(118) * -1)
                                    If payterm2 < Now.Date Then payterm2 = Now.Date
                                    If payterm1 > payterm2 Then payterm1 = payterm2

                                    '* end payterm
                                    sql &= ",fldpaydate1 = '" & Format(payterm1, "yyyy-MM-dd") & "'"
                                    sql &= ",fldpaydate2 = '" & Format(payterm2, "yyyy-MM-dd") & "'"
                                    sql &= ",fldlinkedreservationid = 0"
                                    sql &= ",fldemailimported = 0"

                                    sql &= " where fldreservationid = " & reservationid & ";"
                                    con.Execute(sql)
                                    ' The object's section is copied from tblobjects by a
                                    ' subquery, so the object row must exist for fldsectionid to
                                    ' be filled.
                                    sql = "insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values(" & reservationid & "," & objectid & ",(select fldsection from tblobjects where fldobjectid = " & objectid & "));"
                                    con.Execute(sql)
                                    ' A payment is stored only when paystatus is exactly the
                                    ' lowercase text "ok" and the amount is positive.
                                    If paystatus = "ok" And payamount > 0 Then '* Als er betaald is, maar de webmodule opgezet staat dat betaling niet vereist is.
                                        Dim payid As Integer = 0
                                        Dim paysql As String = "select fldpayid from tblpaymethods where fldmethod = 'MultiSavePay' and flddeleted = 0;"
                                        Dim paym As New ADODB.Recordset
                                        paym.Open(paysql, con)
                                        If paym.EOF = False Then payid = paym.Fields("fldpayid").Value
                                        paym.Close()
                                        ' If no active MultiSavePay method exists, one is created
                                        ' and sorted after the highest active fldsort. Its new id
                                        ' is read back and used for the payment row.
                                        If payid = 0 Then
                                            Dim sortID As Integer = 0
                                            paysql = "select max(fldsort) as sort from tblpaymethods where flddeleted = 0;"
                                            paym.Open(paysql, con)
                                            If paym.EOF = False Then sortID = paym.Fields("sort").Value
                                            paym.Close()
                                            sortID += 1

                                            paysql = "insert into tblpaymethods (fldpayid,fldsort,fldmethod,flddeleted,fldcassysid,fldaccount,fldshopid,flddescription) values (0," & sortID & ",'MultiSavePay',0,0,5800000,0,'Internet betaling');"
                                            con.Execute(paysql)
                                            payid = mysql.GetInsertID(con, "")
                                        End If

                                        ' The payment is linked to the customer and the
                                        ' reservation, with invoice 0 and a fixed user and
                                        ' terminal of 1. The transaction id is stored in fldinfo.
                                        paysql = "insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport) values (0,0," & Trim(Str(payamount)) & ",'" & tid.Replace("\", "\\").Replace("'", "\'") & "'," & payid & ",now(),1,1," & customerid & "," & reservationid & ",0);"
                                        con.Execute(paysql)
                                        SetMessage(False, "Betalings registratie = ok")
                                    End If
                                    ' sequence ends up holding the sequence number of the last
                                    ' product record. It is not the highest one. The discount line
                                    ' is numbered one above it, so products 1 and 2 give the
                                    ' discount sequence 3.
                                    Dim sequence As Long = 0
                                    If products.Length > 0 Then
                                        h &= "PRODUCTS<br>"
                                        Dim request2 As String = ""
                                        ' Product records are sequence, product id, nights,
                                        ' quantity and sum, plus a description at position 5 in
                                        ' mode 1. All product rows are gathered into one multi-row
                                        ' VALUES list in request2, which is written in a single
                                        ' INSERT.
                                        Dim productlines() As String = Split(products, "#|#")
                                        For Each el2 As String In productlines
                                            If el2.Length > 0 Then
                                                If request2.Length > 0 Then request2 &= ","
                                                Dim inf() As String = Split(el2, "#F#")
                                                Dim description As String = ""
                                                ' In mode 0 the description comes from the local
                                                ' product in the customer's language column. Code 4
                                                ' shares the English column, and codes that match no
                                                ' case fall back to the general description. In mode
                                                ' 1 the description sent by the web module is used
                                                ' as it is.
                                                Select Case clGlobal.ST2(228)
                                                    Case 0
                                                        sql = "select flddescription,flddescnl,flddescfr,flddescen,flddescdu from tblproducts where fldproductid = " & Trim(Str(Val(inf(1)))) & ";"
                                                        Dim prod As New ADODB.Recordset
                                                        prod.Open(sql, con)
                                                        If prod.EOF = False Then
                                                            Select Case customer(0)
                                                                Case 0, 255
                                                                    description = prod.Fields("flddescnl").Value
                                                                Case 1
                                                                    description = prod.Fields("flddescfr").Value
                                                                Case 2, 4
                                                                    description = prod.Fields("flddescen").Value
                                                                Case 3
                                                                    description = prod.Fields("flddescdu").Value
                                                                Case Else
                                                                    description = prod.Fields("flddescription").Value
                                                            End Select
                                                        End If
                                                        prod.Close()
                                                    Case 1
                                                        description = inf(5)
                                                End Select
                                                ' This conversion has no Val guard, so a non-numeric
                                                ' sequence raises an exception and ends the batch.
                                                ' The columns below are guarded by Val and become 0
                                                ' instead.
                                                sequence = CType(inf(0), Long)
                                                request2 &= "(" & reservationid
                                                request2 &= "," & Trim(Str(Val(inf(0))))
                                                request2 &= "," & Trim(Str(Val(inf(1))))
                                                request2 &= ",'" & description.Replace("\", "\\").Replace("'", "\'") & "'"
                                                request2 &= "," & Trim(Str(Val(inf(2))))
                                                request2 &= "," & Trim(Str(Val(inf(3))))
                                                request2 &= "," & Trim(Str(Val(inf(4))))
                                                request2 &= ",0,0,0)"
                                                h &= "PRODUCT (DESCRIPTION : " & description & " / NIGHTS: " & inf(2) & " / NUMBER: " & inf(3) & " / PRICE:" & inf(4) & "<br>"
                                            End If
                                        Next
                                        If clGlobal.ST2(228) = 0 Then
                                            '* ixbox
                                            Try
                                                ' Only mode 0 adds a discount line, and only when a
                                                ' discount was sent and ST2(83) names a discount
                                                ' product. An error while building it is logged, and
                                                ' the products gathered so far are still inserted.
                                                If userkorting.Length > 0 Then
                                                    If clGlobal.ST2(83) <> 0 Then

                                                        '* korting is in producteenheden (ixbox kortingsprincipe)
                                                        Dim description As String = ""
                                                        Dim rs As New ADODB.Recordset
                                                        sql = "select flddescription,flddescnl,flddescfr,flddescen,flddescdu from tblproducts where fldproductid = " & clGlobal.ST2(83) & ";"
                                                        rs.Open(sql, con)
                                                        If rs.EOF = False Then
                                                            Select Case customer(0)
                                                                Case 0, 255
                                                                    description = rs.Fields("flddescnl").Value
                                                                Case 1
                                                                    description = rs.Fields("flddescfr").Value
                                                                Case 2, 4
                                                                    description = rs.Fields("flddescen").Value
                                                                Case 3
                                                                    description = rs.Fields("flddescdu").Value
                                                                Case Else
                                                                    description = rs.Fields("flddescription").Value
                                                            End Select
                                                        End If
                                                        rs.Close()
                                                        ' The label is added to the discount product's
                                                        ' localized description, for example "  (10/14)" for
                                                        ' type 1. Types outside 1 to 13 get no label.
                                                        Select Case typekorting
                                                            Case 1 To 13
                                                                Select Case typekorting
                                                                    Case 1
                                                                        description &= "  (10/14)"
                                                                    Case 9
                                                                        description &= "   (11/14)"

                                                                    Case 2
                                                                        description &= "   (6/7)"
                                                                    Case 3
                                                                        description &= "    (4/5)"
                                                                    Case 4
                                                                        description &= "    (3/4)"
                                                                    Case 5
                                                                        description &= "    (10%)"
                                                                    Case 6
                                                                        description &= "    (15%)"
                                                                    Case 7
                                                                        description &= "    (20%)"
                                                                    Case 8
                                                                        description &= "    (25%)"

                                                                    Case 10
                                                                        description &= "  (7/8)"

                                                                    Case 11
                                                                        description &= "  (14/16)"

                                                                    Case 12
                                                                        description &= "  (12/14)"

                                                                    Case 13
                                                                        description &= "  (6/8)"
                                                                End Select
                                                        End Select

                                                        '* product reduction data added here
                                                        If request2.Length > 0 Then request2 &= ","
                                                        request2 &= "(" & reservationid
                                                        ' The discount line is stored with nights 1,
                                                        ' quantity -1 and the sent discount as its sum.
                                                        request2 &= "," & sequence + 1
                                                        request2 &= "," & clGlobal.ST2(83)
                                                        request2 &= ",'" & description.Replace("\", "\\").Replace("'", "\'") & "'"
                                                        request2 &= "," & 1
                                                        request2 &= "," & "-1"
                                                        request2 &= "," & userkorting
                                                        request2 &= ",0,0,0)"
                                                        h &= "PRODUCT ( DESCRIPTION : " & description & " / NIGHTS: 1 / NUMBER: -1 / PRICE:" & userkorting & ")<br>"

                                                    End If
                                                End If
                                            Catch ex As Exception
                                                mysql.Errorhandler(ex.Message, ex.ToString, False, "Fout bij berekenen van korting", 0, False, False)
                                            End Try
                                        Else
                                            '* webinterface
                                            'korting zit reeds in de producten!

                                        End If

                                        ' request2 is empty when every product record was empty
                                        ' and no discount line was added. In that case no INSERT
                                        ' is run.
                                        If request2.Length > 0 Then
                                            sql = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values" & request2 & ";"
                                            con.Execute(sql)
                                        End If
                                    End If

                                    ' The logged request is linked to the new reservation through
                                    ' its uuid.
                                    sql = "update tblwebmodule set fldreservationid = " & reservationid & " WHERE flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';"
                                    con.Execute(sql)

                                    SetMessage(False, "start versturen confirmatie mail")
                                    Try
                                        ' The summary mail goes out only when the SMTP host
                                        ' ST3(104), the recipient ST3(105) and the sender address
                                        ' ST3(124) are all set. If any is empty, nothing is sent
                                        ' and nothing is reported.
                                        If clGlobal.ST3(104).Length > 0 And clGlobal.ST3(105).Length > 0 And clGlobal.ST3(124).Length > 0 Then
                                            Dim smtpClient As System.Net.Mail.SmtpClient

                                            smtpClient = New System.Net.Mail.SmtpClient(clGlobal.ST3(104))

                                            Dim AddressFrom As System.Net.Mail.MailAddress
                                            Dim fromMailaddress As String = clGlobal.ST3(124)
                                            Dim fromName As String = clGlobal.ST3(125)
                                            ' With ST1(226) set, the mail appears to come from the
                                            ' customer, using slot 6 and the main person's name,
                                            ' instead of the configured sender.
                                            If clGlobal.ST1(226) Then
                                                '* use customeremail
                                                fromMailaddress = customer(6)
                                                fromName = strCustomerName
                                            End If
                                            AddressFrom = New System.Net.Mail.MailAddress(fromMailaddress, fromName)
                                            Dim AddressTo As New System.Net.Mail.MailAddress(clGlobal.ST3(105), clGlobal.ST3(3))
                                            Dim myMail As New System.Net.Mail.MailMessage(AddressFrom, AddressTo)

                                            myMail.Subject = clGlobal.ST3(127)
                                            myMail.SubjectEncoding = System.Text.Encoding.UTF8
                                            ' The mail body is the HTML summary in h, built up
                                            ' line by line while the request was parsed and
                                            ' booked.
                                            Dim Mailbody As String = h
                                            myMail.IsBodyHtml = True
                                            myMail.Body = Mailbody
                                            myMail.BodyEncoding = System.Text.Encoding.UTF8
                                            myMail.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None
                                            ' SMTP credentials are set only when the user name
                                            ' ST3(113) is not empty. Otherwise the mail is sent
                                            ' without them.
                                            If clGlobal.ST3(113).Length > 0 Then
                                                smtpClient.Credentials = New System.Net.NetworkCredential(clGlobal.ST3(113), clGlobal.ST3(114))
                                            End If
                                            smtpClient.Send(myMail)
                                            myMail.Dispose()

                                        End If
                                    Catch ex As Exception
                                        ' A mail failure is logged, shown and raised as a warning,
                                        ' but it does not stop the booking. The document step
                                        ' below still runs.
                                        mysql.Errorhandler(ex.Message, ex.ToString, False, "webinterface, error sending mail", 0, False, False)
                                        SetMessage(False, "Fout bij versturen van de mail")
                                        SetMessage(False, ex.Message)
                                        cm.CreateWarning("Fout bij versturen confirmatiemail" & vbLf & clGlobal.ST3(105) & vbCrLf & ex.Message, 0, 0, Nothing, False)
                                    End Try

                                    '*Indien gewenst, confirmatie maken.
                                    Dim liEditorchoice As Long = 0
                                    If clGlobal.ST1(194) = True Then
                                        Dim rs As New ADODB.Recordset

                                        ' The document is chosen from the tariff and the numeric
                                        ' language code, using the confirm column or the
                                        ' no-confirm column as ST1(194) decides. If no row is
                                        ' found, the id stays 0 and no document is made.
                                        sql = " select flddocconfirm from tbltarifflanguage where fldtariffid = " & tariffid & " and fldlanguage = " & customer(0) & ";"
                                        rs.Open(sql, con)
                                        If rs.EOF = False Then
                                            liEditorchoice = rs.Fields("flddocconfirm").Value
                                        End If
                                        rs.Close()

                                    Else
                                        Dim rs As New ADODB.Recordset

                                        sql = " select flddocnoconfirm from tbltarifflanguage where fldtariffid = " & tariffid & " and fldlanguage = " & customer(0) & ";"
                                        rs.Open(sql, con)
                                        If rs.EOF = False Then
                                            liEditorchoice = rs.Fields("flddocnoconfirm").Value
                                        End If
                                        rs.Close()
                                    End If

                                    If liEditorchoice <> 0 Then

                                        Dim ed As ValdeNia.editor = New ValdeNia.editor
                                        ' DoEvents lets the form process pending messages before
                                        ' the document is built and mailed.
                                        System.Windows.Forms.Application.DoEvents()
                                        If ed.Maildocument(con, liEditorchoice, ModuleDir, customerid, reservationid, 0, "", "", "", False, "", Nothing, True, "") = False Then
                                            SetMessage(False, "Fout bij het aanmaken van een mail.")
                                            cm.CreateWarning("Fout bij aanmaken van een mail ", customerid, reservationid, Nothing, False)
                                        Else
                                            SetMessage(False, "bevestigingsmail werd gemaakt!")
                                        End If
                                    End If


                                Else
                                    '* geen vrije objecten

                                    '* indien gewenst, geen objecten, compon maken.
                                    Dim liEditorchoice As Long = 0
                                    ' When no object was found, a document from the flddocnoobject
                                    ' column is mailed instead. It is passed reservation 0,
                                    ' because no reservation exists.
                                    Dim rs As New ADODB.Recordset

                                    sql = " select flddocnoobject from tbltarifflanguage where fldtariffid = " & tariffid & " and fldlanguage = " & customer(0) & ";"
                                    rs.Open(sql, con)
                                    If rs.EOF = False Then
                                        liEditorchoice = rs.Fields("flddocnoobject").Value
                                    End If
                                    rs.Close()

                                    If liEditorchoice <> 0 Then
                                        Dim ed As ValdeNia.editor = New ValdeNia.editor
                                        System.Windows.Forms.Application.DoEvents()
                                        If ed.Maildocument(con, liEditorchoice, ModuleDir, customerid, 0, 0, "", "", "", False, "", Nothing, True, "") = False Then
                                            SetMessage(False, "Fout bij het aanmaken van een mail!")
                                            cm.CreateWarning("Fout bij aanmaken van een mail " & vbCrLf & "Geen vrije objecten", customerid, 0, Nothing, False)
                                        End If
                                    End If

                                End If
                            Else
                                ' The persons data did not start with a record of index 0, so no
                                ' customer or reservation is created for this request.
                                mysql.Errorhandler("No 0 index on persons", "Impossable value from webmodule", False, "", 0, False, False)
                                SetMessage(False, "Fout in request : Geen hoofd gegevens ontvangen")
                                cm.CreateWarning("Fout in reserveringsaanvraag via module" & vbCrLf & "Geen hoofd gegevens ontvangen", 0, 0, Nothing, False)
                            End If
                        Else
                            mysql.Errorhandler("No persons data received", "Impossable value from webmodule", False, "", 0, False, False)
                            SetMessage(False, "Fout in request : Geen klant gegevens ontvangen")
                            cm.CreateWarning("Fout in reserveringsaanvraag via module" & vbCrLf & "Geen klant gegevens ontvangen", 0, 0, Nothing, False)
                        End If

                    Else
                        mysql.Errorhandler("Received tariffid 0", "Impossable value from webmodule", False, "", 0, False, False)
                        ' The rejection is logged for every cause, but a warning is raised only
                        ' for tariff 0. A positive tariff with failed validation gets only a
                        ' status message.
                        If tariffid = 0 Then
                            SetMessage(False, "Fout in request : Tariffid '0' ontvangen!")
                            cm.CreateWarning("Fout in reserveringsaanvraag via module" & vbCrLf & "Verkeerd tarief doorgegevens.", 0, 0, Nothing, False)
                        Else
                            SetMessage(False, "fout in ontvangen gegevens")
                        End If
                    End If
                End If
                ' Delete statements for the four remote request tables are queued for every
                ' request piece reached here. That includes duplicates and rejected requests, so
                ' they are removed from the module whatever the outcome.
                External &= "delete from tblrequest where flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';"
                External &= "delete from tblrequestfields where flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';"
                External &= "delete from tblrequestpersons where flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';"
                External &= "delete from tblrequestprice where flduuid = '" & uuid.Replace("\", "\\").Replace("'", "\'") & "';"
            End If
        Next
        mysql.Close(con)
        ' The remote deletes run only outside lAsk mode, after the connection is closed and
        ' SendReservations has run. External is cleared only on success, so after a failure the
        ' queued statements are sent again with the next batch.
        If External.Length > 0 And lAsk = False Then
            SendReservations()
            If weblib.ExecuteExternal(External, True) = False Then
                mysql.Errorhandler("Fout bij verwijderen van de aanvragen in de webmodule", "Impossable value from webmodule", False, "", 0, False, False)
                SetMessage(False, "Fout in request : Geen klant gegevens ontvangen")
                cm.CreateWarning("Fout in reserveringsaanvraag via module" & vbCrLf & "Geen klant gegevens ontvangen", 0, 0, Nothing, False)
            Else
                External = ""
            End If
        End If
        Catch ex As Exception
            ' Any exception in the whole run lands here, logged together with the last statement
            ' built in sql. The remaining requests are not processed, and no delete statements are
            ' sent in this run.
            mysql.Errorhandler(ex.Message, ex.ToString, False, sql, 0, False, False)
            SetMessage(False, "algemene fout in de module")
            cm.CreateWarning("Fout in reserveringsaanvraag via module" & vbCrLf & "Algemene fout ==> module herstarten om de fout op te lossen.", 0, 0, Nothing, False)
            SetMessage(False, ex.Message)
        End Try
    End Sub

End Class
