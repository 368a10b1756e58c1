Partial Class frmPlanning
    Inherits System.Windows.Forms.Form

    'Windows Form Designer generated code (let op: niets wijzigen)
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPlanning))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbSections = New System.Windows.Forms.ToolStripComboBox()
        Me.txtSection = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectSection = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.cbTarief = New System.Windows.Forms.ToolStripComboBox()
        Me.txtTariff = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectTariff = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtnSelectDates = New System.Windows.Forms.ToolStripButton()
        Me.btCrosshair = New System.Windows.Forms.ToolStripButton()
        Me.cboyear = New System.Windows.Forms.ToolStripComboBox()
        Me.txtYear = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectYear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCopyToClipboard = New System.Windows.Forms.ToolStripButton()
        Me.btCopyToClipboardHide = New System.Windows.Forms.ToolStripButton()
        Me.mnbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtnpreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.HuidigeGrootteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaginaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaginaBreedteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btToolTip = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSplitButton1 = New System.Windows.Forms.ToolStripSplitButton()
        Me.ReserveringVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringVerplaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btCancelAction = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.cmdRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.btGoToDate = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel4 = New System.Windows.Forms.ToolStripLabel()
        Me.txtFilter = New System.Windows.Forms.ToolStripTextBox()
        Me.btexit = New System.Windows.Forms.ToolStripButton()
        Me.lblcriteria = New System.Windows.Forms.ToolStripLabel()
        Me.vsPlanning = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.tmrrefresh = New System.Windows.Forms.Timer(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.OpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerplaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContractVernieuwenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.vsPlanning, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbSections, Me.txtSection, Me.btSelectSection, Me.ToolStripSeparator6, Me.ToolStripLabel3, Me.cbTarief, Me.txtTariff, Me.btSelectTariff, Me.ToolStripSeparator1, Me.mnbtnSelectDates, Me.btCrosshair, Me.cboyear, Me.txtYear, Me.btSelectYear, Me.ToolStripSeparator7, Me.btCopyToClipboard, Me.btCopyToClipboardHide, Me.mnbtnPrint, Me.mnbtnpreview, Me.ToolStripSeparator2, Me.btToolTip, Me.ToolStripSeparator3, Me.ToolStripSplitButton1, Me.btCancelAction, Me.ToolStripSeparator5, Me.cmdRefresh, Me.ToolStripButton1, Me.btGoToDate, Me.ToolStripLabel4, Me.txtFilter, Me.btexit, Me.lblcriteria})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(2006, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(58, 36)
        Me.ToolStripLabel1.Text = "Sectie"
        '
        'cbSections
        '
        Me.cbSections.DropDownHeight = 500
        Me.cbSections.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbSections.DropDownWidth = 250
        Me.cbSections.IntegralHeight = False
        Me.cbSections.MaxDropDownItems = 50
        Me.cbSections.Name = "cbSections"
        Me.cbSections.Size = New System.Drawing.Size(111, 39)
        Me.cbSections.Visible = False
        '
        'txtSection
        '
        Me.txtSection.Name = "txtSection"
        Me.txtSection.ReadOnly = True
        Me.txtSection.Size = New System.Drawing.Size(148, 39)
        '
        'btSelectSection
        '
        Me.btSelectSection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectSection.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectSection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectSection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectSection.Name = "btSelectSection"
        Me.btSelectSection.Size = New System.Drawing.Size(28, 36)
        Me.btSelectSection.Text = "Selecteer sectie"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(53, 36)
        Me.ToolStripLabel3.Text = "Tarief"
        '
        'cbTarief
        '
        Me.cbTarief.DropDownHeight = 500
        Me.cbTarief.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTarief.DropDownWidth = 250
        Me.cbTarief.IntegralHeight = False
        Me.cbTarief.MaxDropDownItems = 50
        Me.cbTarief.Name = "cbTarief"
        Me.cbTarief.Size = New System.Drawing.Size(111, 39)
        Me.cbTarief.Visible = False
        '
        'txtTariff
        '
        Me.txtTariff.Name = "txtTariff"
        Me.txtTariff.ReadOnly = True
        Me.txtTariff.Size = New System.Drawing.Size(238, 39)
        '
        'btSelectTariff
        '
        Me.btSelectTariff.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectTariff.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectTariff.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectTariff.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectTariff.Name = "btSelectTariff"
        Me.btSelectTariff.Size = New System.Drawing.Size(28, 36)
        Me.btSelectTariff.Text = "Selecteer tarief"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtnSelectDates
        '
        Me.mnbtnSelectDates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnSelectDates.Image = My.Resources.Resources.kalender_32
        Me.mnbtnSelectDates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnSelectDates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnSelectDates.Name = "mnbtnSelectDates"
        Me.mnbtnSelectDates.Size = New System.Drawing.Size(36, 36)
        Me.mnbtnSelectDates.Text = "Selecteer periode"
        '
        'btCrosshair
        '
        Me.btCrosshair.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCrosshair.Image = My.Resources.Resources.crosshair_32
        Me.btCrosshair.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCrosshair.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCrosshair.Name = "btCrosshair"
        Me.btCrosshair.Size = New System.Drawing.Size(36, 36)
        Me.btCrosshair.Text = "Toon/verberg ""crosshair"" aanduiding"
        '
        'cboyear
        '
        Me.cboyear.DropDownHeight = 250
        Me.cboyear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboyear.IntegralHeight = False
        Me.cboyear.Items.AddRange(New Object() {"2000", "2001", "2002", "2003", "2004", "2005", "2006", "2007", "2008", "2009", "2010", "2011", "2012", "2013", "2014", "2015", "2016", "2017", "2018", "2019", "2020", "2021", "2022", "2023", "2024"})
        Me.cboyear.Name = "cboyear"
        Me.cboyear.Size = New System.Drawing.Size(111, 39)
        Me.cboyear.Visible = False
        '
        'txtYear
        '
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.Size = New System.Drawing.Size(111, 39)
        '
        'btSelectYear
        '
        Me.btSelectYear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectYear.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectYear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectYear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectYear.Name = "btSelectYear"
        Me.btSelectYear.Size = New System.Drawing.Size(28, 36)
        Me.btSelectYear.Text = "Selecteer jaartal"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btCopyToClipboard
        '
        Me.btCopyToClipboard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopyToClipboard.Image = My.Resources.Resources.clipboard_partial_32
        Me.btCopyToClipboard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCopyToClipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopyToClipboard.Name = "btCopyToClipboard"
        Me.btCopyToClipboard.Size = New System.Drawing.Size(36, 36)
        '
        'btCopyToClipboardHide
        '
        Me.btCopyToClipboardHide.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCopyToClipboardHide.Image = My.Resources.Resources.clipboard_partial_32_yellow
        Me.btCopyToClipboardHide.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCopyToClipboardHide.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCopyToClipboardHide.Name = "btCopyToClipboardHide"
        Me.btCopyToClipboardHide.Size = New System.Drawing.Size(36, 36)
        Me.btCopyToClipboardHide.ToolTipText = "Kopieer het visuele gedeelte van de planning naar het klembord." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verberg de st" & _
    "atus en de namen van de reserveringen."
        '
        'mnbtnPrint
        '
        Me.mnbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnPrint.Image = My.Resources.Resources.print_32
        Me.mnbtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnPrint.Name = "mnbtnPrint"
        Me.mnbtnPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtnPrint.Text = "Afdrukken"
        '
        'mnbtnpreview
        '
        Me.mnbtnpreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnpreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.HuidigeGrootteToolStripMenuItem, Me.PaginaToolStripMenuItem, Me.PaginaBreedteToolStripMenuItem})
        Me.mnbtnpreview.Image = My.Resources.Resources.preview_32
        Me.mnbtnpreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnpreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnpreview.Name = "mnbtnpreview"
        Me.mnbtnpreview.Size = New System.Drawing.Size(53, 36)
        Me.mnbtnpreview.Text = "Afdrukvoorbeeld"
        '
        'HuidigeGrootteToolStripMenuItem
        '
        Me.HuidigeGrootteToolStripMenuItem.Name = "HuidigeGrootteToolStripMenuItem"
        Me.HuidigeGrootteToolStripMenuItem.Size = New System.Drawing.Size(223, 30)
        Me.HuidigeGrootteToolStripMenuItem.Text = "Huidige grootte"
        '
        'PaginaToolStripMenuItem
        '
        Me.PaginaToolStripMenuItem.Name = "PaginaToolStripMenuItem"
        Me.PaginaToolStripMenuItem.Size = New System.Drawing.Size(223, 30)
        Me.PaginaToolStripMenuItem.Text = "Pagina"
        '
        'PaginaBreedteToolStripMenuItem
        '
        Me.PaginaBreedteToolStripMenuItem.Name = "PaginaBreedteToolStripMenuItem"
        Me.PaginaBreedteToolStripMenuItem.Size = New System.Drawing.Size(223, 30)
        Me.PaginaBreedteToolStripMenuItem.Text = "Pagina breedte"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btToolTip
        '
        Me.btToolTip.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btToolTip.Image = My.Resources.Resources.support_32
        Me.btToolTip.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btToolTip.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btToolTip.Name = "btToolTip"
        Me.btToolTip.Size = New System.Drawing.Size(36, 36)
        Me.btToolTip.Text = "Toon/verberg ballon aanduiding"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSplitButton1
        '
        Me.ToolStripSplitButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripSplitButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReserveringVerwijderenToolStripMenuItem, Me.ReserveringVerplaatsenToolStripMenuItem})
        Me.ToolStripSplitButton1.Image = CType(resources.GetObject("ToolStripSplitButton1.Image"), System.Drawing.Image)
        Me.ToolStripSplitButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripSplitButton1.Name = "ToolStripSplitButton1"
        Me.ToolStripSplitButton1.Size = New System.Drawing.Size(80, 36)
        Me.ToolStripSplitButton1.Text = "Acties"
        '
        'ReserveringVerwijderenToolStripMenuItem
        '
        Me.ReserveringVerwijderenToolStripMenuItem.Name = "ReserveringVerwijderenToolStripMenuItem"
        Me.ReserveringVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(282, 30)
        Me.ReserveringVerwijderenToolStripMenuItem.Text = "Reservering verwijderen"
        '
        'ReserveringVerplaatsenToolStripMenuItem
        '
        Me.ReserveringVerplaatsenToolStripMenuItem.Name = "ReserveringVerplaatsenToolStripMenuItem"
        Me.ReserveringVerplaatsenToolStripMenuItem.Size = New System.Drawing.Size(282, 30)
        Me.ReserveringVerplaatsenToolStripMenuItem.Text = "Reservering verplaatsen"
        '
        'btCancelAction
        '
        Me.btCancelAction.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancelAction.Image = My.Resources.Resources.cancel_32
        Me.btCancelAction.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancelAction.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancelAction.Name = "btCancelAction"
        Me.btCancelAction.Size = New System.Drawing.Size(36, 36)
        Me.btCancelAction.Text = "Huidige actie annuleren"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'cmdRefresh
        '
        Me.cmdRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdRefresh.Image = My.Resources.Resources.refresh_32
        Me.cmdRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdRefresh.Name = "cmdRefresh"
        Me.cmdRefresh.Size = New System.Drawing.Size(36, 36)
        Me.cmdRefresh.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        Me.cmdRefresh.ToolTipText = "Herladen"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.BackColor = System.Drawing.Color.Yellow
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(23, 36)
        Me.ToolStripButton1.Text = " "
        Me.ToolStripButton1.ToolTipText = " Ga naar vandaag"
        '
        'btGoToDate
        '
        Me.btGoToDate.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btGoToDate.Image = CType(resources.GetObject("btGoToDate.Image"), System.Drawing.Image)
        Me.btGoToDate.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGoToDate.Name = "btGoToDate"
        Me.btGoToDate.Size = New System.Drawing.Size(29, 36)
        Me.btGoToDate.Text = "D"
        Me.btGoToDate.ToolTipText = "Selecteer een specifieke datum"
        '
        'ToolStripLabel4
        '
        Me.ToolStripLabel4.Name = "ToolStripLabel4"
        Me.ToolStripLabel4.Size = New System.Drawing.Size(54, 36)
        Me.ToolStripLabel4.Text = "Filter:"
        '
        'txtFilter
        '
        Me.txtFilter.Name = "txtFilter"
        Me.txtFilter.Size = New System.Drawing.Size(112, 39)
        '
        'btexit
        '
        Me.btexit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btexit.Image = My.Resources.Resources.exit_32
        Me.btexit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btexit.Name = "btexit"
        Me.btexit.Size = New System.Drawing.Size(36, 36)
        Me.btexit.Visible = False
        '
        'lblcriteria
        '
        Me.lblcriteria.Name = "lblcriteria"
        Me.lblcriteria.Size = New System.Drawing.Size(67, 36)
        Me.lblcriteria.Text = "Criteria"
        '
        'vsPlanning
        '
        Me.vsPlanning.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsPlanning.AllowEditing = False
        Me.vsPlanning.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.vsPlanning.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.vsPlanning.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsPlanning.ColumnInfo = "10,1,0,0,0,85,Columns:1{Style:""Font:Microsoft Sans Serif, 8.25pt;Margins:1, 0, 0," & _
    " 0;TextEffect:Flat;TextDirection:Normal;Trimming:None;Border:Flat,1,Control,Hori" & _
    "zontal;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vsPlanning.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsPlanning.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.vsPlanning.Location = New System.Drawing.Point(0, 0)
        Me.vsPlanning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsPlanning.Name = "vsPlanning"
        Me.vsPlanning.Rows.Count = 10
        Me.vsPlanning.Rows.DefaultSize = 17
        Me.vsPlanning.Rows.Fixed = 3
        Me.vsPlanning.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange
        Me.vsPlanning.Size = New System.Drawing.Size(1889, 1060)
        Me.vsPlanning.StyleInfo = resources.GetString("vsPlanning.StyleInfo")
        Me.vsPlanning.TabIndex = 1
        Me.vsPlanning.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1000
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.OwnerDraw = True
        Me.ToolTip1.ReshowDelay = 0
        Me.ToolTip1.UseAnimation = False
        Me.ToolTip1.UseFading = False
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.IsBalloon = True
        '
        'tmrrefresh
        '
        Me.tmrrefresh.Enabled = True
        Me.tmrrefresh.Interval = 1000
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenenToolStripMenuItem, Me.VerwijderenToolStripMenuItem, Me.VerplaatsenToolStripMenuItem, Me.ContractVernieuwenToolStripMenuItem, Me.ToolStripSeparator4, Me.SluitenToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(246, 160)
        '
        'OpenenToolStripMenuItem
        '
        Me.OpenenToolStripMenuItem.Name = "OpenenToolStripMenuItem"
        Me.OpenenToolStripMenuItem.Size = New System.Drawing.Size(245, 30)
        Me.OpenenToolStripMenuItem.Text = "Openen"
        '
        'VerwijderenToolStripMenuItem
        '
        Me.VerwijderenToolStripMenuItem.Name = "VerwijderenToolStripMenuItem"
        Me.VerwijderenToolStripMenuItem.Size = New System.Drawing.Size(245, 30)
        Me.VerwijderenToolStripMenuItem.Text = "Verwijderen"
        '
        'VerplaatsenToolStripMenuItem
        '
        Me.VerplaatsenToolStripMenuItem.Name = "VerplaatsenToolStripMenuItem"
        Me.VerplaatsenToolStripMenuItem.Size = New System.Drawing.Size(245, 30)
        Me.VerplaatsenToolStripMenuItem.Text = "Verplaatsen"
        '
        'ContractVernieuwenToolStripMenuItem
        '
        Me.ContractVernieuwenToolStripMenuItem.Name = "ContractVernieuwenToolStripMenuItem"
        Me.ContractVernieuwenToolStripMenuItem.Size = New System.Drawing.Size(245, 30)
        Me.ContractVernieuwenToolStripMenuItem.Text = "Contract vernieuwen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(242, 6)
        '
        'SluitenToolStripMenuItem
        '
        Me.SluitenToolStripMenuItem.Name = "SluitenToolStripMenuItem"
        Me.SluitenToolStripMenuItem.Size = New System.Drawing.Size(245, 30)
        Me.SluitenToolStripMenuItem.Text = "Sluiten"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button4)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button3)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Button1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstCriteria)
        Me.SplitContainer1.Panel2.Controls.Add(Me.vsPlanning)
        Me.SplitContainer1.Size = New System.Drawing.Size(2006, 1060)
        Me.SplitContainer1.SplitterDistance = 111
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 2
        '
        'Button4
        '
        Me.Button4.Dock = System.Windows.Forms.DockStyle.Right
        Me.Button4.Location = New System.Drawing.Point(31, 161)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(80, 738)
        Me.Button4.TabIndex = 3
        Me.Button4.Text = "Button4"
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Button3.Location = New System.Drawing.Point(0, 161)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(86, 738)
        Me.Button3.TabIndex = 2
        Me.Button3.Text = "Button3"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Button2
        '
        Me.Button2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Button2.Location = New System.Drawing.Point(0, 899)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(111, 161)
        Me.Button2.TabIndex = 1
        Me.Button2.Text = "Button2"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Button1.Location = New System.Drawing.Point(0, 0)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(111, 161)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Button1"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'lstCriteria
        '
        Me.lstCriteria.CheckOnClick = True
        Me.lstCriteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCriteria.FormattingEnabled = True
        Me.lstCriteria.Location = New System.Drawing.Point(141, 5)
        Me.lstCriteria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.Size = New System.Drawing.Size(306, 529)
        Me.lstCriteria.TabIndex = 2
        Me.lstCriteria.Visible = False
        '
        'frmPlanning
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(2006, 1099)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmPlanning"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Planningsbord"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.vsPlanning, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
