' Signs a user on through a browser session and starts or stops the database side of the program.
' do_v_logon first consults a central account database: it looks up the account's database server,
' logs the attempt and checks the account's connection limit. It then registers this session,
' calls Initdatabase to open the account's own database and load settings, and matches the user
' name and password against tblusers before calling UserLogon. Each refusal is logged in
' tbltransactions and ends in Shutdown. Initdatabase with any action other than open logs off,
' stops the mail and plate-recognition threads and closes the SSH tunnel.
Imports System.Threading
Imports Chilkat
Imports TXTextControl
Imports JalveRix.clCommon
Imports JalveRix
Imports JalveRix.clGlobal
Imports ZenneRo.clGlobalData
Imports DraveZa
Imports Velsarix.Cybele.Thinfinity
Imports ADODB
Imports C1.Win.C1Input
Imports C1.Win.C1Command

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every failure path inside the loop ends in Shutdown. Server, Database, UID and PWD are set
    ''' from the account row before Initdatabase runs, and Initdatabase relies on them.
    ''' </summary>
    Sub do_v_logon(_account As String, _user As String, _pwd As String)
        Dim SQL As String = ""
        ' The password is not written to the log; only a masked placeholder appears.
        CM.WriteLog(UniqueBrowserID & " ==> logindata received " & vbNewLine &
                    "    account : " & _account & vbNewLine &
                    "    gebruiker : " & _user & vbNewLine &
                    "    paswoord : ********")

        Dim IPaddress As String
        Dim user As String
        Dim location As String
        Dim useragent As String
        Dim browserUniqueID As String
        Dim virtual_db As ADODB.Connection = Nothing
        ' The loop body runs once, because Exit While ends it after the Try. The loop exists so
        ' that a failed Initdatabase can leave early with Exit While and still pass through
        ' Finally.
        While True
            Try
                ' Concatenating with "" turns a Nothing value into an empty string, so the Replace
                ' calls further down still work.
                IPaddress = "" & mVirtualUI.BrowserInfo.IPAddress
                user = "" & mVirtualUI.BrowserInfo.Username
                location = "" & mVirtualUI.BrowserInfo.Location
                useragent = "" & mVirtualUI.BrowserInfo.UserAgent
                browserUniqueID = "" & mVirtualUI.BrowserInfo.UniqueBrowserId

                ' Each line of account.txt is a key and value separated by a colon. Keys are
                ' compared in lower case, so "Server:host" sets ACCOUNTSERVER. Unknown keys are
                ' ignored. Without the file, the ACCOUNT values already held are used.
                If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\account.txt") Then
                    Dim content As String

                    content = My.Computer.FileSystem.ReadAllText(My.Application.Info.DirectoryPath & "\account.txt")
                    Dim contentlines() As String = Split(content, vbCrLf)
                    For Each linie As String In contentlines
                        ' The limit of 2 splits only at the first colon, so a value may itself
                        ' contain colons. A line with no colon gives a one-element array, and
                        ' indexing achtergrond(1) for a known key then throws into the outer
                        ' Catch.
                        Dim achtergrond() As String = Split(linie, ":", 2)
                        If LCase(achtergrond(0)) = "server" Then
                            ACCOUNTSERVER = achtergrond(1)
                        Else
                            If LCase(achtergrond(0)) = "database" Then
                                ACCOUNTDATABASE = achtergrond(1)
                            Else
                                If LCase(achtergrond(0)) = "pwd" Then
                                    ACCOUNTPWD = achtergrond(1)
                                Else
                                    If LCase(achtergrond(0)) = "uid" Then
                                        ACCOUNTUID = achtergrond(1)
                                    End If
                                End If
                            End If
                        End If
                    Next
                End If

                Dim MaximumConnections As Integer = 0

                virtual_db = mysql.open(ACCOUNTSERVER, ACCOUNTDATABASE, ACCOUNTUID, ACCOUNTPWD, True)
                Dim rs As New ADODB.Recordset

                ' Backslashes are doubled before quotes are escaped, so the backslash added before
                ' a quote is not doubled again. For example, O'Brien becomes O\'Brien, and a\'
                ' becomes a\\\'.
                SQL = " SELECT fldid,fldhost,flddatabase,fldusername,fldpassword,fldmaxconnections from tblaccounts where fldaccount = '" & ("" & _account).Replace("\", "\\").Replace("'", "\'") & "' and fldenabled = 1 ;"
                rs.Open(SQL, virtual_db, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' With no enabled account row, the global connection values and VirtualAccountID
                ' keep their previous values, and MaximumConnections stays 0.
                If Not rs.EOF Then
                    Server = rs.Fields("fldhost").Value
                    Database = rs.Fields("flddatabase").Value
                    UID = rs.Fields("fldusername").Value
                    PWD = rs.Fields("fldpassword").Value
                    MysqlPort = 3306
                    MaximumConnections = rs.Fields.Item("fldmaxconnections").Value
                    VirtualAccountID = rs.Fields("fldid").Value
                End If
                rs.Close()
                Dim actueleconnections As Integer = 0

                ' Rows whose fldlastactive is older than 30 seconds are dropped before counting,
                ' so only sessions that refreshed recently count as in use.
                SQL = "delete from tblconnections where fldlastactive < date_add(now(), INTERVAL -30 second);"
                virtual_db.Execute(SQL)

                ' fldtype records the outcome. '0' marks this attempt, '1' a refusal at the
                ' connection limit, and '2' an unknown user.
                SQL = "insert into tbltransactions (fldip,fldusername,fldlocation,fldaccountid,fldtype,flduniquebrowserid,flduseragent)" &
                            "values('" & IPaddress.Replace("\", "\\").Replace("'", "\'") & "','" & user.Replace("\", "\\").Replace("'", "\'") & "','" & location.Replace("\", "\\").Replace("'", "\'") & "'," &
                            VirtualAccountID & ",'0','" & browserUniqueID.Replace("\", "\\").Replace("'", "\'") & "','" & useragent.Replace("\", "\\").Replace("'", "\'") & "');"
                virtual_db.Execute(SQL)

                SQL = "select count(fldid) from tblconnections where fldaccountid = " & VirtualAccountID & ";"
                rs.Open(SQL, virtual_db, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                If Not rs.EOF Then
                    actueleconnections = rs.Fields(0).Value
                End If
                rs.Close()

                CM.WriteLog("    Maximum connections = " & MaximumConnections & vbNewLine &
                            "                      Current connections = " & actueleconnections)

                ' The count is taken before this session's row is inserted, so a count equal to
                ' the limit still passes. For example, with a limit of 3 and 3 current rows, a
                ' fourth row is added.
                If actueleconnections <= MaximumConnections Then

                    ' fldid 0 lets the database assign the id, which GetInsertID then reads back
                    ' as VirtualConnectionID.
                    SQL = "insert into tblconnections (fldid,fldaccountid,fldlastactive,fldbrowserid,fldusername)value(0," &
                        VirtualAccountID & ",now(),'" & ("" & UniqueBrowserID).Replace("\", "\\").Replace("'", "\'") & "','" & _user.Replace("\", "\\").Replace("'", "\'") & "');"
                    virtual_db.Execute(SQL)
                    VirtualConnectionID = mysql.GetInsertID(virtual_db, "")
                    ' When no positive id comes back, none of the setup below runs and Shutdown is
                    ' not called.
                    If VirtualConnectionID > 0 Then
                        DBLOADED = True
                        tmrBackupGroundStart.Enabled = True
                        tmrStatusMessages.Enabled = True

                        Dim do_cu_action_connection As ADODB.Connection
                        Dim USERFOUND As Boolean = True
                        ' The printqueue subfolder is only created together with a missing
                        ' database folder.
                        If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER & Database) Then
                            My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER & Database)
                            My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER & Database & "\printqueue")
                        End If
                        ' A failed Initdatabase is logged and shut down, and Exit While skips the
                        ' user lookup.
                        If Not Initdatabase(DatabaseAction.open) Then
                            CM.WriteLog(UniqueBrowserID & " ==> Error login")
                            Shutdown()
                            Exit While
                        End If
                        ST3(128) = PRESYSFOLDER & Database
                        _ML = ST1(214)

                        do_cu_action_connection = mysql.open("", "", "", "", True)

                        ' Both the user name and the password must match a row exactly. Both are
                        ' escaped the same way as the account name.
                        SQL = " SELECT flduserid,fldfunction,fldlanguage,fldmailque from tblusers where fldusername = '" & _user.Replace("\", "\\").Replace("'", "\'") & "' and fldpassword = '" &
                                                _pwd.Replace("\", "\\").Replace("'", "\'") & "';"
                        rs.Open(SQL, do_cu_action_connection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not rs.EOF Then
                            CurrentUser = rs.Fields("flduserid").Value
                            CurrentUserFunction = rs.Fields("fldfunction").Value
                            ' An fldmailque of 0 leaves the mail queue available (bln_mailque
                            ' False), which matches the "0" test inside UserLogon.
                            bln_mailque = IIf(rs.Fields("fldmailque").Value = 0, False, True)

                            ' The language is reloaded and the form retranslated only when the
                            ' user's language differs from the current one. This happens before
                            ' UserLogon, so the labels it sets are already translated.
                            If rs.Fields("fldlanguage").Value <> CurrentLanguage Then
                                CurrentLanguage = rs.Fields("fldlanguage").Value
                                LoadLanguage(CurrentLanguage)
                                Translate()
                            End If
                            UserLogon(True)
                            ' USERFOUND stays True only when no tblusers row matched; in that case
                            ' the refusal block below runs.
                            USERFOUND = False
                        End If
                        rs.Close()
                        mysql.Close(do_cu_action_connection)

                        If Not My.Computer.FileSystem.DirectoryExists(CM.GetDownloadDir) Then
                            My.Computer.FileSystem.CreateDirectory(CM.GetDownloadDir)
                        End If
                        If USERFOUND = True Then
                            MessageBox.Show("Gebruikers gegevens zijn niet correct. Programma wordt gesloten")
                            SQL = "insert into tbltransactions (fldip,fldusername,fldlocation,fldaccountid,fldtype,flduniquebrowserid,flduseragent)" &
                                    "values('" & IPaddress.Replace("\", "\\").Replace("'", "\'") & "','" & user.Replace("\", "\\").Replace("'", "\'") & "','" & location.Replace("\", "\\").Replace("'", "\'") & "'," &
                                    VirtualAccountID & ",'2','" & browserUniqueID.Replace("\", "\\").Replace("'", "\'") & "','" & useragent.Replace("\", "\\").Replace("'", "\'") & "');"
                            virtual_db.Execute(SQL)

                            CM.WriteLog(UniqueBrowserID & " ==> error (userdata)" & vbCrLf &
                                        "                                 gebruiker werd niet gevonden in de database")
                            Shutdown()
                        End If
                    End If
                Else
                    CM.WriteLog(UniqueBrowserID & " ==> error (maxconnections)")
                    MessageBox.Show("Alle connecties voor uw account zijn in gebruik.", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                    SQL = "insert into tbltransactions (fldip,fldusername,fldlocation,fldaccountid,fldtype,flduniquebrowserid,flduseragent)" &
                        "values('" & IPaddress.Replace("\", "\\").Replace("'", "\'") & "','" & user.Replace("\", "\\").Replace("'", "\'") & "','" & location.Replace("\", "\\").Replace("'", "\'") & "'," &
                        VirtualAccountID & ",'1','" & browserUniqueID.Replace("\", "\\").Replace("'", "\'") & "','" & useragent.Replace("\", "\\").Replace("'", "\'") & "');"
                    virtual_db.Execute(SQL)
                    Shutdown()
                End If
            Catch ex As Exception
                CM.WriteLog(UniqueBrowserID & " ==> error (global)" & vbNewLine &
                            ex.Message)
                MsgBox(ex.Message)
                Shutdown()
            Finally
                ' virtual_db is closed on every path out of the Try, including Exit While and
                ' exceptions.
                If virtual_db IsNot Nothing Then mysql.Close(virtual_db)
            End Try
            Exit While
        End While

        ' HelpMenu was disabled by virtualLogon while the logon form was open; it is enabled again
        ' here after the attempt.
        HelpMenu.Enabled = True
        tmrConnection.Enabled = True
        tmrBackupGroundStart.Enabled = True
    End Sub

    ''' <summary>
    ''' Both this method and cancel_v_logon end the session with Shutdown. They differ only in the
    ''' log line.
    ''' </summary>
    Sub ignore_v_logon()
        CM.WriteLog(UniqueBrowserID & " ==> login stopped by timer")
        Shutdown()
    End Sub
    Public Sub cancel_v_logon()
        CM.WriteLog(UniqueBrowserID & " ==> login canceled)")
        Shutdown()
    End Sub
    ''' <summary>
    ''' DoEvents lets pending window messages run before and after the form is created. The logon
    ''' form stays on top as an MDI child, and Help stays disabled until do_v_logon finishes.
    ''' </summary>
    Private Sub virtualLogon()
        Dim mfrmvirtualLogon As frmVirtualLogon
        Dim sql As String = ""

        Application.DoEvents()

        CM.WriteLog(UniqueBrowserID & " ==> show login")

        mfrmvirtualLogon = New frmVirtualLogon
        mfrmvirtualLogon.TopMost = True
        mfrmvirtualLogon.MdiParent = Me
        Application.DoEvents()
        HelpMenu.Enabled = False
        mfrmvirtualLogon.Show()
    End Sub

    ''' <summary>
    ''' The saved connection file is sent to the recycle bin, and only errors show a dialog. A
    ''' missing file does nothing.
    ''' </summary>
    Public Sub delete_connection_settings()
        Application.DoEvents()
        Dim connectionfile As String = PRESYSFOLDER & "last_presys_connection.pdn"
        If My.Computer.FileSystem.FileExists(connectionfile) Then
            My.Computer.FileSystem.DeleteFile(connectionfile, Microsoft.VisualBasic.FileIO.UIOption.OnlyErrorDialogs, Microsoft.VisualBasic.FileIO.RecycleOption.SendToRecycleBin)
        End If
    End Sub
    ''' <summary>
    ''' The End statement stops the process at once, without the usual form closing events.
    ''' </summary>
    Public Sub Stop_Immediatly()
        End
    End Sub
    ''' <summary>
    ''' Returns True when settings were loaded (open) or when teardown ran (any other action). On
    ''' failure, blnDBOK is set False. An exception leaves the result at whatever was assigned
    ''' before it.
    ''' </summary>
    Private Function Initdatabase(Action As DatabaseAction) As Boolean
        'Voert de bewerkingen uit voor connectie met de database en het 
        'initialiseren van de globale variabelen
        Initdatabase = False
        Dim mycon As ADODB.Connection = Nothing
        Try

            If Action = DatabaseAction.open Then
                Dim ssh_message As String = ""

                ' When no PuTTY tunnel is used, an SSH tunnel is opened here. btSSH becomes
                ' visible only if the tunnel opened, and its message is appended to the status
                ' text.
                If ssh_Putty = False Then
                    If mysql.Open_SSH_Tunnel(ssh_message) Then btSSH.Visible = True
                End If
                Dim mysetup As New clSetup
                mycon = mysql.open("", "", "", "", True)
                Try
                    ' A failure to update the status label is ignored, so loading continues.
                    lblStatus.Text = "Inladen van de instellingen" & IIf(ssh_message.Length = 0, "", "==>" & ssh_message)
                Catch ex As Exception

                End Try
                Application.DoEvents()
                If mysetup.LoadSettings(mycon, True, True) Then
                    lblStatus.Text = "database : " & ST3(116)
                    If ST3(116).Length > 0 Then
                        Me.Text = clGlobal.ProgramName & " ===> " & ST3(116)
                        ' Virtual sessions add the current date in yyyyMMdd form, eight digits,
                        ' after the database name in the title.
                        If VIRTUAL Then Me.Text = Text & "  (" & Format(Now, "yyyyMMdd") & ")"
                    End If

                    Layoutform = New frmLayout

                    ' POP3 download is enabled only on the computer whose name equals ST3(107), so
                    ' one PC imports POP3 mail.
                    If ST1(188) And My.Computer.Name = ST3(107) Then
                        POP3Import = True
                    End If
                    ' Mail and plate-recognition threads are started only outside virtual
                    ' sessions.
                    If Not VIRTUAL Then

                        lstStatusMessages.Add(Now & IIf(_ML, _TL(2353), " : Opstarten SMTP service."))
                        Me.lblStatus.Text = "Starting mail thread"
                        StartMail()
                        If ST1(334) Then
                            lstStatusMessages.Add(Now & " : opstarten communicatie nummerplaat herkenning")
                            Me.lblStatus.Text = "Starting recognition thread"
                            StartPlateRecognition()
                        End If
                    End If
                    SetMenu()
                    If ST1(7) Then
                        Dim myReminders As New MelteVik.frmReminders
                        myReminders.MdiParent = Mainform
                        myReminders.Show()
                    End If
                    If ST1(240) Then
                        ' The CAT connection form is shown once, so it is created and displayed,
                        ' and then hidden; the form object stays alive in CATCONNECTION.
                        CATCONNECTION = New DormeRex.frmCATconnection
                        CATCONNECTION.show()
                        Application.DoEvents()
                        CATCONNECTION.hide()
                    End If

                    ' The result is set before the cleanup deletes, whose errors are swallowed, so
                    ' a failed cleanup does not turn the logon into a failure.
                    Initdatabase = True

                    Try
                        ' Removes this Windows user's and computer's rows from tbl3cxinbound left
                        ' from earlier sessions.
                        mycon.Execute("delete from tbl3cxinbound where fldusername = '" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "' and fldcomputer = '" &
                         My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "';")

                    Catch ex As Exception

                    End Try

                    Try
                        ' Error rows older than one day are purged at every database open.
                        mycon.Execute("delete from tblerrors where flddatetime <= date_add(now(), interval -1 day)")
                    Catch ex As Exception

                    End Try


                    mysql.Close(mycon)
                    Me.lblStatus.Text = ""
                    blnDBOK = True
                    frmreservation = New ZenneRo.frmReservation()
                Else
                    If Not VIRTUAL Then
                        blnDBOK = False
                        MsgBox(IIf(_ML, _TL(238), "Instelling werden niet correct geladen! Database is corrupt!"), MsgBoxStyle.Critical, IIf(_ML, _TL(17), "Waarschuwing"))
                    Else
                        MessageBox.Show("Aanmelden mislukt", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                End If
            Else


                ' Teardown order: log off first, which deletes this PC's tblconnections row while
                ' the database is still reachable, then stop the threads, then close the tunnel.
                If True Then


                    If LoggedOn Then
                        UserLogon(False)
                    End If

                    ' The flag is cleared before Abort, which also ends HandleMail's wait loop.
                    If blnMailThread Then
                        blnMailThread = False

                        MailThread.Abort()
                        lstStatusMessages.Add(Now & " : " & IIf(_ML, _TL(239), "Mail thread stoppen!"))
                    End If
                    If ST1(334) Then
                        PlateRecognitionThread.Abort()
                        lstStatusMessages.Add(Now & " : communicatie nummerplaat herkenning gestopt")

                    End If
                    Initdatabase = True
                    blnDBOK = False
                    Dim ssh_message As String = ""
                    ' The tunnel is closed only when one is in use, and btSSH is hidden when the
                    ' close succeeds.
                    If TunnelINUSE Then
                        If mysql.Close_SSH_Tunnel(ssh_message) Then btSSH.Visible = False
                    End If

                ElseIf True Then
                    If LoggedOn Then
                        UserLogon(False)
                    End If
                    blnMailThread = False
                    Initdatabase = True
                    blnDBOK = False
                    Dim ssh_message As String = ""
                    If TunnelINUSE Then
                        If mysql.Close_SSH_Tunnel(ssh_message) Then btSSH.Visible = False
                    End If

                End If
            End If


            Me.lblStatus.Text = ""

        Catch e As Exception
            blnDBOK = False
            mysql.Errorhandler(e.Message, e.ToString)
        Finally
            If mycon IsNot Nothing Then mysql.Close(mycon)
        End Try

    End Function

    ''' <summary>
    ''' Aborts TicketThread only when it exists and is still running; otherwise nothing happens.
    ''' </summary>
    Private Sub StopTicket()
        If Not IsNothing(TicketThread) Then
            If TicketThread.IsAlive Then
                TicketThread.Abort()
            End If
        End If
    End Sub

End Class
