' Runs one unattended mailing pass against the reservation database and then exits. Load reads a
' connection settings file, loads settings, logs a startup row to tblerrors, prepares the module
' directory and only then enables Timer1. The first tick runs SendBefore, SendAfter and
' SendMessages in that order: the first two have editor build mail for reservations whose document
' flag is still 0 and record the outcome in that flag, and SendMessages sends every file in
' moduledir over SMTP. moduledir and IsServer are set once in Load and read by the three steps.
Imports System.IO
Imports JalveRix
Imports ValdeNia
Public Class frmAutomail
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Set in Load to an automail folder under GlobalDir. It is both the folder passed to
    ''' editor.Maildocument and the folder that SendMessages empties.
    ''' </summary>
    Dim moduledir As String = ""
    ''' <summary>
    ''' True only when the command line has a second ';'-separated part equal to "1"; it then makes
    ''' both document steps pass an outbox path under PRESYSFOLDER to editor.
    ''' </summary>
    Dim IsServer As Boolean = False
    Private Sub frmAutomail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim startConn As ADODB.Connection = Nothing
        Try
            ' Keeps the timer off until loading has fully succeeded, so a tick cannot run before
            ' settings and moduledir exist. It is switched back on only at the end of the success
            ' path.
            Timer1.Enabled = False
            Dim cm As String = Command()
            lblversion.Text = "Version : " & ProgramVersion
            ' Default credentials, which a pwd or uid line in the settings file replaces.
            PWD = "<DB_PASSWORD>"
            UID = "dbuser"
            Dim settingdir As String = My.Application.Info.DirectoryPath
            ' With no arguments the settings file is automail.pdn next to the executable.
            ' Otherwise the text before the first ';' names it, so "site.pdn;1" reads site.pdn in
            ' server mode. Path.Combine returns that part unchanged when it is an absolute path.
            If cm.Length = 0 Then
                settingdir = IO.Path.Combine(settingdir, "automail.pdn")
            Else
                Dim temp() As String = Split(cm, ";")
                settingdir = IO.Path.Combine(settingdir, temp(0))
                Try
                    ' With only one part, for example "site.pdn", temp(1) throws. The empty Catch
                    ' swallows that and IsServer stays False.
                    If temp(1) = "1" Then
                        IsServer = True
                    End If
                Catch ex As Exception

                End Try


            End If
            Application.DoEvents()
            ' A missing settings file shows a warning and exits without opening any connection.
            If My.Computer.FileSystem.FileExists(settingdir) Then
                Dim regels As String = My.Computer.FileSystem.ReadAllText(settingdir)
                Dim temp() As String = Split(regels, vbCrLf)
                For Each t As String In temp
                    ' Keys are case-insensitive, and a later duplicate key overwrites an earlier
                    ' one. The text after the first colon is the value. A matching key with no
                    ' colon throws and ends the load.
                    Dim splitted() As String = Split(t, ":", 2)
                    If LCase(splitted(0)) = "server" Then
                        Server = splitted(1)
                    ElseIf LCase(splitted(0)) = "database" Then
                        Database = splitted(1)
                    ElseIf LCase(splitted(0)) = "pwd" Then
                        PWD = splitted(1)
                    ElseIf LCase(splitted(0)) = "uid" Then
                        UID = splitted(1)
                    ElseIf LCase(splitted(0)) = "port" Then
                        MysqlPort = splitted(1)
                    End If
                Next
                Dim obj As New clSetup
                ' The connection is also kept in startConn so the outer Catch can close it if
                ' anything below throws. startConn is cleared right after the normal Close so it
                ' is not closed a second time.
                Dim Dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                startConn = Dbconn
                obj.LoadSettings(Dbconn, False, False)
                Me.Text = "AUTOMAIL" & ST3(3)
                ' Single quotes in the machine and user names are escaped with a backslash before
                ' they go into the MySQL string literals; every tblerrors insert in this form does
                ' the same.
                Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','Startup','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
                moduledir = IO.Path.Combine(GlobalDir, "automail")
                If My.Computer.FileSystem.DirectoryExists(moduledir) = False Then My.Computer.FileSystem.CreateDirectory(moduledir)
                Mainform = Me
                txtStatus.AppendText("Module start ok " & vbCrLf)
                mysql.Close(Dbconn)
                startConn = Nothing

                Timer1.Enabled = True
            Else
                MessageBox.Show("Geen connectie bestand", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Application.Exit()
            End If
        Catch ex As Exception
            ' The failed connection is closed first, then a fresh one is opened only to write the
            ' error row.
            If startConn IsNot Nothing Then mysql.Close(startConn)
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            Dim Dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','" & ex.Message.Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
            mysql.Close(Dbconn)
        End Try

    End Sub
    Private Sub SendBefore(ByVal dbconn As ADODB.Connection)
        Dim qrystring As String = ""
        Try
            ' A day count of 0 or less turns the step off. Otherwise the cutoff is today plus that
            ' many days: with 3, any reservation starting within the next three days, or already
            ' started, matches while flddocbefore is still 0.
            If ST2(210) > 0 Then
                Dim datebefore As Date = Now.Date.AddDays(ST2(210))
                ' Deleted reservations, those with no customer and types 1 and 2 are excluded. The
                ' language comes from a subquery on tblcustomerids for each row.
                qrystring = "select tblreservation.fldreservationid,tblreservation.fldcustomer,(select fldlanguage from tblcustomerids where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as language from tblreservation where flddeleted = 0 and fldcustomer <> 0 and flddocbefore = 0 and fldbegindate <= '" & Format(datebefore, "yyyy-MM-dd") & "' and fldtype <> " & 1 & " and fldtype <> " & 2 & ";"
                Dim Rs As New ADODB.Recordset
                Rs.Open(qrystring, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Rs.EOF = False
                    Dim editor As New editor
                    Dim docid As Long = 0
                    ' Each language has its own document id in ST2(211..214), and English and
                    ' Undefined share one. A language value that matches no Case leaves docid at
                    ' 0, which leads to flag 3.
                    Select Case Rs.Fields("language").Value
                        Case Languages.Dutch
                            docid = ST2(211)
                        Case Languages.French
                            docid = ST2(212)
                        Case Languages.English, Languages.Undefined
                            docid = ST2(213)
                        Case Languages.German
                            docid = ST2(214)
                    End Select
                    If docid > 0 Then
                        ' The result of Maildocument alone decides the flag. The last argument is
                        ' the outbox path only in server mode and an empty string otherwise.
                        If Not editor.Maildocument(dbconn, docid, moduledir, Rs.Fields("fldcustomer").Value, Rs.Fields("fldreservationid").Value, 0, "", "", "", False, "", Nothing, True, IIf(IsServer, IO.Path.Combine(PRESYSFOLDER, "outbox"), "")) Then
                            dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','error creating mail : customer(" & Rs.Fields("fldcustomer").Value & ")/reservation(" & Rs.Fields("fldreservationid").Value & ")','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
                            ' Flags: 1 = mail created, 2 = creation failed, 3 = no document
                            ' configured. Any nonzero value removes the reservation from later
                            ' runs, because the query only selects flddocbefore = 0, so failures
                            ' are not retried automatically.
                            qrystring = "update tblreservation set flddocbefore = 2 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                            dbconn.Execute(qrystring)
                        Else
                            qrystring = "update tblreservation set flddocbefore = 1 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                            dbconn.Execute(qrystring)
                        End If
                    Else
                        qrystring = "update tblreservation set flddocbefore = 3 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                        dbconn.Execute(qrystring)
                    End If
                    Rs.MoveNext()
                End While
                Rs.Close()
            End If

        Catch ex As Exception
            ' One exception ends the loop for all remaining rows. Rows already flagged keep their
            ' flags, and the failing query text is logged with the message.
            mysql.Errorhandler(ex.Message, ex.ToString, False, qrystring, 0, False, False)
            dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','" & ex.Message.Replace("'", "\'") & " ==> " & qrystring.Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
        End Try
    End Sub
    Private Sub SendAfter(ByVal dbconn As ADODB.Connection)
        Dim qrystring As String = ""
        Try
            If ST2(215) > 0 Then
                txtStatus.AppendText("Start sendafter" & vbCrLf)
                ' The day count is negated, so the cutoff lies in the past. With 2, reservations
                ' that ended two or more days ago and still have flddocafter = 0 match.
                Dim datebefore As Date = Now.Date.AddDays(ST2(215) * -1)
                qrystring = "select tblreservation.fldreservationid,tblreservation.fldcustomer,(select fldlanguage from tblcustomerids where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as language from tblreservation where flddeleted = 0 and fldcustomer <> 0 and flddocafter = 0 and fldenddate <= '" & Format(datebefore, "yyyy-MM-dd") & "' and fldtype <> " & 1 & " and fldtype <> " & 2 & ";"
                txtStatus.AppendText("Query : " & qrystring & vbCrLf)
                Dim Rs As New ADODB.Recordset
                Rs.Open(qrystring, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                txtStatus.AppendText("Query opened seccesfully" & vbCrLf)
                ' Counts the rows as they are read. The status lines in this loop only trace
                ' progress and do not change what is processed.
                Dim tcount As Integer = 1
                While Rs.EOF = False
                    txtStatus.AppendText("Recordcount : " & tcount & "/" & Rs.RecordCount & vbCrLf)
                    tcount += 1
                    Dim editor As New editor
                    txtStatus.AppendText("Editor opened" & vbCrLf)
                    txtStatus.AppendText("    Reservationid : " & Rs.Fields("fldreservationid").Value & vbCrLf)
                    txtStatus.AppendText("    Customerid :" & Rs.Fields("fldcustomer").Value & vbCrLf)
                    Dim docid As Long = 0
                    txtStatus.AppendText("Start evaluation language" & vbCrLf)
                    ' Same language-to-document mapping as SendBefore, using ST2(216..219)
                    ' instead.
                    Select Case Rs.Fields("language").Value
                        Case Languages.Dutch
                            docid = ST2(216)
                        Case Languages.French
                            docid = ST2(217)
                        Case Languages.English, Languages.Undefined
                            docid = ST2(218)
                        Case Languages.German
                            docid = ST2(219)
                    End Select
                    txtStatus.AppendText("docment to open " & docid & vbCrLf)
                    If docid > 0 Then
                        txtStatus.AppendText("Start mailing document" & vbCrLf)
                        If Not editor.Maildocument(dbconn, docid, moduledir, Rs.Fields("fldcustomer").Value, Rs.Fields("fldreservationid").Value, 0, "", "", "", False, "", Nothing, True, IIf(IsServer, IO.Path.Combine(PRESYSFOLDER, "outbox"), "")) Then
                            dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','error creating mail : customer(" & Rs.Fields("fldcustomer").Value & ")/reservation(" & Rs.Fields("fldreservationid").Value & ")','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
                            ' Same flag scheme as SendBefore (1 created, 2 failed, 3 no document),
                            ' but written to flddocafter.
                            qrystring = "update tblreservation set flddocafter = 2 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                            dbconn.Execute(qrystring)
                            txtStatus.AppendText("document not succesful" & vbCrLf)
                        Else
                            qrystring = "update tblreservation set flddocafter = 1 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                            txtStatus.AppendText("document succesful" & vbCrLf)
                            dbconn.Execute(qrystring)
                        End If
                    Else
                        qrystring = "update tblreservation set flddocafter = 3 where fldreservationid = " & Rs.Fields("fldreservationid").Value & ";"
                        dbconn.Execute(qrystring)
                        txtStatus.AppendText("No document available" & vbCrLf)
                    End If
                    Rs.MoveNext()
                End While
                Rs.Close()
            End If

        Catch ex As Exception
            ' As in SendBefore, an exception stops the remaining rows and logs the last query
            ' text.
            mysql.Errorhandler(ex.Message, ex.ToString, False, qrystring, 0, False, False)
            dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','" & ex.Message.Replace("'", "\'") & " ==> " & qrystring.Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
        End Try
    End Sub
    Public Function SendMessages() As Integer
        Dim archiveConn As ADODB.Connection = Nothing
        Try
            Application.DoEvents()
            ' With no SMTP host configured the whole step is skipped, and queued files stay in
            ' moduledir.
            If ST3(104).Length > 0 Then
                Dim MailDir As String = moduledir
                txtStatus.AppendText("Path : " & MailDir & vbCrLf)
                If My.Computer.FileSystem.DirectoryExists(MailDir) = False Then
                    My.Computer.FileSystem.CreateDirectory(MailDir)
                End If
                Dim tcount As Integer = 1
                Dim mailman As New Chilkat.MailMan
                mailman.UnlockComponent("<CHILKAT_UNLOCK_CODE>")
                mailman.SmtpHost = ST3(104)
                ' SMTP authentication is set only when a user name is configured; otherwise mail
                ' is sent without credentials.
                If ST3(113).Length > 0 Then
                    mailman.SmtpUsername = ST3(113)
                    mailman.SmtpPassword = ST3(114)
                End If
                ' Every file in moduledir is loaded as an .eml message, whatever its name.
                For Each t As String In My.Computer.FileSystem.GetFiles(MailDir)
                    txtStatus.AppendText("Verzenden mail : " & tcount & vbCrLf)
                    tcount += 1
                    Dim email As New Chilkat.Email
                    email.LoadEml(t)
                    ' A BCC copy is added only when ST1(8) is on and an address is set in
                    ' ST3(105). ST3(3) is used as the display name.
                    If ST1(8) Then
                        If ST3(105).Length > 0 Then
                            email.AddBcc(ST3(3), ST3(105))
                        End If
                    End If
                    Dim DeleteFile As Boolean = False
                    txtStatus.AppendText("Try to send email to " & email.GetToAddr(0) & vbCrLf)
                    ' Only a successful send marks the file for deletion. A failed file stays in
                    ' the folder and is tried again on the next run.
                    If mailman.SendEmail(email) = True Then
                        DeleteFile = True
                        txtStatus.AppendText("mail send to " & email.GetToAddr(0) & vbCrLf)
                        ' Archiving happens only after a successful send. When ST1(21) is also
                        ' set, the attachments are dropped and the .eml is overwritten first, so
                        ' the archived bytes come without attachments, and fldNoAttachements
                        ' records 1.
                        If ST1(20) Then
                            If ST1(21) Then
                                email.DropAttachments()
                                email.SaveEml(t)
                            End If
                            ' Each archived mail opens and closes its own connection. archiveConn
                            ' tracks it so the Catch can close it if the insert fails midway.
                            Dim Dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                            archiveConn = Dbconn
                            Dim rs As New ADODB.Recordset
                            ' The select is only used to get an updatable recordset over
                            ' tblsendmails for AddNew. The optimistic lock type is what allows
                            ' rs.Update to write the new row.
                            rs.Open(" SELECT * from tblsendmails where fldsendid = 0;", Dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                            rs.AddNew()
                            rs.Fields("flddatetime").Value = Now()
                            rs.Fields("flduserid").Value = CurrentUser
                            rs.Fields("fldemail").Value = email.GetToAddr(0) 'naar
                            ' The saved file is read back as binary and stored whole in
                            ' fldmessage.
                            Dim stream As New ADODB.Stream
                            stream.Type = ADODB.StreamTypeEnum.adTypeBinary
                            stream.Open()
                            stream.LoadFromFile(t)
                            rs.Fields("fldmessage").Value = stream.Read()
                            stream.Close()
                            stream = Nothing
                            rs.Fields("flddeleted").Value = 0
                            rs.Fields("fldavailable").Value = 1
                            If ST1(21) = True Then
                                rs.Fields("fldNoAttachements").Value = 1
                            Else
                                rs.Fields("fldNoAttachements").Value = 0
                            End If
                            rs.Update()
                            mysql.Close(Dbconn)
                            archiveConn = Nothing
                        End If
                    Else
                        txtStatus.AppendText("failed to send mail " & vbCrLf)
                        txtStatus.AppendText(mailman.LastErrorText & vbCrLf)
                    End If
                    email.Dispose()
                    If DeleteFile = True Then
                        My.Computer.FileSystem.DeleteFile(t)
                    End If
                    Application.DoEvents()
                    ' Each file, whether or not it was sent, is followed by a 30-second pause on
                    ' the UI thread, so ten queued files take at least five minutes. The DoEvents
                    ' calls around it let the form repaint before and after the wait.
                    Threading.Thread.Sleep(30000)
                    Application.DoEvents()
                Next
                mailman.Dispose()
            End If
        Catch ex As Exception
            ' Closes an archive connection left open by the exception, then logs the error on a
            ' new connection.
            If archiveConn IsNot Nothing Then mysql.Close(archiveConn)
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            Dim Dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','" & ex.Message.Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
            mysql.Close(Dbconn)
        End Try

    End Function
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Disabled at once so the tick runs a single time. When ST1(239) is off nothing runs, and
        ' the form stays open with the timer stopped.
        Timer1.Enabled = False
        If ST1(239) = True Then
            Dim Dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','timerfunction started','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
            txtStatus.AppendText("Start before " & vbCrLf)
            Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','Send before initialised','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
            Application.DoEvents()
            ' SendBefore and SendAfter share this one connection. SendMessages opens its own per
            ' archived mail, so it runs after both document steps have written their files.
            SendBefore(Dbconn)
            txtStatus.AppendText("End before" & vbCrLf)
            txtStatus.AppendText("Start after" & vbCrLf)
            Dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','Send after initialised','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
            Application.DoEvents()
            SendAfter(Dbconn)
            txtStatus.AppendText("End after " & vbCrLf)
            txtStatus.AppendText("Start sending " & vbCrLf)
            Application.DoEvents()
            SendMessages()
            txtStatus.AppendText("end sending" & vbCrLf)
            mysql.Close(Dbconn)
            ' The program ends after one pass and does not wait for another tick.
            Application.Exit()
        End If
    End Sub

End Class
