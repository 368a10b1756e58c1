<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorksheets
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWorksheets))
        Me.tvSheet = New System.Windows.Forms.TreeView()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtInternal = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.vsTime = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.vsProducts = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.lblCustomer = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.dtinvoicefrom = New System.Windows.Forms.DateTimePicker()
        Me.btCalendar = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNew = New System.Windows.Forms.ToolStripSplitButton()
        Me.DuplicateWorksheetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtProduct = New System.Windows.Forms.ToolStripButton()
        Me.mnbtComment = New System.Windows.Forms.ToolStripButton()
        Me.btCustomer = New System.Windows.Forms.ToolStripSplitButton()
        Me.KlantWijzigenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btGetdocument = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btInvoice = New System.Windows.Forms.ToolStripDropDownButton()
        Me.RapportFacturereToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenstaandeRapportenFacturerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblOpen = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.lblCurrentID = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.Dupliceer12xperMaandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.vsTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsProducts, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tvSheet
        '
        Me.tvSheet.Dock = System.Windows.Forms.DockStyle.Left
        Me.tvSheet.HideSelection = False
        Me.tvSheet.Location = New System.Drawing.Point(0, 39)
        Me.tvSheet.Margin = New System.Windows.Forms.Padding(4)
        Me.tvSheet.Name = "tvSheet"
        Me.tvSheet.Size = New System.Drawing.Size(287, 679)
        Me.tvSheet.TabIndex = 23
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(304, 102)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 17)
        Me.Label1.TabIndex = 24
        Me.Label1.Text = "Werktijd"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(304, 271)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(73, 17)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = "Producten"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(304, 508)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Interne nota"
        '
        'txtInternal
        '
        Me.txtInternal.BackColor = System.Drawing.Color.White
        Me.txtInternal.Location = New System.Drawing.Point(397, 508)
        Me.txtInternal.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInternal.Multiline = True
        Me.txtInternal.Name = "txtInternal"
        Me.txtInternal.Size = New System.Drawing.Size(635, 107)
        Me.txtInternal.TabIndex = 27
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(304, 630)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(71, 17)
        Me.Label4.TabIndex = 28
        Me.Label4.Text = "Gebruiker"
        '
        'txtUser
        '
        Me.txtUser.BackColor = System.Drawing.Color.White
        Me.txtUser.Location = New System.Drawing.Point(397, 626)
        Me.txtUser.Margin = New System.Windows.Forms.Padding(4)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.ReadOnly = True
        Me.txtUser.Size = New System.Drawing.Size(187, 22)
        Me.txtUser.TabIndex = 29
        '
        'vsTime
        '
        Me.vsTime.AllowAddNew = True
        Me.vsTime.AllowDelete = True
        Me.vsTime.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsTime.ColumnInfo = resources.GetString("vsTime.ColumnInfo")
        Me.vsTime.ExtendLastCol = True
        Me.vsTime.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.vsTime.Location = New System.Drawing.Point(304, 122)
        Me.vsTime.Margin = New System.Windows.Forms.Padding(4)
        Me.vsTime.Name = "vsTime"
        Me.vsTime.Rows.Count = 1
        Me.vsTime.Rows.DefaultSize = 17
        Me.vsTime.ShowCursor = True
        Me.vsTime.Size = New System.Drawing.Size(728, 144)
        Me.vsTime.TabIndex = 30
        Me.vsTime.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'vsProducts
        '
        Me.vsProducts.AllowDelete = True
        Me.vsProducts.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsProducts.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Nodes
        Me.vsProducts.ColumnInfo = resources.GetString("vsProducts.ColumnInfo")
        Me.vsProducts.Location = New System.Drawing.Point(308, 290)
        Me.vsProducts.Margin = New System.Windows.Forms.Padding(4)
        Me.vsProducts.Name = "vsProducts"
        Me.vsProducts.Rows.Count = 1
        Me.vsProducts.Rows.DefaultSize = 17
        Me.vsProducts.ShowCursor = True
        Me.vsProducts.Size = New System.Drawing.Size(724, 196)
        Me.vsProducts.TabIndex = 31
        Me.vsProducts.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(304, 71)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(57, 17)
        Me.Label5.TabIndex = 32
        Me.Label5.Text = "Datum :"
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.Location = New System.Drawing.Point(371, 68)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(149, 22)
        Me.txtDate.TabIndex = 33
        '
        'lblCustomer
        '
        Me.lblCustomer.AutoSize = True
        Me.lblCustomer.Location = New System.Drawing.Point(585, 71)
        Me.lblCustomer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(16, 17)
        Me.lblCustomer.TabIndex = 34
        Me.lblCustomer.Text = "?"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Red
        Me.Label6.Location = New System.Drawing.Point(884, 71)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(139, 20)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "gefactureerd!"
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(585, 98)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(128, 17)
        Me.Label7.TabIndex = 37
        Me.Label7.Text = "Factureren vanaf : "
        '
        'dtinvoicefrom
        '
        Me.dtinvoicefrom.Location = New System.Drawing.Point(723, 94)
        Me.dtinvoicefrom.Margin = New System.Windows.Forms.Padding(4)
        Me.dtinvoicefrom.Name = "dtinvoicefrom"
        Me.dtinvoicefrom.Size = New System.Drawing.Size(259, 22)
        Me.dtinvoicefrom.TabIndex = 38
        '
        'btCalendar
        '
        Me.btCalendar.Enabled = False
        Me.btCalendar.Image = My.Resources.Resources.kalender_32
        Me.btCalendar.Location = New System.Drawing.Point(528, 65)
        Me.btCalendar.Margin = New System.Windows.Forms.Padding(4)
        Me.btCalendar.Name = "btCalendar"
        Me.btCalendar.Size = New System.Drawing.Size(35, 27)
        Me.btCalendar.TabIndex = 36
        Me.btCalendar.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.mnbtProduct, Me.mnbtComment, Me.btCustomer, Me.ToolStripSeparator3, Me.btGetdocument, Me.ToolStripSeparator4, Me.btInvoice, Me.ToolStripSeparator5, Me.lblOpen, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.lblCurrentID, Me.ToolStripSeparator7, Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1055, 39)
        Me.ToolStrip1.TabIndex = 21
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNew
        '
        Me.btNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNew.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DuplicateWorksheetToolStripMenuItem, Me.Dupliceer12xperMaandToolStripMenuItem})
        Me.btNew.Image = My.Resources.Resources.new_32
        Me.btNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNew.Name = "btNew"
        Me.btNew.Size = New System.Drawing.Size(51, 36)
        Me.btNew.Text = "Nieuw"
        '
        'DuplicateWorksheetToolStripMenuItem
        '
        Me.DuplicateWorksheetToolStripMenuItem.Name = "DuplicateWorksheetToolStripMenuItem"
        Me.DuplicateWorksheetToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.DuplicateWorksheetToolStripMenuItem.Text = "Dupliceer worksheet"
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
        Me.btPreview.Image = My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtProduct
        '
        Me.mnbtProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtProduct.Image = My.Resources.Resources.products_32
        Me.mnbtProduct.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtProduct.Name = "mnbtProduct"
        Me.mnbtProduct.Size = New System.Drawing.Size(36, 36)
        Me.mnbtProduct.Text = "Product toevoegen"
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
        'btCustomer
        '
        Me.btCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomer.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KlantWijzigenToolStripMenuItem})
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(51, 36)
        Me.btCustomer.Text = "Klant"
        '
        'KlantWijzigenToolStripMenuItem
        '
        Me.KlantWijzigenToolStripMenuItem.Name = "KlantWijzigenToolStripMenuItem"
        Me.KlantWijzigenToolStripMenuItem.Size = New System.Drawing.Size(177, 26)
        Me.KlantWijzigenToolStripMenuItem.Text = "Klant wijzigen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btGetdocument
        '
        Me.btGetdocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetdocument.Image = My.Resources.Resources.add_document_32
        Me.btGetdocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetdocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetdocument.Name = "btGetdocument"
        Me.btGetdocument.Size = New System.Drawing.Size(36, 36)
        Me.btGetdocument.Text = "Rapport opmaken"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btInvoice
        '
        Me.btInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btInvoice.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RapportFacturereToolStripMenuItem, Me.OpenstaandeRapportenFacturerenToolStripMenuItem, Me.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem, Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem})
        Me.btInvoice.Image = My.Resources.Resources.invoice_32
        Me.btInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btInvoice.Name = "btInvoice"
        Me.btInvoice.Size = New System.Drawing.Size(46, 36)
        Me.btInvoice.Text = "Factureren"
        '
        'RapportFacturereToolStripMenuItem
        '
        Me.RapportFacturereToolStripMenuItem.Name = "RapportFacturereToolStripMenuItem"
        Me.RapportFacturereToolStripMenuItem.Size = New System.Drawing.Size(404, 26)
        Me.RapportFacturereToolStripMenuItem.Text = "Rapport factureren"
        '
        'OpenstaandeRapportenFacturerenToolStripMenuItem
        '
        Me.OpenstaandeRapportenFacturerenToolStripMenuItem.Name = "OpenstaandeRapportenFacturerenToolStripMenuItem"
        Me.OpenstaandeRapportenFacturerenToolStripMenuItem.Size = New System.Drawing.Size(404, 26)
        Me.OpenstaandeRapportenFacturerenToolStripMenuItem.Text = "Openstaande rapporten factureren"
        '
        'OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem
        '
        Me.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.Name = "OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem"
        Me.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.Size = New System.Drawing.Size(404, 26)
        Me.OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem.Text = "Openstaande rapporten van een klant factureren"
        '
        'RapportenOpLaatsteFactuurToevoegenToolStripMenuItem
        '
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.CheckOnClick = True
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Name = "RapportenOpLaatsteFactuurToevoegenToolStripMenuItem"
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Size = New System.Drawing.Size(404, 26)
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.Text = "Rapporten op laatste factuur toevoegen"
        Me.RapportenOpLaatsteFactuurToevoegenToolStripMenuItem.ToolTipText = "Rapporten worden op de laatste factuur van de klant toegevoegd." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Op voorwaarde dat de f" & _
    "actuur nog niet werd afgesloten of geëxporteerd)" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze instelling kan gewijzigd word" & _
    "en door erop te klikken."
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator5.Visible = False
        '
        'lblOpen
        '
        Me.lblOpen.ForeColor = System.Drawing.Color.Red
        Me.lblOpen.Name = "lblOpen"
        Me.lblOpen.Size = New System.Drawing.Size(175, 36)
        Me.lblOpen.Text = "Openstaande rapporten !"
        Me.lblOpen.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 36)
        Me.ToolStripLabel1.Text = "ID : "
        '
        'lblCurrentID
        '
        Me.lblCurrentID.Name = "lblCurrentID"
        Me.lblCurrentID.Size = New System.Drawing.Size(16, 36)
        Me.lblCurrentID.Text = "?"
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
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'Dupliceer12xperMaandToolStripMenuItem
        '
        Me.Dupliceer12xperMaandToolStripMenuItem.Name = "Dupliceer12xperMaandToolStripMenuItem"
        Me.Dupliceer12xperMaandToolStripMenuItem.Size = New System.Drawing.Size(265, 26)
        Me.Dupliceer12xperMaandToolStripMenuItem.Text = "Dupliceer 12x  (per maand)"
        '
        'frmWorksheets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1055, 718)
        Me.Controls.Add(Me.dtinvoicefrom)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.btCalendar)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblCustomer)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.vsProducts)
        Me.Controls.Add(Me.vsTime)
        Me.Controls.Add(Me.txtUser)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtInternal)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.tvSheet)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmWorksheets"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rapporten"
        CType(Me.vsTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents tvSheet As System.Windows.Forms.TreeView
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtInternal As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtUser As System.Windows.Forms.TextBox
    Friend WithEvents vsTime As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents vsProducts As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btGetdocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btInvoice As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents RapportFacturereToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenstaandeRapportenFacturerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblOpen As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btCalendar As System.Windows.Forms.Button
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents dtinvoicefrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents mnbtComment As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KlantWijzigenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenstaandeRapportenVanEenKlantFacturerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RapportenOpLaatsteFactuurToevoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btNew As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents DuplicateWorksheetToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblCurrentID As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Dupliceer12xperMaandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
