' Backs the reservation form's card reading, document, invoice, payment and rented-item handling.
' Every handler works on the shared cReservationid and Customer1.CurrentCustomer and does nothing
' useful while either is 0. Most handlers open their own connection with mysql.open and close it.
' LoadInvoices and LoadPayments use the caller's connection and each write their totals into the
' vsOverview grid. SaveRenting writes the vsRent grid rows to tblreservationitems with the grid
' row index as fldsequence, and LoadRenting reads them back in that order. Exceptions are routed
' to mysql.Errorhandler.
Imports JalveRix
Imports ZallaLio

Imports ValdeNia
Imports Velsarix_Eid
Imports MelteVik

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The handler branches on whether a customer is loaded. With none (id 0), GetCustomerID
    ''' returns an id, a GDPR transaction tied to the reservation number is logged, and the customer
    ''' is loaded only for a positive id. With a customer loaded, the user confirms, SaveIDTO writes
    ''' over that customer's data, and logging and reload happen only when SaveIDTO returns True.
    ''' </summary>
    Private Sub btReadfromCard_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReadfromCard.ButtonClick
        Try

            If clGlobal.ST1(124) = True Then 'Eid Ophalen modules activeren
                If Customer1.CurrentCustomer = 0 Then
                    'reserveringsnummer?
                    'variables voorzien...
                    Dim _EID As New Velsarix_Eid.Eid
                    Dim dbc As ADODB.Connection = mysql.open()
                    Dim _customerid As Long

                    _customerid = _EID.GetCustomerID(dbc)
                    ' The log entry is written before the id is tested, so it is also recorded
                    ' when GetCustomerID returns 0 or less.
                    CM.UpdateGdprTransactions(dbc, clGlobal.CurrentUsername, _customerid, "", "Uitlezen EID", "Nieuwe klant inlezen", "Geen", "Reservering fiche", txtresnr.Text)
                    If _customerid > 0 Then
                        Customer1.LoadCustomer(dbc, _customerid)
                    End If
                    mysql.Close(dbc)

                Else
                    ' Button2 (No) is the default, so pressing Enter leaves the customer
                    ' unchanged. Texts come from _TL when _ML is True, otherwise the Dutch
                    ' literals are shown.
                    If MessageBox.Show(IIf(clGlobal._ML = True, clGlobal._TL(1210), "Klantgegevens update?"), IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Dim _EID As New Velsarix_Eid.Eid
                        Dim dbc As ADODB.Connection = mysql.open()

                        If _EID.SaveIDTO(dbc, Customer1.CurrentCustomer) Then
                            CM.UpdateGdprTransactions(dbc, clGlobal.CurrentUsername, Customer1.CurrentCustomer, "", "Uitlezen EID", "Klant gegevens updaten", "Geen", "Reservering fiche", txtresnr.Text)
                            Customer1.LoadCustomer(dbc, Customer1.CurrentCustomer)
                        End If
                        mysql.Close(dbc)

                    End If
                End If

            Else
                MessageBox.Show(IIf(clGlobal._ML = True, clGlobal._TL(1209), "Eid module is niet geactiveerd!"), IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' The handler first compares the amount in nmPay1 with what CalcPayterm1 returns for the
    ''' calculation total. When they differ and ST1(279) is set, it offers to recalculate the
    ''' payment terms. For example, if nmPay1 holds 250 and CalcPayterm1 returns 300, the question
    ''' is asked. The document is then merged only after SaveReservation succeeds.
    ''' </summary>
    Private Sub mnbtDefaultDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtDefaultDocument.Click
        Try

            Dim cvalue As Decimal
            Dim calculatevalue As Double
            cvalue = CDec(nmPay1.Value)
            calculatevalue = 0
            ' If txtTotal is not numeric, calculatevalue stays 0, so any nonzero nmPay1 counts as
            ' changed.
            If IsNumeric(Calculation1.txtTotal.Text) Then
                calculatevalue = Convert.ToDouble(Me.CalcPayterm1(Calculation1.txtTotal.Text))
            End If


            If (Convert.ToDouble(cvalue) <> calculatevalue) And ST1(279) Then
                If MessageBox.Show("De bedragen van de betaaltermijnen zijn gewijzigd." & vbNewLine & "Aanpassen naar berekening?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim dbc As ADODB.Connection = mysql.open()
                    ' The inner Try reports a failed recalculation with the message forced on. The
                    ' connection is still closed and the save and merge below still run.
                    Try
                        Me.CalcPayterm(dbc, Me.cReservationid, CDbl(Calculation1.txtTotal.Text), False)
                    Catch ex As Exception
                        mysql.Errorhandler(ex.Message, ex.ToString, True) 'message in case of failure
                    End Try
                    mysql.Close(dbc)

                End If
            End If


            ' MergeEditor runs only after a successful save. If the save fails, a warning tied to
            ' this customer and reservation is created instead and no document is merged.
            If Me.SaveReservation Then
                Dim editor As New editor
                Dim DBC As ADODB.Connection = mysql.open()
                editor.MergeEditor(DBC, Customer1.CurrentCustomer, cReservationid)
                mysql.Close(DBC)
            Else

                CM.CreateWarning("reservering kon niet bewaard worden", Customer1.CurrentCustomer, cReservationid)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is opened while no customer is loaded (CurrentCustomer is 0).
    ''' </summary>
    Private Sub mnbtOpendocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtOpendocument.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim editor As New editor
                Dim DBC As ADODB.Connection = mysql.open()
                editor.ViewEditor(DBC, Customer1.CurrentCustomer)
                mysql.Close(DBC)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try

    End Sub
    ''' <summary>
    ''' Returns 0 when the reservation has no id yet or when DoCreateInvoice throws. Otherwise it
    ''' returns DoCreateInvoice's result. The flags are forwarded in the order lTO, lMessage,
    ''' lForceDate, which differs from this function's parameter order, and 0 is passed as the first
    ''' argument.
    ''' </summary>
    Public Function CreateInvoiceForReservation(Optional ByVal lMessage As Boolean = True, Optional ByVal lForceDate As Boolean = False, Optional ByVal lTO As Boolean = False) As Long
        CreateInvoiceForReservation = 0


        Try
            If cReservationid > 0 Then
                CreateInvoiceForReservation = Calculation1.DoCreateInvoice(0, lTO, lMessage, lForceDate)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Function

    ''' <summary>
    ''' An agenda item is only added for a reservation that already has an id.
    ''' </summary>
    Private Sub btAgenda_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAgenda.Click
        Try
            If cReservationid > 0 Then
                Dim _agenda As New Agenda

                _agenda.AddItemForReservation(cReservationid)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Fills vsInvoices with one row per invoice of this reservation, starting at row 1 below the
    ''' header. The total subquery sums fldqty*fldnights*fldprice over the invoice lines. For
    ''' example, lines (2,3,10) and (1,1,5) give 60+5 = 65. The payed subquery sums the invoice's
    ''' payments. Only invoices of the current customer with a non-null total are added to
    ''' vsOverview row 1, column "invoice".
    ''' </summary>
    Private Sub LoadInvoices(ByVal dbconn As ADODB.Connection)
        Dim SWL_Query As String
        Try
            Dim total As Double

            Dim RecReservation As ADODB.Recordset
            Dim RowReservation As Integer
            total = 0
            If cReservationid > 0 Then
                SWL_Query = "select fldinvoiceid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,"
                SWL_Query = SWL_Query + "(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)as total,"
                SWL_Query = SWL_Query + "(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as payed, tblinvoice.fldcustomerid "
                SWL_Query = SWL_Query + "FROM tblinvoice where fldreservationid = " & cReservationid & ";"

                RecReservation = New ADODB.Recordset
                RecReservation.Open(SWL_Query, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                With vsInvoices
                    .Redraw = False

                    RowReservation = 1
                    ' One extra row is kept for the header row 0.
                    .Rows.Count = RecReservation.RecordCount + 1
                    Do Until RecReservation.EOF = True

                        ' The label joins year and number with "/ ", so year Y and number 15 show
                        ' as "Y/ 15". The invoice id is kept in the lstItem.
                        .Item(RowReservation, "invoice") = New clsLibrary.lstItem(RecReservation.Fields("fldinvoiceid").Value, RecReservation.Fields("fldinvoiceyear").Value & "/ " & RecReservation.Fields("fldinvoicenumber").Value)
                        .Item(RowReservation, "date") = RecReservation.Fields("fldinvoicedate").Value
                        .Item(RowReservation, "total") = RecReservation.Fields("total").Value
                        ' SUM over no payment rows yields NULL, which is shown as 0.
                        If IsDBNull(RecReservation.Fields("payed").Value) = False Then
                            .Item(RowReservation, "payed") = RecReservation.Fields("payed").Value
                        Else
                            .Item(RowReservation, "payed") = 0
                        End If

                        ' Invoices billed to another customer id are listed but left out of the
                        ' total. An invoice without lines (NULL total) is also left out.
                        If RecReservation.Fields("fldcustomerid").Value = Customer1.CurrentCustomer And IsDBNull(RecReservation.Fields("total").Value) = False Then
                            total = total + RecReservation.Fields("total").Value
                        End If
                        RowReservation = RowReservation + 1
                        RecReservation.MoveNext()
                    Loop
                    RecReservation.Close()
                End With
            End If
            ' This is assigned even when there is no reservation id, so the overview then shows 0.
            vsOverview.Item(1, "invoice") = total
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            ' The Finally block re-enables drawing and sizes the columns whether loading succeeded
            ' or failed.
            With vsInvoices
                .AutoSizeCols(1)
                .Redraw = True
            End With
        End Try
    End Sub

    ''' <summary>
    ''' Lists this reservation's payments plus the current customer's payments that are linked to
    ''' neither a reservation nor an invoice. Each row is styled by who paid. Only rows of this
    ''' reservation paid by the current customer are totalled into vsOverview row 2. Those with
    ''' invoice id 0 go to "reservation" and the rest to "invoice".
    ''' </summary>
    Private Sub LoadPayments(ByVal dbconn As ADODB.Connection)
        Try
            Dim totalReservation As Double
            Dim totalInvoices As Double
            Dim RecReservation As ADODB.Recordset
            Dim RowReservation As Integer
            Dim SWL_Query As String

            totalInvoices = 0
            totalReservation = 0

            If cReservationid > 0 Then

                ' This runs before the select, so matching rows show today's date. It updates
                ' every row in tblinvoicepayment whose flddatetime equals that literal, not only
                ' this reservation's rows.
                dbconn.Execute("update tblinvoicepayment set flddatetime = '" & Format(Now.Date, "yyyy-MM-dd") & "' where flddatetime = '001-01-01 00:00:00';")

                SWL_Query = "select tblinvoicepayment.fldcustomerid,tblinvoicepayment.fldsum,tblinvoicepayment.flddatetime,tblinvoicepayment.fldinvoiceid,"
                SWL_Query += "(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method "
                SWL_Query += ",tblinvoicepayment.fldinfo,(select fldinvoiceyear from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoiceyear"
                SWL_Query += ",(select fldinvoicenumber from tblinvoice where tblinvoice.fldinvoiceid = tblinvoicepayment.fldinvoiceid) as fldinvoicenumber,tblinvoicepayment.fldreservationid "
                ' For reservation 42 and customer 7, this selects every payment with reservation
                ' 42 for any customer, plus customer 7's payments with reservation 0 and invoice
                ' 0.
                SWL_Query += "from tblinvoicepayment where fldreservationid = " & cReservationid & " OR " & "(fldreservationid = 0 AND fldcustomerid = " & Customer1.CurrentCustomer & " and fldinvoiceid = 0);"


                RecReservation = New ADODB.Recordset
                RecReservation.Open(SWL_Query, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)

                With vsPay
                    .Redraw = False

                    RowReservation = 1
                    .Rows.Count = RecReservation.RecordCount + 1
                    Do Until RecReservation.EOF = True

                        .Item(RowReservation, "date") = RecReservation.Fields("flddatetime").Value
                        .Item(RowReservation, "sum") = RecReservation.Fields("fldsum").Value
                        .Item(RowReservation, "method") = RecReservation.Fields("method").Value
                        .Item(RowReservation, "info") = RecReservation.Fields("fldinfo").Value
                        ' A NULL invoice year means no tblinvoice row matched the payment's
                        ' invoice id, for example id 0. Such rows show "?" for the current
                        ' customer and "TO" for anyone else.
                        If IsDBNull(RecReservation.Fields("fldinvoiceyear").Value) = False Then
                            .Item(RowReservation, "invoice") = New clsLibrary.lstItem(RecReservation.Fields("fldinvoiceid").Value, RecReservation.Fields("fldinvoiceyear").Value & "/ " & RecReservation.Fields("fldinvoicenumber").Value)
                        Else
                            If RecReservation.Fields("fldcustomerid").Value = Customer1.CurrentCustomer Then
                                .Item(RowReservation, "invoice") = "?"
                            Else
                                .Item(RowReservation, "invoice") = "TO"
                            End If
                        End If


                        ' Every row the query returns falls into one of three cases: this
                        ' reservation and the current customer ("reservation"), this reservation
                        ' and another customer ("to"), or no reservation and the current customer
                        ' ("customer").
                        If RecReservation.Fields("fldreservationid").Value = cReservationid And RecReservation.Fields("fldcustomerid").Value = Customer1.CurrentCustomer Then
                            .Rows(RowReservation).Style = .Styles("reservation")
                            ' For example, payments of 100 with invoice 0 and 50 with invoice 12
                            ' give 100 under "reservation" and 50 under "invoice". Rows styled
                            ' "to" or "customer" are not counted.
                            If RecReservation.Fields("fldinvoiceid").Value = 0 Then
                                totalReservation = totalReservation + RecReservation.Fields("fldsum").Value
                            Else
                                totalInvoices = totalInvoices + RecReservation.Fields("fldsum").Value
                            End If
                        Else
                            If RecReservation.Fields("fldreservationid").Value = cReservationid And RecReservation.Fields("fldcustomerid").Value <> Customer1.CurrentCustomer Then
                                .Rows(RowReservation).Style = .Styles("to")
                            Else
                                If RecReservation.Fields("fldreservationid").Value = 0 And RecReservation.Fields("fldcustomerid").Value = Customer1.CurrentCustomer Then
                                    .Rows(RowReservation).Style = .Styles("customer")
                                End If
                            End If
                        End If
                        RowReservation = RowReservation + 1
                        RecReservation.MoveNext()
                    Loop
                    RecReservation.Close()

                End With

            End If
            vsOverview.Item(2, "reservation") = totalReservation
            vsOverview.Item(2, "invoice") = totalInvoices


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            With vsPay
                .AutoSizeCols(1)
                .Redraw = True
            End With
        End Try
    End Sub

    Private Sub btAddDays_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddDays.Click
        Try
            ' Adding 364 days makes the stay span 365 calendar days counting both ends. The price
            ' is recalculated only when the calculation already has lines.
            dtTill.Value = dtFrom.Value.AddDays(364)
            If Calculation1.GetLines > 0 Then
                Calculation()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    'Als je van tabblad wisselt...
    Private Sub C1DockingTab1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles C1DockingTab1.SelectedIndexChanged
        Call changeTAB()
    End Sub

    'controles uitvoeren... coorect geinvuld... 
    Private Sub changeTAB() 'langslopen en checken of alles juist is...

        Select Case C1DockingTab1.SelectedIndex
            Case 0 'Klant...

                ' Persons are counted only after the customer check and save succeed. They are
                ' counted only when adults and both child counts are all 0, so values the user
                ' entered are kept.
                If CheckAndSavecustomer(0) Then 'OK?
                    If nupAdult.Value = 0 And nupChild1.Value = 0 And nupChild2.Value = 0 Then 'If there are no persons selected, we count the persons...
                        CountPersons()
                    End If
                End If

            Case 1 'Prijsopgave


            Case 2 'Meerverkoop...


                'ververs indien nodig...
                LoadExtra()


            ' Selecting this tab reloads vsRent from the database. Grid rows not yet stored by
            ' SaveRenting are replaced or dropped.
            Case 3 'Verhuur

                'alles afregelen...
                LoadRenting()
        End Select
    End Sub

    ''' <summary>
    ''' Replaces all rented items of the reservation inside one transaction: one delete, then a
    ''' single multi-row insert. Each grid row with a product adds a tuple (reservation, product id,
    ''' qty, row index). For example, rows 1 and 3 filled give "(42,5,2,1),(42,9,1,3)". With no
    ''' products, only the delete is committed, which clears the items. Nothing happens while the
    ''' reservation id is 0.
    ''' </summary>
    Sub SaveRenting()
        Dim swlquery As String = ""
        Dim dbC As ADODB.Connection = Nothing
        Dim inTrans As Boolean = False
        Try
            'Haal de kledij op



            If cReservationid > 0 Then
                dbC = mysql.open
                ' The delete and insert commit together. inTrans tells the Catch block whether a
                ' rollback is needed.
                dbC.BeginTrans()
                inTrans = True
                '***********KLEDIJ************************************
                swlquery = "delete from tblreservationitems where fldreservationid = " & cReservationid & ";"
                dbC.Execute(swlquery)
                swlquery = ""
                Dim c As Integer = 0 'teller op 0 zetten...
                Dim itemx As clsLibrary.lstItem
                Dim qty As Integer
                For c = 1 To vsRent.Rows.Count - 1
                    itemx = vsRent.Item(c, "product")

                    If IsNothing(itemx) = False Then
                        qty = vsRent.Item(c, "qty")
                        ' A comma is written only between tuples, never before the first one.
                        If swlquery.Length > 0 Then
                            swlquery &= ","
                        End If


                        swlquery &= "(" & cReservationid
                        swlquery &= "," & itemx.GetID
                        swlquery &= "," & qty
                        swlquery &= "," & c & ")"

                    End If

                Next

                If swlquery.Length > 0 Then
                    swlquery = " insert into tblreservationitems (fldreservationid,fldproductid,fldqty,fldsequence)values" & swlquery & ";"
                    dbC.Execute(swlquery)
                End If
                dbC.CommitTrans()
                ' inTrans is cleared after commit, so an error while closing does not attempt a
                ' rollback.
                inTrans = False
                mysql.Close(dbC)

            End If

        Catch ex As Exception
            If inTrans Then
                Try
                    ' Errors from the rollback itself are swallowed, so the original exception and
                    ' the last statement in swlquery are what get reported.
                    dbC.RollbackTrans()
                Catch
                End Try
            End If
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, swlquery)
        End Try
    End Sub


    ''' <summary>
    ''' Reads the items ordered by fldsequence, with descriptions taken from tblproducts through a
    ''' subquery. The items fill vsRent from row 1. Gaps left by empty grid rows at save time close
    ''' up: sequences 1 and 3 load into rows 1 and 2. The Finally block re-enables drawing even when
    ''' the reservation id is 0 and loading was skipped.
    ''' </summary>
    Private Sub LoadRenting()
        Dim SWL_Query As String = ""
        Try
            If cReservationid > 0 Then

                With vsRent
                    .Redraw = False
                End With

                Dim dbC As ADODB.Connection = mysql.open
                SWL_Query = " select fldproductid,(select flddescription from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) as description, fldqty from tblreservationitems where fldreservationid = " & cReservationid & " ORDER BY fldsequence;"

                Dim recs As ADODB.Recordset

                recs = New ADODB.Recordset


                recs.Open(SWL_Query, dbC, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' One extra row is kept for the header row 0.
                vsRent.Rows.Count = recs.RecordCount + 1

                Dim c As Integer = 1 'counter voor toevoegen in VS

                Do Until recs.EOF = True 'Haal alles op wat ingevuld zijn in de verhuur....
                    vsRent.Item(c, "product") = New clsLibrary.lstItem(recs.Fields("fldproductid").Value, recs.Fields("description").Value) 'Product
                    vsRent.Item(c, "qty") = recs.Fields("fldqty").Value 'Aantal verhuurd...

                    c += 1
                    recs.MoveNext()
                Loop
                recs.Close()
                mysql.Close(dbC)

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, SWL_Query)
        Finally
            With vsRent
                .AutoSizeCols(1)
                .Redraw = True
            End With

        End Try
    End Sub



End Class
