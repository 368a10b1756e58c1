' Copies the settings form's controls into the shared arrays ST1, ST2 and ST3 by fixed index, and
' then writes those arrays to the database through the connection the caller passes in. Most
' checkboxes go to ST1, numbers mostly to ST2 and text mostly to ST3, while several grids and
' lists are first packed into delimited strings. Once the arrays are filled, each of the three
' settings tables gets one REPLACE statement covering ids 0 to 400 for terminal 0. A few entries
' are then written again for the current terminal, and related tables are saved by sibling methods
' or rebuilt from grids. One outer handler reports any failure with the last SQL text and a stage
' counter, and the Finally block restores the cursor.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal

Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves every setting on the form. The arrays are filled before any SQL runs because the
    ''' statements near the end read them, so a value assigned after the write loop would not reach
    ''' the settings tables in this call.
    ''' </summary>
    Private Sub SaveCommonSettings(ByVal dbconn As ADODB.Connection)

        '------------------------------------------------------------
        'Globale error handeling variables
        '------------------------------------------------------------
        Dim clmysql As New JalveRix.clMySQL
        ' Stage counter raised between groups of steps. Its value when an exception occurs is
        ' passed to the error handler to show roughly how far the save got.
        Dim tel As Integer = 0
        ' Holds the most recent SQL text so the catch block can report the statement that was
        ' being built or run.
        Dim mysqlexpr As String = ""
        Try
            ' The Finally block restores the default cursor even when the save fails part way.
            Me.Cursor = Cursors.WaitCursor
            '------------------------------------------------------------
            'Check for energy, not for erg, but to dime up the form Energy for Erg services
            '------------------------------------------------------------
            ST2(166) = IIf(chkEnergy1.Checked, 1, 0)
            ST2(171) = IIf(chkEnergy2.Checked, 1, 0)
            ST2(176) = IIf(chkEnergy3.Checked, 1, 0)
            ST2(181) = IIf(chkEnergy4.Checked, 1, 0)

            'Energy 1
            ST2(169) = NUP1_1.Value
            ST2(170) = NUP1_2.Value

            'Energy 2
            ST2(174) = NUP2_1.Value
            ST2(175) = NUP2_2.Value

            'Energy 3
            ST2(179) = NUP3_1.Value
            ST2(180) = NUP3_2.Value

            'Energy 4
            ST2(184) = NUP4_1.Value
            ST2(185) = NUP4_2.Value

            'general Invoice on Checkin
            ST1(37) = chkInvoice.Checked
            'general Invoice on Checkout
            ST1(43) = chkticket.Checked
            'An checkin show the deposit info
            ST1(135) = chkGuarantee.Checked

            ST1(36) = chkEnergy.Checked

            '------------------------------------------------------------
            'BTW settings
            '------------------------------------------------------------
            tel += 1
            ' Non-numeric text is ignored, so the previous rate stays in ST2 rather than being
            ' cleared; for example "6" is stored, while "six" leaves the old value in place.
            If IsNumeric(txtBTW1.Text) Then ST2(45) = txtBTW1.Text
            If IsNumeric(txtBTW2.Text) Then ST2(46) = txtBTW2.Text
            If IsNumeric(txtBTW3.Text) Then ST2(47) = txtBTW3.Text
            If IsNumeric(txtBTW4.Text) Then ST2(48) = txtBTW4.Text
            If IsNumeric(txtBTW5.Text) Then ST2(49) = txtBTW5.Text
            ST1(114) = chkArticlesOnProductSelection.Checked

            If IsNumeric(txtInsurrancePercentage.Text) Then ST2(91) = txtInsurrancePercentage.Text
            ' Derived flag: ST1(55) is True only when the stored percentage is above zero, so 2.5
            ' sets it and 0 clears it. If the box held non-numeric text, the comparison uses the
            ' earlier ST2(91).
            If ST2(91) > 0 Then ST1(55) = True Else ST1(55) = False
            '------------------------------------------------------------
            'General settings
            '------------------------------------------------------------
            tel += 1

            ST1(76) = chkCaptitalCity.Checked
            ST1(61) = chkCapitalIDCARD.Checked
            ' ST2(72) and ST2(73) are also written again under the current terminal after the main
            ' write loop.
            ST2(72) = nupBefore.Value
            ST2(73) = nupAfter.Value
            Dim selectedtype As clsLibrary.lstItem = CType(cbReservationType.SelectedItem, clsLibrary.lstItem)
            ' With no selection the cast gives Nothing, and ST2(54) keeps its earlier value.
            If Not IsNothing(selectedtype) Then ST2(54) = selectedtype.GetID()
            '------------------------------------------------------------
            'Discount settings
            '------------------------------------------------------------
            tel += 1
            ST1(44) = chkUseDiscount.Checked
            ST1(128) = chkDiscountInProduct.Checked
            ST1(160) = chkCheckOtherReservations.Checked
            ST1(109) = chkCheckPersons.Checked
            ST1(108) = chkCreateInvoiceAfterCheckOut.Checked
            ST1(3) = chkCreateTicketAfterCheckout.Checked
            ST1(182) = chkNoTicketOnCalculation.Checked

            ST2(117) = nupPayTerm1.Value
            ST2(118) = nupPayTerm2.Value
            ST2(116) = nupPayPercent.Value

            '-----------------------------------
            'OBJECTS
            '----------------------------------
            ST1(162) = chkOBJtxt1.Checked
            ST1(163) = chkOBJtxt2.Checked
            ST1(164) = chkOBJtxt3.Checked
            ST1(165) = chkOBJtxt4.Checked
            ST1(166) = chkOBJtxt5.Checked

            tel += 1
            '------------------------------------------------------------
            'Invoice settings
            '------------------------------------------------------------
            If chkInvoiceFixedOnPrint.Checked Then ST2(84) = 1 Else ST2(84) = 0
            tel += 1
            ST1(158) = chkInvoiceForce.Checked
            ST2(159) = nupInvoiceYear.Value
            ST1(58) = chkWarrantyOnInvoice.Checked
            ST1(138) = chkWarrantyOnCheckout.Checked
            '------------------------------------------------------------
            'Global settings
            '------------------------------------------------------------
            ST1(5) = chkKTP.Checked
            ST1(6) = chkAgenda.Checked
            ST1(7) = chkAgendaReminders.Checked
            ST1(8) = chkSendBlindCopy.Checked
            ST3(104) = txtMailserver.Text
            ST3(105) = txtemailadress.Text
            ' The control is cast to the C1 input textbox so its typed Value is read instead of
            ' its Text.
            ST2(85) = CType(txtpayday, C1.Win.C1Input.C1TextBox).Value
            ST1(9) = chkPrintLayoutPortrait.Checked
            ST1(46) = chkNISYear.Checked
            ST1(47) = chkNISSeason.Checked
            ST1(272) = chkNISvisitors.Checked
            ST1(13) = chknocheckEnddate.Checked
            ST1(15) = chkNoPayterm.Checked
            tel += 1
            ST1(16) = chkReportInvoiceSmall.Checked
            ST1(20) = chkSaveOutgoingMail.Checked
            ST1(21) = chkRemoveMailAttachements.Checked
            ST1(22) = chkCapitalName.Checked
            ST1(23) = chkCapitalFirstname.Checked
            ST1(24) = chkCapitalAdress.Checked
            ST1(25) = chkCapitalstate.Checked
            ST1(26) = chkDefaultMethod.Checked

            ST2(191) = CType(nmAgeAdult, C1.Win.C1Input.C1TextBox).Value
            ST2(192) = CType(nmAgeChild2, C1.Win.C1Input.C1TextBox).Value

            ST1(27) = chkPeriodDescriptionOnCalculation.Checked
            ST1(29) = chkErrorMail.Checked
            ST1(30) = chknoMessageForTariffObject.Checked
            ST1(194) = chkInternetFullAutomatic.Checked

            ST3(113) = txtMailserverUID.Text
            ST3(114) = txtMailserverPWD.Text
            ST1(198) = chkHandlePOP3Plain.Checked
            ST3(115) = txtExportInvoice.Text
            ST3(116) = txtdatabasename.Text

            ST3(69) = txtCassysHost.Text
            ST3(70) = txtCassysDatabase.Text
            ST3(71) = txtCassysUID.Text
            ST3(72) = txtCassysPWD.Text
            ST3(73) = txtCassysTime.Text

            'MySql webshop connection
            ST3(82) = txtHostShop.Text
            ST3(83) = txtDatabaseShop.Text
            ST3(84) = txtUIDShop.Text
            ST3(85) = txtPWDShop.Text

            ST1(69) = chkFirstCharCapital.Checked
            ST2(195) = CType(nmControleDate, C1.Win.C1Input.C1TextBox).Value
            ST1(202) = chkCalculationPerNight.Checked
            ST1(203) = chkNoErrorMail.Checked
            ST1(204) = chkNoInternet.Checked
            ST1(205) = chkNoHTMLmail.Checked
            ST1(322) = chksizespecial.Checked
            ST1(318) = chkOpenWarrantyOnInRegistration.Checked

            ' With no selection the user is warned, but the save still continues and ST2(196)
            ' keeps its previous value.
            If cbReservationstatus.SelectedIndex > -1 Then
                ST2(196) = (CType(cbReservationstatus.SelectedItem, clsLibrary.lstItem)).GetID()
            Else
                MessageBox.Show("Standaard reserveringstatus is niet geldig", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button1)
            End If

            ST3(117) = txtInvoiceDescription.Text
            ST3(118) = txtCreditDescription.Text
            ST1(206) = chkRepayOnCustomerAccount.Checked

            ST1(98) = chkExpertMAnalytical.Checked
            ST3(55) = txtExpertMKey1.Text
            ' SelectedIndex is shifted by one, so the first entry is stored as 1 and no selection
            ' (-1) as 0.
            ST2(130) = cbExpertMAnalytischeModule.SelectedIndex + 1
            ' Val takes the leading number of the text and gives 0 when the text does not start
            ' with one, so "12ab" stores 12 and "ab" stores 0.
            ST2(137) = Val(txtExpertMCustomerAccount.Text)
            ST2(138) = Val(txtExpertMDefaultAccount.Text)
            ST3(59) = txtExpertMDiverse.Text
            ST3(60) = txtExpertMTVA.Text
            ST3(61) = txtExpertMCredit.Text
            ST2(140) = cbExpertMVerkoopDagboek.SelectedIndex + 1

            ' ST1(207) is also stored again under the current terminal further down.
            ST1(207) = chkPrintPaymentCash.Checked
            ST3(120) = txtCampingBarometer.Text
            ST1(209) = chkFicheLuxemburg.Checked
            ST1(210) = chkDeleteWarranty.Checked
            ST1(211) = chkObjectSelectionAfterTariff.Checked
            ST1(212) = chkAutoWarrantyPayBack.Checked
            ST1(213) = chkRegisterWarrantyOnInvoice.Checked


            ST1(215) = chkalwaysticketforpayment.Checked
            ST1(216) = chkNoAttachementOnMailing.Checked

            ST3(122) = txtcontractant1.Text
            ST3(123) = txtcontractant2.Text

            ST1(218) = chkAutoPrintInvoicedocument.Checked
            ST1(219) = chkExportInvoiceUFT8.Checked

            ST1(220) = chkStopWebInterface.Checked
            ST3(124) = txtwebModuleMailAdress.Text
            ST3(125) = txtWebModuleMailName.Text

            ST1(221) = chkPrintLogementOnTicket.Checked
            ST1(222) = chkAutodiscount.Checked
            ' The printer name in ST3(126) is written per terminal after the main loop, together
            ' with ST3 entries 128, 130, 135, 137 and 138.
            ST3(126) = cbPrinters.Text
            ST1(223) = chkPrintLogementAsdocument.Checked
            ST3(127) = txtSubjectWebModule.Text

            ST1(225) = chkNoPreload.Checked

            ST1(226) = chkWebInterfaceMailFromCustomer.Checked
            ST1(227) = chkWebInterfaceDefaultTitle.Checked

            ST1(228) = chkAutoDetectRentingProducts.Checked
            ST1(229) = chkAnimalCountOnReservation.Checked

            ST1(230) = chkOldInvoicePrinter.Checked
            ST3(128) = txtFileLocation.Text
            ST1(S1.enplanningPerYear) = chkPlanningPerYear.Checked

            ST1(233) = chkreservationTabProtection.Checked

            ST2(201) = upDefaultObjectSize.Value
            ST2(202) = upWingsdossier.Value
            ST3(129) = txtWingsBookcode.Text
            ST3(130) = txtWingsExportLocation.Text
            ST1(236) = chkwingshighNumbering.Checked
            ST3(131) = txtwingsrootpath.Text
            ST2(203) = nupWingsClientServer.Value

            ST1(237) = chkLayoutColorDepArr.Checked
            ST2(207) = txtLuEstablishment.Text
            ST2(208) = txtLULandLordCategory.Text
            ST2(209) = txtLuTownCode.Text
            ST2(210) = nupDocBefore.Value
            ST2(215) = nupDocAfter.Value

            ST3(133) = udCATport.Value
            ST3(132) = txtCATip.Text
            ' The eighteen card boxes are joined with a semicolon between each pair, giving 17
            ' separators even when boxes are empty, so every field keeps its position, e.g.
            ' "A;;B;...".
            ST3(134) = txtCARDCARD1.Text & ";" + txtCATCARD2.Text & ";" + txtCATCARD3.Text & ";" + txtCARDCARD4.Text & ";" + txtCARDCARD5.Text & ";" + txtCARDCARD6.Text & ";" + txtCARDCARD7.Text & ";" + txtCARDCARD8.Text & ";" + txtCARDCARD9.Text & ";" + txtCARDCARD10.Text & ";" + txtCARDCARD11.Text & ";" + txtCARDCARD12.Text & ";" + txtCARDCARD13.Text & ";" + txtCARDCARD14.Text & ";" + txtCARDCARD15.Text & ";" + txtCARDCARD16.Text & ";" + txtCARDCARD17.Text & ";" + txtCARDCARD18.Text


            ST1(241) = chkSaldoOnCard.Checked
            ST3(135) = txtCATREADER.Text
            ST1(243) = chkCATLocks.Checked
            ST3(138) = txtCATPrinter.Text
            ST3(137) = txtDalnorio.Text
            ST1(245) = chkTransCalc.Checked
            ST1(246) = chkNotranslationEnergy.Checked

            ST1(247) = chkBreakfast.Checked
            ST1(248) = chkDefaultMaildoc.Checked
            ST1(249) = chkChangeStatus.Checked
            ST1(251) = chkGuaranteeEnergy.Checked
            ST1(252) = chkKeyExtra.Checked
            ST1(253) = chkCreditCard.Checked

            ST1(254) = chkCATMasterkey.Checked
            ST1(255) = chkCATlocations.Checked
            ST1(256) = chkCATMultipleCards.Checked
            ST3(139) = txtCATPrimaryCard.Text
            ST3(140) = txtCATSecondaryKaart.Text
            ST3(141) = txtCATCompanyName.Text

            ST3(142) = txtCATFreetext1.Text
            ST3(143) = txtCATFreetext2.Text
            ST3(144) = txtCATFreetext3.Text
            ST3(145) = txtCATFreetext4.Text
            ST2(224) = txtCATPOINTS2.Value
            ST2(225) = txtCATPOINTS3.Value

            ' Stored as the raw SelectedIndex, so here the first entry is 0 and no selection is
            ' -1, unlike the +1 fields above.
            ST2(228) = cbVersionWebModule.SelectedIndex

            ST2(229) = cbInternetCorXForObject.SelectedIndex
            ST2(230) = cbInternetCorYForObject.SelectedIndex

            ST3(148) = txtInternetAVNL.Text
            ST3(149) = txtInternetAVFR.Text
            ST3(150) = txtInternetAVEN.Text
            ST3(151) = txtInternetAVDE.Text
            ST3(152) = cbWeatherLocations.Text

            ST3(153) = txtProxyadress.Text
            ST3(154) = txtProxyport.Text
            ST3(155) = txtProxyusername.Text
            ST3(156) = txtproxypassword.Text

            ST1(259) = chkChangeResAfterPrintfiche.Checked
            ST1(260) = chkMidWeekEndInPeriods.Checked

            ST1(261) = chkHotelService.Checked
            ST2(240) = cbLayoutArrivalSwitch.SelectedIndex + 1
            ST1(262) = chkAllReservationOnLayout.Checked
            ST1(263) = chkAutoRefreshPlanning.Checked
            ST1(265) = chkLoadNewTicket.Checked

            ST3(158) = txtcss.Text
            ' CInt of a Boolean gives -1 for True and 0 for False, so this numeric setting holds
            ' -1 when checked.
            ST2(249) = CInt(chkResetProductQTY.Checked)
            ST1(267) = chkNoPDFAttachements.Checked
            ST1(268) = chkExportTicket.Checked
            ST1(331) = chkPersonCountNis.Checked
            ST2(252) = txtDammageCoefficient.Text

            ST3(165) = txticyserver.Text
            ST3(166) = txticyusername.Text
            ST3(167) = txtICYpassword.Text

            ST3(52) = txtPOP3mailserver.Text
            ST3(53) = txtPOP3username.Text
            ST3(54) = txtpop3password.Text
            ST1(278) = chkPOP3SSL.Checked
            ST2(263) = nmSSLPortnum.Value
            ST1(279) = chkRecheckPayTermOnDocument.Checked

            ST1(281) = chkResizeForms.Checked
            ST1(283) = chkQuestionChangePayterm.Checked
            ' The value is kept only when it is exactly five characters long, e.g. "01-07". Any
            ' other length clears the box and stores an empty string.
            If Not txtDammageStart.Text.Length = 5 Then txtDammageStart.Text = ""
            ST3(163) = txtDammageStart.Text

            ST1(282) = chkUserFinancial.Checked
            ST1(284) = chkSMTPSSL.Checked
            ST2(265) = npSMTPPortnumber.Value

            ST1(285) = chkStartTLS.Checked
            ST1(286) = chkbookdirectextrapersons.Checked
            ST1(287) = chkbookdirectbirthplace.Checked
            ST1(288) = chkbookdirectidcard.Checked
            ST1(289) = chkbookdirectcarid.Checked
            ST3(199) = txtbookdirectkey.Text
            ST3(200) = txtbookdirectmultipaysaveapikey.Text
            ST3(198) = txtbookdirecturl.Text
            ST3(201) = txtURLconditions.Text
            ST3(202) = txturlprivacy.Text
            ST1(290) = chkBookDirectFullConfirmation.Checked
            ST1(291) = chkBookDirectMultiSavePay.Checked
            ST1(292) = chkBookDirectPassword.Checked

            ST2(275) = pnlayoutobjectscale.Value

            ST1(295) = chkWhiteSquareOnObjectOnLayoutForClipboard.Checked
            ST1(296) = chkbookdirectremovenonpayedreservations.Checked
            ' With no selection DirectCast yields Nothing and the GetID call throws. The local
            ' handler turns that into 0 instead of ending the whole save.
            Try
                ST2(277) = DirectCast(cbNewStatusAfterNewFromWebiste.SelectedItem, clsLibrary.lstItem).GetID()
            Catch ex As Exception
                ST2(277) = 0
            End Try

            ST1(297) = chkQtyPersonsOnPlanning.Checked
            ST1(320) = chkICYSSL.Checked
            ST2(290) = nmICYPORT.Value

            ST1(298) = chkStatusNewFromWebsite.Checked
            ST1(299) = chkStatusReservation.Checked
            ST1(300) = chkStatusOption.Checked
            ST1(301) = chkStatusForNow.Checked
            ST1(302) = chkStatusDefinitif.Checked
            ST1(303) = chkStatusArrived.Checked
            ST1(304) = chkStatusPayed.Checked
            ST1(305) = chkStatusArrivedAndPayed.Checked
            ST1(306) = chkStatusDone.Checked
            ST1(307) = chkStatusSpecial01.Checked
            ST1(308) = chkStatusSpecial02.Checked
            ST1(309) = chkStatusSpecial03.Checked
            ST1(310) = chkStatusSpecial04.Checked
            ST1(311) = chkStatusSpecial05.Checked
            ST1(312) = chkStatusSpecial06.Checked
            ST1(313) = chkStatusSpecial07.Checked
            ST1(314) = chkStatusSpecial08.Checked
            ST1(315) = chkStatusSpecial09.Checked
            ST1(316) = chkStatusSpecial10.Checked
            ST1(321) = chkNoMessagePayterm.Checked

            ST3(207) = txtStatusSpecial01.Text
            ST3(208) = txtStatusSpecial02.Text
            ST3(209) = txtStatusSpecial03.Text
            ST3(210) = txtStatusSpecial04.Text
            ST3(211) = txtStatusSpecial05.Text
            ST3(212) = txtStatusSpecial06.Text
            ST3(213) = txtStatusSpecial07.Text
            ST3(214) = txtStatusSpecial08.Text
            ST3(215) = txtStatusSpecial09.Text
            ST3(216) = txtStatusSpecial10.Text

            ST1(317) = chkSalesOnlyOnTicket.Checked
            ST1(319) = chkForceUTF8.Checked
            ST3(225) = txtValvaDexAccount.Text
            ST3(226) = txtValvaDexPWD.Text

            ST2(291) = nmCATSwimCard.Value

            ST3(223) = txtSMSACCOUNT.Text
            ST3(224) = TXTSMSPASSWORD.Text
            ' Both Camping Care pairs show settings 227 and 228; the box changed since the last save
            ' gives its value to the other, so an edit on either tab is kept.
            If txt_cc_private.Text = ST3(227) Then txt_cc_private.Text = txtccPrivateKey.Text Else txtccPrivateKey.Text = txt_cc_private.Text
            If txt_cc_endpoint.Text = ST3(228) Then txt_cc_endpoint.Text = txtccEndPoint.Text Else txtccEndPoint.Text = txt_cc_endpoint.Text
            ' After the two lines above, both boxes of each pair hold the same text, so these four
            ' assignments store the same values whichever box is read last.
            ST3(227) = txtccPrivateKey.Text
            ST3(228) = txtccEndPoint.Text
            ST3(228) = txt_cc_endpoint.Text
            ST3(227) = txt_cc_private.Text
            ST3(247) = txtPresysWebAccountUUID.Text
            ST1(329) = chkDetectLateDeparture.Checked
            ST3(248) = txtReplyto.Text
            ' Stored as 2 when checked and 0 otherwise.
            If chkStrucMedInvoice.Checked Then ST2(251) = 2 Else ST2(251) = 0

            ' Non-numeric text stores 0 here, unlike the rate boxes above, which keep the old
            ' value.
            If IsNumeric(txtvoorschot.Text) Then ST2(242) = txtvoorschot.Text Else ST2(242) = 0

            ' CInt rounds to the nearest whole number, with ties going to the even number, so
            ' "12.5" stores 12 and "13.5" stores 14. Non-numeric text keeps the previous size.
            If IsNumeric(cbLayoutWidth.Text) Then ST2(238) = CInt(cbLayoutWidth.Text)
            If IsNumeric(cbLayouttHeight.Text) Then ST2(239) = CInt(cbLayouttHeight.Text)

            If cbInternetLayout.SelectedIndex > -1 Then
                Dim lstlayout As clsLibrary.lstItem = CType(cbInternetLayout.SelectedItem, clsLibrary.lstItem)
                ST2(231) = lstlayout.GetID
            End If
            ' ST3(136) is rebuilt from scratch. Each lock row becomes id;description;object, and
            ' rows are joined with "|", so two rows give "3;Front;A12|4;Back;B07".
            Dim i As Integer = 1
            ST3(136) = ""
            ' Reads rows 1 to Count-2, so neither the first nor the last grid row is stored; with
            ' 5 rows, rows 1, 2 and 3 are saved.
            While i <= vsCATLocks.Rows.Count - 2
                If ST3(136).Length > 0 Then ST3(136) &= "|"
                ST3(136) += vsCATLocks.Item(i, "id") & ";" & vsCATLocks.Item(i, "description") & ";" & vsCATLocks.Item(i, "object")
                i += 1
            End While

            ' Stored as 100 when checked and 0 otherwise.
            If chkdiscountdivider.Checked Then ST2(200) = 100 Else ST2(200) = 0

            ST1(330) = chkNisperinvoicegroup.Checked

            ' save info of energy in settings
            Dim teller As Integer = 1
            Dim lstItem As JalveRix.clsLibrary.lstItem
            Dim ponumber As Integer
            Dim energyinfo As String = ""

            While teller <= vsEnergyProducts.Rows.Count - 2
                ' The product cell is read as a list item, and the quantity cell is converted to
                ' Integer when assigned.
                lstItem = vsEnergyProducts.Item(teller, "product")
                ponumber = vsEnergyProducts.Item(teller, "qty")
                If energyinfo.Length > 0 Then energyinfo &= vbCr

                energyinfo &= lstItem.GetID & vbLf & ponumber
                teller += 1
            End While
            ST3(121) = energyinfo


            ST1(31) = chkExpertMPeriod.Checked

            '-----------------------------------------------
            'urnr: 000108
            'datum: 2010-01-13
            'toelichting: Inladen land x vervangen door enkel ID lezen en opslaan
            '-----------------------------------------------
            tel += 1
            ' As with the reservation type, no selection leaves ST2(160) unchanged.
            Dim country As lstCountry = CType(cboDefaultCountry.SelectedItem, lstCountry)
            If Not IsNothing(country) Then
                ST2(160) = country.GetID
            End If

            ' Default product ids are joined with ";". Str puts a leading space before
            ' non-negative numbers and Trim removes it, so ids 4 and 15 give "4;15".
            ST3(157) = ""

            Dim tempitem As JalveRix.clsLibrary.lstItem
            For Each tempitem In lstDefaultProducts.Items
                If ST3(157).Length > 0 Then ST3(157) &= ";"
                ST3(157) &= Trim(Str(tempitem.GetID()))

            Next

            ' Runs before the settings tables are written, so an exception here skips every later
            ' database write in this method.
            saveInvoiceGroup(dbconn)

            If chkAutoLogon.Checked Then
                CM.SaveRegister("Common", "Autologon", "1")
            Else
                CM.SaveRegister("Common", "Autologon", "0")
            End If

            CM.SaveRegister("Common", "AutologonName", Me.txtLogonUser.Text)


            tel += 1
            ' Each pass builds one multi-row REPLACE for one table, covering ids 0 to 400 (401
            ' rows) under terminal 0. The whole array is rewritten, including entries this form
            ' never assigns.
            Dim tablename() As String = {"tblsettings1", "tblsettings2", "tblsettings3"}
            Dim ii As Integer = 0
            Dim z As Byte = 0
            While z <= 2
                mysqlexpr = ""
                ii = 0
                While ii <= 400
                    If mysqlexpr.Length > 0 Then mysqlexpr += ","
                    Select Case z
                        Case 0
                            mysqlexpr += "(" & ii & ",0," & ST1(ii) & ")"
                        Case 1
                            ' Str writes numbers with a period as the decimal separator whatever
                            ' the current culture, which keeps the value valid in SQL. The leading
                            ' space it adds for non-negative values sits harmlessly inside the
                            ' tuple.
                            mysqlexpr += "(" & ii & ",0," & Str(ST2(ii)) & ")"
                        Case 2
                            ' Unset entries become an empty string so the Replace calls below do
                            ' not run on Nothing.
                            If IsNothing(ST3(ii)) Then ST3(ii) = ""
                            ' Backslashes are doubled before quotes are escaped, so the added
                            ' escape characters are not doubled again; O'Neil\x becomes
                            ' 'O\'Neil\\x'.
                            mysqlexpr += "(" & ii & ",0,'" & ST3(ii).Replace("\", "\\").Replace("'", "\'") & "')"
                    End Select
                    ii += 1
                End While
                ' In MySQL, REPLACE removes any existing row that collides on a unique key before
                ' inserting, so running this again overwrites the stored values instead of adding
                ' duplicates.
                mysqlexpr = "replace into " & tablename(z) & "(fldid,fldterminal,fldvalue)values" & mysqlexpr + ";"
                dbconn.Execute(mysqlexpr)
                z += 1

            End While
            tel += 1

            ' These rows repeat selected entries under the current terminal's number, so the
            ' values just written for terminal 0 are also stored for this terminal.
            mysqlexpr = "replace into tblsettings1 (fldid,fldterminal,fldvalue)values"
            mysqlexpr += "(" & 207 & "," & intTerminal & "," & ST1(207) & ");"
            dbconn.Execute(mysqlexpr)

            mysqlexpr = "replace into tblsettings2 (fldid,fldterminal,fldvalue)values"
            mysqlexpr += "(" & 72 & "," & intTerminal & "," & ST2(72) & ")"
            mysqlexpr += ",(" & 73 & "," & intTerminal & "," & ST2(73) & ");"
            dbconn.Execute(mysqlexpr)

            '------------------------------------------------------------
            'special fot the cashbirt
            '------------------------------------------------------------
            mysqlexpr = " replace into tblsettings3 (fldterminal,fldid,fldvalue)values"
            mysqlexpr += "(" & intTerminal & "," & 126 & ",'" & ST3(126).Replace("\", "\\").Replace("'", "\'") & "')"
            mysqlexpr += ",(" & intTerminal & "," & 128 & ",'" & ST3(128).Replace("\", "\\").Replace("'", "\'") & "')"
            mysqlexpr += ",(" & intTerminal & "," & 130 & ",'" & ST3(130).Replace("\", "\\").Replace("'", "\'") & "')"
            mysqlexpr += ",(" & intTerminal & "," & 137 & ",'" & ST3(137).Replace("\", "\\").Replace("'", "\'") & "')"
            mysqlexpr += ",(" & intTerminal & "," & 135 & ",'" & ST3(135).Replace("\", "\\").Replace("'", "\'") & "')"
            mysqlexpr += ",(" & intTerminal & "," & 138 & ",'" & ST3(138).Replace("\", "\\").Replace("'", "\'") & "');"
            dbconn.Execute(mysqlexpr)


            '---------------------------------------
            'Save Payment methods
            '---------------------------------------
            SavePayMethods(dbconn)

            '---------------------------------------
            'Save Customercriteria
            '---------------------------------------
            SaveCustomerCriteria(dbconn)
            '---------------------------------------
            'Save advertising
            '---------------------------------------
            SaveAdvertising(dbconn)

            tel += 1
            '---------------------------------------
            'Save Titles
            '---------------------------------------
            SaveTitles(dbconn)

            '---------------------------------------
            'Save documentcategories
            '---------------------------------------
            SaveDocumentCat(dbconn)

            '---------------------------------------
            'Save object criteria
            '---------------------------------------
            SaveObjectCriteria(dbconn)

            ' The table is emptied and rebuilt from the grid, so rows removed from the grid also
            ' disappear from the table.
            dbconn.Execute("delete from tblbookdirecturl;")
            Dim i2 As Integer = 1
            Dim clsource As String
            Dim clurl As String
            ' The limit here is Count-1, so every row after the first is read, including the last
            ' one.
            While i2 <= vsbookdirectsource.Rows.Count - 1
                clsource = vsbookdirectsource.Item(i2, "source")
                clurl = vsbookdirectsource.Item(i2, "url")
                Try
                    ' Rows with an empty source or url are skipped. A failing insert is logged
                    ' with its statement and the loop carries on. Because And evaluates both
                    ' sides, a cell holding Nothing makes Length throw, and the empty outer
                    ' handler then skips that row silently.
                    If clsource.Length > 0 And clurl.Length > 0 Then
                        mysqlexpr = "insert into tblbookdirecturl (fldsource,fldurl)values('" + clsource.Replace("\", "\\").Replace("'", "\'") & "','" + clurl.Replace("\", "\\").Replace("'", "\'") & "');"
                        Try
                            dbconn.Execute(mysqlexpr)
                        Catch ex As Exception
                            clmysql.Errorhandler(ex.Message, ex.ToString, False, mysqlexpr, 0, False, False)
                        End Try

                    End If

                Catch ex As Exception

                End Try

                i2 += 1
            End While


            ' Emptied and rebuilt. Each row's position in the grid, starting at 1, becomes its
            ' fldsort value.
            dbconn.Execute("delete from tblsms;")
            Dim i3 As Integer = 1
            Dim actionID As Integer
            Dim languageid As Integer


            While i3 <= vsSMS.Rows.Count - 2
                ' Language and action names are stored as their index in the global lists. A name
                ' that is not found makes IndexOf return -1, which falls back to 0.
                languageid = Array.IndexOf(clGlobal.SMS_languages, vsSMS.Item(i3, "fldlanguage"))
                If languageid < 0 Then languageid = 0
                actionID = Array.IndexOf(clGlobal.SMS_action, vsSMS.Item(i3, "fldaction"))
                If actionID < 0 Then actionID = 0
                ' Appending "" turns an empty cell into an empty string before the quote escaping.
                mysqlexpr = "insert into tblsms (fldlanguage,fldsort,fldmessage,fldaction)values(" & languageid & "," & i3 & ",'" & CStr(vsSMS.Item(i3, "fldmessage") & "").Replace("\", "\\").Replace("'", "\'") & "'," & actionID & ");"


                dbconn.Execute(mysqlexpr)
                i3 += 1
            End While

        Catch ex As Exception
            ' Any exception not caught locally ends all remaining steps. The handler receives the
            ' last SQL text and the stage counter.
            clmysql.Errorhandler(ex.Message, ex.ToString, False, mysqlexpr, tel, False, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
End Class
