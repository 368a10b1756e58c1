' Provides the main form's background work and login handling. A mail thread alternates SMTP
' sending and POP3 download while blnMailThread stays True, and reports progress through
' strStatusMessages and lstStatusMessages. UserLogon controls a per-PC row in tblconnections: it
' checks the connection limit and version limit on login, and removes the row and closes child
' forms on logoff. The LoggedOn result then decides which menus and toolbar buttons are enabled.
' The remaining handlers open MDI child forms or find a customer by eID card or key, each opening
' and closing its own database connection.
#Region "Imports"

Imports ADODB
Imports JalveRix
Imports ZenneRo
Imports EvleVan
Imports System.Threading
Imports System.Timers

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Controls"
#End Region

#Region "Variables"

#End Region

#Region "Mail"
    ''' <summary>
    ''' Runs on MailThread. The first pass sends, because tmpIsPop3 starts False, and later passes
    ''' alternate between POP3 and SMTP. Between passes it calls MailSleep 60 times and checks
    ''' blnMailThread after each call, so clearing the flag stops the loop within one MailSleep. An
    ''' exception ends the thread and puts its message in strStatusMessages; nothing here sets
    ''' blnMailThread back to False.
    ''' </summary>
    Private Sub HandleMail()
        Try
            Dim objMail As JalveRix.MailHandling = New MailHandling
            Dim tmpIsPop3 As Boolean = False
            Dim intError As Integer
            Do While blnMailThread = True

                If tmpIsPop3 Then
                    ' When POP3Import is off, the POP3 pass does nothing, so only every second
                    ' pass does any work: send, skip, send, skip.
                    If POP3Import Then

                        ' Every IIf text in this file works the same way: when _ML is True the
                        ' text comes from _TL by index, otherwise the Dutch literal is used.
                        strStatusMessages = IIf(_ML = True, _TL(241), "Pop3 mail ontvangen")
                        lstStatusMessages.Add(Now & " : " & IIf(_ML = True, _TL(241), "Pop3 mail ontvangen"))
                        ' The value returned by DownloadPop3 is published through POP3Messages.
                        intError = objMail.DownloadPop3
                        POP3Messages = intError
                        strStatusMessages = IIf(_ML = True, _TL(242), "Status")
                    End If
                Else

                    strStatusMessages = IIf(_ML = True, _TL(243), "Versturen van e-mail via SMTP")
                    lstStatusMessages.Add(Now & " : " & IIf(_ML = True, _TL(243), "Versturen van e-mail via SMTP"))

                    intError = objMail.SendMessages()
                    strStatusMessages = IIf(_ML = True, _TL(242), "Status")
                End If
                ' Flips the mode so the next pass runs the other protocol.
                tmpIsPop3 = Not (tmpIsPop3)
                For i = 1 To 1 * 60
                    objMail.MailSleep()
                    If blnMailThread = False Then Exit For
                Next
            Loop

        Catch ex As Exception
            strStatusMessages = ex.Message
        End Try

    End Sub
    ''' <summary>
    ''' ResFollowUp holds rows queued as value tuples. Substring(1) drops its first character before
    ''' the text is joined after "values". The buffer is cleared before the insert runs, so if the
    ''' insert fails those rows are passed to Errorhandler and not kept for another try.
    ''' </summary>
    Private Sub WriteFollowUP()
        Try


            If clGlobal.ResFollowUp.Length > 0 Then
                Dim tmp As String = ResFollowUp.Substring(1)
                ResFollowUp = ""
                Dim connection As Connection = mysql.open("", "", "", "", True)
                Dim sqlstat As String
                sqlstat = "insert into tblreservationfollowup (fldid,fldreservationid,flduserid,fldterminal,fldaction,flddatetime)values" & tmp & ";"
                connection.Execute(sqlstat)
                mysql.Close(connection)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' blnMailThread is set before Start so the loop condition in HandleMail already holds when the
    ''' thread first checks it. IsBackground lets the process exit without waiting for the thread. A
    ''' second call while the flag is True only logs that the thread is already running.
    ''' </summary>
    Private Sub StartMail()

        If blnMailThread = False Then
            MailThread = New Thread(AddressOf HandleMail)
            MailThread.IsBackground = True
            blnMailThread = True
            MailThread.Start()
            lstStatusMessages.Add(Now & " : " & IIf(_ML = True, _TL(244), "Mail thread is gestart!"))

        Else
            lstStatusMessages.Add(Now & " : " & IIf(_ML = True, _TL(245), "Mail thread kon niet gestart worden!"))
            lstStatusMessages.Add(Now & " : " & IIf(_ML = True, _TL(246), "Mail thread is reeds gestart."))
        End If
    End Sub
#End Region

#Region "Nummerpplaat Herkenning"
    ''' <summary>
    ''' Runs only when setting ST1(334) is True and ST1(335) is False. There is no running-thread
    ''' guard, so each call starts a new HandlePlateRecognition thread.
    ''' </summary>
    Private Sub StartPlateRecognition()
        'start thread voor verbinding met het toestel voor nummerplaatherkenning
        If ST1(334) = True And ST1(335) = False Then
            PlateRecognitionThread = New Thread(AddressOf HandlePlateRecognition)
            PlateRecognitionThread.IsBackground = True
            PlateRecognitionThread.Start()
            lstStatusMessages.Add(Now & " : Communicatie nummerplaat herkenning is gestart")
        End If
    End Sub

#End Region

#Region "Class Variables"
#End Region

#Region "Menu vensters om te openen"
    ''' <summary>
    ''' Each click creates a new instance as an MDI child of this form, so repeated clicks open
    ''' several copies.
    ''' </summary>
    Private Sub MailImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MailImportToolStripMenuItem.Click
        Try
            Dim frm As New frmMailImportFields
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try


    End Sub

    Private Sub ImportMailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ImportMailToolStripMenuItem.Click
        Try
            Dim frm As New frmImportMail
            frm.MdiParent = Me
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Ignored unless a user is logged on.
    ''' </summary>
    Private Sub RekeningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RekeningToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim frm As New ZenneRo.frmTicket
                frm.MdiParent = Me
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' VB converts the Long ticketID to Boolean, so any nonzero id opens the ticket and 0 does
    ''' nothing. The connection is used only by Loadticket and is closed before the form is shown.
    ''' </summary>
    Private Sub RekeningToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RekeningToolStripMenuItem1.Click
        Try
            If LoggedOn Then
                Dim ticketID As Long = PR.SelectTicket
                If ticketID Then
                    Dim frm As New ZenneRo.frmTicket
                    Dim conn As Connection = mysql.open("", "", "", "", True)
                    frm.Loadticket(conn, ticketID)
                    mysql.Close(conn)
                    frm.MdiParent = Me
                    frm.Show()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
#End Region

#Region "Logon procedures"
    ''' <summary>
    ''' Disables everything, including login and logout. databaseconnected enables only those two,
    ''' and the remaining menus wait for UserLogon.
    ''' </summary>
    Private Sub NoDatabase()
        AanmeldenToolStripMenuItem.Enabled = False
        AfmeldenToolStripMenuItem.Enabled = False
        EditMenu.Enabled = False
        ViewMenu.Enabled = False
        ZoekenToolStripMenuItem.Enabled = False
        GegevensToolStripMenuItem.Enabled = False
        ExtraToolStripMenuItem.Enabled = False
        ToolsMenu.Enabled = False
        WindowsMenu.Enabled = False
        mnuSetup.Enabled = False
        ToolStrip.Enabled = False
        StatistiekToolStripMenuItem.Enabled = False
    End Sub

    Private Sub databaseconnected()
        AanmeldenToolStripMenuItem.Enabled = True
        AfmeldenToolStripMenuItem.Enabled = True
    End Sub
    ''' <summary>
    ''' Login path: deletes this user's row for this PC so a leftover row from an earlier session
    ''' does not count, then counts all rows against ST2(141). With a limit of 5 and 5 rows, login
    ''' is refused. Connections is a Byte, so a count above 255 raises an exception that leaves this
    ''' method. The method has no Try of its own.
    ''' </summary>
    Private Sub UserLogon(Optional ByVal Logon As Boolean = False, Optional ByVal luserfunction As UserFunction = Nothing, Optional ByVal closeAll As Boolean = False)
        LoggedOn = Logon
        If LoggedOn Then

            Dim connection As Connection = mysql.open("", "", "", "", True)

            connection.Execute("delete from tblconnections where flduserid = " & CurrentUser & " and fldpc = '" & Replace(My.Computer.Name, "'", "''") & "';")

            Dim Connections As Byte = 0
            Dim rstConnections As New Recordset
            rstConnections.Open("select count(fldpc)as qty from tblconnections;", connection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If rstConnections.EOF = False Then Connections = rstConnections.Fields("qty").Value
            rstConnections.Close()
            ' With VIRTUAL True, LoggedOn stays True at the limit, but no row is inserted and the
            ' user label is not filled.
            If Connections >= ST2(141) Then
                If VIRTUAL = False Then LoggedOn = False
            Else
                ' ProgramVersion is compared with ST2(241) divided by 159. DateLicence keeps that
                ' quotient as a Long, so a fraction is rounded, for example 1600/159 ≈ 10.06 shows
                ' as 10. This refusal shows its own message, which is why the warning at the end
                ' excludes it.
                If ProgramVersion > (ST2(241) / 159) Then
                    If VIRTUAL = False Then
                        Dim DateLicence As Long = (ST2(241) / 159)
                        LoggedOn = False
                        MessageBox.Show("Uw licentie loopt tot versie " & DateLicence & "." & vbLf & "Contacteer Voorbeeldsoft voor een update van uw licentie" & vbLf & "Er wordt een controle op de licentie uitgevoerd." & vbLf & "Sluit presys af en start opnieuw op.", "Waarschuwing", MessageBoxButtons.OK)
                    End If
                Else

                    ' Only a fully accepted login inserts this row. It is the row that later
                    ' logins count and that logoff deletes.
                    connection.Execute(" insert into tblconnections (flduserid,fldpc,flddatetime)values(" & CurrentUser & ",'" & Replace(My.Computer.Name, "'", "''") & "',now());")
                    Dim rstuser As New Recordset
                    rstuser.Open("select fldusername,fldmailque from tblusers where flduserid = " & CurrentUser & ";", connection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rstuser.EOF = False Then
                        lblCurrentuser.Text = rstuser.Fields("fldusername").Value
                        ' luserfunction decides the suffix, not CurrentUserFunction. The login
                        ' menu always passes uf_Administrator. A value matching no case, such as
                        ' the default Nothing (0), leaves the plain user name.
                        Select Case luserfunction
                            Case JalveRix.clGlobal.UserFunction.uf_Administrator
                                lblCurrentuser.Text = rstuser.Fields("fldusername").Value & "  (a)"
                            Case JalveRix.clGlobal.UserFunction.uf_User
                                lblCurrentuser.Text = rstuser.Fields("fldusername").Value & "  (b)"
                            Case JalveRix.clGlobal.UserFunction.uf_Manager
                                lblCurrentuser.Text = rstuser.Fields("fldusername").Value & "  (g)"
                            Case JalveRix.clGlobal.UserFunction.uf_LightUser
                                lblCurrentuser.Text = rstuser.Fields("fldusername").Value & "  (w)"
                        End Select
                        ' Only the text "0" enables the mail queue button; any other stored value
                        ' disables it.
                        If rstuser.Fields("fldmailque").Value = "0" Then
                            bln_mailque = False
                            btmailque.Enabled = True
                        Else
                            bln_mailque = True
                            btmailque.Enabled = False
                        End If
                    End If
                    rstuser.Close()
                End If
            End If

            mysql.Close(connection)
            ' After a login attempt, LoggedOn can only be False here because of the
            ' connection-limit refusal, since the version refusal fails the version condition.
            ' This therefore warns about too many connections, and not when VIRTUAL is set.
            If LoggedOn = False And ProgramVersion <= (ST2(241) / 159) Then
                If VIRTUAL = False Then
                    MessageBox.Show(IIf(_ML = True, _TL(3131), "Er zijn teveel database connecties!") & vbLf & IIf(_ML = True, _TL(3132), "U kunt niet aanmelden.") & vbLf & _
                                    IIf(_ML = True, _TL(3111), "Meld andere gebruikers af of verhoog het aantal connecties!"), _
                                     IIf(_ML = True, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
                End If

            End If
        Else
            ' Database cleanup and closing child forms happen only when blnLogonLoaded is True.
            ' Resetting the label and the mail queue happens on every logoff.
            If blnLogonLoaded = True Then
                Dim conn As Connection = mysql.open("", "", "", "", True)
                conn.Execute("delete from tblconnections where flduserid = " & CurrentUser & " and fldpc = '" & Replace(My.Computer.Name, "'", "''") & "';")
                mysql.Close(conn)
                ' A normal logoff leaves the child forms named frmWeather and frmReminders (opened at
                ' start) open. closeAll closes every child form.
                If closeAll = False Then
                    For Each ChildForm As Form In Me.MdiChildren
                        If ChildForm.Name <> "frmWeather" And ChildForm.Name <> "frmReminders" Then
                            ChildForm.Close()
                        End If
                    Next
                Else
                    For Each ChildForm As Form In Me.MdiChildren
                        ChildForm.Close()
                    Next
                End If
            End If
            lblCurrentuser.Text = "*****"
            bln_mailque = True
            btmailque.Enabled = False
        End If
        ' From here on both paths share the same code, so every menu follows the final LoggedOn
        ' value, including a refused login.
        EditMenu.Enabled = LoggedOn
        ViewMenu.Enabled = LoggedOn
        ZoekenToolStripMenuItem.Enabled = LoggedOn
        GegevensToolStripMenuItem.Enabled = LoggedOn
        ExtraToolStripMenuItem.Enabled = LoggedOn
        ToolsMenu.Enabled = LoggedOn
        WindowsMenu.Enabled = LoggedOn
        OnderhoudObjectenToolStripMenuItem.Enabled = LoggedOn
        StatistiekToolStripMenuItem.Enabled = LoggedOn


        '--------------Instellingen menu-----------------------

        If (CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Or CurrentUserFunction = clGlobal.UserFunction.uf_User) And LoggedOn Then
            ' Reached only by Administrator or User while logged on. KascontroleToolStripMenuItem
            ' is switched on here, but this method never switches it off.
            mnuSetup.Enabled = LoggedOn
            KascontroleToolStripMenuItem.Enabled = True
        Else
            mnuSetup.Enabled = False
        End If
        Dim blnAdministrator As Boolean = False
        If CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Then blnAdministrator = True
        OnderhoudObjectenToolStripMenuItem.Visible = blnAdministrator And LoggedOn And ST1(2)
        OnderhoudToolStripMenuItem.Visible = blnAdministrator And LoggedOn
        ' Always re-enables the toolbar that NoDatabase disabled, even after logoff; its buttons
        ' are switched by LoggedOn below.
        ToolStrip.Enabled = True
        ' The licences menu is shown only when the current database name, compared in upper case,
        ' equals this fixed name.
        If UCase(clGlobal.Database) = "PRESYS_CYRIDOR" Then
            PresyslicentiesToolStripMenuItem.Visible = True
        Else
            PresyslicentiesToolStripMenuItem.Visible = False
        End If
        btSHCustomer.Enabled = LoggedOn
        btshInvoice.Enabled = LoggedOn
        btSHReservation.Enabled = LoggedOn
        btSHINOUT.Enabled = LoggedOn
        CassysToolStripMenuItem.Enabled = LoggedOn
        WinkelToolStripMenuItem.Enabled = LoggedOn
        btSHMessageBoard.Enabled = LoggedOn
        ' The warning timer runs only while a user is logged on.
        tmrWarning.Enabled = LoggedOn
        ' Depends only on blnAdminSpecial, not on LoggedOn or the user function.
        OpruimenOnbetaaldeFacturenToolStripMenuItem.Visible = blnAdminSpecial

    End Sub

    ''' <summary>
    ''' Yes from the login dialog logs on and No logs off. Any other result, such as closing the
    ''' dialog, leaves the current state unchanged.
    ''' </summary>
    Private Sub AanmeldenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanmeldenToolStripMenuItem.Click
        Try
            Dim FRM As LoginForm1 = New LoginForm1
            Dim result As System.Windows.Forms.DialogResult
            result = FRM.ShowDialog()

            If result = System.Windows.Forms.DialogResult.Yes Then
                UserLogon(True, JalveRix.clGlobal.UserFunction.uf_Administrator)
            ElseIf result = System.Windows.Forms.DialogResult.No Then
                UserLogon(False, JalveRix.clGlobal.UserFunction.uf_Administrator)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Logoff with closeAll False, so frmWeather and frmReminders stay open.
    ''' </summary>
    Private Sub AfmeldenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AfmeldenToolStripMenuItem.Click
        UserLogon(False)
    End Sub
#End Region

#Region "EID Card"
    ''' <summary>
    ''' Deletes document.pdf from the maildocuments folder under GlobalDir if it exists, then opens
    ''' the mail form with attachments turned off.
    ''' </summary>
    Private Sub EmailVersturenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmailVersturenToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(GlobalDir & "\maildocuments\document.pdf") Then
            My.Computer.FileSystem.DeleteFile(GlobalDir & "\maildocuments\document.pdf")
        End If
        Dim frm As New ValdeNia.frmMail
        frm.AllowAttachements = False
        frm.MdiParent = Me
        frm.Show()
    End Sub
    ''' <summary>
    ''' Requires setting ST1(124). A customer id of 0 or less from the card reader opens nothing,
    ''' and the connection is still closed.
    ''' </summary>
    Private Sub KlantViaElectronischeIdentiteitskaartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Click
        Try
            If ST1(124) Then
                Dim connection As Connection = mysql.open("", "", "", "", True)
                Dim eid As New Presys_Eid.Eid
                Dim customer As Long = eid.GetCustomerID(connection)
                If customer > 0 Then
                    ShowCustomer(connection, customer)
                End If
                mysql.Close(connection)
            Else
                MessageBox.Show(IIf(_ML = True, _TL(247), "Eid module is niet geactiveerd!"), IIf(_ML = True, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try


    End Sub
#End Region

#Region "Key handler"
    ''' <summary>
    ''' The connection is opened before Try so the Finally block closes it on every path. Cancelling
    ''' the InputBox gives an empty key, and then nothing is looked up.
    ''' </summary>
    Private Sub SleutelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SleutelToolStripMenuItem.Click
        Dim connection As Connection = mysql.open("", "", "", "", True)
        Try
            Dim key As String = InputBox(IIf(_ML = True, _TL(248), "Sleutel:"), IIf(_ML = True, _TL(249), "Geef sleutel"))
            If key.Length > 0 Then
                ' With ST1(271) off, the key is looked up as typed and only a customer id above 0
                ' opens a form.
                If (ST1(271) = False) Then
                    Dim customer As Long = CM.GetCustomerFromKey(connection, key)
                    If customer > 0 Then
                        ShowCustomer(connection, customer)
                    End If
                Else
                    ' Strips leading zeros, so "000123" becomes "123". An all-zero key such as
                    ' "000" becomes empty, and the lookup then runs with "".
                    While key.StartsWith("0")
                        key = key.Substring(1)
                        If key.Length = 0 Then
                            Exit While
                        End If

                    End While
                    Dim customer As Long = CM.GetCustomerFromKey(connection, key)
                    ' In this branch the customer id is not checked. The reservation is looked up
                    ' for whatever id came back, and a reservation of 0 falls back to showing that
                    ' customer.
                    Dim reservation As Long = (CM.getReservationFromCustomer(connection, customer))
                    If reservation = 0 Then
                        ShowCustomer(connection, customer)
                    Else
                        ShowReservation(reservation)
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            mysql.Close(connection)
        End Try

    End Sub

#End Region

End Class
