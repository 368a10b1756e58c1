Imports System.Drawing
''' <summary>
''' Every member is Shared, so the whole program works on one copy of these settings, lists and
''' connection details. An instance of clGlobal carries no state of its own.
''' </summary>
Public Class clGlobal
    ''' <summary>
    ''' Each S1 value is an index into ST1 and names one on/off setting. The number counts, not the
    ''' position in the list: CapitalZipcode = 59 is listed between 24 and 25. These numbers are the
    ''' keys kept in the database, so renumbering a member makes it read another stored setting.
    ''' Values must stay within 0 to 400, the bounds of ST1; the highest in use is 338.
    ''' </summary>
    Public Enum S1 '(smallint)(samesize all tables) st1val(x) true or false
        MainNormal = 1 '(S1) Besturingscode voor normaal of big calculations
        UseReservations = 2 ' (S1)Reservaties gebruiken
        CreateTicketAfterOutRegsitration = 3 ' (S1)Printen ticket na calculation
        TVAExcludes = 4 '(S1)Prijzen tonen zonder TVA
        enUseKTP = 5 '(S1)Calculaties met punten?
        enUseAgenda = 6 '(S1)Agenda module gebruiken
        enAgendaReminders = 7 '(S1)AgendaReminders verzenden ?
        enBCCMail = 8 '(S1)Verzend BCC mail?
        PrintLayoutPortrait = 9 '(S1)PrintPortrait Mode
        enExportExpertM = 10 '(S1)Gegevens exporteren naar Expertm
        enExportBrilliant = 11 '(S1)Gegevens exporteren naar Brilliant/BOB
        enblockPrinting = 12 '(S1)Geen printers aanwezig (install printing)
        NocheckEndDateTarif = 13 '(S1)Controle van de tariefdatums uitschakelen
        NoQuestionPayTerm = 14 '(S1)Geen vraag betalingstermijn
        noPayTerm = 15 '(S1) Nooit voorschotfactuur
        ReportToInvoiceSmall = 16 '(S1)Verslag naar kleine factuur
        enGeoGraphicStatistic = 17 '(S1)Verplicht selecteren Landen voor statistiek
        enUpdatePossible = 18 '(S1)Toon IMG muis indien updates
        enDefaultCountry = 19 '(S1)Indien Niets geselecteerd gebruik default country
        enSaveOutgoingMail = 20 '(S1)Bewaar verzonden mail in DB
        enDeleteOutgoingMailAttachements = 21 '(S1)Verwijder attachements na verzending
        CaptitalName = 22 '(S1)Verplicht naam voor klanttoevoeging
        capitalFirstname = 23 '(S1) Verplicht voornaam voor klanttoevoeging
        CapitalAdress = 24 '(S1)  Verplicht straat voor klanttoevoeging
        ''' <summary>
        ''' CapitalZipcode, CapitalCarID, CapitalIDCard and CapitalCity are numbered 59, 60, 61 and
        ''' 76 although listed with the other required customer fields. A new member needs a number
        ''' not already taken in S1.
        ''' </summary>
        CapitalZipcode = 59 '(S1)  Verplichtz.code voor klanttoevoeging
        CapitalCity = 76 '(S1)  Verplicht plaats voor klanttoevoeging
        CapitalState = 25 '(S1)  Verplicht regio voor klanttoevoeging
        CapitalCarID = 60 '(S1)  Verplichtz.code voor klanttoevoeging
        CapitalIDCard = 61 '(S1)  Verplichtz.code voor klanttoevoeging
        DefaultPaymethod = 26 '(S1)Default betaalmethode selecteren
        PeriodDescriptionOnCalculation = 27 '(S1)tarief van periodes weergeven bij calculaties
        enUseMailing = 28 '(S1)Aanwezigheid mailing gebruiken
        enNoMessageOnErrorMail = 29 '(S1)Toon geen foutmeldingen van mail
        enNoMessageForWrongTariffObject = 30 '(S1)Toon geen wanpaswaarschuwing
        Accounting_Quarter = 31 '(S1)Q accounting
        NameFirstOnPlanningsboard = 32 '(S1)Val naam en adres reservaties op planningsboard
        TelephonyConnected = 33 '(S1)Port gebruiken voor telefonie ja/nee
        ShowStatusBar = 34 '(S1) Toon statusbar beneden
        PrintBackGroundLogementsfiche = 35 '(S1)Drukte Achtergrond logemtnsfiches
        UseEnergy = 36 '(S1) Energiemodule gebruiken
        UseInvoice = 37 '(S1)Module factureren gebruiken
        UsePayMethodsWithBills = 38 '(S1)Betaalmiddelen affdrukken op de factuur/credit
        AlignRightBill = 39 '(S1)Bedragen

        NameOnPlanningsBoard = 40 '(S1) Naam op planning
        AskForInvoiceLetter = 41 '(S1) Vraag factuurbrief

        UseTelephony = 42 '(S1) Gerbruik telefonie
        UseTickets = 43 '(S1) Gebruik Tickets
        AllowDiscount = 44 '(S1) Toelaten van korting (facturen)

        AutoCustomerHistory = 45 ' (S1)Automatische venstering van klant
        AddYearInNis = 46 ' (S1)Toevoegen van jaar als boekjaar
        AddSeasonInNis = 47 ' (S1)Toevoegen van seizoen  als boekjaar

        AlwaysCalcReservation = 48 ' (S1) steeds berekeningen volledig uitvoeren
        UseSmallSales = 49 ' (S1) Small sales gebruiken

        WarrantyOnbill = 50 '(s1) Waarborg op factuur
        UseTicketPrinter = 51 ' (s1) Ticketprinteing
        InvoivceWarrantyCalculation = 52 'Warranty on invoice berekenen
        CompactByClosingFile = 53 'Compact na afsluiten dossier
        DocsInFile = 54 ' Documenten bewaren in dossier
        UseAnnulation = 55 ' conditions aanwezig
        InvoicePrintTVA = 56 'Controle afdrukken TVA op facturen
        ShowInvoiceOverviewDetail = 57 '(s1) Samenvatting factuur tonen
        WarrantyOnInvoice = 58 '(s1)Waarborg op Factuur tonen
        LineInvoiceDetail = 62 'Lijnen tussen articels
        EnveloppePrintHorizontal = 63  'afdrukken horizontaal?
        EnveloppeLogo = 64 'Logo afdrukken op enveloppen (logo gedefinieerd)
        AllObjectsOnLayout = 65 'Alle objecten tonen Op layout
        ObjectInputByKeyboard = 66 'Objectinvoer via het keyboard toelaten
        RestaurantIndication = 67 '(none) Alle objecten in lig.
        UseSheetOnObject = 68 '(none) Toon aanduiding op offerte

        UseFirstCapital = 69 '(none) Om de eerste letter van naam en voornaam met hoofdletters in te brengen
        CustomerPayementRegistration = 70 '(none) Registratie van ontvangen facturen (debiteuren lijst)
        EnveloppePrinterDialog = 71 '(none) Printer dialog verschijnt voor afdrukken enveloppe
        Letter_Print_Is_Save = 72 '(none) In editor  : laatste opties afdrukken bewaren (datum, oplmaak. . .

        SearchBestPlace = 73 '(none) Laatste object bijbrengen na search veld

        AutoSaveLetters = 74 '(none) Automatisch brieven bewaren bij afsluiten editor
        DymoAdresLabelVertical = 75 '(none) Aresseetkietlen verticaal afdrukken  (antwoord nee in vpn)
        ObjectControlTourOperator = 77 'Controle TO Objecten bij calculaties
        TMCashDraw1 = 78 'Cashdrawer aanwezig op printer 1
        TMCashDraw2 = 79 'Cashdrawer aanwezig op printer 2
        Color_Grid_Lines = 80 ' kleur gridlijnen
        ImportMail = 81 'imorteren van mails. 
        ' -----------------------------------------

        TariffYear = 82 ' (none) tarieven jaar gebruiken
        TariffSeason = 83 ' (none) tarieven seizoen gebruiken
        TariffPeriod = 84 ' (none) tarieven periode gebruiken
        TariffDay = 85 ' (none) tarieven dag gebruiken
        TarifTO = 86 ' (none) tarieven touroperator gebruiken
        TariffMidWeekEnd = 87 ' (none) tarieven midweekend gebruiken
        TariffVisitor = 88 ' (none) tarieven visiteurs gebruiken
        TariffExtra2 = 89 ' (none) tarieven Extra 2 gebruiken
        TariffExtra3 = 90 ' (none) tarieven Extra 3 gebruiken
        TariffExtra4 = 91 ' (none) tarieven Extra 4 gebruiken
        TariffExtra5 = 92 ' (none) tarieven Extra 5 gebruiken
        HotelReservation = 93 '(None) Aanwezigheid hotel gebruik
        '-------------------------------------------
        ResDataOnTicket = 94 'Zet de reservatiegegeven in de ticketomschrijving
        InternalBackup = 95 'Backup op DB
        UseSepKey = 96 'Value staat nu eens voor key, dan eens voor extra product...
        LabelPrintLastRow = 97
        '------------------------------------------------
        ExpertM_Analyse = 98 '(None)analyse gebruiken van expertm
        Ref2ForReservationInvoice = 99 '(None)Onderlijn toevoegen aan factuur lijn
        '-----------------------------------------------------'
        PeriodeInfoOnCalculation = 100 '(None)Periode Informatie tonen bij calculatie
        '-----------------------------------------------------'
        SendErrorsToCATC = 101 '(None)Catc Mysql database for error.
        '-----------------------------------------------------'
        Ticket40Col = 102 '(None)ticket uitsplitsen over 40 pos ipv 50
        AskPaymentOnReservation = 103 '(None) Invoegen van betaal items op het reservatiedocument
        FicheOrientation = 104 '(None)Ficheprinting vertical sheets
        ToDetailedInvoice = 105 '(None) Facturering detail
        ProductLanguage = 106 '(None) Multiligues products
        PreventWarrantyOnInvoice = 107 '(None) Geen waarborg zetten op de factuur
        CreateInvoiceAfterOutRegistration = 108 '(None) Bij het vertrek een factuur maken
        MessagePersons = 109 '(None) Toelaten meerder personen groepen
        ReservationCost = 110
        ExpertM_Auto_Export = 111
        To_check = 112
        CheckExtraProducts = 113

        View_Articles_On_Products = 114
        EnDiscount10 = 115
        EnDiscount20 = 116
        EnDiscount30 = 117
        EnDiscount40 = 118
        EnDiscount50 = 119
        EnDiscountPercent = 120
        EnDiscount67 = 121
        EnDiscount67Extra = 122
        EnReturnToCalculation = 123
        EnSmartCardLicence = 124
        EnTicketPrintForSmallSales = 125
        EnDiscount45 = 126
        EnDiscount45Extra = 127
        EnDiscountPercentInProduct = 128
        EnNocursorOnPlanning = 129
        EnShortPlanning = 130
        EnPlanningQuickreservation = 131
        TMCUT = 132
        MemberAdministration = 133

        MemberProductYear = 134
        WarrantyInUse = 135
        WarrantyCleanUp = 136
        WarrantyToInvoice = 137
        WarrantyCheckReservationOut = 138
        ForceToScreen2 = 139

        enCheckVoicherID = 140
        enQUESTIONADDOBJECTS = 141
        enLocalZipdatabase = 142
        enOverviewInvoiceCorrectDescription = 143
        enHTMLFormatWithMailing = 144
        enCheckPayMethodOnTicket = 145
        enCheckPayMethodOnPayment = 146
        enShowAllGuaranteeRegistrations = 147
        enCassysAllProducts = 148
        ExpertMGroupAllCustomers = 149
        enReservationPlanning = 150
        enFeedCapacityCalculation = 151
        enBookings = 152
        enbookingsOnReservation = 153
        enBookingsOnCustomer = 154
        enCompanyNameOnReservation = 155
        enAutoDeleteOldCustomerBookings = 156
        enPrintPDFBackground = 157
        enForceInvoiceBookYear = 158
        enFirstArchiveOK = 159
        enCheckExistingReservation = 160
        enAutoDownloadVideoHelp = 161
        enOBJtxt1 = 162
        enOBJtxt2 = 163
        enOBJtxt3 = 164
        enOBJtxt4 = 165
        enOBJtxt5 = 166
        enSPAMRemoval = 167
        enAutoChangeLanguage = 168
        enDetectWarrantyProducts = 169
        enSocietyNameOnPlanning = 170
        enUseAssurance = 171
        enAlwaysSendBlindCopy = 172
        enShowPayMethodsOnGuarantee = 173
        enGroupCassysShopProductInOverview = 174
        enshowPaymentonOverviewInvoice = 175
        enGuaranteeRegistrationOnReservationOut = 176
        enCompuBonus = 177
        enHideInvoiceNrOnPaymentList = 178
        enHideResNrOnPaymentList = 179
        enExportTickets = 180 '181 and 182
        enInternetConnection = 181
        enNoTicketOnReservation = 182
        enReservationObjectComment = 183
        enNoVisitorReservationconnection = 184
        enNoArrivalsOncleaningList = 185
        enAnaliticalQTYZeroForExpertM = 186
        enImportIsabel = 187
        enImportMail = 188
        enImportFortis = 189
        enImportfloreal = 190
        enFraudeDetection = 191
        enAlotment = 192
        enRentingProducts = 193
        enFullInternetModule = 194
        enImportKBC = 195
        enExportVenice = 196
        enWebCam = 197
        enPOP3HandlePlainText = 198
        enExportDifferentPresys = 199
        enCassys = 200
        enShop = 201
        enNightCalculationOnInvoice = 202
        enNoSendErrorMail = 203
        enNoInternetConnection = 204
        enNoHTMLMail = 205
        enRepayOnCustomerAccount = 206
        enPrintPaymentCash = 207
        encampingBarometer = 208
        enFicheLuxemburg = 209
        enDeleteWarranty = 210
        enGetObjectsAfterTariffSelection = 211
        enAutoWarrantyPayBackOnCheckOut = 212
        enRegisterWarrantyOnInvoice = 213
        enMultilanguage = 214
        enAlwaysTicketforPayment = 215
        enNoPDFAttachementOnMailing = 216
        enResetInternetModule = 217
        enAutoPrintInvoicedocument = 218
        enExportAsAscii = 219
        enStopWebModuleEveryhour = 220
        enPrintLogementOnTicket = 221
        enAutoCalcdiscount = 222
        enPrintLogementAsDocument = 223
        enDeleteTicket = 224
        enNoPreLoadReservations = 225
        enWebinterfaceMailfromCustomer = 226
        enWebInterfaceGetDefaultTitle = 227
        enAutoDetectRentingProducts = 228
        enAnimalCountOnReservation = 229
        enOldInvoicePrinter = 230
        enMailList = 231
        en3CX = 232
        enplanningPerYear = 338
        enReservationScreenProtection = 233
        enWings = 234
        enTerminalServer = 235
        enWingsHighNumbering = 236
        enLayoutColorDepArrr = 237
        enFicheLuxemburgXML = 238
        enAutoMaildocuments = 239
        enCATconnection = 240
        enCATSaldoOnCard = 241
        enExternalPosPrinter = 242
        enCATLocks = 243
        enDalnorio = 244
        enTransCalcOnReservation = 245
        enNoTranslationforenergy = 246
        enBreakfast = 247
        enUseDefaultMaildoc = 248 '= nons, pdf, attach
        enChangeStatusFromReservation = 249
        enPosPrinterContinueClaim = 250
        enGuaranteeAndEnergy = 251
        enKeyExtra = 252
        enCreditCard = 253
        enCATMasterKey = 254
        enCATLocations = 255
        enCATMultiplePrintCards = 256
        en3CXPMS = 257
        enWeather = 258
        enChangeResStatusAfterfiche = 259
        enMidWeekEndAsPeriod = 260
        enHotelService = 261
        enAllReservationsOnLayout = 262
        enAutoRefreshPlanning = 263
        enMessagesForObjects = 264
        enLoadNewticketOnAcxtivate = 265
        enPKcs11 = 266
        enDropattachments = 267
        enExportTicketGlobal = 268
        enExportEasi = 269
        enICY = 270
        enTelnorexAccessControl = 271
        AddVisitorInNis = 272
        enLogQuery = 273
        enKeyRegistration = 274
        invoiceprintarticle = 275
        add_Terms_and_Conditions = 276
        printlayout_halffontsize = 277
        Pop3SSL = 278
        enRecheckPayTermOnDocument = 279
        enCustomerShowSex = 280
        enResizeForms = 281
        enUserFinancial = 282

        enQuestionPaytermChange = 283

        enSMTPSSL = 284
        enSTARTTLS = 285
        enBookDirectExtraPersons = 286
        enBookDirectBirthplace = 287
        enBookDirectIDcard = 288
        enBookDirectCarID = 289
        enBookDirectFullConfirmation = 290 'all kind of information about the reservation
        enBookDirectMultiSavePay = 291
        enBookDirectPaswoord = 292
        enSSH_connection = 293
        enSSH_Putty = 294
        enWhiteSquareOnObjectOnLayoutForClipboard = 295
        enbookdirectremovenonpayedreservations = 296

        enQtyPersonsOnPlanning = 297
        'Color of Status
        enStatusNewFromWebsite = 298
        enStatusReservation = 299
        enStatusOption = 300
        enStatusForNew = 301
        enStatusDefinif = 302
        enStatusArrived = 303
        enStatusPayed = 304
        enStatusArrivedAndPayed = 305
        enStatusDone = 306
        enStatusSpecial01 = 307
        enStatusSpecial02 = 308
        enStatusSpecial03 = 309
        enStatusSpecial04 = 310
        enStatusSpecial05 = 311
        enStatusSpecial06 = 312
        enStatusSpecial07 = 313
        enStatusSpecial08 = 314
        enStatusSpecial09 = 315
        enStatusSpecial10 = 316
        enSalesOnlyOnTicket = 317
        enOpenWarrantyOnInRegistration = 318
        enForceUTF8 = 319
        enICYSSL = 320
        enNoMessagePayTerm = 321
        enSizeSpecial = 322
        enWarningNoArrival = 323
        enWarningOpenGuarantee = 324
        enWarningPT1overdue = 325
        enWarningPT2overdue = 326
        enWarningInvoiceNotPayed = 327
        enListWarning = 328
        encheckLongStay = 329
        enNisPerInvoiceGroup = 330
        enPersonCountNIS = 331
        endisableautomail = 332
        enHideWantedDatesOnModule = 333
        enAxisPlateRecognitionLicence = 334
        enExternalAxisCommunicationcontroller = 335
    End Enum

    ''' <summary>
    ''' Each S2 value indexes ST2, which is declared Double although the comment says long int. A
    ''' Double holds whole numbers exactly up to 2^53 (9,007,199,254,740,992), so a 32-bit color or
    ''' an id stored here comes back unchanged. The highest value is 294, within ST2's 0 to 400.
    ''' </summary>
    Public Enum S2 '(long int) st2val(x) longnumeric 
        DBversion = 1 '(S2)Een reeks statussen. Oorspronkelijk staat nu eens voor versie,  dan eens voor de kolomnamen.(alle tabellen)
        LastUsedLayout = 2 '(S2) Laatst gebruikte layout
        LockWriteReservation = 3 '(S2) Schrijven resaeratie blokkeren
        ''' <summary>
        ''' The status colors are numbers in ST2 here. S3 has text keys with the same names from 177
        ''' on, and the two are separate slots in separate arrays.
        ''' </summary>
        ColorProspect = 4 '(S2) Kleuren van de reservatiestatus (Prospect)
        ColorVoorlopig = 5 '(S2) Kleuren van de reservatiestatus (Voorlopig)
        ColorDefinitief = 6 '(S2) Kleuren van de reservatiestatus (Definitief)
        ColorAangekomen = 7 '(S2) Kleuren van de reservatiestatus (Aangekmen)
        ColorBetaald = 8 '(S2) Kleuren van de reservatiestatus (Betaald)
        ColorAangekomenBetaald = 9 '(S2) Kleuren van de reservatiestatus (Aangekmen + Betaald)
        ColorAfgewerkt = 10 '(S2) Kleuren van de reservatiestatus (Afgewerkt)

        FichePrinterCorrectieX = 11 '(S2)Reservatie correctie fiche naar rechts (x coordinate)
        FichePrinterCorrectiey = 12 '(S2)Reservatie correctie fiche naar beneden (y coordinate)
        FactuurSizeX = 13 '(S2)Factuur vellengte
        FactuurSizeY = 14 '(S2)Factuur vellengte beneden
        FactuurPrinterCorrectyX = 15 '(S2)Rechts offset
        FactuurPrinterCorrectyY = 16 '(S2)Beneden offset
        FactuurLogoWidth = 17 ' (S2)(Breedte van het logo)

        ''' <summary>
        ''' FactuurLogoLeft is 18 and FactuurLogoTop is 20, so 19 has no name in S2.
        ''' </summary>
        FactuurLogoLeft = 18 '(S2)Logo positie in Twips
        FactuurLogoTop = 20 ' (S2)Logo positie in env Twips

        FactuurDetailColwidth0 = 21 '(S2)FactuurColWith Act
        FactuurDetailColWidth1 = 22 '(S2)Factuur colwith 1
        FactuurDetailColWidth2 = 23 '(S2)Factuur colwith 2
        FactuurDetailColWidth3 = 24 '(S2)Factuur colwith 3
        FactuurDetailColWidth4 = 25 '(S2)Factuur colwith 4
        FactuurDetailColWidth5 = 26 '(S2)Factuur colwith 5
        FactuurDetailLeft = 27 '(S2)Positie van de lijsten left
        FactuurDetailTop = 28 '(S2)Positie van de lijsten top
        FactuurDetailWidht = 29 '(S2)Positie van de lijsten width
        FactuurDetailHeight = 30 '(S2)Positie van de lijsten height
        FactuurDetailFontSize = 31 '(S2)Lettertype lijst
        FactuurDetailFontColor = 32 '(S2)Lettertype Kelur (Zie global)
        FactuurHeader0_FontSize = 33 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader0_FontColor = 34 '(S2)lettertypeFactuurResOverrz
        FactuurHeader1_FontSize = 35 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader1_FontColor = 36 '(S2)lettertypeFactuurResOverrz
        FactuurHeader2_FontSize = 37 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader2_FontColor = 38 '(S2)lettertypeFactuurResOverrz
        FactuurHeader3_FontSize = 39 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader3_FontColor = 40 '(S2)lettertypeFactuurResOverrz
        FactuurHeader4_FontSize = 41 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader4_FontColor = 42 '(S2)lettertypeFactuurResOverrz
        FactuurHeader5_FontSize = 43 '(S2)lettertypeFactuurResOverrz Font Zie globals
        FactuurHeader5_FontColor = 44 '(S2)lettertypeFactuurResOverrz
        TVA1 = 45 '(S2) TVA
        TVA2 = 46
        TVA3 = 47
        TVA4 = 48
        TVA5 = 49
        OfferLetterDutch = 50 '(S2)Aanwezigheid offerte brief
        OfferLetterFrench = 51 '(S2)Aanwezigheid offerte brief
        OfferLetterEnglish = 52 '(S2)Aanwezigheid offerte brief
        OfferLetterGerman = 53 '(S2)Aanwezigheid offerte brief
        DefaultReservationType = 54 '(S2)Default reservaties
        TelephonyEndchar = 55 'Caracterend (S2)de lijn
        TelephonyPriceNotation = 56 '(S2)Code voor betalingseenheid van de maatschappij.
        TelephonyPort = 57 ' (S2) Port verbinding
        TelephonyProduct = 58 ' (S2) Telefonie calculatie product ID
        TelephonyPriceCoefficient = 59 '(S2) Prijscoefficeint

        NISRevision = 60 ' (S2) Analytische kode gebruiken als filter bij periodes
        DBGeneration = 61
        TicketSizeX = 62 '(s2) formaat ticket

        TicketSizeY = 63
        TicketCorrectionX = 64 '(s2) Derding
        TicketCorrectionY = 65
        TicketLeft = 66 '(S2) positie
        TicketTop = 67
        TicketWidth = 68
        TicketHeight = 69
        DefaultAdult = 70 '(S2)
        DefaultChild = 71
        ShowBeforeCurrentDay = 72 '(S2) Eerste dag van planning
        ShowAfterCurrentDay = 73 '(S2) Laatste dag van planning
        InvoiceLetterDutch = 74
        InvoiceLetterFrench = 75
        InvoiceLetterEnglish = 76
        InvoiceLetterGerman = 77
        InvoicePayLetterDutch = 78
        InvoicePayLetterFrench = 79
        InvoicePayLetterEnglish = 80
        InvoicePayLetterGerman = 81
        DefaultLayout = 82
        DiscountProduct = 83
        FactuurDefinitif = 84
        Invoicepaydays = 85

        Type_Accounting = 86
        PrinterPort = 87
        PrinterBaudRate = 88
        DocumentNumber = 89
        AssuranceProduct = 90 '(enLong)Article Hoofd
        AssurancePercent = 91

        FicheAutonumber = 92
        FicheQTYPrints = 93 '(S2) Zie er nog eens naar,

        VersionMajor = 94
        VersionMinor = 95
        VersionRevision = 96

        qtyinvoiceprint = 97 ' Aantal factuur afdrukken

        EnveloppeSizeX = 98 ' enveloppenafmetingen
        EnveloppeSizeY = 99
        EnveloppeCorX = 100 ' enveloppen correctie
        EnveloppeCorY = 101 ' Enveloppen correctie
        EnveloppeLogoWidth = 102 ' Logogrootte enveloppe
        EnveloppeLogoLeft = 103 ' pLoats logo op enveloppe
        EnveloppeLogoTop = 104 ' pLoats logo op enveloppe

        LabelPaperWidth = 105 ' tabel stikkers.
        LabelPaperHeight = 106
        LabelCols = 107
        LabelRows = 108
        LabelCorX = 109
        LabelCorY = 110

        ObjectSheetcount = 111

        SearchCharQTY = 112 ' Aantal karakteres van SearchCharQty

        EnveloppeDefaultFeeder = 113 ' default feeder

        InvoicePrinterFeeder = 114
        TicketPrinterFeeder = 115

        PayTermPercentage = 116 'Het percentage

        PayTerm1 = 117 'Aantal dagen 
        PayTerm2 = 118

        DymoAdressLabelX = 119 '(Generation) IS A DRAW RECTANGLE
        DymoAdressLabelY = 120 ' (Generation) IsA NO VERTICAL

        DymoLabelWriterType = 121

        TO_Product = 122

        QTYInvoiceTicket = 123
        TicketSpecialPrints = 124 ' Aantal extra afdrukken van een ticket

        KeyValueProduct = 125 ' Id van puntsleuteltje  
        enKeyType = 126 ' can be monday
        SepKeyProduct = 127

        ListFontSize = 128

        RestoProduct = 129

        ExpertM_Analyse_Module = 130 'Deze bewaarafhankelijk ook de boekjaardatum en dagboek van diversen
        Invoice_Start_Month = 131 'Startmaand boekjaar
        Invoice_Start_Day = 132 'Startdag boekjaar

        Advance_Product = 133 ' product voor berekening voorschot

        Fiche2X = 134 'Logement nummer op fiche
        Fiche2y = 135

        CommonCustomer = 136 ' Common customer for result bookinas
        ExpertMAccountCentralisation = 137
        ExpertMDefaultAccount = 138
        ReservationCost = 139
        ExpertM_Verkoopdagboek = 140

        MaxConnections = 141
        DefaultLanguage = 142
        AutoLogOfftimer = 143 'timout for autologoff
        ExpertMCustomerPrefix = 144
        DatabaseValidTill = 145
        AdministratorConnectionTerminal = 146
        enProgramType = 147

        ProductForSizeCalculation = 148
        DefaultObjectSize = 149
        MemberProduct = 150
        WarrantyModule = 151
        WarrantyProduct = 152
        ExpertMCustomer = 153

        ExpertMCustomerStart = 154
        enScaleOutputAgenda = 155
        enMaxFeedCapacity = 156
        enPDFBackgroundLEFT = 157
        enPDFBackgroundTOP = 158
        enInvoiceCurrentBookyear = 159
        enDefaultCountry = 160
        enTextMailMethod = 161
        enEnergyPrePay = 162
        enPlanningGridLineColor = 163
        enCurrentInvoiceTemplate = 164
        enDefaultProductid = 165

        enEnergyElectricityUsed = 166
        enEnergyElectricityProduct = 167
        enEnergyElectricityStraight = 168
        enEnergyElectricityFreeUnits = 169
        enEnergyElectricityUsage = 170
        enEnergyElectricityNightUsed = 171
        enEnergyElectricityNightProduct = 172
        enEnergyElectricityNightStraight = 173
        enEnergyElectricityNightFreeUnits = 174
        enEnergyElectricityNightUsage = 175

        enEnergyWaterUsed = 176
        enEnergyWaterProduct = 177
        enEnergyWaterStraight = 178
        enEnergyWaterFreeUnits = 179
        enEnergyWaterUsage = 180
        enEnergyGasUsed = 181
        enEnergyGasProduct = 182
        enEnergyGasStraight = 183
        enEnergyGasFreeUnits = 184
        enEnergyGasUsage = 185


        enCurrentTicketTemplate = 186
        enEnveloppeDocument = 187

        enProductHourPrice = 188
        enSheetDocument = 189

        enTVAHourPrice = 190
        enAdultAge = 191
        enChild2Age = 192

        enWebClientID = 193 'SP_ID
        enDymoType = 194

        enControleDate = 195
        enDefaultReservationStatus = 196
        enCampingBarometerLastYear = 197
        encampingBarometerLastMonth = 198
        enLogementDocument = 199
        enWebinterfaceDiscountDivider = 200
        enDefaultObjectsize = 201
        enWingsDossier = 202
        enWingsClientServer = 203

        'Color of Status
        ColorArrival = 204
        ColorDeparture = 205

        enLUTranmissionID = 206
        enLUEstablishment = 207
        enLULandlordcategory = 208

        enLuTowncode = 209

        enDocBefore = 210
        enDocBeforeNL = 211
        enDocBeforeFR = 212
        enDocBeforeEN = 213
        enDocBeforeDE = 214

        enDocAfter = 215
        enDocAfterNL = 216
        enDocAfterFR = 217
        enDocAfterEN = 218
        enDocAfterDE = 219

        enDocMailNL = 220
        enDocMailFR = 221
        enDocMailEN = 222
        enDocMailDE = 223

        enCATDefaultPOINTS2 = 224
        enCATDefaultPOINTS3 = 225

        en3CXPortnumer = 226
        en3CXCallProduct = 227
        enVersionWebModule = 228

        enInternetCorObjectX = 229
        enInternetCorObjectY = 230

        enInternetLayout = 231
        enInternetBGcolor = 232
        enInternetGBBAR = 233
        enInternetBGCurrentBar = 234
        enInternetText1 = 235
        enInternetText2 = 236
        enInternetBGCalculation = 237
        enInternetLayoutWidth = 238
        enInternetLayoutHight = 239

        enLayoutArrivalSwitch = 240
        Maxversion = 241
        enVoorschot = 242
        enExtraRenewallProduct = 243
        enExtraProductIndex = 244

        envoorschotelectriciteit = 245
        envoorschotelectriciteitnacht = 246
        envoorschotwater = 247
        envoorschotgas = 248

        enResetQTYcalculation = 249

        enProductforResto = 250
        eninvoiceStructMed = 251

        enDammagedCoefficent = 252 '253 - 282
        enEnergyRefundProduct = 253
        enhtmlinvoicetemplate = 254
        enhtmltemplateconditions = 255

        colorstatus1 = 256
        colorstatus2 = 257
        colorstatus3 = 258
        colorstatus4 = 259
        colorstatus5 = 259
        colorMaintenance = 260
        dbversionweb = 261
        enDefaultPayMethod = 262
        POP3SSLPortnumber = 263
        colorVoorbehoud = 264
        enSTMPPort = 265
        colorwebpending = 266

        enBookDirectResetPasswordNL = 267
        enBookDirectResetPassordFR = 268
        enBookDirectResetPasswordEN = 269
        enBookDirectResetPasswordDE = 270
        enBookDirectResetPasswordDK = 271

        enSSH_Portnumber = 272
        enSSH_destport = 273
        enSSH_listenport = 274

        enObjectSizefactorOnLayout = 275
        enTariffPicturesMaximumWidth = 276

        enBookDirectNewStatus = 277

        enStatusColorSpecial01 = 278
        enStatusColorSpecial02 = 279
        enStatusColorSpecial03 = 280
        enStatusColorSpecial04 = 281
        enStatusColorSpecial05 = 282
        enStatusColorSpecial06 = 283
        enStatusColorSpecial07 = 284
        enStatusColorSpecial08 = 285
        enStatusColorSpecial09 = 286
        enStatusColorSpecial10 = 287

        enCATPayMethod = 288
        enCatLoadProduct = 289

        enICYPortnumber = 290

        enCATswimcardid = 291

        enStartInvoiceNumber = 292

        enAxisArrivalHour = 293
        enAxisDepartureHour = 294
    End Enum

    ''' <summary>
    ''' Each S3 value indexes ST3, the text settings. The highest value is 256, within ST3's 0 to
    ''' 400.
    ''' </summary>
    Public Enum S3 '(alfa)st3val(x) 120x
        LastUser = 1 '(S3)Laatste gebruiker
        LogementFichePrinter = 2 '(S3) Printer fiche
        SocietyName = 3 '(S3)Naam maatschappij
        SocietyAdress = 4 '(S3)Adres maatschappij
        SocietyZipcode = 5 '(S3)Post maatschappij
        SocietyCity = 6 '(S3) Stad
        SocietyCountry = 7 '(S3) Land
        SocietyPhone1 = 8 '(S3)
        SocietyPhone2 = 9
        SocietyFax1 = 10
        SocietyFax2 = 11
        SocietyMobile1 = 12
        SocietyMobile2 = 13
        SocietyEmail1 = 14
        SocietyEmail2 = 15
        SocietyEmail3 = 16
        SocietyBTW1 = 17
        SocietyBTW2 = 18
        SocietyHR1 = 19
        SocietyHR2 = 20
        SocietyAcount1 = 21
        SocietyAcount2 = 22
        SocietyAcount3 = 23
        SocietyAcount4 = 24
        SocietyAcount5 = 25

        FactuurPrinter = 26 '(S3) Printer factuur
        FactuurDetailArticle = 27 '(S3) Factuurname article
        FactuurDetailDescription = 28
        FactuurDetailPrice = 29
        FactuurDetailQTY = 30
        FactuurDetailSubTotal = 31
        FactuurDetailTVACode = 32
        FactuurDetailFontName = 33
        FactuurHeader0_FontName = 34 'Lettertype factuurResOverz - Font zie globals
        FactuurHeader1_FontName = 35
        FactuurHeader2_FontName = 36
        FactuurHeader3_FontName = 37
        FactuurHeader4_FontName = 38
        FactuurHeader5_FontName = 39

        TelephonyPrefiXIN = 40 'Prefix binnen net
        TelephonyPrefixOUT = 41 'prefix buitenbet
        TelephonyDateSeparatorOld = 42 ' (s3) Controle.
        TelephonyDateSeparator = 43 '(S3)Date oproep.
        TicketPrinter = 44 '(S3) Printer naam ticket
        CLOGICJournal = 45
        EnveloppeDefaultPrinter = 46 '(S3) Printer voor enveloppen

        DymoPrinter = 47 '(S3)Name van dAfdrukkerDymoprinter

        TMTicketPrinter = 48 ' (S3) printer TM Ticket

        Subject_ImportMail_Information = 49 ' (S3) Beginterm van titel bij onderwerp info
        Subject_ImportMail_Reservation = 50 ' (S3) Beginterm van titel bij onderwerp reservatie

        LastUsedUpdatefile = 51 '(S3) Laatste bestand update 
        POP3Server = 52 '(S3) Postemaster van I.S.P
        POP3Account = 53 '(S3) Rekeningnummer
        POP3Password = 54 '(S3) Paswwoord
        ExpertM_Analyse_Key1 = 55 ' Analayse maatschappij1
        Default_Country = 56 '(S3) Default land aan de hand van postcode
        Default_Nation = 57 ' (S3) Nationaliteit
        ExpertM_Last_Export_Date = 58 '(S3)Datum van laaste export als date of time
        ExpertM_Diversen_Dagboek = 59 ' (S3) DIverenn dagboeknummer
        ExpertM_BTW_Invoice = 60 ' (S3) BTW voor factuur
        ExpertM_BTW_Credit = 61 ' (S3) BTW voor credit

        Axis1 = 62
        Axis2 = 63
        Axis3 = 64
        Axis4 = 65
        Axis5 = 66

        DatabaseID = 67 ' (S3) SP_ID voor backup en download. 

        DirCleaning = 68 ' Locatie voor cleaing platfontOHV

        CassysHost = 69
        CassysDB = 70
        CassysUID = 71
        CassysPWD = 72
        CassysStartDay = 73

        DuplicateHost = 74
        DuplicateDatebase = 75
        DuplicateUID = 76
        DuplicatePWD = 77

        SmartCardReaderName = 78

        ZipCodeLicence = 79
        ZipCodeServerAdress = 80

        NameDatabase = 81

        ShopHost = 82
        ShopDB = 83
        ShopUID = 84
        ShopPWD = 85


        enStorageLocation = 86

        enBackupDatabase1 = 87
        enBackupDatabase2 = 88
        enBackupDatabase3 = 89
        enBackupDatabase4 = 90
        enBackupDatabase5 = 91
        enBackupDatabase6 = 92
        enBackupDatabase7 = 93
        enBackupDatabase8 = 94
        enBackupDatabase9 = 95
        enBackupDatabase10 = 96

        enUpdateLocation = 97
        enLastArchiveDate = 98

        enTrustedEmail = 99
        enOfferDetailVoorteken = 100
        enOfferDetailAchterteken = 101
        enBlindCopyAdress = 102
        enInternetconnectionID = 103

        enMailSMTPServer = 104
        enMailFromAdress = 105

        enPosPrinter = 106

        Pop3Terminal = 107
        enUUID = 108
        enUUIDLastcheck = 109
        enMaxReservations = 110
        enLastKnownQTYReservations = 111
        enLastInternetReservationCheck = 112
        enSMTP_UID = 113
        enSMTP_PWD = 114
        enExportInvoice = 115
        enDatabaseName = 116

        enInvoiceDescription = 117
        enCreditDescription = 118

        enPosDirectory = 119 ' folder for pos files 
        encampingBarometer = 120
        enExtraEnergyProducts = 121


        contractant1 = 122
        contractant2 = 123

        enWebModuleMailAdress = 124
        enWebModuleMailName = 125
        enLogementPrinterForDocument = 126
        enWebModuleSubject = 127
        enFileLocation = 128
        enWingsBookcode = 129
        enWingsTargetLocation = 130
        enwingsRootPath = 131

        enCATIP = 132
        enCATPort = 133 'sting???
        enCATCardTyps = 134
        enCATReader = 135
        enCATlocks = 136
        enDalnoriodatabase = 137

        enCATPrinter = 138
        enCATPrimaryCard = 139
        enCATSecondaryCard = 140
        enCATcompanyname = 141
        enCATFreeLine1 = 142
        enCATFreeLine2 = 143
        enCATFreeLine3 = 144
        enCATFreeLine4 = 145

        en3CXIP = 146
        en3cxCDRPath = 147

        enInternetLinkAlgemeneVoorwaardenNL = 148
        enInternetLinkAlgemeneVoorwaardenFR = 149
        enInternetLinkAlgemeneVoorwaardenEN = 150
        enInternetLinkAlgemeneVoorwaardenDE = 151

        enWeatherLocation = 152

        enProxydomain = 153
        enProxyPort = 154
        enProxyLogin = 155
        enProxyPassword = 156

        enDefaultProducts = 157
        encss = 158

        dbaccesshost = 159
        dbaccessdatabase = 160
        dbaccessuid = 161
        dbaccesspwd = 162
        enDammagePolisStart = 163 '164 - 183
        enEasiExportLocation = 164
        enICYserver = 165
        enICYusername = 166
        enICYPassword = 167
        enSMTPPort = 168
        enSMTPSSL = 169
        emSMTPStartTLS = 170
        uploaddir = 171
        enSMTPFromName = 172
        enSMTPReplyAdress = 173
        enSMTPReplayName = 174
        enSMTPPortnumber = 175
        enSMTPSecurity = 176

        'color information
        ColorProspect = 177 '(S2) Kleuren van de reservatiestatus
        ''' <summary>
        ''' From ColorProspect (177) on, these keys share names with numeric S2 keys.
        ''' S3.ColorProspect is slot 177 of ST3 and S2.ColorProspect is slot 4 of ST2, and each is
        ''' read and written on its own.
        ''' </summary>
        ColorVoorlopig = 178 '(S2) Kleuren van de reservatiestatus
        ColorDefinitief = 179 '(S2) Kleuren van de reservatiestatus
        ColorAangekomen = 180 '(S2) Kleuren van de reservatiestatus
        ColorBetaald = 181 '(S2) Kleuren van de reservatiestatus
        ColorAangekomenBetaald = 182 '(S2) Kleuren van de reservatiestatus
        ColorAfgewerkt = 183 '(S2) Kleuren van de reservatiestatus
        ColorArrival = 184
        ColorDeparture = 185

        colorstatus1 = 186
        colorstatus2 = 187
        colorstatus3 = 188
        colorstatus4 = 189
        colorstatus5 = 190
        maintenance = 191
        TVAInternationalLine1 = 192
        TVAinternationalLine2 = 193

        InvoiceMessageCredit = 194
        InvoiceMessagecopy = 195

        storage_location = 196
        GDPRfunctionRUN = 197

        enBookDirectURL = 198
        enBookDirectKey = 199
        enBookDirectMultiSavePayKey = 200
        enBookDirectURLConditions = 201
        enBookDirectURLPrivacy = 202

        enSSH_username = 203
        enSSH_Password = 204
        enSSH_sshhostname = 205
        enSSH_desthostname = 206

        enStatusTextSpecial01 = 207
        enStatusTextSpecial02 = 208
        enStatusTextSpecial03 = 209
        enStatusTextSpecial04 = 210
        enStatusTextSpecial05 = 211
        enStatusTextSpecial06 = 212
        enStatusTextSpecial07 = 213
        enStatusTextSpecial08 = 214
        enStatusTextSpecial09 = 215
        enStatusTextSpecial10 = 216
        enStatusTextSpecial11 = 217
        enStatusTextSpecial12 = 218
        enStatusTextSpecial13 = 219
        enStatusTextSpecial14 = 220
        enStatusTextSpecial15 = 221
        enStatusTextSpecial16 = 222

        enSMS_account = 223
        enSMS_paswoord = 224

        enValvaDexAccount = 225
        enValvaDexPwd = 226

        ccPrivateKey = 227
        ccEndpoint = 228

        encolorVoorbehoud = 229
        enColorNewFromWebsite = 230

        enStatusColorSpecial01 = 231
        enStatusColorSpecial02 = 232
        enStatusColorSpecial03 = 233
        enStatusColorSpecial04 = 234
        enStatusColorSpecial05 = 235
        enStatusColorSpecial06 = 236
        enStatusColorSpecial07 = 237
        enStatusColorSpecial08 = 238
        enStatusColorSpecial09 = 239
        enStatusColorSpecial10 = 240
        enStatusColorSpecial11 = 241
        enStatusColorSpecial12 = 242
        enStatusColorSpecial13 = 243
        enStatusColorSpecial14 = 244
        enStatusColorSpecial15 = 245
        enStatusColorSpecial16 = 246

        presys_web_account_uuid = 247
        en_noreplyadress = 248
        enAxisCAM1 = 249
        enAxisCAM2 = 250
        enAxisCAM3 = 251
        enAxisCAM4 = 252
        enAxisCAM5 = 253
        enAxisCAM6 = 254
        enAxisCAM7 = 255
        enAxisCAM8 = 256
    End Enum
    ''' <summary>
    ''' No explicit values, so Camping = 0, Hotel = 1 and Jachthaven = 2. Inserting a member shifts
    ''' the number of every member after it.
    ''' </summary>
    Public Enum ProgramType
        [Camping] 'camping
        Hotel 'hotel
        Jachthaven
    End Enum
    ''' <summary>
    ''' Values 0 to 4 and 255 all fit in a Byte, the type of CurrentLanguage. A new language needs a
    ''' free value from 5 to 254.
    ''' </summary>
    Public Enum Languages
        Dutch = 0
        French = 1
        English = 2
        German = 3
        Danish = 4
        Undefined = 255
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so 0 names no picture.
    ''' </summary>
    Public Enum DBPictures
        Logementfiche = 1
        CustomerLogo = 2
        SendPFDByMAILBackground = 3
        TicketLogo = 4
        Conditions = 5
        Attachement1 = 6
        Attachement2 = 7
        Attachement3 = 8
        Attachement4 = 9
        Attachement5 = 10
    End Enum

    Public Enum Layoutmode
        normal = 0
        selection = 1
    End Enum

    ''' <summary>
    ''' uf_Administrator is the zero value, and it is also what CurrentUserFunction holds before
    ''' anything is assigned.
    ''' </summary>
    Public Enum UserFunction
        uf_Administrator = 0
        uf_Manager = 1
        uf_User = 2
        uf_LightUser = 3
    End Enum

    ''' <summary>
    ''' Numbering starts at 1, so 0 is not a search direction.
    ''' </summary>
    Public Enum Search
        _First = 1
        _Previous = 2
        _Next = 3
        _Last = 4
    End Enum

    Public Enum FicheItems
        Name = 1
        Firstname = 2
        Adress = 3
        ZipCity = 4
        AdressZipCity = 5
        country = 6
        Nation = 7
        IDCard = 8
        IDGiveBy = 9

        PartnerName = 10
        PartnerFirstname = 11
        ChildrenQTY = 12
        CarID = 13

        ChildrenNames = 14
        KeyNumber = 15

        Begindate = 16
        EndDate = 17
        NightQTY = 18
        Objects = 19

        BirthDate = 20
        BirthPlace = 21
        Autonummer = 22
        Firstname2 = 23

    End Enum
    ''' <summary>
    ''' pfd = 4 is a separate destination from maildirect and mailinvoice.
    ''' </summary>
    Public Enum InvoiceDestination
        print = 1
        preview = 2
        maildirect = 3
        pfd = 4
        mailinvoice = 5
    End Enum
    ''' <summary>
    ''' cancel = 254 is kept well apart from the outcomes 0 to 4.
    ''' </summary>
    Public Enum InvoiceResult
        show = 0
        print = 1
        Pay = 2
        payprint = 3
        rollback = 4
        cancel = 254
    End Enum
    ''' <summary>
    ''' No explicit values, so save = 0 through clipboard_partial = 4.
    ''' </summary>
    Public Enum PrintHandling
        save
        Print
        preview
        clipboard
        clipboard_partial
    End Enum
    ''' <summary>
    ''' Comming from Factuur Configuration
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum InvoiceSettings
        ''' <summary>
        ''' Values run from 0 to 78 with no gaps, matching indices 0 to 78 of InvoiceTemplate and
        ''' TicketTemplate. Names here match S2 and S3 keys but the numbers do not: FactuurSizeX is
        ''' 1 here and 13 in S2.
        ''' </summary>
        Templatename = 0
        FactuurSizeX = 1
        FactuurSizeY = 2
        FactuurLogoLoaded = 3
        FactuurLogoWidth = 4

        qtyinvoiceprint = 5

        FactuurDetailArticle = 6
        FactuurDetailDescription = 7
        FactuurDetailPrice = 8
        FactuurDetailQTY = 9
        FactuurDetailSubTotal = 10
        FactuurDetailTVACode = 11
        FactuurDetailColwidth0 = 12
        FactuurDetailColWidth1 = 13
        FactuurDetailColWidth2 = 14
        FactuurDetailColWidth3 = 15
        FactuurDetailColWidth4 = 16
        FactuurDetailColWidth5 = 17
        FactuurDetailLeft = 18
        FactuurDetailTop = 19
        FactuurDetailFontName = 20
        FactuurDetailFontSize = 21
        FactuurDetailFontColor = 22
        FactuurDetailFontBold = 23
        FactuurDetailFontItalic = 24
        FactuurDetailFontUnderline = 25
        FactuurDetailFontStrikeThru = 26
        FactuurHeader0_FontName = 27
        FactuurHeader0_FontSize = 28
        FactuurHeader0_FontColor = 29
        FactuurHeader0_FontBold = 30
        FactuurHeader0_FontItalic = 31
        FactuurHeader0_FontUnderline = 32
        FactuurHeader0_FontStrikeThru = 33
        FactuurHeader1_FontName = 34
        FactuurHeader1_FontSize = 35
        FactuurHeader1_FontColor = 36
        FactuurHeader1_FontBold = 37
        FactuurHeader1_FontItalic = 38
        FactuurHeader1_FontUnderline = 39
        FactuurHeader1_FontStrikeThru = 40
        FactuurHeader2_FontName = 41
        FactuurHeader2_FontSize = 42
        FactuurHeader2_FontColor = 43
        FactuurHeader2_FontBold = 44
        FactuurHeader2_FontItalic = 45
        FactuurHeader2_FontUnderline = 46
        FactuurHeader2_FontStrikeThru = 47
        FactuurHeader3_FontName = 48
        FactuurHeader3_FontSize = 49
        FactuurHeader3_FontColor = 50
        FactuurHeader3_FontBold = 51
        FactuurHeader3_FontItalic = 52
        FactuurHeader3_FontUnderline = 53
        FactuurHeader3_FontStrikeThru = 54
        FactuurHeader4_FontName = 55
        FactuurHeader4_FontSize = 56
        FactuurHeader4_FontColor = 57
        FactuurHeader4_FontBold = 58
        FactuurHeader4_FontItalic = 59
        FactuurHeader4_FontUnderline = 60
        FactuurHeader4_FontStrikeThru = 61
        FactuurHeader5_FontName = 62
        FactuurHeader5_FontSize = 63
        FactuurHeader5_FontColor = 64
        FactuurHeader5_FontBold = 65
        FactuurHeader5_FontItalic = 66
        FactuurHeader5_FontUnderline = 67
        FactuurHeader5_FontStrikeThru = 68

        InvoicePrintTVA = 69
        QTYInvoiceTicket = 70

        LineInvoiceDetail = 71

        FactuurDetailWidth = 72
        FactuurDetailHeight = 73
        FactuurLogoLeft = 74
        FactuurLogoTop = 75
        HideArticleColumn = 76
        PrintConditions = 77
        DrawLine = 78
    End Enum
    ''' <summary>
    ''' No explicit values, so Language = 0 through payamount = 23. Inserting a member shifts every
    ''' later one.
    ''' </summary>
    Public Enum WebFields As Integer
        Language
        Adress
        Zipcode
        City
        State
        country
        email
        Phone
        Fax
        Mobile
        Mailing
        conditions
        idcard
        giveby
        remarks
        Carid
        Title
        Adulst
        Child1
        Child2
        Pet
        paystatus
        transaction
        payamount
    End Enum
    Public Shared ResFollowUp As String = ""

    Public Enum DocumentAction
        Open = 1
        Delete = 2
        SaveAS = 3
    End Enum

    ''' <summary>
    ''' Each number is the field code of one imported value, and no code appears twice. The letter
    ''' comments follow declaration order, not numeric order.
    ''' </summary>
    Public Enum MailImportFields As Integer
        Name = 21 ' A
        Firstname = 22  'B
        Adress = 23  'C
        Zipcode = 26
        City = 27  'D
        State = 25 'E
        country = 24 'F
        Phone = 29  'G
        Fax = 30  'H
        Mobile = 31   'I
        Email = 32   'J
        Title = 33  'K
        Language = 34  'L
        DateOfBirth = 35   'M
        PlaceOfbirth = 36  'N
        CarID = 37 'O
        IDCard = 253  'P
        IDGiveBy = 254        'Q
        PartnerName = 277 'S
        PartnerFirstname = 278  'T
        DateOfArrival = 936          'Y
        DateOffDeparture = 937       'Z
        objects = 938                'AA
        DayArrival = 977
        MonthArrival = 978
        YearArrival = 979
        DayDeparture = 980
        MonthDeparture = 981
        YearDeparture = 982
        AdultCount = 805             'W
        ChildrenCount = 279
        Mailing = 1007               'CA
        Extra_text = 950
        Birth_day = 1022
        Birth_Month = 1023
        Birth_Year = 1024
        Nationality = 28
    End Enum

    Public Enum TemplateType As Integer
        Invoice = 1
        Ticket = 2
    End Enum

#Region "Softkeys"
    ''' <summary>
    ''' Pairs a product id with a quantity. Both fields are set only in the constructor and read
    ''' only through the getters, so a pair never changes after creation. QTY is a Double, so
    ''' fractional amounts such as 2.5 are kept.
    ''' </summary>
    Public Class cProductQTY
        Private Productid As Long
        Private QTY As Double
        ''' <summary>
        ''' No check is made: a zero or negative quantity or an unknown product id is stored as
        ''' given.
        ''' </summary>
        Sub New(ByVal lProductid As Long, ByVal lQTY As Double)
            Me.Productid = lProductid
            Me.QTY = lQTY
        End Sub
        Public Function getProductid() As Long
            Return Me.Productid
        End Function
        Public Function getQTY() As Double
            Return Me.QTY
        End Function
    End Class
#End Region
#Region "reservationstatus"

    ''' <summary>
    ''' No explicit values, so invoice = 0, Label = 1 and Logement = 2.
    ''' </summary>
    Public Enum fieldType
        invoice
        Label
        Logement
    End Enum
    ''' <summary>
    ''' 9 and 10 are unused, and special01 to special10 take 11 to 20. NotSet = -1 has no slot in
    ''' ReservationStatus, whose indices run from 0 to 254. Onderhoud = 254 is the last index that
    ''' fits there.
    ''' </summary>
    Public Enum ResStatus As Integer
        NotSet = -1
        Prospect = 0
        Voorlopig = 1
        Definitief = 2
        Aangekomen = 3
        Betaald = 4
        Aangekomenbetaald = 5
        Afgewerkt = 6
        voorbehoud = 7
        webpending = 8
        special01 = 11
        special02 = 12
        special03 = 13
        special04 = 14
        special05 = 15
        special06 = 16
        special07 = 17
        special08 = 18
        special09 = 19
        special10 = 20

        Arrival = 200
        Departure = 201
        Onbepaald = 253
        Onderhoud = 254

    End Enum

#End Region
#Region "CustomerType"
    ''' <summary>
    ''' customer through Supplier take 0 to 4 implicitly, and Common is fixed at 255. A member
    ''' inserted before Supplier shifts the later numbers.
    ''' </summary>
    Public Enum enCustomerType As Integer
        customer
        contact
        company
        Touroperator
        Supplier
        Common = 255
    End Enum
#End Region
#Region "Reservation periode type"
    ''' <summary>
    ''' No member uses 5. All = 255 lies outside the range of every concrete type.
    ''' </summary>
    Public Enum ReservationType As Integer


        Type_Year = 1
        Type_SeaSon = 2
        Type_Period = 3
        Type_Day = 4
        Type_MidWeekEnd = 6    'Gepaste naam wanneer er omschreven wordt

        Touroperator = 7
        Visitor = 8

        Extra3 = 9  'Controle wanneer terug verder wordt gedraaid
        Extra4 = 10  'Controle wanneer terug verder wordt gedraaid
        Extra5 = 11  'Controle wanneer terug verder wordt gedraaid

        Other = 20  'Terug gedraaid vulling van offerte

        All = 255
    End Enum
#End Region
#Region "Billing"
    ''' <summary>
    ''' Values run from 0 to 13 without gaps.
    ''' </summary>
    Public Enum enDiscountMethods
        _nothing = 0
        _1014 = 1
        _67 = 2
        _45 = 3
        _34 = 4

        _p10 = 5
        _p15 = 6
        _p20 = 7
        _p25 = 8
        _1114 = 9
        _78 = 10
        _1416 = 11
        _1214 = 12
        _68 = 13

    End Enum

#End Region
#Region "Default Values"
    ''' <summary>
    ''' Declaration order is not numeric order: korting = 250 is listed before kortingfixed7 = 110.
    ''' A new member needs a number not already used here.
    ''' </summary>
    Public Enum enDefaultValue

        Default_0 = 0
        Objecten = 1
        Personen = 2
        Adults = 3
        Child_1 = 4
        Child_2 = 5
        AdultsChild1 = 6
        AdultsChild1minus2 = 7
        AdultsChild1minus4 = 8

        Default_1 = 10
        Default_2 = 11
        Default_3 = 12
        Default_4 = 13
        Default_5 = 14
        Default_6 = 15
        Default_7 = 16
        Default_8 = 17
        Default_9 = 18
        Default_10 = 19


        nights = 20
        Child = 21
        PersonsMinus2 = 22
        AdultsMinus2 = 23
        ChildrenMinus2 = 24
        PersonsMinus4 = 28
        AdultsMinus4 = 29
        ChildrenMinus4 = 30

        VoorkeursObject = 50
        Insurance = 60

        ExtraNight = 70
        ExtraNights3 = 71
        ExtraNights4 = 72
        ExtraNights5 = 73
        ExtraNights7 = 74
        ExtraNights10 = 75
        ExtraNights14 = 76

        Animals = 80
        AnimalsMinus1 = 81

        DefaultObjectSize = 90
        Week = 100
        Weekend = 101
        Midweek = 102
        RestDagen = 103

        korting = 250


        kortingfixed7 = 110

        Reservationcost5 = 111
        DammageInsurance = 112
        Object_7 = 113
        Object_7x = 114
        earlybooking = 120
        earlybookingfixed = 121

        enKeyQTY = 130
        enKeyQTYMinus1 = 132
        enKey1 = 133
        enKey2 = 134
        enkey3 = 135
        enKey4 = 136
        enKey5 = 137

        OneIncluded = 140
        Reservationcost = 141
        ReservationCost1 = 145
        ReservationCost2 = 146
        ReservationCost3 = 147
        ReservationCost4 = 148

        enStartAt7 = 164
        en60plus = 180
        encusRecur1 = 181
        encusRecur2 = 182
        enObjectMinusExclude = 183
    End Enum
#End Region
#Region "TypeWork"
    ''' <summary>
    ''' ALL = 255 stays clear of the concrete product kinds 0 to 5.
    ''' </summary>
    Public Enum enTypeProduct
        Normal = 0 'Normaal
        Guarantee = 1 'Waarborg beheer
        SmallSales = 2 'kleine verkoop
        Cassys = 3 'Cassys Sales
        Shop = 4
        Rent = 5
        ALL = 255 'Alles
    End Enum

#End Region
#Region "Berekeningstype"
    ''' <summary>
    ''' enAll = 255 stays clear of the concrete kinds 0 to 4.
    ''' </summary>
    Public Enum calcType
        enAutomatic = 0
        enManual = 1
        enTO = 2
        enComment = 3
        enManualComment = 4
        enAll = 255
    End Enum


#End Region
#Region "Energy"
    ''' <summary>
    ''' ElectricityNight is listed second but numbered 4, after Gas = 3. Code that loops from 1 to 3
    ''' misses it.
    ''' </summary>
    Public Enum enEnergy
        Electricity = 1
        ElectricityNight = 4
        Water = 2
        Gas = 3
    End Enum
#End Region
    ''' <summary>
    ''' Buzy = 2 is a third state apart from NotReady and Ready.
    ''' </summary>
    Public Enum PreLoadState As Integer
        NotReady = 0
        Ready = 1
        Buzy = 2
    End Enum

    'Soorten PDF bestanden: normaal, factuur, afwerkbon,bestelbon
    Public Enum PDFtype
        normal = 0
        Invoice = 1
        Work = 2
        Order = 3
        Fax = 4
        Other = 5
    End Enum

#Region "Public variables"
    Public Shared ODBC5 As Boolean = False 'False if not,true if previous version
    Public Shared Server As String = ""
    ''' <summary>
    ''' 3306 is the standard MySQL port.
    ''' </summary>
    Public Shared MysqlPort As Integer = 3306
    Public Shared Database As String = ""

    Public Shared UID As String = ""
    Public Shared PWD As String = ""
    Public Shared ssh_server As String = ""
    ''' <summary>
    ''' The initializer is the text "22", but the field is a Long, so it holds the number 22, the
    ''' standard SSH port.
    ''' </summary>
    Public Shared ssh_serverport As Long = "22"
    Public Shared ssh_user As String = ""
    Public Shared ssh_pwd As String = ""
    ''' <summary>
    ''' Both ports default to 3306, the MySQL port. They are separate fields, so changing one leaves
    ''' the other as it is.
    ''' </summary>
    Public Shared ssh_databaseport As Long = 3306
    Public Shared ssh_databaselocation As String = ""
    Public Shared ssh_listenport As Long = 3306
    Public Shared ssh_Putty As Boolean = False

    Public Shared test As String = "onbekend"

    Public Shared ACCOUNTSERVER As String = "203.0.113.10"
    Public Shared ACCOUNTDATABASE As String = "accounts"
    Public Shared ACCOUNTUID As String = "<ACCOUNT_USER>"
    Public Shared ACCOUNTPWD As String = "<ACCOUNT_PASSWORD>"

    ''' <summary>
    ''' The trailing backslash lets a file name be appended directly.
    ''' </summary>
    Public Shared PRESYSFOLDER As String = "/var/lib/presysfolder/"

    ''' <summary>
    ''' These are compiled-in numbers. S2.DBversion is a separate key stored with the settings.
    ''' </summary>
    Public Shared DBversion As Int32 = 304
    Public Shared ProgramVersion As Int32 = 1230
    Public Shared ProgramName As String = "Presys + (2021)"
    ''' <summary>
    ''' Declared without As, so the field is an Object holding a boxed Integer.
    ''' </summary>
    Public Shared MaxYear = 2023
    Public Shared blnDownloadUpdate As Boolean = False
    Public Shared MaxReservations As Int64 = 0
    Public Shared BlockNewReservation As Boolean = False

    ''' <summary>
    ''' When _ML is True, texts come from _TL by number, as SMS_languages shows; otherwise the Dutch
    ''' literal is used.
    ''' </summary>
    Public Shared _ML As Boolean = False
    ''' <summary>
    ''' Indices run from 0 to 10000. An entry stays Nothing until it is filled.
    ''' </summary>
    Public Shared _TL(10000) As String

    ''' <summary>
    ''' One color per ResStatus value from 0 to 254. An unset slot holds the default Color,
    ''' Color.Empty.
    ''' </summary>
    Public Shared ReservationStatus(254) As Color

    ''' <summary>
    ''' ST1, ST2 and ST3 each have 401 slots, 0 to 400, indexed by S1, S2 and S3. A key that was
    ''' never loaded reads as False, 0 or Nothing. Comparing a Nothing string with "" in VB gives
    ''' True, but calling a String method such as Trim on it throws.
    ''' </summary>
    Public Shared ST1(400) As Boolean
    Public Shared ST2(400) As Double
    Public Shared ST3(400) As String

    ''' <summary>
    ''' Indices 0 to 78 cover every InvoiceSettings value.
    ''' </summary>
    Public Shared InvoiceTemplate(78) As String
    Public Shared TicketTemplate(78) As String
    Public Shared CurrentInvoiceTemplate As Integer = 0

    ''' <summary>
    ''' A Byte, so every Languages value, including Undefined = 255, fits.
    ''' </summary>
    Public Shared CurrentLanguage As Byte = 0
    ''' <summary>
    ''' 0 until a user is assigned.
    ''' </summary>
    Public Shared CurrentUser As Int32 = 0
    Public Shared CurrentUsername As String = ""
    ''' <summary>
    ''' Defaults to uf_Administrator until set.
    ''' </summary>
    Public Shared CurrentUserFunction As UserFunction = UserFunction.uf_Administrator
    Public Shared GlobalDir As String = ""


    '#############################################################
    'Lists and collections which are filled at startup from database
    Public Shared Country As New List(Of clsLibrary.lstCountry)
    '#############################################################
    Public Shared Advertising As New List(Of clsLibrary.lstItem)
    '#############################################################
    Public Shared TypeCustomer As New List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' Like the lists above, these are created empty when the class is first used. Code that runs
    ''' before they are filled sees an empty list, not Nothing.
    ''' </summary>
    Public Shared cCriteria As New List(Of clsLibrary.lstItem)

    Public Shared Sections As New List(Of clsLibrary.lstItem)
    Public Shared PayMethodes As New List(Of clsLibrary.lstItem)
    Public Shared oCriteria As New List(Of clsLibrary.lstItem)
#Region "Mail merge fields"
    Public Shared lstMergefields As New List(Of clsLibrary.MergeField)
#End Region

    Public Shared lstTitles As New List(Of clsLibrary.lstItem)

    Public Shared intTerminal As Integer = 0

    ''' <summary>
    ''' Six slots, indices 0 to 5. The elements are Integer, so a rate such as 21 is kept but 5.5
    ''' becomes 6, and 6.5 also becomes 6 under VB's round-to-even.
    ''' </summary>
    Public Shared TVA(5) As Integer

    ''' <summary>
    ''' Declared without New, so it is Nothing until a connection is created and assigned.
    ''' </summary>
    Public Shared CONN As ADODB.Connection

    ''' <summary>
    ''' These start as bare Object instances, not Nothing, so an Is Nothing check cannot tell
    ''' whether the real form or object has been assigned.
    ''' </summary>
    Public Shared Mainform As Object = New Object
    Public Shared Layoutform As Object = New Object
    Public Shared CATCONNECTION As Object = New Object

    Public Shared PreloadedReservation As Object = New Object

    Public Shared TicketPrinterInitialised As Boolean = False
    Public Shared TicketPrinter90 As Boolean = False
    Public Shared TicketPrinterLogo As Boolean = False
    Public Shared blnLogementBackground As Boolean = False
    ''' <summary>
    ''' Nothing until a bitmap is assigned. blnLogementBackground is a separate flag and does not
    ''' follow this field by itself.
    ''' </summary>
    Public Shared LogementBackground As Bitmap
    Public Shared strStatusMessages As String
    Public Shared lstStatusMessages As New List(Of String)
    Public Shared blnAdminSpecial As Boolean = False

    Public Shared PreLoadConnection As String = ""

    ''' <summary>
    ''' A single PrintDocument for the whole program, so printer settings changed for one job are
    ''' still in place for the next.
    ''' </summary>
    Public Shared Printdoc As New System.Drawing.Printing.PrintDocument
#End Region
#Region "Serversettings"
    ''' <summary>
    ''' to prevent many error mail on same error
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared LastErrorMail As DateTime

    ''' <summary>
    ''' laatste foutmelding om dezelfde ook misschien niet te verzenden
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared LastErrorText As String = ""

#End Region

#Region "Allowed image types in Presys"

    ''' <summary>
    ''' Entries are lower-case with a leading dot, so a comparison needs the extension in the same
    ''' form. For example, Path.GetExtension("Logo.JPG").ToLower() gives ".jpg" and matches. A file
    ''' ending in ".jpeg" or ".png" does not match any entry.
    ''' </summary>
    Public Shared extentions() As String = {".gif", ".jpg", ".bmp"}
#End Region
#Region "Weather" 'Image for the weather conditions
    ''' <summary>
    ''' Values 0 to 4 index the five texts of arWeatherEvaluation.
    ''' </summary>
    Public Enum WeatherEvaluation As Integer
        Verybad = 0
        bad = 1
        normal = 2
        good = 3
        verygood = 4
    End Enum

    ''' <summary>
    ''' Values 0 to 47 index arWeatherconditions_en and arWeatherconditions, so the enum and both
    ''' arrays must change together.
    ''' </summary>
    Public Enum Weatherconditions As Integer
        tornado = 0
        tropical_storm = 1
        hurricane = 2
        severe_thunderstorms = 3
        thunderstorms = 4
        mixed_rain_and_snow = 5
        mixed_rain_and_sleet = 6
        mixed_snow_and_sleet = 7
        freezing_drizzle = 8
        drizzle = 9
        freezing_rain = 10
        showers = 11
        showers1 = 12
        snow_flurries = 13
        light_snow_showers = 14
        blowing_snow = 15
        snow = 16
        hail = 17
        sleet = 18
        dust = 19
        foggy = 20
        haze = 21
        smoky = 22
        blustery = 23
        windy = 24
        cold = 25
        cloudy = 26
        mostly_cloudy_night = 27
        mostly_cloudy_day = 28
        partly_cloudy_night = 29
        partly_cloudy_day = 30
        clear_night = 31
        sunny = 32
        fair_night = 33
        fair_day = 34
        mixed_rain_and_hail = 35
        hot = 36
        isolated_thunderstorms = 37
        scattered_thunderstorms = 38
        scattered_thunderstorms1 = 39
        scattered_showers = 40
        heavy_snow = 41
        scattered_snow_showers = 42
        heavy_snow1 = 43
        partly_cloudy = 44
        thundershowers = 45
        snow_showers = 46
        isolated_thundershowers = 47
    End Enum


    ''' <summary>
    ''' 48 texts in the order of Weatherconditions, so the enum value is the index. showers and
    ''' showers1 both show "showers", and scattered_thunderstorms and scattered_thunderstorms1 both
    ''' show "scattered thunderstorms". Adding or removing one entry shifts every later condition.
    ''' </summary>
    Public Shared arWeatherconditions_en() As String = {"tornado", _
                                                        "tropical storm", _
                                                        "hurricane", _
                                                        "severe thunderstorms", _
                                                        "thunderstorms", _
                                                        "mixed rain and snow", _
                                                        "mixed rain and sleet", _
                                                        "mixed snow and sleet", _
                                                        "freezing drizzle", _
                                                        "drizzle", _
                                                        "freezing rain", _
                                                        "showers", _
                                                        "showers", _
                                                        "snow flurries", _
                                                        "light snow showers", _
                                                        "blowing snow", _
                                                        "snow", _
                                                        "hail", _
                                                        "sleet", _
                                                        "dust", _
                                                        "foggy", _
                                                        "haze", _
                                                        "smoky", _
                                                        "blustery", _
                                                        "windy", _
                                                        "cold", _
                                                        "cloudy", _
                                                        "mostly cloudy night", _
                                                        "mostly cloudy day", _
                                                        "partly cloudy night", _
                                                        "partly cloudy day", _
                                                        "clear night", _
                                                        "sunny", _
                                                        "fair night", _
                                                        "fair day", _
                                                        "mixed rain and hail", _
                                                        "hot", _
                                                        "isolated thunderstorms", _
                                                        "scattered thunderstorms", _
                                                        "scattered thunderstorms", _
                                                        "scattered showers", _
                                                        "heavy_snow", _
                                                        "scattered snow showers", _
                                                        "heavy snow", _
                                                        "partly_cloudy", _
                                                        "thundershowers", _
                                                        "snow showers", _
                                                         "isolated thundershowers"}

    ''' <summary>
    ''' The Dutch texts, also 48 and in the same order as Weatherconditions and the English array.
    ''' </summary>
    Public Shared arWeatherconditions() As String = {"tornado", _
                                                        "tropische storm", _
                                                        "Orkaan", _
                                                        "zware onweersbuien", _
                                                        "onweersbuienb", _
                                                        "regen en sneeuw", _
                                                        "gemengde regen en natte sneeuw", _
                                                        "gemende sneeuw en natte sneeuw", _
                                                        "aanvriezende motregen", _
                                                        "motregen", _
                                                        "aanvriezende regen", _
                                                        "Buien", _
                                                        "buien", _
                                                        "sneeuwvalgen", _
                                                        "lichte sneeuw buien", _
                                                        "opwaaiende sneeuw", _
                                                        "sneeuw", _
                                                        "hagel", _
                                                        "natte sneeuw", _
                                                        "stof", _
                                                        "mistig", _
                                                        "lichte mist", _
                                                        "Mists", _
                                                        "zware mist", _
                                                        "winderig", _
                                                        "koud", _
                                                        "bewolkt", _
                                                        "meestal bewolkt nacht", _
                                                        "meestal bewolkt dag", _
                                                        "gedeeltelijk bewokt (nacht)", _
                                                        "gedeeltelijk bewolkt (dag)", _
                                                        "open nacht", _
                                                        "Zonnig", _
                                                        "ligt bewolkt (nacht)", _
                                                        "licht bewolkt (dag)", _
                                                        "regen en hagel", _
                                                        "ware", _
                                                        "plaatselijk onweer", _
                                                        "zwaar onweer", _
                                                        "zwaar onweer", _
                                                        "zware buien", _
                                                        "heftige sneeuw", _
                                                        "zware sneeuw buien", _
                                                        "zware sneeuw", _
                                                        "gedeeltelijk bewolkt", _
                                                        "onweer", _
                                                        "sneeuw buien", _
                                                        "plaatselijk onweer"}
    ''' <summary>
    ''' Five texts, one per WeatherEvaluation value from 0 to 4.
    ''' </summary>
    Public Shared arWeatherEvaluation() As String = {"Zeer slecht", _
                                                     "Slecht", _
                                                     "Normaal", _
                                                     "Goed", _
                                                     "Zeer goed"}
#End Region
#Region "SMS Definitions"
    ''' <summary>
    ''' Three entries, indices 0 to 2.
    ''' </summary>
    Public Shared SMS_action() As String = {"GEEN", "Aankomst", "Vertrek"}
    ''' <summary>
    ''' Shared initializers run in declaration order when the class is first used, and _ML is still
    ''' False at that point, so this array takes the Dutch literals. Changing _ML or filling _TL
    ''' later does not rebuild it. IIf evaluates both arguments, so _TL(3058) to _TL(3061) are read
    ''' either way; they lie within _TL's 0 to 10000. The fifth entry has no _TL lookup.
    ''' </summary>
    Public Shared SMS_languages() As String = {IIf(_ML, _TL(3058), "Nederlands"), _
                                            IIf(_ML, _TL(3059), "Frans"), _
                                            IIf(_ML, _TL(3060), "Engels"), _
                                            IIf(_ML, _TL(3061), "Duits"), "Deens"}
    Public Shared SMS_MAX As Integer = 0
    Public Shared SMS_ACCEPTED As Integer = 0
#End Region
#Region "Virtual account"
    Public Shared VIRTUAL As Boolean = False
    Public Shared VirtualAccountID As Int64 = 0
#End Region

#Region "PRINTER COMMANDS"
    'RS232
    Public Const eClear As String = Chr(27) & "@" 'return to regular settings in terms of font size/boldness/etc.  
    ''' <summary>
    ''' Chr(27) is the ESC character, and each constant is a control sequence sent as text to the
    ''' receipt printer. eCentre and eLeft send the digit characters "1" and "0" after ESC a, while
    ''' ecentreRS232 and eleftrs232 send the byte values 1 and 0, so the two forms are different
    ''' byte sequences.
    ''' </summary>
    Public Const eCentre As String = Chr(27) & "a1" 'center the text
    Public Const ecentreRS232 As String = Chr(27) & "a" & Chr(1) 'center the text
    Public Const eLeft As String = Chr(27) & "a0" 'left align  
    Public Const eleftrs232 As String = Chr(27) & "a" & Chr(0) 'left align  
    Public Const eRight As String = Chr(27) & "a2" 'right align  
    ''' <summary>
    ''' Starts with the same ESC @ as eClear, so sending it also resets font size, boldness and
    ''' alignment before the drawer command.
    ''' </summary>
    Public Const eDrawer As String = Chr(27) & "@" & Chr(27) & "p" & Chr(0) & "." & "}" 'Open Cash Drawer 
    ''' <summary>
    ''' The three line feeds advance the paper before ESC i, so the last printed line is fed out
    ''' before the cut.
    ''' </summary>
    Public Const eCut As String = vbLf & vbLf & vbLf & Chr(27) & "i" & vbCrLf  'Cut and Feed receipt 
    ''' <summary>
    ''' The same cut as eCut but after eight line feeds instead of three. Every operand is a String,
    ''' so + concatenates here just like &amp;.
    ''' </summary>
    Public Const eEnd As String = vbLf & vbLf & vbLf & vbLf & _
                      vbLf & vbLf & vbLf & vbLf & Chr(27) & "i" + vbCrLf  'cut and feed a number of inches.  
    ''' <summary>
    ''' eNmlText is the same string as eBigCharOff: ESC ! followed by byte 0.
    ''' </summary>
    Public Const eSmlText As String = Chr(27) & "!" & Chr(1)
    Public Const eNmlText As String = Chr(27) & "!" & Chr(0)
    ''' <summary>
    ''' Begins with the eNmlText sequence and a carriage return, so any earlier ESC ! size setting
    ''' is cleared first.
    ''' </summary>
    Public Const eInit As String = Chr(27) & "!" & Chr(0) & Chr(13) + Chr(27) + "c6" + Chr(1) + Chr(27) + "R" + "3" + vbCrLf
    ''' <summary>
    ''' "8" is the character with code 56, not the byte 8.
    ''' </summary>
    Public Const eBigCharOn As String = Chr(27) + "!" + "8"
    Public Const eBigCharOff As String = Chr(27) + "!" + Chr(0)
    ''' <summary>
    ''' Each On sends parameter byte 1 and each Off sends byte 0. Text keeps the style until the
    ''' matching Off or eClear is sent.
    ''' </summary>
    Public Const eDoubleWidthON As String = Chr(27) + "W" + Chr(1)
    Public Const eDoubleWidthOff As String = Chr(27) + "W" + Chr(0)
    Public Const eDoubleHeightOn As String = Chr(27) + "w" + Chr(1)
    Public Const eDoubleHeightOff As String = Chr(27) + "w" + Chr(0)
    Public Const eUnderlineOn As String = Chr(27) + "-" + Chr(1)
    Public Const eUnderlineOff As String = Chr(27) + "-" + Chr(0)
#End Region

#Region "icy"
    Public Shared icyOrganization As String = ""
    Public Shared icyBranch As String = ""
    Public Shared UniqueBrowserID As String = ""
    ''' <summary>
    ''' MAIL AAN HET GEMAAKT KUNNEN 
    ''' </summary>
    ''' <remarks></remarks>
    Public Shared bln_mailque As Boolean = False
#End Region

#Region "Chilkat"
    ''' <summary>
    ''' One Chilkat.Global object for the whole program, created when the class is first used.
    ''' </summary>
    Public Shared chilkatGlob As New Chilkat.Global
    Public Shared blnChilkatUnlock As Boolean = False

    ''' <summary>
    ''' One shared SshTunnel for the whole program. TunnelINUSE is a plain field set by the program,
    ''' not by the tunnel object.
    ''' </summary>
    Public Shared tunnel As New Chilkat.SshTunnel
    Public Shared TunnelINUSE As Boolean = False


#End Region

#Region "git"
    Public Shared GDPR_data As String = ""

#End Region

End Class
