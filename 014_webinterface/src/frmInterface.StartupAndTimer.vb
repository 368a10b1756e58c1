' Starts the web interface form: it reads a key:value settings file, logs a startup row, prepares
' the module folder and then hands control to a clock timer. On each tick the timer lowers four
' counters. When one of them reaches zero, the timer resets it and calls the matching job, so
' reservations, requests, messages and customers each run on their own cycle. A shared busy flag
' stops ticks from overlapping, and a flag read from ST1(220) can end the program in the 59th
' minute of an hour. Customer syncing takes one unsynced customer per call, looks up its web id by
' e-mail and pushes its main and extra contacts to the website as replace statements.
Imports ADODB
Imports JalveRix
Imports ZenneRo
Imports JalveRix.clGlobal

Partial Public Class frmInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Maximum of the request progress bar. The tick handler lowers RequestCheck before it resets
    ''' the counter to 121, so on the next tick the bar shows 120, which equals this maximum, and it
    ''' then falls to 0.
    ''' </summary>
    Const ReqCheck As Integer = 120


    Private Sub frmInterface_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' Holds the raw command-line arguments. When they are present, they are taken as the
            ' name of the settings file.
            Dim cmd As String = Interaction.Command()

            ' The reservation bar's maximum is not set here, so its value must stay within
            ' whatever range the designer gave it.
            ProgressBarRequest.Maximum = ReqCheck
            lblVersion.Text = "Version : " & ProgramVersion
            PWD = "YOUR_DB_PASSWORD"
            UID = "dbuser"
            Dim File As String = My.Application.Info.DirectoryPath
            ' With no argument the default settings file next to the executable is used. If an
            ' argument is given, Path.Combine returns it unchanged when it is already an absolute
            ' path.
            If cmd.Length = 0 Then

                File = IO.Path.Combine(File, "webinterface.pdn")
            Else
                File = IO.Path.Combine(File, cmd)
            End If
            Me.Text = Me.Text + File
            If My.Computer.FileSystem.FileExists(File) Then
                Dim Setupdata As String = My.Computer.FileSystem.ReadAllText(File)
                ' Lines are split only on CR LF. A file with bare LF line ends reads as one line,
                ' so only its first key could match.
                Dim setuptxt() As String = Split(Setupdata, vbNewLine)
                For Each line As String In setuptxt
                    ' Keys are case-insensitive but values are not trimmed. The text after the first
                    ' colon is the value. A matching key with no colon throws and ends startup.
                    Dim setupset() As String = Split(line, ":", 2)
                    If LCase(setupset(0)) = "server" Then
                        SERVER = setupset(1)
                    ElseIf LCase(setupset(0)) = "database" Then
                        DATABASE = setupset(1)
                    ElseIf LCase(setupset(0)) = "pwd" Then
                        PWD = setupset(1)
                    ElseIf LCase(setupset(0)) = "uid" Then
                        UID = setupset(1)

                    ElseIf LCase(setupset(0)) = "port" Then
                        ' CInt throws on a non-numeric port, and the Catch below logs it; the
                        ' settings read before that point stay set.
                        MysqlPort = CInt(setupset(1))
                    End If
                Next
                ' Shows the settings that were actually loaded, including the defaults set above
                ' for any keys the file leaves out.
                lblconnection.Text = Server + ";" + Database + ";" + UID + ";" + PWD
                Me.Text = "Webinterface =>" & Database

                Dim mysetup As New clSetup
                Dim tmpconnection As Connection
                ' The globals are all assigned above before this connection is opened and the
                ' settings are loaded through it.
                tmpconnection = mysql.open("", "", "", "", True)


                mysetup.LoadSettings(tmpconnection, False, False)

                Me.Text = "WEBINTERFACE " & ST3(3)
                ' Backslashes are escaped before quotes, so the backslash added for a quote is not
                ' doubled. For example, O'Brien becomes O\'Brien; in the other order it would
                ' become O\\'Brien, and the quote would end the string.
                tmpconnection.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'web interface','Startup','" + My.Computer.Name.Replace("\", "\\").Replace("'", "\'") + "','" + My.User.Name.Replace("\", "\\").Replace("'", "\'") + "');")


                ' The startup connection is closed here. The timer jobs open their own connections
                ' as they need them.
                mysql.Close(tmpconnection)


                If ST1(220) Then
                    SetMessage(False, "Automatisch stop geactiveerd")
                End If

                ' From here on the clock timer drives all periodic work; this handler only
                ' prepares the state it needs.
                tmrClock.Enabled = True
                ModuleDir = IO.Path.Combine(GlobalDir, "webmodule")
                Dim blnCheckdir As Boolean = True

                ' The presence of virtual.txt beside the executable turns on the VIRTUAL mode,
                ' whatever the file contains, and the mode is shown on the label.
                If My.Computer.FileSystem.FileExists(IO.Path.Combine(My.Application.Info.DirectoryPath, "virtual.txt")) Then
                    VIRTUAL = True
                    lblconnection.Text = lblconnection.Text + ";VIRTUAL"
                End If

                ' Makes sure the module folder under GlobalDir exists before any job writes there.
                If Not My.Computer.FileSystem.DirectoryExists(ModuleDir) Then
                    My.Computer.FileSystem.CreateDirectory(ModuleDir)
                End If

                Mainform = Me
                ' Creates the reservation form now, so it is ready before any tick needs it.
                PreloadedReservation = New frmReservation

            Else
                ' Without a settings file nothing is configured, so the error is reported and the
                ' application is asked to exit.
                mysql.Errorhandler("Geen instellingen", "Error", False, "", 0L, False, False)
                Application.Exit()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try
        ' Runs whether startup succeeded or failed, so the form stays hidden even after an error
        ' was logged.
        Me.Hide()

    End Sub
    Private Sub tmrClock_Tick(sender As System.Object, e As System.EventArgs) Handles tmrClock.Tick

        Dim fase As Integer = 0
        ' Re-entry guard: a tick that arrives while an earlier one is still running does nothing.
        ' The Finally block clears the flag even after an exception.
        If Not blnBuzy Then
            fase = 10
            blnBuzy = True
            Try
                ' The stop fires on any tick during minute 59 while the flag is set. It writes a
                ' shutdown row before exiting, and the Finally block still runs.
                If ST1(220) = True And Now.Minute = 59 Then
                    fase = 1000
                    Dim cnsave As Connection
                    cnsave = mysql.open("", "", "", "", True)
                    cnsave.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'web interface','shutdown','" + My.Computer.Name.Replace("\", "\\").Replace("'", "\'") + "','" + My.User.Name.Replace("\", "\\").Replace("'", "\'") + "');")
                    mysql.Close(cnsave)
                    Application.Exit()
                Else
                    fase = 2000
                    lbldate.Text = Now


                    ' All four counters drop by one on each tick. A job runs on the tick its
                    ' counter reaches zero or below.
                    ReservationCheck = ReservationCheck - 1
                    RequestCheck = RequestCheck - 1
                    Mailcounter = Mailcounter - 1
                    customercheck = customercheck - 1
                    fase = 2010
                    ' Clamped at zero, because a negative Value would be outside the progress
                    ' bar's range and would throw.
                    ProgressBarReservation.Value = Math.Max(0, ReservationCheck)
                    ProgressBarRequest.Value = Math.Max(0, RequestCheck)
                    fase = 2020
                    If ReservationCheck <= 0 Then
                        ' A reset to 61 gives 61 ticks between reservation runs: the counter falls
                        ' to 60 on the next tick and reaches 0 on the 61st.
                        ReservationCheck = 61
                        SendReservations()
                    End If
                    fase = 2030
                    If RequestCheck <= 0 Then
                        RequestCheck = 121

                        CheckRequests(False)
                    End If
                    fase = 2040
                    If Mailcounter <= 0 Then
                        ' Messages are sent every 10 ticks and customers are synced every 25
                        ' ticks, counted the same way as the reservation counter.
                        Mailcounter = 10
                        SendMessages()

                    End If
                    If customercheck <= 0 Then
                        customercheck = 25
                        UpdateCustomers()

                    End If
                    fase = 2050
                    ' Once the counter is above 255, the message box is cleared and counting
                    ' starts again from zero.
                    If MessageCounter > 255 Then
                        MessageCounter = 0
                        txtMessage.Clear()

                    End If
                End If

            Catch ex As Exception
                ' The counter values are added to the error report, so the state of each cycle at
                ' the time of the failure can be seen.
                mysql.Errorhandler(ex.Message, ex.ToString, False, vbNewLine & _
                                   "reservationcheck = " & ReservationCheck & vbNewLine & _
                                   "requestcheck = " & RequestCheck & vbNewLine & _
                                   "Mailcounter = " & Mailcounter, 0L, False, False)
            Finally
                blnBuzy = False
                lblrequestcounter.Text = RequestCheck
                lblreservationcheck.Text = ReservationCheck
            End Try
        End If
    End Sub

    Private Sub UpdateCustomers()
        Dim sql As String = ""
        Dim blnUpdateCustomers As Boolean = False
        ' The whole sync runs only when this local flag is true.
        If blnUpdateCustomers Then
            Try
                Dim customerid As Long = 0
                Dim customermail As String = ""
                Dim cnCustomers As Connection
                'GET MYSQL CONNECTION
                'FIRST WE GET THE FIRST CUSTOMER WITH NO UPDATE

                cnCustomers = mysql.open("", "", "", "", True)
                ' Picks at most one customer who has an e-mail address and no internet-update flag
                ' yet, so each call syncs a single customer.
                sql = "select fldcustomerid,fldemail1 from tblcustomerids where fldemail1 <> '' and fldinternetupdate = 0 limit 1;"
                Dim rscustomer As New Recordset
                rscustomer.Open(sql, cnCustomers)
                If Not rscustomer.EOF Then
                    customerid = rscustomer.Fields("fldcustomerid").Value
                    customermail = rscustomer.Fields("fldemail1").Value
                    ' Turns a space, ² or ³ into the at sign, removes ; ? and :, replaces accented
                    ' vowels and lowercases the text. The result is used as both the lookup key
                    ' and the stored e-mail.
                    customermail = customermail.Replace(" ", "@").Replace("\", "\\").Replace("'", "\'").ToLower
                    customermail = customermail.Replace(";", "").Replace("?", "").Replace(":", "").Replace("²", "@").Replace("³", "@")
                    customermail = customermail.Replace("à", "a").Replace("é", "e").Replace("è", "e").Replace("ù", "u")
                End If
                rscustomer.Close()
                Dim sqlupdate As String = ""
                'THEN WE CHECK THIS MAIL ON THE WEBSITE
                If customerid > 0 Then
                    Dim url As String = "http://www.customer-site.example/module/getcustomerid.php?email=" + customermail
                    Dim web As New JalveRix.clWeb

                    Dim result As String = web.GETResult(url)
                    ' CLng throws if the website returns anything other than a number; the Catch
                    ' below then logs the error with the last SQL text.
                    Dim webcustomerid As Long = CLng(result)
                    SetMessage(False, webcustomerid & " ontvangen voor " & customermail)
                    'NOW WE HAVE TO UPDATE or INSERT THE RECORD TO PICH THE CUSTOMER LATER BY THIS ID AT THE INTERNET SITE

                    sql = "Select (select fldiso from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry, tblcustomerids.fldphone1,tblcustomerids.fldemail1,tblcustomerids.fldcarid1,tblcustomerids.fldmailing,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldstate,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where tblcustomerids.fldcustomerid = " & customerid & ";"


                    rscustomer = New Recordset
                    rscustomer.Open(sql, cnCustomers)
                    If Not rscustomer.EOF Then
                        ' The main contact (fldindex 0) is written with the web id as key. Because
                        ' the statement is a replace, syncing the same web id again overwrites the
                        ' row instead of duplicating it.
                        sqlupdate = sqlupdate & "replace into tblcustomers (fldid,fldemail,fldpwd,fldname,fldfirstname,fldbirthdate,fldbirthplace,fldadress,fldzipcode,fldcity,fldstate,fldphone,fldidcard,fldplate,fldnewsletter)"
                        sqlupdate = sqlupdate & "values"
                        Dim fldname As String = rscustomer.Fields("fldname").Value
                        fldname = fldname.Replace("\", "\\").Replace("'", "\'")
                        Dim fldfirstname As String = rscustomer.Fields("fldfirstname1").Value
                        fldfirstname = fldfirstname.Replace("\", "\\").Replace("'", "\'")
                        Dim fldadress As String = rscustomer.Fields("fldadress").Value
                        fldadress = fldadress.Replace("\", "\\").Replace("'", "\'")
                        Dim fldcity As String = rscustomer.Fields("fldcity").Value
                        fldcity = fldcity.Replace("\", "\\").Replace("'", "\'")
                        Dim fldstate As String = rscustomer.Fields("fldstate").Value
                        fldstate = fldstate.Replace("\", "\\").Replace("'", "\'")
                        Dim fldphone As String = rscustomer.Fields("fldphone1").Value
                        fldphone = fldphone.Replace("\", "\\").Replace("'", "\'")
                        ' A null birth date is sent as a zero date, so the value inside quotes is
                        ' never empty.
                        Dim fldbirthdate As String = "0000-00-00"
                        If Not IsDBNull(rscustomer.Fields("fldbirthdate").Value) Then
                            fldbirthdate = Format(rscustomer.Fields("fldbirthdate").Value, "yyyy-MM-dd")


                        End If
                        Dim fldbirthplace As String = rscustomer.Fields("fldbirthplace").Value
                        fldbirthplace = fldbirthplace.Replace("\", "\\").Replace("'", "\'")


                        sqlupdate += "(" & webcustomerid & ",'" & customermail & "','*****','" & fldname & "','" & fldfirstname & "','" & fldbirthdate & "','" & fldbirthplace & "','" & fldadress & "','" & rscustomer.Fields("fldzipcode").Value & "','" & fldcity & "','" & fldstate & "','" & fldphone & "','" & rscustomer.Fields("fldidcard").Value & "','" & rscustomer.Fields("fldcarid1").Value & "','" & rscustomer.Fields("fldmailing").Value & "');"
                        sql = " select fldname, fldfirstname1,fldbirthdate,fldbirthplace,fldidcard from tblcustomercontacts where fldcustomerid = " & customerid & " and fldindex > 0 order by fldindex;"

                    End If
                    rscustomer.Close()

                    If webcustomerid > 0 Then
                        sql = " select fldname, fldfirstname1,fldbirthdate,fldbirthplace,fldidcard from tblcustomercontacts where fldcustomerid = " & customerid & " and fldindex > 0 order by fldindex;"

                        rscustomer = New Recordset
                        rscustomer.Open(sql, cnCustomers)

                        ' Extra contacts are numbered from 2 in fldindex order, whatever their
                        ' source index is. For example, source indexes 1 and 3 become 2 and 3.
                        Dim rscontent As Integer = 2
                        Do While Not rscustomer.EOF
                            Dim fldname As String = rscustomer.Fields("fldname").Value
                            fldname = fldname.Replace("\", "\\").Replace("'", "\'")

                            Dim fldfirstname As String = rscustomer.Fields("fldfirstname1").Value
                            fldfirstname = fldfirstname.Replace("\", "\\").Replace("'", "\'")
                            Dim fldbirthdate As String = "0000-00-00"
                            If Not IsDBNull(rscustomer.Fields("fldbirthdate").Value) Then
                                fldbirthdate = Format(rscustomer.Fields("fldbirthdate").Value, "yyyy-MM-dd")


                            End If
                            Dim fldbirthplace As String = rscustomer.Fields("fldbirthplace").Value
                            fldbirthplace = fldbirthplace.Replace("\", "\\").Replace("'", "\'")
                            'id, index,name, firstname ,birthdate,birthplace, idcard,update
                            sqlupdate += "replace into tblcustomerextra (fldid,fldindex,fldname,fldfirstname,fldbirthdate,fldbirthplace,fldidcard,fldupdate)values(" & webcustomerid & "," & rscontent & ",'" & fldname & "','" & fldfirstname & "','" & fldbirthdate & "','" & fldbirthplace & "','" & rscustomer.Fields("fldidcard").Value & "',now());"
                            rscontent += 1
                            rscustomer.MoveNext()
                        Loop
                        rscustomer.Close()

                    End If
                    ' The local connection is closed before the external call and is opened again
                    ' only if that call succeeds.
                    mysql.Close(cnCustomers)
                    'OK HERE DO WE HAVE THE UPDATE INFO


                    'SET THE RECORD CUSTOMER UPDATE = 1
                    If web.ExecuteExternal(sqlupdate, True) Then
                        SetMessage(False, "Versturen klantgegevens = OK")
                        cnCustomers = mysql.open("", "", "", "", True)
                        If webcustomerid > 0 Then 'UPDATE THE FLAG
                            ' Setting the flag to 1 takes this customer out of the first query, so
                            ' the next call moves on to another customer.
                            sql = "update tblcustomerids set fldinternetupdate = '1' where fldcustomerid = " & customerid & ";"
                        End If
                        cnCustomers.Execute(sql)
                        mysql.Close(cnCustomers)
                    Else
                        SetMessage(False, "Fout bij het versturen van klantgegevens")
                    End If
                End If

            Catch ex As Exception
                ' Failures are both raised as a warning and passed to the error handler with the
                ' SQL text that was last built.
                cm.CreateWarning("webmodule :  " & ex.Message, 0L, 0L, Nothing, False)
                mysql.Errorhandler(ex.Message, ex.ToString, False, sql, 0L, False, False)
            End Try
        End If
    End Sub

End Class
