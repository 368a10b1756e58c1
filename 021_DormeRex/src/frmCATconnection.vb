' Talks to a CAT server over TCP. StartServer connects, passing ST3(132) as host and ST3(133) as
' port, then starts ReadSocket on a background thread. ReadSocket passes each received ASCII chunk
' to Addmessage, which appends it to txtResult on the UI thread and copies the whole text into
' memory once it contains "</RESULT>". WRITE runs one full exchange: connect, clear memory, send
' through writeToServer, pump events until memory fills or 30 s pass after the last chunk, then
' disconnect; both request and reply are logged to tblcatcom. The card functions build XML-like
' messages, send them through CATCONNECTION.WRITE and read values from the reply with GetXMLValue,
' turning amounts into cents before sending and back after reading.
Imports System.Net.Sockets
Imports JalveRix
Imports JalveRix.clGlobal


Public Class frmCATconnection
    ''' <summary>
    ''' Reader thread running ReadSocket; StartServer creates and starts it and StopServer aborts
    ''' it.
    ''' </summary>
    Public TCPThd As System.Threading.Thread
    Public readBuffer() As [Byte]
    Public writeBuffer() As [Byte]
    Public stm As System.IO.Stream
    Public socket As System.Net.Sockets.Socket
    Public TCPclnt As TcpClient
    ''' <summary>
    ''' Full txtResult text, set by Addmessage once the reply holds "&lt;/RESULT&gt;"; WRITE empties
    ''' it before sending and polls it until it is non-empty.
    ''' </summary>
    Dim memory As String = ""
    ''' <summary>
    ''' Time of the last received chunk. WRITE's wait loop runs while start is under 30 s old, so
    ''' each chunk extends the wait: a chunk at 20 s keeps the loop going until 50 s.
    ''' </summary>
    Private start As DateTime = Now
    Dim mysql As New clMySQL
    Dim cm As New clCommon
    ''' <summary>
    ''' Returns True only when the reader thread is still alive right after Start; a failed Connect
    ''' throws into the inner Catch, which closes the client, shows the message and leaves the
    ''' result False.
    ''' </summary>
    Public Function StartServer() As Boolean
        StartServer = False
        Try
            Try
                ' Connectiegegevens ophalen
                If Not TCPclnt Is Nothing Then StopServer()
                ' A fresh TcpClient on every call; any previous one was released by StopServer
                ' just before.
                TCPclnt = New TcpClient()
                txtStatus.AppendText(Now & " > Start connection." & vbCrLf)
                TCPclnt.Connect(ST3(132), ST3(133)) '  CAT
                txtStatus.AppendText(Now & " > Connecting to server ..." & vbCrLf)
                stm = TCPclnt.GetStream()
                ' Connected only chooses the log line; the reader thread is started either way.
                If TCPclnt.Connected Then
                    txtStatus.AppendText(Now & " > Connected ..." & vbCrLf)
                Else
                    txtStatus.AppendText(Now & " > Connection failed" & vbCrLf)
                End If

                TCPThd = New Threading.Thread(AddressOf ReadSocket)
                TCPThd.Start()
                ' If ReadSocket has already ended, for instance because Read threw at once, the
                ' thread is dead here and StartServer returns False.
                If TCPThd.IsAlive Then
                    txtStatus.AppendText(Now & " > Received buffer ok" & vbCrLf)
                    StartServer = True
                Else
                    txtStatus.AppendText(Now & " > Receive buffer failed" & vbCrLf)
                End If
            Catch ex As Exception
                If Not TCPclnt Is Nothing Then TCPclnt.Close()
                MsgBox(ex.Message)
            End Try
        Catch ex As Exception
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Order matters: the thread is aborted first, then the stream and client are closed, and
    ''' closing the stream makes a pending Read throw, which also ends ReadSocket. Each part is
    ''' null-checked, so it can be called before anything was opened.
    ''' </summary>
    Public Sub StopServer()
        Try
            txtStatus.AppendText(Now & " > Disconnecting server ." & vbCrLf)
            If Not TCPThd Is Nothing AndAlso TCPThd.IsAlive Then
                TCPThd.Abort()
            End If
            If Not stm Is Nothing Then
                stm.Close()
            End If
            If Not TCPclnt Is Nothing Then
                TCPclnt.Close()
            End If
            txtStatus.AppendText(Now & " > Server disconnected." & vbCrLf)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Exit Sub
    End Sub
    ''' <summary>
    ''' Runs on TCPThd and never touches controls directly; all output goes through Addmessage,
    ''' which marshals to the UI thread.
    ''' </summary>
    Sub ReadSocket()
        Do While True
            Try
                ' ReDim gives a fresh zeroed 101-byte buffer on each pass, so bytes from an
                ' earlier, longer read are not handed on again. At most 100 bytes are read per
                ' pass. The loop ends when Read throws, as it does after StopServer closes
                ' the stream or aborts the thread, or when Read returns zero bytes.
                ReDim readBuffer(100)
                'Read the data now
                Dim lcount As Integer = stm.Read(readBuffer, 0, 100)
                If lcount = 0 Then Exit Sub
                ' Only the lcount bytes actually read are decoded; the ASCII encoding turns bytes
                ' above 127 into "?".
                Dim SocketData As String = System.Text.Encoding.ASCII.GetString(readBuffer, 0, lcount)
                ' Trimming is per chunk, so whitespace at a chunk boundary is lost, and a chunk of
                ' only whitespace becomes empty and is dropped by Addmessage.
                Dim chatmsg As String = SocketData.Trim
                Addmessage(chatmsg)
            Catch ex As Exception
                ' Thread aanloop is mislukt
                Exit Sub
            End Try
        Loop
    End Sub
    ''' <summary>
    ''' Same signature as Addmessage so that Addmessage can be passed back to Invoke.
    ''' </summary>
    Delegate Sub SetTextCallback(ByVal ltext As String)
    ''' <summary>
    ''' Called from the reader thread; when InvokeRequired, it re-enters itself on the UI thread
    ''' with the same text. Empty text is ignored, and any exception is swallowed.
    ''' </summary>
    Private Sub Addmessage(ByVal lmessage As String)
        Try

            If lmessage.Length > 0 Then
                If Me.txtResult.InvokeRequired Then
                    Dim d As New SetTextCallback(AddressOf Addmessage)
                    ' The read value is popped in the text box by invoking.
                    Me.txtResult.Invoke(d, New Object() {lmessage})
                Else
                    ' Resetting start on each chunk keeps WRITE waiting while a long reply is
                    ' still arriving.
                    start = Now
                    ' The read value is popped in the text box.
                    txtResult.AppendText(lmessage)
                    ' The whole accumulated text is searched, not just this chunk, so a closing
                    ' tag split across two reads is still found. Since writeToServer clears
                    ' txtResult before sending, memory holds only the reply to the last message.
                    If txtResult.Text.Contains("</RESULT>") Then
                        memory = txtResult.Text
                        txtStatus.AppendText(Now & " > Result completed" & vbCrLf)
                    End If
                End If
            End If
        Catch ex As Exception
            ' ohoho in what state are we?
        End Try
    End Sub
    ''' <summary>
    ''' Clears txtResult first so that the "&lt;/RESULT&gt;" check only sees the new reply. Returns
    ''' True whenever the client reports Connected, and False when it is not connected or TcpClient
    ''' is Nothing, because .Connected then throws into the outer Catch.
    ''' </summary>
    Public Function writeToServer(ByVal strn As String) As Boolean
        txtResult.Clear()
        writeToServer = False
        Try
            ' The text is passed through cat.cattrans and ended with CRLF before sending;
            ' txtMessage shows the exact text sent.
            Dim lmessage As String = cat.cattrans(strn) & vbCrLf
            txtMessage.Text = lmessage
            If TCPclnt.Connected Then
                Try
                    Dim newec As System.Text.ASCIIEncoding = New System.Text.ASCIIEncoding()
                    writeBuffer = newec.GetBytes(lmessage)
                    If Not stm Is Nothing Then
                        stm.Write(writeBuffer, 0, writeBuffer.Length)
                    End If
                Catch ex As Exception
                    ' This Catch only writes a status line, and the code below still sets the
                    ' result to True and logs the message.
                    txtStatus.AppendText("Sending message failed" & vbCrLf)
                End Try
                writeToServer = True
                txtStatus.AppendText("Sending succesful" & vbCrLf)
                ' Logs the untranslated strn with fldsend '0'; WRITE logs the reply with fldsend
                ' '1'.
                Dim lconnection As ADODB.Connection = mysql.open("", "", "", "", True)
                ' Backslashes are doubled before quotes are escaped, since the other order would
                ' double the backslash just added before each quote: O'B\x becomes O\'B\\x.
                Dim lSQL As String = "insert into tblcatcom (fldid,flddatetime,fldsource,fldmessage,fldsend)values(0,now()," _
                                     & "'" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "'," _
                                     & "'" & strn.Replace("\", "\\").Replace("'", "\'") _
                                     & "','0');"

                Try
                    lconnection.Execute(lSQL)
                Finally
                    mysql.Close(lconnection)
                End Try
            Else
                txtStatus.AppendText("Server not connected" & vbCrLf)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Each call opens a new connection and closes it at the end. Returns "" when StartServer
    ''' fails, when the send fails or when no "&lt;/RESULT&gt;" arrives within 30 s of the last
    ''' chunk.
    ''' </summary>
    Function WRITE(ByVal lMessage As String) As String
        WRITE = ""
        Try
            If StartServer() Then

                ' Cleared before sending so that a reply left from an earlier exchange cannot be
                ' returned.
                memory = ""
                If writeToServer(lMessage) Then

                    start = Now

                    ' DoEvents lets the UI thread run the Invoke calls queued by the reader
                    ' thread; when WRITE runs on the UI thread without it, Addmessage could not
                    ' run and memory would never fill.
                    Do While start > Now.AddSeconds(-30)
                        Application.DoEvents()
                        If memory.Length > 0 Then
                            ' The full reply text, which callers parse with GetXMLValue.
                            WRITE = memory
                            Dim lconnection As ADODB.Connection = Nothing
                            Try
                                lconnection = mysql.open("", "", "", "", True)
                                Dim lSQL As String = "insert into tblcatcom (fldid,flddatetime,fldsource,fldmessage,fldsend)values(0,now()," _
                                                     & "'" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "'," _
                                                     & "'" & WRITE.Replace("\", "\\").Replace("'", "\'") _
                                                     & "','1');"

                                lconnection.Execute(lSQL)
                            Catch ex As Exception
                                ' A logging failure is reported, but the reply is still returned.
                                mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
                            Finally
                                If Not lconnection Is Nothing Then mysql.Close(lconnection)
                            End Try
                            Exit Do
                        End If
                    Loop
                End If
                ' Runs whether or not a reply arrived, so no connection outlives one WRITE call.
                StopServer()


            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
        Exit Function
    End Function

    Private Sub btOpenconnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpenconnection.Click
        StartServer()
    End Sub

    Private Sub btCloseConnection_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCloseConnection.Click
        StopServer()
    End Sub

    ''' <summary>
    ''' Sends the box contents as they stand; writeToServer then overwrites the box with the
    ''' translated text.
    ''' </summary>
    Private Sub btSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSend.Click
        writeToServer(txtMessage.Text)
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Hides instead of closing, so the form instance and its fields stay in place.
        Me.Hide()
    End Sub

    Private Sub frmCATconnection_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' With a key, returns the text between the first "&lt;key&gt;" and the first "&lt;/key&gt;" in
    ''' the whole reply; with nested elements the first match wins. InStr is 1-based while Substring
    ''' is 0-based: for "&lt;a&gt;&lt;id&gt;7&lt;/id&gt;&lt;/a&gt;" and key "id", kstart = 4+3 = 7
    ''' and kstop = 9-1 = 8, so Substring(7, 1) gives "7". A missing or misplaced tag gives "".
    ''' </summary>
    Public Function GetXMLValue(ByVal xml As String, Optional ByVal key As String = "", Optional ByVal Startchars As String = "", Optional ByVal Stopchars As String = "") As String
        GetXMLValue = ""
        Try
            Try
                If key.Length > 0 Then
                    Dim xmlKeystart As String = "<" & key & ">"
                    Dim xmlKeystop As String = "</" & key & ">"
                    Dim kstart As Integer = InStr(xml, xmlKeystart)
                    Dim kstop As Integer = InStr(xml, xmlKeystop)
                    kstart = kstart + (xmlKeystart.Length - 1)
                    kstop = kstop - 1
                    If kstop > kstart Then
                        GetXMLValue = xml.Substring(kstart, kstop - kstart)
                    End If
                Else
                    ' Without a key, Startchars and Stopchars mark the value: for "ab[12]c", "["
                    ' and "]", kstart = 3 and kstop = 6, so Substring(3, 2) gives "12". Missing
                    ' Startchars makes InStr(0, ...) throw and missing Stopchars gives a negative
                    ' length; both end in Errorhandler with "" returned.
                    Dim kstart As Integer = InStr(xml, Startchars)
                    Dim kstop As Integer = InStr(kstart, xml, Stopchars)
                    kstart = kstart + (Startchars.Length - 1)
                    GetXMLValue = xml.Substring(kstart, kstop - kstart - 1)
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, xml, 0, False, False)
        End Try
        Exit Function
    End Function
    Public Function getBarcode() As String
        ' Insert request with card type ST2(291) and today's date in dd-MM-yyyy; the value of the
        ' barcode element is returned, or "" when the reply is empty.
        Dim message As String = "", lquestion As String = "<MESSAGE><insert><card><cardtypeid>" & ST2(291) & "</cardtypeid><begindate>" & Format(Now.Date, "dd-MM-yyyy") & "</begindate><enddate>" & Format(Now, "dd-MM-yyyy") & "</enddate></card></insert></MESSAGE>"
        Try
            Dim lanswer As String = CATCONNECTION.WRITE(lquestion)
            Dim lcardid As String = CATCONNECTION.GetXMLValue(lanswer, "id")
            message = CATCONNECTION.GetXMLValue(lanswer, "barcode")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, lquestion, 0, False, False)
        End Try
        Return message
    End Function
    Public Function getCARDID() As Long
        ' Select request for the card on the printer named ST3(135); returns 0 when the id is
        ' missing or not numeric.
        Dim lquestion As String = "<MESSAGE><select><variable><printername>" & ST3(135) & "</printername></variable><card></card></select></MESSAGE>"
        getCARDID = 0
        Try
            Dim lanswer As String = CATCONNECTION.WRITE(lquestion)
            Dim lcardid As String = CATCONNECTION.GetXMLValue(lanswer, "id")
            If IsNumeric(lcardid) Then getCARDID = CLng(lcardid)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, lquestion, 0, False, False)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Sends the same select as getCARDID and reads the first "amount" element as cents: "1250"
    ''' gives 12.5. cardid is only overwritten when the reply holds a numeric id, and an exception
    ''' leaves the result 0.
    ''' </summary>
    Public Function getCardAmount(ByRef cardid As Long) As Double
        Dim lquestion As String = "<MESSAGE><select><variable><printername>" & ST3(135) & "</printername></variable><card></card></select></MESSAGE>"
        ' <credit><id>1</id><amount>100</amount><description></description></credit>
        Dim Amount As Double
        Try
            Dim lanswer As String = CATCONNECTION.WRITE(lquestion)
            Dim lpref As String = "<credit><id>1</id><amount>"
            Dim lAmount As String = CATCONNECTION.GetXMLValue(lanswer, "amount")
            Dim lcardid As String = CATCONNECTION.GetXMLValue(lanswer, "id")
            If IsNumeric(lcardid) Then
                cardid = CLng(lcardid)
            End If
            ' A missing or non-numeric amount is read as 0.
            If Not IsNumeric(lAmount) Then lAmount = "0"
            Amount = 0
            If IsNumeric(lAmount) Then
                Amount = CLng(lAmount)
                Amount = Amount / 100
            End If
            Dim lerror As String = CATCONNECTION.GetXMLValue(lanswer, "error")
            ' An error element is logged twice, as a short entry and as the full question and
            ' answer, but the amount read so far is still returned.
            If lerror.Length > 0 Then
                mysql.Errorhandler("cat communication error (read card/get card amount)", lerror, True, "", 0, False, False)
                mysql.Errorhandler("CAT communication error", "QUESTION : " & lquestion & vbCrLf & "ANSWER : " & lanswer, False, "getCardAmount", 0, False, False)

            End If
            getCardAmount = Amount
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, lquestion, 0, False, False)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' Returns -1 on success, 0 when the reply holds an error or an exception is caught. points2
    ''' and points3 are only set when a numeric value is found and otherwise keep the caller's
    ''' values.
    ''' </summary>
    Public Function readPoints(ByRef points2 As Long, ByRef points3 As Long) As Double
        Dim lquestion As String = "<MESSAGE><select><variable><printername>" & ST3(135) & "</printername></variable><card></card></select></MESSAGE>"
        Try
            Dim lanswer As String = CATCONNECTION.WRITE(lquestion)
            Dim lerror As String = CATCONNECTION.GetXMLValue(lanswer, "error")
            If lerror.Length > 0 Then
                mysql.Errorhandler("cat communication error (read card/get card amount)", lerror, True, "", 0, False, False)
                mysql.Errorhandler("CAT communication error", "QUESTION : " & lquestion & vbCrLf & "ANSWER : " & lanswer, False, "readpoints", 0, False, False)
                readPoints = 0
                Exit Function
            End If
            ' The prefix includes the credit id, so each value is matched by id no matter where
            ' its credit stands in the reply, provided the amount element follows the id directly.
            Dim lpref As String = "<credit><id>2</id><amount>"
            Dim lpost As String = "</amount></credit>"
            Dim lPoint2 As String = CATCONNECTION.GetXMLValue(lanswer, "", lpref, lpost)
            If IsNumeric(lPoint2) Then
                points2 = CLng(lPoint2)
            End If
            lpref = "<credit><id>3</id><amount>"
            lpost = "</amount></credit>"
            Dim lpoint3 As String = CATCONNECTION.GetXMLValue(lanswer, "", lpref, lpost)
            If IsNumeric(lpoint3) Then
                points3 = CLng(lpoint3)
            End If
            readPoints = -1
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, lquestion, 0, False, False)
        End Try
        Exit Function
    End Function
    ''' <summary>
    ''' First reads the card on the reader through getCARDID, a full WRITE exchange of its own, and
    ''' refuses with a warning if it is not Cardid. It then sets credits 1, 2 and 3 and sends a
    ''' print command for the card; True only when neither reply holds an error element.
    ''' </summary>
    Public Function UpdateCredits(ByVal Cardid As Long, ByVal amount As Double, ByVal P2 As Long, ByVal P3 As Long, Optional ByVal lMessage As Boolean = False)
        Dim result = False
        Dim lquestion As String
        Dim lcardid As Long = getCARDID()
        If lcardid = Cardid Then
            ' Converts to whole cents as text; Str puts a leading space before a positive number,
            ' which Trim removes: 7.25 becomes " 725" and then "725".
            Dim lamount As String = Trim(Str(Math.Round(amount * 100, 0)))
            Try
                lquestion = "<MESSAGE><update>"
                lquestion = lquestion & "<condition>" ' condition
                lquestion = lquestion & "<id>" & Cardid & "</id>"
                lquestion = lquestion & "</condition>" ' end condition
                lquestion = lquestion & "<card><credits>"
                lquestion = lquestion & "<credit><id>1</id><amount>" & lamount & "</amount></credit>" ' Amount
                lquestion = lquestion & "<credit><id>2</id><amount>" & P2 & "</amount></credit>" ' points2
                lquestion = lquestion & "<credit><id>3</id><amount>" & P3 & "</amount></credit>" ' Points3
                lquestion = lquestion & "</credits></card></update></MESSAGE>"
                Dim lresult As String = CATCONNECTION.write(lquestion)
                Dim lerror As String = CATCONNECTION.getxmlvalue(lresult, "error")
                If lerror.Length = 0 Then
                    ' Sent only after the update reply came back without an error, so a failed
                    ' update is never printed.
                    Dim lquestion2 As String = "<MESSAGE><print><condition><id>" & Cardid & "</id></condition><variable><printername>" & ST3(135) & "</printername></variable><card></card></print></MESSAGE>"
                    Dim lresult2 As String = CATCONNECTION.write(lquestion2)
                    Dim lerror2 As String = CATCONNECTION.getxmlvalue(lresult2, "error")
                    If lerror2.Length = 0 Then
                        result = True
                    Else
                        mysql.Errorhandler("cat communication error (write card)", lerror2, True, "", 0, False, False)
                        mysql.Errorhandler("CAT communication error", "QUESTION : " & lquestion2 & vbCrLf & "ANSWER : " & lresult2, False, "UpdateAmount", 0, False, False)
                    End If
                Else
                    mysql.Errorhandler("cat communication error (write card)", lerror, True, "", 0, False, False)
                    mysql.Errorhandler("CAT communication error", "QUESTION : " & lquestion & vbCrLf & "ANSWER : " & lresult, False, "UpdateAmount", 0, False, False)
                End If


            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        Else
            MsgBox("Plaats de correcte kaart (" & Cardid & ") op de lezer!" & vbLf & "Momenteel ligt de verkeerde kaart op de lezer.", MsgBoxStyle.Exclamation, "WAARSCHUWING")
        End If
        Return (result)
    End Function
    ''' <summary>
    ''' Action is put before the cents: 7.25 with "-" sends "-725", with "+" sends "+725", and with
    ''' "" sends "725". The update targets the card on printer ST3(135) without an id condition. The
    ''' message box and the booking follow only when the reply has no error element.
    ''' </summary>
    Public Function UpdateAmount(ByVal Amount As Double, ByVal Action As String, Optional ByVal lMessage As Boolean = True, Optional ByVal lMethod As Integer = -1, Optional ByVal lreservering As Long = 0) As Boolean
        UpdateAmount = False
        Dim lquestion As String
        Dim lamount As String = Trim(Str(Math.Round(Amount * 100, 0)))
        lamount = Action & lamount
        lquestion = "<MESSAGE>" _
                    & "<update>" _
                    & "<variable><printername>" & ST3(135) & "</printername></variable>" _
                    & "<card>" _
                    & "<credits>" _
                    & "<credit>" _
                    & "<id>1</id>" _
                    & "<amount>" & lamount & "</amount>" _
                    & "</credit>" _
                    & "</credits>" _
                    & "</card>" _
                    & "</update>" _
                    & "</MESSAGE>"
        Try
            Dim lresult As String = CATCONNECTION.WRITE(lquestion)
            Dim lerror As String = CATCONNECTION.GetXMLValue(lresult, "error")
            If lerror.Length > 0 Then
                ' fout tijdens genereren
                mysql.Errorhandler("cat communication error (write card)", lerror, True, "", 0, False, False)
                mysql.Errorhandler("CAT communication error", "QUESTION : " & lquestion & vbCrLf & "ANSWER : " & lresult, False, "ApdateAmount", 0, False, False)
            Else
                MsgBox("Kaart geschreven!" & vbLf & "Verwijder de kaart om de schrijfactie te voltooien!", MsgBoxStyle.Information, "C A T connection")
                ' Opened only after the card was written; an exception in the booking below is
                ' caught before Close, so the connection is closed either way.
                Dim lcn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim lCustomer As Long
                Try
                    lCustomer = cm.CustomerFromReservation(lcn, lreservering)

                    ' Action "-" books the amount negated, "+" as it is; "" only writes the amount
                    ' (frmCATkeys' print) and books nothing. An lMethod of -1 uses payment method
                    ' ST2(288). With a reservation and lMethod 99999, the amount is added to the
                    ' reservation as product ST2(289) with quantity -1 or 1 instead of a payment.
                    ' A booking failure is reported and True is still returned, since the card is
                    ' already written.
                    If Action = "-" Then
                        If lMethod <> -1 Then
                            If lreservering = 0 Then
                                cm.RegisterPayment(lcn, 0, Amount * -1, "opwaarding kaart", 0, 0, lMethod, Now, CurrentUser)
                            Else
                                If lMethod <> 99999 Then
                                    cm.RegisterPayment(lcn, 0, Amount * -1, "opwaarding kaart", 0, 0, lMethod, Now, CurrentUser)
                                Else
                                    cm.AddProductToReservation(lcn, lreservering, ST2(289), -1, Amount)
                                End If
                            End If
                        Else
                            cm.RegisterPayment(lcn, 0, Amount * -1, "opwaarding kaart", 0, 0, ST2(288), Now, CurrentUser)
                        End If
                    ElseIf Action = "+" Then
                        If lMethod <> -1 Then
                            If lreservering = 0 Then
                                cm.RegisterPayment(lcn, 0, Amount, "opwaarding kaart", 0, 0, lMethod, Now, CurrentUser)
                            Else
                                If lMethod <> 99999 Then
                                    cm.RegisterPayment(lcn, 0, Amount, "opwaarding kaart", 0, 0, lMethod, Now, CurrentUser)
                                Else
                                    cm.AddProductToReservation(lcn, lreservering, ST2(289), 1, Amount)
                                End If
                            End If
                        Else
                            cm.RegisterPayment(lcn, 0, Amount, "opwaarding kaart", 0, 0, ST2(288), Now, CurrentUser)
                        End If
                    End If
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString)
                End Try
                mysql.Close(lcn)
                ' bookkeeping
                UpdateAmount = True
            End If
        Catch ex As Exception
            ' Any exception here, including one from WRITE or from opening the database, leaves
            ' the result False.
            mysql.Errorhandler(ex.Message, ex.ToString, True, " message", 0, False, False)
        End Try
        Exit Function
    End Function

    Private Sub txtResult_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtResult.TextChanged

    End Sub

End Class
