<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListingPayements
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListingPayements))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btNew = New System.Windows.Forms.ToolStripButton()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbInvoiceGroup = New System.Windows.Forms.ToolStripComboBox()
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
        Me.btMethods = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtListDescription = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbType = New System.Windows.Forms.ToolStripComboBox()
        Me.txtType = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectType = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbMethods = New System.Windows.Forms.ComboBox()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btSave, Me.btDelete, Me.ToolStripSeparator8, Me.btSearch, Me.ToolStripLabel2, Me.cbInvoiceGroup, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.btExport, Me.ToolStripSeparator2, Me.btInvoice, Me.btCustomer, Me.btReservation, Me.ToolStripSeparator3, Me.btMethods, Me.ToolStripSeparator4, Me.btColumn, Me.ToolStripSeparator5, Me.ToolStripLabel1, Me.txtListDescription, Me.ToolStripSeparator6, Me.cbType, Me.txtType, Me.btSelectType, Me.ToolStripSeparator7, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1665, 39)
        Me.ToolStrip1.TabIndex = 26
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
        Me.btNew.Text = "Nieuw"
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
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'btSearch
        '
        Me.btSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSearch.Image = My.Resources.Resources.find_32
        Me.btSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(36, 36)
        Me.btSearch.Text = "Zoeken"
        Me.btSearch.ToolTipText = "Zoeken"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(131, 36)
        Me.ToolStripLabel2.Text = "Factuur groep :"
        '
        'cbInvoiceGroup
        '
        Me.cbInvoiceGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInvoiceGroup.Name = "cbInvoiceGroup"
        Me.cbInvoiceGroup.Size = New System.Drawing.Size(121, 39)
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
        Me.btPreview.Image = My.Resources.Resources.print_32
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
        'btMethods
        '
        Me.btMethods.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btMethods.Image = My.Resources.Resources.euro_32
        Me.btMethods.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btMethods.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btMethods.Name = "btMethods"
        Me.btMethods.Size = New System.Drawing.Size(50, 36)
        Me.btMethods.Text = "Betaalmethodes"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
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
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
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
        Me.txtListDescription.Size = New System.Drawing.Size(200, 39)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'cbType
        '
        Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbType.Items.AddRange(New Object() {"Alle betalingen", "Zonder klantenrekening", "Enkel klantenrekening"})
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(111, 39)
        Me.cbType.Visible = False
        '
        'txtType
        '
        Me.txtType.Name = "txtType"
        Me.txtType.ReadOnly = True
        Me.txtType.Size = New System.Drawing.Size(168, 39)
        '
        'btSelectType
        '
        Me.btSelectType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectType.Image = My.Resources.Resources.arrow_combo_241
        Me.btSelectType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectType.Name = "btSelectType"
        Me.btSelectType.Size = New System.Drawing.Size(28, 36)
        Me.btSelectType.Text = "Selecteer type"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cbMethods)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 844)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1665, 101)
        Me.Panel1.TabIndex = 25
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(24, 12)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(356, 20)
        Me.Label1.TabIndex = 14
        Me.Label1.Text = "Wijzigingen worden pas doorgevoerd bij bewaren!"
        '
        'cbMethods
        '
        Me.cbMethods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMethods.FormattingEnabled = True
        Me.cbMethods.Location = New System.Drawing.Point(18, 51)
        Me.cbMethods.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbMethods.Name = "cbMethods"
        Me.cbMethods.Size = New System.Drawing.Size(149, 28)
        Me.cbMethods.TabIndex = 13
        Me.cbMethods.Visible = False
        '
        'vs
        '
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(1665, 805)
        Me.vs.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.vs.TabIndex = 27
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'frmListingPayements
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1665, 945)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmListingPayements"
        Me.ShowInTaskbar = False
        Me.Text = "Betalingen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btInvoice As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtListDescription As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btMethods As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbMethods As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents cbType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtType As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectType As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbInvoiceGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Methods As System.Windows.Forms.ToolStripMenuItem
End Class
