<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRenewreservations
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRenewreservations))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbYear = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbType = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.pnpanel = New System.Windows.Forms.Panel()
        Me.gbextraproducts = New System.Windows.Forms.GroupBox()
        Me.chkExtraProduct = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtIndex = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btSelectProduct = New System.Windows.Forms.Button()
        Me.txtProduct = New System.Windows.Forms.TextBox()
        Me.chkGas = New System.Windows.Forms.CheckBox()
        Me.chkWater = New System.Windows.Forms.CheckBox()
        Me.chkelectricityNight = New System.Windows.Forms.CheckBox()
        Me.chkelectricity = New System.Windows.Forms.CheckBox()
        Me.chkenergy = New System.Windows.Forms.CheckBox()
        Me.chkpayments = New System.Windows.Forms.CheckBox()
        Me.chkMoveOldCalculation = New System.Windows.Forms.CheckBox()
        Me.btSetEnd = New System.Windows.Forms.Button()
        Me.btSetBegin = New System.Windows.Forms.Button()
        Me.chkPrintInvoice = New System.Windows.Forms.CheckBox()
        Me.chkInvoice = New System.Windows.Forms.CheckBox()
        Me.chkdocument = New System.Windows.Forms.CheckBox()
        Me.chkCalculation = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.pnpanel.SuspendLayout()
        Me.gbextraproducts.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Size = New System.Drawing.Size(804, 523)
        Me.vs.TabIndex = 29
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator1, Me.ToolStripLabel1, Me.cbYear, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cbType, Me.ToolStripSeparator3, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1063, 39)
        Me.ToolStrip1.TabIndex = 30
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.print_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Afdrukken"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.preview_32
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.Text = "Afdruk voorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripLabel1.Text = "Jaar : "
        '
        'cbYear
        '
        Me.cbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbYear.Name = "cbYear"
        Me.cbYear.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(41, 36)
        Me.ToolStripLabel2.Text = "Type : "
        '
        'cbType
        '
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        'pnpanel
        '
        Me.pnpanel.Controls.Add(Me.gbextraproducts)
        Me.pnpanel.Controls.Add(Me.chkGas)
        Me.pnpanel.Controls.Add(Me.chkWater)
        Me.pnpanel.Controls.Add(Me.chkelectricityNight)
        Me.pnpanel.Controls.Add(Me.chkelectricity)
        Me.pnpanel.Controls.Add(Me.chkenergy)
        Me.pnpanel.Controls.Add(Me.chkpayments)
        Me.pnpanel.Controls.Add(Me.chkMoveOldCalculation)
        Me.pnpanel.Controls.Add(Me.btSetEnd)
        Me.pnpanel.Controls.Add(Me.btSetBegin)
        Me.pnpanel.Controls.Add(Me.chkPrintInvoice)
        Me.pnpanel.Controls.Add(Me.chkInvoice)
        Me.pnpanel.Controls.Add(Me.chkdocument)
        Me.pnpanel.Controls.Add(Me.chkCalculation)
        Me.pnpanel.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnpanel.Location = New System.Drawing.Point(804, 39)
        Me.pnpanel.Name = "pnpanel"
        Me.pnpanel.Size = New System.Drawing.Size(259, 523)
        Me.pnpanel.TabIndex = 31
        '
        'gbextraproducts
        '
        Me.gbextraproducts.Controls.Add(Me.chkExtraProduct)
        Me.gbextraproducts.Controls.Add(Me.Label2)
        Me.gbextraproducts.Controls.Add(Me.txtIndex)
        Me.gbextraproducts.Controls.Add(Me.Label1)
        Me.gbextraproducts.Controls.Add(Me.btSelectProduct)
        Me.gbextraproducts.Controls.Add(Me.txtProduct)
        Me.gbextraproducts.Location = New System.Drawing.Point(12, 382)
        Me.gbextraproducts.Name = "gbextraproducts"
        Me.gbextraproducts.Size = New System.Drawing.Size(233, 135)
        Me.gbextraproducts.TabIndex = 13
        Me.gbextraproducts.TabStop = False
        Me.gbextraproducts.Text = "Individuele extra producten vorig jaar"
        '
        'chkExtraProduct
        '
        Me.chkExtraProduct.AutoSize = True
        Me.chkExtraProduct.Location = New System.Drawing.Point(8, 19)
        Me.chkExtraProduct.Name = "chkExtraProduct"
        Me.chkExtraProduct.Size = New System.Drawing.Size(154, 17)
        Me.chkExtraProduct.TabIndex = 5
        Me.chkExtraProduct.Text = "Extra producten verwerken"
        Me.chkExtraProduct.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(94, 81)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "%"
        '
        'txtIndex
        '
        Me.txtIndex.AcceptsReturn = True
        Me.txtIndex.Location = New System.Drawing.Point(42, 78)
        Me.txtIndex.Name = "txtIndex"
        Me.txtIndex.Size = New System.Drawing.Size(48, 20)
        Me.txtIndex.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtIndex, "Bedrag van vorig jaar verhoogd met de index")
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(4, 81)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "index"
        '
        'btSelectProduct
        '
        Me.btSelectProduct.Image = My.Resources.Resources.products_32
        Me.btSelectProduct.Location = New System.Drawing.Point(191, 30)
        Me.btSelectProduct.Name = "btSelectProduct"
        Me.btSelectProduct.Size = New System.Drawing.Size(40, 40)
        Me.btSelectProduct.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.btSelectProduct, "Selecteer product")
        Me.btSelectProduct.UseVisualStyleBackColor = True
        '
        'txtProduct
        '
        Me.txtProduct.Location = New System.Drawing.Point(6, 45)
        Me.txtProduct.Name = "txtProduct"
        Me.txtProduct.Size = New System.Drawing.Size(183, 20)
        Me.txtProduct.TabIndex = 0
        '
        'chkGas
        '
        Me.chkGas.AutoSize = True
        Me.chkGas.Location = New System.Drawing.Point(34, 263)
        Me.chkGas.Name = "chkGas"
        Me.chkGas.Size = New System.Drawing.Size(45, 17)
        Me.chkGas.TabIndex = 12
        Me.chkGas.Text = "Gas"
        Me.ToolTip1.SetToolTip(Me.chkGas, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkGas.UseVisualStyleBackColor = True
        '
        'chkWater
        '
        Me.chkWater.AutoSize = True
        Me.chkWater.Location = New System.Drawing.Point(34, 240)
        Me.chkWater.Name = "chkWater"
        Me.chkWater.Size = New System.Drawing.Size(55, 17)
        Me.chkWater.TabIndex = 11
        Me.chkWater.Text = "Water"
        Me.ToolTip1.SetToolTip(Me.chkWater, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkWater.UseVisualStyleBackColor = True
        '
        'chkelectricityNight
        '
        Me.chkelectricityNight.AutoSize = True
        Me.chkelectricityNight.Location = New System.Drawing.Point(34, 217)
        Me.chkelectricityNight.Name = "chkelectricityNight"
        Me.chkelectricityNight.Size = New System.Drawing.Size(115, 17)
        Me.chkelectricityNight.TabIndex = 10
        Me.chkelectricityNight.Text = "Electriciteit (Nacht)"
        Me.ToolTip1.SetToolTip(Me.chkelectricityNight, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkelectricityNight.UseVisualStyleBackColor = True
        '
        'chkelectricity
        '
        Me.chkelectricity.AutoSize = True
        Me.chkelectricity.Location = New System.Drawing.Point(34, 194)
        Me.chkelectricity.Name = "chkelectricity"
        Me.chkelectricity.Size = New System.Drawing.Size(77, 17)
        Me.chkelectricity.TabIndex = 9
        Me.chkelectricity.Text = "Electriciteit"
        Me.ToolTip1.SetToolTip(Me.chkelectricity, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkelectricity.UseVisualStyleBackColor = True
        '
        'chkenergy
        '
        Me.chkenergy.AutoSize = True
        Me.chkenergy.Location = New System.Drawing.Point(12, 171)
        Me.chkenergy.Name = "chkenergy"
        Me.chkenergy.Size = New System.Drawing.Size(203, 17)
        Me.chkenergy.TabIndex = 8
        Me.chkenergy.Text = "Bewaarde energiestanden verwerken"
        Me.ToolTip1.SetToolTip(Me.chkenergy, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkenergy.UseVisualStyleBackColor = True
        '
        'chkpayments
        '
        Me.chkpayments.AutoSize = True
        Me.chkpayments.Location = New System.Drawing.Point(12, 290)
        Me.chkpayments.Name = "chkpayments"
        Me.chkpayments.Size = New System.Drawing.Size(160, 17)
        Me.chkpayments.TabIndex = 7
        Me.chkpayments.Text = "Open betalingen overnemen"
        Me.ToolTip1.SetToolTip(Me.chkpayments, "Open betalingen zijn betalingen die gekoppeld zijn aan een reservering," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "maar die nog niet gekopp" & _
        "eld zijn aan een factuur." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vb: voorafbetalingen voor het volgende jaar kunnen overgenomen worden.")
        Me.chkpayments.UseVisualStyleBackColor = True
        '
        'chkMoveOldCalculation
        '
        Me.chkMoveOldCalculation.AutoSize = True
        Me.chkMoveOldCalculation.Checked = True
        Me.chkMoveOldCalculation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkMoveOldCalculation.Location = New System.Drawing.Point(12, 145)
        Me.chkMoveOldCalculation.Name = "chkMoveOldCalculation"
        Me.chkMoveOldCalculation.Size = New System.Drawing.Size(202, 17)
        Me.chkMoveOldCalculation.TabIndex = 6
        Me.chkMoveOldCalculation.Text = "Openstaande berekening overnemen"
        Me.ToolTip1.SetToolTip(Me.chkMoveOldCalculation, "Indien er nog openstaande berekeningen zijn op de reservering" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "worden deze verplaatst naar de nieuwe reserverng." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze worden aan de nieuwe ber" & _
        "ekening toegevoegd.")
        Me.chkMoveOldCalculation.UseVisualStyleBackColor = True
        '
        'btSetEnd
        '
        Me.btSetEnd.Location = New System.Drawing.Point(12, 56)
        Me.btSetEnd.Name = "btSetEnd"
        Me.btSetEnd.Size = New System.Drawing.Size(234, 37)
        Me.btSetEnd.TabIndex = 5
        Me.btSetEnd.Text = "Stel de nieuwe eindatum in"
        Me.btSetEnd.UseVisualStyleBackColor = True
        '
        'btSetBegin
        '
        Me.btSetBegin.Location = New System.Drawing.Point(11, 11)
        Me.btSetBegin.Name = "btSetBegin"
        Me.btSetBegin.Size = New System.Drawing.Size(236, 36)
        Me.btSetBegin.TabIndex = 4
        Me.btSetBegin.Text = "Stel de nieuwe begindatum in"
        Me.btSetBegin.UseVisualStyleBackColor = True
        '
        'chkPrintInvoice
        '
        Me.chkPrintInvoice.AutoSize = True
        Me.chkPrintInvoice.Location = New System.Drawing.Point(12, 358)
        Me.chkPrintInvoice.Name = "chkPrintInvoice"
        Me.chkPrintInvoice.Size = New System.Drawing.Size(113, 17)
        Me.chkPrintInvoice.TabIndex = 3
        Me.chkPrintInvoice.Text = "Factuur afdrukken"
        Me.ToolTip1.SetToolTip(Me.chkPrintInvoice, "Als er een factuur opgemaakt is wordt deze afgedrukt op basis van de ingestelde t" & _
        "emplate." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Zie instellingen/template)")
        Me.chkPrintInvoice.UseVisualStyleBackColor = True
        '
        'chkInvoice
        '
        Me.chkInvoice.AutoSize = True
        Me.chkInvoice.Location = New System.Drawing.Point(12, 335)
        Me.chkInvoice.Name = "chkInvoice"
        Me.chkInvoice.Size = New System.Drawing.Size(97, 17)
        Me.chkInvoice.TabIndex = 2
        Me.chkInvoice.Text = "Factuur maken"
        Me.ToolTip1.SetToolTip(Me.chkInvoice, "De gemaakte berekening wordt onmiddellijk omgezet naar een factuur." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indien er geen berekening gemaakt wordt, k" & _
        "an er ook geen factuur opgemaakt worden.")
        Me.chkInvoice.UseVisualStyleBackColor = True
        '
        'chkdocument
        '
        Me.chkdocument.AutoSize = True
        Me.chkdocument.Location = New System.Drawing.Point(12, 312)
        Me.chkdocument.Name = "chkdocument"
        Me.chkdocument.Size = New System.Drawing.Size(126, 17)
        Me.chkdocument.TabIndex = 1
        Me.chkdocument.Text = "Document afdrukken"
        Me.ToolTip1.SetToolTip(Me.chkdocument, "In de algemene instellingen (vakje documten) dienen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "de offerte documenten ingevuld te zijn (per " & _
        "taal)." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indien hier geen document ingevuld is kan het systeem" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "geen document maken.")
        Me.chkdocument.UseVisualStyleBackColor = True
        '
        'chkCalculation
        '
        Me.chkCalculation.AutoSize = True
        Me.chkCalculation.Checked = True
        Me.chkCalculation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkCalculation.Location = New System.Drawing.Point(12, 122)
        Me.chkCalculation.Name = "chkCalculation"
        Me.chkCalculation.Size = New System.Drawing.Size(115, 17)
        Me.chkCalculation.TabIndex = 0
        Me.chkCalculation.Text = "Berekening maken"
        Me.ToolTip1.SetToolTip(Me.chkCalculation, resources.GetString("chkCalculation.ToolTip"))
        Me.chkCalculation.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vs)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(804, 523)
        Me.Panel1.TabIndex = 32
        '
        'frmRenewreservations
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1063, 562)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnpanel)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmRenewreservations"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Reserveringen  vernieuwen"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.pnpanel.ResumeLayout(False)
        Me.pnpanel.PerformLayout()
        Me.gbextraproducts.ResumeLayout(False)
        Me.gbextraproducts.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbYear As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents pnpanel As System.Windows.Forms.Panel
    Friend WithEvents chkPrintInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents chkdocument As System.Windows.Forms.CheckBox
    Friend WithEvents chkCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents btSetEnd As System.Windows.Forms.Button
    Friend WithEvents btSetBegin As System.Windows.Forms.Button
    Friend WithEvents chkMoveOldCalculation As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents chkpayments As System.Windows.Forms.CheckBox
    Friend WithEvents chkGas As System.Windows.Forms.CheckBox
    Friend WithEvents chkWater As System.Windows.Forms.CheckBox
    Friend WithEvents chkelectricityNight As System.Windows.Forms.CheckBox
    Friend WithEvents chkelectricity As System.Windows.Forms.CheckBox
    Friend WithEvents chkenergy As System.Windows.Forms.CheckBox
    Friend WithEvents gbextraproducts As System.Windows.Forms.GroupBox
    Friend WithEvents btSelectProduct As System.Windows.Forms.Button
    Friend WithEvents txtProduct As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtIndex As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents chkExtraProduct As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
