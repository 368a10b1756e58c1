' Holds two helpers: one selects the list entry whose item ID matches a given value, the other
' checks the licence against a web service and copies the settings it returns into the database.
' Checklicence fetches a text reply from the licenceurl setting plus ST3(108). It checks that the
' first line echoes that value and the second names the current database. It then turns each later
' "key : value" line into one SQL write on a single connection and finally records today's date.
' Neither procedure keeps state of its own; Checklicence reads ST1, ST3 and clGlobal.Database and
' writes to the settings tables.
Imports JalveRix
Imports JalveRix.clGlobal

Module Functions


    ''' <summary>
    ''' Selects the first item whose GetID equals lID, scanning from index 0; with items whose IDs
    ''' are 5, 7, 7 and lID 7, SelectedIndex becomes 1. If nothing matches or the list is empty, the
    ''' current selection is left as it was. lObject is late-bound, so it must expose Items and
    ''' SelectedIndex, and every item reached before a match must be a clsLibrary.lstItem or the
    ''' cast throws.
    ''' </summary>
    Public Sub SetlstItem(lObject As Object, lID As Long)
        Dim litem As clsLibrary.lstItem
        Dim ii As Long = 0, y As Long = 0

        ' y stays 0, so the scan always starts at the first item.
        For ii = y To (lObject.Items.Count - 1)

            litem = lObject.Items(ii)
            If litem.GetID = lID Then
                lObject.SelectedIndex = ii
                Exit Sub
            End If
        Next
    End Sub


    ''' <summary>
    ''' Returns True when the check is switched off, when the reply matches and its settings were
    ''' written, or when any exception reaches the outer Catch. Returns False when the reply is
    ''' empty, echoes a different value or names another database. lMessage only controls whether
    ''' the two mismatch warnings are shown.
    ''' </summary>
    Public Function Checklicence(Optional lMessage As Boolean = 0) As Boolean
        Dim cMy As New clMySQL
        Dim Licence As Boolean = 0
        Dim lStatement As String = ""

        If Not ST1(204) Then ' uitschakelen licentie check
            Try
                Dim cTA As Integer

                Dim _http As String
                Dim _content As String
                Dim _proxy As String

                ' The request URL is the licenceurl setting with ST3(108) appended as is, with no
                ' separator added.
                _http = My.Settings.licenceurl
                _content = ""
                _proxy = ""

                ' A value that is not exactly 36 characters opens frmAddLicence modally before the
                ' URL is built; ST3(108) is read again afterwards, whatever the dialog left there.
                If ST3(108).Length <> 36 Then
                    Dim f As New frmAddLicence
                    f.ShowDialog()
                End If
                _http &= ST3(108)


                ' Any failure of the request or the read is swallowed here, leaving _content
                ' empty, so the rest of the check is skipped and the function returns False
                ' without a message.
                Try
                    Dim wrGETURL As Net.WebRequest
                    wrGETURL = Net.WebRequest.Create(_http)

                    Dim objStream As IO.Stream
                    objStream = wrGETURL.GetResponse.GetResponseStream()

                    Dim objEncoding As System.Text.Encoding
                    objEncoding = System.Text.Encoding.GetEncoding("utf-8")
                    ' The reply body is decoded as UTF-8 and read whole into _content.
                    Dim objReader As New IO.StreamReader(objStream, objEncoding)
                    _content = objReader.ReadToEnd()

                Catch ex As Exception

                End Try


                If _content.Length > 0 Then
                    Dim lines() As String
                    ' The reply is split on the literal "<br>" markers: element 0 must echo
                    ' ST3(108), element 1 holds "label : database", and the rest are setting
                    ' lines. If the first element matches but no "<br>" follows, reading lines(1)
                    ' throws and the outer Catch turns that into a True result.
                    lines = Split(_content, "<br>")
                    If lines(0) = ST3(108) Then
                        Dim Db() As String = Split(lines(1), " : ")
                        ' Database names are compared case-insensitively; a second line without "
                        ' : " makes Db(1) throw into the outer Catch.
                        If UCase(Db(1)) = UCase(clGlobal.Database) Then

                            Dim DbC As ADODB.Connection
                            ' The connection is opened only after both checks pass, so a
                            ' mismatched reply writes nothing.
                            DbC = cMy.open("", "", "", "", True)

                            ' The loop stops at Length - 2, so the last element, the text after
                            ' the final "<br>", is never applied. For "V<br>x : DB<br>1 : 5<br>"
                            ' the split gives four elements and only index 2, "1 : 5", is
                            ' processed.
                            For cTA = 2 To lines.Length - 2
                                Dim lines2() As String
                                lines2 = Split(lines(cTA), " : ")
                                ' Every key except 12 must carry a numeric value, because those
                                ' values go unquoted into the SQL; non-numeric ones are skipped. A
                                ' line without " : " is not skipped here, and if its key matches a
                                ' case, reading lines2(1) throws into the outer Catch.
                                If lines2.Length > 1 AndAlso Val(lines2(0)) <> 12 AndAlso Not IsNumeric(lines2(1)) Then Continue For
                                ' Each numbered key maps to one fixed fldid row with fldterminal
                                ' 0: keys 1 and 41 go to tblsettings2, key 12 to tblsettings3 and
                                ' the rest to tblsettings1. Keys without a case are ignored. Each
                                ' statement runs at once, so a failure part-way leaves the earlier
                                ' rows already changed.
                                Select Case lines2(0)
                                    Case 1 : lStatement = "update tblsettings2 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 141 & ";"
                                        DbC.Execute(lStatement)
                                    Case 2 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 188 & ";"
                                        DbC.Execute(lStatement)
                                    Case 3 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 124 & ";"
                                        DbC.Execute(lStatement)
                                    Case 4 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 181 & ";"
                                        DbC.Execute(lStatement)
                                    Case 5 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 187 & ";"
                                        DbC.Execute(lStatement)
                                    Case 6 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 189 & ";"
                                        DbC.Execute(lStatement)
                                    Case 7 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 10 & ";"
                                        DbC.Execute(lStatement)
                                    Case 8 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 11 & ";"
                                        DbC.Execute(lStatement)
                                    Case 9 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 12 & ";"
                                        DbC.Execute(lStatement)
                                    Case 10 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 17 & ";"
                                        DbC.Execute(lStatement)
                                    Case 11 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 142 & ";"
                                        DbC.Execute(lStatement)
                                    ' Key 12 is the only text value. Backslashes and single quotes
                                    ' are doubled so it stays inside the quoted literal, and it is
                                    ' stored through MySQL AES_ENCRYPT. REPLACE INTO creates the
                                    ' row if it is missing instead of requiring it to exist.
                                    Case 12 : lStatement = "replace into tblsettings3 (fldid,fldterminal,fldvalue)values(" & 110 & ",0,AES_ENCRYPT('" & Replace(Replace(lines2(1), "\", "\\"), "'", "''") & "','AES_KEY_PLACEHOLDER'));"
                                        DbC.Execute(lStatement)
                                    Case 13 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 18 & ";"
                                        DbC.Execute(lStatement)
                                    Case 14 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 177 & ";"
                                        DbC.Execute(lStatement)
                                    Case 15 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 28 & ";"
                                        DbC.Execute(lStatement)
                                    Case 16 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " WHERE fldterminal = 0 and fldid = " & 192 & ";"
                                        DbC.Execute(lStatement)
                                    Case 17 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " WHERE fldterminal = 0 and fldid = " & 2 & ";"
                                        DbC.Execute(lStatement)
                                    Case 18 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 193 & ";"
                                        DbC.Execute(lStatement)
                                    Case 19 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 195 & ";"
                                        DbC.Execute(lStatement)
                                    Case 20 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 196 & ";"
                                        DbC.Execute(lStatement)
                                    Case 21 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 4 & ";"
                                        DbC.Execute(lStatement)
                                    Case 22 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 197 & ";"
                                        DbC.Execute(lStatement)
                                    Case 23 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 199 & ";"
                                        DbC.Execute(lStatement)
                                    Case 24 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 200 & ";"
                                        DbC.Execute(lStatement)
                                    Case 25 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 201 & ";"
                                        DbC.Execute(lStatement)
                                    Case 26 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 190 & ";"
                                        DbC.Execute(lStatement)
                                    Case 27 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 208 & ";"
                                        DbC.Execute(lStatement)
                                    Case 28 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 214 & ";"
                                        DbC.Execute(lStatement)
                                    Case 29 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 221 & ";"
                                        DbC.Execute(lStatement)
                                    Case 30 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 224 & ";"
                                        DbC.Execute(lStatement)
                                    Case 31 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 231 & ";"
                                        DbC.Execute(lStatement)
                                    Case 32 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 232 & ";"
                                        DbC.Execute(lStatement)
                                    Case 33 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 234 & ";"
                                        DbC.Execute(lStatement)
                                    Case 34 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 235 & ";"
                                        DbC.Execute(lStatement)
                                    Case 35 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 238 & ";"
                                        DbC.Execute(lStatement)
                                    Case 36 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 239 & ";"
                                        DbC.Execute(lStatement)
                                    Case 37 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 240 & ";"
                                        DbC.Execute(lStatement)
                                    Case 38 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 244 & ";"
                                        DbC.Execute(lStatement)
                                    Case 39 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 257 & ";"
                                        DbC.Execute(lStatement)
                                    Case 40 : lStatement = "update tblsettings1 set fldvalue = " & lines2(1) & " where fldterminal = 0 and fldid = " & 258 & ";"
                                        DbC.Execute(lStatement)
                                    Case 41 : Dim li As Long = 0
                                        ' Int converts the numeric text and rounds it down, and
                                        ' the result is multiplied by 159 before storing; a value
                                        ' of "3" is written as 477.
                                        li = Int(lines2(1))
                                        li = li * 159
                                        lStatement = "update tblsettings2 set fldvalue = " & li & " where fldterminal = 0 and fldid = " & 241 & ";"
                                        DbC.Execute(lStatement)

                                End Select

                            Next
                            ' After the loop, fldid 109 in tblsettings3 gets today's date as
                            ' yyyy-MM-dd text; only then is the connection closed and the result
                            ' set to True.
                            DbC.Execute("update tblsettings3 set fldvalue = '" & Format(Now.Date, "yyyy-MM-dd") & "' where fldterminal = 0 and fldid = " & 109 & ";")
                            cMy.Close(DbC)
                            Licence = 1
                        Else
                            ' Shown only when lMessage is True; IIf picks the _TL text when _ML is
                            ' set and the inline Dutch text otherwise.
                            If lMessage Then MessageBox.Show(IIf(_ML, _TL(360), "Licentie voor het verkeerde dossier!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                        End If
                    Else
                        ' The unexpected first element of the reply is appended to the warning as
                        ' its error code.
                        If lMessage Then MessageBox.Show(IIf(_ML, _TL(361), "Fout op licentie check.") & vbLf & IIf(_ML, _TL(362), "foutcode") & " : " & lines(0), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                    End If
                End If

            Catch ex As Exception
                ' lStatement is passed along, so the log holds the last SQL built, or an empty
                ' string if the failure came before any; the function then still returns True.
                cMy.Errorhandler(ex.Message, ex.ToString, 1, lStatement, 0, False, False)
                Licence = 1
            End Try
        Else
            ' With the check switched off, no request or database write happens.
            Licence = 1
        End If
        Return Licence
    End Function


End Module
