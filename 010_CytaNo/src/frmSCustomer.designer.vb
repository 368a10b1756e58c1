<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSCustomer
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSCustomer))
        Me.tbPages = New C1.Win.C1Command.C1DockingTab()
        Me.chart = New C1.Win.C1Command.C1DockingTabPage()
        Me.ch = New C1.Win.C1Chart.C1Chart()
        Me.Table = New C1.Win.C1Command.C1DockingTabPage()
        Me.VS = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btGetStatistiek = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NieuweKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuweKlantenCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.JaarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvertisingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AdvertisingCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnType = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnLanguage = New System.Windows.Forms.ToolStripDropDownButton()
        Me.NederlandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FransToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnAdvertising = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TitelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpmaakdatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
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
        Me.tbPages.TabIndex = 45
        Me.tbPages.TabsSpacing = 5
        Me.tbPages.TabStyle = C1.Win.C1Command.TabStyleEnum.OneNoteColors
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
        Me.VS.Size = New System.Drawing.Size(966, 582)
        Me.VS.StyleInfo = resources.GetString("VS.StyleInfo")
        Me.VS.TabIndex = 0
        Me.VS.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGetStatistiek, Me.ToolStripSeparator1, Me.btPrint, Me.ToolStripSeparator2, Me.btColumn, Me.mnType, Me.mnLanguage, Me.mnAdvertising, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 39)
        Me.ToolStrip1.TabIndex = 44
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btGetStatistiek
        '
        Me.btGetStatistiek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetStatistiek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NieuweKlantenToolStripMenuItem, Me.NieuweKlantenCumulatiefToolStripMenuItem, Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem, Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem, Me.AdvertisingToolStripMenuItem, Me.AdvertisingCumulatiefToolStripMenuItem})
        Me.btGetStatistiek.Image = My.Resources.Resources.find_32
        Me.btGetStatistiek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetStatistiek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetStatistiek.Name = "btGetStatistiek"
        Me.btGetStatistiek.Size = New System.Drawing.Size(45, 36)
        Me.btGetStatistiek.Text = "Zoeken"
        '
        'NieuweKlantenToolStripMenuItem
        '
        Me.NieuweKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem, Me.MaandToolStripMenuItem, Me.KwartaalToolStripMenuItem})
        Me.NieuweKlantenToolStripMenuItem.Name = "NieuweKlantenToolStripMenuItem"
        Me.NieuweKlantenToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.NieuweKlantenToolStripMenuItem.Text = "Nieuwe klanten"
        Me.NieuweKlantenToolStripMenuItem.ToolTipText = "Er word geen rekening gehouden met de advertising instelling"
        '
        'WeekToolStripMenuItem
        '
        Me.WeekToolStripMenuItem.Name = "WeekToolStripMenuItem"
        Me.WeekToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem.Text = "Week"
        '
        'MaandToolStripMenuItem
        '
        Me.MaandToolStripMenuItem.Name = "MaandToolStripMenuItem"
        Me.MaandToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem.Text = "Maand"
        '
        'KwartaalToolStripMenuItem
        '
        Me.KwartaalToolStripMenuItem.Name = "KwartaalToolStripMenuItem"
        Me.KwartaalToolStripMenuItem.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem.Text = "Kwartaal"
        '
        'NieuweKlantenCumulatiefToolStripMenuItem
        '
        Me.NieuweKlantenCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem1, Me.MaandToolStripMenuItem1, Me.KwartaalToolStripMenuItem1})
        Me.NieuweKlantenCumulatiefToolStripMenuItem.Name = "NieuweKlantenCumulatiefToolStripMenuItem"
        Me.NieuweKlantenCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.NieuweKlantenCumulatiefToolStripMenuItem.Text = "Nieuwe klanten (Cumulatief)"
        Me.NieuweKlantenCumulatiefToolStripMenuItem.ToolTipText = "Er word geen rekening gehouden met de advertising instelling"
        '
        'WeekToolStripMenuItem1
        '
        Me.WeekToolStripMenuItem1.Name = "WeekToolStripMenuItem1"
        Me.WeekToolStripMenuItem1.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem1.Text = "Week"
        '
        'MaandToolStripMenuItem1
        '
        Me.MaandToolStripMenuItem1.Name = "MaandToolStripMenuItem1"
        Me.MaandToolStripMenuItem1.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem1.Text = "Maand"
        '
        'KwartaalToolStripMenuItem1
        '
        Me.KwartaalToolStripMenuItem1.Name = "KwartaalToolStripMenuItem1"
        Me.KwartaalToolStripMenuItem1.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem1.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem2, Me.MaandToolStripMenuItem2, Me.KwartaalToolStripMenuItem2})
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem.Name = "GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem"
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem.Text = "Gemiddelde leeftijd nieuwe klanten"
        Me.GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem.ToolTipText = "De gemiddelde leeftijd wordt berekend via het jaar waarin ze klant geworden zijn." &
    vbCrLf & "er word enkel rekening gehouden met personen waarvan de geboortedatum gekend is."
        '
        'WeekToolStripMenuItem2
        '
        Me.WeekToolStripMenuItem2.Name = "WeekToolStripMenuItem2"
        Me.WeekToolStripMenuItem2.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem2.Text = "Week"
        '
        'MaandToolStripMenuItem2
        '
        Me.MaandToolStripMenuItem2.Name = "MaandToolStripMenuItem2"
        Me.MaandToolStripMenuItem2.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem2.Text = "Maand"
        '
        'KwartaalToolStripMenuItem2
        '
        Me.KwartaalToolStripMenuItem2.Name = "KwartaalToolStripMenuItem2"
        Me.KwartaalToolStripMenuItem2.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem2.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem5, Me.MaandToolStripMenuItem5, Me.JaarToolStripMenuItem})
        Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem.Name = "GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem"
        Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem.Text = "Gemiddelde leeftijd nieuwe klanten (+ personen)"
        '
        'WeekToolStripMenuItem5
        '
        Me.WeekToolStripMenuItem5.Name = "WeekToolStripMenuItem5"
        Me.WeekToolStripMenuItem5.Size = New System.Drawing.Size(111, 22)
        Me.WeekToolStripMenuItem5.Text = "Week"
        '
        'MaandToolStripMenuItem5
        '
        Me.MaandToolStripMenuItem5.Name = "MaandToolStripMenuItem5"
        Me.MaandToolStripMenuItem5.Size = New System.Drawing.Size(111, 22)
        Me.MaandToolStripMenuItem5.Text = "Maand"
        '
        'JaarToolStripMenuItem
        '
        Me.JaarToolStripMenuItem.Name = "JaarToolStripMenuItem"
        Me.JaarToolStripMenuItem.Size = New System.Drawing.Size(111, 22)
        Me.JaarToolStripMenuItem.Text = "Jaar"
        '
        'AdvertisingToolStripMenuItem
        '
        Me.AdvertisingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem3, Me.MaandToolStripMenuItem3, Me.KwartaalToolStripMenuItem3})
        Me.AdvertisingToolStripMenuItem.Name = "AdvertisingToolStripMenuItem"
        Me.AdvertisingToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.AdvertisingToolStripMenuItem.Text = "Advertising"
        Me.AdvertisingToolStripMenuItem.ToolTipText = "Er wordt rekening gehouden met de aanmaakdatum van de klanten." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De advertising wordt dus " &
    "gerekend in de periode waarin de klant ward aangemaakt."
        '
        'WeekToolStripMenuItem3
        '
        Me.WeekToolStripMenuItem3.Name = "WeekToolStripMenuItem3"
        Me.WeekToolStripMenuItem3.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem3.Text = "Week"
        '
        'MaandToolStripMenuItem3
        '
        Me.MaandToolStripMenuItem3.Name = "MaandToolStripMenuItem3"
        Me.MaandToolStripMenuItem3.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem3.Text = "Maand"
        '
        'KwartaalToolStripMenuItem3
        '
        Me.KwartaalToolStripMenuItem3.Name = "KwartaalToolStripMenuItem3"
        Me.KwartaalToolStripMenuItem3.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem3.Text = "Kwartaal"
        '
        'AdvertisingCumulatiefToolStripMenuItem
        '
        Me.AdvertisingCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem4, Me.MaandToolStripMenuItem4, Me.KwartaalToolStripMenuItem4})
        Me.AdvertisingCumulatiefToolStripMenuItem.Name = "AdvertisingCumulatiefToolStripMenuItem"
        Me.AdvertisingCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(331, 22)
        Me.AdvertisingCumulatiefToolStripMenuItem.Text = "Advertising (Cumulatief)"
        Me.AdvertisingCumulatiefToolStripMenuItem.ToolTipText = "Er wordt rekening gehouden met de aanmaakdatum van de klanten."
        '
        'WeekToolStripMenuItem4
        '
        Me.WeekToolStripMenuItem4.Name = "WeekToolStripMenuItem4"
        Me.WeekToolStripMenuItem4.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem4.Text = "Week"
        '
        'MaandToolStripMenuItem4
        '
        Me.MaandToolStripMenuItem4.Name = "MaandToolStripMenuItem4"
        Me.MaandToolStripMenuItem4.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem4.Text = "Maand"
        '
        'KwartaalToolStripMenuItem4
        '
        Me.KwartaalToolStripMenuItem4.Name = "KwartaalToolStripMenuItem4"
        Me.KwartaalToolStripMenuItem4.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem4.Text = "Kwartaal"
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
        'mnType
        '
        Me.mnType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnType.Image = CType(resources.GetObject("mnType.Image"), System.Drawing.Image)
        Me.mnType.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnType.Name = "mnType"
        Me.mnType.Size = New System.Drawing.Size(45, 36)
        Me.mnType.Text = "Type"
        '
        'mnLanguage
        '
        Me.mnLanguage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnLanguage.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NederlandsToolStripMenuItem, Me.FransToolStripMenuItem, Me.EngelsToolStripMenuItem, Me.DuitsToolStripMenuItem})
        Me.mnLanguage.Image = CType(resources.GetObject("mnLanguage.Image"), System.Drawing.Image)
        Me.mnLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnLanguage.Name = "mnLanguage"
        Me.mnLanguage.Size = New System.Drawing.Size(41, 36)
        Me.mnLanguage.Text = "Taal"
        '
        'NederlandsToolStripMenuItem
        '
        Me.NederlandsToolStripMenuItem.Checked = True
        Me.NederlandsToolStripMenuItem.CheckOnClick = True
        Me.NederlandsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.NederlandsToolStripMenuItem.Name = "NederlandsToolStripMenuItem"
        Me.NederlandsToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.NederlandsToolStripMenuItem.Tag = "0"
        Me.NederlandsToolStripMenuItem.Text = "Nederlands"
        '
        'FransToolStripMenuItem
        '
        Me.FransToolStripMenuItem.Checked = True
        Me.FransToolStripMenuItem.CheckOnClick = True
        Me.FransToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.FransToolStripMenuItem.Name = "FransToolStripMenuItem"
        Me.FransToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.FransToolStripMenuItem.Tag = "1"
        Me.FransToolStripMenuItem.Text = "Frans"
        '
        'EngelsToolStripMenuItem
        '
        Me.EngelsToolStripMenuItem.Checked = True
        Me.EngelsToolStripMenuItem.CheckOnClick = True
        Me.EngelsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EngelsToolStripMenuItem.Name = "EngelsToolStripMenuItem"
        Me.EngelsToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.EngelsToolStripMenuItem.Tag = "2"
        Me.EngelsToolStripMenuItem.Text = "Engels"
        '
        'DuitsToolStripMenuItem
        '
        Me.DuitsToolStripMenuItem.Checked = True
        Me.DuitsToolStripMenuItem.CheckOnClick = True
        Me.DuitsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DuitsToolStripMenuItem.Name = "DuitsToolStripMenuItem"
        Me.DuitsToolStripMenuItem.Size = New System.Drawing.Size(134, 22)
        Me.DuitsToolStripMenuItem.Tag = "3"
        Me.DuitsToolStripMenuItem.Text = "Duits"
        '
        'mnAdvertising
        '
        Me.mnAdvertising.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnAdvertising.Image = CType(resources.GetObject("mnAdvertising.Image"), System.Drawing.Image)
        Me.mnAdvertising.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnAdvertising.Name = "mnAdvertising"
        Me.mnAdvertising.Size = New System.Drawing.Size(80, 36)
        Me.mnAdvertising.Text = "Advertising"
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
        'frmSCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 664)
        Me.Controls.Add(Me.tbPages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSCustomer"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Klanten"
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
    Friend WithEvents tbPages As C1.Win.C1Command.C1DockingTab
    Friend WithEvents chart As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents ch As C1.Win.C1Chart.C1Chart
    Friend WithEvents Table As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents VS As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btGetStatistiek As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TitelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpmaakdatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LegendeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WizardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PropertiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnAdvertising As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents mnLanguage As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NederlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FransToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EngelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DuitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnType As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents NieuweKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NieuweKlantenCumulatiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldeLeeftijdNieuweKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvertisingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AdvertisingCumulatiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldeLeeftijdNieuweKlantenPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JaarToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
End Class
