' Handlers on the reservation form that assign board objects to a reservation, open dialogs tied
' to the current customer or reservation, and print ticket overviews. Objects come from one of two
' paths. CM.GetFreeobject can pick a single free object for the dtFrom–dtTill range, or the layout
' form can return a chosen set. For each object, the name and the section for the start year are
' looked up and added to lstObjects. When setting ST1(329) is on, a late-departure check on
' reservations ending on the start date lets the user reject the objects. Fetching a free object
' or deleting one appends a follow-up tuple to the shared ResFollowUp string. Most dialog handlers
' open a connection with mysql.open, load data for Customer1.CurrentCustomer, close it, and report
' exceptions through mysql.Errorhandler.
Imports System.Data.OleDb
Imports System.Drawing.Drawing2D
Imports C1.C1Excel
Imports System.Drawing.Printing
Imports JalveRix
Imports JalveRix.clsLibrary
Imports TordeDor.clLoadCompubonus
Imports JalveRix.clGlobal
Imports JalveRix.clNewSettings
Imports C1.Win.C1SuperTooltip
Imports TXTextControl
Imports TXTextControl.Print
Imports VideoCapture.frmWebcam
Imports ZenneRo.clRecurringPayments
Imports ZenneRo.frmCustomerPayStatus

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Declarations"

#End Region

#Region "Mainproc"

#Region "Board Object"
    ''' <summary>
    ''' Asks CM.GetFreeobject for one free object in the date range and adds it to lstObjects if it
    ''' is not already listed. cnn is declared outside the Try so the Catch can close it when a
    ''' later step fails.
    ''' </summary>
    Private Sub bttGetObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttGetObject.Click
        Dim cnn As ADODB.Connection = Nothing
        Try
            Dim lngObjectid As Long
            Dim lstart As Long
            Dim rsobject As ADODB.Recordset
            Dim blnFound As Boolean
            lstart = 0
            Dim litm As clsLibrary.lstItem
            ' With no tariff item selected, lstart stays 0; otherwise the selected item's ID is
            ' passed as the last argument to GetFreeobject.
            litm = cbTarif.selectedItem
            If Not IsNothing(litm) Then
                lstart = litm.GetID
            End If
            cnn = mysql.open()
            ' Only a positive result is added further down. The late-departure check below still
            ' runs with whatever ID is returned here.
            lngObjectid = CM.GetFreeobject(cnn, dtFrom.Value, dtTill.Value, 0, lstart)
            ' The check looks for a non-deleted reservation that holds this object and whose end
            ' date equals dtFrom's date.
            If ST1(329) = True Then
                Dim Sql As String
                Dim blnLateDeparture As Boolean
                blnLateDeparture = False
                ' Only the date part is compared (yyyy-MM-dd), and only the first returned row is
                ' examined. If several reservations on the object end that day, just one of them
                ' decides the warning.
                Sql = "select fldlatedeparture,fldinout from tblreservation where flddeleted = 0 " & _
                      "and fldenddate = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldreservationid in " & _
                      "(select fldreservationid from tblreservationobjects where fldobjectid = " & lngObjectid & ");"
                rsobject = New ADODB.Recordset
                rsobject.Open(Sql, cnn)
                If Not rsobject.EOF Then
                    ' A warning is raised only when fldlatedeparture is true and fldinout is not
                    ' 2. For example, flags 1/1 warn but 1/2 do not. And does not short-circuit,
                    ' so both fields are always read; a null fldlatedeparture makes CBool throw
                    ' into the Catch.
                    If CBool(rsobject.Fields("fldlatedeparture").Value) And rsobject.Fields("fldinout").Value <> 2 Then
                        blnLateDeparture = True
                    End If
                End If
                rsobject.Close()
                If blnLateDeparture Then
                    ' Button2 (No) is the default, so pressing Enter rejects the object. Answering
                    ' No sets the ID to 0, which skips the adding block.
                    If MessageBox.Show("Er is een late vertrekker gedetecteerd op het gevonden object." & vbLf & _
                                       "Verder gaan met dit object?", "WAARSCHUWING", MessageBoxButtons.YesNo, _
                        MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        lngObjectid = 0
                    End If
                End If
            End If
            If lngObjectid > 0 Then
                ' Objects are matched on GetID, so an object that is already in the list is never
                ' added a second time.
                blnFound = False
                For Each tmp2 As clsLibrary.clReservationObjects In lstObjects.Items
                    If tmp2.GetID = lngObjectid Then
                        blnFound = True
                        Exit For
                    End If
                Next
                If Not blnFound Then
                    Dim rs As ADODB.Recordset
                    Dim iYear As Integer
                    iYear = dtFrom.Value.Year
                    rs = New ADODB.Recordset
                    ' The left join still returns the object when it has no section row for that
                    ' year, leaving fldsectionid null. The year comes from dtFrom, so a stay
                    ' starting in December and ending in January uses the December year's section.
                    rs.Open("select tblobjectsections.fldsectionid,tblobjects.fldobjectname" & _
                                " from tblobjects left join tblobjectsections" & _
                                " on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & iYear & _
                                " where tblobjects.fldobjectid = " & lngObjectid & ";", cnn)
                    ' An ID with no tblobjects row returns no rows, and nothing is added.
                    If Not rs.EOF Then
                        lstObjects.Items.Add(New clsLibrary.clReservationObjects(lngObjectid, rs.Fields("fldsectionid").Value, rs.Fields("fldobjectname").Value, 0))
                    End If
                    rs.Close()
                End If
            End If
            mysql.Close(cnn)
            If cReservationid > 0 Then
                ' The tuple (0, reservation, user, terminal, 3, timestamp) is appended with a
                ' leading comma on each click for a saved reservation. This happens even when no
                ' object was found or the user rejected it.
                ResFollowUp = ResFollowUp & ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",3,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
            End If
        Catch ex As Exception
            ' cnn is still Nothing if mysql.open itself threw. An already closed connection is not
            ' closed again.
            If cnn IsNot Nothing AndAlso cnn.State <> ADODB.ObjectStateEnum.adStateClosed Then
                mysql.Close(cnn)
            End If
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    ''' <summary>
    ''' Opens Layoutform in selection mode for the same dates and reservation. On OK, the list is
    ''' replaced by the objects chosen there, after an optional late-departure check over all of
    ''' them.
    ''' </summary>
    Private Sub bttLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttLayout.Click

        Dim cnn As ADODB.Connection = Nothing
        Dim cobjectid As Long
        Dim rs As ADODB.Recordset
        Dim SQL As String
        Dim rsobject As ADODB.Recordset

        ' Focusing the list can raise lstObjects_GotFocus, which calls GoToReservation before the
        ' rest of this handler runs.
        lstObjects.Focus()
        Try
            ' The reservation is saved first only when objects are already listed; with an empty
            ' list the layout opens without saving.
            If lstObjects.Items.Count > 0 Then
                SaveReservation()
            End If
            Layoutform.targetfrom = dtFrom.Value
            Layoutform.targettill = dtTill.Value
            Layoutform.mode = clGlobal.Layoutmode.selection
            Layoutform.targetreservationid = cReservationid
            ' Centres over the main form, with 39 taken off its height. For example, a main form
            ' 1000 high and a layout 600 high give top = (961 − 600) / 2 = 180.
            Layoutform.left = (Mainform.width - Layoutform.width) / 2
            Layoutform.top = ((Mainform.height - 39) - Layoutform.height) / 2
            Layoutform.showdialog()
            If Layoutform.dialogresult = DialogResult.OK Then
                ' The previous objects are discarded rather than merged. Selected IDs without a
                ' tblobjects row are dropped silently by the EOF check.
                lstObjects.Items.Clear()
                cnn = mysql.open
                For Each cobjectid In Layoutform.selectedobjects
                    rs = New ADODB.Recordset
                    rs.Open("select tblobjectsections.fldsectionid,tblobjects.fldobjectname" & _
                            " from tblobjects left join tblobjectsections" & _
                            " on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & dtFrom.Value.Year & _
                            " where tblobjects.fldobjectid = " & cobjectid & ";", cnn)
                    If Not rs.EOF Then
                        lstObjects.Items.Add(New clsLibrary.clReservationObjects(cobjectid, rs.Fields("fldsectionid").Value, rs.Fields("fldobjectname").Value, 0))
                    End If
                    rs.Close()
                Next
                ' hide keeps the instance alive, and its selectedobjects are read again in the
                ' check loop below.
                Layoutform.hide()
                If ST1(329) = True Then
                    Dim blnLateDeparture As Boolean
                    blnLateDeparture = False
                    ' Every selected object is checked, including any that were dropped above. A
                    ' single shared flag means one late departure is enough to warn about the
                    ' whole selection.
                    For Each lngObjectid As Long In Layoutform.selectedobjects
                        SQL = "select fldlatedeparture,fldinout from tblreservation where flddeleted = 0 " & _
                              "and fldenddate = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldreservationid in " & _
                              "(select fldreservationid from tblreservationobjects where fldobjectid = " & lngObjectid & ");"
                        rsobject = New ADODB.Recordset
                        rsobject.Open(SQL, cnn)
                        If Not rsobject.EOF Then
                            If CBool(rsobject.Fields("fldlatedeparture").Value) And rsobject.Fields("fldinout").Value <> 2 Then
                                blnLateDeparture = True
                            End If
                        End If
                        rsobject.Close()
                    Next
                    If blnLateDeparture Then
                        If MessageBox.Show("Op minstens 1 object is er een late vertrekker gedetecteerd." & vbLf & _
                                           "Verder gaan met deze objecten?", "WAARSCHUWING", MessageBoxButtons.YesNo, _
                            MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                            ' Answering No empties the whole list, not just the objects with a
                            ' late departure; no follow-up tuple is appended in this handler.
                            lstObjects.Items.Clear()
                        End If
                    End If
                End If
                mysql.Close(cnn)
            End If
        Catch ex As Exception
            If cnn IsNot Nothing AndAlso cnn.State <> ADODB.ObjectStateEnum.adStateClosed Then
                mysql.Close(cnn)
            End If
            ' Unlike the other handlers here, blnErrorMessage is not passed to Errorhandler.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Removes only the selected entry from the list, without touching the database. A saved
    ''' reservation gets the same follow-up tuple as when an object is fetched.
    ''' </summary>
    Private Sub bttDeleteObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles bttDeleteObject.Click
        If lstObjects.SelectedIndex > -1 Then
            lstObjects.Items.RemoveAt(lstObjects.SelectedIndex)
            If cReservationid > 0 Then
                ResFollowUp = ResFollowUp & ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",3,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
            End If
        End If
    End Sub
#End Region

    'Detect customer change.
    Private Sub _Changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExtra1.TextChanged, txtExtra2.TextChanged, lstCriteria.SelectedValueChanged
        ' Edits to either extra field or a change in the criteria list mark the customer as
        ' changed.
        customer_changed = True
    End Sub

    ''' <summary>
    ''' Requires a loaded customer. Any existing maildocuments\document.pdf is deleted before the
    ''' mail form opens with attachments disabled and the customer's first e-mail address filled in.
    ''' </summary>
    Private Sub mnbtMail_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtMail.ButtonClick
        Dim frm As ValdeNia.frmMail
        If Customer1.CurrentCustomer > 0 Then
            If My.Computer.FileSystem.FileExists(GlobalDir & "\maildocuments\document.pdf") Then
                My.Computer.FileSystem.DeleteFile(GlobalDir & "\maildocuments\document.pdf")
            End If
            frm = New ValdeNia.frmMail
            frm.cCustomer = Customer1.CurrentCustomer
            frm.txtTo.Text = Customer1.txtemail1.Text
            frm.MdiParent = Mainform
            frm.AllowAttachements = False
            frm.Show()
        End If
    End Sub

    Private Sub mnReceivedMail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnReceivedMail.Click
        If Customer1.CurrentCustomer > 0 Then
            Dim frm As New frmMails
            frm.MdiParent = Mainform
            frm.Show()
            ' The mails form is shown first. DoEvents lets the status label repaint before
            ' LoadMails runs, and the label is cleared when it returns.
            Mainform.lblstatus.text = "Loading ..."
            Application.DoEvents()
            frm.LoadMails(Customer1.CurrentCustomer)
            Mainform.lblstatus.text = ""
        End If
    End Sub

    Private Sub ToonFoutboodschapBijLadenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToonFoutboodschapBijLadenToolStripMenuItem.Click
        ' The checked state becomes blnErrorMessage, which most handlers in this file pass as the
        ' third argument to Errorhandler.
        blnErrorMessage = ToonFoutboodschapBijLadenToolStripMenuItem.Checked
    End Sub

    Private Sub btStatusPayment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btStatusPayment.Click
        GoToExtra()
    End Sub

    Private Sub btEWarranty_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btEWarranty.Click
        showWarranty()
    End Sub

    Private Sub btECompuBonus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btECompuBonus.Click
        CompuBonusLog()
    End Sub

    Private Sub btShowInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btShowInfo.Click
        ' Available only for a saved reservation. The dialog is centred horizontally on this form,
        ' 75 px below its top, at the same height. For example, Left 100, Width 1000 and a
        ' 400-wide dialog give x = 500 − 200 + 100 = 400.
        If cReservationid > 0 Then
            Dim frm As New frmReservationInfo
            frm.StartPosition = FormStartPosition.Manual
            Dim iLeft As Integer = CInt(Me.Width / 2 - frm.Width / 2 + Me.Left)
            Dim iTop As Integer = Me.Top + 75
            frm.Location = New Point(iLeft, iTop)
            frm.Height = Me.Height
            'Load the form with the reservationinfo.
            frm.LoadInfo(cReservationid)
            frm.ShowDialog()
        End If
    End Sub

    Private Sub btExtraPersons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExtraPersons.Click
        Try
            ' The customer must pass CheckAndSavecustomer(True) first. Each opening is logged as a
            ' GDPR transaction before the dialog is shown, and the partner data is reloaded only
            ' when the dialog returns OK.
            If CheckAndSavecustomer(True) Then
                Dim frm As New frmExtraPersons
                Dim cnn As ADODB.Connection
                Cursor = Cursors.WaitCursor
                frm.LoadContacts(Customer1.CurrentCustomer)
                frm.cReservationid = cReservationid
                Cursor = Cursors.Default
                cnn = mysql.open
                CM.UpdateGdprTransactions(cnn, JalveRix.clGlobal.CurrentUsername, Customer1.CurrentCustomer, "", "Openen gegevens bijkomende personen.", "Nazicht/aanpassen", "Geen", "Reserverings fiche", txtresnr.Text, "")
                mysql.Close(cnn)
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim cn As ADODB.Connection
                    cn = mysql.open
                    Customer1.LoadPartner(cn)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub btKeys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btKeys.Click
        ' Only for a saved reservation. The key dialogs are tried in the order of settings 240,
        ' 244 and 271, and the first enabled one wins; otherwise the built-in frmkeys is used.
        If cReservationid > 0 Then
            Try
                If ST1(240) = True Then
                    Dim frm As New DormeRex.frmCATkeys
                    frm.LoadKeys(Customer1.CurrentCustomer)
                    frm.resbegin = dtFrom.Value
                    frm.resend = dtTill.Value
                    frm.reservationid = cReservationid
                    frm.ShowDialog()
                    frm.Close()
                ElseIf ST1(244) = True Then
                    Dim frm As New DormeRex.frmDalnorioCards
                    frm.customerid = Customer1.CurrentCustomer
                    frm.ShowDialog()
                    frm.Close()
                ElseIf ST1(271) = True Then
                    GetTelnorexKeys()
                Else
                    Dim frm As New frmkeys
                    Dim cnn As ADODB.Connection
                    Cursor = Cursors.WaitCursor
                    cnn = mysql.open
                    frm.Reservation = cReservationid
                    frm.LoadKeys(cnn, Customer1.CurrentCustomer)
                    mysql.Close(cnn)
                    Cursor = Cursors.Default
                    If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                    End If
                    frm.Close()
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
            Finally
                ' Finally reruns CheckCustomer and CheckReservation whether the key dialog
                ' succeeded or threw.
                CheckCustomer()
                CheckReservation()
            End Try
        End If
    End Sub

    Private Sub btPayState_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPayState.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmCustomerPayStatus
                ' The overview opens modeless, as an MDI child of this form's parent form.
                frm.LoadOverview(Customer1.CurrentCustomer, True)
                frm.MdiParent = Me.ParentForm
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub btAssurance_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAssurance.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New frmAssurance
                Dim cnn As ADODB.Connection
                Cursor = Cursors.WaitCursor
                cnn = mysql.open
                ' The connection is closed before the dialog is shown, so the dialog works on data
                ' already loaded by LoadC.
                frm.LoadC(cnn, Customer1.CurrentCustomer)
                mysql.Close(cnn)
                Cursor = Cursors.Default
                If frm.ShowDialog = Windows.Forms.DialogResult.OK Then

                End If
                frm.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub btNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btNotes.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim frm As New ZallaLio.frmNotes
                Dim cnn As ADODB.Connection
                cnn = mysql.open
                ' The notes form is modeless, and the connection is closed before it appears.
                frm.LoadNotes(cnn, 1, Customer1.CurrentCustomer)
                mysql.Close(cnn)
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub


    Private Sub dtPay1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtPay2.ValueChanged, dtPay1.ValueChanged
    End Sub


    Private Sub groupbox1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles groupbox1.Paint

    End Sub

    Private Sub Calculation1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Calculation1.Load

    End Sub

    Private Sub lstObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstObjects.Click
    End Sub

    Private Sub lstObjects_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstObjects.GotFocus
        ' Each time the list gains focus, GoToReservation runs and focus is put back on the list,
        ' in case that call moved it.
        GoToReservation()
        lstObjects.Focus()
    End Sub

    Private Sub Button2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' Non-numeric text leaves nmPay1 unchanged. CDec parses with the current culture, and a
        ' value outside nmPay1's Minimum–Maximum makes the Value setter throw.
        If IsNumeric(txtAlreadyPayed.Text) Then
            nmPay1.Value = CDec(txtAlreadyPayed.Text)
        End If
    End Sub


    ''' <summary>
    ''' Prefills the activation dialog with the customer's first mobile number and e-mail address.
    ''' It does not check that a customer is loaded.
    ''' </summary>
    Private Sub btValvaDexAddActivation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btValvaDexAddActivation.Click
        Dim frm As JalveRix.frmValvaDexAddCode
        frm = New JalveRix.frmValvaDexAddCode
        frm.txtPhone.Text = Customer1.txtmobile1.Text
        frm.txtemail.Text = Customer1.txtemail1.Text
        frm.ShowDialog()
    End Sub

#End Region


#Region "Print"


    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        PrintMe()
    End Sub


    Private Sub OverzichtReserveringticketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtReserveringticketToolStripMenuItem.Click
        PrintReservationOverViewOnTicket()
    End Sub

    Private Sub PrintReservationOverViewOnTicket()
        ' Skips only ID 0. Unlike the handlers using > 0, a negative ID is not excluded.
        If cReservationid <> 0 Then
            Dim clPreview As JalveRix.clPrintPreview
            clPreview = New JalveRix.clPrintPreview
            clPreview.PrintReservationOverview(cReservationid)
        End If
    End Sub

    Private Sub OverzichtBerekeningticketToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtBerekeningticketToolStripMenuItem.Click
        PrintCalculationOnTicket()
    End Sub


    Private Sub PrintCalculationOnTicket()
        ' Prints only for a non-zero reservation. This method opens the connection that
        ' PrintCalculation needs and owns its closing.
        If cReservationid <> 0 Then
            Dim cn As ADODB.Connection
            cn = mysql.open
            Dim clPreview As JalveRix.clPrintPreview
            ' Any print error is passed to the error handler, and the connection is still closed in
            ' Finally.
            Try
                clPreview = New JalveRix.clPrintPreview
                clPreview.PrintCalculation(cn, cReservationid)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            Finally
                mysql.Close(cn)
            End Try
        End If
    End Sub

#End Region



End Class
