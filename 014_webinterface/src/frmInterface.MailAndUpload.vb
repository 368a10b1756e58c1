' Sends mail and uploads files for the interface form. SendMessages walks every file in moduledir,
' creating the folder if it is missing, and for each file unlocks a fresh Chilkat MailMan and
' passes it with the path to SendQueuedMail. SendQueuedMail loads the file as an EML message,
' applies SMTP settings, optionally strips attachments or adds a Bcc, sends, optionally archives
' the message into tblsendmails, and deletes the file on success. SimpleMessage and Button1_Click
' send single messages through System.Net.Mail instead, and both mail paths write to the
' txtMessage log through SetMessage.
Imports JalveRix
Imports ZenneRo
Imports System.Text
Imports System.IO
Imports System.Net

Partial Public Class frmInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Appends one log line: the timestamp, then " =&gt; " when lSend is True or " &lt;= "
    ''' otherwise, then the text and a newline, e.g. lSend False with "x" gives "dd/MM/yyyy HH:mm:ss
    ''' &lt;= x". MessageCounter is incremented first, so it counts calls even if appending fails;
    ''' any exception is swallowed.
    ''' </summary>
    Private Sub SetMessage(ByVal lSend As Boolean, ByVal lMessage As String)
        Try
            MessageCounter = MessageCounter + 1
            txtMessage.Text += Format(Now, "dd/MM/yyyy HH:mm:ss")
            If lSend = True Then
                txtMessage.Text += " => "
            Else
                txtMessage.Text += " <= "
            End If
            txtMessage.Text += lMessage + vbNewLine
            ' Moving the caret to the end before ScrollToCaret keeps the newest line in view.
            txtMessage.SelectionStart = txtMessage.Text.Length
            txtMessage.ScrollToCaret()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Sends a UTF-8 report to lTo with ST3(104) as SMTP host and ST3(105), displayed as ST3(3), as
    ''' sender; no credentials are set. Only the Send call is inside the Try, so a bad address
    ''' throws to the caller, while a send failure becomes a cm.CreateWarning carrying the address
    ''' and exception text.
    ''' </summary>
    Private Sub SimpleMessage(ByVal lMessage As String, ByVal lTo As String)
        Dim SmptClient As System.Net.Mail.SmtpClient
        Dim FromAddress As System.Net.Mail.MailAddress
        Dim ToAddress As System.Net.Mail.MailAddress
        Dim Message As System.Net.Mail.MailMessage
        SmptClient = New System.Net.Mail.SmtpClient(ST3(104))
        FromAddress = New System.Net.Mail.MailAddress(ST3(105), ST3(3))
        ToAddress = New System.Net.Mail.MailAddress(lTo, "to:" & lTo)
        Message = New System.Net.Mail.MailMessage(FromAddress, ToAddress)
        Message.Subject = "Webmodule : reservation report"
        Message.SubjectEncoding = System.Text.Encoding.UTF8
        Dim mTmp As String
        mTmp = "Customer : " & ST3(3) & vbNewLine
        mTmp &= "Date/time" & Now & vbNewLine
        mTmp &= vbNewLine
        mTmp &= "Message :" & vbLf
        mTmp &= lMessage & vbLf
        mTmp &= vbLf
        Message.Body = mTmp
        Try
            Message.BodyEncoding = System.Text.Encoding.UTF8
            Message.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None
            SmptClient.Send(Message)
        Catch ex As Exception
            cm.CreateWarning("fout versturen mail" & vbNewLine & "Mailadres : " & lTo & vbNewLine & ex.Message, 0, 0, Nothing, False)
        End Try
        ' Runs whether or not the send succeeded, because the Catch does not rethrow.
        Message.Dispose()
    End Sub
    ''' <summary>
    ''' Does nothing unless the SMTP host ST3(104) is non-empty. If unlocking fails, the function
    ''' exits, leaving that file and every later one for a future call. Any exception is passed to
    ''' mysql.Errorhandler and ends the loop.
    ''' </summary>
    Function SendMessages() As Integer
        Try
            'always check if messges has to be sent
            If ST3(104).Length > 0 Then
                Dim currentDir As String
                currentDir = moduledir
                ' Creating the folder first keeps GetFiles from failing; a new, empty folder
                ' simply yields no iterations.
                If Not My.Computer.FileSystem.DirectoryExists(currentDir) Then My.Computer.FileSystem.CreateDirectory(currentDir)
                ' The file list is built before the loop starts, so SendQueuedMail deleting a file
                ' does not disturb the iteration.
                For Each foundFile As String In My.Computer.FileSystem.GetFiles(currentDir)
                    Dim success As Boolean

                    ' Create the component that is used to load an Email MIME object:
                    Dim email As Chilkat.Email
                    ' A new MailMan is needed on each pass because SendQueuedMail disposes the one
                    ' it is given.
                    Dim mailman As Chilkat.MailMan

                    ' Create the mailman object that is used for sending and receiving
                    ' MIME has the email methods, and MailMan has the internet access methods.
                    mailman = New Chilkat.MailMan

                    ' Unlocking must succeed before SendQueuedMail can use this mailman.
                    success = mailman.UnlockComponent("CHILKAT_UNLOCK_CODE")
                    If (success <> True) Then
                        Exit Function
                    End If
                    SendQueuedMail(mailman, foundFile)
                Next
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Function

    ' Sends one queued file with a mailman that SendMessages has unlocked.
    Sub SendQueuedMail(ByVal mailman As Chilkat.MailMan, ByVal foundFile As String)
                    ' Owns both the mailman it receives and the Email it creates, and disposes
                    ' them on the normal path and on a load failure.
                    Dim success As Boolean
                    Dim email As Chilkat.Email

                    ' Set the SMTP server.
                    mailman.SmtpHost = ST3(104)
                    mailman.SmtpSsl = ST1(284)
                    ' A port of 0 falls back to 25, e.g. 0 gives 25 and 587 stays 587.
                    mailman.SmtpPort = IIf(ST2(265) = 0, 25, ST2(265))
                    ' Credentials are applied only when the username ST3(113) is non-empty.
                    If ST3(113).Length > 0 Then
                        mailman.SmtpUsername = ST3(113)
                        mailman.SmtpPassword = ST3(114)
                    End If
                    ' ----------------------------------------------------------------
                    ' Step 1:  Load the saved email MIME...
                    ' ----------------------------------------------------------------

                    email = New Chilkat.Email

                    ' On a load failure, the file is logged, left in place and tried again on the
                    ' next SendMessages pass.
                    success = email.LoadEml(foundFile)
                    If (success <> True) Then
                        SetMessage(False, "Fout bij laden van e-mail!")
                        email.Dispose()
                        mailman.Dispose()
                        Exit Sub
                    End If


                    ' ----------------------------------------------------------------
                    ' Step 3:  Remove the attachments...
                    ' ----------------------------------------------------------------

                    If ST1(267) Then
                        'no attachment are to be sent : drop attachments (will be send afterwards
                        email.DropAttachments()
                    End If


                    ' ----------------------------------------------------------------
                    ' Step 4:  Send the email...
                    ' ----------------------------------------------------------------

                    ' The mailman object must have the SmtpHost, SmtpLogin, SmtpPassword,
                    ' etc. set to valid values before calling SendEmail.

                    ' For testing, let's bcc content in reservation to this account...
                    If ST1(8) Then
                        ' The Bcc is added only when ST1(8) is set and the address ST3(105) is
                        ' non-empty; ST3(3) is the display name.
                        If ST3(105).Length > 0 Then
                            email.AddBcc(ST3(3), ST3(105))
                        End If
                    End If

                    ' success is reused below, so only a successful send leads to archiving and
                    ' deletion.
                    success = mailman.SendEmail(email)
                    If (success <> True) Then
                        SetMessage(False, "Fout bij versturen van e-mail!")
                    Else
                        ' Archiving runs only after a successful send and when ST1(20) is set.
                        ' With ST1(21) set, the stripped message overwrites the queued file before
                        ' that file is read into the stream, so the stored copy has no attachments
                        ' and fldNoAttachements is 1.
                        If ST1(20) Then
                            'save sent mail (with attachments) in database
                            If ST1(21) Then
                                email.DropAttachments()
                                email.SaveEml(foundFile)
                            End If
                            Dim mcConn As ADODB.Connection
                            Dim adotmp As ADODB.Recordset
                            mcConn = mysql.open("", "", "", "", True)
                            adotmp = New ADODB.Recordset
                            Try
                            ' Cursor type 3 (static) and lock type 3 (optimistic) give an
                            ' updatable recordset, so AddNew and Update can append the row.
                            adotmp.Open(" SELECT * from tblsendmails where fldsendid = 0;", mcConn, 3, 3)
                            adotmp.AddNew()
                            adotmp.Fields("flddatetime").Value = Now
                            adotmp.Fields("flduserid").Value = CurrentUser
                            ' Only the first To address is recorded.
                            adotmp.Fields("fldemail").Value = email.GetToAddr(0)
                            Dim objStream As ADODB.Stream
                            objStream = New ADODB.Stream()
                            objStream.Type = ADODB.StreamTypeEnum.adTypeBinary
                            objStream.Open()
                            ' The EML file is read as raw bytes, and those bytes go into
                            ' fldmessage.
                            objStream.LoadFromFile(foundFile)
                            adotmp.Fields("fldmessage").Value = objStream.Read()
                            objStream.Close()
                            objStream = Nothing

                            adotmp.Fields("flddeleted").Value = False
                            adotmp.Fields("fldavailable").Value = 1
                            If ST1(21) Then
                                adotmp.Fields("fldNoAttachements").Value = 1
                            Else
                                adotmp.Fields("fldNoAttachements").Value = 0
                            End If
                            adotmp.Update()
                            Finally
                                ' The Finally closes the connection and recordset even if the
                                ' insert fails. The exception still leaves SendQueuedMail, which
                                ' skips disposal and deletion, so SendMessages' handler takes it
                                ' and the file stays queued.
                                mysql.Close(mcConn)
                                If adotmp.State <> ADODB.ObjectStateEnum.adStateClosed Then adotmp.Close()
                            End Try
                        End If
                    End If
                    ' ----------------------------------------------------------------
                    ' Done.
                    ' Be sure to always dispose of any object that
                    ' has a Dispose method after using it!
                    ' ----------------------------------------------------------------
                    email.Dispose()
                    ' The queued file is deleted only after a successful send, so a failed one is
                    ' attempted again on a later call.
                    If success Then My.Computer.FileSystem.DeleteFile(foundFile)
                    mailman.Dispose()
    End Sub
    ''' <summary>
    ''' Sends a test mail only when host ST3(104), recipient ST3(105) and sender ST3(124) are all
    ''' non-empty; otherwise nothing happens and nothing is logged. The sender shows as ST3(125) and
    ''' the recipient as ST3(3).
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim FromAddress As System.Net.Mail.MailAddress
        Dim ToAddress As System.Net.Mail.MailAddress
        Dim Message As System.Net.Mail.MailMessage
        Dim SmptClient As System.Net.Mail.SmtpClient
        Try
            If ST3(104).Length > 0 And ST3(105).Length > 0 And ST3(124).Length > 0 Then
                SmptClient = New System.Net.Mail.SmtpClient(ST3(104))
                SetMessage(False, "from : " & ST3(124))
                FromAddress = New System.Net.Mail.MailAddress(ST3(124), ST3(125))
                SetMessage(False, "till : " & ST3(105))
                ToAddress = New System.Net.Mail.MailAddress(ST3(105), ST3(3))
                Message = New System.Net.Mail.MailMessage(FromAddress, ToAddress)
                Message.Subject = "New reservation" ' subject
                Message.SubjectEncoding = System.Text.Encoding.UTF8
                Dim mTmp As String
                mTmp = "Dit is een testmail!"
                Message.Body = mTmp
                Message.BodyEncoding = System.Text.Encoding.UTF8
                Message.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None


                If ST3(113).Length > 0 Then
                    SetMessage(False, "Credentials : ")
                    SetMessage(False, "username : " & ST3(113))
                    ' The password itself is never written to the log, only asterisks.
                    SetMessage(False, "pwd : ******")

                    SmptClient.Credentials = New System.Net.NetworkCredential(ST3(113), ST3(114))
                End If
                ' A send failure is handled here with a warning and no failure log line. Errors
                ' while building the message reach the outer Catch, which logs, calls
                ' mysql.Errorhandler and warns.
                Try
                    SmptClient.Send(Message)
                    SetMessage(False, "Versturen van de test mail is gelukt")
                Catch ex As Exception
                    cm.CreateWarning("Fout bij versturen mail" & vbLf & ST3(105) & vbNewLine & ex.Message, 0, 0, Nothing, False)
                End Try
                Message.Dispose()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "webinterface, error sending mail", 0, False, False)
            SetMessage(False, "Fout bij versturen van de test mail")
            cm.CreateWarning("Fout bij versturen mail" & vbLf & ST3(105) & vbNewLine & ex.Message, 0, 0, Nothing, False)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Ends the whole application, not only this form.
        Application.Exit()
    End Sub

    Private Sub NotifyIcon1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseClick
        ' Brings back the form that Button3 hides.
        Me.Show()
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Hide()
    End Sub
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CheckRequests(True)
    End Sub

    Private Sub txtMessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMessage.TextChanged

    End Sub

    ''' <summary>
    ''' Builds a multipart/form-data body by hand: an opening boundary, a part header naming the
    ''' field and file, the file bytes and a closing boundary. The filename sent is filePath exactly
    ''' as passed, including any folders.
    ''' </summary>
    Private Sub HttpUploadFile(ByVal uri As String, ByVal filePath As String, ByVal fileParameterName As String, ByVal contentType As String)
        ' Using the current tick count in hex makes the boundary differ between calls, so it is
        ' unlikely to occur inside the file data.
        Dim boundary = "---------------------------" & DateTime.Now.Ticks.ToString("x")
        ' The leading newline comes before the first boundary; text before the first delimiter is
        ' preamble and is ignored by multipart parsers.
        Dim boundaryBytes = Encoding.ASCII.GetBytes(Environment.NewLine & "--" & boundary & Environment.NewLine)

        Dim request = DirectCast(WebRequest.Create(uri), HttpWebRequest)
        request.ContentType = "multipart/form-data; boundary=" & boundary
        request.Method = "POST"
        request.KeepAlive = True
        request.Credentials = System.Net.CredentialCache.DefaultCredentials

        Using requestStream = request.GetRequestStream()
            Dim headerTemplate = "Content-Disposition: form-data; name=""{0}""{1}{1}{2}"
            requestStream.Write(boundaryBytes, 0, boundaryBytes.Length)
            Dim formItem As String
            'fileparametername should be "myfile" (test form on module site ...
            formItem = "Content-Disposition: form-data; name=""{0}""; filename=""{1}""" & Environment.NewLine & "Content-Type: {3}{2}{2}"
            ' {2} appears twice so the headers end with a blank line, e.g. name "myfile", path
            ' "c:\a.txt" and type "text/plain" give the Content-Disposition line, then
            ' "Content-Type: text/plain", then an empty line.
            formItem = String.Format(formItem, fileParameterName, filePath, Environment.NewLine, contentType)

            MsgBox(formItem)
            Dim formItemBytes = Encoding.UTF8.GetBytes(formItem)
            requestStream.Write(formItemBytes, 0, formItemBytes.Length)


            ' Write the file data directly to the Stream, rather than serializing it to a string.
            Using fileStream = New FileStream(filePath, FileMode.Open, FileAccess.Read)
                ' A VB array bound is the upper index, so the buffer holds 4097 bytes. Each pass
                ' writes only bytesRead bytes, so the last partial chunk is not padded.
                Dim buffer = New Byte(4096) {}
                Dim bytesRead As Int32 = fileStream.Read(buffer, 0, buffer.Length)

                Do While bytesRead > 0
                    requestStream.Write(buffer, 0, bytesRead)
                    bytesRead = fileStream.Read(buffer, 0, buffer.Length)
                Loop
            End Using

            ' The delimiter ending in "--" marks the end of the multipart body.
            Dim trailer = Encoding.ASCII.GetBytes(Environment.NewLine & "--" + boundary & "--" & Environment.NewLine)
            requestStream.Write(trailer, 0, trailer.Length)


        End Using

        Dim response As WebResponse = Nothing

        Try
            ' The request is sent here. A success body is shown in a message box; for an HTTP
            ' error status, the WebException carries the response, whose body goes to debug output
            ' before it is closed. Any other exception propagates.
            response = request.GetResponse()

            Using responseStream = response.GetResponseStream()
                Using responseReader = New StreamReader(responseStream)
                    Dim responseText = responseReader.ReadToEnd()
                    MsgBox(responseText)
                End Using
            End Using

        Catch exParam As WebException
            response = exParam.Response
            If Not (response Is Nothing) Then
                Using reader = New StreamReader(response.GetResponseStream())
                    Dim s As Object = reader.ReadToEnd()
                    Debug.Write(s)
                End Using
                response.Close()
            End If
        Finally
            request = Nothing
        End Try
    End Sub


    Private Sub btTestUpload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btTestUpload.Click
        ' Uses the built-in My.Computer.Network.UploadFile with a fixed local file and address;
        ' HttpUploadFile is not involved.
        My.Computer.Network.UploadFile("c:\data\test.txt", "http://upload.example/module/uploadfile.php")

    End Sub

    Private Sub Label4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Label4.Click

    End Sub
End Class
