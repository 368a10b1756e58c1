' Prints two receipt-style tickets on a line printer: a running cost overview for one reservation
' and a copy of one stored invoice. Both methods follow the same order: open the printer on
' ST3(106), send an init sequence, print the TicketHF header, read customer and reservation data
' into rs2, list detail lines from rs3 while summing their totals, print the sum, then the
' TicketHF footer, an optional cut and optional drawer pulses, and close the printer. Every print
' call goes through prnPrint with the same printer object and ST3(106). On any exception the error
' goes to mysql.Errorhandler and CloseAfterError releases the recordsets and printer, while the
' connection stays with the caller.
Imports TXTextControl
Imports ADODB
Imports System.IO.Ports
Imports C1.C1Preview
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command

Partial Public Class clPrintPreview


    ''' <summary>
    ''' Prints the cost of a reservation from tblreservationproducts, dated with today's date rather
    ''' than a stored one. Lines with a zero total are left off entirely.
    ''' </summary>
    Public Sub PrintCalculation(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long)
        ' Declared outside the Try so the Catch can hand them to CloseAfterError; they stay
        ' Nothing until created, and CloseAfterError skips Nothing.
        Dim prn As Epsonprn = Nothing
        Dim rs2 As Recordset = Nothing
        Dim rs3 As Recordset = Nothing
        Try
            Dim i As Integer
            Dim value As Double
            Dim maxchar As Byte
            Dim str As String
            Dim postcodecity As String
            prn = New Epsonprn
            prn.OpenPrint(ST3(106))
            ' The initialisation bytes go out before anything else so the header starts from a
            ' known print mode; prnPrint is only called after OpenPrint has run.
            prnPrint(Chr(27) + Chr(33) + Chr(0) + Chr(13) + Chr(27) + Chr(99) + Chr(54) + Chr(1) + Chr(27) + Chr(82) + Chr(51) + Chr(13) + Chr(10), prn, ST3(106))
            'Ticket Header
            prnPrint(TicketHF(dbconn, 1), prn, ST3(106))


            rs2 = New Recordset
            ' Returns one row per reservation. The customer is joined through tblcustomerids and
            ' only the contact with fldindex 0 is used. Both joins are LEFT joins, so a
            ' reservation without a customer or contact still returns a row, with nulls in the
            ' name and address fields.
            rs2.Open(" SELECT fldYear, fldresnr, trim(concat(tblcustomercontacts.fldName,' ', tblcustomercontacts.fldFirstname1))as name " & _
                     ", tblcustomercontacts.fldAdress, tblcustomercontacts.fldZipcode, tblcustomercontacts.fldCity, tblcustomercontacts.fldState, " & _
                     "(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry)as fldcountry, fldreservationid " & _
                     "from (tblreservation LEFT JOIN tblcustomerids ON tblreservation.fldCustomer = tblcustomerids.fldCustomerID )" & _
                     "LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid " & _
                     "and tblcustomercontacts.fldindex = 0 " & _
                     "WHERE fldreservationid = " & lReservationid & " ;", dbconn)

            ' When the id matches no reservation, only the header and footer are printed and rs3
            ' is never opened.
            If rs2.EOF = False Then
                prnPrint(IIf(_ML, _TL(3110), "Overzicht op") & " : " & Now.Date, prn, ST3(106))

                ' Name, address and state are each printed only when not null; state is also
                ' skipped when it is an empty string.
                If IsDBNull(rs2.Fields("name").Value) = False Then
                    prnPrint(IIf(_ML, _TL(3164), "Klant"), prn, ST3(106))
                    prnPrint(rs2.Fields("name").Value, prn, ST3(106))
                End If

                If IsDBNull(rs2.Fields("fldadress").Value) = False Then
                    prnPrint(rs2.Fields("fldadress").Value, prn, ST3(106))
                End If

                If IsDBNull(rs2.Fields("fldstate").Value) = False Then
                    If CStr(rs2.Fields("fldstate").Value).Length > 0 Then
                        prnPrint(rs2.Fields("fldstate").Value, prn, ST3(106))
                    End If
                End If

                postcodecity = rs2.Fields("fldcountry").Value & " - " & rs2.Fields("fldzipcode").Value & " " & rs2.Fields("fldcity").Value
                If postcodecity.Length > 0 Then
                    prnPrint(postcodecity, prn, ST3(106))
                End If

                ' The clReservation object is built from the id the query returned, which here
                ' equals lReservationid.
                If rs2.Fields("fldreservationid").Value > 0 Then
                    Dim reservation As New clsLibrary.clReservation(rs2.Fields("fldreservationid").Value, dbconn)

                    prnPrint(IIf(_ML, _TL(3114), "Reserverings nummer") & " : " & reservation.ToString, prn, ST3(106))
                    prnPrint("     (" & reservation.getObjects & ")", prn, ST3(106))
                    prnPrint(IIf(_ML, _TL(3120), "Datums") & " : " & reservation.getBeginFormat & " - " & reservation.getEndFormat, prn, ST3(106))
                End If

                'Lines
                maxchar = 40
                ' Builds a 40-character rule; maxchar is also the width the column header is
                ' right-aligned to.
                str = ""
                For i = 1 To maxchar
                    str = str & "_"
                Next
                prnPrint(str, prn, ST3(106))

                'Head colomns
                prnPrint(IIf(_ML, _TL(3121), "Omschrijving"), prn, ST3(106))
                ' Each of the three column titles is padded or cut to exactly 9 characters after a
                ' leading space, e.g. " Aantal" plus spaces cut to 9 gives " Aantal  ". The 27
                ' characters are then right-aligned in 40 by prefixing 40 spaces and keeping the
                ' last 40, which leaves 13 spaces on the left. The description title sits on its
                ' own line above.
                str = Right("                                        " & Left(" " & IIf(_ML, _TL(3122), "Aantal") & "         ", 9) & Left(" " & IIf(_ML, _TL(3123), "E.H.") & "         ", 9) & Left(" " & IIf(_ML, _TL(3124), "Subtotaal") & "         ", 9), maxchar)
                prnPrint(str, prn, ST3(106))

                value = 0
                'Products
                rs3 = New Recordset
                ' The database computes total as nights times quantity times unit amount, e.g. 3
                ' nights x 2 x 25.00 gives 150.00; rows come in fldsequence order.
                rs3.Open(" SELECT fldproductid,flddescription,fldnights,fldqty,fldsum,(fldnights*fldqty*fldsum)as total " & _
                         "from tblreservationproducts where fldreservationid = " & lReservationid & " ORDER BY fldsequence;", dbconn)
                Do Until rs3.EOF
                    'show
                    If rs3.Fields("total").Value <> 0 Then
                        ' A line with product id 0 prints only its description and is not added to
                        ' value, so the printed sum covers only lines with a product id.
                        If rs3.Fields("fldproductid").Value = 0 Then
                            prnPrint(rs3.Fields("flddescription").Value, prn, ST3(106))
                        Else

                            prnPrint(rs3.Fields("flddescription").Value, prn, ST3(106))

                            str = ""
                            ' The quantity column shows nights x qty only when more than one night
                            ' applies, e.g. 3x2, otherwise just the quantity, padded or cut to 9
                            ' characters.
                            If rs3.Fields("fldnights").Value > 1 Then
                                str = Left(rs3.Fields("fldnights").Value & "x" & rs3.Fields("fldqty").Value & "          ", 9)
                            Else
                                str = Left(rs3.Fields("fldqty").Value & "          ", 9)
                            End If

                            ' Unit amount and line total, formatted by CM.GetCurformat, are
                            ' right-aligned in 9-character columns by prefixing spaces and keeping
                            ' the last 9.
                            str = str & Right("         " & CM.GetCurformat(rs3.Fields("fldsum").Value, "", ""), 9)
                            str = str & Right("          " & CM.GetCurformat(rs3.Fields("Total").Value, "", ""), 9)

                            value = value + rs3.Fields("total").Value

                            ' Unlike on the invoice ticket, the row is not right-aligned to
                            ' maxchar; TicketRight is put in front of its 27 characters instead.
                            prnPrint(TicketRight & str, prn, ST3(106))

                        End If
                    End If
                    ' MoveNext is reached for every row, including skipped ones, which is what
                    ' lets the loop end.
                    rs3.MoveNext()
                Loop
                rs3.Close()


                ' The ESC a sequences set justification. The rule and the sum are printed with the
                ' 2 setting, and a0 below restores it before the total line.
                prnPrint(Chr(27) + "a2" + "+--------", prn, ST3(106))
                prnPrint(Chr(27) + "a2" & CM.GetCurformat(value, "", ""), prn, ST3(106))

                prnPrint(Chr(27) + "a0", prn, ST3(106))

                ' The total line is printed in a print mode set by ESC !, and the next line sets
                ' that mode back to 0 so the footer prints normally. The amount is labelled EUR
                ' whatever CM.GetCurformat returns.
                prnPrint(Chr(27) + Chr(33) + "8" & IIf(_ML, _TL(3125), "Totaal") & ": " & CM.GetCurformat(value, "", "") & " EUR", prn, ST3(106))
                prnPrint(Chr(27) + Chr(33) + Chr(0), prn, ST3(106))
            End If
            ' rs2 is closed on both branches; rs3 was already closed right after its loop.
            rs2.Close()

            ' The footer comes from TicketHF with 2, the same routine that produced the header
            ' with 1.
            prnPrint(TicketHF(dbconn, 2), prn, ST3(106))

            'Eject and cut
            If ST1(132) Then prnPrint(Chr(10) + Chr(10) + Chr(10) & Chr(27) & Chr(105) & Chr(13) & Chr(10), prn, ST3(106))

            'Open defined cash drawer
            If ST1(78) Then prnPrint(Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(0) & Chr(46) & Chr(125), prn, ST3(106))
            ' The two drawer sequences differ only in the byte after ESC p. Each flag is checked
            ' on its own, so both can be sent on one ticket, and each begins with ESC @.
            If ST1(79) Then prnPrint(Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(1) & Chr(46) & Chr(125), prn, ST3(106))

            ' On success the printer is closed here as the last step; on failure CloseAfterError
            ' does it.
            prn.ClosePrint()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            ' The connection is passed as Nothing, so it is left open for the caller that owns it.
            CloseAfterError(prn, Nothing, rs3, rs2)
        End Try
    End Sub

    ''' <summary>
    ''' Prints a copy of a stored invoice from tblinvoice and tblinvoicedetail, with the invoice
    ''' number and stored invoice date at the top. Every detail line is printed, including those
    ''' with a zero total.
    ''' </summary>
    Public Sub TicketInvoice(ByVal dbconn As ADODB.Connection, ByVal lInvoiceID As Long)
        Dim prn As Epsonprn = Nothing
        Dim rs2 As Recordset = Nothing
        Dim rs3 As Recordset = Nothing
        Try
            ' Both flags are fixed at True, so the invoice number line and the reservation number
            ' line are always printed.
            Dim DateOnEXcel As Boolean = True
            Dim ShowMPO As Boolean = True
            Dim i As Integer
            Dim value As Double
            Dim maxchar As Byte
            Dim postcodecity As String
            Dim strMPO As String
            prn = New Epsonprn
            prn.OpenPrint(ST3(106))
            prnPrint(Chr(27) + Chr(33) + Chr(0) + Chr(13) + Chr(27) + Chr(99) + Chr(54) + Chr(1) + Chr(27) + Chr(82) + Chr(51) + Chr(13) + Chr(10), prn, ST3(106))
            'Ticket Header
            prnPrint(TicketHF(dbconn, 1), prn, ST3(106))


            rs2 = New Recordset
            ' Same customer joins as the reservation ticket, but keyed on the invoice.
            ' fldreservationid comes from tblinvoice, and when it is not above 0 the reservation
            ' block is skipped.
            rs2.Open(" SELECT fldInvoiceYear, fldInvoiceNumber " & _
                     ", fldInvoiceDate, fldRef1, fldRef2" & _
                     ", trim(concat(tblcustomercontacts.fldName,' ', tblcustomercontacts.fldFirstname1))as name " & _
                     ", tblcustomercontacts.fldAdress, tblcustomercontacts.fldZipcode, tblcustomercontacts.fldCity, tblcustomercontacts.fldState, " & _
                     "(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry)as fldcountry, tblinvoice.fldreservationid " & _
                     "from (tblinvoice LEFT JOIN tblcustomerids ON tblinvoice.fldCustomerID = tblcustomerids.fldCustomerID )" & _
                     "LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid " & _
                     "and tblcustomercontacts.fldindex = 0 " & _
                     "WHERE fldInvoiceID = " & lInvoiceID & " ;", dbconn)


            If rs2.EOF = False Then
                ' The invoice number is printed as year, slash, number.
                If DateOnEXcel Then prnPrint(IIf(_ML, _TL(3109), "Factuur") & " : " & rs2.Fields("fldinvoiceyear").Value & "/ " & rs2.Fields("fldinvoicenumber").Value, prn, ST3(106))
                prnPrint(IIf(_ML, _TL(3110), "Datum") & " : " & rs2.Fields("fldinvoicedate").Value, prn, ST3(106))


                If IsDBNull(rs2.Fields("name").Value) = False Then
                    prnPrint(IIf(_ML, _TL(3164), "Klant"), prn, ST3(106))
                    prnPrint(rs2.Fields("name").Value, prn, ST3(106))
                End If

                If IsDBNull(rs2.Fields("fldadress").Value) = False Then
                    prnPrint(rs2.Fields("fldadress").Value, prn, ST3(106))
                End If

                If IsDBNull(rs2.Fields("fldstate").Value) = False Then
                    If CStr(rs2.Fields("fldstate").Value).Length > 0 Then
                        prnPrint(rs2.Fields("fldstate").Value, prn, ST3(106))
                    End If
                End If

                postcodecity = rs2.Fields("fldcountry").Value & " - " & rs2.Fields("fldzipcode").Value & " " & rs2.Fields("fldcity").Value
                If postcodecity.Length > 0 Then
                    prnPrint(postcodecity, prn, ST3(106))
                End If

                If rs2.Fields("fldreservationid").Value > 0 Then
                    Dim reservation As New clsLibrary.clReservation(rs2.Fields("fldreservationid").Value, dbconn)

                    If ShowMPO Then prnPrint(IIf(_ML, _TL(3114), "Reserverings nummer") & " : " & reservation.ToString, prn, ST3(106))
                    ' When the reservation itself lists no objects, the objects of its main
                    ' reservation are fetched through CM.GetReservationObjects instead.
                    strMPO = reservation.getObjects
                    If strMPO.Length = 0 Then
                        strMPO = CM.GetReservationObjects(dbconn, reservation.GetMainResevation)
                    End If
                    prnPrint("     (" & strMPO & ")", prn, ST3(106))

                    prnPrint(IIf(_ML, _TL(3120), "Datums") & " : " & reservation.getBeginFormat & " - " & reservation.getEndFormat, prn, ST3(106))
                End If

                'Lines
                maxchar = 40
                ' From here on postcodecity is reused as a general line buffer for the rule, the
                ' column header and each product row.
                postcodecity = ""
                For i = 1 To maxchar
                    postcodecity = postcodecity & "_"
                Next
                prnPrint(postcodecity, prn, ST3(106))

                'Head colomns
                prnPrint(IIf(_ML, _TL(3121), "Omschrijving"), prn, ST3(106))
                postcodecity = Right("                                        " & Left(" " & IIf(_ML, _TL(3122), "Aantal") & "         ", 9) & Left(" " & IIf(_ML, _TL(3123), "E.H.") & "         ", 9) & Left(" " & IIf(_ML, _TL(3124), "Subtotaal") & "         ", 9), maxchar)
                prnPrint(postcodecity, prn, ST3(106))

                value = 0
                'Products
                rs3 = New Recordset
                ' Same layout as the reservation ticket, but fldprice is the unit amount and zero
                ' totals are not filtered out.
                rs3.Open(" SELECT fldproductid,flddescription,fldnights,fldqty,fldprice,(fldnights*fldqty*fldprice)as total " & _
                         "from tblinvoicedetail where fldinvoiceid = " & lInvoiceID & " ORDER BY fldsequence;", dbconn)
                Do Until rs3.EOF
                    'show
                    If rs3.Fields("fldproductid").Value = 0 Then
                        prnPrint(rs3.Fields("flddescription").Value, prn, ST3(106))
                    Else

                        prnPrint(rs3.Fields("flddescription").Value, prn, ST3(106))

                        strMPO = ""
                        If rs3.Fields("fldnights").Value > 1 Then
                            strMPO = Left(rs3.Fields("fldnights").Value & "x" & rs3.Fields("fldqty").Value & "          ", 9)
                        Else
                            strMPO = Left(rs3.Fields("fldqty").Value & "          ", 9)
                        End If

                        strMPO = strMPO & Right("         " & CM.GetCurformat(rs3.Fields("fldprice").Value, "", ""), 9)
                        strMPO = strMPO & Right("          " & CM.GetCurformat(rs3.Fields("total").Value, "", ""), 9)

                        ' Each row is right-aligned to maxchar, so its 27 characters end at column
                        ' 40, under the header columns.
                        postcodecity = Right("                                        " & strMPO, maxchar)

                        ' As on the reservation ticket, only lines with a product id are summed.
                        value = value + rs3.Fields("total").Value

                        prnPrint(postcodecity, prn, ST3(106))

                    End If
                    rs3.MoveNext()
                Loop
                rs3.Close()


                prnPrint(Chr(27) + "a2" + "+--------", prn, ST3(106))
                prnPrint(Chr(27) + "a2" & CM.GetCurformat(value, "", ""), prn, ST3(106))

                prnPrint(Chr(27) + "a0", prn, ST3(106))

                prnPrint(Chr(27) + Chr(33) + "8" & IIf(_ML, _TL(3125), "Totaal") & ": " & CM.GetCurformat(value, "", "") & " EUR", prn, ST3(106))
                prnPrint(Chr(27) + Chr(33) + Chr(0), prn, ST3(106))

            End If
            rs2.Close()

            prnPrint(TicketHF(dbconn, 2), prn, ST3(106))

            'Eject and cut
            If ST1(132) Then prnPrint(Chr(10) + Chr(10) + Chr(10) & Chr(27) & Chr(105) & Chr(13) & Chr(10), prn, ST3(106))

            'Open defined cash drawer
            If ST1(78) Then prnPrint(Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(0) & Chr(46) & Chr(125), prn, ST3(106))
            If ST1(79) Then prnPrint(Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(1) & Chr(46) & Chr(125), prn, ST3(106))

            prn.ClosePrint()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            ' As in PrintCalculation, the connection is left open for the caller.
            CloseAfterError(prn, Nothing, rs3, rs2)
        End Try
    End Sub

    ' Closes what a failed ticket print left open; an error while closing is ignored.
    Private Sub CloseAfterError(ByVal prn As Epsonprn, ByVal cn As ADODB.Connection, ByVal ParamArray rss() As ADODB.Recordset)
        ' Recordsets that were never created are Nothing, and closed ones are skipped. Each close
        ' has its own Try so one failure does not stop the rest.
        For Each rs As ADODB.Recordset In rss
            Try
                If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            Catch
            End Try
        Next
        Try
            ' A connection is only closed, through mysql.Close, when a caller passes one.
            If cn IsNot Nothing AndAlso cn.State <> ObjectStateEnum.adStateClosed Then mysql.Close(cn)
        Catch
        End Try
        Try
            ' The printer is closed last, after the recordsets.
            If prn IsNot Nothing Then prn.ClosePrint()
        Catch
        End Try
    End Sub
End Class
