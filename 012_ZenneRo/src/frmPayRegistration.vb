' Records a customer payment from a dialog in one of three ways, chosen by the active tab:
' register a new amount, link an existing payment that has no invoice yet to an invoice and
' reservation, or settle an amount out of the reservation's guarantees. The caller hands Init an
' open connection; Init resolves the customer and reservation, fills the grids and combo boxes,
' and proposes an amount. Picking an invoice re-proposes the amount through SetUnpayed. btOK opens
' its own connection, acts on the selected tab using cCustomerid and cReservationId, and returns
' DialogResult.OK on success.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Public Class frmPayRegistration
    ''' <summary>
    ''' Customer the payment is booked for. Init and btCustomer_Click set it; btOK refuses to book
    ''' anything while it is 0.
    ''' </summary>
    Public cCustomerid As Long = 0
    ''' <summary>
    ''' Reservation the payment is linked to; 0 means none. It decides the row colours in vsPay and
    ''' is written into every payment and guarantee row btOK creates.
    ''' </summary>
    Public cReservationId As Long = 0

    ''' <summary>
    ''' Shared helper used to open and close the short-lived connections in SetUnpayed and the
    ''' button handlers, and to report every caught error.
    ''' </summary>
    Dim mysql As New clMySQL

    ''' <summary>
    ''' Replaces the designer captions with translated texts only when _ML is set; otherwise the
    ''' designer texts stay as they are.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(2001)
                GroupBox1.Text = _TL(2002)

                Label1.Text = _TL(2003)
                Label2.Text = _TL(2004)
                Label3.Text = _TL(2005)

                tbRegistration.Text = _TL(2006)
                Label4.Text = _TL(2007)
                Label6.Text = _TL(2008)
                Label7.Text = _TL(2009)
                Label8.Text = _TL(2010)

                tbPayment.Text = _TL(2011)
                vsPay.Cols("sum").Caption = _TL(2012)
                vsPay.Cols("date").Caption = _TL(2013)
                vsPay.Cols("method").Caption = _TL(2014)
                vsPay.Cols("info").Caption = _TL(2015)

                tbGuarantee.Text = _TL(2016)
                Label9.Text = _TL(2017)
                vsGuarantee.Cols("sum").Caption = _TL(2018)
                vsGuarantee.Cols("method").Caption = _TL(2019)
                Label10.Text = _TL(2020)
                Label12.Text = _TL(2021)

                btOK.Text = _TL(2022)
                btCancel.Text = _TL(2023)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' dbconn must already be open and stays the caller's: Init reads through it but never closes
    ''' it. Arguments passed as non-zero take priority over the values read from the invoice.
    ''' </summary>
    Public Sub Init(dbconn As ADODB.Connection, Optional lInvoiceid As Long = 0, Optional lCustomerid As Long = 0, Optional lReservationid As Long = 0, Optional lamount As Double = 0)
        Dim sSQL As String = ""

        Dim cs_customer As C1.Win.C1FlexGrid.CellStyle
        Dim cs_reservation As C1.Win.C1FlexGrid.CellStyle

        Try
            ' Row styles for vsPay: blue marks payments of the customer that belong to no
            ' reservation or to another one, and black marks payments of the current reservation.
            cs_customer = vsPay.Styles.Add("customer")
            vsPay.Styles("customer").ForeColor = Color.Blue
            cs_reservation = vsPay.Styles.Add("reservation")
            vsPay.Styles("reservation").ForeColor = Color.Black

            cCustomerid = lCustomerid
            cReservationId = lReservationid
            ' With an invoice id, the invoice supplies the reservation and customer when the
            ' caller passed 0 for them, and the invoice combo is locked to that single invoice.
            If lInvoiceid > 0 Then
                Dim rsTmp As New ADODB.Recordset
                Dim lResid As Long = 0
                Dim lCustid As Long = 0


                sSQL = " SELECT fldinvoiceyear,fldinvoicenumber,fldreservationid,fldcustomerid from tblinvoice where fldinvoiceid = " & lInvoiceid & ";"
                rsTmp.Open(sSQL, dbconn, 0, 1)
                If Not rsTmp.EOF Then
                    cbInvoice.Items.Add(New lstItem(lInvoiceid, rsTmp.Fields("fldinvoiceyear").Value & "/ " & rsTmp.Fields("fldinvoicenumber").Value, "", 0))
                    ' Setting the index raises SelectedIndexChanged, so SetUnpayed already fills
                    ' txtRegistration here. A reservation balance or lamount further down can
                    ' still overwrite it.
                    cbInvoice.SelectedIndex = 0
                    cbInvoice.DropDownStyle = ComboBoxStyle.DropDownList

                    lResid = rsTmp.Fields("fldreservationid").Value
                    lCustid = rsTmp.Fields("fldcustomerid").Value
                End If
                rsTmp.Close()

                If lReservationid = 0 Then
                    cReservationId = lResid
                End If

                If lCustomerid = 0 Then
                    cCustomerid = lCustid
                End If

            End If

            If cCustomerid > 0 Then
                Dim rsUnpayed As New ADODB.Recordset
                Dim i As Integer

                ' Uses the name of the contact with fldindex 0 as the customer's display name.
                sSQL = " SELECT concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1) AS name FROM tblcustomercontacts where tblcustomercontacts.fldcustomerid = " & cCustomerid & " AND tblcustomercontacts.fldindex = 0;"
                rsUnpayed.Open(sSQL, dbconn, 0, 1)
                If Not rsUnpayed.EOF Then
                    txtcustomer.Text = rsUnpayed.Fields("name").Value
                End If
                rsUnpayed.Close()

                ' Payments of this customer whose fldinvoiceid is 0, meaning not yet tied to any
                ' invoice; these are the rows the payment tab can link.
                sSQL = " SELECT fldid, fldsum,fldinfo,flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod) as method,fldreservationid from tblinvoicepayment where fldcustomerid = " & cCustomerid & " and fldinvoiceid = 0;"
                rsUnpayed = New ADODB.Recordset
                rsUnpayed.Open(sSQL, dbconn, 0, 1)
                If rsUnpayed.RecordCount > 0 Then
                    tbPayment.Visible = True
                    vsPay.Redraw = False
                    ' Row 0 is the grid's header, so data rows start at index 1.
                    vsPay.Rows.Count = rsUnpayed.RecordCount + 1
                    i = 1
                    Do While Not rsUnpayed.EOF
                        vsPay(i, "sum") = rsUnpayed.Fields("fldsum").Value
                        ' If the stored date can't be placed in the cell, the current time is
                        ' shown instead, so one bad date doesn't stop the grid from loading.
                        Try
                            vsPay(i, "date") = rsUnpayed.Fields("flddatetime").Value
                        Catch ex As Exception
                            vsPay(i, "date") = Now
                        End Try
                        vsPay(i, "method") = rsUnpayed.Fields("method").Value
                        vsPay(i, "info") = rsUnpayed.Fields("fldinfo").Value
                        ' The payment's fldid is kept on the row; btOK_Click reads it back to know
                        ' which payment to link.
                        vsPay.Rows(i).UserData = rsUnpayed.Fields("fldid").Value


                        If Not IsDBNull(rsUnpayed.Fields("fldreservationid").Value) Then
                            If rsUnpayed.Fields("fldreservationid").Value = cReservationId Then
                                vsPay.Rows(i).Style = vsPay.Styles.Item("reservation")
                            Else
                                vsPay.Rows(i).Style = vsPay.Styles.Item("customer")
                            End If
                        Else
                            ' A NULL reservation id is normalised to 0 in the table, and such a
                            ' row is drawn in the reservation (black) style.
                            sSQL = "update tblinvoicepayment set fldreservationid = 0 where fldreservationid is null;"
                            dbconn.Execute(sSQL)

                            vsPay.Rows(i).Style = vsPay.Styles.Item("reservation")
                        End If

                        i += 1
                        rsUnpayed.MoveNext()
                    Loop
                    vsPay.Redraw = True
                    C1DockingTab1.TabPages("tbPayment").Show()

                Else
                    tbPayment.TabVisible = False

                End If

                rsUnpayed.Close()
            Else
                ' With no customer known, the button to pick one is shown; btOK refuses to book
                ' until one is chosen.
                btCustomer.Visible = True
            End If

            If cReservationId > 0 Then
                Dim rsTmp As New ADODB.Recordset
                sSQL = " SELECT fldyear,fldresnr from tblreservation where fldreservationid = " & cReservationId.ToString & ";"
                rsTmp.Open(sSQL, dbconn, 0, 1)
                If Not rsTmp.EOF Then
                    txtReservation.Text = rsTmp.Fields("fldyear").Value & ", " & rsTmp.Fields("fldresnr").Value
                End If
                rsTmp.Close()

                rsTmp = New ADODB.Recordset
                ' Open balance of the reservation: product lines minus payments not yet on an
                ' invoice. Example: 2 × 3 nights × 50 = 300, less 100 paid, gives 200. If no such
                ' payments exist, the second SUM is NULL, the whole result is NULL, and the field
                ' is left unchanged.
                sSQL = " SELECT (select sum(fldqty*fldnights*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = " & cReservationId & ")-(select sum(fldsum) from tblinvoicepayment where fldreservationid = " & cReservationId & " AND fldinvoiceid = 0);"
                rsTmp.Open(sSQL, dbconn, 0, 1)
                If Not rsTmp.EOF Then
                    If Not IsDBNull(rsTmp.Fields(0).Value) Then
                        Dim oCom As New clCommon
                        txtRegistration.Text = oCom.GetCurformat(CDbl(rsTmp.Fields(0).Value), "", "")
                    End If
                End If
                rsTmp.Close()

                ' Without a given invoice, a blank item with id 0 comes first and is selected, so
                ' by default the payment is booked without an invoice. The reservation's invoices
                ' follow it for the user to pick from.
                If lInvoiceid = 0 Then
                    cbInvoice.Items.Add(New lstItem(0, "", "", 0))

                    sSQL = "select fldinvoiceid,fldinvoiceyear,fldinvoicenumber from tblinvoice where fldreservationid = " & lReservationid & ";"
                    Dim rsInvoice As New ADODB.Recordset
                    rsInvoice.Open(sSQL, dbconn, 0, 1)
                    Do While Not rsInvoice.EOF
                        cbInvoice.Items.Add(New lstItem(rsInvoice.Fields("fldinvoiceid").Value, rsInvoice.Fields("fldinvoiceyear").Value & "/ " & rsInvoice.Fields("fldinvoicenumber").Value, "", 0))
                        rsInvoice.MoveNext()
                    Loop
                    rsInvoice.Close()
                    ' This selection raises SelectedIndexChanged and so calls SetUnpayed(0). That
                    ' call only changes the amount if tblinvoice returns a row for id 0.
                    cbInvoice.SelectedIndex = 0
                    cbInvoice.DropDownStyle = ComboBoxStyle.DropDownList
                End If

            End If

            DateTimePicker1.Value = Now.Date

            For Each val As lstItem In PayMethodes
                cbMethod.Items.Add(val)
            Next
            ' Preselects the first payment method only when ST1(26) is set; otherwise btOK_Click
            ' falls back to the first method itself.
            If ST1(26) Then
                If cbMethod.Items.Count > 0 Then
                    cbMethod.SelectedIndex = 0
                End If
            End If


            ' Only administrators see the user combo, which lets them book a payment under another
            ' user. It starts on the current user.
            If CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Then
                Label14.Visible = True
                cbuser.Visible = True

                sSQL = "select flduserid, fldusername from tblusers where flddeleted = 0 order by fldusername;"
                Dim rsUser As New ADODB.Recordset
                rsUser.Open(sSQL, dbconn, 0, 1)
                Do While Not rsUser.EOF
                    cbuser.Items.Add(New lstItem(rsUser.Fields("flduserid").Value, rsUser.Fields("fldusername").Value, "", 0))
                    If rsUser.Fields("flduserid").Value = CurrentUser Then
                        cbuser.SelectedIndex = cbuser.Items.Count - 1
                    End If
                    rsUser.MoveNext()
                Loop
                rsUser.Close()
            End If


            ' An explicit amount from the caller wins over every amount proposed above, because it
            ' is written last.
            If Not lamount = 0 Then
                Dim oCom As New clCommon
                txtRegistration.Text = oCom.GetCurformat(lamount, "", "")
            End If


            ' The guarantee tab needs a reservation, ST1(135) and a non-zero ST2(152). btOK also
            ' writes ST2(152) as the product id of the guarantee rows it adds.
            If cReservationId > 0 And ST2(152) > 0 And ST1(135) Then
                tbGuarantee.TabVisible = True

                Dim amount As Double = 0
                Dim rsGuarantee As New ADODB.Recordset

                ' One row per payment method: the summed qty × price of the reservation's
                ' guarantees, ordered by the method's fldsort. Column 1 holds the total and column
                ' 2 an lstItem carrying the method id.
                sSQL = "select sum(fldqty*fldprice)as total ,fldmethod,tblguarantees.fldpayid from tblguarantees left join tblpaymethods on tblguarantees.fldpayid = tblpaymethods.fldpayid where fldreservationid = " & cReservationId & " group by tblguarantees.fldpayid order by tblpaymethods.fldsort;"
                rsGuarantee.Open(sSQL, dbconn, 0, 1)
                vsGuarantee.Redraw = False
                vsGuarantee.Rows.Count = rsGuarantee.RecordCount + 1
                Dim i As Integer = 1
                Do While Not rsGuarantee.EOF
                    vsGuarantee(i, 1) = rsGuarantee.Fields("total").Value
                    vsGuarantee(i, 2) = New lstItem(rsGuarantee.Fields("fldpayid").Value, rsGuarantee.Fields("fldmethod").Value, "", 0)

                    ' The sum across all methods is shown in txtTotalGuarantee; btOK compares the
                    ' requested amount against it.
                    amount += rsGuarantee.Fields("total").Value
                    i += 1
                    rsGuarantee.MoveNext()
                Loop
                rsGuarantee.Close()
                vsGuarantee.Redraw = True

                Dim oCom As New clCommon
                Me.txtTotalGuarantee.Text = oCom.GetCurformat(amount, "", "")
            Else
                tbGuarantee.TabVisible = False
            End If

        Catch ex As Exception
            ' The SQL that was running is passed along, so the report shows which query failed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSQL, 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Proposes the open amount of one invoice: detail total minus its payments. Example: 500 − 200
    ''' = 300. With no payments the subtraction is NULL, so the full total of 500 is shown. Nothing
    ''' changes when both values are NULL or no row comes back.
    ''' </summary>
    Private Sub SetUnpayed(linvoiceid As Long)
        Dim sSQL As String = ""
        Try
            ' Opens its own connection, because it runs from a combo event where Init's connection
            ' isn't available. It closes that connection before returning.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            sSQL = " SELECT fldinvoiceid," & _
                "((select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)-(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid))as unpayed," & _
                "(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid)as total " & _
                "from tblinvoice where fldinvoiceid = " & linvoiceid & ";"
            Dim rsTmp As New ADODB.Recordset
            rsTmp.Open(sSQL, dbconn, 0, 1)
            If Not rsTmp.EOF Then
                Dim oCom As New clCommon
                If Not IsDBNull(rsTmp.Fields("unpayed").Value) Then
                    txtRegistration.Text = oCom.GetCurformat(CDbl(rsTmp.Fields("unpayed").Value), "", "")
                ElseIf Not IsDBNull(rsTmp.Fields("total").Value) Then
                    txtRegistration.Text = oCom.GetCurformat(CDbl(rsTmp.Fields("total").Value), "", "")
                End If
            End If
            rsTmp.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSQL, 0, False, False)
        End Try
    End Sub


    Private Sub frmPayRegistration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        translate()

        ' ST1(2) controls whether the reservation field is shown and whether the payment-tab
        ' tooltip adds the lines explaining the row colours.
        Me.Label3.Visible = ST1(2)
        Me.txtReservation.Visible = ST1(2)

        If ST1(2) Then
            tbPayment.ToolTipText = IIf(_ML, _TL(2026), "Betalingen die gekoppeld zijn aan de kant.") & vbLf & IIf(_ML, _TL(2027), "(Nog niet gekoppeld aan een factuur)")
            tbPayment.ToolTipText += vbLf & IIf(_ML, _TL(2028), "Deze betalgen worden aan een factuur en/of reservering gekoppeld.")
            tbPayment.ToolTipText += vbLf & IIf(_ML, _TL(2029), "Registratie met zwarte kleur zijn betalingen die gekoppeld zijn aan de reserering.")
            tbPayment.ToolTipText += vbLf & IIf(_ML, _TL(2030), "Registratie met blauwe kleur zijn betalingen die niet gekoppeld zijn aan een reservering")
            tbPayment.ToolTipText += vbLf & IIf(_ML, _TL(2031), "of die gekoppeld zijn aan een andere reservering.")
        Else
            tbPayment.ToolTipText = IIf(_ML, _TL(2026), "Betalingen die gekoppeld zijn aan de kant.") & vbLf & IIf(_ML, _TL(2027), "(Nog niet gekoppeld aan een factuur)")
        End If

        ' Only administrators, managers, or any user when ST1(282) is set may change the payment
        ' date. For everyone else the picker keeps the date Init set, today.
        If CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Or CurrentUserFunction = clGlobal.UserFunction.uf_Manager Or ST1(282) Then
            DateTimePicker1.Enabled = True
        Else
            DateTimePicker1.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Lets the user choose a customer when Init had none. A result of 0 or less leaves the current
    ''' customer as it was. The unlinked-payments grid isn't reloaded for the new customer.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            Dim oCom As New clCommon
            Dim lTmp As Long = oCom.GetCustomerID(clGlobal.enCustomerType.Common, "")
            If lTmp > 0 Then
                cCustomerid = lTmp
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                txtcustomer.Text = oCom.GetCustomerName(dbconn, lTmp)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub cbInvoice_DropDown(sender As Object, e As EventArgs) Handles cbInvoice.DropDown

    End Sub

    ''' <summary>
    ''' Each invoice choice recomputes the proposed amount; the blank item calls SetUnpayed with id
    ''' 0.
    ''' </summary>
    Private Sub cbInvoice_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbInvoice.SelectedIndexChanged
        Dim oItem As lstItem = cbInvoice.SelectedItem
        If Not IsNothing(oItem) Then
            Dim lInvoiceid As Long = oItem.GetID
            SetUnpayed(lInvoiceid)
        End If
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The connection is opened outside the Try, and the Catch swallows errors, so the Close at the
    ''' end runs on both success and failure.
    ''' </summary>
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Dim sSQL As String = ""
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            Dim oCom As New clCommon
            If cCustomerid > 0 Then
                Dim lInvoiceid As Long = 0
                Dim oItem As lstItem = cbInvoice.SelectedItem
                If Not IsNothing(oItem) Then
                    lInvoiceid = oItem.GetID()
                End If

                ' The selected tab decides the action; the final Else branch handles the guarantee
                ' tab.
                If tbRegistration.IsSelected Then
                    ' A non-numeric amount does nothing and leaves the dialog open. The text is
                    ' converted to Double using the current culture.
                    If IsNumeric(txtRegistration.Text) Then
                        Dim dRegistration As Double = txtRegistration.Text
                        If cbMethod.SelectedIndex = -1 Then
                            If cbMethod.Items.Count > 0 Then
                                cbMethod.SelectedIndex = 0
                            End If
                        End If

                        Dim oMethode As lstItem = cbMethod.SelectedItem
                        Dim lUserid As Long = CurrentUser
                        If CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Then
                            Dim oUser As lstItem = cbuser.SelectedItem
                            lUserid = oUser.GetID
                        End If

                        ' When the picked date is today, the current time of day is kept; any
                        ' other date is taken from the picker.
                        Dim dDate As Date = Now
                        If Not dDate.Date = DateTimePicker1.Value Then
                            dDate = DateTimePicker1.Value
                        End If
                        oCom.RegisterPayment(dbconn, lInvoiceid, dRegistration, txtInfo.Text, cCustomerid, cReservationId, oMethode.GetID, dDate, lUserid)
                        Me.DialogResult = Windows.Forms.DialogResult.OK


                        ' And binds tighter than Or, so this reads (ST1(207) And method id 1) Or
                        ' ST1(215). The ticket uses the last insert id on dbconn, the connection
                        ' just passed to RegisterPayment.
                        If ST1(207) And oMethode.GetID = 1 Or ST1(215) Then
                            Dim oPrint As New clPrintPreview
                            Dim lInsertid As Long = mysql.GetInsertID(dbconn, "")
                            oPrint.TicketPayment(lInsertid)
                        End If
                    End If

                ElseIf tbPayment.IsSelected Then
                    If vsPay.Row > 0 Then
                        ' The payment's fldid, stored on the row by Init.
                        Dim lpaymentid As Long = vsPay.Rows(vsPay.Row).UserData
                        If lpaymentid > 0 Then
                            'update payement
                            sSQL = "update tblinvoicepayment set fldinvoiceid = " & lInvoiceid & ",fldreservationid = " & cReservationId & " WHERE fldid = " & lpaymentid & ";"

                            ' With the blank invoice item, lInvoiceid is 0, so the payment gets
                            ' the reservation but stays without an invoice.
                            dbconn.Execute(sSQL)

                            oCom.ToCustomerAccount(dbconn, lInvoiceid)

                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        End If
                    End If

                Else
                    ' Guarantee tab: a non-numeric amount does nothing. An amount above the
                    ' guarantee total only shows a warning.
                    If IsNumeric(Me.txtViaguarantee.Text) Then
                        Dim dTotal As Double = txtViaguarantee.Text
                        Dim dGuarantee As Double = txtTotalGuarantee.Text
                        If dTotal <= dGuarantee Then
                            ' Takes the amount from the method totals in grid order until it is
                            ' covered. Example: totals 150 and 100 with 200 requested books 150
                            ' from the first method and 50 from the second, then stops.
                            For i As Integer = 1 To vsGuarantee.Rows.Count - 1
                                Dim bs As Double = vsGuarantee(i, 1)
                                If bs <= 0 Then Continue For
                                If bs <= dTotal Then
                                    ' Each part is booked as a payment in the guarantee's method
                                    ' with user -1. A guarantee row with qty -1 then lowers that
                                    ' method's SUM(qty × price) by the same amount.
                                    oCom.RegisterPayment(dbconn, lInvoiceid, bs, "Betaling via waarborg", cCustomerid, cReservationId, CType(vsGuarantee(i, 2), lstItem).GetID, Now, -1)

                                    sSQL = " insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated,fldpayid,fldfreetext,flddatetime,flduserid)values(0," & _
                                    cReservationId & "," & ST2(152) & ",-1," & Str(bs) & ",0,0," & CType(vsGuarantee(i, 2), lstItem).GetID & ",'Betaling via waarborg',now()," & CurrentUser & ");"
                                    dbconn.Execute(sSQL)

                                    dTotal -= bs
                                Else
                                    ' The last method only has to cover what is left, so it books
                                    ' dTotal rather than its whole total.
                                    oCom.RegisterPayment(dbconn, lInvoiceid, dTotal, "Betaling via waarborg", cCustomerid, cReservationId, CType(vsGuarantee(i, 2), lstItem).GetID, Now, -1)
                                    sSQL = " insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated,fldpayid,fldfreetext,flddatetime,flduserid)values(0," & _
                                    cReservationId & "," & ST2(152) & ",-1," & Str(dTotal) & ",0,0," & CType(vsGuarantee(i, 2), lstItem).GetID & ",'Betaling via waarborg',now()," & CurrentUser & ");"
                                    dbconn.Execute(sSQL)

                                    dTotal = 0
                                End If

                                If dTotal <= 0 Then
                                    Exit For
                                End If
                            Next

                            Me.DialogResult = Windows.Forms.DialogResult.OK
                        Else
                            MessageBox.Show(IIf(_ML, _TL(2024), "Het bedrag van de waarborgen is kleiner dan het bedrag van de betaling."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    End If

                End If

            Else
                MessageBox.Show(IIf(_ML, _TL(2025), "Er is geen klant gekend!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

        ' Runs after both success and a handled error, so the connection opened at the start is
        ' always released.
        mysql.Close(dbconn)
    End Sub
End Class
