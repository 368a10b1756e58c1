' Shows the queued outgoing mails one at a time and lets the user browse, delete or send them.
' Load picks the lowest queue id. For a queue row, getmail reads the linked letter, writes it to
' document.doc, shows it in TextControl1 and renders document.pdf beside it. SendMail turns the
' editor contents into an HTML-based MIME message with attachments and saves it as an .eml file.
' After a successful save, the queue row is deleted and the first remaining mail is loaded. The
' methods share current_mail_que, the customer and reservation ids and the files in the
' maildocuments folder, so getmail must have run before SendMail for the PDF to be found.
Option Explicit On
Imports JalveRix
Public Class frmmailque
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' When True, SendMail attaches the document.pdf rendered by getmail, unless ST1(267) is set.
    ''' </summary>
    Public AllowAttachements As Boolean = True
    Public AddedAttachements As New List(Of String)
    ''' <summary>
    ''' Filled by getmail from the letter row; used for the invoice lookup and the customer and
    ''' reservation buttons.
    ''' </summary>
    Dim c_customerid As Long = 0
    Dim c_reservationid As Long = 0
    ''' <summary>
    ''' Id of the tblmailque row on screen; 0 means no mail is loaded.
    ''' </summary>
    Dim current_mail_que As Long = 0
    ''' <summary>
    ''' Set during Load when there is nothing to show or loading failed; the Shown handler then
    ''' closes the form.
    ''' </summary>
    Dim blnclose As Boolean = False
    ''' <summary>
    ''' Set True by SendMail only after the .eml file has been written; btSend removes the queue row
    ''' only in that case.
    ''' </summary>
    Dim blnsaved As Boolean = False
    Private Sub frmmailque_Activated(sender As Object, e As EventArgs) Handles Me.Activated

    End Sub
    Private Sub frmmailque_Load(sender As Object, e As EventArgs) Handles Me.Load

        Dim cn As ADODB.Connection
        cn = mysql.open("", "", "", "", True)
        Try

            Dim sSQL As Object
            sSQL = "select fldid from tblmailque order by fldid limit 1"
            Dim dbRecordset As ADODB.Recordset

            dbRecordset = New ADODB.Recordset
            dbRecordset.Open(sSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' On an empty queue no row comes back, so current_mail_que stays 0 and the else branch
            ' below runs.
            If Not dbRecordset.EOF Then
                current_mail_que = dbRecordset.Fields("fldid").Value
            End If
            dbRecordset.Close()
            If Not current_mail_que = 0 Then
                getmail(current_mail_que)
            Else
                blnclose = True
                MessageBox.Show("Er zijn geen mails in de que", "WAARSSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            blnclose = True
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(cn)
        End Try

    End Sub

    ''' <summary>
    ''' Runs one of four id queries and loads the mail found. Any error is swallowed by the empty
    ''' Catch, so current_mail_que keeps its old value. Delete_mail_from_que relies on this to
    ''' detect an empty queue.
    ''' </summary>
    Private Sub Selectmail(lsearch As JalveRix.clGlobal.Search)
        Dim cn As ADODB.Connection

        Dim sSQL As String = ""
        If lsearch = clGlobal.Search._Last Then
            sSQL = "select max(fldid) as fldid from tblmailque;"
        ElseIf lsearch = clGlobal.Search._Previous Then
            ' Picks the next higher id, or stays on the maximum at the end. With ids 3, 7, 9 and
            ' current 7 this returns 9; with current 9 the max clause returns 9 again.
            sSQL = " select fldid from tblmailque where fldid > " & current_mail_que & " or fldid =(select max(fldid) from tblmailque)  order by fldid limit 1;"
        ElseIf lsearch = clGlobal.Search._Next Then
            ' Mirror of the query above in descending order. With ids 3, 7, 9 and current 7 it
            ' returns 3; at 3 only the min clause matches, so it stays on 3.
            sSQL = " select fldid from tblmailque where fldid < " & current_mail_que & " or fldid = (select min(fldid) from tblmailque) order by fldid desc limit 1;"
        ElseIf lsearch = clGlobal.Search._First Then
            sSQL = "select min(fldid) as fldid from tblmailque;"
        End If

        cn = mysql.open("", "", "", "", True)
        Try
            Dim dbRecordset As New ADODB.Recordset
            dbRecordset.Open(sSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' The min/max queries always return one row; on an empty table its value is NULL, so
            ' the assignment fails and control goes to the empty Catch.
            If Not dbRecordset.EOF Then
                current_mail_que = dbRecordset.Fields("fldid").Value
            End If
            dbRecordset.Close()
            If Not current_mail_que = 0 Then
                getmail(current_mail_que)
            End If
        Catch ex As Exception

        Finally
            mysql.Close(cn)
        End Try
    End Sub

    ''' <summary>
    ''' Loads queue row id into the form. The letter blob is written to document.doc, opened in
    ''' TextControl1 and saved again as document.pdf. SendMail later renames that PDF into an
    ''' attachment.
    ''' </summary>
    Private Sub getmail(id As Long)
        Dim cn As ADODB.Connection
        cn = mysql.open("", "", "", "", True)
        Try
            If Not (My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments"))) Then My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments"))
            Dim docname As String = IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments", "document.doc")
            ' Any document.doc from an earlier mail is deleted before the new letter is written to
            ' the same fixed name.
            If My.Computer.FileSystem.FileExists(docname) Then My.Computer.FileSystem.DeleteFile(docname)
            Dim sSQL As Object
            ' Left join from the queue row to its letter. The two subselects only supply a contact
            ' name and a year-plus-number text, which are not read below.
            sSQL = "select flddoc,fldto,fldcc,fldbcc,fldsubject,fldcustomerid,fldreservationid,fldletter,  (select trim(concat(fldfirstname1,' ',fldname)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerletters.fldcustomerid and fldindex = 0) as customername ,  (select concat(fldyear,', ',fldresnr) from tblreservation where tblreservation.fldreservationid = tblcustomerletters.fldreservationid) as resnr  from tblmailque    Left join tblcustomerletters on tblmailque.flddoc  = tblcustomerletters.fldid  where tblmailque.fldid =" & id & ";"
            Dim dbRecordset As ADODB.Recordset

            dbRecordset = New ADODB.Recordset
            dbRecordset.Open(sSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not dbRecordset.EOF Then
                c_customerid = dbRecordset.Fields("fldcustomerid").Value
                c_reservationid = dbRecordset.Fields("fldreservationid").Value
                Dim fs As ADODB.Stream
                fs = New ADODB.Stream
                ' Type 1 makes the ADODB stream binary, so the letter bytes are written unchanged.
                ' SaveToFile option 1 writes only when the file does not exist yet, which the
                ' delete above ensures.
                fs.Type = 1
                fs.Open()
                fs.Write(dbRecordset.Fields("fldletter").Value)
                fs.SaveToFile(docname, 1)
                fs.Close()
                txtTo.Text = dbRecordset.Fields("fldto").Value
                txtCc.Text = dbRecordset.Fields("fldcc").Value
                txtBcc.Text = dbRecordset.Fields("fldbcc").Value
                txtSubject.Text = dbRecordset.Fields("fldsubject").Value
                txt_que_id.Text = id
            End If
            dbRecordset.Close()
            ' Runs even when no row was found. It then loads whatever document.doc is on disk, and
            ' an error goes to Errorhandler.
            TextControl1.Load(docname, TXTextControl.StreamType.MSWord)
            Dim tt As New TXTextControl.SaveSettings
            tt.PageMargins = TextControl1.PageMargins
            tt.PageSize = TextControl1.PageSize
            Dim pdfName As String = IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments", "document.pdf")
            If My.Computer.FileSystem.FileExists(pdfName) Then My.Computer.FileSystem.DeleteFile(pdfName)
            tt.ImageMaxResolution = 300
            ' Page size and margins are copied from the loaded letter so the PDF keeps its layout;
            ' images are capped at 300 dpi.
            TextControl1.Save(pdfName, TXTextControl.StreamType.AdobePDF, tt)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", id, False, False)
        Finally
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    Private Sub btSend_Click(sender As Object, e As EventArgs) Handles btSend.Click
        If txtTo.Text.Length > 0 Then
            SendMail()
            ' The queue row is removed only when SendMail completed its save. A failure or early
            ' exit leaves the mail in the queue.
            If blnsaved Then Delete_mail_from_que()
        Else
            MsgBox(IIf(JalveRix.clGlobal._ML, JalveRix.clGlobal._TL(498), "Email adres onbekend!"), MsgBoxStyle.Information, IIf(JalveRix.clGlobal._ML, JalveRix.clGlobal._TL(17), "Waarschuwing"))
        End If
    End Sub
    ''' <summary>
    ''' Builds the outgoing message from the editor. The editor is saved as HTML with its images
    ''' beside it, then converted to MIME text by Chilkat.Mht, and attachments and addresses are
    ''' added. The message is saved as an .eml file, not sent directly. The Finally block removes
    ''' the temporary PDFs whatever happens.
    ''' </summary>
    Private Sub SendMail()
        Me.Cursor = Cursors.WaitCursor
        blnsaved = False
        Dim sSQL As String = ""
        ' Temporary name for the renamed copy of document.pdf, built from the current time, e.g.
        ' d_20240105093012.pdf.
        Dim delpdf_name As String = "d_" & Format(Now, "yyyyMMddhhmmss") & ".pdf"
        Dim tdocname As String = IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments", delpdf_name)
        Try
            Dim invoicename As String = ""
            If chkSendInvoiceAsAttachment.Checked = True Then
                'get a invoice id if available
                Dim cn2 As ADODB.Connection
                cn2 = mysql.open("", "", "", "", True)
                Try
                Dim invoiceid As Long = 0
                ' Takes the newest invoice of the loaded reservation. With no invoices, max()
                ' gives NULL, invoiceid stays 0 and nothing is printed.
                sSQL = "select max(fldinvoiceid) from tblinvoice where fldreservationid = " & c_reservationid & ";"
                Dim dbRecordset As ADODB.Recordset
                dbRecordset = New ADODB.Recordset
                dbRecordset.Open(sSQL, cn2, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                If Not IsDBNull(dbRecordset.Fields(0).Value) Then invoiceid = dbRecordset.Fields(0).Value
                dbRecordset.Close()
                If invoiceid > 0 Then
                    Dim lp As New clPrintPreview
                    ' PrintTemplate returns the path of the produced invoice file. That file is
                    ' attached below and deleted once the .eml is saved.
                    invoicename = lp.PrintTemplate(cn2, JalveRix.clGlobal.TemplateType.invoice, invoiceid, True, clGlobal.InvoiceDestination.mailinvoice, False)
                End If
                Finally
                    mysql.Close(cn2)
                End Try
            End If

            'save the file as an htm file, the images are saved beside it
            If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "mail")) Then My.Computer.FileSystem.DeleteDirectory(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "mail"), FileIO.DeleteDirectoryOption.DeleteAllContents)
            ' The mail folder is recreated empty so images from an earlier save don't end up in
            ' this message.
            My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "mail"))
            Dim docname As String = IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "maildocuments", "mail", "document.htm")
            Dim tt As New TXTextControl.SaveSettings
            tt.PageMargins = TextControl1.PageMargins
            tt.PageSize = TextControl1.PageSize
            tt.ImageMaxResolution = 300
            tt.DocumentBasePath = IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "mail")
            For Each img As TXTextControl.Image In TextControl1.Images
                ' Every image gets export filter index 4 so the HTML save writes it as a file
                ' under DocumentBasePath, where the Mht conversion can read it.
                img.ExportFilterIndex = 4
            Next
            TextControl1.Save(docname, TXTextControl.StreamType.HTMLFormat, tt)
            'convert
            Dim mailman As New Chilkat.MailMan
            mailman.UnlockComponent("CHILKAT_MAILMAN_UNLOCK_CODE")
            Dim email As New Chilkat.Email
            Dim mht As New Chilkat.Mht
            mht.UnlockComponent("CHILKAT_MHT_UNLOCK_CODE")
            ' With UseCids the images are embedded as MIME parts referenced by content id, not by
            ' file path.
            mht.UseCids = True
            Dim mhtStr As String = mht.GetEML(docname)
            ' Exit Sub still runs the Finally block, but blnsaved stays False, so the queue row is
            ' kept.
            If mhtStr = Nothing Then
                Exit Sub
            End If
            Dim success As Boolean = email.SetFromMimeText(mhtStr)
            If (success <> True) Then
                Console.WriteLine(email.LastErrorText)
                Exit Sub
            End If
            If AllowAttachements Then
                If Not clGlobal.ST1(267) Then
                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")) Then
                        ' The PDF from getmail is renamed to the timestamped name and attached. If
                        ' it was never rendered, no PDF is attached.
                        My.Computer.FileSystem.RenameFile(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf"), delpdf_name)
                        email.AddFileAttachment(tdocname)
                    End If
                End If
            End If

            If invoicename.Length > 0 Then
                If My.Computer.FileSystem.FileExists(invoicename) Then
                    email.AddFileAttachment(invoicename)
                End If
            End If
            ' Each list item's GetInfo value is passed as an attachment path.
            For Each a As JalveRix.clsLibrary.lstItem In listAttachements.Items
                email.AddFileAttachment(a.GetInfo)
            Next


            'get empailadresses from to , cc and bcc field
            email.AddTo("", txtTo.Text)
            If txtCc.Text.Length > 0 Then email.AddCC("", txtCc.Text)
            If txtBcc.Text.Length > 0 Then email.AddBcc("", txtBcc.Text)
            ' When ST1(172) is set, the sender's own address (ST3(105), name ST3(3)) also receives
            ' a blind copy.
            If clGlobal.ST1(172) Then email.AddBcc(clGlobal.ST3(3), clGlobal.ST3(105))
            email.FromAddress = clGlobal.ST3(105)
            email.FromName = clGlobal.ST3(3)
            email.Subject = txtSubject.Text

            Dim mailfolder As String = IO.Path.Combine(clGlobal.GlobalDir, "mail")
            If Not My.Computer.FileSystem.DirectoryExists(mailfolder) Then My.Computer.FileSystem.CreateDirectory(mailfolder)
            mailfolder = IO.Path.Combine(mailfolder, "output")
            If Not My.Computer.FileSystem.DirectoryExists(mailfolder) Then My.Computer.FileSystem.CreateDirectory(mailfolder)
            ' The ffff part adds ten-thousandths of a second, so two saves within the same second
            ' still get different names.
            Dim fname As String = Format(Now, "yyyyMMddhhmmssffff") & ".eml"
            ' Outside VIRTUAL mode the .eml goes to GlobalDir\mail\output. Otherwise it goes to
            ' PRESYSFOLDER\outbox with a .txt of the same base name holding
            ' Server;Database;UID;PWD.
            If clGlobal.VIRTUAL = False Then
                email.SaveEml(IO.Path.Combine(mailfolder, fname))
            Else
                email.SaveEml(IO.Path.Combine(clGlobal.PRESYSFOLDER, "outbox", fname))
                Dim fnamei As String = IO.Path.Combine(clGlobal.PRESYSFOLDER, "outbox", System.IO.Path.GetFileNameWithoutExtension(fname)) & ".txt"
                System.IO.File.WriteAllText(fnamei, clGlobal.Server & ";" & clGlobal.Database & ";" & clGlobal.UID & ";" & clGlobal.PWD)
            End If
            ' Set only after SaveEml returned without an exception.
            blnsaved = True
            ' The printed invoice file is only needed as an attachment, so it is removed once the
            ' message is saved.
            If invoicename.Length > 0 Then
                If My.Computer.FileSystem.FileExists(invoicename) Then
                    My.Computer.FileSystem.DeleteFile(invoicename)
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, sSQL, 0, False, False)
        Finally
            ' Both the original and the renamed PDF are removed on success, failure or early exit.
            ' A later send of the same mail has no PDF until getmail runs again.
            If My.Computer.FileSystem.FileExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf"))
            If My.Computer.FileSystem.FileExists(tdocname) Then My.Computer.FileSystem.DeleteFile(tdocname)
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Selectmail(JalveRix.clGlobal.Search._First)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Selectmail(JalveRix.clGlobal.Search._Next)
    End Sub

    Private Sub ToolStripButton3_Click(sender As Object, e As EventArgs) Handles ToolStripButton3.Click
        Selectmail(JalveRix.clGlobal.Search._Previous)
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        Selectmail(JalveRix.clGlobal.Search._Last)
    End Sub

    Private Sub btDelete_Click(sender As Object, e As EventArgs) Handles btDelete.Click
        Delete_mail_from_que()
    End Sub
    ''' <summary>
    ''' Deletes the current queue row and moves to the lowest remaining id. When none remains,
    ''' Selectmail leaves current_mail_que at 0 and the form closes.
    ''' </summary>
    Private Sub Delete_mail_from_que()
        If Not current_mail_que = 0 Then
            Dim cn As ADODB.Connection
            Dim sSQL As String
            cn = mysql.open("", "", "", "", True)
            Try
                sSQL = "delete from tblmailque where fldid = " & current_mail_que & ";"
                cn.Execute(sSQL)
                ' Reset before Selectmail so that an empty queue, whose lookup fails silently, can
                ' be recognised by the 0 that remains.
                current_mail_que = 0
                Selectmail(JalveRix.clGlobal.Search._First)
                If current_mail_que = 0 Then
                    Me.Close()
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", current_mail_que, False, False)
            Finally
                mysql.Close(cn)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The form is closed here, after it has been shown, when Load found nothing to display or
    ''' failed.
    ''' </summary>
    Private Sub frmmailque_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If blnclose Then Me.Close()
    End Sub
    Private Sub btreservation_Click(sender As Object, e As EventArgs) Handles btreservation.Click
        Try
            ' Only positive reservation ids are opened. Zero means getmail did not load a
            ' reservation.
            If Not c_reservationid <= 0 Then
                clGlobal.Mainform.ShowReservation(c_reservationid)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            If Not c_customerid = 0 Then
                ' A connection of its own is opened for ShowCustomer and closed afterwards. If
                ' ShowCustomer throws, the Catch runs and that Close is skipped.
                Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                clGlobal.Mainform.ShowCustomer(cn, c_customerid)
                mysql.Close(cn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
End Class
