<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLabels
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLabels))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnBtNew = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBtPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.nmRows = New System.Windows.Forms.NumericUpDown()
        Me.nmCols = New System.Windows.Forms.NumericUpDown()
        Me.nmPageCorY = New System.Windows.Forms.NumericUpDown()
        Me.nmPageCorX = New System.Windows.Forms.NumericUpDown()
        Me.nmPageHeight = New System.Windows.Forms.NumericUpDown()
        Me.nmPageWidth = New System.Windows.Forms.NumericUpDown()
        Me.chkLastRow = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lstItems = New System.Windows.Forms.CheckedListBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.sheet = New System.Windows.Forms.Panel()
        Me.picpan = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.nmRows, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmCols, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageCorY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageCorX, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageHeight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPageWidth, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel3.SuspendLayout()
        Me.Panel4.SuspendLayout()
        CType(Me.picpan, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBtNew, Me.mnbtSave, Me.mnbtDelete, Me.ToolStripSeparator1, Me.mnBtPrint, Me.btPreview, Me.ToolStripSeparator2, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(805, 39)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnBtNew
        '
        Me.mnBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtNew.Image = Global.EvleVan.My.Resources.Resources.new_32
        Me.mnBtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtNew.Name = "mnBtNew"
        Me.mnBtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnBtNew.Text = "nieuw object"
        Me.mnBtNew.Visible = False
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = Global.EvleVan.My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Save"
        Me.mnbtSave.ToolTipText = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "ToolStripButton3"
        Me.mnbtDelete.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnBtPrint
        '
        Me.mnBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtPrint.Image = Global.EvleVan.My.Resources.Resources.print_32
        Me.mnBtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtPrint.Name = "mnBtPrint"
        Me.mnBtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnBtPrint.Text = "ToolStripButton4"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.Image = Global.EvleVan.My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = Global.EvleVan.My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(805, 109)
        Me.Panel2.TabIndex = 14
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.nmRows)
        Me.GroupBox1.Controls.Add(Me.nmCols)
        Me.GroupBox1.Controls.Add(Me.nmPageCorY)
        Me.GroupBox1.Controls.Add(Me.nmPageCorX)
        Me.GroupBox1.Controls.Add(Me.nmPageHeight)
        Me.GroupBox1.Controls.Add(Me.nmPageWidth)
        Me.GroupBox1.Controls.Add(Me.chkLastRow)
        Me.GroupBox1.Controls.Add(Me.Label6)
        Me.GroupBox1.Controls.Add(Me.Label5)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Top
        Me.GroupBox1.Location = New System.Drawing.Point(0, 0)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(805, 95)
        Me.GroupBox1.TabIndex = 15
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Papier formaat"
        '
        'nmRows
        '
        Me.nmRows.Location = New System.Drawing.Point(487, 60)
        Me.nmRows.Maximum = New Decimal(New Integer() {16, 0, 0, 0})
        Me.nmRows.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmRows.Name = "nmRows"
        Me.nmRows.Size = New System.Drawing.Size(39, 20)
        Me.nmRows.TabIndex = 12
        Me.nmRows.Value = New Decimal(New Integer() {6, 0, 0, 0})
        '
        'nmCols
        '
        Me.nmCols.Location = New System.Drawing.Point(486, 29)
        Me.nmCols.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.nmCols.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmCols.Name = "nmCols"
        Me.nmCols.Size = New System.Drawing.Size(41, 20)
        Me.nmCols.TabIndex = 11
        Me.nmCols.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'nmPageCorY
        '
        Me.nmPageCorY.Location = New System.Drawing.Point(264, 57)
        Me.nmPageCorY.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nmPageCorY.Name = "nmPageCorY"
        Me.nmPageCorY.Size = New System.Drawing.Size(46, 20)
        Me.nmPageCorY.TabIndex = 10
        '
        'nmPageCorX
        '
        Me.nmPageCorX.Location = New System.Drawing.Point(266, 26)
        Me.nmPageCorX.Maximum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.nmPageCorX.Name = "nmPageCorX"
        Me.nmPageCorX.Size = New System.Drawing.Size(44, 20)
        Me.nmPageCorX.TabIndex = 9
        '
        'nmPageHeight
        '
        Me.nmPageHeight.Location = New System.Drawing.Point(93, 58)
        Me.nmPageHeight.Maximum = New Decimal(New Integer() {420, 0, 0, 0})
        Me.nmPageHeight.Minimum = New Decimal(New Integer() {210, 0, 0, 0})
        Me.nmPageHeight.Name = "nmPageHeight"
        Me.nmPageHeight.Size = New System.Drawing.Size(53, 20)
        Me.nmPageHeight.TabIndex = 8
        Me.nmPageHeight.Value = New Decimal(New Integer() {297, 0, 0, 0})
        '
        'nmPageWidth
        '
        Me.nmPageWidth.Location = New System.Drawing.Point(94, 27)
        Me.nmPageWidth.Maximum = New Decimal(New Integer() {297, 0, 0, 0})
        Me.nmPageWidth.Minimum = New Decimal(New Integer() {148, 0, 0, 0})
        Me.nmPageWidth.Name = "nmPageWidth"
        Me.nmPageWidth.Size = New System.Drawing.Size(52, 20)
        Me.nmPageWidth.TabIndex = 7
        Me.nmPageWidth.Value = New Decimal(New Integer() {210, 0, 0, 0})
        '
        'chkLastRow
        '
        Me.chkLastRow.AutoSize = True
        Me.chkLastRow.Location = New System.Drawing.Point(615, 32)
        Me.chkLastRow.Name = "chkLastRow"
        Me.chkLastRow.Size = New System.Drawing.Size(144, 17)
        Me.chkLastRow.TabIndex = 6
        Me.chkLastRow.Text = "Laatste rij printen op blad"
        Me.chkLastRow.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(394, 59)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(59, 13)
        Me.Label6.TabIndex = 5
        Me.Label6.Text = "Aantal rijen"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(394, 30)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(88, 13)
        Me.Label5.TabIndex = 4
        Me.Label5.Text = "Aantal kolommen"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(194, 59)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(59, 13)
        Me.Label4.TabIndex = 3
        Me.Label4.Text = "Correctie Y"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(194, 30)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(59, 13)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Correctie X"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(34, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(42, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Hoogte"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(34, 30)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Breedte"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lstItems)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel3.Location = New System.Drawing.Point(0, 148)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(295, 446)
        Me.Panel3.TabIndex = 15
        '
        'lstItems
        '
        Me.lstItems.FormattingEnabled = True
        Me.lstItems.Location = New System.Drawing.Point(15, 16)
        Me.lstItems.Name = "lstItems"
        Me.lstItems.Size = New System.Drawing.Size(263, 424)
        Me.lstItems.TabIndex = 0
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.sheet)
        Me.Panel4.Controls.Add(Me.picpan)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(295, 148)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(510, 446)
        Me.Panel4.TabIndex = 16
        '
        'sheet
        '
        Me.sheet.BackColor = System.Drawing.Color.White
        Me.sheet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.sheet.Location = New System.Drawing.Point(15, 15)
        Me.sheet.Name = "sheet"
        Me.sheet.Size = New System.Drawing.Size(346, 215)
        Me.sheet.TabIndex = 1
        '
        'picpan
        '
        Me.picpan.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.picpan.BackgroundImage = Global.EvleVan.My.Resources.Resources.Regels
        Me.picpan.Dock = System.Windows.Forms.DockStyle.Fill
        Me.picpan.Location = New System.Drawing.Point(0, 0)
        Me.picpan.Name = "picpan"
        Me.picpan.Size = New System.Drawing.Size(510, 446)
        Me.picpan.TabIndex = 0
        Me.picpan.TabStop = False
        '
        'frmLabels
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(805, 594)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(821, 600)
        Me.Name = "frmLabels"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Labels"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.nmRows, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmCols, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageCorY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageCorX, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageHeight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPageWidth, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel3.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        CType(Me.picpan, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnBtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents nmRows As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmCols As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageCorY As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageCorX As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageHeight As System.Windows.Forms.NumericUpDown
    Friend WithEvents nmPageWidth As System.Windows.Forms.NumericUpDown
    Friend WithEvents chkLastRow As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents sheet As System.Windows.Forms.Panel
    Friend WithEvents picpan As System.Windows.Forms.PictureBox
    Friend WithEvents lstItems As System.Windows.Forms.CheckedListBox
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
