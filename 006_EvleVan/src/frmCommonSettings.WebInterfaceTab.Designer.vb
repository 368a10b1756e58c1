Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Me.GroupBox13.SuspendLayout()
        Me.ToolStrip6.SuspendLayout()
        CType(Me.vsDocCategory, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.reservations.SuspendLayout()
        CType(Me.nmControleDate, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmAgeChild2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmAgeAdult, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox12.SuspendLayout()
        CType(Me.nupPayTerm2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupPayPercent, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nupPayTerm1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox11.SuspendLayout()
        Me.GroupBox10.SuspendLayout()
        Me.Internet.SuspendLayout()
        CType(Me.npSMTPPortnumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox8.SuspendLayout()
        CType(Me.nmSSLPortnum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox18.SuspendLayout()
        Me.GroupBox17.SuspendLayout()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TABS
        '
        Me.TABS.Controls.Add(Me.Modules)
        Me.TABS.Controls.Add(Me.tbOptional)
        Me.TABS.Controls.Add(Me.bookdirect)
        Me.TABS.Controls.Add(Me.tbSMS)
        Me.TABS.Controls.Add(Me.tb_ValvaDex)
        Me.TABS.Controls.Add(Me.energy)
        Me.TABS.Controls.Add(Me.financial)
        Me.TABS.Controls.Add(Me.Invoice)
        Me.TABS.Controls.Add(Me.Customer)
        Me.TABS.Controls.Add(Me.Planning)
        Me.TABS.Controls.Add(Me.documents)
        Me.TABS.Controls.Add(Me.reservations)
        Me.TABS.Controls.Add(Me.Internet)
        Me.TABS.Controls.Add(Me.Webinterface)
        Me.TABS.Controls.Add(Me.pictures)
        Me.TABS.Controls.Add(Me.Statistiek)
        Me.TABS.Controls.Add(Me.tbCassys)
        Me.TABS.Controls.Add(Me.tbShop)
        Me.TABS.Controls.Add(Me.tbExpertM)
        Me.TABS.Controls.Add(Me.tbWings)
        Me.TABS.Controls.Add(Me.tbLUFiche)
        Me.TABS.Controls.Add(Me.tbAutoMail)
        Me.TABS.Controls.Add(Me.tbCAT)
        Me.TABS.Controls.Add(Me.tbICY)
        Me.TABS.Controls.Add(Me.tbCampingCare)
        Me.TABS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TABS.Location = New System.Drawing.Point(0, 39)
        Me.TABS.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.TABS.Name = "TABS"
        Me.TABS.SelectedTabBold = True
        Me.TABS.ShowTabList = True
        Me.TABS.ShowToolTips = True
        Me.TABS.Size = New System.Drawing.Size(1407, 1013)
        Me.TABS.TabIndex = 15
        Me.TABS.TabsSpacing = 5
        Me.TABS.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TABS.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.TABS.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'Webinterface
        '
        Me.Webinterface.Controls.Add(Me.txtcss)
        Me.Webinterface.Controls.Add(Me.Label223)
        Me.Webinterface.Controls.Add(Me.cbLayouttHeight)
        Me.Webinterface.Controls.Add(Me.cbLayoutWidth)
        Me.Webinterface.Controls.Add(Me.Label215)
        Me.Webinterface.Controls.Add(Me.Label214)
        Me.Webinterface.Controls.Add(Me.btInternetBGCalculation)
        Me.Webinterface.Controls.Add(Me.btInternetText2)
        Me.Webinterface.Controls.Add(Me.btInternetText1)
        Me.Webinterface.Controls.Add(Me.btInternetbgcurrentbar)
        Me.Webinterface.Controls.Add(Me.btinternetbgbar)
        Me.Webinterface.Controls.Add(Me.Label195)
        Me.Webinterface.Controls.Add(Me.Label194)
        Me.Webinterface.Controls.Add(Me.Label193)
        Me.Webinterface.Controls.Add(Me.Label192)
        Me.Webinterface.Controls.Add(Me.Label191)
        Me.Webinterface.Controls.Add(Me.btinternetGetBGcolor)
        Me.Webinterface.Controls.Add(Me.Label190)
        Me.Webinterface.Controls.Add(Me.Button25)
        Me.Webinterface.Controls.Add(Me.Button24)
        Me.Webinterface.Controls.Add(Me.Button23)
        Me.Webinterface.Controls.Add(Me.Button20)
        Me.Webinterface.Controls.Add(Me.txtInternetAVDE)
        Me.Webinterface.Controls.Add(Me.txtInternetAVEN)
        Me.Webinterface.Controls.Add(Me.txtInternetAVFR)
        Me.Webinterface.Controls.Add(Me.txtInternetAVNL)
        Me.Webinterface.Controls.Add(Me.Label189)
        Me.Webinterface.Controls.Add(Me.Label188)
        Me.Webinterface.Controls.Add(Me.Label187)
        Me.Webinterface.Controls.Add(Me.Label186)
        Me.Webinterface.Controls.Add(Me.cbInternetLayout)
        Me.Webinterface.Controls.Add(Me.cbInternetCorYForObject)
        Me.Webinterface.Controls.Add(Me.cbInternetCorXForObject)
        Me.Webinterface.Controls.Add(Me.Label185)
        Me.Webinterface.Controls.Add(Me.Label184)
        Me.Webinterface.Controls.Add(Me.Label183)
        Me.Webinterface.Controls.Add(Me.cbVersionWebModule)
        Me.Webinterface.Controls.Add(Me.Label182)
        Me.Webinterface.Controls.Add(Me.chkdiscountdivider)
        Me.Webinterface.Controls.Add(Me.chkWebInterfaceDefaultTitle)
        Me.Webinterface.Controls.Add(Me.Label108)
        Me.Webinterface.Controls.Add(Me.txtSubjectWebModule)
        Me.Webinterface.Controls.Add(Me.chkWebInterfaceMailFromCustomer)
        Me.Webinterface.Controls.Add(Me.Label107)
        Me.Webinterface.Controls.Add(Me.txtWebModuleMailName)
        Me.Webinterface.Controls.Add(Me.chkInternetFullAutomatic)
        Me.Webinterface.Controls.Add(Me.txtwebModuleMailAdress)
        Me.Webinterface.Controls.Add(Me.Label104)
        Me.Webinterface.Controls.Add(Me.chkStopWebInterface)
        Me.Webinterface.Controls.Add(Me.Label103)
        Me.Webinterface.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Webinterface.Location = New System.Drawing.Point(1, 41)
        Me.Webinterface.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Webinterface.Name = "Webinterface"
        Me.Webinterface.Size = New System.Drawing.Size(1405, 971)
        Me.Webinterface.TabIndex = 15
        Me.Webinterface.Text = "Webinterface"
        '
        'txtcss
        '
        Me.txtcss.Location = New System.Drawing.Point(664, 772)
        Me.txtcss.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtcss.Name = "txtcss"
        Me.txtcss.Size = New System.Drawing.Size(574, 28)
        Me.txtcss.TabIndex = 52
        '
        'Label223
        '
        Me.Label223.AutoSize = True
        Me.Label223.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label223.Location = New System.Drawing.Point(660, 745)
        Me.Label223.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label223.Name = "Label223"
        Me.Label223.Size = New System.Drawing.Size(209, 22)
        Me.Label223.TabIndex = 51
        Me.Label223.Text = "locatie van *.css bestand"
        Me.C1SuperTooltip1.SetToolTip(Me.Label223, "Enkel voor de php versie")
        '
        'cbLayouttHeight
        '
        Me.cbLayouttHeight.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLayouttHeight.FormattingEnabled = True
        Me.cbLayouttHeight.Items.AddRange(New Object() {"250", "260", "270", "280", "290", "300", "310", "320", "330", "340", "350", "360", "370", "380", "390", "400", "410", "420", "430", "440", "450", "460", "470", "480", "490", "500", "510", "520", "530", "540", "550", "560", "570", "580", "590", "600", "610", "620", "630", "640", "650", "660", "670", "680", "690", "700", "710", "720", "730", "740", "750", "760", "770", "780", "790", "800"})
        Me.cbLayouttHeight.Location = New System.Drawing.Point(316, 746)
        Me.cbLayouttHeight.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbLayouttHeight.MaxDropDownItems = 12
        Me.cbLayouttHeight.Name = "cbLayouttHeight"
        Me.cbLayouttHeight.Size = New System.Drawing.Size(84, 30)
        Me.cbLayouttHeight.TabIndex = 50
        '
        'cbLayoutWidth
        '
        Me.cbLayoutWidth.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLayoutWidth.FormattingEnabled = True
        Me.cbLayoutWidth.Items.AddRange(New Object() {"400", "410", "420", "430", "440", "450", "460", "470", "480", "490", "500", "510", "520", "530", "540", "550", "560", "570", "580", "590", "600", "610", "620", "630", "640", "650", "660", "670", "680", "690", "700", "710", "720", "730", "740", "750", "760", "770", "780", "790", "800"})
        Me.cbLayoutWidth.Location = New System.Drawing.Point(316, 702)
        Me.cbLayoutWidth.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbLayoutWidth.MaxDropDownItems = 12
        Me.cbLayoutWidth.Name = "cbLayoutWidth"
        Me.cbLayoutWidth.Size = New System.Drawing.Size(84, 30)
        Me.cbLayoutWidth.TabIndex = 49
        '
        'Label215
        '
        Me.Label215.AutoSize = True
        Me.Label215.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label215.Location = New System.Drawing.Point(18, 745)
        Me.Label215.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label215.Name = "Label215"
        Me.Label215.Size = New System.Drawing.Size(217, 22)
        Me.Label215.TabIndex = 48
        Me.Label215.Text = "Hoogte van het grondplan"
        Me.C1SuperTooltip1.SetToolTip(Me.Label215, "Hoogte van het grondplan op de webmdoule.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "De breedte wordt weergegeven in pixels.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "De standaa" & _
                "rd hoogte is 500.")
        '
        'Label214
        '
        Me.Label214.AutoSize = True
        Me.Label214.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label214.Location = New System.Drawing.Point(18, 702)
        Me.Label214.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(222, 22)
        Me.Label214.TabIndex = 47
        Me.Label214.Text = "Breedte van het grondplan"
        Me.C1SuperTooltip1.SetToolTip(Me.Label214, "Breedte van het grondplan op de webmdoule.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "De breedte wordt weergegeven in pixels.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "De standaard " & _
                "breedte is 690.")
        '
        'btInternetBGCalculation
        '
        Me.btInternetBGCalculation.BackColor = System.Drawing.Color.Lime
        Me.btInternetBGCalculation.Location = New System.Drawing.Point(952, 654)
        Me.btInternetBGCalculation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btInternetBGCalculation.Name = "btInternetBGCalculation"
        Me.btInternetBGCalculation.Size = New System.Drawing.Size(279, 46)
        Me.btInternetBGCalculation.TabIndex = 46
        Me.btInternetBGCalculation.UseVisualStyleBackColor = False
        '
        'btInternetText2
        '
        Me.btInternetText2.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.btInternetText2.Location = New System.Drawing.Point(952, 598)
        Me.btInternetText2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btInternetText2.Name = "btInternetText2"
        Me.btInternetText2.Size = New System.Drawing.Size(279, 46)
        Me.btInternetText2.TabIndex = 45
        Me.btInternetText2.UseVisualStyleBackColor = False
        '
        'btInternetText1
        '
        Me.btInternetText1.BackColor = System.Drawing.Color.Black
        Me.btInternetText1.Location = New System.Drawing.Point(952, 542)
        Me.btInternetText1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btInternetText1.Name = "btInternetText1"
        Me.btInternetText1.Size = New System.Drawing.Size(279, 46)
        Me.btInternetText1.TabIndex = 44
        Me.btInternetText1.UseVisualStyleBackColor = False
        '
        'btInternetbgcurrentbar
        '
        Me.btInternetbgcurrentbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btInternetbgcurrentbar.Location = New System.Drawing.Point(952, 489)
        Me.btInternetbgcurrentbar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btInternetbgcurrentbar.Name = "btInternetbgcurrentbar"
        Me.btInternetbgcurrentbar.Size = New System.Drawing.Size(279, 46)
        Me.btInternetbgcurrentbar.TabIndex = 43
        Me.btInternetbgcurrentbar.UseVisualStyleBackColor = False
        '
        'btinternetbgbar
        '
        Me.btinternetbgbar.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.btinternetbgbar.Location = New System.Drawing.Point(952, 434)
        Me.btinternetbgbar.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btinternetbgbar.Name = "btinternetbgbar"
        Me.btinternetbgbar.Size = New System.Drawing.Size(279, 46)
        Me.btinternetbgbar.TabIndex = 42
        Me.btinternetbgbar.UseVisualStyleBackColor = False
        '
        'Label195
        '
        Me.Label195.AutoSize = True
        Me.Label195.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label195.Location = New System.Drawing.Point(660, 666)
        Me.Label195.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(241, 22)
        Me.Label195.TabIndex = 41
        Me.Label195.Text = "Achtergrondkleur berekening"
        Me.C1SuperTooltip1.SetToolTip(Me.Label195, "Enkel voor de php versie")
        '
        'Label194
        '
        Me.Label194.AutoSize = True
        Me.Label194.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label194.Location = New System.Drawing.Point(660, 615)
        Me.Label194.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(249, 22)
        Me.Label194.TabIndex = 40
        Me.Label194.Text = "Tekstkleur volgende pagina's "
        Me.C1SuperTooltip1.SetToolTip(Me.Label194, "Enkel voor de php versie")
        '
        'Label193
        '
        Me.Label193.AutoSize = True
        Me.Label193.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label193.Location = New System.Drawing.Point(660, 562)
        Me.Label193.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(220, 22)
        Me.Label193.TabIndex = 39
        Me.Label193.Text = "Tekstkleur vorige pagina's"
        Me.C1SuperTooltip1.SetToolTip(Me.Label193, "Enkel voor de php versie")
        '
        'Label192
        '
        Me.Label192.AutoSize = True
        Me.Label192.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label192.Location = New System.Drawing.Point(660, 509)
        Me.Label192.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label192.Name = "Label192"
        Me.Label192.Size = New System.Drawing.Size(230, 22)
        Me.Label192.TabIndex = 38
        Me.Label192.Text = "Achtergrond huidige pagina"
        Me.C1SuperTooltip1.SetToolTip(Me.Label192, "Enkel voor de php versie")
        '
        'Label191
        '
        Me.Label191.AutoSize = True
        Me.Label191.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label191.Location = New System.Drawing.Point(660, 452)
        Me.Label191.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label191.Name = "Label191"
        Me.Label191.Size = New System.Drawing.Size(198, 22)
        Me.Label191.TabIndex = 37
        Me.Label191.Text = "Achtergrond pagina bar"
        Me.C1SuperTooltip1.SetToolTip(Me.Label191, "Enkel voor de php versie")
        '
        'btinternetGetBGcolor
        '
        Me.btinternetGetBGcolor.BackColor = System.Drawing.Color.White
        Me.btinternetGetBGcolor.Location = New System.Drawing.Point(952, 382)
        Me.btinternetGetBGcolor.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btinternetGetBGcolor.Name = "btinternetGetBGcolor"
        Me.btinternetGetBGcolor.Size = New System.Drawing.Size(279, 46)
        Me.btinternetGetBGcolor.TabIndex = 36
        Me.btinternetGetBGcolor.UseVisualStyleBackColor = False
        '
        'Label190
        '
        Me.Label190.AutoSize = True
        Me.Label190.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label190.Location = New System.Drawing.Point(660, 395)
        Me.Label190.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(147, 22)
        Me.Label190.TabIndex = 35
        Me.Label190.Text = "Achtergrondkleur"
        Me.C1SuperTooltip1.SetToolTip(Me.Label190, "Enkel voor de php versie")
        '
        'Button25
        '
        Me.Button25.Location = New System.Drawing.Point(1182, 318)
        Me.Button25.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(58, 38)
        Me.Button25.TabIndex = 34
        Me.Button25.Text = "test"
        Me.Button25.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button25.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.Location = New System.Drawing.Point(1182, 242)
        Me.Button24.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(58, 38)
        Me.Button24.TabIndex = 33
        Me.Button24.Text = "test"
        Me.Button24.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button24.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.Location = New System.Drawing.Point(1182, 166)
        Me.Button23.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(58, 38)
        Me.Button23.TabIndex = 32
        Me.Button23.Text = "test"
        Me.Button23.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.Location = New System.Drawing.Point(1182, 98)
        Me.Button20.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(58, 38)
        Me.Button20.TabIndex = 31
        Me.Button20.Text = "test"
        Me.Button20.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button20.UseVisualStyleBackColor = True
        '
        'txtInternetAVDE
        '
        Me.txtInternetAVDE.Location = New System.Drawing.Point(660, 320)
        Me.txtInternetAVDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInternetAVDE.Name = "txtInternetAVDE"
        Me.txtInternetAVDE.Size = New System.Drawing.Size(514, 28)
        Me.txtInternetAVDE.TabIndex = 30
        Me.C1SuperTooltip1.SetToolTip(Me.txtInternetAVDE, "Link naar algemene voorwaarden ( http:// ..... )")
        '
        'txtInternetAVEN
        '
        Me.txtInternetAVEN.Location = New System.Drawing.Point(660, 246)
        Me.txtInternetAVEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInternetAVEN.Name = "txtInternetAVEN"
        Me.txtInternetAVEN.Size = New System.Drawing.Size(514, 28)
        Me.txtInternetAVEN.TabIndex = 29
        Me.C1SuperTooltip1.SetToolTip(Me.txtInternetAVEN, "Link naar algemene voorwaarden ( http:// ..... )")
        '
        'txtInternetAVFR
        '
        Me.txtInternetAVFR.Location = New System.Drawing.Point(660, 169)
        Me.txtInternetAVFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInternetAVFR.Name = "txtInternetAVFR"
        Me.txtInternetAVFR.Size = New System.Drawing.Size(514, 28)
        Me.txtInternetAVFR.TabIndex = 28
        Me.C1SuperTooltip1.SetToolTip(Me.txtInternetAVFR, "Link naar algemene voorwaarden ( http:// ..... )")
        '
        'txtInternetAVNL
        '
        Me.txtInternetAVNL.Location = New System.Drawing.Point(660, 100)
        Me.txtInternetAVNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInternetAVNL.Name = "txtInternetAVNL"
        Me.txtInternetAVNL.Size = New System.Drawing.Size(514, 28)
        Me.txtInternetAVNL.TabIndex = 27
        Me.C1SuperTooltip1.SetToolTip(Me.txtInternetAVNL, "Link naar algemene voorwaarden ( http:// ..... )")
        '
        'Label189
        '
        Me.Label189.AutoSize = True
        Me.Label189.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label189.Location = New System.Drawing.Point(660, 292)
        Me.Label189.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label189.Name = "Label189"
        Me.Label189.Size = New System.Drawing.Size(359, 22)
        Me.Label189.TabIndex = 26
        Me.Label189.Text = "Link naar de algemene voorwaarden ""Duits"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label189, "Enkele voor PHP versie")
        '
        'Label188
        '
        Me.Label188.AutoSize = True
        Me.Label188.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label188.Location = New System.Drawing.Point(656, 218)
        Me.Label188.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label188.Name = "Label188"
        Me.Label188.Size = New System.Drawing.Size(373, 22)
        Me.Label188.TabIndex = 25
        Me.Label188.Text = "Link naar de algemene voorwaarden ""Engels"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label188, "Enkele voor PHP versie")
        '
        'Label187
        '
        Me.Label187.AutoSize = True
        Me.Label187.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label187.Location = New System.Drawing.Point(656, 142)
        Me.Label187.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label187.Name = "Label187"
        Me.Label187.Size = New System.Drawing.Size(364, 22)
        Me.Label187.TabIndex = 24
        Me.Label187.Text = "Link naar de algemene voorwaarden ""Frans"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label187, "Enkele voor PHP versie")
        '
        'Label186
        '
        Me.Label186.AutoSize = True
        Me.Label186.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label186.Location = New System.Drawing.Point(656, 72)
        Me.Label186.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(410, 22)
        Me.Label186.TabIndex = 23
        Me.Label186.Text = "Link naar de algemene voorwaarden ""Nederlands"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label186, "Enkele voor PHP versie")
        '
        'cbInternetLayout
        '
        Me.cbInternetLayout.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInternetLayout.FormattingEnabled = True
        Me.cbInternetLayout.Location = New System.Drawing.Point(316, 648)
        Me.cbInternetLayout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbInternetLayout.Name = "cbInternetLayout"
        Me.cbInternetLayout.Size = New System.Drawing.Size(194, 30)
        Me.cbInternetLayout.TabIndex = 22
        '
        'cbInternetCorYForObject
        '
        Me.cbInternetCorYForObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInternetCorYForObject.FormattingEnabled = True
        Me.cbInternetCorYForObject.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
        Me.cbInternetCorYForObject.Location = New System.Drawing.Point(316, 602)
        Me.cbInternetCorYForObject.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbInternetCorYForObject.Name = "cbInternetCorYForObject"
        Me.cbInternetCorYForObject.Size = New System.Drawing.Size(73, 30)
        Me.cbInternetCorYForObject.TabIndex = 21
        '
        'cbInternetCorXForObject
        '
        Me.cbInternetCorXForObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInternetCorXForObject.FormattingEnabled = True
        Me.cbInternetCorXForObject.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
        Me.cbInternetCorXForObject.Location = New System.Drawing.Point(316, 562)
        Me.cbInternetCorXForObject.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbInternetCorXForObject.Name = "cbInternetCorXForObject"
        Me.cbInternetCorXForObject.Size = New System.Drawing.Size(74, 30)
        Me.cbInternetCorXForObject.TabIndex = 20
        '
        'Label185
        '
        Me.Label185.AutoSize = True
        Me.Label185.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label185.Location = New System.Drawing.Point(15, 652)
        Me.Label185.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label185.Name = "Label185"
        Me.Label185.Size = New System.Drawing.Size(251, 22)
        Me.Label185.TabIndex = 19
        Me.Label185.Text = "Grondplan op de webinterface"
        Me.C1SuperTooltip1.SetToolTip(Me.Label185, "Enkele voor PHP versie")
        '
        'Label184
        '
        Me.Label184.AutoSize = True
        Me.Label184.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label184.Location = New System.Drawing.Point(14, 608)
        Me.Label184.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(280, 22)
        Me.Label184.TabIndex = 18
        Me.Label184.Text = "Correctiefactor objecten y-waarde"
        Me.C1SuperTooltip1.SetToolTip(Me.Label184, "Enkel voor de php versie")
        '
        'Label183
        '
        Me.Label183.AutoSize = True
        Me.Label183.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label183.Location = New System.Drawing.Point(15, 566)
        Me.Label183.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(280, 22)
        Me.Label183.TabIndex = 17
        Me.Label183.Text = "Correctiefactor objecten x-waarde"
        Me.C1SuperTooltip1.SetToolTip(Me.Label183, "Enkel voor de php versie")
        '
        'cbVersionWebModule
        '
        Me.cbVersionWebModule.BackColor = System.Drawing.Color.White
        Me.cbVersionWebModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbVersionWebModule.FormattingEnabled = True
        Me.cbVersionWebModule.Items.AddRange(New Object() {"1) flash", "2) php"})
        Me.cbVersionWebModule.Location = New System.Drawing.Point(266, 498)
        Me.cbVersionWebModule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbVersionWebModule.Name = "cbVersionWebModule"
        Me.cbVersionWebModule.Size = New System.Drawing.Size(248, 30)
        Me.cbVersionWebModule.TabIndex = 16
        '
        'Label182
        '
        Me.Label182.AutoSize = True
        Me.Label182.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label182.Location = New System.Drawing.Point(15, 502)
        Me.Label182.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(216, 22)
        Me.Label182.TabIndex = 15
        Me.Label182.Text = "Versie van de webmodule"
        '
        'chkdiscountdivider
        '
        Me.chkdiscountdivider.AutoSize = True
        Me.chkdiscountdivider.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkdiscountdivider.Location = New System.Drawing.Point(20, 451)
        Me.chkdiscountdivider.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkdiscountdivider.Name = "chkdiscountdivider"
        Me.chkdiscountdivider.Size = New System.Drawing.Size(229, 26)
        Me.chkdiscountdivider.TabIndex = 14
        Me.chkdiscountdivider.Text = "Coëfficient korting x 100"
        Me.chkdiscountdivider.UseVisualStyleBackColor = False
        '
        'chkWebInterfaceDefaultTitle
        '
        Me.chkWebInterfaceDefaultTitle.AutoSize = True
        Me.chkWebInterfaceDefaultTitle.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWebInterfaceDefaultTitle.Location = New System.Drawing.Point(18, 269)
        Me.chkWebInterfaceDefaultTitle.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkWebInterfaceDefaultTitle.Name = "chkWebInterfaceDefaultTitle"
        Me.chkWebInterfaceDefaultTitle.Size = New System.Drawing.Size(409, 26)
        Me.chkWebInterfaceDefaultTitle.TabIndex = 12
        Me.chkWebInterfaceDefaultTitle.Text = "Standaard aanspreeknaam invullen bij de klant"
        Me.ToolTip1.SetToolTip(Me.chkWebInterfaceDefaultTitle, "Als de webinterface geen aanspreeknaam mee geeft, wordt deze automatisch ingevuld" & _
                " op de standaard aanspreeknaam." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Dit is de eerste aanspreeknaam per taal.")
        Me.chkWebInterfaceDefaultTitle.UseVisualStyleBackColor = False
        '
        'Label108
        '
        Me.Label108.AutoSize = True
        Me.Label108.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label108.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label108.Location = New System.Drawing.Point(15, 22)
        Me.Label108.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label108.Name = "Label108"
        Me.Label108.Size = New System.Drawing.Size(583, 25)
        Me.Label108.TabIndex = 11
        Me.Label108.Text = "Optionele webinterface : meer informatie bij Voorbeeld Software"
        '
        'txtSubjectWebModule
        '
        Me.txtSubjectWebModule.Location = New System.Drawing.Point(206, 409)
        Me.txtSubjectWebModule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtSubjectWebModule.Name = "txtSubjectWebModule"
        Me.txtSubjectWebModule.Size = New System.Drawing.Size(308, 28)
        Me.txtSubjectWebModule.TabIndex = 9
        '
        'chkWebInterfaceMailFromCustomer
        '
        Me.chkWebInterfaceMailFromCustomer.AutoSize = True
        Me.chkWebInterfaceMailFromCustomer.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWebInterfaceMailFromCustomer.Location = New System.Drawing.Point(18, 218)
        Me.chkWebInterfaceMailFromCustomer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkWebInterfaceMailFromCustomer.Name = "chkWebInterfaceMailFromCustomer"
        Me.chkWebInterfaceMailFromCustomer.Size = New System.Drawing.Size(367, 26)
        Me.chkWebInterfaceMailFromCustomer.TabIndex = 10
        Me.chkWebInterfaceMailFromCustomer.Text = "Bevestigingsmail vanaf de klant versturen"
        Me.ToolTip1.SetToolTip(Me.chkWebInterfaceMailFromCustomer, "De bevestigingmail die ter controle verstuurd wordt, moet verstuurd worden vanaf " & _
                "het adres van de klant")
        Me.chkWebInterfaceMailFromCustomer.UseVisualStyleBackColor = False
        '
        'Label107
        '
        Me.Label107.AutoSize = True
        Me.Label107.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label107.Location = New System.Drawing.Point(15, 414)
        Me.Label107.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label107.Name = "Label107"
        Me.Label107.Size = New System.Drawing.Size(203, 22)
        Me.Label107.TabIndex = 8
        Me.Label107.Text = "Subject mail webmodule"
        '
        'txtWebModuleMailName
        '
        Me.txtWebModuleMailName.Location = New System.Drawing.Point(192, 371)
        Me.txtWebModuleMailName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWebModuleMailName.Name = "txtWebModuleMailName"
        Me.txtWebModuleMailName.Size = New System.Drawing.Size(322, 28)
        Me.txtWebModuleMailName.TabIndex = 7
        '
        'chkInternetFullAutomatic
        '
        Me.chkInternetFullAutomatic.AutoSize = True
        Me.chkInternetFullAutomatic.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkInternetFullAutomatic.Location = New System.Drawing.Point(18, 72)
        Me.chkInternetFullAutomatic.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkInternetFullAutomatic.Name = "chkInternetFullAutomatic"
        Me.chkInternetFullAutomatic.Size = New System.Drawing.Size(415, 48)
        Me.chkInternetFullAutomatic.TabIndex = 0
        Me.chkInternetFullAutomatic.Text = "Vol automatisch reserveren via internet module " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (bevestiging wordt automatis" & _
        "h verstuurd)"
        Me.chkInternetFullAutomatic.UseVisualStyleBackColor = False
        '
        'txtwebModuleMailAdress
        '
        Me.txtwebModuleMailAdress.Location = New System.Drawing.Point(190, 328)
        Me.txtwebModuleMailAdress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtwebModuleMailAdress.Name = "txtwebModuleMailAdress"
        Me.txtwebModuleMailAdress.Size = New System.Drawing.Size(325, 28)
        Me.txtwebModuleMailAdress.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtwebModuleMailAdress, resources.GetString("txtwebModuleMailAdress.ToolTip"))
        '
        'Label104
        '
        Me.Label104.AutoSize = True
        Me.Label104.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label104.Location = New System.Drawing.Point(15, 371)
        Me.Label104.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label104.Name = "Label104"
        Me.Label104.Size = New System.Drawing.Size(182, 22)
        Me.Label104.TabIndex = 5
        Me.Label104.Text = "Mailnaam webmodule"
        '
        'chkStopWebInterface
        '
        Me.chkStopWebInterface.AutoSize = True
        Me.chkStopWebInterface.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkStopWebInterface.Location = New System.Drawing.Point(18, 142)
        Me.chkStopWebInterface.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkStopWebInterface.Name = "chkStopWebInterface"
        Me.chkStopWebInterface.Size = New System.Drawing.Size(436, 48)
        Me.chkStopWebInterface.TabIndex = 1
        Me.chkStopWebInterface.Text = "De webinterface elke uur stoppen. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(windows scheduled startup op ieder uur inst" & _
        "ellen)"
        Me.chkStopWebInterface.UseVisualStyleBackColor = False
        '
        'Label103
        '
        Me.Label103.AutoSize = True
        Me.Label103.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label103.Location = New System.Drawing.Point(15, 335)
        Me.Label103.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label103.Name = "Label103"
        Me.Label103.Size = New System.Drawing.Size(183, 22)
        Me.Label103.TabIndex = 4
        Me.Label103.Text = "Mailadres webmodule"
        '
        'pictures
        '
        Me.pictures.Controls.Add(Me.Label102)
        Me.pictures.Controls.Add(Me.Label101)
        Me.pictures.Controls.Add(Me.txtBackground)
        Me.pictures.Controls.Add(Me.picBackground)
        Me.pictures.Controls.Add(Me.btSelectBackground)
        Me.pictures.Controls.Add(Me.btSelectCustomerLogo)
        Me.pictures.Controls.Add(Me.picLogo)
        Me.pictures.Location = New System.Drawing.Point(1, 41)
        Me.pictures.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pictures.Name = "pictures"
        Me.pictures.Size = New System.Drawing.Size(1405, 971)
        Me.pictures.TabIndex = 9
        Me.pictures.Text = "Figuren"
        '
        'Label102
        '
        Me.Label102.AutoSize = True
        Me.Label102.Location = New System.Drawing.Point(494, 9)
        Me.Label102.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label102.Name = "Label102"
        Me.Label102.Size = New System.Drawing.Size(97, 20)
        Me.Label102.TabIndex = 6
        Me.Label102.Text = "Achtergrond"
        '
        'Label101
        '
        Me.Label101.AutoSize = True
        Me.Label101.Location = New System.Drawing.Point(111, 20)
        Me.Label101.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label101.Name = "Label101"
        Me.Label101.Size = New System.Drawing.Size(45, 20)
        Me.Label101.TabIndex = 5
        Me.Label101.Text = "Logo"
        '
        'txtBackground
        '
        Me.txtBackground.BackColor = System.Drawing.Color.White
        Me.txtBackground.Location = New System.Drawing.Point(494, 34)
        Me.txtBackground.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBackground.Name = "txtBackground"
        Me.txtBackground.ReadOnly = True
        Me.txtBackground.Size = New System.Drawing.Size(607, 26)
        Me.txtBackground.TabIndex = 4
        '
        'Statistiek
        '
        Me.Statistiek.CaptionText = "Statistiek"
        Me.Statistiek.Controls.Add(Me.chkNisperinvoicegroup)
        Me.Statistiek.Controls.Add(Me.chkNISvisitors)
        Me.Statistiek.Controls.Add(Me.chkNISSeason)
        Me.Statistiek.Controls.Add(Me.chkNISYear)
        Me.Statistiek.Location = New System.Drawing.Point(1, 41)
        Me.Statistiek.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Statistiek.Name = "Statistiek"
        Me.Statistiek.Size = New System.Drawing.Size(1405, 971)
        Me.Statistiek.TabIndex = 10
        Me.Statistiek.Text = "Statistiek"
        '
        'chkNisperinvoicegroup
        '
        Me.chkNisperinvoicegroup.AutoSize = True
        Me.chkNisperinvoicegroup.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNisperinvoicegroup.Location = New System.Drawing.Point(38, 142)
        Me.chkNisperinvoicegroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNisperinvoicegroup.Name = "chkNisperinvoicegroup"
        Me.chkNisperinvoicegroup.Size = New System.Drawing.Size(188, 24)
        Me.chkNisperinvoicegroup.TabIndex = 3
        Me.chkNisperinvoicegroup.Text = "NIS per factuur groep"
        Me.chkNisperinvoicegroup.UseVisualStyleBackColor = False
        '
        'chkNISvisitors
        '
        Me.chkNISvisitors.AutoSize = True
        Me.chkNISvisitors.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNISvisitors.Location = New System.Drawing.Point(38, 109)
        Me.chkNISvisitors.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNISvisitors.Name = "chkNISvisitors"
        Me.chkNISvisitors.Size = New System.Drawing.Size(226, 24)
        Me.chkNISvisitors.TabIndex = 2
        Me.chkNISvisitors.Text = "Bezoekers in NIS invoegen"
        Me.chkNISvisitors.UseVisualStyleBackColor = False
        '
        'chkNISSeason
        '
        Me.chkNISSeason.AutoSize = True
        Me.chkNISSeason.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNISSeason.Location = New System.Drawing.Point(38, 74)
        Me.chkNISSeason.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNISSeason.Name = "chkNISSeason"
        Me.chkNISSeason.Size = New System.Drawing.Size(296, 24)
        Me.chkNISSeason.TabIndex = 1
        Me.chkNISSeason.Text = "Seizoens contracten in NIS invoegen"
        Me.chkNISSeason.UseVisualStyleBackColor = False
        '
        'chkNISYear
        '
        Me.chkNISYear.AutoSize = True
        Me.chkNISYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNISYear.Location = New System.Drawing.Point(38, 38)
        Me.chkNISYear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNISYear.Name = "chkNISYear"
        Me.chkNISYear.Size = New System.Drawing.Size(257, 24)
        Me.chkNISYear.TabIndex = 0
        Me.chkNISYear.Text = "Jaarcontracten in NIS invoegen"
        Me.chkNISYear.UseVisualStyleBackColor = False
        '
        'tbCassys
        '
        Me.tbCassys.Controls.Add(Me.btSelectRestoProduct)
        Me.tbCassys.Controls.Add(Me.txtrestoproduct)
        Me.tbCassys.Controls.Add(Me.Label235)
        Me.tbCassys.Controls.Add(Me.txtCassysTime)
        Me.tbCassys.Controls.Add(Me.txtCassysPWD)
        Me.tbCassys.Controls.Add(Me.txtCassysUID)
        Me.tbCassys.Controls.Add(Me.txtCassysDatabase)
        Me.tbCassys.Controls.Add(Me.txtCassysHost)
        Me.tbCassys.Controls.Add(Me.Label79)
        Me.tbCassys.Controls.Add(Me.Label78)
        Me.tbCassys.Controls.Add(Me.Label77)
        Me.tbCassys.Controls.Add(Me.Label76)
        Me.tbCassys.Controls.Add(Me.Label75)
        Me.tbCassys.Controls.Add(Me.Label74)
        Me.tbCassys.Controls.Add(Me.Label73)
        Me.tbCassys.Location = New System.Drawing.Point(1, 41)
        Me.tbCassys.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbCassys.Name = "tbCassys"
    End Sub

End Class
