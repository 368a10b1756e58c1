<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Customer
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Customer))
        Me.lblID = New System.Windows.Forms.Label()
        Me.optSexF = New System.Windows.Forms.RadioButton()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.optSexM = New System.Windows.Forms.RadioButton()
        Me.optSex1 = New System.Windows.Forms.RadioButton()
        Me.CustomerLabel29 = New System.Windows.Forms.Label()
        Me.CustomerLabel32 = New System.Windows.Forms.Label()
        Me.txtbirthdate = New System.Windows.Forms.MaskedTextBox()
        Me.txtIDGiven = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtBirthplace = New System.Windows.Forms.TextBox()
        Me.txtAdress = New System.Windows.Forms.TextBox()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtzipcode = New System.Windows.Forms.TextBox()
        Me.txtfirstname2 = New System.Windows.Forms.TextBox()
        Me.txtfirstname = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.cbTitle = New System.Windows.Forms.ComboBox()
        Me.CustomerLabel15 = New System.Windows.Forms.Label()
        Me.CustomerLabel13 = New System.Windows.Forms.Label()
        Me.CustomerLabel12 = New System.Windows.Forms.Label()
        Me.CustomerLabel11 = New System.Windows.Forms.Label()
        Me.CustomerLabel10 = New System.Windows.Forms.Label()
        Me.CustomerLabel9 = New System.Windows.Forms.Label()
        Me.CustomerLabel8 = New System.Windows.Forms.Label()
        Me.CustomerLabel7 = New System.Windows.Forms.Label()
        Me.CustomerLabel6 = New System.Windows.Forms.Label()
        Me.CustomerLabel5 = New System.Windows.Forms.Label()
        Me.CustomerLabel4 = New System.Windows.Forms.Label()
        Me.CustomerLabel3 = New System.Windows.Forms.Label()
        Me.CustomerLabel2 = New System.Windows.Forms.Label()
        Me.customerLabel1 = New System.Windows.Forms.Label()
        Me.vsResult = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.CustomerLabel14 = New System.Windows.Forms.Label()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.chkChanged = New System.Windows.Forms.CheckBox()
        Me.pnCustomerPart2 = New System.Windows.Forms.Panel()
        Me.picSMS = New System.Windows.Forms.PictureBox()
        Me.cbAdvertising = New JalveRix.vircombo()
        Me.txtCar2 = New System.Windows.Forms.TextBox()
        Me.txtcar1 = New System.Windows.Forms.TextBox()
        Me.CustomerLabel22 = New System.Windows.Forms.Label()
        Me.CustomerLabel30 = New System.Windows.Forms.Label()
        Me.txtemail1 = New System.Windows.Forms.TextBox()
        Me.txtmobile1 = New System.Windows.Forms.TextBox()
        Me.txtPhone1 = New System.Windows.Forms.TextBox()
        Me.CustomerLabel21 = New System.Windows.Forms.Label()
        Me.CustomerLabel19 = New System.Windows.Forms.Label()
        Me.CustomerLabel18 = New System.Windows.Forms.Label()
        Me.gbPartner = New System.Windows.Forms.GroupBox()
        Me.txtbirthdatePartner = New System.Windows.Forms.MaskedTextBox()
        Me.txtBirthplacePartner = New System.Windows.Forms.TextBox()
        Me.CustomerLabel16 = New System.Windows.Forms.Label()
        Me.CustomerLabel17 = New System.Windows.Forms.Label()
        Me.txtPFName = New System.Windows.Forms.TextBox()
        Me.txtPName = New System.Windows.Forms.TextBox()
        Me.CustomerLabel37 = New System.Windows.Forms.Label()
        Me.CustomerLabel36 = New System.Windows.Forms.Label()
        Me.chkMailing = New System.Windows.Forms.CheckBox()
        Me.cbLanguage = New JalveRix.vircombo()
        Me.cbNation = New JalveRix.vircombo()
        Me.cbCountry = New JalveRix.vircombo()
        Me.cbSociety = New JalveRix.vircombo()
        Me.cbType = New JalveRix.vircombo()
        CType(Me.vsResult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnCustomerPart2.SuspendLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbPartner.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblID
        '
        Me.lblID.AutoSize = True
        Me.lblID.Location = New System.Drawing.Point(352, 0)
        Me.lblID.Name = "lblID"
        Me.lblID.Size = New System.Drawing.Size(15, 13)
        Me.lblID.TabIndex = 105
        Me.lblID.Text = "{}"
        Me.lblID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'optSexF
        '
        Me.optSexF.AutoSize = True
        Me.optSexF.Location = New System.Drawing.Point(194, 313)
        Me.optSexF.Name = "optSexF"
        Me.optSexF.Size = New System.Drawing.Size(32, 17)
        Me.optSexF.TabIndex = 19
        Me.optSexF.Text = "V"
        Me.optSexF.UseVisualStyleBackColor = True
        Me.optSexF.Visible = False
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(93, 223)
        Me.txtState.MaxLength = 128
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(320, 20)
        Me.txtState.TabIndex = 12
        '
        'optSexM
        '
        Me.optSexM.AutoSize = True
        Me.optSexM.Location = New System.Drawing.Point(141, 313)
        Me.optSexM.Name = "optSexM"
        Me.optSexM.Size = New System.Drawing.Size(34, 17)
        Me.optSexM.TabIndex = 18
        Me.optSexM.Text = "M"
        Me.optSexM.UseVisualStyleBackColor = True
        Me.optSexM.Visible = False
        '
        'optSex1
        '
        Me.optSex1.AutoSize = True
        Me.optSex1.Checked = True
        Me.optSex1.Location = New System.Drawing.Point(94, 313)
        Me.optSex1.Name = "optSex1"
        Me.optSex1.Size = New System.Drawing.Size(31, 17)
        Me.optSex1.TabIndex = 17
        Me.optSex1.TabStop = True
        Me.optSex1.Text = "?"
        Me.optSex1.UseVisualStyleBackColor = True
        Me.optSex1.Visible = False
        '
        'CustomerLabel29
        '
        Me.CustomerLabel29.AutoSize = True
        Me.CustomerLabel29.Location = New System.Drawing.Point(3, 226)
        Me.CustomerLabel29.Name = "CustomerLabel29"
        Me.CustomerLabel29.Size = New System.Drawing.Size(51, 13)
        Me.CustomerLabel29.TabIndex = 103
        Me.CustomerLabel29.Text = "Provincie"
        '
        'CustomerLabel32
        '
        Me.CustomerLabel32.AutoSize = True
        Me.CustomerLabel32.Location = New System.Drawing.Point(3, 314)
        Me.CustomerLabel32.Name = "CustomerLabel32"
        Me.CustomerLabel32.Size = New System.Drawing.Size(49, 13)
        Me.CustomerLabel32.TabIndex = 97
        Me.CustomerLabel32.Text = "Geslacht"
        Me.CustomerLabel32.Visible = False
        '
        'txtbirthdate
        '
        Me.txtbirthdate.Location = New System.Drawing.Point(93, 252)
        Me.txtbirthdate.Mask = "00/00/0000"
        Me.txtbirthdate.Name = "txtbirthdate"
        Me.txtbirthdate.Size = New System.Drawing.Size(92, 20)
        Me.txtbirthdate.TabIndex = 13
        Me.txtbirthdate.Tag = "7"
        Me.txtbirthdate.ValidatingType = GetType(Date)
        '
        'txtIDGiven
        '
        Me.txtIDGiven.Location = New System.Drawing.Point(274, 282)
        Me.txtIDGiven.MaxLength = 64
        Me.txtIDGiven.Name = "txtIDGiven"
        Me.txtIDGiven.Size = New System.Drawing.Size(139, 20)
        Me.txtIDGiven.TabIndex = 16
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(93, 283)
        Me.txtID.MaxLength = 32
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(92, 20)
        Me.txtID.TabIndex = 15
        '
        'txtBirthplace
        '
        Me.txtBirthplace.Location = New System.Drawing.Point(276, 252)
        Me.txtBirthplace.MaxLength = 64
        Me.txtBirthplace.Name = "txtBirthplace"
        Me.txtBirthplace.Size = New System.Drawing.Size(138, 20)
        Me.txtBirthplace.TabIndex = 14
        '
        'txtAdress
        '
        Me.txtAdress.AcceptsReturn = True
        Me.txtAdress.Location = New System.Drawing.Point(94, 195)
        Me.txtAdress.MaxLength = 128
        Me.txtAdress.Name = "txtAdress"
        Me.txtAdress.Size = New System.Drawing.Size(319, 20)
        Me.txtAdress.TabIndex = 11
        '
        'txtcity
        '
        Me.txtcity.Location = New System.Drawing.Point(235, 169)
        Me.txtcity.MaxLength = 128
        Me.txtcity.Name = "txtcity"
        Me.txtcity.Size = New System.Drawing.Size(178, 20)
        Me.txtcity.TabIndex = 10
        '
        'txtzipcode
        '
        Me.txtzipcode.Location = New System.Drawing.Point(94, 169)
        Me.txtzipcode.MaxLength = 8
        Me.txtzipcode.Name = "txtzipcode"
        Me.txtzipcode.Size = New System.Drawing.Size(74, 20)
        Me.txtzipcode.TabIndex = 9
        '
        'txtfirstname2
        '
        Me.txtfirstname2.Location = New System.Drawing.Point(259, 144)
        Me.txtfirstname2.MaxLength = 64
        Me.txtfirstname2.Name = "txtfirstname2"
        Me.txtfirstname2.Size = New System.Drawing.Size(154, 20)
        Me.txtfirstname2.TabIndex = 8
        '
        'txtfirstname
        '
        Me.txtfirstname.Location = New System.Drawing.Point(94, 144)
        Me.txtfirstname.MaxLength = 64
        Me.txtfirstname.Name = "txtfirstname"
        Me.txtfirstname.Size = New System.Drawing.Size(154, 20)
        Me.txtfirstname.TabIndex = 7
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(94, 117)
        Me.txtname.MaxLength = 128
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(319, 20)
        Me.txtname.TabIndex = 6
        Me.txtname.WordWrap = False
        '
        'cbTitle
        '
        Me.cbTitle.FormattingEnabled = True
        Me.cbTitle.ItemHeight = 13
        Me.cbTitle.Location = New System.Drawing.Point(94, 88)
        Me.cbTitle.Name = "cbTitle"
        Me.cbTitle.Size = New System.Drawing.Size(319, 21)
        Me.cbTitle.TabIndex = 5
        '
        'CustomerLabel15
        '
        Me.CustomerLabel15.AutoSize = True
        Me.CustomerLabel15.Location = New System.Drawing.Point(190, 256)
        Me.CustomerLabel15.Name = "CustomerLabel15"
        Me.CustomerLabel15.Size = New System.Drawing.Size(79, 13)
        Me.CustomerLabel15.TabIndex = 75
        Me.CustomerLabel15.Text = "Geboorteplaats"
        '
        'CustomerLabel13
        '
        Me.CustomerLabel13.AutoSize = True
        Me.CustomerLabel13.Location = New System.Drawing.Point(194, 286)
        Me.CustomerLabel13.Name = "CustomerLabel13"
        Me.CustomerLabel13.Size = New System.Drawing.Size(76, 13)
        Me.CustomerLabel13.TabIndex = 74
        Me.CustomerLabel13.Text = "Uitgereikt door"
        '
        'CustomerLabel12
        '
        Me.CustomerLabel12.AutoSize = True
        Me.CustomerLabel12.Location = New System.Drawing.Point(3, 286)
        Me.CustomerLabel12.Name = "CustomerLabel12"
        Me.CustomerLabel12.Size = New System.Drawing.Size(18, 13)
        Me.CustomerLabel12.TabIndex = 73
        Me.CustomerLabel12.Text = "ID"
        '
        'CustomerLabel11
        '
        Me.CustomerLabel11.AutoSize = True
        Me.CustomerLabel11.Location = New System.Drawing.Point(3, 256)
        Me.CustomerLabel11.Name = "CustomerLabel11"
        Me.CustomerLabel11.Size = New System.Drawing.Size(80, 13)
        Me.CustomerLabel11.TabIndex = 72
        Me.CustomerLabel11.Text = "Geboortedatum"
        '
        'CustomerLabel10
        '
        Me.CustomerLabel10.AutoSize = True
        Me.CustomerLabel10.Location = New System.Drawing.Point(171, 171)
        Me.CustomerLabel10.Name = "CustomerLabel10"
        Me.CustomerLabel10.Size = New System.Drawing.Size(56, 13)
        Me.CustomerLabel10.TabIndex = 71
        Me.CustomerLabel10.Text = "Gemeente"
        '
        'CustomerLabel9
        '
        Me.CustomerLabel9.AutoSize = True
        Me.CustomerLabel9.Location = New System.Drawing.Point(3, 171)
        Me.CustomerLabel9.Name = "CustomerLabel9"
        Me.CustomerLabel9.Size = New System.Drawing.Size(52, 13)
        Me.CustomerLabel9.TabIndex = 70
        Me.CustomerLabel9.Text = "Postcode"
        '
        'CustomerLabel8
        '
        Me.CustomerLabel8.AutoSize = True
        Me.CustomerLabel8.Location = New System.Drawing.Point(4, 197)
        Me.CustomerLabel8.Name = "CustomerLabel8"
        Me.CustomerLabel8.Size = New System.Drawing.Size(34, 13)
        Me.CustomerLabel8.TabIndex = 69
        Me.CustomerLabel8.Text = "Adres"
        '
        'CustomerLabel7
        '
        Me.CustomerLabel7.AutoSize = True
        Me.CustomerLabel7.Location = New System.Drawing.Point(3, 147)
        Me.CustomerLabel7.Name = "CustomerLabel7"
        Me.CustomerLabel7.Size = New System.Drawing.Size(55, 13)
        Me.CustomerLabel7.TabIndex = 68
        Me.CustomerLabel7.Text = "Voornaam"
        '
        'CustomerLabel6
        '
        Me.CustomerLabel6.AutoSize = True
        Me.CustomerLabel6.Location = New System.Drawing.Point(3, 117)
        Me.CustomerLabel6.Name = "CustomerLabel6"
        Me.CustomerLabel6.Size = New System.Drawing.Size(35, 13)
        Me.CustomerLabel6.TabIndex = 67
        Me.CustomerLabel6.Text = "&Naam"
        '
        'CustomerLabel5
        '
        Me.CustomerLabel5.AutoSize = True
        Me.CustomerLabel5.Location = New System.Drawing.Point(3, 91)
        Me.CustomerLabel5.Name = "CustomerLabel5"
        Me.CustomerLabel5.Size = New System.Drawing.Size(84, 13)
        Me.CustomerLabel5.TabIndex = 66
        Me.CustomerLabel5.Text = "Aanspreeknaam"
        '
        'CustomerLabel4
        '
        Me.CustomerLabel4.AutoSize = True
        Me.CustomerLabel4.Location = New System.Drawing.Point(261, 57)
        Me.CustomerLabel4.Name = "CustomerLabel4"
        Me.CustomerLabel4.Size = New System.Drawing.Size(28, 13)
        Me.CustomerLabel4.TabIndex = 65
        Me.CustomerLabel4.Text = "Taal"
        '
        'CustomerLabel3
        '
        Me.CustomerLabel3.AutoSize = True
        Me.CustomerLabel3.Location = New System.Drawing.Point(106, 57)
        Me.CustomerLabel3.Name = "CustomerLabel3"
        Me.CustomerLabel3.Size = New System.Drawing.Size(62, 13)
        Me.CustomerLabel3.TabIndex = 64
        Me.CustomerLabel3.Text = "Nationaliteit"
        '
        'CustomerLabel2
        '
        Me.CustomerLabel2.AutoSize = True
        Me.CustomerLabel2.Location = New System.Drawing.Point(3, 57)
        Me.CustomerLabel2.Name = "CustomerLabel2"
        Me.CustomerLabel2.Size = New System.Drawing.Size(31, 13)
        Me.CustomerLabel2.TabIndex = 63
        Me.CustomerLabel2.Text = "Land"
        '
        'customerLabel1
        '
        Me.customerLabel1.AutoSize = True
        Me.customerLabel1.Location = New System.Drawing.Point(3, 6)
        Me.customerLabel1.Name = "customerLabel1"
        Me.customerLabel1.Size = New System.Drawing.Size(70, 13)
        Me.customerLabel1.TabIndex = 59
        Me.customerLabel1.Text = "Type contact"
        '
        'vsResult
        '
        Me.vsResult.AllowEditing = False
        Me.vsResult.ColumnInfo = resources.GetString("vsResult.ColumnInfo")
        Me.vsResult.ExtendLastCol = True
        Me.vsResult.Location = New System.Drawing.Point(3, 143)
        Me.vsResult.Name = "vsResult"
        Me.vsResult.Rows.DefaultSize = 17
        Me.vsResult.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsResult.Size = New System.Drawing.Size(413, 388)
        Me.vsResult.TabIndex = 110
        Me.vsResult.Visible = False
        Me.vsResult.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'CustomerLabel14
        '
        Me.CustomerLabel14.AutoSize = True
        Me.CustomerLabel14.Location = New System.Drawing.Point(106, 30)
        Me.CustomerLabel14.Name = "CustomerLabel14"
        Me.CustomerLabel14.Size = New System.Drawing.Size(36, 13)
        Me.CustomerLabel14.TabIndex = 112
        Me.CustomerLabel14.Text = "Bedrijf"
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'chkChanged
        '
        Me.chkChanged.AutoSize = True
        Me.chkChanged.Location = New System.Drawing.Point(398, 1)
        Me.chkChanged.Name = "chkChanged"
        Me.chkChanged.Size = New System.Drawing.Size(15, 14)
        Me.chkChanged.TabIndex = 116
        Me.C1SuperTooltip1.SetToolTip(Me.chkChanged, "Aangeven dat de gegevens van deze klant gewijzigd zijn.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Dit kan gereset worden via menu " & _
        "onderhoud.")
        Me.chkChanged.UseVisualStyleBackColor = True
        '
        'pnCustomerPart2
        '
        Me.pnCustomerPart2.Controls.Add(Me.picSMS)
        Me.pnCustomerPart2.Controls.Add(Me.cbAdvertising)
        Me.pnCustomerPart2.Controls.Add(Me.txtCar2)
        Me.pnCustomerPart2.Controls.Add(Me.txtcar1)
        Me.pnCustomerPart2.Controls.Add(Me.CustomerLabel22)
        Me.pnCustomerPart2.Controls.Add(Me.CustomerLabel30)
        Me.pnCustomerPart2.Controls.Add(Me.txtemail1)
        Me.pnCustomerPart2.Controls.Add(Me.txtmobile1)
        Me.pnCustomerPart2.Controls.Add(Me.txtPhone1)
        Me.pnCustomerPart2.Controls.Add(Me.CustomerLabel21)
        Me.pnCustomerPart2.Controls.Add(Me.CustomerLabel19)
        Me.pnCustomerPart2.Controls.Add(Me.CustomerLabel18)
        Me.pnCustomerPart2.Controls.Add(Me.gbPartner)
        Me.pnCustomerPart2.Controls.Add(Me.chkMailing)
        Me.pnCustomerPart2.Location = New System.Drawing.Point(5, 306)
        Me.pnCustomerPart2.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.pnCustomerPart2.Name = "pnCustomerPart2"
        Me.pnCustomerPart2.Size = New System.Drawing.Size(407, 214)
        Me.pnCustomerPart2.TabIndex = 20
        '
        'picSMS
        '
        Me.picSMS.Image = My.Resources.Resources.sms_32
        Me.picSMS.Location = New System.Drawing.Point(373, 0)
        Me.picSMS.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.picSMS.Name = "picSMS"
        Me.picSMS.Size = New System.Drawing.Size(29, 24)
        Me.picSMS.TabIndex = 134
        Me.picSMS.TabStop = False
        Me.picSMS.Visible = False
        '
        'cbAdvertising
        '
        Me.cbAdvertising.Location = New System.Drawing.Point(88, 185)
        Me.cbAdvertising.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbAdvertising.Name = "cbAdvertising"
        Me.cbAdvertising.SelectedIndex = -1
        Me.cbAdvertising.selectedItem = Nothing
        Me.cbAdvertising.Size = New System.Drawing.Size(166, 19)
        Me.cbAdvertising.TabIndex = 28
        Me.cbAdvertising.TabStop = False
        '
        'txtCar2
        '
        Me.txtCar2.AcceptsReturn = True
        Me.txtCar2.Location = New System.Drawing.Point(206, 61)
        Me.txtCar2.Name = "txtCar2"
        Me.txtCar2.Size = New System.Drawing.Size(111, 20)
        Me.txtCar2.TabIndex = 22
        '
        'txtcar1
        '
        Me.txtcar1.AcceptsReturn = True
        Me.txtcar1.Location = New System.Drawing.Point(88, 61)
        Me.txtcar1.Name = "txtcar1"
        Me.txtcar1.Size = New System.Drawing.Size(111, 20)
        Me.txtcar1.TabIndex = 21
        '
        'CustomerLabel22
        '
        Me.CustomerLabel22.AutoSize = True
        Me.CustomerLabel22.Location = New System.Drawing.Point(0, 188)
        Me.CustomerLabel22.Name = "CustomerLabel22"
        Me.CustomerLabel22.Size = New System.Drawing.Size(59, 13)
        Me.CustomerLabel22.TabIndex = 129
        Me.CustomerLabel22.Text = "Advertising"
        '
        'CustomerLabel30
        '
        Me.CustomerLabel30.AutoSize = True
        Me.CustomerLabel30.Location = New System.Drawing.Point(0, 64)
        Me.CustomerLabel30.Name = "CustomerLabel30"
        Me.CustomerLabel30.Size = New System.Drawing.Size(77, 13)
        Me.CustomerLabel30.TabIndex = 133
        Me.CustomerLabel30.Text = "Auto kenteken"
        '
        'txtemail1
        '
        Me.txtemail1.Location = New System.Drawing.Point(88, 32)
        Me.txtemail1.Name = "txtemail1"
        Me.txtemail1.Size = New System.Drawing.Size(319, 20)
        Me.txtemail1.TabIndex = 20
        '
        'txtmobile1
        '
        Me.txtmobile1.AcceptsReturn = True
        Me.txtmobile1.Location = New System.Drawing.Point(269, 4)
        Me.txtmobile1.Name = "txtmobile1"
        Me.txtmobile1.Size = New System.Drawing.Size(101, 20)
        Me.txtmobile1.TabIndex = 19
        '
        'txtPhone1
        '
        Me.txtPhone1.AcceptsReturn = True
        Me.txtPhone1.Location = New System.Drawing.Point(88, 6)
        Me.txtPhone1.Name = "txtPhone1"
        Me.txtPhone1.Size = New System.Drawing.Size(110, 20)
        Me.txtPhone1.TabIndex = 18
        '
        'CustomerLabel21
        '
        Me.CustomerLabel21.AutoSize = True
        Me.CustomerLabel21.Location = New System.Drawing.Point(0, 37)
        Me.CustomerLabel21.Name = "CustomerLabel21"
        Me.CustomerLabel21.Size = New System.Drawing.Size(32, 13)
        Me.CustomerLabel21.TabIndex = 132
        Me.CustomerLabel21.Text = "Email"
        '
        'CustomerLabel19
        '
        Me.CustomerLabel19.AutoSize = True
        Me.CustomerLabel19.Location = New System.Drawing.Point(225, 6)
        Me.CustomerLabel19.Name = "CustomerLabel19"
        Me.CustomerLabel19.Size = New System.Drawing.Size(31, 13)
        Me.CustomerLabel19.TabIndex = 131
        Me.CustomerLabel19.Text = "GSM"
        '
        'CustomerLabel18
        '
        Me.CustomerLabel18.AutoSize = True
        Me.CustomerLabel18.Location = New System.Drawing.Point(0, 8)
        Me.CustomerLabel18.Name = "CustomerLabel18"
        Me.CustomerLabel18.Size = New System.Drawing.Size(49, 13)
        Me.CustomerLabel18.TabIndex = 130
        Me.CustomerLabel18.Text = "Telefoon"
        '
        'gbPartner
        '
        Me.gbPartner.Controls.Add(Me.txtbirthdatePartner)
        Me.gbPartner.Controls.Add(Me.txtBirthplacePartner)
        Me.gbPartner.Controls.Add(Me.CustomerLabel16)
        Me.gbPartner.Controls.Add(Me.CustomerLabel17)
        Me.gbPartner.Controls.Add(Me.txtPFName)
        Me.gbPartner.Controls.Add(Me.txtPName)
        Me.gbPartner.Controls.Add(Me.CustomerLabel37)
        Me.gbPartner.Controls.Add(Me.CustomerLabel36)
        Me.gbPartner.Location = New System.Drawing.Point(1, 87)
        Me.gbPartner.Name = "gbPartner"
        Me.gbPartner.Size = New System.Drawing.Size(408, 92)
        Me.gbPartner.TabIndex = 23
        Me.gbPartner.TabStop = False
        Me.gbPartner.Text = "Partner"
        '
        'txtbirthdatePartner
        '
        Me.txtbirthdatePartner.Location = New System.Drawing.Point(92, 66)
        Me.txtbirthdatePartner.Mask = "00/00/0000"
        Me.txtbirthdatePartner.Name = "txtbirthdatePartner"
        Me.txtbirthdatePartner.Size = New System.Drawing.Size(81, 20)
        Me.txtbirthdatePartner.TabIndex = 26
        Me.txtbirthdatePartner.Tag = "7"
        Me.txtbirthdatePartner.ValidatingType = GetType(Date)
        '
        'txtBirthplacePartner
        '
        Me.txtBirthplacePartner.Location = New System.Drawing.Point(275, 66)
        Me.txtBirthplacePartner.MaxLength = 64
        Me.txtBirthplacePartner.Name = "txtBirthplacePartner"
        Me.txtBirthplacePartner.Size = New System.Drawing.Size(125, 20)
        Me.txtBirthplacePartner.TabIndex = 27
        '
        'CustomerLabel16
        '
        Me.CustomerLabel16.AutoSize = True
        Me.CustomerLabel16.Location = New System.Drawing.Point(190, 70)
        Me.CustomerLabel16.Name = "CustomerLabel16"
        Me.CustomerLabel16.Size = New System.Drawing.Size(79, 13)
        Me.CustomerLabel16.TabIndex = 115
        Me.CustomerLabel16.Text = "Geboorteplaats"
        '
        'CustomerLabel17
        '
        Me.CustomerLabel17.AutoSize = True
        Me.CustomerLabel17.Location = New System.Drawing.Point(6, 70)
        Me.CustomerLabel17.Name = "CustomerLabel17"
        Me.CustomerLabel17.Size = New System.Drawing.Size(80, 13)
        Me.CustomerLabel17.TabIndex = 114
        Me.CustomerLabel17.Text = "Geboortedatum"
        '
        'txtPFName
        '
        Me.txtPFName.Location = New System.Drawing.Point(90, 40)
        Me.txtPFName.Name = "txtPFName"
        Me.txtPFName.Size = New System.Drawing.Size(312, 20)
        Me.txtPFName.TabIndex = 25
        '
        'txtPName
        '
        Me.txtPName.Location = New System.Drawing.Point(90, 15)
        Me.txtPName.Name = "txtPName"
        Me.txtPName.Size = New System.Drawing.Size(312, 20)
        Me.txtPName.TabIndex = 24
        '
        'CustomerLabel37
        '
        Me.CustomerLabel37.AutoSize = True
        Me.CustomerLabel37.Location = New System.Drawing.Point(6, 43)
        Me.CustomerLabel37.Name = "CustomerLabel37"
        Me.CustomerLabel37.Size = New System.Drawing.Size(55, 13)
        Me.CustomerLabel37.TabIndex = 111
        Me.CustomerLabel37.Text = "Voornaam"
        '
        'CustomerLabel36
        '
        Me.CustomerLabel36.AutoSize = True
        Me.CustomerLabel36.Location = New System.Drawing.Point(6, 18)
        Me.CustomerLabel36.Name = "CustomerLabel36"
        Me.CustomerLabel36.Size = New System.Drawing.Size(35, 13)
        Me.CustomerLabel36.TabIndex = 110
        Me.CustomerLabel36.Text = "Naam"
        '
        'chkMailing
        '
        Me.chkMailing.AutoSize = True
        Me.chkMailing.Location = New System.Drawing.Point(261, 187)
        Me.chkMailing.Name = "chkMailing"
        Me.chkMailing.Size = New System.Drawing.Size(59, 17)
        Me.chkMailing.TabIndex = 29
        Me.chkMailing.Text = "Mailing"
        Me.chkMailing.UseVisualStyleBackColor = True
        '
        'cbLanguage
        '
        Me.cbLanguage.Location = New System.Drawing.Point(295, 54)
        Me.cbLanguage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbLanguage.Name = "cbLanguage"
        Me.cbLanguage.SelectedIndex = -1
        Me.cbLanguage.selectedItem = Nothing
        Me.cbLanguage.Size = New System.Drawing.Size(118, 19)
        Me.cbLanguage.TabIndex = 5
        '
        'cbNation
        '
        Me.cbNation.Location = New System.Drawing.Point(175, 54)
        Me.cbNation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbNation.Name = "cbNation"
        Me.cbNation.SelectedIndex = -1
        Me.cbNation.selectedItem = Nothing
        Me.cbNation.Size = New System.Drawing.Size(59, 19)
        Me.cbNation.TabIndex = 4
        '
        'cbCountry
        '
        Me.cbCountry.Location = New System.Drawing.Point(36, 54)
        Me.cbCountry.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbCountry.Name = "cbCountry"
        Me.cbCountry.SelectedIndex = -1
        Me.cbCountry.selectedItem = Nothing
        Me.cbCountry.Size = New System.Drawing.Size(64, 19)
        Me.cbCountry.TabIndex = 3
        '
        'cbSociety
        '
        Me.cbSociety.Location = New System.Drawing.Point(160, 26)
        Me.cbSociety.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbSociety.Name = "cbSociety"
        Me.cbSociety.SelectedIndex = -1
        Me.cbSociety.selectedItem = Nothing
        Me.cbSociety.Size = New System.Drawing.Size(217, 19)
        Me.cbSociety.TabIndex = 2
        '
        'cbType
        '
        Me.cbType.Location = New System.Drawing.Point(79, 0)
        Me.cbType.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbType.Name = "cbType"
        Me.cbType.SelectedIndex = -1
        Me.cbType.selectedItem = Nothing
        Me.cbType.Size = New System.Drawing.Size(155, 19)
        Me.cbType.TabIndex = 1
        '
        'Customer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.BackColor = System.Drawing.Color.Transparent
        Me.Controls.Add(Me.vsResult)
        Me.Controls.Add(Me.pnCustomerPart2)
        Me.Controls.Add(Me.cbLanguage)
        Me.Controls.Add(Me.cbNation)
        Me.Controls.Add(Me.cbCountry)
        Me.Controls.Add(Me.cbSociety)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.chkChanged)
        Me.Controls.Add(Me.CustomerLabel14)
        Me.Controls.Add(Me.lblID)
        Me.Controls.Add(Me.optSexF)
        Me.Controls.Add(Me.txtState)
        Me.Controls.Add(Me.optSexM)
        Me.Controls.Add(Me.optSex1)
        Me.Controls.Add(Me.CustomerLabel29)
        Me.Controls.Add(Me.CustomerLabel32)
        Me.Controls.Add(Me.txtbirthdate)
        Me.Controls.Add(Me.txtIDGiven)
        Me.Controls.Add(Me.txtID)
        Me.Controls.Add(Me.txtBirthplace)
        Me.Controls.Add(Me.txtAdress)
        Me.Controls.Add(Me.txtcity)
        Me.Controls.Add(Me.txtzipcode)
        Me.Controls.Add(Me.txtfirstname2)
        Me.Controls.Add(Me.txtfirstname)
        Me.Controls.Add(Me.txtname)
        Me.Controls.Add(Me.cbTitle)
        Me.Controls.Add(Me.CustomerLabel15)
        Me.Controls.Add(Me.CustomerLabel13)
        Me.Controls.Add(Me.CustomerLabel12)
        Me.Controls.Add(Me.CustomerLabel11)
        Me.Controls.Add(Me.CustomerLabel10)
        Me.Controls.Add(Me.CustomerLabel9)
        Me.Controls.Add(Me.CustomerLabel8)
        Me.Controls.Add(Me.CustomerLabel7)
        Me.Controls.Add(Me.CustomerLabel6)
        Me.Controls.Add(Me.CustomerLabel5)
        Me.Controls.Add(Me.CustomerLabel4)
        Me.Controls.Add(Me.CustomerLabel3)
        Me.Controls.Add(Me.CustomerLabel2)
        Me.Controls.Add(Me.customerLabel1)
        Me.Margin = New System.Windows.Forms.Padding(0)
        Me.Name = "Customer"
        Me.Size = New System.Drawing.Size(419, 559)
        CType(Me.vsResult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnCustomerPart2.ResumeLayout(False)
        Me.pnCustomerPart2.PerformLayout()
        CType(Me.picSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbPartner.ResumeLayout(False)
        Me.gbPartner.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblID As System.Windows.Forms.Label
    Friend WithEvents optSexF As System.Windows.Forms.RadioButton
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents optSexM As System.Windows.Forms.RadioButton
    Friend WithEvents optSex1 As System.Windows.Forms.RadioButton
    Friend WithEvents CustomerLabel29 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel32 As System.Windows.Forms.Label
    Friend WithEvents txtbirthdate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtIDGiven As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtBirthplace As System.Windows.Forms.TextBox
    Friend WithEvents txtAdress As System.Windows.Forms.TextBox
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtzipcode As System.Windows.Forms.TextBox
    Friend WithEvents txtfirstname2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfirstname As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents cbTitle As System.Windows.Forms.ComboBox
    Friend WithEvents CustomerLabel15 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel13 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel12 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel11 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel10 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel9 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel8 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel7 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel6 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel5 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel4 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel3 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel2 As System.Windows.Forms.Label
    Friend WithEvents customerLabel1 As System.Windows.Forms.Label
    Friend WithEvents vsResult As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents CustomerLabel14 As System.Windows.Forms.Label
    Friend WithEvents chkChanged As System.Windows.Forms.CheckBox
    Friend WithEvents cbType As JalveRix.vircombo
    Friend WithEvents cbSociety As JalveRix.vircombo
    Friend WithEvents cbCountry As JalveRix.vircombo
    Friend WithEvents cbNation As JalveRix.vircombo
    Friend WithEvents cbLanguage As JalveRix.vircombo
    Private WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents pnCustomerPart2 As System.Windows.Forms.Panel
    Friend WithEvents cbAdvertising As JalveRix.vircombo
    Friend WithEvents txtCar2 As System.Windows.Forms.TextBox
    Friend WithEvents txtcar1 As System.Windows.Forms.TextBox
    Friend WithEvents CustomerLabel22 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel30 As System.Windows.Forms.Label
    Friend WithEvents txtemail1 As System.Windows.Forms.TextBox
    Friend WithEvents txtmobile1 As System.Windows.Forms.TextBox
    Friend WithEvents txtPhone1 As System.Windows.Forms.TextBox
    Friend WithEvents CustomerLabel21 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel19 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel18 As System.Windows.Forms.Label
    Friend WithEvents gbPartner As System.Windows.Forms.GroupBox
    Friend WithEvents txtbirthdatePartner As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtBirthplacePartner As System.Windows.Forms.TextBox
    Friend WithEvents CustomerLabel16 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel17 As System.Windows.Forms.Label
    Friend WithEvents txtPFName As System.Windows.Forms.TextBox
    Friend WithEvents txtPName As System.Windows.Forms.TextBox
    Friend WithEvents CustomerLabel37 As System.Windows.Forms.Label
    Friend WithEvents CustomerLabel36 As System.Windows.Forms.Label
    Friend WithEvents chkMailing As System.Windows.Forms.CheckBox
    Friend WithEvents picSMS As System.Windows.Forms.PictureBox

End Class
