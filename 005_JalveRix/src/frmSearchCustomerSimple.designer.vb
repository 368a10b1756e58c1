Partial Class frmSearchCustomerSimple
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchCustomerSimple))
        Me.btSearch = New System.Windows.Forms.Button
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab
        Me.simple = New C1.Win.C1Command.C1DockingTabPage
        Me.txtzipcode2 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.chkFrom = New System.Windows.Forms.CheckBox
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker
        Me.cbType = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtAccountnumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.dtBirth2 = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_33 = New System.Windows.Forms.Label
        Me.dtBirth1 = New System.Windows.Forms.DateTimePicker
        Me.txtCustomerNumber = New System.Windows.Forms.TextBox
        Me.optemail2 = New System.Windows.Forms.RadioButton
        Me._lblcaption_32 = New System.Windows.Forms.Label
        Me.optemail1 = New System.Windows.Forms.RadioButton
        Me._lblcaption_31 = New System.Windows.Forms.Label
        Me.optemail0 = New System.Windows.Forms.RadioButton
        Me._lblcaption_30 = New System.Windows.Forms.Label
        Me.txtBirthPlace = New System.Windows.Forms.TextBox
        Me._lblcaption_29 = New System.Windows.Forms.Label
        Me.txtIDCard = New System.Windows.Forms.TextBox
        Me._lblcaption_28 = New System.Windows.Forms.Label
        Me._lblcaption_17 = New System.Windows.Forms.Label
        Me._lblcaption_27 = New System.Windows.Forms.Label
        Me.cboSearchDate2 = New System.Windows.Forms.ComboBox
        Me._lblcaption_26 = New System.Windows.Forms.Label
        Me.cboSearchDate1 = New System.Windows.Forms.ComboBox
        Me._lblcaption_25 = New System.Windows.Forms.Label
        Me.cboLanguage = New System.Windows.Forms.ComboBox
        Me._lblcaption_24 = New System.Windows.Forms.Label
        Me.txtEmail = New System.Windows.Forms.TextBox
        Me._lblcaption_23 = New System.Windows.Forms.Label
        Me.txtMobile = New System.Windows.Forms.TextBox
        Me._lblcaption_22 = New System.Windows.Forms.Label
        Me.txtFax = New System.Windows.Forms.TextBox
        Me._lblcaption_21 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me._lblcaption_19 = New System.Windows.Forms.Label
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me._lblcaption_20 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.txtName = New System.Windows.Forms.TextBox
        Me.txtZipcode = New System.Windows.Forms.TextBox
        Me.txtFirstName = New System.Windows.Forms.TextBox
        Me.txtAdres = New System.Windows.Forms.TextBox
        Me.Advanced = New C1.Win.C1Command.C1DockingTabPage
        Me.chkChangedcustomers = New System.Windows.Forms.CheckBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.nmAge2 = New System.Windows.Forms.NumericUpDown
        Me.nmAge1 = New System.Windows.Forms.NumericUpDown
        Me.chkAgeExtraPersons = New System.Windows.Forms.CheckBox
        Me.chkRefused = New System.Windows.Forms.CheckBox
        Me.chkExtraPersons = New System.Windows.Forms.CheckBox
        Me._lblcaption_18 = New System.Windows.Forms.Label
        Me.chkanniversary = New System.Windows.Forms.CheckBox
        Me.txtCarPlate = New System.Windows.Forms.TextBox
        Me.dtAnniversary = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.optMailing2 = New System.Windows.Forms.RadioButton
        Me.optMailing1 = New System.Windows.Forms.RadioButton
        Me.optMailing0 = New System.Windows.Forms.RadioButton
        Me._lblcaption_15 = New System.Windows.Forms.Label
        Me.chkNOTRefused = New System.Windows.Forms.CheckBox
        Me._lblcaption_12 = New System.Windows.Forms.Label
        Me.chkSociety = New System.Windows.Forms.CheckBox
        Me.cboReclame = New System.Windows.Forms.ComboBox
        Me.chkCompleteAdress = New System.Windows.Forms.CheckBox
        Me._lblcaption_10 = New System.Windows.Forms.Label
        Me.txtLimit = New System.Windows.Forms.TextBox
        Me.txtPartnerName = New System.Windows.Forms.TextBox
        Me._lblcaption_16 = New System.Windows.Forms.Label
        Me.txtPartnerFirstName = New System.Windows.Forms.TextBox
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox
        Me.Invoice = New C1.Win.C1Command.C1DockingTabPage
        Me.txtTVA = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.chkOpenInvoice = New System.Windows.Forms.CheckBox
        Me.chkCustomerAccount = New System.Windows.Forms.CheckBox
        Me.txtProduct = New System.Windows.Forms.TextBox
        Me.chkInvoice = New System.Windows.Forms.CheckBox
        Me.btSelectProduct = New System.Windows.Forms.Button
        Me._lblcaption_7 = New System.Windows.Forms.Label
        Me.dtInvoiceStop = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_8 = New System.Windows.Forms.Label
        Me.dtInvoiceStart = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_9 = New System.Windows.Forms.Label
        Me.cboInvoiceYear = New System.Windows.Forms.ComboBox
        Me._lblcaption_6 = New System.Windows.Forms.Label
        Me.txtInvoiceTotal = New System.Windows.Forms.TextBox
        Me.Label34 = New System.Windows.Forms.Label
        Me.reservation = New C1.Win.C1Command.C1DockingTabPage
        Me.chkreservationon = New System.Windows.Forms.CheckBox
        Me.dtReservationON = New System.Windows.Forms.DateTimePicker
        Me.chkReservationproducts = New System.Windows.Forms.CheckBox
        Me._lblcaption_0 = New System.Windows.Forms.Label
        Me.chkSearchreservation = New System.Windows.Forms.CheckBox
        Me._lblcaption_4 = New System.Windows.Forms.Label
        Me.dtResStart = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_3 = New System.Windows.Forms.Label
        Me.dtResEnd = New System.Windows.Forms.DateTimePicker
        Me._lblcaption_5 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboTarifName = New System.Windows.Forms.ComboBox
        Me.cboReservationtype = New System.Windows.Forms.ComboBox
        Me.cboSection = New System.Windows.Forms.ComboBox
        Me.cboReservationState = New System.Windows.Forms.ComboBox
        Me.Leden = New C1.Win.C1Command.C1DockingTabPage
        Me.optMember2 = New System.Windows.Forms.RadioButton
        Me.cboMemberFrom = New System.Windows.Forms.ComboBox
        Me.optMember1 = New System.Windows.Forms.RadioButton
        Me._lblcaption_34 = New System.Windows.Forms.Label
        Me.optMember0 = New System.Windows.Forms.RadioButton
        Me._lblcaption_35 = New System.Windows.Forms.Label
        Me.txtMemberid = New System.Windows.Forms.TextBox
        Me._lblcaption_36 = New System.Windows.Forms.Label
        Me.tbAssurance = New C1.Win.C1Command.C1DockingTabPage
        Me.cbAssurance = New System.Windows.Forms.ComboBox
        Me.txtPolis = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.vsResult = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btmnNewSearch = New System.Windows.Forms.ToolStripButton
        Me.btmnRefresh = New System.Windows.Forms.ToolStripButton
        Me.btmnSearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btmnPrint = New System.Windows.Forms.ToolStripButton
        Me.mnbtPreview = New System.Windows.Forms.ToolStripSplitButton
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.txtFound = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.txtSelected = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.rbReservationCreation1 = New System.Windows.Forms.RadioButton
        Me.rbReservationCreation2 = New System.Windows.Forms.RadioButton
        Me.rbReservationCreation3 = New System.Windows.Forms.RadioButton
        Me.rbReservationCreation4 = New System.Windows.Forms.RadioButton
        Me.rbReservationCreation5 = New System.Windows.Forms.RadioButton
        Me.chkReservationCreatedON = New System.Windows.Forms.CheckBox
        Me.dtReservationCreatetiondate = New System.Windows.Forms.DateTimePicker
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkReservationLater = New System.Windows.Forms.CheckBox
        Me.dtReservationLater = New System.Windows.Forms.DateTimePicker
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.chkReservationNumber = New System.Windows.Forms.CheckBox
        Me.rbReservationNumber1 = New System.Windows.Forms.RadioButton
        Me.rbReservationNumber2 = New System.Windows.Forms.RadioButton
        Me.rbReservationNumber5 = New System.Windows.Forms.RadioButton
        Me.rbReservationNumber3 = New System.Windows.Forms.RadioButton
        Me.rbReservationNumber4 = New System.Windows.Forms.RadioButton
        Me.txtReservationnumber = New System.Windows.Forms.TextBox
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.simple.SuspendLayout()
        Me.Advanced.SuspendLayout()
        CType(Me.nmAge2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmAge1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.Invoice.SuspendLayout()
        Me.reservation.SuspendLayout()
        Me.Leden.SuspendLayout()
        Me.tbAssurance.SuspendLayout()
        CType(Me.vsResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'btSearch
        '
        Me.btSearch.Image = My.Resources.Resources.find_32
        Me.btSearch.Location = New System.Drawing.Point(535, 4)
        Me.btSearch.Margin = New System.Windows.Forms.Padding(4)
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(13, 12)
        Me.btSearch.TabIndex = 12
        Me.btSearch.UseVisualStyleBackColor = True
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.C1DockingTab1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.vsResult)
        Me.SplitContainer1.Size = New System.Drawing.Size(1312, 694)
        Me.SplitContainer1.SplitterDistance = 422
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 15
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.simple)
        Me.C1DockingTab1.Controls.Add(Me.Advanced)
        Me.C1DockingTab1.Controls.Add(Me.Invoice)
        Me.C1DockingTab1.Controls.Add(Me.reservation)
        Me.C1DockingTab1.Controls.Add(Me.Leden)
        Me.C1DockingTab1.Controls.Add(Me.tbAssurance)
        Me.C1DockingTab1.Location = New System.Drawing.Point(4, 52)
        Me.C1DockingTab1.Margin = New System.Windows.Forms.Padding(4)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(555, 631)
        Me.C1DockingTab1.TabIndex = 1
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'simple
        '
        Me.simple.Controls.Add(Me.btSearch)
        Me.simple.Controls.Add(Me.txtzipcode2)
        Me.simple.Controls.Add(Me.Label6)
        Me.simple.Controls.Add(Me.chkFrom)
        Me.simple.Controls.Add(Me.DateTimePicker1)
        Me.simple.Controls.Add(Me.cbType)
        Me.simple.Controls.Add(Me.Label3)
        Me.simple.Controls.Add(Me.txtAccountnumber)
        Me.simple.Controls.Add(Me.Label2)
        Me.simple.Controls.Add(Me.dtBirth2)
        Me.simple.Controls.Add(Me._lblcaption_33)
        Me.simple.Controls.Add(Me.dtBirth1)
        Me.simple.Controls.Add(Me.txtCustomerNumber)
        Me.simple.Controls.Add(Me.optemail2)
        Me.simple.Controls.Add(Me._lblcaption_32)
        Me.simple.Controls.Add(Me.optemail1)
        Me.simple.Controls.Add(Me._lblcaption_31)
        Me.simple.Controls.Add(Me.optemail0)
        Me.simple.Controls.Add(Me._lblcaption_30)
        Me.simple.Controls.Add(Me.txtBirthPlace)
        Me.simple.Controls.Add(Me._lblcaption_29)
        Me.simple.Controls.Add(Me.txtIDCard)
        Me.simple.Controls.Add(Me._lblcaption_28)
        Me.simple.Controls.Add(Me._lblcaption_17)
        Me.simple.Controls.Add(Me._lblcaption_27)
        Me.simple.Controls.Add(Me.cboSearchDate2)
        Me.simple.Controls.Add(Me._lblcaption_26)
        Me.simple.Controls.Add(Me.cboSearchDate1)
        Me.simple.Controls.Add(Me._lblcaption_25)
        Me.simple.Controls.Add(Me.cboLanguage)
        Me.simple.Controls.Add(Me._lblcaption_24)
        Me.simple.Controls.Add(Me.txtEmail)
        Me.simple.Controls.Add(Me._lblcaption_23)
        Me.simple.Controls.Add(Me.txtMobile)
        Me.simple.Controls.Add(Me._lblcaption_22)
        Me.simple.Controls.Add(Me.txtFax)
        Me.simple.Controls.Add(Me._lblcaption_21)
        Me.simple.Controls.Add(Me.txtPhone)
        Me.simple.Controls.Add(Me._lblcaption_19)
        Me.simple.Controls.Add(Me.txtCountry)
        Me.simple.Controls.Add(Me._lblcaption_20)
        Me.simple.Controls.Add(Me.txtCity)
        Me.simple.Controls.Add(Me.txtName)
        Me.simple.Controls.Add(Me.txtZipcode)
        Me.simple.Controls.Add(Me.txtFirstName)
        Me.simple.Controls.Add(Me.txtAdres)
        Me.simple.Location = New System.Drawing.Point(1, 26)
        Me.simple.Margin = New System.Windows.Forms.Padding(4)
        Me.simple.Name = "simple"
        Me.simple.Size = New System.Drawing.Size(553, 604)
        Me.simple.TabIndex = 0
        Me.simple.Text = "Simpel"
        '
        'txtzipcode2
        '
        Me.txtzipcode2.BackColor = System.Drawing.Color.White
        Me.txtzipcode2.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtzipcode2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtzipcode2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtzipcode2.Location = New System.Drawing.Point(249, 139)
        Me.txtzipcode2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtzipcode2.MaxLength = 0
        Me.txtzipcode2.Name = "txtzipcode2"
        Me.txtzipcode2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtzipcode2.Size = New System.Drawing.Size(100, 23)
        Me.txtzipcode2.TabIndex = 113
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(216, 143)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(24, 17)
        Me.Label6.TabIndex = 112
        Me.Label6.Text = "tot"
        '
        'chkFrom
        '
        Me.chkFrom.AutoSize = True
        Me.chkFrom.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkFrom.Location = New System.Drawing.Point(224, 15)
        Me.chkFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFrom.Name = "chkFrom"
        Me.chkFrom.Size = New System.Drawing.Size(67, 21)
        Me.chkFrom.TabIndex = 111
        Me.chkFrom.Text = "Vanaf"
        Me.chkFrom.UseVisualStyleBackColor = False
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.CustomFormat = "dd/MM/yyyy HH:mm"
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DateTimePicker1.Location = New System.Drawing.Point(304, 12)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(180, 22)
        Me.DateTimePicker1.TabIndex = 110
        '
        'cbType
        '
        Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbType.FormattingEnabled = True
        Me.cbType.Location = New System.Drawing.Point(164, 569)
        Me.cbType.Margin = New System.Windows.Forms.Padding(4)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(239, 24)
        Me.cbType.TabIndex = 109
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(21, 572)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(89, 16)
        Me.Label3.TabIndex = 108
        Me.Label3.Tag = "253"
        Me.Label3.Text = "Type contact"
        '
        'txtAccountnumber
        '
        Me.txtAccountnumber.Location = New System.Drawing.Point(164, 533)
        Me.txtAccountnumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAccountnumber.Name = "txtAccountnumber"
        Me.txtAccountnumber.Size = New System.Drawing.Size(319, 22)
        Me.txtAccountnumber.TabIndex = 107
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(21, 540)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(119, 16)
        Me.Label2.TabIndex = 106
        Me.Label2.Tag = "253"
        Me.Label2.Text = "Rekeningnummer"
        '
        'dtBirth2
        '
        Me.dtBirth2.Location = New System.Drawing.Point(216, 438)
        Me.dtBirth2.Margin = New System.Windows.Forms.Padding(4)
        Me.dtBirth2.Name = "dtBirth2"
        Me.dtBirth2.Size = New System.Drawing.Size(268, 22)
        Me.dtBirth2.TabIndex = 17
        '
        '_lblcaption_33
        '
        Me._lblcaption_33.AutoSize = True
        Me._lblcaption_33.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_33.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_33.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_33.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_33.Location = New System.Drawing.Point(21, 16)
        Me._lblcaption_33.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_33.Name = "_lblcaption_33"
        Me._lblcaption_33.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_33.Size = New System.Drawing.Size(53, 16)
        Me._lblcaption_33.TabIndex = 35
        Me._lblcaption_33.Tag = "20"
        Me._lblcaption_33.Text = "Klantnr"
        '
        'dtBirth1
        '
        Me.dtBirth1.Location = New System.Drawing.Point(216, 407)
        Me.dtBirth1.Margin = New System.Windows.Forms.Padding(4)
        Me.dtBirth1.Name = "dtBirth1"
        Me.dtBirth1.Size = New System.Drawing.Size(268, 22)
        Me.dtBirth1.TabIndex = 15
        '
        'txtCustomerNumber
        '
        Me.txtCustomerNumber.AcceptsReturn = True
        Me.txtCustomerNumber.BackColor = System.Drawing.Color.White
        Me.txtCustomerNumber.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCustomerNumber.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCustomerNumber.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCustomerNumber.Location = New System.Drawing.Point(107, 16)
        Me.txtCustomerNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCustomerNumber.MaxLength = 0
        Me.txtCustomerNumber.Name = "txtCustomerNumber"
        Me.txtCustomerNumber.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCustomerNumber.Size = New System.Drawing.Size(85, 23)
        Me.txtCustomerNumber.TabIndex = 36
        '
        'optemail2
        '
        Me.optemail2.AutoSize = True
        Me.optemail2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optemail2.Location = New System.Drawing.Point(272, 319)
        Me.optemail2.Margin = New System.Windows.Forms.Padding(4)
        Me.optemail2.Name = "optemail2"
        Me.optemail2.Size = New System.Drawing.Size(55, 21)
        Me.optemail2.TabIndex = 11
        Me.optemail2.Text = "Nee"
        Me.optemail2.UseVisualStyleBackColor = False
        '
        '_lblcaption_32
        '
        Me._lblcaption_32.AutoSize = True
        Me._lblcaption_32.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_32.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_32.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_32.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_32.Location = New System.Drawing.Point(21, 50)
        Me._lblcaption_32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_32.Name = "_lblcaption_32"
        Me._lblcaption_32.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_32.Size = New System.Drawing.Size(44, 16)
        Me._lblcaption_32.TabIndex = 90
        Me._lblcaption_32.Tag = "21"
        Me._lblcaption_32.Text = "Naam"
        '
        'optemail1
        '
        Me.optemail1.AutoSize = True
        Me.optemail1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optemail1.Location = New System.Drawing.Point(216, 319)
        Me.optemail1.Margin = New System.Windows.Forms.Padding(4)
        Me.optemail1.Name = "optemail1"
        Me.optemail1.Size = New System.Drawing.Size(40, 21)
        Me.optemail1.TabIndex = 10
        Me.optemail1.Text = "ja"
        Me.optemail1.UseVisualStyleBackColor = False
        '
        '_lblcaption_31
        '
        Me._lblcaption_31.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_31.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_31.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_31.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_31.Location = New System.Drawing.Point(21, 80)
        Me._lblcaption_31.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_31.Name = "_lblcaption_31"
        Me._lblcaption_31.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_31.Size = New System.Drawing.Size(76, 21)
        Me._lblcaption_31.TabIndex = 91
        Me._lblcaption_31.Tag = "22"
        Me._lblcaption_31.Text = "Voornaam"
        '
        'optemail0
        '
        Me.optemail0.AutoSize = True
        Me.optemail0.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optemail0.Checked = True
        Me.optemail0.Location = New System.Drawing.Point(108, 319)
        Me.optemail0.Margin = New System.Windows.Forms.Padding(4)
        Me.optemail0.Name = "optemail0"
        Me.optemail0.Size = New System.Drawing.Size(96, 21)
        Me.optemail0.TabIndex = 9
        Me.optemail0.TabStop = True
        Me.optemail0.Text = "onbepaald"
        Me.optemail0.UseVisualStyleBackColor = False
        '
        '_lblcaption_30
        '
        Me._lblcaption_30.AutoSize = True
        Me._lblcaption_30.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_30.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_30.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_30.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_30.Location = New System.Drawing.Point(21, 110)
        Me._lblcaption_30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_30.Name = "_lblcaption_30"
        Me._lblcaption_30.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_30.Size = New System.Drawing.Size(45, 16)
        Me._lblcaption_30.TabIndex = 92
        Me._lblcaption_30.Tag = "23"
        Me._lblcaption_30.Text = "Adres"
        '
        'txtBirthPlace
        '
        Me.txtBirthPlace.AcceptsReturn = True
        Me.txtBirthPlace.BackColor = System.Drawing.Color.White
        Me.txtBirthPlace.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtBirthPlace.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtBirthPlace.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtBirthPlace.Location = New System.Drawing.Point(139, 470)
        Me.txtBirthPlace.Margin = New System.Windows.Forms.Padding(4)
        Me.txtBirthPlace.MaxLength = 0
        Me.txtBirthPlace.Name = "txtBirthPlace"
        Me.txtBirthPlace.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtBirthPlace.Size = New System.Drawing.Size(345, 23)
        Me.txtBirthPlace.TabIndex = 18
        '
        '_lblcaption_29
        '
        Me._lblcaption_29.AutoSize = True
        Me._lblcaption_29.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_29.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_29.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_29.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_29.Location = New System.Drawing.Point(21, 139)
        Me._lblcaption_29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_29.Name = "_lblcaption_29"
        Me._lblcaption_29.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_29.Size = New System.Drawing.Size(67, 16)
        Me._lblcaption_29.TabIndex = 93
        Me._lblcaption_29.Tag = "26"
        Me._lblcaption_29.Text = "Postcode"
        '
        'txtIDCard
        '
        Me.txtIDCard.AcceptsReturn = True
        Me.txtIDCard.BackColor = System.Drawing.Color.White
        Me.txtIDCard.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIDCard.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIDCard.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIDCard.Location = New System.Drawing.Point(107, 501)
        Me.txtIDCard.Margin = New System.Windows.Forms.Padding(4)
        Me.txtIDCard.MaxLength = 0
        Me.txtIDCard.Name = "txtIDCard"
        Me.txtIDCard.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIDCard.Size = New System.Drawing.Size(377, 23)
        Me.txtIDCard.TabIndex = 19
        '
        '_lblcaption_28
        '
        Me._lblcaption_28.AutoSize = True
        Me._lblcaption_28.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_28.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_28.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_28.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_28.Location = New System.Drawing.Point(21, 169)
        Me._lblcaption_28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_28.Name = "_lblcaption_28"
        Me._lblcaption_28.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_28.Size = New System.Drawing.Size(83, 16)
        Me._lblcaption_28.TabIndex = 94
        Me._lblcaption_28.Tag = "27"
        Me._lblcaption_28.Text = "Woonplaats"
        '
        '_lblcaption_17
        '
        Me._lblcaption_17.AutoSize = True
        Me._lblcaption_17.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_17.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_17.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_17.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_17.Location = New System.Drawing.Point(21, 501)
        Me._lblcaption_17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_17.Name = "_lblcaption_17"
        Me._lblcaption_17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_17.Size = New System.Drawing.Size(60, 16)
        Me._lblcaption_17.TabIndex = 105
        Me._lblcaption_17.Tag = "253"
        Me._lblcaption_17.Text = "ID-Kaart"
        '
        '_lblcaption_27
        '
        Me._lblcaption_27.AutoSize = True
        Me._lblcaption_27.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_27.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_27.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_27.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_27.Location = New System.Drawing.Point(21, 198)
        Me._lblcaption_27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_27.Name = "_lblcaption_27"
        Me._lblcaption_27.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_27.Size = New System.Drawing.Size(40, 16)
        Me._lblcaption_27.TabIndex = 95
        Me._lblcaption_27.Tag = "24"
        Me._lblcaption_27.Text = "Land"
        '
        'cboSearchDate2
        '
        Me.cboSearchDate2.BackColor = System.Drawing.Color.White
        Me.cboSearchDate2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchDate2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchDate2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchDate2.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchDate2.Items.AddRange(New Object() {" ", "=", "<", ">", "<=", ">="})
        Me.cboSearchDate2.Location = New System.Drawing.Point(139, 436)
        Me.cboSearchDate2.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchDate2.Name = "cboSearchDate2"
        Me.cboSearchDate2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchDate2.Size = New System.Drawing.Size(53, 24)
        Me.cboSearchDate2.TabIndex = 16
        '
        '_lblcaption_26
        '
        Me._lblcaption_26.AutoSize = True
        Me._lblcaption_26.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_26.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_26.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_26.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_26.Location = New System.Drawing.Point(21, 228)
        Me._lblcaption_26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_26.Name = "_lblcaption_26"
        Me._lblcaption_26.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_26.Size = New System.Drawing.Size(62, 16)
        Me._lblcaption_26.TabIndex = 96
        Me._lblcaption_26.Tag = "29"
        Me._lblcaption_26.Text = "Telefoon"
        '
        'cboSearchDate1
        '
        Me.cboSearchDate1.BackColor = System.Drawing.Color.White
        Me.cboSearchDate1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSearchDate1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSearchDate1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSearchDate1.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSearchDate1.Items.AddRange(New Object() {" ", "=", ">", "<", ">=", "<="})
        Me.cboSearchDate1.Location = New System.Drawing.Point(139, 406)
        Me.cboSearchDate1.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSearchDate1.Name = "cboSearchDate1"
        Me.cboSearchDate1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSearchDate1.Size = New System.Drawing.Size(53, 24)
        Me.cboSearchDate1.TabIndex = 14
        '
        '_lblcaption_25
        '
        Me._lblcaption_25.AutoSize = True
        Me._lblcaption_25.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_25.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_25.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_25.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_25.Location = New System.Drawing.Point(21, 257)
        Me._lblcaption_25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_25.Name = "_lblcaption_25"
        Me._lblcaption_25.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_25.Size = New System.Drawing.Size(31, 16)
        Me._lblcaption_25.TabIndex = 97
        Me._lblcaption_25.Tag = "30"
        Me._lblcaption_25.Text = "Fax"
        '
        'cboLanguage
        '
        Me.cboLanguage.BackColor = System.Drawing.Color.White
        Me.cboLanguage.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboLanguage.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboLanguage.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboLanguage.Location = New System.Drawing.Point(107, 377)
        Me.cboLanguage.Margin = New System.Windows.Forms.Padding(4)
        Me.cboLanguage.Name = "cboLanguage"
        Me.cboLanguage.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboLanguage.Size = New System.Drawing.Size(203, 24)
        Me.cboLanguage.TabIndex = 13
        '
        '_lblcaption_24
        '
        Me._lblcaption_24.AutoSize = True
        Me._lblcaption_24.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_24.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_24.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_24.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_24.Location = New System.Drawing.Point(21, 287)
        Me._lblcaption_24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_24.Name = "_lblcaption_24"
        Me._lblcaption_24.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_24.Size = New System.Drawing.Size(39, 16)
        Me._lblcaption_24.TabIndex = 98
        Me._lblcaption_24.Tag = "31"
        Me._lblcaption_24.Text = "GSM"
        '
        'txtEmail
        '
        Me.txtEmail.AcceptsReturn = True
        Me.txtEmail.BackColor = System.Drawing.Color.White
        Me.txtEmail.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEmail.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEmail.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEmail.Location = New System.Drawing.Point(107, 347)
        Me.txtEmail.Margin = New System.Windows.Forms.Padding(4)
        Me.txtEmail.MaxLength = 0
        Me.txtEmail.Name = "txtEmail"
        Me.txtEmail.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEmail.Size = New System.Drawing.Size(377, 23)
        Me.txtEmail.TabIndex = 12
        '
        '_lblcaption_23
        '
        Me._lblcaption_23.AutoSize = True
        Me._lblcaption_23.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_23.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_23.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_23.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_23.Location = New System.Drawing.Point(21, 316)
        Me._lblcaption_23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_23.Name = "_lblcaption_23"
        Me._lblcaption_23.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_23.Size = New System.Drawing.Size(47, 16)
        Me._lblcaption_23.TabIndex = 99
        Me._lblcaption_23.Tag = "32"
        Me._lblcaption_23.Text = "E-Mail"
        '
        'txtMobile
        '
        Me.txtMobile.AcceptsReturn = True
        Me.txtMobile.BackColor = System.Drawing.Color.White
        Me.txtMobile.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMobile.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMobile.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMobile.Location = New System.Drawing.Point(107, 287)
        Me.txtMobile.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMobile.MaxLength = 0
        Me.txtMobile.Name = "txtMobile"
        Me.txtMobile.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMobile.Size = New System.Drawing.Size(377, 23)
        Me.txtMobile.TabIndex = 8
        '
        '_lblcaption_22
        '
        Me._lblcaption_22.AutoSize = True
        Me._lblcaption_22.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_22.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_22.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_22.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_22.Location = New System.Drawing.Point(21, 377)
        Me._lblcaption_22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_22.Name = "_lblcaption_22"
        Me._lblcaption_22.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_22.Size = New System.Drawing.Size(38, 16)
        Me._lblcaption_22.TabIndex = 100
        Me._lblcaption_22.Tag = "34"
        Me._lblcaption_22.Text = "Taal "
        '
        'txtFax
        '
        Me.txtFax.AcceptsReturn = True
        Me.txtFax.BackColor = System.Drawing.Color.White
        Me.txtFax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFax.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFax.Location = New System.Drawing.Point(107, 257)
        Me.txtFax.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFax.MaxLength = 0
        Me.txtFax.Name = "txtFax"
        Me.txtFax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFax.Size = New System.Drawing.Size(377, 23)
        Me.txtFax.TabIndex = 7
        '
        '_lblcaption_21
        '
        Me._lblcaption_21.AutoSize = True
        Me._lblcaption_21.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_21.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_21.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_21.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_21.Location = New System.Drawing.Point(21, 406)
        Me._lblcaption_21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_21.Name = "_lblcaption_21"
        Me._lblcaption_21.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_21.Size = New System.Drawing.Size(107, 16)
        Me._lblcaption_21.TabIndex = 101
        Me._lblcaption_21.Tag = "35"
        Me._lblcaption_21.Text = "Geboortedatum"
        '
        'txtPhone
        '
        Me.txtPhone.BackColor = System.Drawing.Color.White
        Me.txtPhone.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPhone.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPhone.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPhone.Location = New System.Drawing.Point(107, 228)
        Me.txtPhone.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPhone.MaxLength = 0
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPhone.Size = New System.Drawing.Size(377, 23)
        Me.txtPhone.TabIndex = 6
        '
        '_lblcaption_19
        '
        Me._lblcaption_19.AutoSize = True
        Me._lblcaption_19.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_19.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_19.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_19.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_19.Location = New System.Drawing.Point(21, 465)
        Me._lblcaption_19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_19.Name = "_lblcaption_19"
        Me._lblcaption_19.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_19.Size = New System.Drawing.Size(106, 16)
        Me._lblcaption_19.TabIndex = 102
        Me._lblcaption_19.Tag = "36"
        Me._lblcaption_19.Text = "Geboorteplaats"
        '
        'txtCountry
        '
        Me.txtCountry.BackColor = System.Drawing.Color.White
        Me.txtCountry.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCountry.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCountry.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCountry.Location = New System.Drawing.Point(107, 198)
        Me.txtCountry.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCountry.MaxLength = 0
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCountry.Size = New System.Drawing.Size(100, 23)
        Me.txtCountry.TabIndex = 5
        '
        '_lblcaption_20
        '
        Me._lblcaption_20.AutoSize = True
        Me._lblcaption_20.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_20.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_20.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_20.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_20.Location = New System.Drawing.Point(107, 437)
        Me._lblcaption_20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_20.Name = "_lblcaption_20"
        Me._lblcaption_20.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_20.Size = New System.Drawing.Size(24, 16)
        Me._lblcaption_20.TabIndex = 104
        Me._lblcaption_20.Tag = "169"
        Me._lblcaption_20.Text = "en"
        '
        'txtCity
        '
        Me.txtCity.BackColor = System.Drawing.Color.White
        Me.txtCity.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCity.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCity.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCity.Location = New System.Drawing.Point(107, 169)
        Me.txtCity.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCity.MaxLength = 0
        Me.txtCity.Name = "txtCity"
        Me.txtCity.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCity.Size = New System.Drawing.Size(377, 23)
        Me.txtCity.TabIndex = 4
        '
        'txtName
        '
        Me.txtName.BackColor = System.Drawing.Color.White
        Me.txtName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtName.Location = New System.Drawing.Point(107, 48)
        Me.txtName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtName.MaxLength = 0
        Me.txtName.Name = "txtName"
        Me.txtName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtName.Size = New System.Drawing.Size(377, 23)
        Me.txtName.TabIndex = 0
        '
        'txtZipcode
        '
        Me.txtZipcode.BackColor = System.Drawing.Color.White
        Me.txtZipcode.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtZipcode.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtZipcode.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtZipcode.Location = New System.Drawing.Point(107, 139)
        Me.txtZipcode.Margin = New System.Windows.Forms.Padding(4)
        Me.txtZipcode.MaxLength = 0
        Me.txtZipcode.Name = "txtZipcode"
        Me.txtZipcode.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtZipcode.Size = New System.Drawing.Size(100, 23)
        Me.txtZipcode.TabIndex = 3
        '
        'txtFirstName
        '
        Me.txtFirstName.BackColor = System.Drawing.Color.White
        Me.txtFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtFirstName.Location = New System.Drawing.Point(107, 80)
        Me.txtFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtFirstName.MaxLength = 0
        Me.txtFirstName.Name = "txtFirstName"
        Me.txtFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtFirstName.Size = New System.Drawing.Size(377, 23)
        Me.txtFirstName.TabIndex = 1
        '
        'txtAdres
        '
        Me.txtAdres.BackColor = System.Drawing.Color.White
        Me.txtAdres.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtAdres.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtAdres.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtAdres.Location = New System.Drawing.Point(107, 110)
        Me.txtAdres.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAdres.MaxLength = 0
        Me.txtAdres.Name = "txtAdres"
        Me.txtAdres.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtAdres.Size = New System.Drawing.Size(377, 23)
        Me.txtAdres.TabIndex = 2
        '
        'Advanced
        '
        Me.Advanced.Controls.Add(Me.chkChangedcustomers)
        Me.Advanced.Controls.Add(Me.Label5)
        Me.Advanced.Controls.Add(Me.Label4)
        Me.Advanced.Controls.Add(Me.nmAge2)
        Me.Advanced.Controls.Add(Me.nmAge1)
        Me.Advanced.Controls.Add(Me.chkAgeExtraPersons)
        Me.Advanced.Controls.Add(Me.chkRefused)
        Me.Advanced.Controls.Add(Me.chkExtraPersons)
        Me.Advanced.Controls.Add(Me._lblcaption_18)
        Me.Advanced.Controls.Add(Me.chkanniversary)
        Me.Advanced.Controls.Add(Me.txtCarPlate)
        Me.Advanced.Controls.Add(Me.dtAnniversary)
        Me.Advanced.Controls.Add(Me._lblcaption_1)
        Me.Advanced.Controls.Add(Me.GroupBox1)
        Me.Advanced.Controls.Add(Me._lblcaption_15)
        Me.Advanced.Controls.Add(Me.chkNOTRefused)
        Me.Advanced.Controls.Add(Me._lblcaption_12)
        Me.Advanced.Controls.Add(Me.chkSociety)
        Me.Advanced.Controls.Add(Me.cboReclame)
        Me.Advanced.Controls.Add(Me.chkCompleteAdress)
        Me.Advanced.Controls.Add(Me._lblcaption_10)
        Me.Advanced.Controls.Add(Me.txtLimit)
        Me.Advanced.Controls.Add(Me.txtPartnerName)
        Me.Advanced.Controls.Add(Me._lblcaption_16)
        Me.Advanced.Controls.Add(Me.txtPartnerFirstName)
        Me.Advanced.Controls.Add(Me.lstCriteria)
        Me.Advanced.Location = New System.Drawing.Point(1, 26)
        Me.Advanced.Margin = New System.Windows.Forms.Padding(4)
        Me.Advanced.Name = "Advanced"
        Me.Advanced.Size = New System.Drawing.Size(553, 604)
        Me.Advanced.TabIndex = 1
        Me.Advanced.Text = "Geavanceerd"
        '
        'chkChangedcustomers
        '
        Me.chkChangedcustomers.AutoSize = True
        Me.chkChangedcustomers.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkChangedcustomers.Location = New System.Drawing.Point(33, 574)
        Me.chkChangedcustomers.Margin = New System.Windows.Forms.Padding(4)
        Me.chkChangedcustomers.Name = "chkChangedcustomers"
        Me.chkChangedcustomers.Size = New System.Drawing.Size(240, 21)
        Me.chkChangedcustomers.TabIndex = 105
        Me.chkChangedcustomers.Text = "Klanten met gewijzigde gegevens"
        Me.ToolTip1.SetToolTip(Me.chkChangedcustomers, "Klanen met gewijzigde gegevens of nieuwe klanten")
        Me.chkChangedcustomers.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(441, 501)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(36, 17)
        Me.Label5.TabIndex = 104
        Me.Label5.Text = "jaar."
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(347, 497)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 17)
        Me.Label4.TabIndex = 103
        Me.Label4.Text = "en"
        '
        'nmAge2
        '
        Me.nmAge2.Location = New System.Drawing.Point(383, 496)
        Me.nmAge2.Margin = New System.Windows.Forms.Padding(4)
        Me.nmAge2.Name = "nmAge2"
        Me.nmAge2.Size = New System.Drawing.Size(51, 22)
        Me.nmAge2.TabIndex = 102
        '
        'nmAge1
        '
        Me.nmAge1.Location = New System.Drawing.Point(288, 496)
        Me.nmAge1.Margin = New System.Windows.Forms.Padding(4)
        Me.nmAge1.Name = "nmAge1"
        Me.nmAge1.Size = New System.Drawing.Size(51, 22)
        Me.nmAge1.TabIndex = 101
        '
        'chkAgeExtraPersons
        '
        Me.chkAgeExtraPersons.AutoSize = True
        Me.chkAgeExtraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAgeExtraPersons.Location = New System.Drawing.Point(24, 496)
        Me.chkAgeExtraPersons.Margin = New System.Windows.Forms.Padding(4)
        Me.chkAgeExtraPersons.Name = "chkAgeExtraPersons"
        Me.chkAgeExtraPersons.Size = New System.Drawing.Size(266, 21)
        Me.chkAgeExtraPersons.TabIndex = 100
        Me.chkAgeExtraPersons.Text = "Leeftijd bijkomende personen tussen "
        Me.chkAgeExtraPersons.UseVisualStyleBackColor = False
        '
        'chkRefused
        '
        Me.chkRefused.AutoSize = True
        Me.chkRefused.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRefused.Location = New System.Drawing.Point(155, 468)
        Me.chkRefused.Margin = New System.Windows.Forms.Padding(4)
        Me.chkRefused.Name = "chkRefused"
        Me.chkRefused.Size = New System.Drawing.Size(98, 21)
        Me.chkRefused.TabIndex = 99
        Me.chkRefused.Text = "Geweigerd"
        Me.chkRefused.UseVisualStyleBackColor = False
        '
        'chkExtraPersons
        '
        Me.chkExtraPersons.AutoSize = True
        Me.chkExtraPersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkExtraPersons.Location = New System.Drawing.Point(207, 540)
        Me.chkExtraPersons.Margin = New System.Windows.Forms.Padding(4)
        Me.chkExtraPersons.Name = "chkExtraPersons"
        Me.chkExtraPersons.Size = New System.Drawing.Size(303, 21)
        Me.chkExtraPersons.TabIndex = 98
        Me.chkExtraPersons.Text = "Zoekfunctie uitbreiden naar extra personen"
        Me.chkExtraPersons.UseVisualStyleBackColor = False
        '
        '_lblcaption_18
        '
        Me._lblcaption_18.AutoSize = True
        Me._lblcaption_18.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_18.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_18.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_18.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_18.Location = New System.Drawing.Point(19, 18)
        Me._lblcaption_18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_18.Name = "_lblcaption_18"
        Me._lblcaption_18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_18.Size = New System.Drawing.Size(95, 16)
        Me._lblcaption_18.TabIndex = 76
        Me._lblcaption_18.Tag = "37"
        Me._lblcaption_18.Text = "Autokenteken"
        '
        'chkanniversary
        '
        Me.chkanniversary.AutoSize = True
        Me.chkanniversary.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkanniversary.Location = New System.Drawing.Point(24, 405)
        Me.chkanniversary.Margin = New System.Windows.Forms.Padding(4)
        Me.chkanniversary.Name = "chkanniversary"
        Me.chkanniversary.Size = New System.Drawing.Size(120, 21)
        Me.chkanniversary.TabIndex = 97
        Me.chkanniversary.Text = "Verjaardag op"
        Me.chkanniversary.UseVisualStyleBackColor = False
        '
        'txtCarPlate
        '
        Me.txtCarPlate.AcceptsReturn = True
        Me.txtCarPlate.BackColor = System.Drawing.Color.White
        Me.txtCarPlate.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCarPlate.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCarPlate.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCarPlate.Location = New System.Drawing.Point(136, 18)
        Me.txtCarPlate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtCarPlate.MaxLength = 0
        Me.txtCarPlate.Name = "txtCarPlate"
        Me.txtCarPlate.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCarPlate.Size = New System.Drawing.Size(129, 23)
        Me.txtCarPlate.TabIndex = 20
        '
        'dtAnniversary
        '
        Me.dtAnniversary.Location = New System.Drawing.Point(155, 401)
        Me.dtAnniversary.Margin = New System.Windows.Forms.Padding(4)
        Me.dtAnniversary.Name = "dtAnniversary"
        Me.dtAnniversary.Size = New System.Drawing.Size(231, 22)
        Me.dtAnniversary.TabIndex = 96
        '
        '_lblcaption_1
        '
        Me._lblcaption_1.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_1.Location = New System.Drawing.Point(27, 538)
        Me._lblcaption_1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_1.Name = "_lblcaption_1"
        Me._lblcaption_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_1.Size = New System.Drawing.Size(45, 17)
        Me._lblcaption_1.TabIndex = 84
        Me._lblcaption_1.Tag = "1354"
        Me._lblcaption_1.Text = "Limit :"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.optMailing2)
        Me.GroupBox1.Controls.Add(Me.optMailing1)
        Me.GroupBox1.Controls.Add(Me.optMailing0)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 343)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(475, 43)
        Me.GroupBox1.TabIndex = 94
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mailing"
        '
        'optMailing2
        '
        Me.optMailing2.AutoSize = True
        Me.optMailing2.Location = New System.Drawing.Point(220, 15)
        Me.optMailing2.Margin = New System.Windows.Forms.Padding(4)
        Me.optMailing2.Name = "optMailing2"
        Me.optMailing2.Size = New System.Drawing.Size(55, 21)
        Me.optMailing2.TabIndex = 27
        Me.optMailing2.Text = "Nee"
        Me.optMailing2.UseVisualStyleBackColor = True
        '
        'optMailing1
        '
        Me.optMailing1.AutoSize = True
        Me.optMailing1.Location = New System.Drawing.Point(144, 15)
        Me.optMailing1.Margin = New System.Windows.Forms.Padding(4)
        Me.optMailing1.Name = "optMailing1"
        Me.optMailing1.Size = New System.Drawing.Size(44, 21)
        Me.optMailing1.TabIndex = 26
        Me.optMailing1.Text = "Ja"
        Me.optMailing1.UseVisualStyleBackColor = True
        '
        'optMailing0
        '
        Me.optMailing0.AutoSize = True
        Me.optMailing0.Checked = True
        Me.optMailing0.Location = New System.Drawing.Point(63, 15)
        Me.optMailing0.Margin = New System.Windows.Forms.Padding(4)
        Me.optMailing0.Name = "optMailing0"
        Me.optMailing0.Size = New System.Drawing.Size(39, 21)
        Me.optMailing0.TabIndex = 25
        Me.optMailing0.TabStop = True
        Me.optMailing0.Text = "--"
        Me.optMailing0.UseVisualStyleBackColor = True
        '
        '_lblcaption_15
        '
        Me._lblcaption_15.AutoSize = True
        Me._lblcaption_15.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_15.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_15.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_15.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_15.Location = New System.Drawing.Point(19, 90)
        Me._lblcaption_15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_15.Name = "_lblcaption_15"
        Me._lblcaption_15.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_15.Size = New System.Drawing.Size(133, 16)
        Me._lblcaption_15.TabIndex = 86
        Me._lblcaption_15.Tag = "278"
        Me._lblcaption_15.Text = "Partner (Voornaam)"
        '
        'chkNOTRefused
        '
        Me.chkNOTRefused.AutoSize = True
        Me.chkNOTRefused.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNOTRefused.Checked = True
        Me.chkNOTRefused.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNOTRefused.Location = New System.Drawing.Point(25, 468)
        Me.chkNOTRefused.Margin = New System.Windows.Forms.Padding(4)
        Me.chkNOTRefused.Name = "chkNOTRefused"
        Me.chkNOTRefused.Size = New System.Drawing.Size(124, 21)
        Me.chkNOTRefused.TabIndex = 30
        Me.chkNOTRefused.Text = "Niet geweigerd"
        Me.chkNOTRefused.UseVisualStyleBackColor = False
        '
        '_lblcaption_12
        '
        Me._lblcaption_12.AutoSize = True
        Me._lblcaption_12.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_12.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_12.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_12.Location = New System.Drawing.Point(19, 124)
        Me._lblcaption_12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_12.Name = "_lblcaption_12"
        Me._lblcaption_12.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_12.Size = New System.Drawing.Size(63, 16)
        Me._lblcaption_12.TabIndex = 81
        Me._lblcaption_12.Tag = "332"
        Me._lblcaption_12.Text = "Reclame"
        '
        'chkSociety
        '
        Me.chkSociety.AutoSize = True
        Me.chkSociety.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSociety.Location = New System.Drawing.Point(155, 439)
        Me.chkSociety.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSociety.Name = "chkSociety"
        Me.chkSociety.Size = New System.Drawing.Size(70, 21)
        Me.chkSociety.TabIndex = 29
        Me.chkSociety.Text = "Bedrijf"
        Me.chkSociety.UseVisualStyleBackColor = False
        '
        'cboReclame
        '
        Me.cboReclame.BackColor = System.Drawing.Color.White
        Me.cboReclame.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReclame.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReclame.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReclame.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReclame.Location = New System.Drawing.Point(164, 124)
        Me.cboReclame.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReclame.Name = "cboReclame"
        Me.cboReclame.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReclame.Size = New System.Drawing.Size(331, 24)
        Me.cboReclame.TabIndex = 23
        '
        'chkCompleteAdress
        '
        Me.chkCompleteAdress.AutoSize = True
        Me.chkCompleteAdress.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCompleteAdress.Location = New System.Drawing.Point(24, 439)
        Me.chkCompleteAdress.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCompleteAdress.Name = "chkCompleteAdress"
        Me.chkCompleteAdress.Size = New System.Drawing.Size(120, 21)
        Me.chkCompleteAdress.TabIndex = 28
        Me.chkCompleteAdress.Text = "Volledig adres"
        Me.chkCompleteAdress.UseVisualStyleBackColor = False
        '
        '_lblcaption_10
        '
        Me._lblcaption_10.AutoSize = True
        Me._lblcaption_10.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_10.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_10.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_10.Location = New System.Drawing.Point(19, 162)
        Me._lblcaption_10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_10.Name = "_lblcaption_10"
        Me._lblcaption_10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_10.Size = New System.Drawing.Size(87, 16)
        Me._lblcaption_10.TabIndex = 82
        Me._lblcaption_10.Tag = "335"
        Me._lblcaption_10.Text = "Klant criteria"
        '
        'txtLimit
        '
        Me.txtLimit.AcceptsReturn = True
        Me.txtLimit.BackColor = System.Drawing.SystemColors.Window
        Me.txtLimit.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLimit.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLimit.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLimit.Location = New System.Drawing.Point(99, 538)
        Me.txtLimit.Margin = New System.Windows.Forms.Padding(4)
        Me.txtLimit.MaxLength = 0
        Me.txtLimit.Name = "txtLimit"
        Me.txtLimit.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLimit.Size = New System.Drawing.Size(85, 23)
        Me.txtLimit.TabIndex = 85
        '
        'txtPartnerName
        '
        Me.txtPartnerName.AcceptsReturn = True
        Me.txtPartnerName.BackColor = System.Drawing.Color.White
        Me.txtPartnerName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartnerName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartnerName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartnerName.Location = New System.Drawing.Point(139, 50)
        Me.txtPartnerName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPartnerName.MaxLength = 0
        Me.txtPartnerName.Name = "txtPartnerName"
        Me.txtPartnerName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartnerName.Size = New System.Drawing.Size(356, 23)
        Me.txtPartnerName.TabIndex = 21
        '
        '_lblcaption_16
        '
        Me._lblcaption_16.AutoSize = True
        Me._lblcaption_16.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_16.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_16.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_16.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_16.Location = New System.Drawing.Point(19, 54)
        Me._lblcaption_16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_16.Name = "_lblcaption_16"
        Me._lblcaption_16.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_16.Size = New System.Drawing.Size(104, 16)
        Me._lblcaption_16.TabIndex = 87
        Me._lblcaption_16.Tag = "277"
        Me._lblcaption_16.Text = "Partner (naam)"
        '
        'txtPartnerFirstName
        '
        Me.txtPartnerFirstName.AcceptsReturn = True
        Me.txtPartnerFirstName.BackColor = System.Drawing.Color.White
        Me.txtPartnerFirstName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPartnerFirstName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPartnerFirstName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPartnerFirstName.Location = New System.Drawing.Point(164, 86)
        Me.txtPartnerFirstName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPartnerFirstName.MaxLength = 0
        Me.txtPartnerFirstName.Name = "txtPartnerFirstName"
        Me.txtPartnerFirstName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPartnerFirstName.Size = New System.Drawing.Size(331, 23)
        Me.txtPartnerFirstName.TabIndex = 22
        '
        'lstCriteria
        '
        Me.lstCriteria.BackColor = System.Drawing.SystemColors.Window
        Me.lstCriteria.CheckOnClick = True
        Me.lstCriteria.Cursor = System.Windows.Forms.Cursors.Default
        Me.lstCriteria.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCriteria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.lstCriteria.Location = New System.Drawing.Point(23, 183)
        Me.lstCriteria.Margin = New System.Windows.Forms.Padding(4)
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstCriteria.Size = New System.Drawing.Size(472, 148)
        Me.lstCriteria.TabIndex = 24
        '
        'Invoice
        '
        Me.Invoice.Controls.Add(Me.txtTVA)
        Me.Invoice.Controls.Add(Me.Label7)
        Me.Invoice.Controls.Add(Me.chkOpenInvoice)
        Me.Invoice.Controls.Add(Me.chkCustomerAccount)
        Me.Invoice.Controls.Add(Me.txtProduct)
        Me.Invoice.Controls.Add(Me.chkInvoice)
        Me.Invoice.Controls.Add(Me.btSelectProduct)
        Me.Invoice.Controls.Add(Me._lblcaption_7)
        Me.Invoice.Controls.Add(Me.dtInvoiceStop)
        Me.Invoice.Controls.Add(Me._lblcaption_8)
        Me.Invoice.Controls.Add(Me.dtInvoiceStart)
        Me.Invoice.Controls.Add(Me._lblcaption_9)
        Me.Invoice.Controls.Add(Me.cboInvoiceYear)
        Me.Invoice.Controls.Add(Me._lblcaption_6)
        Me.Invoice.Controls.Add(Me.txtInvoiceTotal)
        Me.Invoice.Controls.Add(Me.Label34)
        Me.Invoice.Location = New System.Drawing.Point(1, 26)
        Me.Invoice.Margin = New System.Windows.Forms.Padding(4)
        Me.Invoice.Name = "Invoice"
        Me.Invoice.Size = New System.Drawing.Size(553, 604)
        Me.Invoice.TabIndex = 2
        Me.Invoice.Text = "Factuur gegevens"
        '
        'txtTVA
        '
        Me.txtTVA.BackColor = System.Drawing.Color.White
        Me.txtTVA.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTVA.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTVA.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTVA.Location = New System.Drawing.Point(155, 311)
        Me.txtTVA.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTVA.MaxLength = 0
        Me.txtTVA.Name = "txtTVA"
        Me.txtTVA.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTVA.Size = New System.Drawing.Size(323, 23)
        Me.txtTVA.TabIndex = 70
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(19, 315)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(128, 16)
        Me.Label7.TabIndex = 69
        Me.Label7.Tag = "701"
        Me.Label7.Text = "BTW nummer klant"
        '
        'chkOpenInvoice
        '
        Me.chkOpenInvoice.AutoSize = True
        Me.chkOpenInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOpenInvoice.Location = New System.Drawing.Point(23, 276)
        Me.chkOpenInvoice.Margin = New System.Windows.Forms.Padding(4)
        Me.chkOpenInvoice.Name = "chkOpenInvoice"
        Me.chkOpenInvoice.Size = New System.Drawing.Size(164, 21)
        Me.chkOpenInvoice.TabIndex = 68
        Me.chkOpenInvoice.Text = "Openstaande factuur"
        Me.chkOpenInvoice.UseVisualStyleBackColor = False
        '
        'chkCustomerAccount
        '
        Me.chkCustomerAccount.AutoSize = True
        Me.chkCustomerAccount.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCustomerAccount.Location = New System.Drawing.Point(21, 240)
        Me.chkCustomerAccount.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCustomerAccount.Name = "chkCustomerAccount"
        Me.chkCustomerAccount.Size = New System.Drawing.Size(341, 21)
        Me.chkCustomerAccount.TabIndex = 67
        Me.chkCustomerAccount.Text = "Klantenrekening  (bedrag op de klantenrekening)"
        Me.chkCustomerAccount.UseVisualStyleBackColor = False
        '
        'txtProduct
        '
        Me.txtProduct.BackColor = System.Drawing.Color.White
        Me.txtProduct.Location = New System.Drawing.Point(19, 187)
        Me.txtProduct.Margin = New System.Windows.Forms.Padding(4)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.ReadOnly = True
        Me.txtProduct.Size = New System.Drawing.Size(419, 22)
        Me.txtProduct.TabIndex = 66
        '
        'chkInvoice
        '
        Me.chkInvoice.AutoSize = True
        Me.chkInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkInvoice.Location = New System.Drawing.Point(16, 15)
        Me.chkInvoice.Margin = New System.Windows.Forms.Padding(4)
        Me.chkInvoice.Name = "chkInvoice"
        Me.chkInvoice.Size = New System.Drawing.Size(124, 21)
        Me.chkInvoice.TabIndex = 0
        Me.chkInvoice.Text = "Factuur tussen"
        Me.chkInvoice.UseVisualStyleBackColor = False
        '
        'btSelectProduct
        '
        Me.btSelectProduct.Location = New System.Drawing.Point(439, 182)
        Me.btSelectProduct.Margin = New System.Windows.Forms.Padding(4)
        Me.btSelectProduct.Name = "btSelectProduct"
        Me.btSelectProduct.Size = New System.Drawing.Size(40, 33)
        Me.btSelectProduct.TabIndex = 65
        Me.btSelectProduct.UseVisualStyleBackColor = True
        '
        '_lblcaption_7
        '
        Me._lblcaption_7.AutoSize = True
        Me._lblcaption_7.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_7.Location = New System.Drawing.Point(15, 94)
        Me._lblcaption_7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_7.Name = "_lblcaption_7"
        Me._lblcaption_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_7.Size = New System.Drawing.Size(268, 16)
        Me._lblcaption_7.TabIndex = 55
        Me._lblcaption_7.Tag = "701"
        Me._lblcaption_7.Text = "Minimum factureerd bedrag  (per factuur)"
        '
        'dtInvoiceStop
        '
        Me.dtInvoiceStop.Location = New System.Drawing.Point(275, 47)
        Me.dtInvoiceStop.Margin = New System.Windows.Forms.Padding(4)
        Me.dtInvoiceStop.Name = "dtInvoiceStop"
        Me.dtInvoiceStop.Size = New System.Drawing.Size(231, 22)
        Me.dtInvoiceStop.TabIndex = 64
        '
        '_lblcaption_8
        '
        Me._lblcaption_8.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_8.Location = New System.Drawing.Point(15, 118)
        Me._lblcaption_8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_8.Name = "_lblcaption_8"
        Me._lblcaption_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_8.Size = New System.Drawing.Size(12, 21)
        Me._lblcaption_8.TabIndex = 57
        Me._lblcaption_8.Text = "€"
        '
        'dtInvoiceStart
        '
        Me.dtInvoiceStart.Location = New System.Drawing.Point(19, 46)
        Me.dtInvoiceStart.Margin = New System.Windows.Forms.Padding(4)
        Me.dtInvoiceStart.Name = "dtInvoiceStart"
        Me.dtInvoiceStart.Size = New System.Drawing.Size(231, 22)
        Me.dtInvoiceStart.TabIndex = 63
        '
        '_lblcaption_9
        '
        Me._lblcaption_9.AutoSize = True
        Me._lblcaption_9.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_9.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_9.Location = New System.Drawing.Point(133, 122)
        Me._lblcaption_9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_9.Name = "_lblcaption_9"
        Me._lblcaption_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_9.Size = New System.Drawing.Size(19, 16)
        Me._lblcaption_9.TabIndex = 58
        Me._lblcaption_9.Text = "in"
        '
        'cboInvoiceYear
        '
        Me.cboInvoiceYear.BackColor = System.Drawing.Color.White
        Me.cboInvoiceYear.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboInvoiceYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboInvoiceYear.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboInvoiceYear.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboInvoiceYear.Location = New System.Drawing.Point(161, 118)
        Me.cboInvoiceYear.Margin = New System.Windows.Forms.Padding(4)
        Me.cboInvoiceYear.Name = "cboInvoiceYear"
        Me.cboInvoiceYear.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboInvoiceYear.Size = New System.Drawing.Size(75, 24)
        Me.cboInvoiceYear.TabIndex = 59
        '
        '_lblcaption_6
        '
        Me._lblcaption_6.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_6.Location = New System.Drawing.Point(15, 169)
        Me._lblcaption_6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_6.Name = "_lblcaption_6"
        Me._lblcaption_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_6.Size = New System.Drawing.Size(247, 21)
        Me._lblcaption_6.TabIndex = 60
        Me._lblcaption_6.Text = "Product*"
        '
        'txtInvoiceTotal
        '
        Me.txtInvoiceTotal.AcceptsReturn = True
        Me.txtInvoiceTotal.BackColor = System.Drawing.Color.White
        Me.txtInvoiceTotal.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtInvoiceTotal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInvoiceTotal.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtInvoiceTotal.Location = New System.Drawing.Point(47, 118)
        Me.txtInvoiceTotal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInvoiceTotal.MaxLength = 0
        Me.txtInvoiceTotal.Name = "txtInvoiceTotal"
        Me.txtInvoiceTotal.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtInvoiceTotal.Size = New System.Drawing.Size(64, 23)
        Me.txtInvoiceTotal.TabIndex = 56
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.Transparent
        Me.Label34.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label34.Location = New System.Drawing.Point(259, 50)
        Me.Label34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label34.Name = "Label34"
        Me.Label34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label34.Size = New System.Drawing.Size(23, 21)
        Me.Label34.TabIndex = 62
        Me.Label34.Text = "-"
        '
        'reservation
        '
        Me.reservation.Controls.Add(Me.Panel2)
        Me.reservation.Controls.Add(Me.chkReservationLater)
        Me.reservation.Controls.Add(Me.dtReservationLater)
        Me.reservation.Controls.Add(Me.Panel1)
        Me.reservation.Controls.Add(Me.chkreservationon)
        Me.reservation.Controls.Add(Me.dtReservationON)
        Me.reservation.Controls.Add(Me.chkReservationproducts)
        Me.reservation.Controls.Add(Me._lblcaption_0)
        Me.reservation.Controls.Add(Me.chkSearchreservation)
        Me.reservation.Controls.Add(Me._lblcaption_4)
        Me.reservation.Controls.Add(Me.dtResStart)
        Me.reservation.Controls.Add(Me._lblcaption_3)
        Me.reservation.Controls.Add(Me.dtResEnd)
        Me.reservation.Controls.Add(Me._lblcaption_5)
        Me.reservation.Controls.Add(Me.Label1)
        Me.reservation.Controls.Add(Me.cboTarifName)
        Me.reservation.Controls.Add(Me.cboReservationtype)
        Me.reservation.Controls.Add(Me.cboSection)
        Me.reservation.Controls.Add(Me.cboReservationState)
        Me.reservation.Location = New System.Drawing.Point(1, 26)
        Me.reservation.Margin = New System.Windows.Forms.Padding(4)
        Me.reservation.Name = "reservation"
        Me.reservation.Size = New System.Drawing.Size(553, 604)
        Me.reservation.TabIndex = 3
        Me.reservation.Text = "Reserverings gegevens"
        '
        'chkreservationon
        '
        Me.chkreservationon.AutoSize = True
        Me.chkreservationon.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkreservationon.Location = New System.Drawing.Point(29, 300)
        Me.chkreservationon.Margin = New System.Windows.Forms.Padding(4)
        Me.chkreservationon.Name = "chkreservationon"
        Me.chkreservationon.Size = New System.Drawing.Size(127, 21)
        Me.chkreservationon.TabIndex = 102
        Me.chkreservationon.Text = "Reservering op"
        Me.ToolTip1.SetToolTip(Me.chkreservationon, "De klant heeft een lopende reservering op  ....")
        Me.chkreservationon.UseVisualStyleBackColor = False
        '
        'dtReservationON
        '
        Me.dtReservationON.Location = New System.Drawing.Point(168, 297)
        Me.dtReservationON.Margin = New System.Windows.Forms.Padding(4)
        Me.dtReservationON.Name = "dtReservationON"
        Me.dtReservationON.Size = New System.Drawing.Size(231, 22)
        Me.dtReservationON.TabIndex = 101
        '
        'chkReservationproducts
        '
        Me.chkReservationproducts.AutoSize = True
        Me.chkReservationproducts.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkReservationproducts.Location = New System.Drawing.Point(29, 265)
        Me.chkReservationproducts.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReservationproducts.Name = "chkReservationproducts"
        Me.chkReservationproducts.Size = New System.Drawing.Size(253, 21)
        Me.chkReservationproducts.TabIndex = 100
        Me.chkReservationproducts.Text = "Reserveringen met een berekening"
        Me.chkReservationproducts.UseVisualStyleBackColor = False
        '
        '_lblcaption_0
        '
        Me._lblcaption_0.AutoSize = True
        Me._lblcaption_0.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_0.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_0.Location = New System.Drawing.Point(19, 139)
        Me._lblcaption_0.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_0.Name = "_lblcaption_0"
        Me._lblcaption_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_0.Size = New System.Drawing.Size(78, 16)
        Me._lblcaption_0.TabIndex = 96
        Me._lblcaption_0.Tag = "398"
        Me._lblcaption_0.Text = "Tariefnaam"
        '
        'chkSearchreservation
        '
        Me.chkSearchreservation.AutoSize = True
        Me.chkSearchreservation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSearchreservation.Location = New System.Drawing.Point(23, 18)
        Me.chkSearchreservation.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSearchreservation.Name = "chkSearchreservation"
        Me.chkSearchreservation.Size = New System.Drawing.Size(153, 21)
        Me.chkSearchreservation.TabIndex = 0
        Me.chkSearchreservation.Text = "Reservering tussen"
        Me.chkSearchreservation.UseVisualStyleBackColor = False
        '
        '_lblcaption_4
        '
        Me._lblcaption_4.AutoSize = True
        Me._lblcaption_4.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_4.Location = New System.Drawing.Point(23, 220)
        Me._lblcaption_4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_4.Name = "_lblcaption_4"
        Me._lblcaption_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_4.Size = New System.Drawing.Size(47, 16)
        Me._lblcaption_4.TabIndex = 97
        Me._lblcaption_4.Text = "Sectie"
        '
        'dtResStart
        '
        Me.dtResStart.Location = New System.Drawing.Point(23, 54)
        Me.dtResStart.Margin = New System.Windows.Forms.Padding(4)
        Me.dtResStart.Name = "dtResStart"
        Me.dtResStart.Size = New System.Drawing.Size(233, 22)
        Me.dtResStart.TabIndex = 1
        '
        '_lblcaption_3
        '
        Me._lblcaption_3.AutoSize = True
        Me._lblcaption_3.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_3.Location = New System.Drawing.Point(23, 177)
        Me._lblcaption_3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_3.Name = "_lblcaption_3"
        Me._lblcaption_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_3.Size = New System.Drawing.Size(114, 16)
        Me._lblcaption_3.TabIndex = 98
        Me._lblcaption_3.Tag = "162"
        Me._lblcaption_3.Text = "Reservatiestatus"
        '
        'dtResEnd
        '
        Me.dtResEnd.Location = New System.Drawing.Point(292, 54)
        Me.dtResEnd.Margin = New System.Windows.Forms.Padding(4)
        Me.dtResEnd.Name = "dtResEnd"
        Me.dtResEnd.Size = New System.Drawing.Size(233, 22)
        Me.dtResEnd.TabIndex = 2
        '
        '_lblcaption_5
        '
        Me._lblcaption_5.AutoSize = True
        Me._lblcaption_5.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_5.Location = New System.Drawing.Point(19, 103)
        Me._lblcaption_5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_5.Name = "_lblcaption_5"
        Me._lblcaption_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_5.Size = New System.Drawing.Size(103, 16)
        Me._lblcaption_5.TabIndex = 99
        Me._lblcaption_5.Tag = "381"
        Me._lblcaption_5.Text = "Reservatietype"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(271, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(13, 17)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "-"
        '
        'cboTarifName
        '
        Me.cboTarifName.BackColor = System.Drawing.Color.White
        Me.cboTarifName.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboTarifName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTarifName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboTarifName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboTarifName.Location = New System.Drawing.Point(149, 135)
        Me.cboTarifName.Margin = New System.Windows.Forms.Padding(4)
        Me.cboTarifName.Name = "cboTarifName"
        Me.cboTarifName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboTarifName.Size = New System.Drawing.Size(235, 24)
        Me.cboTarifName.TabIndex = 92
        '
        'cboReservationtype
        '
        Me.cboReservationtype.BackColor = System.Drawing.Color.White
        Me.cboReservationtype.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReservationtype.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationtype.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReservationtype.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReservationtype.Location = New System.Drawing.Point(149, 100)
        Me.cboReservationtype.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReservationtype.Name = "cboReservationtype"
        Me.cboReservationtype.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReservationtype.Size = New System.Drawing.Size(235, 24)
        Me.cboReservationtype.TabIndex = 95
        '
        'cboSection
        '
        Me.cboSection.BackColor = System.Drawing.Color.White
        Me.cboSection.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSection.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboSection.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboSection.Location = New System.Drawing.Point(149, 210)
        Me.cboSection.Margin = New System.Windows.Forms.Padding(4)
        Me.cboSection.Name = "cboSection"
        Me.cboSection.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboSection.Size = New System.Drawing.Size(235, 24)
        Me.cboSection.TabIndex = 93
        '
        'cboReservationState
        '
        Me.cboReservationState.BackColor = System.Drawing.Color.White
        Me.cboReservationState.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboReservationState.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboReservationState.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboReservationState.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboReservationState.Location = New System.Drawing.Point(149, 177)
        Me.cboReservationState.Margin = New System.Windows.Forms.Padding(4)
        Me.cboReservationState.Name = "cboReservationState"
        Me.cboReservationState.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboReservationState.Size = New System.Drawing.Size(235, 24)
        Me.cboReservationState.TabIndex = 94
        '
        'Leden
        '
        Me.Leden.Controls.Add(Me.optMember2)
        Me.Leden.Controls.Add(Me.cboMemberFrom)
        Me.Leden.Controls.Add(Me.optMember1)
        Me.Leden.Controls.Add(Me._lblcaption_34)
        Me.Leden.Controls.Add(Me.optMember0)
        Me.Leden.Controls.Add(Me._lblcaption_35)
        Me.Leden.Controls.Add(Me.txtMemberid)
        Me.Leden.Controls.Add(Me._lblcaption_36)
        Me.Leden.Location = New System.Drawing.Point(1, 26)
        Me.Leden.Margin = New System.Windows.Forms.Padding(4)
        Me.Leden.Name = "Leden"
        Me.Leden.Size = New System.Drawing.Size(553, 604)
        Me.Leden.TabIndex = 4
        Me.Leden.TabVisible = False
        Me.Leden.Text = "Leden"
        '
        'optMember2
        '
        Me.optMember2.AutoSize = True
        Me.optMember2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optMember2.Location = New System.Drawing.Point(269, 20)
        Me.optMember2.Margin = New System.Windows.Forms.Padding(4)
        Me.optMember2.Name = "optMember2"
        Me.optMember2.Size = New System.Drawing.Size(55, 21)
        Me.optMember2.TabIndex = 108
        Me.optMember2.Text = "Nee"
        Me.optMember2.UseVisualStyleBackColor = False
        '
        'cboMemberFrom
        '
        Me.cboMemberFrom.BackColor = System.Drawing.Color.White
        Me.cboMemberFrom.Cursor = System.Windows.Forms.Cursors.Default
        Me.cboMemberFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMemberFrom.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cboMemberFrom.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cboMemberFrom.Location = New System.Drawing.Point(117, 60)
        Me.cboMemberFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.cboMemberFrom.Name = "cboMemberFrom"
        Me.cboMemberFrom.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cboMemberFrom.Size = New System.Drawing.Size(399, 24)
        Me.cboMemberFrom.TabIndex = 104
        '
        'optMember1
        '
        Me.optMember1.AutoSize = True
        Me.optMember1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optMember1.Location = New System.Drawing.Point(191, 20)
        Me.optMember1.Margin = New System.Windows.Forms.Padding(4)
        Me.optMember1.Name = "optMember1"
        Me.optMember1.Size = New System.Drawing.Size(44, 21)
        Me.optMember1.TabIndex = 107
        Me.optMember1.Text = "Ja"
        Me.optMember1.UseVisualStyleBackColor = False
        '
        '_lblcaption_34
        '
        Me._lblcaption_34.AutoSize = True
        Me._lblcaption_34.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me._lblcaption_34.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_34.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_34.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_34.Location = New System.Drawing.Point(21, 21)
        Me._lblcaption_34.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_34.Name = "_lblcaption_34"
        Me._lblcaption_34.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_34.Size = New System.Drawing.Size(69, 16)
        Me._lblcaption_34.TabIndex = 101
        Me._lblcaption_34.Tag = "21"
        Me._lblcaption_34.Text = "Active Lid"
        '
        'optMember0
        '
        Me.optMember0.AutoSize = True
        Me.optMember0.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.optMember0.Checked = True
        Me.optMember0.Location = New System.Drawing.Point(117, 21)
        Me.optMember0.Margin = New System.Windows.Forms.Padding(4)
        Me.optMember0.Name = "optMember0"
        Me.optMember0.Size = New System.Drawing.Size(39, 21)
        Me.optMember0.TabIndex = 106
        Me.optMember0.TabStop = True
        Me.optMember0.Text = "--"
        Me.optMember0.UseVisualStyleBackColor = False
        '
        '_lblcaption_35
        '
        Me._lblcaption_35.AutoSize = True
        Me._lblcaption_35.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_35.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_35.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_35.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_35.Location = New System.Drawing.Point(21, 60)
        Me._lblcaption_35.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_35.Name = "_lblcaption_35"
        Me._lblcaption_35.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_35.Size = New System.Drawing.Size(73, 16)
        Me._lblcaption_35.TabIndex = 102
        Me._lblcaption_35.Tag = "1455"
        Me._lblcaption_35.Text = "Active van"
        '
        'txtMemberid
        '
        Me.txtMemberid.AcceptsReturn = True
        Me.txtMemberid.BackColor = System.Drawing.Color.White
        Me.txtMemberid.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMemberid.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMemberid.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMemberid.Location = New System.Drawing.Point(117, 100)
        Me.txtMemberid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtMemberid.MaxLength = 0
        Me.txtMemberid.Name = "txtMemberid"
        Me.txtMemberid.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMemberid.Size = New System.Drawing.Size(399, 23)
        Me.txtMemberid.TabIndex = 105
        '
        '_lblcaption_36
        '
        Me._lblcaption_36.AutoSize = True
        Me._lblcaption_36.BackColor = System.Drawing.Color.Transparent
        Me._lblcaption_36.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblcaption_36.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._lblcaption_36.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblcaption_36.Location = New System.Drawing.Point(21, 100)
        Me._lblcaption_36.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me._lblcaption_36.Name = "_lblcaption_36"
        Me._lblcaption_36.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblcaption_36.Size = New System.Drawing.Size(82, 16)
        Me._lblcaption_36.TabIndex = 103
        Me._lblcaption_36.Tag = "1457"
        Me._lblcaption_36.Text = "Lid nummer"
        '
        'tbAssurance
        '
        Me.tbAssurance.Controls.Add(Me.cbAssurance)
        Me.tbAssurance.Controls.Add(Me.txtPolis)
        Me.tbAssurance.Controls.Add(Me.Label9)
        Me.tbAssurance.Controls.Add(Me.Label8)
        Me.tbAssurance.Location = New System.Drawing.Point(1, 26)
        Me.tbAssurance.Margin = New System.Windows.Forms.Padding(4)
        Me.tbAssurance.Name = "tbAssurance"
        Me.tbAssurance.Size = New System.Drawing.Size(553, 604)
        Me.tbAssurance.TabIndex = 5
        Me.tbAssurance.Text = "Verzekering"
        '
        'cbAssurance
        '
        Me.cbAssurance.FormattingEnabled = True
        Me.cbAssurance.Location = New System.Drawing.Point(156, 53)
        Me.cbAssurance.Margin = New System.Windows.Forms.Padding(4)
        Me.cbAssurance.Name = "cbAssurance"
        Me.cbAssurance.Size = New System.Drawing.Size(267, 24)
        Me.cbAssurance.TabIndex = 3
        '
        'txtPolis
        '
        Me.txtPolis.Location = New System.Drawing.Point(153, 21)
        Me.txtPolis.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPolis.Name = "txtPolis"
        Me.txtPolis.Size = New System.Drawing.Size(271, 22)
        Me.txtPolis.TabIndex = 2
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 57)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(91, 17)
        Me.Label9.TabIndex = 1
        Me.Label9.Text = "Maatschappij"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 22)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 17)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Polis"
        '
        'vsResult
        '
        Me.vsResult.AllowEditing = False
        Me.vsResult.ColumnInfo = resources.GetString("vsResult.ColumnInfo")
        Me.vsResult.Location = New System.Drawing.Point(15, 47)
        Me.vsResult.Margin = New System.Windows.Forms.Padding(4)
        Me.vsResult.Name = "vsResult"
        Me.vsResult.Rows.Count = 1
        Me.vsResult.Rows.DefaultSize = 17
        Me.vsResult.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsResult.Size = New System.Drawing.Size(728, 635)
        Me.vsResult.StyleInfo = resources.GetString("vsResult.StyleInfo")
        Me.vsResult.TabIndex = 0
        Me.vsResult.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btmnNewSearch, Me.btmnRefresh, Me.btmnSearch, Me.ToolStripSeparator1, Me.btmnPrint, Me.mnbtPreview, Me.ToolStripSeparator2, Me.ToolStripButton1, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtFound, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.txtSelected, Me.ToolStripSeparator5, Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 39)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btmnNewSearch
        '
        Me.btmnNewSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnNewSearch.Image = My.Resources.Resources.new_32
        Me.btmnNewSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnNewSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnNewSearch.Name = "btmnNewSearch"
        Me.btmnNewSearch.Size = New System.Drawing.Size(36, 36)
        Me.btmnNewSearch.Text = "Nieuw"
        Me.btmnNewSearch.ToolTipText = "Nieuwe opzoeking"
        '
        'btmnRefresh
        '
        Me.btmnRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnRefresh.Image = My.Resources.Resources.waste_32
        Me.btmnRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnRefresh.Name = "btmnRefresh"
        Me.btmnRefresh.Size = New System.Drawing.Size(36, 36)
        Me.btmnRefresh.Text = "zoeken annuleren"
        Me.btmnRefresh.ToolTipText = "Selectie verwijderen"
        '
        'btmnSearch
        '
        Me.btmnSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnSearch.Image = My.Resources.Resources.find_32
        Me.btmnSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnSearch.Name = "btmnSearch"
        Me.btmnSearch.Size = New System.Drawing.Size(36, 36)
        Me.btmnSearch.Text = "Zoeken"
        Me.btmnSearch.ToolTipText = "Opzoeken"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btmnPrint
        '
        Me.btmnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnPrint.Image = My.Resources.Resources.print_32
        Me.btmnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnPrint.Name = "btmnPrint"
        Me.btmnPrint.Size = New System.Drawing.Size(36, 36)
        Me.btmnPrint.Text = "Afdrukken"
        '
        'mnbtPreview
        '
        Me.mnbtPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.mnbtPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(51, 36)
        Me.mnbtPreview.Text = "ToolStripSplitButton1"
        Me.mnbtPreview.ToolTipText = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(133, 26)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.excell_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Export naar excel"
        Me.ToolStripButton1.ToolTipText = "Exporteer naar excel"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 36)
        Me.ToolStripLabel1.Text = "Gevonden : "
        '
        'txtFound
        '
        Me.txtFound.BackColor = System.Drawing.Color.White
        Me.txtFound.Name = "txtFound"
        Me.txtFound.ReadOnly = True
        Me.txtFound.Size = New System.Drawing.Size(65, 39)
        Me.txtFound.Text = "0"
        Me.txtFound.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(106, 36)
        Me.ToolStripLabel2.Text = "Geselecteerd : "
        '
        'txtSelected
        '
        Me.txtSelected.BackColor = System.Drawing.Color.White
        Me.txtSelected.Name = "txtSelected"
        Me.txtSelected.ReadOnly = True
        Me.txtSelected.Size = New System.Drawing.Size(65, 39)
        Me.txtSelected.Text = "0"
        Me.txtSelected.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "ToolStripButton3"
        '
        'rbReservationCreation1
        '
        Me.rbReservationCreation1.AutoSize = True
        Me.rbReservationCreation1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationCreation1.Checked = True
        Me.rbReservationCreation1.Location = New System.Drawing.Point(39, 41)
        Me.rbReservationCreation1.Name = "rbReservationCreation1"
        Me.rbReservationCreation1.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationCreation1.TabIndex = 103
        Me.rbReservationCreation1.TabStop = True
        Me.rbReservationCreation1.Text = "="
        Me.rbReservationCreation1.UseVisualStyleBackColor = False
        '
        'rbReservationCreation2
        '
        Me.rbReservationCreation2.AutoSize = True
        Me.rbReservationCreation2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationCreation2.Location = New System.Drawing.Point(97, 41)
        Me.rbReservationCreation2.Name = "rbReservationCreation2"
        Me.rbReservationCreation2.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationCreation2.TabIndex = 104
        Me.rbReservationCreation2.Text = "<"
        Me.rbReservationCreation2.UseVisualStyleBackColor = False
        '
        'rbReservationCreation3
        '
        Me.rbReservationCreation3.AutoSize = True
        Me.rbReservationCreation3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationCreation3.Location = New System.Drawing.Point(146, 41)
        Me.rbReservationCreation3.Name = "rbReservationCreation3"
        Me.rbReservationCreation3.Size = New System.Drawing.Size(45, 21)
        Me.rbReservationCreation3.TabIndex = 105
        Me.rbReservationCreation3.Text = "<="
        Me.rbReservationCreation3.UseVisualStyleBackColor = False
        '
        'rbReservationCreation4
        '
        Me.rbReservationCreation4.AutoSize = True
        Me.rbReservationCreation4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationCreation4.Location = New System.Drawing.Point(197, 41)
        Me.rbReservationCreation4.Name = "rbReservationCreation4"
        Me.rbReservationCreation4.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationCreation4.TabIndex = 106
        Me.rbReservationCreation4.Text = ">"
        Me.rbReservationCreation4.UseVisualStyleBackColor = False
        '
        'rbReservationCreation5
        '
        Me.rbReservationCreation5.AutoSize = True
        Me.rbReservationCreation5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationCreation5.Location = New System.Drawing.Point(252, 41)
        Me.rbReservationCreation5.Name = "rbReservationCreation5"
        Me.rbReservationCreation5.Size = New System.Drawing.Size(45, 21)
        Me.rbReservationCreation5.TabIndex = 107
        Me.rbReservationCreation5.Text = ">="
        Me.rbReservationCreation5.UseVisualStyleBackColor = False
        '
        'chkReservationCreatedON
        '
        Me.chkReservationCreatedON.AutoSize = True
        Me.chkReservationCreatedON.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkReservationCreatedON.Location = New System.Drawing.Point(7, 13)
        Me.chkReservationCreatedON.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReservationCreatedON.Name = "chkReservationCreatedON"
        Me.chkReservationCreatedON.Size = New System.Drawing.Size(107, 21)
        Me.chkReservationCreatedON.TabIndex = 108
        Me.chkReservationCreatedON.Text = "Gemaakt op"
        Me.ToolTip1.SetToolTip(Me.chkReservationCreatedON, "De reservering werd gemaakt op gegeven datum ")
        Me.chkReservationCreatedON.UseVisualStyleBackColor = False
        '
        'dtReservationCreatetiondate
        '
        Me.dtReservationCreatetiondate.Location = New System.Drawing.Point(146, 12)
        Me.dtReservationCreatetiondate.Margin = New System.Windows.Forms.Padding(4)
        Me.dtReservationCreatetiondate.Name = "dtReservationCreatetiondate"
        Me.dtReservationCreatetiondate.Size = New System.Drawing.Size(231, 22)
        Me.dtReservationCreatetiondate.TabIndex = 109
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel1.Controls.Add(Me.chkReservationCreatedON)
        Me.Panel1.Controls.Add(Me.dtReservationCreatetiondate)
        Me.Panel1.Controls.Add(Me.rbReservationCreation1)
        Me.Panel1.Controls.Add(Me.rbReservationCreation2)
        Me.Panel1.Controls.Add(Me.rbReservationCreation5)
        Me.Panel1.Controls.Add(Me.rbReservationCreation3)
        Me.Panel1.Controls.Add(Me.rbReservationCreation4)
        Me.Panel1.Location = New System.Drawing.Point(23, 328)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(392, 67)
        Me.Panel1.TabIndex = 110
        '
        'chkReservationLater
        '
        Me.chkReservationLater.AutoSize = True
        Me.chkReservationLater.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkReservationLater.Location = New System.Drawing.Point(29, 402)
        Me.chkReservationLater.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReservationLater.Name = "chkReservationLater"
        Me.chkReservationLater.Size = New System.Drawing.Size(91, 21)
        Me.chkReservationLater.TabIndex = 108
        Me.chkReservationLater.Text = "Later dan"
        Me.ToolTip1.SetToolTip(Me.chkReservationLater, "De reservering start later dan opgegeven datum ")
        Me.chkReservationLater.UseVisualStyleBackColor = False
        '
        'dtReservationLater
        '
        Me.dtReservationLater.Location = New System.Drawing.Point(168, 401)
        Me.dtReservationLater.Margin = New System.Windows.Forms.Padding(4)
        Me.dtReservationLater.Name = "dtReservationLater"
        Me.dtReservationLater.Size = New System.Drawing.Size(231, 22)
        Me.dtReservationLater.TabIndex = 109
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel2.Controls.Add(Me.txtReservationnumber)
        Me.Panel2.Controls.Add(Me.chkReservationNumber)
        Me.Panel2.Controls.Add(Me.rbReservationNumber1)
        Me.Panel2.Controls.Add(Me.rbReservationNumber2)
        Me.Panel2.Controls.Add(Me.rbReservationNumber5)
        Me.Panel2.Controls.Add(Me.rbReservationNumber3)
        Me.Panel2.Controls.Add(Me.rbReservationNumber4)
        Me.Panel2.Location = New System.Drawing.Point(22, 430)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(392, 67)
        Me.Panel2.TabIndex = 111
        '
        'chkReservationNumber
        '
        Me.chkReservationNumber.AutoSize = True
        Me.chkReservationNumber.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkReservationNumber.Location = New System.Drawing.Point(7, 13)
        Me.chkReservationNumber.Margin = New System.Windows.Forms.Padding(4)
        Me.chkReservationNumber.Name = "chkReservationNumber"
        Me.chkReservationNumber.Size = New System.Drawing.Size(158, 21)
        Me.chkReservationNumber.TabIndex = 108
        Me.chkReservationNumber.Text = "Reserveringnummer"
        Me.ToolTip1.SetToolTip(Me.chkReservationNumber, "De reservering voor/na bepaald nummer")
        Me.chkReservationNumber.UseVisualStyleBackColor = False
        '
        'rbReservationNumber1
        '
        Me.rbReservationNumber1.AutoSize = True
        Me.rbReservationNumber1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationNumber1.Checked = True
        Me.rbReservationNumber1.Location = New System.Drawing.Point(39, 41)
        Me.rbReservationNumber1.Name = "rbReservationNumber1"
        Me.rbReservationNumber1.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationNumber1.TabIndex = 103
        Me.rbReservationNumber1.TabStop = True
        Me.rbReservationNumber1.Text = "="
        Me.rbReservationNumber1.UseVisualStyleBackColor = False
        '
        'rbReservationNumber2
        '
        Me.rbReservationNumber2.AutoSize = True
        Me.rbReservationNumber2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationNumber2.Location = New System.Drawing.Point(97, 41)
        Me.rbReservationNumber2.Name = "rbReservationNumber2"
        Me.rbReservationNumber2.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationNumber2.TabIndex = 104
        Me.rbReservationNumber2.Text = "<"
        Me.rbReservationNumber2.UseVisualStyleBackColor = False
        '
        'rbReservationNumber5
        '
        Me.rbReservationNumber5.AutoSize = True
        Me.rbReservationNumber5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationNumber5.Location = New System.Drawing.Point(252, 41)
        Me.rbReservationNumber5.Name = "rbReservationNumber5"
        Me.rbReservationNumber5.Size = New System.Drawing.Size(45, 21)
        Me.rbReservationNumber5.TabIndex = 107
        Me.rbReservationNumber5.Text = ">="
        Me.rbReservationNumber5.UseVisualStyleBackColor = False
        '
        'rbReservationNumber3
        '
        Me.rbReservationNumber3.AutoSize = True
        Me.rbReservationNumber3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationNumber3.Location = New System.Drawing.Point(146, 41)
        Me.rbReservationNumber3.Name = "rbReservationNumber3"
        Me.rbReservationNumber3.Size = New System.Drawing.Size(45, 21)
        Me.rbReservationNumber3.TabIndex = 105
        Me.rbReservationNumber3.Text = "<="
        Me.rbReservationNumber3.UseVisualStyleBackColor = False
        '
        'rbReservationNumber4
        '
        Me.rbReservationNumber4.AutoSize = True
        Me.rbReservationNumber4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.rbReservationNumber4.Location = New System.Drawing.Point(197, 41)
        Me.rbReservationNumber4.Name = "rbReservationNumber4"
        Me.rbReservationNumber4.Size = New System.Drawing.Size(37, 21)
        Me.rbReservationNumber4.TabIndex = 106
        Me.rbReservationNumber4.Text = ">"
        Me.rbReservationNumber4.UseVisualStyleBackColor = False
        '
        'txtReservationnumber
        '
        Me.txtReservationnumber.Location = New System.Drawing.Point(188, 11)
        Me.txtReservationnumber.Name = "txtReservationnumber"
        Me.txtReservationnumber.Size = New System.Drawing.Size(151, 22)
        Me.txtReservationnumber.TabIndex = 112
        Me.ToolTip1.SetToolTip(Me.txtReservationnumber, "Formaat :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    nummer    (huidig jaartal)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "of " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    jaartal,n" & _
                "ummer")
        '
        'frmSearchCustomerSimple
        '
        Me.AcceptButton = Me.btSearch
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 694)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchCustomerSimple"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Opzoeken klant"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.simple.ResumeLayout(False)
        Me.simple.PerformLayout()
        Me.Advanced.ResumeLayout(False)
        Me.Advanced.PerformLayout()
        CType(Me.nmAge2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmAge1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Invoice.ResumeLayout(False)
        Me.Invoice.PerformLayout()
        Me.reservation.ResumeLayout(False)
        Me.reservation.PerformLayout()
        Me.Leden.ResumeLayout(False)
        Me.Leden.PerformLayout()
        Me.tbAssurance.ResumeLayout(False)
        Me.tbAssurance.PerformLayout()
        CType(Me.vsResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
