Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Invoice.Controls.Add(chkExportInvoiceUFT8)
        Invoice.Controls.Add(chkAutoPrintInvoicedocument)
        Invoice.Controls.Add(txtcontractant2)
        Invoice.Controls.Add(txtcontractant1)
        Invoice.Controls.Add(Label100)
        Invoice.Controls.Add(txtCreditDescription)
        Invoice.Controls.Add(txtInvoiceDescription)
        Invoice.Controls.Add(Label88)
        Invoice.Controls.Add(Label87)
        Invoice.Controls.Add(chkCalculationPerNight)
        Invoice.Controls.Add(chkReportInvoiceSmall)
        Invoice.Controls.Add(Label61)
        Invoice.Controls.Add(txtpayday)
        Invoice.Controls.Add(chkKTP)
        Invoice.Controls.Add(rtfConditions)
        Invoice.Controls.Add(chkWarrantyOnInvoice)
        Invoice.Controls.Add(txtInvoiceEnergy)
        Invoice.Controls.Add(Label53)
        Invoice.Controls.Add(txtInvoiceAdvance)
        Invoice.Controls.Add(Label52)
        Invoice.Controls.Add(nupInvoiceYear)
        Invoice.Controls.Add(chkInvoiceForce)
        Invoice.Controls.Add(chkInvoiceFixedOnPrint)
        Invoice.Controls.Add(btSelectconditions)
        Invoice.Controls.Add(Button17)
        Invoice.Controls.Add(Button16)
        Invoice.Image = My.Resources.Resources.invoice_32
        Invoice.Location = New System.Drawing.Point(1, 41)
        Invoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Invoice.Name = "Invoice"
        Invoice.Size = New System.Drawing.Size(1405, 971)
        Invoice.TabIndex = 6
        Invoice.Text = "Facturen"
        '
        'Label54
        '
        Label54.AutoSize = True
        Label54.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label54.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label54.Location = New System.Drawing.Point(389, 488)
        Label54.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label54.Name = "Label54"
        Label54.Size = New System.Drawing.Size(412, 20)
        Label54.TabIndex = 79
        Label54.Text = "Factuur groepen  ==> gemaakte groepen zijn definitief"
        '
        'vsInvoiceGroup
        '
        vsInvoiceGroup.AllowAddNew = True
        vsInvoiceGroup.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        vsInvoiceGroup.ColumnInfo = resources.GetString("vsInvoiceGroup.ColumnInfo")
        vsInvoiceGroup.ExtendLastCol = True
        vsInvoiceGroup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        vsInvoiceGroup.Location = New System.Drawing.Point(392, 508)
        vsInvoiceGroup.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        vsInvoiceGroup.Name = "vsInvoiceGroup"
        vsInvoiceGroup.Rows.DefaultSize = 17
        vsInvoiceGroup.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        vsInvoiceGroup.ShowCursor = True
        vsInvoiceGroup.Size = New System.Drawing.Size(869, 120)
        vsInvoiceGroup.StyleInfo = resources.GetString("vsInvoiceGroup.StyleInfo")
        vsInvoiceGroup.TabIndex = 78
        vsInvoiceGroup.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'chkStrucMedInvoice
        '
        chkStrucMedInvoice.AutoSize = True
        chkStrucMedInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkStrucMedInvoice.Location = New System.Drawing.Point(11, 729)
        chkStrucMedInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkStrucMedInvoice.Name = "chkStrucMedInvoice"
        chkStrucMedInvoice.Size = New System.Drawing.Size(318, 44)
        chkStrucMedInvoice.TabIndex = 77
        chkStrucMedInvoice.Text = "Gestructureerde mededeling op factuur " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "op basis van klantnummer"
        chkStrucMedInvoice.UseVisualStyleBackColor = False
        '
        'Label71
        '
        Label71.AutoSize = True
        Label71.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label71.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label71.ForeColor = System.Drawing.Color.Lime
        Label71.Location = New System.Drawing.Point(389, 452)
        Label71.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label71.Name = "Label71"
        Label71.Size = New System.Drawing.Size(287, 20)
        Label71.TabIndex = 76
        Label71.Text = "(omschrijving;host;database;uid;pwd)"
        '
        'txtExportInvoice
        '
        txtExportInvoice.Location = New System.Drawing.Point(684, 432)
        txtExportInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtExportInvoice.Multiline = True
        txtExportInvoice.Name = "txtExportInvoice"
        txtExportInvoice.Size = New System.Drawing.Size(436, 39)
        txtExportInvoice.TabIndex = 75
        ToolTip1.SetToolTip(txtExportInvoice, resources.GetString("txtExportInvoice.ToolTip"))
        '
        'Label70
        '
        Label70.AutoSize = True
        Label70.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label70.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Label70.Location = New System.Drawing.Point(388, 432)
        Label70.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label70.Name = "Label70"
        Label70.Size = New System.Drawing.Size(239, 20)
        Label70.TabIndex = 74
        Label70.Text = "Factuur naar externe facturatie"
        '
        'chkOldInvoicePrinter
        '
        chkOldInvoicePrinter.AutoSize = True
        chkOldInvoicePrinter.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkOldInvoicePrinter.Location = New System.Drawing.Point(472, 6)
        chkOldInvoicePrinter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkOldInvoicePrinter.Name = "chkOldInvoicePrinter"
        chkOldInvoicePrinter.Size = New System.Drawing.Size(181, 24)
        chkOldInvoicePrinter.TabIndex = 73
        chkOldInvoicePrinter.Text = "Oude factuur  printer"
        ToolTip1.SetToolTip(chkOldInvoicePrinter, "Sommige printers van het oude type kennen het commando ""kopies"" niet." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Presys verstuurd en extra informatie naa" & _
        "r deze printers, teneinde toch het gewenste" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aantal kopies te krijgen.")
        chkOldInvoicePrinter.UseVisualStyleBackColor = False
        chkOldInvoicePrinter.Visible = False
        '
        'chkExportInvoiceUFT8
        '
        chkExportInvoiceUFT8.AutoSize = True
        chkExportInvoiceUFT8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkExportInvoiceUFT8.Location = New System.Drawing.Point(14, 488)
        chkExportInvoiceUFT8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkExportInvoiceUFT8.Name = "chkExportInvoiceUFT8"
        chkExportInvoiceUFT8.Size = New System.Drawing.Size(297, 24)
        chkExportInvoiceUFT8.TabIndex = 72
        chkExportInvoiceUFT8.Text = "Export van facturen in UFT-8 formaat"
        ToolTip1.SetToolTip(chkExportInvoiceUFT8, "Normaal worden de facturen in ASCII formaat geëxporteerd.  door deze optie te acti" & _
        "veren kun je de export bestanden in UFT-8 formaat exporteren")
        chkExportInvoiceUFT8.UseVisualStyleBackColor = False
        '
        'chkAutoPrintInvoicedocument
        '
        chkAutoPrintInvoicedocument.AutoSize = True
        chkAutoPrintInvoicedocument.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkAutoPrintInvoicedocument.Location = New System.Drawing.Point(14, 452)
        chkAutoPrintInvoicedocument.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkAutoPrintInvoicedocument.Name = "chkAutoPrintInvoicedocument"
        chkAutoPrintInvoicedocument.Size = New System.Drawing.Size(320, 24)
        chkAutoPrintInvoicedocument.TabIndex = 71
        chkAutoPrintInvoicedocument.Text = "Afdrukken begeleidende brief bij factuur."
        chkAutoPrintInvoicedocument.UseVisualStyleBackColor = False
        '
        'txtcontractant2
        '
        txtcontractant2.Location = New System.Drawing.Point(11, 692)
        txtcontractant2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtcontractant2.Name = "txtcontractant2"
        txtcontractant2.Size = New System.Drawing.Size(343, 26)
        txtcontractant2.TabIndex = 70
        '
        'txtcontractant1
        '
        txtcontractant1.Location = New System.Drawing.Point(12, 666)
        txtcontractant1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtcontractant1.Name = "txtcontractant1"
        txtcontractant1.Size = New System.Drawing.Size(340, 26)
        txtcontractant1.TabIndex = 69
        '
        'Label100
        '
        Label100.AutoSize = True
        Label100.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label100.Location = New System.Drawing.Point(7, 639)
        Label100.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label100.Name = "Label100"
        Label100.Size = New System.Drawing.Size(299, 20)
        Label100.TabIndex = 68
        Label100.Text = "Mede contractant vermelding op facturen"
        '
        'txtCreditDescription
        '
        txtCreditDescription.BackColor = System.Drawing.Color.White
        txtCreditDescription.Location = New System.Drawing.Point(7, 602)
        txtCreditDescription.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtCreditDescription.Name = "txtCreditDescription"
        txtCreditDescription.Size = New System.Drawing.Size(343, 26)
        txtCreditDescription.TabIndex = 67
        '
        'txtInvoiceDescription
        '
        txtInvoiceDescription.BackColor = System.Drawing.Color.White
        txtInvoiceDescription.Location = New System.Drawing.Point(7, 542)
        txtInvoiceDescription.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtInvoiceDescription.Name = "txtInvoiceDescription"
        txtInvoiceDescription.Size = New System.Drawing.Size(343, 26)
        txtInvoiceDescription.TabIndex = 66
        '
        'Label88
        '
        Label88.AutoSize = True
        Label88.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label88.Location = New System.Drawing.Point(3, 578)
        Label88.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label88.Name = "Label88"
        Label88.Size = New System.Drawing.Size(165, 20)
        Label88.TabIndex = 65
        Label88.Text = "Creditnota omchrijving"
        '
        'Label87
        '
        Label87.AutoSize = True
        Label87.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label87.Location = New System.Drawing.Point(3, 519)
        Label87.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label87.Name = "Label87"
        Label87.Size = New System.Drawing.Size(154, 20)
        Label87.TabIndex = 64
        Label87.Text = "Factuur omschrijving"
        '
        'chkCalculationPerNight
        '
        chkCalculationPerNight.AutoSize = True
        chkCalculationPerNight.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkCalculationPerNight.Location = New System.Drawing.Point(14, 399)
        chkCalculationPerNight.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCalculationPerNight.Name = "chkCalculationPerNight"
        chkCalculationPerNight.Size = New System.Drawing.Size(336, 44)
        chkCalculationPerNight.TabIndex = 63
        chkCalculationPerNight.Text = "Berekening per nacht vermelden bij afdruk " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "factuur/rekening"
        chkCalculationPerNight.UseVisualStyleBackColor = False
        '
        'chkReportInvoiceSmall
        '
        chkReportInvoiceSmall.AutoSize = True
        chkReportInvoiceSmall.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkReportInvoiceSmall.Location = New System.Drawing.Point(14, 342)
        chkReportInvoiceSmall.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkReportInvoiceSmall.Name = "chkReportInvoiceSmall"
        chkReportInvoiceSmall.Size = New System.Drawing.Size(294, 44)
        chkReportInvoiceSmall.TabIndex = 62
        chkReportInvoiceSmall.Text = "Voeg werktijd samen met product bij " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "facturatie van rapporten."
        chkReportInvoiceSmall.UseVisualStyleBackColor = False
        '
        'Label61
        '
        Label61.AutoSize = True
        Label61.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label61.Location = New System.Drawing.Point(9, 302)
        Label61.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label61.Name = "Label61"
        Label61.Size = New System.Drawing.Size(98, 20)
        Label61.TabIndex = 61
        Label61.Text = "Vervaldatum"
        '
        'txtpayday
        '
        txtpayday.BackColor = System.Drawing.Color.White
        txtpayday.BorderColor = System.Drawing.SystemColors.WindowFrame
        txtpayday.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        txtpayday.DataType = GetType(Integer)
        txtpayday.ImagePadding = New System.Windows.Forms.Padding(0)
        txtpayday.Location = New System.Drawing.Point(117, 300)
        txtpayday.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtpayday.Name = "txtpayday"
        txtpayday.Size = New System.Drawing.Size(112, 24)
        txtpayday.TabIndex = 60
        txtpayday.Tag = Nothing
        txtpayday.TrimStart = True
        txtpayday.Value = 30
        txtpayday.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'chkKTP
        '
        chkKTP.AutoSize = True
        chkKTP.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkKTP.Location = New System.Drawing.Point(12, 268)
        chkKTP.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkKTP.Name = "chkKTP"
        chkKTP.Size = New System.Drawing.Size(219, 24)
        chkKTP.TabIndex = 59
        chkKTP.Text = "Krediet toeslagsbeperking"
        chkKTP.UseVisualStyleBackColor = False
        '
        'rtfConditions
        '
        rtfConditions.Location = New System.Drawing.Point(393, 71)
        rtfConditions.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        rtfConditions.Name = "rtfConditions"
        rtfConditions.ReadOnly = True
        rtfConditions.Size = New System.Drawing.Size(727, 346)
        rtfConditions.TabIndex = 57
        rtfConditions.Text = ""
        '
        'chkWarrantyOnInvoice
        '
        chkWarrantyOnInvoice.AutoSize = True
        chkWarrantyOnInvoice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkWarrantyOnInvoice.Location = New System.Drawing.Point(12, 232)
        chkWarrantyOnInvoice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkWarrantyOnInvoice.Name = "chkWarrantyOnInvoice"
        chkWarrantyOnInvoice.Size = New System.Drawing.Size(328, 24)
        chkWarrantyOnInvoice.TabIndex = 56
        chkWarrantyOnInvoice.Text = "Waarborgen verrekenen bij afdruk factuur"
        chkWarrantyOnInvoice.UseVisualStyleBackColor = False
        '
        'txtInvoiceEnergy
        '
        txtInvoiceEnergy.BackColor = System.Drawing.Color.White
        txtInvoiceEnergy.Location = New System.Drawing.Point(8, 162)
        txtInvoiceEnergy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtInvoiceEnergy.Name = "txtInvoiceEnergy"
        txtInvoiceEnergy.ReadOnly = True
        txtInvoiceEnergy.Size = New System.Drawing.Size(298, 26)
        txtInvoiceEnergy.TabIndex = 52
        '
        'Label53
        '
        Label53.AutoSize = True
        Label53.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label53.Location = New System.Drawing.Point(3, 142)
        Label53.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label53.Name = "Label53"
        Label53.Size = New System.Drawing.Size(137, 20)
        Label53.TabIndex = 50
        Label53.Text = "Energie voorschot"
        '
        'txtInvoiceAdvance
        '
        txtInvoiceAdvance.BackColor = System.Drawing.Color.White
        txtInvoiceAdvance.Location = New System.Drawing.Point(8, 98)
        txtInvoiceAdvance.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtInvoiceAdvance.Name = "txtInvoiceAdvance"
        txtInvoiceAdvance.ReadOnly = True
        txtInvoiceAdvance.Size = New System.Drawing.Size(298, 26)
        txtInvoiceAdvance.TabIndex = 49
        '
        'Label52
        '
        Label52.AutoSize = True
        Label52.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label52.Location = New System.Drawing.Point(3, 78)
        Label52.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label52.Name = "Label52"
        Label52.Size = New System.Drawing.Size(140, 20)
        Label52.TabIndex = 47
        Label52.Text = "Voorschot product"
        '
        'nupInvoiceYear
        '
        nupInvoiceYear.Location = New System.Drawing.Point(214, 42)
        nupInvoiceYear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        nupInvoiceYear.Maximum = New Decimal(New Integer() {2099, 0, 0, 0})
        nupInvoiceYear.Minimum = New Decimal(New Integer() {2008, 0, 0, 0})
        nupInvoiceYear.Name = "nupInvoiceYear"
        nupInvoiceYear.Size = New System.Drawing.Size(90, 26)
        nupInvoiceYear.TabIndex = 46
        nupInvoiceYear.Value = New Decimal(New Integer() {2008, 0, 0, 0})
        '
        'chkInvoiceForce
        '
        chkInvoiceForce.AutoSize = True
        chkInvoiceForce.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkInvoiceForce.Location = New System.Drawing.Point(4, 42)
        chkInvoiceForce.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkInvoiceForce.Name = "chkInvoiceForce"
        chkInvoiceForce.Size = New System.Drawing.Size(197, 24)
        chkInvoiceForce.TabIndex = 45
        chkInvoiceForce.Text = "Boekjaar forceren naar"
        chkInvoiceForce.UseVisualStyleBackColor = False
        '
        'chkInvoiceFixedOnPrint
        '
        chkInvoiceFixedOnPrint.AutoSize = True
        chkInvoiceFixedOnPrint.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkInvoiceFixedOnPrint.Location = New System.Drawing.Point(4, 6)
        chkInvoiceFixedOnPrint.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkInvoiceFixedOnPrint.Name = "chkInvoiceFixedOnPrint"
        chkInvoiceFixedOnPrint.Size = New System.Drawing.Size(254, 24)
        chkInvoiceFixedOnPrint.TabIndex = 44
        chkInvoiceFixedOnPrint.Text = "Factuur ==> defintief bij printen"
        chkInvoiceFixedOnPrint.UseVisualStyleBackColor = False
        '
        'btSelectconditions
        '
        btSelectconditions.Image = My.Resources.Resources.opensimple_32
        btSelectconditions.Location = New System.Drawing.Point(393, 6)
        btSelectconditions.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        btSelectconditions.Name = "btSelectconditions"
        btSelectconditions.Size = New System.Drawing.Size(72, 66)
        btSelectconditions.TabIndex = 58
        ToolTip1.SetToolTip(btSelectconditions, "Selecteer algemene voorwaarden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(*.rtf bestand ==> maken met wordpad)")
        btSelectconditions.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Button17.Image = My.Resources.Resources.products_32
        Button17.Location = New System.Drawing.Point(316, 158)
        Button17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Button17.Name = "Button17"
        Button17.Size = New System.Drawing.Size(68, 65)
        Button17.TabIndex = 51
        Button17.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Button16.Image = My.Resources.Resources.products_32
        Button16.Location = New System.Drawing.Point(316, 78)
        Button16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Button16.Name = "Button16"
        Button16.Size = New System.Drawing.Size(68, 69)
        Button16.TabIndex = 48
        Button16.UseVisualStyleBackColor = True
        '
        'Customer
        '
        Customer.Controls.Add(chkPersonCountNis)
        Customer.Controls.Add(Label236)
        Customer.Controls.Add(txtinvoiceCommonCustomer)
        Customer.Controls.Add(chkCreditCard)
        Customer.Controls.Add(chkKeyExtra)
        Customer.Controls.Add(cboDefaultCountry)
        Customer.Controls.Add(Label63)
        Customer.Controls.Add(GroupBox7)
        Customer.Controls.Add(GroupBox6)
        Customer.Controls.Add(GroupBox5)
        Customer.Controls.Add(GroupBox4)
        Customer.Controls.Add(Button18)
        Customer.Image = My.Resources.Resources.customer_32
        Customer.Location = New System.Drawing.Point(1, 41)
        Customer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Customer.Name = "Customer"
        Customer.Size = New System.Drawing.Size(1405, 971)
        Customer.TabIndex = 3
        Customer.Text = "Klanten"
        '
        'chkPersonCountNis
        '
        chkPersonCountNis.AutoSize = True
        chkPersonCountNis.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkPersonCountNis.Location = New System.Drawing.Point(378, 640)
        chkPersonCountNis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkPersonCountNis.Name = "chkPersonCountNis"
        chkPersonCountNis.Size = New System.Drawing.Size(288, 24)
        chkPersonCountNis.TabIndex = 17
        chkPersonCountNis.Text = "Personen telling aan NIS gekoppeld"
        chkPersonCountNis.UseVisualStyleBackColor = False
        '
        'Label236
        '
        Label236.AutoSize = True
        Label236.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Label236.Location = New System.Drawing.Point(374, 582)
        Label236.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label236.Name = "Label236"
        Label236.Size = New System.Drawing.Size(117, 20)
        Label236.TabIndex = 16
        Label236.Text = "klant algemeen"
        '
        'txtinvoiceCommonCustomer
        '
        txtinvoiceCommonCustomer.Location = New System.Drawing.Point(378, 602)
        txtinvoiceCommonCustomer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        txtinvoiceCommonCustomer.Name = "txtinvoiceCommonCustomer"
        txtinvoiceCommonCustomer.ReadOnly = True
        txtinvoiceCommonCustomer.Size = New System.Drawing.Size(354, 26)
        txtinvoiceCommonCustomer.TabIndex = 14
        '
        'chkCreditCard
        '
        chkCreditCard.AutoSize = True
        chkCreditCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkCreditCard.Location = New System.Drawing.Point(378, 551)
        chkCreditCard.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCreditCard.Name = "chkCreditCard"
        chkCreditCard.Size = New System.Drawing.Size(246, 24)
        chkCreditCard.TabIndex = 13
        chkCreditCard.Text = "Creditcard gegevens bewaren"
        C1SuperTooltip1.SetToolTip(chkCreditCard, resources.GetString("chkCreditCard.ToolTip"))
        chkCreditCard.UseVisualStyleBackColor = False
        '
        'chkKeyExtra
        '
        chkKeyExtra.AutoSize = True
        chkKeyExtra.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        chkKeyExtra.Location = New System.Drawing.Point(378, 515)
        chkKeyExtra.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkKeyExtra.Name = "chkKeyExtra"
        chkKeyExtra.Size = New System.Drawing.Size(346, 24)
        chkKeyExtra.TabIndex = 12
        chkKeyExtra.Text = "Extra gegevens bij sleutelnummer gebruiken"
        C1SuperTooltip1.SetToolTip(chkKeyExtra, resources.GetString("chkKeyExtra.ToolTip"))
        chkKeyExtra.UseVisualStyleBackColor = False
        '
        'cboDefaultCountry
        '
        cboDefaultCountry.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        cboDefaultCountry.FormattingEnabled = True
        cboDefaultCountry.Location = New System.Drawing.Point(492, 474)
        cboDefaultCountry.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        cboDefaultCountry.Name = "cboDefaultCountry"
        cboDefaultCountry.Size = New System.Drawing.Size(109, 28)
        cboDefaultCountry.TabIndex = 11
        '
        'Label63
        '
        Label63.AutoSize = True
        Label63.Location = New System.Drawing.Point(369, 478)
        Label63.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Label63.Name = "Label63"
        Label63.Size = New System.Drawing.Size(118, 20)
        Label63.TabIndex = 10
        Label63.Text = "Standaard land"
        '
        'GroupBox7
        '
        GroupBox7.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        GroupBox7.Controls.Add(chkFirstCharCapital)
        GroupBox7.Controls.Add(chkCapitalstate)
        GroupBox7.Controls.Add(chkCapitalAdress)
        GroupBox7.Controls.Add(chkCapitalFirstname)
        GroupBox7.Controls.Add(chkCapitalName)
        GroupBox7.Controls.Add(chkCapitalIDCARD)
        GroupBox7.Controls.Add(chkCaptitalCity)
        GroupBox7.Location = New System.Drawing.Point(22, 468)
        GroupBox7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox7.Name = "GroupBox7"
        GroupBox7.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox7.Size = New System.Drawing.Size(327, 318)
        GroupBox7.TabIndex = 9
        GroupBox7.TabStop = False
        GroupBox7.Text = "Hoofdletters"
        '
        'chkFirstCharCapital
        '
        chkFirstCharCapital.AutoSize = True
        chkFirstCharCapital.Location = New System.Drawing.Point(27, 282)
        chkFirstCharCapital.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkFirstCharCapital.Name = "chkFirstCharCapital"
        chkFirstCharCapital.Size = New System.Drawing.Size(222, 24)
        chkFirstCharCapital.TabIndex = 6
        chkFirstCharCapital.Text = "1ste karakter = hoofdletter"
        chkFirstCharCapital.UseVisualStyleBackColor = True
        '
        'chkCapitalstate
        '
        chkCapitalstate.AutoSize = True
        chkCapitalstate.Location = New System.Drawing.Point(27, 171)
        chkCapitalstate.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCapitalstate.Name = "chkCapitalstate"
        chkCapitalstate.Size = New System.Drawing.Size(98, 24)
        chkCapitalstate.TabIndex = 5
        chkCapitalstate.Text = "Provincie"
        chkCapitalstate.UseVisualStyleBackColor = True
        '
        'chkCapitalAdress
        '
        chkCapitalAdress.AutoSize = True
        chkCapitalAdress.Location = New System.Drawing.Point(27, 100)
        chkCapitalAdress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCapitalAdress.Name = "chkCapitalAdress"
        chkCapitalAdress.Size = New System.Drawing.Size(85, 24)
        chkCapitalAdress.TabIndex = 4
        chkCapitalAdress.Text = "Adress"
        chkCapitalAdress.UseVisualStyleBackColor = True
        '
        'chkCapitalFirstname
        '
        chkCapitalFirstname.AutoSize = True
        chkCapitalFirstname.Location = New System.Drawing.Point(27, 65)
        chkCapitalFirstname.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCapitalFirstname.Name = "chkCapitalFirstname"
        chkCapitalFirstname.Size = New System.Drawing.Size(109, 24)
        chkCapitalFirstname.TabIndex = 3
        chkCapitalFirstname.Text = "Voornaam"
        chkCapitalFirstname.UseVisualStyleBackColor = True
        '
        'chkCapitalName
        '
        chkCapitalName.AutoSize = True
        chkCapitalName.Location = New System.Drawing.Point(27, 29)
        chkCapitalName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCapitalName.Name = "chkCapitalName"
        chkCapitalName.Size = New System.Drawing.Size(77, 24)
        chkCapitalName.TabIndex = 2
        chkCapitalName.Text = "Naam"
        chkCapitalName.UseVisualStyleBackColor = True
        '
        'chkCapitalIDCARD
        '
        chkCapitalIDCARD.AutoSize = True
        chkCapitalIDCARD.Location = New System.Drawing.Point(27, 206)
        chkCapitalIDCARD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCapitalIDCARD.Name = "chkCapitalIDCARD"
        chkCapitalIDCARD.Size = New System.Drawing.Size(93, 24)
        chkCapitalIDCARD.TabIndex = 1
        chkCapitalIDCARD.Text = "ID-kaart"
        chkCapitalIDCARD.UseVisualStyleBackColor = True
        '
        'chkCaptitalCity
        '
        chkCaptitalCity.AutoSize = True
        chkCaptitalCity.Location = New System.Drawing.Point(27, 135)
        chkCaptitalCity.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        chkCaptitalCity.Name = "chkCaptitalCity"
        chkCaptitalCity.Size = New System.Drawing.Size(120, 24)
        chkCaptitalCity.TabIndex = 0
        chkCaptitalCity.Text = "Woonplaats"
        chkCaptitalCity.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        GroupBox6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        GroupBox6.Controls.Add(ToolStrip5)
        GroupBox6.Controls.Add(vsTitles)
        GroupBox6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox6.Location = New System.Drawing.Point(726, 18)
        GroupBox6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox6.Name = "GroupBox6"
        GroupBox6.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox6.Size = New System.Drawing.Size(390, 440)
        GroupBox6.TabIndex = 8
        GroupBox6.TabStop = False
        GroupBox6.Text = "Aanspreeknamen"
        '
        'ToolStrip5
        '
        ToolStrip5.BackgroundImage = My.Resources.Resources.Toolbarstrip
        ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripButton7, ToolStripButton8})
        ToolStrip5.Location = New System.Drawing.Point(4, 24)
        ToolStrip5.Name = "ToolStrip5"
        ToolStrip5.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        ToolStrip5.Size = New System.Drawing.Size(382, 27)
        ToolStrip5.TabIndex = 2
        ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripButton7
        '
        ToolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton7.Image = My.Resources.Resources.new_32
        ToolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton7.Name = "ToolStripButton7"
        ToolStripButton7.Size = New System.Drawing.Size(24, 24)
        ToolStripButton7.Text = "Nieuw"
        ToolStripButton7.Visible = False
        '
        'ToolStripButton8
        '
        ToolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton8.Image = My.Resources.Resources.waste_32
        ToolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton8.Name = "ToolStripButton8"
        ToolStripButton8.Size = New System.Drawing.Size(24, 24)
        ToolStripButton8.Text = "Verwijderen"
        '
        'vsTitles
        '
        vsTitles.AllowAddNew = True
        vsTitles.AllowDelete = True
        vsTitles.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        vsTitles.ColumnInfo = resources.GetString("vsTitles.ColumnInfo")
        vsTitles.Dock = System.Windows.Forms.DockStyle.Bottom
        vsTitles.ExtendLastCol = True
        vsTitles.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        vsTitles.Location = New System.Drawing.Point(4, 65)
        vsTitles.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        vsTitles.Name = "vsTitles"
        vsTitles.Rows.DefaultSize = 17
        vsTitles.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        vsTitles.ShowCursor = True
        vsTitles.Size = New System.Drawing.Size(382, 370)
        vsTitles.StyleInfo = resources.GetString("vsTitles.StyleInfo")
        vsTitles.TabIndex = 1
        vsTitles.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'GroupBox5
        '
        GroupBox5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        GroupBox5.Controls.Add(ToolStrip4)
        GroupBox5.Controls.Add(vsAdvertising)
        GroupBox5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox5.Location = New System.Drawing.Point(372, 18)
        GroupBox5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox5.Name = "GroupBox5"
        GroupBox5.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox5.Size = New System.Drawing.Size(332, 440)
        GroupBox5.TabIndex = 7
        GroupBox5.TabStop = False
        GroupBox5.Text = "Advertising"
        '
        'ToolStrip4
        '
        ToolStrip4.BackgroundImage = My.Resources.Resources.Toolbarstrip
        ToolStrip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripButton5, ToolStripButton6})
        ToolStrip4.Location = New System.Drawing.Point(4, 24)
        ToolStrip4.Name = "ToolStrip4"
        ToolStrip4.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        ToolStrip4.Size = New System.Drawing.Size(324, 27)
        ToolStrip4.TabIndex = 2
        ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripButton5
        '
        ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton5.Image = My.Resources.Resources.new_32
        ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton5.Name = "ToolStripButton5"
        ToolStripButton5.Size = New System.Drawing.Size(24, 24)
        ToolStripButton5.Text = "Nieuw"
        ToolStripButton5.Visible = False
        '
        'ToolStripButton6
        '
        ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton6.Image = My.Resources.Resources.waste_32
        ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton6.Name = "ToolStripButton6"
        ToolStripButton6.Size = New System.Drawing.Size(24, 24)
        ToolStripButton6.Text = "Verwijderen"
        '
        'vsAdvertising
        '
        vsAdvertising.AllowAddNew = True
        vsAdvertising.AllowDelete = True
        vsAdvertising.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        vsAdvertising.ColumnInfo = "2,1,0,0,0,85,Columns:0{Width:17;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Name:""fldmethod"";Caption:""Advertising"";Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        vsAdvertising.Dock = System.Windows.Forms.DockStyle.Bottom
        vsAdvertising.ExtendLastCol = True
        vsAdvertising.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        vsAdvertising.Location = New System.Drawing.Point(4, 65)
        vsAdvertising.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        vsAdvertising.Name = "vsAdvertising"
        vsAdvertising.Rows.DefaultSize = 17
        vsAdvertising.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        vsAdvertising.ShowCursor = True
        vsAdvertising.Size = New System.Drawing.Size(324, 370)
        vsAdvertising.StyleInfo = resources.GetString("vsAdvertising.StyleInfo")
        vsAdvertising.TabIndex = 1
        vsAdvertising.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'GroupBox4
        '
        GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        GroupBox4.Controls.Add(ToolStrip3)
        GroupBox4.Controls.Add(vsCusCrit)
        GroupBox4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        GroupBox4.Location = New System.Drawing.Point(18, 18)
        GroupBox4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox4.Name = "GroupBox4"
        GroupBox4.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        GroupBox4.Size = New System.Drawing.Size(332, 440)
        GroupBox4.TabIndex = 6
        GroupBox4.TabStop = False
        GroupBox4.Text = "Klant criteria"
        '
        'ToolStrip3
        '
        ToolStrip3.BackgroundImage = My.Resources.Resources.Toolbarstrip
        ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {ToolStripButton3, ToolStripButton4})
        ToolStrip3.Location = New System.Drawing.Point(4, 24)
        ToolStrip3.Name = "ToolStrip3"
        ToolStrip3.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        ToolStrip3.Size = New System.Drawing.Size(324, 27)
        ToolStrip3.TabIndex = 2
        ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton3
        '
        ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton3.Image = My.Resources.Resources.new_32
        ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton3.Name = "ToolStripButton3"
        ToolStripButton3.Size = New System.Drawing.Size(24, 24)
        ToolStripButton3.Text = "Nieuw"
        ToolStripButton3.Visible = False
        '
        'ToolStripButton4
        '
        ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        ToolStripButton4.Image = My.Resources.Resources.waste_32
        ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        ToolStripButton4.Name = "ToolStripButton4"
        ToolStripButton4.Size = New System.Drawing.Size(24, 24)
        ToolStripButton4.Text = "Verwijderen"
        '
        'vsCusCrit
        '
        vsCusCrit.AllowAddNew = True
        vsCusCrit.AllowDelete = True
        vsCusCrit.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        vsCusCrit.ColumnInfo = "2,1,0,0,0,85,Columns:0{Width:17;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Name:""fldmethod"";Caption:""Criteria"";Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        vsCusCrit.Dock = System.Windows.Forms.DockStyle.Bottom
        vsCusCrit.ExtendLastCol = True
        vsCusCrit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        vsCusCrit.Location = New System.Drawing.Point(4, 65)
        vsCusCrit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        vsCusCrit.Name = "vsCusCrit"
        vsCusCrit.Rows.DefaultSize = 17
        vsCusCrit.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        vsCusCrit.ShowCursor = True
        vsCusCrit.Size = New System.Drawing.Size(324, 370)
        vsCusCrit.StyleInfo = resources.GetString("vsCusCrit.StyleInfo")
        vsCusCrit.TabIndex = 1
        vsCusCrit.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Button18
        '
        Button18.Image = My.Resources.Resources.customer_32
        Button18.Location = New System.Drawing.Point(742, 589)
        Button18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Button18.Name = "Button18"
        Button18.Size = New System.Drawing.Size(62, 55)
        Button18.TabIndex = 15
        Button18.UseVisualStyleBackColor = True
        '
        'Planning
        '
        Planning.Controls.Add(chkDetectLateDeparture)
        Planning.Controls.Add(chksizespecial)
        Planning.Controls.Add(chkQtyPersonsOnPlanning)
        Planning.Controls.Add(chkWhiteSquareOnObjectOnLayoutForClipboard)
        Planning.Controls.Add(pnlayoutobjectscale)
        Planning.Controls.Add(Label250)
        Planning.Controls.Add(chkAutoRefreshPlanning)
        Planning.Controls.Add(cbLayoutArrivalSwitch)
        Planning.Controls.Add(Label221)
        Planning.Controls.Add(Label115)
        Planning.Controls.Add(Label114)
        Planning.Controls.Add(upDefaultObjectSize)
        Planning.Controls.Add(chkPlanningPerYear)
        Planning.Controls.Add(chkPrintLayoutPortrait)
        Planning.Controls.Add(chkOBJtxt5)
        Planning.Controls.Add(chkOBJtxt4)
        Planning.Controls.Add(chkOBJtxt3)
        Planning.Controls.Add(chkOBJtxt2)
        Planning.Controls.Add(chkOBJtxt1)
        Planning.Controls.Add(GroupBox15)
        Planning.Controls.Add(nupAfter)
        Planning.Controls.Add(nupBefore)
        Planning.Controls.Add(Label30)
    End Sub

End Class
