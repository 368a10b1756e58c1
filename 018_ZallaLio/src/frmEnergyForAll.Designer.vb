<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEnergyForAll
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEnergyForAll))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.rbCalculation = New System.Windows.Forms.RadioButton()
        Me.rbInvoice = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.rbNoCalculation = New System.Windows.Forms.RadioButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btexcell = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btGetStoredvalues = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btReservation = New System.Windows.Forms.ToolStripButton()
        Me.btCustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.chkAddToInvoice = New System.Windows.Forms.CheckBox()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.chkVoorschotten = New System.Windows.Forms.CheckBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cbTypes = New JalveRix.vircombo()
        Me.btReadValvaDex = New System.Windows.Forms.ToolStripButton()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.vs.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.Both
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vs.Size = New System.Drawing.Size(1387, 619)
        Me.vs.TabIndex = 23
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'rbCalculation
        '
        Me.rbCalculation.AutoSize = True
        Me.rbCalculation.Location = New System.Drawing.Point(17, 44)
        Me.rbCalculation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbCalculation.Name = "rbCalculation"
        Me.rbCalculation.Size = New System.Drawing.Size(571, 21)
        Me.rbCalculation.TabIndex = 24
        Me.rbCalculation.Text = "Berekening (Extra energie producten kunnen aan de reservering worden toegevoegd)"
        Me.rbCalculation.UseVisualStyleBackColor = True
        '
        'rbInvoice
        '
        Me.rbInvoice.AutoSize = True
        Me.rbInvoice.Location = New System.Drawing.Point(17, 73)
        Me.rbInvoice.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbInvoice.Name = "rbInvoice"
        Me.rbInvoice.Size = New System.Drawing.Size(546, 21)
        Me.rbInvoice.TabIndex = 25
        Me.rbInvoice.Text = "Factuur (Extra energie producten kunnen niet toegevoegd worden aan de factuur)"
        Me.rbInvoice.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(597, 49)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(469, 17)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "(Extra Energie producten instellen ? ==> algemene instellingen - energie)"
        '
        'rbNoCalculation
        '
        Me.rbNoCalculation.AutoSize = True
        Me.rbNoCalculation.Checked = True
        Me.rbNoCalculation.Location = New System.Drawing.Point(17, 18)
        Me.rbNoCalculation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.rbNoCalculation.Name = "rbNoCalculation"
        Me.rbNoCalculation.Size = New System.Drawing.Size(470, 21)
        Me.rbNoCalculation.TabIndex = 27
        Me.rbNoCalculation.TabStop = True
        Me.rbNoCalculation.Text = "Geen berekening of factuur maken. (enkel de meterstanden bewaren)"
        Me.rbNoCalculation.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPrint, Me.btPreview, Me.ToolStripSeparator3, Me.btexcell, Me.ToolStripSeparator1, Me.btGetStoredvalues, Me.btReadValvaDex, Me.ToolStripSeparator2, Me.btReservation, Me.btCustomer, Me.ToolStripSeparator4, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1387, 39)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btexcell
        '
        Me.btexcell.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btexcell.Image = My.Resources.Resources.excell_32
        Me.btexcell.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btexcell.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btexcell.Name = "btexcell"
        Me.btexcell.Size = New System.Drawing.Size(36, 36)
        Me.btexcell.Text = "Export naar excell"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btGetStoredvalues
        '
        Me.btGetStoredvalues.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetStoredvalues.Image = My.Resources.Resources.open_32
        Me.btGetStoredvalues.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetStoredvalues.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetStoredvalues.Name = "btGetStoredvalues"
        Me.btGetStoredvalues.Size = New System.Drawing.Size(36, 36)
        Me.btGetStoredvalues.Text = "Meterstanden ophalen (oude en nieuwe stand invullen)"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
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
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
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
        'chkAddToInvoice
        '
        Me.chkAddToInvoice.AutoSize = True
        Me.chkAddToInvoice.Location = New System.Drawing.Point(575, 74)
        Me.chkAddToInvoice.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkAddToInvoice.Name = "chkAddToInvoice"
        Me.chkAddToInvoice.Size = New System.Drawing.Size(448, 21)
        Me.chkAddToInvoice.TabIndex = 28
        Me.chkAddToInvoice.Text = "Toevoegen aan de laatste factuur van de betreffende reservering."
        Me.C1SuperTooltip1.SetToolTip(Me.chkAddToInvoice, resources.GetString("chkAddToInvoice.ToolTip"))
        Me.chkAddToInvoice.UseVisualStyleBackColor = True
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'chkVoorschotten
        '
        Me.chkVoorschotten.AutoSize = True
        Me.chkVoorschotten.Location = New System.Drawing.Point(17, 101)
        Me.chkVoorschotten.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkVoorschotten.Name = "chkVoorschotten"
        Me.chkVoorschotten.Size = New System.Drawing.Size(477, 21)
        Me.chkVoorschotten.TabIndex = 31
        Me.chkVoorschotten.Text = "Voorschotten van het vorige jaar in mindering brengen van de energie."
        Me.C1SuperTooltip1.SetToolTip(Me.chkVoorschotten, resources.GetString("chkVoorschotten.ToolTip"))
        Me.chkVoorschotten.UseVisualStyleBackColor = True
        '
        'Label2
        '
        Me.Label2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1055, 21)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(97, 17)
        Me.Label2.TabIndex = 30
        Me.Label2.Text = "Energie voor :"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cbTypes)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkVoorschotten)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbCalculation)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbInvoice)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkAddToInvoice)
        Me.SplitContainer1.Panel1.Controls.Add(Me.rbNoCalculation)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.vs)
        Me.SplitContainer1.Size = New System.Drawing.Size(1387, 739)
        Me.SplitContainer1.SplitterDistance = 115
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 32
        '
        'cbTypes
        '
        Me.cbTypes.Location = New System.Drawing.Point(1159, 15)
        Me.cbTypes.Margin = New System.Windows.Forms.Padding(5, 5, 5, 5)
        Me.cbTypes.Name = "cbTypes"
        Me.cbTypes.SelectedIndex = -1
        Me.cbTypes.selectedItem = Nothing
        Me.cbTypes.Size = New System.Drawing.Size(212, 32)
        Me.cbTypes.TabIndex = 32
        '
        'btReadValvaDex
        '
        Me.btReadValvaDex.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReadValvaDex.Image = My.Resources.Resources.logo32
        Me.btReadValvaDex.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReadValvaDex.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReadValvaDex.Name = "btReadValvaDex"
        Me.btReadValvaDex.Size = New System.Drawing.Size(36, 36)
        Me.btReadValvaDex.Text = "Uitlezen ValvaDex.net meterstanden"
        '
        'frmEnergyForAll
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1387, 778)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmEnergyForAll"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Energie ingave"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents rbCalculation As System.Windows.Forms.RadioButton
    Friend WithEvents rbInvoice As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btexcell As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbNoCalculation As System.Windows.Forms.RadioButton
    Friend WithEvents btGetStoredvalues As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAddToInvoice As System.Windows.Forms.CheckBox
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkVoorschotten As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents cbTypes As JalveRix.vircombo
    Friend WithEvents btReadValvaDex As System.Windows.Forms.ToolStripButton
End Class
