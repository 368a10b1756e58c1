<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeoGraph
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeoGraph))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSearch = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExport = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtDescription = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.lblCountry = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.pb = New System.Windows.Forms.ToolStripProgressBar()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.Spill
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 39)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Size = New System.Drawing.Size(984, 625)
        Me.vs.SubtotalPosition = C1.Win.C1FlexGrid.SubtotalPositionEnum.BelowData
        Me.vs.TabIndex = 39
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.CytaNo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSearch, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.btExport, Me.ToolStripSeparator4, Me.ToolStripLabel1, Me.txtDescription, Me.ToolStripSeparator3, Me.lblCountry, Me.ToolStripSeparator5, Me.pb, Me.ToolStripSeparator6, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 39)
        Me.ToolStrip1.TabIndex = 38
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSearch
        '
        Me.btSearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSearch.Image = Global.CytaNo.My.Resources.Resources.find_32
        Me.btSearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSearch.Name = "btSearch"
        Me.btSearch.Size = New System.Drawing.Size(36, 36)
        Me.btSearch.Text = "Statiestiek instellen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.Image = Global.CytaNo.My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = Global.CytaNo.My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "Exporteren naar Excel"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(87, 36)
        Me.ToolStripLabel1.Text = "Omschrijving : "
        '
        'txtDescription
        '
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(250, 39)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'lblCountry
        '
        Me.lblCountry.Name = "lblCountry"
        Me.lblCountry.Size = New System.Drawing.Size(12, 36)
        Me.lblCountry.Text = "?"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'pb
        '
        Me.pb.Name = "pb"
        Me.pb.Size = New System.Drawing.Size(100, 36)
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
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
        'frmGeoGraph
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 664)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGeoGraph"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Geografische statistiek"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtDescription As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblCountry As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents pb As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
End Class
