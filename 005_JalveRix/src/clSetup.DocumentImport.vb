' Loads exported Word letters from a chosen folder back into the database, records a one-time
' reservation marker, loads invoice and ticket template settings into arrays, and fetches a web
' client ID. ImportDocuments picks a table from each file's name, and the name, minus its prefix
' and four-character extension, must be a number that matches a record ID. FraudeDetection writes
' setting 191 on its first pass and stops the application on any later pass. The template loaders
' and getWebClientID share the ST and template arrays with the rest of the class.
Imports System.IO
Partial Public Class clSetup

    ''' <summary>
    ''' Returns True when no exception occurs, including when the dialog is cancelled. A non-numeric
    ''' file name makes CLng throw, which ends the whole import, keeps files already written, and
    ''' returns False.
    ''' </summary>
    Public Function ImportDocuments(ByVal dbconn As ADODB.Connection) As Boolean
        Dim rtn As Boolean = False
        Dim mysql = New clMySQL

        Try
            Dim fsb = New System.Windows.Forms.FolderBrowserDialog

            With fsb
                .Description = IIf(_ML, _TL(2319), "Geef de map met de geëxporteerde bestanden")
                If .ShowDialog() = DialogResult.OK Then
                    For Each sFile In My.Computer.FileSystem.GetFiles(.SelectedPath, FileIO.SearchOption.SearchAllSubDirectories, "*.doc")
                        Dim fname As String = IO.Path.GetFileName(sFile)
                        ' "d_12.doc" becomes "12.doc" after Mid, then "12" after dropping four
                        ' characters, and goes to tbldefaultletters. "345.doc" becomes "345" and
                        ' goes to tblcustomerletters.
                        If Left(fname, 2) = "d_" Then
                            Dim lFile As String = Mid(fname, 3)
                            lFile = Left(lFile, lFile.Length - 4)
                            'defaults
                            Dim rst As New ADODB.Recordset
                            ' Opened as a dynamic cursor with optimistic locking (2, 3) so the row
                            ' can be written back with Update.
                            rst.Open(" select * from tbldefaultletters where fldletterid = " & CLng(lFile) & ";", dbconn, 2, 3)
                            If Not rst.EOF Then

                                ' gelinkt met letter
                                Dim strm As New ADODB.Stream()
                                ' A binary stream (type 1) so the file's bytes go into fldletter
                                ' without text conversion.
                                strm.Type = 1
                                strm.Open()
                                strm.LoadFromFile(sFile)
                                rst.Fields("fldletter").Value = strm.Read()
                                strm.Close()
                                strm = Nothing
                                rst.Update()
                            End If
                            rst.Close()
                        Else

                            Dim lFile = Left(fname, fname.Length - 4)

                            Dim rst As New ADODB.Recordset
                            rst.Open(" select * from tblcustomerletters where fldid = " & CLng(lFile) & ";", dbconn, 2, 3)
                            ' Files with no matching record are skipped without error.
                            If Not rst.EOF Then
                                Dim strm As New ADODB.Stream()
                                strm.Type = 1
                                strm.Open()
                                strm.LoadFromFile(sFile)
                                rst.Fields("fldletter").Value = strm.Read()
                                strm.Close()
                                strm = Nothing
                                rst.Update()
                            End If
                            rst.Close()
                        End If

                    Next
                End If
            End With
            rtn = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
        Return rtn
    End Function
    Private Sub FraudeDetection(ByVal dbconn As ADODB.Connection)
        Try
            ' The first call sets setting 191 and stores the encrypted highest reservation ID in
            ' setting 111. Once setting 191 is set, a later call shows the warning and exits.
            If Not ST1(191) Then
                dbconn.Execute("replace into tblsettings1 (fldid,fldterminal,fldvalue)values(" & 191 & ",0,1);")

                Dim lID As Long = 0

                Dim rst As New ADODB.Recordset
                rst.Open(" SELECT MAX(fldreservationid) from tblreservation;", dbconn, 0, 1)
                ' MAX returns NULL on an empty table, so lID stays 0.
                If Not IsDBNull(rst.Fields(0).Value) Then lID = rst.Fields(0).Value
                rst.Close()

                dbconn.Execute("replace into tblsettings3 (fldid,fldterminal,fldvalue)values(" & 111 & ",0,AES_encrypt('" & lID & "','YOUR_AES_KEY'));")


            Else
                MsgBox(IIf(_ML, _TL(2320), "Fraude detection on reservations. Please contact system administrator!"), vbCritical, IIf(_ML, _TL(17), "Waarschuwing"))
                Application.Exit()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub


    Public Function getVersionFilename(ByVal lfilename As String, ByVal lVersion As Integer) As String
        Dim rtn As String
        ' For example, version 3 and "a.doc" give "3#a.doc".
        rtn = lVersion & "#" & lfilename
        Return rtn
    End Function
    Public Sub LoadInvoiceTemplate(ByVal dbconn As ADODB.Connection, Optional ByVal  ltemplate As Byte = 0)
        Try
            CurrentInvoiceTemplate = ltemplate
            ' Presets entry 78 to "0" so it has a value when the template has no row for it. Other
            ' entries keep whatever they held before.
            InvoiceTemplate(78) = "0"
            '' load
            Dim rst As New ADODB.Recordset
            rst.Open(" SELECT fldid, fldvalue from tblinvoicesettings where fldtemplate = " & ltemplate & ";", dbconn, 0, 1)
            While Not rst.EOF
                ' Each row's fldid is used as the array index. An ID outside the array's bounds
                ' throws, and entries loaded before that row remain.
                InvoiceTemplate(CInt(rst.Fields("fldid").Value)) = CStr(rst.Fields("fldvalue").Value)
                rst.MoveNext()
            End While
            rst.Close()
        Catch ex As Exception

            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub
    Public Sub LoadTicketTemplate(ByVal dbconn As ADODB.Connection, Optional ByVal  lTemplate As Byte = 0)
        Try
            TicketTemplate(78) = "0"
            '' load
            Dim rst As New ADODB.Recordset
            ' Reads the same tblinvoicesettings table as LoadInvoiceTemplate but fills
            ' TicketTemplate and leaves CurrentInvoiceTemplate unchanged.
            rst.Open(" SELECT fldid, fldvalue from tblinvoicesettings where fldtemplate = " & lTemplate & ";", dbconn, 0, 1)
            While Not rst.EOF
                TicketTemplate(CInt(rst.Fields("fldid").Value)) = CStr(rst.Fields("fldvalue").Value)
                rst.MoveNext()
            End While
            rst.Close()
        Catch ex As Exception

            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        End Try
    End Sub

    Public Function getWebClientID(Optional ByVal reset As Object = False) As Long
        Try
            ' The cached ID in ST2(193) is returned as is when setting 204 is on, or when it is
            ' non-zero and no reset is asked for.
            Dim lID As Long = ST2(193)
            If ST1(204) = False Then
                If lID = 0 Or reset Then
                    Dim srequest As String = "http://www.vendor-host.example/presys/getwebid.php?id=" & ST3(108)
                    Dim prm As String = ""
                    Dim cmm As New clCommon
                    Dim response As String = cmm.DoWebRequest(srequest)
                    ' A non-numeric reply keeps the previous ID. A numeric one updates both the
                    ' in-memory setting and tblsettings2 for terminal 0.
                    If IsNumeric(response) Then
                        lID = response
                        ST2(193) = lID
                        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                        cn.Execute("replace into tblsettings2 (fldterminal,fldid,fldvalue)values(0," & 193 & "," & ST2(193) & ");")
                        mysql.Close(cn)
                    End If
                End If


            End If
            Return lID
        Catch ex As Exception
            ' After an exception the function ends without a Return, so the caller gets 0.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
        End Try


    End Function

    
End Class
