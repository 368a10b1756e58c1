' Extends the reservation form with its invoice overview, guest counting, stay-length entry,
' loyalty-card menu actions and status-button colouring. LoadExtra opens one connection and passes
' it to the invoice, payment and invoice-detail loaders, then fills the balance rows of
' vsOverview; the connection is closed in its Finally. Each card handler creates a new
' TordeDor.Compubonus object and either reads a card number or looks one up for the current
' customer, and most of them first require Customer1.CurrentCustomer to be positive. After a card
' is created, linked or removed, CheckCustomer reruns the Check object, whose DataUpdate and
' StatusUpdate events come back through SetData and bckCheck_ValueUpdate to recolour buttons.
' Every handler catches its own exceptions and hands them to mysql.Errorhandler.
Imports JalveRix.clGlobal


Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form


#Region "Declarations"

#End Region

#Region "Functions"

    ''' <summary>
    ''' Fills vsInvoiceDetail with one row per invoice line of the current reservation, using the
    ''' caller's open connection and leaving it open. Row 0 is the header, so data rows start at
    ''' index 1.
    ''' </summary>
    Private Sub LoadInvoiceDetail(dbconn As ADODB.Connection)
        Dim sqlstring As String = ""
        Try
            If cReservationid > 0 Then

                ' The sub column is computed in SQL as qty times nights times price, so a line
                ' with qty 2, nights 3 and price 50 shows 300.
                sqlstring = "SELECT tblinvoice.fldinvoiceid,tblinvoice.fldinvoiceyear,tblinvoice.fldinvoicenumber,tblinvoice.fldinvoicedate,tblinvoicedetail.flddescription,tblinvoicedetail.fldnights,"
                sqlstring = sqlstring & "tblinvoicedetail.fldqty,tblinvoicedetail.fldprice, (tblinvoicedetail.fldqty*tblinvoicedetail.fldnights*tblinvoicedetail.fldprice) as sub,tblinvoicedetail.fldtva,tblinvoicedetail.fldproductid,"
                sqlstring = sqlstring & "(select tblproducts.fldgroup from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid)as fldgroup,"
                sqlstring = sqlstring & "(select tblproducts.fldaccount from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldaccount "
                sqlstring = sqlstring & " from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid"
                sqlstring = sqlstring & " WHERE tblinvoice.fldreservationid = " & cReservationid & " "
                ' Comment lines (fldcomment not 0) and lines with product id 0 are left out, so
                ' only product lines reach the grid.
                sqlstring = sqlstring & " AND tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0 "
                ' Sorting by invoice id, then by sequence, keeps each invoice's lines together in
                ' their stored order.
                sqlstring = sqlstring & " ORDER BY tblinvoice.fldinvoiceid ,tblinvoicedetail.fldsequence;"
                Dim rs As New ADODB.Recordset
                rs.Open(sqlstring, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                ' The grid is sized before the loop as the record count plus the header row; the
                ' loop then writes into rows that already exist.
                vsInvoiceDetail.Rows.Count = rs.RecordCount + 1
                Dim lline As Int32 = 1
                ' Repainting is switched off while cells are written, and the Finally turns it
                ' back on even when the query throws.
                vsInvoiceDetail.Redraw = False
                Do While Not rs.EOF
                    ' The invoice label joins year and number with "/ ", so year 24 and number 17
                    ' show as "24/ 17".
                    vsInvoiceDetail(lline, "invoice") = rs.Fields("fldinvoiceyear").Value & "/ " & rs.Fields("fldinvoicenumber").Value
                    vsInvoiceDetail(lline, "description") = rs.Fields("flddescription").Value
                    vsInvoiceDetail(lline, "nights") = rs.Fields("fldnights").Value
                    vsInvoiceDetail(lline, "qty") = rs.Fields("fldqty").Value
                    vsInvoiceDetail(lline, "price") = rs.Fields("fldprice").Value
                    vsInvoiceDetail(lline, "sub") = rs.Fields("sub").Value
                    lline = lline + 1
                    rs.MoveNext()
                Loop
                rs.Close()
            Else
                ' Without a saved reservation (id 0 or less) the grid is cut back to the header
                ' row only.
                vsInvoiceDetail.Rows.Count = 1
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            ' The Finally runs on both paths, so column 1 is resized and redraw restored after a
            ' load and after a clear alike.
            vsInvoiceDetail.AutoSizeCols(1)
            vsInvoiceDetail.Redraw = True
        End Try
    End Sub


    ''' <summary>
    ''' Loads the financial tab from one shared connection, then derives the balance row. The three
    ''' loaders run before the arithmetic, so row 3 is computed from whatever rows 1 and 2 hold at
    ''' that point.
    ''' </summary>
    Private Sub LoadExtra()
        Dim dbconn As ADODB.Connection
        dbconn = mysql.open("", "", "", "", True)
        Try
            LoadInvoices(dbconn)
            LoadPayments(dbconn)
            LoadInvoiceDetail(dbconn)

            ' A non-numeric total, such as an empty text box, stores 0 so that the subtraction
            ' below always works on a number.
            If IsNumeric(Calculation1.txtTotal.Text) Then
                vsOverview(1, "reservation") = Calculation1.txtTotal.Text
            Else
                vsOverview(1, "reservation") = 0
            End If
            ' Row 3 is row 1 minus row 2 in each column; for example, a total of 500 and 200 in
            ' row 2 gives 300.
            vsOverview(3, "reservation") = vsOverview(1, "reservation") - vsOverview(2, "reservation")
            vsOverview(3, "invoice") = vsOverview(1, "invoice") - vsOverview(2, "invoice")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            ' The connection is closed here even when a loader throws. LoadInvoiceDetail also
            ' catches its own errors, so a failure there does not skip the balance rows.
            mysql.Close(dbconn)
        End Try

    End Sub

    Private Sub btCountPersons_Click(sender As Object, e As EventArgs) Handles btCountPersons.Click
        CountPersons()
    End Sub

    ''' <summary>
    ''' The three counters start at 0 and are copied into the up-down controls after the call.
    ''' Setting a Value outside a control's Minimum to Maximum range throws, and the Catch below
    ''' handles it.
    ''' </summary>
    Private Sub CountPersons()
        Try

            Dim Adult As Integer = 0
            Dim child1 As Integer = 0
            Dim child2 As Integer = 0
            CM.CountPersons(Customer1.CurrentCustomer, Adult, child1, child2)

            nupAdult.Value = Adult
            nupChild1.Value = child1
            nupChild2.Value = child2

        Catch ex As Exception
            ' Passes True here, where the other handlers pass blnErrorMessage.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Opens a connection only when a data row is selected (row 0 is the header) and its invoice
    ''' cell holds an lstItem. The item's GetID is what showinvoice receives.
    ''' </summary>
    Private Sub vsInvoices_DoubleClick(sender As Object, e As EventArgs) Handles vsInvoices.DoubleClick
        Dim dbconn As ADODB.Connection
        Try
            If vsInvoices.Row > 0 Then
                If TypeOf (vsInvoices(vsInvoices.Row, "invoice")) Is JalveRix.clsLibrary.lstItem Then
                    dbconn = mysql.open("", "", "", "", True)
                    Try
                        Mainform.showinvoice(dbconn, CType(vsInvoices(vsInvoices.Row, "invoice"), JalveRix.clsLibrary.lstItem).GetID)
                    Finally
                        ' The inner Finally closes the connection even if showinvoice throws,
                        ' before the outer Catch reports the error.
                        mysql.Close(dbconn)
                    End Try
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub


    ''' <summary>
    ''' Asks for the length of stay, defaulting to 1, and moves dtTill that many days past dtFrom.
    ''' For example, a from-date on day 10 and an answer of 3 give day 13.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            Dim Dagen As Integer = 1
            ' The translated captions are used when _ML is set; otherwise the fixed Dutch texts
            ' are shown.
            Dim result As String = InputBox(IIf(_ML, _TL(1222), "Dagen"), IIf(_ML, _TL(1223), "Geef de verbijfsduur : "), 1)
            ' Cancel returns an empty string, which is not numeric, so both dates stay unchanged.
            If IsNumeric(result) Then
                ' Int rounds down, so "2.7" gives a stay of 2 days.
                Dagen = Int(result)
                dtTill.Value = dtFrom.Value.AddDays(Dagen)
                ' The price calculation reruns only when the calculation already has lines.
                If Calculation1.GetLines > 0 Then
                    Calculation()
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Registers a payment for the operator chosen in cbTO. Payments are reloaded only for a saved
    ''' reservation, a selected item and a PayRegistration call that returns True.
    ''' </summary>
    Private Sub btPaymentForTo_Click(sender As Object, e As EventArgs) Handles btPaymentForTo.Click
        Dim dbconn As ADODB.Connection
        dbconn = mysql.open("", "", "", "", True)
        Try
            If cReservationid > 0 Then

                Dim item As JalveRix.clsLibrary.lstItem
                item = cbTO.SelectedItem
                If Not IsNothing(item) Then
                    If pr.PayRegistration(0, item.GetID, cReservationid, 0) = True Then
                        LoadPayments(dbconn)
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            mysql.Close(dbconn)
        End Try


    End Sub

#Region "COMPUBONUS"
    ''' <summary>
    ''' Reads a card, adds it for the current customer, then refreshes the status buttons through
    ''' CheckCustomer. An empty card number means nothing was read, and the handler stops silently.
    ''' </summary>
    Private Sub KaartAanmakenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaartAanmakenToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim CbCardnumber As String = UCase(CB.GetCompuBonusCard)
                If CbCardnumber.Length > 0 Then
                    If CB.CreateNewCard(CbCardnumber, Customer1.CurrentCustomer) = True Then
                        MessageBox.Show("Kaart " & CbCardnumber & " werd aan het systeem toegevoegd!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CheckCustomer()
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' Needs no current customer, because the customer is taken from the card. The id that
    ''' ReadCustomerFromCard returns is loaded into Customer1 over a short-lived connection.
    ''' </summary>
    Private Sub KlantUitlezenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KlantUitlezenToolStripMenuItem.Click
        Try
            Dim CB As New TordeDor.Compubonus
            Dim CbCardnumber As String = UCase(CB.GetCompuBonusCard)
            If CbCardnumber.Length > 0 Then
                Dim CBCustomer As Long = CB.ReadCustomerFromCard(CbCardnumber)
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                Try
                    Customer1.LoadCustomer(dbconn, CBCustomer)
                Finally
                    ' The connection is closed in this Finally even when LoadCustomer throws.
                    mysql.Close(dbconn)
                End Try
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' The current-customer check only gates the action; the card that gets blocked is the one just
    ''' read, not one looked up for that customer.
    ''' </summary>
    Private Sub BlokkeerKaartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BlokkeerKaartToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim Cbcardnumber As String = UCase(CB.GetCompuBonusCard)
                If Cbcardnumber.Length > 0 Then
                    ' Cancelling the reason prompt gives an empty string, and BlockCard is still
                    ' called with it.
                    Dim reason As String = InputBox("Reden : ", "COMPUBONUS")
                    If CB.BlockCard(Cbcardnumber, reason) = True Then
                        MessageBox.Show("Kaart " & Cbcardnumber & " is geblokkeerd!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Mirrors the block handler. The card that was read is unblocked with a free-text reason,
    ''' which may be empty if the prompt is cancelled.
    ''' </summary>
    Private Sub DeblokkeerKaartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeblokkeerKaartToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim Cbcardnumber As String = UCase(CB.GetCompuBonusCard)
                If Cbcardnumber.Length > 0 Then
                    Dim Reason As String = InputBox("Reden : ", "COMPUBONUS")
                    If CB.UnblockCard(Cbcardnumber, Reason) = True Then
                        MessageBox.Show("Kaart " & Cbcardnumber & " is gedeblokkeerd!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Takes the card from the current customer's stored cards rather than reading one, and passes
    ''' the typed amount as a string. Only a numeric amount reaches AddPoints.
    ''' </summary>
    Private Sub ToevoegenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ToevoegenToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim Cardnumber As String = UCase(CB.SelectCardFromCustomer(Customer1.CurrentCustomer, True))
                Dim amount As String = InputBox("Bedrag : ", "COMPUBONUS")
                If IsNumeric(amount) Then
                    If CB.AddPoints(Cardnumber, amount, "Add") = True Then
                        MessageBox.Show("Bedrag " & amount & " € werd aan kaartnummer " & Cardnumber & " toegevoegd!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No (Button2), so pressing Enter does not start a redemption.
    ''' </summary>
    Private Sub TerugKopenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TerugKopenToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                If MessageBox.Show("Weet u zeker dat U punten wilt terugkopen?", "COMPUBONUS", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim CB As New TordeDor.Compubonus
                    ' The card is looked up for the customer only after confirmation, and the
                    ' amount must then be numeric for RedeemPoints to run.
                    Dim Cardnumber As String = UCase(CB.SelectCardFromCustomer(Customer1.CurrentCustomer, True))
                    Dim amount As String = InputBox("Bedrag : ", "COMPUBONUS  (terugkopen)")
                    If IsNumeric(amount) Then
                        If CB.RedeemPoints(Cardnumber, amount, "Redeem") = True Then
                            MessageBox.Show("Bedrag " & amount & " € werd van kaartnummer " & Cardnumber & " teruggenomen.", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If
                End If

            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Links the card that was read to the current customer. CheckCustomer runs before the message
    ''' box, so the status buttons are already updated when it appears.
    ''' </summary>
    Private Sub KaartKoppelenAanDezeKlantToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles KaartKoppelenAanDezeKlantToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim CbCardnumber As String = UCase(CB.GetCompuBonusCard)

                If CbCardnumber.Length > 0 Then
                    If CB.StoreCard(CbCardnumber, Customer1.CurrentCustomer) Then
                        CheckCustomer()
                        MessageBox.Show("Kaartnummer " & CbCardnumber & " werd in presys gekoppeld aan deze klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Unlinks every card of the current customer after a confirmation that defaults to No. The
    ''' buttons are refreshed only when DeleteCardsFromCustomer returns True.
    ''' </summary>
    Private Sub AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                If MessageBox.Show("Weet U zeker dat U alle kaarten die aan deze klant gekoppeld zijn wilt loskoppelen in presys?", "COMPUBONUS", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim CB As New TordeDor.Compubonus
                    If CB.DeleteCardsFromCustomer(Customer1.CurrentCustomer) = True Then
                        CheckCustomer()
                        MessageBox.Show("Alle kaarten werden losgekoppeld!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Needs no current customer: the card that was read is removed by its number alone, and then
    ''' the buttons are refreshed.
    ''' </summary>
    Private Sub LoskoppelenVanEenKaartToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LoskoppelenVanEenKaartToolStripMenuItem.Click
        Try
            Dim CB As New TordeDor.Compubonus
            Dim CbCardnumber As String = UCase(CB.GetCompuBonusCard)
            If CbCardnumber.Length > 0 Then
                If CB.DeleteCard(CbCardnumber) Then
                    CheckCustomer()
                    MessageBox.Show("Kaartnummer " & CbCardnumber & " werd uit Presys verwijderd!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub LogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LogToolStripMenuItem.Click
        CompuBonusLog()
    End Sub

    ''' <summary>
    ''' Looks up the current customer's card and opens its log. An empty card number skips LogLookup
    ''' without any message.
    ''' </summary>
    Private Sub CompuBonusLog()
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim CB As New TordeDor.Compubonus
                Dim Cbcardnumber As String = UCase(CB.SelectCardFromCustomer(Customer1.CurrentCustomer, True))
                If Cbcardnumber.Length > 0 Then
                    CB.LogLookup(Cbcardnumber)
                End If
            Else
                MessageBox.Show("Geen klant!", "COMPUBONUS", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Opens the invoice overview as a child of Mainform for a saved reservation only. The window
    ''' is shown before GetOverview fills it, with 0 as the first argument and the reservation id.
    ''' </summary>
    Private Sub Button3_Click(sender As Object, e As EventArgs) Handles Button3.Click
        Try
            If cReservationid > 0 Then
                Dim Frm As New frmOverviewInvoices
                Frm.MdiParent = Mainform
                Frm.Show()

                Frm.GetOverview(0, cReservationid, True)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

#End Region

#Region "Check Devices"
    ''' <summary>Refreshes the status buttons for the current customer only.</summary>
    Private Sub CheckCustomer()
        ' Zeroing the reservation id is the only difference from CheckReservation, and it limits
        ' the check to the customer.
        Check.cReservationid = 0
        Check.cCustomerid = Customer1.CurrentCustomer
        Check.Check()
    End Sub

    ''' <summary>Refreshes the status buttons for the current reservation and its customer.</summary>
    Private Sub CheckReservation()
        ' Passes the saved reservation id, so a new reservation (id 0) is checked like
        ' CheckCustomer.
        Check.cReservationid = cReservationid
        Check.cCustomerid = Customer1.CurrentCustomer
        Check.Check()
    End Sub


    ''' <summary>
    ''' Forwards the Check object's DataUpdate event to SetData unchanged.
    ''' </summary>
    Private Sub bckCheck_DataUpdate(strData As String, lType As Byte) Handles Check.DataUpdate
        SetData(strData, lType)
    End Sub


    ''' <summary>
    ''' Only type 1 changes anything: the payment button turns red for "0", orange for "1" and green
    ''' for "2". Any other string leaves the colour as it was, and types 0 and 2 are ignored.
    ''' </summary>
    Private Sub SetData(strData As String, lType As Byte)
        Select Case lType
            Case 0 'Messages / Errormessages
            Case 1 'DataTrf, -1 = incoming request
                If strData = "0" Then
                    btStatusPayment.BackColor = Color.Red
                ElseIf strData = "1" Then
                    btStatusPayment.BackColor = Color.Orange
                ElseIf strData = "2" Then
                    btStatusPayment.BackColor = Color.Green
                End If
            Case 2 'Reading or writing done

        End Select
    End Sub

    ''' <summary>
    ''' Maps each status type to one button, where True means the flag is set and gets the warning
    ''' colour. Types outside 0 to 5 change nothing.
    ''' </summary>
    Private Sub bckCheck_ValueUpdate(lValue As Boolean, ltype As Byte) Handles Check.StatusUpdate
        Try
            Select Case ltype
                Case 0 'ewarranty
                    If lValue Then
                        btEWarranty.BackColor = Color.Red
                    Else
                        btEWarranty.BackColor = Color.Green
                    End If
                Case 1 'compubonus
                    If lValue Then
                        ' The loyalty-card flag uses orange, not red, for True and green for
                        ' False.
                        btECompuBonus.BackColor = Color.Orange
                    Else
                        btECompuBonus.BackColor = Color.Green
                    End If
                Case 2 'keys
                    If lValue Then
                        btKeys.BackColor = Color.Red
                    Else
                        ' A cleared key, notes or extra-persons flag resets the button to
                        ' Transparent, not to green.
                        btKeys.BackColor = Color.Transparent
                    End If
                Case 3 'Notes
                    If lValue Then
                        btNotes.BackColor = Color.Red
                    Else
                        btNotes.BackColor = Color.Transparent
                    End If
                Case 4 'extra personen
                    If lValue Then
                        btExtraPersons.BackColor = Color.Red
                    Else
                        btExtraPersons.BackColor = Color.Transparent
                    End If
                Case 5 'reservationnotes
                    If lValue Then
                        ' Reservation notes change the text colour rather than the background,
                        ' switching between red and black.
                        btReservationnotes.ForeColor = Color.Red
                    Else
                        btReservationnotes.ForeColor = Color.Black
                    End If
            End Select

        Catch ex As Exception
            ' The error report adds the value and type that were received, and passes False where
            ' most handlers pass blnErrorMessage.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "value = " & Str(lValue) & "   Type = " & Str(ltype))
        End Try
    End Sub


#End Region

End Class
