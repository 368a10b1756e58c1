' Composes an email in a rich-text editor and turns it into an .eml file, either at once or by
' queuing a row in tblmailque. On OK, btOK_Click logs the recipients and subject as a transaction
' and then calls SendMail. SendMail exports the editor to HTML, converts it to MIME with embedded
' images, adds attachments (an optional invoice, a renamed document.pdf and the files the user
' picked), sets recipients and headers, and saves the message. GetMaildoc and btDocument_Click
' load a stored letter into the editor, writing it to disk from tbldefaultletters when no copy is
' there, and merge customer and reservation data into it. The caller sets cCustomer, cReservation,
' documentid and AllowAttachements before showing the form, and these choose which paths run.
Imports JalveRix
Imports TXTextControl
Imports System.IO
Imports Chilkat

Public Class frmMail
    ''' <summary>
    ''' Shared helper used to open and close every connection in this form and to log exceptions.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' When False, SendMail skips only the document.pdf attachment; the invoice and the listed
    ''' files are still attached.
    ''' </summary>
    Public AllowAttachements As Boolean = True
    Public AddedAttachements As New List(Of String)
    ''' <summary>
    ''' Customer id used for the GDPR log entry, the letter-language lookup and the merge.
    ''' </summary>
    Public cCustomer As Long = 0
    ''' <summary>
    ''' Reservation id; zero hides the invoice checkbox, otherwise it selects the latest invoice and
    ''' feeds the merge.
    ''' </summary>
    Public cReservation As Long = 0
    ''' <summary>
    ''' Must be non-zero for the queue path; when it is zero, SendMail warns and sends at once
    ''' instead.
    ''' </summary>
    Public documentid As Long = 0

    ''' <summary>
    ''' Form-level helper for SendMail's warnings; btOK_Click and GetMaildoc declare their own local
    ''' instance with the same name.
    ''' </summary>
    Dim cm As New clCommon


    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds and saves the message, or queues it when ClGlobal.bln_mailque is set; failures are
    ''' shown as warnings and are not raised to the caller.
    ''' </summary>
    Private Sub SendMail()
        If ClGlobal.bln_mailque = False Then
' Jump target for the queue branch, so a mail without a documentid still goes through the
' immediate path.
SendNow:
            Me.Cursor = Cursors.WaitCursor
            Dim sqlQuery As String = ""
            ' Name "d_" plus a fourteen-digit year-to-second stamp plus ".pdf"; document.pdf is
            ' renamed to this so the attachment carries a unique name.
            Dim prtname As String = "d_" & Format(Now, "yyyyMMddhhmmss") & ".pdf"
            ' Full path the renamed PDF ends up at; the Finally block deletes it after the message
            ' is saved.
            Dim filename As String = IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", prtname)

            Try
                Dim eom_template As String = ""
                If chkSendInvoiceAsAttachment.Checked = True Then

                    ' The inner Finally releases this connection even if the invoice print throws.
                    Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Try

                    Dim lastfactuur As Long = 0
                    ' The highest invoice id for the reservation is taken as its latest invoice;
                    ' with no invoices MAX returns NULL, so lastfactuur stays 0.
                    sqlQuery = "select max(fldinvoiceid) from tblinvoice where fldreservationid = " & cReservation & ";"
                    Dim rs As New ADODB.Recordset
                    rs.Open(sqlQuery, conn)
                    If Not IsDBNull(rs(0).Value) Then
                        lastfactuur = rs(0).Value
                    End If
                    rs.Close()
                    ' With no invoice, eom_template stays empty, and the later attach and delete
                    ' steps both test its length and skip.
                    If lastfactuur > 0 Then
                        Dim pv As New clPrintPreview
                        ' PrintTemplate returns a file path that is attached to the message and
                        ' deleted once the .eml is saved.
                        eom_template = pv.PrintTemplate(conn, ClGlobal.TemplateType.Invoice, lastfactuur, True, ClGlobal.InvoiceDestination.mailinvoice, False)
                    End If

                    Finally
                        mysql.Close(conn)
                    End Try
                End If


                ' The mail folder is emptied and recreated so images from an earlier export are
                ' not left beside the new HTML.
                If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "mail")) Then _
                    My.Computer.FileSystem.DeleteDirectory(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "mail"), FileIO.DeleteDirectoryOption.DeleteAllContents)
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "mail"))

                ' HTML export target; the editor's images are written into the same folder through
                ' DocumentBasePath.
                Dim sAttachImageName As String = IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "mail", "document.htm")

                Dim mailSaveSettings As New SaveSettings
                mailSaveSettings.PageMargins = txMail.PageMargins
                mailSaveSettings.PageSize = txMail.PageSize
                mailSaveSettings.ImageMaxResolution = 300
                mailSaveSettings.DocumentBasePath = IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "mail")

                For Each tImage As TXTextControl.Image In txMail.Images
                    tImage.ExportFilterIndex = 4
                Next

                txMail.Save(sAttachImageName, StreamType.HTMLFormat, mailSaveSettings)


                Dim emailman As New MailMan
                emailman.UnlockComponent("MAILMAN_UNLOCK_CODE")
                Dim mailMsg As New Email
                Dim mailbody As String = ""
                Dim success As Boolean
                ' Chilkat Mht reads the saved HTML and its images and produces MIME text; UseCids
                ' makes images travel as related parts referenced by content-id rather than as
                ' external links.
                Dim mhtConverter As New Chilkat.Mht
                mhtConverter.UnlockComponent("MHT_UNLOCK_CODE")

                'Make sure the images are embedded:
                mhtConverter.UseCids = True

                ' An empty or Nothing result ends the send with a warning; the Finally block still
                ' removes the PDF files.
                mailbody = mhtConverter.GetEML(sAttachImageName)
                If mailbody = Nothing Then
                    cm.CreateWarning("Mail kon niet opgeslagen worden", 0, 0, Nothing, False)
                    Exit Sub
                End If

                ' Parsing the MIME text into the Email object keeps the HTML body and its embedded
                ' images, and the attachments and headers are added on top of it.
                success = mailMsg.SetFromMimeText(mailbody)
                If success <> True Then
                    Console.WriteLine(mailMsg.LastErrorText)
                    cm.CreateWarning("Mail kon niet opgeslagen worden", 0, 0, Nothing, False)
                    Exit Sub
                End If

                If AllowAttachements Then
                    If ClGlobal.ST1(267) = False Then
                        ' RenameFile takes only a new name, so the file stays in maildocuments,
                        ' which is exactly where filename points.
                        If My.Computer.FileSystem.FileExists(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "document.pdf")) Then
                            My.Computer.FileSystem.RenameFile(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "document.pdf"), prtname)
                            mailMsg.AddFileAttachment(filename)
                        End If
                    End If

                End If


                If eom_template.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(eom_template) Then
                        mailMsg.AddFileAttachment(eom_template)

                    End If
                End If

                ' Adds each list entry's GetInfo value as an attachment path, in list order.
                For Each itm As clsLibrary.lstItem In listAttachements.Items
                    mailMsg.AddFileAttachment(itm.GetInfo)
                Next


                ' The whole To box goes in as one address with an empty display name; Cc and Bcc
                ' are added the same way only when they are not blank.
                mailMsg.AddTo("", txtTo.Text)
                If txtCc.Text.Length > 0 Then mailMsg.AddCC("", txtCc.Text)

                If txtBcc.Text.Length > 0 Then
                    mailMsg.AddBcc("", txtBcc.Text)
                End If

                'add invisible recipient
                If ClGlobal.ST1(172) Then
                    ' When setting ST1(172) is on, the sender gets a blind copy, using the same
                    ' name and address as the From fields below.
                    mailMsg.AddBcc(ClGlobal.ST3(3), ClGlobal.ST3(105))
                End If


                'Set the from email address
                mailMsg.FromAddress = ClGlobal.ST3(105)

                'Optionally set a friendly from name
                'that will appear in the email client
                'before the email is opened.  If the
                'FromName is unspecified, then the
                'user may only see the FromAddress,
                'and thus may not recognize your email.
                mailMsg.FromName = ClGlobal.ST3(3)

                'add subject
                mailMsg.Subject = txtSubject.Text

                If chkImportance.Checked Then
                    ' Sets the message's X-Priority header to "1 (High)".
                    mailMsg.AddHeaderField("X-Priority", "1 (High)")
                End If

                If chkReturnReceipt.Checked Then
                    mailMsg.ReturnReceipt = True
                End If

                If chkReadConfirmation.Checked Then
                    ' Asks the recipient's client to send a read notification to the sender
                    ' address in angle brackets.
                    mailMsg.AddHeaderField("Disposition-Notification-To", "<" & ClGlobal.ST3(105) & ">")
                End If

                ' Creates GlobalDir\mail and then GlobalDir\mail\output, each level only if it is
                ' missing.
                Dim ePath As String = IO.Path.Combine(ClGlobal.GlobalDir, "mail")
                If Not My.Computer.FileSystem.DirectoryExists(ePath) Then _
                    My.Computer.FileSystem.CreateDirectory(ePath)
                ePath = IO.Path.Combine(ePath, "output")
                If Not My.Computer.FileSystem.DirectoryExists(ePath) Then _
                    My.Computer.FileSystem.CreateDirectory(ePath)
                ' Adds ten-thousandths of a second to the stamp, so two saves within one second
                ' normally get different names.
                Dim eFileName As String = Format(Now, "yyyyMMddhhmmssffff") + ".eml"

                ' In VIRTUAL mode the .eml goes to PRESYSFOLDER\outbox together with a .txt of the
                ' same base name that holds server, database, user and password joined by
                ' semicolons.
                If Not ClGlobal.VIRTUAL Then
                    ' The return value of SaveEml is not checked on this path, so a failed save
                    ' gives no warning.
                    mailMsg.SaveEml(IO.Path.Combine(ePath, eFileName))
                Else
                    If mailMsg.SaveEml(IO.Path.Combine(ClGlobal.PRESYSFOLDER, "outbox", eFileName)) Then
                        Dim fName As String = IO.Path.Combine(ClGlobal.PRESYSFOLDER, "outbox", Path.GetFileNameWithoutExtension(eFileName)) + ".txt"
                        System.IO.File.WriteAllText(fName, ClGlobal.Server & ";" & ClGlobal.Database & ";" & ClGlobal.UID & ";" & ClGlobal.PWD)


                    Else
                        cm.CreateWarning("Mail " & eFileName & " kon niet opgeslagen worden", 0, 0, Nothing, False)


                    End If
                End If

                ' The invoice file is removed only when no exception occurred earlier; the Finally
                ' block below does not touch it.
                If eom_template.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(eom_template) Then
                        My.Computer.FileSystem.DeleteFile(eom_template)
                    End If
                End If

            Catch ex As Exception
                ' Logs the exception with the last SQL text that was built, then shows its message
                ' as a warning.
                mysql.Errorhandler(ex.Message, ex.ToString, False, sqlQuery, 0, False, False)
                cm.CreateWarning(ex.Message, ClGlobal.CurrentUser, 0, Nothing, False)
            Finally
                ' Removes document.pdf if it was never renamed and the renamed copy if it was, so
                ' neither file is left in maildocuments.
                If My.Computer.FileSystem.FileExists(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "document.pdf")) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(ClGlobal.GlobalDir, "maildocuments", "document.pdf"))
                If My.Computer.FileSystem.FileExists(filename) Then                                               'indien de file bestaat
                    My.Computer.FileSystem.DeleteFile(filename)                                                   'verwijder dan
                End If
            End Try

            Me.Cursor = Cursors.Default
        Else
            'bewaar de mail in de tblmailque
            If Not documentid = 0 Then
                ' fldid is sent as 0 and the document and user ids are written into the SQL text;
                ' the four placeholders take To, Cc, Bcc and Subject in that order.
                Dim updatestr As String = "insert into tblmailque (fldid,flddoc,flduserid,fldto,fldcc,fldbcc,fldsubject)" & _
                             "values(0," & documentid & "," & ClGlobal.CurrentUser & ",?,?,?,?);"

                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = conn
                    cmd.CommandText = updatestr
                    For Each value As String In New String() {txtTo.Text, txtCc.Text, txtBcc.Text, txtSubject.Text}
                        ' Each placeholder gets its own wide-string input parameter; Math.Max
                        ' keeps the declared size at 1, so an empty Cc is sent with size 1 and an
                        ' empty value.
                        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, value.Length), value))
                    Next
                    cmd.Execute()
                Catch ex As Exception
                    ' An insert failure is only shown here; btOK_Click still closes the form with
                    ' OK.
                    MessageBox.Show(ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Finally
                    mysql.Close(conn)
                End Try

            Else
                cm.CreateWarning("Deze mail kan niet in de wachtrij geplaatst worden.", 0, 0, Nothing, False)
                GoTo SendNow
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns an empty string at once when ST1(204) is set; otherwise it issues a request to url
    ''' and reads the whole response body as text.
    ''' </summary>
    Private Function HttpContent(ByVal url As String) As String
        Dim result As String = ""
        If ClGlobal.ST1(204) = True Then Return result
        Dim rs As System.Net.WebRequest = System.Net.WebRequest.Create(url)
        Dim strRead As StreamReader = New StreamReader(rs.GetResponse.GetResponseStream())
        result = strRead.ReadToEnd()
        strRead.Close()
        Return result
    End Function

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        ' With an empty To box, nothing is logged or sent and the form stays open after the
        ' message.
        If txtTo.Text.Length > 0 Then
            Dim cm As New clCommon
            Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' The transaction is recorded before sending, with To and Cc joined by a comma, so it
            ' is logged even when SendMail later fails.
            cm.UpdateGdprTransactions(conn, ClGlobal.CurrentUsername, Me.cCustomer, "", "Email", Me.txtSubject.Text, txtTo.Text & "," & txtCc.Text, "", "", "")
            mysql.Close(conn)


            ' SendMail catches its own errors, so the form closes with OK whether or not the mail
            ' was saved.
            SendMail()
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            ' Uses translated texts when ClGlobal._ML is set and the Dutch defaults otherwise.
            MsgBox(IIf(ClGlobal._ML, ClGlobal._TL(498), "Email adres onbekend!"), MsgBoxStyle.Information, IIf(ClGlobal._ML, ClGlobal._TL(17), "Waarschuwing"))
        End If
    End Sub

    Private Sub frmMail_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        ' Runs on every activation; it only hides the checkbox and never shows it again.
        If cReservation = 0 Then
            chkSendInvoiceAsAttachment.Visible = False
        End If
    End Sub

    Private Sub frmMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Translate()

    End Sub

    ''' <summary>
    ''' Replaces the caption and label texts only in multilingual mode; on an error they keep their
    ''' designer text and the error is logged.
    ''' </summary>
    Private Sub Translate()
        Try
            If ClGlobal._ML Then
                Me.Text = ClGlobal._TL(492)
                Label1.Text = ClGlobal._TL(493)
                Label2.Text = ClGlobal._TL(494)
                Label3.Text = ClGlobal._TL(495)
                Label4.Text = ClGlobal._TL(3209)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Handles btOpen; adds one list entry per chosen file with its display name and full path, and
    ''' picking the same file again adds a duplicate.
    ''' </summary>
    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        Dim oDialog As New OpenFileDialog
        Dim filelist() As String
        With oDialog
            .Filter = "*.*|*.*"
            .Multiselect = True
            .SupportMultiDottedExtensions = False
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                filelist = oDialog.FileNames
                For Each datei As String In filelist
                    Me.listAttachements.Items.Add(New clsLibrary.lstItem("0", My.Computer.FileSystem.GetName(datei), datei, 0))
                Next
            End If
        End With

    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        ' SelectedIndex is -1 when nothing is selected, so a click with no selection does nothing.
        If Me.listAttachements.SelectedIndex > -1 Then Me.listAttachements.Items.RemoveAt(Me.listAttachements.SelectedIndex)
    End Sub

    ''' <summary>
    ''' Picks a letter id from settings by the customer's language, where English and Undefined
    ''' share one id; any other language leaves itemid at 0, and the editor is left untouched.
    ''' </summary>
    Public Sub GetMaildoc()
        Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim cm As New clCommon
        Dim lng As ClGlobal.Languages = cm.CustomerLanguage(conn, cCustomer)
        Dim itemid As Long = 0
        Select Case lng
            Case ClGlobal.Languages.English, ClGlobal.Languages.Undefined
                itemid = ClGlobal.ST2(220)
            Case ClGlobal.Languages.Dutch
                itemid = ClGlobal.ST2(221)
            Case ClGlobal.Languages.German
                itemid = ClGlobal.ST2(222)
            Case ClGlobal.Languages.Danish
                itemid = ClGlobal.ST2(223)
        End Select

        If itemid <> 0 Then
            ' The version is part of the cached file name that DefaultDocument returns, so a new
            ' version is fetched from the database again instead of reusing an older copy.
            Dim doc_version As Integer = cm.getdocumentversion(conn, itemid)
            Dim lco As New Local
            Dim defaultname As String = lco.DefaultDocument(itemid, doc_version)
            If Not My.Computer.FileSystem.FileExists(defaultname) Then
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT fldletter from tbldefaultletters where fldletterid = " & itemid & ";", conn)
                ' The stored letter is written to the cache path as binary; adSaveCreateNotExist
                ' is enough here because the file was just found missing.
                If Not rs.EOF Then
                    Dim MyADOstream As New ADODB.Stream
                    MyADOstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                    MyADOstream.Open()
                    MyADOstream.Write(rs("fldletter").Value)
                    MyADOstream.SaveToFile(defaultname, ADODB.SaveOptionsEnum.adSaveCreateNotExist)
                    MyADOstream.Close()
                End If
                rs.Close()
            End If
            ' Loads the letter as a Word document and then merges customer and reservation data
            ' into the editor.
            txMail.Load(defaultname, StreamType.MSWord)
            lco.Mergedocument(conn, txMail, True, 100, True, cCustomer, cReservation, 0, 0, 0, 0)
        End If
        mysql.Close(conn)
    End Sub


    ''' <summary>
    ''' Same load-and-merge steps as GetMaildoc, but the user chooses the letter, and the dialog is
    ''' filled with Undefined as the language.
    ''' </summary>
    Private Sub btDocument_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDocument.Click
        Dim fDef As New frmDefault
        Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
        fDef.Getdocuments(conn, ClGlobal.Languages.Undefined, ClGlobal.DocumentAction.Open)
        If fDef.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim cm As New Local
            Dim defaultname As String = cm.DefaultDocument(fDef.lResult.GetID, fDef.lResult.getVersion)
            If Not My.Computer.FileSystem.FileExists(defaultname) Then
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT fldletter from tbldefaultletters where fldletterid = " & fDef.lResult.GetID & ";", conn)
                If Not rs.EOF Then
                    Dim MyADOstream As New ADODB.Stream
                    MyADOstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                    MyADOstream.Open()
                    MyADOstream.Write(rs("fldletter").Value)
                    MyADOstream.SaveToFile(defaultname, ADODB.SaveOptionsEnum.adSaveCreateNotExist)
                    MyADOstream.Close()
                End If
                rs.Close()
            End If
            txMail.Load(defaultname, StreamType.MSWord)
            cm.Mergedocument(conn, txMail, True, 100, True, cCustomer, cReservation, 0, 0, 0, 0)
        End If
        ' The connection is closed whether or not the user confirmed the dialog.
        mysql.Close(conn)
    End Sub
End Class
