' This partial of the invoice form runs the toolbar and menu actions: preview, print, copy, PDF
' and mail output, envelopes, cover letters, payment reminders, payments, warranties and closing
' the form. Each handler opens its own connection with mysql.open and closes it with mysql.Close,
' and most send exceptions to mysql.Errorhandler. The preview, print and copy paths call
' SaveInvoice before PrintTemplate reads the invoice by cInvoiceID. getInvoiceLetter picks a
' letter id by customer language and also sets the form-level subject, which the mail branch of
' printing then passes on. Fixed locks the editing controls after printing when setting 84 equals
' 1.
Option Strict Off
Option Explicit On

Imports JalveRix
Imports ValdeNia
Imports ADODB

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns fldcontractant of the matching tblcustomerids row, or False when no row exists; the
    ''' query is built from the form field cCustomerID, and the only caller here assigns that field
    ''' just before calling.
    ''' </summary>
    Private Function Getcustomercontractant(ByVal dbconn As Connection, ByVal lcustomerid As Long) As Boolean
        Dim zw As Boolean = False

        Dim rs As New Recordset
        ' Only one value is read once, so a forward-only, read-only cursor is enough.
        rs.Open("select fldcontractant from tblcustomerids where fldcustomerid = " & cCustomerID & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If rs.EOF = False Then
            zw = rs.Fields("fldcontractant").Value
        End If
        rs.Close()

        Return zw
    End Function

    Private Sub mnbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Stores the lock state in blnFixed; True disables the pay date and makes the references,
    ''' detail grid and contractant box read-only, and False reverses each of these. With AutoCheck
    ''' off, a click no longer toggles the checkbox, but code can still set Checked.
    ''' </summary>
    Private Sub Fixed(ByVal f As Boolean)
        blnFixed = f

        dtPaydate.Enabled = Not f
        txtRef1.ReadOnly = f
        txtRef2.ReadOnly = f
        vsdetail.AllowEditing = Not f
        vsdetail.AllowAddNew = Not f
        chkContractant.AutoCheck = Not f
    End Sub


    Private Sub mnBTPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTPreview.Click
        ' Nothing is previewed until the invoice has a positive id.
        If cInvoiceID <= 0 Then Exit Sub

        Dim pp As New clPrintPreview
        Dim dbconn As Connection

        dbconn = mysql.open("", "", "", "", True)
        ' The save runs on the same connection before the template is built from cInvoiceID.
        SaveInvoice(dbconn)

        pp.PrintTemplate(dbconn, clGlobal.TemplateType.Invoice, cInvoiceID, True, clGlobal.InvoiceDestination.Preview, False)

        mysql.Close(dbconn)
    End Sub

    Private Sub btPrintEnveloppe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintEnveloppe.Click
        Try
            ' Setting 187 supplies the document printed for the envelope; a value of zero or less,
            ' or a missing customer, ends the handler.
            If clGlobal.ST2(187) <= 0 Then Exit Sub
            If cCustomerID <= 0 Then Exit Sub

            Dim dbconn As Connection
            Dim ed As New editor

            dbconn = mysql.open("", "", "", "", True)
            ed.PrintDocument(dbconn, clGlobal.ST2(187), cCustomerID, 0, 0, "", 0, False)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            ' Opens the linked reservation in the main form only when one exists.
            If cReservationID > 0 Then
                clGlobal.Mainform.ShowReservation(cReservationID)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btViewDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btViewDocument.Click
        Try
            If cCustomerID <= 0 Then Exit Sub

            Dim dbconn As Connection
            Dim ed As New editor

            dbconn = mysql.open("", "", "", "", True)
            ed.ViewEditor(dbconn, cCustomerID)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' No id is checked here, so zero ids can reach MergeEditor.
    ''' </summary>
    Private Sub mnbtDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtDocument.Click
        Try
            Dim dbconn As Connection
            Dim ed As New editor

            dbconn = mysql.open("", "", "", "", True)
            ed.MergeEditor(dbconn, cCustomerID, cReservationID, cInvoiceID, 0, 0)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Maps the customer language to letter setting 74 (Dutch or undefined), 75 (French), 76
    ''' (English) or 77 (German) and builds a matching subject. For invoice label 123 in English,
    ''' subject becomes "Invoice  123   (" plus the date text plus ")". Other languages, or an
    ''' exception, which is swallowed, return 0 and leave subject unchanged.
    ''' </summary>
    Private Function getInvoiceLetter(ByVal dbconn As Connection) As Long
        Dim res As Long = 0


        Try
            Select Case Common.CustomerLanguage(dbconn, cCustomerID)

                Case clGlobal.Languages.undefined, clGlobal.Languages.Dutch
                    res = clGlobal.ST2(74)
                    subject = "Factuur " & Me.lblInvoiceID.Text & "    (" & txtInvoiceDate.Text & ")"


                Case clGlobal.Languages.French
                    res = clGlobal.ST2(75)
                    subject = "Facture " & Me.lblInvoiceID.Text & "    (" & txtInvoiceDate.Text & ")"

                Case clGlobal.Languages.English
                    res = clGlobal.ST2(76)
                    subject = "Invoice  " & Me.lblInvoiceID.Text & "   (" & txtInvoiceDate.Text & ")"

                Case clGlobal.Languages.German
                    res = clGlobal.ST2(77)
                    subject = "Rechnung " & Me.lblInvoiceID.Text & "    (" & txtInvoiceDate.Text & ")"

            End Select

        Catch ex As Exception
        End Try

        Return res
    End Function

    ''' <summary>
    ''' Opens the language-specific cover letter for a saved invoice whenever getInvoiceLetter
    ''' returns a non-zero id.
    ''' </summary>
    Private Sub btBegeleidendschrijven_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBegeleidendschrijven.Click
        Try
            If cInvoiceID <= 0 Then Exit Sub
            Dim dbconn As Connection

            dbconn = mysql.open("", "", "", "", True)

            Dim cl As clGlobal.Languages
            cl = Common.CustomerLanguage(dbconn, cCustomerID)

            Dim ed As New editor
            Dim doc As Long = getInvoiceLetter(dbconn)

            If doc <> 0 Then ed.Opendocument(dbconn, doc, cCustomerID, cReservationID, cInvoiceID)


            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Picks reminder setting 78 to 81 by language, treating undefined as Dutch; a value of zero or
    ''' less, or any other language, opens nothing.
    ''' </summary>
    Private Sub btBetalingsherinnering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btBetalingsherinnering.Click
        Try
            If cInvoiceID <= 0 Then Exit Sub
            Dim dbconn As Connection

            dbconn = mysql.open("", "", "", "", True)

            Dim cl As clGlobal.Languages
            cl = Common.CustomerLanguage(dbconn, cCustomerID)

            Dim ed As New editor

            Select Case cl

                Case clGlobal.Languages.undefined, clGlobal.Languages.Dutch
                    If clGlobal.ST2(78) > 0 Then ed.Opendocument(dbconn, clGlobal.ST2(78), cCustomerID, cReservationID, cInvoiceID)


                Case clGlobal.Languages.French
                    If clGlobal.ST2(79) > 0 Then ed.Opendocument(dbconn, clGlobal.ST2(79), cCustomerID, cReservationID, cInvoiceID)

                Case clGlobal.Languages.English
                    If clGlobal.ST2(80) > 0 Then ed.Opendocument(dbconn, clGlobal.ST2(80), cCustomerID, cReservationID, cInvoiceID)

                Case clGlobal.Languages.German
                    If clGlobal.ST2(81) > 0 Then ed.Opendocument(dbconn, clGlobal.ST2(81), cCustomerID, cReservationID, cInvoiceID)

            End Select

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' newInvoice runs first, and then a customer is requested. A result of zero or less leaves the
    ''' new invoice without a customer.
    ''' </summary>
    Private Sub mnbtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNew.Click
        Try

            newInvoice()

            Dim column As Long
            Dim c As clCommon = New clCommon

            column = c.GetCustomerID(clGlobal.enCustomerType.Common, "")


            If column > 0 Then
                ' This must come before Getcustomercontractant, because that query reads
                ' cCustomerID rather than its argument.
                cCustomerID = column
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                lblCustomer.Text = c.SetFullCustomer(dbconn, column)
                txtTVA.Text = c.GetCustomerTVA(dbconn, column)
                chkContractant.Checked = Getcustomercontractant(dbconn, cCustomerID)

                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btPayment_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPayment.ButtonClick

        DoPayment()


    End Sub


    ''' <summary>
    ''' Moves the invoice's payment to the customer account, then reloads the payment view on the
    ''' same connection so it shows the change.
    ''' </summary>
    Private Sub TeveelBetaalKlantenrekeningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TeveelBetaalKlantenrekeningToolStripMenuItem.Click
        Try
            If cInvoiceID <= 0 Then Exit Sub

            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            CM.ToCustomerAccount(dbconn, cInvoiceID)

            LoadPay(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    Private Sub btWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWarranty.Click
        'Opens a warranty
        Try
            If cReservationID <= 0 Then Exit Sub
            ' The connection is closed before the modal dialog opens, so none is held while the
            ' user works in it; a new one is opened only after OK, to re-check the warranty.
            Dim frm As New frmGuarantee
            Me.Cursor = Cursors.WaitCursor
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            'Load exsisting guarantees

            frm.LoadForReservation(dbconn, cReservationID)
            mysql.Close(dbconn)
            Me.Cursor = Cursors.Default

            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                dbconn = mysql.open("", "", "", "", True)
                CheckWarranty(dbconn)
                mysql.Close(dbconn)
            End If
            frm.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btMail.Click

        If cInvoiceID <= 0 Then Exit Sub

        ' Deletes any earlier document.pdf under GlobalDir\maildocuments before rendering with the
        ' pfd destination; unlike the other print paths, this one does not save the invoice first.
        If My.Computer.FileSystem.FileExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")) = True Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf"))

        Dim pp As New clPrintPreview
        Dim dbconn As Connection

        dbconn = mysql.open("", "", "", "", True)

        pp.PrintTemplate(dbconn, clGlobal.TemplateType.Invoice, cInvoiceID, True, clGlobal.InvoiceDestination.pfd, False)

        mysql.Close(dbconn)

    End Sub

    ''' <summary>
    ''' Saves the invoice first, because the mail lookup below finds the customer through the stored
    ''' tblinvoice row.
    ''' </summary>
    Private Sub mbtprint_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mbtprint.ButtonClick
        Try
            If cInvoiceID <= 0 Then Exit Sub

            Dim pp As New clPrintPreview
            Dim dbconn As Connection

            dbconn = mysql.open("", "", "", "", True)


            SaveInvoice(dbconn)
            Dim mail As String = ""

            Dim rs As New Recordset
            ' The subquery resolves the invoice's customer from the database instead of the form
            ' field.
            rs.Open("select fldinvoicemail from tblcustomerids where fldcustomerid = (select fldcustomerid from tblinvoice where fldinvoiceid = " & cInvoiceID & ");", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                mail = rs.Fields("fldinvoicemail").Value
            End If
            rs.Close()

            ' An empty invoice mail address sends the invoice to the printer instead of mail.
            If mail.Length = 0 Then
                'No mail present use normal print function

                pp.PrintTemplate(dbconn, clGlobal.TemplateType.Invoice, cInvoiceID, False, clGlobal.InvoiceDestination.print, False)
            Else
                ' The string returned for the mailinvoice destination is handed to Maildocument as
                ' origine, along with an output folder under GlobalDir\mail\output.
                Dim origine As String = pp.PrintTemplate(dbconn, clGlobal.TemplateType.Invoice, cInvoiceID, True, clGlobal.InvoiceDestination.mailinvoice, False)
                Dim ed As New editor
                ' getInvoiceLetter must run before Maildocument, since it sets the subject used
                ' there.
                Dim doc As Long = getInvoiceLetter(dbconn)
                If doc > 0 Then
                    ed.Maildocument(dbconn, doc, IO.Path.Combine(clGlobal.GlobalDir, "mail", "output"), cCustomerID, cReservationID, cInvoiceID, origine, subject, mail, False, "", Nothing, True, "")
                    MsgBox("Mail werd klaargemaakt voor versturing!", MsgBoxStyle.Information, "MELDING")
                Else
                    ' Without a cover letter for the language, no mail is prepared and the user is
                    ' warned.
                    MsgBox("Geen begeleiding voor facturen", MsgBoxStyle.Exclamation, "WAARSCHUWING")
                End If

                ' In this handler the lock is applied only on the mail branch; the plain print
                ' branch leaves the form editable.
                If clGlobal.ST2(84) = 1 Then
                    Fixed(True)
                End If


            End If

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub KopieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KopieToolStripMenuItem.Click
        Try
            If cInvoiceID <= 0 Then Exit Sub

            Dim pp As New clPrintPreview
            Dim dbconn As Connection

            dbconn = mysql.open("", "", "", "", True)

            SaveInvoice(dbconn)
            ' Same as the plain print, except the last argument is True, and after a copy the lock
            ' setting is checked whatever the mail address.
            pp.PrintTemplate(dbconn, clGlobal.TemplateType.Invoice, cInvoiceID, False, clGlobal.InvoiceDestination.print, True)


            If clGlobal.ST2(84) = 1 Then
                Fixed(True)
            End If

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ComboBox1_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles ComboBox1.DropDown
        ' Fills the combo each time its list drops down, so the entries are fetched fresh.
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub btmnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnOK.Click
        Try
            ' Saves only when blnchanged is set, then closes either way; a failed save skips Close
            ' because the exception jumps to the handler.
            If blnchanged Then
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                SaveInvoice(dbconn)
                mysql.Close(dbconn)
            End If


            Me.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btmnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnCancel.Click
        ' Closes without saving.
        Me.Close()
    End Sub


    Private Sub frmInvoice_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.LostFocus
        ' Undoes the merge of this form's toolstrip into the main form's toolstrip when focus
        ' leaves.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmInvoice_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' Rescales the controls on every resize through rs.ResizeAllControls.
        rs.ResizeAllControls(Me)
    End Sub

End Class
