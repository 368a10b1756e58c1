' Builds XML request strings for creating and updating key cards, sends them through
' CATCONNECTION.WRITE and checks the "error" element of the reply, and loads and saves the form's
' key list in the tblkeys table. LoadKeys sets customerid and fills lstKeys, and the other methods
' work from that state: updatekey reads the selected key and the card controls, and SaveKeys
' writes the list back by position. Both request builders add a masterkey element when ST1(254) is
' set and reservationid is nonzero, and a language element read over a short-lived connection.
' Button1 turns red on load and black after an update whose reply has no error.
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Partial Public Class frmCATkeys
    Inherits System.Windows.Forms.Form

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' An update is sent only when a key is selected. btOK is disabled first so it can't be clicked
    ''' again during the update. updatekey handles its own exceptions, so the form closes either
    ''' way.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        If Me.lstKeys.SelectedIndex > -1 Then
            Me.btOK.Enabled = False
            Me.updatekey()
        End If
        Me.Close()
    End Sub


    ''' <summary>
    ''' Updates without closing the form. EnableButtons(True) sits in Finally, so it runs even when
    ''' the update throws.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Me.EnableButtons(False)
            Me.updatekey()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            Me.EnableButtons(True)
        End Try
    End Sub

    ''' <summary>
    ''' Nothing is sent unless the card type dialog returns OK. On a reply with no error, the
    ''' returned card number goes to Addkey together with person, which defaults to 0. The dialog is
    ''' closed after both OK and Cancel.
    ''' </summary>
    Private Sub CreateCard(Optional ByVal person As Integer = 0)
        Try
            Dim fcc As New frmCATSelectCardType
            If fcc.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim cardtype As Integer = fcc.id
                Dim strMessage As String
                Dim strError As String
                Dim resp As String
                Dim cardnr As String
                '<MESSAGE><INSERT><card><cardtypeid>1</cardtypeid></card></INSERT></MESSAGE>
                strMessage = "<MESSAGE>"
                strMessage &= "<INSERT>"
                strMessage &= "<card>"
                strMessage &= "<cardtypeid>" & cardtype & "</cardtypeid>"
                strMessage &= "<begindate>" & Format(Me.resbegin, "dd-MM-yyyy") & "</begindate>"
                strMessage &= "<enddate>" & Format(Me.resend, "dd-MM-yyyy") & "</enddate>"
                ' The reservation is sent as masterkey only when setting 254 is on and a
                ' reservation id is known.
                If ST1(254) = True And Not Me.reservationid = 0 Then
                    strMessage &= "<masterkey>" & Me.reservationid & "</masterkey>"
                End If

                Dim con As ADODB.Connection
                ' The connection is used only to look up the customer's language and is closed
                ' before the request is sent.
                con = mysql.open("", "", "", "", True)
                Dim l As Languages = cm.CustomerLanguage(con, customerid)
                mysql.Close(con)

                ' Undefined is sent as NL, the same as Dutch. Any other Languages value adds no
                ' language element, because there is no Case Else.
                Select Case l
                    Case Languages.Dutch, Languages.Undefined
                        strMessage &= "<language>NL</language>"
                    Case Languages.English
                        strMessage &= "<language>EN</language>"
                    Case Languages.French
                        strMessage &= "<language>FR</language>"
                    Case Languages.German
                        strMessage &= "<language>DE</language>"
                End Select

                strMessage &= "</card>"
                strMessage &= "</INSERT>"
                strMessage &= "</MESSAGE>"
                resp = CATCONNECTION.WRITE(strMessage)
                strError = CATCONNECTION.GetXMLValue(resp, "error")
                ' An empty error value counts as success; only then is the card number read from
                ' the reply.
                If strError.Length = 0 Then
                    cardnr = CATCONNECTION.GetXMLValue(resp, "cardnr")
                    Me.Addkey(cardnr, person)
                Else
                    mysql.Errorhandler("cat communication error", strError)
                End If
            End If
            fcc.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


    ''' <summary>
    ''' When lCardid is 0, the id sent in the condition is the description of the selected lstKeys
    ''' item, so a selection is needed in that case. Every caller shown passes no argument.
    ''' </summary>
    Private Sub updatekey(Optional ByVal lCardid As Long = 0)
        Try
            Dim strMessage As String
            Dim resp As String
            Dim strError As String
            strMessage = "<MESSAGE>"
            strMessage &= "<UPDATE>"
            strMessage &= "<condition>"
            Dim lk As lstItem = lstKeys.SelectedItem
            If lCardid = 0 Then
                strMessage &= "<id>" & lk.GetDescription & "</id>"
            Else
                strMessage &= "<id>" & lCardid & "</id>"
            End If
            strMessage &= "</condition>"
            strMessage &= "<card>"

            ' The combo box holds descriptions, so the card type id is looked up from the selected
            ' text.
            strMessage &= "<cardtypeid>" & Me.GetCardIDFromDescription(Me.cbCardType.SelectedItem) & "</cardtypeid>"
            strMessage &= "<begindate>" & Format(Me.DateTimePicker1.Value, "dd-MM-yyyy") & "</begindate>"
            strMessage &= "<enddate>" & Format(Me.DateTimePicker3.Value, "dd-MM-yyyy") & "</enddate>"

            ' sAddonBegin is reused as scratch for the times and then for the true/false flags.
            ' Each value is appended before the variable is overwritten, so the order of these
            ' lines matters. A picker showing 14:30 is sent as "14:30".
            Dim sAddonBegin As String = Format(Me.DateTimePicker2.Value, "HH:mm")
            strMessage &= "<begintime>" & sAddonBegin & "</begintime>"
            sAddonBegin = Format(Me.DateTimePicker4.Value, "HH:mm")

            strMessage &= "<endtime>" & sAddonBegin & "</endtime>"

            If Me.chkBlocked.Checked Then sAddonBegin = "true" Else sAddonBegin = "false"

            strMessage &= "<blocked>" & sAddonBegin & "</blocked>"

            If Me.chkSuperkey.Checked Then sAddonBegin = "true" Else sAddonBegin = "false"

            strMessage &= "<superkey>" & sAddonBegin & "</superkey>"

            ' The description is free text, so it is escaped to keep the XML well formed; for
            ' example "A & B" becomes "A &amp; B".
            strMessage &= "<title>" & System.Security.SecurityElement.Escape(Me.txtDescription.Text) & "</title>"

            ' When setting 243 is on, the seven room slots are filled in order from
            ' lstselectedlocks.
            If ST1(243) Then
                ' idx starts at -1 so the first GetLock call returns item 0, and passing it ByRef
                ' advances it with each call. With three selected locks, room1 to room3 get their
                ' ids and room4 to room7 get 0.
                Dim idx As Integer = -1
                strMessage &= "<room1>" & GetLock(idx) & "</room1>"
                strMessage &= "<room2>" & GetLock(idx) & "</room2>"
                strMessage &= "<room3>" & GetLock(idx) & "</room3>"
                strMessage &= "<room4>" & GetLock(idx) & "</room4>"
                strMessage &= "<room5>" & GetLock(idx) & "</room5>"
                strMessage &= "<room6>" & GetLock(idx) & "</room6>"
                strMessage &= "<room7>" & GetLock(idx) & "</room7>"
                ' Each slot group gets the same begin and end values, formatted as "dd-MM-yyyy
                ' HH:mm" from the date picker and the time picker.
                strMessage &= "<begindatetime1_4>" & Format(Me.DateTimePicker1.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker2.Value, "HH:mm") & "</begindatetime1_4>"
                strMessage &= "<enddatetime1_4>" & Format(Me.DateTimePicker3.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker4.Value, "HH:mm") & "</enddatetime1_4>"

                strMessage &= "<begindatetime5>" & Format(Me.DateTimePicker1.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker2.Value, "HH:mm") & "</begindatetime5>"
                strMessage &= "<enddatetime5>" & Format(Me.DateTimePicker3.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker4.Value, "HH:mm") & "</enddatetime5>"

                strMessage &= "<begindatetime6>" & Format(Me.DateTimePicker1.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker2.Value, "HH:mm") & "</begindatetime6>"
                strMessage &= "<enddatetime6>" & Format(Me.DateTimePicker3.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker4.Value, "HH:mm") & "</enddatetime6>"

                strMessage &= "<begindatetime7>" & Format(Me.DateTimePicker1.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker2.Value, "HH:mm") & "</begindatetime7>"
                strMessage &= "<enddatetime7>" & Format(Me.DateTimePicker3.Value, "dd-MM-yyyy") & " " & Format(Me.DateTimePicker4.Value, "HH:mm") & "</enddatetime7>"

                If Me.chkLostcounter.Checked Then
                    strMessage &= "<override>true</override>"
                Else
                    strMessage &= "<override>false</override>"
                End If

                ' overridevalue is sent whether or not chkLostcounter is checked; only the
                ' override flag follows the checkbox.
                strMessage &= "<overridevalue>" & Me.udLostcounter.Value & "</overridevalue>"

            End If

            If ST1(254) = True And reservationid <> 0 Then
                strMessage &= "<masterkey>" & reservationid & "</masterkey>"
            End If

            Dim con As ADODB.Connection
            con = mysql.open("", "", "", "", True)
            Dim l As Languages
            ' Finally closes the connection even if the language lookup throws.
            Try
                l = cm.CustomerLanguage(con, customerid)
            Finally
                mysql.Close(con)
            End Try

            Select Case l
                Case Languages.Dutch, Languages.Undefined
                    strMessage &= "<language>NL</language>"
                Case Languages.English
                    strMessage &= "<language>EN</language>"
                Case Languages.French
                    strMessage &= "<language>FR</language>"
                Case Languages.German
                    strMessage &= "<language>DE</language>"
            End Select

            strMessage &= "</card>"
            strMessage &= "</UPDATE>"
            strMessage &= "</MESSAGE>"


            resp = CATCONNECTION.WRITE(strMessage)
            strError = CATCONNECTION.GetXMLValue(resp, "error")
            If strError.Length > 0 Then
                mysql.Errorhandler("cat communication error", strError)
            Else
                ' Button1 was set red in LoadKeys; black marks an update that came back without an
                ' error.
                Me.Button1.ForeColor = Color.Black
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub


    ''' <summary>
    ''' Returns the id of the lstselectedlocks item after lLastlock and advances lLastlock to it.
    ''' Once the list is exhausted, it returns 0 and leaves lLastlock unchanged, so later calls keep
    ''' returning 0.
    ''' </summary>
    Private Function GetLock(ByRef lLastlock As Integer) As Integer
        Try
            GetLock = 0
            If lLastlock < Me.lstselectedlocks.Items.Count - 1 Then
                lLastlock += 1
                Dim l As lstItem = Me.lstselectedlocks.Items(lLastlock)
                GetLock = l.GetID
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''' <summary>
    ''' For each non-empty key, all rows with that key value are deleted, whichever customer they
    ''' belong to. The customer's own rows are then deleted, and the current list is written back in
    ''' one REPLACE. An item's list position becomes fldindex, and empty items are skipped but still
    ''' count, so items "A", "", "B" are stored with indexes 0 and 2.
    ''' </summary>
    Private Sub SaveKeys()
        Dim con As ADODB.Connection = Nothing
        Try
            Dim sAddSql As String = ""
            Dim strSQL As String = ""
            con = mysql.open("", "", "", "", True)
            For i As Integer = 0 To lstKeys.Items.Count - 1
                Dim l As lstItem = lstKeys.Items(i)
                Dim strDescr As String = l.GetDescription
                If strDescr.Length > 0 Then
                    If sAddSql.Length > 0 Then
                        sAddSql &= ","
                    End If
                    ' Value tuples are built only for a positive customerid. Backslashes are
                    ' doubled before quotes are escaped, so the backslash added for a quote isn't
                    ' doubled again: O'Neil\ becomes O\'Neil\\.
                    If customerid > 0 Then
                        sAddSql &= "(" & customerid & "," & i & ",'" & strDescr.Replace("\", "\\").Replace("'", "\'") & "'," & l.GetID & ")"
                    End If
                    strSQL = "delete from tblkeys where fldkey = '" & strDescr.Replace("\", "\\").Replace("'", "\'") & "';"
                    con.Execute(strSQL)
                    mysql.addErrTransaction(con, "DELETE KEY => frmCATkeys.savekeys", strSQL)
                End If
            Next
            If customerid <> 0 Then
                ' Removes rows for keys that were taken out of the list; the REPLACE below
                ' re-inserts the ones still present.
                strSQL = "DELETE FROM tblkeys WHERE fldcustomerid = " & customerid & ";"
                con.Execute(strSQL)
                mysql.addErrTransaction(con, "DELETE KEY => frmCATkeys.savekeys", strSQL)
            End If
            If sAddSql.Length > 0 Then
                'If an existing key has been updated the REPLACE will insert a new row in tblkeys. So the key has to be deleted first.
                sAddSql = "REPLACE INTO tblkeys (fldcustomerid,fldindex,fldkey,fldcustomerindex)VALUES" & sAddSql & ";"
                con.Execute(sAddSql)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' con stays Nothing if opening failed, so Close is called only for a connection that
            ' was opened.
            If con IsNot Nothing Then mysql.Close(con)
        End Try
    End Sub


    ''' <summary>
    ''' A customer id greater than 0 loads that customer's keys in fldindex order, while 0 or less
    ''' loads every key sorted by fldkey and switches the form to all-keys mode. lstKeys is not
    ''' cleared here, so items are appended to whatever the list already holds.
    ''' </summary>
    Public Sub LoadKeys(ByVal lcustomer As Long)
        Dim con As ADODB.Connection = Nothing
        Try
            customerid = lcustomer
            con = mysql.open("", "", "", "", True)
            If lcustomer > 0 Then
                ' trim removes the space left between the names when fldfirstname1 is empty.
                Dim strSQL As String = " SELECT trim(concat(fldname,' ',fldfirstname1)) FROM tblcustomercontacts where fldcustomerid = " & Me.customerid & " AND fldindex = 0;"
                Dim rscontact As New ADODB.Recordset
                rscontact.Open(strSQL, con)
                If Not rscontact.EOF Then
                    ' The caption uses translated text _TL(1988) when _ML is set, and fixed Dutch
                    ' text otherwise.
                    Me.Text = IIf(_ML = True, _TL(1988), "Sleutels/kaarten :") & " " & rscontact.Fields(0).Value
                End If
                rscontact.Close()
                strSQL = "SELECT * from tblkeys where fldcustomerid = " & Me.customerid & " ORDER BY fldindex; "
                rscontact = New ADODB.Recordset
                rscontact.Open(strSQL, con)
                While Not rscontact.EOF
                    ' Each item carries fldcustomerindex as its id and fldkey as its description,
                    ' the same roles SaveKeys reads back through GetID and GetDescription.
                    Dim i As New lstItem(rscontact.Fields("fldcustomerindex").Value, rscontact.Fields("fldkey").Value)
                    Me.lstKeys.Items.Add(i)
                    rscontact.MoveNext()
                End While
                rscontact.Close()

                'Get customer IDs for current customer
                getPersons(con, customerid)

            Else
                Me.Text = "Alle sleutels/kaarten"
                Me.blnAllKeys = True
                Dim strSQL As String = "SELECT * from tblkeys ORDER BY fldkey;"
                Dim rscontact As New ADODB.Recordset
                rscontact = New ADODB.Recordset
                rscontact.Open(strSQL, con)
                While Not rscontact.EOF
                    Dim i As New lstItem(rscontact.Fields("fldcustomerindex").Value, rscontact.Fields("fldkey").Value)
                    Me.lstKeys.Items.Add(i)
                    rscontact.MoveNext()
                End While
                rscontact.Close()
                Me.btSetDates.Visible = False
                Me.Label7.Visible = True
                Me.lblcustomer.Visible = True
                Me.btDelete.Enabled = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' Closing the connection also closes any recordset still open on it.
            If con IsNot Nothing Then mysql.Close(con)
            ' Set in Finally, so Button1 also turns red after a failed load.
            Me.Button1.ForeColor = Color.Red
        End Try
    End Sub

End Class
