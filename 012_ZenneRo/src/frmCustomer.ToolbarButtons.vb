' Saves the customer form's extra fields and runs its toolbar buttons. On save, the code sends a
' series of SQL statements over one ADODB connection. It marks an originating mail as handled,
' updates the customer and main-contact rows, and replaces account numbers and linked criteria by
' deleting and then re-inserting them. Most button handlers act only when
' Customer1.CurrentCustomer is greater than zero. They open a short-lived connection so a dialog
' or child form can load its data, close it, and then show that form either modally or as an MDI
' child. Failures go to mysql.Errorhandler, after any still-open connection that the handler
' tracks has been closed.
Imports C1.Win.C1FlexGrid

Imports JalveRix.clsForms
Imports JalveRix

Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs when Customer1 raises CustomerSaved, so the core customer record is already stored. The
    ''' statements run one at a time on the same connection. If one throws, the statements before it
    ''' stay applied and the rest are skipped.
    ''' </summary>
    Private Sub Customer1_CustomerSaved(sender As Object, e As EventArgs) Handles Customer1.CustomerSaved

        ' Declared outside the Try so the Catch can pass the last statement built to the error
        ' handler.
        Dim cSql As String = ""
        ' Starts as Nothing so the Catch can test it before closing.
        Dim mycon As ADODB.Connection = Nothing

        Try
            mycon = mysql.open("", "", "", "", True)

            'if created from mail, save
            If cMailID > 0 Then
                ' A positive cMailID means the customer was opened from a mail. The mail is linked
                ' to Customer1.CurrentCustomer and stamped with the current user and time.
                cSql = " update tblmails set fldhandled = 1," & _
                                "fldhandledby = " & clGlobal.CurrentUser & "," & _
                                "fldhandleddatetime = now()," & _
                                "fldcustomerid = " & Customer1.CurrentCustomer & _
                                " where fldmailid = " & cMailID & ";"
                mycon.Execute(cSql)
                ' Cleared so a later save from the same form does not update the same mail again.
                cMailID = 0
            End If



            ' The sender is taken as the customer id, and every WHERE clause below uses this
            ' value.
            CurrentCustomer = sender
            cSql = " update tblcustomerids "
            ' Backslashes are doubled before quotes get a backslash prefix, because the reverse
            ' order would double the new escape characters as well. For example, O'Brien\ becomes
            ' O\'Brien\\.
            cSql += " set tblcustomerids.fldphone2 = '" & Me.txtPhone2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldfax1 = '" & Me.txtfax1.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldfax2 = '" & Me.txtfax2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldmobile2 = '" & Me.txtMobile2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldemail2 = '" & Me.txtemail2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldemail3 = '" & Me.txtemail3.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldtva = '" & Me.txttva.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            ' After escaping, dashes, dots and spaces are removed, so "12-34 56.7" is stored as
            ' 1234567.
            cSql += ",tblcustomerids.fldcarid3 = '" & Me.txtcarid3.Text.Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(".", "").Replace(" ", "") & "'"
            cSql += ",tblcustomerids.fldurl = '" & Me.txtURL.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldsector = '" & Me.txtSector.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldinvoicemail = '" & Me.txtinvoicemail.Text.Replace("\", "\\").Replace("'", "\'") & "'"

            ' Each checkbox maps to the integer 1 or 0 in the statement.
            If chkWarning.Checked Then
                cSql += ",tblcustomerids.fldrefused = 1"
            Else
                cSql += ",tblcustomerids.fldrefused = 0"
            End If

            If chkcontractant.Checked = True Then
                cSql += ",tblcustomerids.fldcontractant = 1"
            Else
                cSql += ",tblcustomerids.fldcontractant = 0"
            End If

            ' A blank damage value becomes "0" so the CDec below does not throw. This also changes
            ' the visible textbox.
            If txtdamagevalue.Text = "" Then txtdamagevalue.Text = "0"

            cSql += ",tblcustomerids.fldextra1 = '" & txtExtra1.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldextra2 = '" & txtExtra2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldupdate = now()"
            cSql += ",tblcustomerids.flduserid = " & clGlobal.CurrentUser

            cSql += ",tblcustomerids.fldcreditcard = '" & Me.txtCreditCard.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldccnameoncard ='" & Me.txtccNameOnCard.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldccnumber = '" & Me.txtccNumber.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldccsecurity = '" & Me.txtccSecurity.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",tblcustomerids.fldccvalidtill = '" & Me.txtccValidTill.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            ' CDec parses the text with the current culture, and Str writes it with a period and a
            ' leading space. With a comma culture, "12,5" becomes " 12.5".
            cSql += ",tblcustomerids.fldavalue = " & Str(CDec(Me.txtdamagevalue.Text)) & " "

            Dim hpr As Double = 0
            ' When the control holds DBNull, hpr stays 0.
            If Not (IsDBNull(txthourPrice.Value)) Then hpr = txthourPrice.Value

            ' The stored hour price is whatever CM.SavePrice returns for hpr and the byte from
            ' ST2(190). If that setting cannot be converted to a byte, CByte throws and control
            ' moves to the Catch.
            hpr = CM.SavePrice(hpr, CByte(clGlobal.ST2(190)))
            ' Trim removes the leading space that Str adds to non-negative numbers.
            cSql += ",fldhourprice = " & Trim(Str(hpr))

            ' The colour is stored as its signed ARGB integer, written inside quotes.
            cSql += ",fldcolor = '" & Me.pnColor.BackColor.ToArgb & "'"
            ' The combo's index is stored directly, so it is -1 when nothing is selected.
            cSql += ",fldinvoicecontact = " & cbInvoicecontact.SelectedIndex
            cSql += " where tblcustomerids.fldcustomerid = " & CurrentCustomer & ";"
            mycon.Execute(cSql)

            ' Only the contact with fldindex 0 gets these three fields; the other contacts are
            ' left untouched.
            cSql = "update tblcustomercontacts "
            cSql += "set tblcustomercontacts.fldprofession = '" & Me.txtprof.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",fldnationalnumber = '" & Me.txtNationNumber.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += ",fldcivilstatus = '" & Me.txtStatus.Text.Replace("\", "\\").Replace("'", "\'") & "'"
            cSql += " WHERE tblcustomercontacts.fldcustomerid = " & CurrentCustomer & " AND tblcustomercontacts.fldindex = 0;"
            mycon.Execute(cSql)

            ' All stored account numbers for the customer are deleted first. Only the non-empty
            ' boxes are then re-inserted.
            cSql = "DELETE FROM tblcustomeraccountnumbers where fldcustomerid = " & CurrentCustomer & ";"
            mycon.Execute(cSql)

            cSql = ""
            ' Builds one multi-row VALUES list, and a comma is added only when a row already
            ' precedes. The index is the box position, so if boxes 1 and 3 are filled, the rows
            ' get indexes 1 and 3.
            If Me.txtAccount1.Text.Length > 0 Then cSql &= "(" & CurrentCustomer & ",1,'" & Me.txtAccount1.Text.Replace("\", "\\").Replace("'", "\'") & "','')"
            If Me.txtAccount2.Text.Length > 0 Then
                If cSql.Length > 0 Then cSql &= ","

                cSql &= "(" & CurrentCustomer & ",2,'" & Me.txtAccount2.Text.Replace("\", "\\").Replace("'", "\'") & "','')"
            End If
            If Me.txtAccount3.Text.Length > 0 Then
                If cSql.Length > 0 Then cSql &= ","
                cSql &= "(" & CurrentCustomer & ",3,'" & Me.txtAccount3.Text.Replace("\", "\\").Replace("'", "\'") & "','')"
            End If
            If Me.txtAccount4.Text.Length > 0 Then
                If cSql.Length > 0 Then cSql &= ","
                cSql &= "(" & CurrentCustomer & ",4,'" & Me.txtAccount4.Text.Replace("\", "\\").Replace("'", "\'") & "','')"
            End If

            ' When every box is empty, the INSERT is skipped because a VALUES list with no rows
            ' would fail.
            If cSql.Length > 0 Then
                cSql = " INSERT INTO tblcustomeraccountnumbers (fldcustomerid,fldindex,fldaccountnumber,fldextrainfo)values" & cSql & ";"
                mycon.Execute(cSql)
            End If

            cSql = ""
            ' Each checked criterion adds one (customer, GetID) pair.
            For Each c As clsLibrary.lstItem In Me.lstCriteria.CheckedItems
                If cSql.Length > 0 Then cSql &= ","
                cSql &= "(" & CurrentCustomer & "," & c.GetID & ")"
            Next
            ' The delete runs even when nothing is checked, so unchecking every criterion clears
            ' all links.
            mycon.Execute("delete from tblcustomerlinked where fldcustomerid = " & CurrentCustomer & ";")
            If cSql.Length > 0 Then
                cSql = "insert into tblcustomerlinked (fldcustomerid,fldlinkedid)values" & cSql & ";"
                mycon.Execute(cSql)
            End If

            ' This close covers only the success path; the Catch closes the connection on failure.
            mysql.Close(mycon)

        Catch ex As Exception
            If mycon IsNot Nothing AndAlso mycon.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(mycon)
            'card data is never written to the error log
            If cSql.Contains("fldcc") Then cSql = ""
            ' Logs the message, the full exception and the last statement built.
            mysql.Errorhandler(ex.Message, ex.ToString, True, cSql, 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the extra contacts without a connection. It then opens a connection only to call
    ''' CM.UpdateGdprTransactions for this customer, and closes it before the modal dialog.
    ''' </summary>
    Private Sub btExtraPersons_Click(sender As System.Object, e As System.EventArgs) Handles btExtraPersons.Click
        Dim mycon As ADODB.Connection = Nothing

        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmExtraPersons
                ' Shows the wait cursor only while the contacts load; the Catch restores it if
                ' loading throws.
                Me.Cursor = Cursors.WaitCursor
                frm.LoadContacts(Customer1.CurrentCustomer, 0)
                Me.Cursor = Cursors.Default
                mycon = mysql.open("", "", "", "", True)
                CM.UpdateGdprTransactions(mycon, clGlobal.CurrentUsername, Customer1.CurrentCustomer, "", "Openen gegevens bijkomende personen.", "Nazicht/aanpassen", "Geen", "Klantenfiche", "", "")
                mysql.Close(mycon)
                ' On OK, the partner data on Customer1 is reloaded through a fresh connection,
                ' because the earlier one is already closed.
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    mycon = mysql.open("", "", "", "", True)
                    Customer1.LoadPartner(mycon)
                    mysql.Close(mycon)
                End If
                frm.Close()
            End If
        Catch ex As Exception
            ' Restores the cursor, in case the exception happened while the wait cursor was
            ' showing.
            Me.Cursor = Cursors.Default
            If mycon IsNot Nothing AndAlso mycon.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(mycon)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Picks one of three key dialogs by settings. ST1(240) is checked first, then ST1(244), and
    ''' frmkeys is the fallback. Only the fallback uses a connection here.
    ''' </summary>
    Private Sub btKeys_Click(sender As System.Object, e As System.EventArgs) Handles btKeys.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                If clGlobal.ST1(240) = True Then
                    Dim frm As New DormeRex.frmCATkeys
                    frm.LoadKeys(Customer1.CurrentCustomer)
                    ' Hides btSetDates on this dialog when it is opened from the customer form.
                    frm.btSetDates.Visible = False
                    frm.ShowDialog()
                    frm.Close()
                ElseIf clGlobal.ST1(244) = True Then
                    Dim frm As New DormeRex.frmDalnorioCards
                    frm.customerid = Customer1.CurrentCustomer
                    frm.ShowDialog()
                    frm.Close()
                Else
                    Dim frm As New frmkeys
                    Me.Cursor = Cursors.WaitCursor
                    mycon = mysql.open("", "", "", "", True)
                    frm.LoadKeys(mycon, Customer1.CurrentCustomer)
                    ' Reservation is set to 0 after the keys load and before the dialog shows.
                    frm.Reservation = 0
                    mysql.Close(mycon)
                    Me.Cursor = Cursors.Default

                    ' The dialog result is not used; the form is closed either way.
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    End If
                    frm.Close()
                End If

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the guarantees for the customer over a short connection, then shows them modally.
    ''' </summary>
    Private Sub btWarranty_Click(sender As System.Object, e As System.EventArgs) Handles btWarranty.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmGuarantee
                Me.Cursor = Cursors.WaitCursor
                mycon = mysql.open("", "", "", "", True)
                frm.LoadForCustomer(mycon, Customer1.CurrentCustomer)
                mysql.Close(mycon)
                Me.Cursor = Cursors.Default
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                End If
                frm.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same pattern as the warranty button: load through LoadC over a short connection, then show
    ''' modally.
    ''' </summary>
    Private Sub btAssurance_Click(sender As System.Object, e As System.EventArgs) Handles btAssurance.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmAssurance
                Me.Cursor = Cursors.WaitCursor
                mycon = mysql.open("", "", "", "", True)
                frm.LoadC(mycon, Customer1.CurrentCustomer)
                mysql.Close(mycon)
                Me.Cursor = Cursors.Default
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                End If
                frm.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Opens non-modally with this form's ParentForm as the MDI parent, not clGlobal.Mainform, and
    ''' needs no connection here.
    ''' </summary>
    Private Sub btPayState_Click(sender As System.Object, e As System.EventArgs) Handles btPayState.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmCustomerPayStatus
                frm.LoadOverview(Customer1.CurrentCustomer, True)
                frm.MdiParent = Me.ParentForm
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' A reservation id of 0 means nothing was chosen. Otherwise the main form shows that
    ''' reservation and this form closes through do_close(True).
    ''' </summary>
    Private Sub btReservation_Click(sender As System.Object, e As System.EventArgs) Handles btReservation.Click
        Dim resid As Long
        Try
            If Customer1.CurrentCustomer > 0 Then
                resid = PR.SelectReservation(Customer1.CurrentCustomer, 0, 253, True)
                If resid <> 0 Then
                    clGlobal.Mainform.ShowReservation(resid)
                    do_close(True)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the history over a short connection, then shows it modally. The result is ignored.
    ''' </summary>
    Private Sub bthistory_Click(sender As System.Object, e As System.EventArgs) Handles bthistory.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ZallaLio.frmCustomerHistory
                mycon = mysql.open("", "", "", "", True)
                frm.Loadhistory(mycon, Customer1.CurrentCustomer)
                mysql.Close(mycon)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                End If
                frm.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Loads the notes with the arguments 1, the customer and an empty string. The form is shown
    ''' non-modally, without an MDI parent.
    ''' </summary>
    Private Sub btNotes_Click(sender As System.Object, e As System.EventArgs) Handles btNotes.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ZallaLio.frmNotes
                mycon = mysql.open("", "", "", "", True)
                frm.LoadNotes(mycon, 1, Customer1.CurrentCustomer, "")
                mysql.Close(mycon)
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the customer to PR.PayRegistration with zero for the other three arguments.
    ''' </summary>
    Private Sub btPayment_Click(sender As System.Object, e As System.EventArgs) Handles btPayment.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                PR.PayRegistration(0, Customer1.CurrentCustomer, 0, 0)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Works only when setting ST1(124) is on. If a customer is already loaded, the user can save
    ''' it first, and the default answer is No. The id returned by GetCustomerID is passed to
    ''' CM.UpdateGdprTransactions even when it is not positive. The customer is loaded only when
    ''' that id is greater than zero.
    ''' </summary>
    Private Sub btReadFromCard_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btReadFromCard.ButtonClick
        Dim customerid As Long, mycon As ADODB.Connection = Nothing
        Try
            If clGlobal.ST1(124) = True Then
                If Customer1.CurrentCustomer > 0 Then
                    ' _ML chooses between the _TL translation and the Dutch literal, for both the
                    ' text and the caption.
                    If MessageBox.Show(IIf(_ML, _TL(1005), "Huidige gegevens bewaren?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        DoSaveCustomer()
                    End If
                End If
                Dim Eid As Velsarix_Eid.Eid
                mycon = mysql.open("", "", "", "", True)
                Eid = New Velsarix_Eid.Eid
                customerid = Eid.GetCustomerID(mycon)
                CM.UpdateGdprTransactions(mycon, clGlobal.CurrentUsername, customerid, "", "Uitlezen EID", "Klantenfiche", "Geen", "Klantenfiche", "", "")
                If customerid > 0 Then
                    LoadCustomer(mycon, customerid)
                End If
                mysql.Close(mycon)
            Else
                MessageBox.Show(IIf(_ML, _TL(1006), "Eid module is niet geactiveerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

        Catch ex As Exception
            If mycon IsNot Nothing AndAlso mycon.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(mycon)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' The settings and customer checks run outside the Try, so only the card read itself reaches
    ''' the error handler. The partner on Customer1 is reloaded only when SaveIDTO returns True.
    ''' </summary>
    Private Sub PartnerGegevensInlezenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles PartnerGegevensInlezenToolStripMenuItem.Click
        Dim mycon As ADODB.Connection = Nothing
        If clGlobal.ST1(124) = True Then
            If Customer1.CurrentCustomer > 0 Then
                Try
                    Dim Eid As New Velsarix_Eid.Eid
                    mycon = mysql.open("", "", "", "", True)
                    If Eid.SaveIDTO(mycon, Customer1.CurrentCustomer, 1) Then
                        Customer1.LoadPartner(mycon)
                    End If
                    mysql.Close(mycon)
                Catch ex As Exception
                    If mycon IsNot Nothing AndAlso mycon.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(mycon)
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                End Try
            Else
                MessageBox.Show(IIf(_ML, _TL(1007), "Partner gegevens kunnen alleen geladen worden bij een klant!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK)
            End If
        Else
            MessageBox.Show(IIf(_ML, _TL(1006), "Eid module is niet geactiveerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Deletes any document.pdf left in GlobalDir's maildocuments folder before opening the mail
    ''' form. The To field is filled from Customer1's first email, and no customer is required.
    ''' </summary>
    Private Sub btSendMail_Click(sender As System.Object, e As System.EventArgs) Handles btSendMail.Click
        If My.Computer.FileSystem.FileExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf"))
        Dim frm As New ValdeNia.frmMail
        frm.txtTo.Text = Me.Customer1.txtemail1.Text
        frm.MdiParent = clGlobal.Mainform
        frm.Show()
    End Sub

    ''' <summary>
    ''' The connection stays open for the whole ViewEditor call and is closed only after it returns.
    ''' </summary>
    Private Sub btViewdocument_Click(sender As System.Object, e As System.EventArgs) Handles btViewdocument.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ValdeNia.editor
                mycon = mysql.open("", "", "", "", True)
                frm.ViewEditor(mycon, Customer1.CurrentCustomer)
                mysql.Close(mycon)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the editor in merge mode for the customer, passing zero for the four remaining
    ''' arguments.
    ''' </summary>
    Private Sub btNewDocument_Click(sender As System.Object, e As System.EventArgs) Handles btNewDocument.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ValdeNia.editor
                mycon = mysql.open("", "", "", "", True)
                frm.MergeEditor(mycon, Customer1.CurrentCustomer, 0, 0, 0, 0)
                mysql.Close(mycon)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The worksheet form is shown before its data loads. loadsheets then gets 0 cast to the
    ''' Invoiced enum. When no customer is loaded, a notice appears instead.
    ''' </summary>
    Private Sub btWorkSheet_Click(sender As System.Object, e As System.EventArgs) Handles btWorkSheet.Click
        Dim mycon As ADODB.Connection
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ZallaLio.frmWorksheets
                frm.fromCustomer = Me.Customer1.CurrentCustomer
                frm.MdiParent = clGlobal.Mainform
                frm.Show()
                mycon = mysql.open("", "", "", "", True)
                frm.loadsheets(mycon, Me.Customer1.CurrentCustomer, CType(0, ZallaLio.frmWorksheets.Invoiced))
                mysql.Close(mycon)
            Else
                MessageBox.Show(IIf(_ML, _TL(1008), "Geen klant."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' cCustomerid must be set before loadPay runs, and loading starts only after Show.
    ''' </summary>
    Private Sub btListPayments_Click(sender As System.Object, e As System.EventArgs) Handles btListPayments.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmListingPayements
                frm.MdiParent = clGlobal.Mainform
                frm.cCustomerid = Customer1.CurrentCustomer
                frm.Show()
                frm.loadPay(False)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same order as the payments list: set the customer, show, then load invoices of the customer
    ''' list type.
    ''' </summary>
    Private Sub btListInvoices_Click(sender As System.Object, e As System.EventArgs) Handles btListInvoices.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmInvoiceListing
                frm.MdiParent = clGlobal.Mainform
                frm.CCustomerid = Customer1.CurrentCustomer
                frm.Show()
                frm.Loadinvoices(frmInvoiceListing.InvoiceTypeList.customer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

End Class
