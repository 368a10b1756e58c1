Partial Class frmInvoice
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoice))
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.ComboBox1 = New System.Windows.Forms.ComboBox
        Me.chkContractant = New System.Windows.Forms.CheckBox
        Me.btWarranty = New System.Windows.Forms.Button
        Me.btChangeCustomer = New System.Windows.Forms.Button
        Me.txtTVA = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtRef3 = New System.Windows.Forms.TextBox
        Me.txtRef2 = New System.Windows.Forms.TextBox
        Me.txtRef1 = New System.Windows.Forms.TextBox
        Me.btPay = New System.Windows.Forms.Button
        Me.vsPay = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.dtPaydate = New System.Windows.Forms.DateTimePicker
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtInvoiceDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.lbltotalexcl = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lbltotalincl = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.vsdetail = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.mnbtNew = New System.Windows.Forms.ToolStripButton
        Me.mnbtOpen = New System.Windows.Forms.ToolStripButton
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mbtprint = New System.Windows.Forms.ToolStripSplitButton
        Me.KopieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.mnBTPreview = New System.Windows.Forms.ToolStripButton
        Me.btMail = New System.Windows.Forms.ToolStripButton
        Me.btPrintEnveloppe = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtFirst = New System.Windows.Forms.ToolStripButton
        Me.mnbtPrevious = New System.Windows.Forms.ToolStripButton
        Me.lblInvoiceID = New System.Windows.Forms.ToolStripLabel
        Me.mnbtNext = New System.Windows.Forms.ToolStripButton
        Me.mnbtLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtAdd = New System.Windows.Forms.ToolStripButton
        Me.mnbtComment = New System.Windows.Forms.ToolStripButton
        Me.cmdDeleteLine = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtShowCustomer = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtDocument = New System.Windows.Forms.ToolStripButton
        Me.btBegeleidendschrijven = New System.Windows.Forms.ToolStripButton
        Me.btBetalingsherinnering = New System.Windows.Forms.ToolStripButton
        Me.btViewDocument = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtCopyMultiple = New System.Windows.Forms.ToolStripButton
        Me.mnbtCredit = New System.Windows.Forms.ToolStripButton
        Me.btPayment = New System.Windows.Forms.ToolStripSplitButton
        Me.TeveelBetaalKlantenrekeningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.btmnOK = New System.Windows.Forms.ToolStripButton
        Me.btmnCancel = New System.Windows.Forms.ToolStripButton
        Me.Panel2.SuspendLayout()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.vsdetail, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.ComboBox1)
        Me.Panel2.Controls.Add(Me.chkContractant)
        Me.Panel2.Controls.Add(Me.btWarranty)
        Me.Panel2.Controls.Add(Me.btChangeCustomer)
        Me.Panel2.Controls.Add(Me.txtTVA)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.txtRef3)
        Me.Panel2.Controls.Add(Me.txtRef2)
        Me.Panel2.Controls.Add(Me.txtRef1)
        Me.Panel2.Controls.Add(Me.btPay)
        Me.Panel2.Controls.Add(Me.vsPay)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.lblCustomer)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.dtPaydate)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtInvoiceDate)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(324, 572)
        Me.Panel2.TabIndex = 14
        '
        'ComboBox1
        '
        Me.ComboBox1.FormattingEnabled = True
        Me.ComboBox1.Location = New System.Drawing.Point(11, 543)
        Me.ComboBox1.Name = "ComboBox1"
        Me.ComboBox1.Size = New System.Drawing.Size(165, 21)
        Me.ComboBox1.TabIndex = 23
        '
        'chkContractant
        '
        Me.chkContractant.AutoSize = True
        Me.chkContractant.Location = New System.Drawing.Point(6, 349)
        Me.chkContractant.Name = "chkContractant"
        Me.chkContractant.Size = New System.Drawing.Size(240, 17)
        Me.chkContractant.TabIndex = 22
        Me.chkContractant.Text = "Factuur onder medecontractant voorwaarden"
        Me.chkContractant.UseVisualStyleBackColor = True
        '
        'btWarranty
        '
        Me.btWarranty.Image = CType(resources.GetObject("btWarranty.Image"), System.Drawing.Image)
        Me.btWarranty.Location = New System.Drawing.Point(183, 502)
        Me.btWarranty.Name = "btWarranty"
        Me.btWarranty.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btWarranty.Size = New System.Drawing.Size(101, 37)
        Me.btWarranty.TabIndex = 21
        Me.btWarranty.Text = "Waarborgen"
        Me.btWarranty.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.btWarranty.UseVisualStyleBackColor = True
        Me.btWarranty.Visible = False
        '
        'btChangeCustomer
        '
        Me.btChangeCustomer.Image = My.Resources.Resources.customer_32
        Me.btChangeCustomer.Location = New System.Drawing.Point(40, 65)
        Me.btChangeCustomer.Name = "btChangeCustomer"
        Me.btChangeCustomer.Size = New System.Drawing.Size(43, 38)
        Me.btChangeCustomer.TabIndex = 20
        Me.btChangeCustomer.UseVisualStyleBackColor = True
        '
        'txtTVA
        '
        Me.txtTVA.BackColor = System.Drawing.Color.White
        Me.txtTVA.Location = New System.Drawing.Point(6, 203)
        Me.txtTVA.MaxLength = 255
        Me.txtTVA.Name = "txtTVA"
        Me.txtTVA.ReadOnly = True
        Me.txtTVA.Size = New System.Drawing.Size(278, 20)
        Me.txtTVA.TabIndex = 19
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(3, 187)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(32, 13)
        Me.Label10.TabIndex = 18
        Me.Label10.Text = "BTW"
        '
        'txtRef3
        '
        Me.txtRef3.BackColor = System.Drawing.Color.White
        Me.txtRef3.Location = New System.Drawing.Point(6, 323)
        Me.txtRef3.MaxLength = 50
        Me.txtRef3.Name = "txtRef3"
        Me.txtRef3.ReadOnly = True
        Me.txtRef3.Size = New System.Drawing.Size(278, 20)
        Me.txtRef3.TabIndex = 14
        '
        'txtRef2
        '
        Me.txtRef2.BackColor = System.Drawing.Color.White
        Me.txtRef2.Location = New System.Drawing.Point(6, 285)
        Me.txtRef2.MaxLength = 255
        Me.txtRef2.Name = "txtRef2"
        Me.txtRef2.Size = New System.Drawing.Size(278, 20)
        Me.txtRef2.TabIndex = 13
        '
        'txtRef1
        '
        Me.txtRef1.BackColor = System.Drawing.Color.White
        Me.txtRef1.Location = New System.Drawing.Point(6, 246)
        Me.txtRef1.MaxLength = 255
        Me.txtRef1.Name = "txtRef1"
        Me.txtRef1.Size = New System.Drawing.Size(278, 20)
        Me.txtRef1.TabIndex = 12
        '
        'btPay
        '
        Me.btPay.Location = New System.Drawing.Point(12, 502)
        Me.btPay.Name = "btPay"
        Me.btPay.Size = New System.Drawing.Size(165, 37)
        Me.btPay.TabIndex = 11
        Me.btPay.Text = "Betaling registreren"
        Me.btPay.UseVisualStyleBackColor = True
        '
        'vsPay
        '
        Me.vsPay.AllowEditing = False
        Me.vsPay.ColumnInfo = resources.GetString("vsPay.ColumnInfo")
        Me.vsPay.Location = New System.Drawing.Point(11, 385)
        Me.vsPay.Name = "vsPay"
        Me.vsPay.Rows.Count = 1
        Me.vsPay.Rows.DefaultSize = 17
        Me.vsPay.ShowCellLabels = True
        Me.vsPay.ShowCursor = True
        Me.vsPay.Size = New System.Drawing.Size(278, 111)
        Me.vsPay.TabIndex = 10
        Me.vsPay.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2003
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(9, 369)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(112, 13)
        Me.Label9.TabIndex = 9
        Me.Label9.Text = "Ontvangen betalingen"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(3, 307)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(97, 13)
        Me.Label8.TabIndex = 8
        Me.Label8.Text = "Betalings referentie"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(3, 269)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(65, 13)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Referentie 2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(3, 226)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(65, 13)
        Me.Label6.TabIndex = 6
        Me.Label6.Text = "Referentie 1"
        '
        'lblCustomer
        '
        Me.lblCustomer.BackColor = System.Drawing.Color.White
        Me.lblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer.Location = New System.Drawing.Point(6, 103)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(283, 76)
        Me.lblCustomer.TabIndex = 5
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(3, 81)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 4
        Me.Label4.Text = "Klant"
        '
        'dtPaydate
        '
        Me.dtPaydate.CustomFormat = "dd/MM/yyyy"
        Me.dtPaydate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtPaydate.Location = New System.Drawing.Point(102, 40)
        Me.dtPaydate.Name = "dtPaydate"
        Me.dtPaydate.ShowUpDown = True
        Me.dtPaydate.Size = New System.Drawing.Size(142, 20)
        Me.dtPaydate.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(3, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(69, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Verval datum"
        '
        'txtInvoiceDate
        '
        Me.txtInvoiceDate.BackColor = System.Drawing.Color.White
        Me.txtInvoiceDate.Location = New System.Drawing.Point(103, 9)
        Me.txtInvoiceDate.Name = "txtInvoiceDate"
        Me.txtInvoiceDate.ReadOnly = True
        Me.txtInvoiceDate.Size = New System.Drawing.Size(142, 20)
        Me.txtInvoiceDate.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(3, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Factuur datum"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lbltotalexcl)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.lbltotalincl)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel3.Location = New System.Drawing.Point(324, 563)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(760, 48)
        Me.Panel3.TabIndex = 15
        '
        'lbltotalexcl
        '
        Me.lbltotalexcl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltotalexcl.Location = New System.Drawing.Point(613, 7)
        Me.lbltotalexcl.Name = "lbltotalexcl"
        Me.lbltotalexcl.Size = New System.Drawing.Size(99, 15)
        Me.lbltotalexcl.TabIndex = 6
        Me.lbltotalexcl.Text = "0,00"
        Me.lbltotalexcl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(509, 26)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(99, 13)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Totaal (incl. BTW): "
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltotalincl
        '
        Me.lbltotalincl.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lbltotalincl.Location = New System.Drawing.Point(613, 26)
        Me.lbltotalincl.Name = "lbltotalincl"
        Me.lbltotalincl.Size = New System.Drawing.Size(99, 15)
        Me.lbltotalincl.TabIndex = 4
        Me.lbltotalincl.Text = "0,00"
        Me.lbltotalincl.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(509, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(102, 13)
        Me.Label1.TabIndex = 3
        Me.Label1.Text = "Totaal (excl. BTW): "
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'vsdetail
        '
        Me.vsdetail.AllowAddNew = True
        Me.vsdetail.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsdetail.AllowEditing = False
        Me.vsdetail.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Spill
        Me.vsdetail.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vsdetail.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdetail.ColumnInfo = resources.GetString("vsdetail.ColumnInfo")
        Me.vsdetail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsdetail.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.vsdetail.Location = New System.Drawing.Point(324, 39)
        Me.vsdetail.Name = "vsdetail"
        Me.vsdetail.Rows.Count = 1
        Me.vsdetail.Rows.DefaultSize = 17
        Me.vsdetail.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.vsdetail.ScrollOptions = C1.Win.C1FlexGrid.ScrollFlags.DelayedScroll
        Me.vsdetail.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsdetail.ShowCellLabels = True
        Me.vsdetail.ShowCursor = True
        Me.vsdetail.ShowSort = False
        Me.vsdetail.Size = New System.Drawing.Size(760, 524)
        Me.vsdetail.TabIndex = 16
        Me.vsdetail.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2003
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew, Me.mnbtOpen, Me.mnbtSave, Me.ToolStripSeparator1, Me.mbtprint, Me.mnBTPreview, Me.btMail, Me.btPrintEnveloppe, Me.ToolStripSeparator2, Me.mnbtFirst, Me.mnbtPrevious, Me.lblInvoiceID, Me.mnbtNext, Me.mnbtLast, Me.ToolStripSeparator3, Me.mnbtAdd, Me.mnbtComment, Me.cmdDeleteLine, Me.ToolStripSeparator4, Me.mnbtShowCustomer, Me.ToolStripButton1, Me.ToolStripSeparator5, Me.mnbtDocument, Me.btBegeleidendschrijven, Me.btBetalingsherinnering, Me.btViewDocument, Me.ToolStripSeparator6, Me.mnbtCopyMultiple, Me.mnbtCredit, Me.btPayment, Me.ToolStripSeparator7, Me.btmnOK, Me.btmnCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1084, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtNew
        '
        Me.mnbtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNew.Image = My.Resources.Resources.new_32
        Me.mnbtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNew.Name = "mnbtNew"
        Me.mnbtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNew.Text = "Nieuw"
        '
        'mnbtOpen
        '
        Me.mnbtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtOpen.Image = My.Resources.Resources.open_32
        Me.mnbtOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtOpen.Name = "mnbtOpen"
        Me.mnbtOpen.Size = New System.Drawing.Size(36, 36)
        Me.mnbtOpen.Text = "Open"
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
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mbtprint
        '
        Me.mbtprint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mbtprint.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KopieToolStripMenuItem})
        Me.mbtprint.Image = My.Resources.Resources.print_32
        Me.mbtprint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mbtprint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mbtprint.Name = "mbtprint"
        Me.mbtprint.Size = New System.Drawing.Size(48, 36)
        Me.mbtprint.Text = "ToolStripSplitButton1"
        Me.mbtprint.ToolTipText = "Afdrukken"
        '
        'KopieToolStripMenuItem
        '
        Me.KopieToolStripMenuItem.Name = "KopieToolStripMenuItem"
        Me.KopieToolStripMenuItem.Size = New System.Drawing.Size(104, 22)
        Me.KopieToolStripMenuItem.Text = "Kopie"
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
        '
        'btMail
        '
        Me.btMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btMail.Image = My.Resources.Resources.mail_32
        Me.btMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btMail.Name = "btMail"
        Me.btMail.Size = New System.Drawing.Size(36, 36)
        Me.btMail.Text = "Factuur versturen in pdf formaat via e-mail"
        '
        'btPrintEnveloppe
        '
        Me.btPrintEnveloppe.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintEnveloppe.Image = My.Resources.Resources.enveloppe_32
        Me.btPrintEnveloppe.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintEnveloppe.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintEnveloppe.Name = "btPrintEnveloppe"
        Me.btPrintEnveloppe.Size = New System.Drawing.Size(36, 36)
        Me.btPrintEnveloppe.Text = "Print enveloppe"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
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
        'lblInvoiceID
        '
        Me.lblInvoiceID.Name = "lblInvoiceID"
        Me.lblInvoiceID.Size = New System.Drawing.Size(57, 36)
        Me.lblInvoiceID.Text = "xxxx/xxxxx"
        '
        'mnbtNext
        '
        Me.mnbtNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNext.Image = My.Resources.Resources.next_32
        Me.mnbtNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNext.Name = "mnbtNext"
        Me.mnbtNext.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNext.Text = "Volgende"
        '
        'mnbtLast
        '
        Me.mnbtLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtLast.Image = My.Resources.Resources.last_32
        Me.mnbtLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtLast.Name = "mnbtLast"
        Me.mnbtLast.Size = New System.Drawing.Size(36, 36)
        Me.mnbtLast.Text = "Laatste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtAdd
        '
        Me.mnbtAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtAdd.Image = My.Resources.Resources.products_32
        Me.mnbtAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtAdd.Name = "mnbtAdd"
        Me.mnbtAdd.Size = New System.Drawing.Size(36, 36)
        Me.mnbtAdd.Text = "Product Toevoegen"
        '
        'mnbtComment
        '
        Me.mnbtComment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtComment.Image = My.Resources.Resources.write_32
        Me.mnbtComment.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtComment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtComment.Name = "mnbtComment"
        Me.mnbtComment.Size = New System.Drawing.Size(36, 36)
        Me.mnbtComment.Text = "commentaar toevoegen"
        '
        'cmdDeleteLine
        '
        Me.cmdDeleteLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdDeleteLine.Image = My.Resources.Resources.waste_32
        Me.cmdDeleteLine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDeleteLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeleteLine.Name = "cmdDeleteLine"
        Me.cmdDeleteLine.Size = New System.Drawing.Size(36, 36)
        Me.cmdDeleteLine.Text = "Lijn(en) verwijderen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtShowCustomer
        '
        Me.mnbtShowCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtShowCustomer.Image = My.Resources.Resources.customer_32
        Me.mnbtShowCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtShowCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtShowCustomer.Name = "mnbtShowCustomer"
        Me.mnbtShowCustomer.Size = New System.Drawing.Size(36, 36)
        Me.mnbtShowCustomer.Text = "ToolStripButton1"
        Me.mnbtShowCustomer.ToolTipText = "Open klantenfiche"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.reservation_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        Me.ToolStripButton1.ToolTipText = "Open reservatiescherm"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtDocument
        '
        Me.mnbtDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDocument.Image = My.Resources.Resources.adddocument_32
        Me.mnbtDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDocument.Name = "mnbtDocument"
        Me.mnbtDocument.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDocument.Text = "Standaard document openen"
        Me.mnbtDocument.ToolTipText = "Maak een document"
        '
        'btBegeleidendschrijven
        '
        Me.btBegeleidendschrijven.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btBegeleidendschrijven.Image = My.Resources.Resources.begeleidendschrijven_30
        Me.btBegeleidendschrijven.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btBegeleidendschrijven.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btBegeleidendschrijven.Name = "btBegeleidendschrijven"
        Me.btBegeleidendschrijven.Size = New System.Drawing.Size(27, 36)
        Me.btBegeleidendschrijven.Text = "Begeleidend schrijven"
        '
        'btBetalingsherinnering
        '
        Me.btBetalingsherinnering.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btBetalingsherinnering.Image = My.Resources.Resources.herinnering_32
        Me.btBetalingsherinnering.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btBetalingsherinnering.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btBetalingsherinnering.Name = "btBetalingsherinnering"
        Me.btBetalingsherinnering.Size = New System.Drawing.Size(27, 36)
        Me.btBetalingsherinnering.Text = "Betalings herinnering"
        '
        'btViewDocument
        '
        Me.btViewDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btViewDocument.Image = My.Resources.Resources.viewdocument_32
        Me.btViewDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btViewDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btViewDocument.Name = "btViewDocument"
        Me.btViewDocument.Size = New System.Drawing.Size(36, 36)
        Me.btViewDocument.Text = "Openen document"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtCopyMultiple
        '
        Me.mnbtCopyMultiple.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtCopyMultiple.Image = My.Resources.Resources.copyto_32
        Me.mnbtCopyMultiple.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtCopyMultiple.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtCopyMultiple.Name = "mnbtCopyMultiple"
        Me.mnbtCopyMultiple.Size = New System.Drawing.Size(36, 36)
        Me.mnbtCopyMultiple.Text = "Factuur kopieren naar andere klanten"
        Me.mnbtCopyMultiple.ToolTipText = "Kopieer deze factuur voor een aantal geselecteerde klanten"
        '
        'mnbtCredit
        '
        Me.mnbtCredit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtCredit.Image = My.Resources.Resources.credit_32
        Me.mnbtCredit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtCredit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtCredit.Name = "mnbtCredit"
        Me.mnbtCredit.Size = New System.Drawing.Size(27, 36)
        Me.mnbtCredit.ToolTipText = "Maak een creditnota voor deze factuur"
        '
        'btPayment
        '
        Me.btPayment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPayment.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TeveelBetaalKlantenrekeningToolStripMenuItem})
        Me.btPayment.Image = My.Resources.Resources.euro_32
        Me.btPayment.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPayment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPayment.Name = "btPayment"
        Me.btPayment.Size = New System.Drawing.Size(48, 36)
        Me.btPayment.Text = "Betaling registrerer"
        '
        'TeveelBetaalKlantenrekeningToolStripMenuItem
        '
        Me.TeveelBetaalKlantenrekeningToolStripMenuItem.Name = "TeveelBetaalKlantenrekeningToolStripMenuItem"
        Me.TeveelBetaalKlantenrekeningToolStripMenuItem.Size = New System.Drawing.Size(257, 22)
        Me.TeveelBetaalKlantenrekeningToolStripMenuItem.Text = "Teveel betaal ==> klantenrekening"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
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
        'frmInvoice
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1084, 611)
        Me.Controls.Add(Me.vsdetail)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmInvoice"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturatie"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.vsdetail, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
