' Keeps a TCP client connection to a remote server and exchanges messages with it, using an
' ENQ/ACK/NACK handshake and STX/ETX framing, then records the results in database tables. On load
' it reads connection keys from a text file, loads settings, connects and starts a timer. Each
' tick sends at most one pending outbound row from tbl3cxmessages and then imports call-record
' text files from a directory. A background thread reads the socket and feeds ProcessIncoming,
' which sets the shared flags blnAckReceived and blnresponse that the UI-thread send loops poll,
' and passes complete frames to InterpretMessage. All log text goes through Addmessage, which
' marshals it onto the UI thread.
Imports System.IO
Imports System.Threading
Imports JalveRix
Public Class frm3cxconnection
    ''' <summary>
    ''' Runs ReadSocket for the current connection; startServer replaces it with a new thread on
    ''' each connect.
    ''' </summary>
    Public tcpThd As System.Threading.Thread
    ''' <summary>
    ''' Reallocated before every read with 101 zeroed bytes, of which at most 100 are filled.
    ''' </summary>
    Public readBuffer As Byte()
    Public writeBuffer As Byte()
    ''' <summary>
    ''' Network stream of tcpclnt, shared by the reader thread and writeToServer.
    ''' </summary>
    Public stm As Stream
    Public socket As System.Net.Sockets.Socket
    Public tcpclnt As System.Net.Sockets.TcpClient

    ''' <summary>
    ''' Lets Addmessage re-invoke itself on the UI thread when it is called from the reader thread.
    ''' </summary>
    Public Delegate Sub SetTextCallback(ByVal ltext As String)
    ''' <summary>
    ''' Set by ProcessIncoming on the reader thread and polled by SendEnquiry and SendMessage, which
    ''' reset both before each exchange.
    ''' </summary>
    Private blnAckReceived As Boolean = False
    Private blnNackReceived As Boolean = False
    ''' <summary>
    ''' Collects received text across reads until a control character or a complete STX..ETX frame
    ''' is found; it is cleared whenever one is handled.
    ''' </summary>
    Private wrkmem As String = ""
    Private mysql As New clMySQL
    ''' <summary>
    ''' Cleared on every write and set on any incoming data, so MakeTransactions can tell a refused
    ''' command from a silent server.
    ''' </summary>
    Private blnresponse As Boolean = False
    Private cm As New clCommon

    Private Sub frm3cxconnection_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Aborts the reader thread and closes the stream and client before the form goes away.
        stopserver()
    End Sub
    ''' <summary>
    ''' Imports each *.txt file in the directory named by ST3(147) as one call record, using fields
    ''' split by position. Each record is logged as a "CDR" row, and priced calls are charged to the
    ''' current reservation of their extension. A file is deleted only after its row is written, so
    ''' a file whose processing throws stays on disk and is retried on the next tick, together with
    ''' any files left after it.
    ''' </summary>
    Public Sub ReadCDR()
        Try
            ' An empty setting turns the import off.
            If ST3(147).Length > 0 Then
                If My.Computer.FileSystem.DirectoryExists(ST3(147)) Then
                    Dim col As System.Collections.ObjectModel.ReadOnlyCollection(Of String)
                    col = My.Computer.FileSystem.GetFiles(ST3(147), Microsoft.VisualBasic.FileIO.SearchOption.SearchTopLevelOnly, "*.txt")
                    If col.Count > 0 Then
                        ' One connection serves the whole batch, and the Finally below closes it
                        ' even when a file throws.
                        Dim dbconn As ADODB.Connection = mysql.open()
                        Try
                        For Each filen In col
                            Addmessage(Now & " : Retreive CDR data >> " & System.IO.Path.GetFileName(filen) & vbCrLf)
                            Dim rec As String = cm.GetFileContents(filen)
                            ' Fields are read by index after splitting on LF: 0 call ID, 2
                            ' duration, 3 start, 6 extension, 7 destination and 20 price. A record
                            ' with fewer than 21 fields raises an exception and the file is kept.
                            Dim parts() As String = Split(rec, vbLf)
                            ' A non-numeric ID raises an exception here, before anything is
                            ' written for the file.
                            Dim ID As Long = CLng(parts(0))

                            Dim dur As String = ""
                            ' A field of one character or less leaves dur empty. Otherwise the
                            ' first eight characters are taken, so the field must be at least that
                            ' long.
                            If parts(2).Length > 1 Then dur = parts(2).Substring(0, 8)
                            Addmessage("                      Call ID : " & ID & vbCrLf)
                            Dim filenwo As String = parts(1)
                            Dim startCall As String = parts(3)
                            Addmessage("                      Start : " & startCall & vbCrLf)
                            Addmessage("                      Duration : " & dur & vbCrLf)
                            Dim extention As String = parts(6)
                            Addmessage("                      Extention : " & extention & vbCrLf)
                            Dim dest As String = parts(7)
                            Addmessage("                      Destination : " & dest & vbCrLf)
                            Dim strprice As String = parts(20)
                            Dim price As Double = 0
                            ' The price is split into a whole part and at most two decimal digits.
                            ' The "." separator is tried first and "," is used when "." does not
                            ' give exactly two parts. For "12.5" this gives 12 +
                            ' CLng("500".Substring(0,2)) / 100 = 12.5, and for "12.349" it gives
                            ' 12.34, because later digits are dropped.
                            If IsNumeric(strprice) Then
                                Dim dparts() As String
                                dparts = Split(strprice, ".")
                                If dparts.Length <> 2 Then dparts = Split(strprice, ",")
                                price = CLng(dparts(0))
                                If dparts.Length = 2 Then price += CLng((dparts(1) & "00").Substring(0, 2)) / 100
                            End If
                            Addmessage("                      Price : " & price & vbCrLf)
                            ' Val yields 0 for an extension that does not start with digits.
                            Dim l_extention As Long = Val(extention)
                            ' Info text stored in the log row's fldinfo; the failure notes below
                            ' are appended to it.
                            Dim meld As String = startCall & " | " & dur & " | " & price & " | "

                            ' Calls with a zero price are only logged, never charged.
                            If price <> 0 Then
                                ' Set only when some tblobjects row carries this extension.
                                Dim women As Boolean = False
                                Dim query As String = " select fldobjectid,fldobjectname from tblobjects where fld3cxextention = " & l_extention & ";"
                                Dim rst As ADODB.Recordset = New ADODB.Recordset
                                rst.Open(query, dbconn, 0, 1)
                                If rst.EOF = False Then women = True
                                rst.Close()
                                If women Then
                                    ' Returns 0 when no reservation covers today for the
                                    ' extension.
                                    Dim reservationid As Long = GetReservationFromExtention(dbconn, l_extention)
                                    Addmessage("                      Reservationid : " & reservationid & vbCrLf)
                                    If reservationid = 0 Then meld += " | Geen reservering gevonden! / "
                                    If reservationid > 0 Then
                                        ' A zero ST2(227) turns charging off. Otherwise it is the
                                        ' product id used for the charge rows.
                                        If ST2(227) <> 0 Then
                                            Dim proddesc As String = ""
                                            Dim productprice As Double = 0
                                            Dim tva As Integer = 1
                                            query = " select flddescription,fldtva,flddefaultprice from tblproducts where fldproductid = " & ST2(227) & ";"
                                            rst = New ADODB.Recordset
                                            rst.Open(query, dbconn, 0, 1)
                                            ' If the product is missing, the rows are still
                                            ' inserted with an empty description. Both rows use
                                            ' the call price, not flddefaultprice.
                                            If rst.EOF = False Then
                                                proddesc = rst.Fields("flddescription").Value
                                                productprice = rst.Fields("flddefaultprice").Value
                                                tva = rst.Fields("fldtva").Value
                                            Else
                                                meld += "product not found (code = " & ST2(227) & ") /"
                                            End If
                                            rst.Close()

                                            ' One insert writes two rows at sequences calc+1 and
                                            ' calc+2 (for example 5 and 6 when calc is 4). The
                                            ' first holds the product and the second, with product
                                            ' id 0, holds the call details.
                                            Dim calc As Integer = cm.getLastCalcSequence(dbconn, reservationid)
                                            query = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)"
                                            query &= "values"
                                            ' Str always uses "." as the decimal separator, which
                                            ' keeps the SQL number valid whatever the culture;
                                            ' Trim drops the leading space that Str adds to
                                            ' non-negative values.
                                            query &= "(" & reservationid & "," & calc + 1 & "," & ST2(227) & ",'" & proddesc.Replace("\", "\\").Replace("'", "\'") & "',1,1," & Trim(Str(price)) & ",1,0,0)"
                                            query &= ","
                                            ' startCall is read as two-digit groups: day at 0,
                                            ' month at 2, year at 4 (plus 2000), then hour, minute
                                            ' and second at 6, 8 and 10. A shorter string raises
                                            ' an exception.
                                            Dim dagg As Integer = CInt(startCall.Substring(0, 2))
                                            Dim jaarg As Integer = CInt(startCall.Substring(4, 2)) + 2000
                                            Dim maandg As Integer = CInt(startCall.Substring(2, 2))
                                            Dim hourg As Integer = CInt(startCall.Substring(6, 2))
                                            Dim ming As Integer = CInt(startCall.Substring(8, 2))
                                            Dim secg As Integer = CInt(startCall.Substring(10, 2))

                                            ' The date and time are joined into a string and
                                            ' converted back to a Date, so the conversion follows
                                            ' the current culture.
                                            Dim datumg As Date = DateSerial(jaarg, maandg, dagg) & " " & TimeSerial(hourg, ming, secg)

                                            Dim calldesc As String = Format(datumg, "dd/MM/yyyy HH:mm:ss") & "   (" & dur & ") ===> " & dest
                                            query &= "(" & reservationid & "," & calc + 2 & ",0,'" & calldesc.Replace("\", "\\").Replace("'", "\'") & "',1,1," & Trim(Str(price)) & ",1,0,0)"
                                            query &= ";"
                                            dbconn.Execute(query)
                                        End If
                                    End If
                                End If
                            End If
                            ' Every file is logged, priced or not, before it is removed.
                            InsertIntoDB(dbconn, "CDR", "", dest, l_extention, meld)
                            My.Computer.FileSystem.DeleteFile(filen)
                        Next
                        Finally
                        mysql.Close(dbconn)
                        End Try
                    End If
                End If
            End If

        Catch ex As Exception
            ' The error is reported and the current file stays in the directory.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the settings file named on the command line, or "3cx.pdn" in the application folder by
    ''' default. Each CRLF-separated line is split on its first colon only, so values may contain
    ''' colons. Keys are case-insensitive and unknown lines are ignored. A matching key with no
    ''' colon makes prts(1) throw. Without the file the application exits.
    ''' </summary>
    Private Sub frm3cxconnection_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            Dim lpar As String = Microsoft.VisualBasic.Command()
            lblversion.Text = "Version : " & ProgramVersion
            ' Defaults that "pwd" and "uid" entries in the file override.
            PWD = "<db-password>"
            UID = "<db-user>"
            Dim filen As String = My.Application.Info.DirectoryPath
            If lpar.Length = 0 Then
                filen = IO.Path.Combine(filen, "3cx.pdn")
            Else
                filen = IO.Path.Combine(filen, lpar)
            End If
            If My.Computer.FileSystem.FileExists(filen) Then
                Dim content As String = My.Computer.FileSystem.ReadAllText(filen)
                ' A file with LF-only line endings reads as a single line, so at most its first
                ' key is recognised.
                Dim parts() As String = Split(content, vbCrLf)
                For Each regel In parts
                    Dim prts() As String = Split(regel, ":", 2)
                    If LCase(prts(0)) = "server" Then
                        Server = prts(1)

                    ElseIf LCase(prts(0)) = "database" Then
                        Database = prts(1)

                    ElseIf LCase(prts(0)) = "pwd" Then
                        PWD = prts(1)

                    ElseIf LCase(prts(0)) = "uid" Then
                        UID = prts(1)

                    End If
                Next
                Dim setup As New clSetup
                Dim dbconn As ADODB.Connection = mysql.open()
                ' Runs before ST3(3), ST3(146) and ST2(226) are read below.
                setup.LoadSettings(dbconn)
                Me.Text = "3CX connection " & ST3(3)
                ' Writes a startup row with the machine and user names, escaping quotes.
                dbconn.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'3CX connection','Startup','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("'", "\'") & "');")
                mysql.Close(dbconn)
                Application.DoEvents()
                ' Host comes from ST3(146) and port from ST2(226); the same pair is used for every
                ' reconnect.
                startServer(ST3(146), CInt(ST2(226)))
                Application.DoEvents()
                ' The timer is enabled only after the connect succeeded; if startServer throws,
                ' the catch runs and the timer stays off.
                Timer1.Enabled = True
            Else
                Application.Exit()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Called from Load, from ReadSocket on the reader thread and from MakeTransactions. Connect
    ''' blocks and throws on failure, and the exception goes to the caller. A new reader thread is
    ''' started for each connection.
    ''' </summary>
    Public Sub startServer(ByVal ipAddress As String, ByVal portNumber As Integer)
        Me.tcpclnt = New System.Net.Sockets.TcpClient
        Me.tcpclnt.Connect(ipAddress, portNumber)
        Me.Addmessage("Connecting to server..." & vbCrLf)
        Me.stm = Me.tcpclnt.GetStream
        If tcpclnt.Connected Then
            Addmessage("connected..." & vbCrLf)
        End If

        Me.tcpThd = New Thread(AddressOf ReadSocket)

        Me.tcpThd.Start()
        ' Blocks the calling thread for a second before checking that the reader started.
        System.Threading.Thread.Sleep(1000)
        If tcpThd.IsAlive = True Then
            Addmessage("receive ready..." & vbCrLf)
        End If
    End Sub
    ''' <summary>
    ''' Reads up to 100 bytes at a time and turns each non-zero byte into a character with Chr. A
    ''' read of 0 bytes means the peer closed, and that is raised as an IOException so it takes the
    ''' reconnect path.
    ''' </summary>
    Public Sub ReadSocket()
        Dim lmsg As String
        While (True)
            Try
                ' A fresh zeroed buffer keeps bytes from a longer earlier read out of lmsg; the
                ' zero-skip below depends on it.
                Me.readBuffer = New Byte(100) {}
                If Me.stm.Read(Me.readBuffer, 0, 100) = 0 Then Throw New IOException("Connection closed by server")

                lmsg = ""
                For Each b As Byte In Me.readBuffer
                    If b <> 0 Then lmsg &= Chr(b)
                Next

                Addmessage(Now & " : readsocket >> " & lmsg & " [lengte : " & lmsg.Length & "]" & vbCrLf)
                ' Trim strips surrounding spaces before the text is appended to wrkmem.
                ProcessIncoming(Trim(lmsg))
            Catch ex As ThreadAbortException
            Catch ex As Exception
                ' On any other error this thread stops the connection and reconnects itself.
                ' stopserver skips aborting it because it is the current thread, and startServer
                ' starts the replacement reader before this one exits.
                Addmessage(Now & " : " & ex.Message & vbCrLf)
                Addmessage(Now & " : No response from server ==> restarting" & vbCrLf)
                Application.DoEvents()
                stopserver()
                System.Threading.Thread.Sleep(1000)
                Application.DoEvents()
                Try
                    ' If the reconnect fails, the error is logged and this thread ends, so no
                    ' reader runs until startServer is called again.
                    startServer(ST3(146), CInt(ST2(226)))
                Catch ex2 As Exception
                    Addmessage(Now & " : " & ex2.Message & vbCrLf)
                End Try
                System.Threading.Thread.Sleep(1000)
                Exit Sub
            End Try
        End While
    End Sub
    ''' <summary>
    ''' Invoke is synchronous: the reader thread waits until the UI thread appends the text, and the
    ''' wait loops that call DoEvents let that happen.
    ''' </summary>
    Private Sub Addmessage(ByVal lmessage As String)
        If Me.txt1.InvokeRequired Then
            Dim d As New SetTextCallback(AddressOf Addmessage)
            Me.txt1.Invoke(d, New Object() {lmessage})
        Else
            Me.txt1.AppendText(lmessage)
        End If
    End Sub
    ''' <summary>
    ''' Encodes with ASCII, so characters outside it become "?". Nothing is sent when no stream
    ''' exists. Clearing blnresponse first means only data that arrives after this write counts as a
    ''' response.
    ''' </summary>
    Public Sub writeToServer(ByVal strn As String)
        blnresponse = False
        Dim astr As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding
        Me.writeBuffer = astr.GetBytes(strn)
        If Me.stm IsNot Nothing Then
            Me.stm.Write(Me.writeBuffer, 0, Me.writeBuffer.Length)
        End If
    End Sub
    ''' <summary>
    ''' Waits a second, aborts the reader unless it is the caller, then closes the stream before the
    ''' client.
    ''' </summary>
    Private Sub stopserver()
        Addmessage("Logging out from the server!!!" & vbCrLf)
        Thread.Sleep(1000)
        If tcpThd IsNot Nothing AndAlso tcpThd.IsAlive = True AndAlso tcpThd IsNot Thread.CurrentThread Then tcpThd.Abort()
        If Me.stm IsNot Nothing Then
            Me.stm.Close()
        End If

        If Me.tcpclnt IsNot Nothing Then
            Me.tcpclnt.Close()
        End If
    End Sub
    ''' <summary>
    ''' Sends ENQ and waits by wall clock for up to 3 seconds for the reader to set blnAckReceived,
    ''' returning True as soon as it does. A NACK is not checked, so it simply runs into the
    ''' timeout.
    ''' </summary>
    Private Function SendEnquiry() As Boolean
        SendEnquiry = False
        blnAckReceived = False
        blnNackReceived = False
        writeToServer(Chr(Communicatie.ENQ))
        Dim WaitUntil As Date = Now
        Do Until Now > WaitUntil.AddSeconds(3)
            ' Pumping messages lets the reader thread's Invoke calls finish; without it the reader
            ' would block in Addmessage and the ACK flag could never be set.
            Application.DoEvents()
            If blnAckReceived Then
                SendEnquiry = True
                Exit Do
            End If
        Loop
    End Function
    Private Sub SendAck()
        Addmessage(Now & " : ACK verzonden" & vbCrLf)
        writeToServer(Chr(Communicatie.ACK))
    End Sub
    Private Sub SendNack()
        Addmessage(Now & " : NACK verzonden" & vbCrLf)
        writeToServer(Chr(Communicatie.NACK))
    End Sub
    ''' <summary>
    ''' Sends only after the enquiry is acknowledged. It wraps the text in STX/ETX and sends it up
    ''' to three times, waiting 3 seconds each time for an ACK. The worst case is about 12 seconds,
    ''' and the result is True on the first ACK.
    ''' </summary>
    Private Function SendMessage(ByVal Message As String) As Boolean
        SendMessage = False
        If SendEnquiry() Then
            Dim verzendmessage As String = Chr(Communicatie.STX) & Message & Chr(Communicatie.ETX)
            Dim ermee As Integer = 1
            ' Clears the ACK left over from the enquiry so that only an ACK to the message counts.
            blnAckReceived = False
            blnNackReceived = False
            Do While ermee <= 3 And Not SendMessage
                writeToServer(verzendmessage)
                Dim WaitUntil As Date = Now
                Do Until Now > WaitUntil.AddSeconds(3)
                    Application.DoEvents()
                    If blnAckReceived Then
                        SendMessage = True
                        Exit Do
                    End If
                Loop
                ermee += 1
            Loop
        End If
    End Function
    ''' <summary>
    ''' Checks wrkmem in this order: ENQ (answered with ACK), ACK, NACK, then a complete STX..ETX
    ''' frame. A control character found anywhere clears the whole buffer, including any other text
    ''' in it. Text without a complete frame stays buffered for the next read.
    ''' </summary>
    Private Sub ProcessIncoming(ByVal lmessage As String)
        Try
            blnresponse = True
            wrkmem &= lmessage
            Dim pose As Integer = InStr(wrkmem, Chr(Communicatie.ENQ))
            If pose > 0 Then
                Addmessage(Now & " :  Enquiry received" & vbCrLf)
                wrkmem = ""
                SendAck()
                Exit Sub
            End If
            pose = InStr(wrkmem, Chr(Communicatie.ACK))
            If pose > 0 Then
                Addmessage(Now & " :  ACK received" & vbCrLf)
                wrkmem = ""
                blnAckReceived = True
                Exit Sub
            End If
            pose = InStr(wrkmem, Chr(Communicatie.NACK))
            If pose > 0 Then
                Addmessage(Now & " :  NACK received" & vbCrLf)
                wrkmem = ""
                blnNackReceived = True
                Exit Sub
            End If
            Dim possta As Object = InStr(wrkmem, Chr(Communicatie.STX))
            If possta > 0 Then
                Dim posend As Integer = InStr(wrkmem, Chr(Communicatie.ETX))
                If posend > 0 Then
                    Addmessage(Now & " : " & "message.length  = " & wrkmem.Length & " /start = " & possta & " /posend : " & posend & vbCrLf)
                    ' possta is the 1-based position of STX, used here as a 0-based start, so the
                    ' copy begins just after STX and ends with ETX included. For STX "ABC" ETX,
                    ' possta is 1 and posend is 5, so Substring(1, 4) gives "ABC" plus ETX.
                    Dim message As String = wrkmem.Substring(possta, posend - possta)
                    wrkmem = ""
                    ' The ACK goes out before the frame is interpreted, so the sender is
                    ' acknowledged whatever the processing does.
                    SendAck()
                    ' Logs only the latest read chunk, not the whole frame.
                    Addmessage(Now & ": Received message : " & lmessage & vbCrLf)
                    InterpretMessage(message)
                    Exit Sub
                Else
                    Exit Sub
                End If
            End If
        Catch ex As Exception
            Addmessage(ex.Message & vbCrLf)
        End Try

    End Sub
    ''' <summary>
    ''' Opens its own connection for each frame on the reader thread. It drops the trailing ETX,
    ''' takes the first three characters as the function code and the rest as payload. Only STS and
    ''' MNB change data; the other codes are only logged. A frame shorter than three characters
    ''' throws into the catch, and the connection is still closed afterwards.
    ''' </summary>
    Private Sub InterpretMessage(ByVal lMessage As String)
        Dim dbconn As ADODB.Connection = mysql.open()
        Try
            Dim lresult As String = lMessage.Substring(0, lMessage.Length - 1)
            Dim lFunction As String = lresult.Substring(0, 3)
            lresult = lresult.Substring(3)
            Select Case lFunction
                Case Is = "CHK" ' check out
                    Addmessage(Now & " : Checkout / check in recieved" & vbCrLf)
                Case Is = "NAM" 'Name
                    Addmessage(Now & " : Name received" & vbCrLf)
                Case Is = "WKP"
                    Addmessage(Now & " : Wake up call received" & vbCrLf)
                Case Is = "DND"
                    Addmessage(Now & " : Do not disturb received" & vbCrLf)
                Case Is = "MR " 'pegcount
                    Addmessage(Now & " : Peg count received" & vbCrLf)
                Case Is = "MW "
                    Addmessage(Now & " : Message wait received" & vbCrLf)
                Case Is = "RST"
                    Addmessage(Now & " : Restriction received" & vbCrLf)
                Case Is = "STS"
                    Addmessage(Now & " : Maid status received" & vbCrLf)
                    ' The last five payload characters are the extension and the trimmed rest is
                    ' the status. For payload "1  101" the extension is 101 and the status is "1".
                    Dim lExtention_s As String = lresult.Substring(lresult.Length - 5)
                    Addmessage("                      Extention : " & Trim(lExtention_s) & vbCrLf)
                    Dim lExtention As Long = Val(lExtention_s)
                    lresult = lresult.Substring(0, lresult.Length - 5)
                    lresult = Trim(lresult)
                    Dim lstatus As String = Trim(lresult)
                    Addmessage("                      Maid status : " & lstatus & vbCrLf)
                    Dim meld As String = Now & " /"
                    ' Only a one-character status updates fld3cxsts; anything else is logged as an
                    ' error.
                    If lstatus.Length = 1 Then
                        Dim query As String = "update tblobjects set fld3cxsts = '" & lstatus.Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & lExtention & ";"
                        dbconn.Execute(query)
                    Else
                        meld = "Error receiving data /"
                    End If
                    InsertIntoDB(dbconn, lFunction, lstatus, "", lExtention, meld)
                Case Is = "MNB" ' mini bar
                    Addmessage(Now & " : Minibar data received" & vbCrLf)
                    ' The last five characters are the extension. The rest is "*"-separated
                    ' quantity/code pairs read from index 1: "*2*15*1*30" gives quantity 2 of code
                    ' 15 and quantity 1 of code 30. An unpaired trailing item throws at
                    ' parts(g+1), the catch reports it and no log row is written.
                    Dim lExtention_s As String = lresult.Substring(lresult.Length - 5)
                    Addmessage("                      Extention : " & Trim(lExtention_s) & vbCrLf)
                    Dim lExtention As Long = Val(lExtention_s)
                    Dim res As Long = GetReservationFromExtention(dbconn, lExtention)
                    Dim meld As String = Now & "/"
                    Addmessage("                      Reservationid : " & res & vbCrLf)
                    ' Without a reservation no items are charged, but the log row is still
                    ' written.
                    If res = 0 Then meld = "Geen reservering gevonden! / "
                    lresult = lresult.Substring(0, lresult.Length - 5)
                    lresult = Trim(lresult)
                    If res > 0 Then
                        Dim parts() As String = Split(lresult, "*")

                        For g As Integer = 1 To parts.Length - 1 Step (2)
                            Dim words As Long = CLng(parts(g))
                            Dim number As Long = CLng(parts(g + 1))
                            Dim produkt As String = ""
                            Dim prijs As Double = 0
                            Dim tva As Integer = 1
                            ' Products are matched on fld3cxcode, and the first row found is used.
                            Dim query As String = "select fldproductid,flddescription,fldtva,flddefaultprice from tblproducts where fld3cxcode = " & number & ";"
                            Dim prodid As Long = 0
                            Dim rst As ADODB.Recordset = New ADODB.Recordset
                            rst.Open(query, dbconn, 0, 1)
                            If rst.EOF = False Then
                                prodid = rst.Fields("fldproductid").Value
                                produkt = rst.Fields("flddescription").Value
                                prijs = rst.Fields("flddefaultprice").Value
                                tva = rst.Fields("fldtva").Value
                                meld &= produkt & "/"
                                Addmessage("                      product : " & words & " * " & produkt & vbCrLf)
                            Else
                                meld &= "product not found (code = " & number & ") /"
                            End If
                            rst.Close()
                            ' Only products that were found are charged. The quantity goes to
                            ' fldqty, flddefaultprice to fldsum, and today's date is added to the
                            ' description. The sequence is read again for each item.
                            If prodid > 0 Then
                                Dim calc As Integer = cm.getLastCalcSequence(dbconn, res)
                                query = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)"
                                query &= "values"
                                query &= "(" & res & "," & calc + 1 & "," & prodid & ",'" & produkt.Replace("\", "\\").Replace("'", "\'") & " (" & Now.Date & ")',1," & words & "," & Trim(Str(prijs)) & ",1,0,0);"
                                dbconn.Execute(query)
                                Addmessage("                      Product added on calculation from reservation" & vbCrLf)
                            End If
                        Next
                    End If
                    InsertIntoDB(dbconn, lFunction, "", lresult, lExtention, meld)
            End Select

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.Message)
        End Try
        mysql.Close(dbconn)
    End Sub
    ''' <summary>
    ''' Log rows get fldsource 2 and fldprocessed 1, while MakeTransactions only picks fldsource 1
    ''' rows with fldprocessed 0, so these rows are never sent. Errors are reported and not passed
    ''' on, so callers carry on, and ReadCDR still deletes its file.
    ''' </summary>
    Private Sub InsertIntoDB(ByVal dbconn As ADODB.Connection, ByVal lfunction As String, ByVal lStatus As String, ByVal lMessage As String, ByVal lExtention As String, ByVal linfo As String)
        Try
            Dim query As String = "insert into tbl3cxmessages (fldid,flddatetime,fldsource,fldfunction,fldstatus,fldmessage,fldextention,fldprocessed,fldinfo)values"
            query &= "(0,now(),2,'" & Replace(Replace(lfunction, "\", "\\"), "'", "\'") & "','" & Replace(Replace(lStatus, "\", "\\"), "'", "\'") & "','" & Replace(Replace(lMessage, "\", "\\"), "'", "\'") & "'," & lExtention & ",1,'" & Replace(Replace(linfo, "\", "\\"), "'", "\'") & "');"
            dbconn.Execute(query)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Finds the first non-deleted object with the extension, then the reservation for that object
    ''' with fldinout = 1 whose begin and end dates include today, taking the earliest begin date.
    ''' It returns 0 when either lookup finds nothing.
    ''' </summary>
    Private Function GetReservationFromExtention(ByVal dbconn As ADODB.Connection, ByVal lExtention As Long)
        Dim reservationid As Long = 0
        Dim rst As ADODB.Recordset = New ADODB.Recordset
        rst.Open(" SELECT fldObjectID FROM tblobjects WHERE fld3cxextention= '" & lExtention & "' AND flddeleted = 0;", dbconn, 0, 1)
        If rst.EOF = False Then
            ' Dates are compared as "yyyy-MM-dd" text, with today on both bounds.
            Dim query As String = " SELECT tblreservation.fldReservationID FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE fldObjectid = " & rst.Fields("fldObjectid").Value & " AND fldBegindate <= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldEnddate >= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldDeleted = 0 and fldinout = 1"
            query &= " ORDER BY fldBegindate ASC ;"
            Dim rst_res As ADODB.Recordset = New ADODB.Recordset
            rst_res.Open(query, dbconn, 0, 1)
            If rst_res.EOF = False Then
                reservationid = rst_res.Fields("fldReservationid").Value
            End If
            rst_res.Close()
            rst_res = Nothing
        End If
        rst.Close()
        rst = Nothing
        Return reservationid
    End Function
    ''' <summary>
    ''' Sends the oldest unprocessed outbound row. The message is the function code, then the
    ''' status, then for NAM the name fixed at 21 characters, then the extension right-aligned in 5.
    ''' On ACK the matching tblobjects column is updated and the row is marked processed. If the
    ''' server answered but did not accept, the row is marked as failed. If it stayed silent, the
    ''' connection is restarted and the row is kept for the next tick.
    ''' </summary>
    Private Sub MakeTransactions()
        Dim query As String = ""

        Try
            Dim messageid As Long = 0
            Dim function_s As String = ""
            Dim message As String = ""
            Dim status As String = ""
            Dim extention As Long = 0

            query = "select * from tbl3cxmessages where fldsource = 1 and fldprocessed = 0 order by flddatetime limit 1; "
            Dim dbconn As ADODB.Connection = mysql.open
            Dim rst As ADODB.Recordset = New ADODB.Recordset
            rst.Open(query, dbconn, 0, 1)
            If rst.EOF = False Then
                messageid = rst.Fields("fldid").Value
                function_s = rst.Fields("fldfunction").Value
                status = rst.Fields("fldstatus").Value
                message = rst.Fields("fldMessage").Value
                extention = rst.Fields("fldextention").Value
            End If
            rst.Close()
            ' Closed before sending so no connection is held during the send waits.
            mysql.Close(dbconn)
            If messageid > 0 Then
                Dim sendmes_s As String = function_s
                sendmes_s &= status
                If function_s = "NAM" Then
                    ' Padded with spaces and cut to exactly 21 characters, so longer names are
                    ' truncated.
                    message &= "                                                   "
                    message = message.Substring(0, 21)
                    sendmes_s &= message
                End If
                ' Right-aligns the extension in five characters: 204 becomes "  204", and 123456
                ' keeps only "23456". For "DND" with status "1" this gives "DND1  204".
                Dim ltemp As String = "     " & extention
                ltemp = ltemp.Substring(ltemp.Length - 5)
                sendmes_s &= ltemp
                Addmessage(Now & " : Message to send : " & sendmes_s & vbCrLf)
                If SendMessage(sendmes_s) Then
                    dbconn = mysql.open()
                    Try
                    query = ""
                    If function_s = "CHK" Then
                        query = "update tblobjects set fld3cxchk = '" & Trim(status).Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & extention & ";"
                    ElseIf function_s = "NAM" Then
                        ' Stores the whole sent string, not only the name.
                        query = "update tblobjects set fld3cxnam = '" & sendmes_s.Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & extention & ";"
                    ElseIf function_s = "DND" Then
                        query = "update tblobjects set fld3cxdnd = '" & Trim(status).Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & extention & ";"
                    ElseIf function_s = "MW " Then
                        query = "update tblobjects set fld3cxmw = '" & Trim(status).Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & extention & ";"
                    ElseIf function_s = "RST" Then
                        query = "update tblobjects set fld3cxrst = '" & Trim(status).Replace("\", "\\").Replace("'", "\'") & "' where fld3cxextention = " & extention & ";"
                    End If
                    ' Other codes update no object but are still marked processed below.
                    If query.Length > 0 Then
                        dbconn.Execute(query)
                    End If
                    query = "update tbl3cxmessages set fldprocessed = 1,fldinfo = '" & Now & "' where fldid = " & messageid & ";"
                    dbconn.Execute(query)
                    Finally
                    mysql.Close(dbconn)
                    End Try
                Else
                    ' Any data received after the last retry, a NACK included, counts as a
                    ' response and marks the row as failed. With no data at all, the row stays
                    ' unprocessed.
                    If blnresponse = True Then
                        Addmessage(Now & " : " & "Command not accepted by the 3cx system" & vbCrLf)
                        dbconn = mysql.open
                        query = "update tbl3cxmessages set fldprocessed  = 1,fldinfo = '" & Now & " ==> Failure 3cx, command not executed' where fldid = " & messageid & ";"
                        dbconn.Execute(query)
                        mysql.Close(dbconn)
                    Else
                        Addmessage(Now & " : No response from server ==> restarting" & vbCrLf)
                        Application.DoEvents()
                        stopserver()
                        System.Threading.Thread.Sleep(1000)
                        Application.DoEvents()
                        ' A failure here goes to the catch and the row stays unprocessed.
                        startServer(ST3(146), CInt(ST2(226)))
                        System.Threading.Thread.Sleep(1000)
                    End If
                End If
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick
        ' Stopping the timer during the work keeps the DoEvents calls in the send waits from
        ' running Tick again before this one finishes.
        Timer1.Enabled = False
        Application.DoEvents()
        MakeTransactions()
        Application.DoEvents()
        ' Outbound messages go first, then call-record files.
        ReadCDR()
        Application.DoEvents()
        Timer1.Enabled = True
        ' Once the log passes 1600 characters, its first 256 characters are removed.
        If txt1.Text.Length > 1600 Then
            txt1.Select(0, 256)
            txt1.SelectedText = ""
        End If
    End Sub
End Class
