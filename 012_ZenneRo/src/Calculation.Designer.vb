Partial Class Calculation
    Inherits System.Windows.Forms.UserControl

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Calculation))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNew = New System.Windows.Forms.ToolStripButton()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripSplitButton()
        Me.AlleCommentaarVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Subotaal0VerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleLijnenVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAddProduct = New System.Windows.Forms.ToolStripButton()
        Me.btAddComment = New System.Windows.Forms.ToolStripButton()
        Me.btAnnulation = New System.Windows.Forms.ToolStripButton()
        Me.btDetectRent = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btTransfert = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TransfererenNaarKlantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransfererNaarReservatieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btDocument = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btTicket = New System.Windows.Forms.ToolStripButton()
        Me.FactuurToolStripMenuItem = New System.Windows.Forms.ToolStripSplitButton()
        Me.FactuurVoorBedrijfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.FactuurVoorTouroperatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.VoorschotFactuurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoorschotFactuurrestbedragToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.FactuurVervangenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToevoegenAanFactuurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrintOverviewOnTicket = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCATAddBarcode = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtTotal = New System.Windows.Forms.TextBox()
        Me.lblSplitPrice = New System.Windows.Forms.Label()
        Me.chkAutodiscount = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowAddNew = True
        Me.vs.AllowDelete = True
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Spill
        Me.vs.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.ExtendLastCol = True
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(966, 416)
        Me.vs.TabIndex = 0
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btAddProduct, Me.btAddComment, Me.btAnnulation, Me.btDetectRent, Me.ToolStripSeparator2, Me.ToolStripDropDownButton1, Me.btTransfert, Me.btDocument, Me.ToolStripSeparator3, Me.btTicket, Me.FactuurToolStripMenuItem, Me.ToolStripSeparator4, Me.btPrintOverviewOnTicket, Me.ToolStripButton1, Me.ToolStripButton2, Me.ToolStripSeparator5, Me.btCATAddBarcode})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 549)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(966, 39)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNew
        '
        Me.btNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNew.Image = My.Resources.Resources.new_32
        Me.btNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNew.Name = "btNew"
        Me.btNew.Size = New System.Drawing.Size(36, 36)
        Me.btNew.Text = "Nieuwe berekening"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "Berekening bewaren"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AlleCommentaarVerwijderenToolStripMenuItem, Me.Subotaal0VerwijderenToolStripMenuItem, Me.AlleLijnenVerwijderenToolStripMenuItem})
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(53, 36)
        Me.btDelete.Text = "Huidige lijn verwijderen"
        '
        'AlleCommentaarVerwijderenToolStripMenuItem
        '
        Me.AlleCommentaarVerwijderenToolStripMenuItem.Name = "AlleCommentaarVerwijderenToolStripMenuItem"
        Me.AlleCommentaarVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(325, 30)
        Me.AlleCommentaarVerwijderenToolStripMenuItem.Text = "Alle commentaar verwijderen"
        '
        'Subotaal0VerwijderenToolStripMenuItem
        '
        Me.Subotaal0VerwijderenToolStripMenuItem.Name = "Subotaal0VerwijderenToolStripMenuItem"
        Me.Subotaal0VerwijderenToolStripMenuItem.Size = New System.Drawing.Size(325, 30)
        Me.Subotaal0VerwijderenToolStripMenuItem.Text = "Subotaal ""0"" verwijderen"
        '
        'AlleLijnenVerwijderenToolStripMenuItem
        '
        Me.AlleLijnenVerwijderenToolStripMenuItem.Name = "AlleLijnenVerwijderenToolStripMenuItem"
        Me.AlleLijnenVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(325, 30)
        Me.AlleLijnenVerwijderenToolStripMenuItem.Text = "Alle lijnen verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btAddProduct
        '
        Me.btAddProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddProduct.Image = My.Resources.Resources.products_32
        Me.btAddProduct.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddProduct.Name = "btAddProduct"
        Me.btAddProduct.Size = New System.Drawing.Size(36, 36)
        Me.btAddProduct.Text = "Product toevoegen"
        '
        'btAddComment
        '
        Me.btAddComment.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddComment.Image = My.Resources.Resources.write_32
        Me.btAddComment.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddComment.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddComment.Name = "btAddComment"
        Me.btAddComment.Size = New System.Drawing.Size(36, 36)
        Me.btAddComment.Text = "Commentaar ingeven"
        '
        'btAnnulation
        '
        Me.btAnnulation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAnnulation.Image = My.Resources.Resources.annulatieverzekering_32
        Me.btAnnulation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAnnulation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAnnulation.Name = "btAnnulation"
        Me.btAnnulation.Size = New System.Drawing.Size(36, 36)
        Me.btAnnulation.Text = "Annulatie verzekering (her)berekenen."
        '
        'btDetectRent
        '
        Me.btDetectRent.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDetectRent.Image = My.Resources.Resources.rent_32
        Me.btDetectRent.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDetectRent.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDetectRent.Name = "btDetectRent"
        Me.btDetectRent.Size = New System.Drawing.Size(36, 36)
        Me.btDetectRent.Text = "Detecteer verhuurproducten"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem16, Me.ToolStripMenuItem15, Me.ToolStripMenuItem14, Me.ToolStripMenuItem13, Me.ToolStripMenuItem6, Me.ToolStripMenuItem9, Me.ToolStripMenuItem11, Me.ToolStripMenuItem10, Me.ToolStripMenuItem8, Me.ToolStripMenuItem7, Me.ToolStripMenuItem3, Me.ToolStripMenuItem2})
        Me.ToolStripDropDownButton1.Image = My.Resources.Resources.discount_30
        Me.ToolStripDropDownButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(48, 36)
        Me.ToolStripDropDownButton1.Text = "Kortingspercentage"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem16.Text = "6/7*"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem15.Text = "6/7"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem14.Text = "4/5*"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem13.Text = "4/5"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(135, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem9.Text = "-?%"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem11.Text = "-50%"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem10.Text = "-40%"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem8.Text = "-30%"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem7.Text = "-20%"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem3.Text = "-15%"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(138, 30)
        Me.ToolStripMenuItem2.Text = "-10%"
        '
        'btTransfert
        '
        Me.btTransfert.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btTransfert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TransfererenNaarKlantToolStripMenuItem, Me.TransfererNaarReservatieToolStripMenuItem})
        Me.btTransfert.Image = My.Resources.Resources.transfert_32
        Me.btTransfert.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btTransfert.Name = "btTransfert"
        Me.btTransfert.Size = New System.Drawing.Size(38, 36)
        Me.btTransfert.Text = "Rekening transfereren "
        '
        'TransfererenNaarKlantToolStripMenuItem
        '
        Me.TransfererenNaarKlantToolStripMenuItem.Image = My.Resources.Resources.customer_32
        Me.TransfererenNaarKlantToolStripMenuItem.Name = "TransfererenNaarKlantToolStripMenuItem"
        Me.TransfererenNaarKlantToolStripMenuItem.Size = New System.Drawing.Size(310, 30)
        Me.TransfererenNaarKlantToolStripMenuItem.Text = "Transfereren naar klant"
        Me.TransfererenNaarKlantToolStripMenuItem.Visible = False
        '
        'TransfererNaarReservatieToolStripMenuItem
        '
        Me.TransfererNaarReservatieToolStripMenuItem.Image = My.Resources.Resources.Calendar
        Me.TransfererNaarReservatieToolStripMenuItem.Name = "TransfererNaarReservatieToolStripMenuItem"
        Me.TransfererNaarReservatieToolStripMenuItem.Size = New System.Drawing.Size(310, 30)
        Me.TransfererNaarReservatieToolStripMenuItem.Text = "Transfereren naar reservatie"
        '
        'btDocument
        '
        Me.btDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDocument.Image = My.Resources.Resources.offer_32
        Me.btDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDocument.Name = "btDocument"
        Me.btDocument.Size = New System.Drawing.Size(36, 36)
        Me.btDocument.Text = "Offerte"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btTicket
        '
        Me.btTicket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btTicket.Image = My.Resources.Resources.ticket_32
        Me.btTicket.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btTicket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btTicket.Name = "btTicket"
        Me.btTicket.Size = New System.Drawing.Size(36, 36)
        Me.btTicket.Text = "Rekening"
        '
        'FactuurToolStripMenuItem
        '
        Me.FactuurToolStripMenuItem.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.FactuurToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FactuurVoorBedrijfToolStripMenuItem, Me.ToolStripMenuItem5, Me.FactuurVoorTouroperatorToolStripMenuItem, Me.ToolStripMenuItem4, Me.VoorschotFactuurToolStripMenuItem, Me.VoorschotFactuurrestbedragToolStripMenuItem, Me.ToolStripMenuItem1, Me.FactuurVervangenToolStripMenuItem, Me.ToevoegenAanFactuurToolStripMenuItem})
        Me.FactuurToolStripMenuItem.Image = My.Resources.Resources.invoice_32
        Me.FactuurToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FactuurToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.FactuurToolStripMenuItem.Name = "FactuurToolStripMenuItem"
        Me.FactuurToolStripMenuItem.Size = New System.Drawing.Size(53, 36)
        Me.FactuurToolStripMenuItem.Text = "Factuur maken"
        '
        'FactuurVoorBedrijfToolStripMenuItem
        '
        Me.FactuurVoorBedrijfToolStripMenuItem.Name = "FactuurVoorBedrijfToolStripMenuItem"
        Me.FactuurVoorBedrijfToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.FactuurVoorBedrijfToolStripMenuItem.Text = "Factuur voor bedrijf"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(335, 6)
        '
        'FactuurVoorTouroperatorToolStripMenuItem
        '
        Me.FactuurVoorTouroperatorToolStripMenuItem.Name = "FactuurVoorTouroperatorToolStripMenuItem"
        Me.FactuurVoorTouroperatorToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.FactuurVoorTouroperatorToolStripMenuItem.Text = "Factuur voor touroperator"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(335, 6)
        '
        'VoorschotFactuurToolStripMenuItem
        '
        Me.VoorschotFactuurToolStripMenuItem.Name = "VoorschotFactuurToolStripMenuItem"
        Me.VoorschotFactuurToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.VoorschotFactuurToolStripMenuItem.Text = "Voorschot factuur"
        '
        'VoorschotFactuurrestbedragToolStripMenuItem
        '
        Me.VoorschotFactuurrestbedragToolStripMenuItem.Name = "VoorschotFactuurrestbedragToolStripMenuItem"
        Me.VoorschotFactuurrestbedragToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.VoorschotFactuurrestbedragToolStripMenuItem.Text = "Voorschot factuur (restbedrag)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(335, 6)
        '
        'FactuurVervangenToolStripMenuItem
        '
        Me.FactuurVervangenToolStripMenuItem.Name = "FactuurVervangenToolStripMenuItem"
        Me.FactuurVervangenToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.FactuurVervangenToolStripMenuItem.Text = "Factuur vervangen"
        '
        'ToevoegenAanFactuurToolStripMenuItem
        '
        Me.ToevoegenAanFactuurToolStripMenuItem.Name = "ToevoegenAanFactuurToolStripMenuItem"
        Me.ToevoegenAanFactuurToolStripMenuItem.Size = New System.Drawing.Size(338, 30)
        Me.ToevoegenAanFactuurToolStripMenuItem.Text = "Toevoegen aan factuur"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btPrintOverviewOnTicket
        '
        Me.btPrintOverviewOnTicket.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintOverviewOnTicket.Image = My.Resources.Resources.print_32
        Me.btPrintOverviewOnTicket.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintOverviewOnTicket.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintOverviewOnTicket.Name = "btPrintOverviewOnTicket"
        Me.btPrintOverviewOnTicket.Size = New System.Drawing.Size(36, 36)
        Me.btPrintOverviewOnTicket.Text = "print"
        Me.btPrintOverviewOnTicket.ToolTipText = "Overzicht afdrukken op ticket"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.clipboard_all_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Kopieer berekening naar klembord als een tekening"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.clipboard_partial_32
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.ToolTipText = "kopieer berekening naar klembord." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Verwijder de produ" & _
            "cten met subtotaal 0"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'btCATAddBarcode
        '
        Me.btCATAddBarcode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCATAddBarcode.Image = My.Resources.Resources.swimming_pool
        Me.btCATAddBarcode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCATAddBarcode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCATAddBarcode.Name = "btCATAddBarcode"
        Me.btCATAddBarcode.Size = New System.Drawing.Size(36, 36)
        Me.btCATAddBarcode.Text = "zwembad codes toevoegen"
        Me.btCATAddBarcode.Visible = False
        '
        'Label1
        '
        Me.Label1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(711, 18)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 20)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Totaal :"
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.Location = New System.Drawing.Point(785, 12)
        Me.txtTotal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.Size = New System.Drawing.Size(156, 26)
        Me.txtTotal.TabIndex = 3
        '
        'lblSplitPrice
        '
        Me.lblSplitPrice.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSplitPrice.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblSplitPrice.Location = New System.Drawing.Point(218, 18)
        Me.lblSplitPrice.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblSplitPrice.Name = "lblSplitPrice"
        Me.lblSplitPrice.Size = New System.Drawing.Size(485, 28)
        Me.lblSplitPrice.TabIndex = 4
        Me.lblSplitPrice.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSplitPrice.Visible = False
        '
        'chkAutodiscount
        '
        Me.chkAutodiscount.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkAutodiscount.AutoSize = True
        Me.chkAutodiscount.Checked = True
        Me.chkAutodiscount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkAutodiscount.Location = New System.Drawing.Point(20, 22)
        Me.chkAutodiscount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutodiscount.Name = "chkAutodiscount"
        Me.chkAutodiscount.Size = New System.Drawing.Size(56, 24)
        Me.chkAutodiscount.TabIndex = 5
        Me.chkAutodiscount.Text = "AK"
        Me.chkAutodiscount.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vs)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(966, 416)
        Me.Panel1.TabIndex = 6
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkAutodiscount)
        Me.Panel2.Controls.Add(Me.lblSplitPrice)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel2.Location = New System.Drawing.Point(0, 493)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(966, 56)
        Me.Panel2.TabIndex = 7
        '
        'Calculation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "Calculation"
        Me.Size = New System.Drawing.Size(966, 588)
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
