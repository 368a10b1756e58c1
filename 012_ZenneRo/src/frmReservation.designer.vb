Partial Class frmReservation
    Inherits System.Windows.Forms.Form

    'Het onderdeel Windows Form Designer is vereist voor de Windows Form Designer
    'Gebruik de Windows Form Designer om het onderdeel te wijzigen
    'Verwijder niet de code die u in de Code-editor ziet of wijzig deze.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReservation))
        Me.txtdossier = New System.Windows.Forms.TextBox()
        Me.C1DockingTab2 = New C1.Win.C1Command.C1DockingTab()
        Me.tbRemark = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtRemark = New System.Windows.Forms.TextBox()
        Me.tbExtra1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtExtra1 = New System.Windows.Forms.TextBox()
        Me.tbExtra2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtExtra2 = New System.Windows.Forms.TextBox()
        Me.tbcustomerCriteria = New C1.Win.C1Command.C1DockingTabPage()
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.optStatusOut = New System.Windows.Forms.RadioButton()
        Me.optStatusIN = New System.Windows.Forms.RadioButton()
        Me.optStatus = New System.Windows.Forms.RadioButton()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.tabreservation = New C1.Win.C1Command.C1DockingTabPage()
        Me.tsObject = New System.Windows.Forms.ToolStrip()
        Me.bttSelectObjects = New System.Windows.Forms.ToolStripButton()
        Me.bttGetObject = New System.Windows.Forms.ToolStripButton()
        Me.bttLayout = New System.Windows.Forms.ToolStripButton()
        Me.bttDeleteObject = New System.Windows.Forms.ToolStripButton()
        Me.txtpostnumber = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.grficheLuxemburg = New System.Windows.Forms.GroupBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.cbPurposeType = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.cbPurpose = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.chkSendLUOK = New System.Windows.Forms.CheckBox()
        Me.chkSendLu = New System.Windows.Forms.CheckBox()
        Me.btReservationnotes = New System.Windows.Forms.Button()
        Me.pnVisitor = New System.Windows.Forms.Panel()
        Me.btOpenLinkedReservationid = New System.Windows.Forms.Button()
        Me.btGetLinked = New System.Windows.Forms.Button()
        Me.txtLinkedCustomer = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.txtLinkedReservation = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTariffFilter = New System.Windows.Forms.TextBox()
        Me.cbTarif = New JalveRix.vircombo()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.dtControle = New C1.Win.C1Input.C1DateEdit()
        Me.nupAdult = New System.Windows.Forms.NumericUpDown()
        Me.chkHotelService = New System.Windows.Forms.CheckBox()
        Me.nupChild1 = New System.Windows.Forms.NumericUpDown()
        Me.chkBadlinnen = New System.Windows.Forms.CheckBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.chkLakens = New System.Windows.Forms.CheckBox()
        Me.btCalculation = New System.Windows.Forms.Button()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.nupChild2 = New System.Windows.Forms.NumericUpDown()
        Me.chkdiner = New System.Windows.Forms.CheckBox()
        Me.chkInternet = New System.Windows.Forms.CheckBox()
        Me.chkLunch = New System.Windows.Forms.CheckBox()
        Me.btCountPersons = New System.Windows.Forms.Button()
        Me.chkBreakfast = New System.Windows.Forms.CheckBox()
        Me.chkNoBulkEnergy = New System.Windows.Forms.CheckBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.nupAnimal = New System.Windows.Forms.NumericUpDown()
        Me.pnTO = New System.Windows.Forms.Panel()
        Me.cbTO = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.tbCalc = New C1.Win.C1Command.C1DockingTabPage()
        Me.groupbox1 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txttopay = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txttotaltopay = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtAlreadyPayed = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.nmPay2 = New C1.Win.C1Input.C1NumericEdit()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.nmPay1 = New C1.Win.C1Input.C1NumericEdit()
        Me.dtPay1 = New System.Windows.Forms.DateTimePicker()
        Me.btCalcPayterms = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.dtPay2 = New System.Windows.Forms.DateTimePicker()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.dtLastCalculation = New C1.Win.C1Input.C1DateEdit()
        Me.lblLastPublished = New System.Windows.Forms.Label()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.txtInvoiced = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Calculation1 = New Calculation()
        Me.tbExtra = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsInvoiceDetail = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.vsOverview = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.vsPay = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.vsInvoices = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.tbRent = New C1.Win.C1Command.C1DockingTabPage()
        Me.btcheckRenting = New System.Windows.Forms.Button()
        Me.tsRenting = New System.Windows.Forms.ToolStrip()
        Me.btRentDetect = New System.Windows.Forms.ToolStripButton()
        Me.btRentAdd = New System.Windows.Forms.ToolStripButton()
        Me.btRentDelete = New System.Windows.Forms.ToolStripButton()
        Me.btSaveRent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.btrentrefresh = New System.Windows.Forms.ToolStripButton()
        Me.vsRent = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lstObjects = New System.Windows.Forms.ListBox()
        Me.chkOBJFixed = New System.Windows.Forms.CheckBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.btCheckMidweekend = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnbtNew = New System.Windows.Forms.ToolStripSplitButton()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btOpen = New System.Windows.Forms.ToolStripSplitButton()
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToonFoutboodschapBijLadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBTSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.OverzichtReserveringticketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.OverzichtBerekeningticketToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnbtPreview = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPrintenveloppe = New System.Windows.Forms.ToolStripButton()
        Me.mnbtFiche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtFirst = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPrevious = New System.Windows.Forms.ToolStripButton()
        Me.txtresnr = New System.Windows.Forms.ToolStripTextBox()
        Me.mnbtNext = New System.Windows.Forms.ToolStripButton()
        Me.mnBTLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtDefaultDocument = New System.Windows.Forms.ToolStripButton()
        Me.mnbtOpendocument = New System.Windows.Forms.ToolStripButton()
        Me.mnbtMail = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnReceivedMail = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtCustomer = New System.Windows.Forms.ToolStripSplitButton()
        Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btReadfromCard = New System.Windows.Forms.ToolStripSplitButton()
        Me.PartnerInlezenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPayment = New System.Windows.Forms.ToolStripButton()
        Me.btPaymentForTo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAgenda = New System.Windows.Forms.ToolStripButton()
        Me.btValvaDexAddActivation = New System.Windows.Forms.ToolStripButton()
        Me.mnbtEnergy = New System.Windows.Forms.ToolStripSplitButton()
        Me.AutomatischInlezenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btCreateNewVisitor = New System.Windows.Forms.ToolStripSplitButton()
        Me.LijstMetBezoekersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btCompuBonus = New System.Windows.Forms.ToolStripSplitButton()
        Me.KaartAanmakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantUitlezenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.BlokkeerKaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DeblokkeerKaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerugKopenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.KaartKoppelenAanDezeKlantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.LoskoppelenVanEenKaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.bt_ok = New System.Windows.Forms.ToolStripButton()
        Me.bt_cancel = New System.Windows.Forms.ToolStripButton()
        Me.pnCustomer = New System.Windows.Forms.Panel()
        Me.btNotes = New System.Windows.Forms.Button()
        Me.btAssurance = New System.Windows.Forms.Button()
        Me.btPayState = New System.Windows.Forms.Button()
        Me.btKeys = New System.Windows.Forms.Button()
        Me.btExtraPersons = New System.Windows.Forms.Button()
        Me.btShowInfo = New System.Windows.Forms.Button()
        Me.btECompuBonus = New System.Windows.Forms.Button()
        Me.btEWarranty = New System.Windows.Forms.Button()
        Me.btStatusPayment = New System.Windows.Forms.Button()
        Me.Customer1 = New Customer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.chkLateDeparture = New System.Windows.Forms.CheckBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.dtTill = New C1.Win.C1Input.C1DateEdit()
        Me.dtFrom = New C1.Win.C1Input.C1DateEdit()
        Me.cbReservationStatus_1 = New JalveRix.vircombo()
        Me.btCalendar = New System.Windows.Forms.Button()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btAddDays = New System.Windows.Forms.Button()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.txtnightsdbl = New System.Windows.Forms.TextBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbReservationType = New JalveRix.vircombo()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.C1DockingTab2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab2.SuspendLayout()
        Me.tbRemark.SuspendLayout()
        Me.tbExtra1.SuspendLayout()
        Me.tbExtra2.SuspendLayout()
        Me.tbcustomerCriteria.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.tabreservation.SuspendLayout()
        Me.tsObject.SuspendLayout()
        Me.grficheLuxemburg.SuspendLayout()
        Me.pnVisitor.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.dtControle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupAdult, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupChild1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupChild2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupAnimal, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnTO.SuspendLayout()
        Me.tbCalc.SuspendLayout()
        Me.groupbox1.SuspendLayout()
        CType(Me.nmPay2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPay1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtLastCalculation, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbExtra.SuspendLayout()
        CType(Me.vsInvoiceDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsOverview, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsInvoices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbRent.SuspendLayout()
        Me.tsRenting.SuspendLayout()
        CType(Me.vsRent, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.pnCustomer.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.dtTill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtdossier
        '
        Me.txtdossier.Location = New System.Drawing.Point(96, 375)
        Me.txtdossier.Name = "txtdossier"
        Me.txtdossier.Size = New System.Drawing.Size(162, 20)
        Me.txtdossier.TabIndex = 75
        Me.C1SuperTooltip1.SetToolTip(Me.txtdossier, "Referentie dossier")
        '
        'C1DockingTab2
        '
        Me.C1DockingTab2.Controls.Add(Me.tbRemark)
        Me.C1DockingTab2.Controls.Add(Me.tbExtra1)
        Me.C1DockingTab2.Controls.Add(Me.tbExtra2)
        Me.C1DockingTab2.Controls.Add(Me.tbcustomerCriteria)
        Me.C1DockingTab2.Location = New System.Drawing.Point(316, 228)
        Me.C1DockingTab2.Name = "C1DockingTab2"
        Me.C1DockingTab2.ShowToolTips = True
        Me.C1DockingTab2.Size = New System.Drawing.Size(308, 164)
        Me.C1DockingTab2.TabIndex = 21
        Me.C1DockingTab2.TabsSpacing = 5
        Me.C1DockingTab2.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.C1DockingTab2.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab2.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'tbRemark
        '
        Me.tbRemark.Controls.Add(Me.txtRemark)
        Me.tbRemark.Location = New System.Drawing.Point(1, 24)
        Me.tbRemark.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbRemark.Name = "tbRemark"
        Me.tbRemark.Size = New System.Drawing.Size(306, 139)
        Me.tbRemark.TabBackColor = System.Drawing.SystemColors.Control
        Me.tbRemark.TabIndex = 0
        Me.tbRemark.Text = "Opmerkingen"
        '
        'txtRemark
        '
        Me.txtRemark.AcceptsReturn = True
        Me.txtRemark.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtRemark.Location = New System.Drawing.Point(0, 0)
        Me.txtRemark.MaxLength = 1024
        Me.txtRemark.Multiline = True
        Me.txtRemark.Name = "txtRemark"
        Me.txtRemark.Size = New System.Drawing.Size(306, 139)
        Me.txtRemark.TabIndex = 91
        '
        'tbExtra1
        '
        Me.tbExtra1.Controls.Add(Me.txtExtra1)
        Me.tbExtra1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.tbExtra1.Location = New System.Drawing.Point(1, 24)
        Me.tbExtra1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbExtra1.Name = "tbExtra1"
        Me.tbExtra1.Size = New System.Drawing.Size(306, 139)
        Me.tbExtra1.TabForeColor = System.Drawing.SystemColors.ControlText
        Me.tbExtra1.TabIndex = 1
        Me.tbExtra1.Text = "Extra 1"
        '
        'txtExtra1
        '
        Me.txtExtra1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExtra1.Location = New System.Drawing.Point(0, 0)
        Me.txtExtra1.MaxLength = 254
        Me.txtExtra1.Multiline = True
        Me.txtExtra1.Name = "txtExtra1"
        Me.txtExtra1.Size = New System.Drawing.Size(306, 139)
        Me.txtExtra1.TabIndex = 92
        '
        'tbExtra2
        '
        Me.tbExtra2.Controls.Add(Me.txtExtra2)
        Me.tbExtra2.Location = New System.Drawing.Point(1, 24)
        Me.tbExtra2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbExtra2.Name = "tbExtra2"
        Me.tbExtra2.Size = New System.Drawing.Size(306, 139)
        Me.tbExtra2.TabIndex = 2
        Me.tbExtra2.Text = "Extra 2"
        '
        'txtExtra2
        '
        Me.txtExtra2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtExtra2.Location = New System.Drawing.Point(0, 0)
        Me.txtExtra2.MaxLength = 254
        Me.txtExtra2.Multiline = True
        Me.txtExtra2.Name = "txtExtra2"
        Me.txtExtra2.Size = New System.Drawing.Size(306, 139)
        Me.txtExtra2.TabIndex = 93
        '
        'tbcustomerCriteria
        '
        Me.tbcustomerCriteria.Controls.Add(Me.lstCriteria)
        Me.tbcustomerCriteria.Location = New System.Drawing.Point(1, 24)
        Me.tbcustomerCriteria.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbcustomerCriteria.Name = "tbcustomerCriteria"
        Me.tbcustomerCriteria.Size = New System.Drawing.Size(306, 139)
        Me.tbcustomerCriteria.TabIndex = 3
        Me.tbcustomerCriteria.Text = "Klant criteria"
        '
        'lstCriteria
        '
        Me.lstCriteria.CheckOnClick = True
        Me.lstCriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstCriteria.FormattingEnabled = True
        Me.lstCriteria.Location = New System.Drawing.Point(0, 0)
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCriteria.Size = New System.Drawing.Size(306, 139)
        Me.lstCriteria.TabIndex = 94
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(440, 35)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(86, 13)
        Me.Label14.TabIndex = 28
        Me.Label14.Text = "Reservatiestatus"
        '
        'optStatusOut
        '
        Me.optStatusOut.AutoSize = True
        Me.optStatusOut.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.optStatusOut.Location = New System.Drawing.Point(106, 10)
        Me.optStatusOut.Name = "optStatusOut"
        Me.optStatusOut.Size = New System.Drawing.Size(43, 17)
        Me.optStatusOut.TabIndex = 79
        Me.optStatusOut.Text = "UIT"
        Me.optStatusOut.UseVisualStyleBackColor = False
        '
        'optStatusIN
        '
        Me.optStatusIN.AutoSize = True
        Me.optStatusIN.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.optStatusIN.Location = New System.Drawing.Point(61, 9)
        Me.optStatusIN.Name = "optStatusIN"
        Me.optStatusIN.Size = New System.Drawing.Size(36, 17)
        Me.optStatusIN.TabIndex = 78
        Me.optStatusIN.Text = "IN"
        Me.optStatusIN.UseVisualStyleBackColor = False
        '
        'optStatus
        '
        Me.optStatus.AutoSize = True
        Me.optStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.optStatus.Checked = True
        Me.optStatus.Location = New System.Drawing.Point(13, 9)
        Me.optStatus.Name = "optStatus"
        Me.optStatus.Size = New System.Drawing.Size(37, 17)
        Me.optStatus.TabIndex = 78
        Me.optStatus.TabStop = True
        Me.optStatus.Text = "----"
        Me.optStatus.UseVisualStyleBackColor = False
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.C1DockingTab1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1DockingTab1.Controls.Add(Me.tabreservation)
        Me.C1DockingTab1.Controls.Add(Me.tbCalc)
        Me.C1DockingTab1.Controls.Add(Me.tbExtra)
        Me.C1DockingTab1.Controls.Add(Me.tbRent)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.ShowSingleTab = False
        Me.C1DockingTab1.Size = New System.Drawing.Size(801, 503)
        Me.C1DockingTab1.TabAreaSpacing = 0
        Me.C1DockingTab1.TabIndex = 18
        Me.C1DockingTab1.TabLook = C1.Win.C1Command.ButtonLookFlags.Image
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2003
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'tabreservation
        '
        Me.tabreservation.Controls.Add(Me.tsObject)
        Me.tabreservation.Controls.Add(Me.txtpostnumber)
        Me.tabreservation.Controls.Add(Me.Label41)
        Me.tabreservation.Controls.Add(Me.grficheLuxemburg)
        Me.tabreservation.Controls.Add(Me.btReservationnotes)
        Me.tabreservation.Controls.Add(Me.pnVisitor)
        Me.tabreservation.Controls.Add(Me.Panel3)
        Me.tabreservation.Controls.Add(Me.pnTO)
        Me.tabreservation.Image = My.Resources.Resources.reservation_32
        Me.tabreservation.Location = New System.Drawing.Point(39, 0)
        Me.tabreservation.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tabreservation.Name = "tabreservation"
        Me.tabreservation.Size = New System.Drawing.Size(762, 503)
        Me.tabreservation.TabIndex = 0
        Me.tabreservation.ToolTipText = "Zoek object"
        '
        'tsObject
        '
        Me.tsObject.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.tsObject.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsObject.Dock = System.Windows.Forms.DockStyle.None
        Me.tsObject.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.tsObject.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsObject.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.bttSelectObjects, Me.bttGetObject, Me.bttLayout, Me.bttDeleteObject})
        Me.tsObject.Location = New System.Drawing.Point(495, 0)
        Me.tsObject.Name = "tsObject"
        Me.tsObject.Size = New System.Drawing.Size(182, 48)
        Me.tsObject.TabIndex = 66
        Me.tsObject.Text = "ToolStrip3"
        '
        'bttSelectObjects
        '
        Me.bttSelectObjects.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.bttSelectObjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bttSelectObjects.Image = My.Resources.Resources.object_32
        Me.bttSelectObjects.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bttSelectObjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bttSelectObjects.Margin = New System.Windows.Forms.Padding(2)
        Me.bttSelectObjects.Name = "bttSelectObjects"
        Me.bttSelectObjects.Padding = New System.Windows.Forms.Padding(4)
        Me.bttSelectObjects.Size = New System.Drawing.Size(43, 44)
        Me.bttSelectObjects.Text = "Selecteer object"
        '
        'bttGetObject
        '
        Me.bttGetObject.BackColor = System.Drawing.Color.Transparent
        Me.bttGetObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bttGetObject.Image = My.Resources.Resources.find_32
        Me.bttGetObject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bttGetObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bttGetObject.Margin = New System.Windows.Forms.Padding(2)
        Me.bttGetObject.Name = "bttGetObject"
        Me.bttGetObject.Padding = New System.Windows.Forms.Padding(4)
        Me.bttGetObject.Size = New System.Drawing.Size(44, 44)
        Me.bttGetObject.Text = "zoek een beschikbaar object"
        '
        'bttLayout
        '
        Me.bttLayout.BackColor = System.Drawing.Color.Transparent
        Me.bttLayout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bttLayout.Image = My.Resources.Resources.layout_32
        Me.bttLayout.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bttLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bttLayout.Margin = New System.Windows.Forms.Padding(2)
        Me.bttLayout.Name = "bttLayout"
        Me.bttLayout.Padding = New System.Windows.Forms.Padding(4)
        Me.bttLayout.Size = New System.Drawing.Size(44, 44)
        '
        'bttDeleteObject
        '
        Me.bttDeleteObject.BackColor = System.Drawing.Color.Transparent
        Me.bttDeleteObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bttDeleteObject.Image = My.Resources.Resources.waste_32
        Me.bttDeleteObject.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bttDeleteObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bttDeleteObject.Name = "bttDeleteObject"
        Me.bttDeleteObject.Size = New System.Drawing.Size(36, 45)
        Me.bttDeleteObject.ToolTipText = "Object verwijderen"
        '
        'txtpostnumber
        '
        Me.txtpostnumber.Location = New System.Drawing.Point(146, 565)
        Me.txtpostnumber.Name = "txtpostnumber"
        Me.txtpostnumber.Size = New System.Drawing.Size(81, 20)
        Me.txtpostnumber.TabIndex = 55
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label41.Location = New System.Drawing.Point(144, 548)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(86, 13)
        Me.Label41.TabIndex = 54
        Me.Label41.Text = "Nummer postbus"
        '
        'grficheLuxemburg
        '
        Me.grficheLuxemburg.Controls.Add(Me.Button5)
        Me.grficheLuxemburg.Controls.Add(Me.cbPurposeType)
        Me.grficheLuxemburg.Controls.Add(Me.Label39)
        Me.grficheLuxemburg.Controls.Add(Me.cbPurpose)
        Me.grficheLuxemburg.Controls.Add(Me.Label38)
        Me.grficheLuxemburg.Controls.Add(Me.chkSendLUOK)
        Me.grficheLuxemburg.Controls.Add(Me.chkSendLu)
        Me.grficheLuxemburg.Location = New System.Drawing.Point(551, 57)
        Me.grficheLuxemburg.Name = "grficheLuxemburg"
        Me.grficheLuxemburg.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.grficheLuxemburg.Size = New System.Drawing.Size(106, 177)
        Me.grficheLuxemburg.TabIndex = 50
        Me.grficheLuxemburg.TabStop = False
        Me.grficheLuxemburg.Text = "Fiche LU"
        Me.grficheLuxemburg.Visible = False
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(50, 137)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(47, 23)
        Me.Button5.TabIndex = 6
        Me.Button5.Text = "Reset"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'cbPurposeType
        '
        Me.cbPurposeType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPurposeType.FormattingEnabled = True
        Me.cbPurposeType.Items.AddRange(New Object() {"Residentieel", "Seizoen", "Passage"})
        Me.cbPurposeType.Location = New System.Drawing.Point(13, 87)
        Me.cbPurposeType.Name = "cbPurposeType"
        Me.cbPurposeType.Size = New System.Drawing.Size(83, 21)
        Me.cbPurposeType.TabIndex = 5
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(7, 68)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(37, 13)
        Me.Label39.TabIndex = 4
        Me.Label39.Text = "Type :"
        '
        'cbPurpose
        '
        Me.cbPurpose.BackColor = System.Drawing.Color.White
        Me.cbPurpose.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPurpose.FormattingEnabled = True
        Me.cbPurpose.Items.AddRange(New Object() {"Vakantie", "Zaken", "Congres", "Andere", "Residentieel", "Seizoen"})
        Me.cbPurpose.Location = New System.Drawing.Point(9, 37)
        Me.cbPurpose.Name = "cbPurpose"
        Me.cbPurpose.Size = New System.Drawing.Size(88, 21)
        Me.cbPurpose.TabIndex = 3
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.Location = New System.Drawing.Point(7, 21)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(35, 13)
        Me.Label38.TabIndex = 2
        Me.Label38.Text = "Doel :"
        '
        'chkSendLUOK
        '
        Me.chkSendLUOK.AutoCheck = False
        Me.chkSendLUOK.AutoSize = True
        Me.chkSendLUOK.ForeColor = System.Drawing.Color.Red
        Me.chkSendLUOK.Location = New System.Drawing.Point(9, 139)
        Me.chkSendLUOK.Name = "chkSendLUOK"
        Me.chkSendLUOK.Size = New System.Drawing.Size(41, 17)
        Me.chkSendLUOK.TabIndex = 1
        Me.chkSendLUOK.Text = "OK"
        Me.chkSendLUOK.UseVisualStyleBackColor = True
        '
        'chkSendLu
        '
        Me.chkSendLu.AutoSize = True
        Me.chkSendLu.Location = New System.Drawing.Point(9, 114)
        Me.chkSendLu.Name = "chkSendLu"
        Me.chkSendLu.Size = New System.Drawing.Size(77, 17)
        Me.chkSendLu.TabIndex = 0
        Me.chkSendLu.Text = "Verzenden"
        Me.chkSendLu.UseVisualStyleBackColor = True
        '
        'btReservationnotes
        '
        Me.btReservationnotes.Image = CType(resources.GetObject("btReservationnotes.Image"), System.Drawing.Image)
        Me.btReservationnotes.Location = New System.Drawing.Point(21, 548)
        Me.btReservationnotes.Name = "btReservationnotes"
        Me.btReservationnotes.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btReservationnotes.Size = New System.Drawing.Size(105, 39)
        Me.btReservationnotes.TabIndex = 23
        Me.btReservationnotes.Text = "Reservering nota's"
        Me.btReservationnotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btReservationnotes.UseVisualStyleBackColor = True
        '
        'pnVisitor
        '
        Me.pnVisitor.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnVisitor.Controls.Add(Me.btOpenLinkedReservationid)
        Me.pnVisitor.Controls.Add(Me.btGetLinked)
        Me.pnVisitor.Controls.Add(Me.txtLinkedCustomer)
        Me.pnVisitor.Controls.Add(Me.Label22)
        Me.pnVisitor.Controls.Add(Me.txtLinkedReservation)
        Me.pnVisitor.Controls.Add(Me.Label21)
        Me.pnVisitor.Location = New System.Drawing.Point(3, 3)
        Me.pnVisitor.Name = "pnVisitor"
        Me.pnVisitor.Size = New System.Drawing.Size(415, 57)
        Me.pnVisitor.TabIndex = 37
        Me.pnVisitor.Visible = False
        '
        'btOpenLinkedReservationid
        '
        Me.btOpenLinkedReservationid.BackColor = System.Drawing.SystemColors.Control
        Me.btOpenLinkedReservationid.Image = CType(resources.GetObject("btOpenLinkedReservationid.Image"), System.Drawing.Image)
        Me.btOpenLinkedReservationid.Location = New System.Drawing.Point(314, 1)
        Me.btOpenLinkedReservationid.Name = "btOpenLinkedReservationid"
        Me.btOpenLinkedReservationid.Size = New System.Drawing.Size(52, 30)
        Me.btOpenLinkedReservationid.TabIndex = 18
        Me.C1SuperTooltip1.SetToolTip(Me.btOpenLinkedReservationid, "Geselecteerde reservernig openen.")
        Me.btOpenLinkedReservationid.UseVisualStyleBackColor = False
        '
        'btGetLinked
        '
        Me.btGetLinked.BackColor = System.Drawing.SystemColors.Control
        Me.btGetLinked.Image = CType(resources.GetObject("btGetLinked.Image"), System.Drawing.Image)
        Me.btGetLinked.Location = New System.Drawing.Point(252, 1)
        Me.btGetLinked.Name = "btGetLinked"
        Me.btGetLinked.Size = New System.Drawing.Size(52, 30)
        Me.btGetLinked.TabIndex = 17
        Me.btGetLinked.UseVisualStyleBackColor = False
        '
        'txtLinkedCustomer
        '
        Me.txtLinkedCustomer.BackColor = System.Drawing.Color.White
        Me.txtLinkedCustomer.Location = New System.Drawing.Point(88, 33)
        Me.txtLinkedCustomer.Name = "txtLinkedCustomer"
        Me.txtLinkedCustomer.ReadOnly = True
        Me.txtLinkedCustomer.Size = New System.Drawing.Size(316, 20)
        Me.txtLinkedCustomer.TabIndex = 10
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label22.Location = New System.Drawing.Point(12, 35)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(37, 13)
        Me.Label22.TabIndex = 15
        Me.Label22.Text = "Klant :"
        '
        'txtLinkedReservation
        '
        Me.txtLinkedReservation.BackColor = System.Drawing.Color.White
        Me.txtLinkedReservation.Location = New System.Drawing.Point(88, 6)
        Me.txtLinkedReservation.Name = "txtLinkedReservation"
        Me.txtLinkedReservation.ReadOnly = True
        Me.txtLinkedReservation.Size = New System.Drawing.Size(150, 20)
        Me.txtLinkedReservation.TabIndex = 9
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(12, 9)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(70, 13)
        Me.Label21.TabIndex = 13
        Me.Label21.Text = "Reservering :"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel3.Controls.Add(Me.optStatus)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.txtdossier)
        Me.Panel3.Controls.Add(Me.C1DockingTab2)
        Me.Panel3.Controls.Add(Me.txtTariffFilter)
        Me.Panel3.Controls.Add(Me.cbTarif)
        Me.Panel3.Controls.Add(Me.optStatusOut)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.optStatusIN)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.dtControle)
        Me.Panel3.Controls.Add(Me.nupAdult)
        Me.Panel3.Controls.Add(Me.chkHotelService)
        Me.Panel3.Controls.Add(Me.nupChild1)
        Me.Panel3.Controls.Add(Me.chkBadlinnen)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.Label19)
        Me.Panel3.Controls.Add(Me.chkLakens)
        Me.Panel3.Controls.Add(Me.btCalculation)
        Me.Panel3.Controls.Add(Me.Label20)
        Me.Panel3.Controls.Add(Me.nupChild2)
        Me.Panel3.Controls.Add(Me.chkdiner)
        Me.Panel3.Controls.Add(Me.chkInternet)
        Me.Panel3.Controls.Add(Me.chkLunch)
        Me.Panel3.Controls.Add(Me.btCountPersons)
        Me.Panel3.Controls.Add(Me.chkBreakfast)
        Me.Panel3.Controls.Add(Me.chkNoBulkEnergy)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.nupAnimal)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(0, 73)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(762, 430)
        Me.Panel3.TabIndex = 67
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(9, 375)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(83, 13)
        Me.Label1.TabIndex = 67
        Me.Label1.Text = "Dossier/Voicher"
        '
        'txtTariffFilter
        '
        Me.txtTariffFilter.Location = New System.Drawing.Point(95, 46)
        Me.txtTariffFilter.Name = "txtTariffFilter"
        Me.txtTariffFilter.Size = New System.Drawing.Size(69, 20)
        Me.txtTariffFilter.TabIndex = 80
        Me.C1SuperTooltip1.SetToolTip(Me.txtTariffFilter, "Filter op de tariffnaam.<br>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Geef een deel van de naam in om de selectie<br>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "te ver" & _
                "kleinen.")
        '
        'cbTarif
        '
        Me.cbTarif.Location = New System.Drawing.Point(169, 43)
        Me.cbTarif.Margin = New System.Windows.Forms.Padding(4)
        Me.cbTarif.Name = "cbTarif"
        Me.cbTarif.SelectedIndex = -1
        Me.cbTarif.selectedItem = Nothing
        Me.cbTarif.Size = New System.Drawing.Size(234, 23)
        Me.cbTarif.TabIndex = 81
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(9, 93)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(102, 13)
        Me.Label12.TabIndex = 20
        Me.Label12.Text = "Aantal volwassenen"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(9, 123)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(96, 13)
        Me.Label13.TabIndex = 21
        Me.Label13.Text = "Aantal kinderen (1)"
        '
        'dtControle
        '
        Me.dtControle.AllowSpinLoop = False
        CType(Me.dtControle, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.dtControle, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.dtControle, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtControle.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtControle.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtControle.Calendar.ShowClearButton = False
        Me.dtControle.Calendar.ShowToday = True
        Me.dtControle.Calendar.ShowWeekNumbers = True
        Me.dtControle.Calendar.TodayText = "&Vandaag"
        Me.dtControle.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.dtControle.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.dtControle.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtControle.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.dtControle.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtControle.Location = New System.Drawing.Point(103, 225)
        Me.dtControle.Name = "dtControle"
        Me.dtControle.Size = New System.Drawing.Size(203, 20)
        Me.dtControle.TabIndex = 88
        CType(Me.dtControle, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.dtControle, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'nupAdult
        '
        Me.nupAdult.Location = New System.Drawing.Point(126, 92)
        Me.nupAdult.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nupAdult.Name = "nupAdult"
        Me.nupAdult.Size = New System.Drawing.Size(45, 20)
        Me.nupAdult.TabIndex = 84
        '
        'chkHotelService
        '
        Me.chkHotelService.AutoSize = True
        Me.chkHotelService.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkHotelService.Location = New System.Drawing.Point(451, 199)
        Me.chkHotelService.Name = "chkHotelService"
        Me.chkHotelService.Size = New System.Drawing.Size(112, 17)
        Me.chkHotelService.TabIndex = 60
        Me.chkHotelService.Text = "Hotel service (HS)"
        Me.chkHotelService.UseVisualStyleBackColor = False
        '
        'nupChild1
        '
        Me.nupChild1.Location = New System.Drawing.Point(126, 119)
        Me.nupChild1.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nupChild1.Name = "nupChild1"
        Me.nupChild1.Size = New System.Drawing.Size(45, 20)
        Me.nupChild1.TabIndex = 85
        '
        'chkBadlinnen
        '
        Me.chkBadlinnen.AutoSize = True
        Me.chkBadlinnen.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkBadlinnen.Location = New System.Drawing.Point(451, 175)
        Me.chkBadlinnen.Name = "chkBadlinnen"
        Me.chkBadlinnen.Size = New System.Drawing.Size(105, 17)
        Me.chkBadlinnen.TabIndex = 59
        Me.chkBadlinnen.Text = "Handdoeken (H)"
        Me.chkBadlinnen.UseVisualStyleBackColor = False
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label17.Location = New System.Drawing.Point(12, 228)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(75, 13)
        Me.Label17.TabIndex = 29
        Me.Label17.Text = "Controledatum"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label19.Location = New System.Drawing.Point(9, 46)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(34, 13)
        Me.Label19.TabIndex = 32
        Me.Label19.Text = "Tarief"
        '
        'chkLakens
        '
        Me.chkLakens.AutoSize = True
        Me.chkLakens.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkLakens.Location = New System.Drawing.Point(451, 152)
        Me.chkLakens.Name = "chkLakens"
        Me.chkLakens.Size = New System.Drawing.Size(76, 17)
        Me.chkLakens.TabIndex = 58
        Me.chkLakens.Text = "Lakens (L)"
        Me.chkLakens.UseVisualStyleBackColor = False
        '
        'btCalculation
        '
        Me.btCalculation.Image = My.Resources.Resources.calculation_32
        Me.btCalculation.Location = New System.Drawing.Point(18, 165)
        Me.btCalculation.Name = "btCalculation"
        Me.btCalculation.Size = New System.Drawing.Size(405, 47)
        Me.btCalculation.TabIndex = 20
        Me.btCalculation.Text = "Berekening uitvoeren (ctrl + b)"
        Me.btCalculation.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btCalculation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btCalculation.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(189, 93)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(96, 13)
        Me.Label20.TabIndex = 35
        Me.Label20.Text = "Aantal kinderen (2)"
        '
        'nupChild2
        '
        Me.nupChild2.Location = New System.Drawing.Point(296, 92)
        Me.nupChild2.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.nupChild2.Name = "nupChild2"
        Me.nupChild2.Size = New System.Drawing.Size(45, 20)
        Me.nupChild2.TabIndex = 76
        '
        'chkdiner
        '
        Me.chkdiner.AutoSize = True
        Me.chkdiner.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkdiner.Location = New System.Drawing.Point(451, 127)
        Me.chkdiner.Name = "chkdiner"
        Me.chkdiner.Size = New System.Drawing.Size(81, 17)
        Me.chkdiner.TabIndex = 53
        Me.chkdiner.Text = "Vol pension"
        Me.chkdiner.UseVisualStyleBackColor = False
        '
        'chkInternet
        '
        Me.chkInternet.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkInternet.Checked = True
        Me.chkInternet.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInternet.Location = New System.Drawing.Point(11, 267)
        Me.chkInternet.Name = "chkInternet"
        Me.chkInternet.Size = New System.Drawing.Size(203, 53)
        Me.chkInternet.TabIndex = 89
        Me.chkInternet.Text = "Reservering manueel ingegeven (versus reservering via internet)"
        Me.chkInternet.UseVisualStyleBackColor = False
        '
        'chkLunch
        '
        Me.chkLunch.AutoSize = True
        Me.chkLunch.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkLunch.Location = New System.Drawing.Point(451, 103)
        Me.chkLunch.Name = "chkLunch"
        Me.chkLunch.Size = New System.Drawing.Size(85, 17)
        Me.chkLunch.TabIndex = 52
        Me.chkLunch.Text = "Half pension"
        Me.chkLunch.UseVisualStyleBackColor = False
        '
        'btCountPersons
        '
        Me.btCountPersons.Location = New System.Drawing.Point(357, 93)
        Me.btCountPersons.Name = "btCountPersons"
        Me.btCountPersons.Size = New System.Drawing.Size(62, 37)
        Me.btCountPersons.TabIndex = 19
        Me.btCountPersons.Text = "1,2,3 ?"
        Me.C1SuperTooltip1.SetToolTip(Me.btCountPersons, "Personen tellen uit de gegevens van de extra personen")
        Me.btCountPersons.UseVisualStyleBackColor = True
        '
        'chkBreakfast
        '
        Me.chkBreakfast.AutoSize = True
        Me.chkBreakfast.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkBreakfast.Location = New System.Drawing.Point(451, 81)
        Me.chkBreakfast.Name = "chkBreakfast"
        Me.chkBreakfast.Size = New System.Drawing.Size(56, 17)
        Me.chkBreakfast.TabIndex = 51
        Me.chkBreakfast.Text = "Ontbijt"
        Me.chkBreakfast.UseVisualStyleBackColor = False
        '
        'chkNoBulkEnergy
        '
        Me.chkNoBulkEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkNoBulkEnergy.Location = New System.Drawing.Point(11, 319)
        Me.chkNoBulkEnergy.Name = "chkNoBulkEnergy"
        Me.chkNoBulkEnergy.Size = New System.Drawing.Size(205, 52)
        Me.chkNoBulkEnergy.TabIndex = 90
        Me.chkNoBulkEnergy.Text = "Geen energie afrekenen voor deze reservering via de algemene energie verwerking."
        Me.C1SuperTooltip1.SetToolTip(Me.chkNoBulkEnergy, resources.GetString("chkNoBulkEnergy.ToolTip"))
        Me.chkNoBulkEnergy.UseVisualStyleBackColor = False
        Me.chkNoBulkEnergy.Visible = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(189, 123)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(88, 13)
        Me.Label15.TabIndex = 48
        Me.Label15.Text = "Aantal huisdieren"
        '
        'nupAnimal
        '
        Me.nupAnimal.Location = New System.Drawing.Point(296, 119)
        Me.nupAnimal.Maximum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.nupAnimal.Name = "nupAnimal"
        Me.nupAnimal.Size = New System.Drawing.Size(45, 20)
        Me.nupAnimal.TabIndex = 78
        '
        'pnTO
        '
        Me.pnTO.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.pnTO.Controls.Add(Me.cbTO)
        Me.pnTO.Controls.Add(Me.Label18)
        Me.pnTO.Location = New System.Drawing.Point(3, 3)
        Me.pnTO.Name = "pnTO"
        Me.pnTO.Size = New System.Drawing.Size(415, 57)
        Me.pnTO.TabIndex = 31
        Me.pnTO.Visible = False
        '
        'cbTO
        '
        Me.cbTO.FormattingEnabled = True
        Me.cbTO.Location = New System.Drawing.Point(111, 5)
        Me.cbTO.Name = "cbTO"
        Me.cbTO.Size = New System.Drawing.Size(300, 21)
        Me.cbTO.TabIndex = 2
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label18.Location = New System.Drawing.Point(4, 9)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(68, 13)
        Me.Label18.TabIndex = 29
        Me.Label18.Text = "Touroperator"
        '
        'tbCalc
        '
        Me.tbCalc.Controls.Add(Me.groupbox1)
        Me.tbCalc.Controls.Add(Me.dtLastCalculation)
        Me.tbCalc.Controls.Add(Me.lblLastPublished)
        Me.tbCalc.Controls.Add(Me.Button4)
        Me.tbCalc.Controls.Add(Me.Button3)
        Me.tbCalc.Controls.Add(Me.txtInvoiced)
        Me.tbCalc.Controls.Add(Me.Label30)
        Me.tbCalc.Controls.Add(Me.Calculation1)
        Me.tbCalc.Image = My.Resources.Resources.calculation_32
        Me.tbCalc.Location = New System.Drawing.Point(39, 0)
        Me.tbCalc.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbCalc.Name = "tbCalc"
        Me.tbCalc.Size = New System.Drawing.Size(762, 503)
        Me.tbCalc.TabIndex = 2
        '
        'groupbox1
        '
        Me.groupbox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.groupbox1.Controls.Add(Me.Label7)
        Me.groupbox1.Controls.Add(Me.txttopay)
        Me.groupbox1.Controls.Add(Me.Label16)
        Me.groupbox1.Controls.Add(Me.txttotaltopay)
        Me.groupbox1.Controls.Add(Me.Label6)
        Me.groupbox1.Controls.Add(Me.Label5)
        Me.groupbox1.Controls.Add(Me.Button2)
        Me.groupbox1.Controls.Add(Me.Label4)
        Me.groupbox1.Controls.Add(Me.Label3)
        Me.groupbox1.Controls.Add(Me.txtAlreadyPayed)
        Me.groupbox1.Controls.Add(Me.Label2)
        Me.groupbox1.Controls.Add(Me.nmPay2)
        Me.groupbox1.Controls.Add(Me.Label23)
        Me.groupbox1.Controls.Add(Me.nmPay1)
        Me.groupbox1.Controls.Add(Me.dtPay1)
        Me.groupbox1.Controls.Add(Me.btCalcPayterms)
        Me.groupbox1.Controls.Add(Me.Label24)
        Me.groupbox1.Controls.Add(Me.Label25)
        Me.groupbox1.Controls.Add(Me.dtPay2)
        Me.groupbox1.Controls.Add(Me.Label26)
        Me.groupbox1.Location = New System.Drawing.Point(2, 355)
        Me.groupbox1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.groupbox1.Name = "groupbox1"
        Me.groupbox1.Size = New System.Drawing.Size(373, 137)
        Me.groupbox1.TabIndex = 66
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(166, 115)
        Me.Label7.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(13, 13)
        Me.Label7.TabIndex = 38
        Me.Label7.Text = "€"
        '
        'txttopay
        '
        Me.txttopay.BackColor = System.Drawing.Color.White
        Me.txttopay.Location = New System.Drawing.Point(109, 113)
        Me.txttopay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txttopay.Name = "txttopay"
        Me.txttopay.ReadOnly = True
        Me.txttopay.Size = New System.Drawing.Size(56, 20)
        Me.txttopay.TabIndex = 37
        Me.txttopay.Text = "0"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(166, 65)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(13, 13)
        Me.Label16.TabIndex = 36
        Me.Label16.Text = "€"
        '
        'txttotaltopay
        '
        Me.txttotaltopay.Location = New System.Drawing.Point(109, 63)
        Me.txttotaltopay.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txttotaltopay.Name = "txttotaltopay"
        Me.txttotaltopay.ReadOnly = True
        Me.txttotaltopay.Size = New System.Drawing.Size(56, 20)
        Me.txttotaltopay.TabIndex = 35
        Me.txttotaltopay.Text = "0"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(7, 113)
        Me.Label6.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(83, 13)
        Me.Label6.TabIndex = 34
        Me.Label6.Text = "Nog te betalen :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(5, 65)
        Me.Label5.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(93, 13)
        Me.Label5.TabIndex = 33
        Me.Label5.Text = "Totaal te betalen :"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(220, 86)
        Me.Button2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(147, 19)
        Me.Button2.TabIndex = 32
        Me.Button2.Text = "> betaal termijn 1"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(187, 90)
        Me.Label4.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(25, 13)
        Me.Label4.TabIndex = 31
        Me.Label4.Text = "==>"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(166, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(13, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "€"
        '
        'txtAlreadyPayed
        '
        Me.txtAlreadyPayed.Location = New System.Drawing.Point(109, 87)
        Me.txtAlreadyPayed.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtAlreadyPayed.Name = "txtAlreadyPayed"
        Me.txtAlreadyPayed.ReadOnly = True
        Me.txtAlreadyPayed.Size = New System.Drawing.Size(56, 20)
        Me.txtAlreadyPayed.TabIndex = 29
        Me.txtAlreadyPayed.Text = "0"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(5, 90)
        Me.Label2.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(85, 13)
        Me.Label2.TabIndex = 28
        Me.Label2.Text = "Reeds betaald : "
        '
        'nmPay2
        '
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmPay2.DataType = GetType(Double)
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).DisplayFormat.Inherit = CType(92, C1.Win.C1Input.FormatInfoInheritFlags)
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).DisplayFormat.TrimEnd = False
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).EditFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.nmPay2.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmPay2.Increment = 0.01R
        Me.nmPay2.Location = New System.Drawing.Point(246, 39)
        Me.nmPay2.Name = "nmPay2"
        Me.nmPay2.ReadOnly = True
        Me.nmPay2.Size = New System.Drawing.Size(61, 18)
        Me.nmPay2.TabIndex = 27
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).Value = 0.0R
        Me.nmPay2.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        CType(Me.nmPay2, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Location = New System.Drawing.Point(5, 8)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(33, 13)
        Me.Label23.TabIndex = 1
        Me.Label23.Text = "B.T.1"
        '
        'nmPay1
        '
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmPay1.DataType = GetType(Double)
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).DisplayFormat.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).DisplayFormat.Inherit = CType(92, C1.Win.C1Input.FormatInfoInheritFlags)
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).DisplayFormat.TrimEnd = False
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).EditFormat.Inherit = CType(204, C1.Win.C1Input.FormatInfoInheritFlags)
        Me.nmPay1.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmPay1.Increment = 0.01R
        Me.nmPay1.Location = New System.Drawing.Point(246, 12)
        Me.nmPay1.Name = "nmPay1"
        Me.nmPay1.Size = New System.Drawing.Size(62, 18)
        Me.nmPay1.TabIndex = 26
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).Tag = "0"
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).Value = 0.0R
        Me.nmPay1.VisibleButtons = C1.Win.C1Input.DropDownControlButtonFlags.None
        CType(Me.nmPay1, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'dtPay1
        '
        Me.dtPay1.Location = New System.Drawing.Point(42, 7)
        Me.dtPay1.Name = "dtPay1"
        Me.dtPay1.Size = New System.Drawing.Size(169, 20)
        Me.dtPay1.TabIndex = 0
        '
        'btCalcPayterms
        '
        Me.btCalcPayterms.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btCalcPayterms.Image = My.Resources.Resources.find_32
        Me.btCalcPayterms.Location = New System.Drawing.Point(329, 8)
        Me.btCalcPayterms.Name = "btCalcPayterms"
        Me.btCalcPayterms.Size = New System.Drawing.Size(38, 48)
        Me.btCalcPayterms.TabIndex = 8
        Me.C1SuperTooltip1.SetToolTip(Me.btCalcPayterms, resources.GetString("btCalcPayterms.ToolTip"))
        Me.btCalcPayterms.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.Location = New System.Drawing.Point(216, 10)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(25, 13)
        Me.Label24.TabIndex = 3
        Me.Label24.Text = "==>"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(216, 39)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(25, 13)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "==>"
        '
        'dtPay2
        '
        Me.dtPay2.Location = New System.Drawing.Point(42, 34)
        Me.dtPay2.Name = "dtPay2"
        Me.dtPay2.Size = New System.Drawing.Size(169, 20)
        Me.dtPay2.TabIndex = 4
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(5, 34)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(33, 13)
        Me.Label26.TabIndex = 5
        Me.Label26.Text = "B.T.2"
        '
        'dtLastCalculation
        '
        Me.dtLastCalculation.AllowSpinLoop = False
        CType(Me.dtLastCalculation, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.dtLastCalculation, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.dtLastCalculation, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtLastCalculation.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtLastCalculation.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtLastCalculation.Calendar.ShowClearButton = False
        Me.dtLastCalculation.Calendar.ShowToday = True
        Me.dtLastCalculation.Calendar.ShowWeekNumbers = True
        Me.dtLastCalculation.Calendar.TodayText = "&Vandaag"
        Me.dtLastCalculation.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.dtLastCalculation.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.dtLastCalculation.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtLastCalculation.FormatType = C1.Win.C1Input.FormatTypeEnum.MediumTime
        Me.dtLastCalculation.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtLastCalculation.Location = New System.Drawing.Point(549, 463)
        Me.dtLastCalculation.Name = "dtLastCalculation"
        Me.dtLastCalculation.Size = New System.Drawing.Size(126, 20)
        Me.dtLastCalculation.TabIndex = 65
        CType(Me.dtLastCalculation, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.dtLastCalculation, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lblLastPublished
        '
        Me.lblLastPublished.AutoSize = True
        Me.lblLastPublished.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblLastPublished.Location = New System.Drawing.Point(381, 465)
        Me.lblLastPublished.Name = "lblLastPublished"
        Me.lblLastPublished.Size = New System.Drawing.Size(168, 13)
        Me.lblLastPublished.TabIndex = 27
        Me.lblLastPublished.Text = "Laatst gepubliceerde berekening :"
        Me.C1SuperTooltip1.SetToolTip(Me.lblLastPublished, resources.GetString("lblLastPublished.ToolTip"))
        '
        'Button4
        '
        Me.Button4.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button4.Location = New System.Drawing.Point(397, 393)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(119, 28)
        Me.Button4.TabIndex = 26
        Me.Button4.Text = "korting berekenen"
        Me.Button4.UseVisualStyleBackColor = True
        Me.Button4.Visible = False
        '
        'Button3
        '
        Me.Button3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Button3.Image = CType(resources.GetObject("Button3.Image"), System.Drawing.Image)
        Me.Button3.Location = New System.Drawing.Point(398, 355)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(201, 37)
        Me.Button3.TabIndex = 25
        Me.Button3.Text = "Lijst facturen (gedetailleerd)"
        Me.Button3.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button3.UseVisualStyleBackColor = True
        '
        'txtInvoiced
        '
        Me.txtInvoiced.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtInvoiced.BackColor = System.Drawing.Color.White
        Me.txtInvoiced.Location = New System.Drawing.Point(500, 328)
        Me.txtInvoiced.Name = "txtInvoiced"
        Me.txtInvoiced.ReadOnly = True
        Me.txtInvoiced.Size = New System.Drawing.Size(99, 20)
        Me.txtInvoiced.TabIndex = 3
        '
        'Label30
        '
        Me.Label30.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(398, 332)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(109, 13)
        Me.Label30.TabIndex = 2
        Me.Label30.Text = "Totaal gefactureerd : "
        '
        'Calculation1
        '
        Me.Calculation1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Calculation1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Calculation1.Location = New System.Drawing.Point(0, 0)
        Me.Calculation1.Margin = New System.Windows.Forms.Padding(4)
        Me.Calculation1.Name = "Calculation1"
        Me.Calculation1.Size = New System.Drawing.Size(762, 353)
        Me.Calculation1.TabIndex = 0
        '
        'tbExtra
        '
        Me.tbExtra.Controls.Add(Me.vsInvoiceDetail)
        Me.tbExtra.Controls.Add(Me.Label36)
        Me.tbExtra.Controls.Add(Me.vsOverview)
        Me.tbExtra.Controls.Add(Me.Label35)
        Me.tbExtra.Controls.Add(Me.vsPay)
        Me.tbExtra.Controls.Add(Me.vsInvoices)
        Me.tbExtra.Controls.Add(Me.Label28)
        Me.tbExtra.Controls.Add(Me.Label27)
        Me.tbExtra.Image = CType(resources.GetObject("tbExtra.Image"), System.Drawing.Image)
        Me.tbExtra.Location = New System.Drawing.Point(39, 0)
        Me.tbExtra.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbExtra.Name = "tbExtra"
        Me.tbExtra.Size = New System.Drawing.Size(762, 503)
        Me.tbExtra.TabIndex = 3
        '
        'vsInvoiceDetail
        '
        Me.vsInvoiceDetail.AllowEditing = False
        Me.vsInvoiceDetail.ColumnInfo = resources.GetString("vsInvoiceDetail.ColumnInfo")
        Me.vsInvoiceDetail.Location = New System.Drawing.Point(13, 385)
        Me.vsInvoiceDetail.Name = "vsInvoiceDetail"
        Me.vsInvoiceDetail.Rows.DefaultSize = 17
        Me.vsInvoiceDetail.Size = New System.Drawing.Size(630, 94)
        Me.vsInvoiceDetail.TabIndex = 7
        Me.vsInvoiceDetail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label36.Location = New System.Drawing.Point(11, 361)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(165, 16)
        Me.Label36.TabIndex = 6
        Me.Label36.Text = "Facturen gedetailleerd"
        '
        'vsOverview
        '
        Me.vsOverview.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsOverview.AllowEditing = False
        Me.vsOverview.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vsOverview.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsOverview.AutoResize = False
        Me.vsOverview.ColumnInfo = resources.GetString("vsOverview.ColumnInfo")
        Me.vsOverview.Location = New System.Drawing.Point(11, 23)
        Me.vsOverview.Name = "vsOverview"
        Me.vsOverview.Rows.Count = 4
        Me.vsOverview.Rows.DefaultSize = 17
        Me.vsOverview.Size = New System.Drawing.Size(302, 80)
        Me.vsOverview.TabIndex = 5
        Me.vsOverview.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(11, 3)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(149, 16)
        Me.Label35.TabIndex = 4
        Me.Label35.Text = "Overzicht betalingen"
        Me.C1SuperTooltip1.SetToolTip(Me.Label35, resources.GetString("Label35.ToolTip"))
        '
        'vsPay
        '
        Me.vsPay.AllowEditing = False
        Me.vsPay.ColumnInfo = resources.GetString("vsPay.ColumnInfo")
        Me.vsPay.ExtendLastCol = True
        Me.vsPay.Location = New System.Drawing.Point(13, 250)
        Me.vsPay.Name = "vsPay"
        Me.vsPay.Rows.DefaultSize = 17
        Me.vsPay.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsPay.ShowCursor = True
        Me.vsPay.Size = New System.Drawing.Size(630, 105)
        Me.vsPay.TabIndex = 3
        Me.vsPay.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'vsInvoices
        '
        Me.vsInvoices.AllowEditing = False
        Me.vsInvoices.ColumnInfo = resources.GetString("vsInvoices.ColumnInfo")
        Me.vsInvoices.Location = New System.Drawing.Point(11, 139)
        Me.vsInvoices.Name = "vsInvoices"
        Me.vsInvoices.Rows.DefaultSize = 17
        Me.vsInvoices.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsInvoices.ShowCursor = True
        Me.vsInvoices.Size = New System.Drawing.Size(631, 84)
        Me.vsInvoices.TabIndex = 2
        Me.vsInvoices.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.Location = New System.Drawing.Point(11, 232)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(82, 16)
        Me.Label28.TabIndex = 1
        Me.Label28.Text = "Betalingen"
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label27.Location = New System.Drawing.Point(11, 117)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(68, 16)
        Me.Label27.TabIndex = 0
        Me.Label27.Text = "Facturen"
        '
        'tbRent
        '
        Me.tbRent.Controls.Add(Me.btcheckRenting)
        Me.tbRent.Controls.Add(Me.tsRenting)
        Me.tbRent.Controls.Add(Me.vsRent)
        Me.tbRent.Image = My.Resources.Resources.rent_32
        Me.tbRent.Location = New System.Drawing.Point(39, 0)
        Me.tbRent.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tbRent.Name = "tbRent"
        Me.tbRent.Size = New System.Drawing.Size(762, 503)
        Me.tbRent.TabIndex = 4
        Me.tbRent.Text = "Verhuur"
        '
        'btcheckRenting
        '
        Me.btcheckRenting.Image = My.Resources.Resources.rent_32
        Me.btcheckRenting.Location = New System.Drawing.Point(389, 76)
        Me.btcheckRenting.Name = "btcheckRenting"
        Me.btcheckRenting.Size = New System.Drawing.Size(92, 65)
        Me.btcheckRenting.TabIndex = 45
        Me.btcheckRenting.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.C1SuperTooltip1.SetToolTip(Me.btcheckRenting, "Controleer de verhuur producten op beschikbaarheid.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Als er een probleem is met de beschikbaarheid wordt een <br>" & Global.Microsoft.VisualBasic.ChrW(10) & "controlesc" & _
                "herm getoond.")
        Me.btcheckRenting.UseVisualStyleBackColor = True
        '
        'tsRenting
        '
        Me.tsRenting.BackgroundImage = CType(resources.GetObject("tsRenting.BackgroundImage"), System.Drawing.Image)
        Me.tsRenting.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.tsRenting.Dock = System.Windows.Forms.DockStyle.None
        Me.tsRenting.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.tsRenting.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btRentDetect, Me.btRentAdd, Me.btRentDelete, Me.btSaveRent, Me.ToolStripSeparator12, Me.btrentrefresh})
        Me.tsRenting.Location = New System.Drawing.Point(23, 12)
        Me.tsRenting.Name = "tsRenting"
        Me.tsRenting.Size = New System.Drawing.Size(198, 39)
        Me.tsRenting.TabIndex = 1
        Me.tsRenting.Text = "ToolStrip2"
        '
        'btRentDetect
        '
        Me.btRentDetect.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRentDetect.Image = My.Resources.Resources.rent_32
        Me.btRentDetect.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRentDetect.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRentDetect.Name = "btRentDetect"
        Me.btRentDetect.Size = New System.Drawing.Size(36, 36)
        Me.btRentDetect.Text = "Detecteer verhuur producten uit de berekening"
        '
        'btRentAdd
        '
        Me.btRentAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRentAdd.Image = My.Resources.Resources.products_32
        Me.btRentAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRentAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRentAdd.Name = "btRentAdd"
        Me.btRentAdd.Size = New System.Drawing.Size(36, 36)
        Me.btRentAdd.Text = "voeg een verhuurproduct toe"
        '
        'btRentDelete
        '
        Me.btRentDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRentDelete.Image = My.Resources.Resources.waste_32
        Me.btRentDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRentDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRentDelete.Name = "btRentDelete"
        Me.btRentDelete.Size = New System.Drawing.Size(36, 36)
        Me.btRentDelete.Text = "Verwijderen een verhuur product"
        '
        'btSaveRent
        '
        Me.btSaveRent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSaveRent.Image = My.Resources.Resources.save_32
        Me.btSaveRent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSaveRent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSaveRent.Name = "btSaveRent"
        Me.btSaveRent.Size = New System.Drawing.Size(36, 36)
        Me.btSaveRent.Text = "Bewaar verhuurproducten"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(6, 39)
        '
        'btrentrefresh
        '
        Me.btrentrefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btrentrefresh.Image = My.Resources.Resources.refresh_32
        Me.btrentrefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btrentrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btrentrefresh.Name = "btrentrefresh"
        Me.btrentrefresh.Size = New System.Drawing.Size(36, 36)
        Me.btrentrefresh.Text = "Vernieuw lijst"
        '
        'vsRent
        '
        Me.vsRent.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vsRent.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsRent.ColumnInfo = resources.GetString("vsRent.ColumnInfo")
        Me.vsRent.Location = New System.Drawing.Point(23, 80)
        Me.vsRent.Name = "vsRent"
        Me.vsRent.Rows.DefaultSize = 17
        Me.vsRent.Size = New System.Drawing.Size(338, 247)
        Me.vsRent.TabIndex = 0
        Me.vsRent.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(440, 61)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(56, 13)
        Me.Label11.TabIndex = 17
        Me.Label11.Text = "Object(en)"
        '
        'lstObjects
        '
        Me.lstObjects.BackColor = System.Drawing.Color.White
        Me.lstObjects.ColumnWidth = 50
        Me.lstObjects.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstObjects.FormattingEnabled = True
        Me.lstObjects.IntegralHeight = False
        Me.lstObjects.ItemHeight = 16
        Me.lstObjects.Location = New System.Drawing.Point(534, 60)
        Me.lstObjects.MultiColumn = True
        Me.lstObjects.Name = "lstObjects"
        Me.lstObjects.Size = New System.Drawing.Size(166, 39)
        Me.lstObjects.TabIndex = 12
        '
        'chkOBJFixed
        '
        Me.chkOBJFixed.AutoSize = True
        Me.chkOBJFixed.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkOBJFixed.Location = New System.Drawing.Point(443, 77)
        Me.chkOBJFixed.Name = "chkOBJFixed"
        Me.chkOBJFixed.Size = New System.Drawing.Size(47, 17)
        Me.chkOBJFixed.TabIndex = 83
        Me.chkOBJFixed.Text = "Vast"
        Me.chkOBJFixed.UseVisualStyleBackColor = False
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(439, 10)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 13)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Reserveringstype"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'btCheckMidweekend
        '
        Me.btCheckMidweekend.Location = New System.Drawing.Point(254, 76)
        Me.btCheckMidweekend.Name = "btCheckMidweekend"
        Me.btCheckMidweekend.Size = New System.Drawing.Size(49, 19)
        Me.btCheckMidweekend.TabIndex = 72
        Me.btCheckMidweekend.Text = "mwe"
        Me.C1SuperTooltip1.SetToolTip(Me.btCheckMidweekend, "Tel mid/week/end<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "midweek = maandag - vrijdag<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "weekend = vrijd" & _
                "age - maandag<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "week = vrijdag - vrijdag (weekend + midweek)")
        Me.btCheckMidweekend.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.GripMargin = New System.Windows.Forms.Padding(12, 2, 2, 2)
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(32, 32)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew, Me.btOpen, Me.mnBTSave, Me.mnbtDelete, Me.ToolStripSeparator1, Me.mnbtPrint, Me.mnbtPreview, Me.mnbtPrintenveloppe, Me.mnbtFiche, Me.ToolStripSeparator2, Me.mnbtFirst, Me.mnbtPrevious, _
                Me.txtresnr, Me.mnbtNext, Me.mnBTLast, Me.ToolStripSeparator3, Me.mnbtDefaultDocument, Me.mnbtOpendocument, Me.mnbtMail, Me.ToolStripSeparator4, Me.mnbtCustomer, Me.btReadfromCard, Me.ToolStripSeparator5, Me.btPayment, Me.btPaymentForTo, _
                Me.ToolStripSeparator6, Me.btAgenda, Me.btValvaDexAddActivation, Me.mnbtEnergy, Me.btCreateNewVisitor, Me.btCompuBonus, Me.ToolStripSeparator13, Me.ToolStripButton1, Me.ToolStripSeparator14, Me.ToolStripSeparator15, Me.bt_ok, Me.bt_cancel})
        Me.ToolStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.Flow
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1223, 39)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "Belgische identiteitskaart uitlezen"
        '
        'mnbtNew
        '
        Me.mnbtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TestToolStripMenuItem})
        Me.mnbtNew.Image = My.Resources.Resources.new_32
        Me.mnbtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNew.Name = "mnbtNew"
        Me.mnbtNew.Size = New System.Drawing.Size(48, 36)
        Me.mnbtNew.Text = "Nieuw"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(126, 22)
        Me.TestToolStripMenuItem.Text = "Verlengen"
        '
        'btOpen
        '
        Me.btOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpen.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem, Me.ToolStripMenuItem1, Me.ToonFoutboodschapBijLadenToolStripMenuItem})
        Me.btOpen.Image = My.Resources.Resources.opensimple_32
        Me.btOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(48, 36)
        Me.btOpen.Text = "Open"
        '
        'LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem
        '
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.Image = My.Resources.Resources.oldreservation
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.Name = "LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem"
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.LijstMetOudeReserveringenVanDezeKlantToolStripMenuItem.Text = "Lijst met oude reserveringen van deze klant"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(298, 6)
        '
        'ToonFoutboodschapBijLadenToolStripMenuItem
        '
        Me.ToonFoutboodschapBijLadenToolStripMenuItem.CheckOnClick = True
        Me.ToonFoutboodschapBijLadenToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToonFoutboodschapBijLadenToolStripMenuItem.Name = "ToonFoutboodschapBijLadenToolStripMenuItem"
        Me.ToonFoutboodschapBijLadenToolStripMenuItem.Size = New System.Drawing.Size(301, 22)
        Me.ToonFoutboodschapBijLadenToolStripMenuItem.Text = "toon foutboodschap bij laden"
        '
        'mnBTSave
        '
        Me.mnBTSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTSave.Image = My.Resources.Resources.save_32
        Me.mnBTSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTSave.Name = "mnBTSave"
        Me.mnBTSave.Size = New System.Drawing.Size(36, 36)
        Me.mnBTSave.Text = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 23)
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem, Me.ToolStripMenuItem2, Me.OverzichtReserveringticketToolStripMenuItem, Me.ToolStripMenuItem3, Me.OverzichtBerekeningticketToolStripMenuItem})
        Me.mnbtPrint.Image = My.Resources.Resources.print_32
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(48, 36)
        Me.mnbtPrint.Text = "Afdrukken"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(223, 6)
        '
        'OverzichtReserveringticketToolStripMenuItem
        '
        Me.OverzichtReserveringticketToolStripMenuItem.Name = "OverzichtReserveringticketToolStripMenuItem"
        Me.OverzichtReserveringticketToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.OverzichtReserveringticketToolStripMenuItem.Text = "Overzicht reservering (ticket)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(223, 6)
        '
        'OverzichtBerekeningticketToolStripMenuItem
        '
        Me.OverzichtBerekeningticketToolStripMenuItem.Name = "OverzichtBerekeningticketToolStripMenuItem"
        Me.OverzichtBerekeningticketToolStripMenuItem.Size = New System.Drawing.Size(226, 22)
        Me.OverzichtBerekeningticketToolStripMenuItem.Text = "Overzicht berekening (ticket)"
        '
        'mnbtPreview
        '
        Me.mnbtPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPreview.Text = "Afdrukvoorbeeld"
        '
        'mnbtPrintenveloppe
        '
        Me.mnbtPrintenveloppe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrintenveloppe.Image = My.Resources.Resources.enveloppe_32
        Me.mnbtPrintenveloppe.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrintenveloppe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrintenveloppe.Name = "mnbtPrintenveloppe"
        Me.mnbtPrintenveloppe.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrintenveloppe.Text = "Print enveloppe"
        Me.mnbtPrintenveloppe.Visible = False
        '
        'mnbtFiche
        '
        Me.mnbtFiche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtFiche.Image = My.Resources.Resources.fiche_32
        Me.mnbtFiche.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtFiche.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtFiche.Name = "mnbtFiche"
        Me.mnbtFiche.Size = New System.Drawing.Size(36, 36)
        Me.mnbtFiche.Text = "Print logement fiche"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 23)
        '
        'mnbtFirst
        '
        Me.mnbtFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtFirst.Image = My.Resources.Resources.first_32
        Me.mnbtFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtFirst.Name = "mnbtFirst"
        Me.mnbtFirst.Size = New System.Drawing.Size(36, 36)
        Me.mnbtFirst.Text = "Eerste"
        '
        'mnbtPrevious
        '
        Me.mnbtPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrevious.Image = My.Resources.Resources.previous_32
        Me.mnbtPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrevious.Name = "mnbtPrevious"
        Me.mnbtPrevious.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrevious.Text = "Vorige"
        '
        'txtresnr
        '
        Me.txtresnr.Name = "txtresnr"
        Me.txtresnr.Size = New System.Drawing.Size(100, 23)
        '
        'mnbtNext
        '
        Me.mnbtNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNext.Image = My.Resources.Resources.next_32
        Me.mnbtNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNext.Name = "mnbtNext"
        Me.mnbtNext.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNext.Text = "volgende"
        '
        'mnBTLast
        '
        Me.mnBTLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTLast.Image = My.Resources.Resources.last_32
        Me.mnBTLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTLast.Name = "mnBTLast"
        Me.mnBTLast.Size = New System.Drawing.Size(36, 36)
        Me.mnBTLast.Text = "Laatste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 23)
        '
        'mnbtDefaultDocument
        '
        Me.mnbtDefaultDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDefaultDocument.Image = My.Resources.Resources.adddocument_32
        Me.mnbtDefaultDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDefaultDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDefaultDocument.Name = "mnbtDefaultDocument"
        Me.mnbtDefaultDocument.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDefaultDocument.Text = "Standaard brieven"
        '
        'mnbtOpendocument
        '
        Me.mnbtOpendocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtOpendocument.Image = My.Resources.Resources.viewdocument_32
        Me.mnbtOpendocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtOpendocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtOpendocument.Name = "mnbtOpendocument"
        Me.mnbtOpendocument.Size = New System.Drawing.Size(36, 36)
        Me.mnbtOpendocument.Text = "documenten openen "
        '
        'mnbtMail
        '
        Me.mnbtMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtMail.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnReceivedMail})
        Me.mnbtMail.Image = My.Resources.Resources.mail_32
        Me.mnbtMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtMail.Name = "mnbtMail"
        Me.mnbtMail.Size = New System.Drawing.Size(48, 36)
        Me.mnbtMail.Text = "Email versturen"
        '
        'mnReceivedMail
        '
        Me.mnReceivedMail.Name = "mnReceivedMail"
        Me.mnReceivedMail.Size = New System.Drawing.Size(191, 22)
        Me.mnReceivedMail.Text = "ontvangen/verzonden"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 23)
        '
        'mnbtCustomer
        '
        Me.mnbtCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem})
        Me.mnbtCustomer.Image = My.Resources.Resources.customer_32
        Me.mnbtCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtCustomer.Name = "mnbtCustomer"
        Me.mnbtCustomer.Size = New System.Drawing.Size(48, 36)
        Me.mnbtCustomer.Text = "Klant (opzoeken/selecteren)"
        '
        'AndereKlantAanDezeReserveringKoppelenToolStripMenuItem
        '
        Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem.Name = "AndereKlantAanDezeReserveringKoppelenToolStripMenuItem"
        Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem.Size = New System.Drawing.Size(303, 22)
        Me.AndereKlantAanDezeReserveringKoppelenToolStripMenuItem.Text = "Andere klant aan deze reservering koppelen"
        '
        'btReadfromCard
        '
        Me.btReadfromCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReadfromCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PartnerInlezenToolStripMenuItem})
        Me.btReadfromCard.Image = My.Resources.Resources.readcard_32
        Me.btReadfromCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReadfromCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReadfromCard.Name = "btReadfromCard"
        Me.btReadfromCard.Size = New System.Drawing.Size(48, 36)
        Me.btReadfromCard.Text = "Uitlezen electronische identiteitskaart"
        '
        'PartnerInlezenToolStripMenuItem
        '
        Me.PartnerInlezenToolStripMenuItem.Name = "PartnerInlezenToolStripMenuItem"
        Me.PartnerInlezenToolStripMenuItem.Size = New System.Drawing.Size(152, 22)
        Me.PartnerInlezenToolStripMenuItem.Text = "Partner inlezen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 23)
        '
        'btPayment
        '
        Me.btPayment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPayment.Image = My.Resources.Resources.euro_32
        Me.btPayment.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPayment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPayment.Name = "btPayment"
        Me.btPayment.Size = New System.Drawing.Size(36, 36)
        Me.btPayment.Text = "Betaling registreren"
        '
        'btPaymentForTo
        '
        Me.btPaymentForTo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPaymentForTo.Image = My.Resources.Resources.euroTO_32
        Me.btPaymentForTo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPaymentForTo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPaymentForTo.Name = "btPaymentForTo"
        Me.btPaymentForTo.Size = New System.Drawing.Size(36, 36)
        Me.btPaymentForTo.Text = "Betaling door touroperator"
        Me.btPaymentForTo.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 23)
        '
        'btAgenda
        '
        Me.btAgenda.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAgenda.Image = My.Resources.Resources.agenda_32
        Me.btAgenda.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAgenda.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAgenda.Name = "btAgenda"
        Me.btAgenda.Size = New System.Drawing.Size(36, 36)
        Me.btAgenda.Text = "Agendapunt toevoegen"
        '
        'btValvaDexAddActivation
        '
        Me.btValvaDexAddActivation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btValvaDexAddActivation.Image = My.Resources.Resources.logo32
        Me.btValvaDexAddActivation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btValvaDexAddActivation.Name = "btValvaDexAddActivation"
        Me.btValvaDexAddActivation.Size = New System.Drawing.Size(36, 36)
        Me.btValvaDexAddActivation.Text = "Toevoegen ValvaDex activatie code"
        '
        'mnbtEnergy
        '
        Me.mnbtEnergy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtEnergy.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AutomatischInlezenToolStripMenuItem})
        Me.mnbtEnergy.Image = My.Resources.Resources.energy_32
        Me.mnbtEnergy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtEnergy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtEnergy.Name = "mnbtEnergy"
        Me.mnbtEnergy.Size = New System.Drawing.Size(48, 36)
        Me.mnbtEnergy.Text = "Energie"
        '
        'AutomatischInlezenToolStripMenuItem
        '
        Me.AutomatischInlezenToolStripMenuItem.Name = "AutomatischInlezenToolStripMenuItem"
        Me.AutomatischInlezenToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AutomatischInlezenToolStripMenuItem.Text = "Automatisch inlezen"
        Me.AutomatischInlezenToolStripMenuItem.ToolTipText = "Meterstand automatisch inlezen en verwerken"
        '
        'btCreateNewVisitor
        '
        Me.btCreateNewVisitor.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCreateNewVisitor.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LijstMetBezoekersToolStripMenuItem})
        Me.btCreateNewVisitor.Image = My.Resources.Resources.addcustomer_32
        Me.btCreateNewVisitor.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCreateNewVisitor.Name = "btCreateNewVisitor"
        Me.btCreateNewVisitor.Size = New System.Drawing.Size(48, 36)
        Me.btCreateNewVisitor.Text = "Bezoeker inboeken"
        Me.btCreateNewVisitor.ToolTipText = "Nieuwe reserering maken voor een bezoeker"
        '
        'LijstMetBezoekersToolStripMenuItem
        '
        Me.LijstMetBezoekersToolStripMenuItem.Image = My.Resources.Resources.list_32
        Me.LijstMetBezoekersToolStripMenuItem.Name = "LijstMetBezoekersToolStripMenuItem"
        Me.LijstMetBezoekersToolStripMenuItem.Size = New System.Drawing.Size(174, 22)
        Me.LijstMetBezoekersToolStripMenuItem.Text = "Lijst met bezoekers"
        '
        'btCompuBonus
        '
        Me.btCompuBonus.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCompuBonus.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KaartAanmakenToolStripMenuItem, Me.KlantUitlezenToolStripMenuItem, Me.ToolStripSeparator7, Me.BlokkeerKaartToolStripMenuItem, Me.DeblokkeerKaartToolStripMenuItem, Me.ToolStripSeparator8, Me.ToevoegenToolStripMenuItem, Me.TerugKopenToolStripMenuItem, Me.ToolStripSeparator9, Me.KaartKoppelenAanDezeKlantToolStripMenuItem, Me.AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem, Me.ToolStripSeparator10, Me.LoskoppelenVanEenKaartToolStripMenuItem, Me.ToolStripSeparator11, Me.LogToolStripMenuItem})
        Me.btCompuBonus.Image = CType(resources.GetObject("btCompuBonus.Image"), System.Drawing.Image)
        Me.btCompuBonus.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCompuBonus.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCompuBonus.Name = "btCompuBonus"
        Me.btCompuBonus.Size = New System.Drawing.Size(31, 17)
        Me.btCompuBonus.Text = "compubonus systeem"
        Me.btCompuBonus.Visible = False
        '
        'KaartAanmakenToolStripMenuItem
        '
        Me.KaartAanmakenToolStripMenuItem.Image = My.Resources.Resources.card_32
        Me.KaartAanmakenToolStripMenuItem.Name = "KaartAanmakenToolStripMenuItem"
        Me.KaartAanmakenToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.KaartAanmakenToolStripMenuItem.Text = "Kaart aanmaken"
        '
        'KlantUitlezenToolStripMenuItem
        '
        Me.KlantUitlezenToolStripMenuItem.Image = My.Resources.Resources.readcard_321
        Me.KlantUitlezenToolStripMenuItem.Name = "KlantUitlezenToolStripMenuItem"
        Me.KlantUitlezenToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.KlantUitlezenToolStripMenuItem.Text = "Klant Uitlezen"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(278, 6)
        '
        'BlokkeerKaartToolStripMenuItem
        '
        Me.BlokkeerKaartToolStripMenuItem.Image = My.Resources.Resources.cancel_card_32
        Me.BlokkeerKaartToolStripMenuItem.Name = "BlokkeerKaartToolStripMenuItem"
        Me.BlokkeerKaartToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.BlokkeerKaartToolStripMenuItem.Text = "Blokkeer kaart"
        '
        'DeblokkeerKaartToolStripMenuItem
        '
        Me.DeblokkeerKaartToolStripMenuItem.Name = "DeblokkeerKaartToolStripMenuItem"
        Me.DeblokkeerKaartToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.DeblokkeerKaartToolStripMenuItem.Text = "Deblokkeer kaart"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(278, 6)
        '
        'ToevoegenToolStripMenuItem
        '
        Me.ToevoegenToolStripMenuItem.Name = "ToevoegenToolStripMenuItem"
        Me.ToevoegenToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.ToevoegenToolStripMenuItem.Text = "Toevoegen"
        '
        'TerugKopenToolStripMenuItem
        '
        Me.TerugKopenToolStripMenuItem.Name = "TerugKopenToolStripMenuItem"
        Me.TerugKopenToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.TerugKopenToolStripMenuItem.Text = "Terug kopen"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(278, 6)
        '
        'KaartKoppelenAanDezeKlantToolStripMenuItem
        '
        Me.KaartKoppelenAanDezeKlantToolStripMenuItem.Name = "KaartKoppelenAanDezeKlantToolStripMenuItem"
        Me.KaartKoppelenAanDezeKlantToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.KaartKoppelenAanDezeKlantToolStripMenuItem.Text = "Kaart koppelen aan deze klant"
        '
        'AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem
        '
        Me.AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem.Name = "AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem"
        Me.AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.AlleKaartenLoskoppelenVanDezeKlantToolStripMenuItem.Text = "Alle kaarten loskoppelen van deze klant"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(278, 6)
        '
        'LoskoppelenVanEenKaartToolStripMenuItem
        '
        Me.LoskoppelenVanEenKaartToolStripMenuItem.Name = "LoskoppelenVanEenKaartToolStripMenuItem"
        Me.LoskoppelenVanEenKaartToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.LoskoppelenVanEenKaartToolStripMenuItem.Text = "Loskoppelen van een kaart"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(278, 6)
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(281, 22)
        Me.LogToolStripMenuItem.Text = "Log"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.renewreservation_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Verlengen"
        Me.ToolStripButton1.ToolTipText = "Reservering verlengen"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(6, 23)
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 23)
        '
        'bt_ok
        '
        Me.bt_ok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bt_ok.Image = My.Resources.Resources.ok_32
        Me.bt_ok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bt_ok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bt_ok.Name = "bt_ok"
        Me.bt_ok.Size = New System.Drawing.Size(36, 36)
        Me.bt_ok.Text = "OK"
        '
        'bt_cancel
        '
        Me.bt_cancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.bt_cancel.Image = My.Resources.Resources.cancel_32
        Me.bt_cancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.bt_cancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.bt_cancel.Name = "bt_cancel"
        Me.bt_cancel.Size = New System.Drawing.Size(36, 36)
        Me.bt_cancel.Text = "ANNULEREN"
        '
        'pnCustomer
        '
        Me.pnCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.pnCustomer.Controls.Add(Me.btNotes)
        Me.pnCustomer.Controls.Add(Me.btAssurance)
        Me.pnCustomer.Controls.Add(Me.btPayState)
        Me.pnCustomer.Controls.Add(Me.btKeys)
        Me.pnCustomer.Controls.Add(Me.btExtraPersons)
        Me.pnCustomer.Controls.Add(Me.btShowInfo)
        Me.pnCustomer.Controls.Add(Me.btECompuBonus)
        Me.pnCustomer.Controls.Add(Me.btEWarranty)
        Me.pnCustomer.Controls.Add(Me.btStatusPayment)
        Me.pnCustomer.Controls.Add(Me.Customer1)
        Me.pnCustomer.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnCustomer.Location = New System.Drawing.Point(0, 39)
        Me.pnCustomer.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.pnCustomer.Name = "pnCustomer"
        Me.pnCustomer.Size = New System.Drawing.Size(422, 604)
        Me.pnCustomer.TabIndex = 19
        '
        'btNotes
        '
        Me.btNotes.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btNotes.Image = My.Resources.Resources.ticket_32
        Me.btNotes.Location = New System.Drawing.Point(371, 539)
        Me.btNotes.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btNotes.Name = "btNotes"
        Me.btNotes.Size = New System.Drawing.Size(41, 46)
        Me.btNotes.TabIndex = 45
        Me.btNotes.UseVisualStyleBackColor = True
        '
        'btAssurance
        '
        Me.btAssurance.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAssurance.Image = My.Resources.Resources.Assurance
        Me.btAssurance.Location = New System.Drawing.Point(325, 539)
        Me.btAssurance.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btAssurance.Name = "btAssurance"
        Me.btAssurance.Size = New System.Drawing.Size(41, 46)
        Me.btAssurance.TabIndex = 44
        Me.btAssurance.UseVisualStyleBackColor = True
        '
        'btPayState
        '
        Me.btPayState.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btPayState.Image = My.Resources.Resources.euro_48
        Me.btPayState.Location = New System.Drawing.Point(280, 539)
        Me.btPayState.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btPayState.Name = "btPayState"
        Me.btPayState.Size = New System.Drawing.Size(41, 46)
        Me.btPayState.TabIndex = 43
        Me.btPayState.UseVisualStyleBackColor = True
        '
        'btKeys
        '
        Me.btKeys.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btKeys.Image = My.Resources.Resources.key_32
        Me.btKeys.Location = New System.Drawing.Point(234, 539)
        Me.btKeys.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btKeys.Name = "btKeys"
        Me.btKeys.Size = New System.Drawing.Size(41, 46)
        Me.btKeys.TabIndex = 42
        Me.btKeys.UseVisualStyleBackColor = True
        '
        'btExtraPersons
        '
        Me.btExtraPersons.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btExtraPersons.Image = My.Resources.Resources.customer_32
        Me.btExtraPersons.Location = New System.Drawing.Point(188, 539)
        Me.btExtraPersons.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btExtraPersons.Name = "btExtraPersons"
        Me.btExtraPersons.Size = New System.Drawing.Size(41, 46)
        Me.btExtraPersons.TabIndex = 41
        Me.btExtraPersons.UseVisualStyleBackColor = True
        '
        'btShowInfo
        '
        Me.btShowInfo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btShowInfo.Image = My.Resources.Resources.information_32
        Me.btShowInfo.Location = New System.Drawing.Point(143, 539)
        Me.btShowInfo.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btShowInfo.Name = "btShowInfo"
        Me.btShowInfo.Size = New System.Drawing.Size(41, 46)
        Me.btShowInfo.TabIndex = 40
        Me.btShowInfo.UseVisualStyleBackColor = True
        '
        'btECompuBonus
        '
        Me.btECompuBonus.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btECompuBonus.Image = My.Resources.Resources.CompuBonus
        Me.btECompuBonus.Location = New System.Drawing.Point(97, 539)
        Me.btECompuBonus.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btECompuBonus.Name = "btECompuBonus"
        Me.btECompuBonus.Size = New System.Drawing.Size(41, 46)
        Me.btECompuBonus.TabIndex = 39
        Me.btECompuBonus.UseVisualStyleBackColor = False
        '
        'btEWarranty
        '
        Me.btEWarranty.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btEWarranty.Image = My.Resources.Resources.guarantee_32
        Me.btEWarranty.Location = New System.Drawing.Point(51, 539)
        Me.btEWarranty.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btEWarranty.Name = "btEWarranty"
        Me.btEWarranty.Size = New System.Drawing.Size(41, 46)
        Me.btEWarranty.TabIndex = 38
        Me.btEWarranty.UseVisualStyleBackColor = False
        '
        'btStatusPayment
        '
        Me.btStatusPayment.BackColor = System.Drawing.Color.Green
        Me.btStatusPayment.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusPayment.Location = New System.Drawing.Point(5, 539)
        Me.btStatusPayment.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btStatusPayment.Name = "btStatusPayment"
        Me.btStatusPayment.Size = New System.Drawing.Size(41, 46)
        Me.btStatusPayment.TabIndex = 37
        Me.btStatusPayment.Text = "(+)"
        Me.btStatusPayment.UseVisualStyleBackColor = False
        '
        'Customer1
        '
        Me.Customer1.AutoSize = True
        Me.Customer1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.Customer1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Customer1.Location = New System.Drawing.Point(0, 0)
        Me.Customer1.Margin = New System.Windows.Forms.Padding(4)
        Me.Customer1.Name = "Customer1"
        Me.Customer1.Padding = New System.Windows.Forms.Padding(3)
        Me.Customer1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Customer1.Size = New System.Drawing.Size(628, 829)
        Me.Customer1.TabIndex = 7
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkLateDeparture)
        Me.Panel1.Controls.Add(Me.Panel4)
        Me.Panel1.Controls.Add(Me.dtTill)
        Me.Panel1.Controls.Add(Me.Label11)
        Me.Panel1.Controls.Add(Me.dtFrom)
        Me.Panel1.Controls.Add(Me.cbReservationStatus_1)
        Me.Panel1.Controls.Add(Me.btCheckMidweekend)
        Me.Panel1.Controls.Add(Me.lstObjects)
        Me.Panel1.Controls.Add(Me.btCalendar)
        Me.Panel1.Controls.Add(Me.chkOBJFixed)
        Me.Panel1.Controls.Add(Me.Label9)
        Me.Panel1.Controls.Add(Me.Label10)
        Me.Panel1.Controls.Add(Me.Label14)
        Me.Panel1.Controls.Add(Me.btAddDays)
        Me.Panel1.Controls.Add(Me.Label29)
        Me.Panel1.Controls.Add(Me.txtnightsdbl)
        Me.Panel1.Controls.Add(Me.Button1)
        Me.Panel1.Controls.Add(Me.Label8)
        Me.Panel1.Controls.Add(Me.cbReservationType)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(422, 39)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(801, 101)
        Me.Panel1.TabIndex = 20
        '
        'chkLateDeparture
        '
        Me.chkLateDeparture.AutoSize = True
        Me.chkLateDeparture.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.chkLateDeparture.Location = New System.Drawing.Point(311, 52)
        Me.chkLateDeparture.Name = "chkLateDeparture"
        Me.chkLateDeparture.Size = New System.Drawing.Size(83, 17)
        Me.chkLateDeparture.TabIndex = 84
        Me.chkLateDeparture.Text = "Laat vertrek"
        Me.chkLateDeparture.UseVisualStyleBackColor = False
        Me.chkLateDeparture.Visible = False
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.SystemColors.GradientActiveCaption
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel4.Location = New System.Drawing.Point(0, 0)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(37, 101)
        Me.Panel4.TabIndex = 78
        '
        'dtTill
        '
        Me.dtTill.AllowSpinLoop = False
        CType(Me.dtTill, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.dtTill, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.dtTill, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtTill.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtTill.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtTill.Calendar.ShowClearButton = False
        Me.dtTill.Calendar.ShowToday = True
        Me.dtTill.Calendar.ShowWeekNumbers = True
        Me.dtTill.Calendar.TodayText = "&Vandaag"
        Me.dtTill.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.dtTill.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.dtTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTill.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.dtTill.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtTill.Location = New System.Drawing.Point(81, 49)
        Me.dtTill.Name = "dtTill"
        Me.dtTill.Size = New System.Drawing.Size(222, 20)
        Me.dtTill.TabIndex = 74
        CType(Me.dtTill, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.dtTill, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'dtFrom
        '
        Me.dtFrom.AllowSpinLoop = False
        CType(Me.dtFrom, C1.Win.C1Input.C1TextBox).BackColor = System.Drawing.Color.White
        CType(Me.dtFrom, C1.Win.C1Input.C1TextBox).BorderColor = System.Drawing.SystemColors.WindowFrame
        CType(Me.dtFrom, C1.Win.C1Input.C1TextBox).BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtFrom.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtFrom.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtFrom.Calendar.ShowClearButton = False
        Me.dtFrom.Calendar.ShowToday = True
        Me.dtFrom.Calendar.ShowWeekNumbers = True
        Me.dtFrom.Calendar.TodayText = "&Vandaag"
        Me.dtFrom.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.System
        Me.dtFrom.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.dtFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFrom.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.dtFrom.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtFrom.Location = New System.Drawing.Point(81, 12)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(222, 20)
        Me.dtFrom.TabIndex = 73
        CType(Me.dtFrom, C1.Win.C1Input.C1TextBox).Tag = Nothing
        CType(Me.dtFrom, C1.Win.C1Input.C1TextBox).VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cbReservationStatus_1
        '
        Me.cbReservationStatus_1.Location = New System.Drawing.Point(534, 33)
        Me.cbReservationStatus_1.Margin = New System.Windows.Forms.Padding(4)
        Me.cbReservationStatus_1.Name = "cbReservationStatus_1"
        Me.cbReservationStatus_1.SelectedIndex = -1
        Me.cbReservationStatus_1.selectedItem = Nothing
        Me.cbReservationStatus_1.Size = New System.Drawing.Size(161, 23)
        Me.cbReservationStatus_1.TabIndex = 77
        '
        'btCalendar
        '
        Me.btCalendar.Image = My.Resources.Resources.kalender_32
        Me.btCalendar.Location = New System.Drawing.Point(359, 12)
        Me.btCalendar.Name = "btCalendar"
        Me.btCalendar.Size = New System.Drawing.Size(52, 37)
        Me.btCalendar.TabIndex = 65
        Me.btCalendar.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(43, 50)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(23, 13)
        Me.Label9.TabIndex = 69
        Me.Label9.Text = "Tot"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(43, 15)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(26, 13)
        Me.Label10.TabIndex = 68
        Me.Label10.Text = "Van"
        '
        'btAddDays
        '
        Me.btAddDays.Location = New System.Drawing.Point(199, 76)
        Me.btAddDays.Name = "btAddDays"
        Me.btAddDays.Size = New System.Drawing.Size(49, 19)
        Me.btAddDays.TabIndex = 67
        Me.btAddDays.Text = "+364"
        Me.btAddDays.UseVisualStyleBackColor = True
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(239, Byte), Integer), CType(CType(246, Byte), Integer), CType(CType(253, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(309, 13)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(48, 13)
        Me.Label29.TabIndex = 70
        Me.Label29.Text = "Nachten"
        '
        'txtnightsdbl
        '
        Me.txtnightsdbl.BackColor = System.Drawing.Color.White
        Me.txtnightsdbl.Location = New System.Drawing.Point(311, 29)
        Me.txtnightsdbl.Name = "txtnightsdbl"
        Me.txtnightsdbl.ReadOnly = True
        Me.txtnightsdbl.Size = New System.Drawing.Size(46, 20)
        Me.txtnightsdbl.TabIndex = 71
        Me.txtnightsdbl.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(143, 76)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(49, 19)
        Me.Button1.TabIndex = 66
        Me.Button1.Text = "+ ?"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbReservationType
        '
        Me.cbReservationType.Location = New System.Drawing.Point(533, 6)
        Me.cbReservationType.Margin = New System.Windows.Forms.Padding(4)
        Me.cbReservationType.Name = "cbReservationType"
        Me.cbReservationType.SelectedIndex = -1
        Me.cbReservationType.selectedItem = Nothing
        Me.cbReservationType.Size = New System.Drawing.Size(162, 23)
        Me.cbReservationType.TabIndex = 76
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.C1DockingTab1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(422, 140)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(801, 503)
        Me.Panel2.TabIndex = 21
        '
        'frmReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1223, 643)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnCustomer)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MinimumSize = New System.Drawing.Size(1239, 682)
        Me.Name = "frmReservation"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservering"
        CType(Me.C1DockingTab2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab2.ResumeLayout(False)
        Me.tbRemark.ResumeLayout(False)
        Me.tbRemark.PerformLayout()
        Me.tbExtra1.ResumeLayout(False)
        Me.tbExtra1.PerformLayout()
        Me.tbExtra2.ResumeLayout(False)
        Me.tbExtra2.PerformLayout()
        Me.tbcustomerCriteria.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.tabreservation.ResumeLayout(False)
        Me.tabreservation.PerformLayout()
        Me.tsObject.ResumeLayout(False)
        Me.tsObject.PerformLayout()
        Me.grficheLuxemburg.ResumeLayout(False)
        Me.grficheLuxemburg.PerformLayout()
        Me.pnVisitor.ResumeLayout(False)
        Me.pnVisitor.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.dtControle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupAdult, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupChild1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupChild2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupAnimal, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnTO.ResumeLayout(False)
        Me.pnTO.PerformLayout()
        Me.tbCalc.ResumeLayout(False)
        Me.tbCalc.PerformLayout()
        Me.groupbox1.ResumeLayout(False)
        Me.groupbox1.PerformLayout()
        CType(Me.nmPay2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPay1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtLastCalculation, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbExtra.ResumeLayout(False)
        Me.tbExtra.PerformLayout()
        CType(Me.vsInvoiceDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsOverview, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsInvoices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbRent.ResumeLayout(False)
        Me.tbRent.PerformLayout()
        Me.tsRenting.ResumeLayout(False)
        Me.tsRenting.PerformLayout()
        CType(Me.vsRent, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnCustomer.ResumeLayout(False)
        Me.pnCustomer.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.dtTill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
