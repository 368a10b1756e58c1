<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class  Dalnorioevents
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Dalnorioevents))
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.vsEvents = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btNormal = New System.Windows.Forms.ToolStripButton
        Me.btloadperiod = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btExport = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.status = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btExit = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.vsEvents, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2500
        '
        'vsEvents
        '
        Me.vsEvents.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsEvents.ColumnInfo = resources.GetString("vsEvents.ColumnInfo")
        Me.vsEvents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsEvents.ExtendLastCol = True
        Me.vsEvents.Location = New System.Drawing.Point(0, 0)
        Me.vsEvents.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vsEvents.Name = "vsEvents"
        Me.vsEvents.Rows.Count = 1
        Me.vsEvents.Rows.DefaultSize = 17
        Me.vsEvents.Size = New System.Drawing.Size(1447, 852)
        Me.vsEvents.TabIndex = 1
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.DormeRex.My.Resources.Resources.toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNormal, Me.btloadperiod, Me.ToolStripSeparator1, Me.ToolStripSeparator2, Me.btExport, Me.ToolStripSeparator3, Me.status, Me.ToolStripSeparator4, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1447, 39)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btNormal
        '
        Me.btNormal.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNormal.Image = Global.DormeRex.My.Resources.Resources.agenda_32
        Me.btNormal.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNormal.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNormal.Name = "btNormal"
        Me.btNormal.Size = New System.Drawing.Size(36, 36)
        Me.btNormal.Text = "Events naar normale werking"
        '
        'btloadperiod
        '
        Me.btloadperiod.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btloadperiod.Image = Global.DormeRex.My.Resources.Resources.kalender_32
        Me.btloadperiod.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btloadperiod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btloadperiod.Name = "btloadperiod"
        Me.btloadperiod.Size = New System.Drawing.Size(36, 36)
        Me.btloadperiod.Text = "Events uit een bepaalde periode laden"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = Global.DormeRex.My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "Export naar excel"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'status
        '
        Me.status.Name = "status"
        Me.status.Size = New System.Drawing.Size(136, 36)
        Me.status.Text = "Huidige transacties"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = Global.DormeRex.My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "ToolStripButton1"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vsEvents)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1447, 852)
        Me.Panel1.TabIndex = 18
        '
        'DalnorioEvents
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1447, 891)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.Name = "DalnorioEvents"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "DalnorioEvents"
        CType(Me.vsEvents, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
