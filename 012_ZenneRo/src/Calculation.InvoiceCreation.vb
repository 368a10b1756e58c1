' Moves the lines of a calculation into invoices, tickets or another customer's product list,
' using ADODB connections and SQL built as strings. DoCreateInvoice makes either a full invoice
' from the rows of vs or a one-line advance invoice. It then links the reservation's open payments
' to the new invoice, can book a refund split, and can offer a Compubonus transaction.
' CreateTicket writes a ticket and then keeps only TO rows, while an invoice made with lTO removes
' TO rows through DeleteTO. The kind of each row is kept in its UserData as a calcType value.
' Errors are reported through mysql.Errorhandler rather than rethrown.
Imports JalveRix.clGlobal
Imports TordeDor
Imports Velsarix_Eid
Imports JalveRix

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    ''' <summary>
    ''' Copies the product rows to a customer picked through GetCustomerID, then deletes the current
    ''' owner's rows through KillProducts and empties vs. An unsaved reservation is saved first by
    ''' raising SaveReservation. Nothing is moved when no customer is picked (0) or when the pick is
    ''' the current customer.
    ''' </summary>
    Private Sub TransfererenNaarKlantToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TransfererenNaarKlantToolStripMenuItem.Click
        Dim strSQL As String = ""                                                   ' 07.01.2010
        Dim dbconn As ADODB.Connection = Nothing
        Try

            If Me.ReservationID = 0 Then
                RaiseEvent SaveReservation(0, EventArgs.Empty)
            End If
            Dim nCustomer As New clCommon
            Dim lCustomer As Long = nCustomer.GetCustomerID(enCustomerType.Common, "")
            If ((lCustomer <> 0) And (lCustomer <> CustomerID)) Then
                Dim rsCalc As ADODB.Recordset
                dbconn = mysql.Open("", "", "", "", True)
                Dim seq As Integer = 0
                rsCalc = New ADODB.Recordset
                ' max() gives NULL when the customer has no rows yet, so seq stays 0 and numbering
                ' starts at 1; with a max of 7, three moved rows get sequences 8, 9 and 10.
                rsCalc.Open(" SELECT max(fldsequence) from tblcustomerproducts where fldcustomerid = " & lCustomer & ";", dbconn, 0, 1)
                If IsDBNull(rsCalc.Fields(0).Value) = False Then
                    seq = rsCalc.Fields(0).Value
                End If
                rsCalc.Close()
                Dim i As Integer
                With vs
                    strSQL = " INSERT INTO tblcustomerproducts (fldcustomerid,fldsequence,fldproductid,flddescription,fldqty,fldsum,fldcalc) values "

                    ' Only rows 1 to Count-2 are written. Row 0 and the last row are skipped, so
                    ' with 5 rows, rows 1 to 3 move. Sequence numbers continue after the highest
                    ' sequence the customer already has.
                    For i = 1 To .Rows.Count - 2
                        ' Commas go between value tuples, so the first tuple (i = 1) gets none.
                        If i > 1 Then
                            strSQL = strSQL + ","
                        End If
                        ' Backslashes and single quotes in the description are doubled so it fits
                        ' inside the quoted literal. fldqty takes column 4 times column 5 (2 and 3
                        ' give 6), and fldsum takes column 6; Str writes a period as the decimal
                        ' sign plus a leading space for positive values, which Trim removes.
                        strSQL = strSQL + "(" & lCustomer & "," & (seq + i) & "," & CLng(.GetData(i, 1)) & ",'" & Replace(Replace("" & .GetData(i, 3), "\", "\\"), "'", "''") & "'," _
                        + Trim(Str(.GetData(i, 4) * .GetData(i, 5))) & "," & Trim(Str(.GetData(i, 6))) & ","
                        ' The row's calcType goes into fldcalc, so the kind of row is kept with
                        ' the copy.
                        strSQL = strSQL & Trim(Str(.Rows(i).UserData))
                        strSQL = strSQL & ")"
                    Next
                    ' The insert runs before KillProducts on the same connection, so the copy
                    ' exists before the source rows are deleted.
                    dbconn.Execute(strSQL)
                    KillProducts(dbconn)

                    ' Only row 0 is left, which matches every row loop here starting at 1.
                    .Rows.Count = 1
                End With
                mysql.Close(dbconn)
                dbconn = Nothing
            End If

        Catch ex As Exception
            ' strSQL is passed so the report shows the statement being built; the connection is
            ' closed only if it was opened.
            mysql.Errorhandler(ex.Message, ex.ToString(), True, strSQL, 0, False, False)
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Reservation rows take precedence over customer rows; when both IDs are 0 nothing is deleted.
    ''' Errors are reported but not rethrown, so the caller carries on.
    ''' </summary>
    Private Sub KillProducts(ByVal dbconn As ADODB.Connection)
        Dim strSQL As String = ""

        Try
            If ReservationID > 0 Then
                strSQL = "delete from tblreservationproducts where fldreservationid = " & ReservationID & ";"
                dbconn.Execute(strSQL)
            ElseIf CustomerID > 0 Then
                strSQL = "delete from tblcustomerproducts where fldcustomerid = " & CustomerID & ";"
                dbconn.Execute(strSQL)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try

    End Sub
    ''' <summary>
    ''' ladvance 0 invoices the rows, 1 makes an advance whose amount the user enters (suggesting
    ''' half of txtTotal), and 2 makes an advance of the whole txtTotal without asking. lTO bills
    ''' the reservation's fldtoid instead of its customer. Returns the new invoice ID, or 0 when
    ''' none was made.
    ''' </summary>
    Public Function DoCreateInvoice(Optional ByVal ladvance As Byte = 0,
                            Optional ByVal lTO As Boolean = False,
                            Optional ByVal lMessage As Boolean = True,
                            Optional ByVal lForceDate As Boolean = False,
                            Optional ByVal selected As Boolean = False,
                            Optional ByVal Company As Boolean = False) As Long

    '10,11,2009 adding : selected
    '04,03,2010 adding company true/false for voorschot
        Dim strSQL As String = ""
        ' Progress marker passed to Errorhandler, so a report shows how far the method got.
        Dim step1 As Integer = 0
        ' Opened before the Try and closed after it, so the connection is closed whether or not an
        ' error was caught.
        Dim db As ADODB.Connection = mysql.Open("", "", "", "", True)
        Dim lInvoiceID As Long = 0
        Try

        If ((vs.Rows.Count > 1) Or (ladvance = 1) Or (ladvance = 2)) Then
            Dim amnt As Double = 0
            If ((ladvance = 1) Or (ladvance = 2)) Then
                step1 = 100
                Dim sssse As String = ""

                Dim Common As New clCommon
                If ((IsNumeric(txtTotal.Text)) And (ladvance = 1)) Then
                    ' With txtTotal 250 the prompt suggests 125. If the prompt is cancelled, the
                    ' empty text is not numeric, amnt stays 0 and no invoice is created at the
                    ' check further down.
                    sssse = Common.GetCurformat((txtTotal.Text / 2), "", "")
                    sssse = InputBox(IIf(_ML, _TL(2125), "voorschot"), IIf(_ML, _TL(2126), "Geef voorschot"), sssse)
                ElseIf ((IsNumeric(txtTotal.Text)) And (ladvance = 2)) Then
                    sssse = Common.GetCurformat((txtTotal.Text), "", "")
                End If
                step1 = 200
                If IsNumeric(sssse) Then amnt = sssse
                Dim amnt2 As Double = 0
                Dim rs3 As ADODB.Recordset

                ' Payments with fldinvoiceid 0 are not yet linked to an invoice; they are summed
                ' here by reservation only.
                strSQL = "select sum(fldsum) from tblinvoicepayment where fldinvoiceid = 0 and fldreservationid = " & Me.ReservationID & ";"
                step1 = 300
                rs3 = New ADODB.Recordset
                rs3.Open(strSQL, db, 0, 1)
                If rs3.EOF = False Then
                    If Not IsDBNull(rs3.Fields(0).Value) Then amnt2 = rs3.Fields(0).Value
                End If
                step1 = 400
                ' With 125 entered and 50 open, the user is offered 175; answering No keeps 125,
                ' but the open payments are still linked to the invoice by the update further
                ' down.
                If amnt2 <> 0 Then
                    Dim ntot As Double = amnt + amnt2

                    If MsgBox("Er is nog " & amnt2 & " € gevonden aan open betalingen." & Chr(10) & "Mag dit bedrag aan het voorschot factuur toegevoegd worden!" & Chr(10) & _
                    "Het nieuwe bedrag voor het voorschotfactuur is dan " & ntot & " €.", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Vraag") = MsgBoxResult.Yes Then
                        amnt = ntot
                    End If
                End If
                step1 = 500
            End If

            ' An advance with a zero amount, or any ladvance other than 0, 1 or 2, creates
            ' nothing.
            If ((ladvance = 0) Or (((ladvance = 1) Or (ladvance = 2)) And (amnt <> 0))) Then
                step1 = 600
                Dim lCustomer As Long = CustomerID
                Dim lReservation As Long = ReservationID
                If lReservation > 0 Then
                    step1 = 700
                    Dim rs As New ADODB.Recordset
                    ' Without lTO the reservation customer's fldsociety is also read, so Company
                    ' can bill the society instead.
                    If Not lTO Then
                        rs.Open(" SELECT fldcustomer as ccustomer,(select fldsociety from tblcustomerids where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as society from tblreservation where fldreservationid = " & lReservation & ";", db, 0, 1)
                    Else
                        rs.Open(" SELECT fldtoid as ccustomer from tblreservation where fldreservationid = " & lReservation & ";", db, 0, 1)
                    End If
                    If rs.EOF = False Then
                        step1 = 800
                        ' Company only applies without lTO; a society of 0 falls back to the
                        ' reservation's customer. Without a reservation, lCustomer stays
                        ' CustomerID.
                        If Company = False Or lTO = True Then
                            lCustomer = rs.Fields("ccustomer").Value
                        Else
                            If rs.Fields("society").Value = 0 Then
                                lCustomer = rs.Fields("ccustomer").Value
                            Else
                                lCustomer = rs.Fields("society").Value
                            End If
                        End If
                    End If
                    rs.Close()
                End If
                If lCustomer > 0 Then
                    step1 = 900
                    Dim nInvoice As New clCommon
                    ' The name passed comes from CustomerFromReservation, not from lCustomer, so
                    ' with lTO or a society it can differ from the billed customer.
                    lInvoiceID = nInvoice.CreateNewInvoice(db, lCustomer, lReservation, PR.getReservationDescription(db, lReservation), nInvoice.GetCustomerName(db, nInvoice.CustomerFromReservation(db, lReservation)), 0, lForceDate, 0)
                    If ladvance = 0 Then
                        step1 = 1000
                        AddInvoiceDetail(db, lInvoiceID, True, lTO, selected)
                        If Not lTO Then
                            Dim i As Integer
                            With vs
                                ' Hidden rows are removed from the end backwards, so the indices
                                ' still to be checked stay valid, and the remaining rows are
                                ' saved.
                                For i = .Rows.Count - 1 To 1 Step -1
                                    If Not .Rows(i).Visible Then
                                        .RemoveItem(i)
                                    End If
                                Next
                                Me.Save(db)
                            End With
                        Else
                            DeleteTO(db)
                        End If
                    Else
                        step1 = 1100
                        ' An advance invoice has one line with sequence 1, qty 1 and nights 1,
                        ' priced at amnt. Its article, account and tva are copied from tblproducts
                        ' for product ST2(133).
                        strSQL = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values"
                        strSQL = strSQL & "(" & lInvoiceID & ",1,0,(select fldarticlenr from tblproducts where fldproductid = " & ST2(133) & " )," _
                        & "(select fldaccount from tblproducts where fldproductid  = " & ST2(133) & "),"
                        ' The customer's fldlanguage, '0' to '3', picks one of four description
                        ' columns, with any other value falling back to flddescription. The
                        ' reservation's year and number are then appended after a space.
                        strSQL = strSQL & "concat((select case (select fldlanguage from tblcustomerids where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = " & lReservation & "))" _
                        & "         when '0' then (select flddescnl from tblproducts where fldproductid = " & ST2(133) & ")" _
                        & "          when '1' then (select flddescfr from tblproducts where fldproductid = " & ST2(133) & ")" _
                        & "          when '2' then (select flddescen from tblproducts where fldproductid = " & ST2(133) & ")" _
                        & "          when '3' then (select flddescdu from tblproducts where fldproductid = " & ST2(133) & ")" _
                        & "          else (select flddescription from tblproducts where fldproductid = " & ST2(133) & ")  end),' ',(SELECT concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = " & lReservation & ")),"
                        strSQL = strSQL & Trim(Str(amnt)) & ",(select fldtva from tblproducts where fldproductid = " & ST2(133) & "),1,1," & ST2(133) & ");"
                        db.Execute(strSQL)
                        step1 = 1200
                        ' Adds a blank comment row and then an automatic row for the advance, with
                        ' column 5 at -1 and column 7 at minus the amount; an advance of 175 puts
                        ' -175 in column 7. Redraw stays off until both rows are filled.
                        With vs
                            step1 = 1201
                            step1 = 1202
                            .Redraw = False
                            step1 = 1203
                            .AllowAddNew = False
                            step1 = 1204
                            .Rows.Count += 2
                            step1 = 1205
                            Dim li As Integer = .Rows.Count - 2
                            step1 = 1206
                            .SetData(li, 1, "0")
                            step1 = 1207
                            .SetData(li, 3, "")
                            step1 = 1208
                            .Rows(li).UserData = calcType.enComment
                            step1 = 1209
                            li = .Rows.Count - 1
                            step1 = 1210
                            .SetData(li, 1, ST2(133))
                            step1 = 1211
                            .SetData(li, 3, nInvoice.GetInvoiceDescription(db, lInvoiceID, True, lReservation))
                            step1 = 1212
                            .SetData(li, 4, "1")
                            step1 = 1213
                            .SetData(li, 5, "-1")
                            step1 = 1214
                            .SetData(li, 6, amnt)
                            step1 = 1215
                            .SetData(li, 7, amnt * -1)
                            step1 = 1216
                            .Rows(li).UserData = calcType.enAutomatic
                            step1 = 1217
                            .AllowAddNew = True
                            step1 = 1218
                            .Redraw = True
                            step1 = 1219
                        End With
                    End If
                    step1 = 1300
                    ' Runs for both kinds of invoice and matches on customer as well as
                    ' reservation; without a reservation, it matches payments whose reservation is
                    ' 0.
                    db.Execute(" UPDATE tblinvoicepayment set fldinvoiceid = " & lInvoiceID & " WHERE fldinvoiceid = 0 and fldcustomerid = " & lCustomer & " AND fldreservationid = " & _
                    lReservation & ";")     '12.03.2010

                    ' When payments exceed the total, the overpayment moves off the invoice. With
                    ' a total of 300 and 350 paid, lVerschil is -50: -50 is booked on the invoice,
                    ' and +50 is booked with invoice ID 0 for the same customer and reservation.
                    ' The later query and update that look for unlinked payments pick up that +50.
                    If ST1(206) Then                    '06.01.2011  add if Setting
                        step1 = 1400
                        Dim Common As New clCommon
                        Dim lTotal As Double = Common.GetInvoiceTotal(db, lInvoiceID)
                        Dim lPayed As Double = Common.GetInvoicePayed(db, lInvoiceID)
                        Dim lVerschil As Double = lTotal - lPayed
                        If lVerschil < 0 Then
                            step1 = 1500
                            Common.RegisterPayment(db, lInvoiceID, lVerschil, "Terugbetaling op klantenrekening", lCustomer, lReservation, 1, Date.MinValue, -1)
                            Common.RegisterPayment(db, 0, lVerschil * -1, "Terugbetaling op klantenrekening", lCustomer, lReservation, 1, Date.MinValue, -1)
                        End If
                    End If
                    step1 = 1600
                    Me.calcTotal()
                    ' question gets CustomerID, not the billed lCustomer.
                    If lMessage Then question(lInvoiceID, CustomerID, lReservation, False)
                    step1 = 1700
                    ' A transaction is only offered with a reservation, a card found for the
                    ' billed customer and a positive total; No is the default button.
                    If (ST1(177) And (lReservation > 0)) Then
                        Dim Compubonus As New Compubonus
                        Dim CompuCard As String = Compubonus.SelectCardFromCustomer(lCustomer, False)
                        If CompuCard.Length > 0 Then
                            Dim invtot As Double = Common.GetInvoiceTotal(db, lInvoiceID)
                            If invtot > 0 Then
                                If MsgBox(IIf(_ML, _TL(2127), "Mag er een transactie naar Compubonus uitgevoerd worden?") & Chr(10) & IIf(_ML, _TL(2128), "Bedrag : ") & invtot & " €", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                                    If Compubonus.AddPoints(CompuCard, invtot, "Add") Then
                                        MsgBox(IIf(_ML, _TL(2129), "Bedrag ") & invtot & IIf(_ML, _TL(2130), " € werd aan kaartnummer ") & CompuCard & IIf(_ML, _TL(2131), " toegevoegd"), vbInformation, IIf(_ML, _TL(17), "Waarschuwing"))
                                    End If
                                End If
                            End If
                        End If
                    End If
                    step1 = 1800
                Else
                    ' No customer could be found, so lInvoiceID stays 0 and 0 is returned.
                    MsgBox(IIf(_ML, _TL(2132), "Geen klant!"), vbInformation, IIf(_ML, _TL(17), "Waarschuwing"))
                End If
            End If
        End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, strSQL, step1, True, False)
        End Try

        mysql.Close(db)

        ' 0 when nothing was created, or when an error was caught before CreateNewInvoice
        ' returned.
        Return lInvoiceID
    End Function
    ''' <summary>
    ''' The caller owns the connection; it stays open. The ticket uses the first payment method,
    ''' gets the lines, and then only TO rows stay in the grid.
    ''' </summary>
    Public Sub CreateTicket(ByVal dbConn As ADODB.Connection)
        Try
            If vs.Rows.Count > 1 Then
                ' Without a reservation the ticket goes to CustomerID; otherwise it goes to the
                ' reservation's fldcustomer.
                Dim lCustomer As Long = CustomerID
                Dim lReservation As Long = ReservationID
                If lReservation > 0 Then
                    Dim rs As New ADODB.Recordset
                    rs.Open(" SELECT fldcustomer from tblreservation where fldreservationid = " & lReservation & ";", dbConn, 0, 1)
                    If rs.EOF = False Then
                        lCustomer = rs.Fields("fldcustomer").Value
                    End If
                    rs.Close()
                End If
                Dim lTicketID As Long = 0
                Dim Common As New clCommon
                Dim yr = Common.GetInvoiceYear()
                Dim strSQL = "insert into tblticket (fldticketid,flddatetime,flduserid,fldpayementid,fldref1,fldupdatable,fldterminal,fldreservationid,fldcustomerid)values"
                ' Needs at least one entry in PayMethodes; otherwise the error is reported and no
                ' ticket row is written.
                strSQL = strSQL + "(0,now()," & CurrentUser & "," & PayMethodes(0).GetID & ",'',1," & intTerminal & "," & lReservation & "," & lCustomer & ");"
                dbConn.Execute(strSQL)
                ' The ID is read back on the same connection straight after the insert, before
                ' AddDetailToTicket writes more rows.
                lTicketID = mysql.GetInsertID(dbConn, "")
                AddDetailToTicket(dbConn, lTicketID)
                ' The lines are added before non-TO rows are dropped, so the ticket gets every row
                ' that is there at call time.
                DeleteNonTO(dbConn)
                Dim frmT As New frmTicket
                ' The form loads the ticket on the caller's connection, which stays open after
                ' this method.
                frmT.Loadticket(dbConn, lTicketID)
                frmT.MdiParent = Mainform
                frmT.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps only TO rows and saves. The backward loop keeps the indices still to be
    ''' checked valid.
    ''' </summary>
    Private Sub DeleteNonTO(ByVal dbconn As ADODB.Connection)
        Try
            With vs
                Dim i As Integer
                ' The loop stops at 1, so row 0 is never removed.
                For i = .Rows.Count - 1 To 1 Step -1
                    If .Rows(i).UserData <> calcType.enTO Then
                        .Rows.Remove(i)
                    End If
                Next
                ' Saving after the loop stores exactly the rows that remain.
                Me.Save(dbconn)
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Removes only TO rows and saves; this is the counterpart of DeleteNonTO.
    ''' </summary>
    Private Sub DeleteTO(ByVal dbconn As ADODB.Connection)
        Try
            With vs
                Dim i As Integer
                For i = .Rows.Count - 1 To 1 Step -1
                    If .Rows(i).UserData = calcType.enTO Then
                        .Rows.Remove(i)
                    End If
                Next
                ' Errors here are reported and swallowed, so DoCreateInvoice carries on with the
                ' payment linking even if the save fails.
                Me.Save(dbconn)
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub

End Class
