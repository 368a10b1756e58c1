''' <summary>
''' Matches one imported bank payment to a customer, an invoice and a reservation, then records it
''' as an invoice payment. The caller sets VS and, when needed, fortis, then calls DetectPayment
''' with the tblimportpayment id. DetectPayment resets the form through NewPayement and reads the
''' two message boxes and the database to fill cCustomerID, cInvoiceID and cReservationID. The user
''' can overwrite these ids with the customer, invoice and reservation buttons. RegisterPayment
''' inserts the tblinvoicepayment row from those ids, can store the payer's account number, and
''' marks the import row as checked both in VS and in tblimportpayment.
''' </summary>
Public Class frmCreatePayment
    ''' <summary>
    ''' Id of the tblimportpayment row being handled. RegisterPayment reads that row's transaction
    ''' date through it and sets that row's fldchecked to 1.
    ''' </summary>
    Public cID As Long = 0
    ''' <summary>
    ''' Grid supplied by the caller. The navigation buttons move its current row, and
    ''' RegisterPayment ticks the "checked" cell of that row, so VS must be assigned before either
    ''' runs.
    ''' </summary>
    Public VS As C1.Win.C1FlexGrid.C1FlexGrid
    Dim mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Zero means "not known" for each id. RegisterPayment requires cCustomerID but accepts an
    ''' invoice or reservation of 0.
    ''' </summary>
    Public cCustomerID, cInvoiceID, cReservationID As Long
    Dim Type As frmImportedPayements.PaymentImport = frmImportedPayements.PaymentImport.Fortis
    ''' <summary>
    ''' When True, the method list holds only the text "fortis" and OK closes the dialog instead of
    ''' registering. It must be set before the first load, because loadPayments fills the list only
    ''' once.
    ''' </summary>
    Public fortis As Boolean = False
    ''' <summary>
    ''' Clears the matched ids and their text boxes only. The message, account and sum boxes are
    ''' left untouched because DetectPayment reads them afterwards.
    ''' </summary>
    Public Sub NewPayement(ByVal lID As Long)

        cID = lID
        cCustomerID = 0
        txtCustomer.Clear()
        cInvoiceID = 0
        txtInvoice.Clear()
        txtInvoiceSum.Clear()
        cReservationID = 0
        txtReservation.Clear()
        txtCustomerAccount.Clear()
    End Sub

    Private Sub frmCreatePayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If JalveRix.clGlobal.VIRTUAL Then btPreview.Visible = False

        ' The reservation label, text box and button follow the same global setting.
        Label9.Visible = JalveRix.clGlobal.ST1(2)
        txtReservation.Visible = JalveRix.clGlobal.ST1(2)
        btReservation.Visible = JalveRix.clGlobal.ST1(2)
        loadPayments()

    End Sub
    ''' <summary>
    ''' Fills the list only while it is empty, so repeated calls from getMethod add no duplicates
    ''' and the fortis choice is fixed at the first fill.
    ''' </summary>
    Private Sub loadPayments()
        Dim pm As JalveRix.clsLibrary.lstItem
        If cbMethods.Items.Count = 0 Then
            If fortis Then
                cbMethods.Items.Add("fortis")
                cbMethods.SelectedIndex = 0
            Else
                For Each pm In JalveRix.clGlobal.PayMethodes
                    cbMethods.Items.Add(pm)
                Next
                ' With no configured methods nothing is selected, and RegisterPayment then refuses
                ' to register.
                If cbMethods.Items.Count > 0 Then cbMethods.SelectedIndex = 0
            End If

        End If
    End Sub
    ''' <summary>
    ''' Selects the first method whose GetInfo equals the given text. When nothing matches, the
    ''' current selection stays.
    ''' </summary>
    Private Sub getMethod(ByVal laccountDescription As String)
        loadPayments()
        For i As Integer = 0 To cbMethods.Items.Count - 1
            Dim st As JalveRix.clsLibrary.lstItem = cbMethods.Items(i)
            If st.GetInfo = laccountDescription Then cbMethods.SelectedIndex = i : Exit Sub
        Next
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel


    End Sub
    Private Sub btFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btFirst.Click
        ' Row 1 is the first row the navigation buttons select; they never select row 0.
        If VS.Rows.Count > 0 Then VS.Row = 1
    End Sub
    Private Sub ToolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLast.Click
        If VS.Rows.Count > 0 Then VS.Row = VS.Rows.Count - 1
    End Sub
    Private Sub btPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrevious.Click
        If VS.Row > 1 Then VS.Row -= 1
    End Sub
    Private Sub btNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNext.Click
        If VS.Row < VS.Rows.Count - 1 Then VS.Row += 1
    End Sub
    ''' <summary>
    ''' lType chooses how the messages are parsed, Autoregistration registers at once when a
    ''' customer was found, and lHandled disables OK for payments already handled. Any exception is
    ''' passed to Errorhandler.
    ''' </summary>
    Public Sub DetectPayment(ByVal lType As frmImportedPayements.PaymentImport, ByVal Autoregistration As Boolean, Optional ByVal lId As Long = 0, Optional ByVal lHandled As Boolean = False)
        Try
            btOK.Enabled = Not lHandled
            NewPayement(lId)
            ' The payment method is chosen from the account text before any matching starts.
            getMethod(txtAccount.Text)
            Dim mcon As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Mid is 1-based: characters 4-7 of message 1 are the invoice year and 8-13 the
            ' invoice number. For example, "ABC1234567890" gives year "1234" and number "567890",
            ' which CLng turns into 567890.
            If lType = frmImportedPayements.PaymentImport.Cyteren Then

                Dim lMessage As String = txtMessage1.Text
                Dim lYear As String = Mid(lMessage, 4, 4)
                Dim lNumber As String = Mid(lMessage, 8, 6)
                ' Both parts must be numeric before they are converted and placed in the query.
                ' Otherwise nothing is matched and the ids stay 0.
                If IsNumeric(lYear) And IsNumeric(lNumber) Then
                    Dim Rs As New ADODB.Recordset
                    Rs.Open(" SELECT fldinvoiceid,fldcustomerid,fldreservationid from tblinvoice where fldinvoiceyear =" & Int(lYear) & " and fldinvoicenumber = " & CLng(lNumber) & ";", mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' When no invoice has that year and number, all three ids stay 0 and the text
                    ' boxes stay empty.
                    If Not Rs.EOF Then
                        cCustomerID = Rs.Fields("fldcustomerid").Value
                        cReservationID = Rs.Fields("fldreservationid").Value
                        cInvoiceID = Rs.Fields("fldinvoiceid").Value
                    End If
                    Rs.Close()
                    Dim clcom As New JalveRix.clCommon
                    If cCustomerID > 0 Then
                        txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                    End If
                    If cReservationID > 0 Then
                        txtReservation.Text = clcom.getReservationDescription(mcon, cReservationID, False)
                    End If
                    If cInvoiceID > 0 Then
                        txtInvoice.Text = clcom.GetInvoiceDescription(mcon, cInvoiceID, False, 0)
                    End If
                End If

            Else
                Dim clcom As New JalveRix.clCommon
                Dim lMessage As String = txtMessage2.Text.Trim
                Dim Error_ As String = ""
                ' A trimmed message 2 of 14 characters with dashes at indexes 3 and 11, such as
                ' "123-4567890-12", is looked up as a known customer account number.
                If lMessage.Length = 14 AndAlso lMessage.Substring(3, 1) = "-" AndAlso lMessage.Substring(11, 1) = "-" Then
                    Dim cmdAccount As String = " SELECT fldcustomerid from tblcustomeraccountnumbers where fldaccountnumber = '" & lMessage.Replace("\", "\\").Replace("'", "\'") & "';"
                    Dim Rs As New ADODB.Recordset
                    Rs.Open(cmdAccount, mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    If Not Rs.EOF Then
                        cCustomerID = Rs.Fields("fldcustomerid").Value
                    End If
                    Rs.Close()
                    ' The account text is filled even when no customer owns it, so RegisterPayment
                    ' can save it for the customer chosen later.
                    txtCustomerAccount.Text = lMessage
                End If
                ' The IBAN fallback only fills the account box. It never sets a customer.
                If cCustomerID = 0 Then
                    Dim laccount As String = DetectIBAN(txtMessage1.Text)
                    If laccount.Length = 0 Then laccount = DetectIBAN(txtMessage2.Text)
                    If laccount.Length > 0 Then txtCustomerAccount.Text = laccount

                End If


                If cCustomerID > 0 Then
                    txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                End If

                ' Invoices whose detail total exceeds their payments by at most 0.01 are marked
                ' paid first, so the scan below skips them. An invoice with no payment rows gives
                ' a NULL difference in SQL and stays unpaid.
                mcon.Execute("update tblinvoice set fldpayed = 1 where fldpayed = 0 and ((select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) - (select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) <= 0.01) ;")
                Dim RsInvoice As New ADODB.Recordset
                Dim cmd
                ' Candidates are the unpaid invoices. Their sum leaves out comment lines and lines
                ' with product id 0. The list is restricted to the known customer and ordered by
                ' id, so the lowest matching id wins.
                cmd = " SELECT fldinvoiceid, fldinvoiceyear,fldinvoicenumber,fldpayref,fldcustomerid,fldreservationid,(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0) as sum  from tblinvoice where fldpayed = 0 "
                If cCustomerID > 0 Then cmd += " AND fldcustomerid = " & cCustomerID & " "
                cmd += " ORDER BY fldinvoiceid;"
                RsInvoice.Open(cmd, mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Dim lRef_code, custom, sDescr, mescode As String

                While Not RsInvoice.EOF
                    ' Appending "" turns a NULL reference into an empty string.
                    lRef_code = RsInvoice.Fields("fldpayref").Value & ""
                    ' fldpayref is cut to the 14 characters starting at index 3. A value shorter
                    ' than 17 characters (or NULL) is first padded with NUL characters, which no
                    ' message holds, so such an invoice can only match on its "year/number " text.
                    lRef_code = lRef_code.PadRight(17, vbNullChar).Substring(3, 14)
                    ' Drops the characters at indexes 3 and 8 of the cut reference. For example,
                    ' fldpayref "ABC123/4567/89012" is cut to "123/4567/89012", and mescode
                    ' becomes "123456789012".
                    mescode = lRef_code.Substring(0, 3) & lRef_code.Substring(4, 4) & lRef_code.Substring(9, 5)
                    ' The trailing space keeps "1234/5 " from matching inside "1234/56".
                    sDescr = RsInvoice.Fields("fldinvoiceyear").Value & "/" & RsInvoice.Fields("fldinvoicenumber").Value & " "
                    ' Each invoice is tested in this order: full reference, digits-only reference,
                    ' then "year/number ". For each test, message 1 is checked before message 2.
                    If txtMessage1.Text.Contains(lRef_code) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    ElseIf txtMessage2.Text.Contains(lRef_code) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    ElseIf txtMessage1.Text.Contains(mescode) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    ElseIf txtMessage2.Text.Contains(mescode) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    ElseIf txtMessage1.Text.Contains(sDescr) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    ElseIf txtMessage2.Text.Contains(sDescr) Then
                        cInvoiceID = RsInvoice.Fields("fldinvoiceid").Value
                    End If
                    ' cInvoiceID was reset to 0 by NewPayement, so it becomes positive only on a
                    ' match, and the first match ends the scan.
                    If cInvoiceID > 0 Then
                        txtInvoice.Text = sDescr
                        If Not IsDBNull(RsInvoice.Fields("sum").Value) Then
                            txtInvoiceSum.Text = clcom.GetCurformat(RsInvoice.Fields("sum").Value, "", "")
                        End If
                        cReservationID = RsInvoice.Fields("fldreservationid").Value
                        ' The invoice supplies the customer only when none was found through the
                        ' account number.
                        If cCustomerID = 0 Then
                            cCustomerID = RsInvoice.Fields("fldcustomerid").Value
                            txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                        Else
                            ' When the account's customer differs from the invoice's customer, a
                            ' warning is queued, but both ids are kept as found.
                            If cCustomerID <> RsInvoice.Fields("fldcustomerid").Value Then Error_ = "Klant van de factuur komt niet overeen met de klant die gevonden werd via het rekeningnummer!"
                        End If
                        Exit While
                    End If
                    RsInvoice.MoveNext()
                End While
                RsInvoice.Close()

                If cReservationID > 0 Then
                    txtReservation.Text = clcom.getReservationDescription(mcon, cReservationID, False)
                End If
                ' The dialog title comes from the translation table when _ML is set and from the
                ' fixed text otherwise.
                If Error_.Length > 0 Then MessageBox.Show(Error_, IIf(JalveRix.clGlobal._ML, JalveRix.clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            mysql.Close(mcon)
            ' Registration opens its own connection, so it runs after this one is closed. Without
            ' a customer it stays silent because AutoRegistration suppresses the warning.
            If Autoregistration Then RegisterPayment(Autoregistration)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Looks for an account only when the message contains "BIC ". It checks BE, NL, DK, DE, FR and
    ''' LU in that order and uses the first code found anywhere, not the earliest position. For "PAY
    ''' NL12ABCD BIC XYZ", BE is absent, NL is at 4 and "BIC " at 13, so Substring(4, 9) trimmed
    ''' returns "NL12ABCD".
    ''' </summary>
    Private Function DetectIBAN(ByVal lMessage As String) As String
        Dim laccount As String = ""
        If lMessage.Contains("BIC ") Then

            Dim IendIban As Integer = lMessage.IndexOf("BE")
            If IendIban < 0 Then IendIban = lMessage.IndexOf("NL")
            If IendIban < 0 Then IendIban = lMessage.IndexOf("DK")
            If IendIban < 0 Then IendIban = lMessage.IndexOf("DE")
            If IendIban < 0 Then IendIban = lMessage.IndexOf("FR")
            If IendIban < 0 Then IendIban = lMessage.IndexOf("LU")

            If IendIban >= 0 Then
                Dim IstartBIC As Integer = lMessage.IndexOf("BIC ")
                ' When the found code lies after "BIC ", an empty string is returned.
                If IendIban < IstartBIC Then laccount = lMessage.Substring(IendIban, IstartBIC - IendIban).Trim()
            End If
        End If
        Return laccount
    End Function
    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            ' Invoice and reservation are cleared first because they may belong to the previously
            ' chosen customer.
            cInvoiceID = 0
            txtInvoice.Clear()
            txtInvoiceSum.Clear()
            cReservationID = 0
            txtReservation.Clear()

            Dim clcom As New JalveRix.clCommon
            Me.TopMost = False
            cCustomerID = clcom.GetCustomerID(JalveRix.clGlobal.enCustomerType.Common, "")
            Me.TopMost = False
            If cCustomerID = 0 Then
                txtCustomer.Clear()
            Else
                Dim mcon As ADODB.Connection = mysql.open("", "", "", "", True)
                txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                mysql.Close(mcon)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub btInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btInvoice.Click
        Try
            Dim clcom As New JalveRix.clCommon
            Dim clproc As New ZenneRo.Procedures

            Me.TopMost = False
            ' The invoice picker is limited by the current customer and reservation.
            cInvoiceID = clproc.SelectInvoice(cCustomerID, cReservationID)
            ' TopMost is restored after the picker dialog closes.
            Me.TopMost = True
            If cInvoiceID > 0 Then
                Dim mcon As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim cmd = " SELECT  fldinvoiceid,fldinvoiceyear,fldinvoicenumber,(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0) as sum,tblinvoice.fldcustomerid,tblinvoice.fldreservationid from tblinvoice where fldinvoiceid = " & cInvoiceID & ";"
                Dim Rs As New ADODB.Recordset
                Rs.Open(cmd, mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not Rs.EOF Then
                    txtInvoice.Text = Rs.Fields("fldinvoiceyear").Value & "/" & Rs.Fields("fldinvoicenumber").Value
                    txtInvoiceSum.Text = clcom.GetCurformat(Rs.Fields("sum").Value, "", "")
                    ' The invoice supplies the customer and reservation only where they are still
                    ' unknown, so manual choices are not overwritten.
                    If cCustomerID = 0 Then
                        cCustomerID = Rs.Fields("fldcustomerid").Value
                        txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                    End If
                    If cReservationID = 0 Then
                        cReservationID = Rs.Fields("fldreservationid").Value
                        txtReservation.Text = clcom.getReservationDescription(mcon, cReservationID, False)
                    End If
                End If
                Rs.Close()

                mysql.Close(mcon)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            Dim clcom As New JalveRix.clCommon


            ' The reservation picker is limited by the current customer. The invoice is not
            ' cleared here.
            cReservationID = clcom.SelectReservation(cCustomerID, 0)
            If cReservationID = 0 Then
                txtReservation.Clear()
            Else
                Dim mcon As ADODB.Connection = mysql.open("", "", "", "", True)
                txtReservation.Text = clcom.getReservationDescription(mcon, cReservationID, False)
                ' When no customer is known yet, it is derived from the chosen reservation.
                If cCustomerID = 0 Then
                    cCustomerID = clcom.CustomerFromReservation(mcon, cReservationID)
                    txtCustomer.Text = clcom.GetCustomerName(mcon, cCustomerID)
                End If
                mysql.Close(mcon)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Requires a customer and a selected method. Otherwise nothing is written and, unless
    ''' auto-registering, a warning is shown.
    ''' </summary>
    Private Sub RegisterPayment(Optional ByVal AutoRegistration As Boolean = False)
        Try
            If cCustomerID <> 0 And cbMethods.SelectedIndex > -1 Then

                Dim SqlInsert = " insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values"
                SqlInsert &= "(0"
                SqlInsert &= "," & cInvoiceID
                ' txtSUM is converted with the current culture, and Str always writes "." as the
                ' decimal separator with a leading space for positive values. For example, 12,5
                ' entered under a comma culture becomes " 12.5", which Trim turns into "12.5".
                Dim lbetaling As Double = txtSUM.Text
                SqlInsert &= "," & Trim(Str(lbetaling))
                Dim lomschrijving = txtID.Text
                ' The stored info text is txtID, plus the reservation description on a new line
                ' when one is shown.
                If txtReservation.Text.Length > 0 Then lomschrijving &= vbCrLf & "Res : " & txtReservation.Text
                SqlInsert &= ",'" & lomschrijving.Replace("\", "\\").Replace("'", "\'") & "'"
                SqlInsert &= "," & CType(cbMethods.SelectedItem, JalveRix.clsLibrary.lstItem).GetID()
                ' The payment date is taken by subquery from the import row, so it is the bank
                ' transaction date and not the time of registration.
                SqlInsert &= ",(SELECT fldtransactiondate from tblimportpayment WHERE fldid = " & cID & ")"
                SqlInsert &= "," & JalveRix.clGlobal.CurrentUser
                SqlInsert &= "," & JalveRix.clGlobal.intTerminal
                SqlInsert &= "," & cCustomerID
                SqlInsert &= "," & cReservationID
                SqlInsert &= ",0)"
                Dim mcon As ADODB.Connection = mysql.open("", "", "", "", True)
                mcon.Execute(SqlInsert)
                ' A payment document is sent only when the payment is linked to a reservation.
                If cReservationID > 0 Then
                    JalveRix.clGlobal.Mainform.SendPaymentDocument(mcon, cReservationID, cInvoiceID)
                End If

                ' The account is saved only when it is not already listed for the customer. Its
                ' index is the customer's highest fldindex plus one, or 1 when the customer has
                ' none.
                If txtCustomerAccount.Text.Length > 0 And ckhSaveAccount.Checked Then
                    Dim laccountdetected = False
                    Dim RsAccount As New ADODB.Recordset
                    RsAccount.Open("SELECT fldcustomerid,fldindex,fldaccountnumber from tblcustomeraccountnumbers where fldcustomerid = " & cCustomerID & " ORDER BY fldindex;", mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    While Not RsAccount.EOF
                        If txtCustomerAccount.Text = RsAccount.Fields("fldaccountnumber").Value Then laccountdetected = True : Exit While
                        RsAccount.MoveNext()
                    End While
                    RsAccount.Close()
                    If laccountdetected = False Then
                        Dim nextindex As Integer = 0
                        Dim Rsaccountnumber As New ADODB.Recordset
                        Rsaccountnumber.Open(" SELECT MAX(fldindex)as tmpindex  from tblcustomeraccountnumbers where fldcustomerid = " & cCustomerID & " ;", mcon, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not IsDBNull(Rsaccountnumber.Fields("tmpindex").Value) Then nextindex = Rsaccountnumber.Fields("tmpindex").Value
                        Rsaccountnumber.Close()
                        nextindex += 1
                        mcon.Execute(" insert into tblcustomeraccountnumbers (fldcustomerid,fldindex,fldaccountnumber,fldextrainfo)values(" & cCustomerID & "," & nextindex & ",'" & txtCustomerAccount.Text.Replace("\", "\\").Replace("'", "\'") & "','');")
                    End If
                End If
                ' The grid row and the import row are both marked checked. OK is then disabled so
                ' the same payment is not inserted twice from this form.
                VS(VS.Row, "checked") = True
                mcon.Execute(" update tblimportpayment set fldchecked = 1 WHERE fldid = " & cID & ";")
                btOK.Enabled = False
                mysql.Close(mcon)
            Else
                If Not AutoRegistration Then MessageBox.Show("Er is geen klant/leverancier gekend voor deze betaling!", IIf(JalveRix.clGlobal._ML, JalveRix.clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' In fortis mode OK only returns DialogResult.OK to the caller and writes nothing.
        If fortis Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            RegisterPayment(False)
        End If

    End Sub

    Private Sub cbMethods_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMethods.DropDown
        Dim clcom As New JalveRix.clCommon


        ' The method list is handed to clcom.GetCombo each time it drops down.
        clcom.GetCombo(sender, 0, 0)


    End Sub


End Class
