Partial Class frmValvaDexDashBoard
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnSearch = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.cbSearchModus = New System.Windows.Forms.ComboBox()
        Me.cbSearchStatus = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txtSearchObject = New System.Windows.Forms.TextBox()
        Me.txtSearchAlias = New System.Windows.Forms.TextBox()
        Me.txtSearchID = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.label24 = New System.Windows.Forms.Label()
        Me.rbSearchPT = New System.Windows.Forms.RadioButton()
        Me.rbSearchMW = New System.Windows.Forms.RadioButton()
        Me.rbSearchME = New System.Windows.Forms.RadioButton()
        Me.rbSearchPW = New System.Windows.Forms.RadioButton()
        Me.rbSearchPE = New System.Windows.Forms.RadioButton()
        Me.rbSearchAll = New System.Windows.Forms.RadioButton()
        Me.pnDashboard = New System.Windows.Forms.Panel()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.lstDash = New System.Windows.Forms.ListView()
        Me.pncontent = New System.Windows.Forms.Panel()
        Me.grValvaDex01 = New System.Windows.Forms.GroupBox()
        Me.cbValvaDex01Restriction = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblValvaDex01Price = New System.Windows.Forms.Label()
        Me.chkOverPowered = New System.Windows.Forms.CheckBox()
        Me.txtValvaDex01Status = New System.Windows.Forms.TextBox()
        Me.btValvadex01Reset = New System.Windows.Forms.Button()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.txtValvaDex01Current = New System.Windows.Forms.TextBox()
        Me.txtValvadex01TotalValue = New System.Windows.Forms.TextBox()
        Me.txtValvaDex01Pulse = New System.Windows.Forms.TextBox()
        Me.nmValvadex01Value = New System.Windows.Forms.NumericUpDown()
        Me.btValvaDex01Sales = New System.Windows.Forms.Button()
        Me.btValvaDex01Add = New System.Windows.Forms.Button()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbValvaDex01OFF = New System.Windows.Forms.RadioButton()
        Me.rbValvaDex01ON = New System.Windows.Forms.RadioButton()
        Me.rbValvaDex01Normal = New System.Windows.Forms.RadioButton()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.grValvaDex04 = New System.Windows.Forms.GroupBox()
        Me.btmwStart = New System.Windows.Forms.Button()
        Me.grmw2 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.lblmw2 = New System.Windows.Forms.Label()
        Me.grmw1 = New System.Windows.Forms.GroupBox()
        Me.lblmw1 = New System.Windows.Forms.Label()
        Me.grValvaDex03 = New System.Windows.Forms.GroupBox()
        Me.btMeStart = New System.Windows.Forms.Button()
        Me.grme2 = New System.Windows.Forms.GroupBox()
        Me.lblme2 = New System.Windows.Forms.Label()
        Me.grme1 = New System.Windows.Forms.GroupBox()
        Me.lblme1 = New System.Windows.Forms.Label()
        Me.grValvaDex05 = New System.Windows.Forms.GroupBox()
        Me.lblValvaDex05Price = New System.Windows.Forms.Label()
        Me.txtValvaDex05Status = New System.Windows.Forms.TextBox()
        Me.btValvaDex05Reset = New System.Windows.Forms.Button()
        Me.txtValvaDex05Time = New System.Windows.Forms.TextBox()
        Me.nmValvaDex05Value = New System.Windows.Forms.NumericUpDown()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.rbValvaDex05OFF = New System.Windows.Forms.RadioButton()
        Me.rbValvaDex05ON = New System.Windows.Forms.RadioButton()
        Me.rbValvaDex05Normal = New System.Windows.Forms.RadioButton()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.grValvaDex02 = New System.Windows.Forms.GroupBox()
        Me.lblValvaDex02Price = New System.Windows.Forms.Label()
        Me.txtValvadex02Status = New System.Windows.Forms.TextBox()
        Me.btValvaDex02Reset = New System.Windows.Forms.Button()
        Me.txtValvadex02CurrentValue = New System.Windows.Forms.TextBox()
        Me.txtValvadex02Pulse = New System.Windows.Forms.TextBox()
        Me.nmValvaDex02Value = New System.Windows.Forms.NumericUpDown()
        Me.btValvaDex02Sales = New System.Windows.Forms.Button()
        Me.btValvaDex02Add = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.rbValvaDex02OFF = New System.Windows.Forms.RadioButton()
        Me.rbValvadex02ON = New System.Windows.Forms.RadioButton()
        Me.rbValvaDex02Normal = New System.Windows.Forms.RadioButton()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.pnfooter = New System.Windows.Forms.Panel()
        Me.pnalert = New System.Windows.Forms.Panel()
        Me.chkSMSStart = New System.Windows.Forms.CheckBox()
        Me.chkEmailEnd = New System.Windows.Forms.CheckBox()
        Me.chkSMSLow = New System.Windows.Forms.CheckBox()
        Me.chkEmailLow = New System.Windows.Forms.CheckBox()
        Me.chkSMSEND = New System.Windows.Forms.CheckBox()
        Me.chkEmailStart = New System.Windows.Forms.CheckBox()
        Me.txtNotificationmail = New System.Windows.Forms.TextBox()
        Me.txtNotificationPhone = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.pnUnitInfo = New System.Windows.Forms.Panel()
        Me.txtObject = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtAlias = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btVoicher = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btSelection = New System.Windows.Forms.ToolStripButton()
        Me.btSelectionCancel = New System.Windows.Forms.ToolStripButton()
        Me.pnSearch.SuspendLayout()
        Me.pnDashboard.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.pncontent.SuspendLayout()
        Me.grValvaDex01.SuspendLayout()
        CType(Me.nmValvadex01Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grValvaDex04.SuspendLayout()
        Me.grmw2.SuspendLayout()
        Me.grmw1.SuspendLayout()
        Me.grValvaDex03.SuspendLayout()
        Me.grme2.SuspendLayout()
        Me.grme1.SuspendLayout()
        Me.grValvaDex05.SuspendLayout()
        CType(Me.nmValvaDex05Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grValvaDex02.SuspendLayout()
        CType(Me.nmValvaDex02Value, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnfooter.SuspendLayout()
        Me.pnalert.SuspendLayout()
        Me.pnUnitInfo.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnSearch
        '
        Me.pnSearch.Controls.Add(Me.Label28)
        Me.pnSearch.Controls.Add(Me.cbSearchModus)
        Me.pnSearch.Controls.Add(Me.cbSearchStatus)
        Me.pnSearch.Controls.Add(Me.Label27)
        Me.pnSearch.Controls.Add(Me.txtSearchObject)
        Me.pnSearch.Controls.Add(Me.txtSearchAlias)
        Me.pnSearch.Controls.Add(Me.txtSearchID)
        Me.pnSearch.Controls.Add(Me.Label26)
        Me.pnSearch.Controls.Add(Me.Label25)
        Me.pnSearch.Controls.Add(Me.label24)
        Me.pnSearch.Controls.Add(Me.rbSearchPT)
        Me.pnSearch.Controls.Add(Me.rbSearchMW)
        Me.pnSearch.Controls.Add(Me.rbSearchME)
        Me.pnSearch.Controls.Add(Me.rbSearchPW)
        Me.pnSearch.Controls.Add(Me.rbSearchPE)
        Me.pnSearch.Controls.Add(Me.rbSearchAll)
        Me.pnSearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnSearch.Location = New System.Drawing.Point(0, 35)
        Me.pnSearch.Name = "pnSearch"
        Me.pnSearch.Size = New System.Drawing.Size(1182, 85)
        Me.pnSearch.TabIndex = 2
        '
        'Label28
        '
        Me.Label28.AutoSize = True
        Me.Label28.Location = New System.Drawing.Point(609, 39)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(50, 17)
        Me.Label28.TabIndex = 15
        Me.Label28.Text = "Modus"
        '
        'cbSearchModus
        '
        Me.cbSearchModus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSearchModus.FormattingEnabled = True
        Me.cbSearchModus.Location = New System.Drawing.Point(675, 37)
        Me.cbSearchModus.Name = "cbSearchModus"
        Me.cbSearchModus.Size = New System.Drawing.Size(135, 24)
        Me.cbSearchModus.TabIndex = 14
        '
        'cbSearchStatus
        '
        Me.cbSearchStatus.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSearchStatus.FormattingEnabled = True
        Me.cbSearchStatus.Location = New System.Drawing.Point(512, 35)
        Me.cbSearchStatus.Name = "cbSearchStatus"
        Me.cbSearchStatus.Size = New System.Drawing.Size(84, 24)
        Me.cbSearchStatus.TabIndex = 13
        '
        'Label27
        '
        Me.Label27.AutoSize = True
        Me.Label27.Location = New System.Drawing.Point(442, 39)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(60, 17)
        Me.Label27.TabIndex = 12
        Me.Label27.Text = "Werking"
        '
        'txtSearchObject
        '
        Me.txtSearchObject.Location = New System.Drawing.Point(329, 37)
        Me.txtSearchObject.Name = "txtSearchObject"
        Me.txtSearchObject.Size = New System.Drawing.Size(80, 22)
        Me.txtSearchObject.TabIndex = 11
        '
        'txtSearchAlias
        '
        Me.txtSearchAlias.Location = New System.Drawing.Point(181, 37)
        Me.txtSearchAlias.Name = "txtSearchAlias"
        Me.txtSearchAlias.Size = New System.Drawing.Size(80, 22)
        Me.txtSearchAlias.TabIndex = 10
        '
        'txtSearchID
        '
        Me.txtSearchID.Location = New System.Drawing.Point(51, 37)
        Me.txtSearchID.Name = "txtSearchID"
        Me.txtSearchID.Size = New System.Drawing.Size(80, 22)
        Me.txtSearchID.TabIndex = 9
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.Location = New System.Drawing.Point(274, 40)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(49, 17)
        Me.Label26.TabIndex = 8
        Me.Label26.Text = "Object"
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.Location = New System.Drawing.Point(137, 40)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(38, 17)
        Me.Label25.TabIndex = 7
        Me.Label25.Text = "Alias"
        '
        'label24
        '
        Me.label24.AutoSize = True
        Me.label24.Location = New System.Drawing.Point(24, 40)
        Me.label24.Name = "label24"
        Me.label24.Size = New System.Drawing.Size(21, 17)
        Me.label24.TabIndex = 6
        Me.label24.Text = "ID"
        '
        'rbSearchPT
        '
        Me.rbSearchPT.AutoSize = True
        Me.rbSearchPT.Location = New System.Drawing.Point(631, 9)
        Me.rbSearchPT.Name = "rbSearchPT"
        Me.rbSearchPT.Size = New System.Drawing.Size(99, 21)
        Me.rbSearchPT.TabIndex = 5
        Me.rbSearchPT.Text = "Tijd sturing"
        Me.rbSearchPT.UseVisualStyleBackColor = True
        '
        'rbSearchMW
        '
        Me.rbSearchMW.AutoSize = True
        Me.rbSearchMW.Location = New System.Drawing.Point(512, 9)
        Me.rbSearchMW.Name = "rbSearchMW"
        Me.rbSearchMW.Size = New System.Drawing.Size(113, 21)
        Me.rbSearchMW.TabIndex = 4
        Me.rbSearchMW.Text = "Water meting"
        Me.rbSearchMW.UseVisualStyleBackColor = True
        '
        'rbSearchME
        '
        Me.rbSearchME.AutoSize = True
        Me.rbSearchME.Location = New System.Drawing.Point(357, 9)
        Me.rbSearchME.Name = "rbSearchME"
        Me.rbSearchME.Size = New System.Drawing.Size(143, 21)
        Me.rbSearchME.TabIndex = 3
        Me.rbSearchME.Text = "Electriciteit meting"
        Me.rbSearchME.UseVisualStyleBackColor = True
        '
        'rbSearchPW
        '
        Me.rbSearchPW.AutoSize = True
        Me.rbSearchPW.Location = New System.Drawing.Point(237, 9)
        Me.rbSearchPW.Name = "rbSearchPW"
        Me.rbSearchPW.Size = New System.Drawing.Size(114, 21)
        Me.rbSearchPW.TabIndex = 2
        Me.rbSearchPW.Text = "Water sturing"
        Me.rbSearchPW.UseVisualStyleBackColor = True
        '
        'rbSearchPE
        '
        Me.rbSearchPE.AutoSize = True
        Me.rbSearchPE.Location = New System.Drawing.Point(82, 9)
        Me.rbSearchPE.Name = "rbSearchPE"
        Me.rbSearchPE.Size = New System.Drawing.Size(144, 21)
        Me.rbSearchPE.TabIndex = 1
        Me.rbSearchPE.Text = "Electriciteit sturing"
        Me.rbSearchPE.UseVisualStyleBackColor = True
        '
        'rbSearchAll
        '
        Me.rbSearchAll.AutoSize = True
        Me.rbSearchAll.Checked = True
        Me.rbSearchAll.Location = New System.Drawing.Point(24, 9)
        Me.rbSearchAll.Name = "rbSearchAll"
        Me.rbSearchAll.Size = New System.Drawing.Size(52, 21)
        Me.rbSearchAll.TabIndex = 0
        Me.rbSearchAll.TabStop = True
        Me.rbSearchAll.Text = "Alle"
        Me.rbSearchAll.UseVisualStyleBackColor = True
        '
        'pnDashboard
        '
        Me.pnDashboard.Controls.Add(Me.SplitContainer1)
        Me.pnDashboard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnDashboard.Location = New System.Drawing.Point(0, 120)
        Me.pnDashboard.Name = "pnDashboard"
        Me.pnDashboard.Size = New System.Drawing.Size(1182, 601)
        Me.pnDashboard.TabIndex = 3
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstDash)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.pncontent)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnfooter)
        Me.SplitContainer1.Panel2.Controls.Add(Me.pnUnitInfo)
        Me.SplitContainer1.Size = New System.Drawing.Size(1182, 601)
        Me.SplitContainer1.SplitterDistance = 501
        Me.SplitContainer1.TabIndex = 0
        '
        'lstDash
        '
        Me.lstDash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDash.Location = New System.Drawing.Point(0, 0)
        Me.lstDash.MultiSelect = False
        Me.lstDash.Name = "lstDash"
        Me.lstDash.Size = New System.Drawing.Size(501, 601)
        Me.lstDash.TabIndex = 0
        Me.lstDash.TileSize = New System.Drawing.Size(32, 32)
        Me.lstDash.UseCompatibleStateImageBehavior = False
        Me.lstDash.View = System.Windows.Forms.View.SmallIcon
        '
        'pncontent
        '
        Me.pncontent.Controls.Add(Me.grValvaDex01)
        Me.pncontent.Controls.Add(Me.grValvaDex04)
        Me.pncontent.Controls.Add(Me.grValvaDex03)
        Me.pncontent.Controls.Add(Me.grValvaDex05)
        Me.pncontent.Controls.Add(Me.grValvaDex02)
        Me.pncontent.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pncontent.Location = New System.Drawing.Point(0, 103)
        Me.pncontent.Name = "pncontent"
        Me.pncontent.Size = New System.Drawing.Size(677, 390)
        Me.pncontent.TabIndex = 3
        '
        'grValvaDex01
        '
        Me.grValvaDex01.Controls.Add(Me.cbValvaDex01Restriction)
        Me.grValvaDex01.Controls.Add(Me.Label22)
        Me.grValvaDex01.Controls.Add(Me.lblValvaDex01Price)
        Me.grValvaDex01.Controls.Add(Me.chkOverPowered)
        Me.grValvaDex01.Controls.Add(Me.txtValvaDex01Status)
        Me.grValvaDex01.Controls.Add(Me.btValvadex01Reset)
        Me.grValvaDex01.Controls.Add(Me.Label10)
        Me.grValvaDex01.Controls.Add(Me.txtValvaDex01Current)
        Me.grValvaDex01.Controls.Add(Me.txtValvadex01TotalValue)
        Me.grValvaDex01.Controls.Add(Me.txtValvaDex01Pulse)
        Me.grValvaDex01.Controls.Add(Me.nmValvadex01Value)
        Me.grValvaDex01.Controls.Add(Me.btValvaDex01Sales)
        Me.grValvaDex01.Controls.Add(Me.btValvaDex01Add)
        Me.grValvaDex01.Controls.Add(Me.Label8)
        Me.grValvaDex01.Controls.Add(Me.rbValvaDex01OFF)
        Me.grValvaDex01.Controls.Add(Me.rbValvaDex01ON)
        Me.grValvaDex01.Controls.Add(Me.rbValvaDex01Normal)
        Me.grValvaDex01.Controls.Add(Me.Label7)
        Me.grValvaDex01.Controls.Add(Me.Label6)
        Me.grValvaDex01.Controls.Add(Me.Label5)
        Me.grValvaDex01.Controls.Add(Me.Label3)
        Me.grValvaDex01.Controls.Add(Me.Label2)
        Me.grValvaDex01.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grValvaDex01.Location = New System.Drawing.Point(139, 39)
        Me.grValvaDex01.Name = "grValvaDex01"
        Me.grValvaDex01.Size = New System.Drawing.Size(638, 348)
        Me.grValvaDex01.TabIndex = 0
        Me.grValvaDex01.TabStop = False
        Me.grValvaDex01.Text = "Electriciteit sturing"
        Me.grValvaDex01.Visible = False
        '
        'cbValvaDex01Restriction
        '
        Me.cbValvaDex01Restriction.BackColor = System.Drawing.Color.White
        Me.cbValvaDex01Restriction.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbValvaDex01Restriction.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbValvaDex01Restriction.FormattingEnabled = True
        Me.cbValvaDex01Restriction.Location = New System.Drawing.Point(198, 227)
        Me.cbValvaDex01Restriction.Name = "cbValvaDex01Restriction"
        Me.cbValvaDex01Restriction.Size = New System.Drawing.Size(122, 28)
        Me.cbValvaDex01Restriction.TabIndex = 28
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.Location = New System.Drawing.Point(30, 230)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(165, 20)
        Me.Label22.TabIndex = 27
        Me.Label22.Text = "Stroom begrenzing : "
        '
        'lblValvaDex01Price
        '
        Me.lblValvaDex01Price.AutoSize = True
        Me.lblValvaDex01Price.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValvaDex01Price.Location = New System.Drawing.Point(32, 310)
        Me.lblValvaDex01Price.Name = "lblValvaDex01Price"
        Me.lblValvaDex01Price.Size = New System.Drawing.Size(21, 20)
        Me.lblValvaDex01Price.TabIndex = 26
        Me.lblValvaDex01Price.Text = "()"
        '
        'chkOverPowered
        '
        Me.chkOverPowered.AutoCheck = False
        Me.chkOverPowered.AutoSize = True
        Me.chkOverPowered.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkOverPowered.Location = New System.Drawing.Point(333, 92)
        Me.chkOverPowered.Name = "chkOverPowered"
        Me.chkOverPowered.Size = New System.Drawing.Size(263, 24)
        Me.chkOverPowered.TabIndex = 25
        Me.chkOverPowered.Text = "Uitgeschakeld door overstroom"
        Me.chkOverPowered.UseVisualStyleBackColor = True
        '
        'txtValvaDex01Status
        '
        Me.txtValvaDex01Status.BackColor = System.Drawing.Color.White
        Me.txtValvaDex01Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvaDex01Status.Location = New System.Drawing.Point(114, 143)
        Me.txtValvaDex01Status.Name = "txtValvaDex01Status"
        Me.txtValvaDex01Status.ReadOnly = True
        Me.txtValvaDex01Status.Size = New System.Drawing.Size(129, 27)
        Me.txtValvaDex01Status.TabIndex = 24
        '
        'btValvadex01Reset
        '
        Me.btValvadex01Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvadex01Reset.Location = New System.Drawing.Point(499, 181)
        Me.btValvadex01Reset.Name = "btValvadex01Reset"
        Me.btValvadex01Reset.Size = New System.Drawing.Size(114, 44)
        Me.btValvadex01Reset.TabIndex = 11
        Me.btValvadex01Reset.Text = "reset"
        Me.btValvadex01Reset.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(294, 93)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 20)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "A"
        '
        'txtValvaDex01Current
        '
        Me.txtValvaDex01Current.BackColor = System.Drawing.Color.White
        Me.txtValvaDex01Current.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvaDex01Current.Location = New System.Drawing.Point(220, 86)
        Me.txtValvaDex01Current.Name = "txtValvaDex01Current"
        Me.txtValvaDex01Current.ReadOnly = True
        Me.txtValvaDex01Current.Size = New System.Drawing.Size(68, 27)
        Me.txtValvaDex01Current.TabIndex = 20
        '
        'txtValvadex01TotalValue
        '
        Me.txtValvadex01TotalValue.BackColor = System.Drawing.Color.White
        Me.txtValvadex01TotalValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvadex01TotalValue.Location = New System.Drawing.Point(392, 47)
        Me.txtValvadex01TotalValue.Name = "txtValvadex01TotalValue"
        Me.txtValvadex01TotalValue.ReadOnly = True
        Me.txtValvadex01TotalValue.Size = New System.Drawing.Size(81, 27)
        Me.txtValvadex01TotalValue.TabIndex = 19
        '
        'txtValvaDex01Pulse
        '
        Me.txtValvaDex01Pulse.BackColor = System.Drawing.Color.White
        Me.txtValvaDex01Pulse.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvaDex01Pulse.Location = New System.Drawing.Point(93, 50)
        Me.txtValvaDex01Pulse.Name = "txtValvaDex01Pulse"
        Me.txtValvaDex01Pulse.ReadOnly = True
        Me.txtValvaDex01Pulse.Size = New System.Drawing.Size(149, 27)
        Me.txtValvaDex01Pulse.TabIndex = 18
        '
        'nmValvadex01Value
        '
        Me.nmValvadex01Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmValvadex01Value.Location = New System.Drawing.Point(34, 270)
        Me.nmValvadex01Value.Name = "nmValvadex01Value"
        Me.nmValvadex01Value.Size = New System.Drawing.Size(71, 27)
        Me.nmValvadex01Value.TabIndex = 14
        '
        'btValvaDex01Sales
        '
        Me.btValvaDex01Sales.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex01Sales.Location = New System.Drawing.Point(333, 264)
        Me.btValvaDex01Sales.Name = "btValvaDex01Sales"
        Me.btValvaDex01Sales.Size = New System.Drawing.Size(120, 44)
        Me.btValvaDex01Sales.TabIndex = 13
        Me.btValvaDex01Sales.Text = "Verkoop"
        Me.btValvaDex01Sales.UseVisualStyleBackColor = True
        '
        'btValvaDex01Add
        '
        Me.btValvaDex01Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex01Add.Location = New System.Drawing.Point(198, 264)
        Me.btValvaDex01Add.Name = "btValvaDex01Add"
        Me.btValvaDex01Add.Size = New System.Drawing.Size(129, 44)
        Me.btValvaDex01Add.TabIndex = 12
        Me.btValvaDex01Add.Text = "Toevoegen"
        Me.btValvaDex01Add.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(108, 276)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 20)
        Me.Label8.TabIndex = 10
        Me.Label8.Text = "Kwh"
        '
        'rbValvaDex01OFF
        '
        Me.rbValvaDex01OFF.AutoSize = True
        Me.rbValvaDex01OFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex01OFF.Location = New System.Drawing.Point(333, 191)
        Me.rbValvaDex01OFF.Name = "rbValvaDex01OFF"
        Me.rbValvaDex01OFF.Size = New System.Drawing.Size(137, 24)
        Me.rbValvaDex01OFF.TabIndex = 9
        Me.rbValvaDex01OFF.Text = "Geforceerd uit"
        Me.rbValvaDex01OFF.UseVisualStyleBackColor = True
        '
        'rbValvaDex01ON
        '
        Me.rbValvaDex01ON.AutoSize = True
        Me.rbValvaDex01ON.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex01ON.Location = New System.Drawing.Point(166, 191)
        Me.rbValvaDex01ON.Name = "rbValvaDex01ON"
        Me.rbValvaDex01ON.Size = New System.Drawing.Size(146, 24)
        Me.rbValvaDex01ON.TabIndex = 8
        Me.rbValvaDex01ON.Text = "Geforceerd aan"
        Me.rbValvaDex01ON.UseVisualStyleBackColor = True
        '
        'rbValvaDex01Normal
        '
        Me.rbValvaDex01Normal.AutoSize = True
        Me.rbValvaDex01Normal.Checked = True
        Me.rbValvaDex01Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex01Normal.Location = New System.Drawing.Point(34, 191)
        Me.rbValvaDex01Normal.Name = "rbValvaDex01Normal"
        Me.rbValvaDex01Normal.Size = New System.Drawing.Size(93, 24)
        Me.rbValvaDex01Normal.TabIndex = 7
        Me.rbValvaDex01Normal.TabStop = True
        Me.rbValvaDex01Normal.Text = "Normaal"
        Me.rbValvaDex01Normal.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(27, 150)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(80, 20)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "Werking :"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(261, 50)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(125, 20)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Huidige lading :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(474, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(41, 20)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Kwh"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(26, 50)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(61, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Pulse :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(27, 93)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Laatst gemeten stroom :"
        '
        'grValvaDex04
        '
        Me.grValvaDex04.Controls.Add(Me.btmwStart)
        Me.grValvaDex04.Controls.Add(Me.grmw2)
        Me.grValvaDex04.Controls.Add(Me.grmw1)
        Me.grValvaDex04.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grValvaDex04.Location = New System.Drawing.Point(5, 155)
        Me.grValvaDex04.Name = "grValvaDex04"
        Me.grValvaDex04.Size = New System.Drawing.Size(638, 348)
        Me.grValvaDex04.TabIndex = 4
        Me.grValvaDex04.TabStop = False
        Me.grValvaDex04.Text = "Meting water"
        Me.grValvaDex04.Visible = False
        '
        'btmwStart
        '
        Me.btmwStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btmwStart.Location = New System.Drawing.Point(21, 286)
        Me.btmwStart.Name = "btmwStart"
        Me.btmwStart.Size = New System.Drawing.Size(248, 49)
        Me.btmwStart.TabIndex = 2
        Me.btmwStart.Text = "Nieuwe meting starten"
        Me.btmwStart.UseVisualStyleBackColor = True
        '
        'grmw2
        '
        Me.grmw2.Controls.Add(Me.Label21)
        Me.grmw2.Controls.Add(Me.lblmw2)
        Me.grmw2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grmw2.Location = New System.Drawing.Point(23, 166)
        Me.grmw2.Name = "grmw2"
        Me.grmw2.Padding = New System.Windows.Forms.Padding(6)
        Me.grmw2.Size = New System.Drawing.Size(589, 110)
        Me.grmw2.TabIndex = 1
        Me.grmw2.TabStop = False
        Me.grmw2.Text = "Huidige meting"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label21.Location = New System.Drawing.Point(62, 60)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(21, 20)
        Me.Label21.TabIndex = 28
        Me.Label21.Text = "()"
        '
        'lblmw2
        '
        Me.lblmw2.AutoSize = True
        Me.lblmw2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmw2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmw2.Location = New System.Drawing.Point(6, 26)
        Me.lblmw2.Name = "lblmw2"
        Me.lblmw2.Size = New System.Drawing.Size(0, 20)
        Me.lblmw2.TabIndex = 0
        '
        'grmw1
        '
        Me.grmw1.Controls.Add(Me.lblmw1)
        Me.grmw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grmw1.Location = New System.Drawing.Point(21, 42)
        Me.grmw1.Name = "grmw1"
        Me.grmw1.Padding = New System.Windows.Forms.Padding(6)
        Me.grmw1.Size = New System.Drawing.Size(589, 111)
        Me.grmw1.TabIndex = 0
        Me.grmw1.TabStop = False
        Me.grmw1.Text = "Vorige meting"
        '
        'lblmw1
        '
        Me.lblmw1.AutoSize = True
        Me.lblmw1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblmw1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblmw1.Location = New System.Drawing.Point(6, 26)
        Me.lblmw1.Name = "lblmw1"
        Me.lblmw1.Size = New System.Drawing.Size(0, 20)
        Me.lblmw1.TabIndex = 0
        '
        'grValvaDex03
        '
        Me.grValvaDex03.Controls.Add(Me.btMeStart)
        Me.grValvaDex03.Controls.Add(Me.grme2)
        Me.grValvaDex03.Controls.Add(Me.grme1)
        Me.grValvaDex03.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grValvaDex03.Location = New System.Drawing.Point(36, 122)
        Me.grValvaDex03.Name = "grValvaDex03"
        Me.grValvaDex03.Size = New System.Drawing.Size(638, 348)
        Me.grValvaDex03.TabIndex = 3
        Me.grValvaDex03.TabStop = False
        Me.grValvaDex03.Text = "Meting electriciteit"
        Me.grValvaDex03.Visible = False
        '
        'btMeStart
        '
        Me.btMeStart.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btMeStart.Location = New System.Drawing.Point(21, 286)
        Me.btMeStart.Name = "btMeStart"
        Me.btMeStart.Size = New System.Drawing.Size(248, 49)
        Me.btMeStart.TabIndex = 2
        Me.btMeStart.Text = "Nieuwe meting starten"
        Me.btMeStart.UseVisualStyleBackColor = True
        '
        'grme2
        '
        Me.grme2.Controls.Add(Me.lblme2)
        Me.grme2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grme2.Location = New System.Drawing.Point(23, 166)
        Me.grme2.Name = "grme2"
        Me.grme2.Padding = New System.Windows.Forms.Padding(6)
        Me.grme2.Size = New System.Drawing.Size(589, 110)
        Me.grme2.TabIndex = 1
        Me.grme2.TabStop = False
        Me.grme2.Text = "Huidige meting"
        '
        'lblme2
        '
        Me.lblme2.AutoSize = True
        Me.lblme2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblme2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblme2.Location = New System.Drawing.Point(6, 26)
        Me.lblme2.Name = "lblme2"
        Me.lblme2.Size = New System.Drawing.Size(0, 20)
        Me.lblme2.TabIndex = 0
        '
        'grme1
        '
        Me.grme1.Controls.Add(Me.lblme1)
        Me.grme1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grme1.Location = New System.Drawing.Point(21, 42)
        Me.grme1.Name = "grme1"
        Me.grme1.Padding = New System.Windows.Forms.Padding(6)
        Me.grme1.Size = New System.Drawing.Size(589, 111)
        Me.grme1.TabIndex = 0
        Me.grme1.TabStop = False
        Me.grme1.Text = "Vorige meting"
        '
        'lblme1
        '
        Me.lblme1.AutoSize = True
        Me.lblme1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblme1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblme1.Location = New System.Drawing.Point(6, 26)
        Me.lblme1.Name = "lblme1"
        Me.lblme1.Size = New System.Drawing.Size(0, 20)
        Me.lblme1.TabIndex = 0
        '
        'grValvaDex05
        '
        Me.grValvaDex05.Controls.Add(Me.lblValvaDex05Price)
        Me.grValvaDex05.Controls.Add(Me.txtValvaDex05Status)
        Me.grValvaDex05.Controls.Add(Me.btValvaDex05Reset)
        Me.grValvaDex05.Controls.Add(Me.txtValvaDex05Time)
        Me.grValvaDex05.Controls.Add(Me.nmValvaDex05Value)
        Me.grValvaDex05.Controls.Add(Me.Button4)
        Me.grValvaDex05.Controls.Add(Me.Button5)
        Me.grValvaDex05.Controls.Add(Me.Label14)
        Me.grValvaDex05.Controls.Add(Me.rbValvaDex05OFF)
        Me.grValvaDex05.Controls.Add(Me.rbValvaDex05ON)
        Me.grValvaDex05.Controls.Add(Me.rbValvaDex05Normal)
        Me.grValvaDex05.Controls.Add(Me.Label20)
        Me.grValvaDex05.Controls.Add(Me.Label23)
        Me.grValvaDex05.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grValvaDex05.Location = New System.Drawing.Point(71, 91)
        Me.grValvaDex05.Name = "grValvaDex05"
        Me.grValvaDex05.Size = New System.Drawing.Size(638, 348)
        Me.grValvaDex05.TabIndex = 2
        Me.grValvaDex05.TabStop = False
        Me.grValvaDex05.Text = "Tijdsturing"
        Me.grValvaDex05.Visible = False
        '
        'lblValvaDex05Price
        '
        Me.lblValvaDex05Price.AutoSize = True
        Me.lblValvaDex05Price.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValvaDex05Price.Location = New System.Drawing.Point(30, 301)
        Me.lblValvaDex05Price.Name = "lblValvaDex05Price"
        Me.lblValvaDex05Price.Size = New System.Drawing.Size(21, 20)
        Me.lblValvaDex05Price.TabIndex = 29
        Me.lblValvaDex05Price.Text = "()"
        '
        'txtValvaDex05Status
        '
        Me.txtValvaDex05Status.BackColor = System.Drawing.Color.White
        Me.txtValvaDex05Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvaDex05Status.Location = New System.Drawing.Point(114, 143)
        Me.txtValvaDex05Status.Name = "txtValvaDex05Status"
        Me.txtValvaDex05Status.ReadOnly = True
        Me.txtValvaDex05Status.Size = New System.Drawing.Size(129, 27)
        Me.txtValvaDex05Status.TabIndex = 24
        '
        'btValvaDex05Reset
        '
        Me.btValvaDex05Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex05Reset.Location = New System.Drawing.Point(499, 191)
        Me.btValvaDex05Reset.Name = "btValvaDex05Reset"
        Me.btValvaDex05Reset.Size = New System.Drawing.Size(114, 44)
        Me.btValvaDex05Reset.TabIndex = 11
        Me.btValvaDex05Reset.Text = "reset"
        Me.btValvaDex05Reset.UseVisualStyleBackColor = True
        '
        'txtValvaDex05Time
        '
        Me.txtValvaDex05Time.BackColor = System.Drawing.Color.White
        Me.txtValvaDex05Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvaDex05Time.Location = New System.Drawing.Point(93, 50)
        Me.txtValvaDex05Time.Name = "txtValvaDex05Time"
        Me.txtValvaDex05Time.ReadOnly = True
        Me.txtValvaDex05Time.Size = New System.Drawing.Size(149, 27)
        Me.txtValvaDex05Time.TabIndex = 18
        '
        'nmValvaDex05Value
        '
        Me.nmValvaDex05Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmValvaDex05Value.Location = New System.Drawing.Point(34, 270)
        Me.nmValvaDex05Value.Name = "nmValvaDex05Value"
        Me.nmValvaDex05Value.Size = New System.Drawing.Size(71, 27)
        Me.nmValvaDex05Value.TabIndex = 14
        '
        'Button4
        '
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(333, 264)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(114, 44)
        Me.Button4.TabIndex = 13
        Me.Button4.Text = "Verkoop"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(198, 264)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(114, 44)
        Me.Button5.TabIndex = 12
        Me.Button5.Text = "Toevoegen"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(108, 276)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(68, 20)
        Me.Label14.TabIndex = 10
        Me.Label14.Text = "Minuten"
        '
        'rbValvaDex05OFF
        '
        Me.rbValvaDex05OFF.AutoSize = True
        Me.rbValvaDex05OFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex05OFF.Location = New System.Drawing.Point(333, 201)
        Me.rbValvaDex05OFF.Name = "rbValvaDex05OFF"
        Me.rbValvaDex05OFF.Size = New System.Drawing.Size(137, 24)
        Me.rbValvaDex05OFF.TabIndex = 9
        Me.rbValvaDex05OFF.Text = "Geforceerd uit"
        Me.rbValvaDex05OFF.UseVisualStyleBackColor = True
        '
        'rbValvaDex05ON
        '
        Me.rbValvaDex05ON.AutoSize = True
        Me.rbValvaDex05ON.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex05ON.Location = New System.Drawing.Point(166, 201)
        Me.rbValvaDex05ON.Name = "rbValvaDex05ON"
        Me.rbValvaDex05ON.Size = New System.Drawing.Size(146, 24)
        Me.rbValvaDex05ON.TabIndex = 8
        Me.rbValvaDex05ON.Text = "Geforceerd aan"
        Me.rbValvaDex05ON.UseVisualStyleBackColor = True
        '
        'rbValvaDex05Normal
        '
        Me.rbValvaDex05Normal.AutoSize = True
        Me.rbValvaDex05Normal.Checked = True
        Me.rbValvaDex05Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex05Normal.Location = New System.Drawing.Point(34, 201)
        Me.rbValvaDex05Normal.Name = "rbValvaDex05Normal"
        Me.rbValvaDex05Normal.Size = New System.Drawing.Size(93, 24)
        Me.rbValvaDex05Normal.TabIndex = 7
        Me.rbValvaDex05Normal.TabStop = True
        Me.rbValvaDex05Normal.Text = "Normaal"
        Me.rbValvaDex05Normal.UseVisualStyleBackColor = True
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.Location = New System.Drawing.Point(27, 150)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(80, 20)
        Me.Label20.TabIndex = 6
        Me.Label20.Text = "Werking :"
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label23.Location = New System.Drawing.Point(26, 50)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(46, 20)
        Me.Label23.TabIndex = 2
        Me.Label23.Text = "Tijd :"
        '
        'grValvaDex02
        '
        Me.grValvaDex02.Controls.Add(Me.lblValvaDex02Price)
        Me.grValvaDex02.Controls.Add(Me.txtValvadex02Status)
        Me.grValvaDex02.Controls.Add(Me.btValvaDex02Reset)
        Me.grValvaDex02.Controls.Add(Me.txtValvadex02CurrentValue)
        Me.grValvaDex02.Controls.Add(Me.txtValvadex02Pulse)
        Me.grValvaDex02.Controls.Add(Me.nmValvaDex02Value)
        Me.grValvaDex02.Controls.Add(Me.btValvaDex02Sales)
        Me.grValvaDex02.Controls.Add(Me.btValvaDex02Add)
        Me.grValvaDex02.Controls.Add(Me.Label15)
        Me.grValvaDex02.Controls.Add(Me.rbValvaDex02OFF)
        Me.grValvaDex02.Controls.Add(Me.rbValvadex02ON)
        Me.grValvaDex02.Controls.Add(Me.rbValvaDex02Normal)
        Me.grValvaDex02.Controls.Add(Me.Label16)
        Me.grValvaDex02.Controls.Add(Me.Label17)
        Me.grValvaDex02.Controls.Add(Me.Label18)
        Me.grValvaDex02.Controls.Add(Me.Label19)
        Me.grValvaDex02.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grValvaDex02.Location = New System.Drawing.Point(105, 64)
        Me.grValvaDex02.Name = "grValvaDex02"
        Me.grValvaDex02.Size = New System.Drawing.Size(638, 348)
        Me.grValvaDex02.TabIndex = 1
        Me.grValvaDex02.TabStop = False
        Me.grValvaDex02.Text = "water sturing"
        Me.grValvaDex02.Visible = False
        '
        'lblValvaDex02Price
        '
        Me.lblValvaDex02Price.AutoSize = True
        Me.lblValvaDex02Price.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblValvaDex02Price.Location = New System.Drawing.Point(30, 305)
        Me.lblValvaDex02Price.Name = "lblValvaDex02Price"
        Me.lblValvaDex02Price.Size = New System.Drawing.Size(21, 20)
        Me.lblValvaDex02Price.TabIndex = 27
        Me.lblValvaDex02Price.Text = "()"
        '
        'txtValvadex02Status
        '
        Me.txtValvadex02Status.BackColor = System.Drawing.Color.White
        Me.txtValvadex02Status.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvadex02Status.Location = New System.Drawing.Point(114, 143)
        Me.txtValvadex02Status.Name = "txtValvadex02Status"
        Me.txtValvadex02Status.ReadOnly = True
        Me.txtValvadex02Status.Size = New System.Drawing.Size(129, 27)
        Me.txtValvadex02Status.TabIndex = 24
        '
        'btValvaDex02Reset
        '
        Me.btValvaDex02Reset.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex02Reset.Location = New System.Drawing.Point(499, 191)
        Me.btValvaDex02Reset.Name = "btValvaDex02Reset"
        Me.btValvaDex02Reset.Size = New System.Drawing.Size(114, 44)
        Me.btValvaDex02Reset.TabIndex = 11
        Me.btValvaDex02Reset.Text = "reset"
        Me.btValvaDex02Reset.UseVisualStyleBackColor = True
        '
        'txtValvadex02CurrentValue
        '
        Me.txtValvadex02CurrentValue.BackColor = System.Drawing.Color.White
        Me.txtValvadex02CurrentValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvadex02CurrentValue.Location = New System.Drawing.Point(392, 47)
        Me.txtValvadex02CurrentValue.Name = "txtValvadex02CurrentValue"
        Me.txtValvadex02CurrentValue.ReadOnly = True
        Me.txtValvadex02CurrentValue.Size = New System.Drawing.Size(81, 27)
        Me.txtValvadex02CurrentValue.TabIndex = 19
        '
        'txtValvadex02Pulse
        '
        Me.txtValvadex02Pulse.BackColor = System.Drawing.Color.White
        Me.txtValvadex02Pulse.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtValvadex02Pulse.Location = New System.Drawing.Point(93, 50)
        Me.txtValvadex02Pulse.Name = "txtValvadex02Pulse"
        Me.txtValvadex02Pulse.ReadOnly = True
        Me.txtValvadex02Pulse.Size = New System.Drawing.Size(149, 27)
        Me.txtValvadex02Pulse.TabIndex = 18
        '
        'nmValvaDex02Value
        '
        Me.nmValvaDex02Value.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmValvaDex02Value.Location = New System.Drawing.Point(34, 270)
        Me.nmValvaDex02Value.Name = "nmValvaDex02Value"
        Me.nmValvaDex02Value.Size = New System.Drawing.Size(71, 27)
        Me.nmValvaDex02Value.TabIndex = 14
        '
        'btValvaDex02Sales
        '
        Me.btValvaDex02Sales.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex02Sales.Location = New System.Drawing.Point(333, 264)
        Me.btValvaDex02Sales.Name = "btValvaDex02Sales"
        Me.btValvaDex02Sales.Size = New System.Drawing.Size(128, 44)
        Me.btValvaDex02Sales.TabIndex = 13
        Me.btValvaDex02Sales.Text = "Verkoop"
        Me.btValvaDex02Sales.UseVisualStyleBackColor = True
        '
        'btValvaDex02Add
        '
        Me.btValvaDex02Add.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btValvaDex02Add.Location = New System.Drawing.Point(198, 264)
        Me.btValvaDex02Add.Name = "btValvaDex02Add"
        Me.btValvaDex02Add.Size = New System.Drawing.Size(129, 44)
        Me.btValvaDex02Add.TabIndex = 12
        Me.btValvaDex02Add.Text = "Toevoegen"
        Me.btValvaDex02Add.UseVisualStyleBackColor = True
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.Location = New System.Drawing.Point(108, 276)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(43, 20)
        Me.Label15.TabIndex = 10
        Me.Label15.Text = "Liter"
        '
        'rbValvaDex02OFF
        '
        Me.rbValvaDex02OFF.AutoSize = True
        Me.rbValvaDex02OFF.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex02OFF.Location = New System.Drawing.Point(333, 201)
        Me.rbValvaDex02OFF.Name = "rbValvaDex02OFF"
        Me.rbValvaDex02OFF.Size = New System.Drawing.Size(137, 24)
        Me.rbValvaDex02OFF.TabIndex = 9
        Me.rbValvaDex02OFF.Text = "Geforceerd uit"
        Me.rbValvaDex02OFF.UseVisualStyleBackColor = True
        '
        'rbValvadex02ON
        '
        Me.rbValvadex02ON.AutoSize = True
        Me.rbValvadex02ON.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvadex02ON.Location = New System.Drawing.Point(166, 201)
        Me.rbValvadex02ON.Name = "rbValvadex02ON"
        Me.rbValvadex02ON.Size = New System.Drawing.Size(146, 24)
        Me.rbValvadex02ON.TabIndex = 8
        Me.rbValvadex02ON.Text = "Geforceerd aan"
        Me.rbValvadex02ON.UseVisualStyleBackColor = True
        '
        'rbValvaDex02Normal
        '
        Me.rbValvaDex02Normal.AutoSize = True
        Me.rbValvaDex02Normal.Checked = True
        Me.rbValvaDex02Normal.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbValvaDex02Normal.Location = New System.Drawing.Point(34, 201)
        Me.rbValvaDex02Normal.Name = "rbValvaDex02Normal"
        Me.rbValvaDex02Normal.Size = New System.Drawing.Size(93, 24)
        Me.rbValvaDex02Normal.TabIndex = 7
        Me.rbValvaDex02Normal.TabStop = True
        Me.rbValvaDex02Normal.Text = "Normaal"
        Me.rbValvaDex02Normal.UseVisualStyleBackColor = True
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.Location = New System.Drawing.Point(27, 150)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(80, 20)
        Me.Label16.TabIndex = 6
        Me.Label16.Text = "Werking :"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label17.Location = New System.Drawing.Point(261, 50)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(125, 20)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "Huidige lading :"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(474, 54)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(43, 20)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Liter"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.Location = New System.Drawing.Point(26, 50)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 20)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "Pulse :"
        '
        'pnfooter
        '
        Me.pnfooter.Controls.Add(Me.pnalert)
        Me.pnfooter.Controls.Add(Me.txtNotificationmail)
        Me.pnfooter.Controls.Add(Me.txtNotificationPhone)
        Me.pnfooter.Controls.Add(Me.Label13)
        Me.pnfooter.Controls.Add(Me.Label11)
        Me.pnfooter.Controls.Add(Me.Label4)
        Me.pnfooter.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnfooter.Location = New System.Drawing.Point(0, 493)
        Me.pnfooter.Name = "pnfooter"
        Me.pnfooter.Size = New System.Drawing.Size(677, 108)
        Me.pnfooter.TabIndex = 2
        '
        'pnalert
        '
        Me.pnalert.Controls.Add(Me.chkSMSStart)
        Me.pnalert.Controls.Add(Me.chkEmailEnd)
        Me.pnalert.Controls.Add(Me.chkSMSLow)
        Me.pnalert.Controls.Add(Me.chkEmailLow)
        Me.pnalert.Controls.Add(Me.chkSMSEND)
        Me.pnalert.Controls.Add(Me.chkEmailStart)
        Me.pnalert.Location = New System.Drawing.Point(440, 17)
        Me.pnalert.Name = "pnalert"
        Me.pnalert.Size = New System.Drawing.Size(225, 78)
        Me.pnalert.TabIndex = 33
        '
        'chkSMSStart
        '
        Me.chkSMSStart.AutoCheck = False
        Me.chkSMSStart.AutoSize = True
        Me.chkSMSStart.Location = New System.Drawing.Point(14, 11)
        Me.chkSMSStart.Name = "chkSMSStart"
        Me.chkSMSStart.Size = New System.Drawing.Size(60, 21)
        Me.chkSMSStart.TabIndex = 27
        Me.chkSMSStart.Text = "Start"
        Me.chkSMSStart.UseVisualStyleBackColor = True
        '
        'chkEmailEnd
        '
        Me.chkEmailEnd.AutoCheck = False
        Me.chkEmailEnd.AutoSize = True
        Me.chkEmailEnd.Location = New System.Drawing.Point(158, 49)
        Me.chkEmailEnd.Name = "chkEmailEnd"
        Me.chkEmailEnd.Size = New System.Drawing.Size(66, 21)
        Me.chkEmailEnd.TabIndex = 32
        Me.chkEmailEnd.Text = "Einde"
        Me.chkEmailEnd.UseVisualStyleBackColor = True
        '
        'chkSMSLow
        '
        Me.chkSMSLow.AutoCheck = False
        Me.chkSMSLow.AutoSize = True
        Me.chkSMSLow.Location = New System.Drawing.Point(90, 11)
        Me.chkSMSLow.Name = "chkSMSLow"
        Me.chkSMSLow.Size = New System.Drawing.Size(62, 21)
        Me.chkSMSLow.TabIndex = 28
        Me.chkSMSLow.Text = "Laag"
        Me.chkSMSLow.UseVisualStyleBackColor = True
        '
        'chkEmailLow
        '
        Me.chkEmailLow.AutoCheck = False
        Me.chkEmailLow.AutoSize = True
        Me.chkEmailLow.Location = New System.Drawing.Point(90, 49)
        Me.chkEmailLow.Name = "chkEmailLow"
        Me.chkEmailLow.Size = New System.Drawing.Size(62, 21)
        Me.chkEmailLow.TabIndex = 31
        Me.chkEmailLow.Text = "Laag"
        Me.chkEmailLow.UseVisualStyleBackColor = True
        '
        'chkSMSEND
        '
        Me.chkSMSEND.AutoCheck = False
        Me.chkSMSEND.AutoSize = True
        Me.chkSMSEND.Location = New System.Drawing.Point(158, 11)
        Me.chkSMSEND.Name = "chkSMSEND"
        Me.chkSMSEND.Size = New System.Drawing.Size(66, 21)
        Me.chkSMSEND.TabIndex = 29
        Me.chkSMSEND.Text = "Einde"
        Me.chkSMSEND.UseVisualStyleBackColor = True
        '
        'chkEmailStart
        '
        Me.chkEmailStart.AutoCheck = False
        Me.chkEmailStart.AutoSize = True
        Me.chkEmailStart.Location = New System.Drawing.Point(14, 49)
        Me.chkEmailStart.Name = "chkEmailStart"
        Me.chkEmailStart.Size = New System.Drawing.Size(60, 21)
        Me.chkEmailStart.TabIndex = 30
        Me.chkEmailStart.Text = "Start"
        Me.chkEmailStart.UseVisualStyleBackColor = True
        '
        'txtNotificationmail
        '
        Me.txtNotificationmail.BackColor = System.Drawing.Color.White
        Me.txtNotificationmail.Location = New System.Drawing.Point(166, 78)
        Me.txtNotificationmail.Name = "txtNotificationmail"
        Me.txtNotificationmail.ReadOnly = True
        Me.txtNotificationmail.Size = New System.Drawing.Size(260, 22)
        Me.txtNotificationmail.TabIndex = 26
        '
        'txtNotificationPhone
        '
        Me.txtNotificationPhone.BackColor = System.Drawing.Color.White
        Me.txtNotificationPhone.Location = New System.Drawing.Point(166, 39)
        Me.txtNotificationPhone.Name = "txtNotificationPhone"
        Me.txtNotificationPhone.ReadOnly = True
        Me.txtNotificationPhone.Size = New System.Drawing.Size(260, 22)
        Me.txtNotificationPhone.TabIndex = 25
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.Location = New System.Drawing.Point(59, 78)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(61, 20)
        Me.Label13.TabIndex = 9
        Me.Label13.Text = "Email :"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.Location = New System.Drawing.Point(59, 41)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(101, 20)
        Me.Label11.TabIndex = 8
        Me.Label11.Text = "GSM (sms):"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(94, 20)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Notificatie :"
        '
        'pnUnitInfo
        '
        Me.pnUnitInfo.Controls.Add(Me.txtObject)
        Me.pnUnitInfo.Controls.Add(Me.Label1)
        Me.pnUnitInfo.Controls.Add(Me.Label12)
        Me.pnUnitInfo.Controls.Add(Me.Label9)
        Me.pnUnitInfo.Controls.Add(Me.txtID)
        Me.pnUnitInfo.Controls.Add(Me.txtAlias)
        Me.pnUnitInfo.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnUnitInfo.Location = New System.Drawing.Point(0, 0)
        Me.pnUnitInfo.Name = "pnUnitInfo"
        Me.pnUnitInfo.Size = New System.Drawing.Size(677, 103)
        Me.pnUnitInfo.TabIndex = 1
        '
        'txtObject
        '
        Me.txtObject.BackColor = System.Drawing.Color.White
        Me.txtObject.Location = New System.Drawing.Point(94, 61)
        Me.txtObject.Name = "txtObject"
        Me.txtObject.ReadOnly = True
        Me.txtObject.Size = New System.Drawing.Size(91, 22)
        Me.txtObject.TabIndex = 26
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(21, 25)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(36, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "ID :"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.Location = New System.Drawing.Point(20, 63)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(68, 20)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Object :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(242, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(46, 20)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Alias"
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Location = New System.Drawing.Point(63, 23)
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(177, 22)
        Me.txtID.TabIndex = 16
        '
        'txtAlias
        '
        Me.txtAlias.BackColor = System.Drawing.Color.White
        Me.txtAlias.Location = New System.Drawing.Point(292, 23)
        Me.txtAlias.Name = "txtAlias"
        Me.txtAlias.ReadOnly = True
        Me.txtAlias.Size = New System.Drawing.Size(299, 22)
        Me.txtAlias.TabIndex = 17
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2500
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btVoicher, Me.ToolStripSeparator1, Me.btSelection, Me.btSelectionCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1182, 35)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btVoicher
        '
        Me.btVoicher.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btVoicher.Image = My.Resources.Resources.logo32
        Me.btVoicher.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btVoicher.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btVoicher.Name = "btVoicher"
        Me.btVoicher.Size = New System.Drawing.Size(36, 32)
        Me.btVoicher.Text = "Activatie code maken"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 35)
        '
        'btSelection
        '
        Me.btSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelection.Image = My.Resources.Resources.ok_32
        Me.btSelection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelection.Name = "btSelection"
        Me.btSelection.Size = New System.Drawing.Size(36, 36)
        Me.btSelection.Visible = False
        '
        'btSelectionCancel
        '
        Me.btSelectionCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectionCancel.Image = My.Resources.Resources.cancel_32
        Me.btSelectionCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectionCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectionCancel.Name = "btSelectionCancel"
        Me.btSelectionCancel.Size = New System.Drawing.Size(36, 36)
        Me.btSelectionCancel.Text = "Annuleer selectie objecten"
        Me.btSelectionCancel.Visible = False
        '
        'frmValvaDexDashBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1182, 721)
        Me.Controls.Add(Me.pnDashboard)
        Me.Controls.Add(Me.pnSearch)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmValvaDexDashBoard"
        Me.Text = "ValvaDex.net  DashBoard"
        Me.pnSearch.ResumeLayout(False)
        Me.pnSearch.PerformLayout()
        Me.pnDashboard.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.pncontent.ResumeLayout(False)
        Me.grValvaDex01.ResumeLayout(False)
        Me.grValvaDex01.PerformLayout()
        CType(Me.nmValvadex01Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grValvaDex04.ResumeLayout(False)
        Me.grmw2.ResumeLayout(False)
        Me.grmw2.PerformLayout()
        Me.grmw1.ResumeLayout(False)
        Me.grmw1.PerformLayout()
        Me.grValvaDex03.ResumeLayout(False)
        Me.grme2.ResumeLayout(False)
        Me.grme2.PerformLayout()
        Me.grme1.ResumeLayout(False)
        Me.grme1.PerformLayout()
        Me.grValvaDex05.ResumeLayout(False)
        Me.grValvaDex05.PerformLayout()
        CType(Me.nmValvaDex05Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grValvaDex02.ResumeLayout(False)
        Me.grValvaDex02.PerformLayout()
        CType(Me.nmValvaDex02Value, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnfooter.ResumeLayout(False)
        Me.pnfooter.PerformLayout()
        Me.pnalert.ResumeLayout(False)
        Me.pnalert.PerformLayout()
        Me.pnUnitInfo.ResumeLayout(False)
        Me.pnUnitInfo.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
