<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsections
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmsections))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnbtNew = New System.Windows.Forms.ToolStripButton()
        Me.mnbtsave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew, Me.mnbtsave, Me.mnbtDelete, Me.mnbtPrint, Me.mnbtPreview, Me.ToolStripSeparator1, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(492, 39)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtNew
        '
        Me.mnbtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNew.Image = My.Resources.Resources.new_32
        Me.mnbtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNew.Name = "mnbtNew"
        Me.mnbtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNew.Text = "Nieuwe sectie"
        '
        'mnbtsave
        '
        Me.mnbtsave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtsave.Image = My.Resources.Resources.save_32
        Me.mnbtsave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtsave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtsave.Name = "mnbtsave"
        Me.mnbtsave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtsave.Text = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "Verwijderen"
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
        Me.mnbtPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.mnbtPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(48, 36)
        Me.mnbtPreview.Text = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(114, 22)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vs.ColumnInfo = "3,1,0,0,0,85,Columns:"
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.ExtendLastCol = True
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Cell
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(492, 427)
        Me.vs.TabIndex = 13
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'frmsections
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(492, 466)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmsections"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Secties"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnbtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtsave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
