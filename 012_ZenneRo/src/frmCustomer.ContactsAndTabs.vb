' Handles the customer card's toolbar, contacts tab, delete action, tab switching, duplicate
' detection and picture panel. Most handlers act only when Customer1.CurrentCustomer is above
' zero, which is the sign that a customer is loaded. Each database step opens its own connection
' with mysql.open and closes it with mysql.Close, and Loadcontacts uses whatever connection its
' caller opened. CurrentPictureID is set when the mouse enters a picture and is read by the
' picture delete button. Errors in most handlers go to mysql.Errorhandler instead of escaping the
' form.
Imports ADODB
Imports JalveRix
Imports MelteVik
Imports DormeRex

Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the invoice overview for the loaded customer. MdiParent is set before Show, and the
    ''' data is loaded only after the child form is visible, the same order most handlers below use.
    ''' </summary>
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Try
            ' A value of zero or less means no customer is loaded, so the click does nothing.
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmOverviewInvoices
                nF.MdiParent = clGlobal.Mainform
                nF.Show()
                nF.GetOverview(Customer1.CurrentCustomer, 0, True)
            End If
        Catch ex As Exception
            ' Passes the short message and the full exception text, so the handler gets both the
            ' summary and the stack trace.
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the account-total list for this customer with False as its second flag.
    ''' </summary>
    Private Sub btTotalAccount_Click(sender As Object, e As EventArgs) Handles btTotalAccount.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmListTotalAccount
                nF.MdiParent = clGlobal.Mainform
                nF.Show()
                nF.getOverview(True, False, Customer1.CurrentCustomer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the same form as btTotalAccount. The only difference is True as the second argument to
    ''' getOverview.
    ''' </summary>
    Private Sub btTotalGroup_Click(sender As Object, e As EventArgs) Handles btTotalGroup.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmListTotalAccount
                nF.MdiParent = clGlobal.Mainform
                nF.Show()
                nF.getOverview(True, True, Customer1.CurrentCustomer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btOverviewworksheet_Click(sender As Object, e As EventArgs) Handles btOverviewworksheet.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmListingWorkSheet
                nF.MdiParent = clGlobal.Mainform
                nF.Show()
                nF.GetReports(Customer1.CurrentCustomer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the other handlers, this one hands the customer to frmAddMessage before Show, and it
    ''' uses Mainform without the clGlobal prefix.
    ''' </summary>
    Private Sub btAddMessage_Click(sender As Object, e As EventArgs) Handles btAddMessage.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmAddMessage
                nF.GetCustomer(Customer1.CurrentCustomer)
                nF.MdiParent = Mainform
                nF.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btListMeldingen_Click(sender As Object, e As EventArgs) Handles btListMeldingen.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New frmListMessages
                nF.MdiParent = clGlobal.Mainform
                nF.Show()
                nF.LoadMessages(False, Customer1.CurrentCustomer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The Agenda object is given no MdiParent and is not shown here, so any display has to come
    ''' from AddItemForCustomer.
    ''' </summary>
    Private Sub btAgenda_Click(sender As Object, e As EventArgs) Handles btAgenda.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim nF As New Agenda
                nF.AddItemForCustomer(Customer1.CurrentCustomer)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The contacts are queried again each time the tab becomes visible, so links made elsewhere
    ''' show up. Hiding the tab runs no query.
    ''' </summary>
    Private Sub tbcontacts_VisibleChanged(sender As Object, e As EventArgs) Handles tbcontacts.VisibleChanged
        If tbcontacts.Visible Then
            Dim dbconn As ADODB.Connection = mysql.open
            Loadcontacts(dbconn)
            mysql.Close(dbconn)
        End If
    End Sub
    ''' <summary>
    ''' Lists the customer records linked to the current customer through tblcustomerids.fldsociety,
    ''' leaving out records flagged as deleted. The caller owns the connection and closes it, so the
    ''' method must not close it.
    ''' </summary>
    Private Sub Loadcontacts(dbconn As ADODB.Connection)
        Try
            If Customer1.CurrentCustomer > 0 Then
                ' The list is cleared only when a customer is loaded. With none loaded, the old
                ' items stay.
                lstcontacts.Items.Clear()
                Dim rs As New ADODB.Recordset
                ' The subquery takes the display name from the contact row with fldindex 0 and
                ' joins fldname and fldfirstname1 with one space, then trims the result.
                Dim Sql As String = " SELECT tblcustomerids.fldcustomerid,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) as name from tblcustomerids where tblcustomerids.flddeleted = 0 and tblcustomerids.fldsociety =  " & Customer1.CurrentCustomer & ";"
                ' A forward-only, read-only cursor is enough because each row is read once, in
                ' order.
                rs.Open(Sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rs.EOF
                    ' Each item keeps the customer id as its ID. btRemovecontact and btOpenContact
                    ' read that id back through GetID.
                    lstcontacts.Items.Add(New clsLibrary.lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, ""))
                    rs.MoveNext()
                Loop
                rs.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btAddContact_Click(sender As Object, e As EventArgs) Handles btAddContact.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                ' A contact is linked only when this call returns a value above zero. Any other
                ' result leaves the data unchanged.
                Dim contact As Int64 = CM.GetCustomerID(clGlobal.enCustomerType.Common, "")
                If contact > 0 Then
                    Dim dbconn As ADODB.Connection = mysql.open
                    Try
                        ' Setting fldsociety to the current customer is exactly what Loadcontacts
                        ' filters on, so the new contact appears when the list is reloaded on the
                        ' same connection.
                        dbconn.Execute("update tblcustomerids set fldsociety = " & Customer1.CurrentCustomer & " where fldcustomerid = " & contact & ";")
                        Loadcontacts(dbconn)
                    Finally
                        ' The Finally closes the connection even when the update or the reload
                        ' throws. The outer Catch then reports the error.
                        mysql.Close(dbconn)
                    End Try
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btRemovecontact_Click(sender As Object, e As EventArgs) Handles btRemovecontact.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim lstitem As clsLibrary.lstItem
                lstitem = lstcontacts.SelectedItem
                If Not IsNothing(lstitem) Then
                    Dim dbconn As ADODB.Connection = mysql.open
                    ' Setting fldsociety to 0 unlinks the contact. Loaded customers always have
                    ' ids above zero, so the contact drops out of the list. The contact's own
                    ' record is kept.
                    dbconn.Execute("update tblcustomerids set fldsociety = 0 where fldcustomerid = " & lstitem.GetID & ";")
                    Loadcontacts(dbconn)
                    mysql.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Needs only a selected list item, not a loaded customer. Showcustomer receives the contact's
    ''' id from the item.
    ''' </summary>
    Private Sub btOpenContact_Click(sender As Object, e As EventArgs) Handles btOpenContact.Click
        Try
            Dim lstitem As clsLibrary.lstItem
            lstitem = lstcontacts.SelectedItem
            If Not IsNothing(lstitem) Then
                Dim dbconn As ADODB.Connection = mysql.open
                mainform.Showcustomer(dbconn, lstitem.GetID)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnBTDelete_Click(sender As Object, e As EventArgs) Handles mnBTDelete.Click
        Try
            ' Only the administrator and manager roles get past this check. Every other role sees
            ' the warning in the Else branch.
            If CurrentUserFunction = UserFunction.uf_Administrator Or CurrentUserFunction = UserFunction.uf_Manager Then
                If Customer1.CurrentCustomer > 0 Then
                    If MessageBox.Show(IIf(_ML, _TL(1009), "Klant verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Dim dbconn As ADODB.Connection = mysql.open
                        ' The counts are read on a short connection that is closed before any more
                        ' dialogs appear, so no connection stays open while the user decides.
                        Dim CountInvoices As Int64 = CM.CountInvoices(dbconn, Customer1.CurrentCustomer)
                        Dim countReservations As Int64 = CM.countReservations(dbconn, Customer1.CurrentCustomer)
                        mysql.Close(dbconn)
                        Dim deleteresa As Boolean = False
                        ' Any invoice blocks the delete. With no invoices, reservations need a
                        ' second Yes, and no reservations means the delete goes ahead. For
                        ' example, 0 invoices and 3 reservations with a No answer leave deleteresa
                        ' False, and nothing is written.
                        If CountInvoices > 0 Then
                            MessageBox.Show(IIf(_ML, _TL(1010), "Deze klant heeft facturen!") & vbLf & IIf(_ML, _TL(1011), "Verwijderen is niet mogelijk."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                        Else
                            If countReservations > 0 Then
                                If MessageBox.Show(IIf(_ML, _TL(1012), "Deze klant heeft reserveringen!") & vbLf & IIf(_ML, _TL(1013), "Verwijderen van deze klant heeft als gevolg dat de reserveringen ook zullen verwijderd worden.") & vbLf & IIf(_ML, _TL(1014), "Wilt U deze klant verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                                    deleteresa = True
                                End If
                            Else
                                deleteresa = True
                            End If
                        End If
                        If deleteresa Then
                            Dim dbconn2 As ADODB.Connection = mysql.open
                            Try
                            ' Reservations are flagged first, then the customer. Both are marked
                            ' with flddeleted = 1 and no rows are removed. The customer flag is
                            ' the same one Loadcontacts filters on, so this customer also
                            ' disappears from other customers' contact lists.
                            dbconn2.Execute("UPDATE tblreservation set flddeleted = 1 WHERE fldcustomer = " & Customer1.CurrentCustomer & ";")
                            dbconn2.Execute("UPDATE tblcustomerids SET flddeleted = 1 WHERE fldcustomerid = " & Customer1.CurrentCustomer & ";")
                            ' The delete is passed to Dalnorio only when ST1(244) is true.
                            If ST1(244) Then
                                Dim Export As New Dalnorio
                                Export.DeleteClient(Customer1.CurrentCustomer)
                            End If

                            ' The reason is asked for only after both updates. Cancelling the
                            ' InputBox returns an empty string and does not undo the delete.
                            CM.UpdateGdprTransactions(dbconn2, CurrentUsername, Customer1.CurrentCustomer, "", "Verwijderen klant", "Klantenfiche", InputBox("Reden voor verwijderen?", "Reden"), "Klantenfiche")
                            ' Clears the card so the deleted customer is no longer shown.
                            Emptyfields()
                            Finally
                                ' Runs even if the export or the logging throws, so the second
                                ' connection is always released.
                                mysql.Close(dbconn2)
                            End Try
                        End If
                    End If
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(1015), "Geen admin rechten!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Tabs load their data only when selected. Indexes 0 to 3 do nothing here, and 4, 5 and 6 load
    ''' pictures, PDFs and mails. Reordering the tabs in the designer changes which loader runs.
    ''' </summary>
    Private Sub C1TAB1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles C1TAB1.SelectedIndexChanged
        Select Case C1TAB1.SelectedIndex
            Case 0
            Case 1
            Case 2
            Case 3
            Case 4
                LoadPictures()
            Case 5
                LoadPDF()
            Case 6
                Me.Cursor = Cursors.WaitCursor
                Mails1.getMails(Customer1.CurrentCustomer)
                Me.Cursor = Cursors.Default
        End Select
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btCustomerDetection.Click
        Try
            Dim CustomerCurrent As Int64 = Customer1.CurrentCustomer
            ' Looks for an existing match using the card's email, name, first name, zip code,
            ' city, address and birth date, and also passes the current id.
            Dim CustomerDetected As Int64 = CM.CheckExistingCustomer(Customer1.txtemail1.Text, Customer1.txtname.Text, Customer1.txtfirstname.Text, Customer1.txtzipcode.Text, Customer1.txtcity.Text, Customer1.txtAdress.Text, Customer1.txtbirthdate.Text, CustomerCurrent)
            If CustomerDetected > 0 Then
                ' When a saved customer is loaded, the match is shown in a modal dialog, and a Yes
                ' answer calls ReplaceExistingCustomer with the detected id first. When the card
                ' holds no saved customer, the match is loaded into the card instead.
                If CustomerCurrent > 0 Then
                    Dim DetectedCustomer As New frmDetectedCustomer
                    Dim dbconn As ADODB.Connection = mysql.open
                    ' The connection is closed before ShowDialog, so it is not held while the user
                    ' decides.
                    DetectedCustomer.Customer1.LoadCustomer(dbconn, CustomerDetected)
                    mysql.Close(dbconn)
                    If DetectedCustomer.ShowDialog = Windows.Forms.DialogResult.Yes Then
                        CM.ReplaceExistingCustomer(CustomerDetected, CustomerCurrent)
                    End If
                    DetectedCustomer.Close()
                Else
                    Dim dbconn As ADODB.Connection = mysql.open
                    Customer1.LoadCustomer(dbconn, CustomerDetected)
                    mysql.Close(dbconn)
                    MessageBox.Show(IIf(_ML, _TL(1016), "De gedetecteerde klant werd opgeladen!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' The reservation form is shown first, and its own Customer1 control is then loaded with the
    ''' current customer.
    ''' </summary>
    Private Sub btNewReservation_Click(sender As Object, e As EventArgs) Handles btNewReservation.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim ReservationFrm As New frmReservation
                ReservationFrm.MdiParent = clGlobal.Mainform
                ReservationFrm.Show()
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open
                ReservationFrm.Customer1.LoadCustomer(dbconn, Customer1.CurrentCustomer)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btSelectColor_Click(sender As Object, e As EventArgs) Handles btSelectColor.Click
        Try
            Dim ColorDialog As New ColorDialog
            If ColorDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' Only an OK answer changes the panel colour. Cancel keeps the previous colour.
                pnColor.BackColor = ColorDialog.Color
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the thumbnail column for the loaded customer and resets the selection. Each
    ''' thumbnail is a PictureBox whose Tag holds the picture id. The boxes are stacked top to
    ''' bottom.
    ''' </summary>
    Private Sub LoadPictures()
        Me.Cursor = Cursors.WaitCursor
        ' The controls are copied to an array before Clear so they can be disposed after leaving
        ' the panel. With no controls the bound is -1, which gives an empty array.
        Dim oldControls(pnPictures.Controls.Count - 1) As Control
        pnPictures.Controls.CopyTo(oldControls, 0)
        pnPictures.Controls.Clear()
        For Each oldCtl As Control In oldControls
            ' Each box's image is disposed explicitly before the box itself.
            If TypeOf oldCtl Is PictureBox AndAlso CType(oldCtl, PictureBox).Image IsNot Nothing Then
                CType(oldCtl, PictureBox).Image.Dispose()
            End If
            oldCtl.Dispose()
        Next
        ' Clearing the selection makes btPictureDelete do nothing until a picture is hovered
        ' again.
        CurrentPicture.Image = Nothing
        CurrentPictureID = 0
        If Customer1.CurrentCustomer > 0 Then
            Dim pic As New clPictureHandling
            Dim ImageList As List(Of Int64) = pic.GetCustomerPicture(Customer1.CurrentCustomer)

            If ImageList.Count > 0 Then
                For Each value As Int64 In ImageList
                    Dim tb As New PictureBox
                    tb.Name = "p" & value
                    ' AutoSize makes each box as tall as its image, and the stacking loop below
                    ' relies on those heights.
                    tb.SizeMode = PictureBoxSizeMode.AutoSize
                    Dim fn As String = IO.Path.Combine(GlobalDir, "cpictures", "thumps", value & ".jpg")
                    ' When a thumbnail file is missing, the box is still added without an image,
                    ' so the id stays in the list.
                    If System.IO.File.Exists(fn) Then
                        tb.Load(fn)
                    End If
                    tb.BorderStyle = BorderStyle.Fixed3D
                    tb.Tag = value
                    ' Selection happens when the mouse enters a picture, not on a click.
                    AddHandler tb.MouseEnter, AddressOf PictureClicked
                    pnPictures.Controls.Add(tb)
                Next
            End If
            Dim intTop As Int64 = 0
            ' The loop variable is typed Object, so top and height are resolved at run time. For
            ' heights of 80 and 60, the tops become 0 and 80.
            For Each ctl As Object In pnPictures.Controls
                ctl.top = intTop
                intTop += ctl.height
            Next
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The Tag holds the picture id. The full-size image comes from the pictures folder and is
    ''' loaded asynchronously, so the form stays responsive.
    ''' </summary>
    Private Sub PictureClicked(sender As Object, e As EventArgs) Handles cPicture.MouseEnter
        CurrentPictureID = sender.tag
        Dim fn As String = IO.Path.Combine(GlobalDir, "cpictures", "pictures", CurrentPictureID & ".jpg")
        CurrentPicture.LoadAsync(fn)
    End Sub

    Private Sub btPictureRefresh_Click(sender As Object, e As EventArgs) Handles btPictureRefresh.Click
        LoadPictures()
    End Sub

    ''' <summary>
    ''' Removes only the tblcpicture row for the hovered picture and leaves the image files on disk
    ''' alone. The reload afterwards resets CurrentPictureID to 0.
    ''' </summary>
    Private Sub btPictureDelete_Click(sender As Object, e As EventArgs) Handles btPictureDelete.Click
        If CurrentPictureID > 0 Then
            If MessageBox.Show(IIf(_ML, _TL(1017), "Bestand verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim dbconn As ADODB.Connection = mysql.open
                dbconn.Execute("delete from tblcpicture where fldid = " & CurrentPictureID & ";")
                mysql.Close(dbconn)
                LoadPictures()
            End If
        End If
    End Sub
End Class
