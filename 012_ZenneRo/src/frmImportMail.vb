' Works through the mails stored in tblmails that are not yet handled, one at a time. Each mail's
' body is shown in a browser control, and the user can delete it, reply to it, mark it handled,
' link it to a customer, or turn it into a new customer or reservation form. MailList holds the
' IDs of the unhandled mails and cIndex points at the one shown, which LoadMessage loads into
' CurrentMail. Delete, mark-handled and customer-link remove the ID from the list and call
' GetFirst, which shows the first remaining mail or closes the form when the list is empty. The
' customer and reservation imports first call RunMail, which cuts labelled values out of the body
' using rules from tblmaildata; importcustomer then copies those values into a Customer control.
Imports JalveRix
Public Class frmImportMail
    Private mysql As New clMySQL
    ''' <summary>
    ''' IDs of the mails with fldhandled = 0, in ascending ID order. Entries are removed as mails
    ''' are deleted or linked, so positions shift down after each removal.
    ''' </summary>
    Private MailList As New List(Of Long)
    Private CurrentMail As MailHandling.Mail
    ''' <summary>
    ''' Position in MailList of CurrentMail. The navigation buttons and the RemoveAt calls rely on
    ''' it being between 0 and Count - 1.
    ''' </summary>
    Private cIndex As Integer
    ''' <summary>
    ''' Set to True by reply and import, and back to False whenever LoadMessage shows a new mail.
    ''' </summary>
    Private CurrentMailIsHandled As Boolean = False
    Private cm As New clCommon

    ''' <summary>
    ''' When multi-language mode is on, replaces the designer captions and tooltips with the
    ''' translated strings at fixed indexes; otherwise the designer texts stay as they are.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML = True Then
                Text = clGlobal._TL(1961)
                btDelete.ToolTipText = clGlobal._TL(1962)
                btPrint.ToolTipText = clGlobal._TL(1963)
                btPreview.ToolTipText = clGlobal._TL(1964)
                ToolStripLabel1.Text = clGlobal._TL(1965)
                mnbtFirst.ToolTipText = clGlobal._TL(1966)
                mnbtPrevious.ToolTipText = clGlobal._TL(1967)
                nmbtNext.ToolTipText = clGlobal._TL(1968)
                mnbtLast.ToolTipText = clGlobal._TL(1969)
                mnbtViewMail.ToolTipText = clGlobal._TL(1970)
                Button5.Text = clGlobal._TL(1971)
                Button2.Text = clGlobal._TL(1972)
                Button1.Text = clGlobal._TL(1973)
                Button4.Text = clGlobal._TL(1974)
                Button3.Text = clGlobal._TL(1975)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub frmImportMail_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Re-merges this form's toolbar into the main window each time the client size changes,
        ' passing the current WindowState so a maximise or restore is taken into account.
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub
    Private Sub frmImportMail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's buttons back out of the main form's toolstrip, so the main toolbar
        ' does not keep them after the form is gone.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmImportMail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If clGlobal.VIRTUAL = True Then
                ' The print preview button is hidden when the VIRTUAL flag is set.
                btPreview.Visible = False
            End If
            Translate()
            ' The reservation import button is shown or hidden by setting ST1(2).
            Button3.Visible = clGlobal.ST1(2)

            ' One connection serves the whole load sequence and is closed once the list is filled.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' New mail is fetched over POP3 only when setting ST1(188) is on and this computer's
            ' name differs from ST3(107). The download runs before LoadMessages, so freshly
            ' fetched mails are already in the list.
            If clGlobal.ST1(188) = True And My.Computer.Name <> clGlobal.ST3(107) Then
                Dim download As New JalveRix.MailHandling
                Dim ideel As Integer = download.DownloadPop3()

            End If
            LoadMessages(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the unhandled mail IDs with a forward-only, read-only cursor and appends them to
    ''' MailList. It then shows the count and loads the first mail. With no rows, no mail is loaded,
    ''' the count reads 0 and CurrentMail stays Nothing.
    ''' </summary>
    Private Sub LoadMessages(ByVal dbconn As ADODB.Connection)
        Try
            Dim rec As New ADODB.Recordset
            rec.Open(" SELECT fldmailid from tblmails where fldhandled = 0 ORDER BY fldmailid;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While rec.EOF = False
                MailList.Add(rec.Fields("fldmailid").Value)
                rec.MoveNext()
            Loop
            rec.Close()
            lblQTY.Text = MailList.Count
            If MailList.Count > 0 Then
                LoadMessage(0)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Loads the mail at lindex into CurrentMail. Most mails are displayed; a subject that marks a
    ''' customer link is handled automatically instead.
    ''' </summary>
    Private Sub LoadMessage(ByVal lindex As Integer)
        ' lIndex = pointer naar de Maillijst van de currentmail
        cIndex = lindex
        CurrentMail = New JalveRix.MailHandling.Mail(True, MailList.Item(cIndex))
        Dim lsubject As String = CurrentMail.GetSubject()
        ' StartsWith is case-sensitive here, so only lower-case prefixes take this branch.
        If lsubject.StartsWith("res") = True Or lsubject.StartsWith("cus") = True Then 'verwijs direct naar klant
            Dim NewCusID As String = 0
            Dim split() As String = lsubject.Split(";")
            ' For example, the subject "cus0042;Booking" gives split(0) = "cus0042", Substring(3)
            ' = "0042", and Val returns 42, so the mail is linked to customer 42.
            If split(0).StartsWith("cus") Then
                Dim field As String = split(0).Substring(3)
                NewCusID = Val(field)
            End If
            If NewCusID <> 0 Then
                'add info
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                ' Marks the mail handled by the current user with a timestamp and the customer
                ' taken from the subject.
                Dim ldetailstatement As String = " update tblmails set fldhandled = 1,fldhandledby = " & clGlobal.CurrentUser & ",fldhandleddatetime = now(),fldcustomerid = " & NewCusID & " where fldmailid = " & CurrentMail.GetID() & ";"
                dbconn.Execute(ldetailstatement)
                mysql.Close(dbconn)
                ' After the removal, GetFirst loads index 0. If that mail also carries a customer
                ' subject, it is linked in turn, so a run of such mails is cleared in one pass.
                MailList.RemoveAt(cIndex)
                lblQTY.Text = MailList.Count
                GetFirst()
            End If
        Else
            ' Displays the stored body file in the browser control.
            body.Navigate(CurrentMail.GetBodyFile)
            txtMessageID.Text = "ID : " & MailList.Item(cIndex)
            ' Resets Button5 and Button2, which the import and reply actions turn red.
            Button5.BackColor = Me.BackColor
            Button2.BackColor = Me.BackColor
            CurrentMailIsHandled = False
        End If


    End Sub

    ''' <summary>
    ''' Opens a reply form addressed to the sender, with subject "RE: " plus the original subject
    ''' and the body quoted below a separator line.
    ''' </summary>
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        If IsNothing(CurrentMail) Then Exit Sub
        Dim antwordmail As New ValdeNia.frmMail
        antwordmail.AllowAttachements = False
        antwordmail.txtTo.Text = CurrentMail.GetFrom
        antwordmail.txtSubject.Text = "RE: " & CurrentMail.GetSubject
        ' The quoted text is the rendered body text when the browser has a document, otherwise the
        ' plain-text part of the mail.
        antwordmail.txMail.Text = vbCrLf & vbCrLf & "-------------------------------------------------------------------" & vbLf & If(body.Document Is Nothing, CurrentMail.GetPlain, body.Document.Body.InnerText)
        ' The mail is marked handled only when the reply dialog returns OK. Its ID stays in
        ' MailList, so it remains on screen with Button2 turned red.
        If antwordmail.ShowDialog = Windows.Forms.DialogResult.OK Then
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim ldetailstatement As String = " update tblmails set fldhandled = 1,fldhandledby = " & clGlobal.CurrentUser & ",fldhandleddatetime = now() where fldmailid = " & CurrentMail.GetID() & ";"
            dbconn.Execute(ldetailstatement)
            mysql.Close(dbconn)
            Button2.BackColor = Color.Red
            CurrentMailIsHandled = True
        End If
    End Sub

    Private Sub mnbtFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtFirst.Click
        GetFirst()
    End Sub
    ''' <summary>
    ''' Always jumps to index 0 rather than to the neighbour of a removed mail. When the list is
    ''' empty, it clears the browser, count and ID label, hides the browser and closes the form.
    ''' </summary>
    Private Sub GetFirst()
        If MailList.Count > 0 Then
            LoadMessage(0)
            body.Visible = True
        Else
            body.DocumentText = ""
            lblQTY.Text = 0
            txtMessageID.Text = ""
            body.Visible = False
            ' Closed once the current event is done: an MDI child closed inside its Load fails
            ' under Mono on its way to the screen.
            BeginInvoke(New MethodInvoker(AddressOf Close))
        End If
    End Sub
    Private Sub mnbtPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrevious.Click
        ' Stops at the first mail; nothing happens at index 0.
        If cIndex > 0 Then
            LoadMessage(cIndex - 1)
        End If
    End Sub

    Private Sub nmbtNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles nmbtNext.Click
        ' Stops at the last mail, so cIndex never passes Count - 1.
        If cIndex < MailList.Count - 1 Then
            LoadMessage(cIndex + 1)
        End If
    End Sub

    Private Sub mnbtLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtLast.Click
        ' The guard keeps LoadMessage from being called with index -1 on an empty list.
        If MailList.Count > 0 Then
            LoadMessage(MailList.Count - 1)
        End If
    End Sub

    ''' <summary>
    ''' Asks for confirmation with No as the default button. It then removes the row from tblmails
    ''' entirely, rather than marking it handled.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Try
            If IsNothing(CurrentMail) = False Then
                If MessageBox.Show(IIf(clGlobal._ML = True, clGlobal._TL(1978), "E-mail verwijderen?"), IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Dim ldetailstatement As String = "delete from tblmails where fldmailid = " & CurrentMail.GetID() & ";"
                    dbconn.Execute(ldetailstatement)
                    mysql.Close(dbconn)
                    ' Removing by cIndex keeps MailList in step with the deleted row before
                    ' GetFirst reloads.
                    MailList.RemoveAt(cIndex)
                    lblQTY.Text = MailList.Count
                    GetFirst()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Lets the user pick a customer and links the current mail to that customer. A return of 0,
    ''' meaning no customer was chosen, leaves the mail untouched.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim CustomerID As Long = cm.GetCustomerID(255, "") 'gewoon generieke picture
        If CustomerID <> 0 Then
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ' Same update as the automatic link in LoadMessage, but with the customer chosen in
            ' the picker.
            Dim ldetailstatement As String = " update tblmails set fldhandled = 1,fldhandledby = " & clGlobal.CurrentUser & ",fldhandleddatetime = now(),fldcustomerid = " & CustomerID & " where fldmailid = " & CurrentMail.GetID() & ";"
            dbconn.Execute(ldetailstatement)
            mysql.Close(dbconn)
            MailList.RemoveAt(cIndex)
            lblQTY.Text = MailList.Count
            GetFirst()
        End If
    End Sub

    ''' <summary>
    ''' Opens the current mail in a separate message window as an MDI child of the main form,
    ''' identified by its received value and mail ID.
    ''' </summary>
    Private Sub mnbtViewMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtViewMail.Click
        If IsNothing(CurrentMail) = False Then
            Dim frmM As New frmMailMessage
            frmM.ShowMail(CurrentMail.GetReceived, CurrentMail.GetID)
            frmM.MdiParent = clGlobal.Mainform
            frmM.Show()
        End If
    End Sub
    ''' <summary>
    ''' Extracts labelled values from the mail body. For each row of tblmaildata, it finds
    ''' fldsearchdata in the body and takes the text up to the next stop sequence. The trimmed text
    ''' becomes a list item tagged with fldtypefield. Rules whose search text is missing, or that
    ''' have no stop sequence after it, add nothing.
    ''' </summary>
    Private Function RunMail(ByVal dbconn As ADODB.Connection) As List(Of clsLibrary.lstItem)
        Dim mailfields As New List(Of clsLibrary.lstItem)
        Try

            ' ST1(198) switches to the plain-text part instead of the rendered body text.
            ' Without a browser engine (Mono) the body has no document; the plain text is read then.
            Dim body As String = If(Me.body.Document Is Nothing, "", Me.body.Document.Body.InnerText)
            If clGlobal.ST1(198) = True Or Me.body.Document Is Nothing Then
                body = CurrentMail.GetPlain
            End If
            Dim recMailData As New ADODB.Recordset
            recMailData.Open(" SELECT * from tblmaildata;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            Do While recMailData.EOF = False
                ' The stop sequence is CR LF by default, LF when fldstopdata is 1, and CR when it
                ' is 2.
                Dim lstopdata As String = vbCrLf
                Dim lsearchdata As String = recMailData.Fields("fldsearchdata").Value
                If recMailData.Fields("fldstopdata").Value = 1 Then
                    lstopdata = vbLf
                ElseIf recMailData.Fields("fldstopdata").Value = 2 Then
                    lstopdata = vbCr
                End If
                Dim StartPos As Integer = -1
                ' InStr returns a 1-based position, or 0 when the text is not found.
                ' CompareMethod.Text makes the match case-insensitive.
                StartPos = InStr(body, lsearchdata, CompareMethod.Text)
                If StartPos > 0 Then
                    Dim Stoppos As Integer = 0
                    ' The stop search starts at the match itself, so the value ends at the first
                    ' line break after the label.
                    Stoppos = InStr(StartPos, body, lstopdata, CompareMethod.Text)
                    If Stoppos > 0 Then
                        ' Converts the 1-based InStr positions into the 0-based Substring
                        ' arguments. For example, with body "Name: Smith" followed by CR LF and
                        ' search "Name:", StartPos = 1 and Stoppos = 12, giving Substring(5, 6) =
                        ' " Smith", which trims to "Smith".
                        Dim LineData As String = Trim(body.Substring(StartPos + lsearchdata.Length - 1, Stoppos - StartPos - lsearchdata.Length))
                        mailfields.Add(New clsLibrary.lstItem(recMailData.Fields("fldtypefield").Value, LineData, "", 0))
                    End If
                End If
                recMailData.MoveNext()
            Loop
            recMailData.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' On an error, the items gathered before it are still returned.
        Return mailfields
    End Function

    ''' <summary>
    ''' Builds a new reservation form from the current mail. It finds or matches the customer, fills
    ''' in the customer details, dates, remark, object and guest counts, and then shows the form.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            Dim Mailfields As List(Of clsLibrary.lstItem) = RunMail(dbconn)
            ' Matching uses the values that importcustomer labels email, last name, first name,
            ' zip code, city, address and birth date.
            Dim lcustomerid As Long = cm.CheckExistingCustomer(cm.FindDescriptionInItems(Mailfields, 32), cm.FindDescriptionInItems(Mailfields, 21), cm.FindDescriptionInItems(Mailfields, 22), cm.FindDescriptionInItems(Mailfields, 26), cm.FindDescriptionInItems(Mailfields, 27), cm.FindDescriptionInItems(Mailfields, 23), cm.FindDescriptionInItems(Mailfields, 35), 0, 0)
            Dim memail As String = cm.FindDescriptionInItems(Mailfields, 32)
            ' When the mail has an email address, an exact match on any of the three email columns
            ' of an undeleted customer replaces the earlier result; the lowest customer ID wins.
            If memail.Length > 0 Then
                Dim lstatement As String = " SELECT fldcustomerid from tblcustomerids where flddeleted = 0 and (fldemail1 = ? OR fldemail2 = ? OR fldemail3 = ?) ORDER BY fldcustomerid;"
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = dbconn
                cmd.CommandText = lstatement
                ' One parameter is appended for each of the three ? placeholders, because ADO
                ' binds them by position.
                For lparam As Integer = 1 To 3
                    cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, memail.Length, memail))
                Next
                Dim rec As ADODB.Recordset = cmd.Execute()
                If rec.EOF = False Then
                    lcustomerid = rec.Fields("fldcustomerid").Value
                End If
                rec.Close()
            End If
            Dim newres As New frmReservation
            ' The existing customer is loaded first. importcustomer then overwrites only the
            ' fields for which the mail has a non-empty value.
            If lcustomerid > 0 Then newres.Customer1.LoadCustomer(dbconn, lcustomerid)
            ''''INVULLEN VAN DE KLANTGEGEVENS
            importcustomer(newres.Customer1, Mailfields)

            ''' VAN INVULLEN RESERVATIEGEGEVENS
            ''''vanaf datum

            Dim lFrom As String = cm.FindDescriptionInItems(Mailfields, 936)
            ' A full date in field 936 is used when it parses. Otherwise, three numeric parts are
            ' combined, and any non-numeric part leaves the form's default date.
            If IsDate(lFrom) Then
                newres.dtFrom.Value = CDate(lFrom)
            Else
                lFrom = cm.FindDescriptionInItems(Mailfields, 977)
                If IsNumeric(lFrom) Then
                    Dim vanmonth As Integer = CInt(lFrom)
                    lFrom = cm.FindDescriptionInItems(Mailfields, 978)
                    If IsNumeric(lFrom) Then
                        Dim vanday As Integer = CInt(lFrom)
                        lFrom = cm.FindDescriptionInItems(Mailfields, 979)
                        If IsNumeric(lFrom) Then
                            Dim vanyear As Integer = CInt(lFrom)
                            newres.dtFrom.Value = DateSerial(vanyear, vanday, vanmonth)
                        End If
                    End If
                End If
            End If
            ''''tot datum

            lFrom = cm.FindDescriptionInItems(Mailfields, 937)
            ' The end date follows the same pattern: field 937 first, then day, month and year
            ' from 980, 981 and 982.
            If IsDate(lFrom) Then
                newres.dtTill.Value = CDate(lFrom)
            Else
                lFrom = cm.FindDescriptionInItems(Mailfields, 980)
                If IsNumeric(lFrom) Then
                    Dim vanday = CInt(lFrom)
                    lFrom = cm.FindDescriptionInItems(Mailfields, 981)
                    If IsNumeric(lFrom) Then
                        Dim vanmonth As Integer = CInt(lFrom)
                        lFrom = cm.FindDescriptionInItems(Mailfields, 982)
                        If IsNumeric(lFrom) Then
                            Dim vanyear As Integer = CInt(lFrom)
                            newres.dtTill.Value = DateSerial(vanyear, vanmonth, vanday)
                        End If
                    End If
                End If
            End If

            ''''remark
            lFrom = cm.FindDescriptionInItems(Mailfields, 950)
            If lFrom.Length > 0 Then
                newres.txtRemark.Text = lFrom
            End If
            '''''''''''''''''''LOAD CHALET
            lFrom = cm.FindDescriptionInItems(Mailfields, 938)
            ' Looks up an undeleted object by its exact name. This must come after both dates are
            ' set, because the object is added only when CheckObjectFree reports it free between
            ' dtFrom and dtTill.
            If lFrom.Length > 0 Then
                Dim lid As Long = 0
                Dim lname As String = ""
                Dim lsection As Long
                Dim chaletstatement As String = " SELECT fldobjectid,fldobjectname,fldsection from tblobjects where fldobjectname = ? AND flddeleted = 0;"
                Dim cmdChalet As New ADODB.Command
                cmdChalet.ActiveConnection = dbconn
                cmdChalet.CommandText = chaletstatement
                cmdChalet.Parameters.Append(cmdChalet.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, lFrom.Length, lFrom))
                Dim rec As ADODB.Recordset = cmdChalet.Execute()
                If rec.EOF = False Then
                    lid = rec.Fields("fldobjectid").Value
                    lname = rec.Fields("fldobjectname").Value
                    lsection = rec.Fields("fldsection").Value
                End If
                rec.Close()
                If lid > 0 Then
                    If cm.CheckObjectFree(dbconn, lid, newres.dtFrom.Value, newres.dtTill.Value, 0) = True Then
                        newres.lstObjects.Items.Add(New clsLibrary.clReservationObjects(lid, lsection, lname, 0))
                    End If
                End If
            End If

            '''''adult
            lFrom = cm.FindDescriptionInItems(Mailfields, 805)
            ' A count outside the up-down control's Minimum to Maximum range makes the Value
            ' setter throw. The catch below then closes the connection and the form is never
            ' shown.
            If IsNumeric(lFrom) Then
                newres.nupAdult.Value = CInt(lFrom)
            End If
            '''''child1
            lFrom = cm.FindDescriptionInItems(Mailfields, 279)
            If IsNumeric(lFrom) Then
                newres.nupChild1.Value = CInt(lFrom)
            End If
            ''' mail handling
            newres.cMailid = CurrentMail.GetID()
            newres.Mailfields = Mailfields
            newres.MdiParent = clGlobal.MainForm
            newres.Show()

            ' Flags the mail as being worked on without removing it from MailList.
            Button5.BackColor = Color.Red
            CurrentMailIsHandled = True
            mysql.Close(dbconn)
        Catch ex As Exception
            ' Closes the connection only if it is still open, since the success path may already
            ' have closed it before the failure.
            If dbconn IsNot Nothing AndAlso dbconn.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub
    ''' <summary>
    ''' Same customer matching as the reservation import, but it opens a customer form instead.
    ''' </summary>
    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            Dim Mailfields As List(Of clsLibrary.lstItem) = RunMail(dbconn)
            Dim lcustomerid As Long = cm.CheckExistingCustomer(cm.FindDescriptionInItems(Mailfields, 32), cm.FindDescriptionInItems(Mailfields, 21), cm.FindDescriptionInItems(Mailfields, 22), cm.FindDescriptionInItems(Mailfields, 26), cm.FindDescriptionInItems(Mailfields, 27), cm.FindDescriptionInItems(Mailfields, 23), cm.FindDescriptionInItems(Mailfields, 35), 0, 0)
            Dim newCus As New frmCustomer()
            If lcustomerid > 0 Then newCus.LoadCustomer(dbconn, lcustomerid)
            ' The connection is closed right after the customer is loaded, because importcustomer
            ' does no database work here.
            mysql.Close(dbconn)
            ''''INVULLEN VAN DE KLANTGEGEVENS
            importcustomer(newCus.Customer1, Mailfields)
            newCus.cMailID = CurrentMail.GetID()
            Button5.BackColor = Color.Red
            CurrentMailIsHandled = True
            newCus.MdiParent = clGlobal.MainForm
            newCus.Show()
        Catch ex As Exception
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the extracted fields into the customer control while blnLoading is set. Text fields
    ''' have literal "=20" sequences removed and pass through CharTranslation. An empty value leaves
    ''' the existing field unchanged.
    ''' </summary>
    Private Sub importcustomer(ByVal Cus As Customer, ByVal Fields As List(Of clsLibrary.lstItem))
        Try
            Cus.blnLoading = True
            Dim mfield As String = ""
            '''' EMAIL
            mfield = cm.FindDescriptionInItems(Fields, 32)
            If mfield.Length > 0 Then Cus.txtemail1.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' LASTNAME
            mfield = cm.FindDescriptionInItems(Fields, 21)
            If mfield.Length > 0 Then Cus.txtname.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' FIRSTNAME
            mfield = cm.FindDescriptionInItems(Fields, 22)
            If mfield.Length > 0 Then Cus.txtfirstname.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' Adress
            mfield = cm.FindDescriptionInItems(Fields, 23)
            If mfield.Length > 0 Then Cus.txtAdress.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' ZIPCODE
            mfield = cm.FindDescriptionInItems(Fields, 26)
            If mfield.Length > 0 Then Cus.txtzipcode.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' CITY
            mfield = cm.FindDescriptionInItems(Fields, 27)
            If mfield.Length > 0 Then Cus.txtcity.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' STATE
            mfield = cm.FindDescriptionInItems(Fields, 25)
            If mfield.Length > 0 Then Cus.txtState.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' COUNTRY

            mfield = cm.FindDescriptionInItems(Fields, 24)
            If mfield.Length > 0 Then

                ' The country text is resolved to an ID by GetCountryID and then to a combo index.
                ' An empty combo is reported through Errorhandler instead.
                Dim ycountryid As Long = cm.GetCountyIndex(Cus.cbCountry.vComboBox, GetCountryID(mfield))
                If Cus.cbCountry.Items.Count > 0 Then
                    Cus.cbCountry.SelectedIndex = ycountryid
                Else
                    mysql.Errorhandler("fout bij het importerne klanten ==> land", "", False, "", 0, True, False)
                End If
            End If
            '''' TEL1
            mfield = cm.FindDescriptionInItems(Fields, 29)
            If mfield.Length > 0 Then Cus.txtPhone1.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            ''''MOBILE1
            mfield = cm.FindDescriptionInItems(Fields, 30)
            If mfield.Length > 0 Then Cus.txtmobile1.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '''' FIELDMOBILE
            mfield = cm.FindDescriptionInItems(Fields, 31)
            If mfield.Length > 0 Then Cus.FieldMobile = cm.CharTranslation(mfield.Replace("=20", ""))
            ''''TITLE
            mfield = cm.FindDescriptionInItems(Fields, 33)
            If mfield.Length > 0 Then Cus.cbTitle.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            ''''LANGUAGE
            mfield = cm.FindDescriptionInItems(Fields, 34)
            If IsNumeric(mfield) Then
                ' The language value is treated as a combo index and must fall inside 0 to Count -
                ' 1. A value outside that range is reported instead of selected.
                If Cus.cbLanguage.Items.Count > 0 And Cus.cbLanguage.Items.Count > Math.Round(CDbl(mfield)) And Math.Round(CDbl(mfield)) >= 0 Then
                    Cus.cbLanguage.SelectedIndex = CInt(mfield)
                Else
                    mysql.Errorhandler("fout bij het importeren klant via pop 3 mail ==> taal", "", False, "", 0, True, False)
                End If
            End If
            ''''BIRTHDATE

            mfield = cm.FindDescriptionInItems(Fields, 35)
            ' A parseable full birth date is written as dd/MM/yyyy with zero padding; for example,
            ' 3 February 1980 becomes "03/02/1980". A non-empty value that is not a date is
            ' ignored.
            If mfield.Length > 0 Then
                If IsDate(mfield) Then
                    Dim ldate As Date = CDate(mfield)
                    Dim ldateformatted As String
                    If ldate.Day < 10 Then
                        ldateformatted = "0" & ldate.Day & "/"
                    Else
                        ldateformatted = ldate.Day & "/"
                    End If
                    If ldate.Month < 10 Then
                        ldateformatted = ldateformatted & "0" & ldate.Month & "/" & ldate.Year
                    Else
                        ldateformatted = ldateformatted & ldate.Month & "/" & ldate.Year
                    End If
                    Cus.txtbirthdate.Text = ldateformatted
                End If
            Else
                ' When field 35 is empty, the birth date is built from day, month and year in
                ' fields 1022, 1023 and 1024. The Date is converted implicitly to text when
                ' assigned.
                Dim lday As String = cm.FindDescriptionInItems(Fields, 1022)
                If IsNumeric(lday) Then
                    Dim d1 As Integer = CInt(lday)
                    lday = cm.FindDescriptionInItems(Fields, 1023)
                    If IsNumeric(lday) Then
                        Dim mn1 As Integer = CInt(lday)
                        lday = cm.FindDescriptionInItems(Fields, 1024)
                        If IsNumeric(lday) Then
                            Dim y1 As Integer = CInt(lday)
                            Cus.txtbirthdate.Text = DateSerial(y1, mn1, d1)
                        End If
                    End If
                End If
            End If
            ''''BirthPlace
            mfield = cm.FindDescriptionInItems(Fields, 36)
            If mfield.Length > 0 Then Cus.txtBirthplace.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            '' Car
            mfield = cm.FindDescriptionInItems(Fields, 37)
            If mfield.Length > 0 Then Cus.txtcar1.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            ''ID begin
            mfield = cm.FindDescriptionInItems(Fields, 253)
            ' The ID number and issue fields skip CharTranslation; only "=20" is removed.
            If mfield.Length > 0 Then Cus.txtID.Text = mfield.Replace("=20", "")
            'id given
            mfield = cm.FindDescriptionInItems(Fields, 254)
            If mfield.Length > 0 Then Cus.txtIDGiven.Text = mfield.Replace("=20", "")
            'Pname
            mfield = cm.FindDescriptionInItems(Fields, 277)
            If mfield.Length > 0 Then Cus.txtPName.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            'PFname
            mfield = cm.FindDescriptionInItems(Fields, 278)
            If mfield.Length > 0 Then Cus.txtPFName.Text = cm.CharTranslation(mfield.Replace("=20", ""))
            'Mailing
            mfield = cm.FindDescriptionInItems(Fields, 1007)
            If IsNumeric(mfield) Then
                ' Only the value "1" turns mailing on; any other number leaves the current setting
                ' as it is.
                If mfield = "1" Then
                    Cus.blnMailing = True
                End If
            End If
            ' nation
            mfield = cm.FindDescriptionInItems(Fields, 28)
            If mfield.Length > 0 Then

                If Cus.cbNation.Items.Count > 0 Then
                    Cus.cbNation.SelectedIndex = cm.GetCountyIndex(Cus.cbNation.vComboBox, GetCountryID(mfield))
                Else
                    mysql.Errorhandler("fout bij het importeren klanten via pop 3 ==> nationaliteit", "", False, "", 0, True, False)
                End If
            End If

            Cus.blnLoading = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the ID of the first country in clGlobal.Country whose ISO code, short name or
    ''' description equals the text exactly. Returns -1 when none matches.
    ''' </summary>
    Private Function GetCountryID(ByVal ldescription As String) As Integer
        Dim returnvalue As Integer = -1
        Try
            For Each lcountry As clsLibrary.lstCountry In clGlobal.Country
                If lcountry.GetISO = ldescription Then
                    returnvalue = lcountry.GetID
                    Exit For
                ElseIf lcountry.GetShortname = ldescription Then
                    returnvalue = lcountry.GetID
                    Exit For
                ElseIf lcountry.GetDescription = ldescription Then
                    returnvalue = lcountry.GetID
                    Exit For
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return returnvalue
    End Function

    ''' <summary>
    ''' Marks the current mail handled without linking a customer, removes it from the list and
    ''' moves to the first remaining mail. With no current mail, it reports that all mails are
    ''' handled and closes the form.
    ''' </summary>
    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click
        Dim lstatement As String = ""
        Try
            If IsNothing(CurrentMail) = False Then
                Dim cm As New clCommon
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                lstatement = " update tblmails set fldhandled = 1,fldhandledby = " & clGlobal.CurrentUser & ",fldhandleddatetime = now() where fldmailid = " & CurrentMail.GetID() & ";"
                dbconn.Execute(lstatement)

                mysql.Close(dbconn)
                ' The bounds check keeps RemoveAt from throwing when cIndex no longer points
                ' inside the list.
                If cIndex >= 0 And cIndex < MailList.Count = True Then
                    MailList.RemoveAt(cIndex)
                    lblQTY.Text = MailList.Count

                End If
                GetFirst()
            Else
                MessageBox.Show(IIf(clGlobal._ML = True, clGlobal._TL(1979), "Alle mails behandeld!"), IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                Me.Close()
            End If
        Catch ex As Exception
            ' The statement text is passed to the error handler, so a failed update can be seen
            ' together with its SQL.
            mysql.Errorhandler(ex.Message, ex.ToString, True, lstatement, 0, False, False)
        End Try
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' Printing and preview go through the browser control's own dialogs, so they work from the
        ' rendered body.
        body.ShowPrintDialog()
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        body.ShowPrintPreviewDialog()
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

End Class
