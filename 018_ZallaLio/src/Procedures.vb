' Turns energy meter readings into billing rows on a reservation's calculation. Everything is
' written to tblreservationproducts as one multi-row insert. CalcEnergy turns a pair of readings
' into consumed units and handles a counter that rolled over past its digit limit. PutEnergyOnCalc
' builds the full block of rows: the readings, the free units, the priced consumption (from
' CalcEnergy), optional advance reversals and refunds. It then stamps the reading in tblenergydata
' with the reservation, and a later blncheck call looks up that stamp to detect double billing.
' AddExtraEnergyProduct appends a configured list of extra products the same way.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports ADODB

Module Procedures
    ''' <summary>
    ''' Used here only to report caught exceptions through Errorhandler.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Module-wide instance; AddExtraEnergyProduct declares a local cm that hides it, while
    ''' PutEnergyOnCalc calls it for the duplicate warning and the starting sequence.
    ''' </summary>
    Dim cm As New clCommon

    ''' <summary>
    ''' Returns the units consumed between two readings, less lFree, clamped at zero and rounded to
    ''' two decimals. If the settings query throws, the error is logged and lret keeps its default,
    ''' so 0 is returned.
    ''' </summary>
    Public Function CalcEnergy(ByVal dbconn As ADODB.Connection, ByVal lObjectid As Long, ByVal ltype As enEnergy, ByVal lOld As Double, ByVal lNew As Double, ByVal lFree As Integer) As Double
        Dim lret As Double
        Dim Maxdigit As Long
        Dim Rs As ADODB.Recordset

        Try
            ' Default limit used when tblenergysettings has no row for this object and type.
            Maxdigit = 9999
            Rs = New ADODB.Recordset
            Rs.Open(" select flddigit from tblenergysettings where fldobjectid = " & lObjectid & " and fldtype = " & ltype & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not Rs.EOF Then
                ' flddigit is the number of counter digits; the limit is the largest value that
                ' many digits can show, and any value outside 1 to 9 falls back to ten digits.
                Select Case Rs.Fields(0).Value
                    Case 1
                        Maxdigit = 9
                    Case 2
                        Maxdigit = 99
                    Case 3
                        Maxdigit = 999
                    Case 4
                        Maxdigit = 9999
                    Case 5
                        Maxdigit = 99999
                    Case 6
                        Maxdigit = 999999
                    Case 7
                        Maxdigit = 9999999
                    Case 8
                        Maxdigit = 99999999
                    Case 9
                        Maxdigit = 999999999
                    Case Else
                        Maxdigit = 9999999999
                End Select
            End If
            Rs.Close()

            ' A new reading below the old one, or above the limit, is treated as a counter
            ' rollover rather than a normal increase.
            If lNew >= lOld And lNew <= Maxdigit Then
                ' Normal case, e.g. old 100, new 250, free 20 gives 130.
                lret = lNew - lOld - lFree
                If lret < 0 Then lret = 0
            Else
                ' Rollover: the counter ran from lOld up to Maxdigit, passed through zero (the
                ' +1), then up to lNew. With 4 digits, old 9990, new 15 and free 0, this gives
                ' 9999 - 9990 + 15 + 1 = 25.
                lret = Maxdigit - lOld + lNew + 1 - lFree
                If lret < 0 Then lret = 0
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        Return Math.Round(lret, 2)
    End Function
    ''' <summary>
    ''' Appends the products listed in setting ST3(121) to the reservation's calculation, each at
    ''' its default price. Nothing happens when the setting is empty.
    ''' </summary>
    Public Sub AddExtraEnergyProduct(ByVal dbconn As ADODB.Connection, ByVal lreservationid As Long)
        Dim lsql As String = ""
        ' Local instance that hides the module-level cm inside this method.
        Dim cm As clCommon
        Dim lang As Languages
        Dim i As Integer
        Dim arr() As String
        Dim arr1() As String
        Dim tl As String
        Dim descr As String
        Dim Rs As ADODB.Recordset = Nothing

        Try
            If ST3(121).Length > 0 Then
                cm = New clCommon
                ' Descriptions are picked in the language of the customer who owns the
                ' reservation.
                lang = cm.CustomerLanguage(dbconn, cm.CustomerFromReservation(dbconn, lreservationid))
                ' Rows are numbered from getLastCalcSequence onward, so they follow the rows
                ' already on the calculation.
                i = cm.getLastCalcSequence(dbconn, lreservationid)
                ' Opening blank row (product 0, empty description, zero sum and quantity) that
                ' sets this block apart from earlier rows.
                lsql = "(" & lreservationid & "," & i & ",0,1,'',0,0,1)"
                i = i + 1

                ' The setting holds one entry per CR-separated piece. Each entry is split at LF
                ' into a product id and a quantity, e.g. "15" & vbLf & "2" adds product 15 with
                ' quantity 2.
                arr = Split(ST3(121), vbCr)
                For Each tl In arr
                    If tl.Length > 0 Then

                        arr1 = Split(tl, vbLf)

                        descr = ""
                        Rs = New ADODB.Recordset
                        ' CLng throws on a non-numeric id, which sends the whole method to the
                        ' Catch, so nothing is inserted.
                        Rs.Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice from tblproducts where fldproductid = " & CLng(arr1(0)) & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        ' Ids with no product row are skipped without using up a sequence number.
                        If Not Rs.EOF Then

                            Select Case lang
                                Case Languages.Dutch : descr = "" & Rs.Fields("flddescnl").Value
                                Case Languages.French : descr = "" & Rs.Fields("flddescfr").Value
                                ' Danish customers get the English description.
                                Case Languages.English, Languages.Danish : descr = "" & Rs.Fields("flddescen").Value
                                Case Languages.German : descr = "" & Rs.Fields("flddescdu").Value
                                Case Else
                                    descr = "" & Rs.Fields("flddescription").Value
                            End Select

                            If lsql.Length > 0 Then lsql = lsql & ","

                            ' Backslashes are doubled before quotes are escaped; the other order
                            ' would double the backslash added in front of each quote. Str formats
                            ' numbers with a dot whatever the culture, and Trim removes the
                            ' leading space Str puts before positive values.
                            lsql = lsql & "(" & lreservationid & "," & i & "," & CLng(arr1(0)) & ",1,'" & descr.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(Rs.Fields("flddefaultprice").Value)) & "," & Trim(Str(arr1(1))) & ",1)"
                            i = i + 1

                        End If
                        Rs.Close()

                    End If
                Next
                If lsql.Length > 0 Then

                    ' All rows go in one statement, so the block is inserted whole or not at all.
                    lsql = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,fldnights,flddescription,fldsum,fldqty,fldCalc) values " & lsql & ";"
                    dbconn.Execute(lsql)

                End If
            End If
        Catch ex As Exception
            ' Rs may still be open if the failure happened between Open and Close inside the loop.
            If Rs IsNot Nothing AndAlso Rs.State = ObjectStateEnum.adStateOpen Then Rs.Close()
            ' The SQL text built so far is passed along for the log.
            mysql.Errorhandler(ex.Message, ex.ToString, True, lsql)
        End Try
    End Sub
    ''' <summary>
    ''' Writes one meter's readings and charges to the reservation's calculation. Optional parts are
    ''' the object-name row (CommentObject), the reversal of the last advance invoice line
    ''' (blnVoorschotten) and refund rows copied from existing lines of RefundProduct. With
    ''' blncheck, the user is first warned if this reading was already billed.
    ''' </summary>
    Public Sub PutEnergyOnCalc(ByVal dbconn As ADODB.Connection, ByVal lreservationid As Long, ByVal lType As enEnergy, ByVal lObjectid As Long, ByVal lOldValue As Single, ByVal lOldDate As Date, ByVal lNewValue As Single, ByVal lNewDate As Date, Optional ByVal CommentObject As Boolean = True, Optional ByVal blnVoorschotten As Boolean = False, Optional ByVal RefundProduct As Long = 0, Optional ByVal blncheck As Boolean = False)
        Dim lsql As String = ""
        Dim i, newparty, cFree As Integer
        Dim lang As Languages
        Dim lcm As clCommon
        Dim pr1, pr2, pr3 As Long
        Dim descr, ltl As String
        Dim Rs As ADODB.Recordset
        Dim sql, tl As String
        Dim prodsum, prodqty As Decimal
        Dim prodnights As Integer
        Dim resid As Long = 0

        newparty = 0
        Dim blnMakecalc As Boolean = True
        Try
            ' Finds a tblenergydata row that matches type, object, value and date. The update at
            ' the end of this method writes the reservation id that this lookup reads.
            If blncheck Then
                lsql = "select fldreservationid from tblenergydata where fldtype = " & lType & " and fldobjectid = " & lObjectid & " and fldvalue = " & Trim(Str(lNewValue)) & " and flddate = '" & Format(lNewDate, "yyyy-MM-dd") & "';"
                Rs = New ADODB.Recordset
                Rs.Open(lsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not Rs.EOF Then
                    resid = Rs.Fields("fldreservationid").Value
                End If
                Rs.Close()
                If resid > 0 Then
                    ' The warning names the reservation and customer already billed. The default
                    ' button is No, and choosing No skips all writes.
                    If MessageBox.Show("Deze waarden werden reeds op de berekening geplaatst voor reservering " & vbCrLf & cm.getReservationDescription(dbconn, resid, True) & vbCrLf & "Klant : " & cm.GetCustomerName(dbconn, cm.CustomerFromReservation(dbconn, resid)) & vbCrLf & "Berekening maken?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        blnMakecalc = False
                    End If
                End If
            End If
            If blnMakecalc = True Then
                lcm = New clCommon
                newparty = lcm.CustomerFromReservation(dbconn, lreservationid)
                lang = lcm.CustomerLanguage(dbconn, newparty)
                i = cm.getLastCalcSequence(dbconn, lreservationid)
                ' The block always starts with a blank row, so lsql is never empty when the final
                ' insert is reached.
                lsql = "(" & lreservationid & "," & i & ",0,1,'',0,0,1)"
                i = i + 1

                If CommentObject Then
                    ' The object name is escaped in the same order as the descriptions:
                    ' backslashes first, then quotes.
                    lsql = lsql & ",(" & lreservationid & "," & i & ",0,1,'Object : " & ("" & lcm.GetObjectName(dbconn, lObjectid)).Replace("\", "\\").Replace("'", "\'") & "',0,0,1)"
                    i = i + 1
                End If

                ' When ST1(246) is set, labels stay Dutch whatever the customer's language. The
                ' product descriptions further down follow the same rule.
                If Not ST1(246) Then

                    Select Case lang
                        Case Languages.Dutch : ltl = "Beginstand : "
                        Case Languages.French : ltl = "La valeur début : "
                        Case Languages.English, Languages.Danish : ltl = "Begin value : "
                        Case Languages.German : ltl = "der Angang Wert : "
                        Case Else
                            ltl = "Beginstand : "
                    End Select
                Else
                    ltl = "Beginstand : "
                End If

                ' The reading is joined into the text with default string conversion, unlike the
                ' numeric columns, which go through Str.
                lsql = lsql & ",(" & lreservationid & "," & i & ",0,1,'" & ltl & lOldValue & "    (" & Format(lOldDate, "dd/MM/yyyy") & ")',0,0,1)"
                i = i + 1

                If Not ST1(246) Then

                    Select Case lang
                        Case Languages.Dutch : ltl = "Eindstand : "
                        Case Languages.French : ltl = "La valeur fin : "
                        Case Languages.English, Languages.Danish : ltl = "End value : "
                        Case Languages.German : ltl = "der Ende Wert : "
                        Case Else
                            ltl = "Eindstand : "
                    End Select
                Else
                    ltl = "Eindstand : "
                End If

                lsql = lsql & ",(" & lreservationid & "," & i & ",0,1,'" & ltl & lNewValue & "    (" & Format(lNewDate, "dd/MM/yyyy") & ")',0,0,1)"
                i = i + 1

                cFree = 0

                ' Free units come from a different ST2 entry for each energy type; any other type
                ' gets 0.
                Select Case lType
                    Case enEnergy.Electricity : cFree = ST2(169)
                    Case enEnergy.ElectricityNight : cFree = ST2(174)
                    Case enEnergy.Water : cFree = ST2(179)
                    Case enEnergy.Gas : cFree = ST2(184)
                End Select
                If cFree > 0 Then

                    ' The sequence is advanced here as well as after the row, so the free-units
                    ' row leaves one number unused before it.
                    i = i + 1

                    If Not ST1(246) Then

                        Select Case lang
                            Case Languages.Dutch : ltl = "Vrijgestelde eenheden : "
                            Case Languages.French : ltl = "Unités exonérées : "
                            Case Languages.English, Languages.Danish : ltl = "Free units : "
                            Case Languages.German : ltl = "Freigestellte einheiten : "
                            Case Else
                                ltl = "Vrijgestelde eenheden : "
                        End Select
                    Else
                        ltl = "Vrijgestelde eenheden : "
                    End If

                    ' This row is text only; the free units reach the charge through CalcEnergy's
                    ' lFree below.
                    lsql = lsql & ",(" & lreservationid & "," & i & ",0,1,'" & ltl & cFree & "',0,0,1)"
                    i = i + 1
                End If
                pr1 = 0
                ' pr1 is the per-unit product for this energy type. Its quantity is the
                ' consumption from CalcEnergy, with the same free units deducted.
                Select Case lType
                    Case enEnergy.Electricity : pr1 = ST2(167)
                    Case enEnergy.ElectricityNight : pr1 = ST2(172)
                    Case enEnergy.Water : pr1 = ST2(177)
                    Case enEnergy.Gas : pr1 = ST2(182)
                End Select
                If pr1 > 0 Then
                    Rs = New ADODB.Recordset
                    Rs.Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice from tblproducts where fldproductid = " & pr1 & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not Rs.EOF Then

                        If Not ST1(246) Then
                            Select Case lang
                                Case Languages.Dutch : descr = "" & Rs.Fields("flddescnl").Value
                                Case Languages.French : descr = "" & Rs.Fields("flddescfr").Value
                                Case Languages.English, Languages.Danish : descr = "" & Rs.Fields("flddescen").Value
                                Case Languages.German : descr = "" & Rs.Fields("flddescdu").Value
                                Case Else
                                    descr = "" & Rs.Fields("flddescription").Value
                            End Select
                        Else
                            ' With ST1(246) set, the Dutch description is used, not the generic
                            ' flddescription.
                            descr = "" & Rs.Fields("flddescnl").Value
                        End If

                        lsql = lsql & ",(" & lreservationid & "," & i & "," & pr1 & ",1,'" & descr.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(Rs.Fields("flddefaultprice").Value)) & "," & Trim(Str(CalcEnergy(dbconn, lObjectid, lType, lOldValue, lNewValue, cFree))) & ",1)"
                        i = i + 1
                    End If
                    Rs.Close()
                End If

                ' pr2 is a second product for this energy type, charged once with quantity 1.
                pr2 = 0
                Select Case lType
                    Case enEnergy.Electricity : pr2 = ST2(168)
                    Case enEnergy.ElectricityNight : pr2 = ST2(173)
                    Case enEnergy.Water : pr2 = ST2(178)
                    Case enEnergy.Gas : pr2 = ST2(183)
                End Select
                If pr2 > 0 Then

                    Rs = New ADODB.Recordset
                    Rs.Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice from tblproducts where fldproductid = " & pr2 & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not Rs.EOF Then

                        If Not ST1(246) Then
                            Select Case lang
                                Case Languages.Dutch : descr = "" & Rs.Fields("flddescnl").Value
                                Case Languages.French : descr = "" & Rs.Fields("flddescfr").Value
                                Case Languages.English, Languages.Danish : descr = "" & Rs.Fields("flddescen").Value
                                Case Languages.German : descr = "" & Rs.Fields("flddescdu").Value
                                Case Else
                                    descr = "" & Rs.Fields("flddescription").Value
                            End Select
                        Else
                            descr = "" & Rs.Fields("flddescnl").Value
                        End If

                        lsql = lsql & ",(" & lreservationid & "," & i & "," & pr2 & ",1,'" & descr.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(Rs.Fields("flddefaultprice").Value)) & ",1,1)"
                        i = i + 1
                    End If
                    Rs.Close()

                End If
                ' pr3 names the product whose latest invoice line for this customer is reversed on
                ' the calculation.
                If blnVoorschotten Then
                    pr3 = 0
                    Select Case lType
                        Case enEnergy.Electricity : pr3 = ST2(245)
                        Case enEnergy.ElectricityNight : pr3 = ST2(246)
                        Case enEnergy.Water : pr3 = ST2(247)
                        Case enEnergy.Gas : pr3 = ST2(248)
                    End Select
                    If pr3 > 0 Then

                        Rs = New ADODB.Recordset
                        ' Takes only the newest invoice, by highest invoice id, that has a pr3
                        ' line for this customer.
                        sql = "select tblinvoice.fldinvoiceyear, tblinvoicedetail.flddescription,tblinvoicedetail.fldprice,tblinvoicedetail.fldnights,tblinvoicedetail.fldqty from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid  where tblinvoicedetail.fldproductid = " & pr3 & " and tblinvoice.fldcustomerid = " & newparty & " order by tblinvoice.fldinvoiceid desc limit 1;"
                        Rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not Rs.EOF Then
                            ' The reversal is used only if that invoice is from this year or last
                            ' year; older advances are ignored.
                            If Rs.Fields("fldinvoiceyear").Value = Now.Year Or Rs.Fields("fldinvoiceyear").Value = Now.Year - 1 Then
                                tl = Rs.Fields("flddescription").Value & "  (" & Rs.Fields("fldinvoiceyear").Value & ")"
                                ' The invoice's price and nights are copied and its quantity is
                                ' negated, so the row cancels the invoiced amount. The invoice
                                ' year is added to the description.
                                lsql = lsql & ",(" & lreservationid & "," & i & "," & pr3 & "," & Rs.Fields("fldnights").Value & ",'" & tl.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(Rs.Fields("fldprice").Value)) & "," & Trim(Str(Rs.Fields("fldqty").Value * -1)) & ",1)"
                                i = i + 1
                            End If
                        End If
                        Rs.Close()
                    End If
                End If

                If RefundProduct > 0 Then

                    Rs = New ADODB.Recordset
                    ' Every existing row of RefundProduct on this reservation is copied in
                    ' sequence order.
                    sql = "select fldnights,flddescription,fldsum,fldqty,fldcalc from tblreservationproducts where fldreservationid = " & lreservationid & " and fldproductid = " & RefundProduct & " order by fldsequence;"
                    Rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                    While Not Rs.EOF

                        tl = Rs.Fields("flddescription").Value

                        ' The prefix ignores ST1(246). Languages outside these five keep the
                        ' description without a prefix.
                        Select Case lang
                            Case Languages.Dutch : tl = "Teruggave : " & tl
                            Case Languages.English : tl = "Return : " & tl
                            Case Languages.French : tl = "Retour : " & tl
                            Case Languages.German : tl = "Rückkehr : " & tl
                            Case Languages.Danish : tl = "Afkast :" & tl
                        End Select
                        ' Negating the quantity makes each copy offset its original, e.g. quantity
                        ' 3 becomes -3 at the same sum.
                        prodqty = Rs.Fields("fldqty").Value * -1
                        prodnights = Rs.Fields("fldnights").Value
                        prodsum = Rs.Fields("fldsum").Value

                        lsql = lsql & ",(" & lreservationid & "," & i & "," & RefundProduct & "," & prodnights & ",'" & tl.Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(prodsum)) & "," & Trim(Str(prodqty)) & ",1)"
                        i = i + 1

                        Rs.MoveNext()
                    End While
                    Rs.Close()
                End If

                If lsql.Length > 0 Then
                    ' Because of the opening blank row, this branch is always taken once
                    ' blnMakecalc is true.
                    lsql = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,fldnights,flddescription,fldsum,fldqty,fldCalc) values " & lsql & ";"
                    dbconn.Execute(lsql)

                    ' Links the reading to this reservation. A later blncheck call matches on
                    ' these same four columns, so the value and date formats here must stay the
                    ' same as in that lookup.
                    lsql = "update tblenergydata set fldreservationid = " & lreservationid & " where fldtype = " & lType & " and fldobjectid = " & lObjectid & " and fldvalue = " & Trim(Str(lNewValue)) & " and flddate = '" & Format(lNewDate, "yyyy-MM-dd") & "';"
                    dbconn.Execute(lsql)
                End If
            End If
        Catch ex As Exception
            ' lsql holds either the partly built values list or the statement that failed,
            ' depending on where the error happened.
            mysql.Errorhandler(ex.Message, ex.ToString, True, lsql)
        End Try

    End Sub
End Module
