<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProducts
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProducts))
        Me.ProductTranslation = New System.Windows.Forms.GroupBox()
        Me.txtGerman = New System.Windows.Forms.TextBox()
        Me.txtEnglish = New System.Windows.Forms.TextBox()
        Me.txtFrench = New System.Windows.Forms.TextBox()
        Me.txtDutch = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.vsProducts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblTypes = New System.Windows.Forms.ToolStripLabel()
        Me.cbTypes = New System.Windows.Forms.ToolStripComboBox()
        Me.txtTypes = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectTypes = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.txtSearch = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.analkeys = New C1.Win.C1Command.C1DockingTabPage()
        Me.cbKey5 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbkey4 = New System.Windows.Forms.ComboBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cbKey3 = New System.Windows.Forms.ComboBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.cbKey2 = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbKey1 = New System.Windows.Forms.ComboBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.description = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtExtraDesciption = New System.Windows.Forms.TextBox()
        Me.picture = New C1.Win.C1Command.C1DockingTabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.btSelectPicture = New System.Windows.Forms.ToolStripButton()
        Me.btDeletePicture = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btSavePicture = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ProductTranslation.SuspendLayout()
        CType(Me.vsProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.analkeys.SuspendLayout()
        Me.description.SuspendLayout()
        Me.picture.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ProductTranslation
        '
        Me.ProductTranslation.Controls.Add(Me.txtGerman)
        Me.ProductTranslation.Controls.Add(Me.txtEnglish)
        Me.ProductTranslation.Controls.Add(Me.txtFrench)
        Me.ProductTranslation.Controls.Add(Me.txtDutch)
        Me.ProductTranslation.Controls.Add(Me.Label4)
        Me.ProductTranslation.Controls.Add(Me.Label3)
        Me.ProductTranslation.Controls.Add(Me.Label2)
        Me.ProductTranslation.Controls.Add(Me.Label1)
        Me.ProductTranslation.Dock = System.Windows.Forms.DockStyle.Top
        Me.ProductTranslation.Location = New System.Drawing.Point(0, 0)
        Me.ProductTranslation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProductTranslation.Name = "ProductTranslation"
        Me.ProductTranslation.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.ProductTranslation.Size = New System.Drawing.Size(442, 301)
        Me.ProductTranslation.TabIndex = 14
        Me.ProductTranslation.TabStop = False
        Me.ProductTranslation.Text = "Product vertaling"
        '
        'txtGerman
        '
        Me.txtGerman.Location = New System.Drawing.Point(27, 242)
        Me.txtGerman.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtGerman.Name = "txtGerman"
        Me.txtGerman.Size = New System.Drawing.Size(332, 26)
        Me.txtGerman.TabIndex = 8
        '
        'txtEnglish
        '
        Me.txtEnglish.Location = New System.Drawing.Point(27, 182)
        Me.txtEnglish.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnglish.Name = "txtEnglish"
        Me.txtEnglish.Size = New System.Drawing.Size(332, 26)
        Me.txtEnglish.TabIndex = 7
        '
        'txtFrench
        '
        Me.txtFrench.Location = New System.Drawing.Point(27, 122)
        Me.txtFrench.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFrench.Name = "txtFrench"
        Me.txtFrench.Size = New System.Drawing.Size(332, 26)
        Me.txtFrench.TabIndex = 5
        '
        'txtDutch
        '
        Me.txtDutch.Location = New System.Drawing.Point(27, 62)
        Me.txtDutch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDutch.Name = "txtDutch"
        Me.txtDutch.Size = New System.Drawing.Size(332, 26)
        Me.txtDutch.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(22, 219)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 20)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Duits"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(22, 159)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(58, 20)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Engels"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(22, 99)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(50, 20)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Frans"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(22, 38)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(90, 20)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nederlands"
        '
        'vsProducts
        '
        Me.vsProducts.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        Me.vsProducts.BorderStyle = C1.Win.C1FlexGrid.Util.BaseControls.BorderStyleEnum.None
        Me.vsProducts.ColumnInfo = resources.GetString("vsProducts.ColumnInfo")
        Me.vsProducts.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsProducts.Location = New System.Drawing.Point(0, 0)
        Me.vsProducts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsProducts.Name = "vsProducts"
        Me.vsProducts.Rows.DefaultSize = 17
        Me.vsProducts.ShowCursor = True
        Me.vsProducts.Size = New System.Drawing.Size(1148, 982)
        Me.vsProducts.TabIndex = 15
        Me.vsProducts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.btExport, Me.ToolStripSeparator2, Me.lblTypes, Me.cbTypes, Me.txtTypes, Me.btSelectTypes, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.btColumn, Me.ToolStripSeparator4, Me.ToolStripLabel2, Me.txtSearch, Me.ToolStripSeparator5, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1596, 39)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "Bewaren"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(36, 36)
        Me.btDelete.Text = "Verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.btPreview.Image = My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(53, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(155, 30)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "Export"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'lblTypes
        '
        Me.lblTypes.Name = "lblTypes"
        Me.lblTypes.Size = New System.Drawing.Size(57, 36)
        Me.lblTypes.Text = "Types"
        '
        'cbTypes
        '
        Me.cbTypes.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTypes.Name = "cbTypes"
        Me.cbTypes.Size = New System.Drawing.Size(180, 39)
        Me.cbTypes.Visible = False
        '
        'txtTypes
        '
        Me.txtTypes.Name = "txtTypes"
        Me.txtTypes.ReadOnly = True
        Me.txtTypes.Size = New System.Drawing.Size(148, 39)
        '
        'btSelectTypes
        '
        Me.btSelectTypes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectTypes.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectTypes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectTypes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectTypes.Name = "btSelectTypes"
        Me.btSelectTypes.Size = New System.Drawing.Size(28, 36)
        Me.btSelectTypes.Text = "Selecteer type"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.ForeColor = System.Drawing.Color.Red
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(153, 36)
        Me.ToolStripLabel1.Text = "Prijzen incl. BTW !!"
        '
        'btColumn
        '
        Me.btColumn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btColumn.Image = My.Resources.Resources.column_32
        Me.btColumn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btColumn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btColumn.Name = "btColumn"
        Me.btColumn.Size = New System.Drawing.Size(51, 36)
        Me.btColumn.Text = "Tonen/Verbergen van kolommen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(55, 36)
        Me.ToolStripLabel2.Text = "Zoek:"
        '
        'txtSearch
        '
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(148, 39)
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_321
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
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.analkeys)
        Me.C1DockingTab1.Controls.Add(Me.description)
        Me.C1DockingTab1.Controls.Add(Me.picture)
        Me.C1DockingTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.C1DockingTab1.Location = New System.Drawing.Point(0, 0)
        Me.C1DockingTab1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(442, 681)
        Me.C1DockingTab1.TabIndex = 17
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Custom
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'analkeys
        '
        Me.analkeys.CaptionText = "Analytische sleutels"
        Me.analkeys.Controls.Add(Me.cbKey5)
        Me.analkeys.Controls.Add(Me.Label9)
        Me.analkeys.Controls.Add(Me.cbkey4)
        Me.analkeys.Controls.Add(Me.Label8)
        Me.analkeys.Controls.Add(Me.cbKey3)
        Me.analkeys.Controls.Add(Me.Label7)
        Me.analkeys.Controls.Add(Me.cbKey2)
        Me.analkeys.Controls.Add(Me.Label6)
        Me.analkeys.Controls.Add(Me.cbKey1)
        Me.analkeys.Controls.Add(Me.Label5)
        Me.analkeys.Location = New System.Drawing.Point(1, 30)
        Me.analkeys.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.analkeys.Name = "analkeys"
        Me.analkeys.Size = New System.Drawing.Size(440, 650)
        Me.analkeys.TabIndex = 0
        Me.analkeys.Text = "Analytische sleutels"
        '
        'cbKey5
        '
        Me.cbKey5.FormattingEnabled = True
        Me.cbKey5.Location = New System.Drawing.Point(94, 251)
        Me.cbKey5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbKey5.Name = "cbKey5"
        Me.cbKey5.Size = New System.Drawing.Size(257, 28)
        Me.cbKey5.TabIndex = 23
        Me.cbKey5.Tag = "5"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(21, 254)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(48, 20)
        Me.Label9.TabIndex = 22
        Me.Label9.Text = "Key 5"
        '
        'cbkey4
        '
        Me.cbkey4.FormattingEnabled = True
        Me.cbkey4.Location = New System.Drawing.Point(94, 192)
        Me.cbkey4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbkey4.Name = "cbkey4"
        Me.cbkey4.Size = New System.Drawing.Size(257, 28)
        Me.cbkey4.TabIndex = 21
        Me.cbkey4.Tag = "4"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(21, 195)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(48, 20)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Key 4"
        '
        'cbKey3
        '
        Me.cbKey3.FormattingEnabled = True
        Me.cbKey3.Location = New System.Drawing.Point(94, 138)
        Me.cbKey3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbKey3.Name = "cbKey3"
        Me.cbKey3.Size = New System.Drawing.Size(257, 28)
        Me.cbKey3.TabIndex = 19
        Me.cbKey3.Tag = "3"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(21, 140)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(48, 20)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Key 3"
        '
        'cbKey2
        '
        Me.cbKey2.FormattingEnabled = True
        Me.cbKey2.Location = New System.Drawing.Point(94, 85)
        Me.cbKey2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbKey2.Name = "cbKey2"
        Me.cbKey2.Size = New System.Drawing.Size(257, 28)
        Me.cbKey2.TabIndex = 17
        Me.cbKey2.Tag = "2"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(21, 88)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(48, 20)
        Me.Label6.TabIndex = 16
        Me.Label6.Text = "Key 2"
        '
        'cbKey1
        '
        Me.cbKey1.FormattingEnabled = True
        Me.cbKey1.Location = New System.Drawing.Point(94, 29)
        Me.cbKey1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbKey1.Name = "cbKey1"
        Me.cbKey1.Size = New System.Drawing.Size(257, 28)
        Me.cbKey1.TabIndex = 15
        Me.cbKey1.Tag = "1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(21, 32)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(48, 20)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Key 1"
        '
        'description
        '
        Me.description.CaptionText = "Extra omscrhijving"
        Me.description.Controls.Add(Me.txtExtraDesciption)
        Me.description.Location = New System.Drawing.Point(1, 30)
        Me.description.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.description.Name = "description"
        Me.description.Size = New System.Drawing.Size(440, 650)
        Me.description.TabIndex = 1
        Me.description.Text = "Extra omschrijving"
        '
        'txtExtraDesciption
        '
        Me.txtExtraDesciption.Location = New System.Drawing.Point(19, 14)
        Me.txtExtraDesciption.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExtraDesciption.Multiline = True
        Me.txtExtraDesciption.Name = "txtExtraDesciption"
        Me.txtExtraDesciption.Size = New System.Drawing.Size(392, 455)
        Me.txtExtraDesciption.TabIndex = 0
        '
        'picture
        '
        Me.picture.CaptionText = "Foto"
        Me.picture.Controls.Add(Me.PictureBox1)
        Me.picture.Controls.Add(Me.ToolStrip2)
        Me.picture.Location = New System.Drawing.Point(1, 30)
        Me.picture.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picture.Name = "picture"
        Me.picture.Size = New System.Drawing.Size(440, 650)
        Me.picture.TabIndex = 2
        Me.picture.Text = "Foto"
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(9, 65)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(424, 421)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelectPicture, Me.btDeletePicture, Me.ToolStripSeparator6, Me.btSavePicture})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(440, 39)
        Me.ToolStrip2.TabIndex = 14
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'btSelectPicture
        '
        Me.btSelectPicture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectPicture.Image = My.Resources.Resources.opensimple_32
        Me.btSelectPicture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectPicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectPicture.Name = "btSelectPicture"
        Me.btSelectPicture.Size = New System.Drawing.Size(36, 36)
        Me.btSelectPicture.Text = "Selecteren"
        '
        'btDeletePicture
        '
        Me.btDeletePicture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeletePicture.Image = My.Resources.Resources.waste_32
        Me.btDeletePicture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDeletePicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeletePicture.Name = "btDeletePicture"
        Me.btDeletePicture.Size = New System.Drawing.Size(36, 36)
        Me.btDeletePicture.Text = "Verwijderen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btSavePicture
        '
        Me.btSavePicture.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSavePicture.Image = My.Resources.Resources.save_32
        Me.btSavePicture.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSavePicture.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSavePicture.Name = "btSavePicture"
        Me.btSavePicture.Size = New System.Drawing.Size(36, 36)
        Me.btSavePicture.Text = "Opslaan"
        Me.btSavePicture.TextAlign = System.Drawing.ContentAlignment.TopLeft
        Me.btSavePicture.ToolTipText = "Foto opslaan als"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.vsProducts)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ProductTranslation)
        Me.SplitContainer1.Size = New System.Drawing.Size(1596, 982)
        Me.SplitContainer1.SplitterDistance = 1148
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 18
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.C1DockingTab1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 301)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(442, 681)
        Me.Panel1.TabIndex = 15
        '
        'frmProducts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1596, 1021)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.ForeColor = System.Drawing.Color.Black
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmProducts"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Producten"
        Me.ProductTranslation.ResumeLayout(False)
        Me.ProductTranslation.PerformLayout()
        CType(Me.vsProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.analkeys.ResumeLayout(False)
        Me.analkeys.PerformLayout()
        Me.description.ResumeLayout(False)
        Me.description.PerformLayout()
        Me.picture.ResumeLayout(False)
        Me.picture.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ProductTranslation As System.Windows.Forms.GroupBox
    Friend WithEvents vsProducts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtGerman As System.Windows.Forms.TextBox
    Friend WithEvents txtEnglish As System.Windows.Forms.TextBox
    Friend WithEvents txtFrench As System.Windows.Forms.TextBox
    Friend WithEvents txtDutch As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblTypes As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbTypes As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents analkeys As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents description As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents picture As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents cbKey5 As System.Windows.Forms.ComboBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbkey4 As System.Windows.Forms.ComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbKey3 As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cbKey2 As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbKey1 As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtExtraDesciption As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSelectPicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDeletePicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents btSavePicture As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtSearch As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtTypes As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectTypes As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
End Class
