' Sends data to a remote web host and fetches data from it over HTTP, mostly through the Chilkat
' HTTP component. Each Chilkat-based method builds its own Http object, unlocks it, applies proxy
' settings through setProxy, and then either uploads a local file as multipart form data or
' downloads a resource. Failures go to the shared clMySQL instance's Errorhandler and come back as
' a False or empty result instead of being thrown. UploadLayout and ExecuteExternal first write
' their payload to a file under GlobalDir's tmp folder, because the upload request takes a file
' path. DownloadUpdate relies on UpdatePath, WebUpdate and WebUpdateVersion being set beforehand,
' and it logs each successful download through ExecuteExternal.
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Imports System.IO
Imports System.Text
Imports System.Security.Cryptography
Imports System.Net
Imports System.Net.Mail
Public Class clWeb

#Region "Class members"
    'connectiegegevens

    Private mysql As New clMySQL
    ''' <summary>
    ''' DownloadUpdate skips the download entirely while this is empty.
    ''' </summary>
    Public UpdatePath As String = ""
    ''' <summary>
    ''' Source URL for DownloadUpdate; it matches the default URL that getUpdateVersion returns when
    ''' the version reply can't be parsed.
    ''' </summary>
    Public WebUpdate As String = "http://www.vendor.example/setup/presysdotnet/Presys%20installer.msi"
    ''' <summary>
    ''' Written into the tbldownloads row that DownloadUpdate sends after a successful download.
    ''' </summary>
    Public WebUpdateVersion As Integer = 0
#End Region

#Region "functions"

    Public Enum HTTPMethod As Short
        HTTP_GET
        HTTP_POST
    End Enum

    ''' <summary>
    ''' Uploads the file at lFile in form field attach1 and returns True only when a response with
    ''' status below 400 arrives; a failed unlock, a file that can't be added, no response, an error
    ''' status or any exception all give False.
    ''' </summary>
    Public Function uploadTariffPicture(ByVal lFile As String) As Boolean
        Dim returnVal As Boolean = False
        Try
            Dim http As New Chilkat.Http()

            Dim success As Boolean = False

            ' ft library_unlock
            success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

            ' verify proxies
            setProxy(http)

            ' setProxy has already run by this point, but when the unlock fails the method stops
            ' before any request is built.
            If (success <> True) Then

                mysql.Errorhandler("Webmodule", http.LastErrorText, False, "", 0, False, False)
                MsgBox(http.LastErrorText)
                Return False

            End If

            Dim req As New Chilkat.HttpRequest()

            ' UseUpload turns the request into a multipart file upload, so AddFileForUpload below
            ' must be able to read lFile or the method returns False.
            req.UseUpload()
            req.Path = "/module/uploadtariffpic.php"

            success = req.AddFileForUpload("attach1", lFile)
            If (success <> True) Then

            
                mysql.Errorhandler("Webmodule", req.LastErrorText, False, "", 0, False, False)
                Return False
            End If

            ' ft hostname
            Dim sHostname As String = "www.vendor.example"

            ' ft portnumber
            Dim portNum As Long = 80

            Dim bUseHttps As Boolean = False
            ' A Nothing response means no HTTP exchange completed; a status of 400 or more covers
            ' client and server errors, so 404 or 500 gives False while 200 gives True.
            Dim resp As Chilkat.HttpResponse = http.SynchronousRequest(sHostname, portNum, bUseHttps, req)
            If (resp Is Nothing) Then
                
                mysql.Errorhandler(http.LastErrorText, "http upload", False, "layout not uploaded", 0, False, False)
                Dim errorhtml As String = req.LastErrorHtml
            ElseIf resp.StatusCode >= 400 Then
                mysql.Errorhandler(resp.BodyStr, "http upload", False, "", 0, False, False)
            Else

                Dim responseStr As String = resp.BodyStr
                returnVal = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "opladen van een tarief foto", 0, False, False)
        End Try
        Return returnVal
    End Function
    ''' <summary>
    ''' Copies the layout blob for the layout id from ST2(231) into a tmp file and uploads it.
    ''' Returns that file's name on success and "" after an exception or an upload error response.
    ''' When the unlock or adding the file fails, the name built so far is returned unchanged.
    ''' </summary>
    Public Function UploadLayout() As String
        Dim strSQL As String = ""
        Dim layoutFile As String = ""
        Dim cnMYSQL As ADODB.Connection = Nothing

        Try
            ' ok
            cnMYSQL = mysql.Open("", "", "", "", True)
            Dim rstMYSQL As ADODB.Recordset
            Dim strFilename As String = ""
            rstMYSQL = New ADODB.Recordset()
            strSQL = " SELECT fldlayoutid,fldfilename,fldversion from tbllayouts where fldlayoutid = " & ST2(231) & ";"
            rstMYSQL.Open(strSQL, cnMYSQL)
            If rstMYSQL.EOF = False Then
                If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(GlobalDir, "tmp")) = False Then
                    My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "tmp"))
                End If
                ' Only the extension of the stored name is kept: a stored "Plan.PNG" becomes
                ' "plan.png", its extension ".png" is appended to ST3(108), and that name is
                ' created inside the tmp folder.
                layoutFile = rstMYSQL.Fields("fldfilename").Value
                layoutFile = layoutFile.ToLower
                layoutFile = ST3(108) & My.Computer.FileSystem.GetFileInfo(layoutFile).Extension
                strFilename = IO.Path.Combine(GlobalDir, "tmp", layoutFile)
           
                ' An old file of the same name is removed first, so that when the blob query below
                ' finds no row, the upload fails instead of sending stale content.
                If My.Computer.FileSystem.FileExists(strFilename) Then
                        My.Computer.FileSystem.DeleteFile(strFilename)
                    End If

                    ' The blob is read with a second query keyed by the layout id of the first
                    ' row.
                    Dim rstMYSQLext As New ADODB.Recordset
                    strSQL = " SELECT fldlayoutid,fldpicturedata from tbllayouts where fldlayoutid = " & rstMYSQL.Fields("fldlayoutid").Value & ";"
                    rstMYSQLext.Open(strSQL, cnMYSQL)
                    If rstMYSQLext.EOF = False Then
                        Dim bstream As New ADODB.Stream
                        ' The stream must be binary so that Write accepts the byte array from
                        ' fldpicturedata; SaveToFile then overwrites any file at that path.
                        bstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                        bstream.Open()
                        bstream.Write(rstMYSQLext.Fields("fldpicturedata").Value)
                        bstream.SaveToFile(strFilename, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
                        bstream.Close()
                        bstream = Nothing
                    End If
                    rstMYSQLext.Close()
                End If
                rstMYSQL.Close()
            ' The connection is released before the HTTP work. Setting cnMYSQL to Nothing keeps
            ' the Catch block from closing it a second time.
            mysql.Close(cnMYSQL)
            cnMYSQL = Nothing
            Dim http As New Chilkat.Http()

            Dim success As Boolean = False

            ' ft library_unlock
            success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")

            ' verify proxies
            setProxy(http)

            If (success <> True) Then

                mysql.Errorhandler("Webmodule", http.LastErrorText, False, "", 0, False, False)
                MsgBox(http.LastErrorText)
                Return layoutFile

            End If

                Dim req As New Chilkat.HttpRequest()

                req.UseUpload()
                req.Path = "/module/uploadlayout.php"

                success = req.AddFileForUpload("attach1", strFilename)
                If (success <> True) Then

                mysql.Errorhandler("Webmodule", req.LastErrorText, False, "", 0, False, False)
                Return layoutFile
                End If

                ' ft hostname
                Dim sHostname As String = "www.vendor.example"

                ' ft portnumber
                Dim portNum As Long = 80

                Dim bUseHttps As Boolean = False
                ' As in uploadTariffPicture, no response or a status of 400 and above counts as
                ' failure; clearing layoutFile is what tells the caller the upload did not happen.
                Dim resp As Chilkat.HttpResponse = http.SynchronousRequest(sHostname, portNum, bUseHttps, req)
                If (resp Is Nothing) Then
                   
                mysql.Errorhandler(http.LastErrorText, "http upload", False, "layout not uploaded", 0, False, False)
                layoutFile = ""
                ElseIf resp.StatusCode >= 400 Then
                mysql.Errorhandler(resp.BodyStr, "http upload", False, "layout not uploaded", 0, False, False)
                layoutFile = ""
                Else

                    Dim responseStr As String = resp.BodyStr
                End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "opladen van het grondplan", 0, False, False)
            layoutFile = ""
            ' Reached only when the exception occurred before the connection was released above.
            If cnMYSQL IsNot Nothing Then
                mysql.Close(cnMYSQL)
            End If
        End Try
        Return layoutFile
    End Function
    ''' <summary>
    ''' Saves data, which DownloadUpdate fills with SQL text, to a timestamped .sql file and uploads
    ''' it. lWebModule selects which of the two script paths receives it. Returns True only for a
    ''' response with status below 400.
    ''' </summary>
    Public Function ExecuteExternal(ByVal data As String, Optional ByVal lWebModule As Boolean = False) As Boolean
        Dim returnVal As Boolean = False
        Dim xFile As String = ""
        Try
            Dim xDir As String = IO.Path.Combine(GlobalDir, "tmp")
            If My.Computer.FileSystem.DirectoryExists(xDir) = False Then
                My.Computer.FileSystem.CreateDirectory(xDir)
            End If
            ' The name is built from the current time to the second, a hyphen, ST3(108) and
            ' ".sql". Two calls within the same second would map to the same file, so an existing
            ' one is deleted first.
            xFile = IO.Path.Combine(xDir, Format(Now(), "yyyy-MM-dd-HH-mm-ss-") & ST3(108) & ".sql")
            If My.Computer.FileSystem.FileExists(xFile) Then
                My.Computer.FileSystem.DeleteFile(xFile)
            End If
            Dim cCom As New clCommon
            cCom.SaveTextToFile(data, xFile, "", False)
            Dim http As New Chilkat.Http()

            Dim success As Boolean = False

            ' ft library_unlock
            success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (success <> True) Then

                mysql.Errorhandler("Webmodule", http.LastErrorText, False, "", 0, False, False)
                MsgBox(http.LastErrorText)
                Return False
            End If
            ' verify proxies
            setProxy(http)

            Dim req As New Chilkat.HttpRequest()

            req.UseUpload()
            If lWebModule = False Then
                req.Path = "/presys/execute.php"
            Else
                req.Path = ("/presys/webexecute.php")
            End If
            success = req.AddFileForUpload("attach1", xFile)
            If (success <> True) Then

                mysql.Errorhandler("Webmodule", req.LastErrorText, False, "", 0, False, False)
                Return False
            End If

            ' ft hostname
            Dim sHostname As String = "www.vendor.example"

            ' ft portnumber
            Dim portNum As Long = 80

            Dim bUseHttps As Boolean = False
            Dim resp As Chilkat.HttpResponse = http.SynchronousRequest(sHostname, portNum, bUseHttps, req)
            If (resp Is Nothing) Then
                
                mysql.Errorhandler(http.LastErrorText, "http upload", False, "", 0, False, False)
            ElseIf resp.StatusCode >= 400 Then
                mysql.Errorhandler(resp.BodyStr, "http upload", False, "", 0, False, False)
            Else

                Dim responseStr As String = resp.BodyStr
                returnVal = True
            End If
            ' Deletes the temp file on the normal path. The Finally block covers early Returns and
            ' exceptions, and its FileExists check avoids deleting the file twice.
            My.Computer.FileSystem.DeleteFile(xFile)
        Catch ex As Exception

            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)

        Finally
            If xFile.Length > 0 AndAlso My.Computer.FileSystem.FileExists(xFile) Then
                My.Computer.FileSystem.DeleteFile(xFile)
            End If
        End Try
        Return returnVal
    End Function
    ''' <summary>
    ''' Returns the response body for lURL, "ERROR" when QuickGetStr gives Nothing, and "" when an
    ''' exception occurs. A failed unlock only shows a message and the request is still attempted.
    ''' </summary>
    Public Function GETResult(ByVal lURL As String) As String
        Dim returnVal As String = ""
        Dim Result As String
        Try
            Dim http As New Chilkat.Http

            Dim success As Boolean
            success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (success <> True) Then
                MsgBox(http.LastErrorText)
            End If
            ' verify proxies
            setProxy(http)

            ' ft followredirect
            http.FollowRedirects = True

            Result = http.QuickGetStr(lURL)
            If Result Is Nothing Then
                Result = "ERROR"
            End If
            returnVal = Result
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
        Return returnVal
    End Function

    ''' <summary>
    ''' Expects a reply such as "512&lt;br&gt;installer-url", which yields lstItem(512,
    ''' installer-url). An empty reply, "ERROR" or any non-numeric first part leaves the default
    ''' item with version 0.
    ''' </summary>
    Public Function getUpdateVersion() As clsLibrary.lstItem
        Dim returnVal As New lstItem(0, "http://www.vendor.example/setup/presysdotnet/Presys%20installer.msi", "", 0)
        Dim lURL As String = "http://www.vendor.example/presys/presysupdate.php"
        Dim strReply As String

        strReply = GETResult(lURL)
        If strReply.Length > 0 Then
            Dim strResult As String()
            strResult = Split(strReply, "<br>")
            If IsNumeric(strResult(0)) = True Then
                returnVal = New lstItem(strResult(0), strResult(1), "", 0)
            End If
        End If
        Return returnVal
    End Function

    ''' <summary>
    ''' The Boolean result of DownloadUpdate is discarded here.
    ''' </summary>
    Public Sub GetUpdate()
        DownloadUpdate()
    End Sub

    ''' <summary>
    ''' Downloads WebUpdate to UpdatePath and returns True on success, even if the follow-up logging
    ''' call fails. blnDownloadUpdate is reset to False on every path, including when UpdatePath is
    ''' empty.
    ''' </summary>
    Public Function DownloadUpdate() As Boolean
        Dim returnVal As Boolean = False
        If UpdatePath.Length > 0 Then
            Dim http As New Chilkat.Http

            Dim success As Boolean = False
            success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
            If (success = True) Then
                ' verify proxies
                setProxy(http)
                success = http.Download(WebUpdate, UpdatePath)

                If (success = True) Then


                    returnVal = True

                    ' Single quotes in each text value are doubled so they stay inside the SQL
                    ' string literals. The row is sent to the server through ExecuteExternal, not
                    ' through the local connection.
                    Dim strSQL As String = "insert into tbldownloads (flduuid,fldcomputername,fldversion)" & _
                    "values('" & Replace(ST3(108), "'", "''") & "','" & Replace(ST3(3), "'", "''") & "\\" & Replace(My.Computer.Name, "'", "''") & "'," & WebUpdateVersion & ");"
                    ExecuteExternal(strSQL, False)
                Else
                    mysql.Errorhandler(http.LastErrorText, "download update", True, "", 0, False, False)
                End If
            Else

                MsgBox(http.LastErrorText)

            End If
        End If
        blnDownloadUpdate = False
        Return returnVal
    End Function

    ''' <summary>
    ''' Downloads into a ".part" file first, so a failed download leaves any existing manual.pdf
    ''' untouched; only a completed download replaces it.
    ''' </summary>
    Public Sub DownloadManual()
        Dim manualFile As String = GlobalDir & "\manual.pdf"
        Dim tmpManualFile As String = manualFile & ".part"

        Dim http As New Chilkat.Http

        Dim success As Boolean = False
        success = http.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
        If (success = True) Then
            ' verify proxies
            setProxy(http)
            success = http.Download("http://www.vendor.example/setup/presysdotnet/manual.pdf", tmpManualFile)

            If (success <> True) Then
                mysql.Errorhandler(http.LastErrorText, "download update", True, "", 0, False, False)
            Else
                If My.Computer.FileSystem.FileExists(GlobalDir & "\manual.pdf") = True Then
                    My.Computer.FileSystem.DeleteFile(manualFile)
                End If
                ' MoveFile is called with overwrite set to True, so the rename succeeds even if a
                ' manual file appears again after the delete above.
                My.Computer.FileSystem.MoveFile(tmpManualFile, manualFile, True)
            End If
        Else
            MsgBox(http.LastErrorText)
        End If
    End Sub

    ''' <summary>
    ''' lXML is a file path: SendXML reads its contents and the mail attaches the same file. A
    ''' "DONE" reply in any letter case counts as accepted. An exception while mailing lands in the
    ''' Catch block and makes the result False, even though the post itself succeeded.
    ''' </summary>
    Public Function PostCampingBarometer(ByVal lXML As String) As Boolean
        Dim returnVal As Boolean = False
        Try

            Dim requestString As String
            requestString = SendXML(lXML)
            If requestString.ToUpper = "DONE" Then
                ' verstuur ook mail naar de opdrachtgever / balie

                If ST3(105).Length > 0 And ST3(104).Length > 0 Then
                    ' The copy is mailed only when both ST3(105) and ST3(104) are non-empty; the
                    ' sender address is also added as CC, so the sender keeps a copy.
                    Dim SmtpMail As New SmtpClient(ST3(104))
                    Dim EmailFrom As New MailAddress(ST3(105), ST3(3))
                    Dim EmailTo As New MailAddress("campingbarometer@steunpunttoerisme.be", "Camping Barometer")
                    Dim mailmessage As New MailMessage(EmailFrom, EmailTo)
                    mailmessage.Subject = "ID : " & ST3(120)
                    mailmessage.SubjectEncoding = Encoding.UTF8
                    mailmessage.CC.Add(EmailFrom)
                    Dim Msg As String
                    Msg = "gelieve in bijlage de xml te willen vinden" & vbNewLine & vbNewLine
                    Msg = Msg & "Date/time" & Now & vbNewLine
                    mailmessage.Body = Msg
                    mailmessage.Attachments.Add(New Attachment(lXML))

                    mailmessage.BodyEncoding = System.Text.Encoding.UTF8

                    mailmessage.DeliveryNotificationOptions = DeliveryNotificationOptions.None
                    ' Credentials are attached only when ST3(113) is non-empty; otherwise the
                    ' SmtpClient sends without them.
                    If ST3(113).Length > 0 Then
                        SmtpMail.Credentials = New NetworkCredential(ST3(113), ST3(114))
                    End If
                    ' Disposing the message releases the attachment's hold on the XML file, even
                    ' when Send throws.
                    Try
                        SmtpMail.Send(mailmessage)
                    Finally
                        mailmessage.Dispose()
                    End Try
                End If
                returnVal = True
            Else
                returnVal = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "XML file : " & lXML, 0, False, False)
        End Try
        Return returnVal
    End Function

    ''' <summary>
    ''' Posts the file contents as form fields id and xml, where only the xml value is URL-encoded,
    ''' and returns the raw response body. Nothing here catches errors, so read failures, and the
    ''' WebException that GetResponse raises for error status codes, reach the caller.
    ''' </summary>
    Public Function SendXML(ByVal XML As String) As String
        Dim cCom As New clCommon
        Dim data As String = cCom.GetFileContents(XML, "", False)
        data = "id=" & ST3(120) & "&xml=" & WebUtility.UrlEncode(data)
        Dim myRequest As System.Net.HttpWebRequest, myResponse As System.Net.HttpWebResponse, str As System.IO.StreamReader, answer As String
        Dim url As String = My.Settings.campingbarometerurl
        ' Voor de POST
        myRequest = DirectCast(System.Net.WebRequest.Create(url), System.Net.HttpWebRequest)
        myRequest.Method = "POST"
        myRequest.ContentType = "application/x-www-form-urlencoded"
        Dim sw As New System.IO.StreamWriter(myRequest.GetRequestStream())
        sw.Write(data)
        sw.Flush()
        sw.Close()
        ' Stuur het request. De response wordt dan in answer gezet.
        myResponse = DirectCast(myRequest.GetResponse(), System.Net.HttpWebResponse)
        str = New System.IO.StreamReader(myResponse.GetResponseStream())
        answer = str.ReadToEnd()
        str.Close()
        Return answer
    End Function

    ''' <summary>
    ''' Applies proxy settings only when ST3(153) is non-empty. Port, login and password are then
    ''' set one by one, and only when each value is non-empty, so an empty value keeps the
    ''' component's existing setting.
    ''' </summary>
    Public Sub setProxy(ByRef http As Chilkat.Http)
        If ST3(153).Length > 0 Then
            http.ProxyDomain = ST3(153)
            If ST3(154).Length > 0 Then http.ProxyPort = ST3(154)
            If ST3(155).Length > 0 Then http.ProxyLogin = ST3(155)
            If ST3(156).Length > 0 Then http.ProxyPassword = ST3(156)
        End If
    End Sub
#End Region

End Class
