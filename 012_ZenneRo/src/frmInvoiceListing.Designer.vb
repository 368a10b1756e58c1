Imports C1.Win.C1FlexGrid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInvoiceListing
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoiceListing))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btInvoice = New System.Windows.Forms.ToolStripButton()
        Me.btCustomer = New System.Windows.Forms.ToolStripButton()
        Me.btReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPayement = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrintInvoices = New System.Windows.Forms.ToolStripDropDownButton()
        Me.PrintAlleFacturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MailPrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btPrintenveloppes = New System.Windows.Forms.ToolStripButton()
        Me.btPrintLabels = New System.Windows.Forms.ToolStripButton()
        Me.btBegeleidendebrief = New System.Windows.Forms.ToolStripButton()
        Me.btBetalingsherinnering = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.btAddProducts = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtListDescription = New System.Windows.Forms.ToolStripTextBox()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowDelete = True
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(1386, 965)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.vs.TabIndex = 25
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSearch, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.btExport, Me.ToolStripSeparator2, Me.btInvoice, Me.btCustomer, Me.btReservation, Me.ToolStripSeparator3, Me.btPayement, Me.ToolStripButton2, Me.ToolStripSeparator4, Me.btPrintInvoices, Me.btPrintenveloppes, Me.btPrintLabels, Me.btBegeleidendebrief, Me.btBetalingsherinnering, Me.ToolStripSeparator5, Me.btAddProducts, Me.ToolStripSeparator6, Me.ToolStripLabel1, Me.txtListDescription, Me.btColumn, Me.ToolStripSeparator7, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1386, 39)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSearch
        '
        Me.btSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSearch.Image = My.Resources.Resources.find_32
        Me.btSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(36, 36)
        Me.btSearch.Text = "ToolStripButton1"
        Me.btSearch.ToolTipText = "Zoeken"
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
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(153, 30)
        Me.SchermToolStripMenuItem.Text = "scherm"
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "Export naar Excel"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btInvoice
        '
        Me.btInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btInvoice.Image = My.Resources.Resources.invoice_32
        Me.btInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btInvoice.Name = "btInvoice"
        Me.btInvoice.Size = New System.Drawing.Size(36, 36)
        Me.btInvoice.Text = "Factuur"
        '
        'btCustomer
        '
        Me.btCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(36, 36)
        Me.btCustomer.Text = "Klant"
        '
        'btReservation
        '
        Me.btReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReservation.Image = My.Resources.Resources.reservation_32
        Me.btReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(36, 36)
        Me.btReservation.Text = "Reservering"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btPayement
        '
        Me.btPayement.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPayement.Image = My.Resources.Resources.euro_32
        Me.btPayement.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPayement.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPayement.Name = "btPayement"
        Me.btPayement.Size = New System.Drawing.Size(36, 36)
        Me.btPayement.Text = "Betaling uitvoeren"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.annulatieverzekering_32
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.Text = "Reset betalingscontrole"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btPrintInvoices
        '
        Me.btPrintInvoices.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintInvoices.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintAlleFacturenToolStripMenuItem, Me.MailPrintToolStripMenuItem})
        Me.btPrintInvoices.Image = My.Resources.Resources.printall_32
        Me.btPrintInvoices.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintInvoices.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintInvoices.Name = "btPrintInvoices"
        Me.btPrintInvoices.Size = New System.Drawing.Size(50, 36)
        Me.btPrintInvoices.Text = "Afdrukken of mail"
        '
        'PrintAlleFacturenToolStripMenuItem
        '
        Me.PrintAlleFacturenToolStripMenuItem.Name = "PrintAlleFacturenToolStripMenuItem"
        Me.PrintAlleFacturenToolStripMenuItem.Size = New System.Drawing.Size(272, 30)
        Me.PrintAlleFacturenToolStripMenuItem.Text = "Print alle facturen"
        '
        'MailPrintToolStripMenuItem
        '
        Me.MailPrintToolStripMenuItem.Name = "MailPrintToolStripMenuItem"
        Me.MailPrintToolStripMenuItem.Size = New System.Drawing.Size(272, 30)
        Me.MailPrintToolStripMenuItem.Text = "Mail/Print alle facturen"
        Me.MailPrintToolStripMenuItem.ToolTipText = resources.GetString("MailPrintToolStripMenuItem.ToolTipText")
        '
        'btPrintenveloppes
        '
        Me.btPrintenveloppes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintenveloppes.Image = My.Resources.Resources.enveloppe_32
        Me.btPrintenveloppes.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintenveloppes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintenveloppes.Name = "btPrintenveloppes"
        Me.btPrintenveloppes.Size = New System.Drawing.Size(36, 36)
        Me.btPrintenveloppes.Text = "Enveloppes afdrukken voor de geselecteerde facturen"
        '
        'btPrintLabels
        '
        Me.btPrintLabels.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintLabels.Image = My.Resources.Resources.labels_32
        Me.btPrintLabels.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintLabels.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintLabels.Name = "btPrintLabels"
        Me.btPrintLabels.Size = New System.Drawing.Size(36, 36)
        Me.btPrintLabels.Text = "Labels afdrukken voor de geselecteerde facturen"
        '
        'btBegeleidendebrief
        '
        Me.btBegeleidendebrief.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btBegeleidendebrief.Image = My.Resources.Resources.begeleidendschrijven_30
        Me.btBegeleidendebrief.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btBegeleidendebrief.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btBegeleidendebrief.Name = "btBegeleidendebrief"
        Me.btBegeleidendebrief.Size = New System.Drawing.Size(27, 36)
        Me.btBegeleidendebrief.Text = "Begeleidende brief afdrukken voor de geselecteerde facturen"
        '
        'btBetalingsherinnering
        '
        Me.btBetalingsherinnering.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btBetalingsherinnering.Image = My.Resources.Resources.herinnering_32
        Me.btBetalingsherinnering.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btBetalingsherinnering.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btBetalingsherinnering.Name = "btBetalingsherinnering"
        Me.btBetalingsherinnering.Size = New System.Drawing.Size(27, 36)
        Me.btBetalingsherinnering.Text = "Betalingsherinnering afdrukken voor de geselecteerde facturen"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator5.Visible = False
        '
        'btAddProducts
        '
        Me.btAddProducts.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddProducts.Image = My.Resources.Resources.products_32
        Me.btAddProducts.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddProducts.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddProducts.Name = "btAddProducts"
        Me.btAddProducts.Size = New System.Drawing.Size(36, 36)
        Me.btAddProducts.Text = "Product toevoegen aan de geselecteerde facturen (indien mogelijk)"
        Me.btAddProducts.ToolTipText = "Product toevoegen aan de geselecteerde facturen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " (indien mogelijk)"
        Me.btAddProducts.Visible = False
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(125, 36)
        Me.ToolStripLabel1.Text = "Omschrijving :"
        '
        'txtListDescription
        '
        Me.txtListDescription.Name = "txtListDescription"
        Me.txtListDescription.Size = New System.Drawing.Size(373, 39)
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
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.exit_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Sluiten"
        '
        'frmInvoiceListing
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1386, 1004)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmInvoiceListing"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Facturen"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btInvoice As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPayement As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrintenveloppes As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPrintLabels As System.Windows.Forms.ToolStripButton
    Friend WithEvents btBegeleidendebrief As System.Windows.Forms.ToolStripButton
    Friend WithEvents btBetalingsherinnering As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAddProducts As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtListDescription As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPrintInvoices As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents MailPrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintAlleFacturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
End Class
