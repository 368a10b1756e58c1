<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSTouroperator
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSTouroperator))
        Me.tbPages = New C1.Win.C1Command.C1DockingTab()
        Me.chart = New C1.Win.C1Command.C1DockingTabPage()
        Me.ch = New C1.Win.C1Chart.C1Chart()
        Me.Table = New C1.Win.C1Command.C1DockingTabPage()
        Me.VS = New C1.Win.C1FlexGrid.C1FlexGrid()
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
        Me.AantalPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.GemiddeldeVerblijfsduurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectenPerNachtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AantalAankomersVertrekkersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem()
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
        Me.OpbrengstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpbrengstCumulatiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeekToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MaandToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.KwartaalToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.mnTO = New System.Windows.Forms.ToolStripDropDownButton()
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
        Me.tbPages.TabIndex = 42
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
        Me.ch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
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
        Me.VS.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.VS.ColumnInfo = "10,1,0,0,0,85,Columns:"
        Me.VS.Location = New System.Drawing.Point(7, 5)
        Me.VS.Name = "VS"
        Me.VS.Rows.DefaultSize = 17
        Me.VS.Size = New System.Drawing.Size(966, 584)
        Me.VS.StyleInfo = resources.GetString("VS.StyleInfo")
        Me.VS.TabIndex = 0
        Me.VS.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.CytaNo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btGetStatistiek, Me.ToolStripSeparator1, Me.btPrint, Me.ToolStripSeparator2, Me.btColumn, Me.mnTO, Me.ToolStripDropDownButton1, Me.ToolStripSeparator3, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(984, 39)
        Me.ToolStrip1.TabIndex = 41
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btGetStatistiek
        '
        Me.btGetStatistiek.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btGetStatistiek.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AantalReserveringenToolStripMenuItem, Me.AantalReserveringenCumulatiefToolStripMenuItem, Me.AantalPersonenToolStripMenuItem, Me.GemiddeldeVerblijfsduurToolStripMenuItem, Me.ObjectenPerNachtToolStripMenuItem, Me.AantalAankomersVertrekkersToolStripMenuItem, Me.GemiddeldeLeeftijdKlantenToolStripMenuItem, Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem, Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem, Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem, Me.OpbrengstToolStripMenuItem, Me.OpbrengstCumulatiefToolStripMenuItem})
        Me.btGetStatistiek.Image = Global.CytaNo.My.Resources.Resources.find_32
        Me.btGetStatistiek.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btGetStatistiek.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btGetStatistiek.Name = "btGetStatistiek"
        Me.btGetStatistiek.Size = New System.Drawing.Size(45, 36)
        Me.btGetStatistiek.Text = "ToolStripDropDownButton2"
        '
        'AantalReserveringenToolStripMenuItem
        '
        Me.AantalReserveringenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem, Me.MaandToolStripMenuItem, Me.KwartaalToolStripMenuItem})
        Me.AantalReserveringenToolStripMenuItem.Name = "AantalReserveringenToolStripMenuItem"
        Me.AantalReserveringenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AantalReserveringenToolStripMenuItem.Text = "Aantal reserveringen"
        Me.AantalReserveringenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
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
        'AantalReserveringenCumulatiefToolStripMenuItem
        '
        Me.AantalReserveringenCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem1, Me.MaandToolStripMenuItem1, Me.KwartaalToolStripMenuItem1})
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Name = "AantalReserveringenCumulatiefToolStripMenuItem"
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AantalReserveringenCumulatiefToolStripMenuItem.Text = "Aantal reserveringen (Cumulatief)"
        Me.AantalReserveringenCumulatiefToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Cumulatief)"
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
        'AantalPersonenToolStripMenuItem
        '
        Me.AantalPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem4, Me.MaandToolStripMenuItem4, Me.KwartaalToolStripMenuItem4})
        Me.AantalPersonenToolStripMenuItem.Name = "AantalPersonenToolStripMenuItem"
        Me.AantalPersonenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AantalPersonenToolStripMenuItem.Text = "Aantal personen"
        Me.AantalPersonenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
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
        'GemiddeldeVerblijfsduurToolStripMenuItem
        '
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem5, Me.MaandToolStripMenuItem5, Me.KwartaalToolStripMenuItem5})
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Name = "GemiddeldeVerblijfsduurToolStripMenuItem"
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.Text = "Gemiddelde verblijfsduur"
        Me.GemiddeldeVerblijfsduurToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering"
        '
        'WeekToolStripMenuItem5
        '
        Me.WeekToolStripMenuItem5.Name = "WeekToolStripMenuItem5"
        Me.WeekToolStripMenuItem5.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem5.Text = "Week"
        '
        'MaandToolStripMenuItem5
        '
        Me.MaandToolStripMenuItem5.Name = "MaandToolStripMenuItem5"
        Me.MaandToolStripMenuItem5.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem5.Text = "Maand"
        '
        'KwartaalToolStripMenuItem5
        '
        Me.KwartaalToolStripMenuItem5.Name = "KwartaalToolStripMenuItem5"
        Me.KwartaalToolStripMenuItem5.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem5.Text = "Kwartaal"
        '
        'ObjectenPerNachtToolStripMenuItem
        '
        Me.ObjectenPerNachtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem7, Me.MaandToolStripMenuItem7, Me.KwartaalToolStripMenuItem7})
        Me.ObjectenPerNachtToolStripMenuItem.Name = "ObjectenPerNachtToolStripMenuItem"
        Me.ObjectenPerNachtToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.ObjectenPerNachtToolStripMenuItem.Text = "Objecten per nacht"
        Me.ObjectenPerNachtToolStripMenuItem.ToolTipText = "Exact per periode"
        '
        'WeekToolStripMenuItem7
        '
        Me.WeekToolStripMenuItem7.Name = "WeekToolStripMenuItem7"
        Me.WeekToolStripMenuItem7.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem7.Text = "Week"
        '
        'MaandToolStripMenuItem7
        '
        Me.MaandToolStripMenuItem7.Name = "MaandToolStripMenuItem7"
        Me.MaandToolStripMenuItem7.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem7.Text = "Maand"
        '
        'KwartaalToolStripMenuItem7
        '
        Me.KwartaalToolStripMenuItem7.Name = "KwartaalToolStripMenuItem7"
        Me.KwartaalToolStripMenuItem7.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem7.Text = "Kwartaal"
        '
        'AantalAankomersVertrekkersToolStripMenuItem
        '
        Me.AantalAankomersVertrekkersToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem9, Me.MaandToolStripMenuItem9, Me.KwartaalToolStripMenuItem9})
        Me.AantalAankomersVertrekkersToolStripMenuItem.Name = "AantalAankomersVertrekkersToolStripMenuItem"
        Me.AantalAankomersVertrekkersToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AantalAankomersVertrekkersToolStripMenuItem.Text = "Aantal aankomers + vertrekkers"
        Me.AantalAankomersVertrekkersToolStripMenuItem.ToolTipText = "Aantal aankomende reserveringen + aantal vertrekkende reserveringen binnen de peri" & _
            "ode."
        '
        'WeekToolStripMenuItem9
        '
        Me.WeekToolStripMenuItem9.Name = "WeekToolStripMenuItem9"
        Me.WeekToolStripMenuItem9.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem9.Text = "Week"
        '
        'MaandToolStripMenuItem9
        '
        Me.MaandToolStripMenuItem9.Name = "MaandToolStripMenuItem9"
        Me.MaandToolStripMenuItem9.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem9.Text = "Maand"
        '
        'KwartaalToolStripMenuItem9
        '
        Me.KwartaalToolStripMenuItem9.Name = "KwartaalToolStripMenuItem9"
        Me.KwartaalToolStripMenuItem9.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem9.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdKlantenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem13, Me.MaandToolStripMenuItem13, Me.KwartaalToolStripMenuItem13})
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Name = "GemiddeldeLeeftijdKlantenToolStripMenuItem"
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.Text = "Gemiddelde leeftijd klanten"
        Me.GemiddeldeLeeftijdKlantenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Personen waarvan de geboortedatum niet gekend is" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "worden niet meegere" & _
            "kend in deze statistiek."
        '
        'WeekToolStripMenuItem13
        '
        Me.WeekToolStripMenuItem13.Name = "WeekToolStripMenuItem13"
        Me.WeekToolStripMenuItem13.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem13.Text = "Week"
        '
        'MaandToolStripMenuItem13
        '
        Me.MaandToolStripMenuItem13.Name = "MaandToolStripMenuItem13"
        Me.MaandToolStripMenuItem13.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem13.Text = "Maand"
        '
        'KwartaalToolStripMenuItem13
        '
        Me.KwartaalToolStripMenuItem13.Name = "KwartaalToolStripMenuItem13"
        Me.KwartaalToolStripMenuItem13.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem13.Text = "Kwartaal"
        '
        'GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem
        '
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem14, Me.MaandToolStripMenuItem14, Me.KwartaalToolStripMenuItem14})
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Name = "GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem"
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.Text = "Gemiddelde leeftijd klanten + personen"
        Me.GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering."
        '
        'WeekToolStripMenuItem14
        '
        Me.WeekToolStripMenuItem14.Name = "WeekToolStripMenuItem14"
        Me.WeekToolStripMenuItem14.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem14.Text = "Week"
        '
        'MaandToolStripMenuItem14
        '
        Me.MaandToolStripMenuItem14.Name = "MaandToolStripMenuItem14"
        Me.MaandToolStripMenuItem14.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem14.Text = "Maand"
        '
        'KwartaalToolStripMenuItem14
        '
        Me.KwartaalToolStripMenuItem14.Name = "KwartaalToolStripMenuItem14"
        Me.KwartaalToolStripMenuItem14.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem14.Text = "Kwartaal"
        '
        'AantalPersonenLeeftijdsgroepXYToolStripMenuItem
        '
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem15, Me.MaandToolStripMenuItem15, Me.KwartaalToolStripMenuItem15})
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Name = "AantalPersonenLeeftijdsgroepXYToolStripMenuItem"
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.Text = "Aantal personen leeftijdsgroep x --> y"
        Me.AantalPersonenLeeftijdsgroepXYToolStripMenuItem.ToolTipText = "Op basis van de begindatum van de reservering."
        '
        'WeekToolStripMenuItem15
        '
        Me.WeekToolStripMenuItem15.Name = "WeekToolStripMenuItem15"
        Me.WeekToolStripMenuItem15.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem15.Text = "Week"
        '
        'MaandToolStripMenuItem15
        '
        Me.MaandToolStripMenuItem15.Name = "MaandToolStripMenuItem15"
        Me.MaandToolStripMenuItem15.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem15.Text = "Maand"
        '
        'KwartaalToolStripMenuItem15
        '
        Me.KwartaalToolStripMenuItem15.Name = "KwartaalToolStripMenuItem15"
        Me.KwartaalToolStripMenuItem15.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem15.Text = "Kwartaal"
        '
        'GemiddeldAantalPersonenPerReserveringToolStripMenuItem
        '
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem16, Me.MaandToolStripMenuItem16, Me.KwartaalToolStripMenuItem16})
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Name = "GemiddeldAantalPersonenPerReserveringToolStripMenuItem"
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.GemiddeldAantalPersonenPerReserveringToolStripMenuItem.Text = "Gemiddeld aantal personen per reservering"
        '
        'WeekToolStripMenuItem16
        '
        Me.WeekToolStripMenuItem16.Name = "WeekToolStripMenuItem16"
        Me.WeekToolStripMenuItem16.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem16.Text = "Week"
        '
        'MaandToolStripMenuItem16
        '
        Me.MaandToolStripMenuItem16.Name = "MaandToolStripMenuItem16"
        Me.MaandToolStripMenuItem16.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem16.Text = "Maand"
        '
        'KwartaalToolStripMenuItem16
        '
        Me.KwartaalToolStripMenuItem16.Name = "KwartaalToolStripMenuItem16"
        Me.KwartaalToolStripMenuItem16.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem16.Text = "Kwartaal"
        '
        'OpbrengstToolStripMenuItem
        '
        Me.OpbrengstToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem8, Me.MaandToolStripMenuItem8, Me.KwartaalToolStripMenuItem8})
        Me.OpbrengstToolStripMenuItem.Name = "OpbrengstToolStripMenuItem"
        Me.OpbrengstToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.OpbrengstToolStripMenuItem.Text = "Opbrengst"
        Me.OpbrengstToolStripMenuItem.ToolTipText = "Opbrengst (gefactureerd) op basis van de factuurdatum"
        '
        'WeekToolStripMenuItem8
        '
        Me.WeekToolStripMenuItem8.Name = "WeekToolStripMenuItem8"
        Me.WeekToolStripMenuItem8.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem8.Text = "Week"
        '
        'MaandToolStripMenuItem8
        '
        Me.MaandToolStripMenuItem8.Name = "MaandToolStripMenuItem8"
        Me.MaandToolStripMenuItem8.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem8.Text = "Maand"
        '
        'KwartaalToolStripMenuItem8
        '
        Me.KwartaalToolStripMenuItem8.Name = "KwartaalToolStripMenuItem8"
        Me.KwartaalToolStripMenuItem8.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem8.Text = "Kwartaal"
        '
        'OpbrengstCumulatiefToolStripMenuItem
        '
        Me.OpbrengstCumulatiefToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.WeekToolStripMenuItem10, Me.MaandToolStripMenuItem10, Me.KwartaalToolStripMenuItem10})
        Me.OpbrengstCumulatiefToolStripMenuItem.Name = "OpbrengstCumulatiefToolStripMenuItem"
        Me.OpbrengstCumulatiefToolStripMenuItem.Size = New System.Drawing.Size(300, 22)
        Me.OpbrengstCumulatiefToolStripMenuItem.Text = "Opbrengst (Cumulatief)"
        Me.OpbrengstCumulatiefToolStripMenuItem.ToolTipText = "Opbrengst (gefactureerd) op basis van de factuurdatum"
        '
        'WeekToolStripMenuItem10
        '
        Me.WeekToolStripMenuItem10.Name = "WeekToolStripMenuItem10"
        Me.WeekToolStripMenuItem10.Size = New System.Drawing.Size(119, 22)
        Me.WeekToolStripMenuItem10.Text = "Week"
        '
        'MaandToolStripMenuItem10
        '
        Me.MaandToolStripMenuItem10.Name = "MaandToolStripMenuItem10"
        Me.MaandToolStripMenuItem10.Size = New System.Drawing.Size(119, 22)
        Me.MaandToolStripMenuItem10.Text = "Maand"
        '
        'KwartaalToolStripMenuItem10
        '
        Me.KwartaalToolStripMenuItem10.Name = "KwartaalToolStripMenuItem10"
        Me.KwartaalToolStripMenuItem10.Size = New System.Drawing.Size(119, 22)
        Me.KwartaalToolStripMenuItem10.Text = "Kwartaal"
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
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btColumn
        '
        Me.btColumn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btColumn.Image = Global.CytaNo.My.Resources.Resources.column_32
        Me.btColumn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btColumn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btColumn.Name = "btColumn"
        Me.btColumn.Size = New System.Drawing.Size(46, 36)
        Me.btColumn.Text = "Tonen/Verbergen van kolommen"
        '
        'mnTO
        '
        Me.mnTO.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.mnTO.Image = CType(resources.GetObject("mnTO.Image"), System.Drawing.Image)
        Me.mnTO.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnTO.Name = "mnTO"
        Me.mnTO.Size = New System.Drawing.Size(94, 36)
        Me.mnTO.Text = "Touroperators"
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
        Me.btExit.Image = Global.CytaNo.My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'frmSTouroperator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(984, 664)
        Me.Controls.Add(Me.tbPages)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSTouroperator"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Touroperators"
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
    Friend WithEvents AantalReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalReserveringenCumulatiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldeVerblijfsduurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ObjectenPerNachtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalAankomersVertrekkersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldeLeeftijdKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldeLeeftijdKlantenPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalPersonenLeeftijdsgroepXYToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents GemiddeldAantalPersonenPerReserveringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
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
    Friend WithEvents mnTO As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents OpbrengstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpbrengstCumulatiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
End Class
