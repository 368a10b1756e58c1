Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart12()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Me.reservations.Location = New System.Drawing.Point(1, 41)
        Me.reservations.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.reservations.Name = "reservations"
        Me.reservations.Size = New System.Drawing.Size(1405, 971)
        Me.reservations.TabIndex = 7
        Me.reservations.Text = "Reserveringen"
        '
        'chkNoMessagePayterm
        '
        Me.chkNoMessagePayterm.AutoSize = True
        Me.chkNoMessagePayterm.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoMessagePayterm.Location = New System.Drawing.Point(464, 642)
        Me.chkNoMessagePayterm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoMessagePayterm.Name = "chkNoMessagePayterm"
        Me.chkNoMessagePayterm.Size = New System.Drawing.Size(328, 24)
        Me.chkNoMessagePayterm.TabIndex = 54
        Me.chkNoMessagePayterm.Text = "Geen melding aanpassing betaaltermijn 1"
        Me.chkNoMessagePayterm.UseVisualStyleBackColor = False
        '
        'chkOpenWarrantyOnInRegistration
        '
        Me.chkOpenWarrantyOnInRegistration.AutoSize = True
        Me.chkOpenWarrantyOnInRegistration.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOpenWarrantyOnInRegistration.Location = New System.Drawing.Point(834, 529)
        Me.chkOpenWarrantyOnInRegistration.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOpenWarrantyOnInRegistration.Name = "chkOpenWarrantyOnInRegistration"
        Me.chkOpenWarrantyOnInRegistration.Size = New System.Drawing.Size(332, 24)
        Me.chkOpenWarrantyOnInRegistration.TabIndex = 53
        Me.chkOpenWarrantyOnInRegistration.Text = "Waarborg scherm openen bij IN registratie"
        Me.chkOpenWarrantyOnInRegistration.UseVisualStyleBackColor = False
        '
        'chkQuestionChangePayterm
        '
        Me.chkQuestionChangePayterm.AutoSize = True
        Me.chkQuestionChangePayterm.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkQuestionChangePayterm.Location = New System.Drawing.Point(22, 789)
        Me.chkQuestionChangePayterm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkQuestionChangePayterm.Name = "chkQuestionChangePayterm"
        Me.chkQuestionChangePayterm.Size = New System.Drawing.Size(369, 24)
        Me.chkQuestionChangePayterm.TabIndex = 52
        Me.chkQuestionChangePayterm.Text = "Vraagstelling bij wijzigen van de betaaltermijnen"
        Me.ToolTip1.SetToolTip(Me.chkQuestionChangePayterm, "bij het opladen van een reservering mag het huidige tabblad blijven staan." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit om te vermijden dat het reserver" & _
                "ing telkens van tabblad wisselt bij het" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "scrollen doorheen de reserveringen")
        Me.chkQuestionChangePayterm.UseVisualStyleBackColor = False
        '
        'chkRecheckPayTermOnDocument
        '
        Me.chkRecheckPayTermOnDocument.AutoSize = True
        Me.chkRecheckPayTermOnDocument.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRecheckPayTermOnDocument.Location = New System.Drawing.Point(462, 591)
        Me.chkRecheckPayTermOnDocument.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkRecheckPayTermOnDocument.Name = "chkRecheckPayTermOnDocument"
        Me.chkRecheckPayTermOnDocument.Size = New System.Drawing.Size(287, 44)
        Me.chkRecheckPayTermOnDocument.TabIndex = 51
        Me.chkRecheckPayTermOnDocument.Text = "Bedragen betaaltermijn aanpassen " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "bij opmaak document"
        Me.chkRecheckPayTermOnDocument.UseVisualStyleBackColor = False
        '
        'chkNoPDFAttachements
        '
        Me.chkNoPDFAttachements.AutoSize = True
        Me.chkNoPDFAttachements.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoPDFAttachements.Location = New System.Drawing.Point(834, 782)
        Me.chkNoPDFAttachements.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoPDFAttachements.Name = "chkNoPDFAttachements"
        Me.chkNoPDFAttachements.Size = New System.Drawing.Size(310, 24)
        Me.chkNoPDFAttachements.TabIndex = 50
        Me.chkNoPDFAttachements.Text = "Geen PDF kopie van de mail versturen."
        Me.C1SuperTooltip1.SetToolTip(Me.chkNoPDFAttachements, "Er wordt geen pdf kopie van de mail vestuurd. Sommige spamfilters blokkeren deze m" & _
                "ails.")
        Me.chkNoPDFAttachements.UseVisualStyleBackColor = False
        '
        'chkResetProductQTY
        '
        Me.chkResetProductQTY.AutoSize = True
        Me.chkResetProductQTY.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkResetProductQTY.Location = New System.Drawing.Point(834, 751)
        Me.chkResetProductQTY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkResetProductQTY.Name = "chkResetProductQTY"
        Me.chkResetProductQTY.Size = New System.Drawing.Size(382, 24)
        Me.chkResetProductQTY.TabIndex = 49
        Me.chkResetProductQTY.Text = "Reset product aantal bij herberkening reservering"
        Me.chkResetProductQTY.UseVisualStyleBackColor = False
        '
        'chkHotelService
        '
        Me.chkHotelService.AutoSize = True
        Me.chkHotelService.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkHotelService.Location = New System.Drawing.Point(1010, 602)
        Me.chkHotelService.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkHotelService.Name = "chkHotelService"
        Me.chkHotelService.Size = New System.Drawing.Size(126, 24)
        Me.chkHotelService.TabIndex = 48
        Me.chkHotelService.Text = "Hotel service"
        Me.chkHotelService.UseVisualStyleBackColor = False
        '
        'chkMidWeekEndInPeriods
        '
        Me.chkMidWeekEndInPeriods.AutoSize = True
        Me.chkMidWeekEndInPeriods.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkMidWeekEndInPeriods.Location = New System.Drawing.Point(834, 714)
        Me.chkMidWeekEndInPeriods.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkMidWeekEndInPeriods.Name = "chkMidWeekEndInPeriods"
        Me.chkMidWeekEndInPeriods.Size = New System.Drawing.Size(342, 24)
        Me.chkMidWeekEndInPeriods.TabIndex = 47
        Me.chkMidWeekEndInPeriods.Text = "Mid/Week/End tarieven in periodes voorzien"
        Me.C1SuperTooltip1.SetToolTip(Me.chkMidWeekEndInPeriods, "Mid/Week/End tariefiering in periodes gebruiken.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Deze kunnen <b><u>niet</u></b> in de " & _
                "online module gebruikt worden.")
        Me.chkMidWeekEndInPeriods.UseVisualStyleBackColor = False
        '
        'chkChangeResAfterPrintfiche
        '
        Me.chkChangeResAfterPrintfiche.AutoSize = True
        Me.chkChangeResAfterPrintfiche.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkChangeResAfterPrintfiche.Location = New System.Drawing.Point(834, 668)
        Me.chkChangeResAfterPrintfiche.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkChangeResAfterPrintfiche.Name = "chkChangeResAfterPrintfiche"
        Me.chkChangeResAfterPrintfiche.Size = New System.Drawing.Size(257, 44)
        Me.chkChangeResAfterPrintfiche.TabIndex = 46
        Me.chkChangeResAfterPrintfiche.Text = "Reserverings status wijzigen na" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "printen logementsfiche"
        Me.chkChangeResAfterPrintfiche.UseVisualStyleBackColor = False
        '
        'chkChangeStatus
        '
        Me.chkChangeStatus.AutoSize = True
        Me.chkChangeStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkChangeStatus.Location = New System.Drawing.Point(834, 642)
        Me.chkChangeStatus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkChangeStatus.Name = "chkChangeStatus"
        Me.chkChangeStatus.Size = New System.Drawing.Size(302, 24)
        Me.chkChangeStatus.TabIndex = 45
        Me.chkChangeStatus.Text = "Wijzig reservering status door betaling"
        Me.C1SuperTooltip1.SetToolTip(Me.chkChangeStatus, resources.GetString("chkChangeStatus.ToolTip"))
        Me.chkChangeStatus.UseVisualStyleBackColor = False
        '
        'chkBreakfast
        '
        Me.chkBreakfast.AutoSize = True
        Me.chkBreakfast.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBreakfast.Location = New System.Drawing.Point(834, 602)
        Me.chkBreakfast.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkBreakfast.Name = "chkBreakfast"
        Me.chkBreakfast.Size = New System.Drawing.Size(164, 24)
        Me.chkBreakfast.TabIndex = 44
        Me.chkBreakfast.Text = "Ontbijt berekening"
        Me.C1SuperTooltip1.SetToolTip(Me.chkBreakfast, resources.GetString("chkBreakfast.ToolTip"))
        Me.chkBreakfast.UseVisualStyleBackColor = False
        '
        'chkTransCalc
        '
        Me.chkTransCalc.AutoSize = True
        Me.chkTransCalc.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkTransCalc.Location = New System.Drawing.Point(464, 818)
        Me.chkTransCalc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTransCalc.Name = "chkTransCalc"
        Me.chkTransCalc.Size = New System.Drawing.Size(252, 24)
        Me.chkTransCalc.TabIndex = 43
        Me.chkTransCalc.Text = "Transferen rekening verbergen"
        Me.ToolTip1.SetToolTip(Me.chkTransCalc, "Transferen van de rekening verbergen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Ook vor bezoekers kan de rekening niet verborgen worden.")
        Me.chkTransCalc.UseVisualStyleBackColor = False
        '
        'chkreservationTabProtection
        '
        Me.chkreservationTabProtection.AutoSize = True
        Me.chkreservationTabProtection.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkreservationTabProtection.Location = New System.Drawing.Point(22, 752)
        Me.chkreservationTabProtection.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkreservationTabProtection.Name = "chkreservationTabProtection"
        Me.chkreservationTabProtection.Size = New System.Drawing.Size(382, 24)
        Me.chkreservationTabProtection.TabIndex = 42
        Me.chkreservationTabProtection.Text = "Tab reservering niet wisselen bij laden reservering"
        Me.ToolTip1.SetToolTip(Me.chkreservationTabProtection, "bij het opladen van een reservering mag het huidige tabblad blijven staan." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit om te vermijden dat het reserver" & _
                "ing telkens van tabblad wisselt bij het" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "scrollen doorheen de reserveringen")
        Me.chkreservationTabProtection.UseVisualStyleBackColor = False
        '
        'chkAnimalCountOnReservation
        '
        Me.chkAnimalCountOnReservation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAnimalCountOnReservation.Location = New System.Drawing.Point(834, 205)
        Me.chkAnimalCountOnReservation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAnimalCountOnReservation.Name = "chkAnimalCountOnReservation"
        Me.chkAnimalCountOnReservation.Size = New System.Drawing.Size(314, 31)
        Me.chkAnimalCountOnReservation.TabIndex = 41
        Me.chkAnimalCountOnReservation.Text = "Dieren telling op het reserveringscherm"
        Me.ToolTip1.SetToolTip(Me.chkAnimalCountOnReservation, "Op het reserveringsscherm kan een telling van het aantal huisdieren gebeuren." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze huisdierentelling kan in de berekeni" & _
                "ng gebruikt worden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze telling kan ook in de tarieven ingegeven worden.")
        Me.chkAnimalCountOnReservation.UseVisualStyleBackColor = False
        '
        'chkAutoDetectRentingProducts
        '
        Me.chkAutoDetectRentingProducts.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoDetectRentingProducts.Location = New System.Drawing.Point(834, 229)
        Me.chkAutoDetectRentingProducts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoDetectRentingProducts.Name = "chkAutoDetectRentingProducts"
        Me.chkAutoDetectRentingProducts.Size = New System.Drawing.Size(308, 54)
        Me.chkAutoDetectRentingProducts.TabIndex = 40
        Me.chkAutoDetectRentingProducts.Text = "Automatisch verhuurproducten detecteren."
        Me.ToolTip1.SetToolTip(Me.chkAutoDetectRentingProducts, resources.GetString("chkAutoDetectRentingProducts.ToolTip"))
        Me.chkAutoDetectRentingProducts.UseVisualStyleBackColor = False
        '
        'chkPrintLogementAsdocument
        '
        Me.chkPrintLogementAsdocument.AutoSize = True
        Me.chkPrintLogementAsdocument.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkPrintLogementAsdocument.Location = New System.Drawing.Point(834, 292)
        Me.chkPrintLogementAsdocument.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPrintLogementAsdocument.Name = "chkPrintLogementAsdocument"
        Me.chkPrintLogementAsdocument.Size = New System.Drawing.Size(305, 24)
        Me.chkPrintLogementAsdocument.TabIndex = 39
        Me.chkPrintLogementAsdocument.Text = "Logements fiche printen als document"
        Me.ToolTip1.SetToolTip(Me.chkPrintLogementAsdocument, resources.GetString("chkPrintLogementAsdocument.ToolTip"))
        Me.chkPrintLogementAsdocument.UseVisualStyleBackColor = False
        '
        'chkRegisterWarrantyOnInvoice
        '
        Me.chkRegisterWarrantyOnInvoice.AutoSize = True
        Me.chkRegisterWarrantyOnInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRegisterWarrantyOnInvoice.Location = New System.Drawing.Point(834, 478)
        Me.chkRegisterWarrantyOnInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkRegisterWarrantyOnInvoice.Name = "chkRegisterWarrantyOnInvoice"
        Me.chkRegisterWarrantyOnInvoice.Size = New System.Drawing.Size(274, 44)
        Me.chkRegisterWarrantyOnInvoice.TabIndex = 38
        Me.chkRegisterWarrantyOnInvoice.Text = "Waarborgen registreren bij maken" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "factuur"
        Me.ToolTip1.SetToolTip(Me.chkRegisterWarrantyOnInvoice, "Als er waarborg producten gebruikt worden in de berekening, " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "zullen deze als waarborg geregistreerd worden op" & _
                " het moment " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "dat er een factuur gemaakt wordt van de berekening van de reservering.")
        Me.chkRegisterWarrantyOnInvoice.UseVisualStyleBackColor = False
        '
        'chkAutoWarrantyPayBack
        '
        Me.chkAutoWarrantyPayBack.AutoSize = True
        Me.chkAutoWarrantyPayBack.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoWarrantyPayBack.Location = New System.Drawing.Point(836, 422)
        Me.chkAutoWarrantyPayBack.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoWarrantyPayBack.Name = "chkAutoWarrantyPayBack"
        Me.chkAutoWarrantyPayBack.Size = New System.Drawing.Size(285, 44)
        Me.chkAutoWarrantyPayBack.TabIndex = 37
        Me.chkAutoWarrantyPayBack.Text = "Automatisch alle waarborgen terug " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "betalen bij reservering uit."
        Me.ToolTip1.SetToolTip(Me.chkAutoWarrantyPayBack, "De regsitraties om alle waarborgen terug te betalen worden automatisch " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "uitgevoerd bij ""ok"" en ""ok + ticket""." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bij de annulatie kno" & _
                "p worden er geen terug betaal registratie toegevoegd.")
        Me.chkAutoWarrantyPayBack.UseVisualStyleBackColor = False
        '
        'chkObjectSelectionAfterTariff
        '
        Me.chkObjectSelectionAfterTariff.AutoSize = True
        Me.chkObjectSelectionAfterTariff.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkObjectSelectionAfterTariff.Location = New System.Drawing.Point(832, 565)
        Me.chkObjectSelectionAfterTariff.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkObjectSelectionAfterTariff.Name = "chkObjectSelectionAfterTariff"
        Me.chkObjectSelectionAfterTariff.Size = New System.Drawing.Size(302, 24)
        Me.chkObjectSelectionAfterTariff.TabIndex = 36
        Me.chkObjectSelectionAfterTariff.Text = "Object selectie openen na tariefkeuze" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        Me.chkObjectSelectionAfterTariff.UseVisualStyleBackColor = False
        '
        'chkDeleteWarranty
        '
        Me.chkDeleteWarranty.AutoSize = True
        Me.chkDeleteWarranty.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkDeleteWarranty.Location = New System.Drawing.Point(836, 328)
        Me.chkDeleteWarranty.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDeleteWarranty.Name = "chkDeleteWarranty"
        Me.chkDeleteWarranty.Size = New System.Drawing.Size(236, 44)
        Me.chkDeleteWarranty.TabIndex = 35
        Me.chkDeleteWarranty.Text = "Mogelijkheid om waarborgen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "te verwijderen"
        Me.chkDeleteWarranty.UseVisualStyleBackColor = False
        '
        'chkFicheLuxemburg
        '
        Me.chkFicheLuxemburg.AutoSize = True
        Me.chkFicheLuxemburg.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkFicheLuxemburg.Location = New System.Drawing.Point(462, 529)
        Me.chkFicheLuxemburg.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkFicheLuxemburg.Name = "chkFicheLuxemburg"
        Me.chkFicheLuxemburg.Size = New System.Drawing.Size(296, 24)
        Me.chkFicheLuxemburg.TabIndex = 34
        Me.chkFicheLuxemburg.Text = "Luxemburgse logementsfiche printen"
        Me.chkFicheLuxemburg.UseVisualStyleBackColor = False
        '
        'chkRepayOnCustomerAccount
        '
        Me.chkRepayOnCustomerAccount.AutoSize = True
        Me.chkRepayOnCustomerAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRepayOnCustomerAccount.Location = New System.Drawing.Point(462, 678)
        Me.chkRepayOnCustomerAccount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkRepayOnCustomerAccount.Name = "chkRepayOnCustomerAccount"
        Me.chkRepayOnCustomerAccount.Size = New System.Drawing.Size(297, 24)
        Me.chkRepayOnCustomerAccount.TabIndex = 33
        Me.chkRepayOnCustomerAccount.Text = "Terug betaling op de klantenrekening"
        Me.ToolTip1.SetToolTip(Me.chkRepayOnCustomerAccount, resources.GetString("chkRepayOnCustomerAccount.ToolTip"))
        Me.chkRepayOnCustomerAccount.UseVisualStyleBackColor = False
        '
        'nmControleDate
        '
        Me.nmControleDate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmControleDate.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nmControleDate.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmControleDate.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmControleDate.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmControleDate.Location = New System.Drawing.Point(956, 160)
        Me.nmControleDate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nmControleDate.Name = "nmControleDate"
        Me.nmControleDate.Size = New System.Drawing.Size(118, 24)
        Me.nmControleDate.TabIndex = 32
        Me.nmControleDate.Tag = Nothing
        Me.ToolTip1.SetToolTip(Me.nmControleDate, "Aantal dagen voor de controle datum bij het aanmaken van een reservering")
        Me.nmControleDate.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label80
        '
        Me.Label80.AutoSize = True
        Me.Label80.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label80.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label80.Location = New System.Drawing.Point(831, 166)
        Me.Label80.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label80.Name = "Label80"
        Me.Label80.Size = New System.Drawing.Size(118, 20)
        Me.Label80.TabIndex = 31
        Me.Label80.Text = "Controledatum"
        '
        'chknoMessageForTariffObject
        '
        Me.chknoMessageForTariffObject.AutoSize = True
        Me.chknoMessageForTariffObject.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chknoMessageForTariffObject.Location = New System.Drawing.Point(836, 80)
        Me.chknoMessageForTariffObject.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chknoMessageForTariffObject.Name = "chknoMessageForTariffObject"
        Me.chknoMessageForTariffObject.Size = New System.Drawing.Size(292, 64)
        Me.chknoMessageForTariffObject.TabIndex = 27
        Me.chknoMessageForTariffObject.Text = "Geen melding geven als een object " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gebruikt wordt die niet aan het tarief " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "gekoppeld is."
        Me.chknoMessageForTariffObject.UseVisualStyleBackColor = False
        '
        'chkPeriodDescriptionOnCalculation
        '
        Me.chkPeriodDescriptionOnCalculation.AutoSize = True
        Me.chkPeriodDescriptionOnCalculation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkPeriodDescriptionOnCalculation.Location = New System.Drawing.Point(836, 40)
        Me.chkPeriodDescriptionOnCalculation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPeriodDescriptionOnCalculation.Name = "chkPeriodDescriptionOnCalculation"
        Me.chkPeriodDescriptionOnCalculation.Size = New System.Drawing.Size(274, 24)
        Me.chkPeriodDescriptionOnCalculation.TabIndex = 26
        Me.chkPeriodDescriptionOnCalculation.Text = "Periode vermelding op berekening"
        Me.chkPeriodDescriptionOnCalculation.UseVisualStyleBackColor = False
        '
        'nmAgeChild2
        '
        Me.nmAgeChild2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmAgeChild2.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nmAgeChild2.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmAgeChild2.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmAgeChild2.DataType = GetType(Integer)
        Me.nmAgeChild2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmAgeChild2.Location = New System.Drawing.Point(672, 752)
        Me.nmAgeChild2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nmAgeChild2.Name = "nmAgeChild2"
        Me.nmAgeChild2.Size = New System.Drawing.Size(94, 24)
        Me.nmAgeChild2.TabIndex = 25
        Me.nmAgeChild2.Tag = Nothing
        Me.ToolTip1.SetToolTip(Me.nmAgeChild2, "Leeftijd ingeven volwassenen")
        Me.nmAgeChild2.Value = 15
        '
        'nmAgeAdult
        '
        Me.nmAgeAdult.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmAgeAdult.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nmAgeAdult.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmAgeAdult.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmAgeAdult.DataType = GetType(Integer)
        Me.nmAgeAdult.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmAgeAdult.Location = New System.Drawing.Point(716, 715)
        Me.nmAgeAdult.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nmAgeAdult.Name = "nmAgeAdult"
        Me.nmAgeAdult.Size = New System.Drawing.Size(93, 24)
        Me.nmAgeAdult.TabIndex = 24
        Me.nmAgeAdult.Tag = Nothing
        Me.ToolTip1.SetToolTip(Me.nmAgeAdult, "Leeftijd ingeven volwassenen")
        Me.nmAgeAdult.Value = 15
        '
        'Label66
        '
        Me.Label66.AutoSize = True
        Me.Label66.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label66.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label66.Location = New System.Drawing.Point(459, 788)
        Me.Label66.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label66.Name = "Label66"
        Me.Label66.Size = New System.Drawing.Size(367, 20)
        Me.Label66.TabIndex = 23
        Me.Label66.Text = "(Kind 1 = persoon tussen volwassene en kind 2)"
        '
        'Label65
        '
        Me.Label65.AutoSize = True
        Me.Label65.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label65.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label65.Location = New System.Drawing.Point(459, 754)
        Me.Label65.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label65.Name = "Label65"
        Me.Label65.Size = New System.Drawing.Size(214, 20)
        Me.Label65.TabIndex = 22
        Me.Label65.Text = "Kind2 = persoon jonder dan"
        '
        'Label64
        '
        Me.Label64.AutoSize = True
        Me.Label64.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label64.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label64.Location = New System.Drawing.Point(459, 718)
        Me.Label64.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label64.Name = "Label64"
        Me.Label64.Size = New System.Drawing.Size(258, 20)
        Me.Label64.TabIndex = 21
        Me.Label64.Text = "Volwassene = persoon ouder dan"
        '
        'chkNoPayterm
        '
        Me.chkNoPayterm.AutoSize = True
        Me.chkNoPayterm.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoPayterm.Location = New System.Drawing.Point(462, 565)
        Me.chkNoPayterm.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoPayterm.Name = "chkNoPayterm"
        Me.chkNoPayterm.Size = New System.Drawing.Size(188, 24)
        Me.chkNoPayterm.TabIndex = 19
        Me.chkNoPayterm.Text = "Geen betaaltermijnen"
        Me.chkNoPayterm.UseVisualStyleBackColor = False
        '
        'chknocheckEnddate
        '
        Me.chknocheckEnddate.AutoSize = True
        Me.chknocheckEnddate.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chknocheckEnddate.Location = New System.Drawing.Point(22, 718)
        Me.chknocheckEnddate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chknocheckEnddate.Name = "chknocheckEnddate"
        Me.chknocheckEnddate.Size = New System.Drawing.Size(354, 24)
        Me.chknocheckEnddate.TabIndex = 18
        Me.chknocheckEnddate.Text = "Geen controle op einddatum bij tarief selectie"
        Me.chknocheckEnddate.UseVisualStyleBackColor = False
        '
        'chkNoTicketOnCalculation
        '
        Me.chkNoTicketOnCalculation.AutoSize = True
        Me.chkNoTicketOnCalculation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoTicketOnCalculation.Location = New System.Drawing.Point(22, 678)
        Me.chkNoTicketOnCalculation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoTicketOnCalculation.Name = "chkNoTicketOnCalculation"
        Me.chkNoTicketOnCalculation.Size = New System.Drawing.Size(319, 24)
        Me.chkNoTicketOnCalculation.TabIndex = 17
        Me.chkNoTicketOnCalculation.Text = "Geen rekening maken op de berekeinng"
        Me.chkNoTicketOnCalculation.UseVisualStyleBackColor = False
        '
        'chkWarrantyOnCheckout
        '
        Me.chkWarrantyOnCheckout.AutoSize = True
        Me.chkWarrantyOnCheckout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWarrantyOnCheckout.Location = New System.Drawing.Point(836, 382)
        Me.chkWarrantyOnCheckout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkWarrantyOnCheckout.Name = "chkWarrantyOnCheckout"
        Me.chkWarrantyOnCheckout.Size = New System.Drawing.Size(293, 24)
        Me.chkWarrantyOnCheckout.TabIndex = 16
        Me.chkWarrantyOnCheckout.Text = "Controleer waarborg bij uit registratie"
        Me.chkWarrantyOnCheckout.UseVisualStyleBackColor = False
        '
        'GroupBox12
        '
        Me.GroupBox12.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox12.Controls.Add(Me.Label38)
        Me.GroupBox12.Controls.Add(Me.Label37)
        Me.GroupBox12.Controls.Add(Me.nupPayTerm2)
        Me.GroupBox12.Controls.Add(Me.nupPayPercent)
        Me.GroupBox12.Controls.Add(Me.nupPayTerm1)
        Me.GroupBox12.Controls.Add(Me.Label36)
        Me.GroupBox12.Controls.Add(Me.Label35)
        Me.GroupBox12.Controls.Add(Me.Label34)
        Me.GroupBox12.Controls.Add(Me.Label33)
        Me.GroupBox12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox12.Location = New System.Drawing.Point(351, 312)
        Me.GroupBox12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox12.Name = "GroupBox12"
        Me.GroupBox12.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox12.Size = New System.Drawing.Size(435, 202)
        Me.GroupBox12.TabIndex = 15
        Me.GroupBox12.TabStop = False
        Me.GroupBox12.Text = "Betaaltermijnen"
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label38.Location = New System.Drawing.Point(394, 82)
        Me.Label38.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 20)
        Me.Label38.TabIndex = 8
        Me.Label38.Text = "% )"
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label37.Location = New System.Drawing.Point(298, 82)
        Me.Label37.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(15, 20)
        Me.Label37.TabIndex = 7
        Me.Label37.Text = "("
        '
        'nupPayTerm2
        '
        Me.nupPayTerm2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupPayTerm2.Location = New System.Drawing.Point(220, 151)
        Me.nupPayTerm2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupPayTerm2.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nupPayTerm2.Name = "nupPayTerm2"
        Me.nupPayTerm2.Size = New System.Drawing.Size(69, 26)
        Me.nupPayTerm2.TabIndex = 6
        '
        'nupPayPercent
        '
        Me.nupPayPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupPayPercent.Location = New System.Drawing.Point(322, 80)
        Me.nupPayPercent.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupPayPercent.Name = "nupPayPercent"
        Me.nupPayPercent.Size = New System.Drawing.Size(69, 26)
        Me.nupPayPercent.TabIndex = 5
        '
        'nupPayTerm1
        '
        Me.nupPayTerm1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nupPayTerm1.Location = New System.Drawing.Point(220, 80)
        Me.nupPayTerm1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupPayTerm1.Maximum = New Decimal(New Integer() {365, 0, 0, 0})
        Me.nupPayTerm1.Name = "nupPayTerm1"
        Me.nupPayTerm1.Size = New System.Drawing.Size(69, 26)
        Me.nupPayTerm1.TabIndex = 4
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(51, 154)
        Me.Label36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(114, 20)
        Me.Label36.TabIndex = 3
        Me.Label36.Text = "Begindatum  -"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(33, 118)
        Me.Label35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(122, 20)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "Betaaltermijn 2"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(51, 82)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(174, 20)
        Me.Label34.TabIndex = 1
        Me.Label34.Text = "Reserveringsdatum + "
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(33, 49)
        Me.Label33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(122, 20)
        Me.Label33.TabIndex = 0
        Me.Label33.Text = "Betaaltermijn 1"
        '
        'chkCheckOtherReservations
        '
        Me.chkCheckOtherReservations.AutoSize = True
        Me.chkCheckOtherReservations.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCheckOtherReservations.Location = New System.Drawing.Point(22, 638)
        Me.chkCheckOtherReservations.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCheckOtherReservations.Name = "chkCheckOtherReservations"
        Me.chkCheckOtherReservations.Size = New System.Drawing.Size(407, 24)
        Me.chkCheckOtherReservations.TabIndex = 14
        Me.chkCheckOtherReservations.Text = "Melding voor meerdere reseveringen in hetzelfde jaar"
        Me.chkCheckOtherReservations.UseVisualStyleBackColor = False
        '
        'chkCheckPersons
        '
        Me.chkCheckPersons.AutoSize = True
        Me.chkCheckPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCheckPersons.Location = New System.Drawing.Point(22, 602)
        Me.chkCheckPersons.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCheckPersons.Name = "chkCheckPersons"
        Me.chkCheckPersons.Size = New System.Drawing.Size(266, 24)
        Me.chkCheckPersons.TabIndex = 13
        Me.chkCheckPersons.Text = "Personen controleren (Message)"
        Me.chkCheckPersons.UseVisualStyleBackColor = False
        '
        'chkCreateTicketAfterCheckout
        '
        Me.chkCreateTicketAfterCheckout.AutoSize = True
        Me.chkCreateTicketAfterCheckout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCreateTicketAfterCheckout.Location = New System.Drawing.Point(22, 565)
        Me.chkCreateTicketAfterCheckout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCreateTicketAfterCheckout.Name = "chkCreateTicketAfterCheckout"
        Me.chkCreateTicketAfterCheckout.Size = New System.Drawing.Size(272, 24)
        Me.chkCreateTicketAfterCheckout.TabIndex = 12
        Me.chkCreateTicketAfterCheckout.Text = "Rekening maken na uit registratie"
        Me.chkCreateTicketAfterCheckout.UseVisualStyleBackColor = False
        '
        'chkCreateInvoiceAfterCheckOut
        '
        Me.chkCreateInvoiceAfterCheckOut.AutoSize = True
        Me.chkCreateInvoiceAfterCheckOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCreateInvoiceAfterCheckOut.Location = New System.Drawing.Point(22, 529)
        Me.chkCreateInvoiceAfterCheckOut.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCreateInvoiceAfterCheckOut.Name = "chkCreateInvoiceAfterCheckOut"
        Me.chkCreateInvoiceAfterCheckOut.Size = New System.Drawing.Size(259, 24)
        Me.chkCreateInvoiceAfterCheckOut.TabIndex = 11
        Me.chkCreateInvoiceAfterCheckOut.Text = "Factuur maken na uit registratie"
        Me.chkCreateInvoiceAfterCheckOut.UseVisualStyleBackColor = False
        '
        'GroupBox11
        '
        Me.GroupBox11.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox11.Controls.Add(Me.chkAutodiscount)
        Me.GroupBox11.Controls.Add(Me.chkDiscountInProduct)
        Me.GroupBox11.Controls.Add(Me.chkUseDiscount)
        Me.GroupBox11.Controls.Add(Me.Button2)
        Me.GroupBox11.Controls.Add(Me.txtDiscountProduct)
        Me.GroupBox11.Controls.Add(Me.Label32)
        Me.GroupBox11.Location = New System.Drawing.Point(351, 26)
        Me.GroupBox11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox11.Name = "GroupBox11"
        Me.GroupBox11.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox11.Size = New System.Drawing.Size(436, 271)
        Me.GroupBox11.TabIndex = 10
        Me.GroupBox11.TabStop = False
        Me.GroupBox11.Text = "Korting"
        '
        'chkAutodiscount
        '
        Me.chkAutodiscount.AutoSize = True
        Me.chkAutodiscount.Location = New System.Drawing.Point(10, 211)
        Me.chkAutodiscount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutodiscount.Name = "chkAutodiscount"
        Me.chkAutodiscount.Size = New System.Drawing.Size(329, 24)
        Me.chkAutodiscount.TabIndex = 15
        Me.chkAutodiscount.Text = "Automatische korting voor dagberekening"
        Me.ToolTip1.SetToolTip(Me.chkAutodiscount, resources.GetString("chkAutodiscount.ToolTip"))
        Me.chkAutodiscount.UseVisualStyleBackColor = True
        '
        'chkDiscountInProduct
        '
        Me.chkDiscountInProduct.AutoSize = True
        Me.chkDiscountInProduct.Location = New System.Drawing.Point(12, 152)
        Me.chkDiscountInProduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDiscountInProduct.Name = "chkDiscountInProduct"
        Me.chkDiscountInProduct.Size = New System.Drawing.Size(242, 24)
        Me.chkDiscountInProduct.TabIndex = 14
        Me.chkDiscountInProduct.Text = "Korting in product verrekenen"
        Me.chkDiscountInProduct.UseVisualStyleBackColor = True
        '
        'chkUseDiscount
        '
        Me.chkUseDiscount.AutoSize = True
        Me.chkUseDiscount.Location = New System.Drawing.Point(10, 32)
        Me.chkUseDiscount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUseDiscount.Name = "chkUseDiscount"
        Me.chkUseDiscount.Size = New System.Drawing.Size(152, 24)
        Me.chkUseDiscount.TabIndex = 13
        Me.chkUseDiscount.Text = "Korting toestaan"
        Me.chkUseDiscount.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Image = My.Resources.Resources.products_32
        Me.Button2.Location = New System.Drawing.Point(360, 80)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(66, 69)
        Me.Button2.TabIndex = 12
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtDiscountProduct
        '
        Me.txtDiscountProduct.BackColor = System.Drawing.Color.White
        Me.txtDiscountProduct.Location = New System.Drawing.Point(12, 100)
        Me.txtDiscountProduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDiscountProduct.Name = "txtDiscountProduct"
        Me.txtDiscountProduct.ReadOnly = True
        Me.txtDiscountProduct.Size = New System.Drawing.Size(331, 26)
        Me.txtDiscountProduct.TabIndex = 11
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.Location = New System.Drawing.Point(8, 75)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(132, 20)
        Me.Label32.TabIndex = 10
        Me.Label32.Text = "Kortings product"
        '
        'GroupBox10
        '
        Me.GroupBox10.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox10.Controls.Add(Me.cbReservationstatus)
        Me.GroupBox10.Controls.Add(Me.Label81)
        Me.GroupBox10.Controls.Add(Me.cbReservationType)
        Me.GroupBox10.Controls.Add(Me.Label31)
        Me.GroupBox10.Controls.Add(Me.chkTariffVisitors)
        Me.GroupBox10.Controls.Add(Me.chkTariffTO)
        Me.GroupBox10.Controls.Add(Me.chkTariffMidWeekEnd)
        Me.GroupBox10.Controls.Add(Me.chkTarifDay)
        Me.GroupBox10.Controls.Add(Me.chkTariffPeriod)
        Me.GroupBox10.Controls.Add(Me.chkTariffSeason)
        Me.GroupBox10.Controls.Add(Me.chkTariffYear)
        Me.GroupBox10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox10.Location = New System.Drawing.Point(22, 18)
        Me.GroupBox10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox10.Name = "GroupBox10"
        Me.GroupBox10.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox10.Size = New System.Drawing.Size(316, 498)
        Me.GroupBox10.TabIndex = 9
        Me.GroupBox10.TabStop = False
        Me.GroupBox10.Text = "Tarief types"
        '
        'cbReservationstatus
        '
        Me.cbReservationstatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbReservationstatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReservationstatus.FormattingEnabled = True
        Me.cbReservationstatus.Location = New System.Drawing.Point(18, 412)
        Me.cbReservationstatus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbReservationstatus.Name = "cbReservationstatus"
        Me.cbReservationstatus.Size = New System.Drawing.Size(278, 28)
        Me.cbReservationstatus.TabIndex = 10
        '
        'Label81
        '
        Me.Label81.AutoSize = True
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.Location = New System.Drawing.Point(14, 385)
        Me.Label81.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(234, 20)
        Me.Label81.TabIndex = 9
        Me.Label81.Text = "Standaard reserverings status"
        '
        'cbReservationType
        '
        Me.cbReservationType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbReservationType.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbReservationType.FormattingEnabled = True
        Me.cbReservationType.Location = New System.Drawing.Point(18, 338)
        Me.cbReservationType.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbReservationType.Name = "cbReservationType"
        Me.cbReservationType.Size = New System.Drawing.Size(278, 28)
        Me.cbReservationType.TabIndex = 8
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.Location = New System.Drawing.Point(14, 302)
        Me.Label31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(200, 20)
        Me.Label31.TabIndex = 7
        Me.Label31.Text = "Standaard reservatie type"
        '
        'chkTariffVisitors
        '
        Me.chkTariffVisitors.AutoSize = True
        Me.chkTariffVisitors.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffVisitors.Location = New System.Drawing.Point(18, 254)
        Me.chkTariffVisitors.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffVisitors.Name = "chkTariffVisitors"
        Me.chkTariffVisitors.Size = New System.Drawing.Size(115, 24)
        Me.chkTariffVisitors.TabIndex = 6
        Me.chkTariffVisitors.Text = "Bezoekers"
        Me.chkTariffVisitors.UseVisualStyleBackColor = True
        '
        'chkTariffTO
        '
        Me.chkTariffTO.AutoSize = True
        Me.chkTariffTO.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffTO.Location = New System.Drawing.Point(18, 218)
        Me.chkTariffTO.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffTO.Name = "chkTariffTO"
        Me.chkTariffTO.Size = New System.Drawing.Size(140, 24)
        Me.chkTariffTO.TabIndex = 5
        Me.chkTariffTO.Text = "Toeroperators"
        Me.chkTariffTO.UseVisualStyleBackColor = True
        '
        'chkTariffMidWeekEnd
        '
        Me.chkTariffMidWeekEnd.AutoSize = True
        Me.chkTariffMidWeekEnd.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffMidWeekEnd.Location = New System.Drawing.Point(18, 182)
        Me.chkTariffMidWeekEnd.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffMidWeekEnd.Name = "chkTariffMidWeekEnd"
        Me.chkTariffMidWeekEnd.Size = New System.Drawing.Size(133, 24)
        Me.chkTariffMidWeekEnd.TabIndex = 4
        Me.chkTariffMidWeekEnd.Text = "MidWeekEnd"
        Me.chkTariffMidWeekEnd.UseVisualStyleBackColor = True
        '
        'chkTarifDay
        '
        Me.chkTarifDay.AutoSize = True
        Me.chkTarifDay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTarifDay.Location = New System.Drawing.Point(18, 148)
        Me.chkTarifDay.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTarifDay.Name = "chkTarifDay"
        Me.chkTarifDay.Size = New System.Drawing.Size(147, 24)
        Me.chkTarifDay.TabIndex = 3
        Me.chkTarifDay.Text = "Dagberekening"
        Me.chkTarifDay.UseVisualStyleBackColor = True
        '
        'chkTariffPeriod
        '
        Me.chkTariffPeriod.AutoSize = True
        Me.chkTariffPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffPeriod.Location = New System.Drawing.Point(18, 112)
        Me.chkTariffPeriod.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffPeriod.Name = "chkTariffPeriod"
        Me.chkTariffPeriod.Size = New System.Drawing.Size(92, 24)
        Me.chkTariffPeriod.TabIndex = 2
        Me.chkTariffPeriod.Text = "Periode"
        Me.chkTariffPeriod.UseVisualStyleBackColor = True
        '
        'chkTariffSeason
        '
        Me.chkTariffSeason.AutoSize = True
        Me.chkTariffSeason.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffSeason.Location = New System.Drawing.Point(18, 78)
        Me.chkTariffSeason.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffSeason.Name = "chkTariffSeason"
        Me.chkTariffSeason.Size = New System.Drawing.Size(95, 24)
        Me.chkTariffSeason.TabIndex = 1
        Me.chkTariffSeason.Text = "Seizoen"
    End Sub 
End Class
