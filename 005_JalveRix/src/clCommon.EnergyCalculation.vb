' Turns a reservation's meter readings into booking lines and sums the energy charges, alongside
' several single-value lookups by id. PutEnergyOnCalc collects comment rows, a metered-consumption
' line and a flat energy line into one multi-row insert into tblreservationproducts, and returns
' the money those lines add. It prices the metered line with a quantity from CalcEnergy, which
' allows for a meter rolling over at the limit set by its digit count in tblenergysettings.
' GetEnergyAmount and GetEnergyAmountAdvance sum stored lines whose product ids come from ST2
' settings. The remaining functions read one field by id and return a fixed default when no row
' matches, and most report errors through mysql.Errorhandler.
Imports System.IO.Path
Imports System
Imports System.Security

Partial Public Class clCommon

    ''' <summary>
    ''' Returns the metered quantity times the metered product's default price, plus the flat energy
    ''' product's default price. Each part is included only when its ST2 setting is non-zero and the
    ''' product row exists. Rows are only collected while the method runs and are written by a
    ''' single Execute at the end. If an exception comes first, nothing is inserted and whatever
    ''' PayTotal has reached is returned.
    ''' </summary>
    Public Function PutEnergyOnCalc(dbconn As ADODB.Connection, lreservationid As Long, lType As clGlobal.enEnergy, lObjectid As Long, lOldValue As Single, ByVal lOldDate As Date, lNewValue As Single, ByVal lNewDate As Date,
                                    Optional ByVal CommentObject As Boolean = True) As Double
        Dim obj As New clCommon
        Dim RecSql As String
        Dim advancedeposit As ADODB.Recordset
        Dim energydeposit As ADODB.Recordset

        Dim freeed1, lAdvanceProduct, lEnergyProduct As Long
        Dim Customerlanguage As Languages
        Dim commentlang As Integer

        Dim count As Integer = 0

        Dim PayTotal As Double
        Dim lquery, lblCommentBegin, lblCommentEnd As String
        Dim lblproduct As String


        PayTotal = 0
        lquery = ""

        Try
            Dim comon As New clCommon
            Customerlanguage = comon.CustomerLanguage(dbconn, comon.CustomerFromReservation(dbconn, lreservationid))

            ' The first new row reuses the value returned here as its sequence. Each later row
            ' takes the next number, so the rows keep the order in which they are appended.
            commentlang = getLastSequence(dbconn, lreservationid)

            ' Blank separator row: product 0, 1 night, empty description, sum 0, qty 0, fldCalc 1.
            ' The column order is fixed by the insert built at the end.
            lquery = "(" & lreservationid & "," & commentlang & ",0,1,'',0,0,1)"

            commentlang = commentlang + 1

            'INCLUDING COMMENTS INTO PAYMENTS QUERY
            If CommentObject Then
                ' Backslashes are doubled before quotes are escaped. The reverse order would
                ' double the backslash that was just added in front of each quote.
                lquery = lquery & ",(" & lreservationid & "," & commentlang _
                 & ",0,1,'Object : " & ("" & comon.GetObjectName(dbconn, lObjectid)).Replace("\", "\\").Replace("'", "\'") & "',0,0,1)"
                commentlang = commentlang + 1
            End If


            ' When ST1(246) is 0, labels follow the customer's language. Otherwise, and for
            ' unknown languages, the Dutch label is used.
            If ST1(246) = 0 Then
                Select Case Customerlanguage
                    Case Languages.Dutch
                        lblproduct = "Beginstand : "
                    Case Languages.French
                        lblproduct = "La valeur début : "
                    Case Languages.English
                        lblproduct = "Begin value : "
                    Case Languages.German
                        lblproduct = "der Angang Wert : "
                    Case Else
                        lblproduct = "Beginstand : "
                End Select
            Else
                lblproduct = "Beginstand : "
            End If

            If lquery.Length > 0 Then
                lquery = lquery & ","
            End If
            ' Beginning reading with its date as dd/MM/yyyy. The label is not escaped because each
            ' label is a fixed text.
            lquery = lquery & " (" & lreservationid & "," & commentlang & ",0,1,'" & lblproduct & lOldValue & "    (" & Format(lOldDate, "dd/MM/yyyy") & ")',0,0,1)"
            commentlang = commentlang + 1

            If ST1(246) = 0 Then
                Select Case Customerlanguage
                    Case Languages.Dutch
                        lblproduct = "Eindstand : "
                    Case Languages.French
                        lblproduct = "La valeur fin : "
                    Case Languages.English
                        lblproduct = "End value : "
                    Case Languages.German
                        lblproduct = "der Ende Wert : "
                    Case Else
                        lblproduct = "Eindstand : "
                End Select
            Else
                lblproduct = "Eindstand : "
            End If

            If lquery.Length > 0 Then
                lquery = lquery & ","
            End If
            lquery = lquery & "(" & lreservationid & "," & commentlang & ",0,1,'" & lblproduct & lNewValue & "    (" & Format(lNewDate, "dd/MM/yyyy") & ")',0,0,1)"
            commentlang = commentlang + 1

            'Vrijgestelde eenheden
            Dim totalfreeunits As Integer = 0
            ' Free units depend on the energy type. Any other type leaves 0, which adds no
            ' free-units row and deducts nothing in CalcEnergy.
            Select Case lType
                Case enEnergy.Electricity
                    totalfreeunits = ST2(169)
                Case enEnergy.ElectricityNight
                    totalfreeunits = ST2(174)
                Case enEnergy.Water
                    totalfreeunits = ST2(179)
                Case enEnergy.Gas
                    totalfreeunits = ST2(184)
            End Select

            If totalfreeunits > 0 Then
                If ST1(246) = 0 Then
                    Select Case Customerlanguage
                        Case Languages.Dutch
                            lblproduct = "Vrijgestelde eenheden : "
                        Case Languages.French
                            lblproduct = "Unités exonérées : "
                        Case Languages.English
                            lblproduct = "Free units : "
                        Case Languages.German
                            lblproduct = "Freigestellte einheiten : "
                        Case Else
                            lblproduct = "Vrijgestelde eenheden : "
                    End Select
                Else
                    lblproduct = "Vrijgestelde eenheden : "
                End If

                If lquery.Length > 0 Then
                    lquery = lquery & ","
                End If
                lquery = lquery & "(" & lreservationid & "," & commentlang & ",0,1,'" & lblproduct & totalfreeunits & "',0,0,1)"
                commentlang = commentlang + 1
            End If


            'Calc the energy-free lines

            freeed1 = 0

            ' Product for the consumption line. A setting of 0, or a product id with no row in
            ' tblproducts, leaves out this line and adds nothing to PayTotal.
            Select Case lType
                Case enEnergy.Electricity
                    freeed1 = ST2(167)
                Case enEnergy.ElectricityNight
                    freeed1 = ST2(172)
                Case enEnergy.Water
                    freeed1 = ST2(177)
                Case enEnergy.Gas
                    freeed1 = ST2(182)
            End Select
            If freeed1 > 0 Then
                advancedeposit = New ADODB.Recordset
                advancedeposit.Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice from tblproducts where fldproductid = " & freeed1 & ";", dbconn, 0, 1)
                If Not advancedeposit.EOF Then

                    ' The same language rule as the labels applies, but here an unknown language
                    ' takes the generic flddescription and not the Dutch column.
                    If ST1(246) = 0 Then
                        Select Case Customerlanguage
                            Case Languages.Dutch
                                lblproduct = "" & advancedeposit.Fields("flddescnl").Value
                            Case Languages.French
                                lblproduct = "" & advancedeposit.Fields("flddescfr").Value
                            Case Languages.English
                                lblproduct = "" & advancedeposit.Fields("flddescen").Value
                            Case Languages.German
                                lblproduct = "" & advancedeposit.Fields("flddescdu").Value
                            Case Else
                                lblproduct = "" & advancedeposit.Fields("flddescription").Value
                        End Select
                    Else
                        lblproduct = "" & advancedeposit.Fields("flddescnl").Value
                    End If

                    If lquery.Length > 0 Then
                        lquery = lquery & ","
                    End If

                    Dim totalkWh As Double

                    ' Free units are subtracted inside CalcEnergy, so totalkWh is already the
                    ' billable quantity.
                    totalkWh = CalcEnergy(dbconn, lObjectid, lType, lOldValue, lNewValue, totalfreeunits)

                    ' Price goes into fldsum and the consumption into fldqty. Str always writes a
                    ' period as the decimal separator, whatever the culture, and Trim removes the
                    ' leading space Str gives positive numbers.
                    lquery = lquery & "(" & lreservationid & "," & commentlang & "," & freeed1 & ",1,'" & lblproduct.Replace("\", "\\").Replace("'", "\'") & "'," _
                        & Trim(Str(advancedeposit.Fields("flddefaultprice").Value)) & "," & Trim(Str(totalkWh)) & ",1)"

                    commentlang = commentlang + 1

                    ' Example: 150.5 billable units at a default price of 0.3 add 45.15.
                    PayTotal = PayTotal + totalkWh * advancedeposit.Fields("flddefaultprice").Value

                End If
                advancedeposit.Close()
            End If

            'Calc the energy-payment line
            lEnergyProduct = 0

            ' Flat energy product. It is always booked with quantity 1, so only its price is added
            ' to PayTotal.
            Select Case lType
                Case enEnergy.Electricity
                    lEnergyProduct = ST2(168)
                Case enEnergy.ElectricityNight
                    lEnergyProduct = ST2(173)
                Case enEnergy.Water
                    lEnergyProduct = ST2(178)
                Case enEnergy.Gas
                    lEnergyProduct = ST2(183)
            End Select
            If lEnergyProduct > 0 Then
                energydeposit = New ADODB.Recordset
                energydeposit.Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice from tblproducts where fldproductid = " & lEnergyProduct & ";", dbconn, 0, 1)
                If Not energydeposit.EOF Then
                    If ST1(246) = 0 Then
                        Select Case Customerlanguage
                            Case Languages.Dutch
                                lblproduct = "" & energydeposit.Fields("flddescnl").Value
                            Case Languages.French
                                lblproduct = "" & energydeposit.Fields("flddescfr").Value
                            Case Languages.English
                                lblproduct = "" & energydeposit.Fields("flddescen").Value
                            Case Languages.German
                                lblproduct = "" & energydeposit.Fields("flddescdu").Value
                            Case Else
                                lblproduct = "" & energydeposit.Fields("flddescription").Value
                        End Select
                    Else
                        lblproduct = "" & energydeposit.Fields("flddescnl").Value
                    End If

                    If lquery.Length > 0 Then
                        lquery = lquery & ","
                    End If
                    lquery = lquery & "(" & lreservationid & "," & commentlang & "," & lEnergyProduct & ",1,'" & lblproduct.Replace("\", "\\").Replace("'", "\'") & "'," _
                        & Trim(Str(energydeposit.Fields("flddefaultprice").Value)) & ",1,1)"

                    commentlang = commentlang + 1

                    PayTotal = PayTotal + energydeposit.Fields("flddefaultprice").Value

                End If
                energydeposit.Close()
            End If

            ' Always true once the separator row exists, so one insert statement carries every
            ' collected row.
            If lquery.Length > 0 Then
                lquery = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,fldnights,flddescription,fldsum,fldqty,fldCalc) values " & lquery & ";"

                dbconn.Execute(lquery)

            End If

        Catch Ex As Exception
            ' The partial or complete query text is passed along so the failing statement can be
            ' seen.
            mysql.Errorhandler(Ex.Message, Ex.ToString, True, lquery)
        End Try

        Return PayTotal

    End Function


    ''' <summary>
    ''' Returns the units used between two readings minus lFree, never below 0 and rounded to 2
    ''' decimals. A new reading below the old one, or above the meter's limit, is treated as a
    ''' rollover past the limit. The lower bound of 0 also holds when lFree is larger than the
    ''' consumption.
    ''' </summary>
    Public Function CalcEnergy(dbconn As ADODB.Connection, lObjectid As Long, ltype As clGlobal.enEnergy, lOld As Double, lNew As Double, lFree As Integer) As Double

        Dim lCalc As Double
        Dim lLimit As Long
        Dim lEnergy As ADODB.Recordset

        Try
            ' 9999, a four-digit meter, is used when the object has no settings row for this type.
            lLimit = 9999

            'Zoek de grenswaarde voor het geval, de digits uit het veld flddigit, die in tblenergysettings staat
            lEnergy = New ADODB.Recordset

            lEnergy.Open(" select flddigit from tblenergysettings where fldobjectid = " & lObjectid & " and fldtype = " & ltype & ";", dbconn, 0, 1)
            If Not lEnergy.EOF Then


                ' n digits give a limit of n nines. Any other stored value falls back to ten
                ' nines, which still fits in a Long.
                Select Case lEnergy.Fields(0).Value
                    Case 1
                        lLimit = 9
                    Case 2
                        lLimit = 99
                    Case 3
                        lLimit = 999
                    Case 4
                        lLimit = 9999
                    Case 5
                        lLimit = 99999
                    Case 6
                        lLimit = 999999
                    Case 7
                        lLimit = 9999999
                    Case 8
                        lLimit = 99999999
                    Case 9
                        lLimit = 999999999
                    Case Else
                        lLimit = 9999999999
                End Select
            End If
            lEnergy.Close()

            ' Example of the normal case: old 1200, new 1350, 20 free gives 130.
            If lNew >= lOld And lNew <= lLimit Then
                lCalc = lNew - lOld - lFree
                If lCalc < 0 Then lCalc = 0
            Else
                ' Example of a rollover on a 4-digit meter: old 9950, new 30, 0 free gives 9999 -
                ' 9950 + 30 + 1 = 80. The +1 counts the step from 9999 back to 0.
                lCalc = lLimit - lOld + lNew + 1 - lFree
                If lCalc < 0 Then lCalc = 0
            End If

        Catch Ex As Exception
            ' After an error, lCalc keeps whatever it held, which is 0 if the error happened
            ' before the calculation.
            mysql.Errorhandler(Ex.Message, Ex.ToString, True)
        End Try

        Return Math.Round(lCalc, 2)

    End Function


    Public Function GetEnergyAmount(lReservationid As Long, dbconn As ADODB.Connection) As Double
        Dim lAmount As Double
        Dim lroom As ADODB.Recordset

        Dim lquery As String

        Dim lTappy As Long
        Dim lElectry As Long
        Dim lWater As Long
        Dim lGas As Long


        lquery = ""
        lquery = " select sum(fldnights*fldqty*fldsum) as energy from tblreservationproducts where fldreservationid = " & lReservationid

        lquery = lquery & " and (fldproductid = " & ST2(167) & " or fldproductid = " & ST2(168)

        lquery = lquery & " or fldproductid = " & ST2(172) & " or fldproductid = " & ST2(173)
        lquery = lquery & " or fldproductid = " & ST2(182) & " or fldproductid = " & ST2(183)
        lquery = lquery & " or fldproductid = " & ST2(177) & " or fldproductid = " & ST2(178)
        lquery = lquery & ");"

        lroom = New ADODB.Recordset
        lroom.Open(lquery, dbconn, 0, 1)
        If Not lroom.EOF Then
            ' SUM returns NULL when no line matches, and then the result stays 0.
            If Not IsDBNull(lroom.Fields("energy").Value) Then
                lAmount = lroom.Fields("energy").Value
            End If
        End If
        lroom.Close()
        Return lAmount

    End Function

    ''' <summary>
    ''' Same summation as GetEnergyAmount, but over four other products taken from ST2(245) to
    ''' ST2(248).
    ''' </summary>
    Public Function GetEnergyAmountAdvance(lReservationid As Long, dbconn As ADODB.Connection) As Double
        Dim lAmount As Double
        Dim lroom As ADODB.Recordset

        Dim lquery As String


        lquery = ""
        lquery = " select sum(fldnights*fldqty*fldsum) as energy from tblreservationproducts where fldreservationid = " & lReservationid

        lquery = lquery & " and (fldproductid = " & ST2(245) & " or fldproductid = " & ST2(246)

        lquery = lquery & " or fldproductid = " & ST2(247) & " or fldproductid = " & ST2(248)
        lquery = lquery & ");"

        lroom = New ADODB.Recordset
        lroom.Open(lquery, dbconn, 0, 1)
        If Not lroom.EOF Then
            If Not IsDBNull(lroom.Fields("energy").Value) Then
                lAmount = lroom.Fields("energy").Value
            End If
        End If
        lroom.Close()
        Return lAmount

    End Function

    ''' <summary>
    ''' Returns "?" when the user id has no row or the lookup fails.
    ''' </summary>
    Public Function GetUserName(dbconn As ADODB.Connection, lUserid As Long) As String
        Dim lname As String = "?"
        Try
            Dim lquery As String
            Dim lpers As ADODB.Recordset
            lquery = " SELECT fldusername from tblusers where flduserid = " & lUserid & ";"
            lpers = New ADODB.Recordset
            lpers.Open(lquery, dbconn, 0, 1)
            If Not lpers.EOF Then
                lname = lpers.Fields("fldusername").Value
            End If
            lpers.Close()

        Catch Ex As Exception
            mysql.Errorhandler(Ex.Message, Ex.ToString, True)
        End Try

        Return lname


    End Function

    ''' <summary>
    ''' Returns True only when a contact row exists for that customer and index. The ByRef values
    ''' are changed only in that case, so callers should check the result before using them.
    ''' </summary>
    Public Function GetPersondata(dbconn As ADODB.Connection, lcustomerid As Long, lindex As Integer, ByRef name As String, ByRef birthdate As String) As Boolean
        Dim lqry As String = ""
        GetPersondata = False
        Try
            lqry = "select fldname,fldfirstname1, fldbirthdate from tblcustomercontacts where fldcustomerid = " & lcustomerid & " and fldindex = " & lindex & ";"
            Dim lpers As New ADODB.Recordset
            lpers.Open(lqry, dbconn, 0, 1)
            If Not lpers.EOF Then
                GetPersondata = True
                ' The first name comes before the surname, separated by one space.
                name = lpers.Fields("fldfirstname1").Value & " " & lpers.Fields("fldname").Value
                If Not IsDBNull(lpers.Fields("fldbirthdate").Value) Then
                    ' A missing birth date becomes the placeholder "-----" so callers always get
                    ' text to show.
                    birthdate = Format(lpers.Fields("fldbirthdate").Value, "dd-MM-yyyy")
                Else
                    birthdate = "-----"
                End If
            End If
            lpers.Close()

        Catch ex As Exception
            ' Unlike the other lookups here, this call passes False to the error handler, together
            ' with the query.
            mysql.Errorhandler(ex.Message, ex.ToString, False, lqry)
        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the invoice has no row or the lookup fails.
    ''' </summary>
    Public Function GetCustomerFromInvoice(dbconn As ADODB.Connection, lInvoiceid As Long) As Long
        Dim lcustid As Long = 0

        Try
            Dim lInvoice As ADODB.Recordset
            lInvoice = New ADODB.Recordset
            lInvoice.Open("select fldcustomerid from tblinvoice where fldinvoiceid = " & lInvoiceid & ";", dbconn, 0, 1)
            If Not lInvoice.EOF Then
                lcustid = lInvoice.Fields("fldcustomerid").Value
            End If
            lInvoice.Close()

        Catch Ex As Exception
            mysql.Errorhandler(Ex.Message, Ex.ToString, True)
        End Try

        Return lcustid

    End Function

    ''' <summary>
    ''' Returns 0 when the invoice has no row or the lookup fails.
    ''' </summary>
    Public Function getReservationFromInvoice(dbconn As ADODB.Connection, linvoiceid As Long) As Long
        Dim lresaid As Long = 0

        Try
            Dim lInvoice As ADODB.Recordset
            lInvoice = New ADODB.Recordset
            lInvoice.Open("select fldreservationid from tblinvoice where fldinvoiceid = " & linvoiceid & ";", dbconn, 0, 1)
            If Not lInvoice.EOF Then
                lresaid = lInvoice.Fields("fldreservationid").Value
            End If
            lInvoice.Close()

        Catch Ex As Exception
            mysql.Errorhandler(Ex.Message, Ex.ToString, True)
        End Try

        Return lresaid
    End Function


    ''' <summary>
    ''' Returns the customer's non-deleted reservation that ends soonest from today on, or 0 if
    ''' there is none.
    ''' </summary>
    Public Function getReservationFromCustomer(dbconn As ADODB.Connection, lcustomerid As Long) As Long
        Dim lresaid As Long = 0

        Try
            Dim lInvoice As ADODB.Recordset
            lInvoice = New ADODB.Recordset
            ' Today is formatted as yyyy-MM-dd and compared with >=, so a reservation ending today
            ' still counts. Sorting by end date with limit 1 picks the earliest one.
            lInvoice.Open("select fldreservationid from tblreservation where fldcustomer = " & lcustomerid & " and flddeleted = 0 and fldenddate >= '" & Format(Now, "yyyy-MM-dd") & "' order by fldenddate limit 1;", dbconn, 0, 1)
            If Not lInvoice.EOF Then
                lresaid = lInvoice.Fields("fldreservationid").Value
            End If
            lInvoice.Close()

        Catch Ex As Exception
            mysql.Errorhandler(Ex.Message, Ex.ToString, False, lcustomerid)
        End Try

        Return lresaid
    End Function

End Class
