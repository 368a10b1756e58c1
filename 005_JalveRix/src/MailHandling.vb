' Moves mail between a POP3/SMTP server, folders under GlobalDir\mail, and the database tables
' tblmails and tblsendmails. DownloadPop3 pulls every message the server hands over, stores each
' raw .eml in tblmails and returns how many rows it wrote. SendMessages sends each .eml file in
' the output folder, can archive it in tblsendmails, and moves failed ones to errormail. The
' nested Mail class goes the other way, rebuilding one stored message from the database into
' cached .eml, .txt and .mht files for display. Server names, credentials and switches come from
' the ST1, ST2 and ST3 lookups, and database work goes through clMySQL.
Imports ADODB
Imports Chilkat

Public Class MailHandling
    ''' <summary>
    ''' One clMySQL instance shared by both top-level methods for opening and closing connections
    ''' and reporting errors.
    ''' </summary>
    Dim mysql As New clMySQL

    ''' <summary>
    ''' Returns the number of messages actually written to tblmails, so messages that fail to save
    ''' or to insert are not counted. Any failure before the message loop is logged and the method
    ''' returns 0.
    ''' </summary>
    Public Function DownloadPop3() As Integer
        Dim lCount As Integer = 0
        ' Progress marker passed to Errorhandler so a logged exception shows which stage failed. 1
        ' means setup, 2 means transfer, 3 and 4 mean folder preparation, 5 and up means message
        ' handling, 5000 means bundle cleanup and 6000 means mailman cleanup.
        Dim iErrorloc As Integer = 0
        Try
            iErrorloc = 1

            Dim bundle As EmailBundle
            Dim mailman As MailMan
            mailman = New MailMan

            mailman.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

            ' Set the POP3 mail server, POP3 login, and password:
            mailman.MailHost = ST3(52)
            mailman.PopPassword = ST3(54)
            mailman.PopUsername = ST3(53)

            ' SSL and a custom port are set only when this switch is on. Otherwise the library's
            ' default POP3 port is used.
            If ST1(278) = True Then
                mailman.PopSsl = True
                mailman.MailPort = ST2(263)
            End If

            iErrorloc = 2

            ' Fetches all waiting messages in one call. The result can be Nothing, which is
            ' checked before the loop.
            bundle = mailman.TransferMail()

            iErrorloc = 3

            ' Loop over the email one at a time.
            Dim i As Long

            ' The New folder is created up front because each message is written there as tmp.eml
            ' before it is loaded into the database.
            Dim lDir As String = IO.Path.Combine(GlobalDir, "mail")
            If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                My.Computer.FileSystem.CreateDirectory(lDir)
            End If
            lDir = IO.Path.Combine(lDir, "New")
            If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                My.Computer.FileSystem.CreateDirectory(lDir)
            End If

            iErrorloc = 4

            If IsNothing(bundle) = False Then
                For i = 0 To bundle.MessageCount - 1
                    ' Gives each message two marker values. Message 0 uses 5, then 6 once the old
                    ' temp file is cleared. Message 1 uses 7 and 8, and so on.
                    iErrorloc = CInt(5 + 2 * i)
                    Dim email As Chilkat.Email = Nothing
                    ' This per-message Try logs a failure and moves on to the next message, so one
                    ' bad message does not stop the rest of the bundle.
                    Try

                    ' Get the next email.
                    email = bundle.GetEmail(i)

                    ' Every message reuses the same temp file name. The old copy is deleted first
                    ' so SaveEml writes a fresh file for this message.
                    Dim lFileLocationEML As String = IO.Path.Combine(lDir, "tmp.eml")

                    lstStatusMessages.Add(Now & " : " & email.FromName)

                    If My.Computer.FileSystem.FileExists(lFileLocationEML) = True Then
                        My.Computer.FileSystem.DeleteFile(lFileLocationEML)
                    End If

                    iErrorloc = iErrorloc + 1

                    ' If the message cannot be written to disk, no row is inserted and the count
                    ' is not increased.
                    If email.SaveEml(lFileLocationEML) = True Then
                        Dim con As Connection = Nothing
                        Dim rs As Recordset = Nothing
                        Dim eo As Stream
                        Try
                        con = mysql.open("", "", "", "", True)
                        rs = New Recordset
                        ' The filter is only a way to open an updatable recordset on tblmails for
                        ' AddNew. Rows are never read from it.
                        rs.Open(" SELECT * from tblmails where fldmailid = 0;", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        rs.AddNew()
                        rs.Fields("flddatetime").Value = Now
                        ' A new row starts unhandled, with no handler, customer or reservation.
                        ' The handled time is only a placeholder of the download time.
                        rs.Fields("fldhandled").Value = 0
                        rs.Fields("fldhandledby").Value = 0
                        rs.Fields("fldhandleddatetime").Value = Now
                        rs.Fields("fldremark").Value = ""
                        rs.Fields("fldcustomerid").Value = 0
                        rs.Fields("fldreservationid").Value = 0

                        ' The saved .eml is read back as binary through an ADO Stream, and the
                        ' whole file (Read(-1)) goes into the fldmail column.
                        eo = New Stream
                        eo.Type = StreamTypeEnum.adTypeBinary
                        eo.Open()
                        eo.LoadFromFile(lFileLocationEML)
                        rs.Fields("fldmail").Value = eo.Read(-1)
                        eo.Close()
                        eo = Nothing
                        rs.Update()

                        ' The count increases only after Update succeeds.
                        lCount = lCount + 1
                        Finally
                            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then
                                ' If an exception left a pending AddNew, it is cancelled before
                                ' Close so a half-filled row is not committed.
                                If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                                rs.Close()
                            End If
                            If con IsNot Nothing Then mysql.Close(con)
                        End Try

                    End If

                    Catch exMail As Exception
                        mysql.Errorhandler(exMail.Message, exMail.ToString, False, , iErrorloc)
                    Finally
                    ' Discard the email (frees the memory) now
                    ' that we're done with it.
                    If email IsNot Nothing Then email.Dispose()
                    End Try

                Next
                ' The bundle is disposed only after every message has been processed.
                iErrorloc = 5000
                bundle.Dispose()
            End If
            iErrorloc = 6000
            mailman.Dispose()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, , iErrorloc)

        End Try
        Return lCount
    End Function

    ''' <summary>
    ''' Returns the number of outbox files it tried, not the number sent successfully. Nothing is
    ''' done when no SMTP host is configured.
    ''' </summary>
    Public Function SendMessages() As Integer
        Dim lTotCount As Integer = 0
        Try
            If ST3(104).Length > 0 Then
                Dim lDir As String = IO.Path.Combine(GlobalDir, "mail")
                If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lDir)
                End If

                lDir = IO.Path.Combine(lDir, "output")
                If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lDir)
                End If

                Dim mailman As New MailMan

                mailman.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                mailman.SmtpHost = ST3(104)
                ' A configured port of 0 means the default of 25. Any other value is used as is.
                mailman.SmtpPort = IIf(ST2(265) = 0, 25, ST2(265))
                mailman.SmtpSsl = ST1(284)
                mailman.StartTLS = ST1(285)
                ' SMTP login is set only when a username is configured, so an empty username means
                ' an unauthenticated connection.
                If ST3(113).Length > 0 Then
                    mailman.SmtpUsername = ST3(113)
                    mailman.SmtpPassword = ST3(114)
                End If

                lstStatusMessages.Add(Now & " : Te versturen mails : " & My.Computer.FileSystem.GetFiles(lDir).Count)

                Dim strAtt As String

                ' Each file in the output folder is treated as one complete message. When the loop
                ' finishes, every file has been either deleted or moved to errormail.
                For Each File As String In My.Computer.FileSystem.GetFiles(lDir)
                    Dim lOkMail As Boolean = False
                    lTotCount = lTotCount + 1
                    Dim mail As New Email
                    mail.LoadEml(File)
                    ' An optional fixed Reply-To address replaces whatever the stored message had.
                    If ST3(248).Length > 0 Then
                        mail.ReplyTo = ST3(248)
                    End If
                    strStatusMessages = "Mail versturen naar : " & mail.GetToAddr(0)
                    lstStatusMessages.Add(Now & " : Mail versturen naar : " & mail.GetToAddr(0))
                    ' When this switch is on and a BCC address is configured, each message is also
                    ' blind-copied, using ST3(3) as the display name.
                    If ST1(8) = True Then
                        If ST3(105).Length > 0 Then
                            mail.AddBcc(ST3(3), ST3(105))
                        End If
                    End If

                    ' A semicolon-separated list of file paths, read from the application's
                    ' registry settings on every pass. Each entry is attached to every outgoing
                    ' message.
                    strAtt = GetSetting(My.Application.Info.ProductName, "versions", "Attachements", "")
                    If strAtt.Length > 0 Then
                        For Each item As String In Split(strAtt, ";")
                            mail.AddFileAttachment(item)
                        Next
                    End If

                    If mailman.SendEmail(mail) = True Then
                        Dim con As Connection = Nothing
                        Dim rs As Recordset = Nothing
                        Try
                            ' Archiving in tblsendmails only happens when this switch is on. With
                            ' ST1(21) also on, attachments are removed and the file is rewritten
                            ' first, so the stored copy is smaller.
                            If ST1(20) = True Then
                                If ST1(21) = True Then
                                    mail.DropAttachments()
                                    mail.SaveEml(File)
                                End If
                                con = mysql.open("", "", "", "", True)
                                rs = New Recordset
                                ' The filter is only a way to open an updatable recordset on
                                ' tblsendmails for AddNew. Rows are never read from it.
                                rs.Open(" SELECT * from tblsendmails where fldsendid = 0;", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                                rs.AddNew()
                                rs.Fields("flddatetime").Value = Now
                                rs.Fields("flduserid").Value = CurrentUser
                                rs.Fields("fldemail").Value = mail.GetToAddr(0)
                                ' A failure while reading the file into fldmessage is logged with
                                ' the file path, and the row is still saved without the message
                                ' body.
                                Try
                                    Dim eo As Stream
                                    eo = New Stream
                                    eo.Type = StreamTypeEnum.adTypeBinary
                                    eo.Open()
                                    eo.LoadFromFile(File)
                                    rs.Fields("fldmessage").Value = eo.Read(-1)
                                    eo.Close()
                                    eo = Nothing
                                Catch exEO As Exception
                                    mysql.Errorhandler(exEO.Message, exEO.ToString, False, File)
                                End Try

                                rs.Fields("flddeleted").Value = 0
                                rs.Fields("fldavailable").Value = 1
                                If ST1(21) = True Then
                                    ' Records whether the stored message had its attachments
                                    ' removed, matching the ST1(21) choice made above.
                                    rs.Fields("fldNoAttachements").Value = 1
                                Else
                                    rs.Fields("fldNoAttachements").Value = 0
                                End If
                                rs.Update()
                            End If
                        Catch ex As Exception
                            mysql.Errorhandler(ex.Message, ex.ToString, False)
                        Finally
                            ' Once a message has been sent, its outbox file is deleted here even
                            ' if archiving failed. A sent message therefore stays in the folder
                            ' for no later pass.
                            If My.Computer.FileSystem.FileExists(File) = True Then
                                My.Computer.FileSystem.DeleteFile(File)
                            End If
                            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then
                                If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                                rs.Close()
                            End If
                            If con IsNot Nothing Then mysql.Close(con)
                        End Try

                        strStatusMessages = "Mail verstuurd en bewaard!"
                        lstStatusMessages.Add(Now & " : Mail verstuurd en bewaard!")
                        lOkMail = True
                    Else
                        lstStatusMessages.Add(Now & " : " & mailman.LastErrorText)
                        ' The blocking error dialog is skipped when ST1(29) is on, so a failed
                        ' send appears only in the status list.
                        If ST1(29) = False Then
                            MsgBox("Fout bij versturen van e-mail!", MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
                        End If
                        strStatusMessages = "Fout bij versturen van e-mail!"
                        lstStatusMessages.Add(Now & " : fout bij versturen van e-mail")
                    End If
                    mail.Dispose()
                    If lOkMail = True Then
                        If My.Computer.FileSystem.FileExists(File) = True Then
                            My.Computer.FileSystem.DeleteFile(File)
                        End If
                    Else
                        ' Failed messages are moved to mail\errormail, replacing any file of the
                        ' same name. They leave the outbox and are not retried automatically.
                        Dim lNewFile As String = IO.Path.Combine(GlobalDir, "mail", "errormail")
                        If My.Computer.FileSystem.DirectoryExists(lNewFile) = False Then
                            My.Computer.FileSystem.CreateDirectory(lNewFile)
                        End If
                        My.Computer.FileSystem.MoveFile(File, IO.Path.Combine(lNewFile, My.Computer.FileSystem.GetName(File)), True)
                    End If
                    ' Three pauses of 995 ms, about 3 seconds, between messages.
                    For p As Byte = 0 To 2
                        MailSleep()
                    Next

                Next
                mailman.Dispose()
            End If
        Catch ex As Exception
            ' Failures outside the per-file handling, such as a missing folder or an unreadable
            ' setting, are logged with the flag set to True and shown in the status list.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
            strStatusMessages = ex.Message
            lstStatusMessages.Add(Now & " : " & ex.Message)
        End Try
        Return lTotCount
    End Function

    ''' <summary>
    ''' A single pause of just under one second. SendMessages calls it three times between messages.
    ''' </summary>
    Public Sub MailSleep()
        Threading.Thread.Sleep(995)
    End Sub
    ''' <summary>
    ''' Read-only view of one stored mail, received or sent, identified by its database id. The
    ''' constructor does all the loading. An id of 0 after construction means no message content
    ''' could be found.
    ''' </summary>
    Public Class Mail

        ''' <summary>
        ''' Set back to 0 by the constructor when neither the database nor the senditems folder
        ''' supplied the message.
        ''' </summary>
        Private id As Long = 0
        Private Received As Boolean = True
        Private from, lTo, Subject, Bodyfile, MailLocation, TextLocation As String

        Public Sub New(ByVal lReceived As Boolean, ByVal lID As Long)
            Dim mysql As New clMySQL
            Dim con As Connection = Nothing
            Dim rs As Recordset = Nothing
            Try
                Received = lReceived
                id = lID
                'bestanden ophalen
                Dim lDir As String = GlobalDir & "\mail"
                If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lDir)
                End If
                If lReceived = True Then
                    lDir = lDir & "\received"
                Else
                    lDir = lDir & "\send"
                End If
                If My.Computer.FileSystem.DirectoryExists(lDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lDir)
                End If
                Dim lMailDir As String = lDir & "\mail"
                Dim lMhtDir As String = lDir & "\mht"
                If My.Computer.FileSystem.DirectoryExists(lMailDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lMailDir)
                End If
                If My.Computer.FileSystem.DirectoryExists(lMhtDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(lMhtDir)
                End If

                Dim lMailFile As String = "\" & lID & ".eml"
                Dim lMailText As String = "\" & lID & ".txt"
                Dim liExists As Boolean = False
                ' The database is read only when no cached .eml exists. A cached file is used as
                ' is and never refreshed.
                If My.Computer.FileSystem.FileExists(lMailDir & lMailFile) = False Then
                    Dim eo As Stream
                    con = mysql.open("", "", "", "", True)
                    rs = New Recordset
                    If lReceived = True Then
                        rs.Open(" select fldmail as message from tblmails where fldmailid = " & lID & ";", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Else
                        rs.Open(" select fldmessage as message from tblsendmails where fldsendid = " & lID & ";", con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    End If
                    If rs.EOF = False Then

                        ' The same binary content is written to both the .eml and the .txt file.
                        ' GetPlain later reads the .txt copy.
                        If Not IsDBNull(rs.Fields("message").Value) Then
                            eo = New Stream
                            eo.Type = StreamTypeEnum.adTypeBinary
                            eo.Open()
                            eo.Write(rs.Fields("message").Value)
                            eo.SaveToFile(lMailDir & lMailFile, SaveOptionsEnum.adSaveCreateOverWrite)
                            eo.SaveToFile(lMailDir & lMailText, SaveOptionsEnum.adSaveCreateOverWrite)
                            eo.Close()
                            eo = Nothing
                            liExists = True
                        Else
                            ' When the database column is empty, both branches look for the same
                            ' file under the ST3(128)\senditems folder and copy it into the cache.
                            If lReceived Then
                                Dim lSend As String = ST3(128) & "\senditems\" & lID & ".eml"
                                If My.Computer.FileSystem.FileExists(lSend) Then
                                    My.Computer.FileSystem.CopyFile(lSend, lMailDir & lMailFile)
                                    liExists = True
                                End If
                            Else
                                Dim lSend As String = ST3(128) & "\senditems\" & lID & ".eml"
                                If My.Computer.FileSystem.FileExists(lSend) Then
                                    My.Computer.FileSystem.CopyFile(lSend, lMailDir & lMailFile)
                                    liExists = True
                                End If
                            End If
                        End If

                    End If
                Else
                    liExists = True
                End If

                ' Both paths are set even when nothing was found, so GetPlain can still check for
                ' the text file.
                MailLocation = lMailDir & lMailFile
                TextLocation = lMailDir & lMailText

                If liExists = True Then
                    Dim mailman As New MailMan
                    mailman.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                    Dim mail As New Email
                    mail.LoadEml(lMailDir & lMailFile)
                    from = mail.FromAddress
                    ' Only the first To address is kept.
                    lTo = mail.GetToAddr(0)
                    Subject = mail.Subject
                    Dim lBodyFile As String = "\" & lID & ".mht"
                    Bodyfile = "file:///"
                    If My.Computer.FileSystem.FileExists(lMhtDir & lBodyFile) = False Then
                        Bodyfile = Bodyfile & mail.CreateTempMht(lMhtDir & lBodyFile)
                    Else
                        Bodyfile = Bodyfile & lMhtDir & lBodyFile
                    End If
                Else
                    id = 0
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            Finally
                If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then
                    ' The recordset is only read here, so it is just closed and no pending edit
                    ' needs cancelling.
                    rs.Close()
                End If
                If con IsNot Nothing Then mysql.Close(con)
            End Try
        End Sub

        Public Overrides Function ToString() As String
            Return from & " : " & Subject
        End Function

        ''' <summary>
        ''' Returns the content of the cached .txt copy, or an empty string when that file is
        ''' missing or any exception occurs, including an unset TextLocation.
        ''' </summary>
        Public Function GetPlain() As String
            Dim lout As String = ""
            Dim newfile As String = ""
            Try
                If TextLocation.Length > 0 Then
                    If My.Computer.FileSystem.FileExists(TextLocation) = True Then
                        Dim cc As New clCommon
                        lout = cc.GetFileContents(TextLocation, newfile, False)
                    End If
                End If
            Catch ex As Exception

            End Try
            Return lout
        End Function

        Public Function GetFrom() As String
            Return from
        End Function

        Public Function GetTo() As String
            Return lTo
        End Function

        Public Function GetSubject() As String
            Return Subject
        End Function

        Public Function GetBodyFile() As String
            Return Bodyfile
        End Function

        ''' <summary>
        ''' A return value of 0 means the constructor found no message.
        ''' </summary>
        Public Function GetID() As Long
            Return id
        End Function

        Public Function GetReceived() As Boolean
            Return Received
        End Function

    End Class

End Class
