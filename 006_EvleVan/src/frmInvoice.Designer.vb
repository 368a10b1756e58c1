Partial Class frmInvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoice))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkDrawLine = New System.Windows.Forms.CheckBox()
        Me.chkConditions = New System.Windows.Forms.CheckBox()
        Me.lblDetail = New System.Windows.Forms.Label()
        Me.btSelectfont = New System.Windows.Forms.Button()
        Me.chkArticle = New System.Windows.Forms.CheckBox()
        Me.chkTVA = New System.Windows.Forms.CheckBox()
        Me.cbTickets = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbQTYPrints = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkDetailLine = New System.Windows.Forms.CheckBox()
        Me.cbPage = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbBins = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cbPrinters = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkLogo = New System.Windows.Forms.CheckBox()
        Me.clstCustomer = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.clstInvoice = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.clstSociety = New System.Windows.Forms.CheckedListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Sheet = New System.Windows.Forms.Panel()
        Me.vsDetail = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.piclogo = New System.Windows.Forms.PictureBox()
        Me.template = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnAddtemplate = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnSetAsInvoice = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSetAsTicket = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtAddFreeText = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbTemplates = New System.Windows.Forms.ToolStripComboBox()
        Me.txtTemplates = New System.Windows.Forms.ToolStripTextBox()
        Me.txtSelectTemplate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtInvoicetemplate = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtTicketTemplate = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Sheet.SuspendLayout()
        CType(Me.vsDetail, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.template, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkDrawLine)
        Me.Panel2.Controls.Add(Me.chkConditions)
        Me.Panel2.Controls.Add(Me.lblDetail)
        Me.Panel2.Controls.Add(Me.btSelectfont)
        Me.Panel2.Controls.Add(Me.chkArticle)
        Me.Panel2.Controls.Add(Me.chkTVA)
        Me.Panel2.Controls.Add(Me.cbTickets)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.cbQTYPrints)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.chkDetailLine)
        Me.Panel2.Controls.Add(Me.cbPage)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.cbBins)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cbPrinters)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.chkLogo)
        Me.Panel2.Controls.Add(Me.clstCustomer)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.clstInvoice)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.clstSociety)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(382, 1075)
        Me.Panel2.TabIndex = 13
        '
        'chkDrawLine
        '
        Me.chkDrawLine.AutoSize = True
        Me.chkDrawLine.Location = New System.Drawing.Point(105, 254)
        Me.chkDrawLine.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDrawLine.Name = "chkDrawLine"
        Me.chkDrawLine.Size = New System.Drawing.Size(142, 24)
        Me.chkDrawLine.TabIndex = 25
        Me.chkDrawLine.Text = "Lijn niet printen"
        Me.chkDrawLine.UseVisualStyleBackColor = True
        '
        'chkConditions
        '
        Me.chkConditions.AutoSize = True
        Me.chkConditions.Location = New System.Drawing.Point(22, 325)
        Me.chkConditions.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkConditions.Name = "chkConditions"
        Me.chkConditions.Size = New System.Drawing.Size(162, 24)
        Me.chkConditions.TabIndex = 24
        Me.chkConditions.Text = "Print voorwaarden"
        Me.chkConditions.UseVisualStyleBackColor = True
        '
        'lblDetail
        '
        Me.lblDetail.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblDetail.Location = New System.Drawing.Point(134, 285)
        Me.lblDetail.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDetail.Name = "lblDetail"
        Me.lblDetail.Size = New System.Drawing.Size(168, 35)
        Me.lblDetail.TabIndex = 23
        Me.lblDetail.Text = "Detail factuur"
        Me.lblDetail.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btSelectfont
        '
        Me.btSelectfont.AutoSize = True
        Me.btSelectfont.Image = My.Resources.Resources.Font
        Me.btSelectfont.Location = New System.Drawing.Point(310, 281)
        Me.btSelectfont.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSelectfont.Name = "btSelectfont"
        Me.btSelectfont.Size = New System.Drawing.Size(42, 40)
        Me.btSelectfont.TabIndex = 22
        Me.btSelectfont.UseVisualStyleBackColor = True
        '
        'chkArticle
        '
        Me.chkArticle.AutoSize = True
        Me.chkArticle.Location = New System.Drawing.Point(24, 289)
        Me.chkArticle.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkArticle.Name = "chkArticle"
        Me.chkArticle.Size = New System.Drawing.Size(79, 24)
        Me.chkArticle.TabIndex = 21
        Me.chkArticle.Text = "Artikel"
        Me.chkArticle.UseVisualStyleBackColor = True
        '
        'chkTVA
        '
        Me.chkTVA.AutoSize = True
        Me.chkTVA.Location = New System.Drawing.Point(22, 254)
        Me.chkTVA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTVA.Name = "chkTVA"
        Me.chkTVA.Size = New System.Drawing.Size(70, 24)
        Me.chkTVA.TabIndex = 20
        Me.chkTVA.Text = "BTW"
        Me.chkTVA.UseVisualStyleBackColor = True
        '
        'cbTickets
        '
        Me.cbTickets.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTickets.FormattingEnabled = True
        Me.cbTickets.Items.AddRange(New Object() {"0", "1", "2"})
        Me.cbTickets.Location = New System.Drawing.Point(177, 178)
        Me.cbTickets.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbTickets.Name = "cbTickets"
        Me.cbTickets.Size = New System.Drawing.Size(72, 28)
        Me.cbTickets.TabIndex = 19
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(18, 181)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(59, 20)
        Me.Label8.TabIndex = 18
        Me.Label8.Text = "Tickets"
        '
        'cbQTYPrints
        '
        Me.cbQTYPrints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTYPrints.FormattingEnabled = True
        Me.cbQTYPrints.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cbQTYPrints.Location = New System.Drawing.Point(176, 132)
        Me.cbQTYPrints.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbQTYPrints.Name = "cbQTYPrints"
        Me.cbQTYPrints.Size = New System.Drawing.Size(75, 28)
        Me.cbQTYPrints.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(19, 138)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(130, 20)
        Me.Label7.TabIndex = 16
        Me.Label7.Text = "Aantal afdrukken"
        '
        'chkDetailLine
        '
        Me.chkDetailLine.AutoSize = True
        Me.chkDetailLine.Location = New System.Drawing.Point(107, 219)
        Me.chkDetailLine.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDetailLine.Name = "chkDetailLine"
        Me.chkDetailLine.Size = New System.Drawing.Size(141, 24)
        Me.chkDetailLine.TabIndex = 15
        Me.chkDetailLine.Text = "Omlijning detail"
        Me.chkDetailLine.UseVisualStyleBackColor = True
        '
        'cbPage
        '
        Me.cbPage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPage.FormattingEnabled = True
        Me.cbPage.Items.AddRange(New Object() {"A4", "A5"})
        Me.cbPage.Location = New System.Drawing.Point(87, 91)
        Me.cbPage.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbPage.Name = "cbPage"
        Me.cbPage.Size = New System.Drawing.Size(133, 28)
        Me.cbPage.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(18, 95)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 20)
        Me.Label6.TabIndex = 13
        Me.Label6.Text = "Pagina"
        '
        'cbBins
        '
        Me.cbBins.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBins.FormattingEnabled = True
        Me.cbBins.Location = New System.Drawing.Point(87, 49)
        Me.cbBins.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbBins.Name = "cbBins"
        Me.cbBins.Size = New System.Drawing.Size(264, 28)
        Me.cbBins.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(18, 54)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(45, 20)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "Lade"
        '
        'cbPrinters
        '
        Me.cbPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrinters.FormattingEnabled = True
        Me.cbPrinters.Location = New System.Drawing.Point(87, 8)
        Me.cbPrinters.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbPrinters.Name = "cbPrinters"
        Me.cbPrinters.Size = New System.Drawing.Size(262, 28)
        Me.cbPrinters.TabIndex = 10
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(18, 12)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(55, 20)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Printer"
        '
        'chkLogo
        '
        Me.chkLogo.AutoSize = True
        Me.chkLogo.Location = New System.Drawing.Point(22, 219)
        Me.chkLogo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkLogo.Name = "chkLogo"
        Me.chkLogo.Size = New System.Drawing.Size(71, 24)
        Me.chkLogo.TabIndex = 8
        Me.chkLogo.Text = "Logo"
        Me.chkLogo.UseVisualStyleBackColor = True
        '
        'clstCustomer
        '
        Me.clstCustomer.CheckOnClick = True
        Me.clstCustomer.FormattingEnabled = True
        Me.clstCustomer.Location = New System.Drawing.Point(26, 774)
        Me.clstCustomer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.clstCustomer.Name = "clstCustomer"
        Me.clstCustomer.Size = New System.Drawing.Size(325, 172)
        Me.clstCustomer.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(21, 749)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(118, 20)
        Me.Label3.TabIndex = 6
        Me.Label3.Text = "Klant gegevens"
        '
        'clstInvoice
        '
        Me.clstInvoice.CheckOnClick = True
        Me.clstInvoice.FormattingEnabled = True
        Me.clstInvoice.Location = New System.Drawing.Point(22, 578)
        Me.clstInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.clstInvoice.Name = "clstInvoice"
        Me.clstInvoice.Size = New System.Drawing.Size(325, 151)
        Me.clstInvoice.TabIndex = 5
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 552)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(137, 20)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "Factuur gegevens"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 355)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(186, 20)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Ondernemings gegevens"
        '
        'clstSociety
        '
        Me.clstSociety.CheckOnClick = True
        Me.clstSociety.FormattingEnabled = True
        Me.clstSociety.Location = New System.Drawing.Point(24, 380)
        Me.clstSociety.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.clstSociety.Name = "clstSociety"
        Me.clstSociety.Size = New System.Drawing.Size(325, 151)
        Me.clstSociety.TabIndex = 2
        '
        'Panel3
        '
        Me.Panel3.AutoScroll = True
        Me.Panel3.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.Panel3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Panel3.Controls.Add(Me.Sheet)
        Me.Panel3.Controls.Add(Me.template)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(382, 39)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1260, 1075)
        Me.Panel3.TabIndex = 14
        '
        'Sheet
        '
        Me.Sheet.BackColor = System.Drawing.Color.White
        Me.Sheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sheet.Controls.Add(Me.vsDetail)
        Me.Sheet.Controls.Add(Me.piclogo)
        Me.Sheet.Location = New System.Drawing.Point(22, 22)
        Me.Sheet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Sheet.Name = "Sheet"
        Me.Sheet.Size = New System.Drawing.Size(510, 464)
        Me.Sheet.TabIndex = 2
        '
        'vsDetail
        '
        Me.vsDetail.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsDetail.AllowEditing = False
        Me.vsDetail.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsDetail.BackColor = System.Drawing.Color.White
        Me.vsDetail.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.FixedSingle
        Me.vsDetail.ColumnInfo = "6,0,0,0,0,85,Columns:0{Visible:False;}" & Global.Microsoft.VisualBasic.ChrW(9) & "5{Visible" & _
    ":False;}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vsDetail.Location = New System.Drawing.Point(30, 265)
        Me.vsDetail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsDetail.Name = "vsDetail"
        Me.vsDetail.Rows.Count = 4
        Me.vsDetail.Rows.DefaultSize = 17
        Me.vsDetail.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.vsDetail.Size = New System.Drawing.Size(452, 151)
        Me.vsDetail.StyleInfo = resources.GetString("vsDetail.StyleInfo")
        Me.vsDetail.TabIndex = 2
        '
        'piclogo
        '
        Me.piclogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.piclogo.Location = New System.Drawing.Point(30, 31)
        Me.piclogo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.piclogo.Name = "piclogo"
        Me.piclogo.Size = New System.Drawing.Size(160, 148)
        Me.piclogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.piclogo.TabIndex = 0
        Me.piclogo.TabStop = False
        Me.piclogo.Visible = False
        '
        'template
        '
        Me.template.BackgroundImage = My.Resources.Resources.Regels
        Me.template.Dock = System.Windows.Forms.DockStyle.Fill
        Me.template.Location = New System.Drawing.Point(0, 0)
        Me.template.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.template.Name = "template"
        Me.template.Size = New System.Drawing.Size(1260, 1075)
        Me.template.TabIndex = 0
        Me.template.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnAddtemplate, Me.mnbtSave, Me.mnbtDelete, Me.ToolStripSeparator2, Me.mnSetAsInvoice, Me.mnbtSetAsTicket, Me.ToolStripSeparator3, Me.mnbtPrint, Me.mnbtPreview, Me.ToolStripSeparator1, Me.mnbtAddFreeText, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.cbTemplates, Me.txtTemplates, Me.txtSelectTemplate, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.txtInvoicetemplate, Me.ToolStripSeparator5, Me.ToolStripLabel3, Me.txtTicketTemplate, Me.ToolStripSeparator7, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1642, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnAddtemplate
        '
        Me.mnAddtemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnAddtemplate.Image = My.Resources.Resources.new_32
        Me.mnAddtemplate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnAddtemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnAddtemplate.Name = "mnAddtemplate"
        Me.mnAddtemplate.Size = New System.Drawing.Size(36, 36)
        Me.mnAddtemplate.Text = "Template toevoegen"
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "Template verwijderen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnSetAsInvoice
        '
        Me.mnSetAsInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnSetAsInvoice.Image = My.Resources.Resources.invoice_32
        Me.mnSetAsInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnSetAsInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnSetAsInvoice.Name = "mnSetAsInvoice"
        Me.mnSetAsInvoice.Size = New System.Drawing.Size(36, 36)
        Me.mnSetAsInvoice.Text = "Template voor facturen gebruiken"
        Me.mnSetAsInvoice.ToolTipText = "Instellen als factuur template"
        '
        'mnbtSetAsTicket
        '
        Me.mnbtSetAsTicket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSetAsTicket.Image = My.Resources.Resources.ticket_32
        Me.mnbtSetAsTicket.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSetAsTicket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSetAsTicket.Name = "mnbtSetAsTicket"
        Me.mnbtSetAsTicket.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSetAsTicket.Text = "Template voor rekeningen gebruiken"
        Me.mnbtSetAsTicket.ToolTipText = "Instellen als rekening template"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        Me.mnbtPreview.ToolTipText = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtAddFreeText
        '
        Me.mnbtAddFreeText.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtAddFreeText.Image = My.Resources.Resources.write_32
        Me.mnbtAddFreeText.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtAddFreeText.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtAddFreeText.Name = "mnbtAddFreeText"
        Me.mnbtAddFreeText.Size = New System.Drawing.Size(36, 36)
        Me.mnbtAddFreeText.Text = "Vrij veld toegevoegen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(105, 36)
        Me.ToolStripLabel1.Text = "Templates : "
        '
        'cbTemplates
        '
        Me.cbTemplates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTemplates.Name = "cbTemplates"
        Me.cbTemplates.Size = New System.Drawing.Size(111, 39)
        Me.cbTemplates.Visible = False
        '
        'txtTemplates
        '
        Me.txtTemplates.Name = "txtTemplates"
        Me.txtTemplates.ReadOnly = True
        Me.txtTemplates.Size = New System.Drawing.Size(148, 39)
        '
        'txtSelectTemplate
        '
        Me.txtSelectTemplate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.txtSelectTemplate.Image = My.Resources.Resources.arrow_combo_24
        Me.txtSelectTemplate.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.txtSelectTemplate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.txtSelectTemplate.Name = "txtSelectTemplate"
        Me.txtSelectTemplate.Size = New System.Drawing.Size(28, 36)
        Me.txtSelectTemplate.Text = "Selecteer Template"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(143, 36)
        Me.ToolStripLabel2.Text = "Template factuur"
        '
        'txtInvoicetemplate
        '
        Me.txtInvoicetemplate.BackColor = System.Drawing.Color.White
        Me.txtInvoicetemplate.Name = "txtInvoicetemplate"
        Me.txtInvoicetemplate.ReadOnly = True
        Me.txtInvoicetemplate.Size = New System.Drawing.Size(148, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(156, 36)
        Me.ToolStripLabel3.Text = "Template rekening"
        '
        'txtTicketTemplate
        '
        Me.txtTicketTemplate.BackColor = System.Drawing.Color.White
        Me.txtTicketTemplate.Name = "txtTicketTemplate"
        Me.txtTicketTemplate.ReadOnly = True
        Me.txtTicketTemplate.Size = New System.Drawing.Size(112, 39)
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'frmInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1642, 1114)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instellingen templates (Factuur/Rekening)"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Sheet.ResumeLayout(False)
        CType(Me.vsDetail, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.piclogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.template, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
