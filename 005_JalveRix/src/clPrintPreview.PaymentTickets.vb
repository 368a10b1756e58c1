' Prints two slip layouts to a printer opened through Epsonprn: a receipt for one invoice payment,
' and a list of a reservation's unvalidated guarantees with their total. Each method opens a
' database connection and then the printer, sends a raw control sequence and the TicketHF header,
' reads rows through forward-only read-only recordsets, and writes one line per prnPrint call,
' always to the ST3(106) target. The connection is closed before the trailing printer sequences
' chosen by the ST1 flags are sent, and the printer is closed last. On any exception the error
' goes to mysql.Errorhandler, and CloseAfterError receives the printer, connection and recordset.
Imports Chilkat
Imports C1.C1Preview.Export
Imports C1.C1Preview

Partial Public Class clPrintPreview

    ''' <summary>
    ''' Prints the receipt for the tblinvoicepayment row whose fldid equals lID; if no row matches,
    ''' only the header and the trailing sequences are printed.
    ''' </summary>
    Public Sub TicketPayment(ByVal lID As Long)

        Dim CN As ADODB.Connection = Nothing
        Dim RS As ADODB.Recordset = Nothing
        Dim print As Epsonprn = Nothing

        Try

            CN = mysql.open("", "", "", "", True)
            Dim Query As String

            print = New Epsonprn()       'open the print

            print.OpenPrint(ST3(106))
            ' Raw control characters are sent before any text, so the header prints in the mode
            ' they set; TicketWarranty opens with the same sequence.
            prnPrint(Chr(27) + "!" + Chr(0) + Chr(13) + Chr(27) + "c6" + Chr(1) + Chr(27) + "R3" + Chr(13) + Chr(10), print, ST3(106))
            prnPrint(TicketHF(CN, 1), print, ST3(106))

            ' Correlated subselects return invoice year and number, method name, user name and the
            ' index-0 contact name in one row; a subselect that finds no match yields NULL for
            ' that column.
            Query = "Select fldid, fldinvoiceid," & _
                    "(select fldinvoiceyear from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoiceyear," & _
                    "(select fldinvoicenumber from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoicenumber," & _
                    "fldsum,fldinfo," & _
                    "(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method, " & _
                    "flddatetime," & _
                    "(select fldusername from tblusers where tblusers.flduserid = tblinvoicepayment.flduserid) as user," & _
                    "fldterminal," & _
                    "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblinvoicepayment.fldcustomerid and tblcustomercontacts.fldindex = 0) as name " & _
                    "from tblinvoicepayment where tblinvoicepayment.fldid = " & lID & ";"

            RS = New ADODB.Recordset
            RS.Open(Query, CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' EOF is false only when the payment exists; otherwise every body line is skipped but
            ' the ticket is still finished and closed.
            If RS.EOF = False Then
                ' Each label comes from _TL with a fixed key when _ML is true, otherwise from the
                ' Dutch literal.
                prnPrint(IIf(_ML, _TL(3165), "Betalingsbewijs"), print, ST3(106))
                prnPrint(IIf(_ML, _TL(3166), "Geregistreerd door") & " : " & RS!user.Value, print, ST3(106))
                prnPrint(IIf(_ML, _TL(3167), "Terminal") & " : " & RS!fldterminal.Value, print, ST3(106))
                prnPrint("  ", print, ST3(106))
                prnPrint(IIf(_ML, _TL(3168), "Datum") & " " & RS!flddatetime.Value, print, ST3(106))
                ' An invoice id of 0 prints stars; otherwise year and number are joined with "/ ",
                ' so year 24 and number 15 print as "24/ 15".
                If RS!fldinvoiceid.Value = 0 Then
                    prnPrint(IIf(_ML, _TL(3169), "Factuur") & " : " & "*****", print, ST3(106))
                Else
                    prnPrint(IIf(_ML, _TL(3169), "Factuur") & " : " & RS!fldinvoiceyear.Value & "/ " & RS!fldinvoicenumber.Value, print, ST3(106))
                End If
                prnPrint(IIf(_ML, _TL(3170), "Betalingsmethode") & ": " & RS!method.Value, print, ST3(106))
                prnPrint(IIf(_ML, _TL(3171), "Betaling") & " : " & CM.GetCurformat(RS!fldsum.Value, "", ""), print, ST3(106))
                Dim strinfo As String = RS!fldinfo.Value
                ' The info label and text are printed only when fldinfo is non-empty.
                If strinfo.Length > 0 Then
                    prnPrint(IIf(_ML, _TL(3172), "Info") & " : ", print, ST3(106))
                    prnPrint(strinfo, print, ST3(106))
                End If
            End If
            RS.Close()

            ' The recordset is closed before the connection, and both before the trailing printer
            ' output, so the database is not held while the slip finishes.
            mysql.Close(CN)

            prnPrint(Chr(27) + "a0" + Chr(27) + "!" + Chr(0), print, ST3(106)) ' avance to printer
            ' When ST1(132) is set, three line feeds and a further escape sequence follow.
            If ST1(132) = True Then
                prnPrint(Chr(10) + Chr(10) + Chr(10) + Chr(27) + "i" + vbCrLf, print, ST3(106))
            End If
            ' ST1(78) pulses the first drawer pin and ST1(79) the second; both can be sent.
            If ST1(78) = True Then
                prnPrint(Chr(27) + "@" + Chr(27) + "p" + Chr(0) + "." + "}", print, ST3(106)) 'eject ticket
            End If
            If ST1(79) = True Then
                prnPrint(Chr(27) + "@" + Chr(27) + "p" + Chr(1) + "." + "}", print, ST3(106)) 'eject ticket
            End If
            ' The printer is closed here only on success; after an exception, CloseAfterError gets
            ' it instead.
            print.ClosePrint()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
            CloseAfterError(print, CN, RS)
        End Try

    End Sub

    ''' <summary>
    ''' Prints the current time, the reservation's customer, number, dates and objects, then each
    ''' guarantee with fldvalidated = 0, followed by their summed total.
    ''' </summary>
    Public Sub TicketWarranty(ByVal ReservationID As Long)

        Dim CN As ADODB.Connection = Nothing
        Dim RS As ADODB.Recordset = Nothing
        Dim print As Epsonprn = Nothing

        Try

            CN = mysql.open("", "", "", "", True)
            Dim Query As String

            print = New Epsonprn()       'open the print

            print.OpenPrint(ST3(106))
            prnPrint(Chr(27) + "!" + Chr(0) + Chr(13) + Chr(27) + "c6" + Chr(1) + Chr(27) + "R3" + Chr(13) + Chr(10), print, ST3(106))

            prnPrint(TicketHF(CN, 1), print, ST3(106))

            ' Now is the time of printing, not a reservation time.
            prnPrint(IIf(_ML, _TL(3126), "Datum/Tijd") & " : " & Now, print, ST3(106))
            Query = " select fldbegindate,fldenddate,fldyear,fldresnr," & _
                    "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex =0) as name" & _
                    " from tblreservation where fldreservationid = " & ReservationID & ";"
            RS = New ADODB.Recordset
            RS.Open(Query, CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS.EOF = False Then
                prnPrint(IIf(_ML, _TL(3127), "Klant") & " : " & RS!name.Value, print, ST3(106))
                prnPrint(IIf(_ML, _TL(3128), "Resnr") & " : " & RS!fldyear.Value & ", " & RS!fldresnr.Value, print, ST3(106))
                prnPrint(IIf(_ML, _TL(3129), "Datums") & " : " & RS!fldbegindate.Value & " - " & RS!fldenddate.Value, print, ST3(106))
                ' GetReservationObjects runs on the same connection while it is still open.
                prnPrint(IIf(_ML, _TL(3130), "Object(en") & " : " & CM.GetReservationObjects(CN, ReservationID), print, ST3(106))
            End If
            RS.Close()

            'get valid warranties
            prnPrint("     ", print, ST3(106))
            ' This heading is a fixed Dutch string and does not go through _TL.
            prnPrint(Chr(27) + "!" + Chr(56) + Chr(27) + "|u" + "C" + "Overzicht waarborgen", print, ST3(106))
            prnPrint(Chr(27) + "!" + Chr(0), print, ST3(106))

            Dim total As Double = 0.0
            ' The database computes each row's total as fldqty*fldprice, and rows print in
            ' flddatetime order.
            Query = "select (select flddescription from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid) as description,fldqty,fldprice,flddatetime,(fldqty*fldprice)as total from tblguarantees where fldreservationid = " & ReservationID & " AND fldvalidated = 0 ORDER BY flddatetime;"
            RS = New ADODB.Recordset
            RS.Open(Query, CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If RS.EOF = False Then
                Do Until RS.EOF = True
                    prnPrint(RS!description.Value, print, ST3(106))
                    Dim myvalueline As String = ""
                    'The price is always xx,xx so add avance to end of position
                    myvalueline = Left(RS!fldqty.Value & "          ", 9)
                    myvalueline = myvalueline & Right("         " & CM.GetCurformat(RS!fldprice.Value, "", ""), 9)
                    myvalueline = myvalueline & Right("          " & CM.GetCurformat(RS!Total.Value, "", ""), 9)
                    total += RS!total.Value
                    prnPrint(Chr(27) + "a2" + myvalueline, print, ST3(106))
                    RS.MoveNext()
                Loop
                RS.Close()

                prnPrint(Chr(27) + "a2" & "+--------", print, ST3(106))
                prnPrint(Chr(27) + "a2" & CM.GetCurformat(total, "", ""), print, ST3(106))
                prnPrint(Chr(27) + "a0", print, ST3(106))
                prnPrint(Chr(27) + "!" + Chr(56) & IIf(_ML, _TL(3125), "Totaal") & ": " & CM.GetCurformat(total, "", "") & " EUR", print, ST3(106))
                prnPrint(Chr(27) + "!" + Chr(0), print, ST3(106))
            Else
                ' When no guarantee is open, this single line replaces the table and the total.
                prnPrint(IIf(_ML, _TL(2206), "Geen openstaande waarborgen"), print, ST3(106))
            End If

            mysql.Close(CN)

            prnPrint(Chr(27) + "a0" + Chr(27) + "!" + Chr(0), print, ST3(106)) ' avance to printer

            If ST1(132) = True Then
                prnPrint(Chr(10) + Chr(10) + Chr(10) + Chr(27) + "i" + vbCrLf, print, ST3(106))
            End If
            If ST1(78) = True Then
                prnPrint(Chr(27) + "@" + Chr(27) + "p" + Chr(0) + "." + "}", print, ST3(106)) 'eject ticket
            End If
            If ST1(79) = True Then
                prnPrint(Chr(27) + "@" + Chr(27) + "p" + Chr(1) + "." + "}", print, ST3(106)) 'eject ticket
            End If
            print.ClosePrint()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
            CloseAfterError(print, CN, RS)
        End Try

    End Sub

End Class
