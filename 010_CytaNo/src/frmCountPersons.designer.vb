<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCountPersons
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCountPersons))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btpreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.mv = New System.Windows.Forms.MonthCalendar()
        Me.chkDEP = New System.Windows.Forms.CheckBox()
        Me.chkArrivels = New System.Windows.Forms.CheckBox()
        Me.lstTarieven = New System.Windows.Forms.CheckedListBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.lstStatus = New System.Windows.Forms.CheckedListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lstType = New System.Windows.Forms.CheckedListBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.cbInvoiceGroup = New System.Windows.Forms.ComboBox()
        Me.blbinvoicegroup = New System.Windows.Forms.Label()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.CytaNo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPrint, Me.btpreview, Me.ToolStripButton1, Me.ToolStripSeparator2, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1406, 39)
        Me.ToolStrip1.TabIndex = 41
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = Global.CytaNo.My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btpreview
        '
        Me.btpreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btpreview.Image = Global.CytaNo.My.Resources.Resources.preview_32
        Me.btpreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btpreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btpreview.Name = "btpreview"
        Me.btpreview.Size = New System.Drawing.Size(36, 36)
        Me.btpreview.Text = "ToolStripButton1"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = Global.CytaNo.My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'mv
        '
        Me.mv.CalendarDimensions = New System.Drawing.Size(1, 3)
        Me.mv.Location = New System.Drawing.Point(11, 11)
        Me.mv.Margin = New System.Windows.Forms.Padding(11)
        Me.mv.MaxSelectionCount = 93
        Me.mv.Name = "mv"
        Me.mv.ScrollChange = 1
        Me.mv.ShowWeekNumbers = True
        Me.mv.TabIndex = 51
        '
        'chkDEP
        '
        Me.chkDEP.AutoSize = True
        Me.chkDEP.Checked = True
        Me.chkDEP.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkDEP.Location = New System.Drawing.Point(11, 622)
        Me.chkDEP.Margin = New System.Windows.Forms.Padding(4)
        Me.chkDEP.Name = "chkDEP"
        Me.chkDEP.Size = New System.Drawing.Size(186, 21)
        Me.chkDEP.TabIndex = 50
        Me.chkDEP.Text = "Vertrekkers meerekenen"
        Me.chkDEP.UseVisualStyleBackColor = True
        '
        'chkArrivels
        '
        Me.chkArrivels.AutoSize = True
        Me.chkArrivels.Checked = True
        Me.chkArrivels.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkArrivels.Location = New System.Drawing.Point(11, 602)
        Me.chkArrivels.Margin = New System.Windows.Forms.Padding(4)
        Me.chkArrivels.Name = "chkArrivels"
        Me.chkArrivels.Size = New System.Drawing.Size(184, 21)
        Me.chkArrivels.TabIndex = 49
        Me.chkArrivels.Text = "Aankomers meerekenen"
        Me.chkArrivels.UseVisualStyleBackColor = True
        '
        'lstTarieven
        '
        Me.lstTarieven.CheckOnClick = True
        Me.lstTarieven.FormattingEnabled = True
        Me.lstTarieven.Location = New System.Drawing.Point(268, 361)
        Me.lstTarieven.Margin = New System.Windows.Forms.Padding(4)
        Me.lstTarieven.MultiColumn = True
        Me.lstTarieven.Name = "lstTarieven"
        Me.lstTarieven.Size = New System.Drawing.Size(315, 327)
        Me.lstTarieven.TabIndex = 48
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(264, 341)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(72, 17)
        Me.Label4.TabIndex = 47
        Me.Label4.Text = "Tarieven :"
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vs.AllowEditing = False
        Me.vs.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Size = New System.Drawing.Size(924, 729)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.TabIndex = 42
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'lstStatus
        '
        Me.lstStatus.CheckOnClick = True
        Me.lstStatus.FormattingEnabled = True
        Me.lstStatus.Location = New System.Drawing.Point(268, 189)
        Me.lstStatus.Margin = New System.Windows.Forms.Padding(4)
        Me.lstStatus.MultiColumn = True
        Me.lstStatus.Name = "lstStatus"
        Me.lstStatus.Size = New System.Drawing.Size(315, 123)
        Me.lstStatus.TabIndex = 46
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(264, 169)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 17)
        Me.Label2.TabIndex = 45
        Me.Label2.Text = "Reservering status :"
        '
        'lstType
        '
        Me.lstType.CheckOnClick = True
        Me.lstType.FormattingEnabled = True
        Me.lstType.Location = New System.Drawing.Point(268, 31)
        Me.lstType.Margin = New System.Windows.Forms.Padding(4)
        Me.lstType.MultiColumn = True
        Me.lstType.Name = "lstType"
        Me.lstType.Size = New System.Drawing.Size(315, 106)
        Me.lstType.TabIndex = 44
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(264, 11)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(124, 17)
        Me.Label1.TabIndex = 43
        Me.Label1.Text = "Reservering type :"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.cbInvoiceGroup)
        Me.SplitContainer1.Panel1.Controls.Add(Me.blbinvoicegroup)
        Me.SplitContainer1.Panel1.Controls.Add(Me.mv)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkDEP)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstType)
        Me.SplitContainer1.Panel1.Controls.Add(Me.chkArrivels)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstTarieven)
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstStatus)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label4)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.vs)
        Me.SplitContainer1.Size = New System.Drawing.Size(1406, 729)
        Me.SplitContainer1.SplitterDistance = 477
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 52
        '
        'cbInvoiceGroup
        '
        Me.cbInvoiceGroup.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbInvoiceGroup.FormattingEnabled = True
        Me.cbInvoiceGroup.Location = New System.Drawing.Point(109, 644)
        Me.cbInvoiceGroup.Name = "cbInvoiceGroup"
        Me.cbInvoiceGroup.Size = New System.Drawing.Size(152, 24)
        Me.cbInvoiceGroup.TabIndex = 53
        '
        'blbinvoicegroup
        '
        Me.blbinvoicegroup.AutoSize = True
        Me.blbinvoicegroup.Location = New System.Drawing.Point(10, 647)
        Me.blbinvoicegroup.Name = "blbinvoicegroup"
        Me.blbinvoicegroup.Size = New System.Drawing.Size(93, 17)
        Me.blbinvoicegroup.TabIndex = 52
        Me.blbinvoicegroup.Text = "Factuurgroep"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.CytaNo.My.Resources.Resources.excell_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "ToolStripButton1"
        '
        'frmCountPersons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(1406, 768)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCountPersons"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tellen van personen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btpreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mv As System.Windows.Forms.MonthCalendar
    Friend WithEvents chkDEP As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrivels As System.Windows.Forms.CheckBox
    Friend WithEvents lstTarieven As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents lstStatus As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstType As System.Windows.Forms.CheckedListBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents blbinvoicegroup As System.Windows.Forms.Label
    Friend WithEvents cbInvoiceGroup As System.Windows.Forms.ComboBox
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
End Class
