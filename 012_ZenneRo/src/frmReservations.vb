' Reservation form logic that runs when the reservation is marked as leaving, releases the
' customer's linked cards, warns about other reservations in the same year, sets payment-term
' dates and amounts and colours them against what has been paid, and reads partner data from an ID
' card. Most steps are switched on or off by ST1/ST2/ST3 lookups. Each handler opens its own ADODB
' connection through mysql.open and closes it again, while the helper methods take the caller's
' connection and leave closing to it. Card release chains ReleaseAllCards into releaseCard, which
' drives an external executable once per card row.
Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal
Imports TXTextControl
Imports C1.Win.C1FlexGrid
Imports Telnorex
Imports System.IO
Imports Velsarix_Eid

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "variables"



#End Region

    ''' <summary>
    ''' Runs only when the option becomes checked and no reservation is being loaded, so
    ''' programmatic changes during loading start no invoices, tickets, card releases or SMS.
    ''' </summary>
    Private Sub optStatusOut_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optStatusOut.CheckedChanged
        Dim dbconn As ADODB.Connection = Nothing
        Try
            If Not blnLoadingReservation And optStatusOut.Checked Then
                dbconn = mysql.open
                If ST1(108) Then
                    ' The connection is closed around DoCreateInvoice and reopened afterwards, so
                    ' that call runs without this handler's connection open; later steps use the
                    ' reopened one.
                    mysql.Close(dbconn)
                    Calculation1.DoCreateInvoice(, False, True)
                    dbconn = mysql.open
                End If
                'maak kaartjes aan indien nodig
                If ST1(3) Then
                    Calculation1.CreateTicket(dbconn)
                End If

                If ST1(135) And ST1(138) Then
                    ' The guarantee is looked up only for a reservation that already has an id,
                    ' and ShowGuarantee is called only when the total is non-zero.
                    If cReservationid > 0 Then
                        Dim guarantee_total As Double = CM.GetGuaranteeTotal(dbconn, cReservationid)
                        If guarantee_total <> 0 Then
                            ShowGuarantee(dbconn, True)
                        End If
                    End If
                End If

                ' Closed before the status change and card release; later steps that need the
                ' database open a fresh connection.
                mysql.Close(dbconn)

                'set state to Onderweg if Ter plaatse is selectedd
                If ST1(249) Then
                    Dim kys As clsLibrary.lstItem = cbReservationStatus_1.selectedItem
                    ' cb counts the items passed before the one with ID 6, so when that item is
                    ' found cb is its index; if none has ID 6 the selection stays unchanged.
                    If kys.GetID = 4 Or kys.GetID = 5 Then
                        Dim cb As Integer = 0
                        Dim Found As Boolean = False
                        For i As Integer = 0 To cbReservationStatus_1.Items.Count - 1
                            Dim lstItm As clsLibrary.lstItem = cbReservationStatus_1.Items(i)
                            If lstItm.GetID = 6 Then
                                Found = True
                                Exit For
                            End If
                            cb += 1
                        Next
                        If Found Then cbReservationStatus_1.SelectedIndex = cb
                    End If
                End If

                If ST1(255) Then
                    DisableCATlocations()
                End If

                'delete card linked to this reservation
                If ST1(271) Then
                    If MessageBox.Show("Gekoppelde kaarten vrijgeven voor deze reserving?", "VRAAG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        dbconn = mysql.open
                        ReleaseAllCards(dbconn)
                        mysql.Close(dbconn)
                    End If
                End If

                'Send sms 
                If ST3(223).Length > 0 And ST3(224).Length > 0 And Customer1.txtmobile1.Text.Length > 0 Then
                    ' One SMS is sent per row in fldsort order for the customer's language; a
                    ' failed send only shows a warning and the loop goes on with the next message.
                    Dim rssms As New Recordset
                    Try
                        dbconn = mysql.open
                        rssms.Open("select fldmessage from tblsms where fldlanguage = " & Customer1.cbLanguage.selectedItem.GetID & " and fldaction = 1 order by fldsort;",
                                dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        Do Until rssms.EOF
                            If Not CM.Send_SMS(Customer1.txtmobile1.Text, rssms.Fields("fldmessage").Value, "a") Then
                                MessageBox.Show("SMS : " & rssms.Fields("fldmessage").Value & vbCrLf & "kon niet naar de SMS gateway verstuurd worden.", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                            End If
                            rssms.MoveNext()
                        Loop
                        rssms.Close()
                        mysql.Close(dbconn)
                    Catch ex As Exception
                        If rssms.State = ObjectStateEnum.adStateOpen Then rssms.Close()
                        If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
                        mysql.Errorhandler(ex.Message, ex.ToString)
                    End Try
                End If
            End If
        Catch ex As Exception
            If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Releases every key stored for the current customer by calling releaseCard for each one,
    ''' using the caller's connection, then logs the select query and clears the highlight on
    ''' btKeys.
    ''' </summary>
    Sub ReleaseAllCards(ByVal dbconn As ADODB.Connection)

        Me.Cursor = Cursors.WaitCursor
        ' DoEvents lets the wait cursor paint before the loop blocks the UI thread.
        Application.DoEvents()
        Dim query As String = "select fldkey from tblkeys where fldcustomerid = " & Customer1.CurrentCustomer & ";"
        Dim rs As New Recordset
        rs.Open(query, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            releaseCard(dbconn, rs.Fields("fldkey").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.addErrTransaction(dbconn, "DELETE ALL KEY", query)
        btKeys.BackColor = Color.Transparent

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes one card from the external badge file of each customer row that owns it and deletes
    ''' the matching tblkeys row. The badge file goes through a read, change, write and delete cycle
    ''' using the executable in the application folder.
    ''' </summary>
    Private Sub releaseCard(ByVal dbconn As ADODB.Connection, ByVal lCard As String)

        Dim telnorexLib As New Telnorex.telnorex
        'remove the starting 0 of the card
        Do While lCard.StartsWith("0")
            lCard = lCard.Substring(1)
            If lCard.Length = 0 Then Exit Do
        Loop
        ' Backslashes and single quotes are doubled so the card value can sit inside the quoted
        ' SQL literal used by both the select and the delete.
        Dim lCardSql As String = lCard.Replace("\", "\\").Replace("'", "''")

        Dim strsql As String = "select fldcustomerid,fldcustomerindex  from tblkeys where fldkey ='" & lCardSql & "';"
        Dim rs As New Recordset
        rs.Open(strsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            'get customer searchcode
            Dim strSearchCode As String = ((clGlobal.Database.Substring(0, 7) & "-") & telnorexLib.CreateCustomerSearch(rs.Fields("fldcustomerid").Value, rs.Fields("fldcustomerindex").Value))
            ' The search code is the first seven characters of the database name, a dash and the
            ' customer search value, cut to 20 characters; the same code names the badge file in
            ' all three executable calls.
            strSearchCode = strSearchCode.Substring(0, 20)

            'load badges from server
            Dim myprocess As Process = Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "rallalor.exe"), "r" & strSearchCode)
            ' WaitForExit(5000) returns after at most five seconds even if the process is still
            ' running, so the file may be read before the download has finished.
            myprocess.WaitForExit(5000)
            Dim bp As New Telnorex.telnorex.TelnorexCustomer(strSearchCode)
            ' The order matters: the badge list is downloaded ("r") and loaded, the card is
            ' removed, the file is saved and uploaded ("w"), and only after that is the local file
            ' deleted ("d").
            bp.FromFile()

            bp.DeleteBadge(lCard)

            'save the customer in the file
            bp.ToFile()

            'send file to server
            myprocess = Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "rallalor.exe"), "w" & strSearchCode)
            myprocess.WaitForExit(5000)

            ' The delete matches customer, index and card together, so only the row read in this
            ' pass is removed.
            strsql = "delete from tblkeys where fldcustomerid = " & rs.Fields("fldcustomerid").Value & " and fldcustomerindex = " & rs.Fields("fldcustomerindex").Value & " and fldkey = '" & lCardSql & "';"
            dbconn.Execute(strsql)
            mysql.addErrTransaction(dbconn, "DELETE KEY => frmreleasecards.txtcard.savekeys", strsql)

            'Delete file from harddisk
            myprocess = Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "rallalor.exe"), "d" & strSearchCode)
            myprocess.WaitForExit(5000)
            rs.MoveNext()
            Application.DoEvents()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' Warns when a new, unsaved reservation belongs to a customer who already has a non-deleted
    ''' reservation in the year of dtFrom, and can open that reservation in a second form.
    ''' </summary>
    Private Sub CheckExistingReservations(ByVal dbconn As ADODB.Connection)
        Try
            If Not blnLoadingReservation Then
                ' blnwarningshowed is set once a match is found, so the warning appears at most
                ' once per form, whatever the answer.
                If cReservationid = 0 And Not blnwarningshowed Then
                    If ST1(160) Then
                        'show warning if klant has reserved for this year
                        If Customer1.CurrentCustomer > 0 Then
                            Dim rsReserve As New ADODB.Recordset
                            Dim i As Integer = dtFrom.Value.Year

                            ' The subquery joins the object names with commas, and ifnull turns a
                            ' reservation without objects into an empty string; rows are sorted by
                            ' id descending, so the one shown is the highest id.
                            rsReserve.Open(" SELECT fldyear,fldresnr,fldbegindate,fldenddate, fldreservationid, ifnull((select group_concat(fldobjectname separator ', ')         " _
                                        & " from tblreservationobjects left join tblobjects          on tblreservationobjects.fldobjectid = tblobjects.fldobjectid          where fldreservationid = tblreservation.fldreservationid),'') as objects " _
                                        & " from tblreservation WHERE flddeleted = 0 AND fldyear = " & i & " and fldcustomer = " & Customer1.CurrentCustomer & " ORDER BY fldreservationid DESC;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rsReserve.EOF Then
                                blnwarningshowed = True
                                If MessageBox.Show(IIf(_ML, _TL(3108), "Deze klant heeft reeds een reservering voor dit jaar!") & vbLf _
                                                   & IIf(_ML, _TL(3111), "Reservering tonen?") & vbLf & vbLf _
                                                   & rsReserve.Fields("fldyear").Value & ", " & rsReserve.Fields("fldresnr").Value & " : " & rsReserve.Fields("fldbegindate").Value & " <-> " & rsReserve.Fields("fldenddate").Value & vbLf _
                                                   & "Object : " & rsReserve.Fields("objects").Value _
                                                   , IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                    ' The reservation opens in a new frmReservation inside the
                                    ' main MDI window, loaded over the caller's connection, which
                                    ' stays open for the caller to close.
                                    Dim r As New frmReservation
                                    r.MdiParent = Mainform

                                    'resberving in nieuwe fiche laden
                                    r.LoadReservation(dbconn, rsReserve.Fields("fldreservationid").Value)
                                    r.Show()
                                End If
                            End If
                            rsReserve.Close()
                        End If
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Sets term 1 to today plus ST2(117) days and term 2 to ST2(118) days before dtFrom. When
    ''' ST1(283) is on and an existing, loaded reservation has a term 1 different from the new
    ''' value, the user is asked first and No keeps both dates.
    ''' </summary>
    Private Sub SetPayDates()
        Dim payOK As Boolean = True
        If ST1(283) Then
            If Not dtPay1.Value.Date = Now.Date.AddDays(ST2(117)) And blnLoaded And cReservationid > 0 Then
                If MessageBox.Show("Wijzig betaaltermijnen?" & vbCrLf _
                                   & "Betaaltermijn 1 van " & Format(dtPay1.Value, "dd/MM/yyyy") & " naar " & Now.Date.AddDays(ST2(117)) & vbCrLf _
                                   & "Betaaltermijn 2 van " & dtPay2.Value & " naar " & dtFrom.Value.AddDays(ST2(118) * -1) _
                                   , "VRAAG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then payOK = False
            End If
        End If
        If payOK Then
            dtPay1.Value = Now.Date.AddDays(ST2(117))
            dtPay2.Value = dtFrom.Value.AddDays(ST2(118) * -1)
            ' Term 2 is never earlier than term 1: with 14 and 30 days and an arrival 20 days
            ' away, term 2 would fall 10 days ago, so it moves to term 1's date.
            If dtPay1.Value > dtPay2.Value Then dtPay2.Value = dtPay1.Value
        End If
    End Sub

    Private Sub Calculation1_CalculateDiscount(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calculation1.CalculateDiscount
        CalcDiscount()

    End Sub

    ''' <summary>
    ''' The invoice-made event saves the calculation on a fresh connection before GoToExtra is
    ''' called.
    ''' </summary>
    Private Sub Calculation1_InvoiceMade(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calculation1.InvoiceMade
        Dim dbconn As ADODB.Connection = mysql.open
        Calculation1.Save(dbconn)
        mysql.Close(dbconn)
        GoToExtra()
    End Sub

    ''' <summary>
    ''' The event sender is passed as the total argument, with recalc False so term 1 is recomputed
    ''' only when nmPay1.Tag is 0 or the user agrees.
    ''' </summary>
    Private Sub Calculation1_PayTermChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calculation1.PayTermChanged
        Dim dbconn As ADODB.Connection = mysql.open
        Try
            CalcPayterm(dbconn, cReservationid, sender, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        mysql.Close(dbconn)

    End Sub

    Private Sub calculation1_totalchanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calculation1.TotalChanged
        Dim dbconn As ADODB.Connection = mysql.open
        Try
            CalcPayterm(dbconn, cReservationid, sender, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Splits total plus the amount on existing invoices into two payment terms and colours the
    ''' paid, to-pay and term fields by comparing the sum in tblinvoicepayment with the terms and
    ''' their dates. With reservationid 0 the paid and invoiced amounts stay 0.
    ''' </summary>
    Private Sub CalcPayterm(ByVal dbconn As ADODB.Connection, ByVal reservationid As Long, ByVal total As Double, Optional ByVal recalc As Boolean = True)
        Dim alreadypayed As Decimal = 0 'How much on the account
        Dim totalinvoiced As Decimal = 0 'How much is invoiced

        If reservationid <> 0 Then
            'Get the amount that is payed for this reservation
            Dim sqlpay As String = "select ifnull(sum(fldsum),0) as fldpayed from tblinvoicepayment where fldreservationid = " & reservationid & ";"
            Dim rspayed As New Recordset
            rspayed.Open(sqlpay, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rspayed.EOF Then alreadypayed = rspayed.Fields("fldpayed").Value
            rspayed.Close()

            'Get the total invoiced for this reservation
            sqlpay = "select fldinvoiceid from tblinvoice where fldreservationid = " & reservationid & ";"
            rspayed.Open(sqlpay, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Dim sqlwhere As String = ""
            ' Builds an OR list of the reservation's invoice ids, for example " fldinvoiceid = 5
            ' or  fldinvoiceid = 8"; with no invoices the list stays empty and the detail sum is
            ' skipped.
            Do Until rspayed.EOF
                If sqlwhere.Length > 0 Then sqlwhere += " or "
                sqlwhere += " fldinvoiceid = " & rspayed.Fields("fldinvoiceid").Value
                rspayed.MoveNext()
            Loop
            rspayed.Close()

            If sqlwhere.Length > 0 Then
                'als er minstens 1 invoice is moeten we het totaal berekenen 
                sqlpay = "select ifnull(sum(fldqty*fldnights*fldprice),0) as total from tblinvoicedetail where " & sqlwhere & ";"
                rspayed.Open(sqlpay, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rspayed.EOF Then totalinvoiced = CDec(rspayed.Fields("total").Value)
                rspayed.Close()
            End If

        End If

        Dim paynr1 As Double = 0 'Set the value for the first payterm

        'als de eerste maal is toegevoegd Berekening ook doorvoeren
        If nmPay1.Tag = 0 Or recalc Then
            nmPay1.Value = CalcPayterm1(total)
        Else
            ' Without a recalc the user is asked once per reservation, and only for a future
            ' arrival; CancelPaytermReserveringQuestion stores the id afterwards so later events
            ' skip the question, and Yes only recomputes when ST1(321) is off.
            If CancelPaytermReserveringQuestion <> cReservationid And Not blnLoadingReservation Then
                If dtFrom.Value > Now.Date Then
                    'Er werd al eens de reservatie geopend
                    If MessageBox.Show("Betaaltermijn 1 aanpassen?", "VRAAG", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes And Not ST1(321) Then
                        nmPay1.Tag = 0
                        nmPay1.Value = CalcPayterm1(total)
                    End If
                End If
            End If
            If Not blnLoadingReservation Then CancelPaytermReserveringQuestion = cReservationid
        End If

        paynr1 = nmPay1.Value 'Get value of betaaltermijn 1

        ' Term 2 is the remainder: total 1000, invoiced 200 and term 1 300 give 900.
        nmPay2.Value = CDbl(total) + totalinvoiced - paynr1 'Calculate value for 2th payterm


        'Color the payterm
        txtAlreadyPayed.Text = Format(alreadypayed, "fixed")
        txttotaltopay.Text = Format(total + totalinvoiced, "fixed")
        Dim totalpayed As Decimal = total + totalinvoiced - alreadypayed
        txttopay.Text = Format(totalpayed, "fixed")

        ' Continuing that example with 400 paid, 800 is still to pay, which is positive but below
        ' 1200, so the field turns orange; red means nothing paid and green means fully paid or
        ' more.
        If totalpayed <= 0 Then
            txttopay.BackColor = Color.LightGreen
        Else
            If totalpayed >= total + totalinvoiced Then
                txttopay.BackColor = Color.Red
            Else
                txttopay.BackColor = Color.Orange
            End If
        End If
        btCalcPayterms.BackColor = Color.FromArgb(224, 224, 224)
        nmPay2.BackColor = Color.White
        ' Term 1 is green once payments cover it; otherwise it is white until its date passes,
        ' then orange for both terms if nothing was paid or red if something was, and term 2 turns
        ' red after its own date while the full amount is still unpaid.
        If alreadypayed >= paynr1 Then
            nmPay1.BackColor = Color.LightGreen
        Else
            If Now.Date > dtPay1.Value.Date Then
                If alreadypayed = 0 Then
                    nmPay1.BackColor = Color.Orange
                    nmPay2.BackColor = Color.Orange
                Else
                    nmPay1.BackColor = Color.Red
                End If

                If Now.Date > dtPay2.Value.Date Then
                    If alreadypayed < total + totalinvoiced Then
                        nmPay2.BackColor = Color.Red
                    End If
                End If
            Else
                nmPay1.BackColor = Color.White
            End If

        End If

        'Is al het geld van de klant ontvangen
        If alreadypayed >= total + totalinvoiced Then
            nmPay2.BackColor = Color.LightGreen
        End If
    End Sub

    ''' <summary>
    ''' Returns ST2(116) percent of the total, rounded to cents: 1250 at 30 gives 375.00. Decimal
    ''' Math.Round rounds halves to even, so 0.125 becomes 0.12.
    ''' </summary>
    Private Function CalcPayterm1(ByVal total As Double) As Decimal
        Dim ret As Decimal

        ret = CDec(total / 100 * ST2(116))
        'Afronden 
        ret = Math.Round(ret, 2)

        Return ret
    End Function

    Private Sub PartnerInlezenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PartnerInlezenToolStripMenuItem.Click
        Try
            If ST1(124) Then
                If Customer1.CurrentCustomer > 0 Then
                    ' Reading runs only when ST1(124) is on and a customer is selected; only when
                    ' SaveIDTO reports success is the GDPR transaction recorded and the partner
                    ' reloaded on the customer control.
                    Dim eidReader As New Eid
                    Dim dbconn As ADODB.Connection = mysql.open
                    If eidReader.SaveIDTO(dbconn, Customer1.CurrentCustomer, 1) Then
                        CM.UpdateGdprTransactions(dbconn, clGlobal.CurrentUsername, Customer1.CurrentCustomer, "", "Uitlezen EID", "Partner inlezen", "Geen", "Reservering fiche", txtresnr.Text, "")
                        Customer1.LoadPartner(dbconn)
                    End If
                    mysql.Close(dbconn)
                Else
                    MessageBox.Show(IIf(_ML, _TL(1208), "Partner gegevens kunnen alleen geladen worden bij een klant!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK)
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(1209), "Eid module is niet geactiveerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

End Class
