Partial Class frmTariff
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTariff))
        Me.TV1 = New System.Windows.Forms.TreeView()
        Me.TAB = New C1.Win.C1Command.C1DockingTab()
        Me.prices = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsprices = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.discount = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdiscount = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.objects = New C1.Win.C1Command.C1DockingTabPage()
        Me.lstObjects = New System.Windows.Forms.ListBox()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.cbAllObject = New System.Windows.Forms.ToolStripComboBox()
        Me.btAddObject = New System.Windows.Forms.ToolStripButton()
        Me.btDeleteObject = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCopyObjects = New System.Windows.Forms.ToolStripButton()
        Me.btPasteObjects = New System.Windows.Forms.ToolStripButton()
        Me.blocked = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsblocked = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip5 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.arrdep = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsarrdep = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.common = New C1.Win.C1Command.C1DockingTabPage()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.dtcriteriaend = New System.Windows.Forms.DateTimePicker()
        Me.dtcriteriabegin = New System.Windows.Forms.DateTimePicker()
        Me.chkCriteria = New System.Windows.Forms.CheckBox()
        Me.lbltariffid = New System.Windows.Forms.Label()
        Me.tbInternetLanguage = New C1.Win.C1Command.C1DockingTab()
        Me.tabInternetNL = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdocnl = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btCopyBookDirectLinkNL = New System.Windows.Forms.Button()
        Me.txtbookdirectlinkNL = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.txtInfoNL = New System.Windows.Forms.RichTextBox()
        Me.txtDescriptionNL = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.tabInternetFR = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdocfr = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btCopyBookDirectLinkFR = New System.Windows.Forms.Button()
        Me.txtbookdirectlinkFR = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtInfoFR = New System.Windows.Forms.RichTextBox()
        Me.txtDescriptionFR = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabInternetEN = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdocen = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btCopyBookDirectLinkEN = New System.Windows.Forms.Button()
        Me.txtbookdirectlinkEN = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.txtInfoEN = New System.Windows.Forms.RichTextBox()
        Me.txtDescriptionEN = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.tabInternetDE = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdocde = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btCopyBookDirectLinkDE = New System.Windows.Forms.Button()
        Me.txtbookdirectlinkDE = New System.Windows.Forms.TextBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtInfoDE = New System.Windows.Forms.RichTextBox()
        Me.txtDescriptionDE = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.tabInternetDK = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsdocdk = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btCopyBookDirectLinkDK = New System.Windows.Forms.Button()
        Me.txtbookdirectlinkDK = New System.Windows.Forms.TextBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.txtInfoDK = New System.Windows.Forms.RichTextBox()
        Me.txtDescriptionDK = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.txtMinimumPrice = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.chkShowLayout = New System.Windows.Forms.CheckBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.numdeposit = New System.Windows.Forms.NumericUpDown()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.pndagenvoorschot = New System.Windows.Forms.NumericUpDown()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtEarlyBooking = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.chkExactDays = New System.Windows.Forms.CheckBox()
        Me.nmfixeddays = New C1.Win.C1Input.C1NumericEdit()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkAccomodation = New System.Windows.Forms.CheckBox()
        Me.MaxPersons = New C1.Win.C1Input.C1NumericEdit()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblTarifname = New System.Windows.Forms.Label()
        Me.chkInternet = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.tblpictures = New C1.Win.C1Command.C1DockingTabPage()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.btOpenPic = New System.Windows.Forms.ToolStripButton()
        Me.btDeletePic = New System.Windows.Forms.ToolStripButton()
        Me.pnPictures = New C1.Win.C1Command.C1DockingTab()
        Me.pic1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.pic2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.pic3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.txtFilter = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNew = New System.Windows.Forms.ToolStripButton()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btpreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.PrijzenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCopy = New System.Windows.Forms.ToolStripButton()
        Me.btPaste = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btChange = New System.Windows.Forms.ToolStripButton()
        Me.btEqual = New System.Windows.Forms.ToolStripButton()
        Me.btCopyToDifferentTariff = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btResetDates = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btdocument = New System.Windows.Forms.ToolStripButton()
        Me.btExpandAll = New System.Windows.Forms.ToolStripButton()
        Me.btCollapseALL = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAddMidWeekEndDates = New System.Windows.Forms.ToolStripButton()
        Me.btCopyMidWeekEndProducts = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        CType(Me.TAB, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TAB.SuspendLayout()
        Me.prices.SuspendLayout()
        CType(Me.vsprices, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.discount.SuspendLayout()
        CType(Me.vsdiscount, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.objects.SuspendLayout()
        Me.ToolStrip2.SuspendLayout()
        Me.blocked.SuspendLayout()
        CType(Me.vsblocked, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip5.SuspendLayout()
        Me.arrdep.SuspendLayout()
        CType(Me.vsarrdep, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.common.SuspendLayout()
        CType(Me.tbInternetLanguage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbInternetLanguage.SuspendLayout()
        Me.tabInternetNL.SuspendLayout()
        CType(Me.vsdocnl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInternetFR.SuspendLayout()
        CType(Me.vsdocfr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabInternetEN.SuspendLayout()
        CType(Me.vsdocen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInternetDE.SuspendLayout()
        CType(Me.vsdocde, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tabInternetDK.SuspendLayout()
        CType(Me.vsdocdk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.numdeposit, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pndagenvoorschot, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmfixeddays, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxPersons, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tblpictures.SuspendLayout()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.pnPictures, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnPictures.SuspendLayout()
        Me.pic1.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic2.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pic3.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TV1
        '
        Me.TV1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TV1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TV1.HideSelection = False
        Me.TV1.LineColor = System.Drawing.Color.DodgerBlue
        Me.TV1.Location = New System.Drawing.Point(0, 0)
        Me.TV1.Name = "TV1"
        Me.TV1.Size = New System.Drawing.Size(278, 511)
        Me.TV1.TabIndex = 17
        '
        'TAB
        '
        Me.TAB.Controls.Add(Me.prices)
        Me.TAB.Controls.Add(Me.discount)
        Me.TAB.Controls.Add(Me.objects)
        Me.TAB.Controls.Add(Me.blocked)
        Me.TAB.Controls.Add(Me.arrdep)
        Me.TAB.Controls.Add(Me.common)
        Me.TAB.Controls.Add(Me.tblpictures)
        Me.TAB.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TAB.Location = New System.Drawing.Point(0, 0)
        Me.TAB.Name = "TAB"
        Me.TAB.Size = New System.Drawing.Size(720, 535)
        Me.TAB.TabIndex = 23
        Me.TAB.TabsSpacing = 5
        Me.TAB.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.TAB.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.TAB.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'prices
        '
        Me.prices.Controls.Add(Me.vsprices)
        Me.prices.Location = New System.Drawing.Point(1, 24)
        Me.prices.Name = "prices"
        Me.prices.Size = New System.Drawing.Size(718, 510)
        Me.prices.TabIndex = 0
        Me.prices.Text = "Prijzen"
        '
        'vsprices
        '
        Me.vsprices.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsprices.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.vsprices.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsprices.ColumnInfo = resources.GetString("vsprices.ColumnInfo")
        Me.vsprices.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsprices.ExtendLastCol = True
        Me.vsprices.Location = New System.Drawing.Point(0, 0)
        Me.vsprices.Name = "vsprices"
        Me.vsprices.Rows.Count = 1
        Me.vsprices.Rows.DefaultSize = 17
        Me.vsprices.Size = New System.Drawing.Size(718, 510)
        Me.vsprices.StyleInfo = resources.GetString("vsprices.StyleInfo")
        Me.vsprices.TabIndex = 22
        Me.vsprices.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'discount
        '
        Me.discount.Controls.Add(Me.vsdiscount)
        Me.discount.Controls.Add(Me.ToolStrip3)
        Me.discount.Location = New System.Drawing.Point(1, 24)
        Me.discount.Name = "discount"
        Me.discount.Size = New System.Drawing.Size(718, 510)
        Me.discount.TabIndex = 1
        Me.discount.Text = "Korting"
        '
        'vsdiscount
        '
        Me.vsdiscount.AllowAddNew = True
        Me.vsdiscount.AllowDelete = True
        Me.vsdiscount.ColumnInfo = resources.GetString("vsdiscount.ColumnInfo")
        Me.vsdiscount.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsdiscount.Location = New System.Drawing.Point(0, 39)
        Me.vsdiscount.Name = "vsdiscount"
        Me.vsdiscount.Rows.Count = 1
        Me.vsdiscount.Rows.DefaultSize = 17
        Me.vsdiscount.Size = New System.Drawing.Size(718, 471)
        Me.vsdiscount.TabIndex = 24
        Me.vsdiscount.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton3})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip3.Size = New System.Drawing.Size(718, 39)
        Me.ToolStrip3.TabIndex = 23
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.object_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(35, 36)
        Me.ToolStripButton1.Text = "Object koppelen aan het geselecteerde tarief"
        '
        'ToolStripButton3
        '
        Me.ToolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton3.Image = My.Resources.Resources.waste_32
        Me.ToolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton3.Name = "ToolStripButton3"
        Me.ToolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton3.Text = "Object loskoppelen"
        '
        'objects
        '
        Me.objects.Controls.Add(Me.lstObjects)
        Me.objects.Controls.Add(Me.ToolStrip2)
        Me.objects.Location = New System.Drawing.Point(1, 24)
        Me.objects.Name = "objects"
        Me.objects.Size = New System.Drawing.Size(718, 510)
        Me.objects.TabIndex = 2
        Me.objects.Text = "Gekoppelde objecten"
        '
        'lstObjects
        '
        Me.lstObjects.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstObjects.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstObjects.FormattingEnabled = True
        Me.lstObjects.Location = New System.Drawing.Point(0, 27)
        Me.lstObjects.MultiColumn = True
        Me.lstObjects.Name = "lstObjects"
        Me.lstObjects.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstObjects.Size = New System.Drawing.Size(718, 446)
        Me.lstObjects.TabIndex = 22
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.cbAllObject, Me.btAddObject, Me.btDeleteObject, Me.ToolStripLabel1, Me.ToolStripSeparator6, Me.btCopyObjects, Me.btPasteObjects})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip2.Size = New System.Drawing.Size(718, 27)
        Me.ToolStrip2.TabIndex = 21
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'cbAllObject
        '
        Me.cbAllObject.DropDownHeight = 250
        Me.cbAllObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbAllObject.IntegralHeight = False
        Me.cbAllObject.Name = "cbAllObject"
        Me.cbAllObject.Size = New System.Drawing.Size(121, 27)
        '
        'btAddObject
        '
        Me.btAddObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddObject.Image = My.Resources.Resources.object_32
        Me.btAddObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddObject.Name = "btAddObject"
        Me.btAddObject.Size = New System.Drawing.Size(24, 24)
        Me.btAddObject.Text = "Object koppelen aan het geselecteerde tarief"
        '
        'btDeleteObject
        '
        Me.btDeleteObject.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeleteObject.Image = My.Resources.Resources.waste_32
        Me.btDeleteObject.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeleteObject.Name = "btDeleteObject"
        Me.btDeleteObject.Size = New System.Drawing.Size(24, 24)
        Me.btDeleteObject.Text = "Object loskoppelen"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(275, 24)
        Me.ToolStripLabel1.Text = "(Blauw = enkel dit tarief / Rood : meedere tarieven)"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 27)
        '
        'btCopyObjects
        '
        Me.btCopyObjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopyObjects.Image = My.Resources.Resources.Copy_net
        Me.btCopyObjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopyObjects.Name = "btCopyObjects"
        Me.btCopyObjects.Size = New System.Drawing.Size(24, 24)
        Me.btCopyObjects.Text = "kopieer de objecten van dit tarief"
        '
        'btPasteObjects
        '
        Me.btPasteObjects.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPasteObjects.Image = My.Resources.Resources.Paste
        Me.btPasteObjects.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPasteObjects.Name = "btPasteObjects"
        Me.btPasteObjects.Size = New System.Drawing.Size(24, 24)
        Me.btPasteObjects.Text = "Voeg de gekopieerde objecten toe aan dit object"
        '
        'blocked
        '
        Me.blocked.CaptionText = "Geblokkeerde periodes"
        Me.blocked.Controls.Add(Me.vsblocked)
        Me.blocked.Controls.Add(Me.ToolStrip5)
        Me.blocked.Location = New System.Drawing.Point(1, 24)
        Me.blocked.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.blocked.Name = "blocked"
        Me.blocked.Size = New System.Drawing.Size(718, 510)
        Me.blocked.TabIndex = 6
        Me.blocked.Text = "Geblokkeerde periodes"
        '
        'vsblocked
        '
        Me.vsblocked.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsblocked.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.vsblocked.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Rows
        Me.vsblocked.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsblocked.ColumnInfo = "1,1,0,0,0,85,Columns:0{Name:""object"";Caption:""Object"";Style:""TextAlign:GeneralCenter" & _
            ";"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vsblocked.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsblocked.Location = New System.Drawing.Point(0, 27)
        Me.vsblocked.Name = "vsblocked"
        Me.vsblocked.Rows.DefaultSize = 17
        Me.vsblocked.Rows.Fixed = 3
        Me.vsblocked.Rows.MinSize = 20
        Me.vsblocked.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Column
        Me.vsblocked.Size = New System.Drawing.Size(718, 483)
        Me.vsblocked.StyleInfo = resources.GetString("vsblocked.StyleInfo")
        Me.vsblocked.TabIndex = 23
        Me.vsblocked.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip5
        '
        Me.ToolStrip5.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip5.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip5.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton4, Me.ToolStripButton5})
        Me.ToolStrip5.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip5.Name = "ToolStrip5"
        Me.ToolStrip5.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip5.Size = New System.Drawing.Size(718, 27)
        Me.ToolStrip5.TabIndex = 22
        Me.ToolStrip5.Text = "ToolStrip5"
        '
        'ToolStripButton4
        '
        Me.ToolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton4.Image = CType(resources.GetObject("ToolStripButton4.Image"), System.Drawing.Image)
        Me.ToolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton4.Name = "ToolStripButton4"
        Me.ToolStripButton4.Size = New System.Drawing.Size(23, 24)
        Me.ToolStripButton4.Text = "?"
        Me.ToolStripButton4.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.check_32
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton5.Text = "ToolStripButton5"
        Me.ToolStripButton5.ToolTipText = "object beperkingen"
        '
        'arrdep
        '
        Me.arrdep.Controls.Add(Me.vsarrdep)
        Me.arrdep.Location = New System.Drawing.Point(1, 24)
        Me.arrdep.Name = "arrdep"
        Me.arrdep.Size = New System.Drawing.Size(718, 510)
        Me.arrdep.TabIndex = 3
        Me.arrdep.Text = "Aankomst/Vertrek"
        '
        'vsarrdep
        '
        Me.vsarrdep.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsarrdep.ColumnInfo = resources.GetString("vsarrdep.ColumnInfo")
        Me.vsarrdep.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsarrdep.Location = New System.Drawing.Point(0, 0)
        Me.vsarrdep.Name = "vsarrdep"
        Me.vsarrdep.Rows.Count = 1
        Me.vsarrdep.Rows.DefaultSize = 17
        Me.vsarrdep.Size = New System.Drawing.Size(718, 510)
        Me.vsarrdep.StyleInfo = resources.GetString("vsarrdep.StyleInfo")
        Me.vsarrdep.TabIndex = 1
        Me.vsarrdep.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'common
        '
        Me.common.Controls.Add(Me.Label45)
        Me.common.Controls.Add(Me.dtcriteriaend)
        Me.common.Controls.Add(Me.dtcriteriabegin)
        Me.common.Controls.Add(Me.chkCriteria)
        Me.common.Controls.Add(Me.lbltariffid)
        Me.common.Controls.Add(Me.tbInternetLanguage)
        Me.common.Controls.Add(Me.txtMinimumPrice)
        Me.common.Controls.Add(Me.Label10)
        Me.common.Controls.Add(Me.chkShowLayout)
        Me.common.Controls.Add(Me.GroupBox1)
        Me.common.Controls.Add(Me.dtEarlyBooking)
        Me.common.Controls.Add(Me.Label5)
        Me.common.Controls.Add(Me.chkExactDays)
        Me.common.Controls.Add(Me.nmfixeddays)
        Me.common.Controls.Add(Me.Label4)
        Me.common.Controls.Add(Me.chkAccomodation)
        Me.common.Controls.Add(Me.MaxPersons)
        Me.common.Controls.Add(Me.Label2)
        Me.common.Controls.Add(Me.Label6)
        Me.common.Controls.Add(Me.lblTarifname)
        Me.common.Controls.Add(Me.chkInternet)
        Me.common.Controls.Add(Me.Label1)
        Me.common.Location = New System.Drawing.Point(1, 24)
        Me.common.Name = "common"
        Me.common.Size = New System.Drawing.Size(718, 510)
        Me.common.TabIndex = 4
        Me.common.Text = "Algemeen/Internet"
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label45.Location = New System.Drawing.Point(271, 489)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(13, 13)
        Me.Label45.TabIndex = 42
        Me.Label45.Text = ">"
        '
        'dtcriteriaend
        '
        Me.dtcriteriaend.Location = New System.Drawing.Point(283, 487)
        Me.dtcriteriaend.Name = "dtcriteriaend"
        Me.dtcriteriaend.Size = New System.Drawing.Size(200, 20)
        Me.dtcriteriaend.TabIndex = 41
        Me.dtcriteriaend.Value = New Date(2021, 1, 1, 0, 0, 0, 0)
        '
        'dtcriteriabegin
        '
        Me.dtcriteriabegin.Location = New System.Drawing.Point(67, 487)
        Me.dtcriteriabegin.Name = "dtcriteriabegin"
        Me.dtcriteriabegin.Size = New System.Drawing.Size(200, 20)
        Me.dtcriteriabegin.TabIndex = 40
        Me.dtcriteriabegin.Value = New Date(2021, 1, 1, 0, 0, 0, 0)
        '
        'chkCriteria
        '
        Me.chkCriteria.AutoSize = True
        Me.chkCriteria.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCriteria.Location = New System.Drawing.Point(6, 488)
        Me.chkCriteria.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkCriteria.Name = "chkCriteria"
        Me.chkCriteria.Size = New System.Drawing.Size(58, 17)
        Me.chkCriteria.TabIndex = 39
        Me.chkCriteria.Text = "Criteria"
        Me.ToolTip1.SetToolTip(Me.chkCriteria, resources.GetString("chkCriteria.ToolTip"))
        Me.chkCriteria.UseVisualStyleBackColor = False
        '
        'lbltariffid
        '
        Me.lbltariffid.AutoSize = True
        Me.lbltariffid.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lbltariffid.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lbltariffid.Location = New System.Drawing.Point(393, 6)
        Me.lbltariffid.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lbltariffid.Name = "lbltariffid"
        Me.lbltariffid.Padding = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.lbltariffid.Size = New System.Drawing.Size(6, 19)
        Me.lbltariffid.TabIndex = 38
        '
        'tbInternetLanguage
        '
        Me.tbInternetLanguage.Controls.Add(Me.tabInternetNL)
        Me.tbInternetLanguage.Controls.Add(Me.tabInternetFR)
        Me.tbInternetLanguage.Controls.Add(Me.TabInternetEN)
        Me.tbInternetLanguage.Controls.Add(Me.tabInternetDE)
        Me.tbInternetLanguage.Controls.Add(Me.tabInternetDK)
        Me.tbInternetLanguage.Location = New System.Drawing.Point(10, 56)
        Me.tbInternetLanguage.Name = "tbInternetLanguage"
        Me.tbInternetLanguage.Size = New System.Drawing.Size(698, 280)
        Me.tbInternetLanguage.TabIndex = 37
        Me.tbInternetLanguage.TabsSpacing = 5
        Me.tbInternetLanguage.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tbInternetLanguage.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.tbInternetLanguage.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'tabInternetNL
        '
        Me.tabInternetNL.Controls.Add(Me.vsdocnl)
        Me.tabInternetNL.Controls.Add(Me.btCopyBookDirectLinkNL)
        Me.tabInternetNL.Controls.Add(Me.txtbookdirectlinkNL)
        Me.tabInternetNL.Controls.Add(Me.Label3)
        Me.tabInternetNL.Controls.Add(Me.Label15)
        Me.tabInternetNL.Controls.Add(Me.txtInfoNL)
        Me.tabInternetNL.Controls.Add(Me.txtDescriptionNL)
        Me.tabInternetNL.Controls.Add(Me.Label11)
        Me.tabInternetNL.Location = New System.Drawing.Point(1, 24)
        Me.tabInternetNL.Name = "tabInternetNL"
        Me.tabInternetNL.Size = New System.Drawing.Size(696, 255)
        Me.tabInternetNL.TabIndex = 0
        Me.tabInternetNL.Text = "Nederlands"
        '
        'vsdocnl
        '
        Me.vsdocnl.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdocnl.ColumnInfo = resources.GetString("vsdocnl.ColumnInfo")
        Me.vsdocnl.ExtendLastCol = True
        Me.vsdocnl.Location = New System.Drawing.Point(3, 26)
        Me.vsdocnl.Name = "vsdocnl"
        Me.vsdocnl.Rows.Count = 16
        Me.vsdocnl.Rows.DefaultSize = 17
        Me.vsdocnl.Size = New System.Drawing.Size(366, 227)
        Me.vsdocnl.StyleInfo = resources.GetString("vsdocnl.StyleInfo")
        Me.vsdocnl.TabIndex = 119
        Me.vsdocnl.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btCopyBookDirectLinkNL
        '
        Me.btCopyBookDirectLinkNL.Location = New System.Drawing.Point(463, 6)
        Me.btCopyBookDirectLinkNL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btCopyBookDirectLinkNL.Name = "btCopyBookDirectLinkNL"
        Me.btCopyBookDirectLinkNL.Size = New System.Drawing.Size(130, 23)
        Me.btCopyBookDirectLinkNL.TabIndex = 115
        Me.btCopyBookDirectLinkNL.Tag = "txtbookdirectlinkNL"
        Me.btCopyBookDirectLinkNL.Text = "Kopieer naar klembord"
        Me.btCopyBookDirectLinkNL.UseVisualStyleBackColor = True
        '
        'txtbookdirectlinkNL
        '
        Me.txtbookdirectlinkNL.Location = New System.Drawing.Point(372, 30)
        Me.txtbookdirectlinkNL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtbookdirectlinkNL.Name = "txtbookdirectlinkNL"
        Me.txtbookdirectlinkNL.ReadOnly = True
        Me.txtbookdirectlinkNL.Size = New System.Drawing.Size(223, 20)
        Me.txtbookdirectlinkNL.TabIndex = 114
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label3.Location = New System.Drawing.Point(374, 10)
        Me.Label3.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(80, 13)
        Me.Label3.TabIndex = 113
        Me.Label3.Text = "Book direct link"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label15.Location = New System.Drawing.Point(374, 57)
        Me.Label15.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(79, 13)
        Me.Label15.TabIndex = 112
        Me.Label15.Text = "Extra informatie"
        '
        'txtInfoNL
        '
        Me.txtInfoNL.Location = New System.Drawing.Point(372, 73)
        Me.txtInfoNL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInfoNL.Name = "txtInfoNL"
        Me.txtInfoNL.Size = New System.Drawing.Size(324, 84)
        Me.txtInfoNL.TabIndex = 111
        Me.txtInfoNL.Text = ""
        '
        'txtDescriptionNL
        '
        Me.txtDescriptionNL.Location = New System.Drawing.Point(114, 8)
        Me.txtDescriptionNL.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescriptionNL.Name = "txtDescriptionNL"
        Me.txtDescriptionNL.Size = New System.Drawing.Size(213, 20)
        Me.txtDescriptionNL.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(14, 10)
        Me.Label11.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(67, 13)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Omschrijving"
        '
        'tabInternetFR
        '
        Me.tabInternetFR.Controls.Add(Me.vsdocfr)
        Me.tabInternetFR.Controls.Add(Me.btCopyBookDirectLinkFR)
        Me.tabInternetFR.Controls.Add(Me.txtbookdirectlinkFR)
        Me.tabInternetFR.Controls.Add(Me.Label36)
        Me.tabInternetFR.Controls.Add(Me.Label16)
        Me.tabInternetFR.Controls.Add(Me.txtInfoFR)
        Me.tabInternetFR.Controls.Add(Me.txtDescriptionFR)
        Me.tabInternetFR.Controls.Add(Me.Label20)
        Me.tabInternetFR.Location = New System.Drawing.Point(1, 24)
        Me.tabInternetFR.Name = "tabInternetFR"
        Me.tabInternetFR.Size = New System.Drawing.Size(696, 255)
        Me.tabInternetFR.TabIndex = 1
        Me.tabInternetFR.Text = "Frans"
        '
        'vsdocfr
        '
        Me.vsdocfr.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdocfr.ColumnInfo = resources.GetString("vsdocfr.ColumnInfo")
        Me.vsdocfr.ExtendLastCol = True
        Me.vsdocfr.Location = New System.Drawing.Point(2, 26)
        Me.vsdocfr.Name = "vsdocfr"
        Me.vsdocfr.Rows.Count = 16
        Me.vsdocfr.Rows.DefaultSize = 17
        Me.vsdocfr.Size = New System.Drawing.Size(366, 227)
        Me.vsdocfr.StyleInfo = resources.GetString("vsdocfr.StyleInfo")
        Me.vsdocfr.TabIndex = 129
        Me.vsdocfr.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btCopyBookDirectLinkFR
        '
        Me.btCopyBookDirectLinkFR.Location = New System.Drawing.Point(475, 8)
        Me.btCopyBookDirectLinkFR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btCopyBookDirectLinkFR.Name = "btCopyBookDirectLinkFR"
        Me.btCopyBookDirectLinkFR.Size = New System.Drawing.Size(130, 23)
        Me.btCopyBookDirectLinkFR.TabIndex = 128
        Me.btCopyBookDirectLinkFR.Tag = "txtbookdirectlinkFR"
        Me.btCopyBookDirectLinkFR.Text = "Kopieer naar klembord"
        Me.btCopyBookDirectLinkFR.UseVisualStyleBackColor = True
        '
        'txtbookdirectlinkFR
        '
        Me.txtbookdirectlinkFR.Location = New System.Drawing.Point(384, 32)
        Me.txtbookdirectlinkFR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtbookdirectlinkFR.Name = "txtbookdirectlinkFR"
        Me.txtbookdirectlinkFR.ReadOnly = True
        Me.txtbookdirectlinkFR.Size = New System.Drawing.Size(223, 20)
        Me.txtbookdirectlinkFR.TabIndex = 127
        '
        'Label36
        '
        Me.Label36.AutoSize = True
        Me.Label36.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label36.Location = New System.Drawing.Point(386, 13)
        Me.Label36.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(80, 13)
        Me.Label36.TabIndex = 126
        Me.Label36.Text = "Book direct link"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label16.Location = New System.Drawing.Point(386, 55)
        Me.Label16.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(79, 13)
        Me.Label16.TabIndex = 125
        Me.Label16.Text = "Extra informatie"
        '
        'txtInfoFR
        '
        Me.txtInfoFR.Location = New System.Drawing.Point(384, 72)
        Me.txtInfoFR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInfoFR.Name = "txtInfoFR"
        Me.txtInfoFR.Size = New System.Drawing.Size(312, 98)
        Me.txtInfoFR.TabIndex = 124
        Me.txtInfoFR.Text = ""
        '
        'txtDescriptionFR
        '
        Me.txtDescriptionFR.Location = New System.Drawing.Point(114, 8)
        Me.txtDescriptionFR.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescriptionFR.Name = "txtDescriptionFR"
        Me.txtDescriptionFR.Size = New System.Drawing.Size(213, 20)
        Me.txtDescriptionFR.TabIndex = 117
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label20.Location = New System.Drawing.Point(14, 10)
        Me.Label20.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(67, 13)
        Me.Label20.TabIndex = 113
        Me.Label20.Text = "Omschrijving"
        '
        'TabInternetEN
        '
        Me.TabInternetEN.Controls.Add(Me.vsdocen)
        Me.TabInternetEN.Controls.Add(Me.btCopyBookDirectLinkEN)
        Me.TabInternetEN.Controls.Add(Me.txtbookdirectlinkEN)
        Me.TabInternetEN.Controls.Add(Me.Label37)
        Me.TabInternetEN.Controls.Add(Me.Label21)
        Me.TabInternetEN.Controls.Add(Me.txtInfoEN)
        Me.TabInternetEN.Controls.Add(Me.txtDescriptionEN)
        Me.TabInternetEN.Controls.Add(Me.Label25)
        Me.TabInternetEN.Location = New System.Drawing.Point(1, 24)
        Me.TabInternetEN.Name = "TabInternetEN"
        Me.TabInternetEN.Size = New System.Drawing.Size(696, 255)
        Me.TabInternetEN.TabIndex = 2
        Me.TabInternetEN.Text = "Engels"
        '
        'vsdocen
        '
        Me.vsdocen.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdocen.ColumnInfo = resources.GetString("vsdocen.ColumnInfo")
        Me.vsdocen.ExtendLastCol = True
        Me.vsdocen.Location = New System.Drawing.Point(2, 31)
        Me.vsdocen.Name = "vsdocen"
        Me.vsdocen.Rows.Count = 16
        Me.vsdocen.Rows.DefaultSize = 17
        Me.vsdocen.Size = New System.Drawing.Size(366, 227)
        Me.vsdocen.StyleInfo = resources.GetString("vsdocen.StyleInfo")
        Me.vsdocen.TabIndex = 142
        Me.vsdocen.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btCopyBookDirectLinkEN
        '
        Me.btCopyBookDirectLinkEN.Location = New System.Drawing.Point(475, 10)
        Me.btCopyBookDirectLinkEN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btCopyBookDirectLinkEN.Name = "btCopyBookDirectLinkEN"
        Me.btCopyBookDirectLinkEN.Size = New System.Drawing.Size(130, 23)
        Me.btCopyBookDirectLinkEN.TabIndex = 141
        Me.btCopyBookDirectLinkEN.Tag = "txtbookdirectlinkEN"
        Me.btCopyBookDirectLinkEN.Text = "Kopieer naar klembord"
        Me.btCopyBookDirectLinkEN.UseVisualStyleBackColor = True
        '
        'txtbookdirectlinkEN
        '
        Me.txtbookdirectlinkEN.Location = New System.Drawing.Point(384, 34)
        Me.txtbookdirectlinkEN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtbookdirectlinkEN.Name = "txtbookdirectlinkEN"
        Me.txtbookdirectlinkEN.ReadOnly = True
        Me.txtbookdirectlinkEN.Size = New System.Drawing.Size(223, 20)
        Me.txtbookdirectlinkEN.TabIndex = 140
        '
        'Label37
        '
        Me.Label37.AutoSize = True
        Me.Label37.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label37.Location = New System.Drawing.Point(386, 15)
        Me.Label37.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label37.Name = "Label37"
        Me.Label37.Size = New System.Drawing.Size(80, 13)
        Me.Label37.TabIndex = 139
        Me.Label37.Text = "Book direct link"
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label21.Location = New System.Drawing.Point(383, 57)
        Me.Label21.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(79, 13)
        Me.Label21.TabIndex = 138
        Me.Label21.Text = "Extra informatie"
        '
        'txtInfoEN
        '
        Me.txtInfoEN.Location = New System.Drawing.Point(384, 73)
        Me.txtInfoEN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInfoEN.Name = "txtInfoEN"
        Me.txtInfoEN.Size = New System.Drawing.Size(312, 100)
        Me.txtInfoEN.TabIndex = 137
        Me.txtInfoEN.Text = ""
        '
        'txtDescriptionEN
        '
        Me.txtDescriptionEN.Location = New System.Drawing.Point(113, 10)
        Me.txtDescriptionEN.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescriptionEN.Name = "txtDescriptionEN"
        Me.txtDescriptionEN.Size = New System.Drawing.Size(213, 20)
        Me.txtDescriptionEN.TabIndex = 130
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label25.Location = New System.Drawing.Point(14, 11)
        Me.Label25.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(67, 13)
        Me.Label25.TabIndex = 126
        Me.Label25.Text = "Omschrijving"
        '
        'tabInternetDE
        '
        Me.tabInternetDE.Controls.Add(Me.vsdocde)
        Me.tabInternetDE.Controls.Add(Me.btCopyBookDirectLinkDE)
        Me.tabInternetDE.Controls.Add(Me.txtbookdirectlinkDE)
        Me.tabInternetDE.Controls.Add(Me.Label38)
        Me.tabInternetDE.Controls.Add(Me.Label26)
        Me.tabInternetDE.Controls.Add(Me.txtInfoDE)
        Me.tabInternetDE.Controls.Add(Me.txtDescriptionDE)
        Me.tabInternetDE.Controls.Add(Me.Label30)
        Me.tabInternetDE.Location = New System.Drawing.Point(1, 24)
        Me.tabInternetDE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.tabInternetDE.Name = "tabInternetDE"
        Me.tabInternetDE.Size = New System.Drawing.Size(696, 255)
        Me.tabInternetDE.TabIndex = 6
        Me.tabInternetDE.Text = "Duits"
        '
        'vsdocde
        '
        Me.vsdocde.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdocde.ColumnInfo = resources.GetString("vsdocde.ColumnInfo")
        Me.vsdocde.ExtendLastCol = True
        Me.vsdocde.Location = New System.Drawing.Point(2, 29)
        Me.vsdocde.Name = "vsdocde"
        Me.vsdocde.Rows.Count = 16
        Me.vsdocde.Rows.DefaultSize = 17
        Me.vsdocde.Size = New System.Drawing.Size(366, 227)
        Me.vsdocde.StyleInfo = resources.GetString("vsdocde.StyleInfo")
        Me.vsdocde.TabIndex = 142
        Me.vsdocde.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btCopyBookDirectLinkDE
        '
        Me.btCopyBookDirectLinkDE.Location = New System.Drawing.Point(476, 10)
        Me.btCopyBookDirectLinkDE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btCopyBookDirectLinkDE.Name = "btCopyBookDirectLinkDE"
        Me.btCopyBookDirectLinkDE.Size = New System.Drawing.Size(130, 23)
        Me.btCopyBookDirectLinkDE.TabIndex = 141
        Me.btCopyBookDirectLinkDE.Tag = "txtbookdirectlinkDE"
        Me.btCopyBookDirectLinkDE.Text = "Kopieer naar klembord"
        Me.btCopyBookDirectLinkDE.UseVisualStyleBackColor = True
        '
        'txtbookdirectlinkDE
        '
        Me.txtbookdirectlinkDE.Location = New System.Drawing.Point(386, 35)
        Me.txtbookdirectlinkDE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtbookdirectlinkDE.Name = "txtbookdirectlinkDE"
        Me.txtbookdirectlinkDE.ReadOnly = True
        Me.txtbookdirectlinkDE.Size = New System.Drawing.Size(223, 20)
        Me.txtbookdirectlinkDE.TabIndex = 140
        '
        'Label38
        '
        Me.Label38.AutoSize = True
        Me.Label38.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label38.Location = New System.Drawing.Point(388, 16)
        Me.Label38.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(80, 13)
        Me.Label38.TabIndex = 139
        Me.Label38.Text = "Book direct link"
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label26.Location = New System.Drawing.Point(390, 58)
        Me.Label26.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(79, 13)
        Me.Label26.TabIndex = 138
        Me.Label26.Text = "Extra informatie"
        '
        'txtInfoDE
        '
        Me.txtInfoDE.Location = New System.Drawing.Point(386, 74)
        Me.txtInfoDE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInfoDE.Name = "txtInfoDE"
        Me.txtInfoDE.Size = New System.Drawing.Size(311, 95)
        Me.txtInfoDE.TabIndex = 137
        Me.txtInfoDE.Text = ""
        '
        'txtDescriptionDE
        '
        Me.txtDescriptionDE.Location = New System.Drawing.Point(122, 10)
        Me.txtDescriptionDE.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescriptionDE.Name = "txtDescriptionDE"
        Me.txtDescriptionDE.Size = New System.Drawing.Size(213, 20)
        Me.txtDescriptionDE.TabIndex = 130
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(20, 13)
        Me.Label30.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(67, 13)
        Me.Label30.TabIndex = 126
        Me.Label30.Text = "Omschrijving"
        '
        'tabInternetDK
        '
        Me.tabInternetDK.CaptionText = "Deens"
        Me.tabInternetDK.Controls.Add(Me.vsdocdk)
        Me.tabInternetDK.Controls.Add(Me.btCopyBookDirectLinkDK)
        Me.tabInternetDK.Controls.Add(Me.txtbookdirectlinkDK)
        Me.tabInternetDK.Controls.Add(Me.Label39)
        Me.tabInternetDK.Controls.Add(Me.Label31)
        Me.tabInternetDK.Controls.Add(Me.txtInfoDK)
        Me.tabInternetDK.Controls.Add(Me.txtDescriptionDK)
        Me.tabInternetDK.Controls.Add(Me.Label35)
        Me.tabInternetDK.Location = New System.Drawing.Point(1, 24)
        Me.tabInternetDK.Name = "tabInternetDK"
        Me.tabInternetDK.Size = New System.Drawing.Size(696, 255)
        Me.tabInternetDK.TabIndex = 3
        Me.tabInternetDK.Text = "Deens"
        '
        'vsdocdk
        '
        Me.vsdocdk.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsdocdk.ColumnInfo = resources.GetString("vsdocdk.ColumnInfo")
        Me.vsdocdk.ExtendLastCol = True
        Me.vsdocdk.Location = New System.Drawing.Point(3, 29)
        Me.vsdocdk.Name = "vsdocdk"
        Me.vsdocdk.Rows.Count = 16
        Me.vsdocdk.Rows.DefaultSize = 17
        Me.vsdocdk.Size = New System.Drawing.Size(366, 227)
        Me.vsdocdk.StyleInfo = resources.GetString("vsdocdk.StyleInfo")
        Me.vsdocdk.TabIndex = 142
        Me.vsdocdk.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btCopyBookDirectLinkDK
        '
        Me.btCopyBookDirectLinkDK.Location = New System.Drawing.Point(478, 10)
        Me.btCopyBookDirectLinkDK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.btCopyBookDirectLinkDK.Name = "btCopyBookDirectLinkDK"
        Me.btCopyBookDirectLinkDK.Size = New System.Drawing.Size(130, 23)
        Me.btCopyBookDirectLinkDK.TabIndex = 141
        Me.btCopyBookDirectLinkDK.Tag = "txtbookdirectlinkDK"
        Me.btCopyBookDirectLinkDK.Text = "Kopieer naar klembord"
        Me.btCopyBookDirectLinkDK.UseVisualStyleBackColor = True
        '
        'txtbookdirectlinkDK
        '
        Me.txtbookdirectlinkDK.Location = New System.Drawing.Point(389, 35)
        Me.txtbookdirectlinkDK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtbookdirectlinkDK.Name = "txtbookdirectlinkDK"
        Me.txtbookdirectlinkDK.ReadOnly = True
        Me.txtbookdirectlinkDK.Size = New System.Drawing.Size(223, 20)
        Me.txtbookdirectlinkDK.TabIndex = 140
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label39.Location = New System.Drawing.Point(391, 16)
        Me.Label39.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(80, 13)
        Me.Label39.TabIndex = 139
        Me.Label39.Text = "Book direct link"
        '
        'Label31
        '
        Me.Label31.AutoSize = True
        Me.Label31.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label31.Location = New System.Drawing.Point(390, 58)
        Me.Label31.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(79, 13)
        Me.Label31.TabIndex = 138
        Me.Label31.Text = "Extra informatie"
        '
        'txtInfoDK
        '
        Me.txtInfoDK.Location = New System.Drawing.Point(393, 74)
        Me.txtInfoDK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtInfoDK.Name = "txtInfoDK"
        Me.txtInfoDK.Size = New System.Drawing.Size(302, 72)
        Me.txtInfoDK.TabIndex = 137
        Me.txtInfoDK.Text = ""
        '
        'txtDescriptionDK
        '
        Me.txtDescriptionDK.Location = New System.Drawing.Point(122, 10)
        Me.txtDescriptionDK.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtDescriptionDK.Name = "txtDescriptionDK"
        Me.txtDescriptionDK.Size = New System.Drawing.Size(213, 20)
        Me.txtDescriptionDK.TabIndex = 130
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label35.Location = New System.Drawing.Point(20, 13)
        Me.Label35.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(67, 13)
        Me.Label35.TabIndex = 126
        Me.Label35.Text = "Omschrijving"
        '
        'txtMinimumPrice
        '
        Me.txtMinimumPrice.Location = New System.Drawing.Point(160, 460)
        Me.txtMinimumPrice.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.txtMinimumPrice.Name = "txtMinimumPrice"
        Me.txtMinimumPrice.Size = New System.Drawing.Size(50, 20)
        Me.txtMinimumPrice.TabIndex = 36
        Me.txtMinimumPrice.Text = "0"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(3, 461)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(137, 13)
        Me.Label10.TabIndex = 35
        Me.Label10.Text = "Minumum prijs voor dit tarief"
        '
        'chkShowLayout
        '
        Me.chkShowLayout.AutoSize = True
        Me.chkShowLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkShowLayout.Location = New System.Drawing.Point(6, 438)
        Me.chkShowLayout.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkShowLayout.Name = "chkShowLayout"
        Me.chkShowLayout.Size = New System.Drawing.Size(146, 17)
        Me.chkShowLayout.TabIndex = 34
        Me.chkShowLayout.Text = "Toon layout voor dit tarief"
        Me.ToolTip1.SetToolTip(Me.chkShowLayout, "Dit is enkel mogelijk voor de module ""bookdirect""")
        Me.chkShowLayout.UseVisualStyleBackColor = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label9)
        Me.GroupBox1.Controls.Add(Me.numdeposit)
        Me.GroupBox1.Controls.Add(Me.Label8)
        Me.GroupBox1.Controls.Add(Me.pndagenvoorschot)
        Me.GroupBox1.Controls.Add(Me.Label7)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(352, 343)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 134)
        Me.GroupBox1.TabIndex = 33
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Multi save Pay"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(66, 30)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(65, 13)
        Me.Label9.TabIndex = 4
        Me.Label9.Text = "% voorschot"
        '
        'numdeposit
        '
        Me.numdeposit.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.numdeposit.Location = New System.Drawing.Point(14, 28)
        Me.numdeposit.Name = "numdeposit"
        Me.numdeposit.Size = New System.Drawing.Size(46, 20)
        Me.numdeposit.TabIndex = 3
        Me.numdeposit.Value = New Decimal(New Integer() {40, 0, 0, 0})
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(274, 70)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(40, 13)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "dagen."
        '
        'pndagenvoorschot
        '
        Me.pndagenvoorschot.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.pndagenvoorschot.Location = New System.Drawing.Point(224, 65)
        Me.pndagenvoorschot.Name = "pndagenvoorschot"
        Me.pndagenvoorschot.Size = New System.Drawing.Size(46, 20)
        Me.pndagenvoorschot.TabIndex = 1
        Me.pndagenvoorschot.Value = New Decimal(New Integer() {21, 0, 0, 0})
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(10, 68)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(215, 13)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Geen vooschot indien aankomst minder dan"
        '
        'dtEarlyBooking
        '
        Me.dtEarlyBooking.Location = New System.Drawing.Point(105, 414)
        Me.dtEarlyBooking.Name = "dtEarlyBooking"
        Me.dtEarlyBooking.Size = New System.Drawing.Size(200, 20)
        Me.dtEarlyBooking.TabIndex = 32
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label5.Location = New System.Drawing.Point(3, 414)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Vroegboek datum"
        Me.ToolTip1.SetToolTip(Me.Label5, "Deze datum activeert het product ""vroegboekkorting""." & _
                Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(De prijs bij dit product = percentage van de korting)")
        '
        'chkExactDays
        '
        Me.chkExactDays.AutoSize = True
        Me.chkExactDays.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkExactDays.Location = New System.Drawing.Point(209, 388)
        Me.chkExactDays.Name = "chkExactDays"
        Me.chkExactDays.Size = New System.Drawing.Size(91, 17)
        Me.chkExactDays.TabIndex = 29
        Me.chkExactDays.Text = "Vaste periode"
        Me.ToolTip1.SetToolTip(Me.chkExactDays, "Vaste Periode = geen extra dagen mogelijk in de webmodule/bookdirect")
        Me.chkExactDays.UseVisualStyleBackColor = False
        '
        'nmfixeddays
        '
        Me.nmfixeddays.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmfixeddays.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.nmfixeddays.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.nmfixeddays.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.nmfixeddays.DataType = GetType(Integer)
        Me.nmfixeddays.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.nmfixeddays.Location = New System.Drawing.Point(105, 390)
        Me.nmfixeddays.Name = "nmfixeddays"
        Me.nmfixeddays.Size = New System.Drawing.Size(90, 18)
        Me.nmfixeddays.TabIndex = 28
        Me.nmfixeddays.Tag = Nothing
        Me.nmfixeddays.TrimStart = True
        Me.nmfixeddays.Value = 0
        Me.nmfixeddays.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.nmfixeddays.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(7, 392)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(93, 13)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "Vast aantal dagen"
        '
        'chkAccomodation
        '
        Me.chkAccomodation.AutoSize = True
        Me.chkAccomodation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAccomodation.Location = New System.Drawing.Point(6, 367)
        Me.chkAccomodation.Name = "chkAccomodation"
        Me.chkAccomodation.Size = New System.Drawing.Size(92, 17)
        Me.chkAccomodation.TabIndex = 26
        Me.chkAccomodation.Text = "Verhuurobject"
        Me.chkAccomodation.UseVisualStyleBackColor = False
        '
        'MaxPersons
        '
        Me.MaxPersons.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MaxPersons.Calculator.BackColor = System.Drawing.Color.FromArgb(CType(CType(227, Byte), Integer), CType(CType(239, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.MaxPersons.Calculator.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.MaxPersons.Calculator.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.MaxPersons.DataType = GetType(Integer)
        Me.MaxPersons.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.MaxPersons.Location = New System.Drawing.Point(150, 343)
        Me.MaxPersons.Name = "MaxPersons"
        Me.MaxPersons.Size = New System.Drawing.Size(90, 18)
        Me.MaxPersons.TabIndex = 25
        Me.MaxPersons.Tag = Nothing
        Me.MaxPersons.TrimStart = True
        Me.MaxPersons.Value = 254
        Me.MaxPersons.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.MaxPersons.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label2.Location = New System.Drawing.Point(3, 346)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(130, 13)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Maximum aantal personen"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(10, 23)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(705, 29)
        Me.Label6.TabIndex = 22
        Me.Label6.Text = resources.GetString("Label6.Text")
        '
        'lblTarifname
        '
        Me.lblTarifname.AutoSize = True
        Me.lblTarifname.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblTarifname.Location = New System.Drawing.Point(245, 3)
        Me.lblTarifname.Name = "lblTarifname"
        Me.lblTarifname.Size = New System.Drawing.Size(13, 13)
        Me.lblTarifname.TabIndex = 21
        Me.lblTarifname.Text = "()"
        '
        'chkInternet
        '
        Me.chkInternet.AutoSize = True
        Me.chkInternet.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkInternet.Location = New System.Drawing.Point(12, 3)
        Me.chkInternet.Name = "chkInternet"
        Me.chkInternet.Size = New System.Drawing.Size(212, 17)
        Me.chkInternet.TabIndex = 20
        Me.chkInternet.Text = "Tarief is gekoppeld aan internet module"
        Me.chkInternet.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label1.Location = New System.Drawing.Point(233, 163)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(219, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Tarief vertaling (omschrijving op web module)"
        '
        'tblpictures
        '
        Me.tblpictures.Controls.Add(Me.ToolStrip4)
        Me.tblpictures.Controls.Add(Me.pnPictures)
        Me.tblpictures.Location = New System.Drawing.Point(1, 24)
        Me.tblpictures.Name = "tblpictures"
        Me.tblpictures.Size = New System.Drawing.Size(718, 510)
        Me.tblpictures.TabIndex = 5
        Me.tblpictures.Text = "Foto's"
        Me.tblpictures.ToolTipText = "Foto's van de objecten met betrekking op het tarief. "
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip4.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOpenPic, Me.btDeletePic})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip4.Size = New System.Drawing.Size(718, 39)
        Me.ToolStrip4.TabIndex = 1
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'btOpenPic
        '
        Me.btOpenPic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpenPic.Image = My.Resources.Resources.opensimple_32
        Me.btOpenPic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOpenPic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpenPic.Name = "btOpenPic"
        Me.btOpenPic.Size = New System.Drawing.Size(36, 36)
        Me.btOpenPic.Text = "Toevoegen van een foto"
        '
        'btDeletePic
        '
        Me.btDeletePic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeletePic.Image = My.Resources.Resources.waste_32
        Me.btDeletePic.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDeletePic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeletePic.Name = "btDeletePic"
        Me.btDeletePic.Size = New System.Drawing.Size(36, 36)
        Me.btDeletePic.Text = "verwijderen van de foto"
        '
        'pnPictures
        '
        Me.pnPictures.Alignment = System.Windows.Forms.TabAlignment.Left
        Me.pnPictures.Controls.Add(Me.pic1)
        Me.pnPictures.Controls.Add(Me.pic2)
        Me.pnPictures.Controls.Add(Me.pic3)
        Me.pnPictures.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnPictures.Location = New System.Drawing.Point(0, 44)
        Me.pnPictures.Name = "pnPictures"
        Me.pnPictures.Size = New System.Drawing.Size(718, 466)
        Me.pnPictures.TabIndex = 0
        Me.pnPictures.TabLayout = C1.Win.C1Command.ButtonLayoutEnum.Vertical_ttb
        Me.pnPictures.TabsSpacing = 5
        Me.pnPictures.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.pnPictures.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'pic1
        '
        Me.pic1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.pic1.CaptionText = "Foto1"
        Me.pic1.Controls.Add(Me.PictureBox1)
        Me.pic1.Location = New System.Drawing.Point(24, 1)
        Me.pic1.Name = "pic1"
        Me.pic1.Size = New System.Drawing.Size(693, 464)
        Me.pic1.TabIndex = 0
        Me.pic1.Text = "Foto 1"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBox1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(693, 464)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 1
        Me.PictureBox1.TabStop = False
        '
        'pic2
        '
        Me.pic2.Controls.Add(Me.PictureBox2)
        Me.pic2.Location = New System.Drawing.Point(24, 1)
        Me.pic2.Name = "pic2"
        Me.pic2.Size = New System.Drawing.Size(693, 464)
        Me.pic2.TabIndex = 1
        Me.pic2.Text = "Foto 2"
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(693, 464)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox2.TabIndex = 2
        Me.PictureBox2.TabStop = False
        '
        'pic3
        '
        Me.pic3.Controls.Add(Me.PictureBox3)
        Me.pic3.Location = New System.Drawing.Point(24, 1)
        Me.pic3.Name = "pic3"
        Me.pic3.Size = New System.Drawing.Size(693, 464)
        Me.pic3.TabIndex = 2
        Me.pic3.Text = "Foto3"
        '
        'PictureBox3
        '
        Me.PictureBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PictureBox3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PictureBox3.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(693, 464)
        Me.PictureBox3.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox3.TabIndex = 2
        Me.PictureBox3.TabStop = False
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 44)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TAB)
        Me.SplitContainer1.Size = New System.Drawing.Size(1002, 535)
        Me.SplitContainer1.SplitterDistance = 278
        Me.SplitContainer1.TabIndex = 24
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.TV1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 24)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(278, 511)
        Me.Panel2.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.txtFilter)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(278, 24)
        Me.Panel1.TabIndex = 18
        '
        'txtFilter
        '
        Me.txtFilter.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtFilter.Location = New System.Drawing.Point(0, 0)
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(278, 20)
        Me.txtFilter.TabIndex = 0
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btPrint, Me.btpreview, Me.ToolStripSeparator2, Me.btCopy, Me.btPaste, Me.ToolStripSeparator3, Me.btChange, Me.btEqual, Me.btCopyToDifferentTariff, Me.ToolStripSeparator4, Me.btResetDates, Me.ToolStripSeparator5, Me.btdocument, Me.btExpandAll, Me.btCollapseALL, Me.ToolStripButton2, Me.ToolStripSeparator7, Me.btAddMidWeekEndDates, Me.btCopyMidWeekEndProducts, Me.ToolStripSeparator8, Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1002, 44)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNew
        '
        Me.btNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNew.Image = My.Resources.Resources.new_32
        Me.btNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNew.Name = "btNew"
        Me.btNew.Size = New System.Drawing.Size(36, 41)
        Me.btNew.Text = "Nieuw"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 41)
        Me.btSave.Text = "Prijzen bewaren"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(36, 41)
        Me.btDelete.Text = "Verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 44)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 41)
        Me.btPrint.Text = "Afdrukken"
        '
        'btpreview
        '
        Me.btpreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btpreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrijzenToolStripMenuItem})
        Me.btpreview.Image = My.Resources.Resources.preview_32
        Me.btpreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btpreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btpreview.Name = "btpreview"
        Me.btpreview.Size = New System.Drawing.Size(48, 41)
        Me.btpreview.Text = "ToolStripSplitButton1"
        '
        'PrijzenToolStripMenuItem
        '
        Me.PrijzenToolStripMenuItem.Name = "PrijzenToolStripMenuItem"
        Me.PrijzenToolStripMenuItem.Size = New System.Drawing.Size(109, 22)
        Me.PrijzenToolStripMenuItem.Text = "Prijzen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 44)
        '
        'btCopy
        '
        Me.btCopy.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopy.Image = My.Resources.Resources.copy_32
        Me.btCopy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCopy.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopy.Name = "btCopy"
        Me.btCopy.Size = New System.Drawing.Size(36, 41)
        Me.btCopy.Text = "kopieren"
        '
        'btPaste
        '
        Me.btPaste.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPaste.Image = My.Resources.Resources.paste_32
        Me.btPaste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPaste.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPaste.Name = "btPaste"
        Me.btPaste.Size = New System.Drawing.Size(36, 41)
        Me.btPaste.Text = "Plakken"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 44)
        '
        'btChange
        '
        Me.btChange.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btChange.Image = My.Resources.Resources.setting_32
        Me.btChange.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btChange.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btChange.Name = "btChange"
        Me.btChange.Size = New System.Drawing.Size(36, 41)
        Me.btChange.Text = "wijzigen tarifnamen/periodes"
        '
        'btEqual
        '
        Me.btEqual.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btEqual.Image = My.Resources.Resources.equal_32
        Me.btEqual.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btEqual.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btEqual.Name = "btEqual"
        Me.btEqual.Size = New System.Drawing.Size(36, 41)
        Me.btEqual.Text = "="
        Me.btEqual.ToolTipText = "Producten van de vorige periode overneme"
        '
        'btCopyToDifferentTariff
        '
        Me.btCopyToDifferentTariff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopyToDifferentTariff.Enabled = False
        Me.btCopyToDifferentTariff.Image = My.Resources.Resources.paste_all_32
        Me.btCopyToDifferentTariff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCopyToDifferentTariff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopyToDifferentTariff.Name = "btCopyToDifferentTariff"
        Me.btCopyToDifferentTariff.Size = New System.Drawing.Size(30, 41)
        Me.btCopyToDifferentTariff.Text = "Kopie"
        Me.btCopyToDifferentTariff.ToolTipText = "kopieer naar een ander tarif (periode of volledig jaar)"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 44)
        '
        'btResetDates
        '
        Me.btResetDates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btResetDates.Image = My.Resources.Resources.kalender_32
        Me.btResetDates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btResetDates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btResetDates.Name = "btResetDates"
        Me.btResetDates.Size = New System.Drawing.Size(36, 41)
        Me.btResetDates.Text = "Reset de aankomst en vertrek datums"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 44)
        '
        'btdocument
        '
        Me.btdocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btdocument.Image = My.Resources.Resources.documents_32
        Me.btdocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btdocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btdocument.Name = "btdocument"
        Me.btdocument.Size = New System.Drawing.Size(36, 41)
        Me.btdocument.Text = "documenten koppelen"
        '
        'btExpandAll
        '
        Me.btExpandAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btExpandAll.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExpandAll.Image = CType(resources.GetObject("btExpandAll.Image"), System.Drawing.Image)
        Me.btExpandAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExpandAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExpandAll.Name = "btExpandAll"
        Me.btExpandAll.Size = New System.Drawing.Size(39, 41)
        Me.btExpandAll.Text = "+"
        Me.btExpandAll.TextImageRelation = System.Windows.Forms.TextImageRelation.TextBeforeImage
        Me.btExpandAll.ToolTipText = "Expand"
        '
        'btCollapseALL
        '
        Me.btCollapseALL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btCollapseALL.Font = New System.Drawing.Font("Segoe UI", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCollapseALL.Image = CType(resources.GetObject("btCollapseALL.Image"), System.Drawing.Image)
        Me.btCollapseALL.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCollapseALL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCollapseALL.Name = "btCollapseALL"
        Me.btCollapseALL.Size = New System.Drawing.Size(32, 41)
        Me.btCollapseALL.Text = "-"
        Me.btCollapseALL.ToolTipText = "Collapse"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.check_32
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(33, 41)
        Me.ToolStripButton2.Text = "Zet aankomst en vertrek datums"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 44)
        Me.ToolStripSeparator7.Visible = False
        '
        'btAddMidWeekEndDates
        '
        Me.btAddMidWeekEndDates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddMidWeekEndDates.Image = My.Resources.Resources.kalender_32
        Me.btAddMidWeekEndDates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddMidWeekEndDates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddMidWeekEndDates.Name = "btAddMidWeekEndDates"
        Me.btAddMidWeekEndDates.Size = New System.Drawing.Size(36, 41)
        Me.btAddMidWeekEndDates.Text = "addperiods"
        Me.btAddMidWeekEndDates.ToolTipText = "Mid/Week/end periodes toevoegen."
        Me.btAddMidWeekEndDates.Visible = False
        '
        'btCopyMidWeekEndProducts
        '
        Me.btCopyMidWeekEndProducts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopyMidWeekEndProducts.Image = My.Resources.Resources.copy_netextra
        Me.btCopyMidWeekEndProducts.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCopyMidWeekEndProducts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopyMidWeekEndProducts.Name = "btCopyMidWeekEndProducts"
        Me.btCopyMidWeekEndProducts.Size = New System.Drawing.Size(23, 41)
        Me.btCopyMidWeekEndProducts.Text = "Producten kopieren van vorige periode"
        Me.btCopyMidWeekEndProducts.Visible = False
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 44)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 41)
        Me.btok.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 41)
        Me.btCancel.Text = "Annuleren"
        '
        'frmTariff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1002, 579)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmTariff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tarieven"
        CType(Me.TAB, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TAB.ResumeLayout(False)
        Me.prices.ResumeLayout(False)
        CType(Me.vsprices, System.ComponentModel.ISupportInitialize).EndInit()
        Me.discount.ResumeLayout(False)
        Me.discount.PerformLayout()
        CType(Me.vsdiscount, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.objects.ResumeLayout(False)
        Me.objects.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.blocked.ResumeLayout(False)
        Me.blocked.PerformLayout()
        CType(Me.vsblocked, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        Me.arrdep.ResumeLayout(False)
        CType(Me.vsarrdep, System.ComponentModel.ISupportInitialize).EndInit()
        Me.common.ResumeLayout(False)
        Me.common.PerformLayout()
        CType(Me.tbInternetLanguage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbInternetLanguage.ResumeLayout(False)
        Me.tabInternetNL.ResumeLayout(False)
        Me.tabInternetNL.PerformLayout()
        CType(Me.vsdocnl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInternetFR.ResumeLayout(False)
        Me.tabInternetFR.PerformLayout()
        CType(Me.vsdocfr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabInternetEN.ResumeLayout(False)
        Me.TabInternetEN.PerformLayout()
        CType(Me.vsdocen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInternetDE.ResumeLayout(False)
        Me.tabInternetDE.PerformLayout()
        CType(Me.vsdocde, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tabInternetDK.ResumeLayout(False)
        Me.tabInternetDK.PerformLayout()
        CType(Me.vsdocdk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.numdeposit, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pndagenvoorschot, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmfixeddays, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxPersons, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tblpictures.ResumeLayout(False)
        Me.tblpictures.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.pnPictures, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnPictures.ResumeLayout(False)
        Me.pic1.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic2.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pic3.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
