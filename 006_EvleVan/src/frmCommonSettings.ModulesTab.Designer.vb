Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Me.chkICYSSL.Size = New System.Drawing.Size(254, 24)
        Me.chkICYSSL.TabIndex = 2
        Me.chkICYSSL.Text = "SSL  (nieuw sinds  03/06/2020)"
        Me.chkICYSSL.UseVisualStyleBackColor = True
        Me.Label241.AutoSize = True
        Me.Label241.Location = New System.Drawing.Point(16, 165)
        Me.Label241.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label241.Name = "Label241"
        Me.Label241.Size = New System.Drawing.Size(79, 20)
        Me.Label241.TabIndex = 1
        Me.Label241.Text = "Paswoord"
        Me.Label240.AutoSize = True
        Me.Label240.Location = New System.Drawing.Point(16, 102)
        Me.Label240.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label240.Name = "Label240"
        Me.Label240.Size = New System.Drawing.Size(83, 20)
        Me.Label240.TabIndex = 1
        Me.Label240.Text = "Username"
        Me.Label239.AutoSize = True
        Me.Label239.Location = New System.Drawing.Point(18, 46)
        Me.Label239.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label239.Name = "Label239"
        Me.Label239.Size = New System.Drawing.Size(55, 20)
        Me.Label239.TabIndex = 1
        Me.Label239.Text = "Server"
        Me.txtICYpassword.Location = New System.Drawing.Point(129, 160)
        Me.txtICYpassword.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtICYpassword.Name = "txtICYpassword"
        Me.txtICYpassword.Size = New System.Drawing.Size(438, 26)
        Me.txtICYpassword.TabIndex = 0
        Me.txticyusername.Location = New System.Drawing.Point(129, 98)
        Me.txticyusername.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txticyusername.Name = "txticyusername"
        Me.txticyusername.Size = New System.Drawing.Size(438, 26)
        Me.txticyusername.TabIndex = 0
        Me.txticyserver.Location = New System.Drawing.Point(129, 38)
        Me.txticyserver.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txticyserver.Name = "txticyserver"
        Me.txticyserver.Size = New System.Drawing.Size(438, 26)
        Me.txticyserver.TabIndex = 0
        Me.tbCampingCare.Controls.Add(Me.Label263)
        Me.tbCampingCare.Controls.Add(Me.Label264)
        Me.tbCampingCare.Controls.Add(Me.txtccEndPoint)
        Me.tbCampingCare.Controls.Add(Me.txtccPrivateKey)
        Me.tbCampingCare.Location = New System.Drawing.Point(1, 41)
        Me.tbCampingCare.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbCampingCare.Name = "tbCampingCare"
        Me.tbCampingCare.Size = New System.Drawing.Size(1405, 971)
        Me.tbCampingCare.TabIndex = 25
        Me.tbCampingCare.Text = "Camping care"
        Me.ToolTip1.SetToolTip(Me.tbCampingCare, "Camping Care channel manager")
        Me.Label263.AutoSize = True
        Me.Label263.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label263.Location = New System.Drawing.Point(21, 92)
        Me.Label263.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label263.Name = "Label263"
        Me.Label263.Size = New System.Drawing.Size(71, 20)
        Me.Label263.TabIndex = 4
        Me.Label263.Text = "endpoint"
        Me.Label264.AutoSize = True
        Me.Label264.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label264.Location = New System.Drawing.Point(22, 38)
        Me.Label264.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label264.Name = "Label264"
        Me.Label264.Size = New System.Drawing.Size(85, 20)
        Me.Label264.TabIndex = 5
        Me.Label264.Text = "Private key"
        Me.txtccEndPoint.Location = New System.Drawing.Point(134, 88)
        Me.txtccEndPoint.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtccEndPoint.Name = "txtccEndPoint"
        Me.txtccEndPoint.Size = New System.Drawing.Size(1129, 26)
        Me.txtccEndPoint.TabIndex = 2
        Me.txtccPrivateKey.Location = New System.Drawing.Point(134, 28)
        Me.txtccPrivateKey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtccPrivateKey.Name = "txtccPrivateKey"
        Me.txtccPrivateKey.Size = New System.Drawing.Size(1129, 26)
        Me.txtccPrivateKey.TabIndex = 3
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        Me.ToolTip1.IsBalloon = True
        Me.CheckBox1.AutoSize = True
        Me.CheckBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox1.Location = New System.Drawing.Point(18, 18)
        Me.CheckBox1.Name = "CheckBox1"
        Me.CheckBox1.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox1.TabIndex = 0
        Me.CheckBox1.Text = "Analytische boekingen"
        Me.ToolTip1.SetToolTip(Me.CheckBox1, "Export bestand maken voor de analytische boekdingen")
        Me.CheckBox1.UseVisualStyleBackColor = False
        Me.CheckBox3.AutoSize = True
        Me.CheckBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox3.Location = New System.Drawing.Point(12, 175)
        Me.CheckBox3.Name = "CheckBox3"
        Me.CheckBox3.Size = New System.Drawing.Size(283, 19)
        Me.CheckBox3.TabIndex = 12
        Me.CheckBox3.Text = "Standaard aanspreeknaam invullen bij de klant"
        Me.ToolTip1.SetToolTip(Me.CheckBox3, "Als de webinterface geen aanspreeknaam mee geeft, wordt deze automatisch ingevuld" & _
                " op de standaard aanspreeknaam." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " Dit is de eerste aanspreeknaa" & _
                "m per taal.")
        Me.CheckBox3.UseVisualStyleBackColor = False
        Me.CheckBox4.AutoSize = True
        Me.CheckBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox4.Location = New System.Drawing.Point(12, 141)
        Me.CheckBox4.Name = "CheckBox4"
        Me.CheckBox4.Size = New System.Drawing.Size(250, 19)
        Me.CheckBox4.TabIndex = 10
        Me.CheckBox4.Text = "Bevestigingsmail vanaf de klant versturen"
        Me.ToolTip1.SetToolTip(Me.CheckBox4, "De bevestigingmail die ter controle verstuurd wordt, moet verstuurd worden vanaf " & _
                "het adres van de klant")
        Me.CheckBox4.UseVisualStyleBackColor = False
        Me.TextBox8.Location = New System.Drawing.Point(127, 213)
        Me.TextBox8.Name = "TextBox8"
        Me.TextBox8.Size = New System.Drawing.Size(218, 26)
        Me.TextBox8.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.TextBox8, resources.GetString("TextBox8.ToolTip"))
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Items.AddRange(New Object() {"1", "2"})
        Me.ComboBox1.Location = New System.Drawing.Point(125, 97)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(43, 28)
        Me.ComboBox1.TabIndex = 4
        Me.Label91.AutoSize = True
        Me.Label91.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label91.Location = New System.Drawing.Point(15, 100)
        Me.Label91.Name = "Label91"
        Me.Label91.Size = New System.Drawing.Size(104, 13)
        Me.Label91.TabIndex = 3
        Me.Label91.Text = "Analytische module :"
        Me.TextBox2.Location = New System.Drawing.Point(26, 64)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(249, 26)
        Me.TextBox2.TabIndex = 2
        Me.Label92.AutoSize = True
        Me.Label92.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label92.Location = New System.Drawing.Point(15, 48)
        Me.Label92.Name = "Label92"
        Me.Label92.Size = New System.Drawing.Size(132, 13)
        Me.Label92.TabIndex = 1
        Me.Label92.Text = "Analytishe sleutel niveau 1"
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.Label196.AutoSize = True
        Me.Label196.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label196.Location = New System.Drawing.Point(440, 433)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(165, 15)
        Me.Label196.TabIndex = 41
        Me.Label196.Text = "Achtergrondkleur berekening"
        Me.C1SuperTooltip1.SetToolTip(Me.Label196, "Enkel voor de php versie")
        Me.Label197.AutoSize = True
        Me.Label197.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label197.Location = New System.Drawing.Point(440, 400)
        Me.Label197.Name = "Label197"
        Me.Label197.Size = New System.Drawing.Size(169, 15)
        Me.Label197.TabIndex = 40
        Me.Label197.Text = "Tekstkleur volgende pagina's "
        Me.C1SuperTooltip1.SetToolTip(Me.Label197, "Enkel voor de php versie")
        Me.Label198.AutoSize = True
        Me.Label198.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label198.Location = New System.Drawing.Point(440, 365)
        Me.Label198.Name = "Label198"
        Me.Label198.Size = New System.Drawing.Size(149, 15)
        Me.Label198.TabIndex = 39
        Me.Label198.Text = "Tekstkleur vorige pagina's"
        Me.C1SuperTooltip1.SetToolTip(Me.Label198, "Enkel voor de php versie")
        Me.Label199.AutoSize = True
        Me.Label199.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label199.Location = New System.Drawing.Point(440, 331)
        Me.Label199.Name = "Label199"
        Me.Label199.Size = New System.Drawing.Size(158, 15)
        Me.Label199.TabIndex = 38
        Me.Label199.Text = "Achtergrond huidige pagina"
        Me.C1SuperTooltip1.SetToolTip(Me.Label199, "Enkel voor de php versie")
        Me.Label200.AutoSize = True
        Me.Label200.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label200.Location = New System.Drawing.Point(440, 294)
        Me.Label200.Name = "Label200"
        Me.Label200.Size = New System.Drawing.Size(135, 15)
        Me.Label200.TabIndex = 37
        Me.Label200.Text = "Achtergrond pagina bar"
        Me.C1SuperTooltip1.SetToolTip(Me.Label200, "Enkel voor de php versie")
        Me.Label201.AutoSize = True
        Me.Label201.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label201.Location = New System.Drawing.Point(440, 257)
        Me.Label201.Name = "Label201"
        Me.Label201.Size = New System.Drawing.Size(100, 15)
        Me.Label201.TabIndex = 35
        Me.Label201.Text = "Achtergrondkleur"
        Me.C1SuperTooltip1.SetToolTip(Me.Label201, "Enkel voor de php versie")
        Me.TextBox1.Location = New System.Drawing.Point(440, 208)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(344, 26)
        Me.TextBox1.TabIndex = 30
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox1, "Link naar algemene voorwaarden ( http:// ..... )")
        Me.TextBox3.Location = New System.Drawing.Point(440, 160)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.Size = New System.Drawing.Size(344, 26)
        Me.TextBox3.TabIndex = 29
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox3, "Link naar algemene voorwaarden ( http:// ..... )")
        Me.TextBox4.Location = New System.Drawing.Point(440, 110)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.Size = New System.Drawing.Size(344, 26)
        Me.TextBox4.TabIndex = 28
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox4, "Link naar algemene voorwaarden ( http:// ..... )")
        Me.TextBox5.Location = New System.Drawing.Point(440, 65)
        Me.TextBox5.Name = "TextBox5"
        Me.TextBox5.Size = New System.Drawing.Size(344, 26)
        Me.TextBox5.TabIndex = 27
        Me.C1SuperTooltip1.SetToolTip(Me.TextBox5, "Link naar algemene voorwaarden ( http:// ..... )")
        Me.Label202.AutoSize = True
        Me.Label202.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label202.Location = New System.Drawing.Point(440, 190)
        Me.Label202.Name = "Label202"
        Me.Label202.Size = New System.Drawing.Size(247, 15)
        Me.Label202.TabIndex = 26
        Me.Label202.Text = "Link naar de algemene voorwaarden ""Duits"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label202, "Enkele voor PHP versie")
        Me.Label203.AutoSize = True
        Me.Label203.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label203.Location = New System.Drawing.Point(437, 142)
        Me.Label203.Name = "Label203"
        Me.Label203.Size = New System.Drawing.Size(257, 15)
        Me.Label203.TabIndex = 25
        Me.Label203.Text = "Link naar de algemene voorwaarden ""Engels"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label203, "Enkele voor PHP versie")
        Me.Label204.AutoSize = True
        Me.Label204.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label204.Location = New System.Drawing.Point(437, 92)
        Me.Label204.Name = "Label204"
        Me.Label204.Size = New System.Drawing.Size(250, 15)
        Me.Label204.TabIndex = 24
        Me.Label204.Text = "Link naar de algemene voorwaarden ""Frans"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label204, "Enkele voor PHP versie")
        Me.Label205.AutoSize = True
        Me.Label205.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label205.Location = New System.Drawing.Point(437, 47)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(283, 15)
        Me.Label205.TabIndex = 23
        Me.Label205.Text = "Link naar de algemene voorwaarden ""Nederlands"""
        Me.C1SuperTooltip1.SetToolTip(Me.Label205, "Enkele voor PHP versie")
        Me.Label206.AutoSize = True
        Me.Label206.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label206.Location = New System.Drawing.Point(10, 424)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(172, 15)
        Me.Label206.TabIndex = 19
        Me.Label206.Text = "Grondplan op de webinterface"
        Me.C1SuperTooltip1.SetToolTip(Me.Label206, "Enkele voor PHP versie")
        Me.Label207.AutoSize = True
        Me.Label207.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label207.Location = New System.Drawing.Point(9, 395)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(189, 15)
        Me.Label207.TabIndex = 18
        Me.Label207.Text = "Correctiefactor objecten y-waarde"
        Me.C1SuperTooltip1.SetToolTip(Me.Label207, "Enkel voor de php versie")
        Me.Label208.AutoSize = True
        Me.Label208.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label208.Location = New System.Drawing.Point(10, 368)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(190, 15)
        Me.Label208.TabIndex = 17
        Me.Label208.Text = "Correctiefactor objecten x-waarde"
        Me.C1SuperTooltip1.SetToolTip(Me.Label208, "Enkel voor de php versie")
        Me.Button26.BackColor = System.Drawing.Color.Lime
        Me.Button26.Location = New System.Drawing.Point(635, 425)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(186, 30)
        Me.Button26.TabIndex = 46
        Me.Button26.UseVisualStyleBackColor = False
        Me.Button27.BackColor = System.Drawing.Color.FromArgb(CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer), CType(CType(232, Byte), Integer))
        Me.Button27.Location = New System.Drawing.Point(635, 389)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(186, 30)
        Me.Button27.TabIndex = 45
        Me.Button27.UseVisualStyleBackColor = False
        Me.Button28.BackColor = System.Drawing.Color.Black
        Me.Button28.Location = New System.Drawing.Point(635, 353)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(186, 30)
        Me.Button28.TabIndex = 44
        Me.Button28.UseVisualStyleBackColor = False
        Me.Button29.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(204, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button29.Location = New System.Drawing.Point(635, 318)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(186, 30)
        Me.Button29.TabIndex = 43
        Me.Button29.UseVisualStyleBackColor = False
        Me.Button30.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Button30.Location = New System.Drawing.Point(635, 282)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(186, 30)
        Me.Button30.TabIndex = 42
        Me.Button30.UseVisualStyleBackColor = False
        Me.Button31.BackColor = System.Drawing.Color.White
        Me.Button31.Location = New System.Drawing.Point(635, 249)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(186, 30)
        Me.Button31.TabIndex = 36
        Me.Button31.UseVisualStyleBackColor = False
        Me.Button32.Location = New System.Drawing.Point(788, 206)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(39, 25)
        Me.Button32.TabIndex = 34
        Me.Button32.Text = "test"
        Me.Button32.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button32.UseVisualStyleBackColor = True
        Me.Button33.Location = New System.Drawing.Point(788, 158)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(39, 25)
        Me.Button33.TabIndex = 33
        Me.Button33.Text = "test"
        Me.Button33.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button33.UseVisualStyleBackColor = True
        Me.Button34.Location = New System.Drawing.Point(788, 108)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(39, 25)
        Me.Button34.TabIndex = 32
        Me.Button34.Text = "test"
        Me.Button34.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button34.UseVisualStyleBackColor = True
        Me.Button35.Location = New System.Drawing.Point(788, 63)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(39, 25)
        Me.Button35.TabIndex = 31
        Me.Button35.Text = "test"
        Me.Button35.TextImageRelation = System.Windows.Forms.TextImageRelation.TextAboveImage
        Me.Button35.UseVisualStyleBackColor = True
        Me.ComboBox2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox2.FormattingEnabled = True
        Me.ComboBox2.Location = New System.Drawing.Point(211, 421)
        Me.ComboBox2.Name = "ComboBox2"
        Me.ComboBox2.Size = New System.Drawing.Size(131, 28)
        Me.ComboBox2.TabIndex = 22
        Me.ComboBox3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox3.FormattingEnabled = True
        Me.ComboBox3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
        Me.ComboBox3.Location = New System.Drawing.Point(211, 392)
        Me.ComboBox3.Name = "ComboBox3"
        Me.ComboBox3.Size = New System.Drawing.Size(50, 28)
        Me.ComboBox3.TabIndex = 21
        Me.ComboBox4.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox4.FormattingEnabled = True
        Me.ComboBox4.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32"})
        Me.ComboBox4.Location = New System.Drawing.Point(211, 365)
        Me.ComboBox4.Name = "ComboBox4"
        Me.ComboBox4.Size = New System.Drawing.Size(51, 28)
        Me.ComboBox4.TabIndex = 20
        Me.ComboBox5.BackColor = System.Drawing.Color.White
        Me.ComboBox5.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox5.FormattingEnabled = True
        Me.ComboBox5.Items.AddRange(New Object() {"1) flash", "2) php"})
        Me.ComboBox5.Location = New System.Drawing.Point(177, 323)
        Me.ComboBox5.Name = "ComboBox5"
        Me.ComboBox5.Size = New System.Drawing.Size(167, 28)
        Me.ComboBox5.TabIndex = 16
        Me.Label209.AutoSize = True
        Me.Label209.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label209.Location = New System.Drawing.Point(10, 326)
        Me.Label209.Name = "Label209"
        Me.Label209.Size = New System.Drawing.Size(148, 15)
        Me.Label209.TabIndex = 15
        Me.Label209.Text = "Versie van de webmodule"
        Me.CheckBox2.AutoSize = True
        Me.CheckBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox2.Location = New System.Drawing.Point(13, 293)
        Me.CheckBox2.Name = "CheckBox2"
        Me.CheckBox2.Size = New System.Drawing.Size(156, 19)
        Me.CheckBox2.TabIndex = 14
        Me.CheckBox2.Text = "Coëfficient korting x 100"
        Me.CheckBox2.UseVisualStyleBackColor = False
        Me.Label210.AutoSize = True
        Me.Label210.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(10, 15)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(411, 16)
        Me.Label210.TabIndex = 11
        Me.Label210.Text = "Optionele webinterface : meer informatie bij Voorbeeldfirma"
        Me.TextBox6.Location = New System.Drawing.Point(137, 266)
        Me.TextBox6.Name = "TextBox6"
        Me.TextBox6.Size = New System.Drawing.Size(207, 26)
        Me.TextBox6.TabIndex = 9
        Me.Label211.AutoSize = True
        Me.Label211.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label211.Location = New System.Drawing.Point(10, 269)
        Me.Label211.Name = "Label211"
        Me.Label211.Size = New System.Drawing.Size(143, 15)
        Me.Label211.TabIndex = 8
        Me.Label211.Text = "Subject mail webmodule"
        Me.TextBox7.Location = New System.Drawing.Point(128, 241)
        Me.TextBox7.Name = "TextBox7"
        Me.TextBox7.Size = New System.Drawing.Size(216, 26)
        Me.TextBox7.TabIndex = 7
        Me.CheckBox5.AutoSize = True
        Me.CheckBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox5.Location = New System.Drawing.Point(12, 47)
        Me.CheckBox5.Name = "CheckBox5"
        Me.CheckBox5.Size = New System.Drawing.Size(284, 34)
        Me.CheckBox5.TabIndex = 0
        Me.CheckBox5.Text = "Vol automatisch reserveren via internet module " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "    (bevestiging wordt automatish verstu" & _
            "urd)"
        Me.CheckBox5.UseVisualStyleBackColor = False
        Me.Label212.AutoSize = True
        Me.Label212.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label212.Location = New System.Drawing.Point(10, 241)
        Me.Label212.Name = "Label212"
        Me.Label212.Size = New System.Drawing.Size(131, 15)
        Me.Label212.TabIndex = 5
        Me.Label212.Text = "Mailnaam webmodule"
        Me.CheckBox6.AutoSize = True
        Me.CheckBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CheckBox6.Location = New System.Drawing.Point(12, 92)
        Me.CheckBox6.Name = "CheckBox6"
        Me.CheckBox6.Size = New System.Drawing.Size(300, 34)
        Me.CheckBox6.TabIndex = 1
        Me.CheckBox6.Text = "De webinterface elke uur stoppen. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(windows scheduled startup op ie" & _
            "der uur instellen)"
        Me.CheckBox6.UseVisualStyleBackColor = False
        Me.Label213.AutoSize = True
        Me.Label213.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label213.Location = New System.Drawing.Point(10, 218)
        Me.Label213.Name = "Label213"
        Me.Label213.Size = New System.Drawing.Size(130, 15)
        Me.Label213.TabIndex = 4
        Me.Label213.Text = "Mailadres webmodule"
        Me.TextBox9.Location = New System.Drawing.Point(120, 148)
        Me.TextBox9.Name = "TextBox9"
        Me.TextBox9.Size = New System.Drawing.Size(131, 26)
        Me.TextBox9.TabIndex = 11
        Me.TextBox10.Location = New System.Drawing.Point(120, 116)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(262, 26)
        Me.TextBox10.TabIndex = 10
        Me.TextBox11.Location = New System.Drawing.Point(120, 90)
        Me.TextBox11.Name = "TextBox11"
        Me.TextBox11.Size = New System.Drawing.Size(262, 26)
        Me.TextBox11.TabIndex = 9
        Me.TextBox12.Location = New System.Drawing.Point(120, 64)
        Me.TextBox12.Name = "TextBox12"
        Me.TextBox12.Size = New System.Drawing.Size(262, 26)
        Me.TextBox12.TabIndex = 8
        Me.TextBox13.Location = New System.Drawing.Point(120, 37)
        Me.TextBox13.Name = "TextBox13"
        Me.TextBox13.Size = New System.Drawing.Size(262, 26)
        Me.TextBox13.TabIndex = 7
        Me.Label228.AutoSize = True
        Me.Label228.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label228.Location = New System.Drawing.Point(315, 151)
        Me.Label228.Name = "Label228"
        Me.Label228.Size = New System.Drawing.Size(67, 13)
        Me.Label228.TabIndex = 6
        Me.Label228.Text = "(HH:MM:SS)"
        Me.Label229.AutoSize = True
        Me.Label229.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label229.Location = New System.Drawing.Point(44, 151)
        Me.Label229.Name = "Label229"
        Me.Label229.Size = New System.Drawing.Size(50, 13)
        Me.Label229.TabIndex = 5
        Me.Label229.Text = "Start dag"
        Me.Label230.AutoSize = True
        Me.Label230.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label230.Location = New System.Drawing.Point(44, 123)
        Me.Label230.Name = "Label230"
        Me.Label230.Size = New System.Drawing.Size(33, 13)
        Me.Label230.TabIndex = 4
        Me.Label230.Text = "PWD"
        Me.Label231.AutoSize = True
        Me.Label231.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label231.Location = New System.Drawing.Point(44, 95)
        Me.Label231.Name = "Label231"
        Me.Label231.Size = New System.Drawing.Size(29, 13)
        Me.Label231.TabIndex = 3
        Me.Label231.Text = "UID "
        Me.Label232.AutoSize = True
        Me.Label232.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label232.Location = New System.Drawing.Point(44, 71)
        Me.Label232.Name = "Label232"
        Me.Label232.Size = New System.Drawing.Size(53, 13)
        Me.Label232.TabIndex = 2
        Me.Label232.Text = "Datebase"
        Me.Label233.AutoSize = True
        Me.Label233.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label233.Location = New System.Drawing.Point(44, 44)
        Me.Label233.Name = "Label233"
        Me.Label233.Size = New System.Drawing.Size(29, 13)
        Me.Label233.TabIndex = 1
        Me.Label233.Text = "Host"
        Me.Label234.AutoSize = True
        Me.Label234.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label234.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label234.Location = New System.Drawing.Point(15, 17)
        Me.Label234.Name = "Label234"
        Me.Label234.Size = New System.Drawing.Size(157, 13)
        Me.Label234.TabIndex = 0
        Me.Label234.Text = "Koppeling met Cassys database"
        Me.Modules.Controls.Add(Me.chkForceUTF8)
        Me.Modules.Controls.Add(Me.chkResizeForms)
        Me.Modules.Controls.Add(Me.chkGuaranteeEnergy)
        Me.Modules.Controls.Add(Me.chkNoPreload)
        Me.Modules.Controls.Add(Me.txtdatabasename)
        Me.Modules.Controls.Add(Me.txtLogonUser)
        Me.Modules.Controls.Add(Me.Label72)
        Me.Modules.Controls.Add(Me.chkAgendaReminders)
        Me.Modules.Controls.Add(Me.Label62)
        Me.Modules.Controls.Add(Me.chkAgenda)
        Me.Modules.Controls.Add(Me.chkAutoLogon)
        Me.Modules.Controls.Add(Me.chkEnergy)
        Me.Modules.Controls.Add(Me.chkGuarantee)
        Me.Modules.Controls.Add(Me.chkInvoice)
        Me.Modules.Controls.Add(Me.chkticket)
        Me.Modules.Image = My.Resources.Resources.modules
        Me.Modules.Location = New System.Drawing.Point(1, 41)
        Me.Modules.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Modules.Name = "Modules"
        Me.Modules.Size = New System.Drawing.Size(1405, 971)
        Me.Modules.TabIndex = 0
        Me.Modules.Text = " Modules"
        Me.chkForceUTF8.AutoSize = True
        Me.chkForceUTF8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkForceUTF8.Location = New System.Drawing.Point(16, 426)
        Me.chkForceUTF8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkForceUTF8.Name = "chkForceUTF8"
        Me.chkForceUTF8.Size = New System.Drawing.Size(222, 24)
        Me.chkForceUTF8.TabIndex = 17
        Me.chkForceUTF8.Text = "UTF8 karakterset forceren"
        Me.ToolTip1.SetToolTip(Me.chkForceUTF8, "Schermen die herschaald worden :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "klanten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reserveringen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Facturen")
        Me.chkForceUTF8.UseVisualStyleBackColor = False
        Me.chkResizeForms.AutoSize = True
        Me.chkResizeForms.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkResizeForms.Location = New System.Drawing.Point(16, 378)
        Me.chkResizeForms.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkResizeForms.Name = "chkResizeForms"
        Me.chkResizeForms.Size = New System.Drawing.Size(190, 24)
        Me.chkResizeForms.TabIndex = 16
        Me.chkResizeForms.Text = "Schermen herschalen"
        Me.ToolTip1.SetToolTip(Me.chkResizeForms, "Schermen die herschaald worden :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "klanten" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reserveringen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Facturen")
        Me.chkResizeForms.UseVisualStyleBackColor = False
        Me.chkGuaranteeEnergy.AutoSize = True
        Me.chkGuaranteeEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkGuaranteeEnergy.Checked = True
        Me.chkGuaranteeEnergy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGuaranteeEnergy.Location = New System.Drawing.Point(154, 192)
        Me.chkGuaranteeEnergy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkGuaranteeEnergy.Name = "chkGuaranteeEnergy"
        Me.chkGuaranteeEnergy.Size = New System.Drawing.Size(266, 24)
        Me.chkGuaranteeEnergy.TabIndex = 15
        Me.chkGuaranteeEnergy.Text = "Waarborgen/energie verrekening"
        Me.C1SuperTooltip1.SetToolTip(Me.chkGuaranteeEnergy, resources.GetString("chkGuaranteeEnergy.ToolTip"))
        Me.chkGuaranteeEnergy.UseVisualStyleBackColor = False
        Me.chkNoPreload.AutoSize = True
        Me.chkNoPreload.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoPreload.Location = New System.Drawing.Point(18, 329)
        Me.chkNoPreload.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoPreload.Name = "chkNoPreload"
        Me.chkNoPreload.Size = New System.Drawing.Size(282, 24)
        Me.chkNoPreload.TabIndex = 14
        Me.chkNoPreload.Text = "Preload reserveringen uitschakelen"
        Me.chkNoPreload.UseVisualStyleBackColor = False
        Me.txtdatabasename.Location = New System.Drawing.Point(14, 49)
        Me.txtdatabasename.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtdatabasename.Name = "txtdatabasename"
        Me.txtdatabasename.Size = New System.Drawing.Size(510, 26)
        Me.txtdatabasename.TabIndex = 13
        Me.txtLogonUser.Location = New System.Drawing.Point(130, 720)
        Me.txtLogonUser.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLogonUser.Name = "txtLogonUser"
        Me.txtLogonUser.Size = New System.Drawing.Size(248, 26)
        Me.txtLogonUser.TabIndex = 11
        Me.Label72.AutoSize = True
        Me.Label72.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label72.Location = New System.Drawing.Point(9, 25)
        Me.Label72.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label72.Name = "Label72"
        Me.Label72.Size = New System.Drawing.Size(206, 20)
        Me.Label72.TabIndex = 12
        Me.Label72.Text = "Programma/database naam"
        Me.chkAgendaReminders.AutoSize = True
        Me.chkAgendaReminders.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAgendaReminders.Location = New System.Drawing.Point(183, 282)
        Me.chkAgendaReminders.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAgendaReminders.Name = "chkAgendaReminders"
        Me.chkAgendaReminders.Size = New System.Drawing.Size(201, 24)
        Me.chkAgendaReminders.TabIndex = 11
        Me.chkAgendaReminders.Text = "Agenda herinnneringen"
        Me.chkAgendaReminders.UseVisualStyleBackColor = False
        Me.Label62.AutoSize = True
        Me.Label62.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label62.Location = New System.Drawing.Point(40, 725)
        Me.Label62.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label62.Name = "Label62"
        Me.Label62.Size = New System.Drawing.Size(91, 20)
        Me.Label62.TabIndex = 10
        Me.Label62.Text = "Gebruiker : "
        Me.chkAgenda.AutoSize = True
        Me.chkAgenda.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAgenda.Checked = True
        Me.chkAgenda.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAgenda.Location = New System.Drawing.Point(18, 282)
        Me.chkAgenda.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAgenda.Name = "chkAgenda"
        Me.chkAgenda.Size = New System.Drawing.Size(91, 24)
        Me.chkAgenda.TabIndex = 10
        Me.chkAgenda.Text = "Agenda"
        Me.chkAgenda.UseVisualStyleBackColor = False
        Me.chkAutoLogon.AutoSize = True
        Me.chkAutoLogon.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoLogon.Location = New System.Drawing.Point(14, 691)
        Me.chkAutoLogon.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoLogon.Name = "chkAutoLogon"
        Me.chkAutoLogon.Size = New System.Drawing.Size(369, 24)
        Me.chkAutoLogon.TabIndex = 9
        Me.chkAutoLogon.Text = "Automatisch aanmelden bij opstart programma."
        Me.chkAutoLogon.UseVisualStyleBackColor = False
        Me.chkEnergy.AutoSize = True
        Me.chkEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkEnergy.Checked = True
        Me.chkEnergy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkEnergy.Location = New System.Drawing.Point(16, 234)
        Me.chkEnergy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkEnergy.Name = "chkEnergy"
        Me.chkEnergy.Size = New System.Drawing.Size(90, 24)
        Me.chkEnergy.TabIndex = 9
        Me.chkEnergy.Text = "Energie"
        Me.chkEnergy.UseVisualStyleBackColor = False
        Me.chkGuarantee.AutoSize = True
        Me.chkGuarantee.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkGuarantee.Checked = True
        Me.chkGuarantee.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkGuarantee.Location = New System.Drawing.Point(18, 192)
        Me.chkGuarantee.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkGuarantee.Name = "chkGuarantee"
        Me.chkGuarantee.Size = New System.Drawing.Size(123, 24)
        Me.chkGuarantee.TabIndex = 8
        Me.chkGuarantee.Text = "Waarborgen"
        Me.chkGuarantee.UseVisualStyleBackColor = False
        Me.chkInvoice.AutoSize = True
        Me.chkInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkInvoice.Checked = True
        Me.chkInvoice.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkInvoice.Location = New System.Drawing.Point(18, 106)
        Me.chkInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkInvoice.Name = "chkInvoice"
        Me.chkInvoice.Size = New System.Drawing.Size(99, 24)
        Me.chkInvoice.TabIndex = 6
        Me.chkInvoice.Text = "Facturen"
        Me.chkInvoice.UseVisualStyleBackColor = False
        Me.chkticket.AutoSize = True
        Me.chkticket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkticket.Location = New System.Drawing.Point(16, 149)
        Me.chkticket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkticket.Name = "chkticket"
        Me.chkticket.Size = New System.Drawing.Size(121, 24)
        Me.chkticket.TabIndex = 7
        Me.chkticket.Text = "Rekeningen"
        Me.chkticket.UseVisualStyleBackColor = False
        Me.tbOptional.Controls.Add(Me.chkAxisPlateRecognitionLicentie)
        Me.tbOptional.Controls.Add(Me.txtPresysWebAccountUUID)
        Me.tbOptional.Controls.Add(Me.Label268)
        Me.tbOptional.Controls.Add(Me.txt_cc_private)
        Me.tbOptional.Controls.Add(Me.txt_cc_endpoint)
        Me.tbOptional.Controls.Add(Me.Label267)
        Me.tbOptional.Controls.Add(Me.Label266)
        Me.tbOptional.Controls.Add(Me.Label265)
        Me.tbOptional.Controls.Add(Me.chkICY)
        Me.tbOptional.Controls.Add(Me.chkWeatherModule)
        Me.tbOptional.Controls.Add(Me.txtDalnorio)
        Me.tbOptional.Controls.Add(Me.btDalnorio)
        Me.tbOptional.Controls.Add(Me.lblDalnorio)
        Me.tbOptional.Controls.Add(Me.chkCATconnection)
        Me.tbOptional.Controls.Add(Me.chkAutoMail)
        Me.tbOptional.Controls.Add(Me.chkLUXMLFiche)
        Me.tbOptional.Controls.Add(Me.chkTerminalServerLicence)
        Me.tbOptional.Controls.Add(Me.chkTerminalServer)
        Me.tbOptional.Controls.Add(Me.chkMailList)
        Me.tbOptional.Controls.Add(Me.chkdeleteTicket)
        Me.tbOptional.Controls.Add(Me.chkPrintLogementOnTicket)
        Me.tbOptional.Controls.Add(Me.txtCampingBarometer)
        Me.tbOptional.Controls.Add(Me.Label99)
        Me.tbOptional.Controls.Add(Me.chkReservation)
        Me.tbOptional.Controls.Add(Me.chkModulePop3)
        Me.tbOptional.Controls.Add(Me.chkCampingBarometer)
        Me.tbOptional.Controls.Add(Me.chkShop)
        Me.tbOptional.Controls.Add(Me.chkModuleEid)
        Me.tbOptional.Controls.Add(Me.chkCassys)
        Me.tbOptional.Controls.Add(Me.chkModuleInternet)
        Me.tbOptional.Controls.Add(Me.chkExportToVelsarix)
        Me.tbOptional.Controls.Add(Me.chkModuleIsabel)
        Me.tbOptional.Controls.Add(Me.chkWebcam)
        Me.tbOptional.Controls.Add(Me.chkModuleFortis)
        Me.tbOptional.Controls.Add(Me.chkRenting)
        Me.tbOptional.Controls.Add(Me.chkVenice)
        Me.tbOptional.Controls.Add(Me.chkAlotment)
        Me.tbOptional.Controls.Add(Me.chkKBC)
        Me.tbOptional.Controls.Add(Me.chkMailing)
        Me.tbOptional.Controls.Add(Me.chkModuleExpertM)
        Me.tbOptional.Controls.Add(Me.chkCompuBonus)
        Me.tbOptional.Controls.Add(Me.chkModuleBrilliant)
        Me.tbOptional.Controls.Add(Me.chkUpdatePossible)
        Me.tbOptional.Controls.Add(Me.chkGeoGraphic)
        Me.tbOptional.Controls.Add(Me.chkSearchZip)
        Me.tbOptional.Image = My.Resources.Resources.options_32
        Me.tbOptional.Location = New System.Drawing.Point(1, 41)
        Me.tbOptional.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbOptional.Name = "tbOptional"
        Me.tbOptional.Size = New System.Drawing.Size(1405, 971)
        Me.tbOptional.TabIndex = 14
        Me.tbOptional.Text = "Optionele modules"
        Me.txtPresysWebAccountUUID.Location = New System.Drawing.Point(710, 669)
        Me.txtPresysWebAccountUUID.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtPresysWebAccountUUID.Name = "txtPresysWebAccountUUID"
        Me.txtPresysWebAccountUUID.Size = New System.Drawing.Size(548, 26)
        Me.txtPresysWebAccountUUID.TabIndex = 60
        Me.Label268.AutoSize = True
        Me.Label268.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label268.Location = New System.Drawing.Point(548, 669)
        Me.Label268.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label268.Name = "Label268"
        Me.Label268.Size = New System.Drawing.Size(166, 20)
        Me.Label268.TabIndex = 59
        Me.Label268.Text = "Presys web account  : "
        Me.Label268.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.txt_cc_private.Location = New System.Drawing.Point(644, 638)
        Me.txt_cc_private.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_cc_private.Name = "txt_cc_private"
        Me.txt_cc_private.Size = New System.Drawing.Size(615, 26)
        Me.txt_cc_private.TabIndex = 58
    End Sub

End Class
