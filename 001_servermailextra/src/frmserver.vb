' Runs a timer-driven mail relay on a form. Every fifth tick it visits each bookdirect database
' loaded at startup, merges password-reset and reservation documents into .eml files in the
' outbox, and then sends every .eml it finds there over SMTP. checkbookdirectdb writes each .eml
' together with a .txt that holds the source database's connection fields. SendMessages reads that
' .txt to reopen the same database, read its SMTP settings, archive the sent mail and record
' warnings. The buzy flag stops two passes from overlapping, and progress goes both to the
' on-screen text box through addmessage and to a daily log file through WriteLog.
Imports ADODB
Imports ValdeNia
Imports Chilkat

Public Class frmserver
    ''' <summary>
    ''' Counts timer ticks since the last pass. tmrmail_Tick runs a pass when the count reaches 5
    ''' and then sets it back to 0.
    ''' </summary>
    Dim inttimer As Integer = 0
    ''' <summary>
    ''' True while a pass runs. Both stages call Application.DoEvents, which can deliver further
    ''' timer ticks mid-pass, and this flag makes those ticks skip processing instead of starting a
    ''' second, nested pass.
    ''' </summary>
    Dim buzy As Boolean = False
    ''' <summary>
    ''' Folder that SendMessages scans for .eml files. maildirectory is initialised from it, so the
    ''' files checkbookdirectdb creates land exactly where SendMessages looks.
    ''' </summary>
    Dim mailbox As String = IO.Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "outbox")
    ''' <summary>
    ''' The SMTP fields are shared by all mails. SendMessages resets them to defaults for each mail
    ''' before overwriting them from that mail's database, so settings from one database never carry
    ''' over to a mail from another. Port and the SSL/TLS flags are kept as strings, and the flags
    ''' are compared with "1".
    ''' </summary>
    Dim SMTP As String = "uit.telenet.be"
    Dim SMTPUID As String = ""
    Dim SMTPPWD As String = ""
    ''' <summary>
    ''' Daily log files are written to the log subfolder of the outbox. frmserver_Load creates this
    ''' folder before the first WriteLog call.
    ''' </summary>
    Dim logdir As String = IO.Path.Combine(mailbox, "log")
    Dim SMTPPort As String = "21"
    Dim SMTPSSL As String = "0"
    Dim SMTPTLS As String = "0"
    ''' <summary>
    ''' Connection details of every account flagged as bookdirect. They are filled once by
    ''' LoadBookDirectAccounts at startup and walked by checkbookdirectdb on every pass, so accounts
    ''' added later are only picked up after a restart.
    ''' </summary>
    Dim dbbookdirect As List(Of JalveRix.clsLibrary.cldb) = New List(Of JalveRix.clsLibrary.cldb)
    ''' <summary>
    ''' Helper used to open and close the accounts connection and each bookdirect database
    ''' connection.
    ''' </summary>
    Dim mysql As JalveRix.clMySQL = New JalveRix.clMySQL
    Dim maildirectory As String = mailbox
    Dim CM As JalveRix.clCommon = New JalveRix.clCommon
    Private Sub frmserver_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        WriteLog(Now & " : shutdown")
    End Sub
    Private Sub frmserver_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' WriteLog opens its file without creating folders, so the log folder (and with it the
        ' outbox) must exist before the first log line.
        If My.Computer.FileSystem.DirectoryExists(logdir) = False Then
            My.Computer.FileSystem.CreateDirectory(logdir)
        End If
        WriteLog(Now & " : startup")
        ' No Try surrounds this call, so a failure to read the accounts database is raised out of
        ' the Load handler and the list stays empty or partial.
        LoadBookDirectAccounts()
        WriteLog(Now & " : bookdirect accounts loaded")

    End Sub
    Private Sub tmrmail_Tick(sender As Object, e As EventArgs) Handles tmrmail.Tick
        Dim intPosition As Integer = 0
        ' The panel colour steps yellow, red, green, white, blue and back to yellow on every tick
        ' as a visible heartbeat. Any other colour, such as the initial one, restarts the cycle at
        ' yellow.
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
        ' Ticks 1 to 4 only update the label. On the fifth tick the count is 5, which passes the >
        ' 4 test. The count is reset to 0 afterwards even when the pass was skipped because buzy
        ' was set.
        inttimer = inttimer + 1
        Label1.Text = inttimer
        If inttimer > 4 Then
            If buzy = False Then
                buzy = True
                Try
                    ' The message box is emptied once it holds more than 20000 characters, so its
                    ' text does not keep growing during long unattended runs.
                    If txtmessages.Text.Length > 20000 Then
                        txtmessages.Clear()
                    End If

                    ' intPosition tells the Catch below which stage raised the error: 1 for the
                    ' database scan, 2 for sending. Both stages catch most of their own errors, so
                    ' this mainly reports errors such as a failing connection open in
                    ' checkbookdirectdb.
                    intPosition = 1
                    'check tabel van bookdirect
                    checkbookdirectdb()

                    intPosition = 2
                    'verstuur mail
                    SendMessages()

                Catch ex As Exception
                    WriteLog(Now & " : " & "SendMessages > " & ex.Message & " (" & Str(intPosition) & ")")
                Finally
                    ' Clearing the flag in Finally lets the next fifth tick run even after a
                    ' failed pass.
                    buzy = False
                End Try
            End If
            inttimer = 0
        End If
    End Sub
    Private Sub WriteLog(log As String)
        ' One file per calendar day, named from the year, month and day digits with a .log
        ' extension. The append flag creates the file on the first write of the day.
        Dim strfilename As String = IO.Path.Combine(logdir, Format(Now, "yyyyMMdd") & ".log")
        Dim mySW As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(strfilename, True)
        mySW.WriteLine(log)
        mySW.Close()
    End Sub
    ''' <summary>
    ''' Sends each .eml in the outbox and then deletes it together with its .txt, whether sending
    ''' succeeded or failed. Only an exception before the deletions leaves the files for the next
    ''' pass. No Return is executed, so the Integer result is 0, and tmrmail_Tick ignores it.
    ''' </summary>
    Public Function SendMessages() As Integer
        Dim intPosition As Integer = 0
        Try

            ' GetFiles throws on a missing folder, so the outbox is created first.
            If My.Computer.FileSystem.DirectoryExists(mailbox) = False Then
                My.Computer.FileSystem.CreateDirectory(mailbox)
            End If

            ' Each .eml in the outbox has a .txt with the same base name, written by
            ' checkbookdirectdb as "host;database;user;password". If that .txt is missing,
            ' ReadAllText throws, the error is logged, the .eml stays for the next pass and the
            ' other mails are still handled.
            For Each strmailfile As String In My.Computer.FileSystem.GetFiles(mailbox, FileIO.SearchOption.SearchTopLevelOnly, "*.eml")
                ' These are declared outside the inner Try so its Catch can dispose whatever was
                ' created before a failure.
                Dim message As Chilkat.Email = Nothing
                Dim dbconn As ADODB.Connection = Nothing
                Dim mailman As Chilkat.MailMan = Nothing
                Try

                ' From here on, intPosition holds the number of the last step reached. The
                ' per-mail Catch writes it to the log, so the failing step can be located. Values
                ' 126 and 134 are also set inside the settings loops.
                intPosition = 100
                WriteLog("mail gevonden :" & strmailfile)

                intPosition = 101
                addmessage("behandeling van mail : " & strmailfile)

                intPosition = 102

                message = New Chilkat.Email()

                intPosition = 103

                message.LoadEml(strmailfile)

                intPosition = 104
                Dim FromUser As String = message.FromAddress

                intPosition = 105
                ' The first To address is kept for the subject and body of the failure notice sent
                ' back to the sender.
                Dim TOUser As String = message.GetToAddr(0)

                intPosition = 106

                Dim mailfile As String = System.IO.Path.GetFileNameWithoutExtension(strmailfile)
                intPosition = 107
                Dim path As String = System.IO.Path.GetDirectoryName(strmailfile)
                intPosition = 108
                ' The companion file has the same folder and base name as the mail: outbox\abc.eml
                ' pairs with outbox\abc.txt.
                Dim strdocument As String = System.IO.Path.Combine(path, mailfile & ".txt")

                intPosition = 109
                Dim extra As String = System.IO.File.ReadAllText(strdocument)
                intPosition = 110
                Dim arrData() As String
                ' Split yields host, database, user and password in that order, matching what
                ' checkbookdirectdb writes. With fewer than four fields, the index lookups below
                ' throw, and the per-mail Catch keeps both files.
                arrData = Split(extra, ";")

                intPosition = 111
                Dim server As String = arrData(0)
                intPosition = 112
                Dim database As String = arrData(1)
                intPosition = 113
                Dim uid As String = arrData(2)
                intPosition = 114
                Dim pwd As String = arrData(3)

                intPosition = 115
                dbconn = New ADODB.Connection
                intPosition = 116
                dbconn.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & server & ";DATABASE=" & database & ";UID=" & uid & ";PWD=" & pwd & ";OPTION=1 + 2 + 8 + 32 + 2048 + 16384"
                intPosition = 117
                dbconn.Open()

                intPosition = 118
                ' Defaults are restored for every mail. A database that lacks one of the setting
                ' rows read below then sends with these values rather than those of the previous
                ' mail. The port default here is "25".
                SMTP = "uit.telenet.be"

                intPosition = 119
                SMTPUID = ""

                intPosition = 120
                SMTPPWD = ""

                intPosition = 121
                SMTPPort = "25"

                intPosition = 122
                SMTPSSL = "0"

                intPosition = 123
                SMTPTLS = "0"

                intPosition = 124
                Dim rssettings As New ADODB.Recordset
                intPosition = 125
                ' In tblsettings1 for terminal 0, id 284 turns on SSL and id 285 turns on STARTTLS
                ' whenever its value is non-zero. A missing row leaves the flag at "0".
                rssettings.Open("select fldvalue,fldid from tblsettings1 where fldterminal = 0 and (fldid = 284 or fldid = 285);", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                intPosition = 126
                Do Until rssettings.EOF
                    intPosition = 126
                    Select Case rssettings.Fields("fldid").Value
                        Case 284
                            If rssettings.Fields("fldvalue").Value <> 0 Then
                                SMTPSSL = "1"
                            End If
                        Case 285
                            If rssettings.Fields("fldvalue").Value <> 0 Then
                                SMTPTLS = "1"
                            End If
                    End Select
                    rssettings.MoveNext()
                Loop
                intPosition = 127
                rssettings.Close()
                intPosition = 128
                rssettings.Open("select fldvalue,fldid from tblsettings2 where fldterminal = 0 and fldid = 265", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                intPosition = 129
                If rssettings.EOF = False Then
                    intPosition = 130
                    ' A stored 0 is replaced by 25. Any other value is used as is and becomes a
                    ' string on assignment: a stored 587 becomes "587", and a stored 0 becomes
                    ' "25".
                    SMTPPort = IIf(rssettings.Fields("fldvalue").Value = 0, 25, rssettings.Fields("fldvalue").Value)
                    intPosition = 131
                End If
                intPosition = 132
                rssettings.Close()
                intPosition = 133
                ' Ids 104, 113 and 114 in tblsettings3 give the SMTP host, user name and password.
                ' Any row that is absent keeps its default from above.
                rssettings.Open("select * from tblsettings3 where fldterminal = 0 and (fldid = 104 or fldid = 113 or fldid = 114 );", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                intPosition = 134
                Do Until rssettings.EOF
                    intPosition = 134
                    Select Case rssettings.Fields("fldid").Value
                        Case 104
                            SMTP = rssettings.Fields("fldvalue").Value
                        Case 113
                            SMTPUID = rssettings.Fields("fldvalue").Value
                        Case 114
                            SMTPPWD = rssettings.Fields("fldvalue").Value
                    End Select
                    rssettings.MoveNext()
                Loop
                intPosition = 135
                rssettings.Close()

                intPosition = 136
                'verstuur van de mail
                mailman = New Chilkat.MailMan()
                intPosition = 137
                mailman.UnlockComponent("CHILKAT_UNLOCK_CODE")
                intPosition = 138
                mailman.SmtpHost = SMTP
                intPosition = 139
                ' This log line has its own empty Catch, so a failure while building it cannot
                ' stop the send.
                Try
                    WriteLog("SMTP server : " & SMTP & vbCrLf & "From :" & message.FromAddress & vbCrLf & "To : " & message.GetToAddr(0) & vbCrLf & message.Subject)
                Catch ex As Exception

                End Try
                ' Credentials are set only when a user name is configured. Otherwise the mail is
                ' sent without SMTP authentication.
                If SMTPUID.Length > 0 Then
                    mailman.SmtpUsername = SMTPUID
                    mailman.SmtpPassword = SMTPPWD
                End If

                ' The port is set only when it differs from "25" and is numeric. Int turns "587"
                ' into 587. A non-numeric value leaves the component's own port setting untouched.
                If SMTPPort <> "25" Then
                    If IsNumeric(SMTPPort) Then
                        mailman.SmtpPort = Int(SMTPPort)
                    End If
                End If
                If SMTPSSL = "1" Then
                    mailman.SmtpSsl = True
                Else
                    mailman.SmtpSsl = False
                End If

                If SMTPTLS = "1" Then
                    mailman.StartTLS = True
                Else
                    mailman.StartTLS = False
                End If


                WriteLog(Now & " : Mail > " & strmailfile)

                ' On success, attachments are dropped and the .eml is rewritten before it is
                ' archived. The stored copy therefore holds the mail without attachments, which
                ' matches fldNoAttachements = 1 below.
                If mailman.SendEmail(message) Then
                    WriteLog(Now & " : mail verstuurd")
                    addmessage("mail verstuurd")
                    Dim Errortext As String = message.LastErrorText
                    WriteLog(Now & " : Datafile > " & strdocument)
                    ' This normally holds, because ReadAllText above has already read the file.
                    ' The Else branch only reports the case.
                    If My.Computer.FileSystem.FileExists(strdocument) Then
                        WriteLog(Now & " : Attachements verwijderd")
                        message.DropAttachments()
                        message.SaveEml(strmailfile)
                        'bewaren van de mail in de database

                        Try
                            Dim rs As New ADODB.Recordset
                            ' The query serves only to get an updatable recordset for AddNew. None
                            ' of its rows are read.
                            rs.Open(" SELECT * from tblsendmails where fldsendid = 0;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)

                            rs.AddNew()
                            rs.Fields("flddatetime").Value = Now
                            rs.Fields("flduserid").Value = 0
                            rs.Fields("fldemail").Value = message.GetToAddr(0)
                            Dim ostream As New ADODB.Stream
                            ostream.Type = ADODB.StreamTypeEnum.adTypeBinary
                            ostream.Open()

                            ' The rewritten mail file is read as raw bytes through a binary Stream
                            ' and stored whole in fldmessage.
                            ostream.LoadFromFile(strmailfile)
                            rs.Fields("fldmessage").Value = ostream.Read
                            ostream.Close()
                            ostream = Nothing

                            rs.Fields("flddeleted").Value = 0
                            rs.Fields("fldavailable").Value = 1
                            rs.Fields("fldNoAttachements").Value = 1
                            rs.Update()
                            WriteLog(Now & " : mail bewaard in database")
                            addmessage("mail bewaard in database")
                        Catch ex As Exception
                            WriteLog(Now & " : mail niet bewaard in database. Fout : " & ex.Message)
                            addmessage("mail niet bewaard in database. Fout : " & ex.Message)
                        Finally
                            ' The .txt is deleted whether or not archiving succeeded. The
                            ' FileExists check after the If then finds nothing more to delete.
                            My.Computer.FileSystem.DeleteFile(strdocument)
                        End Try


                    Else
                        WriteLog(Now & " : No datafile found")
                        addmessage("No datafile found : " & strdocument)

                    End If
                Else
                    WriteLog(Now & " : Mail kon niet verstuurd worden")
                    WriteLog(Now & " : " & message.LastErrorText)


                    ' On failure, a notice goes back to the original sender with the failed mail
                    ' attached, and a blind copy goes to the service mailbox. It uses the same
                    ' mailman and SMTP settings. If the notice also fails, that failure is only
                    ' logged.
                    Dim emlmail As Chilkat.Email = New Chilkat.Email
                    emlmail.FromAddress = "info@mailservice.example"
                    emlmail.AddTo("", FromUser)
                    emlmail.AddBcc("Mail Service", "info@mailservice.example")
                    emlmail.Subject = "Fout bij versturen naar " & TOUser
                    emlmail.Body = "De mail in bijlage kon niet naar " & TOUser & " verstuurd worden door de server." & Chr(10) & "Controleer het adres en/of de inhoud op fouten/spam." & Chr(10) & "De mail mag maximaal 8mb groot zijn."
                    emlmail.AddFileAttachment(strmailfile)
                    If mailman.SendEmail(emlmail) = False Then
                        WriteLog(Now & " : errormail kon niet verstuurd worden ==> " & emlmail.LastErrorText)
                        addmessage("errormail kon niet verstuurd worden ==> " & emlmail.LastErrorText)
                    End If
                    emlmail.Dispose()
                    ' The warning goes into tblwarning of the mail's own database. If
                    ' CreateWarning cannot open its connection, the exception reaches the per-mail
                    ' Catch before the deletions below, so this mail stays in the outbox.
                    CreateWarning("Mail kon niet verstuurd worden." & Chr(13) & Chr(10) & message.LastErrorText & Chr(13) & Chr(10) & "mail : " & TOUser, server, database, uid, pwd)
                    addmessage("Mail kon niet verstuurd worden." & Chr(13) & Chr(10) & message.LastErrorText)
                End If

                message.Dispose()
                ' Both files are removed after either outcome, so a mail that the server refused
                ' is not tried again on the next pass.
                My.Computer.FileSystem.DeleteFile(strmailfile)
                If My.Computer.FileSystem.FileExists(strdocument) Then
                    My.Computer.FileSystem.DeleteFile(strdocument)
                End If
                WriteLog(Now & " : Mail werd uit de outbox verwijderd.")
                addmessage("Mail werd uit de outbox verwijderd.")
                mailman.Dispose()
                dbconn.Close()
                ' Waits half a second before the next mail.
                System.Threading.Thread.Sleep(500)
                Catch ex As Exception
                    If mailman IsNot Nothing Then mailman.Dispose()
                    ' The State bit test closes the connection only when it is actually open, so
                    ' cleanup does not raise again on a connection that failed to open. The loop
                    ' then continues with the next file.
                    If dbconn IsNot Nothing AndAlso (dbconn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then dbconn.Close()
                    If message IsNot Nothing Then message.Dispose()
                    WriteLog(Now & " : " & strmailfile & " : " & ex.Message & " --> errorline :" & Str(intPosition))
                    addmessage(ex.Message)
                End Try
            Next
        Catch ex As Exception
            ' Reached only for failures outside the per-file Try, such as creating the outbox
            ' folder or listing its files.
            WriteLog(Now & " : " & ex.Message & " --> errorline :" & Str(intPosition))
            addmessage(ex.Message)
        Finally

        End Try


    End Function
    ''' <summary>
    ''' Opens its own connection from the four connection fields and inserts the text with the
    ''' database's current time into tblwarning. Open is outside the Try, so a connection failure
    ''' reaches the caller. Any failure of the insert itself is swallowed, and the connection is
    ''' always closed in Finally.
    ''' </summary>
    Public Sub CreateWarning(lWarning As String, server As String, database As String, uid As String, pwd As String)
        Dim strsql As String = ""
        Dim dbconn1 As New ADODB.Connection
        dbconn1.ConnectionString = "DRIVER={MySQL ODBC 5.1 Driver};SERVER=" & server & ";DATABASE=" & database & ";UID=" & uid & ";PWD=" & pwd & ";OPTION=1 + 2 + 8 + 32 + 2048 + 16384"
        dbconn1.Open()
        Try

            ' Concatenating "" turns a Nothing argument into an empty string, so .Length below
            ' works.
            Dim warning As String = lWarning & ""
            strsql = "insert into tblwarning (fldwarning,flddatetime)values(?,now());"

            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = dbconn1
            cmd.CommandText = strsql
            ' The parameter size is the text length, but at least 1. An empty warning gets size 1,
            ' and a 40-character warning gets size 40.
            cmd.Parameters.Append(cmd.CreateParameter("fldwarning", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(warning.Length, 1), warning))
            cmd.Execute()

        Catch ex As Exception

        Finally
            'Close your ADO connection when you are done.
            dbconn1.Close()
        End Try
    End Sub
    Private Sub LoadBookDirectAccounts()

        ' Reads only accounts with fldbookdirect = 1 from the accounts database, whose connection
        ' data comes from My.Settings. Each row becomes one cldb appended to dbbookdirect, which
        ' is never cleared in this class.
        addmessage("opladen van de bookdirect accounts.")
        'openen tabel accounts
        Dim dbconn As ADODB.Connection = mysql.open(My.Settings.accountshost, "accounts", My.Settings.accountsuser, My.Settings.accountspassword, False)
        Dim rs As New ADODB.Recordset
        rs.Open("select fldhost,flddatabase,fldusername,fldpassword from tblaccounts where fldbookdirect= 1;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF

            dbbookdirect.Add(New JalveRix.clsLibrary.cldb(rs.Fields("fldhost").Value, rs.Fields("flddatabase").Value, rs.Fields("fldusername").Value, rs.Fields("fldpassword").Value))
            addmessage("    account " & rs.Fields("flddatabase").Value & " geladen.")
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.Close(dbconn)

    End Sub
    ''' <summary>
    ''' Sets the process-wide globals the shared library uses, then loads this database's settings.
    ''' It returns True once loading succeeded, so each database is loaded at most once per pass; a
    ''' loading error is passed on to the caller. It must run before ST1/ST2 or GlobalDir are read.
    ''' </summary>
    Private Function loadsettings(dbconn As ADODB.Connection, db As JalveRix.clsLibrary.cldb) As Boolean
        Try
            ' These globals are process-wide, and each call overwrites the previous database's
            ' values. Everything that reads them, such as ST1, ST2 and GlobalDir in LoadDocument,
            ' must run while the same database is being processed. The MySQL port is fixed at
            ' 3306.
            JalveRix.clGlobal.Server = db.getHost
            JalveRix.clGlobal.Database = db.getDatabase
            JalveRix.clGlobal.UID = db.getUsername
            JalveRix.clGlobal.PWD = db.getPassword
            JalveRix.clGlobal.MysqlPort = 3306
            Dim clSetup As JalveRix.clSetup = New JalveRix.clSetup
            clSetup.LoadSettings(dbconn, False, False)
            ' The database name is appended directly to PRESYSFOLDER. LoadDocument creates and
            ' uses a defaultdocuments folder under this path.
            JalveRix.clGlobal.GlobalDir = JalveRix.clGlobal.PRESYSFOLDER & db.getDatabase

        Catch ex As Exception
            ' The rethrow keeps the original exception. The message line and Return True are
            ' reached only when loading succeeded.
            Throw
        End Try
        addmessage("ophalen setting voor " & JalveRix.clGlobal.Database & ".")


        Return True
    End Function

    Private Sub checkbookdirectdb()
        Dim loc As Long = 0
        ' For each bookdirect database, this first handles pending password-reset requests and
        ' then reservations that are due. Settings are loaded lazily on the first row of either
        ' query, so a database with nothing to do never calls loadsettings.
        addmessage("Start opmaken mails voor bookdirect")
        WriteLog("Start opmaken mails voor bookdirect")
        For Each db As JalveRix.clsLibrary.cldb In dbbookdirect
            addmessage("verwerking van " & db.getDatabase)
            Dim loaded As Boolean = False


            ' The open sits outside the Try. A failing database raises out of this method into
            ' tmrmail_Tick's Catch, which ends the scan of the remaining databases and skips
            ' sending for this tick.
            Dim dbconn As ADODB.Connection = mysql.open(db.getHost, db.getDatabase, db.getUsername, db.getPassword, False)
            WriteLog("database open >" & db.getDatabase)
            Try
                Dim mailed As Boolean = False
                Dim resetids As New List(Of String)
                Dim rs As New ADODB.Recordset
                ' Only rows with a non-empty fldextra are read, and fldextra holds the requested
                ' language code. The e-mail comes from tblcustomerids and is '' when no customer
                ' row exists.
                rs.Open("select fldcustomerid,fldextra,ifnull((select fldemail1 from tblcustomerids where fldcustomerid = tblpasswords.fldcustomerid),'') as email from tblpasswords where fldgroup='bookdirect' and fldextra<>'';", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do Until rs.EOF
                    ' loaded stays True for the rest of this database, so the reservation loop
                    ' below does not load the settings a second time.
                    If Not loaded Then
                        'settings laden
                        loaded = loadsettings(dbconn, db)
                    End If
                    'document laden en mergen
                    mailed = True
                    resetids.Add(rs.Fields("fldcustomerid").Value.ToString())
                    Dim doc As Long = 0
                    Dim language As JalveRix.clGlobal.Languages = JalveRix.clGlobal.Languages.Dutch
                    Dim lang As String = rs.Fields("fldextra").Value
                    ' The code is compared in lower case, so "FR" selects ST2(268). Any code other
                    ' than nl, fr, en, de or dk falls back to the Dutch setting ST2(267).
                    Select Case lang.ToLower
                        Case "nl"
                            language = JalveRix.clGlobal.Languages.Dutch
                            doc = JalveRix.clGlobal.ST2(267)
                        Case "fr"
                            language = JalveRix.clGlobal.Languages.French
                            doc = JalveRix.clGlobal.ST2(268)
                        Case "en"
                            language = JalveRix.clGlobal.Languages.English
                            doc = JalveRix.clGlobal.ST2(269)
                        Case "de"
                            language = JalveRix.clGlobal.Languages.German
                            doc = JalveRix.clGlobal.ST2(270)
                        Case "dk"
                            language = JalveRix.clGlobal.Languages.Danish
                            doc = JalveRix.clGlobal.ST2(271)
                        Case Else
                            language = JalveRix.clGlobal.Languages.Dutch
                            doc = JalveRix.clGlobal.ST2(267)
                    End Select

                    ' A mail is built only when there is both an address and a non-zero document
                    ' id. Otherwise a warning is stored. Either way, the customer's request is
                    ' cleared after the loop.
                    If rs.Fields("email").Value <> "" And doc <> 0 Then


                        Dim editor As New ValdeNia.editor
                        Dim myeditor As New ValdeNia.frmMain
                        ' The editor form is shown and messages are pumped before its text control
                        ' is used. Ticks delivered during DoEvents are ignored because buzy is
                        ' set.
                        myeditor.Show()

                        Application.DoEvents()

                        Dim lc As New ValdeNia.Local

                        'laden van het resetpaswoord document
                        Dim tmpdoc As String = LoadDocument(dbconn, lc, doc)
                        ' LoadDocument may return a path that does not exist, for example when no
                        ' letter row was found. The text control then stays empty, and
                        ' Maildocument is still called.
                        If My.Computer.FileSystem.FileExists(tmpdoc) Then
                            myeditor.textControl1.Load(tmpdoc, TXTextControl.StreamType.InternalUnicodeFormat)

                            lc.Mergedocument(dbconn, myeditor.textControl1, True, 10, True, rs.Fields("fldcustomerid").Value, 0, 0, 0, 0, 0)
                        End If
                        Application.DoEvents()
                        ' The name is the current time down to ten-thousandths of a second: 18
                        ' digits plus .eml. The matching .txt below uses the same base name.
                        Dim tmpname As String = Format(Now(), "yyyyMMddhhmmssffff") & ".eml"
                        addmessage("Maildocument : " & tmpname)
                        If editor.Maildocument(dbconn, doc, Me.maildirectory, rs.Fields("fldcustomerid").Value, 0, 0, "", "", rs.Fields("email").Value, True, tmpname, myeditor.textControl1, False, "") Then
                            addmessage("Aanmaken mailcommando.")
                            Dim strdocument As String = System.IO.Path.Combine(maildirectory, System.IO.Path.GetFileNameWithoutExtension(tmpname) & ".txt")
                            ' Written right after the .eml exists, in the
                            ' "host;database;user;password" form that SendMessages splits. Both
                            ' files are in place before SendMessages runs later in the same tick.
                            System.IO.File.WriteAllText(strdocument, db.getHost & ";" & db.getDatabase & ";" & db.getUsername & ";" & db.getPassword)
                            myeditor.blnDirty = False
                            myeditor.Close()
                        Else
                            Dim CM As New JalveRix.clCommon
                            CM.CreateWarning("Reset paswoord kon niet verstuurd worden.", rs.Fields("fldcustomerid").Value, 0, dbconn, False)
                            addmessage("Reset paswoord kon niet verstuurd worden.")
                            myeditor.blnDirty = False
                            myeditor.Close()
                        End If

                    Else
                        Dim CM As New JalveRix.clCommon
                        CM.CreateWarning("Geen document voor reset paswoord", rs.Fields("fldcustomerid").Value, 0, dbconn, False)
                        addmessage("Geen document voor reset paswoord")

                    End If
                    rs.MoveNext()
                Loop
                rs.Close()

                ' Once any reset row was processed, fldextra is cleared for every bookdirect row read
                ' in this pass, whether or not its mail was created. Each request is therefore handled only in
                ' this pass.
                If mailed Then
                    'verwijderen van het paswoord
                    dbconn.Execute("update tblpasswords set fldextra = '' where fldgroup = 'bookdirect' and fldcustomerid in (" & String.Join(",", resetids) & ");")
                End If

                addmessage("mailverswerking voor nieuwe reserveringen")
                'verwerking van de nieuwe reserveringen voor deze database
                Dim strsql As String = " select fldreservationid,fldstatus, " _
                                     & "ifnull((select fldcustomer from tblreservation where fldreservationid = tblbookdirectreservations.fldreservationid),0) as customerid, " _
                                                                & "       ifnull((select concat(fldfirstname1,' ',fldname) from tblcustomercontacts where fldindex = 0 and fldcustomerid = customerid),'') as customername, " _
                                                            & "      ifnull((select concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = tblbookdirectreservations.fldreservationid ),'') as resnr, " _
                                                            & "      ifnull((select flddocconfirm from tbltarifflanguage " _
                                     & "               where fldtariffid = (select fldtariffid from tblreservation where fldreservationid = tblbookdirectreservations.fldreservationid)  " _
                                     & "               and fldlanguage = (select fldlanguage from tblcustomerids where fldcustomerid = customerid)),0) as doconfirm, " _
                                                            & "      ifnull((select flddocnoconfirm from tbltarifflanguage " _
                                     & "                where fldtariffid = (select fldtariffid from tblreservation where fldreservationid = tblbookdirectreservations.fldreservationid)  " _
                                     & "               and fldlanguage = (select fldlanguage from tblcustomerids where fldcustomerid = customerid)),0) as donoconfirm, " _
                                                            & "      ifnull((select flddocautodelete from tbltarifflanguage " _
                                     & "                where fldtariffid = (select fldtariffid from tblreservation where fldreservationid = tblbookdirectreservations.fldreservationid)  " _
                                     & "               and fldlanguage = (select fldlanguage from tblcustomerids where fldcustomerid = customerid)),0) as docautodelete, " _
                                                            & "      ifnull((select fldinvoiceid from tblinvoice where fldreservationid = tblbookdirectreservations.fldreservationid order by fldinvoiceid desc limit 1),0) as invoiceid, " _
                                                            & "     ifnull((select fldemail1 from tblcustomerids where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid= tblbookdirectreservations.fldreservationid)),'')as email " _
                                                          & " from tblbookdirectreservations " _
                                                          & " where fldstatus = 10 or (fldstatus < 10 and DATE_ADD(fldcreation, INTERVAL 2 HOUR)< now()); "

                rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                addmessage("records : " & rs.RecordCount)
                Do Until rs.EOF
                    'laden van settings
                    addmessage("Verwerking van reserveringid :" & rs.Fields("fldreservationid").Value)
                    If Not loaded Then
                        loaded = loadsettings(dbconn, db)
                    End If
                    'laden van reservaties
                    Dim document As Long = 0
                    ' For status 10, setting ST1(194) chooses between the doconfirm and
                    ' donoconfirm document ids.
                    If rs.Fields("fldstatus").Value = 10 Then '10 Reservatie volledig betaald
' Other statuses below 10 also jump to this label: when ST1(296) is off, or when the status is
' neither 5 nor 6. They then get the same confirmation document choice as a status 10 row.
GOTOBOOKED:
                        If JalveRix.clGlobal.ST1(194) Then
                            document = rs.Fields("doconfirm").Value
                            addmessage("Document vol automatisch" & document)
                        Else
                            document = rs.Fields("donoconfirm").Value
                            addmessage("Document bevestiging van ontvangst" & document)
                        End If
                    Else
                        ' With ST1(296) on, statuses 5 and 6 take the docautodelete document and
                        ' store a warning. If that id is 0, the warning omits its last line, and
                        ' the row ends with status 14 below.
                        If JalveRix.clGlobal.ST1(296) Then
                            Select Case rs.Fields("fldstatus").Value
                                Case 5
                                    ' loc marks the region reached and is shown in the Catch
                                    ' message at the end of this method.
                                    loc = 1000
                                    addmessage("Betaling MultiSavePay werd geïniteerd, maar geen reactie meer ontvangen.")
                                    document = rs.Fields("docautodelete").Value
                                    loc = 1010
                                    Dim CM As New JalveRix.clCommon
                                    CM.CreateWarning("Reservering : " & rs.Fields("resnr").Value & vbCrLf _
                                                     & "klant : " & rs.Fields("customername").Value & vbCrLf _
                                                     & "Betaling MultiSavePay werd geïniteerd." & vbCrLf _
                                                     & "Er werd geen reactie meer ontvangen." & vbCrLf _
                                                     & "Deze reservering werd verwijderd!" & vbCrLf _
                                                     & IIf(document = 0, "", "Er werd een annulatiemail verstuurd!") _
                                                     , rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                                Case 6
                                    loc = 2000
                                    addmessage("Betaling MultiSavePay werd geïniteerd, maar er werd een 'bezig' status doorgegeven")
                                    document = rs.Fields("docautodelete").Value
                                    loc = 2010
                                    Dim CM As New JalveRix.clCommon
                                    CM.CreateWarning("Reservering : " & rs.Fields("resnr").Value & vbCrLf _
                                                     & "klant : " & rs.Fields("customername").Value & vbCrLf _
                                                     & "Betaling MultiSavePay werd geïniteerd." & vbCrLf _
                                                     & "Er werd een melding ontvangen dat de betaling bezig is." & vbCrLf _
                                                     & "Geen reactie meer ontvangen gedurende 1 uur." & vbCrLf _
                                                     & "Deze reservering werd verwijderd!" & vbCrLf _
                                                     & IIf(document = 0, "", "Er werd een annulatiemail verstuurd!") _
                                                     , rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                                Case Else
                                    GoTo GOTOBOOKED
                            End Select
                            loc = 3000
                        Else
                            GoTo GOTOBOOKED
                        End If
                    End If

                    loc = 4000
                    'verzenden document
                    If document <> 0 Then
                        addmessage("Document " & document & " versturen")
                        Dim editor As New ValdeNia.editor
                        Dim myeditor As New ValdeNia.frmMain
                        myeditor.Show()

                        Application.DoEvents()

                        Dim lc As New ValdeNia.Local

                        Dim tmpdoc As String = LoadDocument(dbconn, lc, document)
                        If My.Computer.FileSystem.FileExists(tmpdoc) Then
                            addmessage("Laden van document" & tmpdoc)
                            myeditor.textControl1.Load(tmpdoc, TXTextControl.StreamType.InternalUnicodeFormat)
                            addmessage("Merge van document" & tmpdoc)
                            lc.Mergedocument(dbconn, myeditor.textControl1, True, 10, True, rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, 0, 0, 0, 0)
                        End If
                        Application.DoEvents()
                        addmessage("tmpdoc = " & tmpdoc)
                        ' tmpdoc is "" only when LoadDocument failed before DefaultDocument
                        ' returned a path, or when DefaultDocument returned "".
                        If tmpdoc <> "" Then
                            Dim tmpname As String = Format(Now(), "yyyyMMddhhmmssffff") & ".eml"
                            If editor.Maildocument(dbconn, document, Me.maildirectory, rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, rs.Fields("invoiceid").Value, "", "", rs.Fields("email").Value, True, tmpname, myeditor.textControl1, False, "") Then
                                Dim strdocument As String = System.IO.Path.Combine(maildirectory, System.IO.Path.GetFileNameWithoutExtension(tmpname) & ".txt")
                                System.IO.File.WriteAllText(strdocument, db.getHost & ";" & db.getDatabase & ";" & db.getUsername & ";" & db.getPassword)
                                ' A status below 10 means the reservation was mailed without a
                                ' received online payment. A warning records this.
                                If rs.Fields("fldstatus").Value < 10 Then
                                    Dim CM As New JalveRix.clCommon
                                    CM.CreateWarning("Document verstuurd, maar GEEN online betaling ontvangen", rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                                    addmessage("Document verstuurd, maar GEEN online betaling ontvangen")
                                End If
                                dbconn.Execute("update tblbookdirectreservations set fldstatus = 20 where fldreservationid  =" & rs.Fields("fldreservationid").Value & ";")
                            Else
                                addmessage("Fout aanmaken mail")
                                Dim CM As New JalveRix.clCommon
                                CM.CreateWarning("Fout aanmaken mail", rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                                dbconn.Execute("update tblbookdirectreservations set fldstatus = 12 where fldreservationid = " & rs.Fields("fldreservationid").Value & ";")
                            End If
                        Else
                            addmessage("Document niet gevonden")
                            Dim CM As New JalveRix.clCommon
                            CM.CreateWarning("Document niet gevonden", rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                            dbconn.Execute("update tblbookdirectreservations set fldstatus = 16 where fldreservationid = " & rs.Fields("fldreservationid").Value & ";")
                        End If

                        myeditor.blnDirty = False
                        myeditor.Close()
                    Else
                        Dim CM As New JalveRix.clCommon
                        CM.CreateWarning("Geen document verstuurd.", rs.Fields("customerid").Value, rs.Fields("fldreservationid").Value, dbconn, False)
                        dbconn.Execute("update tblbookdirectreservations set fldstatus = 14 where fldreservationid = " & rs.Fields("fldreservationid").Value & ";")
                    End If

                    rs.MoveNext()
                Loop
                rs.Close()
                addmessage("einde verwerking")
            Catch ex As Exception
                ' Any error ends this database's processing for the pass. Rows already updated
                ' keep their new status, and the rest wait for the next pass. The Catch is inside
                ' the loop, so the next database is still processed.
                WriteLog(Now & " : " & ex.Message)
                Dim CM As New JalveRix.clCommon
                CM.CreateWarning("cloud server : " & ex.Message, 0, 0, dbconn, False)
                addmessage("cloud server : " & ex.Message & vbCrLf & "region = " & Str(loc))
            End Try
            ' The connection is closed for each database, whether or not its processing failed.
            mysql.Close(dbconn)
            Application.DoEvents()
        Next

        WriteLog("Start opmaken mails voor bookdirect")
    End Sub
    Private Function LoadDocument(dbconn As ADODB.Connection, local As ValdeNia.Local, document As Long) As String
        ' Returns the local path of a document template. When the file is not there yet, it is
        ' fetched from tbldefaultletters and saved to that path. GlobalDir must already be set by
        ' loadsettings, which checkbookdirectdb guarantees by loading settings before it builds
        ' any document.
        addmessage("opladen document : " & document)
        Dim doc As String = ""
        Try
            ' The defaultdocuments folder under GlobalDir is created first, so the file saved
            ' below has an existing folder.
            If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "defaultdocuments")) = False Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(JalveRix.clGlobal.GlobalDir, "defaultdocuments"))
            End If
            doc = local.DefaultDocument(document, 10000)
            ' The template is fetched from the database only on first use. Later calls find the
            ' saved file and skip the query.
            If My.Computer.FileSystem.FileExists(doc) = False Then
                Dim rs As New ADODB.Recordset
                rs.Open("SELECT fldletter from tbldefaultletters where fldletterid = " & document & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' When no row matches the id, nothing is written. The returned path then does not
                ' exist, which both callers check with FileExists.
                If rs.EOF = False Then
                    Dim stream3 As New ADODB.Stream
                    stream3.Type = ADODB.StreamTypeEnum.adTypeBinary
                    stream3.Open()
                    stream3.Write(rs.Fields("fldletter").Value)
                    stream3.SaveToFile(doc, ADODB.SaveOptionsEnum.adSaveCreateNotExist)
                    stream3.Close()
                End If
                rs.Close()
            End If
        Catch ex As Exception
            ' Errors are stored as a warning in the current database instead of being thrown. The
            ' returned value is whatever doc held at that moment, "" if the failure came before
            ' DefaultDocument returned.
            Dim CM As New JalveRix.clCommon
            CM.CreateWarning("cloud : " & ex.Message & vbCrLf & "document laden", 0, 0, dbconn, False)
            addmessage("cloud : " & ex.Message)
        End Try
        Return doc
    End Function
    Private Sub addmessage(ByVal message As String)
        ' Each line is prefixed with the current time. The caret is then moved to the end and the
        ' box scrolled so the newest line stays visible. Errors while scrolling are ignored.
        txtmessages.AppendText(vbCrLf & Now() & " : " & message)
        Try
            txtmessages.SelectionStart = txtmessages.Text.Length + 1
            txtmessages.ScrollToCaret()
        Catch ex As Exception

        End Try

    End Sub
End Class
