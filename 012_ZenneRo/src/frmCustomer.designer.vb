Imports C1.Win.C1Command
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Input
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Sizer

Partial Class frmCustomer
    Inherits System.Windows.Forms.Form

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomer))
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.C1TAB1 = New C1.Win.C1Command.C1DockingTab()
        Me.tblinks = New C1.Win.C1Command.C1DockingTabPage()
        Me.grCreditCard = New System.Windows.Forms.GroupBox()
        Me.txtccValidTill = New System.Windows.Forms.TextBox()
        Me.txtccSecurity = New System.Windows.Forms.TextBox()
        Me.txtccNumber = New System.Windows.Forms.TextBox()
        Me.txtccNameOnCard = New System.Windows.Forms.TextBox()
        Me.txtCreditCard = New System.Windows.Forms.TextBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.btListMeldingen = New System.Windows.Forms.Button()
        Me.btAddMessage = New System.Windows.Forms.Button()
        Me.btOverviewworksheet = New System.Windows.Forms.Button()
        Me.btTotalGroup = New System.Windows.Forms.Button()
        Me.btTotalAccount = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btListInvoices = New System.Windows.Forms.Button()
        Me.btListPayments = New System.Windows.Forms.Button()
        Me.btWorkSheet = New System.Windows.Forms.Button()
        Me.btNotes = New System.Windows.Forms.Button()
        Me.bthistory = New System.Windows.Forms.Button()
        Me.btReservation = New System.Windows.Forms.Button()
        Me.btAssurance = New System.Windows.Forms.Button()
        Me.btWarranty = New System.Windows.Forms.Button()
        Me.btPayState = New System.Windows.Forms.Button()
        Me.btKeys = New System.Windows.Forms.Button()
        Me.btExtraPersons = New System.Windows.Forms.Button()
        Me.tbExtra = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtinvoicemail = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cbInvoicecontact = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.chkcontractant = New System.Windows.Forms.CheckBox()
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtNationNumber = New System.Windows.Forms.TextBox()
        Me.txtExtra2 = New System.Windows.Forms.TextBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtExtra1 = New System.Windows.Forms.TextBox()
        Me.chkWarning = New System.Windows.Forms.CheckBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.txtStatus = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.txttva = New System.Windows.Forms.TextBox()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtprof = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.tbExtra2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.picSMS = New System.Windows.Forms.PictureBox()
        Me.txtdamagevalue = New System.Windows.Forms.TextBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtfax1 = New System.Windows.Forms.TextBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.txtURL = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtSector = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btSelectColor = New System.Windows.Forms.Button()
        Me.pnColor = New System.Windows.Forms.Panel()
        Me.txthourPrice = New C1.Win.C1Input.C1NumericEdit()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAccount4 = New System.Windows.Forms.TextBox()
        Me.txtAccount3 = New System.Windows.Forms.TextBox()
        Me.txtAccount2 = New System.Windows.Forms.TextBox()
        Me.txtAccount1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.txtPhone2 = New System.Windows.Forms.TextBox()
        Me.txtfax2 = New System.Windows.Forms.TextBox()
        Me.txtMobile2 = New System.Windows.Forms.TextBox()
        Me.txtemail3 = New System.Windows.Forms.TextBox()
        Me.txtemail2 = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.tbcontacts = New C1.Win.C1Command.C1DockingTabPage()
        Me.lstcontacts = New System.Windows.Forms.ListBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btAddContact = New System.Windows.Forms.ToolStripButton()
        Me.btRemovecontact = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOpenContact = New System.Windows.Forms.ToolStripButton()
        Me.tbPictures = New C1.Win.C1Command.C1DockingTabPage()
        Me.pnPicture = New System.Windows.Forms.Panel()
        Me.CurrentPicture = New System.Windows.Forms.PictureBox()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.btPictureNew = New System.Windows.Forms.ToolStripButton()
        Me.btPictureDelete = New System.Windows.Forms.ToolStripButton()
        Me.btPictureWebCam = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPictureRefresh = New System.Windows.Forms.ToolStripButton()
        Me.pnPictures = New System.Windows.Forms.Panel()
        Me.tbPDF = New C1.Win.C1Command.C1DockingTabPage()
        Me.chkChangeDescription = New System.Windows.Forms.CheckBox()
        Me.vsPDF = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.btAddPDF = New System.Windows.Forms.ToolStripButton()
        Me.btDetelePDF = New System.Windows.Forms.ToolStripButton()
        Me.btShowPDF = New System.Windows.Forms.ToolStripButton()
        Me.Mails = New C1.Win.C1Command.C1DockingTabPage()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TextBox23 = New System.Windows.Forms.TextBox()
        Me.CheckBox1 = New System.Windows.Forms.CheckBox()
        Me.ListBox1 = New System.Windows.Forms.ListBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.CheckBox2 = New System.Windows.Forms.CheckBox()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnBTNew = New System.Windows.Forms.ToolStripButton()
        Me.btReadFromCard = New System.Windows.Forms.ToolStripSplitButton()
        Me.PartnerGegevensInlezenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnBtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnBTDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnBTPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBtFirst = New System.Windows.Forms.ToolStripButton()
        Me.mnBTPrevious = New System.Windows.Forms.ToolStripButton()
        Me.mnBTNext = New System.Windows.Forms.ToolStripButton()
        Me.mnBtLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBtFind = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPayment = New System.Windows.Forms.ToolStripButton()
        Me.btNewReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btSendMail = New System.Windows.Forms.ToolStripButton()
        Me.btNewDocument = New System.Windows.Forms.ToolStripButton()
        Me.btViewdocument = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAgenda = New System.Windows.Forms.ToolStripButton()
        Me.btCustomerDetection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btValvaDexAdd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btmnOK = New System.Windows.Forms.ToolStripButton()
        Me.btmnCancel = New System.Windows.Forms.ToolStripButton()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtcarid3 = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Customer1 = New ZenneRo.Customer()
        Me.Mails1 = New ZenneRo.Mails()
        Me.Panel3.SuspendLayout()
        CType(Me.C1TAB1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1TAB1.SuspendLayout()
        Me.tblinks.SuspendLayout()
        Me.grCreditCard.SuspendLayout()
        Me.tbExtra.SuspendLayout()
        Me.tbExtra2.SuspendLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txthourPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbcontacts.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.tbPictures.SuspendLayout()
        Me.pnPicture.SuspendLayout()
        CType(Me.CurrentPicture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.tbPDF.SuspendLayout()
        CType(Me.vsPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.Mails.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.SystemColors.Control
        Me.Panel3.Controls.Add(Me.Customer1)
        Me.Panel3.Controls.Add(Me.C1TAB1)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(984, 572)
        Me.Panel3.TabIndex = 17
        '
        'C1TAB1
        '
        Me.C1TAB1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.C1TAB1.AutoHiding = True
        Me.C1TAB1.CanAutoHide = True
        Me.C1TAB1.Controls.Add(Me.tblinks)
        Me.C1TAB1.Controls.Add(Me.tbExtra)
        Me.C1TAB1.Controls.Add(Me.tbExtra2)
        Me.C1TAB1.Controls.Add(Me.tbcontacts)
        Me.C1TAB1.Controls.Add(Me.tbPictures)
        Me.C1TAB1.Controls.Add(Me.tbPDF)
        Me.C1TAB1.Controls.Add(Me.Mails)
        Me.C1TAB1.Location = New System.Drawing.Point(438, 0)
        Me.C1TAB1.Name = "C1TAB1"
        Me.C1TAB1.SelectedTabBold = True
        Me.C1TAB1.Size = New System.Drawing.Size(546, 572)
        Me.C1TAB1.TabAreaBorder = True
        Me.C1TAB1.TabIndex = 24
        Me.C1TAB1.TabSizeMode = CType(1, C1.Win.C1Command.TabSizeModeEnum)
        Me.C1TAB1.TabsSpacing = -1
        Me.C1TAB1.TabStyle = CType(6, C1.Win.C1Command.TabStyleEnum)
        Me.C1TAB1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1TAB1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'tblinks
        '
        Me.tblinks.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.tblinks.Controls.Add(Me.grCreditCard)
        Me.tblinks.Controls.Add(Me.btListMeldingen)
        Me.tblinks.Controls.Add(Me.btAddMessage)
        Me.tblinks.Controls.Add(Me.btOverviewworksheet)
        Me.tblinks.Controls.Add(Me.btTotalGroup)
        Me.tblinks.Controls.Add(Me.btTotalAccount)
        Me.tblinks.Controls.Add(Me.Button1)
        Me.tblinks.Controls.Add(Me.btListInvoices)
        Me.tblinks.Controls.Add(Me.btListPayments)
        Me.tblinks.Controls.Add(Me.btWorkSheet)
        Me.tblinks.Controls.Add(Me.btNotes)
        Me.tblinks.Controls.Add(Me.bthistory)
        Me.tblinks.Controls.Add(Me.btReservation)
        Me.tblinks.Controls.Add(Me.btAssurance)
        Me.tblinks.Controls.Add(Me.btWarranty)
        Me.tblinks.Controls.Add(Me.btPayState)
        Me.tblinks.Controls.Add(Me.btKeys)
        Me.tblinks.Controls.Add(Me.btExtraPersons)
        Me.tblinks.Location = New System.Drawing.Point(1, 24)
        Me.tblinks.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tblinks.Name = "tblinks"
        Me.tblinks.Size = New System.Drawing.Size(544, 547)
        Me.tblinks.TabIndex = 0
        Me.tblinks.Text = "&Links"
        '
        'grCreditCard
        '
        Me.grCreditCard.Controls.Add(Me.txtccValidTill)
        Me.grCreditCard.Controls.Add(Me.txtccSecurity)
        Me.grCreditCard.Controls.Add(Me.txtccNumber)
        Me.grCreditCard.Controls.Add(Me.txtccNameOnCard)
        Me.grCreditCard.Controls.Add(Me.txtCreditCard)
        Me.grCreditCard.Controls.Add(Me.Label18)
        Me.grCreditCard.Controls.Add(Me.Label15)
        Me.grCreditCard.Controls.Add(Me.Label13)
        Me.grCreditCard.Controls.Add(Me.Label11)
        Me.grCreditCard.Controls.Add(Me.Label10)
        Me.grCreditCard.Location = New System.Drawing.Point(142, 208)
        Me.grCreditCard.Name = "grCreditCard"
        Me.grCreditCard.Size = New System.Drawing.Size(326, 166)
        Me.grCreditCard.TabIndex = 30
        Me.grCreditCard.TabStop = False
        Me.grCreditCard.Text = "Creditcard"
        '
        'txtccValidTill
        '
        Me.txtccValidTill.Location = New System.Drawing.Point(102, 138)
        Me.txtccValidTill.MaxLength = 10
        Me.txtccValidTill.Name = "txtccValidTill"
        Me.txtccValidTill.Size = New System.Drawing.Size(130, 20)
        Me.txtccValidTill.TabIndex = 9
        '
        'txtccSecurity
        '
        Me.txtccSecurity.Location = New System.Drawing.Point(102, 111)
        Me.txtccSecurity.MaxLength = 3
        Me.txtccSecurity.Name = "txtccSecurity"
        Me.txtccSecurity.Size = New System.Drawing.Size(48, 20)
        Me.txtccSecurity.TabIndex = 8
        '
        'txtccNumber
        '
        Me.txtccNumber.Location = New System.Drawing.Point(102, 85)
        Me.txtccNumber.MaxLength = 32
        Me.txtccNumber.Name = "txtccNumber"
        Me.txtccNumber.Size = New System.Drawing.Size(175, 20)
        Me.txtccNumber.TabIndex = 7
        '
        'txtccNameOnCard
        '
        Me.txtccNameOnCard.Location = New System.Drawing.Point(102, 53)
        Me.txtccNameOnCard.MaxLength = 32
        Me.txtccNameOnCard.Name = "txtccNameOnCard"
        Me.txtccNameOnCard.Size = New System.Drawing.Size(218, 20)
        Me.txtccNameOnCard.TabIndex = 6
        '
        'txtCreditCard
        '
        Me.txtCreditCard.Location = New System.Drawing.Point(102, 22)
        Me.txtCreditCard.MaxLength = 32
        Me.txtCreditCard.Name = "txtCreditCard"
        Me.txtCreditCard.Size = New System.Drawing.Size(187, 20)
        Me.txtCreditCard.TabIndex = 5
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 141)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(52, 13)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Geldig tot"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(9, 114)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(72, 13)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Security code"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(12, 86)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(69, 13)
        Me.Label13.TabIndex = 2
        Me.Label13.Text = "Kaartnummer"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(9, 52)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(92, 13)
        Me.Label11.TabIndex = 1
        Me.Label11.Text = "Naam op de kaart"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(9, 25)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(61, 13)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Credit kaart"
        '
        'btListMeldingen
        '
        Me.btListMeldingen.Image = My.Resources.Resources.message
        Me.btListMeldingen.Location = New System.Drawing.Point(140, 466)
        Me.btListMeldingen.Name = "btListMeldingen"
        Me.btListMeldingen.Size = New System.Drawing.Size(111, 37)
        Me.btListMeldingen.TabIndex = 29
        Me.btListMeldingen.Text = "Overzicht meldingen"
        Me.btListMeldingen.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btListMeldingen.UseVisualStyleBackColor = True
        '
        'btAddMessage
        '
        Me.btAddMessage.Image = My.Resources.Resources.message
        Me.btAddMessage.Location = New System.Drawing.Point(16, 466)
        Me.btAddMessage.Name = "btAddMessage"
        Me.btAddMessage.Size = New System.Drawing.Size(118, 37)
        Me.btAddMessage.TabIndex = 28
        Me.btAddMessage.Text = "Melding toevoegen"
        Me.btAddMessage.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btAddMessage.UseVisualStyleBackColor = True
        '
        'btOverviewworksheet
        '
        Me.btOverviewworksheet.Image = My.Resources.Resources.worksheet
        Me.btOverviewworksheet.Location = New System.Drawing.Point(140, 423)
        Me.btOverviewworksheet.Name = "btOverviewworksheet"
        Me.btOverviewworksheet.Size = New System.Drawing.Size(111, 37)
        Me.btOverviewworksheet.TabIndex = 27
        Me.btOverviewworksheet.Text = "Overzicht rapporten"
        Me.btOverviewworksheet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btOverviewworksheet.UseVisualStyleBackColor = True
        '
        'btTotalGroup
        '
        Me.btTotalGroup.Location = New System.Drawing.Point(387, 165)
        Me.btTotalGroup.Name = "btTotalGroup"
        Me.btTotalGroup.Size = New System.Drawing.Size(106, 37)
        Me.btTotalGroup.TabIndex = 26
        Me.btTotalGroup.Text = "Totaal per groep"
        Me.btTotalGroup.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btTotalGroup.UseVisualStyleBackColor = True
        '
        'btTotalAccount
        '
        Me.btTotalAccount.Location = New System.Drawing.Point(265, 165)
        Me.btTotalAccount.Name = "btTotalAccount"
        Me.btTotalAccount.Size = New System.Drawing.Size(106, 37)
        Me.btTotalAccount.TabIndex = 25
        Me.btTotalAccount.Text = "Totaal per rekening"
        Me.btTotalAccount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btTotalAccount.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(387, 121)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(106, 37)
        Me.Button1.TabIndex = 24
        Me.Button1.Text = "Lijst facturen (gedetailleerd)"
        Me.Button1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btListInvoices
        '
        Me.btListInvoices.Location = New System.Drawing.Point(265, 121)
        Me.btListInvoices.Name = "btListInvoices"
        Me.btListInvoices.Size = New System.Drawing.Size(106, 37)
        Me.btListInvoices.TabIndex = 23
        Me.btListInvoices.Text = "Lijst facturen"
        Me.btListInvoices.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btListInvoices.UseVisualStyleBackColor = True
        '
        'btListPayments
        '
        Me.btListPayments.Image = My.Resources.Resources.euro_32
        Me.btListPayments.Location = New System.Drawing.Point(140, 121)
        Me.btListPayments.Name = "btListPayments"
        Me.btListPayments.Size = New System.Drawing.Size(119, 37)
        Me.btListPayments.TabIndex = 22
        Me.btListPayments.Text = "Lijst betalingen"
        Me.btListPayments.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btListPayments.UseVisualStyleBackColor = True
        '
        'btWorkSheet
        '
        Me.btWorkSheet.Image = My.Resources.Resources.worksheet
        Me.btWorkSheet.Location = New System.Drawing.Point(16, 423)
        Me.btWorkSheet.Name = "btWorkSheet"
        Me.btWorkSheet.Size = New System.Drawing.Size(118, 37)
        Me.btWorkSheet.TabIndex = 21
        Me.btWorkSheet.Text = "Rapporten"
        Me.btWorkSheet.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btWorkSheet.UseVisualStyleBackColor = True
        '
        'btNotes
        '
        Me.btNotes.Image = CType(resources.GetObject("btNotes.Image"), System.Drawing.Image)
        Me.btNotes.Location = New System.Drawing.Point(16, 337)
        Me.btNotes.Name = "btNotes"
        Me.btNotes.Size = New System.Drawing.Size(120, 37)
        Me.btNotes.TabIndex = 19
        Me.btNotes.Text = "Klanten nota's"
        Me.btNotes.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btNotes.UseVisualStyleBackColor = True
        '
        'bthistory
        '
        Me.bthistory.Image = My.Resources.Resources.Historiek
        Me.bthistory.Location = New System.Drawing.Point(16, 294)
        Me.bthistory.Name = "bthistory"
        Me.bthistory.Size = New System.Drawing.Size(120, 37)
        Me.bthistory.TabIndex = 18
        Me.bthistory.Text = "Historiek"
        Me.bthistory.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bthistory.UseVisualStyleBackColor = True
        '
        'btReservation
        '
        Me.btReservation.Image = My.Resources.Resources.reservation_32
        Me.btReservation.Location = New System.Drawing.Point(16, 251)
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(120, 37)
        Me.btReservation.TabIndex = 17
        Me.btReservation.Text = "Reserveringen"
        Me.btReservation.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btReservation.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btReservation.UseVisualStyleBackColor = True
        '
        'btAssurance
        '
        Me.btAssurance.Image = CType(resources.GetObject("btAssurance.Image"), System.Drawing.Image)
        Me.btAssurance.Location = New System.Drawing.Point(16, 165)
        Me.btAssurance.Name = "btAssurance"
        Me.btAssurance.Size = New System.Drawing.Size(120, 37)
        Me.btAssurance.TabIndex = 16
        Me.btAssurance.Text = "Verzekering"
        Me.btAssurance.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btAssurance.UseVisualStyleBackColor = True
        '
        'btWarranty
        '
        Me.btWarranty.Image = My.Resources.Resources.guarantee_32
        Me.btWarranty.Location = New System.Drawing.Point(15, 208)
        Me.btWarranty.Name = "btWarranty"
        Me.btWarranty.Size = New System.Drawing.Size(121, 37)
        Me.btWarranty.TabIndex = 15
        Me.btWarranty.Text = "Waarborgen"
        Me.btWarranty.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btWarranty.UseVisualStyleBackColor = True
        '
        'btPayState
        '
        Me.btPayState.Image = My.Resources.Resources.euro_32
        Me.btPayState.Location = New System.Drawing.Point(16, 121)
        Me.btPayState.Name = "btPayState"
        Me.btPayState.Size = New System.Drawing.Size(120, 37)
        Me.btPayState.TabIndex = 14
        Me.btPayState.Text = "Betalingsstatus"
        Me.btPayState.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btPayState.UseVisualStyleBackColor = True
        '
        'btKeys
        '
        Me.btKeys.Image = My.Resources.Resources.key_32
        Me.btKeys.Location = New System.Drawing.Point(16, 73)
        Me.btKeys.Name = "btKeys"
        Me.btKeys.Size = New System.Drawing.Size(120, 37)
        Me.btKeys.TabIndex = 13
        Me.btKeys.Text = "Sleutels" & vbCrLf & "Kaarten" & vbCrLf
        Me.btKeys.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btKeys.UseVisualStyleBackColor = True
        '
        'btExtraPersons
        '
        Me.btExtraPersons.Image = My.Resources.Resources.customer_32
        Me.btExtraPersons.Location = New System.Drawing.Point(16, 22)
        Me.btExtraPersons.Name = "btExtraPersons"
        Me.btExtraPersons.Size = New System.Drawing.Size(120, 37)
        Me.btExtraPersons.TabIndex = 12
        Me.btExtraPersons.Text = "Extra peronen"
        Me.btExtraPersons.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btExtraPersons.UseVisualStyleBackColor = True
        '
        'tbExtra
        '
        Me.tbExtra.Controls.Add(Me.txtinvoicemail)
        Me.tbExtra.Controls.Add(Me.Label19)
        Me.tbExtra.Controls.Add(Me.cbInvoicecontact)
        Me.tbExtra.Controls.Add(Me.Label9)
        Me.tbExtra.Controls.Add(Me.chkcontractant)
        Me.tbExtra.Controls.Add(Me.lstCriteria)
        Me.tbExtra.Controls.Add(Me.Label31)
        Me.tbExtra.Controls.Add(Me.txtNationNumber)
        Me.tbExtra.Controls.Add(Me.txtExtra2)
        Me.tbExtra.Controls.Add(Me.Label28)
        Me.tbExtra.Controls.Add(Me.Label24)
        Me.tbExtra.Controls.Add(Me.txtExtra1)
        Me.tbExtra.Controls.Add(Me.chkWarning)
        Me.tbExtra.Controls.Add(Me.Label23)
        Me.tbExtra.Controls.Add(Me.txtStatus)
        Me.tbExtra.Controls.Add(Me.Label14)
        Me.tbExtra.Controls.Add(Me.txttva)
        Me.tbExtra.Controls.Add(Me.Label16)
        Me.tbExtra.Controls.Add(Me.txtprof)
        Me.tbExtra.Controls.Add(Me.Label17)
        Me.tbExtra.Location = New System.Drawing.Point(1, 24)
        Me.tbExtra.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbExtra.Name = "tbExtra"
        Me.tbExtra.Size = New System.Drawing.Size(544, 547)
        Me.tbExtra.TabIndex = 1
        Me.tbExtra.Text = "Extra &1"
        '
        'txtinvoicemail
        '
        Me.txtinvoicemail.Location = New System.Drawing.Point(305, 157)
        Me.txtinvoicemail.MaxLength = 128
        Me.txtinvoicemail.Name = "txtinvoicemail"
        Me.txtinvoicemail.Size = New System.Drawing.Size(224, 20)
        Me.txtinvoicemail.TabIndex = 56
        Me.C1SuperTooltip1.SetToolTip(Me.txtinvoicemail, resources.GetString("txtinvoicemail.ToolTip"))
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label19.Location = New System.Drawing.Point(302, 140)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(124, 13)
        Me.Label19.TabIndex = 55
        Me.Label19.Text = "Email adres voor factuur "
        '
        'cbInvoicecontact
        '
        Me.cbInvoicecontact.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInvoicecontact.FormattingEnabled = True
        Me.cbInvoicecontact.Items.AddRange(New Object() {"Hoofdpersoon", "Partner"})
        Me.cbInvoicecontact.Location = New System.Drawing.Point(128, 140)
        Me.cbInvoicecontact.Name = "cbInvoicecontact"
        Me.cbInvoicecontact.Size = New System.Drawing.Size(145, 21)
        Me.cbInvoicecontact.TabIndex = 54
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label9.Location = New System.Drawing.Point(5, 143)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(117, 13)
        Me.Label9.TabIndex = 53
        Me.Label9.Text = "Persoon voor facturatie"
        '
        'chkcontractant
        '
        Me.chkcontractant.AutoSize = True
        Me.chkcontractant.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.chkcontractant.Location = New System.Drawing.Point(247, 110)
        Me.chkcontractant.Name = "chkcontractant"
        Me.chkcontractant.Size = New System.Drawing.Size(110, 17)
        Me.chkcontractant.TabIndex = 52
        Me.chkcontractant.Text = "Mede contractant"
        Me.chkcontractant.UseVisualStyleBackColor = False
        '
        'lstCriteria
        '
        Me.lstCriteria.CheckOnClick = True
        Me.lstCriteria.FormattingEnabled = True
        Me.lstCriteria.Location = New System.Drawing.Point(8, 195)
        Me.lstCriteria.MultiColumn = True
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.Size = New System.Drawing.Size(520, 79)
        Me.lstCriteria.TabIndex = 51
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label31.Location = New System.Drawing.Point(3, 23)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(92, 13)
        Me.Label31.TabIndex = 46
        Me.Label31.Text = "Nationaal nummer"
        '
        'txtNationNumber
        '
        Me.txtNationNumber.AcceptsReturn = True
        Me.txtNationNumber.Location = New System.Drawing.Point(101, 18)
        Me.txtNationNumber.Name = "txtNationNumber"
        Me.txtNationNumber.Size = New System.Drawing.Size(154, 20)
        Me.txtNationNumber.TabIndex = 45
        '
        'txtExtra2
        '
        Me.txtExtra2.AcceptsReturn = True
        Me.txtExtra2.Location = New System.Drawing.Point(12, 449)
        Me.txtExtra2.MaxLength = 254
        Me.txtExtra2.Multiline = True
        Me.txtExtra2.Name = "txtExtra2"
        Me.txtExtra2.Size = New System.Drawing.Size(519, 87)
        Me.txtExtra2.TabIndex = 10
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label28.Location = New System.Drawing.Point(9, 433)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(40, 13)
        Me.Label28.TabIndex = 9
        Me.Label28.Text = "Extra 2"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label24.Location = New System.Drawing.Point(9, 327)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(40, 13)
        Me.Label24.TabIndex = 8
        Me.Label24.Text = "Extra 1"
        '
        'txtExtra1
        '
        Me.txtExtra1.AcceptsReturn = True
        Me.txtExtra1.Location = New System.Drawing.Point(10, 343)
        Me.txtExtra1.MaxLength = 254
        Me.txtExtra1.Multiline = True
        Me.txtExtra1.Name = "txtExtra1"
        Me.txtExtra1.Size = New System.Drawing.Size(519, 87)
        Me.txtExtra1.TabIndex = 7
        '
        'chkWarning
        '
        Me.chkWarning.AutoSize = True
        Me.chkWarning.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.chkWarning.Location = New System.Drawing.Point(12, 307)
        Me.chkWarning.Name = "chkWarning"
        Me.chkWarning.Size = New System.Drawing.Size(173, 17)
        Me.chkWarning.TabIndex = 6
        Me.chkWarning.Text = "Waarschuwing voor deze klant"
        Me.chkWarning.UseVisualStyleBackColor = False
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label23.Location = New System.Drawing.Point(5, 179)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(65, 13)
        Me.Label23.TabIndex = 4
        Me.Label23.Text = "Klant criteria"
        '
        'txtStatus
        '
        Me.txtStatus.Location = New System.Drawing.Point(101, 49)
        Me.txtStatus.MaxLength = 32
        Me.txtStatus.Name = "txtStatus"
        Me.txtStatus.Size = New System.Drawing.Size(318, 20)
        Me.txtStatus.TabIndex = 39
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label14.Location = New System.Drawing.Point(5, 52)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(63, 13)
        Me.Label14.TabIndex = 17
        Me.Label14.Text = "Burg. Stand"
        '
        'txttva
        '
        Me.txttva.Location = New System.Drawing.Point(101, 109)
        Me.txttva.MaxLength = 32
        Me.txttva.Name = "txttva"
        Me.txttva.Size = New System.Drawing.Size(136, 20)
        Me.txttva.TabIndex = 41
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label16.Location = New System.Drawing.Point(5, 81)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(41, 13)
        Me.Label16.TabIndex = 18
        Me.Label16.Text = "Beroep"
        '
        'txtprof
        '
        Me.txtprof.Location = New System.Drawing.Point(101, 78)
        Me.txtprof.MaxLength = 64
        Me.txtprof.Name = "txtprof"
        Me.txtprof.Size = New System.Drawing.Size(318, 20)
        Me.txtprof.TabIndex = 40
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label17.Location = New System.Drawing.Point(7, 112)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(44, 13)
        Me.Label17.TabIndex = 19
        Me.Label17.Text = "BTW nr"
        '
        'tbExtra2
        '
        Me.tbExtra2.Controls.Add(Me.Label22)
        Me.tbExtra2.Controls.Add(Me.txtcarid3)
        Me.tbExtra2.Controls.Add(Me.picSMS)
        Me.tbExtra2.Controls.Add(Me.txtdamagevalue)
        Me.tbExtra2.Controls.Add(Me.Label21)
        Me.tbExtra2.Controls.Add(Me.txtfax1)
        Me.tbExtra2.Controls.Add(Me.Button2)
        Me.tbExtra2.Controls.Add(Me.txtURL)
        Me.tbExtra2.Controls.Add(Me.Label8)
        Me.tbExtra2.Controls.Add(Me.txtSector)
        Me.tbExtra2.Controls.Add(Me.Label7)
        Me.tbExtra2.Controls.Add(Me.btSelectColor)
        Me.tbExtra2.Controls.Add(Me.pnColor)
        Me.tbExtra2.Controls.Add(Me.txthourPrice)
        Me.tbExtra2.Controls.Add(Me.Label6)
        Me.tbExtra2.Controls.Add(Me.Label5)
        Me.tbExtra2.Controls.Add(Me.Label4)
        Me.tbExtra2.Controls.Add(Me.Label3)
        Me.tbExtra2.Controls.Add(Me.Label2)
        Me.tbExtra2.Controls.Add(Me.txtAccount4)
        Me.tbExtra2.Controls.Add(Me.txtAccount3)
        Me.tbExtra2.Controls.Add(Me.txtAccount2)
        Me.tbExtra2.Controls.Add(Me.txtAccount1)
        Me.tbExtra2.Controls.Add(Me.Label1)
        Me.tbExtra2.Controls.Add(Me.Label35)
        Me.tbExtra2.Controls.Add(Me.Label34)
        Me.tbExtra2.Controls.Add(Me.Label33)
        Me.tbExtra2.Controls.Add(Me.txtPhone2)
        Me.tbExtra2.Controls.Add(Me.txtfax2)
        Me.tbExtra2.Controls.Add(Me.txtMobile2)
        Me.tbExtra2.Controls.Add(Me.txtemail3)
        Me.tbExtra2.Controls.Add(Me.txtemail2)
        Me.tbExtra2.Controls.Add(Me.Label20)
        Me.tbExtra2.Location = New System.Drawing.Point(1, 24)
        Me.tbExtra2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbExtra2.Name = "tbExtra2"
        Me.tbExtra2.Size = New System.Drawing.Size(544, 547)
        Me.tbExtra2.TabIndex = 2
        Me.tbExtra2.Text = "Extra &2"
        '
        'picSMS
        '
        Me.picSMS.Image = My.Resources.Resources.sms_32
        Me.picSMS.Location = New System.Drawing.Point(266, 75)
        Me.picSMS.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.picSMS.Name = "picSMS"
        Me.picSMS.Size = New System.Drawing.Size(29, 24)
        Me.picSMS.TabIndex = 135
        Me.picSMS.TabStop = False
        Me.picSMS.Visible = False
        '
        'txtdamagevalue
        '
        Me.txtdamagevalue.Location = New System.Drawing.Point(318, 462)
        Me.txtdamagevalue.Name = "txtdamagevalue"
        Me.txtdamagevalue.Size = New System.Drawing.Size(118, 20)
        Me.txtdamagevalue.TabIndex = 118
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label21.Location = New System.Drawing.Point(197, 464)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(108, 13)
        Me.Label21.TabIndex = 117
        Me.Label21.Text = "Verzekerde waarde : "
        Me.C1SuperTooltip1.SetToolTip(Me.Label21, "Waardebepaling van het object. <br>" & vbLf & "De premie wordt berekend aan de hand van een <br>" & vbLf & "verzekerings coëfficient. (Algemene instellingen)")
        '
        'txtfax1
        '
        Me.txtfax1.Location = New System.Drawing.Point(108, 46)
        Me.txtfax1.Name = "txtfax1"
        Me.txtfax1.Size = New System.Drawing.Size(154, 20)
        Me.txtfax1.TabIndex = 54
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(436, 362)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(38, 19)
        Me.Button2.TabIndex = 75
        Me.Button2.Text = "GO"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'txtURL
        '
        Me.txtURL.Location = New System.Drawing.Point(108, 362)
        Me.txtURL.Name = "txtURL"
        Me.txtURL.Size = New System.Drawing.Size(318, 20)
        Me.txtURL.TabIndex = 74
        Me.txtURL.Text = "http://"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label8.Location = New System.Drawing.Point(16, 365)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 73
        Me.Label8.Text = "URL (website)"
        '
        'txtSector
        '
        Me.txtSector.Location = New System.Drawing.Point(108, 333)
        Me.txtSector.Name = "txtSector"
        Me.txtSector.Size = New System.Drawing.Size(318, 20)
        Me.txtSector.TabIndex = 72
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label7.Location = New System.Drawing.Point(16, 336)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 13)
        Me.Label7.TabIndex = 71
        Me.Label7.Text = "Sector"
        '
        'btSelectColor
        '
        Me.btSelectColor.Location = New System.Drawing.Point(94, 448)
        Me.btSelectColor.Name = "btSelectColor"
        Me.btSelectColor.Size = New System.Drawing.Size(71, 44)
        Me.btSelectColor.TabIndex = 70
        Me.btSelectColor.Text = "Selecteer kleur"
        Me.btSelectColor.UseVisualStyleBackColor = True
        '
        'pnColor
        '
        Me.pnColor.Location = New System.Drawing.Point(20, 448)
        Me.pnColor.Name = "pnColor"
        Me.pnColor.Size = New System.Drawing.Size(62, 44)
        Me.pnColor.TabIndex = 69
        '
        'txthourPrice
        '
        Me.txthourPrice.BackColor = System.Drawing.Color.White
        Me.txthourPrice.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.txthourPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.txthourPrice.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.txthourPrice.Increment = New Decimal(New Integer() {1, 0, 0, 131072})
        Me.txthourPrice.Location = New System.Drawing.Point(125, 409)
        Me.txthourPrice.Name = "txthourPrice"
        Me.txthourPrice.NullText = "0"
        Me.txthourPrice.Size = New System.Drawing.Size(127, 18)
        Me.txthourPrice.TabIndex = 68
        Me.txthourPrice.Tag = Nothing
        Me.txthourPrice.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label6.Location = New System.Drawing.Point(16, 412)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(103, 13)
        Me.Label6.TabIndex = 66
        Me.Label6.Text = "Individuele uurprijs : "
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(86, 301)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 13)
        Me.Label5.TabIndex = 65
        Me.Label5.Text = "4)"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(86, 278)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(16, 13)
        Me.Label4.TabIndex = 64
        Me.Label4.Text = "3)"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(86, 252)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 13)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "2)"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(86, 226)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(16, 13)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "1)"
        '
        'txtAccount4
        '
        Me.txtAccount4.Location = New System.Drawing.Point(108, 301)
        Me.txtAccount4.MaxLength = 24
        Me.txtAccount4.Name = "txtAccount4"
        Me.txtAccount4.Size = New System.Drawing.Size(318, 20)
        Me.txtAccount4.TabIndex = 61
        '
        'txtAccount3
        '
        Me.txtAccount3.Location = New System.Drawing.Point(108, 275)
        Me.txtAccount3.MaxLength = 24
        Me.txtAccount3.Name = "txtAccount3"
        Me.txtAccount3.Size = New System.Drawing.Size(318, 20)
        Me.txtAccount3.TabIndex = 60
        '
        'txtAccount2
        '
        Me.txtAccount2.Location = New System.Drawing.Point(108, 249)
        Me.txtAccount2.MaxLength = 24
        Me.txtAccount2.Name = "txtAccount2"
        Me.txtAccount2.Size = New System.Drawing.Size(318, 20)
        Me.txtAccount2.TabIndex = 59
        '
        'txtAccount1
        '
        Me.txtAccount1.Location = New System.Drawing.Point(108, 223)
        Me.txtAccount1.MaxLength = 24
        Me.txtAccount1.Name = "txtAccount1"
        Me.txtAccount1.Size = New System.Drawing.Size(318, 20)
        Me.txtAccount1.TabIndex = 58
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label1.Location = New System.Drawing.Point(16, 198)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(95, 13)
        Me.Label1.TabIndex = 57
        Me.Label1.Text = "Rekeningnummers"
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label35.Location = New System.Drawing.Point(16, 150)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(32, 13)
        Me.Label35.TabIndex = 56
        Me.Label35.Text = "Email"
        '
        'Label34
        '
        Me.Label34.AutoSize = True
        Me.Label34.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label34.Location = New System.Drawing.Point(16, 49)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(24, 13)
        Me.Label34.TabIndex = 55
        Me.Label34.Text = "Fax"
        '
        'Label33
        '
        Me.Label33.AutoSize = True
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label33.Location = New System.Drawing.Point(16, 18)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(49, 13)
        Me.Label33.TabIndex = 54
        Me.Label33.Text = "Telefoon"
        '
        'txtPhone2
        '
        Me.txtPhone2.Location = New System.Drawing.Point(108, 16)
        Me.txtPhone2.Name = "txtPhone2"
        Me.txtPhone2.Size = New System.Drawing.Size(154, 20)
        Me.txtPhone2.TabIndex = 53
        '
        'txtfax2
        '
        Me.txtfax2.Location = New System.Drawing.Point(268, 46)
        Me.txtfax2.Name = "txtfax2"
        Me.txtfax2.Size = New System.Drawing.Size(154, 20)
        Me.txtfax2.TabIndex = 55
        '
        'txtMobile2
        '
        Me.txtMobile2.Location = New System.Drawing.Point(108, 81)
        Me.txtMobile2.Name = "txtMobile2"
        Me.txtMobile2.Size = New System.Drawing.Size(154, 20)
        Me.txtMobile2.TabIndex = 56
        '
        'txtemail3
        '
        Me.txtemail3.Location = New System.Drawing.Point(108, 169)
        Me.txtemail3.Name = "txtemail3"
        Me.txtemail3.Size = New System.Drawing.Size(318, 20)
        Me.txtemail3.TabIndex = 58
        '
        'txtemail2
        '
        Me.txtemail2.Location = New System.Drawing.Point(108, 143)
        Me.txtemail2.Name = "txtemail2"
        Me.txtemail2.Size = New System.Drawing.Size(318, 20)
        Me.txtemail2.TabIndex = 57
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label20.Location = New System.Drawing.Point(16, 84)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(31, 13)
        Me.Label20.TabIndex = 22
        Me.Label20.Text = "GSM"
        '
        'tbcontacts
        '
        Me.tbcontacts.Controls.Add(Me.lstcontacts)
        Me.tbcontacts.Controls.Add(Me.ToolStrip2)
        Me.tbcontacts.Location = New System.Drawing.Point(1, 24)
        Me.tbcontacts.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbcontacts.Name = "tbcontacts"
        Me.tbcontacts.Size = New System.Drawing.Size(544, 547)
        Me.tbcontacts.TabIndex = 3
        Me.tbcontacts.TabVisible = False
        Me.tbcontacts.Text = "&Contacten"
        '
        'lstcontacts
        '
        Me.lstcontacts.FormattingEnabled = True
        Me.lstcontacts.Location = New System.Drawing.Point(18, 40)
        Me.lstcontacts.MultiColumn = True
        Me.lstcontacts.Name = "lstcontacts"
        Me.lstcontacts.Size = New System.Drawing.Size(522, 485)
        Me.lstcontacts.TabIndex = 1
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackgroundImage = CType(resources.GetObject("ToolStrip2.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddContact, Me.btRemovecontact, Me.ToolStripSeparator7, Me.btOpenContact})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(544, 39)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btAddContact
        '
        Me.btAddContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddContact.Image = My.Resources.Resources.addcustomer_32
        Me.btAddContact.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddContact.Name = "btAddContact"
        Me.btAddContact.Size = New System.Drawing.Size(36, 36)
        Me.btAddContact.Text = "nieuw contact toevoegen"
        '
        'btRemovecontact
        '
        Me.btRemovecontact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRemovecontact.Image = My.Resources.Resources.waste_32
        Me.btRemovecontact.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRemovecontact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRemovecontact.Name = "btRemovecontact"
        Me.btRemovecontact.Size = New System.Drawing.Size(36, 36)
        Me.btRemovecontact.Text = "contact loskoppelen van deze leverancier"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btOpenContact
        '
        Me.btOpenContact.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpenContact.Image = My.Resources.Resources.searchcustomer_32
        Me.btOpenContact.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOpenContact.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpenContact.Name = "btOpenContact"
        Me.btOpenContact.Size = New System.Drawing.Size(36, 36)
        Me.btOpenContact.Text = "Fiche van contact tonen"
        '
        'tbPictures
        '
        Me.tbPictures.Controls.Add(Me.pnPicture)
        Me.tbPictures.Controls.Add(Me.ToolStrip5)
        Me.tbPictures.Controls.Add(Me.pnPictures)
        Me.tbPictures.Location = New System.Drawing.Point(1, 24)
        Me.tbPictures.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbPictures.Name = "tbPictures"
        Me.tbPictures.Size = New System.Drawing.Size(544, 547)
        Me.tbPictures.TabIndex = 4
        Me.tbPictures.Text = "&Foto's"
        '
        'pnPicture
        '
        Me.pnPicture.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.pnPicture.AutoScroll = True
        Me.pnPicture.Controls.Add(Me.CurrentPicture)
        Me.pnPicture.Location = New System.Drawing.Point(138, 42)
        Me.pnPicture.Name = "pnPicture"
        Me.pnPicture.Size = New System.Drawing.Size(539, 604)
        Me.pnPicture.TabIndex = 4
        '
        'CurrentPicture
        '
        Me.CurrentPicture.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.CurrentPicture.Location = New System.Drawing.Point(0, 3)
        Me.CurrentPicture.Name = "CurrentPicture"
        Me.CurrentPicture.Size = New System.Drawing.Size(536, 598)
        Me.CurrentPicture.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.CurrentPicture.TabIndex = 0
        Me.CurrentPicture.TabStop = False
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackgroundImage = CType(resources.GetObject("ToolStrip5.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPictureNew, Me.btPictureDelete, Me.btPictureWebCam, Me.ToolStripSeparator10, Me.btPictureRefresh})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Size = New System.Drawing.Size(544, 39)
        Me.ToolStrip5.TabIndex = 3
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'btPictureNew
        '
        Me.btPictureNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPictureNew.Image = My.Resources.Resources.new_32
        Me.btPictureNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPictureNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPictureNew.Name = "btPictureNew"
        Me.btPictureNew.Size = New System.Drawing.Size(36, 36)
        Me.btPictureNew.ToolTipText = "Nieuwe foto"
        '
        'btPictureDelete
        '
        Me.btPictureDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPictureDelete.Image = My.Resources.Resources.waste_32
        Me.btPictureDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPictureDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPictureDelete.Name = "btPictureDelete"
        Me.btPictureDelete.Size = New System.Drawing.Size(36, 36)
        Me.btPictureDelete.ToolTipText = "verwijderen"
        '
        'btPictureWebCam
        '
        Me.btPictureWebCam.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPictureWebCam.Image = My.Resources.Resources.camera_32
        Me.btPictureWebCam.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPictureWebCam.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPictureWebCam.Name = "btPictureWebCam"
        Me.btPictureWebCam.Size = New System.Drawing.Size(36, 36)
        Me.btPictureWebCam.ToolTipText = "Neem foto met de webcamera"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(6, 39)
        '
        'btPictureRefresh
        '
        Me.btPictureRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPictureRefresh.Image = My.Resources.Resources.refresh_32
        Me.btPictureRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPictureRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPictureRefresh.Name = "btPictureRefresh"
        Me.btPictureRefresh.Size = New System.Drawing.Size(36, 36)
        '
        'pnPictures
        '
        Me.pnPictures.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left
        Me.pnPictures.AutoScroll = True
        Me.pnPictures.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.pnPictures.Location = New System.Drawing.Point(3, 28)
        Me.pnPictures.Name = "pnPictures"
        Me.pnPictures.Size = New System.Drawing.Size(129, 618)
        Me.pnPictures.TabIndex = 0
        '
        'tbPDF
        '
        Me.tbPDF.Controls.Add(Me.chkChangeDescription)
        Me.tbPDF.Controls.Add(Me.vsPDF)
        Me.tbPDF.Controls.Add(Me.ToolStrip3)
        Me.tbPDF.Location = New System.Drawing.Point(1, 24)
        Me.tbPDF.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.tbPDF.Name = "tbPDF"
        Me.tbPDF.Size = New System.Drawing.Size(544, 547)
        Me.tbPDF.TabIndex = 6
        Me.tbPDF.Text = "PDF"
        '
        'chkChangeDescription
        '
        Me.chkChangeDescription.AutoSize = True
        Me.chkChangeDescription.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.chkChangeDescription.Location = New System.Drawing.Point(16, 527)
        Me.chkChangeDescription.Name = "chkChangeDescription"
        Me.chkChangeDescription.Size = New System.Drawing.Size(173, 17)
        Me.chkChangeDescription.TabIndex = 6
        Me.chkChangeDescription.Text = "datum/omschrijving aanpassen"
        Me.C1SuperTooltip1.SetToolTip(Me.chkChangeDescription, resources.GetString("chkChangeDescription.ToolTip"))
        Me.chkChangeDescription.UseVisualStyleBackColor = False
        '
        'vsPDF
        '
        Me.vsPDF.AllowEditing = False
        Me.vsPDF.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.vsPDF.ColumnInfo = resources.GetString("vsPDF.ColumnInfo")
        Me.vsPDF.ExtendLastCol = True
        Me.vsPDF.Location = New System.Drawing.Point(13, 42)
        Me.vsPDF.Name = "vsPDF"
        Me.vsPDF.Rows.DefaultSize = 17
        Me.vsPDF.Size = New System.Drawing.Size(655, 573)
        Me.vsPDF.TabIndex = 5
        Me.vsPDF.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackgroundImage = CType(resources.GetObject("ToolStrip3.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddPDF, Me.btDetelePDF, Me.btShowPDF})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(544, 39)
        Me.ToolStrip3.TabIndex = 4
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'btAddPDF
        '
        Me.btAddPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddPDF.Image = My.Resources.Resources.new_32
        Me.btAddPDF.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddPDF.Name = "btAddPDF"
        Me.btAddPDF.Size = New System.Drawing.Size(36, 36)
        Me.btAddPDF.ToolTipText = "PDF bestand toevoegen. " & vbCrLf & "De PDF bestanden mogen niet groter" & vbCrLf & "zijn dan 1MB."
        '
        'btDetelePDF
        '
        Me.btDetelePDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDetelePDF.Image = My.Resources.Resources.waste_32
        Me.btDetelePDF.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDetelePDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDetelePDF.Name = "btDetelePDF"
        Me.btDetelePDF.Size = New System.Drawing.Size(36, 36)
        Me.btDetelePDF.ToolTipText = "PDF bestand verwijderen"
        '
        'btShowPDF
        '
        Me.btShowPDF.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btShowPDF.Image = My.Resources.Resources.pdf_32
        Me.btShowPDF.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btShowPDF.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btShowPDF.Name = "btShowPDF"
        Me.btShowPDF.Size = New System.Drawing.Size(36, 36)
        Me.btShowPDF.ToolTipText = "PDF bestand tonen"
        '
        'Mails
        '
        Me.Mails.CaptionText = "Mails"
        Me.Mails.Controls.Add(Me.Mails1)
        Me.Mails.Location = New System.Drawing.Point(1, 24)
        Me.Mails.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Mails.Name = "Mails"
        Me.Mails.Size = New System.Drawing.Size(544, 547)
        Me.Mails.TabIndex = 5
        Me.Mails.Text = "&Mails"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(12, 305)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(18, 13)
        Me.Label12.TabIndex = 12
        Me.Label12.Text = "ID"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(19, 230)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(40, 13)
        Me.Label25.TabIndex = 8
        Me.Label25.Text = "Extra 1"
        '
        'TextBox23
        '
        Me.TextBox23.Location = New System.Drawing.Point(20, 246)
        Me.TextBox23.MaxLength = 254
        Me.TextBox23.Multiline = True
        Me.TextBox23.Name = "TextBox23"
        Me.TextBox23.Size = New System.Drawing.Size(519, 114)
        Me.TextBox23.TabIndex = 7
        '
        'CheckBox1
        '
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.Location = New System.Drawing.Point(17, 210)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(173, 17)
        Me.CheckBox1.TabIndex = 6
        Me.CheckBox1.Text = "Waarschuwing voor deze klant"
        Me.CheckBox1.UseVisualStyleBackColor = True
        '
        'ListBox1
        '
        Me.ListBox1.FormattingEnabled = True
        Me.ListBox1.Location = New System.Drawing.Point(18, 97)
        Me.ListBox1.MultiColumn = True
        Me.ListBox1.Name = "ListBox1"
        Me.ListBox1.Size = New System.Drawing.Size(522, 82)
        Me.ListBox1.TabIndex = 5
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(13, 80)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(65, 13)
        Me.Label26.TabIndex = 4
        Me.Label26.Text = "Klant criteria"
        '
        'CheckBox2
        '
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.Location = New System.Drawing.Point(16, 50)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(59, 17)
        Me.CheckBox2.TabIndex = 3
        Me.CheckBox2.Text = "Mailing"
        Me.CheckBox2.UseVisualStyleBackColor = True
        '
        'ComboBox3
        '
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Location = New System.Drawing.Point(87, 18)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(163, 21)
        Me.ComboBox3.TabIndex = 2
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(13, 17)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(59, 13)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Advertising"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = CType(resources.GetObject("ToolStrip1.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBTNew, Me.btReadFromCard, Me.mnBtSave, Me.mnBTDelete, Me.ToolStripSeparator4, Me.mnbtPrint, Me.mnBTPreview, Me.ToolStripSeparator1, Me.mnBtFirst, Me.mnBTPrevious, Me.mnBTNext, Me.mnBtLast, Me.ToolStripSeparator2, Me.mnBtFind, Me.ToolStripSeparator3, Me.btPayment, Me.btNewReservation, Me.ToolStripSeparator5, Me.btSendMail, Me.btNewDocument, Me.btViewdocument, Me.ToolStripSeparator6, Me.btAgenda, Me.btCustomerDetection, Me.ToolStripSeparator8, Me.btValvaDexAdd, Me.ToolStripSeparator9, Me.btmnOK, Me.btmnCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 39)
        Me.ToolStrip1.TabIndex = 14
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnBTNew
        '
        Me.mnBTNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTNew.Image = My.Resources.Resources.new_32
        Me.mnBTNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTNew.Name = "mnBTNew"
        Me.mnBTNew.Size = New System.Drawing.Size(36, 36)
        Me.mnBTNew.Text = "Nieuw"
        Me.mnBTNew.ToolTipText = "Nieuwe klant"
        '
        'btReadFromCard
        '
        Me.btReadFromCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReadFromCard.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PartnerGegevensInlezenToolStripMenuItem})
        Me.btReadFromCard.Image = My.Resources.Resources.readcard_32
        Me.btReadFromCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReadFromCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReadFromCard.Name = "btReadFromCard"
        Me.btReadFromCard.Size = New System.Drawing.Size(48, 36)
        Me.btReadFromCard.Text = "Inlezen van de identiteitskaart"
        '
        'PartnerGegevensInlezenToolStripMenuItem
        '
        Me.PartnerGegevensInlezenToolStripMenuItem.Name = "PartnerGegevensInlezenToolStripMenuItem"
        Me.PartnerGegevensInlezenToolStripMenuItem.Size = New System.Drawing.Size(205, 22)
        Me.PartnerGegevensInlezenToolStripMenuItem.Text = "Partner gegevens inlezen"
        '
        'mnBtSave
        '
        Me.mnBtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtSave.Image = My.Resources.Resources.save_32
        Me.mnBtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtSave.Name = "mnBtSave"
        Me.mnBtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnBtSave.Text = "ToolStripButton1"
        Me.mnBtSave.ToolTipText = "Bewaren"
        '
        'mnBTDelete
        '
        Me.mnBTDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTDelete.Image = My.Resources.Resources.waste_32
        Me.mnBTDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTDelete.Name = "mnBTDelete"
        Me.mnBTDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnBTDelete.Text = "ToolStripButton1"
        Me.mnBTDelete.ToolTipText = "Verwijderen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.Image = My.Resources.Resources.print_32
        Me.mnbtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrint.Text = "Afdrukken"
        Me.mnbtPrint.ToolTipText = "Print"
        Me.mnbtPrint.Visible = False
        '
        'mnBTPreview
        '
        Me.mnBTPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTPreview.Image = My.Resources.Resources.preview_32
        Me.mnBTPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTPreview.Name = "mnBTPreview"
        Me.mnBTPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnBTPreview.Text = "Afdrukvoorbeeld"
        Me.mnBTPreview.ToolTipText = "Afdrukvoorbeeld"
        Me.mnBTPreview.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnBtFirst
        '
        Me.mnBtFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtFirst.Image = My.Resources.Resources.first_32
        Me.mnBtFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtFirst.Name = "mnBtFirst"
        Me.mnBtFirst.Size = New System.Drawing.Size(36, 36)
        Me.mnBtFirst.Text = "ToolStripButton3"
        Me.mnBtFirst.ToolTipText = "Eerste"
        '
        'mnBTPrevious
        '
        Me.mnBTPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTPrevious.Image = My.Resources.Resources.previous_32
        Me.mnBTPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTPrevious.Name = "mnBTPrevious"
        Me.mnBTPrevious.Size = New System.Drawing.Size(36, 36)
        Me.mnBTPrevious.Text = "Vorige"
        '
        'mnBTNext
        '
        Me.mnBTNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTNext.Image = My.Resources.Resources.next_32
        Me.mnBTNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTNext.Name = "mnBTNext"
        Me.mnBTNext.Size = New System.Drawing.Size(36, 36)
        Me.mnBTNext.Text = "Volgende"
        '
        'mnBtLast
        '
        Me.mnBtLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtLast.Image = My.Resources.Resources.last_32
        Me.mnBtLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtLast.Name = "mnBtLast"
        Me.mnBtLast.Size = New System.Drawing.Size(36, 36)
        Me.mnBtLast.Text = "Laatste"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnBtFind
        '
        Me.mnBtFind.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtFind.Image = My.Resources.Resources.find_32
        Me.mnBtFind.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtFind.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtFind.Name = "mnBtFind"
        Me.mnBtFind.Size = New System.Drawing.Size(36, 36)
        Me.mnBtFind.Text = "Zoeken"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        'btNewReservation
        '
        Me.btNewReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNewReservation.Image = My.Resources.Resources.reservation_32
        Me.btNewReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNewReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNewReservation.Name = "btNewReservation"
        Me.btNewReservation.Size = New System.Drawing.Size(36, 36)
        Me.btNewReservation.Text = "Nieuwe reservering"
        Me.btNewReservation.Visible = False
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btSendMail
        '
        Me.btSendMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSendMail.Image = My.Resources.Resources.mail_32
        Me.btSendMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSendMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSendMail.Name = "btSendMail"
        Me.btSendMail.Size = New System.Drawing.Size(36, 36)
        Me.btSendMail.Text = "E-mail versturen naar deze klant"
        '
        'btNewDocument
        '
        Me.btNewDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNewDocument.Image = My.Resources.Resources.adddocument_32
        Me.btNewDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNewDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNewDocument.Name = "btNewDocument"
        Me.btNewDocument.Size = New System.Drawing.Size(36, 36)
        Me.btNewDocument.Text = "Standaard document openen"
        '
        'btViewdocument
        '
        Me.btViewdocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btViewdocument.Image = My.Resources.Resources.viewdocument_32
        Me.btViewdocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btViewdocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btViewdocument.Name = "btViewdocument"
        Me.btViewdocument.Size = New System.Drawing.Size(36, 36)
        Me.btViewdocument.Text = "Gemaakte documenten bekijken"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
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
        'btCustomerDetection
        '
        Me.btCustomerDetection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomerDetection.Image = My.Resources.Resources.equal_32
        Me.btCustomerDetection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomerDetection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomerDetection.Name = "btCustomerDetection"
        Me.btCustomerDetection.Size = New System.Drawing.Size(36, 36)
        Me.btCustomerDetection.Text = "="
        Me.btCustomerDetection.ToolTipText = "Detectie voor gelijke klant"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'btValvaDexAdd
        '
        Me.btValvaDexAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btValvaDexAdd.Image = My.Resources.Resources.logo32
        Me.btValvaDexAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btValvaDexAdd.Name = "btValvaDexAdd"
        Me.btValvaDexAdd.Size = New System.Drawing.Size(24, 36)
        Me.btValvaDexAdd.Text = "Activeer ValvaDex code!"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'btmnOK
        '
        Me.btmnOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnOK.Image = My.Resources.Resources.ok_32
        Me.btmnOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnOK.Name = "btmnOK"
        Me.btmnOK.Size = New System.Drawing.Size(36, 36)
        Me.btmnOK.Text = "ok"
        '
        'btmnCancel
        '
        Me.btmnCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnCancel.Image = My.Resources.Resources.cancel_32
        Me.btmnCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnCancel.Name = "btmnCancel"
        Me.btmnCancel.Size = New System.Drawing.Size(36, 36)
        Me.btmnCancel.Text = "ToolStripButton2"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'txtcarid3
        '
        Me.txtcarid3.Location = New System.Drawing.Point(125, 112)
        Me.txtcarid3.Name = "txtcarid3"
        Me.txtcarid3.Size = New System.Drawing.Size(154, 20)
        Me.txtcarid3.TabIndex = 136
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(234, 241, 250)
        Me.Label22.Location = New System.Drawing.Point(16, 115)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(100, 13)
        Me.Label22.TabIndex = 137
        Me.Label22.Text = "Extra autokenteken"
        '
        'Customer1
        '
        Me.Customer1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.Customer1.BackColor = System.Drawing.Color.Transparent
        Me.Customer1.Location = New System.Drawing.Point(15, 13)
        Me.Customer1.Margin = New System.Windows.Forms.Padding(0)
        Me.Customer1.Name = "Customer1"
        Me.Customer1.Size = New System.Drawing.Size(420, 547)
        Me.Customer1.TabIndex = 25
        '
        'Mails1
        '
        Me.Mails1.Anchor = System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right
        Me.Mails1.Location = New System.Drawing.Point(3, 3)
        Me.Mails1.Margin = New System.Windows.Forms.Padding(4)
        Me.Mails1.Name = "Mails1"
        Me.Mails1.Size = New System.Drawing.Size(674, 643)
        Me.Mails1.TabIndex = 0
        '
        'frmCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 611)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(500, 323)
        Me.Name = "frmCustomer"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klanten"
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.C1TAB1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1TAB1.ResumeLayout(False)
        Me.tblinks.ResumeLayout(False)
        Me.grCreditCard.ResumeLayout(False)
        Me.grCreditCard.PerformLayout()
        Me.tbExtra.ResumeLayout(False)
        Me.tbExtra.PerformLayout()
        Me.tbExtra2.ResumeLayout(False)
        Me.tbExtra2.PerformLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txthourPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbcontacts.ResumeLayout(False)
        Me.tbcontacts.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.tbPictures.ResumeLayout(False)
        Me.tbPictures.PerformLayout()
        Me.pnPicture.ResumeLayout(False)
        CType(Me.CurrentPicture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.tbPDF.ResumeLayout(False)
        Me.tbPDF.PerformLayout()
        CType(Me.vsPDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.Mails.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Public WithEvents C1TAB1 As C1.Win.C1Command.C1DockingTab
    Public WithEvents tblinks As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents grCreditCard As System.Windows.Forms.GroupBox
    Friend WithEvents txtccValidTill As System.Windows.Forms.TextBox
    Friend WithEvents txtccSecurity As System.Windows.Forms.TextBox
    Friend WithEvents txtccNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtccNameOnCard As System.Windows.Forms.TextBox
    Friend WithEvents txtCreditCard As System.Windows.Forms.TextBox
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btListMeldingen As System.Windows.Forms.Button
    Friend WithEvents btAddMessage As System.Windows.Forms.Button
    Friend WithEvents btOverviewworksheet As System.Windows.Forms.Button
    Friend WithEvents btTotalGroup As System.Windows.Forms.Button
    Friend WithEvents btTotalAccount As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btListInvoices As System.Windows.Forms.Button
    Friend WithEvents btListPayments As System.Windows.Forms.Button
    Friend WithEvents btWorkSheet As System.Windows.Forms.Button
    Friend WithEvents btNotes As System.Windows.Forms.Button
    Friend WithEvents bthistory As System.Windows.Forms.Button
    Friend WithEvents btReservation As System.Windows.Forms.Button
    Friend WithEvents btAssurance As System.Windows.Forms.Button
    Friend WithEvents btWarranty As System.Windows.Forms.Button
    Friend WithEvents btPayState As System.Windows.Forms.Button
    Friend WithEvents btKeys As System.Windows.Forms.Button
    Friend WithEvents btExtraPersons As System.Windows.Forms.Button
    Friend WithEvents tbExtra As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents txtinvoicemail As System.Windows.Forms.TextBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cbInvoicecontact As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkcontractant As System.Windows.Forms.CheckBox
    Friend WithEvents lstCriteria As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents txtNationNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtExtra2 As System.Windows.Forms.TextBox
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents Label24 As System.Windows.Forms.Label
    Friend WithEvents txtExtra1 As System.Windows.Forms.TextBox
    Friend WithEvents chkWarning As System.Windows.Forms.CheckBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents txtStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txttva As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtprof As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents tbExtra2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents picSMS As System.Windows.Forms.PictureBox
    Friend WithEvents txtdamagevalue As System.Windows.Forms.TextBox
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents txtfax1 As System.Windows.Forms.TextBox
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents txtURL As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtSector As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btSelectColor As System.Windows.Forms.Button
    Friend WithEvents pnColor As System.Windows.Forms.Panel
    Friend WithEvents txthourPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAccount4 As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount3 As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount2 As System.Windows.Forms.TextBox
    Friend WithEvents txtAccount1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents txtPhone2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfax2 As System.Windows.Forms.TextBox
    Friend WithEvents txtMobile2 As System.Windows.Forms.TextBox
    Friend WithEvents txtemail3 As System.Windows.Forms.TextBox
    Friend WithEvents txtemail2 As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents tbcontacts As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents lstcontacts As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btAddContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents btRemovecontact As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOpenContact As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbPictures As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents pnPicture As System.Windows.Forms.Panel
    Friend WithEvents CurrentPicture As System.Windows.Forms.PictureBox
    Friend WithEvents ToolStrip5 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPictureNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPictureDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPictureWebCam As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPictureRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents pnPictures As System.Windows.Forms.Panel
    Friend WithEvents tbPDF As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents chkChangeDescription As System.Windows.Forms.CheckBox
    Friend WithEvents vsPDF As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents btAddPDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDetelePDF As System.Windows.Forms.ToolStripButton
    Friend WithEvents btShowPDF As System.Windows.Forms.ToolStripButton
    Public WithEvents Mails As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents TextBox23 As System.Windows.Forms.TextBox
    Friend WithEvents CheckBox1 As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox1 As System.Windows.Forms.ListBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents CheckBox2 As System.Windows.Forms.CheckBox
    Friend WithEvents ComboBox3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnBTNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReadFromCard As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents PartnerGegevensInlezenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnBtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnBtFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBtLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnBtFind As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPayment As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btSendMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btNewDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents btViewdocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomerDetection As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btValvaDexAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btmnOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btmnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtcarid3 As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents Mails1 As ZenneRo.Mails
End Class
