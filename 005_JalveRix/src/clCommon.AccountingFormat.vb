' Helpers for one part of clCommon: saving resized images, exporting a grid to Excel, stripping
' accents for accounting exports, fixed-width number formatting, writing warnings and GDPR audit
' rows, toolbar merging, small viewers, control lookup, reversible string encryption, and reading
' the connection settings into clGlobal. Read_Last_Config depends on Decrypt and Encrypt, which
' must derive their key and IV the same way. search_wrong_reservations reports each hit through
' CreateWarning on the caller's connection. UpdateGdprTransactions runs no SQL; it only appends a
' value tuple to the shared clglobal.GDPR_data buffer. UI helpers act on Mainform directly.
Imports JalveRix.clCommon
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports System.Security.Cryptography
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Drawing
Imports System.Drawing.Drawing2D

Partial Public Class clCommon

    ''' <summary>
    ''' Keeps the aspect ratio and ignores newheight whenever newwidth is positive. Returns True
    ''' only after the file is written. An unknown target extension returns False. A source that
    ''' cannot be loaded fails before the Try and the error reaches the caller; the same applies to
    ''' errors while drawing or saving.
    ''' </summary>
    Function ResizeImage(source As String, target As String, Optional ByVal newwidth As Integer = 500, Optional ByVal newheight As Integer = 150) As Boolean

        Dim result As Boolean = False

        ' Load image from source-file
        Dim loadedImage As Bitmap = New Bitmap(source)
        Dim thumbnail As Bitmap = Nothing
        Dim resizedImage As Graphics = Nothing
        Try

        ' Creating resized image

        Dim width As Integer = loadedImage.Width
        Dim height As Integer = loadedImage.Height

        ' Example: a 1000x300 source with the default 500 gives a height of 300*500/1000 = 150.
        ' With newwidth 0 and newheight 150, a 600x400 source gives a width of 600*150/400 = 225.
        ' Fractions are rounded when the Double is stored into Integer.
        If newwidth > 0 Then
            height = (height * newwidth) / width
            width = newwidth
        Else
            width = (width * newheight) / height
            height = newheight
        End If


        thumbnail = New Bitmap(width, height)
        resizedImage = Graphics.FromImage(thumbnail)

        ' Setting necessary options for high-quality resizing
        resizedImage.InterpolationMode = InterpolationMode.HighQualityBicubic

        ' Drawing resized image on our graphics-object
        resizedImage.DrawImage(loadedImage, New Rectangle(0, 0, width, height), New Rectangle(0, 0, loadedImage.Width, loadedImage.Height), GraphicsUnit.Pixel)

        ' Releasing resources
        resizedImage.Dispose()
        loadedImage.Dispose()

        ' Saving image to following format

        Dim extension As String = My.Computer.FileSystem.GetFileInfo(target).Extension.ToLower()

        ' Saving resized image to disk

        Select Case extension
            Case ".bmp"
                thumbnail.Save(target, ImageFormat.Bmp)
            Case ".jpg"
                thumbnail.Save(target, ImageFormat.Jpeg)
            Case ".png"
                thumbnail.Save(target, ImageFormat.Png)
            Case ".gif"
                thumbnail.Save(target, ImageFormat.Gif)
            ' Any other extension, ".jpeg" included, writes nothing and returns False. The Finally
            ' block still runs.
            Case Else
                Return False
        End Select

        thumbnail.Dispose()
        Finally
            ' Releases whatever was created, including when drawing or saving throws.
            If Not IsNothing(resizedImage) Then resizedImage.Dispose()
            loadedImage.Dispose()
            If Not IsNothing(thumbnail) Then thumbnail.Dispose()
        End Try

        result = True
        Return result

    End Function

    ''' <summary>
    ''' Returns the form's result only when the dialog ends with OK. Cancel, Abort and any other
    ''' result give an empty string.
    ''' </summary>
    Function getFilecontainer(Optional ByVal extentions As String = "") As String
        Dim result As String = ""
        Dim myfrm As New frmFileContainer
        myfrm.ShowDialog()
        If myfrm.DialogResult = DialogResult.OK Then
            result = myfrm.result
        ElseIf myfrm.DialogResult = DialogResult.Cancel Then

        ElseIf myfrm.DialogResult = DialogResult.Abort Then

        End If
        Return result
    End Function

    ''' <summary>
    ''' Two paths. On the desktop (VIRTUAL false), the user picks a file, and the sheet name is cut
    ''' to 30 characters. In the virtual session, the file is written to the download folder and
    ''' then pushed to the browser. Both paths export only visible, selected rows as displayed, with
    ''' fixed cells. Errors go to mysql.Errorhandler, and the status text is cleared in either case.
    ''' </summary>
    Sub SaveExcel(_flex As C1.Win.C1FlexGrid.C1FlexGrid, Optional ByVal lTitle As String = "", Optional ByVal lSheetname As String = "book1")
        Try
            clGlobal.Mainform.lblstatus.text = "exporting excel"

            If Not VIRTUAL Then
                Dim SaveFileDialog1 As New SaveFileDialog
                SaveFileDialog1.Filter = "*.xls|*.xls"
                If SaveFileDialog1.ShowDialog() = DialogResult.OK Then
                    Dim lsheet As String = lSheetname
                    If lsheet.Length > 30 Then lsheet = lsheet.Substring(0, 30)
                    ' Lets pending window messages run, such as repainting after the dialog
                    ' closes, before the export blocks the UI thread.
                    Application.DoEvents()
                    _flex.SaveExcel(SaveFileDialog1.FileName, lsheet, FileFlags.IncludeFixedCells Or FileFlags.AsDisplayed Or FileFlags.VisibleOnly Or FileFlags.SelectedRowsOnly)
                End If
            Else
                ' Example: the title "Open invoices" gives Open_invoices, then the year, month,
                ' day and four digits of fractional seconds, then .xls. The timestamp keeps
                ' repeated exports from reusing a name.
                Dim lfilename As String = lTitle.Replace(" ", "_") & Format(Now(), "yyyyMMddffff") & ".xls"
                Dim lDir As String = GetDownloadDir()
                lDir = lDir & "\" & lfilename
                _flex.SaveExcel(lDir, lSheetname.Replace(" ", "_"), FileFlags.IncludeFixedCells Or FileFlags.AsDisplayed Or FileFlags.VisibleOnly Or FileFlags.SelectedRowsOnly)
                Application.DoEvents()
                clGlobal.Mainform.mVirtualUI.DownloadFile(lDir, lfilename)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            clGlobal.Mainform.lblstatus.text = ""
        End Try
    End Sub

    ''' <summary>
    ''' Each replacement swaps one character for one, so the length is preserved. The degree sign
    ''' and the apostrophe become spaces. Characters not listed, such as ñ, Ç or Ä, pass through
    ''' unchanged. A Nothing input throws.
    ''' </summary>
    Public Function ReplaceAccountingChar(source As String) As String
        Dim lresult As String = source

        lresult = lresult.Replace("é", "e")
        lresult = lresult.Replace("è", "e")
        lresult = lresult.Replace("ë", "e")
        lresult = lresult.Replace("ê", "e")
        lresult = lresult.Replace("á", "a")
        lresult = lresult.Replace("à", "a")
        lresult = lresult.Replace("â", "a")
        lresult = lresult.Replace("ç", "c")

        lresult = lresult.Replace("É", "E")
        lresult = lresult.Replace("È", "E")
        lresult = lresult.Replace("Ë", "E")
        lresult = lresult.Replace("Ê", "E")
        lresult = lresult.Replace("Á", "A")
        lresult = lresult.Replace("À", "A")

        lresult = lresult.Replace("ù", "u")
        lresult = lresult.Replace("ú", "u")
        lresult = lresult.Replace("û", "u")
        lresult = lresult.Replace("ü", "u")

        lresult = lresult.Replace("î", "i")
        lresult = lresult.Replace("ï", "i")

        lresult = lresult.Replace("ä", "a")
        lresult = lresult.Replace("ö", "o")

        lresult = lresult.Replace("°", " ")
        lresult = lresult.Replace("'", " ")
        Return lresult
    End Function


    ''' <summary>
    ''' Works like ReplaceAccountingChar, but turns * ' ? [ ] # into spaces and leaves the degree
    ''' sign alone. The length is again preserved.
    ''' </summary>
    Public Function ChangeAccountingChars(lData As String) As String
        Dim lresult As String = lData

        lresult = lresult.Replace("é", "e")
        lresult = lresult.Replace("è", "e")
        lresult = lresult.Replace("à", "a")
        lresult = lresult.Replace("ç", "c")
        lresult = lresult.Replace("ë", "e")
        lresult = lresult.Replace("ê", "e")

        lresult = lresult.Replace("ë", "e")
        lresult = lresult.Replace("ê", "e")
        lresult = lresult.Replace("á", "a")
        lresult = lresult.Replace("ç", "c")

        lresult = lresult.Replace("É", "E")
        lresult = lresult.Replace("È", "E")
        lresult = lresult.Replace("Ë", "E")
        lresult = lresult.Replace("Ê", "E")
        lresult = lresult.Replace("Á", "A")
        lresult = lresult.Replace("À", "A")

        lresult = lresult.Replace("ù", "u")
        lresult = lresult.Replace("ú", "u")
        lresult = lresult.Replace("û", "u")
        lresult = lresult.Replace("ü", "u")

        lresult = lresult.Replace("î", "i")
        lresult = lresult.Replace("ï", "i")

        lresult = lresult.Replace("ä", "a")
        lresult = lresult.Replace("ö", "o")

        lresult = lresult.Replace("*", " ")
        lresult = lresult.Replace("'", " ")
        lresult = lresult.Replace("?", " ")
        lresult = lresult.Replace("[", " ")
        lresult = lresult.Replace("]", " ")
        lresult = lresult.Replace("#", " ")

        Return lresult
    End Function

    ''' <summary>
    ''' Produces a 20-character field: 15 zero-padded integer digits, 4 fraction digits and a
    ''' trailing sign. Example: -12.5 gives 000000000000012 + 5000 + "-". The input is first rounded
    ''' to two decimals, so the last two fraction digits are always zeros. On an exception the error
    ''' is logged and the result built so far is returned.
    ''' </summary>
    Function Accounting_FixNumber(lNumber As Double) As String
        Dim result As String = ""
        Try
            Dim sTeken As Boolean

            Dim sHulp As String
            Dim dNum As Double
            Dim dHulp As Double
            Dim lgNum As Long
            Dim dNumAvRnd As Double
            Dim sNumAv As String

            sNumAv = ""

            dNumAvRnd = Math.Round(lNumber, 2)
            dNum = dNumAvRnd

            If dNum >= 0 Then
                sTeken = False
            Else
                sTeken = True
                dNum = dNum * -1
            End If

            ' dNum is non-negative here, so truncating with Fix gives the whole part.
            lgNum = Fix(dNum)
            dHulp = dNum - lgNum

            dHulp = Math.Round(dHulp, 2)

            If dHulp > 1 Then
                dHulp = dHulp - 1
                lgNum = lgNum + 1
            End If

            dHulp = dHulp * 10000
            sHulp = dHulp

            ' Left-pads the scaled fraction, so a value of 500 becomes 0500.
            Do While Len(sHulp) < 4
                sHulp = 0 & sHulp
            Loop

            ' Right keeps only the last 15 digits of the integer part. Left takes the first four
            ' characters of the fraction, padding short text with zeros.
            result = Right("000000000000000" & lgNum, 15) & Left(sHulp & "0000", 4)

            If sTeken = False Then
                result = result & "+"
            Else
                result = result & "-"
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Uses the given connection, or opens its own. Only a connection opened here is closed in
    ''' Finally. Customer and reservation details are added only for ids above 0. Backslashes are
    ''' doubled before quotes are escaped, so the added backslash is not doubled again. The message
    ''' box appears only after the insert succeeds.
    ''' </summary>
    Sub CreateWarning(lWarning As String, lcustomerid As Long, lreservationid As Long, Optional _dbconn As ADODB.Connection = Nothing, Optional show As Boolean = False)
        Dim dbConnection As ADODB.Connection
        If IsNothing(_dbconn) Then
            dbConnection = mysql.open("", "", "", "", True)
        Else
            dbConnection = _dbconn
        End If
        Try
            Dim lsql As String
            Dim lw As String = lWarning
            If lcustomerid > 0 Then
                lw = lw & vbNewLine & "klant : " & GetCustomerName(dbConnection, lcustomerid) & " (id:" & lcustomerid & ")"
            End If
            If lreservationid > 0 Then
                lw = lw & vbNewLine & " Reservation :" & getReservationDescription(dbConnection, lreservationid, True)
            End If
            lsql = "insert into tblwarning (fldwarning,flddatetime)values('" & _
            lw.Replace("\", "\\").Replace("'", "\'") & "',now());"
            dbConnection.Execute(lsql, , -1)

            If show Then
                MessageBox.Show(lw, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, True, False)
        Finally
            If IsNothing(_dbconn) Then
                mysql.Close(dbConnection)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Minimized and Normal undo the merge into Mainform's toolstrip and show the child strip
    ''' again. Maximized does not merge here; it only stores the strip on Mainform and starts
    ''' tmrtoolstrip. Any other state does nothing.
    ''' </summary>
    Public Sub MergeToolbar(state As FormWindowState, toolstrip As ToolStrip)
        ' Remap docking arrangement of original and new ToolStrip
        Select Case (state)
            Case FormWindowState.Minimized
                ' Revert so the original ToolStrip replaces the F-O-C children 
                ' of the Parent's ToolStripManager.ToolStripPanels
                ToolStripManager.RevertMerge(Mainform.toolstrip, toolstrip)
                toolstrip.Visible = True

            Case FormWindowState.Normal
                ' Revert so the original ToolStrip replaces the F-O-C children
                ' of the Parent's ToolStripManager.ToolStripPanels
                ToolStripManager.RevertMerge(Mainform.toolstrip, toolstrip)
                toolstrip.Visible = True

            Case FormWindowState.Maximized
                Mainform.activetoolstrip = toolstrip
                Mainform.tmrtoolstrip.enabled = True

        End Select
    End Sub

    ''' <summary>
    ''' A Nothing mail does nothing. The message opens as a non-modal MDI child of Mainform.
    ''' </summary>
    Public Sub ViewMail(lMail As MailHandling.Mail)
        Try
            If Not IsNothing(lMail) Then
                Dim frmmailmsg As New frmMailMessage
                frmmailmsg.ShowMail(lMail.GetReceived, lMail.GetID)
                frmmailmsg.MdiParent = Mainform
                frmmailmsg.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Text starting with "http" (case-sensitive) is loaded as a URL. Anything else is rendered as
    ''' HTML markup. The window is modal.
    ''' </summary>
    Public Sub showinfo(info As String)
        Dim frminfo As New frmInfo()
        If info.StartsWith("http") Then
            frminfo.webinfo.Navigate(info)
        Else

            frminfo.webinfo.DocumentText = info

        End If

        frminfo.ShowDialog()
    End Sub

    ''' <summary>
    ''' Appends one tuple to clglobal.GDPR_data, adding a comma first when the buffer is not empty.
    ''' The tuple fields are: 0, now(), user, customer id, customer, action, reason, receivers,
    ''' type, info1, info2. An empty user becomes clglobal.CurrentUsername. dbconn is used only to
    ''' look up the customer name when the id is above 0 and no name was given. Text values are
    ''' escaped backslash-first, as in CreateWarning.
    ''' </summary>
    Public Sub UpdateGdprTransactions(dbconn As ADODB.Connection, Optional lUser As String = "", Optional lcustomerid As Long = 0, Optional lCustomer As String = "", Optional laction As String = "", Optional lreason As String = "", _
    Optional lreceivers As String = "", Optional lType As String = "", Optional lInfo1 As String = "", Optional lInfo2 As String = "")
        Dim luser1 As String = IIf(lUser.Length = 0, clglobal.CurrentUsername, lUser)

        Dim lcust As String = lCustomer
        If lcustomerid > 0 And lcust.Length = 0 Then lcust = GetCustomerName(dbconn, lcustomerid)
        If clglobal.GDPR_data.Length > 0 Then clglobal.GDPR_data = clglobal.GDPR_data & ","

        clglobal.GDPR_data = clglobal.GDPR_data & "(0,now(),'" & luser1.Replace("\", "\\").Replace("'", "\'") & "'," & lcustomerid & ",'" & _
        lcust.Replace("\", "\\").Replace("'", "\'") & "','" & laction.Replace("\", "\\").Replace("'", "\'") & "','" & _
        lreason.Replace("\", "\\").Replace("'", "\'") & "','" & lreceivers.Replace("\", "\\").Replace("'", "\'") & "','" & _
        lType.Replace("\", "\\").Replace("'", "\'") & "','" & lInfo1.Replace("\", "\\").Replace("'", "\'") & "','" & _
        lInfo2.Replace("\", "\\").Replace("'", "\'") & "')"
    End Sub

    ''' <summary>
    ''' Searches depth-first. Each child is compared before its own children are searched, so the
    ''' first match in that order wins. parent itself is never compared. The name match is
    ''' case-sensitive, and Nothing is returned when no control matches.
    ''' </summary>
    Public Function FindControl(parent As Control, name As String) As Control
        For Each lcontrol As Control In parent.Controls

            If lcontrol.Name = name Then
                Return lcontrol
            End If

            If lcontrol.HasChildren Then
                Dim lcontrolOther As Control = FindControl(lcontrol, name)
                If Not IsNothing(lcontrolOther) Then
                    Return lcontrolOther
                End If
            End If
        Next
        Return Nothing
    End Function
    ''' <summary>
    ''' The text is encoded as UTF-16, encrypted with AES and returned as Base64. Key and IV come
    ''' from one derivation instance, 32 bytes and then 16 bytes, so the same input always gives the
    ''' same output. Decrypt must derive them in the same order to read it back.
    ''' </summary>
    Public Function Encrypt(clearText As String) As String

        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim clearBytes As Byte() = Encoding.Unicode.GetBytes(clearText)
        Using encryptor As Aes = Aes.Create()
            Dim pdb As New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, &H0, _
                     &H0, &H0, &H0, &H0, &H0, _
                     &H0, &H0, &H0})
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As New IO.MemoryStream()
                Using cs As New CryptoStream(ms, encryptor.CreateEncryptor(), CryptoStreamMode.Write)
                    cs.Write(clearBytes, 0, clearBytes.Length)
                    ' Closing the CryptoStream flushes the final padded block before ms.ToArray
                    ' runs. Reading ms earlier would drop the last block.
                    cs.Close()
                End Using
                clearText = Convert.ToBase64String(ms.ToArray())
            End Using
        End Using
        Return clearText
    End Function

    ''' <summary>
    ''' Reverses Encrypt. Input that is not Base64, or was encrypted differently, throws;
    ''' Read_Last_Config catches that and shows its message.
    ''' </summary>
    Public Function Decrypt(cipherText As String) As String

        Dim EncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
        Dim cipherBytes As Byte() = Convert.FromBase64String(cipherText)
        Using encryptor As Aes = Aes.Create()
            Dim pdb As New Rfc2898DeriveBytes(EncryptionKey, New Byte() {&H0, &H0, &H0, &H0, &H0, _
     &H0, &H0, &H0, &H0, &H0, _
     &H0, &H0, &H0})
            encryptor.Key = pdb.GetBytes(32)
            encryptor.IV = pdb.GetBytes(16)
            Using ms As New IO.MemoryStream()
                Using cs As New CryptoStream(ms, encryptor.CreateDecryptor(), CryptoStreamMode.Write)
                    cs.Write(cipherBytes, 0, cipherBytes.Length)
                    cs.Close()
                End Using
                cipherText = Encoding.Unicode.GetString(ms.ToArray())
            End Using
        End Using
        Return cipherText
    End Function

    ''' <summary>
    ''' Clears the connection settings first, with the port reset to 3306, so a failed read leaves
    ''' no old server values. A copy waiting in the temp folder overwrites the one in PRESYSFOLDER
    ''' and is then deleted. config_file, when given, replaces the default path. Returns True only
    ''' when the file exists and every line is handled without error.
    ''' </summary>
    Public Function Read_Last_Config(Optional ByVal config_file As String = "", Optional _encrypt As Boolean = False) As Boolean
        Dim lresult As Boolean = False
        clGlobal.Server = ""
        clGlobal.Database = ""
        clGlobal.UID = ""
        clGlobal.PWD = ""
        clGlobal.MysqlPort = 3306
        Try
            Dim lastpresysmoved As String = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.Temp, "last_presys_connection.pdn")
            Dim lastpresys As String = clGlobal.PRESYSFOLDER & "last_presys_connection.pdn"
            If My.Computer.FileSystem.FileExists(lastpresysmoved) Then
                My.Computer.FileSystem.CopyFile(lastpresysmoved, lastpresys, True)
                My.Computer.FileSystem.DeleteFile(lastpresysmoved)
            End If
            If config_file.Length > 0 Then
                lastpresys = config_file
            End If


            If My.Computer.FileSystem.FileExists(lastpresys) Then
                Dim _config As String = My.Computer.FileSystem.ReadAllText(lastpresys)
                ' Text containing "server" is taken as plain text. Anything else is assumed to be
                ' encrypted.
                If Not _config.Contains("server") Then
                    _config = Decrypt(_config)
                End If
                If lastpresys <> clGlobal.PRESYSFOLDER & "last_presys_connection.pdn" Then
                    ' Only a file other than the default one is rewritten, and only when _encrypt
                    ' is set; its content is replaced by the encrypted form.
                    If _encrypt Then
                        Dim lcipher As String = Encrypt(_config)
                        If My.Computer.FileSystem.FileExists(config_file) Then
                            My.Computer.FileSystem.DeleteFile(config_file)
                        End If
                        My.Computer.FileSystem.WriteAllText(config_file, lcipher, False)
                    End If
                End If
                ' Lines must end in CR LF. Each line is split at its first colon only, so values
                ' may contain colons. Keys match without regard to case, and unknown keys are
                ' ignored. A known key with no colon has no det(1) and throws, which the Catch
                ' turns into the error message.
                Dim pat() As String = Split(_config, vbNewLine)
                For Each l As String In pat
                    Dim det() As String = Split(l, ":", 2)
                    If LCase(det(0)) = "server" Then
                        clGlobal.Server = det(1)
                    ElseIf LCase(det(0)) = "database" Then
                        clGlobal.Database = det(1)
                    ElseIf LCase(det(0)) = "pwd" Then
                        clGlobal.PWD = det(1)
                    ElseIf LCase(det(0)) = "uid" Then
                        clGlobal.UID = det(1)
                    ElseIf LCase(det(0)) = "port" Then
                        ' port is converted without a check, so a non-numeric value throws. The
                        ' ssh ports below are set only when numeric; for example,
                        ' "ssh_serverport:abc" is skipped.
                        clGlobal.MysqlPort = det(1)
                    ElseIf LCase(det(0)) = "ssh_server" Then
                        clGlobal.ssh_server = det(1)
                    ElseIf LCase(det(0)) = "ssh_serverport" Then
                        If IsNumeric(det(1)) Then
                            clGlobal.ssh_serverport = det(1)
                        End If
                    ElseIf LCase(det(0)) = "ssh_user" Then
                        clGlobal.ssh_user = det(1)
                    ElseIf LCase(det(0)) = "ssh_pwd" Then
                        clGlobal.ssh_pwd = det(1)
                    ElseIf LCase(det(0)) = "ssh_databaseport" Then
                        If IsNumeric(det(1)) Then
                            clGlobal.ssh_databaseport = det(1)
                        End If

                    ElseIf LCase(det(0)) = "ssh_databaselocation" Then
                        clGlobal.ssh_databaselocation = det(1)
                    ElseIf LCase(det(0)) = "ssh_listenport" Then
                        If IsNumeric(det(1)) Then
                            clGlobal.ssh_listenport = det(1)
                        End If
                    ElseIf LCase(det(0)) = "ssh_putty" Then
                        If IsNumeric(det(1)) Then
                            clGlobal.ssh_Putty = det(1)
                        End If
                    End If
                Next
                lresult = True
            End If
        Catch ex As Exception
            MessageBox.Show("Error reading config file!" & vbNewLine & ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return lresult
    End Function

    ''' <summary>
    ''' Parses text with "." as the decimal point, whatever the current culture. Example: "-3.25"
    ''' gives -3, then subtracts 25/100 to get -3.25. The sign is read from the text rather than the
    ''' whole part, so "-0.5" gives 0 - 0.5 = -0.5. Parts after a second dot are ignored, and an
    ''' empty whole part such as ".5" throws.
    ''' </summary>
    Public Function strDBL(data As String) As Double
        Dim lresult As Double = 0
        Dim det() As Object = Split(data, ".")
        lresult = lresult + CLng(det(0))
        If UBound(det) > 0 AndAlso det(1).ToString.Length > 0 Then
            Dim lfrac As Double = CLng(det(1)) / (10 ^ det(1).ToString.Length)
            If data.Trim.StartsWith("-") Then lresult = lresult - lfrac Else lresult = lresult + lfrac
        End If
        Return lresult
    End Function

    ''' <summary>
    ''' Finds non-deleted reservations whose type is not 8, that begin no earlier than one day ago,
    ''' and that have no row in tblreservationobjects. Each hit is logged through CreateWarning on
    ''' this same connection with show True, so one message box appears per reservation and the
    ''' connection stays open.
    ''' </summary>
    Public Sub search_wrong_reservations(dbconn As ADODB.Connection)
        Dim lsql As String = "select fldreservationid,fldyear,fldresnr,fldcustomer from tblreservation where flddeleted = 0 and fldtype <> " & 8 & " and fldbegindate >= date_add(now(), interval -1 day) and fldreservationid not in (select fldreservationid from tblreservationobjects);"
        Dim lrec As New ADODB.Recordset
        Try

            ' A forward-only, read-only cursor is enough because each row is read once.
            lrec.Open(lsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not lrec.EOF
                Me.CreateWarning("Reservering " & lrec.Fields("fldyear").Value & ", " & lrec.Fields("fldresnr").Value & " heeft geen object", lrec.Fields("fldcustomer").Value, lrec.Fields("fldreservationid").Value, dbconn, True)

                lrec.MoveNext()
            End While
            lrec.Close()
        Catch ex As Exception
            ' Closes the recordset only if it is still open, so the Catch never tries to close a
            ' recordset that failed to open.
            If lrec.State = ADODB.ObjectStateEnum.adStateOpen Then lrec.Close()
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

End Class
