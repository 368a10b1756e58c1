' Prints one sale ticket on a receipt printer. A print job is opened, then a header from
' TicketHF(dbconn, 1) is sent. Next come the ticket's customer, reservation, detail lines and
' total, read from the database, and then a footer from TicketHF(dbconn, 2). Settings flags decide
' whether extra feed and cash-drawer sequences follow. Every write goes through prnPrint with the
' same prn and ST3(106), and the Finally block closes the recordsets and the print job even after
' an error.
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal


Partial Public Class clPrintPreview

    ''' <summary>
    ''' print ticket
    ''' </summary>
    ''' <param name="dbconn">active database connection</param>
    ''' <param name="lID">ticket ID</param>
    Public Sub TicketPrint(ByVal dbconn As ADODB.Connection, ByVal lID As Long)
        Dim Prn As Epsonprn
        Dim rs As ADODB.Recordset
        Dim a As Integer
        Dim curTotal As Double
        Dim n As Byte
        Dim rs2 As ADODB.Recordset
        Dim nr As String
        Dim address As String
        Dim str As String, str2 As String
        Try
            prn = New Epsonprn
            prn.OpenPrint(ST3(106))
            ' A fixed escape sequence is sent before any text, so the header and body are printed
            ' under that setup; it begins with the same ESC ! 0 bytes used later to reset the mode
            ' after the total.
            prnPrint(Chr(27) & Chr(33) & Chr(0) & Chr(13) & Chr(27) & _
                Chr(99) & Chr(54) & Chr(1) & Chr(27) & Chr(82) & Chr(51) & Chr(13) & Chr(10), prn, ST3(106))
            prnPrint(Me.TicketHF(dbconn, 1), prn, ST3(106))

            rs = New ADODB.Recordset

            ' The LEFT JOINs still return the ticket row when no customer or contact exists. Only
            ' the contact with fldindex = 0 is joined, and the trimmed concat leaves no stray
            ' space when one name part is empty.
            rs.Open(" SELECT fldticketid,flddatetime,fldref1," & _
                            "(select fldmethod from tblpaymethods" & _
                            " where tblpaymethods.fldpayid = tblticket.fldpayementid)as fldmethod," & _
                            " trim(concat(tblcustomercontacts.fldName,' ', tblcustomercontacts.fldFirstname1))as name ," & _
                            " tblcustomercontacts.fldAdress, tblcustomercontacts.fldZipcode," & _
                            " tblcustomercontacts.fldCity, tblcustomercontacts.fldState," & _
                            " (select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry)as fldcountry," & _
                            " tblticket.fldreservationid, tblticket.fldcustomerid" & _
                            " from (tblticket LEFT JOIN tblcustomerids ON tblticket.fldCustomerID = tblcustomerids.fldCustomerID )LEFT JOIN tblcustomercontacts" & _
                            " ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0" & _
                            " WHERE fldticketID = " & lID & " ;", dbconn, 0, 1)
            ' When no ticket matches lID, only the header, footer and the optional trailing
            ' sequences are printed.
            If Not rs.EOF Then
                prnPrint("ID : " & rs.Fields("fldticketid").Value, prn, ST3(106))
                ' Only the date part of flddatetime is printed, without the time.
                prnPrint(IIf(_ML, _TL(3110), "Datum") & " : " & CDate(rs.Fields("flddatetime").Value).Date, prn, ST3(106))
                ' Customer lines are printed only for a linked customer, and each address part is
                ' skipped when it is null.
                If rs.Fields("fldcustomerid").Value > 0 Then
                    If Not IsDBNull(rs.Fields("name").Value) Then
                        prnPrint(IIf(_ML, _TL(3113), "Klant"), prn, ST3(106))
                        prnPrint(rs.Fields("name").Value, prn, ST3(106))
                    End If
                    If Not IsDBNull(rs.Fields("fldadress").Value) Then prnPrint(rs.Fields("fldadress").Value, prn, ST3(106))
                    If Not IsDBNull(rs.Fields("fldstate").Value) Then
                        If CStr(rs.Fields("fldstate").Value).Length > 0 Then prnPrint(rs.Fields("fldstate").Value, prn, ST3(106))
                    End If
                    address = rs.Fields("fldcountry").Value & " - " & rs.Fields("fldzipcode").Value & " " & rs.Fields("fldcity").Value
                    If (address.Length > 0) Then prnPrint(address, prn, ST3(106))
                End If

                Dim res As clsLibrary.clReservation
                ' Reservation details print only for a positive reservation id; the reservation is
                ' loaded through the same connection.
                If rs.Fields("fldreservationid").Value > 0 Then
                    res = New clsLibrary.clReservation(rs.Fields("fldreservationid").Value, dbconn)

                    prnPrint(IIf(_ML, _TL(3114), "Reserverings nummer") & " : " & res.ToString, prn, ST3(106))
                    prnPrint("     (" & res.getObjects & ")", prn, ST3(106))
                    prnPrint(IIf(_ML, _TL(3173), "Datums") & " : " & res.getBeginFormat & " - " & res.getEndFormat, prn, ST3(106))

                End If
                ' The n = 40 dashes form the separator, and n is also the width used to
                ' right-align the column header below.
                n = 40
                str = ""
                For a = 1 To n
                    str = str & "-"
                Next
                prnPrint(str, prn, ST3(106))
                prnPrint(IIf(_ML, _TL(3174), "Omschrijving"), prn, ST3(106))
                ' Each label gets a leading space and is padded or cut to 9 characters, for
                ' example "Aantal" becomes " Aantal  ". The three 27-character fields are prefixed
                ' with 40 spaces, and the rightmost 40 characters are kept, giving 13 leading
                ' blanks.
                str = Microsoft.VisualBasic.Right("                                        " & _
                Left(" " & IIf(_ML, _TL(3175), "Aantal") & "         ", 9) & _
                Left(" " & IIf(_ML, _TL(3176), "E.H.") & "         ", 9) & _
                Left(" " & IIf(_ML, _TL(3177), "Subtotal.") & "         ", 9), CInt(n))


                prnPrint(str, prn, ST3(106))
                curTotal = 0
                rs2 = New ADODB.Recordset
                ' The total column is computed in SQL as nights × quantity × price, so 3 nights, 2
                ' units at 10 give 60. Rows print in fldsequence order.
                rs2.Open(" SELECT flddescription,fldnights,fldqty,fldprice,(fldnights*fldqty*fldprice)as total from tblticketdetail where fldticketid = " & lID & " ORDER BY fldsequence;", dbconn, 0, 1)
                Do Until rs2.EOF
                    nr = rs2.Fields("flddescription").Value
                    prnPrint(Chr(27) & Chr(97) & "0" & rs2.Fields("flddescription").Value, prn, ST3(106))
                    str2 = ""
                    ' With more than one night the quantity column reads e.g. "3x2"; otherwise it
                    ' shows the quantity alone, left-padded into 9 characters.
                    If rs2.Fields("fldnights").Value > 1 Then
                        str2 = Microsoft.VisualBasic.Left(rs2.Fields("fldnights").Value & "x" & rs2.Fields("fldqty").Value & "          ", 9)
                    Else
                        str2 = Microsoft.VisualBasic.Left(rs2.Fields("fldqty").Value & "          ", 9)
                    End If
                    ' Price and line total are formatted and right-aligned into 9-character
                    ' columns with Right.
                    str2 = str2 & Microsoft.VisualBasic.Right("         " & CM.GetCurformat(rs2.Fields("fldprice").Value, "", ""), 9)
                    str2 = str2 & Microsoft.VisualBasic.Right("          " & CM.GetCurformat(rs2.Fields("Total").Value, "", ""), 9)
                    ' The running total is the sum of the SQL-computed line totals and is printed
                    ' twice: under the column and as the highlighted "Totaal" line.
                    curTotal = curTotal + rs2.Fields("total").Value
                    prnPrint(Chr(27) & Chr(97) & "2" & str2, prn, ST3(106))
                    rs2.MoveNext()
                Loop
                rs2.Close()

                prnPrint(Chr(27) & Chr(97) & "2" & "+--------", prn, ST3(106))
                prnPrint(Chr(27) & Chr(97) & "2" & CM.GetCurformat(curTotal, "", ""), prn, ST3(106))

                prnPrint(Chr(27) & Chr(33) & "8" & (IIf(_ML, _TL(3178), "Totaal")) & ": " & CM.GetCurformat(curTotal, "", "") & " EUR", prn, ST3(106))
                ' The print mode changed for the total line is reset with ESC ! 0, so following
                ' lines print normally.
                prnPrint(Chr(27) & Chr(33) & Chr(0), prn, ST3(106))

                ' The payment method comes from the tblpaymethods subquery on the ticket's
                ' fldpayementid.
                prnPrint("               (" & rs.Fields("fldmethod").Value & ")", prn, ST3(106))

            End If
            rs.Close()
            prnPrint(Me.TicketHF(dbconn, 2), prn, ST3(106))

            If ST1(132) = True Then prnPrint(Chr(10) & Chr(10) & Chr(10) & Chr(27) & Chr(105) & Chr(13) & Chr(10), prn, ST3(106))
            If ST1(78) = True Then prnPrint(Chr(27) & _
                Chr(64) & Chr(27) & Chr(112) & Chr(0) & "." & Chr(125), prn, ST3(106)) 'open cashdrawer1
            ' Same sequence as the drawer above, differing only in the byte Chr(1) instead of
            ' Chr(0); each is sent only when its ST1 flag is set.
            If ST1(79) = True Then prnPrint(Chr(27) & Chr(64) & Chr(27) & Chr(112) & Chr(1) & "." & Chr(125), prn, ST3(106))
        Catch Ex As Exception
            ' The exception is handed to the error handler and not rethrown, so the caller returns
            ' normally; lines already sent stay printed.
            mysql.Errorhandler(Ex.Message, Ex.ToString, True, "", 0, False, False)
        Finally
            ' Closing only when still open avoids a second Close on recordsets already closed in
            ' the Try block.
            If rs2 IsNot Nothing AndAlso rs2.State <> ADODB.ObjectStateEnum.adStateClosed Then rs2.Close()
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If prn IsNot Nothing Then prn.ClosePrint()
        End Try
    End Sub

End Class
