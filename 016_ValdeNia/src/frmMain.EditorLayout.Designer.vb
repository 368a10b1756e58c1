Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.toolStripContainer1 = New System.Windows.Forms.ToolStripContainer()
        Me.rtf = New System.Windows.Forms.RichTextBox()
        Me.textControl1 = New TXTextControl.TextControl()
        Me.statusBar1 = New TXTextControl.StatusBar()
        Me.rulerBar2 = New TXTextControl.RulerBar()
        Me.rulerBar1 = New TXTextControl.RulerBar()
        Me.buttonBar1 = New TXTextControl.ButtonBar()
        Me.toolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.toolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton2 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton3 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripButton4 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.btSend = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripButton6 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton7 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton8 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton9 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripButton10 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton11 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton12 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripButton14 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton13 = New System.Windows.Forms.ToolStripButton()
        Me.toolStripButton15 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.toolStripButton16 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbfont = New System.Windows.Forms.ToolStripComboBox()
        Me.cbFontsize = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.cbfield1 = New System.Windows.Forms.ToolStripComboBox()
        Me.mnubtDoMergeField = New System.Windows.Forms.ToolStripButton()
        Me.cbfield2 = New System.Windows.Forms.ToolStripComboBox()
        Me.mnubtDoMergeFields2 = New System.Windows.Forms.ToolStripButton()
        Me.Editormenu = New System.Windows.Forms.MenuStrip()
        Me.mnuEditorFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditorFile_New = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Open = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Save = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_SaveAs = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentHernoemenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEditorDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Export = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnMerge = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_PageSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_PrintPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile_Print = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerzendenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFile_Exit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Undo = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Redo = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadRtfBestandInGeheugenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_SelectAll = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Find = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Replace = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuEdit_Hyperlink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuEdit_Target = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Normal = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_PageLayout = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView_HeadersAndFooters = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView_Toolbar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_ButtonBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_StatusBar = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_HorizontalRuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_VerticalRuler = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuView_Zoom = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_25 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_50 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_75 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_100 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_150 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_200 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView_Zoom_300 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsert_File = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInsert_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsert_TextFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInsert_Hyperlink = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuInsert_Target = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuInsert_PageBreak = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Character = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Paragraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Tabs = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_Attributes = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_IncreaseLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_DecreaseLevel = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem28 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat_BulletsAndNumbering_ArabicNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_CapitalLetters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_Letters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_RomanNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_BulletsAndNumbering_Bullets = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Styles = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_HeadersAndFooters = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_Image = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_TextFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_TextFrameMarkerLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuFormat_TextColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_TextbackgroundColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFormat_DocumentBackgroundColor = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Insert_ColumnToTheLeft = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_ColumnToTheRight = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuTable_Insert_RowAbove = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Insert_RowBelow = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Column = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Delete_Rows = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split_Above = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Split_Below = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Table = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Row = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Select_Cell = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_GridLines = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuTable_Properties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.BerekenTabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductLadenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions_HTML = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOptions_PDF = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_TextFrames = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenu_TextFrames_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_TextFrames_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_TextFrames_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_TextFrames_FormatTextFrame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Images = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenu_Images_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Images_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Images_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenu_Images_FormatImage = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ContextMenu_Text_Cut = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_Copy = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_Paste = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_Character = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_Paragraph = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_BulletsAndNumbering = New System.Windows.Forms.ToolStripMenuItem()
        Me.menuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContextMenu_Text_InsertTable = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContextMenu_Text_TableProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.ColorDialog1 = New System.Windows.Forms.ColorDialog()
        Me.toolStripContainer1.ContentPanel.SuspendLayout()
        Me.toolStripContainer1.TopToolStripPanel.SuspendLayout()
        Me.toolStripContainer1.SuspendLayout()
        Me.toolStrip1.SuspendLayout()
        Me.Editormenu.SuspendLayout()
        Me.ContextMenu_TextFrames.SuspendLayout()
        Me.ContextMenu_Images.SuspendLayout()
        Me.ContextMenu_Text.SuspendLayout()
        Me.SuspendLayout()
        '
        'toolStripContainer1
        '
        Me.toolStripContainer1.BottomToolStripPanelVisible = False
        '
        'toolStripContainer1.ContentPanel
        '
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.rtf)
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.textControl1)
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.statusBar1)
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.rulerBar2)
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.rulerBar1)
        Me.toolStripContainer1.ContentPanel.Controls.Add(Me.buttonBar1)
        Me.toolStripContainer1.ContentPanel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.toolStripContainer1.ContentPanel.Size = New System.Drawing.Size(1702, 913)
        Me.toolStripContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.toolStripContainer1.LeftToolStripPanelVisible = False
        Me.toolStripContainer1.Location = New System.Drawing.Point(0, 40)
        Me.toolStripContainer1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.toolStripContainer1.Name = "toolStripContainer1"
        Me.toolStripContainer1.RightToolStripPanelVisible = False
        Me.toolStripContainer1.Size = New System.Drawing.Size(1702, 952)
        Me.toolStripContainer1.TabIndex = 0
        Me.toolStripContainer1.Text = "toolStripContainer1"
        '
        'toolStripContainer1.TopToolStripPanel
        '
        Me.toolStripContainer1.TopToolStripPanel.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.toolStripContainer1.TopToolStripPanel.Controls.Add(Me.toolStrip1)
        '
        'rtf
        '
        Me.rtf.Location = New System.Drawing.Point(28, 66)
        Me.rtf.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.rtf.Name = "rtf"
        Me.rtf.Size = New System.Drawing.Size(31, 36)
        Me.rtf.TabIndex = 7
        Me.rtf.Text = ""
        Me.rtf.Visible = False
        '
        'textControl1
        '
        Me.textControl1.AllowDrop = True
        Me.textControl1.BorderStyle = TXTextControl.BorderStyle.FixedSingle
        Me.textControl1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.textControl1.DocumentTargetMarkers = True
        Me.textControl1.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.textControl1.HideSelection = False
        Me.textControl1.Location = New System.Drawing.Point(25, 53)
        Me.textControl1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.textControl1.Name = "textControl1"
        Me.textControl1.PageMargins.Bottom = 79
        Me.textControl1.PageMargins.Left = 79
        Me.textControl1.PageMargins.Right = 79
        Me.textControl1.PageMargins.Top = 79
        Me.textControl1.Size = New System.Drawing.Size(1677, 834)
        Me.textControl1.TabIndex = 6
        Me.textControl1.ViewMode = TXTextControl.ViewMode.PageView
        '
        'statusBar1
        '
        Me.statusBar1.ColumnText = "Column "
        Me.statusBar1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.statusBar1.LineText = "Line "
        Me.statusBar1.Location = New System.Drawing.Point(25, 887)
        Me.statusBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.statusBar1.Name = "statusBar1"
        Me.statusBar1.PageCounterText = " of "
        Me.statusBar1.PageText = "Page "
        Me.statusBar1.SectionCounterText = " of "
        Me.statusBar1.SectionText = "Section "
        Me.statusBar1.Size = New System.Drawing.Size(1677, 26)
        Me.statusBar1.TabIndex = 5
        '
        'rulerBar2
        '
        Me.rulerBar2.Alignment = TXTextControl.RulerBarAlignment.ConnectToVerticalScrollBar
        Me.rulerBar2.Dock = System.Windows.Forms.DockStyle.Left
        Me.rulerBar2.Location = New System.Drawing.Point(0, 53)
        Me.rulerBar2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rulerBar2.Name = "rulerBar2"
        Me.rulerBar2.Size = New System.Drawing.Size(25, 860)
        Me.rulerBar2.TabIndex = 4
        Me.rulerBar2.Text = "rulerBar2"
        '
        'rulerBar1
        '
        Me.rulerBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.rulerBar1.Location = New System.Drawing.Point(0, 28)
        Me.rulerBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.rulerBar1.Name = "rulerBar1"
        Me.rulerBar1.Size = New System.Drawing.Size(1702, 25)
        Me.rulerBar1.TabIndex = 3
        Me.rulerBar1.Text = "rulerBar1"
        '
        'buttonBar1
        '
        Me.buttonBar1.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.buttonBar1.ButtonOffsets = New Integer() {0, 10, 0, 0, 10, 0, 0, 0, 10, 0, 10, 10, 0, 10, 0, 0, 0, 0, 0, 0, 0}
        Me.buttonBar1.ButtonPositions = New TXTextControl.Button() {CType(11, TXTextControl.Button), CType(12, TXTextControl.Button), CType(13, TXTextControl.Button), CType(21, TXTextControl.Button), CType(22, TXTextControl.Button), CType(23, TXTextControl.Button), CType(24, TXTextControl.Button), CType(32, TXTextControl.Button), CType(33, TXTextControl.Button), CType(3, TXTextControl.Button), CType(31, TXTextControl.Button), CType(34, TXTextControl.Button), CType(25, TXTextControl.Button), CType(26, TXTextControl.Button), CType(27, TXTextControl.Button), CType(28, TXTextControl.Button), CType(0, TXTextControl.Button), CType(0, TXTextControl.Button), CType(0, TXTextControl.Button), CType(0, TXTextControl.Button), CType(0, TXTextControl.Button)}
        Me.buttonBar1.ButtonSeparators = New Boolean() {False, True, False, False, True, False, False, False, True, False, True, True, False, True, False, False, False, False, False, False, False}
        Me.buttonBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.buttonBar1.Location = New System.Drawing.Point(0, 0)
        Me.buttonBar1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.buttonBar1.Name = "buttonBar1"
        Me.buttonBar1.Size = New System.Drawing.Size(1702, 28)
        Me.buttonBar1.TabIndex = 1
        Me.buttonBar1.Text = "buttonBar1"
        '
        'toolStrip1
        '
        Me.toolStrip1.BackgroundImage = Global.ValdeNia.My.Resources.Resources.Toolbarstrip
        Me.toolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.toolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.toolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.toolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.toolStripButton1, Me.toolStripButton2, Me.toolStripButton3, Me.toolStripSeparator1, Me.toolStripButton4, Me.toolStripButton5, Me.btSend, Me.toolStripSeparator2, Me.toolStripButton6, Me.toolStripButton7, Me.toolStripButton8, Me.toolStripButton9, Me.toolStripSeparator3, Me.toolStripButton10, Me.toolStripButton11, Me.toolStripButton12, Me.toolStripSeparator4, Me.toolStripButton14, Me.toolStripButton13, Me.toolStripButton15, Me.ToolStripSeparator5, Me.toolStripButton16, Me.ToolStripSeparator7, Me.cbfont, Me.cbFontsize, Me.ToolStripSeparator6, Me.cbfield1, Me.mnubtDoMergeField, Me.cbfield2, Me.mnubtDoMergeFields2})
        Me.toolStrip1.Location = New System.Drawing.Point(3, 0)
        Me.toolStrip1.Name = "toolStrip1"
        Me.toolStrip1.Size = New System.Drawing.Size(883, 39)
        Me.toolStrip1.TabIndex = 0
        '
        'toolStripButton1
        '
        Me.toolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton1.Image = Global.ValdeNia.My.Resources.Resources.new_32
        Me.toolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton1.Name = "toolStripButton1"
        Me.toolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton1.Text = "Nieuw"
        Me.toolStripButton1.ToolTipText = "Nieuw document"
        '
        'toolStripButton2
        '
        Me.toolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton2.Image = Global.ValdeNia.My.Resources.Resources.open_32
        Me.toolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton2.Name = "toolStripButton2"
        Me.toolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton2.Text = "Openen"
        Me.toolStripButton2.ToolTipText = "Document openen"
        '
        'toolStripButton3
        '
        Me.toolStripButton3.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton3.Image = Global.ValdeNia.My.Resources.Resources.save_32
        Me.toolStripButton3.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton3.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton3.Name = "toolStripButton3"
        Me.toolStripButton3.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton3.Text = "Bewaren"
        Me.toolStripButton3.ToolTipText = "Document bewaren"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'toolStripButton4
        '
        Me.toolStripButton4.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton4.Image = Global.ValdeNia.My.Resources.Resources.print_32
        Me.toolStripButton4.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton4.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton4.Name = "toolStripButton4"
        Me.toolStripButton4.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton4.Text = "Afdrukken"
        Me.toolStripButton4.ToolTipText = "Document afdrukken"
        '
        'toolStripButton5
        '
        Me.toolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton5.Image = Global.ValdeNia.My.Resources.Resources.preview_32
        Me.toolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton5.Name = "toolStripButton5"
        Me.toolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton5.Text = "Afdrukvoorbeeld"
        Me.toolStripButton5.ToolTipText = "Afdrukvoorbeeld"
        Me.toolStripButton5.Visible = False
        '
        'btSend
        '
        Me.btSend.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSend.Image = Global.ValdeNia.My.Resources.Resources.mail_32
        Me.btSend.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSend.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSend.Name = "btSend"
        Me.btSend.Size = New System.Drawing.Size(36, 36)
        Me.btSend.Text = "Document versturen via e-mail"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'toolStripButton6
        '
        Me.toolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton6.Image = Global.ValdeNia.My.Resources.Resources.cut_32
        Me.toolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton6.Name = "toolStripButton6"
        Me.toolStripButton6.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton6.Text = "Knippen"
        Me.toolStripButton6.ToolTipText = "Knippen"
        '
        'toolStripButton7
        '
        Me.toolStripButton7.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton7.Image = Global.ValdeNia.My.Resources.Resources.copy_32
        Me.toolStripButton7.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton7.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton7.Name = "toolStripButton7"
        Me.toolStripButton7.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton7.Text = "Kopieren"
        Me.toolStripButton7.ToolTipText = "Kopieren"
        '
        'toolStripButton8
        '
        Me.toolStripButton8.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton8.Image = Global.ValdeNia.My.Resources.Resources.paste_32
        Me.toolStripButton8.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton8.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton8.Name = "toolStripButton8"
        Me.toolStripButton8.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton8.Text = "plakken"
        Me.toolStripButton8.ToolTipText = "Plakken"
        '
        'toolStripButton9
        '
        Me.toolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton9.Image = Global.ValdeNia.My.Resources.Resources.cancel_321
        Me.toolStripButton9.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton9.Name = "toolStripButton9"
        Me.toolStripButton9.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton9.Text = "Leeg maken"
        Me.toolStripButton9.ToolTipText = "Verwijderen"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'toolStripButton10
        '
        Me.toolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton10.Image = Global.ValdeNia.My.Resources.Resources.redo_32__2_
        Me.toolStripButton10.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton10.Name = "toolStripButton10"
        Me.toolStripButton10.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton10.Text = "Ongedaan maken"
        Me.toolStripButton10.ToolTipText = "Ongedaan maken"
        '
        'toolStripButton11
        '
        Me.toolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton11.Image = Global.ValdeNia.My.Resources.Resources.redo_32__1_
        Me.toolStripButton11.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton11.Name = "toolStripButton11"
        Me.toolStripButton11.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton11.Text = "Herstellen"
        Me.toolStripButton11.ToolTipText = "Herstellen"
        '
        'toolStripButton12
        '
        Me.toolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton12.Image = Global.ValdeNia.My.Resources.Resources.find_32
        Me.toolStripButton12.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.toolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton12.Name = "toolStripButton12"
        Me.toolStripButton12.Size = New System.Drawing.Size(36, 36)
        Me.toolStripButton12.Text = "Zoeken"
        Me.toolStripButton12.ToolTipText = "Zoeken"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'toolStripButton14
        '
        Me.toolStripButton14.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton14.Image = CType(resources.GetObject("toolStripButton14.Image"), System.Drawing.Image)
        Me.toolStripButton14.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton14.Name = "toolStripButton14"
        Me.toolStripButton14.Size = New System.Drawing.Size(24, 36)
        Me.toolStripButton14.Text = "Header"
        Me.toolStripButton14.ToolTipText = "Koptekst eigenschappen"
        '
        'toolStripButton13
        '
        Me.toolStripButton13.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton13.Image = CType(resources.GetObject("toolStripButton13.Image"), System.Drawing.Image)
        Me.toolStripButton13.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton13.Name = "toolStripButton13"
        Me.toolStripButton13.Size = New System.Drawing.Size(24, 36)
        Me.toolStripButton13.Text = "Toon kop en voetteksten"
        Me.toolStripButton13.ToolTipText = "Wisselen tussen kop en voet tekst"
        '
        'toolStripButton15
        '
        Me.toolStripButton15.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton15.Image = CType(resources.GetObject("toolStripButton15.Image"), System.Drawing.Image)
        Me.toolStripButton15.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton15.Name = "toolStripButton15"
        Me.toolStripButton15.Size = New System.Drawing.Size(24, 36)
        Me.toolStripButton15.Text = "Ga naar standaard"
        Me.toolStripButton15.ToolTipText = "Ga naar de normale koptekst"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'toolStripButton16
        '
        Me.toolStripButton16.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.toolStripButton16.Image = CType(resources.GetObject("toolStripButton16.Image"), System.Drawing.Image)
        Me.toolStripButton16.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.toolStripButton16.Name = "toolStripButton16"
        Me.toolStripButton16.Size = New System.Drawing.Size(24, 36)
        Me.toolStripButton16.Text = "Ga naar de eerste pagina"
        Me.toolStripButton16.ToolTipText = "Ga naar de eerste koptekst"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'cbfont
        '
        Me.cbfont.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbfont.Name = "cbfont"
        Me.cbfont.Size = New System.Drawing.Size(121, 39)
        '
        'cbFontsize
        '
        Me.cbFontsize.AutoSize = False
        Me.cbFontsize.Items.AddRange(New Object() {"4", "5", "6", "7", "8", "9", "10", "11", "12", "14", "16", "18", "20", "22", "24", "26", "28", "36", "48", "72"})
        Me.cbFontsize.Name = "cbFontsize"
        Me.cbFontsize.Size = New System.Drawing.Size(40, 33)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'cbfield1
        '
        Me.cbfield1.DropDownHeight = 500
        Me.cbfield1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbfield1.IntegralHeight = False
        Me.cbfield1.Name = "cbfield1"
        Me.cbfield1.Size = New System.Drawing.Size(75, 39)
        Me.cbfield1.Visible = False
        '
        'mnubtDoMergeField
        '
        Me.mnubtDoMergeField.Image = Global.ValdeNia.My.Resources.Resources._1485794688_link
        Me.mnubtDoMergeField.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnubtDoMergeField.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnubtDoMergeField.Name = "mnubtDoMergeField"
        Me.mnubtDoMergeField.Size = New System.Drawing.Size(68, 36)
        Me.mnubtDoMergeField.Text = "(1)"
        Me.mnubtDoMergeField.ToolTipText = "Voeg veld in het document"
        '
        'cbfield2
        '
        Me.cbfield2.DropDownHeight = 400
        Me.cbfield2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbfield2.IntegralHeight = False
        Me.cbfield2.Name = "cbfield2"
        Me.cbfield2.Size = New System.Drawing.Size(75, 39)
        Me.cbfield2.Visible = False
        '
        'mnubtDoMergeFields2
        '
        Me.mnubtDoMergeFields2.Image = Global.ValdeNia.My.Resources.Resources._1485794688_link
        Me.mnubtDoMergeFields2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnubtDoMergeFields2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnubtDoMergeFields2.Name = "mnubtDoMergeFields2"
        Me.mnubtDoMergeFields2.Size = New System.Drawing.Size(68, 36)
        Me.mnubtDoMergeFields2.Text = "(2)"
        Me.mnubtDoMergeFields2.ToolTipText = "Voeg veld in het document"
        '
        'Editormenu
        '
        Me.Editormenu.AllowMerge = False
        Me.Editormenu.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.Editormenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditorFile, Me.mnuEdit, Me.mnuView, Me.mnuInsert, Me.mnuFormat, Me.mnuTable, Me.mnuOptions})
        Me.Editormenu.Location = New System.Drawing.Point(0, 0)
        Me.Editormenu.Name = "Editormenu"
        Me.Editormenu.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.Editormenu.Size = New System.Drawing.Size(1702, 40)
        Me.Editormenu.TabIndex = 1
        Me.Editormenu.Text = "menuStrip1"
        '
        'mnuEditorFile
        '
        Me.mnuEditorFile.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEditorFile_New, Me.mnuFile_Open, Me.toolStripMenuItem1, Me.mnuFile_Save, Me.mnuFile_SaveAs, Me.DocumentHernoemenToolStripMenuItem, Me.mnuEditorDelete, Me.mnuFile_Export, Me.mnMerge, Me.menuItem6, Me.mnuFile_PageSetup, Me.mnuFile_PrintPreview, Me.mnuFile_Print, Me.VerzendenToolStripMenuItem, Me.menuItem10, Me.mnuFile_Exit})
        Me.mnuEditorFile.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEditorFile.MergeAction = System.Windows.Forms.MergeAction.MatchOnly
        Me.mnuEditorFile.MergeIndex = 0
        Me.mnuEditorFile.Name = "mnuEditorFile"
        Me.mnuEditorFile.Size = New System.Drawing.Size(112, 36)
        Me.mnuEditorFile.Text = "Bestand"
        '
        'mnuEditorFile_New
        '
        Me.mnuEditorFile_New.Image = Global.ValdeNia.My.Resources.Resources.new_32
        Me.mnuEditorFile_New.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEditorFile_New.Name = "mnuEditorFile_New"
        Me.mnuEditorFile_New.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuEditorFile_New.Size = New System.Drawing.Size(406, 38)
        Me.mnuEditorFile_New.Text = "Nieuw"
        '
        'mnuFile_Open
        '
        Me.mnuFile_Open.Image = Global.ValdeNia.My.Resources.Resources.open_321
        Me.mnuFile_Open.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_Open.Name = "mnuFile_Open"
        Me.mnuFile_Open.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuFile_Open.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_Open.Text = "Openen"
        '
        'toolStripMenuItem1
        '
        Me.toolStripMenuItem1.Name = "toolStripMenuItem1"
        Me.toolStripMenuItem1.Size = New System.Drawing.Size(403, 6)
        '
        'mnuFile_Save
        '
        Me.mnuFile_Save.Image = Global.ValdeNia.My.Resources.Resources.save_32
        Me.mnuFile_Save.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_Save.MergeAction = System.Windows.Forms.MergeAction.Insert
        Me.mnuFile_Save.MergeIndex = 1
        Me.mnuFile_Save.Name = "mnuFile_Save"
        Me.mnuFile_Save.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_Save.Text = "Bewaren"
        '
        'mnuFile_SaveAs
        '
        Me.mnuFile_SaveAs.MergeIndex = 2
        Me.mnuFile_SaveAs.Name = "mnuFile_SaveAs"
        Me.mnuFile_SaveAs.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_SaveAs.Text = "Bewaren als"
        '
        'DocumentHernoemenToolStripMenuItem
        '
        Me.DocumentHernoemenToolStripMenuItem.Name = "DocumentHernoemenToolStripMenuItem"
        Me.DocumentHernoemenToolStripMenuItem.Size = New System.Drawing.Size(406, 38)
        Me.DocumentHernoemenToolStripMenuItem.Text = "Document hernoemen"
        Me.DocumentHernoemenToolStripMenuItem.Visible = False
        '
        'mnuEditorDelete
        '
        Me.mnuEditorDelete.Image = Global.ValdeNia.My.Resources.Resources.waste_32
        Me.mnuEditorDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEditorDelete.Name = "mnuEditorDelete"
        Me.mnuEditorDelete.Size = New System.Drawing.Size(406, 38)
        Me.mnuEditorDelete.Text = "Verwijderen"
        Me.mnuEditorDelete.Visible = False
        '
        'mnuFile_Export
        '
        Me.mnuFile_Export.Image = Global.ValdeNia.My.Resources.Resources.pdf_32
        Me.mnuFile_Export.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_Export.MergeIndex = 3
        Me.mnuFile_Export.Name = "mnuFile_Export"
        Me.mnuFile_Export.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_Export.Text = "Exporteren"
        '
        'mnMerge
        '
        Me.mnMerge.Image = Global.ValdeNia.My.Resources.Resources.addcustomer_32
        Me.mnMerge.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnMerge.Name = "mnMerge"
        Me.mnMerge.Size = New System.Drawing.Size(406, 38)
        Me.mnMerge.Text = "Documenten samenvoegen"
        Me.mnMerge.ToolTipText = "Mailing : ""documenten samenvoegen voor afdruk of mailing"""
        Me.mnMerge.Visible = False
        '
        'menuItem6
        '
        Me.menuItem6.MergeIndex = 4
        Me.menuItem6.Name = "menuItem6"
        Me.menuItem6.Size = New System.Drawing.Size(403, 6)
        '
        'mnuFile_PageSetup
        '
        Me.mnuFile_PageSetup.Image = Global.ValdeNia.My.Resources.Resources.page_setup_32
        Me.mnuFile_PageSetup.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_PageSetup.MergeIndex = 5
        Me.mnuFile_PageSetup.Name = "mnuFile_PageSetup"
        Me.mnuFile_PageSetup.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_PageSetup.Text = "Pagina instellingen"
        '
        'mnuFile_PrintPreview
        '
        Me.mnuFile_PrintPreview.Image = Global.ValdeNia.My.Resources.Resources.preview_32
        Me.mnuFile_PrintPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_PrintPreview.MergeIndex = 6
        Me.mnuFile_PrintPreview.Name = "mnuFile_PrintPreview"
        Me.mnuFile_PrintPreview.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_PrintPreview.Text = "Afdrukvoorbeeld"
        '
        'mnuFile_Print
        '
        Me.mnuFile_Print.Image = Global.ValdeNia.My.Resources.Resources.print_32
        Me.mnuFile_Print.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_Print.MergeIndex = 7
        Me.mnuFile_Print.Name = "mnuFile_Print"
        Me.mnuFile_Print.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuFile_Print.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_Print.Text = "Afdrukken"
        '
        'VerzendenToolStripMenuItem
        '
        Me.VerzendenToolStripMenuItem.Image = Global.ValdeNia.My.Resources.Resources.mail_32
        Me.VerzendenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerzendenToolStripMenuItem.Name = "VerzendenToolStripMenuItem"
        Me.VerzendenToolStripMenuItem.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) _
            Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.VerzendenToolStripMenuItem.Size = New System.Drawing.Size(406, 38)
        Me.VerzendenToolStripMenuItem.Text = "Verzenden"
        '
        'menuItem10
        '
        Me.menuItem10.MergeIndex = 8
        Me.menuItem10.Name = "menuItem10"
        Me.menuItem10.Size = New System.Drawing.Size(403, 6)
        '
        'mnuFile_Exit
        '
        Me.mnuFile_Exit.Image = Global.ValdeNia.My.Resources.Resources.exit_32
        Me.mnuFile_Exit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFile_Exit.Name = "mnuFile_Exit"
        Me.mnuFile_Exit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.W), System.Windows.Forms.Keys)
        Me.mnuFile_Exit.Size = New System.Drawing.Size(406, 38)
        Me.mnuFile_Exit.Text = "Sluiten"
        '
        'mnuEdit
        '
        Me.mnuEdit.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuEdit_Undo, Me.mnuEdit_Redo, Me.menuItem4, Me.mnuEdit_Cut, Me.UploadRtfBestandInGeheugenToolStripMenuItem, Me.mnuEdit_Copy, Me.mnuEdit_Paste, Me.menuItem9, Me.mnuEdit_Delete, Me.mnuEdit_SelectAll, Me.menuItem13, Me.mnuEdit_Find, Me.mnuEdit_Replace, Me.menuItem16, Me.mnuEdit_Hyperlink, Me.mnuEdit_Target, Me.ToolStripMenuItem3})
        Me.mnuEdit.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuEdit.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuEdit.MergeIndex = 1
        Me.mnuEdit.Name = "mnuEdit"
        Me.mnuEdit.Size = New System.Drawing.Size(131, 36)
        Me.mnuEdit.Text = "Bewerken"
        '
        'mnuEdit_Undo
        '
        Me.mnuEdit_Undo.Image = Global.ValdeNia.My.Resources.Resources.redo_32__2_
        Me.mnuEdit_Undo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Undo.MergeIndex = 0
        Me.mnuEdit_Undo.Name = "mnuEdit_Undo"
        Me.mnuEdit_Undo.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Undo.Text = "Ongedaan maken"
        '
        'mnuEdit_Redo
        '
        Me.mnuEdit_Redo.Image = Global.ValdeNia.My.Resources.Resources.redo_32__1_
        Me.mnuEdit_Redo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Redo.MergeIndex = 1
        Me.mnuEdit_Redo.Name = "mnuEdit_Redo"
        Me.mnuEdit_Redo.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Redo.Text = "Herstellen"
        '
        'menuItem4
        '
        Me.menuItem4.MergeIndex = 2
        Me.menuItem4.Name = "menuItem4"
        Me.menuItem4.Size = New System.Drawing.Size(447, 6)
        '
        'mnuEdit_Cut
        '
        Me.mnuEdit_Cut.Image = Global.ValdeNia.My.Resources.Resources.cut_32
        Me.mnuEdit_Cut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Cut.MergeIndex = 3
        Me.mnuEdit_Cut.Name = "mnuEdit_Cut"
        Me.mnuEdit_Cut.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.mnuEdit_Cut.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Cut.Text = "Knippen"
        '
        'UploadRtfBestandInGeheugenToolStripMenuItem
        '
        Me.UploadRtfBestandInGeheugenToolStripMenuItem.Image = Global.ValdeNia.My.Resources.Resources.upload_32
        Me.UploadRtfBestandInGeheugenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.UploadRtfBestandInGeheugenToolStripMenuItem.Name = "UploadRtfBestandInGeheugenToolStripMenuItem"
        Me.UploadRtfBestandInGeheugenToolStripMenuItem.Size = New System.Drawing.Size(450, 38)
        Me.UploadRtfBestandInGeheugenToolStripMenuItem.Text = "upload rtf bestand in geheugen"
        '
        'mnuEdit_Copy
        '
        Me.mnuEdit_Copy.Image = Global.ValdeNia.My.Resources.Resources.copy_32
        Me.mnuEdit_Copy.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Copy.MergeIndex = 4
        Me.mnuEdit_Copy.Name = "mnuEdit_Copy"
        Me.mnuEdit_Copy.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.mnuEdit_Copy.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Copy.Text = "Kopieren"
        '
        'mnuEdit_Paste
        '
        Me.mnuEdit_Paste.Image = Global.ValdeNia.My.Resources.Resources.paste_32
        Me.mnuEdit_Paste.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Paste.MergeIndex = 5
        Me.mnuEdit_Paste.Name = "mnuEdit_Paste"
        Me.mnuEdit_Paste.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.mnuEdit_Paste.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Paste.Text = "Plakken"
        '
        'menuItem9
        '
        Me.menuItem9.MergeIndex = 6
        Me.menuItem9.Name = "menuItem9"
        Me.menuItem9.Size = New System.Drawing.Size(447, 6)
        '
        'mnuEdit_Delete
        '
        Me.mnuEdit_Delete.Image = Global.ValdeNia.My.Resources.Resources.cancel_321
        Me.mnuEdit_Delete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Delete.MergeIndex = 7
        Me.mnuEdit_Delete.Name = "mnuEdit_Delete"
        Me.mnuEdit_Delete.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Delete.Text = "Verwijderen"
        '
        'mnuEdit_SelectAll
        '
        Me.mnuEdit_SelectAll.MergeIndex = 8
        Me.mnuEdit_SelectAll.Name = "mnuEdit_SelectAll"
        Me.mnuEdit_SelectAll.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.mnuEdit_SelectAll.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_SelectAll.Text = "Alles selecteren"
        '
        'menuItem13
        '
        Me.menuItem13.MergeIndex = 9
        Me.menuItem13.Name = "menuItem13"
        Me.menuItem13.Size = New System.Drawing.Size(447, 6)
        '
        'mnuEdit_Find
        '
        Me.mnuEdit_Find.Image = Global.ValdeNia.My.Resources.Resources.find_32
        Me.mnuEdit_Find.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Find.MergeIndex = 10
        Me.mnuEdit_Find.Name = "mnuEdit_Find"
        Me.mnuEdit_Find.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F), System.Windows.Forms.Keys)
        Me.mnuEdit_Find.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Find.Text = "Zoeken"
        '
        'mnuEdit_Replace
        '
        Me.mnuEdit_Replace.Image = Global.ValdeNia.My.Resources.Resources.replace_32
        Me.mnuEdit_Replace.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Replace.MergeIndex = 11
        Me.mnuEdit_Replace.Name = "mnuEdit_Replace"
        Me.mnuEdit_Replace.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.R), System.Windows.Forms.Keys)
        Me.mnuEdit_Replace.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Replace.Text = "Vervangen"
        '
        'menuItem16
        '
        Me.menuItem16.MergeIndex = 12
        Me.menuItem16.Name = "menuItem16"
        Me.menuItem16.Size = New System.Drawing.Size(447, 6)
        '
        'mnuEdit_Hyperlink
        '
        Me.mnuEdit_Hyperlink.Image = Global.ValdeNia.My.Resources.Resources.hyperlink
        Me.mnuEdit_Hyperlink.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuEdit_Hyperlink.MergeIndex = 13
        Me.mnuEdit_Hyperlink.Name = "mnuEdit_Hyperlink"
        Me.mnuEdit_Hyperlink.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.L), System.Windows.Forms.Keys)
        Me.mnuEdit_Hyperlink.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Hyperlink.Text = "H&yperlink..."
        '
        'mnuEdit_Target
        '
        Me.mnuEdit_Target.MergeIndex = 14
        Me.mnuEdit_Target.Name = "mnuEdit_Target"
        Me.mnuEdit_Target.Size = New System.Drawing.Size(450, 38)
        Me.mnuEdit_Target.Text = "Doel"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(447, 6)
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuView_Normal, Me.mnuView_PageLayout, Me.menuItem8, Me.mnuView_HeadersAndFooters, Me.menuItem12, Me.mnuView_Toolbar, Me.mnuView_ButtonBar, Me.mnuView_StatusBar, Me.mnuView_HorizontalRuler, Me.mnuView_VerticalRuler, Me.menuItem19, Me.mnuView_Zoom})
        Me.mnuView.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuView.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuView.MergeIndex = 2
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(87, 36)
        Me.mnuView.Text = "Beeld"
        '
        'mnuView_Normal
        '
        Me.mnuView_Normal.MergeIndex = 0
        Me.mnuView_Normal.Name = "mnuView_Normal"
        Me.mnuView_Normal.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_Normal.Text = "Normaal"
        '
        'mnuView_PageLayout
        '
        Me.mnuView_PageLayout.MergeIndex = 1
        Me.mnuView_PageLayout.Name = "mnuView_PageLayout"
        Me.mnuView_PageLayout.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_PageLayout.Text = "Pagina layout"
        '
        'menuItem8
        '
        Me.menuItem8.MergeIndex = 2
        Me.menuItem8.Name = "menuItem8"
        Me.menuItem8.Size = New System.Drawing.Size(323, 6)
        '
        'mnuView_HeadersAndFooters
        '
        Me.mnuView_HeadersAndFooters.MergeIndex = 3
        Me.mnuView_HeadersAndFooters.Name = "mnuView_HeadersAndFooters"
        Me.mnuView_HeadersAndFooters.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_HeadersAndFooters.Text = "Kop- en voet teksten"
        '
        'menuItem12
        '
        Me.menuItem12.MergeIndex = 4
        Me.menuItem12.Name = "menuItem12"
        Me.menuItem12.Size = New System.Drawing.Size(323, 6)
        '
        'mnuView_Toolbar
        '
        Me.mnuView_Toolbar.MergeIndex = 5
        Me.mnuView_Toolbar.Name = "mnuView_Toolbar"
        Me.mnuView_Toolbar.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_Toolbar.Text = "&Toolbar"
        '
        'mnuView_ButtonBar
        '
        Me.mnuView_ButtonBar.MergeIndex = 6
        Me.mnuView_ButtonBar.Name = "mnuView_ButtonBar"
        Me.mnuView_ButtonBar.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_ButtonBar.Text = "&Button Bar"
        '
        'mnuView_StatusBar
        '
        Me.mnuView_StatusBar.MergeIndex = 7
        Me.mnuView_StatusBar.Name = "mnuView_StatusBar"
        Me.mnuView_StatusBar.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_StatusBar.Text = "&Status Bar"
        '
        'mnuView_HorizontalRuler
        '
        Me.mnuView_HorizontalRuler.MergeIndex = 8
        Me.mnuView_HorizontalRuler.Name = "mnuView_HorizontalRuler"
        Me.mnuView_HorizontalRuler.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_HorizontalRuler.Text = "H&orizontal Ruler"
        '
        'mnuView_VerticalRuler
        '
        Me.mnuView_VerticalRuler.MergeIndex = 9
        Me.mnuView_VerticalRuler.Name = "mnuView_VerticalRuler"
        Me.mnuView_VerticalRuler.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_VerticalRuler.Text = "&Vertical Ruler"
        '
        'menuItem19
        '
        Me.menuItem19.MergeIndex = 10
        Me.menuItem19.Name = "menuItem19"
        Me.menuItem19.Size = New System.Drawing.Size(323, 6)
        '
        'mnuView_Zoom
        '
        Me.mnuView_Zoom.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuView_Zoom_25, Me.mnuView_Zoom_50, Me.mnuView_Zoom_75, Me.mnuView_Zoom_100, Me.mnuView_Zoom_150, Me.mnuView_Zoom_200, Me.mnuView_Zoom_300})
        Me.mnuView_Zoom.MergeIndex = 11
        Me.mnuView_Zoom.Name = "mnuView_Zoom"
        Me.mnuView_Zoom.Size = New System.Drawing.Size(326, 36)
        Me.mnuView_Zoom.Text = "&Zoom"
        '
        'mnuView_Zoom_25
        '
        Me.mnuView_Zoom_25.MergeIndex = 0
        Me.mnuView_Zoom_25.Name = "mnuView_Zoom_25"
        Me.mnuView_Zoom_25.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_25.Text = "25%"
        '
        'mnuView_Zoom_50
        '
        Me.mnuView_Zoom_50.MergeIndex = 1
        Me.mnuView_Zoom_50.Name = "mnuView_Zoom_50"
        Me.mnuView_Zoom_50.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_50.Text = "50%"
        '
        'mnuView_Zoom_75
        '
        Me.mnuView_Zoom_75.MergeIndex = 2
        Me.mnuView_Zoom_75.Name = "mnuView_Zoom_75"
        Me.mnuView_Zoom_75.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_75.Text = "75%"
        '
        'mnuView_Zoom_100
        '
        Me.mnuView_Zoom_100.MergeIndex = 3
        Me.mnuView_Zoom_100.Name = "mnuView_Zoom_100"
        Me.mnuView_Zoom_100.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_100.Text = "100%"
        '
        'mnuView_Zoom_150
        '
        Me.mnuView_Zoom_150.MergeIndex = 4
        Me.mnuView_Zoom_150.Name = "mnuView_Zoom_150"
        Me.mnuView_Zoom_150.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_150.Text = "150%"
        '
        'mnuView_Zoom_200
        '
        Me.mnuView_Zoom_200.MergeIndex = 5
        Me.mnuView_Zoom_200.Name = "mnuView_Zoom_200"
        Me.mnuView_Zoom_200.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_200.Text = "200%"
        '
        'mnuView_Zoom_300
        '
        Me.mnuView_Zoom_300.MergeIndex = 6
        Me.mnuView_Zoom_300.Name = "mnuView_Zoom_300"
        Me.mnuView_Zoom_300.Size = New System.Drawing.Size(161, 36)
        Me.mnuView_Zoom_300.Text = "300%"
        '
        'mnuInsert
        '
        Me.mnuInsert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuInsert_File, Me.menuItem3, Me.mnuInsert_Image, Me.mnuInsert_TextFrame, Me.menuItem11, Me.mnuInsert_Hyperlink, Me.mnuInsert_Target, Me.menuItem17, Me.mnuInsert_PageBreak})
        Me.mnuInsert.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuInsert.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuInsert.MergeIndex = 3
        Me.mnuInsert.Name = "mnuInsert"
        Me.mnuInsert.Size = New System.Drawing.Size(127, 36)
        Me.mnuInsert.Text = "Invoegen"
        '
        'mnuInsert_File
        '
        Me.mnuInsert_File.Image = Global.ValdeNia.My.Resources.Resources.file_32
        Me.mnuInsert_File.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInsert_File.MergeIndex = 0
        Me.mnuInsert_File.Name = "mnuInsert_File"
        Me.mnuInsert_File.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_File.Text = "Bestand"
        '
        'menuItem3
        '
        Me.menuItem3.MergeIndex = 1
        Me.menuItem3.Name = "menuItem3"
        Me.menuItem3.Size = New System.Drawing.Size(244, 6)
        '
        'mnuInsert_Image
        '
        Me.mnuInsert_Image.Image = Global.ValdeNia.My.Resources.Resources.afbeelding_32
        Me.mnuInsert_Image.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInsert_Image.MergeIndex = 2
        Me.mnuInsert_Image.Name = "mnuInsert_Image"
        Me.mnuInsert_Image.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_Image.Text = "Figuur"
        '
        'mnuInsert_TextFrame
        '
        Me.mnuInsert_TextFrame.Image = Global.ValdeNia.My.Resources.Resources.tekstframe_32
        Me.mnuInsert_TextFrame.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInsert_TextFrame.MergeIndex = 3
        Me.mnuInsert_TextFrame.Name = "mnuInsert_TextFrame"
        Me.mnuInsert_TextFrame.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_TextFrame.Text = "Tekst frame"
        '
        'menuItem11
        '
        Me.menuItem11.MergeIndex = 4
        Me.menuItem11.Name = "menuItem11"
        Me.menuItem11.Size = New System.Drawing.Size(244, 6)
        '
        'mnuInsert_Hyperlink
        '
        Me.mnuInsert_Hyperlink.Image = Global.ValdeNia.My.Resources.Resources.hyperlink
        Me.mnuInsert_Hyperlink.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInsert_Hyperlink.MergeIndex = 5
        Me.mnuInsert_Hyperlink.Name = "mnuInsert_Hyperlink"
        Me.mnuInsert_Hyperlink.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_Hyperlink.Text = "&Hyperlink..."
        '
        'mnuInsert_Target
        '
        Me.mnuInsert_Target.MergeIndex = 6
        Me.mnuInsert_Target.Name = "mnuInsert_Target"
        Me.mnuInsert_Target.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_Target.Text = "Doel"
        '
        'menuItem17
        '
        Me.menuItem17.MergeIndex = 7
        Me.menuItem17.Name = "menuItem17"
        Me.menuItem17.Size = New System.Drawing.Size(244, 6)
        '
        'mnuInsert_PageBreak
        '
        Me.mnuInsert_PageBreak.Image = Global.ValdeNia.My.Resources.Resources.page_end_32
        Me.mnuInsert_PageBreak.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuInsert_PageBreak.MergeIndex = 8
        Me.mnuInsert_PageBreak.Name = "mnuInsert_PageBreak"
        Me.mnuInsert_PageBreak.Size = New System.Drawing.Size(247, 38)
        Me.mnuInsert_PageBreak.Text = "Pagina einde"
        '
        'mnuFormat
        '
        Me.mnuFormat.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormat_Character, Me.mnuFormat_Paragraph, Me.mnuFormat_Tabs, Me.mnuFormat_BulletsAndNumbering, Me.mnuFormat_Styles, Me.mnuFormat_HeadersAndFooters, Me.mnuFormat_Image, Me.mnuFormat_TextFrame, Me.mnuFormat_TextFrameMarkerLines, Me.menuItem20, Me.mnuFormat_TextColor, Me.mnuFormat_TextbackgroundColor, Me.mnuFormat_DocumentBackgroundColor})
        Me.mnuFormat.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuFormat.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuFormat.MergeIndex = 4
        Me.mnuFormat.Name = "mnuFormat"
        Me.mnuFormat.Size = New System.Drawing.Size(114, 36)
        Me.mnuFormat.Text = "Formaat"
        '
        'mnuFormat_Character
        '
        Me.mnuFormat_Character.MergeIndex = 0
        Me.mnuFormat_Character.Name = "mnuFormat_Character"
        Me.mnuFormat_Character.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_Character.Text = "Karakters"
        '
        'mnuFormat_Paragraph
        '
        Me.mnuFormat_Paragraph.MergeIndex = 1
        Me.mnuFormat_Paragraph.Name = "mnuFormat_Paragraph"
        Me.mnuFormat_Paragraph.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_Paragraph.Text = "Paragrafen"
        '
        'mnuFormat_Tabs
        '
        Me.mnuFormat_Tabs.MergeIndex = 2
        Me.mnuFormat_Tabs.Name = "mnuFormat_Tabs"
        Me.mnuFormat_Tabs.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_Tabs.Text = "Tabs"
        '
        'mnuFormat_BulletsAndNumbering
        '
        Me.mnuFormat_BulletsAndNumbering.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuFormat_BulletsAndNumbering_Attributes, Me.mnuFormat_BulletsAndNumbering_IncreaseLevel, Me.mnuFormat_BulletsAndNumbering_DecreaseLevel, Me.menuItem28, Me.mnuFormat_BulletsAndNumbering_ArabicNumbers, Me.mnuFormat_BulletsAndNumbering_CapitalLetters, Me.mnuFormat_BulletsAndNumbering_Letters, Me.mnuFormat_BulletsAndNumbering_RomanNumbers, Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers, Me.mnuFormat_BulletsAndNumbering_Bullets})
        Me.mnuFormat_BulletsAndNumbering.MergeIndex = 3
        Me.mnuFormat_BulletsAndNumbering.Name = "mnuFormat_BulletsAndNumbering"
        Me.mnuFormat_BulletsAndNumbering.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_BulletsAndNumbering.Text = "Kogels en nummering"
        '
        'mnuFormat_BulletsAndNumbering_Attributes
        '
        Me.mnuFormat_BulletsAndNumbering_Attributes.MergeIndex = 0
        Me.mnuFormat_BulletsAndNumbering_Attributes.Name = "mnuFormat_BulletsAndNumbering_Attributes"
        Me.mnuFormat_BulletsAndNumbering_Attributes.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_Attributes.Text = "Attributen"
        '
        'mnuFormat_BulletsAndNumbering_IncreaseLevel
        '
        Me.mnuFormat_BulletsAndNumbering_IncreaseLevel.MergeIndex = 1
        Me.mnuFormat_BulletsAndNumbering_IncreaseLevel.Name = "mnuFormat_BulletsAndNumbering_IncreaseLevel"
        Me.mnuFormat_BulletsAndNumbering_IncreaseLevel.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_IncreaseLevel.Text = "Verhoog niveau"
        '
        'mnuFormat_BulletsAndNumbering_DecreaseLevel
        '
        Me.mnuFormat_BulletsAndNumbering_DecreaseLevel.MergeIndex = 2
        Me.mnuFormat_BulletsAndNumbering_DecreaseLevel.Name = "mnuFormat_BulletsAndNumbering_DecreaseLevel"
        Me.mnuFormat_BulletsAndNumbering_DecreaseLevel.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_DecreaseLevel.Text = "Verlaag niveau"
        '
        'menuItem28
        '
        Me.menuItem28.MergeIndex = 3
        Me.menuItem28.Name = "menuItem28"
        Me.menuItem28.Size = New System.Drawing.Size(267, 6)
        '
        'mnuFormat_BulletsAndNumbering_ArabicNumbers
        '
        Me.mnuFormat_BulletsAndNumbering_ArabicNumbers.MergeIndex = 4
        Me.mnuFormat_BulletsAndNumbering_ArabicNumbers.Name = "mnuFormat_BulletsAndNumbering_ArabicNumbers"
        Me.mnuFormat_BulletsAndNumbering_ArabicNumbers.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_ArabicNumbers.Text = "&1, 2, 3"
        '
        'mnuFormat_BulletsAndNumbering_CapitalLetters
        '
        Me.mnuFormat_BulletsAndNumbering_CapitalLetters.MergeIndex = 5
        Me.mnuFormat_BulletsAndNumbering_CapitalLetters.Name = "mnuFormat_BulletsAndNumbering_CapitalLetters"
        Me.mnuFormat_BulletsAndNumbering_CapitalLetters.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_CapitalLetters.Text = "A, &B, C"
        '
        'mnuFormat_BulletsAndNumbering_Letters
        '
        Me.mnuFormat_BulletsAndNumbering_Letters.MergeIndex = 6
        Me.mnuFormat_BulletsAndNumbering_Letters.Name = "mnuFormat_BulletsAndNumbering_Letters"
        Me.mnuFormat_BulletsAndNumbering_Letters.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_Letters.Text = "a, b, &c"
        '
        'mnuFormat_BulletsAndNumbering_RomanNumbers
        '
        Me.mnuFormat_BulletsAndNumbering_RomanNumbers.MergeIndex = 7
        Me.mnuFormat_BulletsAndNumbering_RomanNumbers.Name = "mnuFormat_BulletsAndNumbering_RomanNumbers"
        Me.mnuFormat_BulletsAndNumbering_RomanNumbers.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_RomanNumbers.Text = "&I, II, III, IV"
        '
        'mnuFormat_BulletsAndNumbering_SmallRomanNumbers
        '
        Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers.MergeIndex = 8
        Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers.Name = "mnuFormat_BulletsAndNumbering_SmallRomanNumbers"
        Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_SmallRomanNumbers.Text = "i, ii, iii, i&v"
        '
        'mnuFormat_BulletsAndNumbering_Bullets
        '
        Me.mnuFormat_BulletsAndNumbering_Bullets.MergeIndex = 9
        Me.mnuFormat_BulletsAndNumbering_Bullets.Name = "mnuFormat_BulletsAndNumbering_Bullets"
        Me.mnuFormat_BulletsAndNumbering_Bullets.Size = New System.Drawing.Size(270, 36)
        Me.mnuFormat_BulletsAndNumbering_Bullets.Text = "Kogels"
        '
        'mnuFormat_Styles
        '
        Me.mnuFormat_Styles.MergeIndex = 4
        Me.mnuFormat_Styles.Name = "mnuFormat_Styles"
        Me.mnuFormat_Styles.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_Styles.Text = "Stijlen"
        '
        'mnuFormat_HeadersAndFooters
        '
        Me.mnuFormat_HeadersAndFooters.MergeIndex = 5
        Me.mnuFormat_HeadersAndFooters.Name = "mnuFormat_HeadersAndFooters"
        Me.mnuFormat_HeadersAndFooters.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_HeadersAndFooters.Text = "Kop en voet teksten"
        '
        'mnuFormat_Image
        '
        Me.mnuFormat_Image.MergeIndex = 6
        Me.mnuFormat_Image.Name = "mnuFormat_Image"
        Me.mnuFormat_Image.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_Image.Text = "Figuur"
        '
        'mnuFormat_TextFrame
        '
        Me.mnuFormat_TextFrame.Image = Global.ValdeNia.My.Resources.Resources.tekstframe_32
        Me.mnuFormat_TextFrame.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuFormat_TextFrame.MergeIndex = 7
        Me.mnuFormat_TextFrame.Name = "mnuFormat_TextFrame"
        Me.mnuFormat_TextFrame.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_TextFrame.Text = "Tekst frame"
        '
        'mnuFormat_TextFrameMarkerLines
        '
        Me.mnuFormat_TextFrameMarkerLines.Checked = True
        Me.mnuFormat_TextFrameMarkerLines.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuFormat_TextFrameMarkerLines.MergeIndex = 8
        Me.mnuFormat_TextFrameMarkerLines.Name = "mnuFormat_TextFrameMarkerLines"
        Me.mnuFormat_TextFrameMarkerLines.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_TextFrameMarkerLines.Text = "Tekst frame lijn aanduiding"
        '
        'menuItem20
        '
        Me.menuItem20.MergeIndex = 9
        Me.menuItem20.Name = "menuItem20"
        Me.menuItem20.Size = New System.Drawing.Size(416, 6)
        '
        'mnuFormat_TextColor
        '
        Me.mnuFormat_TextColor.MergeIndex = 10
        Me.mnuFormat_TextColor.Name = "mnuFormat_TextColor"
        Me.mnuFormat_TextColor.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_TextColor.Text = "Tekst kleur"
        '
        'mnuFormat_TextbackgroundColor
        '
        Me.mnuFormat_TextbackgroundColor.MergeIndex = 11
        Me.mnuFormat_TextbackgroundColor.Name = "mnuFormat_TextbackgroundColor"
        Me.mnuFormat_TextbackgroundColor.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_TextbackgroundColor.Text = "Achtergrond kleur"
        '
        'mnuFormat_DocumentBackgroundColor
        '
        Me.mnuFormat_DocumentBackgroundColor.MergeIndex = 12
        Me.mnuFormat_DocumentBackgroundColor.Name = "mnuFormat_DocumentBackgroundColor"
        Me.mnuFormat_DocumentBackgroundColor.Size = New System.Drawing.Size(419, 38)
        Me.mnuFormat_DocumentBackgroundColor.Text = "Document achtergrond kleur"
        '
        'mnuTable
        '
        Me.mnuTable.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Insert, Me.mnuTable_Delete, Me.mnuTable_Split, Me.mnuTable_Select, Me.mnuTable_GridLines, Me.mnuTable_Properties, Me.ToolStripMenuItem2, Me.BerekenTabelToolStripMenuItem, Me.ProductLadenToolStripMenuItem})
        Me.mnuTable.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuTable.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuTable.MergeIndex = 5
        Me.mnuTable.Name = "mnuTable"
        Me.mnuTable.Size = New System.Drawing.Size(115, 36)
        Me.mnuTable.Text = "Tabellen"
        '
        'mnuTable_Insert
        '
        Me.mnuTable_Insert.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Insert_Table, Me.menuItem21, Me.mnuTable_Insert_ColumnToTheLeft, Me.mnuTable_Insert_ColumnToTheRight, Me.menuItem24, Me.mnuTable_Insert_RowAbove, Me.mnuTable_Insert_RowBelow})
        Me.mnuTable_Insert.MergeIndex = 0
        Me.mnuTable_Insert.Name = "mnuTable_Insert"
        Me.mnuTable_Insert.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_Insert.Text = "Invoegen"
        '
        'mnuTable_Insert_Table
        '
        Me.mnuTable_Insert_Table.MergeIndex = 0
        Me.mnuTable_Insert_Table.Name = "mnuTable_Insert_Table"
        Me.mnuTable_Insert_Table.Size = New System.Drawing.Size(296, 36)
        Me.mnuTable_Insert_Table.Text = "Tabel"
        '
        'menuItem21
        '
        Me.menuItem21.MergeIndex = 1
        Me.menuItem21.Name = "menuItem21"
        Me.menuItem21.Size = New System.Drawing.Size(293, 6)
        '
        'mnuTable_Insert_ColumnToTheLeft
        '
        Me.mnuTable_Insert_ColumnToTheLeft.MergeIndex = 2
        Me.mnuTable_Insert_ColumnToTheLeft.Name = "mnuTable_Insert_ColumnToTheLeft"
        Me.mnuTable_Insert_ColumnToTheLeft.Size = New System.Drawing.Size(296, 36)
        Me.mnuTable_Insert_ColumnToTheLeft.Text = "Kolom naar links"
        '
        'mnuTable_Insert_ColumnToTheRight
        '
        Me.mnuTable_Insert_ColumnToTheRight.MergeIndex = 3
        Me.mnuTable_Insert_ColumnToTheRight.Name = "mnuTable_Insert_ColumnToTheRight"
        Me.mnuTable_Insert_ColumnToTheRight.Size = New System.Drawing.Size(296, 36)
        Me.mnuTable_Insert_ColumnToTheRight.Text = "Kolom naar rechts"
        '
        'menuItem24
        '
        Me.menuItem24.MergeIndex = 4
        Me.menuItem24.Name = "menuItem24"
        Me.menuItem24.Size = New System.Drawing.Size(293, 6)
        '
        'mnuTable_Insert_RowAbove
        '
        Me.mnuTable_Insert_RowAbove.MergeIndex = 5
        Me.mnuTable_Insert_RowAbove.Name = "mnuTable_Insert_RowAbove"
        Me.mnuTable_Insert_RowAbove.Size = New System.Drawing.Size(296, 36)
        Me.mnuTable_Insert_RowAbove.Text = "Rij boven"
        '
        'mnuTable_Insert_RowBelow
        '
        Me.mnuTable_Insert_RowBelow.MergeIndex = 6
        Me.mnuTable_Insert_RowBelow.Name = "mnuTable_Insert_RowBelow"
        Me.mnuTable_Insert_RowBelow.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Up), System.Windows.Forms.Keys)
        Me.mnuTable_Insert_RowBelow.Size = New System.Drawing.Size(296, 36)
        Me.mnuTable_Insert_RowBelow.Text = "Rij onder"
        '
        'mnuTable_Delete
        '
        Me.mnuTable_Delete.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Delete_Table, Me.mnuTable_Delete_Column, Me.mnuTable_Delete_Rows})
        Me.mnuTable_Delete.MergeIndex = 1
        Me.mnuTable_Delete.Name = "mnuTable_Delete"
        Me.mnuTable_Delete.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_Delete.Text = "Verwijderen"
        '
        'mnuTable_Delete_Table
        '
        Me.mnuTable_Delete_Table.MergeIndex = 0
        Me.mnuTable_Delete_Table.Name = "mnuTable_Delete_Table"
        Me.mnuTable_Delete_Table.Size = New System.Drawing.Size(258, 36)
        Me.mnuTable_Delete_Table.Text = "Tabel"
        '
        'mnuTable_Delete_Column
        '
        Me.mnuTable_Delete_Column.MergeIndex = 1
        Me.mnuTable_Delete_Column.Name = "mnuTable_Delete_Column"
        Me.mnuTable_Delete_Column.Size = New System.Drawing.Size(258, 36)
        Me.mnuTable_Delete_Column.Text = "Kolom"
        '
        'mnuTable_Delete_Rows
        '
        Me.mnuTable_Delete_Rows.MergeIndex = 2
        Me.mnuTable_Delete_Rows.Name = "mnuTable_Delete_Rows"
        Me.mnuTable_Delete_Rows.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Down), System.Windows.Forms.Keys)
        Me.mnuTable_Delete_Rows.Size = New System.Drawing.Size(258, 36)
        Me.mnuTable_Delete_Rows.Text = "Rij"
        '
        'mnuTable_Split
        '
        Me.mnuTable_Split.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Split_Above, Me.mnuTable_Split_Below})
        Me.mnuTable_Split.MergeIndex = 2
        Me.mnuTable_Split.Name = "mnuTable_Split"
        Me.mnuTable_Split.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_Split.Text = "Splitsen"
        '
        'mnuTable_Split_Above
        '
        Me.mnuTable_Split_Above.MergeIndex = 0
        Me.mnuTable_Split_Above.Name = "mnuTable_Split_Above"
        Me.mnuTable_Split_Above.Size = New System.Drawing.Size(169, 36)
        Me.mnuTable_Split_Above.Text = "Boven"
        '
        'mnuTable_Split_Below
        '
        Me.mnuTable_Split_Below.MergeIndex = 1
        Me.mnuTable_Split_Below.Name = "mnuTable_Split_Below"
        Me.mnuTable_Split_Below.Size = New System.Drawing.Size(169, 36)
        Me.mnuTable_Split_Below.Text = "Onder"
        '
        'mnuTable_Select
        '
        Me.mnuTable_Select.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuTable_Select_Table, Me.mnuTable_Select_Row, Me.mnuTable_Select_Cell})
        Me.mnuTable_Select.MergeIndex = 3
        Me.mnuTable_Select.Name = "mnuTable_Select"
        Me.mnuTable_Select.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_Select.Text = "Selecteer"
        '
        'mnuTable_Select_Table
        '
        Me.mnuTable_Select_Table.MergeIndex = 0
        Me.mnuTable_Select_Table.Name = "mnuTable_Select_Table"
        Me.mnuTable_Select_Table.Size = New System.Drawing.Size(157, 36)
        Me.mnuTable_Select_Table.Text = "Tabel"
        '
        'mnuTable_Select_Row
        '
        Me.mnuTable_Select_Row.MergeIndex = 1
        Me.mnuTable_Select_Row.Name = "mnuTable_Select_Row"
        Me.mnuTable_Select_Row.Size = New System.Drawing.Size(157, 36)
        Me.mnuTable_Select_Row.Text = "Rij"
        '
        'mnuTable_Select_Cell
        '
        Me.mnuTable_Select_Cell.MergeIndex = 2
        Me.mnuTable_Select_Cell.Name = "mnuTable_Select_Cell"
        Me.mnuTable_Select_Cell.Size = New System.Drawing.Size(157, 36)
        Me.mnuTable_Select_Cell.Text = "Cel"
        '
        'mnuTable_GridLines
        '
        Me.mnuTable_GridLines.MergeIndex = 4
        Me.mnuTable_GridLines.Name = "mnuTable_GridLines"
        Me.mnuTable_GridLines.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_GridLines.Text = "Tabel omlijning"
        '
        'mnuTable_Properties
        '
        Me.mnuTable_Properties.MergeIndex = 5
        Me.mnuTable_Properties.Name = "mnuTable_Properties"
        Me.mnuTable_Properties.Size = New System.Drawing.Size(325, 36)
        Me.mnuTable_Properties.Text = "Eigenschappen"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(322, 6)
        '
        'BerekenTabelToolStripMenuItem
        '
        Me.BerekenTabelToolStripMenuItem.Name = "BerekenTabelToolStripMenuItem"
        Me.BerekenTabelToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.BerekenTabelToolStripMenuItem.Size = New System.Drawing.Size(325, 36)
        Me.BerekenTabelToolStripMenuItem.Text = "Bereken tabel"
        Me.BerekenTabelToolStripMenuItem.ToolTipText = "Berekenen van subotaal in de laatste kolom" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Totaal wordt in het window" & _
            "s clipboard geladen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(ctrl + v = plakken)"
        '
        'ProductLadenToolStripMenuItem
        '
        Me.ProductLadenToolStripMenuItem.Name = "ProductLadenToolStripMenuItem"
        Me.ProductLadenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.A), System.Windows.Forms.Keys)
        Me.ProductLadenToolStripMenuItem.Size = New System.Drawing.Size(325, 36)
        Me.ProductLadenToolStripMenuItem.Text = "Product laden"
        Me.ProductLadenToolStripMenuItem.ToolTipText = "Product in een tabel laden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Produt wordt in een nieuwe lijn geladen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Omschrijving " & _
            "van het product + de default prijs wordt geladen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Er wordt steeds een nieuwe lijn geladen " & _
            "onder de huidige lijn."
        '
        'mnuOptions
        '
        Me.mnuOptions.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuOptions_HTML, Me.mnuOptions_PDF})
        Me.mnuOptions.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuOptions.MergeAction = System.Windows.Forms.MergeAction.Remove
        Me.mnuOptions.MergeIndex = 6
        Me.mnuOptions.Name = "mnuOptions"
        Me.mnuOptions.Size = New System.Drawing.Size(96, 36)
        Me.mnuOptions.Text = "Opties"
        '
        'mnuOptions_HTML
        '
        Me.mnuOptions_HTML.MergeIndex = 0
        Me.mnuOptions_HTML.Name = "mnuOptions_HTML"
        Me.mnuOptions_HTML.Size = New System.Drawing.Size(180, 36)
        Me.mnuOptions_HTML.Text = "&HTML..."
        '
        'mnuOptions_PDF
        '
        Me.mnuOptions_PDF.MergeIndex = 1
        Me.mnuOptions_PDF.Name = "mnuOptions_PDF"
        Me.mnuOptions_PDF.Size = New System.Drawing.Size(180, 36)
        Me.mnuOptions_PDF.Text = "&PDF..."
        '
        'ContextMenu_TextFrames
        '
        Me.ContextMenu_TextFrames.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenu_TextFrames.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenu_TextFrames_Cut, Me.ContextMenu_TextFrames_Copy, Me.ContextMenu_TextFrames_Paste, Me.ContextMenu_TextFrames_FormatTextFrame})
        Me.ContextMenu_TextFrames.Name = "ContextMenu_TextFrames"
        Me.ContextMenu_TextFrames.Size = New System.Drawing.Size(293, 124)
        '
        'ContextMenu_TextFrames_Cut
        '
        Me.ContextMenu_TextFrames_Cut.MergeIndex = 0
        Me.ContextMenu_TextFrames_Cut.Name = "ContextMenu_TextFrames_Cut"
        Me.ContextMenu_TextFrames_Cut.Size = New System.Drawing.Size(292, 30)
        Me.ContextMenu_TextFrames_Cut.Text = "Knippen"
        '
        'ContextMenu_TextFrames_Copy
        '
        Me.ContextMenu_TextFrames_Copy.MergeIndex = 1
        Me.ContextMenu_TextFrames_Copy.Name = "ContextMenu_TextFrames_Copy"
        Me.ContextMenu_TextFrames_Copy.Size = New System.Drawing.Size(292, 30)
        Me.ContextMenu_TextFrames_Copy.Text = "Kopieren"
        '
        'ContextMenu_TextFrames_Paste
        '
        Me.ContextMenu_TextFrames_Paste.MergeIndex = 2
        Me.ContextMenu_TextFrames_Paste.Name = "ContextMenu_TextFrames_Paste"
        Me.ContextMenu_TextFrames_Paste.Size = New System.Drawing.Size(292, 30)
        Me.ContextMenu_TextFrames_Paste.Text = "Plakken"
        '
        'ContextMenu_TextFrames_FormatTextFrame
        '
        Me.ContextMenu_TextFrames_FormatTextFrame.MergeIndex = 4
        Me.ContextMenu_TextFrames_FormatTextFrame.Name = "ContextMenu_TextFrames_FormatTextFrame"
        Me.ContextMenu_TextFrames_FormatTextFrame.Size = New System.Drawing.Size(292, 30)
        Me.ContextMenu_TextFrames_FormatTextFrame.Text = "Eigenschappen tekstframe"
        '
        'ContextMenu_Images
        '
        Me.ContextMenu_Images.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenu_Images.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenu_Images_Cut, Me.ContextMenu_Images_Copy, Me.ContextMenu_Images_Paste, Me.menuItem2, Me.ContextMenu_Images_FormatImage})
        Me.ContextMenu_Images.Name = "ContextMenu_Images"
        Me.ContextMenu_Images.Size = New System.Drawing.Size(256, 130)
        '
        'ContextMenu_Images_Cut
        '
        Me.ContextMenu_Images_Cut.MergeIndex = 0
        Me.ContextMenu_Images_Cut.Name = "ContextMenu_Images_Cut"
        Me.ContextMenu_Images_Cut.Size = New System.Drawing.Size(255, 30)
        Me.ContextMenu_Images_Cut.Text = "Knippen"
        '
        'ContextMenu_Images_Copy
        '
        Me.ContextMenu_Images_Copy.MergeIndex = 1
        Me.ContextMenu_Images_Copy.Name = "ContextMenu_Images_Copy"
        Me.ContextMenu_Images_Copy.Size = New System.Drawing.Size(255, 30)
        Me.ContextMenu_Images_Copy.Text = "Kopieren"
        '
        'ContextMenu_Images_Paste
        '
        Me.ContextMenu_Images_Paste.MergeIndex = 2
        Me.ContextMenu_Images_Paste.Name = "ContextMenu_Images_Paste"
        Me.ContextMenu_Images_Paste.Size = New System.Drawing.Size(255, 30)
        Me.ContextMenu_Images_Paste.Text = "Plakken"
        '
        'menuItem2
        '
        Me.menuItem2.MergeIndex = 3
        Me.menuItem2.Name = "menuItem2"
        Me.menuItem2.Size = New System.Drawing.Size(252, 6)
        '
        'ContextMenu_Images_FormatImage
        '
        Me.ContextMenu_Images_FormatImage.MergeIndex = 4
        Me.ContextMenu_Images_FormatImage.Name = "ContextMenu_Images_FormatImage"
        Me.ContextMenu_Images_FormatImage.Size = New System.Drawing.Size(255, 30)
        Me.ContextMenu_Images_FormatImage.Text = "Eigenschappen figuur"
        '
        'ContextMenu_Text
        '
        Me.ContextMenu_Text.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ContextMenu_Text.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ContextMenu_Text_Cut, Me.ContextMenu_Text_Copy, Me.ContextMenu_Text_Paste, Me.ContextMenu_Text_Character, Me.ContextMenu_Text_Paragraph, Me.ContextMenu_Text_BulletsAndNumbering, Me.menuItem1, Me.ContextMenu_Text_InsertTable, Me.ContextMenu_Text_TableProperties})
        Me.ContextMenu_Text.Name = "ContextMenu_Text"
        Me.ContextMenu_Text.Size = New System.Drawing.Size(259, 250)
        '
        'ContextMenu_Text_Cut
        '
        Me.ContextMenu_Text_Cut.MergeIndex = 0
        Me.ContextMenu_Text_Cut.Name = "ContextMenu_Text_Cut"
        Me.ContextMenu_Text_Cut.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_Cut.Text = "Knippen"
        '
        'ContextMenu_Text_Copy
        '
        Me.ContextMenu_Text_Copy.MergeIndex = 1
        Me.ContextMenu_Text_Copy.Name = "ContextMenu_Text_Copy"
        Me.ContextMenu_Text_Copy.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_Copy.Text = "kopieren"
        '
        'ContextMenu_Text_Paste
        '
        Me.ContextMenu_Text_Paste.MergeIndex = 2
        Me.ContextMenu_Text_Paste.Name = "ContextMenu_Text_Paste"
        Me.ContextMenu_Text_Paste.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_Paste.Text = "Plakken"
        '
        'ContextMenu_Text_Character
        '
        Me.ContextMenu_Text_Character.MergeIndex = 4
        Me.ContextMenu_Text_Character.Name = "ContextMenu_Text_Character"
        Me.ContextMenu_Text_Character.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_Character.Text = "Karakter"
        '
        'ContextMenu_Text_Paragraph
        '
        Me.ContextMenu_Text_Paragraph.MergeIndex = 5
        Me.ContextMenu_Text_Paragraph.Name = "ContextMenu_Text_Paragraph"
        Me.ContextMenu_Text_Paragraph.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_Paragraph.Text = "Paragraaf"
        '
        'ContextMenu_Text_BulletsAndNumbering
        '
        Me.ContextMenu_Text_BulletsAndNumbering.MergeIndex = 6
        Me.ContextMenu_Text_BulletsAndNumbering.Name = "ContextMenu_Text_BulletsAndNumbering"
        Me.ContextMenu_Text_BulletsAndNumbering.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_BulletsAndNumbering.Text = "Kogels en nummering"
        '
        'menuItem1
        '
        Me.menuItem1.MergeIndex = 7
        Me.menuItem1.Name = "menuItem1"
        Me.menuItem1.Size = New System.Drawing.Size(255, 6)
        '
        'ContextMenu_Text_InsertTable
        '
        Me.ContextMenu_Text_InsertTable.MergeIndex = 8
        Me.ContextMenu_Text_InsertTable.Name = "ContextMenu_Text_InsertTable"
        Me.ContextMenu_Text_InsertTable.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_InsertTable.Text = "Tabel toevoegen"
        '
        'ContextMenu_Text_TableProperties
        '
        Me.ContextMenu_Text_TableProperties.MergeIndex = 9
        Me.ContextMenu_Text_TableProperties.Name = "ContextMenu_Text_TableProperties"
        Me.ContextMenu_Text_TableProperties.Size = New System.Drawing.Size(258, 30)
        Me.ContextMenu_Text_TableProperties.Text = "Tabel eigenschappen"
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1702, 992)
        Me.Controls.Add(Me.toolStripContainer1)
        Me.Controls.Add(Me.Editormenu)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.Editormenu
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Documenten - [onbekend]"
        Me.toolStripContainer1.ContentPanel.ResumeLayout(False)
        Me.toolStripContainer1.TopToolStripPanel.ResumeLayout(False)
        Me.toolStripContainer1.TopToolStripPanel.PerformLayout()
        Me.toolStripContainer1.ResumeLayout(False)
        Me.toolStripContainer1.PerformLayout()
        Me.toolStrip1.ResumeLayout(False)
        Me.toolStrip1.PerformLayout()
        Me.Editormenu.ResumeLayout(False)
        Me.Editormenu.PerformLayout()
        Me.ContextMenu_TextFrames.ResumeLayout(False)
        Me.ContextMenu_Images.ResumeLayout(False)
        Me.ContextMenu_Text.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
