' The constructor and the handlers of the select buttons and options. Each
' button stores what it picks in the ST slot that LoadSettings shows in the text box beside it,
' and SaveCommonSettings writes the ST arrays to tblsettings1/2/3.
Imports JalveRix
Imports JalveRix.clsLibrary

Partial Public Class frmCommonSettings

    ''' <summary>
    ''' Creates the helpers the other handlers share. mysql opens and closes every connection, and
    ''' CM does the product, customer, document-name and combo lookups. Languages starts empty here;
    ''' LoadSettings fills it later and then indexes it by the stored language code.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        mysql = New clMySQL
        CM = New clCommon
        Languages = New List(Of lstItem)
    End Sub

    ' The layouts the web module can show; ST2(S2.enInternetLayout) is the one chosen.
    Private Sub LoadLayouts(ByVal dbconn As ADODB.Connection)
        ' Clearing first means that calling this again does not add the same layouts twice.
        cbInternetLayout.Items.Clear()
        Dim rs As New ADODB.Recordset
        ' A forward-only, read-only cursor is enough for this single pass. The connection belongs
        ' to the caller, which also closes it.
        rs.Open("select fldlayoutid,fldlayoutname from tbllayouts order by fldlayoutname;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do Until rs.EOF
            cbInternetLayout.Items.Add(New lstItem(rs.Fields("fldlayoutid").Value, rs.Fields("fldlayoutname").Value, "", 0))
            ' The matching layout is selected as it is added. If no ID matches, nothing is
            ' selected, because Clear leaves SelectedIndex at -1.
            If rs.Fields("fldlayoutid").Value = ST2(S2.enInternetLayout) Then cbInternetLayout.SelectedIndex = cbInternetLayout.Items.Count - 1
            rs.MoveNext()
        Loop
        rs.Close()
    End Sub

    ''' <summary>
    ''' One handler serves all eleven product buttons. The sender's Name picks both the ST2 slot and
    ''' the text box beside it, so a renamed button would fall through to Case Else.
    ''' </summary>
    Private Sub SelectProduct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button2.Click, Button16.Click, Button17.Click, Button19.Click, Button21.Click, btEnergy1_3.Click, btenergy2_3.Click, btEnergy3_3.Click, btenergy4_3.Click, btEnergyRefundProduct.Click, btSelectRestoProduct.Click
        Dim txt As TextBox, id As Integer
        Select Case CType(sender, Control).Name
            Case "Button2" : id = S2.DiscountProduct : txt = txtDiscountProduct
            Case "Button16" : id = S2.Advance_Product : txt = txtInvoiceAdvance
            Case "Button17" : id = S2.enEnergyPrePay : txt = txtInvoiceEnergy
            Case "Button19" : id = S2.WarrantyProduct : txt = txtWarrantyProduct
            Case "Button21" : id = S2.enProductHourPrice : txt = txthourPrice
            Case "btEnergy1_3" : id = S2.envoorschotelectriciteit : txt = txtenergy1_3
            Case "btenergy2_3" : id = S2.envoorschotelectriciteitnacht : txt = txtenergy2_3
            Case "btEnergy3_3" : id = S2.envoorschotwater : txt = txtenergy3_3
            Case "btenergy4_3" : id = S2.envoorschotgas : txt = txtEnergy4_3
            Case "btEnergyRefundProduct" : id = S2.enEnergyRefundProduct : txt = txtenergyrefundproduct
            ' Case Else is reached only by btSelectRestoProduct, which is the one handled button
            ' without its own Case.
            Case Else : id = S2.enProductforResto : txt = txtrestoproduct
        End Select
        Dim dbconn As ADODB.Connection = Me.mysql.open("", "", "", "", True)
        Try
            ' The returned ID goes straight into ST2(id) and is not written to the database here.
            ' The text box passed in is the one LoadSettings fills with that product's
            ' description.
            ST2(id) = CM.SelectProduct(dbconn, txt.Text, enTypeProduct.ALL, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Finally closes the connection even when SelectProduct throws.
            mysql.Close(dbconn)
        End Try
    End Sub

    Private Sub Button18_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button18.Click
        Dim id As Long = CM.GetCustomerID(enCustomerType.Common, "")
        ' An ID of 0 or below leaves ST2(S2.CommonCustomer) and the text box unchanged. A
        ' connection is opened only when there is a customer name to look up.
        If id > 0 Then
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            ST2(S2.CommonCustomer) = id
            txtinvoiceCommonCustomer.Text = CM.GetCustomerName(dbconn, id)
            mysql.Close(dbconn)
        End If
    End Sub

    ''' <summary>
    ''' One handler serves all twenty-seven document buttons. As with the product buttons, the
    ''' sender's Name maps each button to its ST2 slot and text box.
    ''' </summary>
    Private Sub SelectDocument_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button3.Click, Button22.Click, Button15.Click, Button14.Click, Button13.Click, Button11.Click, Button12.Click, Button4.Click, Button5.Click, Button6.Click, Button10.Click, Button9.Click, Button8.Click, Button7.Click, btLogementDocButton.Click, btMaildocNL.Click, btMaildocFR.Click, btMailDocEN.Click, btMaildocDE.Click, btSetDocBeforeNL.Click, btSetDocBeforeFR.Click, btSetDocBeforeEN.Click, btSetDocBeforeDE.Click, btSetDocAfterNL.Click, btSetDocAfterFR.Click, btSetDocAfterEN.Click, btSetDocAfterDE.Click
        Dim txt As TextBox, id As Integer
        Select Case CType(sender, Control).Name
            Case "Button3" : id = S2.enEnveloppeDocument : txt = txtDocument1
            Case "Button22" : id = S2.enSheetDocument : txt = txtDocument2
            Case "Button15" : id = S2.OfferLetterDutch : txt = txtDocument5
            Case "Button14" : id = S2.OfferLetterFrench : txt = txtDocument6
            Case "Button13" : id = S2.OfferLetterEnglish : txt = txtDocument7
            Case "Button11" : id = S2.OfferLetterGerman : txt = txtDocument8
            Case "Button12" : id = S2.InvoiceLetterDutch : txt = txtDocument9
            Case "Button4" : id = S2.InvoiceLetterFrench : txt = txtDocument10
            Case "Button5" : id = S2.InvoiceLetterEnglish : txt = txtDocument11
            Case "Button6" : id = S2.InvoiceLetterGerman : txt = txtDocument12
            Case "Button10" : id = S2.InvoicePayLetterDutch : txt = txtDocument13
            Case "Button9" : id = S2.InvoicePayLetterFrench : txt = txtDocument14
            Case "Button8" : id = S2.InvoicePayLetterEnglish : txt = txtDocument15
            Case "Button7" : id = S2.InvoicePayLetterGerman : txt = txtDocument16
            Case "btLogementDocButton" : id = S2.enLogementDocument : txt = txtLogementdoc
            Case "btMaildocNL" : id = S2.enDocMailNL : txt = txtMailDocNL
            Case "btMaildocFR" : id = S2.enDocMailFR : txt = txtMailDocFR
            Case "btMailDocEN" : id = S2.enDocMailEN : txt = txtMailDocEN
            Case "btMaildocDE" : id = S2.enDocMailDE : txt = txtMailDocDE
            Case "btSetDocBeforeNL" : id = S2.enDocBeforeNL : txt = txtDocBeforeNL
            Case "btSetDocBeforeFR" : id = S2.enDocBeforeFR : txt = txtDocBeforeFR
            Case "btSetDocBeforeEN" : id = S2.enDocBeforeEN : txt = txtDocBeforeEN
            Case "btSetDocBeforeDE" : id = S2.enDocBeforeDE : txt = txtDocBeforeDE
            Case "btSetDocAfterNL" : id = S2.enDocAfterNL : txt = txtDocAfterNL
            Case "btSetDocAfterFR" : id = S2.enDocAfterFR : txt = txtDocAfterFR
            Case "btSetDocAfterEN" : id = S2.enDocAfterEN : txt = txtDocAfterEN
            ' Case Else is reached only by btSetDocAfterDE.
            Case Else : id = S2.enDocAfterDE : txt = txtDocAfterDE
        End Select
        Dim edit As New ValdeNia.editor
        ' The current ST2 value and the text box text are passed to the editor as they are. No
        ' database connection is opened in this handler.
        edit.GetDocument(ST2(id), txt.Text)
    End Sub

    ''' <summary>
    ''' One handler serves the six web-module colour buttons. Each button shows its colour as its
    ''' BackColor and as an HTML caption.
    ''' </summary>
    Private Sub SelectColor_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btinternetGetBGcolor.Click, btinternetbgbar.Click, btInternetbgcurrentbar.Click, btInternetText1.Click, btInternetText2.Click, btInternetBGCalculation.Click
        Dim bt As Button = sender
        ' The dialog opens on the button's current colour, so confirming without a change stores
        ' that same colour.
        ColorDialog1.Color = bt.BackColor
        ' Cancelling leaves the button, its caption and ST2 untouched.
        If ColorDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
        bt.BackColor = ColorDialog1.Color
        ' A colour without a known name is shown as a hex code, for example "#FF8000".
        bt.Text = ColorTranslator.ToHtml(bt.BackColor)
        Select Case bt.Name
            ' ToArgb of an opaque colour is negative and never 0. For example, opaque black is
            ' -16777216. This keeps the stored value apart from the 0 that LoadSettings reads as
            ' no colour saved.
            Case "btinternetGetBGcolor" : ST2(S2.enInternetBGcolor) = bt.BackColor.ToArgb
            Case "btinternetbgbar" : ST2(S2.enInternetGBBAR) = bt.BackColor.ToArgb
            Case "btInternetbgcurrentbar" : ST2(S2.enInternetBGCurrentBar) = bt.BackColor.ToArgb
            Case "btInternetText1" : ST2(S2.enInternetText1) = bt.BackColor.ToArgb
            Case "btInternetText2" : ST2(S2.enInternetText2) = bt.BackColor.ToArgb
            Case Else : ST2(S2.enInternetBGCalculation) = bt.BackColor.ToArgb
        End Select
    End Sub

    ' Stores a file in tblpictures under picture id lID, raising its version so that readers
    ' fetch it again.
    Private Sub SavePicture(ByVal lID As Integer, ByVal lFile As String)
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' The ID is passed as a parameter, not joined into the SQL text.
            Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "select * from tblpictures where fldpictureid = ?;", lID)
            ' With no row for this ID, a new one starts at version 0, so the increment below
            ' stores 1. An existing version 4 becomes 5.
            If rs.EOF Then
                rs.AddNew()
                rs.Fields("fldpictureid").Value = lID
                rs.Fields("fldversion").Value = 0
            End If
            rs.Fields("fldversion").Value = rs.Fields("fldversion").Value + 1
            ' Only the file name is kept, not its folder. That name is what LoadSettings later
            ' shows in the attachment boxes.
            rs.Fields("fldfilename").Value = IO.Path.GetFileName(lFile)
            ' The whole file is read into memory. A missing or locked file throws before Update,
            ' so the row is not written and the error goes to Errorhandler.
            rs.Fields("fldpicture").Value = IO.File.ReadAllBytes(lFile)
            rs.Update()
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub

    Private Sub AddAttachment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAddAtt1.Click, btAddAtt2.Click, btAddAtt3.Click, btAddAtt4.Click, btAddAtt5.Click
        ' The last character of the button name gives the slot number, for example btAddAtt3 gives
        ' 3. This works for single-digit names only, which covers 1 to 5.
        Dim n As Integer = CInt(Strings.Right(CType(sender, Control).Name, 1))
        OpenFileDialog1.Filter = "*.*|*.*"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' Attachment n is stored as Attachement1 + n - 1, so attachment 3 uses Attachement1 +
            ' 2. This relies on the five attachment IDs being consecutive.
            SavePicture(DBPictures.Attachement1 + n - 1, OpenFileDialog1.FileName)
            ' Controls(key) searches only the direct children of GroupBox18, so the txtAtt boxes
            ' must sit directly in that group box.
            GroupBox18.Controls("txtAtt" & n).Text = IO.Path.GetFileName(OpenFileDialog1.FileName)
        End If
    End Sub

    Private Sub DeleteAttachment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btDeleteAtt1.Click, btDeleteAtt2.Click, btDeleteAtt3.Click, btDeleteAtt4.Click, btDeleteAtt5.Click
        Dim n As Integer = CInt(Strings.Right(CType(sender, Control).Name, 1))
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        ' Deleting an ID that has no row simply affects nothing.
        ExecuteWithParameters(dbconn, "delete from tblpictures where fldpictureid = ?;", DBPictures.Attachement1 + n - 1)
        mysql.Close(dbconn)
        GroupBox18.Controls("txtAtt" & n).Text = ""
    End Sub

    Private Sub btSelectCustomerLogo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSelectCustomerLogo.Click
        OpenFileDialog1.Filter = "*.bmp|*.bmp"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim logofile As String = IO.Path.Combine(GlobalDir, "customerlogo.bmp")
            ' The old image is dropped from the box before the file under GlobalDir is
            ' overwritten.
            picLogo.Image = Nothing
            IO.File.Copy(OpenFileDialog1.FileName, logofile, True)
            ' The copy in GlobalDir is stored, not the original. LoadSettings reloads the logo
            ' from that same path.
            SavePicture(DBPictures.CustomerLogo, logofile)
            picLogo.Load(logofile)
        End If
    End Sub

    Private Sub btSelectconditions_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSelectconditions.Click
        OpenFileDialog1.Filter = "*.rtf|*.rtf"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            Dim conditions As String = IO.Path.Combine(GlobalDir, "conditions.rtf")
            ' Overwriting is allowed, so each selection replaces the previous conditions file.
            ' LoadSettings reads it back from the same path.
            IO.File.Copy(OpenFileDialog1.FileName, conditions, True)
            SavePicture(DBPictures.Conditions, conditions)
            rtfConditions.LoadFile(conditions)
        End If
    End Sub

    Private Sub btSelectBackground_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btSelectBackground.Click
        OpenFileDialog1.Filter = "*.bmp;*.jpg;*.gif;*.png|*.bmp;*.jpg;*.gif;*.png"
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            ' The background path is kept in the register through CM, not in ST or the database.
            ' LoadSettings reads it back with GetRegister.
            CM.SaveRegister("Common", "Background", OpenFileDialog1.FileName)
            picBackground.Image = New Bitmap(OpenFileDialog1.FileName)
            txtBackground.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub SelectFolder_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btFileLocation.Click, btWingsExportLocation.Click
        ' Any sender other than btFileLocation is treated as the Wings export button.
        Dim txt As TextBox = If(sender Is btFileLocation, txtFileLocation, txtWingsExportLocation)
        ' The browser opens at the path already typed in the box. Cancelling leaves the text as it
        ' was.
        Dim fb As New FolderBrowserDialog With {.SelectedPath = txt.Text}
        If fb.ShowDialog() = DialogResult.OK Then txt.Text = fb.SelectedPath
    End Sub

    ' The "test" buttons open the terms-and-conditions address typed beside them.
    Private Sub TestUrl_Click(ByVal sender As Object, ByVal e As EventArgs) Handles Button20.Click, Button23.Click, Button24.Click, Button25.Click
        ' Button20 opens the Dutch address, Button23 the French, Button24 the English, and any
        ' other sender the German.
        Dim url As String = If(sender Is Button20, txtInternetAVNL, If(sender Is Button23, txtInternetAVFR, If(sender Is Button24, txtInternetAVEN, txtInternetAVDE))).Text
        Try
            ' The address is handed to the shell. An empty or invalid value throws and is shown
            ' with the address as the caption.
            Process.Start(url)
        Catch ex As Exception
            MessageBox.Show(ex.Message, url)
        End Try
    End Sub

    Private Sub Combo_DropDown(ByVal sender As Object, ByVal e As EventArgs) Handles cbExpertMAnalytischeModule.DropDown, cbExpertMVerkoopDagboek.DropDown, cbInternetCorXForObject.DropDown, cbInternetCorYForObject.DropDown, cbInternetLayout.DropDown, cbLayoutArrivalSwitch.DropDown, cbLayoutWidth.DropDown, cbLayouttHeight.DropDown, cbReservationType.DropDown, cbReservationstatus.DropDown, cbVersionWebModule.DropDown, cbWeatherLocations.DropDown, cboDefaultCountry.DropDown
        ' One handler serves the thirteen combos. CM.GetCombo receives the combo that is dropping
        ' down as the sender.
        CM.GetCombo(sender)
    End Sub

    ' A module switched off hides its settings page.
    Private Sub chkEnergy_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkEnergy.CheckedChanged
        energy.TabVisible = chkEnergy.Checked
    End Sub

    Private Sub chkInvoice_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkInvoice.CheckedChanged
        ' This handler and the energy one do not check blnLoading. When LoadSettings sets
        ' chkEnergy and chkInvoice, they also fire, and that is how both tabs get their starting
        ' visibility.
        Invoice.TabVisible = chkInvoice.Checked
    End Sub

    Private Sub chkPlanningPerYear_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkPlanningPerYear.CheckedChanged
        ' While LoadSettings is filling the controls, blnLoading stops this change from being
        ' written back into ST1.
        If blnLoading Then Exit Sub
        ST1(S1.enplanningPerYear) = chkPlanningPerYear.Checked
    End Sub

    Private Sub chkTariffTO_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTariffTO.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(S1.TarifTO) = chkTariffTO.Checked
        ' The reservation type list is rebuilt after each real change. During loading,
        ' LoadSettings calls InsertReservationType itself once all the tariff boxes are set.
        CM.InsertReservationType(cbReservationType)
    End Sub

    Private Sub chkTariffMidWeekEnd_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTariffMidWeekEnd.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(S1.TariffMidWeekEnd) = chkTariffMidWeekEnd.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub

    Private Sub chkTariffVisitors_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkTariffVisitors.CheckedChanged
        If blnLoading Then Exit Sub
        ST1(S1.TariffVisitor) = chkTariffVisitors.Checked
        CM.InsertReservationType(cbReservationType)
    End Sub

    Private Sub documents_Click(ByVal sender As Object, ByVal e As EventArgs) Handles documents.Click
    End Sub

    Private Sub vsEnergyProducts_CellButtonClick(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsEnergyProducts.CellButtonClick
        ' Only the button in the product column does anything. Buttons in other columns are
        ' ignored.
        If vsEnergyProducts.Cols(e.Col).Name <> "product" Then Exit Sub
        Dim description As String = ""
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim id As Long = CM.SelectProduct(dbconn, description, enTypeProduct.ALL, False)
        mysql.Close(dbconn)
        ' The cell holds a lstItem with the product ID and description, in the same form
        ' LoadSettings uses. An ID of 0 or below leaves the cell as it was.
        If id > 0 Then vsEnergyProducts(e.Row, e.Col) = New lstItem(id, description, "", 0)
    End Sub

    ' Deleting only hides the row; the save flags it deleted.
    Private Sub ToolStripButton10_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton10.Click
        ' Row 0 is the header and -1 means no current row, so neither is hidden.
        If vsDocCategory.Row > 0 Then vsDocCategory.Rows(vsDocCategory.Row).Visible = False
    End Sub

    Private Sub ToolStripButton12_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton12.Click
        ' The same rule applies here: only a data row is hidden, and the save step deals with it
        ' later.
        If vsObjectCriteria.Row > 0 Then vsObjectCriteria.Rows(vsObjectCriteria.Row).Visible = False
    End Sub

    Private Sub btAddDefaultProduct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btAddDefaultProduct.Click
        Dim description As String = ""
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim id As Long = CM.SelectProduct(dbconn, description, enTypeProduct.ALL, False)
        mysql.Close(dbconn)
        ' The list does not check for duplicates, so the same product can be added twice.
        If id > 0 Then lstDefaultProducts.Items.Add(New lstItem(id, description, "", 0))
    End Sub

    Private Sub btDeletedefaultproduct_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btDeletedefaultproduct.Click
        ' SelectedIndex -1 means nothing is selected, so nothing is removed.
        If lstDefaultProducts.SelectedIndex > -1 Then lstDefaultProducts.Items.RemoveAt(lstDefaultProducts.SelectedIndex)
    End Sub
End Class
