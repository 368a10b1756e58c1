' Manages the card/key list of one customer on this form. Adding builds an XML INSERT message for
' each person picked in a dialog and sends it through CATCONNECTION.WRITE. Each card number that
' comes back is stored in lstKeys by Addkey, which then calls SaveKeys, and is printed by
' PrintCards with a PRINT message. Card type IDs are looked up in the semicolon-separated
' "description|id" list held in ST3(134). Every handler reports exceptions through
' mysql.Errorhandler, and the click handlers turn the buttons off with EnableButtons(False) and
' back on in Finally.
Imports ADODB
Imports JalveRix
Imports JalveRix.clsLibrary
Partial Public Class frmCATkeys
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Picks persons with frmCATSelectPersons and then creates one card per selected person. Which
    ''' of two paths it takes depends on ST1(256).
    ''' </summary>
    Private Sub btAdd_Click(sender As System.Object, e As System.EventArgs) Handles btAdd.Click
        Try
            EnableButtons(False)
            Dim dbconn As ADODB.Connection
            ' This branch composes and sends the INSERT messages itself. The Else branch hands
            ' each person to CreateCard instead.
            If ST1(256) Then
                Dim dlg As New frmCATSelectPersons
                dlg.setPersons(customerid)
                dlg.ShowDialog()
                Dim i As Integer
                Dim s As String
                Dim cardtype As Integer

                If dlg.Persons.Count > 0 Then
                    For i = 0 To dlg.Persons.Count - 1
                        cardtype = 0
                        ' Person index 0 gets the card type described by ST3(139). Every other
                        ' person gets the type described by ST3(140). An unknown description
                        ' resolves to type 0.
                        If dlg.Persons(i) = 0 Then
                            cardtype = GetCardIDFromDescription(ST3(139))
                        Else
                            cardtype = GetCardIDFromDescription(ST3(140))
                        End If

                        s = ""
                        s += "<MESSAGE>"
                        s += "<INSERT>"
                        s += "<card>"
                        s += "<cardtypeid>" & cardtype & "</cardtypeid>"
                        s += "<begindate>" & Format(resbegin, "dd-MM-yyyy") & "</begindate>"
                        s += "<enddate>" & Format(resend, "dd-MM-yyyy") & "</enddate>"
                        s += "<begintime>12:00</begintime>"
                        ' The end time depends on the current month, not on the reservation dates.
                        ' Cards written in July or August end at 00:00; in any other month they
                        ' end at 23:59.
                        If (Now.Month = 7 Or Now.Month = 8) Then
                            s += "<endtime>00:00</endtime>"
                        Else
                            s += "<endtime>23:59</endtime>"
                        End If
                        ' The masterkey element is added only when ST1(254) is set and a
                        ' reservation is known (reservationid is not 0).
                        If ST1(254) And reservationid <> 0 Then s += "<masterkey>" & reservationid & "</masterkey>"
                        s += "<credits>"

                        s += "<credit><id>2</id><amount>" & ST2(224) & "</amount></credit>"
                        ' The day count includes both ends. For example, resbegin on the 1st and
                        ' resend on the 3rd gives 3 days, so credit 3 is 3 × ST2(225). If ST2(225)
                        ' were 25000 that would be 75000, which is capped to 64000.
                        Dim days As Integer = DateDiff(DateInterval.Day, resbegin, resend) + 1
                        Dim points As Integer = days * ST2(225)
                        If points > 64000 Then points = 64000
                        s += "<credit><id>3</id><amount>" & points & "</amount></credit>"
                        s += "</credits>"

                        ' A connection is opened and closed for each person only to read the
                        ' customer language. The same lookup is repeated on every loop pass.
                        dbconn = mysql.open
                        Dim lang As Languages = cm.CustomerLanguage(dbconn, customerid)
                        mysql.Close(dbconn)
                        ' Undefined falls back to NL. Any language not listed here adds no
                        ' language element to the message.
                        Select Case lang
                            Case Languages.Dutch, Languages.Undefined
                                s += "<language>NL</language>"
                            Case Languages.English
                                s += "<language>EN</language>"
                            Case Languages.French
                                s += "<language>FR</language>"
                            Case Languages.German
                                s += "<language>DE</language>"
                        End Select


                        s += "</card>"
                        s += "</INSERT>"
                        s += "</MESSAGE>"

                        Dim result As String = CATCONNECTION.WRITE(s)

                        ' An empty error value in the reply counts as success, and only then is
                        ' cardnr read. A non-numeric cardnr makes CLng throw, and the outer Catch
                        ' then ends the loop for the remaining persons.
                        Dim er As String = CATCONNECTION.GetXMLValue(result, "error")
                        If (er.Length = 0) Then
                            Dim cardnr As String = CATCONNECTION.GetXMLValue(result, "cardnr")
                            ' The card number is stored in the key list before printing, so the
                            ' key is kept even if printing fails.
                            Addkey(cardnr, dlg.Persons(i))

                            ' DoEvents lets the form process pending UI messages between the store
                            ' and print steps.
                            Application.DoEvents()
                            PrintCards(CLng(cardnr), dlg.Persons(i))
                            Application.DoEvents()
                        Else
                            ' A communication error is reported for this person only, and the loop
                            ' moves on to the next one.
                            mysql.Errorhandler("cat communication error", er, True)
                        End If
                    Next i
                End If

                dlg.Close()
                ' This message appears after the loop no matter how many cards were actually
                ' written.
                MsgBox("Kaart(en) geschreven!", MsgBoxStyle.Information, "Melding")
            Else
                Dim dlg As New frmCATSelectPersons
                dlg.setPersons(customerid)
                dlg.ShowDialog()
                Dim i As Integer
                If dlg.Persons.Count > 0 Then
                    For i = 0 To dlg.Persons.Count - 1
                        CreateCard(dlg.Persons(i))
                    Next i
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            EnableButtons(True)
        End Try
    End Sub

    ''' <summary>
    ''' Sends a PRINT message for one card: the printer name from ST3(138) and ten centred text
    ''' lines. The person's name and address come from cm.GetPersondata for customerindex.
    ''' </summary>
    Private Sub PrintCards(ByVal lCardid As Int64, Optional customerindex As Integer = 0)
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open
            Dim result As String = ""

            Dim s As String = ""
            s += "<MESSAGE>"
            s += "<PRINT>"
            s += "<condition>"
            ' The card number is used both as the condition id and as cardnr.
            s += "<id>" & lCardid & "</id>" 'klantenkaart
            s += "<cardnr>" & lCardid & "</cardnr>" 'klantenkaart
            s += "</condition>"
            s += "<variable>"
            s += "<printername>" & ST3(138) & "</printername>"
            s += "<line1>"
            s += "<center>true</center><bold>true</bold><height>14</height>"
            s += "<text>" & ST3(141) & "</text>"
            s += "</line1>"
            s += "<line2>"
            s += "<center>true</center><bold>false</bold><height>12</height>"
            s += "<text>ID = " & lCardid & "</text>"
            s += "</line2>"

            Dim name As String = ""
            Dim address As String = ""

            ' The Boolean result is ignored. The name and address lines print whatever the two
            ' variables hold afterwards, starting from empty strings.
            If (cm.GetPersondata(dbconn, customerid, customerindex, name, address)) Then
            End If
            s += "<line3>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            ' SecurityElement.Escape turns XML special characters such as & and < into entities,
            ' so a name cannot break the message structure.
            s += "<text>" & System.Security.SecurityElement.Escape(name) & "</text>"
            s += "</line3>"
            s += "<line4>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>" & System.Security.SecurityElement.Escape(address) & "</text>"
            s += "</line4>"
            s += "<line5>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            ' Str puts a leading space before a positive number, and Trim removes it. For example,
            ' customerid 1234 with index 2 prints "cID : 1234.2".
            s += "<text>cID : " & Trim(Str(customerid)) & "." & customerindex & "</text>"
            s += "</line5>"
            s += "<line6>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>* * * * * * * * * * * * * * * * * * * * * * * * * *</text>"
            s += "</line6>"
            s += "<line7>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>" & ST3(142) & "</text>"
            s += "</line7>"
            s += "<line8>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>" & ST3(143) & "</text>"
            s += "</line8>"
            s += "<line9>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>" & ST3(144) & "</text>"
            s += "</line9>"
            s += "<line10>"
            s += "<center>true</center><bold>false</bold><height>10</height>"
            s += "<text>" & ST3(145) & "</text>"
            s += "</line10>"


            s += "</variable>"
            s += "<card>"
            s += Trim(Str(lCardid))

            s += "</card>"
            s += "</PRINT>"
            s += "</MESSAGE>"

            ' The connection is only needed for the person lookup, so it is closed before the
            ' slower WRITE call.
            mysql.Close(dbconn)
            result = CATCONNECTION.WRITE(s)

            Dim er As String = CATCONNECTION.GetXMLValue(result, "error")
            If (er.Length = 0) Then

            Else
                mysql.Errorhandler("cat communication error", er, True)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Reverse lookup: finds the description whose id part equals lID, for example "B" for "4" in
    ''' "A|3;B|4;". Entries of one character or fewer are skipped, such as the empty text after a
    ''' trailing semicolon. An entry without "|" is reported, but the scan continues. If nothing
    ''' matches, the user and the error log are told and "" is returned.
    ''' </summary>
    Private Function getCardDescriptionFromID(ByVal lID As String) As String
        getCardDescriptionFromID = ""
        Try
            Dim types() As String = Split(ST3(134), ";")
            Dim i As Integer = 0
            Dim found As Boolean = False
            For Each s As String In types
                If s.Length > 1 Then
                    Dim ss() As String = Split(s, "|")
                    If ss.Length > 1 Then
                        If ss(1) = lID Then
                            getCardDescriptionFromID = ss(0)
                            found = True
                            Exit For
                        End If
                    Else
                        mysql.Errorhandler("Error in key definition", "ID = " & lID & vbLf & "defintion = " & s & vbLf & "All types : " & ST3(134), True)
                    End If
                End If
                i += 1
            Next
            If Not found Then
                MsgBox("Card type id " & lID & " werd niet gedefinieerd!")
                mysql.Errorhandler("Card type id " & lID & " werd niet gedefinieerd!", "", False)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Function

    ''' <summary>
    ''' Returns the id of the first entry whose description part matches, or 0 if none does. The id
    ''' part is read only after a match, so an entry without "|" only throws when its text equals
    ''' lDescription. In that case, or when CInt fails, the error is logged and the function returns
    ''' the default 0.
    ''' </summary>
    Private Function GetCardIDFromDescription(ByVal lDescription As String) As Integer
        Try
            Dim id As Integer = 0
            Dim types() As String = Split(ST3(134), ";")
            Dim i As Integer = 0
            For Each s As String In types
                Dim ss() As String = Split(s, "|")
                If ss(0) = lDescription Then
                    id = CInt(ss(1))
                    Exit For
                End If
                i += 1
            Next
            Return id
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Function

    ''' <summary>
    ''' Adds a card number to lstKeys unless an item with the same description is already there. A
    ''' new item stores the person index as its ID and the card number as its description.
    ''' Non-numeric input, including "", is refused with a warning. SaveKeys runs only when an item
    ''' was actually added.
    ''' </summary>
    Private Sub Addkey(ByVal result As String, Optional indexperson As Integer = 0)
        Try
            If Not IsNumeric(result) Then
                MsgBox("C A T kaart of sleutel moet numeriek zijn!", MsgBoxStyle.Critical, "WAARSCHUWING")
                Exit Sub
            End If
            If (result.Length > 0) Then
                Dim exist As Boolean = False
                For Each it As clsLibrary.lstItem In Me.lstKeys.Items
                    If it.GetDescription = result Then exist = True
                Next

                If Not exist Then
                    Dim itm As New clsLibrary.lstItem(indexperson, result, "", 0)
                    Me.lstKeys.Items.Add(itm)
                    SaveKeys()

                    Me.lstKeys.SelectedItem = result
                End If

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try


    End Sub

    ''' <summary>
    ''' Removes the selected entry after a Yes confirmation and saves the list. With no selection
    ''' nothing happens, but the buttons are still re-enabled in Finally.
    ''' </summary>
    Private Sub btDelete_Click(sender As System.Object, e As System.EventArgs) Handles btDelete.Click
        Try
            EnableButtons(False)
            If lstKeys.SelectedIndex >= 0 Then
                If MsgBox("Kaart/Sleutel verwijderen?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "Waarschuwing") = MsgBoxResult.Yes Then
                    lstKeys.Items.RemoveAt(lstKeys.SelectedIndex)
                    SaveKeys()
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            EnableButtons(True)
        End Try
    End Sub

    Private Sub lstKeys_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles lstKeys.SelectedIndexChanged
        Try
            ' The three value fields show "?" before AskForKey runs for the newly selected entry.
            If lstKeys.SelectedIndex > -1 Then
                txtAmount.Text = "?"
                txtPoints2.Text = "?"
                txtPoints3.Text = "?"
                AskForKey()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Copies the first lstLocks item whose ID equals lID into lstselectedlocks.
    ''' LoadNotselectedLocks runs even when no item matched.
    ''' </summary>
    Private Sub SelectLock(ByVal lID As Integer)
        Try
            For Each it As clsLibrary.lstItem In Me.lstLocks.Items
                If it.GetID = lID Then
                    Me.lstselectedlocks.Items.Add(it)
                    Exit For
                End If
            Next
            LoadNotselectedLocks()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Fills cbPerson with the customer's contacts in fldindex order. Each item's ID is fldindex
    ''' and its text is "first name + name". The entry whose fldindex equals lperson is selected;
    ''' with the default of -1, normally none is. The caller owns dbconn, which stays open.
    ''' personloading is true while the list fills and is reset in Finally, even after an error.
    ''' </summary>
    Private Sub getPersons(ByVal dbconn As Connection, ByVal lCustomerid As Int64, Optional ByVal lperson As Int32 = -1)
        Try
            Dim rs As Recordset
            Dim s As String
            Dim itm As clsLibrary.lstItem
            personloading = True
            cbPerson.Items.Clear()
            s = "select fldname,fldfirstname1,fldbirthdate,fldindex from tblcustomercontacts where fldcustomerid = " & lCustomerid & " order by fldindex;"
            rs = New Recordset
            rs.Open(s, dbconn)
            While Not rs.EOF
                itm = New clsLibrary.lstItem(rs.Fields("fldindex").Value, rs.Fields("fldfirstname1").Value & " " & rs.Fields("fldname").Value, "", 0)

                cbPerson.Items.Add(itm)
                If lperson = rs.Fields("fldindex").Value Then cbPerson.SelectedIndex = cbPerson.Items.Count - 1

                rs.MoveNext()

            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            personloading = False
        End Try

    End Sub


End Class
