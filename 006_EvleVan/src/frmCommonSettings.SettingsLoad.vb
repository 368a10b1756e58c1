' Fills the common settings form from stored configuration each time LoadSettings runs. Values
' come from three indexed collections: ST1 mostly feeds check boxes and visibility, ST2 holds
' numbers and record ids, and ST3 holds text. Stored ids are turned into names through lookups on
' one ADODB connection, which is opened at the start and closed near the end. The SMS, lock,
' book-direct, energy-product and attachment grids are filled from database tables and from
' delimited strings. A loading flag and suspended layout surround the work, some ST2 entries are
' written back when they are zero, and Option Strict Off allows the many implicit conversions
' between these values and control properties.
Option Strict Off
Option Explicit On

Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Partial Public Class frmCommonSettings
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Loads everything in one pass, and every step inside the Try shares the connection db. The
    ''' code after End Try sets the background image, the country list, the tab selection and the
    ''' final layout. It runs whether or not the Try completed, because the Catch does not rethrow.
    ''' </summary>
    Public Sub LoadSettings()
        ' Layout is suspended here and resumed at three later points. If an exception occurs
        ' before the first resume, the ResumeLayout(True) at the end of the method still runs
        ' after the Catch.
        Me.SuspendLayout()
        ' Set before any control is touched and cleared only in Finally, so it stays True for
        ' every assignment below, including when the load fails partway.
        blnLoading = True
        Try
            Cursor = Cursors.WaitCursor
            Invoice.Text = "Facturen"
            ' One connection serves all lookups and queries below. It is closed only at the end of
            ' the Try, so anything that receives db must run before that point.
            Dim db As ADODB.Connection = mysql.open("", "", "", "", True)

            ' The order of this list matters. Entries get ids 0 to 4 and are later indexed
            ' directly by the stored SMS language value, so their position fixes that mapping.
            ' When _ML is True the description comes from _TL, otherwise the Dutch fallback is
            ' used; the fifth entry has no translated form.
            Languages.Add(New lstItem(CStr(0), CStr(IIf(_ML, _TL(3058), "Nederlands")), "", 0))
            Languages.Add(New lstItem(CStr(1), CStr(IIf(_ML, _TL(3059), "Frans")), "", 0))
            Languages.Add(New lstItem(CStr(2), CStr(IIf(_ML, _TL(3060), "Engels")), "", 0))
            Languages.Add(New lstItem(CStr(3), CStr(IIf(_ML, _TL(3061), "Duits")), "", 0))
            Languages.Add(New lstItem(CStr(4), "Deens", "", 0))
            ' A grid ComboList takes its choices separated by "|", so the column gets a dropdown
            ' with the five descriptions in the same order as the list.
            vsTitles.Cols(1).ComboList = Languages(0).GetDescription & "|" & Languages(1).GetDescription & "|" & Languages(2).GetDescription & "|" & Languages(3).GetDescription & "|" & Languages(4).GetDescription

            Me.ResumeLayout()
            ' Adding rows is turned off while rows are inserted in code, and redraw is paused.
            ' Both are restored after the loop.
            vsSMS.AllowAddNew = False
            ' The two dropdowns use the first five SMS_languages and the first three SMS_action
            ' entries. A stored fldaction is used below as an index into SMS_action, so it must
            ' fall within the array's bounds.
            vsSMS.Cols("fldlanguage").ComboList = SMS_languages(0) & "|" & SMS_languages(1) & "|" & SMS_languages(2) & "|" & SMS_languages(3) & "|" & SMS_languages(4)
            vsSMS.Cols("fldaction").ComboList = SMS_action(0) & "|" & SMS_action(1) & "|" & SMS_action(2)
            vsSMS.Redraw = False
            Dim rsSMS As New ADODB.Recordset()
            ' Options 0 and 1 are ADO's forward-only cursor and read-only lock, which is enough
            ' for a single pass in fldsort order.
            rsSMS.Open("select * from tblsms order by fldsort;", db, 0, 1)
            Do Until rsSMS.EOF
                ' AddItem takes one tab-separated string per row. The leading Chr(9) leaves the
                ' first column empty, then language, action and message follow. For fldlanguage 2
                ' and fldaction 1, the row shows Languages(2)'s description and SMS_action(1). A
                ' language value outside 0 to 4 throws, and the Catch then ends the load.
                vsSMS.AddItem(Chr(9) & Languages(rsSMS.Fields("fldlanguage").Value).GetDescription & Chr(9) & SMS_action(rsSMS.Fields("fldaction").Value) & Chr(9) & (rsSMS.Fields("fldmessage").Value))
                rsSMS.MoveNext()
            Loop
            rsSMS.Close()
            vsSMS.AllowAddNew = True
            vsSMS.Redraw = True

            translate()

            '************************************************************************************************************
            '*                                   common
            CM.InsertReservationStatus(cbReservationstatus, False, False, ST2(196))

            ' Each status button gets the color held in ReservationStatus for its ResStatus
            ' member. The ten special-status buttons further down follow the same pattern.
            btProspect.BackColor = ReservationStatus(ResStatus.Prospect)
            btVoorlopig.BackColor = ReservationStatus(ResStatus.Voorlopig)
            btDefinitief.BackColor = ReservationStatus(ResStatus.Definitief)
            btAangekomen.BackColor = ReservationStatus(ResStatus.Aangekomen)
            btBetaald.BackColor = ReservationStatus(ResStatus.Betaald)
            btAangekomenBetaald.BackColor = ReservationStatus(ResStatus.Aangekomenbetaald)
            btAfgewerkt.BackColor = ReservationStatus(ResStatus.Afgewerkt)
            btDeparture.BackColor = ReservationStatus(ResStatus.departure)
            btArrival.BackColor = ReservationStatus(ResStatus.arrival)
            btVoorbehoud.BackColor = ReservationStatus(ResStatus.voorbehoud)
            btwebpending.BackColor = ReservationStatus(ResStatus.webPending)


            ' The four energy groups use indices five apart. Group n reads its enable flag from
            ' ST2(161 + 5n), two product ids from 162 + 5n and 163 + 5n, and two numbers from 164
            ' + 5n and 165 + 5n, so group 2 uses 171 to 175. Any nonzero flag checks the box.
            chkEnergy1.Checked = ST2(166) <> 0
            chkEnergy2.Checked = ST2(171) <> 0
            chkEnergy3.Checked = ST2(176) <> 0
            chkEnergy4.Checked = ST2(181) <> 0
            ' Undefined is written with its full path, so it is not resolved against the Languages
            ' list filled above.
            txtEnergy1_1.Text = CM.GetProductDescription(db, ST2(167), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy1_2.Text = CM.GetProductDescription(db, ST2(168), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy2_1.Text = CM.GetProductDescription(db, ST2(172), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy2_2.Text = CM.GetProductDescription(db, ST2(173), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy3_1.Text = CM.GetProductDescription(db, ST2(177), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy3_2.Text = CM.GetProductDescription(db, ST2(178), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy4_1.Text = CM.GetProductDescription(db, ST2(182), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy4_2.Text = CM.GetProductDescription(db, ST2(183), JalveRix.clGlobal.Languages.Undefined)

            ' A third product per group sits outside the five-index stride, at 245 to 248 in group
            ' order.
            txtenergy1_3.Text = CM.GetProductDescription(db, ST2(245), JalveRix.clGlobal.Languages.Undefined)
            txtenergy2_3.Text = CM.GetProductDescription(db, ST2(246), JalveRix.clGlobal.Languages.Undefined)
            txtenergy3_3.Text = CM.GetProductDescription(db, ST2(247), JalveRix.clGlobal.Languages.Undefined)
            txtEnergy4_3.Text = CM.GetProductDescription(db, ST2(248), JalveRix.clGlobal.Languages.Undefined)

            ' NumericUpDown.Value throws when given a value outside Minimum to Maximum. A stored
            ' number out of the control's range therefore ends the load in the Catch; only the
            ' invoice year below is range-checked first.
            NUP1_1.Value = ST2(169)
            NUP1_2.Value = ST2(170)
            NUP2_1.Value = ST2(174)
            NUP2_2.Value = ST2(175)
            NUP3_1.Value = ST2(179)
            NUP3_2.Value = ST2(180)
            NUP4_1.Value = ST2(184)
            NUP4_2.Value = ST2(185)


            '---------------------------------------------- format btn
            chkReservation.Checked = ST1(2)
            chkInvoice.Checked = ST1(37)
            chkticket.Checked = ST1(43)
            chkGuarantee.Checked = ST1(135)
            chkEnergy.Checked = ST1(36)
            ' The five boxes receive consecutive indices 45 to 49 as text, converted implicitly
            ' under Option Strict Off.
            txtBTW1.Text = ST2(45)
            txtBTW2.Text = ST2(46)
            txtBTW3.Text = ST2(47)
            txtBTW4.Text = ST2(48)
            txtBTW5.Text = ST2(49)
            '--------------------------------------------------------------

            chkArticlesOnProductSelection.Checked = ST1(114)

            txtInsurrance.Text = CM.GetProductDescription(db, ST2(90), JalveRix.clGlobal.Languages.Undefined)
            txtInsurrancePercentage.Text = ST2(91)
            chkCaptitalCity.Checked = ST1(76)
            chkCapitalIDCARD.Checked = ST1(61)
            nupBefore.Value = ST2(72)
            nupAfter.Value = ST2(73)

            chkTariffYear.Checked = ST1(82)
            chkTariffSeason.Checked = ST1(83)
            chkTariffPeriod.Checked = ST1(84)
            chkTarifDay.Checked = ST1(85)
            chkTariffMidWeekEnd.Checked = ST1(87)
            chkTariffTO.Checked = ST1(86)
            chkTariffVisitors.Checked = ST1(88)
            chkWeatherModule.Checked = ST1(258)

            chkMidWeekEndInPeriods.Checked = ST1(260)

            CM.InsertReservationType(cbReservationType)
            ' Selects the combo entry whose lstItem id equals ST2(54) and stops at the first
            ' match. If no entry matches, whatever selection the combo already had stays.
            For kk As Integer = 0 To cbReservationType.Items.Count - 1
                Dim lst As lstItem = CType(cbReservationType.Items.Item(kk), lstItem)
                If lst.GetID = ST2(54) Then
                    cbReservationType.SelectedIndex = kk
                    Exit For
                End If

            Next

            chkUseDiscount.Checked = ST1(44)
            chkDiscountInProduct.Checked = ST1(128)

            txtDiscountProduct.Text = CM.GetProductDescription(db, ST2(83), JalveRix.clGlobal.Languages.Undefined)
            chkCheckOtherReservations.Checked = ST1(160)
            chkCheckPersons.Checked = ST1(109)
            chkCreateInvoiceAfterCheckOut.Checked = ST1(108)
            chkCreateTicketAfterCheckout.Checked = ST1(3)
            chkNoTicketOnCalculation.Checked = ST1(182)
            nupPayTerm1.Value = ST2(117)
            nupPayTerm2.Value = ST2(118)
            nupPayPercent.Value = ST2(116)

            '//////////////////////DOCUMENTS////////////////////////////////////////////////////////////////////////
            txtDocument1.Text = CM.GetDocumentName(db, ST2(187))
            ' Each document box shows the name found for the document id stored at its index. The
            ' same lookup pattern repeats for the before/after, lodging and reset-password
            ' documents further down.
            txtDocument2.Text = CM.GetDocumentName(db, ST2(189))
            txtDocument5.Text = CM.GetDocumentName(db, ST2(50))
            txtDocument6.Text = CM.GetDocumentName(db, ST2(51))
            txtDocument7.Text = CM.GetDocumentName(db, ST2(52))
            txtDocument8.Text = CM.GetDocumentName(db, ST2(53))
            txtDocument9.Text = CM.GetDocumentName(db, ST2(74))
            txtDocument10.Text = CM.GetDocumentName(db, ST2(75))
            txtDocument11.Text = CM.GetDocumentName(db, ST2(76))
            txtDocument12.Text = CM.GetDocumentName(db, ST2(77))
            txtDocument13.Text = CM.GetDocumentName(db, ST2(78))
            txtDocument14.Text = CM.GetDocumentName(db, ST2(79))
            txtDocument15.Text = CM.GetDocumentName(db, ST2(80))
            txtDocument16.Text = CM.GetDocumentName(db, ST2(81))
            txtMailDocNL.Text = CM.GetDocumentName(db, ST2(220))
            txtMailDocFR.Text = CM.GetDocumentName(db, ST2(221))
            txtMailDocEN.Text = CM.GetDocumentName(db, ST2(222))
            txtMailDocDE.Text = CM.GetDocumentName(db, ST2(223))

            chkOBJtxt1.Checked = ST1(162)
            chkOBJtxt2.Checked = ST1(163)
            chkOBJtxt3.Checked = ST1(164)
            chkOBJtxt4.Checked = ST1(165)
            chkOBJtxt5.Checked = ST1(166)

            ' Only a value equal to "1" checks the box; 0, 2 or any other value leaves it
            ' unchecked.
            If ST2(84) = "1" Then
                chkInvoiceFixedOnPrint.Checked = True
            Else
                chkInvoiceFixedOnPrint.Checked = False
            End If

            chkInvoiceForce.Checked = ST1(158)
            ' The year is range-checked because assigning outside Minimum and Maximum throws. A
            ' stored 0, for example, falls back to the current year.
            If ST2(159) >= nupInvoiceYear.Minimum And ST2(159) <= nupInvoiceYear.Maximum Then
                nupInvoiceYear.Value = ST2(159)
            Else
                nupInvoiceYear.Value = Now.Year
            End If
            txtInvoiceAdvance.Text = CM.GetProductDescription(db, ST2(133), JalveRix.clGlobal.Languages.Undefined)
            txtInvoiceEnergy.Text = CM.GetProductDescription(db, ST2(162), JalveRix.clGlobal.Languages.Undefined)
            txtinvoiceCommonCustomer.Text = CM.GetCustomerName(db, ST2(136))
            txtWarrantyProduct.Text = CM.GetProductDescription(db, ST2(152), JalveRix.clGlobal.Languages.Undefined)
            chkWarrantyOnInvoice.Checked = ST1(58)
            chkWarrantyOnCheckout.Checked = ST1(138)


            chksizespecial.Checked = ST1(322)


            chkModuleEid.Checked = ST1(124)

            '//////////////////////////////////////////////////////////////////////////////////////////////////////
            chkTVAexclude.Checked = ST1(4)
            txthourPrice.Text = CM.GetProductDescription(db, ST2(188), JalveRix.clGlobal.Languages.Undefined)
            '//////////////////////////////////////////////////////////////////////////////////////////////////////
            '////////////////////////////////////////////////////////////////////////////////////////////////////////////
            chkKTP.Checked = ST1(5)
            chkAgenda.Checked = ST1(6)
            chkAgendaReminders.Checked = ST1(7)

            chkModuleFortis.Checked = ST1(189)
            chkModuleIsabel.Checked = ST1(187)

            '///////////////////////////////////////////////////////////////////////////////////////////



            txtemailadress.Text = ST3(105)
            txtMailserver.Text = ST3(104)

            chkSendBlindCopy.Checked = ST1(8)

            txtpayday.Value = ST2(85)

            ' These two values come from GetRegister under "Common" rather than from the indexed
            ' settings. "0" and an empty string are passed as the third argument.
            chkAutoLogon.Checked = CM.GetRegister("Common", "Autologon", "0")
            txtLogonUser.Text = CM.GetRegister("Common", "AutologonName", "")
            chkPrintLayoutPortrait.Checked = ST1(9)
            chkNISYear.Checked = ST1(46)
            chkNISSeason.Checked = ST1(47)
            chkNISvisitors.Checked = ST1(272)


            chknocheckEnddate.Checked = ST1(13)
            chkNoPayterm.Checked = ST1(15)
            chkReportInvoiceSmall.Checked = ST1(16)

            chkGeoGraphic.Checked = ST1(17)
            chkUpdatePossible.Checked = ST1(18)
            chkSearchZip.Checked = ST1(142)

            chkModulePop3.Checked = ST1(188)
            chkSaveOutgoingMail.Checked = ST1(20)
            chkRemoveMailAttachements.Checked = ST1(21)
            chkCapitalName.Checked = ST1(22)
            chkCapitalFirstname.Checked = ST1(23)
            chkCapitalAdress.Checked = ST1(24)
            chkCapitalstate.Checked = ST1(25)
            chkDefaultMethod.Checked = ST1(26)
            nmAgeAdult.Value = ST2(191)
            nmAgeChild2.Value = ST2(192)
            chkPeriodDescriptionOnCalculation.Checked = ST1(27)
            chkCompuBonus.Checked = ST1(177)
            chkMailing.Checked = ST1(28)
            chkErrorMail.Checked = ST1(29)
            chknoMessageForTariffObject.Checked = ST1(30)
            chkAlotment.Checked = ST1(192)
            chkRenting.Checked = ST1(193)
            chkInternetFullAutomatic.Checked = ST1(194)
            chkWebcam.Checked = ST1(197)
            txtMailserverUID.Text = ST3(113)
            txtMailserverPWD.Text = ST3(114)
            chkHandlePOP3Plain.Checked = ST1(198)
            txtExportInvoice.Text = ST3(115)
            txtdatabasename.Text = ST3(116)
            chkExportToVelsarix.Checked = ST1(199)
            ' The two labels and the export box are shown only when ST1(199) is set, matching the
            ' check box above. The Cassys tab and the shop tab follow ST1(200) and ST1(201) in the
            ' same way.
            Label70.Visible = ST1(199)
            Label71.Visible = ST1(199)
            txtExportInvoice.Visible = ST1(199)
            chkCassys.Checked = ST1(200)
            tbCassys.TabVisible = ST1(200)
            chkShop.Checked = ST1(201)
            tbShop.Visible = ST1(201)
            txtCassysHost.Text = ST3(69)
            txtCassysDatabase.Text = ST3(70)
            txtCassysUID.Text = ST3(71)
            txtCassysPWD.Text = ST3(72)
            txtCassysTime.Text = ST3(73)
            txtHostShop.Text = ST3(82)
            txtDatabaseShop.Text = ST3(83)
            txtUIDShop.Text = ST3(84)
            txtPWDShop.Text = ST3(85)
            chkFirstCharCapital.Checked = ST1(69)
            nmControleDate.Value = ST2(195)


            chkCalculationPerNight.Checked = ST1(202)
            chkNoErrorMail.Checked = ST1(203)
            chkNoInternet.Checked = ST1(204)
            chkNoHTMLmail.Checked = ST1(205)
            chkICYSSL.Checked = ST1(320)

            nmICYPORT.Value = ST2(290)
            txtInvoiceDescription.Text = ST3(117)
            txtCreditDescription.Text = ST3(118)
            chkRepayOnCustomerAccount.Checked = ST1(206)
            chkExpertMAnalytical.Checked = ST1(98)
            txtExpertMKey1.Text = ST3(55)
            ' The stored value is 1-based: 1 selects the first entry, and a stored 0 gives -1,
            ' which leaves the combo with no selection.
            cbExpertMAnalytischeModule.SelectedIndex = ST2(130) - 1
            txtExpertMCustomerAccount.Text = ST2(137)
            txtExpertMDefaultAccount.Text = ST2(138)
            txtExpertMDiverse.Text = ST3(59)
            txtExpertMTVA.Text = ST3(60)
            txtExpertMCredit.Text = ST3(61)
            txtDammageStart.Text = ST3(163)
            ' Uses the same 1-based mapping, except that 0 selects the first entry instead of
            ' clearing the selection. A stored 3 selects index 2.
            If ST2(140) <> 0 Then
                cbExpertMVerkoopDagboek.SelectedIndex = ST2(140) - 1
            Else
                cbExpertMVerkoopDagboek.SelectedIndex = 0
            End If
            chkPrintPaymentCash.Checked = ST1(207)
            chkCampingBarometer.Checked = ST1(208)
            txtCampingBarometer.Text = ST3(120)
            chkFicheLuxemburg.Checked = ST1(209)
            chkDeleteWarranty.Checked = ST1(210)
            chkObjectSelectionAfterTariff.Checked = ST1(211)
            chkAutoWarrantyPayBack.Checked = ST1(212)
            chkRegisterWarrantyOnInvoice.Checked = ST1(213)
            chkalwaysticketforpayment.Checked = ST1(215)
            chkNoAttachementOnMailing.Checked = ST1(216)
            txtcontractant1.Text = ST3(122)
            txtcontractant2.Text = ST3(123)
            chkAutoPrintInvoicedocument.Checked = ST1(218)
            chkExportInvoiceUFT8.Checked = ST1(219)
            chkStopWebInterface.Checked = ST1(220)
            txtwebModuleMailAdress.Text = ST3(124)
            txtWebModuleMailName.Text = ST3(125)
            chkPrintLogementOnTicket.Checked = ST1(221)
            chkAutodiscount.Checked = ST1(222)
            chkPrintLogementAsdocument.Checked = ST1(223)
            txtLogementdoc.Text = CM.GetDocumentName(db, ST2(199))
            chkdeleteTicket.Checked = ST1(224)
            txtSubjectWebModule.Text = ST3(127)
            chkNoPreload.Checked = ST1(225)
            chkWebInterfaceMailFromCustomer.Checked = ST1(226)
            chkWebInterfaceDefaultTitle.Checked = ST1(227)
            chkAutoDetectRentingProducts.Checked = ST1(228)
            chkAnimalCountOnReservation.Checked = ST1(229)
            chkOldInvoicePrinter.Checked = ST1(230)
            chkMailList.Checked = ST1(231)

            txtFileLocation.Text = ST3(128)


            txtValvaDexPWD.Text = ST3(226)
            txtValvaDexAccount.Text = ST3(225)


            chkStatusNewFromWebsite.Checked = ST1(298)
            chkStatusReservation.Checked = ST1(299)
            chkStatusOption.Checked = ST1(300)
            chkStatusForNow.Checked = ST1(301)
            chkStatusDefinitif.Checked = ST1(302)
            chkStatusArrived.Checked = ST1(303)
            chkStatusPayed.Checked = ST1(304)
            chkStatusArrivedAndPayed.Checked = ST1(305)
            chkStatusDone.Checked = ST1(306)

            chkStatusSpecial01.Checked = ST1(307)
            chkStatusSpecial02.Checked = ST1(308)
            chkStatusSpecial03.Checked = ST1(309)
            chkStatusSpecial04.Checked = ST1(310)
            chkStatusSpecial05.Checked = ST1(311)
            chkStatusSpecial06.Checked = ST1(312)
            chkStatusSpecial07.Checked = ST1(313)
            chkStatusSpecial08.Checked = ST1(314)
            chkStatusSpecial09.Checked = ST1(315)
            chkStatusSpecial10.Checked = ST1(316)

            txtStatusSpecial01.Text = ST3(207)
            txtStatusSpecial02.Text = ST3(208)
            txtStatusSpecial03.Text = ST3(209)
            txtStatusSpecial04.Text = ST3(210)
            txtStatusSpecial05.Text = ST3(211)
            txtStatusSpecial06.Text = ST3(212)
            txtStatusSpecial07.Text = ST3(213)
            txtStatusSpecial08.Text = ST3(214)
            txtStatusSpecial09.Text = ST3(215)
            txtStatusSpecial10.Text = ST3(216)

            btStatusSpecial01.BackColor = ReservationStatus(ResStatus.Special01)
            btStatusSpecial02.BackColor = ReservationStatus(ResStatus.Special02)
            btStatusSpecial03.BackColor = ReservationStatus(ResStatus.Special03)
            btStatusSpecial04.BackColor = ReservationStatus(ResStatus.Special04)
            btStatusSpecial05.BackColor = ReservationStatus(ResStatus.Special05)
            btStatusSpecial06.BackColor = ReservationStatus(ResStatus.Special06)
            btStatusSpecial07.BackColor = ReservationStatus(ResStatus.Special07)
            btStatusSpecial08.BackColor = ReservationStatus(ResStatus.Special08)
            btStatusSpecial09.BackColor = ReservationStatus(ResStatus.Special09)
            btStatusSpecial10.BackColor = ReservationStatus(ResStatus.Special10)

            chkPlanningPerYear.Checked = ST1(S1.enplanningPerYear)
            upDefaultObjectSize.Value = ST2(201)
            chkNoMessagePayterm.Checked = ST1(321)

            ' Only a positive stored value replaces the control's current value; 0 or less leaves
            ' it as it is.
            If ST2(202) > 0 Then
                upWingsdossier.Value = ST2(202)
            End If

            txtWingsBookcode.Text = ST3(129)
            txtWingsExportLocation.Text = ST3(130)

            ' The box is checked only for exactly 100. Any other stored value, including 0,
            ' unchecks it.
            If ST2(200) = 100 Then
                chkdiscountdivider.Checked = True
            Else
                chkdiscountdivider.Checked = False
            End If

            chkreservationTabProtection.Checked = ST1(233)
            chkTerminalServer.Checked = ST1(235)
            chkwingshighNumbering.Checked = ST1(236)
            txtwingsrootpath.Text = ST3(131)
            nupWingsClientServer.Value = ST2(203)

            chkLayoutColorDepArr.Checked = ST1(237)

            txtLuTransmisionid.Text = ST2(206)
            txtLuEstablishment.Text = ST2(207)
            txtLULandLordCategory.Text = ST2(208)
            txtLuTownCode.Text = ST2(209)

            chkTerminalServer.Checked = ST1(235)

            chkLUXMLFiche.Checked = ST1(238)

            ' The printer combo is filled by a ZenneRo.Procedures helper, which is also given the
            ' text stored at ST3(126).
            Dim pr As New ZenneRo.Procedures
            pr.LoadPrinters(cbPrinters, ST3(126))

            txtDocBeforeNL.Text = CM.GetDocumentName(db, ST2(211))
            txtDocBeforeFR.Text = CM.GetDocumentName(db, ST2(212))
            txtDocBeforeEN.Text = CM.GetDocumentName(db, ST2(213))
            txtDocBeforeDE.Text = CM.GetDocumentName(db, ST2(214))
            txtDocAfterNL.Text = CM.GetDocumentName(db, ST2(216))
            txtDocAfterFR.Text = CM.GetDocumentName(db, ST2(217))
            txtDocAfterEN.Text = CM.GetDocumentName(db, ST2(218))
            txtDocAfterDE.Text = CM.GetDocumentName(db, ST2(219))
            nupDocBefore.Value = ST2(210)
            nupDocAfter.Value = ST2(215)

            chkAutoMail.Checked = ST1(239)

            chkCATconnection.Checked = ST1(240)
            chkSaldoOnCard.Checked = ST1(241)
            txtCATREADER.Text = ST3(135)
            chkCATLocks.Checked = ST1(243)
            txtCATPrinter.Text = ST3(138)

            txtDalnorio.Text = ST3(137)

            chkTransCalc.Checked = ST1(245)
            chkNotranslationEnergy.Checked = ST1(246)
            chkBreakfast.Checked = ST1(247)
            chkDefaultMaildoc.Checked = ST1(248)

            chkChangeStatus.Checked = ST1(249)

            chkGuaranteeEnergy.Checked = ST1(251)
            chkKeyExtra.Checked = ST1(252)

            chkCreditCard.Checked = ST1(253)

            chkCATMasterkey.Checked = ST1(254)
            chkCATlocations.Checked = ST1(255)
            chkCATMultipleCards.Checked = ST1(256)

            txtCATPrimaryCard.Text = ST3(139)
            txtCATSecondaryKaart.Text = ST3(140)
            txtCATCompanyName.Text = ST3(141)
            txtCATFreetext1.Text = ST3(142)
            txtCATFreetext2.Text = ST3(143)
            txtCATFreetext3.Text = ST3(144)
            txtCATFreetext4.Text = ST3(145)

            txtCATPOINTS2.Value = ST2(224)
            txtCATPOINTS3.Value = ST2(225)


            ' These stored values are used directly as 0-based indices, unlike the 1-based ones
            ' above. A value past the item count makes SelectedIndex throw, ending the load.
            cbVersionWebModule.SelectedIndex = ST2(228)
            cbInternetCorXForObject.SelectedIndex = ST2(229)
            cbInternetCorYForObject.SelectedIndex = ST2(230)


            txtInternetAVNL.Text = ST3(148)
            txtInternetAVFR.Text = ST3(149)
            txtInternetAVEN.Text = ST3(150)
            txtInternetAVDE.Text = ST3(151)

            txtProxyadress.Text = ST3(153)
            txtProxyport.Text = ST3(154)
            txtProxyusername.Text = ST3(155)
            txtproxypassword.Text = ST3(156)

            chkChangeResAfterPrintfiche.Checked = ST1(259)
            chkHotelService.Checked = ST1(261)

            ' This one is 1-based again: a stored 1 selects the first entry and a stored 0 clears
            ' the selection.
            cbLayoutArrivalSwitch.SelectedIndex = ST2(240) - 1
            chkAllReservationOnLayout.Checked = ST1(262)
            chkAutoRefreshPlanning.Checked = ST1(263)


            txtvoorschot.Text = ST2(242)


            chkLoadNewTicket.Checked = ST1(265)
            txtcss.Text = ST3(158)


            ' Any nonzero stored value checks the box.
            chkResetProductQTY.Checked = Not (ST2(249) = 0)
            txtrestoproduct.Text = CM.GetProductDescription(db, ST2(250), JalveRix.clGlobal.Languages.Undefined)

            chkNoPDFAttachements.Checked = ST1(267)
            chkExportTicket.Checked = ST1(268)
            txtDammageCoefficient.Text = ST2(252)

            txticyserver.Text = ST3(165)
            txticyusername.Text = ST3(166)
            txtICYpassword.Text = ST3(167)
            chkICY.Checked = ST1(270)

            txtPOP3mailserver.Text = ST3(52)
            txtPOP3username.Text = ST3(53)
            txtpop3password.Text = ST3(54)

            chkPOP3SSL.Checked = ST1(278)

            chkRecheckPayTermOnDocument.Checked = ST1(279)

            chkResizeForms.Checked = ST1(281)
            chkUserFinancial.Checked = ST1(282)

            chkQuestionChangePayterm.Checked = ST1(283)

            chkSMTPSSL.Checked = ST1(284)

            chkStartTLS.Checked = ST1(285)

            ' A stored 0 falls back to 25, the standard SMTP port. Any other value is used as is,
            ' so 587 stays 587.
            npSMTPPortnumber.Value = IIf(ST2(265) = 0, 25, ST2(265))
            chkbookdirectextrapersons.Checked = ST1(286)
            chkbookdirectbirthplace.Checked = ST1(287)
            chkbookdirectidcard.Checked = ST1(288)
            chkbookdirectcarid.Checked = ST1(289)

            txtbookdirectkey.Text = ST3(199)
            txtbookdirectmultipaysaveapikey.Text = ST3(200)
            ' An empty stored address (length 0) is replaced by a fixed default; any non-empty
            ' text is shown unchanged.
            txtbookdirecturl.Text = IIf(ST3(198).Length = 0, "https://booking.example", ST3(198))
            txtURLconditions.Text = ST3(201)
            txturlprivacy.Text = ST3(202)

            chkBookDirectFullConfirmation.Checked = ST1(290)
            chkBookDirectMultiSavePay.Checked = ST1(291)
            chkBookDirectPassword.Checked = ST1(292)

            chkSalesOnlyOnTicket.Checked = ST1(317)
            chkForceUTF8.Checked = ST1(319)
            chkOpenWarrantyOnInRegistration.Checked = ST1(318)

            txtbookdirectresetpasswordnl.Text = CM.GetDocumentName(db, ST2(267))
            txtbookdirectresetpasswordfr.Text = CM.GetDocumentName(db, ST2(268))
            txtbookdirectresetpassworden.Text = CM.GetDocumentName(db, ST2(269))
            txtbookdirectresetpasswordde.Text = CM.GetDocumentName(db, ST2(270))
            txtbookdirectresetpassworddk.Text = CM.GetDocumentName(db, ST2(271))

            chkbookdirectremovenonpayedreservations.Checked = ST1(296)

            txtSMSACCOUNT.Text = ST3(223)
            TXTSMSPASSWORD.Text = ST3(224)
            ' ST3(228) and ST3(227) are each shown twice, here and in txt_cc_endpoint and
            ' txt_cc_private below, so both pairs of boxes start with the same text.
            txtccEndPoint.Text = ST3(228)
            txtccPrivateKey.Text = ST3(227)
            ' Values below 10 are replaced by 15: a stored 0 or 9 shows 15, while 12 stays 12.
            pnlayoutobjectscale.Value = IIf(ST2(275) < 10, 15, ST2(275))
            chkWhiteSquareOnObjectOnLayoutForClipboard.Checked = ST1(295)
            chkQtyPersonsOnPlanning.Checked = ST1(297)
            nmCATSwimCard.Value = ST2(291)
            txt_cc_endpoint.Text = ST3(228)
            txt_cc_private.Text = ST3(227)
            txtPresysWebAccountUUID.Text = ST3(247)

            txtReplyto.Text = ST3(248)

            chkPersonCountNis.Checked = ST1(331)

            ' A zero leaves the control's current value in place rather than assigning 0.
            If ST2(263) <> 0 Then
                nmSSLPortnum.Value = ST2(263)
            End If
            txtenergyrefundproduct.Text = CM.GetProductDescription(db, ST2(253), JalveRix.clGlobal.Languages.Undefined)

            ' Both 0 and 1 leave the box unchecked. Any other value, such as 2, checks it.
            If ST2(251) = 0 Or ST2(251) = 1 Then
                chkStrucMedInvoice.Checked = False
            Else
                chkStrucMedInvoice.Checked = True
            End If

            ' A nonzero stored ARGB value sets the button color. Zero is treated as not set, and
            ' the button's current color is written back into ST2(232), so the setting then holds
            ' the color actually shown. The same pattern repeats for indices 233 to 237.
            If ST2(232) <> 0 Then
                btinternetGetBGcolor.BackColor = Color.FromArgb(ST2(232))
            Else
                ST2(232) = btinternetGetBGcolor.BackColor.ToArgb
            End If

            ' The caption shows the color in HTML notation. For example, opaque red made by
            ' FromArgb reads #FF0000.
            btinternetGetBGcolor.Text = ColorTranslator.ToHtml(btinternetGetBGcolor.BackColor)
            If ST2(233) <> 0 Then
                btinternetbgbar.BackColor = Color.FromArgb(ST2(233))

            Else
                ST2(233) = btinternetbgbar.BackColor.ToArgb
            End If

            btinternetbgbar.Text = ColorTranslator.ToHtml(btinternetbgbar.BackColor)
            If ST2(234) <> 0 Then
                btInternetbgcurrentbar.BackColor = Color.FromArgb(ST2(234))
            Else
                ST2(234) = btInternetbgcurrentbar.BackColor.ToArgb
            End If

            btInternetbgcurrentbar.Text = ColorTranslator.ToHtml(btInternetbgcurrentbar.BackColor)
            If ST2(235) <> 0 Then
                btInternetText1.BackColor = Color.FromArgb(ST2(235))
            Else
                ST2(235) = btInternetText1.BackColor.ToArgb
            End If

            btInternetText1.Text = ColorTranslator.ToHtml(btInternetText1.BackColor)

            If ST2(236) <> 0 Then
                btInternetText2.BackColor = Color.FromArgb(ST2(236))

            Else
                ST2(236) = btInternetText2.BackColor.ToArgb
            End If

            btInternetText2.Text = ColorTranslator.ToHtml(btInternetText2.BackColor)

            If ST2(237) <> 0 Then
                btInternetBGCalculation.BackColor = Color.FromArgb(ST2(237))
            Else
                ST2(237) = btInternetBGCalculation.BackColor.ToArgb
            End If

            btInternetBGCalculation.Text = ColorTranslator.ToHtml(btInternetBGCalculation.BackColor)
            ' A zero width or height is replaced by its default and written back before the combo
            ' index is looked up, so GetIndexFromCombo always receives a nonzero value.
            If ST2(238) = 0 Then ST2(238) = 690 'Layout  width 
            cbLayoutWidth.SelectedIndex = CM.GetIndexFromCombo(cbLayoutWidth, ST2(238))
            If ST2(239) = 0 Then ST2(239) = 500 'Layout  height 
            cbLayouttHeight.SelectedIndex = CM.GetIndexFromCombo(cbLayouttHeight, ST2(239))
            CM.InsertReservationStatus(cbNewStatusAfterNewFromWebiste, False, False, ST2(277))
            ' ST3(134) holds up to 18 card values separated by ";". If there are fewer parts, the
            ' first missing index throws and the empty Catch stops there. So "A;B;C" fills only
            ' the first three boxes and leaves the rest unchanged, and parts beyond the eighteenth
            ' are ignored.
            If ST3(134).Length > 0 Then
                Try
                    Dim arCard() As String = Split(ST3(134), ";")
                    txtCARDCARD1.Text = arCard(0)
                    txtCATCARD2.Text = arCard(1)
                    txtCATCARD3.Text = arCard(2)
                    txtCARDCARD4.Text = arCard(3)
                    txtCARDCARD5.Text = arCard(4)
                    txtCARDCARD6.Text = arCard(5)
                    txtCARDCARD7.Text = arCard(6)
                    txtCARDCARD8.Text = arCard(7)
                    txtCARDCARD9.Text = arCard(8)
                    txtCARDCARD10.Text = arCard(9)
                    txtCARDCARD11.Text = arCard(10)
                    txtCARDCARD12.Text = arCard(11)
                    txtCARDCARD13.Text = arCard(12)
                    txtCARDCARD14.Text = arCard(13)
                    txtCARDCARD15.Text = arCard(14)
                    txtCARDCARD16.Text = arCard(15)
                    txtCARDCARD17.Text = arCard(16)
                    txtCARDCARD18.Text = arCard(17)
                Catch ex As Exception
                End Try

            End If

            ' CInt throws on non-numeric text, which ends the load in the outer Catch. An empty
            ' value leaves the port control unchanged.
            If ST3(133) <> "" Then
                udCATport.Value = CInt(ST3(133))
            End If

            txtCATip.Text = ST3(132)

            ' Lock definitions are records separated by "|", each holding id, description and
            ' object separated by ";". For example, "1;Door;12|2;Gate;14" gives two rows. Values
            ' of two characters or fewer are skipped, and a record with fewer than three fields
            ' throws into the outer Catch.
            If ST3(136).Length > 2 Then
                Dim arc() As String = Split(ST3(136), "|")
                For Each cartline As String In arc
                    Dim fields() As String = Split(cartline, ";")
                    vsCATLocks.Rows.Add()
                    ' After Rows.Add, the data goes into row Count - 2, one above the last row, so
                    ' the grid's last row is left as it was.
                    vsCATLocks.SetData(vsCATLocks.Rows.Count - 2, "id", fields(0))
                    vsCATLocks.SetData(vsCATLocks.Rows.Count - 2, "description", fields(1))
                    vsCATLocks.SetData(vsCATLocks.Rows.Count - 2, "object", fields(2))
                Next
            End If


            cbWeatherLocations.Text = ST3(152)


            chkExpertMPeriod.Checked = ST1(31)
            chkDetectLateDeparture.Checked = ST1(329)

            chkNisperinvoicegroup.Checked = ST1(330)

            chkAxisPlateRecognitionLicentie.Checked = ST1(334)

            ' These helpers run while db is still open. The last five are handed the connection;
            ' the first three are not.
            LoadPaymethods()
            LoadCustomerCriteria()
            LoadAdvertising()
            Loadtitles(db)
            LoadDocumentCat(db)
            LoadObjectCriteria(db)
            LoadLayouts(db)
            loadInvoiceGroup(db)

            'PICTURES

            rsSMS.Open("select fldpictureid ,fldfilename from tblpictures where fldpictureid = " & CStr(DBPictures.Attachement1) & " OR fldpictureid = " & CStr(DBPictures.Attachement2) & " OR fldpictureid = " & CStr(DBPictures.Attachement3) & " OR fldpictureid = " & CStr(DBPictures.Attachement4) & " OR fldpictureid = " & CStr(DBPictures.Attachement5) & ";", db, 0, 1)
            ' Up to five attachment file names are read with one query on the reused recordset.
            ' Each returned id is matched to its box, and any id without a row leaves its box
            ' unchanged.
            Do Until rsSMS.EOF
                Select Case rsSMS.Fields("fldpictureid").Value
                    Case DBPictures.Attachement1
                        txtAtt1.Text = rsSMS.Fields("fldfilename").Value
                    Case DBPictures.Attachement2
                        txtAtt2.Text = rsSMS.Fields("fldfilename").Value
                    Case DBPictures.Attachement3
                        txtAtt3.Text = rsSMS.Fields("fldfilename").Value
                    Case DBPictures.Attachement4
                        txtAtt4.Text = rsSMS.Fields("fldfilename").Value
                    Case DBPictures.Attachement5
                        txtAtt5.Text = rsSMS.Fields("fldfilename").Value
                End Select
                rsSMS.MoveNext()
            Loop
            rsSMS.Close()
            vsbookdirectsource.Redraw = False
            ' Rows are written by index starting at 1, because tel is incremented before use, and
            ' row 0 is left alone. No rows are added here, so the grid must already have a row for
            ' each record, or the indexer throws into the outer Catch.
            Dim tel As Integer = 0
            rsSMS.Open("select fldsource,fldurl from tblbookdirecturl order by fldsource;", db, 0, 1)
            Do Until rsSMS.EOF
                tel = tel + 1
                vsbookdirectsource(tel, "source") = rsSMS.Fields("fldsource").Value
                vsbookdirectsource(tel, "url") = rsSMS.Fields("fldurl").Value
                rsSMS.MoveNext()
            Loop
            rsSMS.Close()
            vsbookdirectsource.Redraw = True

            ' Both files are optional and are loaded only if present in GlobalDir.
            Dim logofile As String = IO.Path.Combine(GlobalDir, "customerlogo.bmp")
            If My.Computer.FileSystem.FileExists(logofile) Then picLogo.Load(logofile)

            If My.Computer.FileSystem.FileExists(IO.Path.Combine(GlobalDir, "conditions.rtf")) Then
                rtfConditions.LoadFile(IO.Path.Combine(GlobalDir, "conditions.rtf"))
            End If


            vsEnergyProducts.Redraw = False
            ' Clears the content of row 1 through the last row across all columns, keeping row 0,
            ' before rows are appended below.
            vsEnergyProducts.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 0, vsEnergyProducts.Rows.Count - 1, vsEnergyProducts.Cols.Count - 1)
            ' ST3(121) holds one product per line. Lines are split on carriage return, and each
            ' line on line feed into product id and quantity, so "12" LF "3" CR "15" LF "1" gives
            ' two rows. Empty lines are skipped.
            Dim lstenergy() As String = Split(ST3(121), vbCr)
            For Each line As String In lstenergy
                If line.Length > 0 Then
                    Dim fld() As String = Split(line, Chr(10))
                    ' CLng forces the id to a number before it goes into the SQL text, and a
                    ' non-numeric id throws into the outer Catch. An id with no matching product
                    ' adds no row.
                    Dim sqlget As String = "select flddescription from tblproducts where fldproductid = " & CStr(CLng(fld(0))) & ";"
                    Dim rsenergy As New ADODB.Recordset
                    rsenergy.Open(sqlget, db, 0, 1)
                    If Not rsenergy.EOF Then
                        vsEnergyProducts.Rows.Count += 1
                        ' The product cell holds a lstItem carrying both id and description, and
                        ' the quantity text goes in its own column.
                        vsEnergyProducts(vsEnergyProducts.Rows.Count - 1, "product") = New lstItem(fld(0), rsenergy.Fields("flddescription").Value, "", 0)
                        vsEnergyProducts(vsEnergyProducts.Rows.Count - 1, "qty") = fld(1)

                    End If
                    rsenergy.Close()
                End If

            Next
            vsEnergyProducts.Redraw = True


            ' Default products are stored as ids separated by ";", and non-numeric parts are
            ' skipped. So "5;;x;7" adds two entries, for ids 5 and 7.
            Dim ar() As String = Split(ST3(157), ";")

            For Each productid As String In ar
                If IsNumeric(productid) Then
                    Dim lci As New lstItem(CLng(productid), CM.GetProductDescription(db, productid, JalveRix.clGlobal.Languages.Undefined), "", 0)
                    lstDefaultProducts.Items.Add(lci)
                End If
            Next
            ' The connection is closed only here, at the end of the Try, so every lookup that
            ' needs db must come before this line.
            Me.ResumeLayout()
            mysql.Close(db)

        Catch ERR As System.Exception
            ' The exception goes to mysql.Errorhandler and is not rethrown, so execution continues
            ' after End Try.
            mysql.Errorhandler(ERR.Message, ERR.ToString, True, "", 0, False, False)
        Finally
            ' Runs on both success and failure, restoring the cursor and clearing blnLoading.
            Cursor = Cursors.Default
            blnLoading = False
        End Try

        ' The background image path comes from GetRegister rather than from the indexed settings.
        ' It is loaded only if the file exists; otherwise both the image and the path box are left
        ' as they are.
        Dim strBackground As String = CM.GetRegister("Common", "Background", "")
        If strBackground.Length > 0 Then
            If My.Computer.FileSystem.FileExists(strBackground) Then
                Dim bm As New Bitmap(strBackground)
                picBackground.Image = bm
                txtBackground.Text = strBackground
            End If
        End If

        ' Every country is added, and the selection follows the one whose id equals ST2(160). If
        ' several match, the last one wins; if none matches, this loop selects nothing.
        For Each clccountry As lstCountry In Country
            cboDefaultCountry.Items.Add(clccountry)
            If clccountry.GetID = ST2(160) Then
                cboDefaultCountry.SelectedIndex = cboDefaultCountry.Items.Count - 1
            End If

        Next

        ' Shows the first tab and resumes layout with an immediate layout pass. This also covers
        ' the case where the Try ended before its own ResumeLayout calls.
        TABS.SelectedIndex = 0
        Me.ResumeLayout(True)

    End Sub
   
End Class
