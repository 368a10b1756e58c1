<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmValvaDexActionList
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmValvaDexActionList))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btreset = New System.Windows.Forms.ToolStripButton()
        Me.btcustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btsearchReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.label5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.vsRes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.vsRes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.JalveRix.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btreset, Me.btcustomer, Me.ToolStripSeparator1, Me.btsearchReservation, Me.ToolStripSeparator2, Me.label5, Me.ToolStripSeparator3, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(993, 39)
        Me.ToolStrip1.TabIndex = 49
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btreset
        '
        Me.btreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btreset.Image = Global.JalveRix.My.Resources.Resources.refresh_32
        Me.btreset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btreset.Name = "btreset"
        Me.btreset.Size = New System.Drawing.Size(36, 36)
        Me.btreset.Text = "reset"
        '
        'btcustomer
        '
        Me.btcustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcustomer.Image = Global.JalveRix.My.Resources.Resources.customer_32
        Me.btcustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcustomer.Name = "btcustomer"
        Me.btcustomer.Size = New System.Drawing.Size(36, 36)
        Me.btcustomer.Text = "klant"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btsearchReservation
        '
        Me.btsearchReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btsearchReservation.Image = Global.JalveRix.My.Resources.Resources.find_32
        Me.btsearchReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btsearchReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btsearchReservation.Name = "btsearchReservation"
        Me.btsearchReservation.Size = New System.Drawing.Size(36, 36)
        Me.btsearchReservation.Text = "Zoek reservering"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'label5
        '
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(84, 36)
        Me.label5.Text = "Limit = 250"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = Global.JalveRix.My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.JalveRix.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vsRes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(993, 364)
        Me.Panel1.TabIndex = 50
        '
        'vsRes
        '
        Me.vsRes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsRes.AllowEditing = False
        Me.vsRes.ColumnInfo = resources.GetString("vsRes.ColumnInfo")
        Me.vsRes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsRes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.vsRes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.vsRes.Location = New System.Drawing.Point(0, 0)
        Me.vsRes.Margin = New System.Windows.Forms.Padding(4)
        Me.vsRes.MinimumSize = New System.Drawing.Size(669, 461)
        Me.vsRes.Name = "vsRes"
        Me.vsRes.Rows.Count = 1
        Me.vsRes.Rows.DefaultSize = 17
        Me.vsRes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsRes.Size = New System.Drawing.Size(993, 461)
        Me.vsRes.TabIndex = 37
        Me.vsRes.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'frmValvaDexActionList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(993, 403)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmValvaDexActionList"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ValvaDex.net actie codes"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.vsRes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btreset As System.Windows.Forms.ToolStripButton
    Public WithEvents btcustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btsearchReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents label5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Public WithEvents vsRes As C1.Win.C1FlexGrid.C1FlexGrid
End Class
