' Handles MySQL access through ADODB and the MySQL ODBC driver, optionally through an SSH tunnel
' that forwards a local port to the database host, and reports errors. Open_SSH_Tunnel and
' Close_SSH_Tunnel drive the shared tunnel object, and the open records its result in TunnelINUSE.
' openconnection and CloseConnection manage one shared CONN, while open builds a new connection
' that the caller closes. Errorhandler sends a message to a log, a message box, throttled email
' and a tblerrors row written through its own connection.
Imports System
Imports ADODB
Imports System.Windows.Forms


Partial Public Class clMySQL


    ''' <summary>
    ''' Needs every SSH setting non-empty and every port non-zero; otherwise it returns False and
    ''' leaves errortext untouched. A tunnel that is already connected counts as success without
    ''' reconnecting.
    ''' </summary>
    Public Function Open_SSH_Tunnel(Optional ByRef errortext As String = "") As Boolean

        Open_SSH_Tunnel = False


        If ssh_server.Length > 0 And ssh_user.Length > 0 And ssh_databaselocation.Length > 0 And ssh_pwd.Length > 0 And ssh_databaseport <> 0 And ssh_listenport <> 0 And ssh_serverport <> 0 Then
            If tunnel.IsSshConnected() = False Then

                ' First connect to the SSH server
                If (tunnel.Connect(ssh_server, ssh_serverport)) Then

                    Dim success As Boolean
                    success = tunnel.AuthenticatePw(ssh_user, ssh_pwd)


                    If success = True Then
                        tunnel.DestPort = ssh_databaseport
                        tunnel.DestHostname = ssh_databaselocation
                        success = tunnel.BeginAccepting(ssh_listenport)

                        If success = True Then
                            Open_SSH_Tunnel = True
                        Else
                            errortext = tunnel.LastErrorText
                            tunnel.CloseTunnel(True)
                        End If
                    Else
                        errortext = tunnel.LastErrorText
                        tunnel.CloseTunnel(True)
                    End If

                Else
                    errortext = tunnel.LastErrorText
                End If
            Else
                Open_SSH_Tunnel = True
            End If
        End If

        ' Follows the return value, so a failed or skipped open also clears it.
        TunnelINUSE = Open_SSH_Tunnel

    End Function
    ''' <summary>
    ''' Stops the listener immediately, then closes the SSH connection; errortext gets the first
    ''' failure.
    ''' </summary>
    Public Function Close_SSH_Tunnel(Optional ByRef errortext As String = "") As Boolean

        Close_SSH_Tunnel = False
        Dim stopImmediate As Boolean = True


        Try
            If tunnel.StopAccepting(stopImmediate) = True Then
                If tunnel.CloseTunnel(stopImmediate) = True Then
                    Close_SSH_Tunnel = True
                Else
                    errortext = tunnel.LastErrorText
                End If
            Else
                errortext = tunnel.LastErrorText
            End If
        Catch ex As Exception
            errortext = ex.Message
        Finally
            ' Runs on every path, so the next Open_SSH_Tunnel starts from a new, unconnected
            ' tunnel object.
            tunnel = New Chilkat.SshTunnel
        End Try
    End Function
    Public Sub Close(ByVal localconnection As ADODB.Connection)

        If localconnection.State = ADODB.ObjectStateEnum.adStateOpen Then
            localconnection.Close()
            localconnection = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns the one shared CONN, creating it with a client cursor on first use and reopening it
    ''' whenever it is closed. Unlike open, it always names the 3.51 driver and adds no PORT.
    ''' </summary>
    Public Function openconnection() As ADODB.Connection

        If IsNothing(CONN) Then
            CONN = New ADODB.Connection
            CONN.CursorLocation = CursorLocationEnum.adUseClient
            CONN.ConnectionString = "DRIVER={MySQL ODBC 3.51 Driver};SERVER=" & Server & ";DATABASE=" & Database & ";UID=" & UID & ";PWD=" & PWD & ";OPTION=" & 18475
        End If
        If CONN.State = ADODB.ObjectStateEnum.adStateClosed Then CONN.Open()

        Return CONN

    End Function
    ''' <summary>
    ''' Opens a new connection; empty arguments take clGlobal's Server, Database, UID, PWD (and MysqlPort).
    ''' lClient True asks for a client cursor.
    ''' </summary>
    Public Function open(Optional ByVal lServer As String = "", Optional ByVal lDatabase As String = "", Optional ByVal lUID As String = "", Optional ByVal lPWD As String = "", Optional ByVal lClient As Boolean = True) As ADODB.Connection
        Dim dbconn As New ADODB.Connection
        If lClient Then dbconn.CursorLocation = CursorLocationEnum.adUseClient
        ' Only the default server gets a port: Server host with MysqlPort 3307 yields
        ' SERVER=host;PORT=3307, while a supplied lServer is used as given.
        If lServer = "" Then lServer = Server & ";PORT=" & MysqlPort
        dbconn.Open("DRIVER={MySQL ODBC " & IIf(ODBC5, "5.1", "3.51") & " Driver};SERVER=" & lServer & ";DATABASE=" & IIf(lDatabase = "", Database, lDatabase) & ";UID=" & IIf(lUID = "", UID, lUID) & ";PWD=" & IIf(lPWD = "", PWD, lPWD) & ";OPTION=" & 18475)
        Return dbconn
    End Function
    Public Function open(ByVal lClient As Boolean) As ADODB.Connection
        Return open("", "", "", "", lClient)
    End Function
    ''' <summary>
    ''' Clearing CONN makes the next openconnection build a new connection object.
    ''' </summary>
    Public Sub CloseConnection()
        If IsNothing(CONN) = False Then
            If CONN.State = ADODB.ObjectStateEnum.adStateOpen Then CONN.Close()
            CONN = Nothing
        End If
    End Sub
    ''' <summary>
    ''' Returns lMessage unchanged, so a call can be used inline. lshow and lMail pick the message
    ''' box and the email; the tblerrors insert is tried on every call.
    ''' </summary>
    Public Function Errorhandler(ByVal lMessage As String, ByVal lToString As String, Optional ByVal lshow As Boolean = True, Optional ByVal Statement As String = "", Optional ByVal lRegion As Long = 0, Optional ByVal lMail As Boolean = False, Optional ByVal isMessage As Boolean = False) As String
        If VIRTUAL Then
            Dim x As New clCommon
            x.WriteLog(UniqueBrowserID & " ==> " & lMessage, "")
        End If
        If lshow Then
            If isMessage = False Then
                MsgBox("Error : " & lMessage & vbLf & "Info : " & vbLf & lToString, MsgBoxStyle.Critical, "Fout!")
            Else
                MsgBox(lMessage & vbLf & "Info : " & vbLf & lToString, MsgBoxStyle.Critical, "Melding")

            End If
        End If
        ' Messages containing either of the two texts below are never mailed.
        If ST1(203) = False And lMail = True Then
            Dim toEmail As System.Net.Mail.MailAddress
            Dim fromEmail As System.Net.Mail.MailAddress
            Dim msg As System.Net.Mail.MailMessage
            Dim SmtpClient As System.Net.Mail.SmtpClient

            Dim ex As Exception
            If Not (InStr(lMessage, "Unknown MySQL server host") > 0 Or InStr(lMessage, "De verbinding kan niet worden gebruikt om deze bewerking uit te voeren") > 0) Then
                Try
                    Dim verzend As Boolean = True
                    If verzend Then
                        ' A missing ST3(105) or ST3(104) only shows a warning; nothing is sent.
                        If ST3(105).Length = 0 Then
                            MessageBox.Show("Geen e-mail adres gekend!", IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        ElseIf ST3(104).Length = 0 Then
                            MessageBox.Show("Geen SMTP server (mailserver) gekend!", IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        Else
                            Dim lX As String = "Customer : " & ST3(3) & vbCrLf
                            lX &= "Date/time" & Now() & vbCrLf
                            lX &= "computername : " & My.Computer.Name & vbCrLf
                            lX &= "OS Full Name :" & My.Computer.Info.OSFullName & vbCrLf
                            lX &= "OS Platform:" & My.Computer.Info.OSPlatform & vbCrLf
                            lX &= "OS version :" & My.Computer.Info.OSVersion & vbCrLf

                            lX &= "Program version = " & My.Application.Info.Version.ToString() & vbCrLf
                            lX &= "Available Physical memory : " & My.Computer.Info.AvailablePhysicalMemory & vbCrLf
                            lX &= "Available Total memory : " & My.Computer.Info.TotalPhysicalMemory & vbCrLf
                            lX &= "Username : " & My.User.Name & vbCrLf
                            lX &= "DB version = " & ST2(1) & vbCrLf
                            lX &= "Program version = " & ProgramVersion & vbCrLf
                            lX &= vbCrLf
                            lX &= "Message :" & vbLf
                            lX &= lMessage & vbLf
                            lX &= vbLf
                            lX &= "Additional information :" & vbLf
                            lX &= lToString
                            lX &= vbLf
                            lX &= vbLf
                            lX &= "Statement : " & vbLf
                            lX &= Statement
                            lX &= vbLf
                            lX &= vbLf
                            lX &= "Region : " & lRegion
                            lX &= vbLf
                            lX &= "DB version = " & DBversion
                            ' Errors at 0 s, 5 s and 30 s send mail at 0 s and 30 s. The 5 s
                            ' report waits in LastErrorText and goes out first in the 30 s mail.
                            If DateDiff(DateInterval.Second, LastErrorMail, Now()) < 20 Then
                                'Do not send mail more then once every 20 seconds.
                                'Prevents opening the mail client every time in an endless loop

                                LastErrorText &= vbCrLf & "-----------------------------------------------------------------------------------------------------------" & vbCrLf & lX
                            Else
                                SmtpClient = New System.Net.Mail.SmtpClient(ST3(104))
                                toEmail = New System.Net.Mail.MailAddress(ST3(105), ST3(3))
                                fromEmail = New System.Net.Mail.MailAddress("errors@reporting.example", "Error Reporting")
                                ' MailMessage takes the sender first, so the ST3(105) address,
                                ' shown as ST3(3), is the From and the fixed reporting address the
                                ' To.
                                msg = New System.Net.Mail.MailMessage(toEmail, fromEmail)
                                msg.Subject = "Error report (presys.net)"
                                msg.SubjectEncoding = System.Text.Encoding.UTF8
                                msg.Body = LastErrorText & vbCrLf & " +++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++++" & vbCrLf & lX
                                msg.BodyEncoding = System.Text.Encoding.UTF8

                                msg.DeliveryNotificationOptions = System.Net.Mail.DeliveryNotificationOptions.None
                                ' ST3(114) serves as the password for the ST3(113) user name.
                                If ST3(113).Length > 0 Then
                                    SmtpClient.Credentials = New System.Net.NetworkCredential(ST3(113), ST3(114))
                                End If

                                SmtpClient.Send(msg)
                                ' Set only after Send succeeds. A failed Send jumps to the
                                ' Catch, so the next error tries again.
                                LastErrorMail = Now()
                                LastErrorText = ""
                                msg.Dispose()
                                SmtpClient.Dispose()
                            End If
                        End If
                    End If
                Catch ex
                    ' Disposes whatever was created before the failure; the error is otherwise
                    ' ignored.
                    If msg IsNot Nothing Then msg.Dispose()
                    If SmtpClient IsNot Nothing Then SmtpClient.Dispose()
                End Try
            End If

        End If

        ' The insert runs on a new connection from a new clMySQL, not CONN, and any failure in it
        ' is swallowed.
        Dim localConnection As ADODB.Connection = Nothing
        Try
            Dim Sc As New clMySQL
            localConnection = Sc.open("", "", "", "", True)

            Dim strsql As String
            ' Escaped as in sqlChar; the statement follows a line feed in flddescription.
            strsql = "INSERT INTO tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'" & lMessage.Replace("\", "\\").Replace("'", "\'") & "','" & lToString.Replace("\", "\\").Replace("'", "\'") & vbLf & Statement.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');"
            localConnection.Execute(strsql)
            Sc.Close(localConnection)
        Catch ex As Exception
            Try
                If localConnection IsNot Nothing Then Close(localConnection)
            Catch
            End Try
        End Try
        Return lMessage
    End Function
    ''' <summary>
    ''' Uses the caller's connection, so the row joins whatever transaction it has open; failures
    ''' reach the caller.
    ''' </summary>
    Public Sub addErrTransaction(ByVal dbconn As ADODB.Connection, ByVal message As String, Optional ByVal description As String = "")
        ' Error log in transactions

        Dim strSql As String = "INSERT INTO tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'" & message.Replace("\", "\\").Replace("'", "\'") & "','" & description.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');"
        dbconn.Execute(strSql)

    End Sub

    ''' <summary>
    ''' MySQL's LAST_INSERT_ID is per connection, so dbconn must be the one that ran the INSERT; the
    ''' result is 0 when no row comes back.
    ''' </summary>
    Public Function GetInsertID(ByVal dbconn As ADODB.Connection, Optional ByRef value As String = "") As Long
        Dim strSQL As String
        Dim rsTemp As ADODB.Recordset
        GetInsertID = 0
        rsTemp = New ADODB.Recordset


        ' value is appended to the select list as given and must then yield a column named value,
        ' e.g. , 7 AS value sets value to 7.
        strSQL = "Select Last_Insert_ID() " & value & ";"

        rsTemp.Open(strSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If Not rsTemp.EOF Then
            GetInsertID = rsTemp.Fields(0).Value
            If value.Length > 0 Then
                value = rsTemp.Fields("value").Value
            End If
        End If
        rsTemp.Close()

    End Function
    ''' <summary>
    ''' Escapes backslashes, then quotes.
    ''' </summary>
    Public Function sqlChar(ByVal lText As String) As String

        ' Quotes first would double the backslash put before each quote: O'Brien would end as
        ' O\\'Brien instead of O\'Brien.
        sqlChar = lText.Replace("\", "\\").Replace("'", "\'")

    End Function

End Class
