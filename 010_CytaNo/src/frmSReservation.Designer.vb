Partial Class frmSReservation
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSReservation))
        Me.tbPages = New C1.Win.C1Command.C1DockingTab()
        Me.chart = New C1.Win.C1Command.C1DockingTabPage()
        Me.ch = New C1.Win.C1Chart.C1Chart()
        Me.Table = New C1.Win.C1Command.C1DockingTabPage()
        Me.VS = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btGetStatistiek = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AantalReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalReserveringenCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalBoekingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalBoekingenCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeVerblijfsduurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectenPerNachtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalNachtenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.JaarToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalNachtenPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem24 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem23 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotaleOpbrengstreserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem22 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalAankomersVertrekkersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuweKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TerugKerendeKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringViaInternetToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenViaInternetCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenViaManueleIngaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem19 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem20 = New System.Windows.Forms.ToolStripMenuItem()
        Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem21 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnTypes = New System.Windows.Forms.ToolStripDropDownButton()
        Me.JaarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SeizoenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeriodeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DagberekeningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MidWeekEndToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TouroperatorToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BezoekerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDropDownButton1 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.TitelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpmaakdatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegendeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WizardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PropertiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btSection = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbWeek = New System.Windows.Forms.ToolStripComboBox()
        Me.txtWeek = New System.Windows.Forms.ToolStripTextBox()
        Me.btWeek = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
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
        Me.tbPages.Margin = New System.Windows.Forms.Padding(4)
        Me.tbPages.Name = "tbPages"
        Me.tbPages.Size = New System.Drawing.Size(1312, 778)
        Me.tbPages.TabIndex = 40
        Me.tbPages.TabsSpacing = 5
        Me.tbPages.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.tbPages.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.tbPages.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'chart
        '
        Me.chart.Controls.Add(Me.ch)
        Me.chart.Location = New System.Drawing.Point(1, 26)
        Me.chart.Margin = New System.Windows.Forms.Padding(4)
        Me.chart.Name = "chart"
        Me.chart.Size = New System.Drawing.Size(1310, 751)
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
        Me.ch.Location = New System.Drawing.Point(5, 4)
        Me.ch.Margin = New System.Windows.Forms.Padding(4)
        Me.ch.Name = "ch"
        Me.ch.PropBag = resources.GetString("ch.PropBag")
        Me.ch.Size = New System.Drawing.Size(860, 566)
        Me.ch.TabIndex = 1
        '
        'Table
        '
        Me.Table.Controls.Add(Me.VS)
        Me.Table.Location = New System.Drawing.Point(1, 26)
        Me.Table.Margin = New System.Windows.Forms.Padding(4)
        Me.Table.Name = "Table"
        Me.Table.Size = New System.Drawing.Size(1310, 751)
        Me.Table.TabIndex = 1
        Me.Table.Text = "Tabel"
        '
        'VS
        '
        Me.VS.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.VS.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.VS.Location = New System.Drawing.Point(9, 6)
        Me.VS.Margin = New System.Windows.Forms.Padding(4)
        Me.VS.Name = "VS"
        Me.VS.Rows.DefaultSize = 17
        Me.VS.Size = New System.Drawing.Size(850, 550)
        Me.VS.StyleInfo = resources.GetString("VS.StyleInfo")
        Me.VS.TabIndex = 0
        Me.VS.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGetStatistiek, Me.ToolStripSeparator1, Me.btPrint, Me.ToolStripSeparator2, Me.btColumn, Me.mnTypes, Me.ToolStripDropDownButton1, Me.btSection, Me.ToolStripLabel2, Me.cbWeek, Me.txtWeek, Me.btWeek, Me.ToolStripSeparator4, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 39)
        Me.ToolStrip1.TabIndex = 39
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btGetStatistiek
        '
        Me.btGetStatistiek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetStatistiek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AantalReserveringenToolStripMenuItem, Me.AantalReserveringenCumulatiefToolStripMenuItem, Me.AantalBoekingenToolStripMenuItem, Me.AantalBoekingenCumulatiefToolStripMenuItem, Me.AantalPersonenToolStripMenuItem, Me.GemiddeldeVerblijfsduurToolStripMenuItem, Me.GemiddeldeBoekingsPeriodeToolStripMenuItem, Me.ObjectenPerNachtToolStripMenuItem, Me.AantalNachtenToolStripMenuItem, Me.AantalNachtenPersonenToolStripMenuItem, Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem, Me.TotaleOpbrengstreserveringenToolStripMenuItem, Me.AantalAankomersVertrekkersToolStripMenuItem, Me.NieuweKlantenToolStripMenuItem, Me.TerugKerendeKlantenToolStripMenuItem, Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem, Me.GemiddeldeLeeftijdKlantenToolStripMenuItem, Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem, Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem, Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem, Me.ReserveringViaInternetToolStripMenuItem, Me.ReserveringenViaInternetCumulatiefToolStripMenuItem, Me.ReserveringenViaManueleIngaveToolStripMenuItem, Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem, Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem})
        Me.btGetStatistiek.Image = My.Resources.Resources.find_32
        Me.btGetStatistiek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetStatistiek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetStatistiek.Name = "btGetStatistiek"
        Me.btGetStatistiek.Size = New System.Drawing.Size(46, 36)
        '
        'AantalReserveringenToolStripMenuItem
        '
        Me.AantalReserveringenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem, Me.MaandToolStripMenuItem, Me.KwartaalToolStripMenuItem})
        Me.AantalReserveringenToolStripMenuItem.Name = "AantalReserveringenToolStripMenuItem"
        Me.AantalReserveringenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalReserveringenToolStripMenuItem.Text = "Aantal reserveringen"
        Me.AantalReserveringenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem
        '
        Me.WeekToolStripMenuItem.Name = "WeekToolStripMenuItem"
        Me.WeekToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem.Text = "Week"
        '
        'MaandToolStripMenuItem
        '
        Me.MaandToolStripMenuItem.Name = "MaandToolStripMenuItem"
        Me.MaandToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem.Text = "Maand"
        '
        'KwartaalToolStripMenuItem
        '
        Me.KwartaalToolStripMenuItem.Name = "KwartaalToolStripMenuItem"
        Me.KwartaalToolStripMenuItem.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem.Text = "Kwartaal"
        '
        'AantalReserveringenCumulatiefToolStripMenuItem
        '
        Me.AantalReserveringenCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem1, Me.MaandToolStripMenuItem1, Me.KwartaalToolStripMenuItem1})
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Name = "AantalReserveringenCumulatiefToolStripMenuItem"
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Text = "Aantal reserveringen (Cumulatief)"
        Me.AantalReserveringenCumulatiefToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Cumulatief)"
        '
        'WeekToolStripMenuItem1
        '
        Me.WeekToolStripMenuItem1.Name = "WeekToolStripMenuItem1"
        Me.WeekToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem1.Text = "Week"
        '
        'MaandToolStripMenuItem1
        '
        Me.MaandToolStripMenuItem1.Name = "MaandToolStripMenuItem1"
        Me.MaandToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem1.Text = "Maand"
        '
        'KwartaalToolStripMenuItem1
        '
        Me.KwartaalToolStripMenuItem1.Name = "KwartaalToolStripMenuItem1"
        Me.KwartaalToolStripMenuItem1.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem1.Text = "Kwartaal"
        '
        'AantalBoekingenToolStripMenuItem
        '
        Me.AantalBoekingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem2, Me.MaandToolStripMenuItem2, Me.KwartaalToolStripMenuItem2})
        Me.AantalBoekingenToolStripMenuItem.Name = "AantalBoekingenToolStripMenuItem"
        Me.AantalBoekingenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalBoekingenToolStripMenuItem.Text = "Aantal boekingen"
        Me.AantalBoekingenToolStripMenuItem.ToolTipText = "Op basis van de boekingsdatum van de reservering"
        '
        'WeekToolStripMenuItem2
        '
        Me.WeekToolStripMenuItem2.Name = "WeekToolStripMenuItem2"
        Me.WeekToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem2.Text = "Week"
        '
        'MaandToolStripMenuItem2
        '
        Me.MaandToolStripMenuItem2.Name = "MaandToolStripMenuItem2"
        Me.MaandToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem2.Text = "Maand"
        '
        'KwartaalToolStripMenuItem2
        '
        Me.KwartaalToolStripMenuItem2.Name = "KwartaalToolStripMenuItem2"
        Me.KwartaalToolStripMenuItem2.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem2.Text = "Kwartaal"
        '
        'AantalBoekingenCumulatiefToolStripMenuItem
        '
        Me.AantalBoekingenCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem3, Me.MaandToolStripMenuItem3, Me.KwartaalToolStripMenuItem3})
        Me.AantalBoekingenCumulatiefToolStripMenuItem.Name = "AantalBoekingenCumulatiefToolStripMenuItem"
        Me.AantalBoekingenCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalBoekingenCumulatiefToolStripMenuItem.Text = "Aantal boekingen (Cumulatief)"
        Me.AantalBoekingenCumulatiefToolStripMenuItem.ToolTipText = "Op basis van de boekingsdatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Cumulatief)"
        '
        'WeekToolStripMenuItem3
        '
        Me.WeekToolStripMenuItem3.Name = "WeekToolStripMenuItem3"
        Me.WeekToolStripMenuItem3.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem3.Text = "Week"
        '
        'MaandToolStripMenuItem3
        '
        Me.MaandToolStripMenuItem3.Name = "MaandToolStripMenuItem3"
        Me.MaandToolStripMenuItem3.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem3.Text = "Maand"
        '
        'KwartaalToolStripMenuItem3
        '
        Me.KwartaalToolStripMenuItem3.Name = "KwartaalToolStripMenuItem3"
        Me.KwartaalToolStripMenuItem3.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem3.Text = "Kwartaal"
        '
        'AantalPersonenToolStripMenuItem
        '
        Me.AantalPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem4, Me.MaandToolStripMenuItem4, Me.KwartaalToolStripMenuItem4})
        Me.AantalPersonenToolStripMenuItem.Name = "AantalPersonenToolStripMenuItem"
        Me.AantalPersonenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalPersonenToolStripMenuItem.Text = "Aantal personen"
        Me.AantalPersonenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem4
        '
        Me.WeekToolStripMenuItem4.Name = "WeekToolStripMenuItem4"
        Me.WeekToolStripMenuItem4.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem4.Text = "Week"
        '
        'MaandToolStripMenuItem4
        '
        Me.MaandToolStripMenuItem4.Name = "MaandToolStripMenuItem4"
        Me.MaandToolStripMenuItem4.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem4.Text = "Maand"
        '
        'KwartaalToolStripMenuItem4
        '
        Me.KwartaalToolStripMenuItem4.Name = "KwartaalToolStripMenuItem4"
        Me.KwartaalToolStripMenuItem4.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem4.Text = "Kwartaal"
        '
        'GemiddeldeVerblijfsduurToolStripMenuItem
        '
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem5, Me.MaandToolStripMenuItem5, Me.KwartaalToolStripMenuItem5})
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Name = "GemiddeldeVerblijfsduurToolStripMenuItem"
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Text = "Gemiddelde verblijfsduur"
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem5
        '
        Me.WeekToolStripMenuItem5.Name = "WeekToolStripMenuItem5"
        Me.WeekToolStripMenuItem5.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem5.Text = "Week"
        '
        'MaandToolStripMenuItem5
        '
        Me.MaandToolStripMenuItem5.Name = "MaandToolStripMenuItem5"
        Me.MaandToolStripMenuItem5.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem5.Text = "Maand"
        '
        'KwartaalToolStripMenuItem5
        '
        Me.KwartaalToolStripMenuItem5.Name = "KwartaalToolStripMenuItem5"
        Me.KwartaalToolStripMenuItem5.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem5.Text = "Kwartaal"
        '
        'GemiddeldeBoekingsPeriodeToolStripMenuItem
        '
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem6, Me.MaandToolStripMenuItem6, Me.KwartaalToolStripMenuItem6})
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem.Name = "GemiddeldeBoekingsPeriodeToolStripMenuItem"
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem.Text = "Gemiddelde boekings periode"
        Me.GemiddeldeBoekingsPeriodeToolStripMenuItem.ToolTipText = "Op bais van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem6
        '
        Me.WeekToolStripMenuItem6.Name = "WeekToolStripMenuItem6"
        Me.WeekToolStripMenuItem6.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem6.Text = "Week"
        '
        'MaandToolStripMenuItem6
        '
        Me.MaandToolStripMenuItem6.Name = "MaandToolStripMenuItem6"
        Me.MaandToolStripMenuItem6.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem6.Text = "Maand"
        '
        'KwartaalToolStripMenuItem6
        '
        Me.KwartaalToolStripMenuItem6.Name = "KwartaalToolStripMenuItem6"
        Me.KwartaalToolStripMenuItem6.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem6.Text = "Kwartaal"
        '
        'ObjectenPerNachtToolStripMenuItem
        '
        Me.ObjectenPerNachtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem7, Me.MaandToolStripMenuItem7, Me.KwartaalToolStripMenuItem7})
        Me.ObjectenPerNachtToolStripMenuItem.Name = "ObjectenPerNachtToolStripMenuItem"
        Me.ObjectenPerNachtToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.ObjectenPerNachtToolStripMenuItem.Text = "Objecten per nacht"
        Me.ObjectenPerNachtToolStripMenuItem.ToolTipText = "Exact per periode"
        '
        'WeekToolStripMenuItem7
        '
        Me.WeekToolStripMenuItem7.Name = "WeekToolStripMenuItem7"
        Me.WeekToolStripMenuItem7.Size = New System.Drawing.Size(181, 26)
        Me.WeekToolStripMenuItem7.Text = "Week"
        '
        'MaandToolStripMenuItem7
        '
        Me.MaandToolStripMenuItem7.Name = "MaandToolStripMenuItem7"
        Me.MaandToolStripMenuItem7.Size = New System.Drawing.Size(181, 26)
        Me.MaandToolStripMenuItem7.Text = "Maand"
        '
        'KwartaalToolStripMenuItem7
        '
        Me.KwartaalToolStripMenuItem7.Name = "KwartaalToolStripMenuItem7"
        Me.KwartaalToolStripMenuItem7.Size = New System.Drawing.Size(181, 26)
        Me.KwartaalToolStripMenuItem7.Text = "Kwartaal"
        '
        'AantalNachtenToolStripMenuItem
        '
        Me.AantalNachtenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem23, Me.MaandToolStripMenuItem23, Me.JaarToolStripMenuItem1})
        Me.AantalNachtenToolStripMenuItem.Name = "AantalNachtenToolStripMenuItem"
        Me.AantalNachtenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalNachtenToolStripMenuItem.Text = "Aantal overnachtingen"
        '
        'WeekToolStripMenuItem23
        '
        Me.WeekToolStripMenuItem23.Name = "WeekToolStripMenuItem23"
        Me.WeekToolStripMenuItem23.Size = New System.Drawing.Size(130, 26)
        Me.WeekToolStripMenuItem23.Text = "Week"
        '
        'MaandToolStripMenuItem23
        '
        Me.MaandToolStripMenuItem23.Name = "MaandToolStripMenuItem23"
        Me.MaandToolStripMenuItem23.Size = New System.Drawing.Size(130, 26)
        Me.MaandToolStripMenuItem23.Text = "Maand"
        '
        'JaarToolStripMenuItem1
        '
        Me.JaarToolStripMenuItem1.Name = "JaarToolStripMenuItem1"
        Me.JaarToolStripMenuItem1.Size = New System.Drawing.Size(130, 26)
        Me.JaarToolStripMenuItem1.Text = "Jaar"
        '
        'AantalNachtenPersonenToolStripMenuItem
        '
        Me.AantalNachtenPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem24, Me.MaandToolStripMenuItem24, Me.KwartaalToolStripMenuItem23})
        Me.AantalNachtenPersonenToolStripMenuItem.Name = "AantalNachtenPersonenToolStripMenuItem"
        Me.AantalNachtenPersonenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalNachtenPersonenToolStripMenuItem.Text = "Aantal nachten * personen"
        '
        'WeekToolStripMenuItem24
        '
        Me.WeekToolStripMenuItem24.Name = "WeekToolStripMenuItem24"
        Me.WeekToolStripMenuItem24.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem24.Text = "Week"
        '
        'MaandToolStripMenuItem24
        '
        Me.MaandToolStripMenuItem24.Name = "MaandToolStripMenuItem24"
        Me.MaandToolStripMenuItem24.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem24.Text = "Maand"
        '
        'KwartaalToolStripMenuItem23
        '
        Me.KwartaalToolStripMenuItem23.Name = "KwartaalToolStripMenuItem23"
        Me.KwartaalToolStripMenuItem23.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem23.Text = "Kwartaal"
        '
        'GemiddeldeOpbrengstPerReserveringToolStripMenuItem
        '
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem8, Me.MaandToolStripMenuItem8, Me.KwartaalToolStripMenuItem8})
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem.Name = "GemiddeldeOpbrengstPerReserveringToolStripMenuItem"
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem.Text = "Gemiddelde opbrengst per reservering"
        Me.GemiddeldeOpbrengstPerReserveringToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Allen gefactureerde omzetten"
        '
        'WeekToolStripMenuItem8
        '
        Me.WeekToolStripMenuItem8.Name = "WeekToolStripMenuItem8"
        Me.WeekToolStripMenuItem8.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem8.Text = "Week"
        '
        'MaandToolStripMenuItem8
        '
        Me.MaandToolStripMenuItem8.Name = "MaandToolStripMenuItem8"
        Me.MaandToolStripMenuItem8.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem8.Text = "Maand"
        '
        'KwartaalToolStripMenuItem8
        '
        Me.KwartaalToolStripMenuItem8.Name = "KwartaalToolStripMenuItem8"
        Me.KwartaalToolStripMenuItem8.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem8.Text = "Kwartaal"
        '
        'TotaleOpbrengstreserveringenToolStripMenuItem
        '
        Me.TotaleOpbrengstreserveringenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem22, Me.MaandToolStripMenuItem22, Me.KwartaalToolStripMenuItem22})
        Me.TotaleOpbrengstreserveringenToolStripMenuItem.Name = "TotaleOpbrengstreserveringenToolStripMenuItem"
        Me.TotaleOpbrengstreserveringenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.TotaleOpbrengstreserveringenToolStripMenuItem.Text = "Totale opbrengst (reserveringen)"
        '
        'WeekToolStripMenuItem22
        '
        Me.WeekToolStripMenuItem22.Name = "WeekToolStripMenuItem22"
        Me.WeekToolStripMenuItem22.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem22.Text = "Week"
        '
        'MaandToolStripMenuItem22
        '
        Me.MaandToolStripMenuItem22.Name = "MaandToolStripMenuItem22"
        Me.MaandToolStripMenuItem22.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem22.Text = "Maand"
        '
        'KwartaalToolStripMenuItem22
        '
        Me.KwartaalToolStripMenuItem22.Name = "KwartaalToolStripMenuItem22"
        Me.KwartaalToolStripMenuItem22.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem22.Text = "Kwartaal"
        '
        'AantalAankomersVertrekkersToolStripMenuItem
        '
        Me.AantalAankomersVertrekkersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem9, Me.MaandToolStripMenuItem9, Me.KwartaalToolStripMenuItem9})
        Me.AantalAankomersVertrekkersToolStripMenuItem.Name = "AantalAankomersVertrekkersToolStripMenuItem"
        Me.AantalAankomersVertrekkersToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalAankomersVertrekkersToolStripMenuItem.Text = "Aantal aankomers + vertrekkers"
        Me.AantalAankomersVertrekkersToolStripMenuItem.ToolTipText = "Aantal aankomende reserveringen + aantal vertrekkende reserveringen binnen de perio" & _
    "de."
        '
        'WeekToolStripMenuItem9
        '
        Me.WeekToolStripMenuItem9.Name = "WeekToolStripMenuItem9"
        Me.WeekToolStripMenuItem9.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem9.Text = "Week"
        '
        'MaandToolStripMenuItem9
        '
        Me.MaandToolStripMenuItem9.Name = "MaandToolStripMenuItem9"
        Me.MaandToolStripMenuItem9.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem9.Text = "Maand"
        '
        'KwartaalToolStripMenuItem9
        '
        Me.KwartaalToolStripMenuItem9.Name = "KwartaalToolStripMenuItem9"
        Me.KwartaalToolStripMenuItem9.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem9.Text = "Kwartaal"
        '
        'NieuweKlantenToolStripMenuItem
        '
        Me.NieuweKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem10, Me.MaandToolStripMenuItem10, Me.KwartaalToolStripMenuItem10})
        Me.NieuweKlantenToolStripMenuItem.Name = "NieuweKlantenToolStripMenuItem"
        Me.NieuweKlantenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.NieuweKlantenToolStripMenuItem.Text = "Nieuwe klanten"
        Me.NieuweKlantenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering."
        '
        'WeekToolStripMenuItem10
        '
        Me.WeekToolStripMenuItem10.Name = "WeekToolStripMenuItem10"
        Me.WeekToolStripMenuItem10.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem10.Text = "Week"
        '
        'MaandToolStripMenuItem10
        '
        Me.MaandToolStripMenuItem10.Name = "MaandToolStripMenuItem10"
        Me.MaandToolStripMenuItem10.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem10.Text = "Maand"
        '
        'KwartaalToolStripMenuItem10
        '
        Me.KwartaalToolStripMenuItem10.Name = "KwartaalToolStripMenuItem10"
        Me.KwartaalToolStripMenuItem10.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem10.Text = "Kwartaal"
        '
        'TerugKerendeKlantenToolStripMenuItem
        '
        Me.TerugKerendeKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem11, Me.MaandToolStripMenuItem11, Me.KwartaalToolStripMenuItem11})
        Me.TerugKerendeKlantenToolStripMenuItem.Name = "TerugKerendeKlantenToolStripMenuItem"
        Me.TerugKerendeKlantenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.TerugKerendeKlantenToolStripMenuItem.Text = "Terug kerende klanten"
        Me.TerugKerendeKlantenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem11
        '
        Me.WeekToolStripMenuItem11.Name = "WeekToolStripMenuItem11"
        Me.WeekToolStripMenuItem11.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem11.Text = "Week"
        '
        'MaandToolStripMenuItem11
        '
        Me.MaandToolStripMenuItem11.Name = "MaandToolStripMenuItem11"
        Me.MaandToolStripMenuItem11.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem11.Text = "Maand"
        '
        'KwartaalToolStripMenuItem11
        '
        Me.KwartaalToolStripMenuItem11.Name = "KwartaalToolStripMenuItem11"
        Me.KwartaalToolStripMenuItem11.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem11.Text = "Kwartaal"
        '
        'CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem
        '
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem12, Me.MaandToolStripMenuItem12, Me.KwartaalToolStripMenuItem12})
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.Name = "CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem"
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.Text = "Coëfficient tussen nieuwe en terugkerende klanten"
        Me.CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.ToolTipText = resources.GetString("CoëfficientTussenNieuwEnTerugkerendToolStripMenuItem.ToolTipText")
        '
        'WeekToolStripMenuItem12
        '
        Me.WeekToolStripMenuItem12.Name = "WeekToolStripMenuItem12"
        Me.WeekToolStripMenuItem12.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem12.Text = "Week"
        '
        'MaandToolStripMenuItem12
        '
        Me.MaandToolStripMenuItem12.Name = "MaandToolStripMenuItem12"
        Me.MaandToolStripMenuItem12.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem12.Text = "Maand"
        '
        'KwartaalToolStripMenuItem12
        '
        Me.KwartaalToolStripMenuItem12.Name = "KwartaalToolStripMenuItem12"
        Me.KwartaalToolStripMenuItem12.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem12.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdKlantenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem13, Me.MaandToolStripMenuItem13, Me.KwartaalToolStripMenuItem13})
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Name = "GemiddeldeLeeftijdKlantenToolStripMenuItem"
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Text = "Gemiddelde leeftijd klanten"
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Personen waarvan de geboortedatum" & _
    " niet gekend is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "worden niet meegerekend in deze statistiek."
        '
        'WeekToolStripMenuItem13
        '
        Me.WeekToolStripMenuItem13.Name = "WeekToolStripMenuItem13"
        Me.WeekToolStripMenuItem13.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem13.Text = "Week"
        '
        'MaandToolStripMenuItem13
        '
        Me.MaandToolStripMenuItem13.Name = "MaandToolStripMenuItem13"
        Me.MaandToolStripMenuItem13.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem13.Text = "Maand"
        '
        'KwartaalToolStripMenuItem13
        '
        Me.KwartaalToolStripMenuItem13.Name = "KwartaalToolStripMenuItem13"
        Me.KwartaalToolStripMenuItem13.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem13.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem14, Me.MaandToolStripMenuItem14, Me.KwartaalToolStripMenuItem14})
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Name = "GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem"
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Text = "Gemiddelde leeftijd klanten + personen"
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering."
        '
        'WeekToolStripMenuItem14
        '
        Me.WeekToolStripMenuItem14.Name = "WeekToolStripMenuItem14"
        Me.WeekToolStripMenuItem14.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem14.Text = "Week"
        '
        'MaandToolStripMenuItem14
        '
        Me.MaandToolStripMenuItem14.Name = "MaandToolStripMenuItem14"
        Me.MaandToolStripMenuItem14.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem14.Text = "Maand"
        '
        'KwartaalToolStripMenuItem14
        '
        Me.KwartaalToolStripMenuItem14.Name = "KwartaalToolStripMenuItem14"
        Me.KwartaalToolStripMenuItem14.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem14.Text = "Kwartaal"
        '
        'AantalPersonenLeeftijdsgroepXYToolStripMenuItem
        '
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem15, Me.MaandToolStripMenuItem15, Me.KwartaalToolStripMenuItem15})
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Name = "AantalPersonenLeeftijdsgroepXYToolStripMenuItem"
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Text = "Aantal personen leeftijdsgroep x --> y"
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering."
        '
        'WeekToolStripMenuItem15
        '
        Me.WeekToolStripMenuItem15.Name = "WeekToolStripMenuItem15"
        Me.WeekToolStripMenuItem15.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem15.Text = "Week"
        '
        'MaandToolStripMenuItem15
        '
        Me.MaandToolStripMenuItem15.Name = "MaandToolStripMenuItem15"
        Me.MaandToolStripMenuItem15.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem15.Text = "Maand"
        '
        'KwartaalToolStripMenuItem15
        '
        Me.KwartaalToolStripMenuItem15.Name = "KwartaalToolStripMenuItem15"
        Me.KwartaalToolStripMenuItem15.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem15.Text = "Kwartaal"
        '
        'GemiddeldAantalPersonenPerReserveringToolStripMenuItem
        '
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem16, Me.MaandToolStripMenuItem16, Me.KwartaalToolStripMenuItem16})
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Name = "GemiddeldAantalPersonenPerReserveringToolStripMenuItem"
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Text = "Gemiddeld aantal personen per reservering"
        '
        'WeekToolStripMenuItem16
        '
        Me.WeekToolStripMenuItem16.Name = "WeekToolStripMenuItem16"
        Me.WeekToolStripMenuItem16.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem16.Text = "Week"
        '
        'MaandToolStripMenuItem16
        '
        Me.MaandToolStripMenuItem16.Name = "MaandToolStripMenuItem16"
        Me.MaandToolStripMenuItem16.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem16.Text = "Maand"
        '
        'KwartaalToolStripMenuItem16
        '
        Me.KwartaalToolStripMenuItem16.Name = "KwartaalToolStripMenuItem16"
        Me.KwartaalToolStripMenuItem16.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem16.Text = "Kwartaal"
        '
        'ReserveringViaInternetToolStripMenuItem
        '
        Me.ReserveringViaInternetToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem17, Me.MaandToolStripMenuItem17, Me.KwartaalToolStripMenuItem17})
        Me.ReserveringViaInternetToolStripMenuItem.Name = "ReserveringViaInternetToolStripMenuItem"
        Me.ReserveringViaInternetToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.ReserveringViaInternetToolStripMenuItem.Text = "Reservering via internet"
        '
        'WeekToolStripMenuItem17
        '
        Me.WeekToolStripMenuItem17.Name = "WeekToolStripMenuItem17"
        Me.WeekToolStripMenuItem17.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem17.Text = "Week"
        '
        'MaandToolStripMenuItem17
        '
        Me.MaandToolStripMenuItem17.Name = "MaandToolStripMenuItem17"
        Me.MaandToolStripMenuItem17.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem17.Text = "Maand"
        '
        'KwartaalToolStripMenuItem17
        '
        Me.KwartaalToolStripMenuItem17.Name = "KwartaalToolStripMenuItem17"
        Me.KwartaalToolStripMenuItem17.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem17.Text = "Kwartaal"
        '
        'ReserveringenViaInternetCumulatiefToolStripMenuItem
        '
        Me.ReserveringenViaInternetCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem18, Me.MaandToolStripMenuItem18, Me.KwartaalToolStripMenuItem18})
        Me.ReserveringenViaInternetCumulatiefToolStripMenuItem.Name = "ReserveringenViaInternetCumulatiefToolStripMenuItem"
        Me.ReserveringenViaInternetCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.ReserveringenViaInternetCumulatiefToolStripMenuItem.Text = "Reserveringen via internet (Cumulatief)"
        '
        'WeekToolStripMenuItem18
        '
        Me.WeekToolStripMenuItem18.Name = "WeekToolStripMenuItem18"
        Me.WeekToolStripMenuItem18.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem18.Text = "Week"
        '
        'MaandToolStripMenuItem18
        '
        Me.MaandToolStripMenuItem18.Name = "MaandToolStripMenuItem18"
        Me.MaandToolStripMenuItem18.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem18.Text = "Maand"
        '
        'KwartaalToolStripMenuItem18
        '
        Me.KwartaalToolStripMenuItem18.Name = "KwartaalToolStripMenuItem18"
        Me.KwartaalToolStripMenuItem18.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem18.Text = "Kwartaal"
        '
        'ReserveringenViaManueleIngaveToolStripMenuItem
        '
        Me.ReserveringenViaManueleIngaveToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem19, Me.MaandToolStripMenuItem19, Me.KwartaalToolStripMenuItem19})
        Me.ReserveringenViaManueleIngaveToolStripMenuItem.Name = "ReserveringenViaManueleIngaveToolStripMenuItem"
        Me.ReserveringenViaManueleIngaveToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.ReserveringenViaManueleIngaveToolStripMenuItem.Text = "Reserveringen via manuele ingave"
        '
        'WeekToolStripMenuItem19
        '
        Me.WeekToolStripMenuItem19.Name = "WeekToolStripMenuItem19"
        Me.WeekToolStripMenuItem19.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem19.Text = "Week"
        '
        'MaandToolStripMenuItem19
        '
        Me.MaandToolStripMenuItem19.Name = "MaandToolStripMenuItem19"
        Me.MaandToolStripMenuItem19.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem19.Text = "Maand"
        '
        'KwartaalToolStripMenuItem19
        '
        Me.KwartaalToolStripMenuItem19.Name = "KwartaalToolStripMenuItem19"
        Me.KwartaalToolStripMenuItem19.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem19.Text = "Kwartaal"
        '
        'ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem
        '
        Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem20, Me.MaandToolStripMenuItem20, Me.KwartaalToolStripMenuItem20})
        Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem.Name = "ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem"
        Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.ReserveringenViaManueleIngaveCumulatiefToolStripMenuItem.Text = "Reserveringen via manuele ingave (Cumulatief)"
        '
        'WeekToolStripMenuItem20
        '
        Me.WeekToolStripMenuItem20.Name = "WeekToolStripMenuItem20"
        Me.WeekToolStripMenuItem20.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem20.Text = "Week"
        '
        'MaandToolStripMenuItem20
        '
        Me.MaandToolStripMenuItem20.Name = "MaandToolStripMenuItem20"
        Me.MaandToolStripMenuItem20.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem20.Text = "Maand"
        '
        'KwartaalToolStripMenuItem20
        '
        Me.KwartaalToolStripMenuItem20.Name = "KwartaalToolStripMenuItem20"
        Me.KwartaalToolStripMenuItem20.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem20.Text = "Kwartaal"
        '
        'CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem
        '
        Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem21, Me.MaandToolStripMenuItem21, Me.KwartaalToolStripMenuItem21})
        Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem.Name = "CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem"
        Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem.Size = New System.Drawing.Size(430, 26)
        Me.CoëfficientTussenInternetEnManueleReserveringenToolStripMenuItem.Text = "Coëfficient tussen internet en manuele reserveringen"
        '
        'WeekToolStripMenuItem21
        '
        Me.WeekToolStripMenuItem21.Name = "WeekToolStripMenuItem21"
        Me.WeekToolStripMenuItem21.Size = New System.Drawing.Size(141, 26)
        Me.WeekToolStripMenuItem21.Text = "Week"
        '
        'MaandToolStripMenuItem21
        '
        Me.MaandToolStripMenuItem21.Name = "MaandToolStripMenuItem21"
        Me.MaandToolStripMenuItem21.Size = New System.Drawing.Size(141, 26)
        Me.MaandToolStripMenuItem21.Text = "Maand"
        '
        'KwartaalToolStripMenuItem21
        '
        Me.KwartaalToolStripMenuItem21.Name = "KwartaalToolStripMenuItem21"
        Me.KwartaalToolStripMenuItem21.Size = New System.Drawing.Size(141, 26)
        Me.KwartaalToolStripMenuItem21.Text = "Kwartaal"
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
        Me.btColumn.Size = New System.Drawing.Size(47, 36)
        Me.btColumn.Text = "Tonen/Verbergen van kolommen"
        '
        'mnTypes
        '
        Me.mnTypes.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnTypes.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.JaarToolStripMenuItem, Me.SeizoenToolStripMenuItem, Me.PeriodeToolStripMenuItem, Me.DagberekeningToolStripMenuItem, Me.MidWeekEndToolStripMenuItem, Me.TouroperatorToolStripMenuItem, Me.BezoekerToolStripMenuItem})
        Me.mnTypes.Image = CType(resources.GetObject("mnTypes.Image"), System.Drawing.Image)
        Me.mnTypes.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnTypes.Name = "mnTypes"
        Me.mnTypes.Size = New System.Drawing.Size(54, 36)
        Me.mnTypes.Text = "Type"
        '
        'JaarToolStripMenuItem
        '
        Me.JaarToolStripMenuItem.Checked = True
        Me.JaarToolStripMenuItem.CheckOnClick = True
        Me.JaarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.JaarToolStripMenuItem.Name = "JaarToolStripMenuItem"
        Me.JaarToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.JaarToolStripMenuItem.Tag = "1"
        Me.JaarToolStripMenuItem.Text = "Jaar"
        '
        'SeizoenToolStripMenuItem
        '
        Me.SeizoenToolStripMenuItem.Checked = True
        Me.SeizoenToolStripMenuItem.CheckOnClick = True
        Me.SeizoenToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.SeizoenToolStripMenuItem.Name = "SeizoenToolStripMenuItem"
        Me.SeizoenToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.SeizoenToolStripMenuItem.Tag = "2"
        Me.SeizoenToolStripMenuItem.Text = "Seizoen"
        '
        'PeriodeToolStripMenuItem
        '
        Me.PeriodeToolStripMenuItem.Checked = True
        Me.PeriodeToolStripMenuItem.CheckOnClick = True
        Me.PeriodeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.PeriodeToolStripMenuItem.Name = "PeriodeToolStripMenuItem"
        Me.PeriodeToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.PeriodeToolStripMenuItem.Tag = "3"
        Me.PeriodeToolStripMenuItem.Text = "Periode"
        '
        'DagberekeningToolStripMenuItem
        '
        Me.DagberekeningToolStripMenuItem.Checked = True
        Me.DagberekeningToolStripMenuItem.CheckOnClick = True
        Me.DagberekeningToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.DagberekeningToolStripMenuItem.Name = "DagberekeningToolStripMenuItem"
        Me.DagberekeningToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.DagberekeningToolStripMenuItem.Tag = "4"
        Me.DagberekeningToolStripMenuItem.Text = "Dagberekening"
        '
        'MidWeekEndToolStripMenuItem
        '
        Me.MidWeekEndToolStripMenuItem.Checked = True
        Me.MidWeekEndToolStripMenuItem.CheckOnClick = True
        Me.MidWeekEndToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MidWeekEndToolStripMenuItem.Name = "MidWeekEndToolStripMenuItem"
        Me.MidWeekEndToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.MidWeekEndToolStripMenuItem.Tag = "6"
        Me.MidWeekEndToolStripMenuItem.Text = "Mid/Week/End"
        '
        'TouroperatorToolStripMenuItem
        '
        Me.TouroperatorToolStripMenuItem.Checked = True
        Me.TouroperatorToolStripMenuItem.CheckOnClick = True
        Me.TouroperatorToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TouroperatorToolStripMenuItem.Name = "TouroperatorToolStripMenuItem"
        Me.TouroperatorToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.TouroperatorToolStripMenuItem.Tag = "7"
        Me.TouroperatorToolStripMenuItem.Text = "Touroperator"
        '
        'BezoekerToolStripMenuItem
        '
        Me.BezoekerToolStripMenuItem.Checked = True
        Me.BezoekerToolStripMenuItem.CheckOnClick = True
        Me.BezoekerToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.BezoekerToolStripMenuItem.Name = "BezoekerToolStripMenuItem"
        Me.BezoekerToolStripMenuItem.Size = New System.Drawing.Size(186, 26)
        Me.BezoekerToolStripMenuItem.Tag = "8"
        Me.BezoekerToolStripMenuItem.Text = "Bezoeker"
        '
        'ToolStripDropDownButton1
        '
        Me.ToolStripDropDownButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripDropDownButton1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TitelToolStripMenuItem, Me.OpmaakdatumToolStripMenuItem, Me.LegendeToolStripMenuItem, Me.WizardToolStripMenuItem, Me.PropertiesToolStripMenuItem})
        Me.ToolStripDropDownButton1.Image = CType(resources.GetObject("ToolStripDropDownButton1.Image"), System.Drawing.Image)
        Me.ToolStripDropDownButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripDropDownButton1.Name = "ToolStripDropDownButton1"
        Me.ToolStripDropDownButton1.Size = New System.Drawing.Size(66, 36)
        Me.ToolStripDropDownButton1.Text = "Opties"
        Me.ToolStripDropDownButton1.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
        '
        'TitelToolStripMenuItem
        '
        Me.TitelToolStripMenuItem.Checked = True
        Me.TitelToolStripMenuItem.CheckOnClick = True
        Me.TitelToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.TitelToolStripMenuItem.Name = "TitelToolStripMenuItem"
        Me.TitelToolStripMenuItem.Size = New System.Drawing.Size(183, 26)
        Me.TitelToolStripMenuItem.Text = "Titel"
        '
        'OpmaakdatumToolStripMenuItem
        '
        Me.OpmaakdatumToolStripMenuItem.Checked = True
        Me.OpmaakdatumToolStripMenuItem.CheckOnClick = True
        Me.OpmaakdatumToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.OpmaakdatumToolStripMenuItem.Name = "OpmaakdatumToolStripMenuItem"
        Me.OpmaakdatumToolStripMenuItem.Size = New System.Drawing.Size(183, 26)
        Me.OpmaakdatumToolStripMenuItem.Text = "Opmaakdatum"
        '
        'LegendeToolStripMenuItem
        '
        Me.LegendeToolStripMenuItem.Checked = True
        Me.LegendeToolStripMenuItem.CheckOnClick = True
        Me.LegendeToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.LegendeToolStripMenuItem.Name = "LegendeToolStripMenuItem"
        Me.LegendeToolStripMenuItem.Size = New System.Drawing.Size(183, 26)
        Me.LegendeToolStripMenuItem.Text = "Legende"
        '
        'WizardToolStripMenuItem
        '
        Me.WizardToolStripMenuItem.Name = "WizardToolStripMenuItem"
        Me.WizardToolStripMenuItem.Size = New System.Drawing.Size(183, 26)
        Me.WizardToolStripMenuItem.Text = "Wizard"
        '
        'PropertiesToolStripMenuItem
        '
        Me.PropertiesToolStripMenuItem.Name = "PropertiesToolStripMenuItem"
        Me.PropertiesToolStripMenuItem.Size = New System.Drawing.Size(183, 26)
        Me.PropertiesToolStripMenuItem.Text = "Properties"
        '
        'btSection
        '
        Me.btSection.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btSection.Image = CType(resources.GetObject("btSection.Image"), System.Drawing.Image)
        Me.btSection.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSection.Name = "btSection"
        Me.btSection.Size = New System.Drawing.Size(69, 36)
        Me.btSection.Text = "Secties"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(339, 36)
        Me.ToolStripLabel2.Text = "Rekening houden met boekingen tot en met week"
        '
        'cbWeek
        '
        Me.cbWeek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWeek.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52"})
        Me.cbWeek.Name = "cbWeek"
        Me.cbWeek.Size = New System.Drawing.Size(99, 39)
        Me.cbWeek.Visible = False
        '
        'txtWeek
        '
        Me.txtWeek.Name = "txtWeek"
        Me.txtWeek.ReadOnly = True
        Me.txtWeek.Size = New System.Drawing.Size(99, 39)
        '
        'btWeek
        '
        Me.btWeek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btWeek.Image = My.Resources.Resources.arrow_combo_24
        Me.btWeek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btWeek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btWeek.Name = "btWeek"
        Me.btWeek.Size = New System.Drawing.Size(28, 36)
        Me.btWeek.Text = "Selecteer week"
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
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 6)
        '
        'frmSReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 817)
        Me.Controls.Add(Me.tbPages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmSReservation"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Statistiek voor reserveringen"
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
End Class
