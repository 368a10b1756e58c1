<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectReservation
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectReservation))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.rbEnddate = New System.Windows.Forms.RadioButton()
        Me.dtFrom = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.dtTill = New System.Windows.Forms.DateTimePicker()
        Me.lstType = New System.Windows.Forms.CheckedListBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstStatus = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstTariff = New System.Windows.Forms.CheckedListBox()
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lstTO = New System.Windows.Forms.CheckedListBox()
        Me.chkGroup = New System.Windows.Forms.CheckBox()
        Me.chkDeleted = New System.Windows.Forms.CheckBox()
        Me.rbCheck = New System.Windows.Forms.RadioButton()
        Me.rbBegin = New System.Windows.Forms.RadioButton()
        Me.rbBetween = New System.Windows.Forms.RadioButton()
        Me.rbIn = New System.Windows.Forms.RadioButton()
        Me.lstSections = New System.Windows.Forms.CheckedListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.chkGuarantee = New System.Windows.Forms.CheckBox()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.rbcreate = New System.Windows.Forms.RadioButton()
        Me.chkCalculation = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbInvoiceNo = New System.Windows.Forms.RadioButton()
        Me.rbInvoiceYes = New System.Windows.Forms.RadioButton()
        Me.rbInvoice = New System.Windows.Forms.RadioButton()
        Me.lstcustomer = New System.Windows.Forms.CheckedListBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.rbBT1 = New System.Windows.Forms.RadioButton()
        Me.rbBT2 = New System.Windows.Forms.RadioButton()
        Me.btSelectProduct = New System.Windows.Forms.Button()
        Me.txtproductincalculation = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btSelectDates = New System.Windows.Forms.Button()
        Me.chkBT1NotOK = New System.Windows.Forms.CheckBox()
        Me.chkBT2NotOK = New System.Windows.Forms.CheckBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.ToolStrip1.SuspendLayout
        Me.GroupBox1.SuspendLayout
        Me.SuspendLayout
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1319, 39)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Sluiten"
        '
        'rbEnddate
        '
        Me.rbEnddate.AutoSize = true
        Me.rbEnddate.Location = New System.Drawing.Point(16, 79)
        Me.rbEnddate.Margin = New System.Windows.Forms.Padding(4)
        Me.rbEnddate.Name = "rbEnddate"
        Me.rbEnddate.Size = New System.Drawing.Size(96, 21)
        Me.rbEnddate.TabIndex = 20
        Me.rbEnddate.Text = "Einddatum"
        Me.rbEnddate.UseVisualStyleBackColor = true
        '
        'dtFrom
        '
        Me.dtFrom.Location = New System.Drawing.Point(550, 78)
        Me.dtFrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(243, 22)
        Me.dtFrom.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = true
        Me.Label1.Location = New System.Drawing.Point(552, 58)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Selectie periode"
        '
        'Label2
        '
        Me.Label2.AutoSize = true
        Me.Label2.Location = New System.Drawing.Point(802, 80)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 17)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "-"
        '
        'dtTill
        '
        Me.dtTill.Location = New System.Drawing.Point(824, 78)
        Me.dtTill.Margin = New System.Windows.Forms.Padding(4)
        Me.dtTill.Name = "dtTill"
        Me.dtTill.Size = New System.Drawing.Size(243, 22)
        Me.dtTill.TabIndex = 24
        '
        'lstType
        '
        Me.lstType.CheckOnClick = true
        Me.lstType.FormattingEnabled = true
        Me.lstType.Location = New System.Drawing.Point(16, 168)
        Me.lstType.Margin = New System.Windows.Forms.Padding(4)
        Me.lstType.Name = "lstType"
        Me.lstType.Size = New System.Drawing.Size(212, 191)
        Me.lstType.TabIndex = 26
        '
        'Label3
        '
        Me.Label3.AutoSize = true
        Me.Label3.Location = New System.Drawing.Point(13, 148)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(116, 17)
        Me.Label3.TabIndex = 27
        Me.Label3.Text = "Reservering type"
        '
        'lstStatus
        '
        Me.lstStatus.CheckOnClick = true
        Me.lstStatus.FormattingEnabled = true
        Me.lstStatus.IntegralHeight = false
        Me.lstStatus.Location = New System.Drawing.Point(243, 176)
        Me.lstStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(212, 183)
        Me.lstStatus.TabIndex = 28
        '
        'Label4
        '
        Me.Label4.AutoSize = true
        Me.Label4.Location = New System.Drawing.Point(239, 148)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(127, 17)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Reservering status"
        '
        'Label5
        '
        Me.Label5.AutoSize = true
        Me.Label5.Location = New System.Drawing.Point(472, 148)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(76, 17)
        Me.Label5.TabIndex = 30
        Me.Label5.Text = "Tariffname"
        '
        'lstTariff
        '
        Me.lstTariff.CheckOnClick = true
        Me.lstTariff.FormattingEnabled = true
        Me.lstTariff.Location = New System.Drawing.Point(476, 168)
        Me.lstTariff.Margin = New System.Windows.Forms.Padding(4)
        Me.lstTariff.Name = "lstTariff"
        Me.lstTariff.Size = New System.Drawing.Size(212, 191)
        Me.lstTariff.TabIndex = 31
        '
        'lstCriteria
        '
        Me.lstCriteria.CheckOnClick = true
        Me.lstCriteria.FormattingEnabled = true
        Me.lstCriteria.Location = New System.Drawing.Point(709, 168)
        Me.lstCriteria.Margin = New System.Windows.Forms.Padding(4)
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.Size = New System.Drawing.Size(212, 191)
        Me.lstCriteria.TabIndex = 32
        '
        'Label6
        '
        Me.Label6.AutoSize = true
        Me.Label6.Location = New System.Drawing.Point(705, 148)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(96, 17)
        Me.Label6.TabIndex = 33
        Me.Label6.Text = "Object criteria"
        '
        'Label7
        '
        Me.Label7.AutoSize = true
        Me.Label7.Location = New System.Drawing.Point(15, 391)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(92, 17)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Touroperator"
        '
        'lstTO
        '
        Me.lstTO.CheckOnClick = true
        Me.lstTO.FormattingEnabled = true
        Me.lstTO.Location = New System.Drawing.Point(17, 410)
        Me.lstTO.Margin = New System.Windows.Forms.Padding(4)
        Me.lstTO.Name = "lstTO"
        Me.lstTO.Size = New System.Drawing.Size(212, 191)
        Me.lstTO.TabIndex = 34
        '
        'chkGroup
        '
        Me.chkGroup.Location = New System.Drawing.Point(933, 148)
        Me.chkGroup.Margin = New System.Windows.Forms.Padding(4)
        Me.chkGroup.Name = "chkGroup"
        Me.chkGroup.Size = New System.Drawing.Size(455, 52)
        Me.chkGroup.TabIndex = 36
        Me.chkGroup.Text = "Enkel groepsreserveringen "&Global.Microsoft.VisualBasic.ChrW(13)&Global.Microsoft.VisualBasic.ChrW(10)&"(Reserveringen met meerdere objecten)"
        Me.chkGroup.UseVisualStyleBackColor = true
        '
        'chkDeleted
        '
        Me.chkDeleted.AutoSize = true
        Me.chkDeleted.Location = New System.Drawing.Point(933, 194)
        Me.chkDeleted.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDeleted.Name = "chkDeleted"
        Me.chkDeleted.Size = New System.Drawing.Size(253, 21)
        Me.chkDeleted.TabIndex = 37
        Me.chkDeleted.Text = "Geannuleerde reserveringen tonen"
        Me.chkDeleted.UseVisualStyleBackColor = true
        '
        'rbCheck
        '
        Me.rbCheck.AutoSize = true
        Me.rbCheck.Location = New System.Drawing.Point(16, 105)
        Me.rbCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.rbCheck.Name = "rbCheck"
        Me.rbCheck.Size = New System.Drawing.Size(121, 21)
        Me.rbCheck.TabIndex = 38
        Me.rbCheck.Text = "Controledatum"
        Me.rbCheck.UseVisualStyleBackColor = true
        '
        'rbBegin
        '
        Me.rbBegin.AutoSize = true
        Me.rbBegin.Checked = true
        Me.rbBegin.Location = New System.Drawing.Point(16, 54)
        Me.rbBegin.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBegin.Name = "rbBegin"
        Me.rbBegin.Size = New System.Drawing.Size(104, 21)
        Me.rbBegin.TabIndex = 19
        Me.rbBegin.TabStop = true
        Me.rbBegin.Text = "Begindatum"
        Me.rbBegin.UseVisualStyleBackColor = true
        '
        'rbBetween
        '
        Me.rbBetween.AutoSize = true
        Me.rbBetween.Location = New System.Drawing.Point(348, 54)
        Me.rbBetween.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBetween.Name = "rbBetween"
        Me.rbBetween.Size = New System.Drawing.Size(71, 21)
        Me.rbBetween.TabIndex = 39
        Me.rbBetween.Text = "tussen"
        Me.C1SuperTooltip1.SetToolTip(Me.rbBetween, "De volledig reservering valt in de geselecteerde periode.")
        Me.rbBetween.UseVisualStyleBackColor = true
        '
        'rbIn
        '
        Me.rbIn.AutoSize = true
        Me.rbIn.Location = New System.Drawing.Point(348, 79)
        Me.rbIn.Margin = New System.Windows.Forms.Padding(4)
        Me.rbIn.Name = "rbIn"
        Me.rbIn.Size = New System.Drawing.Size(66, 21)
        Me.rbIn.TabIndex = 40
        Me.rbIn.Text = "valt in"
        Me.C1SuperTooltip1.SetToolTip(Me.rbIn, "De geselecteerde periode valt in de duur van de reservering.")
        Me.rbIn.UseVisualStyleBackColor = true
        '
        'lstSections
        '
        Me.lstSections.CheckOnClick = true
        Me.lstSections.FormattingEnabled = true
        Me.lstSections.Location = New System.Drawing.Point(243, 410)
        Me.lstSections.Margin = New System.Windows.Forms.Padding(4)
        Me.lstSections.Name = "lstSections"
        Me.lstSections.Size = New System.Drawing.Size(212, 191)
        Me.lstSections.TabIndex = 41
        '
        'Label8
        '
        Me.Label8.AutoSize = true
        Me.Label8.Location = New System.Drawing.Point(239, 391)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(54, 17)
        Me.Label8.TabIndex = 42
        Me.Label8.Text = "Secties"
        '
        'chkGuarantee
        '
        Me.chkGuarantee.AutoSize = true
        Me.chkGuarantee.Location = New System.Drawing.Point(933, 222)
        Me.chkGuarantee.Margin = New System.Windows.Forms.Padding(4)
        Me.chkGuarantee.Name = "chkGuarantee"
        Me.chkGuarantee.Size = New System.Drawing.Size(374, 21)
        Me.chkGuarantee.TabIndex = 43
        Me.chkGuarantee.Text = "Enkel reserveringen tonen met openstaande waarborg"
        Me.chkGuarantee.UseVisualStyleBackColor = true
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8!)
        Me.C1SuperTooltip1.IsBalloon = true
        Me.C1SuperTooltip1.RoundedCorners = true
        '
        'rbcreate
        '
        Me.rbcreate.AutoSize = true
        Me.rbcreate.Location = New System.Drawing.Point(163, 105)
        Me.rbcreate.Margin = New System.Windows.Forms.Padding(4)
        Me.rbcreate.Name = "rbcreate"
        Me.rbcreate.Size = New System.Drawing.Size(110, 21)
        Me.rbcreate.TabIndex = 56
        Me.rbcreate.Text = "Ingavedatum"
        Me.C1SuperTooltip1.SetToolTip(Me.rbcreate, "Datum wanneer de reservering werd aangemaakt.")
        Me.rbcreate.UseVisualStyleBackColor = true
        '
        'chkCalculation
        '
        Me.chkCalculation.AutoSize = true
        Me.chkCalculation.Location = New System.Drawing.Point(933, 251)
        Me.chkCalculation.Margin = New System.Windows.Forms.Padding(4)
        Me.chkCalculation.Name = "chkCalculation"
        Me.chkCalculation.Size = New System.Drawing.Size(243, 21)
        Me.chkCalculation.TabIndex = 44
        Me.chkCalculation.Text = "Enkel reservering met berekening"
        Me.chkCalculation.UseVisualStyleBackColor = true
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbInvoiceNo)
        Me.GroupBox1.Controls.Add(Me.rbInvoiceYes)
        Me.GroupBox1.Controls.Add(Me.rbInvoice)
        Me.GroupBox1.Location = New System.Drawing.Point(932, 286)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(377, 60)
        Me.GroupBox1.TabIndex = 45
        Me.GroupBox1.TabStop = false
        Me.GroupBox1.Text = "Facturen"
        '
        'rbInvoiceNo
        '
        Me.rbInvoiceNo.AutoSize = true
        Me.rbInvoiceNo.Location = New System.Drawing.Point(173, 23)
        Me.rbInvoiceNo.Margin = New System.Windows.Forms.Padding(4)
        Me.rbInvoiceNo.Name = "rbInvoiceNo"
        Me.rbInvoiceNo.Size = New System.Drawing.Size(55, 21)
        Me.rbInvoiceNo.TabIndex = 2
        Me.rbInvoiceNo.Text = "Nee"
        Me.rbInvoiceNo.UseVisualStyleBackColor = true
        '
        'rbInvoiceYes
        '
        Me.rbInvoiceYes.AutoSize = true
        Me.rbInvoiceYes.Location = New System.Drawing.Point(95, 23)
        Me.rbInvoiceYes.Margin = New System.Windows.Forms.Padding(4)
        Me.rbInvoiceYes.Name = "rbInvoiceYes"
        Me.rbInvoiceYes.Size = New System.Drawing.Size(44, 21)
        Me.rbInvoiceYes.TabIndex = 1
        Me.rbInvoiceYes.Text = "Ja"
        Me.rbInvoiceYes.UseVisualStyleBackColor = true
        '
        'rbInvoice
        '
        Me.rbInvoice.AutoSize = true
        Me.rbInvoice.Checked = true
        Me.rbInvoice.Location = New System.Drawing.Point(20, 23)
        Me.rbInvoice.Margin = New System.Windows.Forms.Padding(4)
        Me.rbInvoice.Name = "rbInvoice"
        Me.rbInvoice.Size = New System.Drawing.Size(37, 21)
        Me.rbInvoice.TabIndex = 0
        Me.rbInvoice.TabStop = true
        Me.rbInvoice.Text = "?"
        Me.rbInvoice.UseVisualStyleBackColor = true
        '
        'lstcustomer
        '
        Me.lstcustomer.CheckOnClick = true
        Me.lstcustomer.FormattingEnabled = true
        Me.lstcustomer.Location = New System.Drawing.Point(484, 410)
        Me.lstcustomer.Margin = New System.Windows.Forms.Padding(4)
        Me.lstcustomer.MultiColumn = true
        Me.lstcustomer.Name = "lstcustomer"
        Me.lstcustomer.Size = New System.Drawing.Size(204, 191)
        Me.lstcustomer.TabIndex = 53
        '
        'Label23
        '
        Me.Label23.AutoSize = true
        Me.Label23.BackColor = System.Drawing.Color.FromArgb(CType(CType(234,Byte),Integer), CType(CType(241,Byte),Integer), CType(CType(250,Byte),Integer))
        Me.Label23.Location = New System.Drawing.Point(480, 391)
        Me.Label23.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(87, 17)
        Me.Label23.TabIndex = 52
        Me.Label23.Text = "Klant criteria"
        '
        'rbBT1
        '
        Me.rbBT1.AutoSize = true
        Me.rbBT1.Location = New System.Drawing.Point(163, 54)
        Me.rbBT1.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBT1.Name = "rbBT1"
        Me.rbBT1.Size = New System.Drawing.Size(123, 21)
        Me.rbBT1.TabIndex = 54
        Me.rbBT1.Text = "Betaaltermijn 1"
        Me.rbBT1.UseVisualStyleBackColor = true
        '
        'rbBT2
        '
        Me.rbBT2.AutoSize = true
        Me.rbBT2.Location = New System.Drawing.Point(163, 79)
        Me.rbBT2.Margin = New System.Windows.Forms.Padding(4)
        Me.rbBT2.Name = "rbBT2"
        Me.rbBT2.Size = New System.Drawing.Size(123, 21)
        Me.rbBT2.TabIndex = 55
        Me.rbBT2.Text = "Betaaltermijn 2"
        Me.rbBT2.UseVisualStyleBackColor = true
        '
        'btSelectProduct
        '
        Me.btSelectProduct.Image = My.Resources.Resources.products_32
        Me.btSelectProduct.Location = New System.Drawing.Point(955, 107)
        Me.btSelectProduct.Name = "btSelectProduct"
        Me.btSelectProduct.Size = New System.Drawing.Size(49, 40)
        Me.btSelectProduct.TabIndex = 59
        Me.btSelectProduct.UseVisualStyleBackColor = true
        '
        'txtproductincalculation
        '
        Me.txtproductincalculation.BackColor = System.Drawing.Color.White
        Me.txtproductincalculation.Location = New System.Drawing.Point(717, 116)
        Me.txtproductincalculation.Name = "txtproductincalculation"
        Me.txtproductincalculation.ReadOnly = true
        Me.txtproductincalculation.Size = New System.Drawing.Size(232, 22)
        Me.txtproductincalculation.TabIndex = 58
        '
        'Label9
        '
        Me.Label9.AutoSize = true
        Me.Label9.Location = New System.Drawing.Point(552, 120)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(155, 17)
        Me.Label9.TabIndex = 57
        Me.Label9.Text = "Product in berekening :"
        '
        'btSelectDates
        '
        Me.btSelectDates.Image = My.Resources.Resources.kalender_32
        Me.btSelectDates.Location = New System.Drawing.Point(1076, 66)
        Me.btSelectDates.Margin = New System.Windows.Forms.Padding(4)
        Me.btSelectDates.Name = "btSelectDates"
        Me.btSelectDates.Size = New System.Drawing.Size(84, 46)
        Me.btSelectDates.TabIndex = 25
        Me.btSelectDates.UseVisualStyleBackColor = true
        '
        'chkBT1NotOK
        '
        Me.chkBT1NotOK.AutoSize = true
        Me.chkBT1NotOK.Location = New System.Drawing.Point(933, 393)
        Me.chkBT1NotOK.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBT1NotOK.Name = "chkBT1NotOK"
        Me.chkBT1NotOK.Size = New System.Drawing.Size(205, 21)
        Me.chkBT1NotOK.TabIndex = 61
        Me.chkBT1NotOK.Text = "Betaaltermijn 1 niet voldaan"
        Me.C1SuperTooltip1.SetToolTip(Me.chkBT1NotOK, resources.GetString("chkBT1NotOK.ToolTip"))
        Me.chkBT1NotOK.UseVisualStyleBackColor = true
        '
        'chkBT2NotOK
        '
        Me.chkBT2NotOK.AutoSize = true
        Me.chkBT2NotOK.Location = New System.Drawing.Point(933, 422)
        Me.chkBT2NotOK.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBT2NotOK.Name = "chkBT2NotOK"
        Me.chkBT2NotOK.Size = New System.Drawing.Size(205, 21)
        Me.chkBT2NotOK.TabIndex = 62
        Me.chkBT2NotOK.Text = "Betaaltermijn 2 niet voldaan"
        Me.C1SuperTooltip1.SetToolTip(Me.chkBT2NotOK, resources.GetString("chkBT2NotOK.ToolTip"))
        Me.chkBT2NotOK.UseVisualStyleBackColor = true
        '
        'Button1
        '
        Me.Button1.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.8!, System.Drawing.FontStyle.Strikeout, System.Drawing.GraphicsUnit.Point, CType(0,Byte))
        Me.Button1.Location = New System.Drawing.Point(370, 147)
        Me.Button1.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(84, 25)
        Me.Button1.TabIndex = 63
        Me.Button1.Text = "Afgewerkt"
        Me.Button1.UseVisualStyleBackColor = true
        '
        'frmSelectReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8!, 16!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1319, 613)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.chkBT2NotOK)
        Me.Controls.Add(Me.chkBT1NotOK)
        Me.Controls.Add(Me.btSelectProduct)
        Me.Controls.Add(Me.txtproductincalculation)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.rbcreate)
        Me.Controls.Add(Me.rbBT2)
        Me.Controls.Add(Me.rbBT1)
        Me.Controls.Add(Me.lstcustomer)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.chkCalculation)
        Me.Controls.Add(Me.chkGuarantee)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.lstSections)
        Me.Controls.Add(Me.rbIn)
        Me.Controls.Add(Me.rbBetween)
        Me.Controls.Add(Me.rbCheck)
        Me.Controls.Add(Me.chkDeleted)
        Me.Controls.Add(Me.chkGroup)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.lstTO)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lstCriteria)
        Me.Controls.Add(Me.lstTariff)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lstStatus)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lstType)
        Me.Controls.Add(Me.btSelectDates)
        Me.Controls.Add(Me.dtTill)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dtFrom)
        Me.Controls.Add(Me.rbEnddate)
        Me.Controls.Add(Me.rbBegin)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"),System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmSelectReservation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reservering selectie"
        Me.ToolStrip1.ResumeLayout(false)
        Me.ToolStrip1.PerformLayout
        Me.GroupBox1.ResumeLayout(false)
        Me.GroupBox1.PerformLayout
        Me.ResumeLayout(false)
        Me.PerformLayout

End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents rbEnddate As System.Windows.Forms.RadioButton
    Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dtTill As System.Windows.Forms.DateTimePicker
    Friend WithEvents btSelectDates As System.Windows.Forms.Button
    Friend WithEvents lstType As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstStatus As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstTariff As System.Windows.Forms.CheckedListBox
    Friend WithEvents lstCriteria As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lstTO As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkGroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkDeleted As System.Windows.Forms.CheckBox
    Friend WithEvents rbCheck As System.Windows.Forms.RadioButton
    Friend WithEvents rbBegin As System.Windows.Forms.RadioButton
    Friend WithEvents rbBetween As System.Windows.Forms.RadioButton
    Friend WithEvents rbIn As System.Windows.Forms.RadioButton
    Friend WithEvents lstSections As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents chkGuarantee As System.Windows.Forms.CheckBox
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents chkCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbInvoiceNo As System.Windows.Forms.RadioButton
    Friend WithEvents rbInvoiceYes As System.Windows.Forms.RadioButton
    Friend WithEvents rbInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents lstcustomer As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbBT1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbBT2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbcreate As System.Windows.Forms.RadioButton
    Friend WithEvents btSelectProduct As System.Windows.Forms.Button
    Friend WithEvents txtproductincalculation As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents chkBT1NotOK As System.Windows.Forms.CheckBox
    Friend WithEvents chkBT2NotOK As System.Windows.Forms.CheckBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
End Class
