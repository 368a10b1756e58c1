Imports C1.Win.C1FlexGrid

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAlotment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAlotment))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.lstTariff = New System.Windows.Forms.CheckedListBox
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btPeriode = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btPrint = New System.Windows.Forms.ToolStripButton
        Me.btPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel
        Me.cbWeek = New System.Windows.Forms.ToolStripComboBox
        Me.txtWeek = New System.Windows.Forms.ToolStripTextBox
        Me.btSelectWeek = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.txtPeriode = New System.Windows.Forms.ToolStripTextBox
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.btExit = New System.Windows.Forms.ToolStripButton
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.lstTariff)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.vs)
        Me.SplitContainer1.Size = New System.Drawing.Size(1312, 778)
        Me.SplitContainer1.SplitterDistance = 384
        Me.SplitContainer1.SplitterWidth = 5
        Me.SplitContainer1.TabIndex = 46
        '
        'lstTariff
        '
        Me.lstTariff.CheckOnClick = True
        Me.lstTariff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTariff.FormattingEnabled = True
        Me.lstTariff.Location = New System.Drawing.Point(0, 0)
        Me.lstTariff.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstTariff.Name = "lstTariff"
        Me.lstTariff.Size = New System.Drawing.Size(384, 778)
        Me.lstTariff.TabIndex = 3
        '
        'vs
        '
        Me.vs.AllowMerging = C1.Win.C1FlexGrid.AllowMergingEnum.FixedOnly
        Me.vs.ColumnInfo = "10,1,0,0,0,85,Columns:0{Name:""date"";Caption:""Datum"";Style:""Format:""""d"""";DataT" & _
            "ype:System.DateTime;TextAlign:LeftCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Rows.Fixed = 2
        Me.vs.Size = New System.Drawing.Size(923, 778)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.TabIndex = 0
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPeriode, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.ToolStripLabel2, Me.cbWeek, Me.txtWeek, Me.btSelectWeek, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.txtPeriode, Me.ToolStripSeparator4, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 39)
        Me.ToolStrip1.TabIndex = 44
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPeriode
        '
        Me.btPeriode.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPeriode.Image = My.Resources.Resources.kalender_32
        Me.btPeriode.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPeriode.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPeriode.Name = "btPeriode"
        Me.btPeriode.Size = New System.Drawing.Size(36, 36)
        Me.btPeriode.Text = "Periode"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.Image = My.Resources.Resources.preview_32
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
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(339, 36)
        Me.ToolStripLabel2.Text = "Rekening houden met boekingen tot en met week"
        '
        'cbWeek
        '
        Me.cbWeek.DropDownHeight = 250
        Me.cbWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWeek.DropDownWidth = 50
        Me.cbWeek.IntegralHeight = False
        Me.cbWeek.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52"})
        Me.cbWeek.MaxDropDownItems = 30
        Me.cbWeek.Name = "cbWeek"
        Me.cbWeek.Size = New System.Drawing.Size(99, 39)
        Me.cbWeek.Visible = False
        '
        'txtWeek
        '
        Me.txtWeek.Name = "txtWeek"
        Me.txtWeek.ReadOnly = True
        Me.txtWeek.Size = New System.Drawing.Size(132, 39)
        '
        'btSelectWeek
        '
        Me.btSelectWeek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectWeek.Image = My.Resources.Resources.arrow_combo_24
        Me.btSelectWeek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectWeek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectWeek.Name = "btSelectWeek"
        Me.btSelectWeek.Size = New System.Drawing.Size(28, 36)
        Me.btSelectWeek.Text = "Selecteer week"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(66, 36)
        Me.ToolStripLabel1.Text = "Periode :"
        '
        'txtPeriode
        '
        Me.txtPeriode.BackColor = System.Drawing.Color.White
        Me.txtPeriode.Name = "txtPeriode"
        Me.txtPeriode.ReadOnly = True
        Me.txtPeriode.Size = New System.Drawing.Size(199, 39)
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'frmAlotment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 817)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmAlotment"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Alotment"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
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
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbWeek As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents btPeriode As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents lstTariff As System.Windows.Forms.CheckedListBox
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPeriode As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtWeek As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectWeek As System.Windows.Forms.ToolStripButton
End Class
