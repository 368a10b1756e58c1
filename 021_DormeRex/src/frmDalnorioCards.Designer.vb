<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDalnorioCards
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDalnorioCards))
        Me.vsKeys = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.vsEvents = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip()
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbzone3 = New System.Windows.Forms.ComboBox()
        Me.cbzone2 = New System.Windows.Forms.ComboBox()
        Me.cbzone1 = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btAddCard = New System.Windows.Forms.ToolStripButton()
        Me.btRemoveCard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        CType(Me.vsKeys, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.vsEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vsKeys
        '
        Me.vsKeys.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.RestrictAll
        Me.vsKeys.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsKeys.ColumnInfo = resources.GetString("vsKeys.ColumnInfo")
        Me.vsKeys.ExtendLastCol = True
        Me.vsKeys.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vsKeys.Location = New System.Drawing.Point(16, 47)
        Me.vsKeys.Name = "vsKeys"
        Me.vsKeys.Rows.Count = 1
        Me.vsKeys.Rows.DefaultSize = 19
        Me.vsKeys.Size = New System.Drawing.Size(1194, 196)
        Me.vsKeys.StyleInfo = resources.GetString("vsKeys.StyleInfo")
        Me.vsKeys.TabIndex = 0
        Me.vsKeys.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.vsEvents)
        Me.GroupBox1.Location = New System.Drawing.Point(16, 377)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(1194, 264)
        Me.GroupBox1.TabIndex = 3
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Laatste 1000 events"
        '
        'vsEvents
        '
        Me.vsEvents.AllowDelete = True
        Me.vsEvents.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsEvents.AllowEditing = False
        Me.vsEvents.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vsEvents.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsEvents.ColumnInfo = resources.GetString("vsEvents.ColumnInfo")
        Me.vsEvents.ExtendLastCol = True
        Me.vsEvents.Location = New System.Drawing.Point(6, 19)
        Me.vsEvents.Name = "vsEvents"
        Me.vsEvents.Rows.Count = 1
        Me.vsEvents.Rows.DefaultSize = 17
        Me.vsEvents.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsEvents.Size = New System.Drawing.Size(1182, 239)
        Me.vsEvents.TabIndex = 0
        Me.vsEvents.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.cbzone3)
        Me.GroupBox2.Controls.Add(Me.cbzone2)
        Me.GroupBox2.Controls.Add(Me.cbzone1)
        Me.GroupBox2.Location = New System.Drawing.Point(16, 249)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(206, 122)
        Me.GroupBox2.TabIndex = 9
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Maximum toegang"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 94)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 14
        Me.Label3.Text = "Camping + Parking"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 58)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 13
        Me.Label2.Text = "Parking"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 13)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Camping"
        '
        'cbzone3
        '
        Me.cbzone3.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbzone3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbzone3.FormattingEnabled = True
        Me.cbzone3.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cbzone3.Location = New System.Drawing.Point(136, 86)
        Me.cbzone3.Name = "cbzone3"
        Me.cbzone3.Size = New System.Drawing.Size(64, 28)
        Me.cbzone3.TabIndex = 11
        '
        'cbzone2
        '
        Me.cbzone2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbzone2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbzone2.FormattingEnabled = True
        Me.cbzone2.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cbzone2.Location = New System.Drawing.Point(136, 50)
        Me.cbzone2.Name = "cbzone2"
        Me.cbzone2.Size = New System.Drawing.Size(64, 28)
        Me.cbzone2.TabIndex = 10
        '
        'cbzone1
        '
        Me.cbzone1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbzone1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cbzone1.FormattingEnabled = True
        Me.cbzone1.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100"})
        Me.cbzone1.Location = New System.Drawing.Point(136, 16)
        Me.cbzone1.Name = "cbzone1"
        Me.cbzone1.Size = New System.Drawing.Size(64, 28)
        Me.cbzone1.TabIndex = 9
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddCard, Me.btRemoveCard, Me.ToolStripSeparator1, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1222, 39)
        Me.ToolStrip1.TabIndex = 10
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btAddCard
        '
        Me.btAddCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddCard.Image = My.Resources.Resources.card_32
        Me.btAddCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btAddCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddCard.Name = "btAddCard"
        Me.btAddCard.Size = New System.Drawing.Size(36, 36)
        Me.btAddCard.Text = "Kaart toevoegen"
        '
        'btRemoveCard
        '
        Me.btRemoveCard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRemoveCard.Image = My.Resources.Resources.cancel_card_32
        Me.btRemoveCard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRemoveCard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRemoveCard.Name = "btRemoveCard"
        Me.btRemoveCard.Size = New System.Drawing.Size(36, 36)
        Me.btRemoveCard.Text = "Kaart verwijderen"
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
        'frmDalnorioCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1222, 691)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.vsKeys)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDalnorioCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DalnorioCards"
        CType(Me.vsKeys, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.vsEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents vsEvents As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents vsKeys As C1.Win.C1FlexGrid.C1FlexGrid
    Public WithEvents cbzone3 As System.Windows.Forms.ComboBox
    Public WithEvents cbzone2 As System.Windows.Forms.ComboBox
    Public WithEvents cbzone1 As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btAddCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents btRemoveCard As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
