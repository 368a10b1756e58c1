<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmloravalues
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmloravalues))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExcel = New System.Windows.Forms.ToolStripButton()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vs.Size = New System.Drawing.Size(473, 558)
        Me.vs.TabIndex = 21
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = Global.EvleVan.My.Resources.Resources.print_32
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
        Me.btPreview.Image = Global.EvleVan.My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(48, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btExcel
        '
        Me.btExcel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExcel.Image = Global.EvleVan.My.Resources.Resources.excell_32
        Me.btExcel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExcel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExcel.Name = "btExcel"
        Me.btExcel.Size = New System.Drawing.Size(36, 36)
        Me.btExcel.Text = "Excel"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.EvleVan.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Sluiten"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.btExcel, Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(473, 39)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'frmloravalues
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(473, 597)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmloravalues"
        Me.Text = "Electra Lora devices"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExcel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
End Class
