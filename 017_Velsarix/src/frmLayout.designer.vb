<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pncriteria = New System.Windows.Forms.Panel()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.lstcriteria = New System.Windows.Forms.CheckedListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.rcAND = New System.Windows.Forms.RadioButton()
        Me.rcOR = New System.Windows.Forms.RadioButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.rbMoveChange = New System.Windows.Forms.RadioButton()
        Me.rbADD = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.cmdfinder = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MC = New System.Windows.Forms.MonthCalendar()
        Me.panel = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.FontDialog1 = New System.Windows.Forms.FontDialog()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ReserveringOpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantOpenenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HistoriekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuweReserveringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BezoekerBoekenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerplaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ObjectnotasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnbtnSave = New System.Windows.Forms.ToolStripButton()
        Me.btcopytoclipboard = New System.Windows.Forms.ToolStripButton()
        Me.btcopytoclipboardPartial = New System.Windows.Forms.ToolStripButton()
        Me.mnbtnPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtnPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblLayout = New System.Windows.Forms.ToolStripLabel()
        Me.cbLayouts = New System.Windows.Forms.ToolStripComboBox()
        Me.txtLayout = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectLayout = New System.Windows.Forms.ToolStripButton()
        Me.btRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblselection = New System.Windows.Forms.ToolStripLabel()
        Me.btSelection = New System.Windows.Forms.ToolStripButton()
        Me.btSelectionCancel = New System.Windows.Forms.ToolStripButton()
        Me.btexit = New System.Windows.Forms.ToolStripButton()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pncriteria.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.panel.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1MinSize = 160
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.AutoScroll = True
        Me.SplitContainer1.Panel2.Controls.Add(Me.panel)
        Me.SplitContainer1.Size = New System.Drawing.Size(1531, 943)
        Me.SplitContainer1.SplitterDistance = 200
        Me.SplitContainer1.SplitterWidth = 6
        Me.SplitContainer1.TabIndex = 3
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.pncriteria)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Controls.Add(Me.PictureBox2)
        Me.Panel2.Controls.Add(Me.cmdfinder)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 532)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(200, 411)
        Me.Panel2.TabIndex = 1
        '
        'pncriteria
        '
        Me.pncriteria.Controls.Add(Me.Panel4)
        Me.pncriteria.Controls.Add(Me.Panel3)
        Me.pncriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pncriteria.Location = New System.Drawing.Point(0, 169)
        Me.pncriteria.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pncriteria.Name = "pncriteria"
        Me.pncriteria.Size = New System.Drawing.Size(200, 87)
        Me.pncriteria.TabIndex = 5
        Me.pncriteria.Visible = False
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.lstcriteria)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(0, 39)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(200, 48)
        Me.Panel4.TabIndex = 8
        '
        'lstcriteria
        '
        Me.lstcriteria.CheckOnClick = True
        Me.lstcriteria.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstcriteria.FormattingEnabled = True
        Me.lstcriteria.IntegralHeight = False
        Me.lstcriteria.Location = New System.Drawing.Point(0, 0)
        Me.lstcriteria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.lstcriteria.Name = "lstcriteria"
        Me.lstcriteria.Size = New System.Drawing.Size(200, 48)
        Me.lstcriteria.TabIndex = 4
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.rcAND)
        Me.Panel3.Controls.Add(Me.rcOR)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel3.Location = New System.Drawing.Point(0, 0)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(200, 39)
        Me.Panel3.TabIndex = 7
        '
        'rcAND
        '
        Me.rcAND.AutoSize = True
        Me.rcAND.Checked = True
        Me.rcAND.Location = New System.Drawing.Point(14, 4)
        Me.rcAND.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rcAND.Name = "rcAND"
        Me.rcAND.Size = New System.Drawing.Size(56, 24)
        Me.rcAND.TabIndex = 5
        Me.rcAND.TabStop = True
        Me.rcAND.Text = "EN"
        Me.rcAND.UseVisualStyleBackColor = True
        '
        'rcOR
        '
        Me.rcOR.AutoSize = True
        Me.rcOR.Location = New System.Drawing.Point(74, 4)
        Me.rcOR.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rcOR.Name = "rcOR"
        Me.rcOR.Size = New System.Drawing.Size(56, 24)
        Me.rcOR.TabIndex = 6
        Me.rcOR.TabStop = True
        Me.rcOR.Text = "OF"
        Me.rcOR.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.rbMoveChange)
        Me.GroupBox1.Controls.Add(Me.rbADD)
        Me.GroupBox1.Controls.Add(Me.rbNormal)
        Me.GroupBox1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.GroupBox1.Location = New System.Drawing.Point(0, 256)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox1.Size = New System.Drawing.Size(200, 155)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "SETUP"
        Me.GroupBox1.Visible = False
        '
        'rbMoveChange
        '
        Me.rbMoveChange.AutoSize = True
        Me.rbMoveChange.Location = New System.Drawing.Point(18, 109)
        Me.rbMoveChange.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbMoveChange.Name = "rbMoveChange"
        Me.rbMoveChange.Size = New System.Drawing.Size(196, 24)
        Me.rbMoveChange.TabIndex = 4
        Me.rbMoveChange.TabStop = True
        Me.rbMoveChange.Text = "Verplaatsen/Lettertype"
        Me.rbMoveChange.UseVisualStyleBackColor = True
        '
        'rbADD
        '
        Me.rbADD.AutoSize = True
        Me.rbADD.Location = New System.Drawing.Point(18, 74)
        Me.rbADD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbADD.Name = "rbADD"
        Me.rbADD.Size = New System.Drawing.Size(208, 24)
        Me.rbADD.TabIndex = 1
        Me.rbADD.TabStop = True
        Me.rbADD.Text = "Toevoegen/Loskoppelen"
        Me.rbADD.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Checked = True
        Me.rbNormal.Location = New System.Drawing.Point(18, 39)
        Me.rbNormal.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(93, 24)
        Me.rbNormal.TabIndex = 0
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "Normaal"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'PictureBox2
        '
        Me.PictureBox2.Dock = System.Windows.Forms.DockStyle.Top
        Me.PictureBox2.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(200, 169)
        Me.PictureBox2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox2.TabIndex = 1
        Me.PictureBox2.TabStop = False
        '
        'cmdfinder
        '
        Me.cmdfinder.BackColor = System.Drawing.Color.Red
        Me.cmdfinder.Location = New System.Drawing.Point(119, 11)
        Me.cmdfinder.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cmdfinder.Name = "cmdfinder"
        Me.cmdfinder.Size = New System.Drawing.Size(86, 61)
        Me.cmdfinder.TabIndex = 2
        Me.cmdfinder.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.MC)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(200, 532)
        Me.Panel1.TabIndex = 0
        '
        'MC
        '
        Me.MC.CalendarDimensions = New System.Drawing.Size(1, 2)
        Me.MC.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MC.Location = New System.Drawing.Point(0, 0)
        Me.MC.Margin = New System.Windows.Forms.Padding(10, 11, 10, 11)
        Me.MC.MaxSelectionCount = 62
        Me.MC.Name = "MC"
        Me.MC.ShowWeekNumbers = True
        Me.MC.TabIndex = 0
        '
        'panel
        '
        Me.panel.AutoScroll = True
        Me.panel.Controls.Add(Me.PictureBox1)
        Me.panel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.panel.Location = New System.Drawing.Point(0, 0)
        Me.panel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.panel.Name = "panel"
        Me.panel.Size = New System.Drawing.Size(1325, 943)
        Me.panel.TabIndex = 0
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Location = New System.Drawing.Point(4, 0)
        Me.PictureBox1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(389, 382)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.PictureBox1.TabIndex = 4
        Me.PictureBox1.TabStop = False
        '
        'FontDialog1
        '
        Me.FontDialog1.ShowColor = True
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.C1SuperTooltip1.InitialDelay = 50
        Me.C1SuperTooltip1.IsBalloon = True
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReserveringOpenenToolStripMenuItem, Me.KlantOpenenToolStripMenuItem, Me.HistoriekToolStripMenuItem, Me.NieuweReserveringToolStripMenuItem, Me.BezoekerBoekenToolStripMenuItem, Me.ToolStripSeparator2, Me.VerplaatsenToolStripMenuItem, Me.ToolStripSeparator3, Me.ObjectnotasToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(241, 226)
        '
        'ReserveringOpenenToolStripMenuItem
        '
        Me.ReserveringOpenenToolStripMenuItem.Name = "ReserveringOpenenToolStripMenuItem"
        Me.ReserveringOpenenToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.ReserveringOpenenToolStripMenuItem.Text = "Reservering openen"
        '
        'KlantOpenenToolStripMenuItem
        '
        Me.KlantOpenenToolStripMenuItem.Name = "KlantOpenenToolStripMenuItem"
        Me.KlantOpenenToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.KlantOpenenToolStripMenuItem.Text = "Klant openen"
        '
        'HistoriekToolStripMenuItem
        '
        Me.HistoriekToolStripMenuItem.Name = "HistoriekToolStripMenuItem"
        Me.HistoriekToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.HistoriekToolStripMenuItem.Text = "Historiek"
        '
        'NieuweReserveringToolStripMenuItem
        '
        Me.NieuweReserveringToolStripMenuItem.Name = "NieuweReserveringToolStripMenuItem"
        Me.NieuweReserveringToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.NieuweReserveringToolStripMenuItem.Text = "Nieuwe reservering"
        '
        'BezoekerBoekenToolStripMenuItem
        '
        Me.BezoekerBoekenToolStripMenuItem.Name = "BezoekerBoekenToolStripMenuItem"
        Me.BezoekerBoekenToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.BezoekerBoekenToolStripMenuItem.Text = "Bezoeker boeken"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(237, 6)
        '
        'VerplaatsenToolStripMenuItem
        '
        Me.VerplaatsenToolStripMenuItem.Name = "VerplaatsenToolStripMenuItem"
        Me.VerplaatsenToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.VerplaatsenToolStripMenuItem.Text = "Verplaatsen"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(237, 6)
        '
        'ObjectnotasToolStripMenuItem
        '
        Me.ObjectnotasToolStripMenuItem.Name = "ObjectnotasToolStripMenuItem"
        Me.ObjectnotasToolStripMenuItem.Size = New System.Drawing.Size(240, 30)
        Me.ObjectnotasToolStripMenuItem.Text = "Objectnota's"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.Control
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtnSave, Me.btcopytoclipboard, Me.btcopytoclipboardPartial, Me.mnbtnPrint, Me.mnbtnPreview, Me.ToolStripSeparator1, Me.lblLayout, Me.cbLayouts, Me.txtLayout, Me.btSelectLayout, Me.btRefresh, Me.ToolStripSeparator4, Me.lblselection, Me.btSelection, Me.btSelectionCancel, Me.btexit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.System
        Me.ToolStrip1.Size = New System.Drawing.Size(1531, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtnSave
        '
        Me.mnbtnSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnSave.Image = My.Resources.Resources.save_32
        Me.mnbtnSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnSave.Name = "mnbtnSave"
        Me.mnbtnSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtnSave.Text = "Grondplan bewaren als bitmap (*.bmp)"
        '
        'btcopytoclipboard
        '
        Me.btcopytoclipboard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcopytoclipboard.Image = My.Resources.Resources.clipboard_all_32
        Me.btcopytoclipboard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcopytoclipboard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcopytoclipboard.Name = "btcopytoclipboard"
        Me.btcopytoclipboard.Size = New System.Drawing.Size(36, 36)
        Me.btcopytoclipboard.Text = "kopieer naar klembord"
        '
        'btcopytoclipboardPartial
        '
        Me.btcopytoclipboardPartial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcopytoclipboardPartial.Image = My.Resources.Resources.clipboard_partial_32
        Me.btcopytoclipboardPartial.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcopytoclipboardPartial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcopytoclipboardPartial.Name = "btcopytoclipboardPartial"
        Me.btcopytoclipboardPartial.Size = New System.Drawing.Size(36, 36)
        Me.btcopytoclipboardPartial.Text = "kopieer zichtbare gedeelte naar klembord"
        '
        'mnbtnPrint
        '
        Me.mnbtnPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnPrint.Image = My.Resources.Resources.print_32
        Me.mnbtnPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnPrint.Name = "mnbtnPrint"
        Me.mnbtnPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtnPrint.Text = "Afdrukken"
        '
        'mnbtnPreview
        '
        Me.mnbtnPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtnPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtnPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtnPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtnPreview.Name = "mnbtnPreview"
        Me.mnbtnPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnbtnPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'lblLayout
        '
        Me.lblLayout.BackColor = System.Drawing.Color.Transparent
        Me.lblLayout.Name = "lblLayout"
        Me.lblLayout.Size = New System.Drawing.Size(105, 36)
        Me.lblLayout.Text = "Grondplan :"
        '
        'cbLayouts
        '
        Me.cbLayouts.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLayouts.Name = "cbLayouts"
        Me.cbLayouts.Size = New System.Drawing.Size(180, 39)
        Me.cbLayouts.Visible = False
        '
        'txtLayout
        '
        Me.txtLayout.Name = "txtLayout"
        Me.txtLayout.ReadOnly = True
        Me.txtLayout.Size = New System.Drawing.Size(148, 39)
        '
        'btSelectLayout
        '
        Me.btSelectLayout.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectLayout.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectLayout.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectLayout.Name = "btSelectLayout"
        Me.btSelectLayout.Size = New System.Drawing.Size(24, 36)
        Me.btSelectLayout.Text = "Selecteer andere layout"
        '
        'btRefresh
        '
        Me.btRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRefresh.Image = My.Resources.Resources.refresh_32
        Me.btRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRefresh.Name = "btRefresh"
        Me.btRefresh.Size = New System.Drawing.Size(36, 36)
        Me.btRefresh.Text = "Refresh"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'lblselection
        '
        Me.lblselection.Name = "lblselection"
        Me.lblselection.Size = New System.Drawing.Size(146, 36)
        Me.lblselection.Text = "(Geselecteerd : 0)"
        Me.lblselection.Visible = False
        '
        'btSelection
        '
        Me.btSelection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelection.Image = My.Resources.Resources.ok_32
        Me.btSelection.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelection.Name = "btSelection"
        Me.btSelection.Size = New System.Drawing.Size(36, 36)
        Me.btSelection.Visible = False
        '
        'btSelectionCancel
        '
        Me.btSelectionCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectionCancel.Image = My.Resources.Resources.cancel_32
        Me.btSelectionCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectionCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectionCancel.Name = "btSelectionCancel"
        Me.btSelectionCancel.Size = New System.Drawing.Size(36, 36)
        Me.btSelectionCancel.Text = "Annuleer selectie objecten"
        Me.btSelectionCancel.Visible = False
        '
        'btexit
        '
        Me.btexit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btexit.Image = My.Resources.Resources.exit_32
        Me.btexit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btexit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btexit.Name = "btexit"
        Me.btexit.Size = New System.Drawing.Size(36, 36)
        '
        'frmLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1531, 982)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmLayout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Grondplan"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pncriteria.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.panel.ResumeLayout(False)
        Me.panel.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnbtnSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents cmdfinder As System.Windows.Forms.Button
    Friend WithEvents mnbtnPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents panel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents rbADD As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbMoveChange As System.Windows.Forms.RadioButton
    Friend WithEvents FontDialog1 As System.Windows.Forms.FontDialog
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents mnbtnPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblLayout As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbLayouts As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ReserveringOpenenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KlantOpenenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HistoriekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NieuweReserveringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VerplaatsenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents BezoekerBoekenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ObjectnotasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btSelection As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblselection As System.Windows.Forms.ToolStripLabel
    Friend WithEvents btSelectionCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btexit As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstcriteria As System.Windows.Forms.CheckedListBox
    Friend WithEvents txtLayout As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectLayout As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcopytoclipboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcopytoclipboardPartial As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents MC As System.Windows.Forms.MonthCalendar
    Friend WithEvents pncriteria As System.Windows.Forms.Panel
    Friend WithEvents rcOR As System.Windows.Forms.RadioButton
    Friend WithEvents rcAND As System.Windows.Forms.RadioButton
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents lblObject As System.Windows.Forms.Label
End Class
