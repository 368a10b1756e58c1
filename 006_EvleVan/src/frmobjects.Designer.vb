<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmobjects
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmobjects))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnBtNew = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.mnBtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnBTPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnbtNew1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbYear = New System.Windows.Forms.ToolStripComboBox()
        Me.txtYear = New System.Windows.Forms.ToolStripTextBox()
        Me.btYear = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.vs)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1524, 939)
        Me.Panel2.TabIndex = 12
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.ColumnInfo = "12,1,0,0,0,85,Columns:2{Style:""TextAlign:GeneralCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.CellRange
        Me.vs.ShowCellLabels = True
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(1524, 939)
        Me.vs.TabIndex = 0
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBtNew, Me.mnbtSave, Me.mnbtDelete, Me.mnBtPrint, Me.mnBTPreview, Me.ToolStripSeparator1, Me.ToolStripButton1, Me.ToolStripLabel1, Me.cbYear, Me.txtYear, Me.btYear, Me.ToolStripSeparator2, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1524, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnBtNew
        '
        Me.mnBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtNew.Image = My.Resources.Resources.new_32
        Me.mnBtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtNew.Name = "mnBtNew"
        Me.mnBtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnBtNew.Text = "nieuw object"
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Bewaren"
        Me.mnbtSave.ToolTipText = "Bewaren"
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
        'mnBtPrint
        '
        Me.mnBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtPrint.Image = My.Resources.Resources.print_32
        Me.mnBtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtPrint.Name = "mnBtPrint"
        Me.mnBtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnBtPrint.Text = "Afdrukken"
        '
        'mnBTPreview
        '
        Me.mnBTPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew1})
        Me.mnBTPreview.Image = My.Resources.Resources.preview_32
        Me.mnBTPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTPreview.Name = "mnBTPreview"
        Me.mnBTPreview.Size = New System.Drawing.Size(53, 36)
        Me.mnBTPreview.Text = "Afdrukvoorbeeld"
        '
        'mnbtNew1
        '
        Me.mnbtNew1.Name = "mnbtNew1"
        Me.mnbtNew1.Size = New System.Drawing.Size(155, 30)
        Me.mnbtNew1.Text = "Scherm"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.sortAZ_32
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(24, 36)
        Me.ToolStripButton1.Text = "Sort"
        Me.ToolStripButton1.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(164, 36)
        Me.ToolStripLabel1.Text = "Sectie's voor jaartal"
        '
        'cbYear
        '
        Me.cbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbYear.Name = "cbYear"
        Me.cbYear.Size = New System.Drawing.Size(180, 39)
        Me.cbYear.Visible = False
        '
        'txtYear
        '
        Me.txtYear.Name = "txtYear"
        Me.txtYear.ReadOnly = True
        Me.txtYear.Size = New System.Drawing.Size(148, 39)
        '
        'btYear
        '
        Me.btYear.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btYear.Image = My.Resources.Resources.arrow_combo_24
        Me.btYear.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btYear.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btYear.Name = "btYear"
        Me.btYear.Size = New System.Drawing.Size(28, 36)
        Me.btYear.Text = "Selecteer jaartal"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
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
        'frmobjects
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1524, 978)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1191, 742)
        Me.Name = "frmobjects"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Objecten"
        Me.Panel2.ResumeLayout(False)
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents mnBtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnbtNew1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbYear As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtYear As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btYear As System.Windows.Forms.ToolStripButton
End Class
