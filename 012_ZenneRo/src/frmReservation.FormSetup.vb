' Sets up and drives the reservation form. The constructor resets the form's state fields, fills
' the type and status lists, sets default dates and hides add-on controls according to the ST1
' flags. The event handlers each open their own connection with mysql.open, do their work and
' close it with mysql.Close. Errors go to mysql.Errorhandler, which is passed blnErrorMessage in
' most handlers. While blnLoadingReservation is set, the handlers that would recalculate or start
' object selection do nothing. The customer's two extra text fields are read when their tab is
' selected and written back when the text box loses focus.
Imports System
Imports System.Drawing.Printing
Imports ADODB
Imports System.Math
Imports System.Object
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.FileIO
Imports JalveRix
Imports JalveRix.clGlobal
Imports ZallaLio
Imports ValdeNia

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' All state fields are set before InitializeComponent. Handlers wired with Handles can then
    ''' fire while the designer creates the controls, and they already find mysql, CM and the flags
    ''' in place.
    ''' </summary>
    Public Sub New()
        mysql = New clMySQL
        CancelPaytermReserveringQuestion = 0
        pr = New Procedures
        CM = New clCommon
        AutoChanged = False
        customer_changed = False
        blnLoadingReservation = False
        blnPayTermFixed = False
        blnNoCalc = False
        cMailid = 0
        Mailfields = Nothing
        blnErrorMessage = False
        Preload = 0
        blnwarningshowed = False
        rs = New Resizer
        Check = New bckCheck
        dtCreateDate = Now
        InitializeComponent()


        ' Double-buffered user painting draws the form off-screen before showing it, which reduces
        ' flicker when it is redrawn.
        Me.SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.DoubleBuffer, True)


        ' The reservation type list is filled, and then the first entry whose GetID equals the ST2
        ' value is selected. If no entry matches, the selection stays as InsertReservationType
        ' left it.
        CM.InsertReservationType(cbReservationType)
        Dim i As Integer
        For i = 0 To cbReservationType.Items.Count - 1
            If CType(cbReservationType.Items(i), clsLibrary.lstItem).GetID = ST2(enStatusVariable.ReservationTypeClient) Then
                cbReservationType.SelectedIndex = i
                Exit For
            End If
        Next

        CM.InsertReservationStatus(cbReservationStatus_1, False, True, ST2(enStatusVariable.ResStatusDEFAULT))

        ' A new form defaults to a one-night stay. For example, opened on the 10th, it gives from
        ' the 10th till the 11th.
        dtFrom.Value = Now.Date
        dtTill.Value = dtFrom.Value.AddDays(1)

        btEWarranty.Visible = ST1(enStatusAddon.EMPROVISION)
        mnbtEnergy.Visible = ST1(enStatusAddon.ENERGY)
        dtPay1.Value = Now.Date
        dtPay2.Value = Now.Date
        btAgenda.Visible = ST1(enModule.Agenda)
        groupbox1.Visible = Not ST1(enStatusAddon.GARAGE)
        btCompuBonus.Visible = ST1(enModule.CompuBonus)
        btECompuBonus.Visible = ST1(enModule.CompuBonus)

        ' Adds three named cell styles. Code that fills vsPay applies them by name to colour rows
        ' blue, red or black.
        Dim cs As C1.Win.C1FlexGrid.CellStyle
        cs = vsPay.Styles.Add("customer")
        vsPay.Styles("customer").ForeColor = Color.Blue
        cs = vsPay.Styles.Add("to")
        vsPay.Styles("to").ForeColor = Color.Red
        cs = vsPay.Styles.Add("reservation")
        vsPay.Styles("reservation").ForeColor = Color.Black
        tbRent.TabVisible = ST1(enStatusAddon.RENTING)


        ' Sets the row labels in column 0 of rows 1 to 3 of the overview grid.
        vsOverview(1, 0) = "Totaal"
        vsOverview(2, 0) = "Betaald"
        vsOverview(3, 0) = "Nog te betalen"


        Label15.Visible = ST1(enStatusAddon.ANIMAL)
        nupAnimal.Visible = ST1(enStatusAddon.ANIMAL)
    End Sub
    ''' <summary>
    ''' With a linked customer (id above 0), the button opens that customer's record. Without one,
    ''' it starts customer selection instead.
    ''' </summary>
    Private Sub mnbtCustomer_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtCustomer.ButtonClick
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim db As ADODB.Connection = mysql.open()
                Mainform.ShowCustomer(db, Customer1.CurrentCustomer)
                mysql.Close(db)
            Else
                SelectCustomer()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub AndereKlantAanDezeReserveringKoppelenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AndereKlantAanDezeReserveringKoppelenToolStripMenuItem.Click
        SelectCustomer()
    End Sub


    ''' <summary>
    ''' The rent grid is saved first, so that CheckRenting runs against the data just stored.
    ''' </summary>
    Private Sub btSaveRent_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSaveRent.Click
        SaveRenting()
        CheckRenting()
    End Sub

    Private Sub btrentrefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btrentrefresh.Click
        LoadRenting()
    End Sub

    ''' <summary>
    ''' Row 0 is the grid's header row and a negative Row means nothing is selected, so only data
    ''' rows can be removed. The removal is only from the grid; nothing is written until the rent
    ''' grid is saved.
    ''' </summary>
    Private Sub btRentDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRentDelete.Click
        Try
            If vsRent.Row > 0 Then
                vsRent.RemoveItem(vsRent.Row)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try

    End Sub

    ''' <summary>
    ''' An id of 0 from SelectProduct means no product was chosen. Otherwise a row is appended with
    ''' the product and a quantity of 1. s goes into the call empty, and its value after the call
    ''' becomes the item's text.
    ''' </summary>
    Private Sub btRentAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRentAdd.Click
        Dim strsql As String = ""
        Dim db As ADODB.Connection = mysql.open()
        Try
            Dim s As String
            Dim id As Long
            s = ""
            id = CM.SelectProduct(db, s, clGlobal.enTypeProduct.RENT)
            If id <> 0 Then
                vsRent.Redraw = False
                vsRent.Rows.Count += 1
                vsRent(vsRent.Rows.Count - 1, "product") = New clsLibrary.lstItem(id, s)
                vsRent(vsRent.Rows.Count - 1, "qty") = 1
                vsRent.AutoSizeCols(1)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql)
        Finally
            ' Redraw is turned off while the row is added and turned back on here in Finally, so
            ' the grid repaints even if adding the row fails.
            vsRent.Redraw = True
            mysql.Close(db)
        End Try
    End Sub

    ''' <summary>
    ''' Runs only for a reservation that already has an id. The calculation is saved first, and
    ''' products are detected only if that save returns True. The rent grid is reloaded either way.
    ''' </summary>
    Private Sub btRentDetect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRentDetect.Click
        Try
            If cReservationid > 0 Then
                Dim db As ADODB.Connection = mysql.open()
                If Calculation1.Save(db) Then
                    Dim rent As New RentingProducts
                    rent.DetectProducts(db, cReservationid)
                End If
                mysql.Close(db)
                LoadRenting()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub


    ''' <summary>
    ''' Changing nmPay1 recalculates the payment terms from the calculation total, passing False as
    ''' the last argument. The check on blnLoadingReservation keeps values set during loading from
    ''' starting a recalculation. A total that CDec cannot convert raises an error that is reported
    ''' through the handler.
    ''' </summary>
    Private Sub nmPay1_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmPay1.ValueChanged
        If Not blnLoadingReservation Then
            Dim db As ADODB.Connection = mysql.open()
            Try
                CalcPayterm(db, cReservationid, CDec(Calculation1.txtTotal.Text), False)

            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
            End Try
            mysql.Close(db)
        End If

    End Sub

    ''' <summary>
    ''' The terms are recalculated only when the total is numeric and nmPay1 is not 0. The user must
    ''' also confirm, and the No button is the default. When nmPay1 is 0, the click does nothing.
    ''' </summary>
    Private Sub btCalcPayterms_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCalcPayterms.Click
        If IsNumeric(Calculation1.txtTotal.Text) Then
            Dim total As String = CDbl(Calculation1.txtTotal.Text)

            If nmPay1.Value <> 0 Then
                If MessageBox.Show("Wilt U de betaaltermijnen herberekenen?", "VRAAG", _
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = _
                                  Windows.Forms.DialogResult.Yes Then

                    Dim db As ADODB.Connection = mysql.open()
                    Try
                        CalcPayterm(db, cReservationid, CDbl(total), True)
                    Catch ex As Exception
                        ' Here the error handler is passed True instead of blnErrorMessage.
                        mysql.Errorhandler(ex.Message, ex.ToString, True)
                    End Try
                    mysql.Close(db)

                End If
            End If


        Else
            MessageBox.Show("Er is geen totaal van de berekening gekend.!", "WAARSCHUWING", _
                            MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Backslashes are doubled before quotes are escaped. In the other order, the backslash added
    ''' in front of a quote would itself be doubled and the quote left unescaped. For example,
    ''' O'Brien is stored as O\'Brien. The tab text turns red whenever the field has content.
    ''' </summary>
    Private Sub txtExtra1_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExtra1.LostFocus
        Dim strsql As String = ""
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim db As ADODB.Connection = mysql.open()
                strsql &= "update tblcustomerids set fldextra1 = '" & txtExtra1.Text.Replace("\", "\\").Replace("'", "\'") & "' where fldcustomerid = " & Customer1.CurrentCustomer & ";"
                db.Execute(strsql)
                mysql.Close(db)
            End If
            If txtExtra1.Text.Length > 0 Then
                tbExtra1.TabForeColor = Color.Red
                tbExtra1.TabForeColorSelected = Color.Red
            Else
                tbExtra1.TabForeColor = Color.Black
                tbExtra1.TabForeColorSelected = Color.Black
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql)
        End Try

    End Sub

    ''' <summary>
    ''' Same as txtExtra1_LostFocus, but for the second extra field and its tab.
    ''' </summary>
    Private Sub txtExtra2_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtExtra2.LostFocus
        Dim strsql As String = ""
        Try
            If Customer1.CurrentCustomer > 0 Then
                Dim db As ADODB.Connection = mysql.open()
                strsql &= "update tblcustomerids set fldextra2 = '" & txtExtra2.Text.Replace("\", "\\").Replace("'", "\'") & "' where fldcustomerid = " & Customer1.CurrentCustomer & ";"
                db.Execute(strsql)
                mysql.Close(db)
            End If
            If txtExtra2.Text.Length > 0 Then
                tbExtra2.TabForeColor = Color.Red
                tbExtra2.TabForeColorSelected = Color.Red
            Else
                tbExtra2.TabForeColor = Color.Black
                tbExtra2.TabForeColorSelected = Color.Black
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql)
        End Try
    End Sub

    ''' <summary>
    ''' Only tabs 1 and 2 load data: the customer's fldextra1 or fldextra2. Without a customer, the
    ''' text box is cleared. Tabs 0 and 3 do nothing.
    ''' </summary>
    Private Sub C1DockingTab2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles C1DockingTab2.SelectedIndexChanged
        Dim strsql As String = ""
        Try
            Select Case C1DockingTab2.SelectedIndex
                Case 0
                Case 1
                    If Customer1.CurrentCustomer > 0 Then
                        Dim db As ADODB.Connection = mysql.open()
                        strsql = " select fldextra1 from tblcustomerids where fldcustomerid = " & Customer1.CurrentCustomer & ";"
                        Dim rs As New ADODB.Recordset
                        Try
                            rs.Open(strsql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rs.EOF Then
                                txtExtra1.Text = rs.Fields("fldextra1").Value
                            End If
                        Finally
                            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
                            mysql.Close(db)
                        End Try
                    Else
                        txtExtra1.Text = ""
                    End If
                Case 2
                    If Customer1.CurrentCustomer > 0 Then
                        Dim db As ADODB.Connection = mysql.open()
                        strsql = " select fldextra2 from tblcustomerids where fldcustomerid = " & Customer1.CurrentCustomer & ";"
                        Dim rs As New ADODB.Recordset
                        rs.Open(strsql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not rs.EOF Then
                            txtExtra2.Text = rs.Fields("fldextra2").Value
                        End If
                        mysql.Close(db)
                    Else
                        txtExtra2.Text = ""
                    End If

                Case 3

            End Select

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql)
        End Try
    End Sub

    ''' <summary>
    ''' Object selection starts automatically only when all three hold: the GARAGE add-on is off, no
    ''' reservation is loading, and no objects are chosen yet. VB's And evaluates all three
    ''' conditions.
    ''' </summary>
    Private Sub cbTarif_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTarif.SelectedIndexChanged
        If Not ST1(enStatusAddon.GARAGE) And Not blnLoadingReservation And lstObjects.Items.Count = 0 Then
            ObjectSelection()
        End If
    End Sub

    ''' <summary>
    ''' Reads a value property through late binding, so any control that has one can be passed. If
    ''' that value is not a date, for example when it is empty, today's date is returned instead.
    ''' </summary>
    Private Function GetDateFromC1(ByVal dt As Object) As Date
        Dim betaaldatum As Date = Now.Date
        If IsDate(dt.value) Then betaaldatum = dt.value
        Return betaaldatum
    End Function




    ''' <summary>
    ''' In VIRTUAL mode, the preview, card-reading and envelope-printing buttons are hidden.
    ''' blnLoaded is set only after the translation and the default selections have been applied.
    ''' </summary>
    Private Sub frmReservation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then
            mnbtPreview.Visible = False
            btReadfromCard.Visible = False
            mnbtPrintenveloppe.Visible = False
        End If
        Translate()
        AutomatischInlezenToolStripMenuItem.Visible = ST1(enStatusAddon.BELGIUM)
        grficheLuxemburg.Visible = ST1(enStatusAddon.LUXEMBURG)
        ' All three meal checkboxes are shown or hidden together by the same ST1 flag.
        chkBreakfast.Visible = ST1(360)
        chkLunch.Visible = ST1(360)
        chkdiner.Visible = ST1(360)

        chkLakens.Visible = ST1(enStatusAddon.HOUSEKEEPING)
        chkBadlinnen.Visible = ST1(enStatusAddon.HOUSEKEEPING)
        chkHotelService.Visible = ST1(enStatusAddon.HOUSEKEEPING)
        chkLateDeparture.Visible = ST1(enStatusAddon.LateDeparture)

        ' These default purpose indexes are applied again when a reservation is extended in
        ' TestToolStripMenuItem_Click.
        cbPurpose.SelectedIndex = 0
        cbPurposeType.SelectedIndex = 2
        blnLoaded = True


    End Sub




    ''' <summary>
    ''' Calculation1 gets the reservation id only when the save succeeds, so a failed save leaves
    ''' its previous id in place.
    ''' </summary>
    Private Sub Calculation1_SaveReservation(ByVal sender As Object, ByVal e As System.EventArgs) Handles Calculation1.SaveReservation
        If SaveReservation() Then
            Calculation1.ReservationID = cReservationid
        End If
    End Sub

    ''' <summary>
    ''' Prints the envelope layout for the linked customer. Printdoc is disposed only when
    ''' PrintDocument returns a non-empty string.
    ''' </summary>
    Private Sub mnbtPrintenveloppe_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrintenveloppe.Click
        If Customer1.CurrentCustomer > 0 Then
            Dim ed As New editor
            Dim strPrint As String = ""
            Dim db As ADODB.Connection = mysql.open()
            strPrint = ed.PrintDocument(db, ST2(enStatusVariable.TYPEPROFORMAENVELOPPE), Customer1.CurrentCustomer, 0, 0, strPrint, enPrint.NREJECTLAYOUT)
            mysql.Close(db)
            If strPrint.Length > 0 Then Printdoc.Dispose()
        End If
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        CalcDiscount()
    End Sub
    ''' <summary>
    ''' Needs a tariff to be selected. Its id and the stay dates are passed to the calculation; with
    ''' no selection, nothing happens.
    ''' </summary>
    Private Sub CalcDiscount()
        Dim roomvar As clsLibrary.lstItem = cbTarif.selectedItem
        If Not IsNothing(roomvar) Then
            Calculation1.CalcDiscount(roomvar.GetID(), CDate(dtFrom.Value), CDate(dtTill.Value))
        End If
    End Sub

    ''' <summary>
    ''' Refills lstCriteria from cCriteria, so items added this way start unchecked, and sets the
    ''' tab text back to black.
    ''' </summary>
    Private Sub emptyCriteria()
        lstCriteria.Items.Clear()
        For Each item As clsLibrary.lstItem In cCriteria
            lstCriteria.Items.Add(item)
        Next
        tbcustomerCriteria.TabForeColor = Color.Black
        tbcustomerCriteria.TabForeColorSelected = Color.Black
    End Sub

    ''' <summary>
    ''' Sets the calculation language from the loaded customer's fldlanguage. If no row is found,
    ''' the previous language stays.
    ''' </summary>
    Private Sub Customer1_CustomerLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerLoaded
        Dim db As ADODB.Connection = mysql.open()
        Dim rs As ADODB.Recordset
        Dim strsql As String = "SELECT fldlanguage from tblcustomerids where fldcustomerid = " & Customer1.CurrentCustomer
        rs = New ADODB.Recordset
        Try
            rs.Open(strsql, db, ADODB.CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then Calculation1.Language = rs.Fields("fldlanguage").Value
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, strsql)
        Finally
            If rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            mysql.Close(db)
        End Try
    End Sub

    ''' <summary>
    ''' The customer's criteria links are replaced: all links are deleted, then one multi-row insert
    ''' adds the checked items. For example, customer 42 with items 3 and 7 checked gives values
    ''' (42,3),(42,7). With nothing checked, only the delete runs, so all links are cleared.
    ''' </summary>
    Private Sub Customer1_CustomerSaved(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerSaved
        Try
            Dim db As ADODB.Connection = mysql.open()
            Dim str As String = ""
            For Each item As clsLibrary.lstItem In lstCriteria.CheckedItems
                If str.Length > 0 Then str &= ","
                str &= "(" & Customer1.CurrentCustomer & "," & item.GetID & ")"
            Next
            db.Execute("delete from tblcustomerlinked where fldcustomerid = " & Customer1.CurrentCustomer & ";")
            If str.Length > 0 Then
                str = "insert into tblcustomerlinked (fldcustomerid,fldlinkedid)values" & str & ";"
                db.Execute(str)
            End If
            mysql.Close(db)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try

    End Sub


    ''' <summary>
    ''' When the objects are fixed, the object selection, fetch, delete and layout buttons are
    ''' disabled, and the list is tinted red to show it is locked.
    ''' </summary>
    Private Sub chkOBJFixed_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkOBJFixed.CheckedChanged
        bttSelectObjects.Enabled = Not chkOBJFixed.Checked
        bttGetObject.Enabled = Not chkOBJFixed.Checked
        bttDeleteObject.Enabled = Not chkOBJFixed.Checked
        bttLayout.Enabled = Not chkOBJFixed.Checked
        If chkOBJFixed.Checked Then
            lstObjects.BackColor = Color.FromArgb(255, 128, 128)
        Else
            lstObjects.BackColor = Color.White
        End If

    End Sub

    ''' <summary>
    ''' Extends a saved reservation by starting a follow-on stay. The current reservation is saved
    ''' first; if that fails, nothing changes. Input that is not numeric, including a cancelled
    ''' prompt, stops after the save. A fractional number of days is rounded by the Integer
    ''' conversion.
    ''' </summary>
    Private Sub TestToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem.Click
        If cReservationid > 0 Then
            If Not SaveReservation() Then Exit Sub
            Dim s As String = InputBox("Aantal dagen", "Verlenging", 1)
            If IsNumeric(s) Then
                Dim iDays As Integer = s
                ' The id, creation date, invoice text, mail fields and button colours are reset so
                ' that the form no longer refers to the reservation just saved. Only the customer
                ' and dates carry over.
                cReservationid = 0
                CancelPaytermReserveringQuestion = 0

                dtCreateDate = Now

                txtresnr.Text = "****, ****"
                ' The new stay starts on the old departure date. For example, a till date of the
                ' 10th with 3 days gives from the 10th till the 13th. dtControle follows the new
                ' start date.
                Dim dt As Date = CDate(dtTill.Value)
                dtTill.Value = dt.AddDays(iDays)
                dtFrom.Value = dt

                dtControle.Value = dtFrom.Value

                Dim db As ADODB.Connection = mysql.open()
                ' Loading calculation 0 leaves the calculation without a stored reservation.
                Calculation1.LoadCalc(db, 0, 0)
                mysql.Close(db)
                txtInvoiced.Clear()
                Mailfields = Nothing
                resetBT()

                btCalcPayterms.BackColor = Color.FromArgb(224, 224, 224)
                btStatusPayment.BackColor = Color.Green
                btKeys.BackColor = Color.Transparent
                btNotes.BackColor = Color.Transparent
                chkNoBulkEnergy.Checked = False

                Calculation1.chkAutodiscount.Checked = True

                chkSendLu.Enabled = True
                chkSendLu.Checked = False
                chkSendLUOK.Checked = False
                cbPurpose.SelectedIndex = 0
                cbPurposeType.SelectedIndex = 2
                GoToReservation()

            End If
        Else
            MessageBox.Show("Geen reservering om te verlengen", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

    ''' <summary>
    ''' Sets up a blank reservation. customer_changed is cleared afterwards, so the setup itself
    ''' does not count as a customer change.
    ''' </summary>
    Private Sub mnbtNew_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtNew.ButtonClick
        Try
            Dim db As ADODB.Connection = mysql.open()
            NewReservation(db)
            customer_changed = False
            mysql.Close(db)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub



End Class
