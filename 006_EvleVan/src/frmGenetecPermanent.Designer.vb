<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenetecPermanent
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGenetecPermanent))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btcancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.lstcustomers = New System.Windows.Forms.ListBox
        Me.lstGenetecAccessGroups = New System.Windows.Forms.CheckedListBox
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.ToolStripButton2, Me.mnbtSave, Me.ToolStripSeparator1, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1029, 39)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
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
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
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
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.new_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Permante toegang toevoegen"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton2.Image = My.Resources.Resources.waste_32
        Me.ToolStripButton2.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton2.Text = "Permanente toegang verwijderen"
        '
        'lstcustomers
        '
        Me.lstcustomers.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstcustomers.FormattingEnabled = True
        Me.lstcustomers.Location = New System.Drawing.Point(0, 39)
        Me.lstcustomers.Name = "lstcustomers"
        Me.lstcustomers.Size = New System.Drawing.Size(308, 573)
        Me.lstcustomers.TabIndex = 8
        '
        'lstGenetecAccessGroups
        '
        Me.lstGenetecAccessGroups.CheckOnClick = True
        Me.lstGenetecAccessGroups.Dock = System.Windows.Forms.DockStyle.Top
        Me.lstGenetecAccessGroups.FormattingEnabled = True
        Me.lstGenetecAccessGroups.Location = New System.Drawing.Point(308, 39)
        Me.lstGenetecAccessGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.lstGenetecAccessGroups.Name = "lstGenetecAccessGroups"
        Me.lstGenetecAccessGroups.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lstGenetecAccessGroups.Size = New System.Drawing.Size(721, 139)
        Me.lstGenetecAccessGroups.TabIndex = 97
        '
        'vs
        '
        Me.vs.AccessibleRole = System.Windows.Forms.AccessibleRole.None
        Me.vs.AllowAddNew = True
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.ExtendLastCol = True
        Me.vs.Location = New System.Drawing.Point(308, 178)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Size = New System.Drawing.Size(721, 434)
        Me.vs.TabIndex = 98
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'frmGenetecPermanent
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1029, 612)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.lstGenetecAccessGroups)
        Me.Controls.Add(Me.lstcustomers)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmGenetecPermanent"
        Me.Text = "Permanente toegang Genetec systeem"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstcustomers As System.Windows.Forms.ListBox
    Friend WithEvents lstGenetecAccessGroups As System.Windows.Forms.CheckedListBox
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
End Class
