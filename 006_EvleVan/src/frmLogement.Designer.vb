<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLogement))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.sheet = New System.Windows.Forms.Panel()
        Me.bckground = New System.Windows.Forms.PictureBox()
        Me.lstItems = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.cbPrinters = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbQTYPrints = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.chkPrintBackground = New System.Windows.Forms.CheckBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.nmPrint2Y = New System.Windows.Forms.NumericUpDown()
        Me.nmPrint2X = New System.Windows.Forms.NumericUpDown()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.nmPageCorY = New System.Windows.Forms.NumericUpDown()
        Me.nmPageCorX = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.rbLandscape = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.rbPortrait = New System.Windows.Forms.RadioButton()
        Me.nmPageY = New System.Windows.Forms.NumericUpDown()
        Me.nmPageX = New System.Windows.Forms.NumericUpDown()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnBtNew = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBtPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtAdd = New System.Windows.Forms.ToolStripButton()
        Me.mnBTBackground = New System.Windows.Forms.ToolStripButton()
        Me.mnbtWaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtResetAutonumber = New System.Windows.Forms.ToolStripButton()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Panel2.SuspendLayout()
        CType(Me.bckground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        CType(Me.nmPrint2Y, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPrint2X, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageCorY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageCorX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageX, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.sheet)
        Me.Panel2.Controls.Add(Me.bckground)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(295, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(589, 573)
        Me.Panel2.TabIndex = 19
        '
        'sheet
        '
        Me.sheet.BackColor = System.Drawing.Color.White
        Me.sheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sheet.Location = New System.Drawing.Point(15, 15)
        Me.sheet.Name = "sheet"
        Me.sheet.Size = New System.Drawing.Size(346, 215)
        Me.sheet.TabIndex = 3
        '
        'bckground
        '
        Me.bckground.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.bckground.BackgroundImage = My.Resources.Resources.Regels
        Me.bckground.Dock = System.Windows.Forms.DockStyle.Fill
        Me.bckground.Location = New System.Drawing.Point(0, 0)
        Me.bckground.Name = "bckground"
        Me.bckground.Size = New System.Drawing.Size(589, 573)
        Me.bckground.TabIndex = 2
        Me.bckground.TabStop = False
        '
        'lstItems
        '
        Me.lstItems.CheckOnClick = True
        Me.lstItems.FormattingEnabled = True
        Me.lstItems.Location = New System.Drawing.Point(13, 233)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(263, 349)
        Me.lstItems.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 18)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Printer"
        '
        'cbPrinters
        '
        Me.cbPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrinters.FormattingEnabled = True
        Me.cbPrinters.Location = New System.Drawing.Point(56, 15)
        Me.cbPrinters.Name = "cbPrinters"
        Me.cbPrinters.Size = New System.Drawing.Size(225, 21)
        Me.cbPrinters.TabIndex = 19
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(10, 197)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(88, 13)
        Me.Label7.TabIndex = 20
        Me.Label7.Text = "Aantal afdrukken"
        '
        'cbQTYPrints
        '
        Me.cbQTYPrints.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbQTYPrints.FormattingEnabled = True
        Me.cbQTYPrints.Items.AddRange(New Object() {"0", "1", "2", "3"})
        Me.cbQTYPrints.Location = New System.Drawing.Point(104, 194)
        Me.cbQTYPrints.Name = "cbQTYPrints"
        Me.cbQTYPrints.Size = New System.Drawing.Size(51, 21)
        Me.cbQTYPrints.TabIndex = 21
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 48)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(39, 13)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Fiche :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(73, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 13)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = "X:"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.chkPrintBackground)
        Me.Panel3.Controls.Add(Me.Label18)
        Me.Panel3.Controls.Add(Me.nmPrint2Y)
        Me.Panel3.Controls.Add(Me.nmPrint2X)
        Me.Panel3.Controls.Add(Me.Label14)
        Me.Panel3.Controls.Add(Me.Label15)
        Me.Panel3.Controls.Add(Me.Label16)
        Me.Panel3.Controls.Add(Me.Label17)
        Me.Panel3.Controls.Add(Me.nmPageCorY)
        Me.Panel3.Controls.Add(Me.nmPageCorX)
        Me.Panel3.Controls.Add(Me.Label10)
        Me.Panel3.Controls.Add(Me.Label11)
        Me.Panel3.Controls.Add(Me.Label12)
        Me.Panel3.Controls.Add(Me.Label13)
        Me.Panel3.Controls.Add(Me.Label9)
        Me.Panel3.Controls.Add(Me.rbLandscape)
        Me.Panel3.Controls.Add(Me.Label8)
        Me.Panel3.Controls.Add(Me.rbPortrait)
        Me.Panel3.Controls.Add(Me.nmPageY)
        Me.Panel3.Controls.Add(Me.nmPageX)
        Me.Panel3.Controls.Add(Me.Label6)
        Me.Panel3.Controls.Add(Me.Label5)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Controls.Add(Me.Label2)
        Me.Panel3.Controls.Add(Me.Label1)
        Me.Panel3.Controls.Add(Me.cbQTYPrints)
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.cbPrinters)
        Me.Panel3.Controls.Add(Me.Label4)
        Me.Panel3.Controls.Add(Me.lstItems)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(295, 573)
        Me.Panel3.TabIndex = 18
        '
        'chkPrintBackground
        '
        Me.chkPrintBackground.AutoSize = True
        Me.chkPrintBackground.Location = New System.Drawing.Point(12, 170)
        Me.chkPrintBackground.Name = "chkPrintBackground"
        Me.chkPrintBackground.Size = New System.Drawing.Size(135, 17)
        Me.chkPrintBackground.TabIndex = 46
        Me.chkPrintBackground.Text = "Achtergrond afdrukken"
        Me.chkPrintBackground.UseVisualStyleBackColor = True
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(12, 143)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(64, 13)
        Me.Label18.TabIndex = 45
        Me.Label18.Text = "2de afdruk :"
        '
        'nmPrint2Y
        '
        Me.nmPrint2Y.Location = New System.Drawing.Point(195, 141)
        Me.nmPrint2Y.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nmPrint2Y.Name = "nmPrint2Y"
        Me.nmPrint2Y.Size = New System.Drawing.Size(57, 20)
        Me.nmPrint2Y.TabIndex = 44
        '
        'nmPrint2X
        '
        Me.nmPrint2X.Location = New System.Drawing.Point(88, 141)
        Me.nmPrint2X.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nmPrint2X.Name = "nmPrint2X"
        Me.nmPrint2X.Size = New System.Drawing.Size(57, 20)
        Me.nmPrint2X.TabIndex = 43
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(258, 143)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(23, 13)
        Me.Label14.TabIndex = 42
        Me.Label14.Text = "mm"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(151, 143)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(23, 13)
        Me.Label15.TabIndex = 41
        Me.Label15.Text = "mm"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(181, 143)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(17, 13)
        Me.Label16.TabIndex = 40
        Me.Label16.Text = "Y:"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(73, 143)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(17, 13)
        Me.Label17.TabIndex = 39
        Me.Label17.Text = "X:"
        '
        'nmPageCorY
        '
        Me.nmPageCorY.Location = New System.Drawing.Point(195, 111)
        Me.nmPageCorY.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nmPageCorY.Name = "nmPageCorY"
        Me.nmPageCorY.Size = New System.Drawing.Size(57, 20)
        Me.nmPageCorY.TabIndex = 38
        '
        'nmPageCorX
        '
        Me.nmPageCorX.Location = New System.Drawing.Point(88, 111)
        Me.nmPageCorX.Maximum = New Decimal(New Integer() {250, 0, 0, 0})
        Me.nmPageCorX.Name = "nmPageCorX"
        Me.nmPageCorX.Size = New System.Drawing.Size(57, 20)
        Me.nmPageCorX.TabIndex = 37
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(258, 113)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(23, 13)
        Me.Label10.TabIndex = 36
        Me.Label10.Text = "mm"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(151, 113)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(23, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "mm"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(181, 113)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(17, 13)
        Me.Label12.TabIndex = 34
        Me.Label12.Text = "Y:"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(73, 113)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(17, 13)
        Me.Label13.TabIndex = 33
        Me.Label13.Text = "X:"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(12, 113)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(55, 13)
        Me.Label9.TabIndex = 32
        Me.Label9.Text = "Correctie :"
        '
        'rbLandscape
        '
        Me.rbLandscape.Image = My.Resources.Resources.landscape
        Me.rbLandscape.Location = New System.Drawing.Point(146, 67)
        Me.rbLandscape.Name = "rbLandscape"
        Me.rbLandscape.Size = New System.Drawing.Size(62, 43)
        Me.rbLandscape.TabIndex = 31
        Me.rbLandscape.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(12, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(70, 13)
        Me.Label8.TabIndex = 30
        Me.Label8.Text = "Afdrukstand :"
        '
        'rbPortrait
        '
        Me.rbPortrait.Checked = True
        Me.rbPortrait.Image = My.Resources.Resources.portrait
        Me.rbPortrait.Location = New System.Drawing.Point(88, 67)
        Me.rbPortrait.Name = "rbPortrait"
        Me.rbPortrait.Size = New System.Drawing.Size(51, 43)
        Me.rbPortrait.TabIndex = 29
        Me.rbPortrait.TabStop = True
        Me.rbPortrait.UseVisualStyleBackColor = True
        '
        'nmPageY
        '
        Me.nmPageY.Location = New System.Drawing.Point(195, 46)
        Me.nmPageY.Maximum = New Decimal(New Integer() {297, 0, 0, 0})
        Me.nmPageY.Name = "nmPageY"
        Me.nmPageY.Size = New System.Drawing.Size(57, 20)
        Me.nmPageY.TabIndex = 28
        Me.nmPageY.Value = New Decimal(New Integer() {210, 0, 0, 0})
        '
        'nmPageX
        '
        Me.nmPageX.Location = New System.Drawing.Point(88, 46)
        Me.nmPageX.Maximum = New Decimal(New Integer() {210, 0, 0, 0})
        Me.nmPageX.Name = "nmPageX"
        Me.nmPageX.Size = New System.Drawing.Size(57, 20)
        Me.nmPageX.TabIndex = 27
        Me.nmPageX.Value = New Decimal(New Integer() {148, 0, 0, 0})
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(258, 48)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 13)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "mm"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(151, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(23, 13)
        Me.Label5.TabIndex = 25
        Me.Label5.Text = "mm"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(181, 48)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(17, 13)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Y:"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBtNew, Me.mnbtSave, Me.mnbtDelete, Me.ToolStripSeparator1, Me.mnBtPrint, Me.btPreview, Me.ToolStripSeparator2, Me.mnbtAdd, Me.mnBTBackground, Me.mnbtWaste, Me.ToolStripSeparator3, Me.mnbtResetAutonumber, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(884, 39)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnBtNew
        '
        Me.mnBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtNew.Image = My.Resources.Resources.new_32
        Me.mnBtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtNew.Name = "mnBtNew"
        Me.mnBtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnBtNew.Text = "nieuw object"
        Me.mnBtNew.Visible = False
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Save"
        Me.mnbtSave.ToolTipText = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "ToolStripButton3"
        Me.mnbtDelete.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnBtPrint
        '
        Me.mnBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtPrint.Image = My.Resources.Resources.print_32
        Me.mnBtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtPrint.Name = "mnBtPrint"
        Me.mnBtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnBtPrint.Text = "ToolStripButton4"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.Image = My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtAdd
        '
        Me.mnbtAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtAdd.Image = My.Resources.Resources.Add
        Me.mnbtAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtAdd.Name = "mnbtAdd"
        Me.mnbtAdd.Size = New System.Drawing.Size(23, 36)
        Me.mnbtAdd.Text = "Vrij veld toevoegen"
        '
        'mnBTBackground
        '
        Me.mnBTBackground.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTBackground.Image = My.Resources.Resources.opensimple_32
        Me.mnBTBackground.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTBackground.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTBackground.Name = "mnBTBackground"
        Me.mnBTBackground.Size = New System.Drawing.Size(36, 36)
        Me.mnBTBackground.Text = "Selecteer achtergrond"
        '
        'mnbtWaste
        '
        Me.mnbtWaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtWaste.Image = My.Resources.Resources.waste_32
        Me.mnbtWaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtWaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtWaste.Name = "mnbtWaste"
        Me.mnbtWaste.Size = New System.Drawing.Size(36, 36)
        Me.mnbtWaste.Text = "Verwijder achtergrond"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtResetAutonumber
        '
        Me.mnbtResetAutonumber.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtResetAutonumber.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtResetAutonumber.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtResetAutonumber.Name = "mnbtResetAutonumber"
        Me.mnbtResetAutonumber.Size = New System.Drawing.Size(23, 36)
        Me.mnbtResetAutonumber.Text = "<1>"
        Me.mnbtResetAutonumber.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.mnbtResetAutonumber.ToolTipText = "Reset autonummering"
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
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmLogement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(884, 612)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(740, 640)
        Me.Name = "frmLogement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Logements fiche"
        Me.Panel2.ResumeLayout(False)
        CType(Me.bckground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.nmPrint2Y, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPrint2X, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageCorY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageCorX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageX, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnBtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnBtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents sheet As System.Windows.Forms.Panel
    Friend WithEvents bckground As System.Windows.Forms.PictureBox
    Friend WithEvents lstItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cbPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbQTYPrints As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents nmPageY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents rbPortrait As System.Windows.Forms.RadioButton
    Friend WithEvents rbLandscape As System.Windows.Forms.RadioButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents nmPrint2Y As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPrint2X As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents nmPageCorY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageCorX As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkPrintBackground As System.Windows.Forms.CheckBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTBackground As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtWaste As System.Windows.Forms.ToolStripButton
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtResetAutonumber As System.Windows.Forms.ToolStripButton
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton

End Class
