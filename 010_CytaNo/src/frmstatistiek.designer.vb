<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStatistiek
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStatistiek))
        Me.tbPages = New C1.Win.C1Command.C1DockingTab
        Me.chart = New C1.Win.C1Command.C1DockingTabPage
        Me.ch = New C1.Win.C1Chart.C1Chart
        Me.Table = New C1.Win.C1Command.C1DockingTabPage
        Me.VS = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btGetStatistiek = New System.Windows.Forms.ToolStripDropDownButton
        Me.OverzichtPerWeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OverzichtPerMaandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OverzichtPerKwartaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OverzichtPerWeekExclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OverzichtPerMaandExclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OverzichtPerKwartaalExclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.CumulatiefPerWeekInclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CumulatiefPerMaandInclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CumulatiefPerKwartaalInclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CumulatiefPerWeekExclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CumulatiefPerMaandInToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.CumulatiefPerKwartaalExclBTWToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btPrint = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton
        Me.TitelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.OpmaakdatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.LegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.WizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.btExit = New System.Windows.Forms.ToolStripButton
        CType(Me.tbPages, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbPages.SuspendLayout()
        Me.chart.SuspendLayout()
        CType(Me.ch, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Table.SuspendLayout()
        CType(Me.VS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'tbPages
        '
        Me.tbPages.Controls.Add(Me.chart)
        Me.tbPages.Controls.Add(Me.Table)
        Me.tbPages.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tbPages.Location = New System.Drawing.Point(0, 39)
        Me.tbPages.Name = "tbPages"
        Me.tbPages.Size = New System.Drawing.Size(984, 625)
        Me.tbPages.TabIndex = 34
        Me.tbPages.TabsSpacing = 5
        Me.tbPages.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tbPages.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.tbPages.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'chart
        '
        Me.chart.Controls.Add(Me.ch)
        Me.chart.Location = New System.Drawing.Point(1, 24)
        Me.chart.Name = "chart"
        Me.chart.Size = New System.Drawing.Size(982, 600)
        Me.chart.TabIndex = 0
        Me.chart.Text = "Grafiek"
        '
        'ch
        '
        Me.ch.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.ch.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ch.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.ch.Location = New System.Drawing.Point(4, 3)
        Me.ch.Name = "ch"
        Me.ch.PropBag = resources.GetString("ch.PropBag")
        Me.ch.Size = New System.Drawing.Size(974, 594)
        Me.ch.TabIndex = 1
        '
        'Table
        '
        Me.Table.Controls.Add(Me.VS)
        Me.Table.Location = New System.Drawing.Point(1, 24)
        Me.Table.Name = "Table"
        Me.Table.Size = New System.Drawing.Size(982, 600)
        Me.Table.TabIndex = 1
        Me.Table.Text = "Tabel"
        '
        'VS
        '
        Me.VS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.VS.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.VS.Location = New System.Drawing.Point(7, 5)
        Me.VS.Name = "VS"
        Me.VS.Rows.DefaultSize = 17
        Me.VS.Size = New System.Drawing.Size(966, 580)
        Me.VS.StyleInfo = resources.GetString("VS.StyleInfo")
        Me.VS.TabIndex = 0
        Me.VS.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGetStatistiek, Me.ToolStripSeparator1, Me.btPrint, Me.ToolStripSeparator2, Me.btColumn, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 39)
        Me.ToolStrip1.TabIndex = 33
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btGetStatistiek
        '
        Me.btGetStatistiek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetStatistiek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverzichtPerWeekToolStripMenuItem, Me.OverzichtPerMaandToolStripMenuItem, Me.OverzichtPerKwartaalToolStripMenuItem, Me.OverzichtPerWeekExclBTWToolStripMenuItem, Me.OverzichtPerMaandExclBTWToolStripMenuItem, Me.OverzichtPerKwartaalExclBTWToolStripMenuItem, Me.ToolStripMenuItem1, Me.CumulatiefPerWeekInclBTWToolStripMenuItem, Me.CumulatiefPerMaandInclBTWToolStripMenuItem, Me.CumulatiefPerKwartaalInclBTWToolStripMenuItem, Me.CumulatiefPerWeekExclBTWToolStripMenuItem, Me.CumulatiefPerMaandInToolStripMenuItem, Me.CumulatiefPerKwartaalExclBTWToolStripMenuItem})
        Me.btGetStatistiek.Image = My.Resources.Resources.find_32
        Me.btGetStatistiek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetStatistiek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetStatistiek.Name = "btGetStatistiek"
        Me.btGetStatistiek.Size = New System.Drawing.Size(45, 36)
        Me.btGetStatistiek.Text = "ToolStripDropDownButton2"
        '
        'OverzichtPerWeekToolStripMenuItem
        '
        Me.OverzichtPerWeekToolStripMenuItem.Name = "OverzichtPerWeekToolStripMenuItem"
        Me.OverzichtPerWeekToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerWeekToolStripMenuItem.Text = "Overzicht per week (Incl. BTW)"
        '
        'OverzichtPerMaandToolStripMenuItem
        '
        Me.OverzichtPerMaandToolStripMenuItem.Name = "OverzichtPerMaandToolStripMenuItem"
        Me.OverzichtPerMaandToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerMaandToolStripMenuItem.Text = "Overzicht per maand (Incl. BTW)"
        '
        'OverzichtPerKwartaalToolStripMenuItem
        '
        Me.OverzichtPerKwartaalToolStripMenuItem.Name = "OverzichtPerKwartaalToolStripMenuItem"
        Me.OverzichtPerKwartaalToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerKwartaalToolStripMenuItem.Text = "Overzicht per kwartaal (Incl. BTW)"
        '
        'OverzichtPerWeekExclBTWToolStripMenuItem
        '
        Me.OverzichtPerWeekExclBTWToolStripMenuItem.Name = "OverzichtPerWeekExclBTWToolStripMenuItem"
        Me.OverzichtPerWeekExclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerWeekExclBTWToolStripMenuItem.Text = "Overzicht per week (Excl. BTW)"
        '
        'OverzichtPerMaandExclBTWToolStripMenuItem
        '
        Me.OverzichtPerMaandExclBTWToolStripMenuItem.Name = "OverzichtPerMaandExclBTWToolStripMenuItem"
        Me.OverzichtPerMaandExclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerMaandExclBTWToolStripMenuItem.Text = "Overzicht per maand (Excl. BTW)"
        '
        'OverzichtPerKwartaalExclBTWToolStripMenuItem
        '
        Me.OverzichtPerKwartaalExclBTWToolStripMenuItem.Name = "OverzichtPerKwartaalExclBTWToolStripMenuItem"
        Me.OverzichtPerKwartaalExclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.OverzichtPerKwartaalExclBTWToolStripMenuItem.Text = "Overzicht per kwartaal (Excl. BTW)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(258, 6)
        '
        'CumulatiefPerWeekInclBTWToolStripMenuItem
        '
        Me.CumulatiefPerWeekInclBTWToolStripMenuItem.Name = "CumulatiefPerWeekInclBTWToolStripMenuItem"
        Me.CumulatiefPerWeekInclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerWeekInclBTWToolStripMenuItem.Text = "Cumulatief per week (Incl. BTW)"
        '
        'CumulatiefPerMaandInclBTWToolStripMenuItem
        '
        Me.CumulatiefPerMaandInclBTWToolStripMenuItem.Name = "CumulatiefPerMaandInclBTWToolStripMenuItem"
        Me.CumulatiefPerMaandInclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerMaandInclBTWToolStripMenuItem.Text = "Cumulatief per maand (Incl. BTW)"
        '
        'CumulatiefPerKwartaalInclBTWToolStripMenuItem
        '
        Me.CumulatiefPerKwartaalInclBTWToolStripMenuItem.Name = "CumulatiefPerKwartaalInclBTWToolStripMenuItem"
        Me.CumulatiefPerKwartaalInclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerKwartaalInclBTWToolStripMenuItem.Text = "Cumulatief per kwartaal (Incl. BTW)"
        '
        'CumulatiefPerWeekExclBTWToolStripMenuItem
        '
        Me.CumulatiefPerWeekExclBTWToolStripMenuItem.Name = "CumulatiefPerWeekExclBTWToolStripMenuItem"
        Me.CumulatiefPerWeekExclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerWeekExclBTWToolStripMenuItem.Text = "Cumulatief per week (Excl. BTW)"
        '
        'CumulatiefPerMaandInToolStripMenuItem
        '
        Me.CumulatiefPerMaandInToolStripMenuItem.Name = "CumulatiefPerMaandInToolStripMenuItem"
        Me.CumulatiefPerMaandInToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerMaandInToolStripMenuItem.Text = "Cumulatief per maand (Excl. BTW)"
        '
        'CumulatiefPerKwartaalExclBTWToolStripMenuItem
        '
        Me.CumulatiefPerKwartaalExclBTWToolStripMenuItem.Name = "CumulatiefPerKwartaalExclBTWToolStripMenuItem"
        Me.CumulatiefPerKwartaalExclBTWToolStripMenuItem.Size = New System.Drawing.Size(261, 22)
        Me.CumulatiefPerKwartaalExclBTWToolStripMenuItem.Text = "Cumulatief per kwartaal (Excl. BTW)"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btColumn
        '
        Me.btColumn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btColumn.Image = My.Resources.Resources.column_32
        Me.btColumn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btColumn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btColumn.Name = "btColumn"
        Me.btColumn.Size = New System.Drawing.Size(46, 36)
        Me.btColumn.Text = "Tonen/Verbergen van kolommen"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TitelToolStripMenuItem, Me.OpmaakdatumToolStripMenuItem, Me.LegendeToolStripMenuItem, Me.WizardToolStripMenuItem, Me.PropertiesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(54, 36)
        Me.ToolStripDropDownButton1.Text = "Opties"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TitelToolStripMenuItem
        '
        Me.TitelToolStripMenuItem.Checked = True
        Me.TitelToolStripMenuItem.CheckOnClick = True
        Me.TitelToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitelToolStripMenuItem.Name = "TitelToolStripMenuItem"
        Me.TitelToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.TitelToolStripMenuItem.Text = "Titel"
        '
        'OpmaakdatumToolStripMenuItem
        '
        Me.OpmaakdatumToolStripMenuItem.Checked = True
        Me.OpmaakdatumToolStripMenuItem.CheckOnClick = True
        Me.OpmaakdatumToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpmaakdatumToolStripMenuItem.Name = "OpmaakdatumToolStripMenuItem"
        Me.OpmaakdatumToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.OpmaakdatumToolStripMenuItem.Text = "Opmaakdatum"
        '
        'LegendeToolStripMenuItem
        '
        Me.LegendeToolStripMenuItem.Checked = True
        Me.LegendeToolStripMenuItem.CheckOnClick = True
        Me.LegendeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LegendeToolStripMenuItem.Name = "LegendeToolStripMenuItem"
        Me.LegendeToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.LegendeToolStripMenuItem.Text = "Legende"
        '
        'WizardToolStripMenuItem
        '
        Me.WizardToolStripMenuItem.Name = "WizardToolStripMenuItem"
        Me.WizardToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.WizardToolStripMenuItem.Text = "Wizard"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(154, 22)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        'frmStatistiek
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 664)
        Me.Controls.Add(Me.tbPages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmStatistiek"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Statistiek facturatie"
        CType(Me.tbPages, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbPages.ResumeLayout(False)
        Me.chart.ResumeLayout(False)
        CType(Me.ch, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Table.ResumeLayout(False)
        CType(Me.VS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TitelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LegendeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpmaakdatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btGetStatistiek As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OverzichtPerWeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtPerMaandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtPerKwartaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtPerWeekExclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtPerMaandExclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtPerKwartaalExclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tbPages As C1.Win.C1Command.C1DockingTab
    Friend WithEvents chart As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents Table As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents ch As C1.Win.C1Chart.C1Chart
    Friend WithEvents VS As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CumulatiefPerWeekInclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumulatiefPerMaandInclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumulatiefPerKwartaalInclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumulatiefPerWeekExclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumulatiefPerMaandInToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CumulatiefPerKwartaalExclBTWToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton

End Class
