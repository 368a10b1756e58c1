<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCustomerPayStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCustomerPayStatus))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.optDesc = New System.Windows.Forms.RadioButton()
        Me.optASC = New System.Windows.Forms.RadioButton()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btInvoice = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnbtCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbInvoiceGroup = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.Panel1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.optDesc)
        Me.Panel1.Controls.Add(Me.optASC)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 700)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(906, 77)
        Me.Panel1.TabIndex = 15
        '
        'optDesc
        '
        Me.optDesc.Image = Global.ZenneRo.My.Resources.Resources.SORTDES
        Me.optDesc.Location = New System.Drawing.Point(80, 17)
        Me.optDesc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optDesc.Name = "optDesc"
        Me.optDesc.Size = New System.Drawing.Size(58, 38)
        Me.optDesc.TabIndex = 13
        Me.optDesc.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optDesc.UseVisualStyleBackColor = True
        '
        'optASC
        '
        Me.optASC.Checked = True
        Me.optASC.Image = Global.ZenneRo.My.Resources.Resources.SORTASC
        Me.optASC.Location = New System.Drawing.Point(12, 17)
        Me.optASC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.optASC.Name = "optASC"
        Me.optASC.Size = New System.Drawing.Size(58, 38)
        Me.optASC.TabIndex = 12
        Me.optASC.TabStop = True
        Me.optASC.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.optASC.UseVisualStyleBackColor = True
        '
        'vs
        '
        Me.vs.AllowEditing = False
        Me.vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Free
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.ExtendLastCol = True
        Me.vs.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.None
        Me.vs.HighLight = C1.Win.C1FlexGrid.HighLightEnum.Never
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(906, 661)
        Me.vs.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.vs.TabIndex = 17
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'SaveFileDialog1
        '
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZenneRo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(24, 24)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbInvoiceGroup, Me.ToolStripSeparator4, Me.btPrint, Me.btPreview, Me.ToolStripSeparator1, Me.btInvoice, Me.ToolStripSeparator2, Me.btExport, Me.ToolStripSeparator3, Me.mnbtCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(906, 39)
        Me.ToolStrip1.TabIndex = 16
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = Global.ZenneRo.My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.Image = Global.ZenneRo.My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btInvoice
        '
        Me.btInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btInvoice.Image = Global.ZenneRo.My.Resources.Resources.invoice_32
        Me.btInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btInvoice.Name = "btInvoice"
        Me.btInvoice.Size = New System.Drawing.Size(36, 36)
        Me.btInvoice.Text = "Toon factuur"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = Global.ZenneRo.My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "exporteer naar exel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtCancel
        '
        Me.mnbtCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtCancel.Image = Global.ZenneRo.My.Resources.Resources.exit_32
        Me.mnbtCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtCancel.Name = "mnbtCancel"
        Me.mnbtCancel.Size = New System.Drawing.Size(36, 36)
        Me.mnbtCancel.Text = "Annuleren"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(136, 36)
        Me.ToolStripLabel1.Text = "Factuur groep : "
        '
        'cbInvoiceGroup
        '
        Me.cbInvoiceGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInvoiceGroup.Name = "cbInvoiceGroup"
        Me.cbInvoiceGroup.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'frmCustomerPayStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(906, 777)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmCustomerPayStatus"
        Me.Text = "Betalings status klant"
        Me.Panel1.ResumeLayout(False)
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btInvoice As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents optDesc As System.Windows.Forms.RadioButton
    Friend WithEvents optASC As System.Windows.Forms.RadioButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbInvoiceGroup As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
End Class
