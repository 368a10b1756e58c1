' Polls an outbox folder on a timer and sends each .eml file found there through Chilkat. Every
' fifth tick of tmrmail calls SendMessages, with the buzy flag set for the length of the run. For
' each mail, a .txt file with the same base name supplies MySQL connection details. The SMTP host,
' login, port and SSL/STARTTLS switches are read from settings tables in that database. A sent
' mail is stored without attachments in tblsendmails; a failed one produces a notice to the sender
' and a tblwarning row through CreateWarning. WriteLog appends progress lines to a daily log file
' kept inside the outbox.
Imports System.IO
Imports System.Threading

Public Class frmserver
    ''' <summary>
    ''' Counts ticks since the last send attempt and drops back to 0 once it passes 4, so
    ''' SendMessages runs on every fifth tick.
    ''' </summary>
    Dim inttimer As Integer = 0
    ''' <summary>
    ''' Set while SendMessages runs, so a tick that arrives during a run does not start a second
    ''' run.
    ''' </summary>
    Dim buzy As Boolean = False
    Dim mailbox As String = IO.Path.Combine(My.Settings.presysfolder, "outbox")
    ''' <summary>
    ''' These SMTP settings are shared state. SendMessages resets all six before reading each mail's
    ''' database, so values never carry over from one mail to the next, and these initial values are
    ''' overwritten before use.
    ''' </summary>
    Dim SMTP As String = "uit.telenet.be"
    Dim SMTPUID As String = ""
    Dim SMTPPWD As String = ""
    ''' <summary>
    ''' The log folder sits inside the outbox. The scan only takes top-level *.eml files, so the
    ''' logs are never picked up as mail.
    ''' </summary>
    Dim logdir As String = IO.Path.Combine(mailbox, "log")
    Dim SMTPPort As String = "21"
    Dim SMTPSSL As String = "0"
    Dim SMTPTLS As String = "0"

    Private Sub frmserver_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        WriteLog(Now & " : shutdown")
    End Sub

    Private Sub frmserver_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        ' Creating logdir also creates the outbox, because logdir is nested inside it. WriteLog
        ' needs this folder to exist.
        If Not My.Computer.FileSystem.DirectoryExists(logdir) Then
            My.Computer.FileSystem.CreateDirectory(logdir)
        End If
        WriteLog(Now & " : startup")
    End Sub

    Private Sub tmrmail_Tick(sender As System.Object, e As System.EventArgs) Handles tmrmail.Tick
        ' Cycles the panel through Yellow, Red, Green, White, Blue and back to Yellow as a visible
        ' heartbeat. Any other colour, such as the form's initial one, restarts the cycle at
        ' Yellow.
        Select Case Panel1.BackColor
            Case Color.Yellow
                Panel1.BackColor = Color.Red
            Case Color.Red
                Panel1.BackColor = Color.Green
            Case Color.Green
                Panel1.BackColor = Color.White
            Case Color.White
                Panel1.BackColor = Color.Blue
            Case Color.Blue
                Panel1.BackColor = Color.Yellow
            Case Else
                Panel1.BackColor = Color.Yellow
        End Select
        ' Example: ticks 1 to 4 only count. On tick 5, inttimer is 5, which is greater than 4, so
        ' a send runs and the counter resets; Label1 therefore shows 1 to 5.
        inttimer += 1
        Label1.Text = inttimer
        If inttimer > 4 Then
            If Not buzy Then
                buzy = True
                ' A failure is logged, and Finally clears buzy so that one failure does not block
                ' every later run.
                Try
                    SendMessages()
                Catch ex As Exception
                    WriteLog(Now & " : SendMessages > " & ex.Message)
                Finally
                    buzy = False
                End Try
            End If
            inttimer = 0
        End If
    End Sub
    Private Sub WriteLog(ByVal log As String)
        Dim logfile As String
        ' The file name is the current date in yyyyMMdd form, so each day gets a new file and
        ' writes within a day append to it.
        logfile = IO.Path.Combine(logdir, Format(Now, "yyyyMMdd") & ".log")
        ' Opened in append mode and closed at once, so the file is not held open between entries.
        Dim writer As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(logfile, True)
        writer.WriteLine(log)
        writer.Close()
    End Sub
    Public Function SendMessages() As Integer
        Try
            If Not My.Computer.FileSystem.DirectoryExists(mailbox) Then
                My.Computer.FileSystem.CreateDirectory(mailbox)
            End If
            ' Objects are declared per mail as Nothing, so the inner Catch can dispose only what
            ' was actually created for that mail.
            For Each eml As String In My.Computer.FileSystem.GetFiles(mailbox, FileIO.SearchOption.SearchTopLevelOnly, "*.eml")
                Dim mail As Chilkat.Email = Nothing
                Dim connection As ADODB.Connection = Nothing
                Dim smtp_ As Chilkat.MailMan = Nothing
                Try
                mail = New Chilkat.Email
                mail.LoadEml(eml)
                Dim fromaddress As String = mail.FromAddress
                ' Only the first To address is used, for the log, the failure notice subject and
                ' the warning text.
                Dim toaddress As String = mail.GetToAddr(0)
                Dim emlname As String = IO.Path.GetFileNameWithoutExtension(eml)
                Dim folder As String = IO.Path.GetDirectoryName(eml)
                Dim filename As String = IO.Path.Combine(folder, emlname & ".txt")
                Dim txt As String = IO.File.ReadAllText(filename)
                ' The companion .txt holds server;database;uid;pwd. A missing file or fewer than
                ' four fields throws to the Catch below, which logs it and leaves the .eml in the
                ' outbox; the other mails are still handled.
                Dim line() As String = Split(txt, ";")
                Dim server As String = line(0)
                Dim database As String = line(1)
                Dim uid As String = line(2)
                Dim pwd As String = line(3)
                connection = New ADODB.Connection
                ' Each mail opens its own connection from its .txt values. It is closed at the end
                ' of the iteration or, on an exception, in the inner Catch.
                connection.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & server & ";DATABASE=" & database & ";UID=" & uid & ";PWD=" & pwd & ";OPTION=1 + 2 + 8 + 32 + 2048 + 16384"
                connection.Open()
                SMTP = "uit.telenet.be"
                SMTPUID = ""
                SMTPPWD = ""
                SMTPPort = "25"
                SMTPSSL = "0"
                SMTPTLS = "0"
                Dim cn As New ADODB.Recordset

                ' Rows 284 and 285 turn on SSL and STARTTLS when their value is non-zero. A
                ' missing row leaves the switch at "0".
                cn.Open("select fldvalue,fldid from tblsettings1 where fldterminal = 0 and (fldid = 284 or fldid = 285);", connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)

                Do While Not cn.EOF
                    Select Case cn.Fields("fldid").Value
                        Case 284
                            If cn.Fields("fldvalue").Value <> 0 Then
                                SMTPSSL = "1"
                            End If
                        Case 285
                            If cn.Fields("fldvalue").Value <> 0 Then
                                SMTPTLS = "1"
                            End If
                    End Select
                    cn.MoveNext()
                Loop
                cn.Close()

                cn.Open("select fldvalue,fldid from tblsettings2 where fldterminal = 0 and fldid = 265", connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)

                If Not cn.EOF Then
                    ' A stored 0 maps to 25, and a missing row keeps "25". For example, a stored
                    ' 587 gives "587".
                    SMTPPort = IIf(cn.Fields("fldvalue").Value = 0, 25, cn.Fields("fldvalue").Value)
                End If
                cn.Close()

                ' Row 104 sets the host, 113 the username and 114 the password. Any missing row
                ' keeps the default set just above.
                cn.Open("select * from tblsettings3 where fldterminal = 0 and (fldid = 104 or fldid = 113 or fldid = 114 );", connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                Do While Not cn.EOF
                    If cn.Fields("fldid").Value = 104 Then
                        SMTP = cn.Fields("fldvalue").Value
                    ElseIf cn.Fields("fldid").Value = 113 Then
                        SMTPUID = cn.Fields("fldvalue").Value
                    ElseIf cn.Fields("fldid").Value = 114 Then
                        SMTPPWD = cn.Fields("fldvalue").Value
                    End If
                    cn.MoveNext()
                Loop
                cn.Close()

                smtp_ = New Chilkat.MailMan
                smtp_.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                smtp_.SmtpHost = SMTP
                Try
                    ' Wrapped in its own Try, so a header that cannot be read for the log does not
                    ' stop the send.
                    WriteLog("SMTP server : " & SMTP & vbCrLf & "From :" & mail.FromAddress & vbCrLf & "To : " & mail.GetToAddr(0) & vbCrLf & mail.Subject)
                Catch ex As Exception

                End Try
                ' The login is applied only when a username was found; the password alone is never
                ' set.
                If SMTPUID.Length > 0 Then
                    smtp_.SmtpUsername = SMTPUID
                    smtp_.SmtpPassword = SMTPPWD
                End If
                ' The port is assigned only when it differs from "25" and is numeric. For example,
                ' "587" sets 587, while "abc" leaves MailMan's port unchanged.
                If SMTPPort <> "25" Then
                    If IsNumeric(SMTPPort) Then
                        smtp_.SmtpPort = Int(SMTPPort)
                    End If
                End If
                ' SSL and STARTTLS are set independently from their own rows, so both can be on at
                ' once.
                If SMTPSSL = "1" Then
                    smtp_.SmtpSsl = True
                Else
                    smtp_.SmtpSsl = False
                End If
                If SMTPTLS = "1" Then
                    smtp_.StartTLS = True
                Else
                    smtp_.StartTLS = False
                End If

                WriteLog(Now & " : Mail > " & eml)
                If smtp_.SendEmail(mail) = True Then
                    WriteLog(Now & " : mail verstuurd")
                    Dim sntmail As String = mail.LastErrorText
                    WriteLog(Now & " : Datafile > " & filename)
                    If My.Computer.FileSystem.FileExists(filename) Then
                        WriteLog(Now & " : Attachements verwijderd")
                        ' The attachments are dropped and the .eml is re-saved, so the copy read
                        ' into fldmessage below has none; fldNoAttachements = 1 records that.
                        mail.DropAttachments()
                        mail.SaveEml(eml)
                        Try
                            Dim cn0 As New ADODB.Recordset
                            Dim stream As ADODB.Stream
                            ' The query serves only to get an updatable recordset for AddNew.
                            cn0.Open(" SELECT * from tblsendmails where fldsendid = 0;", connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                            cn0.AddNew()
                            cn0.Fields("flddatetime").Value = Now
                            cn0.Fields("flduserid").Value = 0
                            cn0.Fields("fldemail").Value = mail.GetToAddr(0)
                            stream = New ADODB.Stream
                            stream.Type = 1 ' Binary
                            stream.Open()
                            stream.LoadFromFile(eml)
                            ' The whole re-saved .eml is copied as bytes into fldmessage.
                            cn0.Fields("fldmessage").Value = stream.Read(-1) 'adReadAll = -1
                            stream.Close()
                            stream = Nothing
                            cn0.Fields("flddeleted").Value = 0
                            cn0.Fields("fldavailable").Value = 1
                            cn0.Fields("fldNoAttachements").Value = 1
                            cn0.Update()

                            WriteLog(Now & " : mail bewaard in database")
                        Catch ex As Exception
                            WriteLog(Now & " : mail niet bewaard in database. Fout : " & ex.Message)
                        Finally
                            ' The .txt is deleted whether or not the insert succeeded; a failed
                            ' insert is only logged.
                            My.Computer.FileSystem.DeleteFile(filename)
                        End Try
                    Else
                        WriteLog(Now & " : No datafile found")
                    End If
                Else
                    WriteLog(Now & " : Mail kon niet verstuurd worden")
                    WriteLog(Now & " : " & mail.LastErrorText)
                    ' The original mail is attached to a notice sent back to its sender, with a
                    ' Bcc to support, using the same MailMan settings.
                    Dim errormail As New Chilkat.Email
                    errormail.FromAddress = "info@mailservice.example"
                    errormail.AddTo("", fromaddress)
                    errormail.AddBcc("Support Desk", "info@mailservice.example")
                    errormail.Subject = "Fout bij versturen naar" & toaddress
                    errormail.Body = "De mail in bijlage kon niet naar " & toaddress & " verstuurd worden door de server." & vbLf & "Controleer het adres en/of de inhoud op fouten/spam." & vbLf & "De mail mag maximaal 8mb groot zijn."
                    errormail.AddFileAttachment(eml)
                    ' If the notice itself cannot be sent, that is only logged and processing
                    ' continues.
                    If smtp_.SendEmail(errormail) = False Then
                        WriteLog(Now & " : errormail kon niet verstuurd worden ==> " & errormail.LastErrorText)
                    End If
                    errormail.Dispose()
                    ' If CreateWarning throws, for example because its connection cannot open, the
                    ' .eml delete below is skipped. The inner Catch then logs the error and the
                    ' mail stays in the outbox.
                    CreateWarning("Mail kon niet verstuurd worden." & vbCrLf & mail.LastErrorText & vbCrLf & "mail : " & toaddress, server, database, uid, pwd)
                End If
                mail.Dispose()
                ' The .eml is removed after both a success and a failed send, so a rejected mail
                ' is not retried. Only an exception before this line leaves it in the outbox.
                My.Computer.FileSystem.DeleteFile(eml)
                If My.Computer.FileSystem.FileExists(filename) Then
                    My.Computer.FileSystem.DeleteFile(filename)
                End If
                WriteLog(Now & " : Mail werd uit de outbox verwijderd.")
                smtp_.Dispose()
                connection.Close()
                ' Pauses half a second between mails.
                Thread.Sleep(500)
                Catch ex As Exception
                    If smtp_ IsNot Nothing Then smtp_.Dispose()
                    ' Closes the connection only when its State has the open bit set, so a
                    ' connection that failed to open is not closed again.
                    If connection IsNot Nothing AndAlso (connection.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then connection.Close()
                    If mail IsNot Nothing Then mail.Dispose()
                    WriteLog(Now & " : " & eml & " : " & ex.Message)
                End Try
            Next
        Catch ex As Exception
            ' Catches failures outside the per-mail handling, such as creating or listing the
            ' outbox.
            WriteLog(Now & " : " & ex.Message)
        Finally

        End Try
    End Function
    ''' <summary>
    ''' Inserts one tblwarning row with the server's now() as its time, on a separate connection
    ''' built like the one in SendMessages. Errors during the insert are swallowed, but a failure to
    ''' open the connection reaches the caller.
    ''' </summary>
    Public Sub CreateWarning(ByVal lWarning As String, ByVal server As String, ByVal database As String, ByVal uid As String, ByVal pwd As String)
        Dim insert As String
        Dim warning As String
        Dim con As New ADODB.Connection
        con.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & server & ";DATABASE=" & database & ";UID=" & uid & ";PWD=" & pwd & ";OPTION=1 + 2 + 8 + 32 + 2048 + 16384"
        con.Open()
        Try
            warning = lWarning
            insert = "insert into tblwarning (fldwarning,flddatetime)values(?,now());"
            Dim command As New ADODB.Command
            command.ActiveConnection = con
            command.CommandText = insert
            ' The text is bound as a parameter whose size matches its length; Math.Max keeps the
            ' size at 1 when the text is empty.
            command.Parameters.Append(command.CreateParameter("fldwarning", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(warning)), warning))
            command.Execute()
        Catch ex As Exception

        Finally
            con.Close()
        End Try

    End Sub
End Class
