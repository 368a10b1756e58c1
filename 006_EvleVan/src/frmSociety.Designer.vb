<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSociety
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSociety))
        Me.vsSetup = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnubtnSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnuItemPreviewScreen = New System.Windows.Forms.ToolStripMenuItem()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        CType(Me.vsSetup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vsSetup
        '
        Me.vsSetup.ColumnInfo = "2,1,0,0,0,85,Columns:"
        Me.vsSetup.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsSetup.ExtendLastCol = True
        Me.vsSetup.Location = New System.Drawing.Point(0, 39)
        Me.vsSetup.Name = "vsSetup"
        Me.vsSetup.Rows.Count = 22
        Me.vsSetup.Rows.DefaultSize = 17
        Me.vsSetup.Size = New System.Drawing.Size(376, 523)
        Me.vsSetup.TabIndex = 6
        Me.vsSetup.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnubtnSave, Me.mnbtPrint, Me.mnbtPreview, Me.ToolStripSeparator1, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(376, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnubtnSave
        '
        Me.mnubtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnubtnSave.Image = My.Resources.Resources.save_32
        Me.mnubtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnubtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnubtnSave.Name = "mnubtnSave"
        Me.mnubtnSave.Size = New System.Drawing.Size(36, 36)
        Me.mnubtnSave.Text = "Bewaren"
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.Image = My.Resources.Resources.print_32
        Me.mnbtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrint.Text = "Afdrukken"
        '
        'mnbtPreview
        '
        Me.mnbtPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuItemPreviewScreen})
        Me.mnbtPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(48, 36)
        Me.mnbtPreview.Text = "Scherm"
        '
        'mnuItemPreviewScreen
        '
        Me.mnuItemPreviewScreen.Name = "mnuItemPreviewScreen"
        Me.mnuItemPreviewScreen.Size = New System.Drawing.Size(152, 22)
        Me.mnuItemPreviewScreen.Text = "Scherm"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'frmSociety
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(376, 562)
        Me.Controls.Add(Me.vsSetup)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSociety"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ondernemings gegevens"
        CType(Me.vsSetup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnubtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents vsSetup As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnuItemPreviewScreen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
