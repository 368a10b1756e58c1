Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'btEnergy2_1
        '
        Me.btEnergy2_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy2_1.Name = "btEnergy2_1"
        Me.btEnergy2_1.Size = New System.Drawing.Size(66, 60)
        Me.btEnergy2_1.TabIndex = 7
        Me.btEnergy2_1.UseVisualStyleBackColor = true
        '
        'txtEnergy2_1
        '
        Me.txtEnergy2_1.BackColor = System.Drawing.Color.White
        Me.txtEnergy2_1.Location = New System.Drawing.Point(20, 98)
        Me.txtEnergy2_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy2_1.Name = "txtEnergy2_1"
        Me.txtEnergy2_1.ReadOnly = true
        Me.txtEnergy2_1.Size = New System.Drawing.Size(256, 26)
        Me.txtEnergy2_1.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(20, 311)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(109, 20)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Groot verbruik"
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(14, 271)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(116, 20)
        Me.Label6.TabIndex = 4
        Me.Label6.Text = "Vrije eenheden"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(14, 142)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(82, 20)
        Me.Label7.TabIndex = 3
        Me.Label7.Text = "Vast recht"
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(14, 71)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(64, 20)
        Me.Label8.TabIndex = 1
        Me.Label8.Text = "Product"
        '
        'chkEnergy2
        '
        Me.chkEnergy2.AutoSize = true
        Me.chkEnergy2.Location = New System.Drawing.Point(18, 35)
        Me.chkEnergy2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkEnergy2.Name = "chkEnergy2"
        Me.chkEnergy2.Size = New System.Drawing.Size(222, 24)
        Me.chkEnergy2.TabIndex = 0
        Me.chkEnergy2.Text = "Electriceit nacht gebruiken"
        Me.chkEnergy2.UseVisualStyleBackColor = true
        '
        'grElectricity
        '
        Me.grElectricity.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.grElectricity.Controls.Add(Me.btEnergy1_3)
        Me.grElectricity.Controls.Add(Me.txtenergy1_3)
        Me.grElectricity.Controls.Add(Me.Label224)
        Me.grElectricity.Controls.Add(Me.NUP1_2)
        Me.grElectricity.Controls.Add(Me.NUP1_1)
        Me.grElectricity.Controls.Add(Me.btEnergy1_2)
        Me.grElectricity.Controls.Add(Me.txtEnergy1_2)
        Me.grElectricity.Controls.Add(Me.btEnergy1_1)
        Me.grElectricity.Controls.Add(Me.txtEnergy1_1)
        Me.grElectricity.Controls.Add(Me.Label4)
        Me.grElectricity.Controls.Add(Me.Label3)
        Me.grElectricity.Controls.Add(Me.Label2)
        Me.grElectricity.Controls.Add(Me.Label1)
        Me.grElectricity.Controls.Add(Me.chkEnergy1)
        Me.grElectricity.Location = New System.Drawing.Point(10, 26)
        Me.grElectricity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grElectricity.Name = "grElectricity"
        Me.grElectricity.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grElectricity.Size = New System.Drawing.Size(364, 349)
        Me.grElectricity.TabIndex = 4
        Me.grElectricity.TabStop = false
        Me.grElectricity.Text = "Electriciteit"
        '
        'btEnergy1_3
        '
        Me.btEnergy1_3.Image = My.Resources.Resources.products_32
        Me.btEnergy1_3.Location = New System.Drawing.Point(286, 209)
        Me.btEnergy1_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy1_3.Name = "btEnergy1_3"
        Me.btEnergy1_3.Size = New System.Drawing.Size(66, 62)
        Me.btEnergy1_3.TabIndex = 14
        Me.btEnergy1_3.UseVisualStyleBackColor = true
        '
        'txtenergy1_3
        '
        Me.txtenergy1_3.BackColor = System.Drawing.Color.White
        Me.txtenergy1_3.Location = New System.Drawing.Point(18, 228)
        Me.txtenergy1_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtenergy1_3.Name = "txtenergy1_3"
        Me.txtenergy1_3.ReadOnly = true
        Me.txtenergy1_3.Size = New System.Drawing.Size(258, 26)
        Me.txtenergy1_3.TabIndex = 13
        '
        'Label224
        '
        Me.Label224.AutoSize = true
        Me.Label224.Location = New System.Drawing.Point(14, 200)
        Me.Label224.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label224.Name = "Label224"
        Me.Label224.Size = New System.Drawing.Size(140, 20)
        Me.Label224.TabIndex = 12
        Me.Label224.Text = "Voorschot product"
        '
        'NUP1_2
        '
        Me.NUP1_2.Location = New System.Drawing.Point(158, 311)
        Me.NUP1_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP1_2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP1_2.Name = "NUP1_2"
        Me.NUP1_2.Size = New System.Drawing.Size(96, 26)
        Me.NUP1_2.TabIndex = 11
        '
        'NUP1_1
        '
        Me.NUP1_1.Location = New System.Drawing.Point(158, 268)
        Me.NUP1_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP1_1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP1_1.Name = "NUP1_1"
        Me.NUP1_1.Size = New System.Drawing.Size(96, 26)
        Me.NUP1_1.TabIndex = 10
        '
        'btEnergy1_2
        '
        Me.btEnergy1_2.Image = My.Resources.Resources.products_32
        Me.btEnergy1_2.Location = New System.Drawing.Point(286, 149)
        Me.btEnergy1_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy1_2.Name = "btEnergy1_2"
        Me.btEnergy1_2.Size = New System.Drawing.Size(66, 60)
        Me.btEnergy1_2.TabIndex = 9
        Me.btEnergy1_2.UseVisualStyleBackColor = true
        '
        'txtEnergy1_2
        '
        Me.txtEnergy1_2.BackColor = System.Drawing.Color.White
        Me.txtEnergy1_2.Location = New System.Drawing.Point(18, 166)
        Me.txtEnergy1_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy1_2.Name = "txtEnergy1_2"
        Me.txtEnergy1_2.ReadOnly = true
        Me.txtEnergy1_2.Size = New System.Drawing.Size(258, 26)
        Me.txtEnergy1_2.TabIndex = 8
        '
        'btEnergy1_1
        '
        Me.btEnergy1_1.Image = My.Resources.Resources.products_32
        Me.btEnergy1_1.Location = New System.Drawing.Point(286, 80)
        Me.btEnergy1_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy1_1.Name = "btEnergy1_1"
        Me.btEnergy1_1.Size = New System.Drawing.Size(66, 62)
        Me.btEnergy1_1.TabIndex = 7
        Me.btEnergy1_1.UseVisualStyleBackColor = true
        '
        'txtEnergy1_1
        '
        Me.txtEnergy1_1.BackColor = System.Drawing.Color.White
        Me.txtEnergy1_1.Location = New System.Drawing.Point(20, 98)
        Me.txtEnergy1_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy1_1.Name = "txtEnergy1_1"
        Me.txtEnergy1_1.ReadOnly = true
        Me.txtEnergy1_1.Size = New System.Drawing.Size(256, 26)
        Me.txtEnergy1_1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(20, 311)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(109, 20)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Groot verbruik"
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(14, 271)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 20)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Vrije eenheden"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(14, 142)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(82, 20)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Vast recht"
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(14, 71)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 20)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Product"
        '
        'chkEnergy1
        '
        Me.chkEnergy1.AutoSize = true
        Me.chkEnergy1.Location = New System.Drawing.Point(18, 35)
        Me.chkEnergy1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkEnergy1.Name = "chkEnergy1"
        Me.chkEnergy1.Size = New System.Drawing.Size(178, 24)
        Me.chkEnergy1.TabIndex = 0
        Me.chkEnergy1.Text = "Electriceit gebruiken"
        Me.chkEnergy1.UseVisualStyleBackColor = true
        '
        'financial
        '
        Me.financial.Controls.Add(Me.chkSalesOnlyOnTicket)
        Me.financial.Controls.Add(Me.chkUserFinancial)
        Me.financial.Controls.Add(Me.txtDammageStart)
        Me.financial.Controls.Add(Me.Label238)
        Me.financial.Controls.Add(Me.txtDammageCoefficient)
        Me.financial.Controls.Add(Me.Label237)
        Me.financial.Controls.Add(Me.chkExportTicket)
        Me.financial.Controls.Add(Me.chkLoadNewTicket)
        Me.financial.Controls.Add(Me.txtvoorschot)
        Me.financial.Controls.Add(Me.Label222)
        Me.financial.Controls.Add(Me.GroupBox16)
        Me.financial.Controls.Add(Me.chkalwaysticketforpayment)
        Me.financial.Controls.Add(Me.chkPrintPaymentCash)
        Me.financial.Controls.Add(Me.chkDefaultMethod)
        Me.financial.Controls.Add(Me.txthourPrice)
        Me.financial.Controls.Add(Me.Label59)
        Me.financial.Controls.Add(Me.Label56)
        Me.financial.Controls.Add(Me.chkTVAexclude)
        Me.financial.Controls.Add(Me.txtWarrantyProduct)
        Me.financial.Controls.Add(Me.Label55)
        Me.financial.Controls.Add(Me.GroupBox3)
        Me.financial.Controls.Add(Me.chkArticlesOnProductSelection)
        Me.financial.Controls.Add(Me.GroupBox2)
        Me.financial.Controls.Add(Me.GroupBox1)
        Me.financial.Controls.Add(Me.Button21)
        Me.financial.Controls.Add(Me.Button19)
        Me.financial.Image = My.Resources.Resources.euro_32
        Me.financial.Location = New System.Drawing.Point(1, 41)
        Me.financial.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.financial.Name = "financial"
        Me.financial.Size = New System.Drawing.Size(1405, 971)
        Me.financial.TabIndex = 2
        Me.financial.Text = "Financieel"
        '
        'chkSalesOnlyOnTicket
        '
        Me.chkSalesOnlyOnTicket.AutoSize = true
        Me.chkSalesOnlyOnTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkSalesOnlyOnTicket.Location = New System.Drawing.Point(24, 778)
        Me.chkSalesOnlyOnTicket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSalesOnlyOnTicket.Name = "chkSalesOnlyOnTicket"
        Me.chkSalesOnlyOnTicket.Size = New System.Drawing.Size(313, 24)
        Me.chkSalesOnlyOnTicket.TabIndex = 69
        Me.chkSalesOnlyOnTicket.Text = "Enkel verkoop producten bij rekeningen"
        Me.C1SuperTooltip1.SetToolTip(Me.chkSalesOnlyOnTicket, "Standaard worden de rekeningen geëxporteerd  per dag.<br>"&Global.Microsoft.VisualBasic.ChrW(10)&"Dez"& _
                "e instellingen zorgt ervoor dat alle niet geëporteerde rekeningen <br>"&Global.Microsoft.VisualBasic.ChrW(10)&"geëxporteerd word"& _
                "en tot de aangegeven datum.")
        Me.chkSalesOnlyOnTicket.UseVisualStyleBackColor = false
        '
        'chkUserFinancial
        '
        Me.chkUserFinancial.AutoSize = true
        Me.chkUserFinancial.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkUserFinancial.Location = New System.Drawing.Point(606, 834)
        Me.chkUserFinancial.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUserFinancial.Name = "chkUserFinancial"
        Me.chkUserFinancial.Size = New System.Drawing.Size(354, 24)
        Me.chkUserFinancial.TabIndex = 68
        Me.chkUserFinancial.Text = "Toegang financiële rapporten voor gebruikers"
        Me.C1SuperTooltip1.SetToolTip(Me.chkUserFinancial, "Standaard worden de rekeningen geëxporteerd  per dag.<br>"&Global.Microsoft.VisualBasic.ChrW(10)&"Dez"& _
                "e instellingen zorgt ervoor dat alle niet geëporteerde rekeningen <br>"&Global.Microsoft.VisualBasic.ChrW(10)&"geëxporteerd word"& _
                "en tot de aangegeven datum.")
        Me.chkUserFinancial.UseVisualStyleBackColor = false
        '
        'txtDammageStart
        '
        Me.txtDammageStart.Location = New System.Drawing.Point(544, 274)
        Me.txtDammageStart.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDammageStart.MaxLength = 5
        Me.txtDammageStart.Name = "txtDammageStart"
        Me.txtDammageStart.Size = New System.Drawing.Size(76, 26)
        Me.txtDammageStart.TabIndex = 67
        Me.C1SuperTooltip1.SetToolTip(Me.txtDammageStart, "Formaat : dd/mm (totaal 5 karakters)")
        '
        'Label238
        '
        Me.Label238.AutoSize = true
        Me.Label238.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label238.Location = New System.Drawing.Point(393, 275)
        Me.Label238.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label238.Name = "Label238"
        Me.Label238.Size = New System.Drawing.Size(155, 20)
        Me.Label238.TabIndex = 66
        Me.Label238.Text = "Start dag en maand"
        '
        'txtDammageCoefficient
        '
        Me.txtDammageCoefficient.Location = New System.Drawing.Point(544, 240)
        Me.txtDammageCoefficient.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDammageCoefficient.Name = "txtDammageCoefficient"
        Me.txtDammageCoefficient.Size = New System.Drawing.Size(148, 26)
        Me.txtDammageCoefficient.TabIndex = 65
        '
        'Label237
        '
        Me.Label237.AutoSize = true
        Me.Label237.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label237.Location = New System.Drawing.Point(357, 245)
        Me.Label237.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label237.Name = "Label237"
        Me.Label237.Size = New System.Drawing.Size(199, 20)
        Me.Label237.TabIndex = 64
        Me.Label237.Text = "Verzekeringscoëfficient : "
        '
        'chkExportTicket
        '
        Me.chkExportTicket.AutoSize = true
        Me.chkExportTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkExportTicket.Location = New System.Drawing.Point(606, 798)
        Me.chkExportTicket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkExportTicket.Name = "chkExportTicket"
        Me.chkExportTicket.Size = New System.Drawing.Size(423, 24)
        Me.chkExportTicket.TabIndex = 63
        Me.chkExportTicket.Text = "Exporteer rekening naar factuur tot aangegeven datum"
        Me.C1SuperTooltip1.SetToolTip(Me.chkExportTicket, "Standaard worden de rekeningen geëxporteerd  per dag.<br>"&Global.Microsoft.VisualBasic.ChrW(10)&"Dez"& _
                "e instellingen zorgt ervoor dat alle niet geëporteerde rekeningen <br>"&Global.Microsoft.VisualBasic.ChrW(10)&"geëxporteerd word"& _
                "en tot de aangegeven datum.")
        Me.chkExportTicket.UseVisualStyleBackColor = false
        '
        'chkLoadNewTicket
        '
        Me.chkLoadNewTicket.AutoSize = true
        Me.chkLoadNewTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkLoadNewTicket.Location = New System.Drawing.Point(606, 762)
        Me.chkLoadNewTicket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkLoadNewTicket.Name = "chkLoadNewTicket"
        Me.chkLoadNewTicket.Size = New System.Drawing.Size(341, 24)
        Me.chkLoadNewTicket.TabIndex = 62
        Me.chkLoadNewTicket.Text = "Nieuwe rekening bij openen van het scherm"
        Me.ToolTip1.SetToolTip(Me.chkLoadNewTicket, resources.GetString("chkLoadNewTicket.ToolTip"))
        Me.chkLoadNewTicket.UseVisualStyleBackColor = false
        '
        'txtvoorschot
        '
        Me.txtvoorschot.Location = New System.Drawing.Point(448, 198)
        Me.txtvoorschot.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtvoorschot.Name = "txtvoorschot"
        Me.txtvoorschot.Size = New System.Drawing.Size(132, 26)
        Me.txtvoorschot.TabIndex = 61
        Me.C1SuperTooltip1.SetToolTip(Me.txtvoorschot, "Voorschot dat gevraagd wordt bij jaarcontracten.<br>"&Global.Microsoft.VisualBasic.ChrW(10)&"Dit bedrag "& _
                "wordt enkel verwerkt in de documenten.")
        '
        'Label222
        '
        Me.Label222.AutoSize = true
        Me.Label222.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label222.Location = New System.Drawing.Point(357, 205)
        Me.Label222.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label222.Name = "Label222"
        Me.Label222.Size = New System.Drawing.Size(85, 20)
        Me.Label222.TabIndex = 60
        Me.Label222.Text = "Voorschot"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.GroupBox16.Controls.Add(Me.lstDefaultProducts)
        Me.GroupBox16.Controls.Add(Me.ToolStrip8)
        Me.GroupBox16.Location = New System.Drawing.Point(602, 314)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox16.Size = New System.Drawing.Size(630, 332)
        Me.GroupBox16.TabIndex = 59
        Me.GroupBox16.TabStop = false
        Me.GroupBox16.Text = "Standaard producten voor rekeningen"
        '
        'lstDefaultProducts
        '
        Me.lstDefaultProducts.FormattingEnabled = true
        Me.lstDefaultProducts.ItemHeight = 20
        Me.lstDefaultProducts.Location = New System.Drawing.Point(10, 71)
        Me.lstDefaultProducts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstDefaultProducts.Name = "lstDefaultProducts"
        Me.lstDefaultProducts.Size = New System.Drawing.Size(612, 244)
        Me.lstDefaultProducts.TabIndex = 4
        '
        'ToolStrip8
        '
        Me.ToolStrip8.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip8.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddDefaultProduct, Me.btDeletedefaultproduct})
        Me.ToolStrip8.Location = New System.Drawing.Point(4, 24)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip8.Size = New System.Drawing.Size(622, 27)
        Me.ToolStrip8.TabIndex = 3
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'btAddDefaultProduct
        '
        Me.btAddDefaultProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddDefaultProduct.Image = My.Resources.Resources.new_32
        Me.btAddDefaultProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddDefaultProduct.Name = "btAddDefaultProduct"
        Me.btAddDefaultProduct.Size = New System.Drawing.Size(24, 24)
        Me.btAddDefaultProduct.Text = "Nieuw"
        '
        'btDeletedefaultproduct
        '
        Me.btDeletedefaultproduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeletedefaultproduct.Image = My.Resources.Resources.waste_32
        Me.btDeletedefaultproduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeletedefaultproduct.Name = "btDeletedefaultproduct"
        Me.btDeletedefaultproduct.Size = New System.Drawing.Size(24, 24)
        Me.btDeletedefaultproduct.Text = "Verwijderen"
        '
        'chkalwaysticketforpayment
        '
        Me.chkalwaysticketforpayment.AutoSize = true
        Me.chkalwaysticketforpayment.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkalwaysticketforpayment.Location = New System.Drawing.Point(606, 726)
        Me.chkalwaysticketforpayment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkalwaysticketforpayment.Name = "chkalwaysticketforpayment"
        Me.chkalwaysticketforpayment.Size = New System.Drawing.Size(368, 24)
        Me.chkalwaysticketforpayment.TabIndex = 58
        Me.chkalwaysticketforpayment.Text = "Print betalingsbewijs bij alle methodes (TM-T88)"
        Me.ToolTip1.SetToolTip(Me.chkalwaysticketforpayment, resources.GetString("chkalwaysticketforpayment.ToolTip"))
        Me.chkalwaysticketforpayment.UseVisualStyleBackColor = false
        '
        'chkPrintPaymentCash
        '
        Me.chkPrintPaymentCash.AutoSize = true
        Me.chkPrintPaymentCash.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkPrintPaymentCash.Location = New System.Drawing.Point(606, 691)
        Me.chkPrintPaymentCash.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPrintPaymentCash.Name = "chkPrintPaymentCash"
        Me.chkPrintPaymentCash.Size = New System.Drawing.Size(303, 24)
        Me.chkPrintPaymentCash.TabIndex = 57
        Me.chkPrintPaymentCash.Text = "Print betalingsbewijs bij cash (TM-T88)"
        Me.ToolTip1.SetToolTip(Me.chkPrintPaymentCash, resources.GetString("chkPrintPaymentCash.ToolTip"))
        Me.chkPrintPaymentCash.UseVisualStyleBackColor = false
        '
        'chkDefaultMethod
        '
        Me.chkDefaultMethod.AutoSize = true
        Me.chkDefaultMethod.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkDefaultMethod.Location = New System.Drawing.Point(606, 655)
        Me.chkDefaultMethod.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDefaultMethod.Name = "chkDefaultMethod"
        Me.chkDefaultMethod.Size = New System.Drawing.Size(393, 24)
        Me.chkDefaultMethod.TabIndex = 56
        Me.chkDefaultMethod.Text = "Eerste betaalmethode = standaard betaalmethode"
        Me.chkDefaultMethod.UseVisualStyleBackColor = false
        '
        'txthourPrice
        '
        Me.txthourPrice.BackColor = System.Drawing.Color.White
        Me.txthourPrice.Location = New System.Drawing.Point(826, 249)
        Me.txthourPrice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txthourPrice.Name = "txthourPrice"
        Me.txthourPrice.ReadOnly = true
        Me.txthourPrice.Size = New System.Drawing.Size(298, 26)
        Me.txthourPrice.TabIndex = 55
        '
        'Label59
        '
        Me.Label59.AutoSize = true
        Me.Label59.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.Label59.Location = New System.Drawing.Point(822, 229)
        Me.Label59.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label59.Name = "Label59"
        Me.Label59.Size = New System.Drawing.Size(247, 20)
        Me.Label59.TabIndex = 53
        Me.Label59.Text = "Product voor aanrekening werktijd"
        '
        'Label56
        '
        Me.Label56.AutoSize = true
        Me.Label56.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.Label56.ForeColor = System.Drawing.Color.Red
        Me.Label56.Location = New System.Drawing.Point(860, 55)
        Me.Label56.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label56.Name = "Label56"
        Me.Label56.Size = New System.Drawing.Size(178, 40)
        Me.Label56.TabIndex = 48
        Me.Label56.Text = "producten en facturatie "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"==> prijzen excl. BTW"
        '
        'chkTVAexclude
        '
        Me.chkTVAexclude.AutoCheck = false
        Me.chkTVAexclude.AutoSize = true
        Me.chkTVAexclude.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkTVAexclude.ForeColor = System.Drawing.Color.Red
        Me.chkTVAexclude.Location = New System.Drawing.Point(826, 22)
        Me.chkTVAexclude.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTVAexclude.Name = "chkTVAexclude"
        Me.chkTVAexclude.Size = New System.Drawing.Size(105, 24)
        Me.chkTVAexclude.TabIndex = 47
        Me.chkTVAexclude.Text = "BTW excl."
        Me.chkTVAexclude.UseVisualStyleBackColor = false
        '
        'txtWarrantyProduct
        '
        Me.txtWarrantyProduct.BackColor = System.Drawing.Color.White
        Me.txtWarrantyProduct.Location = New System.Drawing.Point(826, 178)
        Me.txtWarrantyProduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWarrantyProduct.Name = "txtWarrantyProduct"
        Me.txtWarrantyProduct.ReadOnly = true
        Me.txtWarrantyProduct.Size = New System.Drawing.Size(298, 26)
        Me.txtWarrantyProduct.TabIndex = 46
        '
        'Label55
        '
        Me.Label55.AutoSize = true
        Me.Label55.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.Label55.Location = New System.Drawing.Point(822, 158)
        Me.Label55.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label55.Name = "Label55"
        Me.Label55.Size = New System.Drawing.Size(251, 20)
        Me.Label55.TabIndex = 44
        Me.Label55.Text = "Product voor betaling via waarborg"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.GroupBox3.Controls.Add(Me.txtInsurrancePercentage)
        Me.GroupBox3.Controls.Add(Me.Label28)
        Me.GroupBox3.Controls.Add(Me.Button1)
        Me.GroupBox3.Controls.Add(Me.txtInsurrance)
        Me.GroupBox3.Controls.Add(Me.Label27)
        Me.GroupBox3.Location = New System.Drawing.Point(360, 22)
        Me.GroupBox3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox3.Size = New System.Drawing.Size(430, 168)
        Me.GroupBox3.TabIndex = 43
        Me.GroupBox3.TabStop = false
        Me.GroupBox3.Text = "Annulatie verzekering"
        '
        'txtInsurrancePercentage
        '
        Me.txtInsurrancePercentage.BackColor = System.Drawing.Color.White
        Me.txtInsurrancePercentage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtInsurrancePercentage.Location = New System.Drawing.Point(138, 118)
        Me.txtInsurrancePercentage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInsurrancePercentage.Name = "txtInsurrancePercentage"
        Me.txtInsurrancePercentage.Size = New System.Drawing.Size(82, 26)
        Me.txtInsurrancePercentage.TabIndex = 11
        Me.txtInsurrancePercentage.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label28
        '
        Me.Label28.AutoSize = true
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label28.Location = New System.Drawing.Point(10, 122)
        Me.Label28.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(126, 20)
        Me.Label28.TabIndex = 10
        Me.Label28.Text = "Percentage (%)"
        '
        'Button1
        '
        Me.Button1.Image = My.Resources.Resources.products_32
        Me.Button1.Location = New System.Drawing.Point(356, 45)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(66, 65)
        Me.Button1.TabIndex = 9
        Me.Button1.UseVisualStyleBackColor = true
        '
        'txtInsurrance
        '
        Me.txtInsurrance.BackColor = System.Drawing.Color.White
        Me.txtInsurrance.Location = New System.Drawing.Point(14, 62)
        Me.txtInsurrance.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtInsurrance.Name = "txtInsurrance"
        Me.txtInsurrance.ReadOnly = true
        Me.txtInsurrance.Size = New System.Drawing.Size(331, 26)
        Me.txtInsurrance.TabIndex = 8
        '
        'Label27
        '
        Me.Label27.AutoSize = true
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label27.Location = New System.Drawing.Point(9, 38)
        Me.Label27.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(168, 20)
        Me.Label27.TabIndex = 1
        Me.Label27.Text = "Verzekerings product"
        '
        'chkArticlesOnProductSelection
        '
        Me.chkArticlesOnProductSelection.AutoSize = true
        Me.chkArticlesOnProductSelection.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.chkArticlesOnProductSelection.Location = New System.Drawing.Point(826, 106)
        Me.chkArticlesOnProductSelection.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkArticlesOnProductSelection.Name = "chkArticlesOnProductSelection"
        Me.chkArticlesOnProductSelection.Size = New System.Drawing.Size(240, 24)
        Me.chkArticlesOnProductSelection.TabIndex = 42
        Me.chkArticlesOnProductSelection.Text = "Artikel nrs bij product selectie"
        Me.chkArticlesOnProductSelection.UseVisualStyleBackColor = false
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.GroupBox2.Controls.Add(Me.ToolStrip2)
        Me.GroupBox2.Controls.Add(Me.vsPay)
        Me.GroupBox2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(20, 314)
        Me.GroupBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox2.Size = New System.Drawing.Size(537, 434)
        Me.GroupBox2.TabIndex = 41
        Me.GroupBox2.TabStop = false
        Me.GroupBox2.Text = "Betaalmethodes"
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2})
        Me.ToolStrip2.Location = New System.Drawing.Point(4, 24)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(529, 27)
        Me.ToolStrip2.TabIndex = 2
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.new_32
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton1.Text = "Nieuw"
        Me.ToolStripButton1.Visible = false
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.waste_32
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton2.Text = "Verwijderen"
        '
        'vsPay
        '
        Me.vsPay.AllowAddNew = true
        Me.vsPay.AllowDelete = true
        Me.vsPay.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsPay.ColumnInfo = resources.GetString("vsPay.ColumnInfo")
        Me.vsPay.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.vsPay.ExtendLastCol = true
        Me.vsPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.vsPay.Location = New System.Drawing.Point(4, 59)
        Me.vsPay.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsPay.Name = "vsPay"
        Me.vsPay.Rows.DefaultSize = 17
        Me.vsPay.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsPay.ShowCursor = true
        Me.vsPay.Size = New System.Drawing.Size(529, 370)
        Me.vsPay.StyleInfo = resources.GetString("vsPay.StyleInfo")
        Me.vsPay.TabIndex = 1
        Me.vsPay.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.GroupBox1.Controls.Add(Me.Label26)
        Me.GroupBox1.Controls.Add(Me.Label25)
        Me.GroupBox1.Controls.Add(Me.Label24)
        Me.GroupBox1.Controls.Add(Me.Label23)
        Me.GroupBox1.Controls.Add(Me.Label22)
        Me.GroupBox1.Controls.Add(Me.txtBTW5)
        Me.GroupBox1.Controls.Add(Me.txtBTW4)
        Me.GroupBox1.Controls.Add(Me.txtBTW3)
        Me.GroupBox1.Controls.Add(Me.txtBTW2)
        Me.GroupBox1.Controls.Add(Me.txtBTW1)
        Me.GroupBox1.Controls.Add(Me.Label21)
        Me.GroupBox1.Controls.Add(Me.Label20)
        Me.GroupBox1.Controls.Add(Me.Label19)
        Me.GroupBox1.Controls.Add(Me.Label18)
        Me.GroupBox1.Controls.Add(Me.Label17)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(24, 22)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(332, 282)
        Me.GroupBox1.TabIndex = 40
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "BTW instellingen"
        '
        'Label26
        '
        Me.Label26.AutoSize = true
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label26.Location = New System.Drawing.Point(204, 231)
        Me.Label26.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(24, 20)
        Me.Label26.TabIndex = 14
        Me.Label26.Text = "%"
        '
        'Label25
        '
        Me.Label25.AutoSize = true
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label25.Location = New System.Drawing.Point(204, 189)
        Me.Label25.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(24, 20)
        Me.Label25.TabIndex = 13
        Me.Label25.Text = "%"
        '
        'Label24
        '
        Me.Label24.AutoSize = true
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label24.Location = New System.Drawing.Point(204, 142)
        Me.Label24.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(24, 20)
        Me.Label24.TabIndex = 12
        Me.Label24.Text = "%"
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label23.Location = New System.Drawing.Point(204, 91)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(24, 20)
        Me.Label23.TabIndex = 11
        Me.Label23.Text = "%"
        '
        'Label22
        '
        Me.Label22.AutoSize = true
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label22.Location = New System.Drawing.Point(204, 42)
        Me.Label22.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(24, 20)
        Me.Label22.TabIndex = 10
        Me.Label22.Text = "%"
        '
        'txtBTW5
        '
        Me.txtBTW5.BackColor = System.Drawing.Color.White
        Me.txtBTW5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBTW5.Location = New System.Drawing.Point(111, 231)
        Me.txtBTW5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBTW5.Name = "txtBTW5"
        Me.txtBTW5.Size = New System.Drawing.Size(82, 26)
        Me.txtBTW5.TabIndex = 9
        Me.txtBTW5.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBTW4
        '
        Me.txtBTW4.AcceptsReturn = true
        Me.txtBTW4.BackColor = System.Drawing.Color.White
        Me.txtBTW4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBTW4.Location = New System.Drawing.Point(111, 185)
        Me.txtBTW4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBTW4.Name = "txtBTW4"
        Me.txtBTW4.Size = New System.Drawing.Size(82, 26)
        Me.txtBTW4.TabIndex = 8
        Me.txtBTW4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBTW3
        '
        Me.txtBTW3.BackColor = System.Drawing.Color.White
        Me.txtBTW3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBTW3.Location = New System.Drawing.Point(111, 138)
        Me.txtBTW3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBTW3.Name = "txtBTW3"
        Me.txtBTW3.Size = New System.Drawing.Size(82, 26)
        Me.txtBTW3.TabIndex = 7
        Me.txtBTW3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBTW2
        '
        Me.txtBTW2.BackColor = System.Drawing.Color.White
        Me.txtBTW2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBTW2.Location = New System.Drawing.Point(111, 86)
        Me.txtBTW2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBTW2.Name = "txtBTW2"
        Me.txtBTW2.Size = New System.Drawing.Size(82, 26)
        Me.txtBTW2.TabIndex = 6
        Me.txtBTW2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtBTW1
        '
        Me.txtBTW1.BackColor = System.Drawing.Color.White
        Me.txtBTW1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.txtBTW1.Location = New System.Drawing.Point(111, 38)
        Me.txtBTW1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtBTW1.Name = "txtBTW1"
        Me.txtBTW1.Size = New System.Drawing.Size(82, 26)
        Me.txtBTW1.TabIndex = 5
        Me.txtBTW1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label21
        '
        Me.Label21.AutoSize = true
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label21.Location = New System.Drawing.Point(24, 226)
        Me.Label21.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(61, 20)
        Me.Label21.TabIndex = 4
        Me.Label21.Text = "BTW 5"
        '
        'Label20
        '
        Me.Label20.AutoSize = true
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label20.Location = New System.Drawing.Point(24, 189)
        Me.Label20.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(61, 20)
        Me.Label20.TabIndex = 3
        Me.Label20.Text = "BTW 4"
        '
        'Label19
        '
        Me.Label19.AutoSize = true
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label19.Location = New System.Drawing.Point(24, 142)
        Me.Label19.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(61, 20)
        Me.Label19.TabIndex = 2
        Me.Label19.Text = "BTW 3"
        '
        'Label18
        '
        Me.Label18.AutoSize = true
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label18.Location = New System.Drawing.Point(24, 91)
        Me.Label18.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(61, 20)
        Me.Label18.TabIndex = 1
        Me.Label18.Text = "BTW 2"
        '
        'Label17
        '
        Me.Label17.AutoSize = true
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Label17.Location = New System.Drawing.Point(24, 42)
        Me.Label17.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 20)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "BTW 1"
        '
        'Button21
        '
        Me.Button21.Image = My.Resources.Resources.products_32
        Me.Button21.Location = New System.Drawing.Point(1136, 234)
        Me.Button21.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(75, 62)
        Me.Button21.TabIndex = 54
        Me.Button21.UseVisualStyleBackColor = true
        '
        'Button19
        '
        Me.Button19.Image = My.Resources.Resources.products_32
        Me.Button19.Location = New System.Drawing.Point(1136, 155)
        Me.Button19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(75, 69)
        Me.Button19.TabIndex = 45
        Me.Button19.UseVisualStyleBackColor = true
        '
        'Invoice
        '
        Me.Invoice.Controls.Add(Me.Label54)
        Me.Invoice.Controls.Add(Me.vsInvoiceGroup)
        Me.Invoice.Controls.Add(Me.chkStrucMedInvoice)
        Me.Invoice.Controls.Add(Me.Label71)
        Me.Invoice.Controls.Add(Me.txtExportInvoice)
        Me.Invoice.Controls.Add(Me.Label70)
        Me.Invoice.Controls.Add(Me.chkOldInvoicePrinter)
    End Sub

End Class
