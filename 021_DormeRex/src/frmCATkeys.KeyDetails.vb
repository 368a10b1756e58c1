' Shows and edits the details of the card key picked in lstKeys. AskForKey sends an XML SELECT for
' that key through CATCONNECTION and copies the reply into the date pickers, checkboxes,
' description, lock lists and lost counter. It also looks up the key's customer and persons in the
' database. Button1 acts as a dirty flag: the change handlers turn it red, and a successful load
' turns it black. Load fills the card types and the list of locks that are not yet selected from
' the ST3 settings. Closing the form copies customer keys into a backup table.
Imports JalveRix.clGlobal

Partial Class frmCATkeys
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lstKeys stays disabled while the details load, so the selection cannot change halfway
    ''' through. The Finally block enables it again even if an exception occurs.
    ''' </summary>
    Private Sub AskForKey()
        Try
            lstKeys.Enabled = False
            ' Clearing the selected locks first makes LoadNotselectedLocks list every configured
            ' lock again. That way locks chosen for the previously shown key do not carry over.
            lstselectedlocks.Items.Clear()
            LoadNotselectedLocks()
            Dim Sql As String = ""
            If lstKeys.SelectedIndex >= 0 Then
                Dim Regel As JalveRix.clsLibrary.lstItem = Nothing
                Regel = lstKeys.SelectedItem
                Dim cc As New JalveRix.clCommon
                Dim xcnn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim cust As Long = cc.GetCustomerFromKey(xcnn, Regel.GetDescription)
                lblcustomer.Text = cc.GetCustomerName(xcnn, cust)
                getPersons(xcnn, cust, Regel.GetID)
                mysql.Close(xcnn)
                ' The key's description is used as both id and card. For example, "1234" gives
                ' <MESSAGE><SELECT><condition><id>1234</id></condition><card>1234</card></SELECT></MESSAGE>.
                Sql = "<MESSAGE><SELECT><condition><id>" & Regel.GetDescription & "</id></condition><card>" & Regel.GetDescription & "</card></SELECT></MESSAGE>"
                Dim xx As String = CATCONNECTION.WRITE(Sql)
                ' An empty reply leaves the controls unchanged and logs nothing. A numeric
                ' cardtypeid is taken as the sign of a valid answer; otherwise the request and the
                ' extracted cardtypeid are logged.
                If xx.Length > 0 Then
                    Dim qq As String = Nothing
                    qq = CATCONNECTION.GetXMLValue(xx, "cardtypeid")
                    If IsNumeric(qq) Then
                        Dim cardtype As Integer = qq
                        ' The card type is selected by its text, so the combo must already hold
                        ' the exact description that getCardDescriptionFromID returns.
                        cbCardType.SelectedItem = getCardDescriptionFromID(cardtype)
                        DateTimePicker1.Value = CATCONNECTION.GetXMLValue(xx, "begindate")
                        DateTimePicker3.Value = CATCONNECTION.GetXMLValue(xx, "enddate")
                        Dim vv As String = CATCONNECTION.GetXMLValue(xx, "begintime")
                        ' The reply carries only a time here, so it is joined to today's date
                        ' before being converted to the picker's value. For example, "08:30"
                        ' becomes today's date followed by " 08:30".
                        DateTimePicker2.Value = Now.Date & " " & vv
                        vv = CATCONNECTION.GetXMLValue(xx, "endtime")
                        DateTimePicker4.Value = Now.Date & " " & vv

                        vv = CATCONNECTION.GetXMLValue(xx, "blocked")
                        ' Only the exact text "false" clears the box. Any other value, including
                        ' an empty string or "False", checks it. The same rule applies to
                        ' fixedkey, superkey and override.
                        If vv = "false" Then
                            chkBlocked.Checked = False
                        Else
                            chkBlocked.Checked = True
                        End If

                        vv = CATCONNECTION.GetXMLValue(xx, "fixedkey")
                        If vv = "false" Then
                            chkFixed.Checked = False
                        Else
                            chkFixed.Checked = True
                        End If

                        vv = CATCONNECTION.GetXMLValue(xx, "superkey")
                        If vv = "false" Then
                            chkSuperkey.Checked = False
                        Else
                            chkSuperkey.Checked = True
                        End If

                        vv = CATCONNECTION.GetXMLValue(xx, "locationid")

                        ' The location id is shown as raw text, without any lookup.
                        lbllocation.Text = vv


                        vv = CATCONNECTION.GetXMLValue(xx, "title")
                        ' The title is HTML-decoded because the reply holds it entity-escaped; for
                        ' example, "&amp;" becomes "&".
                        txtDescription.Text = System.Net.WebUtility.HtmlDecode(vv)
                        ' Rooms and the lost counter are read only when ST1(243) is set. This is
                        ' the same flag that makes grCATLocks visible in Load.
                        If ST1(243) Then
                            vv = CATCONNECTION.GetXMLValue(xx, "room1")
                            ' Rooms with the value "0" or an empty value are skipped. A
                            ' non-numeric room makes Int throw, and the Catch then skips every
                            ' field after it.
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room2")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room3")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room4")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room5")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room6")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "room7")
                            If vv <> "0" And vv.Length > 0 Then SelectLock(Int(vv))
                            vv = CATCONNECTION.GetXMLValue(xx, "override")
                            If vv = "false" Then
                                chkLostcounter.Checked = False
                            Else
                                chkLostcounter.Checked = True
                            End If
                            vv = CATCONNECTION.GetXMLValue(xx, "overridevalue")
                            ' The override value is applied only when it is numeric. A number
                            ' outside the range of udLostcounter makes the Value setter throw.
                            If IsNumeric(vv) Then
                                udLostcounter.Value = CInt(vv)
                            End If
                        End If
                        ' Setting the controls above fires the change handlers, which turn Button1
                        ' red. Turning it black here, last, marks the form as matching the server.
                        Button1.ForeColor = Color.Black
                    Else
                        mysql.Errorhandler("CAT communication error", "QUESTION : " & Sql & vbCrLf & "ANSWER : " & qq, False, "ApdateAmount", 0, False, False)
                    End If
                End If

            Else
                MsgBox("connection error with CAT server", MsgBoxStyle.Critical, "Waarschuwing")
                mysql.Errorhandler("CAT communication error", "QUESTION : " & Sql & vbCrLf & "ANSWER : unknown", False, "ApdateAmount", 0, False, False)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        Finally
            lstKeys.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Every edit handler below marks unsaved changes by turning Button1 red. They also fire during
    ''' AskForKey's own filling of the controls.
    ''' </summary>
    Private Sub txtDescription_TextChanged(sender As Object, e As EventArgs) Handles txtDescription.TextChanged
        Button1.ForeColor = Color.Red
    End Sub

    Private Sub DateTimePicker1_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker1.ValueChanged
        Button1.ForeColor = Color.Red
    End Sub
    Private Sub DateTimePicker2_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker2.ValueChanged
        Button1.ForeColor = Color.Red
    End Sub

    Private Sub DateTimePicker3_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker3.ValueChanged
        Button1.ForeColor = Color.Red
    End Sub

    Private Sub DateTimePicker4_ValueChanged(sender As Object, e As EventArgs) Handles DateTimePicker4.ValueChanged
        Button1.ForeColor = Color.Red
    End Sub

    Private Sub chkFixed_CheckedChanged(sender As Object, e As EventArgs) Handles chkFixed.CheckedChanged
        Button1.ForeColor = Color.Red
    End Sub
    Private Sub chkBlocked_CheckedChanged(sender As Object, e As EventArgs) Handles chkBlocked.CheckedChanged
        Button1.ForeColor = Color.Red
    End Sub


    Private Sub chkSuperkey_CheckedChanged(sender As Object, e As EventArgs) Handles chkSuperkey.CheckedChanged
        Button1.ForeColor = Color.Red
    End Sub

    Private Sub txtAmount_TextChanged(sender As Object, e As EventArgs) Handles txtAmount.TextChanged
        Button1.ForeColor = Color.Red
    End Sub
    Private Sub frmCATkeys_Activated(sender As Object, e As EventArgs) Handles Me.Activated

        ' Activated runs each time the form gains focus. This only ever shows btSetDates and never
        ' hides it again.
        If reservationid > 0 Then
            btSetDates.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Called without an argument, this disables all the listed action buttons; passing True
    ''' enables them.
    ''' </summary>
    Private Sub EnableButtons(Optional ByVal lValue As Boolean = False)

        btAdd.Enabled = lValue
        btConnectkey.Enabled = lValue
        btDelete.Enabled = lValue
        btSetDates.Enabled = lValue
        Button1.Enabled = lValue
        btUpdateAndWrite.Enabled = lValue
        btSendCardToPrinter.Enabled = lValue
        Button4.Enabled = lValue
        btAmount.Enabled = lValue
        Button2.Enabled = lValue
        Button3.Enabled = lValue
        Button4.Enabled = lValue
        btPoints2.Enabled = lValue
        btPoints3.Enabled = lValue
        btAddTimePoints.Enabled = lValue

    End Sub

    Private Sub frmCATkeys_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Dim xcnnx As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' REPLACE copies every customer/key pair with a nonzero customer. A row that matches
            ' an existing row on a unique key replaces that row instead of being added again.
            Dim sqlx As String = "replace delayed into tblbckkeys (fldcustomerid,fldkey) select fldcustomerid,fldkey from tblkeys where fldcustomerid <> 0;"
            xcnnx.Execute(sqlx)
            mysql.Close(xcnnx)
        Catch ex As Exception
            ' A failure only shows a message; the form still closes.
            MsgBox("error backup customernumbers")
        End Try

    End Sub

    Private Sub frmCATkeys_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The lock group is shown or hidden by the same ST1(243) flag that AskForKey checks
            ' before reading rooms.
            grCATLocks.Visible = ST1(243)
            If ST3(134).Length > 0 Then

                ' Card types are separated by ";" and their fields by "|", and only the first
                ' field is shown. For example, "Guest|1;Staff|2" adds Guest and Staff. Empty
                ' entries, such as one after a trailing ";", are skipped.
                Dim Lines1 As String() = Split(ST3(134), ";")
                For Each itm As String In Lines1
                    If itm.Length > 0 Then

                        Dim carddata As String() = Split(itm, "|")
                        cbCardType.Items.Add(carddata(0))


                    End If
                Next
                If ST1(241) Then
                    Label4.Visible = True
                    txtAmount.Visible = True
                End If
                LoadNotselectedLocks()
                ' The printer button is shown only when ST3(138) has a value.
                If ST3(138).Length > 0 Then

                    btSendCardToPrinter.Visible = True

                Else

                    btSendCardToPrinter.Visible = False
                End If
            Else
                ' Without any card types the form cannot be used, so it warns and then closes.
                MsgBox("Geen kaarttypes gedefinieerd", MsgBoxStyle.Critical, "Waarschuwing")
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close)) ' Mono's MDI breaks on a Close inside Load
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Private Sub LoadNotselectedLocks()
        Try
            lstLocks.Items.Clear()
            ' Locks are stored with the separators the other way round from card types: entries
            ' are split on "|" and fields on ";", as id;description;third field. For example,
            ' "5;Room 5;a|6;Room 6;b" lists two locks.
            If ST3(136).Length > 2 Then

                Dim sa As String() = Split(ST3(136), "|")
                For Each mystring As String In sa
                    ' An entry with fewer than three fields throws when the item is built. The
                    ' Catch then stops the list at that point.
                    Dim carddata As String() = Split(mystring, ";")
                    ' The flag becomes True when the lock's id is already in lstselectedlocks.
                    ' Only locks without a match are offered in lstLocks.
                    Dim notexists As Boolean = False
                    For Each item As JalveRix.clsLibrary.lstItem In lstselectedlocks.Items
                        If item.GetID = carddata(0) Then
                            notexists = True
                            Exit For
                        End If
                    Next
                    If Not notexists Then
                        lstLocks.Items.Add(New JalveRix.clsLibrary.lstItem(carddata(0), carddata(1), carddata(2), 0))

                    End If

                Next


            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub


    Private Sub btSetDates_Click(sender As Object, e As EventArgs) Handles btSetDates.Click
        Try
            ' This copies the reservation's begin and end into the start and end date pickers
            ' only, leaving the time pickers as they are. It does nothing when no key is selected.
            If lstKeys.SelectedIndex > -1 Then
                DateTimePicker1.Value = resbegin
                DateTimePicker3.Value = resend
                Button1.ForeColor = Color.Red
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub cbCardType_DropDown(sender As Object, e As EventArgs) Handles cbCardType.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub
    Private Sub cbCardType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbCardType.SelectedIndexChanged
        Button1.ForeColor = Color.Red
    End Sub

End Class
