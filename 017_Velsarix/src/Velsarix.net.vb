Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'INGcodasToolStripMenuItem
        '
        Me.INGcodasToolStripMenuItem.Name = "INGcodasToolStripMenuItem"
        Me.INGcodasToolStripMenuItem.Size = New System.Drawing.Size(188, 32)
        Me.INGcodasToolStripMenuItem.Text = "ING -codas"
        '
        'EmailToolStripMenuItem
        '
        Me.EmailToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OntvangenEmailToolStripMenuItem, Me.VerzondenEmailToolStripMenuItem})
        Me.EmailToolStripMenuItem.Image = My.Resources.Resources.mail_32
        Me.EmailToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EmailToolStripMenuItem.Name = "EmailToolStripMenuItem"
        Me.EmailToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.EmailToolStripMenuItem.Text = "E-mail"
        '
        'OntvangenEmailToolStripMenuItem
        '
        Me.OntvangenEmailToolStripMenuItem.Name = "OntvangenEmailToolStripMenuItem"
        Me.OntvangenEmailToolStripMenuItem.Size = New System.Drawing.Size(247, 32)
        Me.OntvangenEmailToolStripMenuItem.Text = "Ontvangen e-mail"
        '
        'VerzondenEmailToolStripMenuItem
        '
        Me.VerzondenEmailToolStripMenuItem.Name = "VerzondenEmailToolStripMenuItem"
        Me.VerzondenEmailToolStripMenuItem.Size = New System.Drawing.Size(247, 32)
        Me.VerzondenEmailToolStripMenuItem.Text = "Verzonden e-mail"
        '
        'WaarborgenToolStripMenuItem
        '
        Me.WaarborgenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RegistratiesToolStripMenuItem, Me.OverzichtToolStripMenuItem})
        Me.WaarborgenToolStripMenuItem.Image = My.Resources.Resources.guarantee_32
        Me.WaarborgenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.WaarborgenToolStripMenuItem.Name = "WaarborgenToolStripMenuItem"
        Me.WaarborgenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.WaarborgenToolStripMenuItem.Text = "Waarborgen"
        '
        'RegistratiesToolStripMenuItem
        '
        Me.RegistratiesToolStripMenuItem.Name = "RegistratiesToolStripMenuItem"
        Me.RegistratiesToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.RegistratiesToolStripMenuItem.Text = "Registraties"
        '
        'OverzichtToolStripMenuItem
        '
        Me.OverzichtToolStripMenuItem.Name = "OverzichtToolStripMenuItem"
        Me.OverzichtToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.OverzichtToolStripMenuItem.Text = "Overzicht"
        '
        'TijdsregistratiesToolStripMenuItem
        '
        Me.TijdsregistratiesToolStripMenuItem.Name = "TijdsregistratiesToolStripMenuItem"
        Me.TijdsregistratiesToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.TijdsregistratiesToolStripMenuItem.Text = "Tijdsregistraties"
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(462, 6)
        '
        'MaakXMLExportficheLuxemburgToolStripMenuItem
        '
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem.Image = My.Resources.Resources.createXML_32
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem.Name = "MaakXMLExportficheLuxemburgToolStripMenuItem"
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem.Text = "Maak XML export (fiche luxemburg)"
        '
        'EvalutieVanHetWeerToolStripMenuItem
        '
        Me.EvalutieVanHetWeerToolStripMenuItem.Name = "EvalutieVanHetWeerToolStripMenuItem"
        Me.EvalutieVanHetWeerToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.EvalutieVanHetWeerToolStripMenuItem.Text = "Evalutie van het weer. "
        Me.EvalutieVanHetWeerToolStripMenuItem.ToolTipText = "Evaluatie rapporten van het weer"
        '
        'StatistiekToolStripMenuItem
        '
        Me.StatistiekToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KlantenToolStripMenuItem3, Me.FacturatieToolStripMenuItem, Me.ProductenToolStripMenuItem1, Me.RESToolStripMenuItem, Me.TouroperatorsToolStripMenuItem1, Me.BezettingToolStripMenuItem, Me.NISToolStripMenuItem, Me.GeografischToolStripMenuItem, Me.AlotmentToolStripMenuItem1, Me.OpbrengstPerObjectToolStripMenuItem, Me.WeerToolStripMenuItem, Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem, Me.OmzetPerKwartaalVolgensReserveringenToolStripMenuItem, Me.OmzetPerDagVolgensReserveringenToolStripMenuItem, Me.ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem})
        Me.StatistiekToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.StatistiekToolStripMenuItem.Name = "StatistiekToolStripMenuItem"
        Me.StatistiekToolStripMenuItem.Size = New System.Drawing.Size(103, 32)
        Me.StatistiekToolStripMenuItem.Text = "Statistiek"
        '
        'KlantenToolStripMenuItem3
        '
        Me.KlantenToolStripMenuItem3.Name = "KlantenToolStripMenuItem3"
        Me.KlantenToolStripMenuItem3.Size = New System.Drawing.Size(519, 32)
        Me.KlantenToolStripMenuItem3.Text = "Klanten"
        '
        'FacturatieToolStripMenuItem
        '
        Me.FacturatieToolStripMenuItem.Name = "FacturatieToolStripMenuItem"
        Me.FacturatieToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.FacturatieToolStripMenuItem.Text = "Facturatie"
        '
        'ProductenToolStripMenuItem1
        '
        Me.ProductenToolStripMenuItem1.Name = "ProductenToolStripMenuItem1"
        Me.ProductenToolStripMenuItem1.Size = New System.Drawing.Size(519, 32)
        Me.ProductenToolStripMenuItem1.Text = "Producten"
        '
        'RESToolStripMenuItem
        '
        Me.RESToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReserveringenToolStripMenuItem1, Me.ReserveringenPerProductToolStripMenuItem})
        Me.RESToolStripMenuItem.Name = "RESToolStripMenuItem"
        Me.RESToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.RESToolStripMenuItem.Text = "Reserveringen"
        '
        'ReserveringenToolStripMenuItem1
        '
        Me.ReserveringenToolStripMenuItem1.Name = "ReserveringenToolStripMenuItem1"
        Me.ReserveringenToolStripMenuItem1.Size = New System.Drawing.Size(321, 32)
        Me.ReserveringenToolStripMenuItem1.Text = "Algemeen"
        '
        'ReserveringenPerProductToolStripMenuItem
        '
        Me.ReserveringenPerProductToolStripMenuItem.Name = "ReserveringenPerProductToolStripMenuItem"
        Me.ReserveringenPerProductToolStripMenuItem.Size = New System.Drawing.Size(321, 32)
        Me.ReserveringenPerProductToolStripMenuItem.Text = "Reserveringen per product"
        '
        'TouroperatorsToolStripMenuItem1
        '
        Me.TouroperatorsToolStripMenuItem1.Name = "TouroperatorsToolStripMenuItem1"
        Me.TouroperatorsToolStripMenuItem1.Size = New System.Drawing.Size(519, 32)
        Me.TouroperatorsToolStripMenuItem1.Text = "Touroperators"
        '
        'BezettingToolStripMenuItem
        '
        Me.BezettingToolStripMenuItem.Name = "BezettingToolStripMenuItem"
        Me.BezettingToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.BezettingToolStripMenuItem.Text = "Bezetting"
        '
        'NISToolStripMenuItem
        '
        Me.NISToolStripMenuItem.Name = "NISToolStripMenuItem"
        Me.NISToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.NISToolStripMenuItem.Text = "N.I.S."
        '
        'GeografischToolStripMenuItem
        '
        Me.GeografischToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PostcodesToolStripMenuItem1, Me.LandenToolStripMenuItem1})
        Me.GeografischToolStripMenuItem.Name = "GeografischToolStripMenuItem"
        Me.GeografischToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.GeografischToolStripMenuItem.Text = "Geografisch"
        '
        'PostcodesToolStripMenuItem1
        '
        Me.PostcodesToolStripMenuItem1.Name = "PostcodesToolStripMenuItem1"
        Me.PostcodesToolStripMenuItem1.Size = New System.Drawing.Size(178, 32)
        Me.PostcodesToolStripMenuItem1.Text = "Postcodes"
        '
        'LandenToolStripMenuItem1
        '
        Me.LandenToolStripMenuItem1.Name = "LandenToolStripMenuItem1"
        Me.LandenToolStripMenuItem1.Size = New System.Drawing.Size(178, 32)
        Me.LandenToolStripMenuItem1.Text = "Landen"
        '
        'AlotmentToolStripMenuItem1
        '
        Me.AlotmentToolStripMenuItem1.Name = "AlotmentToolStripMenuItem1"
        Me.AlotmentToolStripMenuItem1.Size = New System.Drawing.Size(519, 32)
        Me.AlotmentToolStripMenuItem1.Text = "Alotment"
        '
        'OpbrengstPerObjectToolStripMenuItem
        '
        Me.OpbrengstPerObjectToolStripMenuItem.Name = "OpbrengstPerObjectToolStripMenuItem"
        Me.OpbrengstPerObjectToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.OpbrengstPerObjectToolStripMenuItem.Text = "Opbrengst per object"
        '
        'WeerToolStripMenuItem
        '
        Me.WeerToolStripMenuItem.Name = "WeerToolStripMenuItem"
        Me.WeerToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.WeerToolStripMenuItem.Text = "Weer"
        '
        'OmzetPerMaandVolgensReserveringenToolStripMenuItem
        '
        Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem.Name = "OmzetPerMaandVolgensReserveringenToolStripMenuItem"
        Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem.Text = "Omzet per maand volgens reserveringen"
        Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem.ToolTipText = "Berekening van de omzetten (factuur) op basis van de de reserveringen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dagomzet per reservering wor" & _
            "dt berekend en in de maand weergegeven." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De dagomzetten worden afgerond op 2 cijfers na de komm" & _
            "a."
        '
        'OmzetPerKwartaalVolgensReserveringenToolStripMenuItem
        '
        Me.OmzetPerKwartaalVolgensReserveringenToolStripMenuItem.Name = "OmzetPerKwartaalVolgensReserveringenToolStripMenuItem"
        Me.OmzetPerKwartaalVolgensReserveringenToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.OmzetPerKwartaalVolgensReserveringenToolStripMenuItem.Text = "Omzet per kwartaal volgens reserveringen"
        '
        'OmzetPerDagVolgensReserveringenToolStripMenuItem
        '
        Me.OmzetPerDagVolgensReserveringenToolStripMenuItem.Name = "OmzetPerDagVolgensReserveringenToolStripMenuItem"
        Me.OmzetPerDagVolgensReserveringenToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.OmzetPerDagVolgensReserveringenToolStripMenuItem.Text = "Omzet per dag volgens reserveringen"
        Me.OmzetPerDagVolgensReserveringenToolStripMenuItem.ToolTipText = "Berekening van de omzetten (factuur) op basis van de de reserveringen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Berekeningen per dag." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De dagomzetten wor" & _
            "den afgerond op 2 cijfers na de komma."
        '
        'ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem
        '
        Me.ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem.Name = "ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem"
        Me.ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem.Size = New System.Drawing.Size(519, 32)
        Me.ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem.Text = "Product omzet  per maand volgens reserveringen"
        '
        'ToolsMenu
        '
        Me.ToolsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ImporterenBetalingenFortisToolStripMenuItem, Me.ImporterenBetalingenIsabelToolStripMenuItem, Me.ImporterenBetalingenFlorealToolStripMenuItem, Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem, Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem, Me.ExporterenNaarWingsToolStripMenuItem, Me.OverzichtGeëxporteerdeFacturenToolStripMenuItem, Me.VersturenGegevensCampingBarometerToolStripMenuItem, Me.ImporterenKlantenToolStripMenuItem, Me.ExporterenEasiBoekhoudingToolStripMenuItem})
        Me.ToolsMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToolsMenu.Name = "ToolsMenu"
        Me.ToolsMenu.Size = New System.Drawing.Size(69, 32)
        Me.ToolsMenu.Text = "Tools"
        '
        'ImporterenBetalingenFortisToolStripMenuItem
        '
        Me.ImporterenBetalingenFortisToolStripMenuItem.Image = My.Resources.Resources.fortis
        Me.ImporterenBetalingenFortisToolStripMenuItem.Name = "ImporterenBetalingenFortisToolStripMenuItem"
        Me.ImporterenBetalingenFortisToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ImporterenBetalingenFortisToolStripMenuItem.Text = "Importeren betalingen (Fortis)"
        '
        'ImporterenBetalingenIsabelToolStripMenuItem
        '
        Me.ImporterenBetalingenIsabelToolStripMenuItem.Image = My.Resources.Resources.isabel
        Me.ImporterenBetalingenIsabelToolStripMenuItem.Name = "ImporterenBetalingenIsabelToolStripMenuItem"
        Me.ImporterenBetalingenIsabelToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ImporterenBetalingenIsabelToolStripMenuItem.Text = "Importeren betalingen  (Isabel)"
        '
        'ImporterenBetalingenFlorealToolStripMenuItem
        '
        Me.ImporterenBetalingenFlorealToolStripMenuItem.Name = "ImporterenBetalingenFlorealToolStripMenuItem"
        Me.ImporterenBetalingenFlorealToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ImporterenBetalingenFlorealToolStripMenuItem.Text = "Importeren betalingen (Floreal)"
        '
        'ExporterenNaarBrilliantBoekhoudingToolStripMenuItem
        '
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KlantenToolStripMenuItem1, Me.FacturenToolStripMenuItem1, Me.RekeningenToolStripMenuItem1, Me.ToolStripSeparator18, Me.OverzichtToolStripMenuItem2})
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Image = My.Resources.Resources.Brilliant
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Name = "ExporterenNaarBrilliantBoekhoudingToolStripMenuItem"
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem.Text = "Exporteren naar Brilliant boekhouding"
        '
        'KlantenToolStripMenuItem1
        '
        Me.KlantenToolStripMenuItem1.Image = My.Resources.Resources.customer
        Me.KlantenToolStripMenuItem1.Name = "KlantenToolStripMenuItem1"
        Me.KlantenToolStripMenuItem1.Size = New System.Drawing.Size(191, 32)
        Me.KlantenToolStripMenuItem1.Text = "Klanten"
        '
        'FacturenToolStripMenuItem1
        '
        Me.FacturenToolStripMenuItem1.Image = My.Resources.Resources.invoice
        Me.FacturenToolStripMenuItem1.Name = "FacturenToolStripMenuItem1"
        Me.FacturenToolStripMenuItem1.Size = New System.Drawing.Size(191, 32)
        Me.FacturenToolStripMenuItem1.Text = "Facturen"
        '
        'RekeningenToolStripMenuItem1
        '
        Me.RekeningenToolStripMenuItem1.Image = My.Resources.Resources.ticket_32
        Me.RekeningenToolStripMenuItem1.Name = "RekeningenToolStripMenuItem1"
        Me.RekeningenToolStripMenuItem1.Size = New System.Drawing.Size(191, 32)
        Me.RekeningenToolStripMenuItem1.Text = "Rekeningen"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(188, 6)
        '
        'OverzichtToolStripMenuItem2
        '
        Me.OverzichtToolStripMenuItem2.Name = "OverzichtToolStripMenuItem2"
        Me.OverzichtToolStripMenuItem2.Size = New System.Drawing.Size(191, 32)
        Me.OverzichtToolStripMenuItem2.Text = "Overzicht"
        '
        'ExporterenNaarExpertMBoekhoudingToolStripMenuItem
        '
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.KlantenToolStripMenuItem2, Me.FacturenToolStripMenuItem2, Me.BetalingenToolStripMenuItem1, Me.ToolStripSeparator17, Me.AllesExporterenToolStripMenuItem, Me.OverzichtToolStripMenuItem1})
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Image = My.Resources.Resources.exportM
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Name = "ExporterenNaarExpertMBoekhoudingToolStripMenuItem"
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Text = "Exporteren naar Expert M Boekhouding"
        '
        'KlantenToolStripMenuItem2
        '
        Me.KlantenToolStripMenuItem2.Image = My.Resources.Resources.customer
        Me.KlantenToolStripMenuItem2.Name = "KlantenToolStripMenuItem2"
        Me.KlantenToolStripMenuItem2.Size = New System.Drawing.Size(231, 32)
        Me.KlantenToolStripMenuItem2.Text = "Klanten"
        '
        'FacturenToolStripMenuItem2
        '
        Me.FacturenToolStripMenuItem2.Image = My.Resources.Resources.invoice
        Me.FacturenToolStripMenuItem2.Name = "FacturenToolStripMenuItem2"
        Me.FacturenToolStripMenuItem2.Size = New System.Drawing.Size(231, 32)
        Me.FacturenToolStripMenuItem2.Text = "Facturen"
        '
        'BetalingenToolStripMenuItem1
        '
        Me.BetalingenToolStripMenuItem1.Image = My.Resources.Resources.exit_32
        Me.BetalingenToolStripMenuItem1.Name = "BetalingenToolStripMenuItem1"
        Me.BetalingenToolStripMenuItem1.Size = New System.Drawing.Size(231, 32)
        Me.BetalingenToolStripMenuItem1.Text = "Betalingen"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(228, 6)
        '
        'AllesExporterenToolStripMenuItem
        '
        Me.AllesExporterenToolStripMenuItem.Name = "AllesExporterenToolStripMenuItem"
        Me.AllesExporterenToolStripMenuItem.Size = New System.Drawing.Size(231, 32)
        Me.AllesExporterenToolStripMenuItem.Text = "Alles exporteren"
        '
        'OverzichtToolStripMenuItem1
        '
        Me.OverzichtToolStripMenuItem1.Name = "OverzichtToolStripMenuItem1"
        Me.OverzichtToolStripMenuItem1.Size = New System.Drawing.Size(231, 32)
        Me.OverzichtToolStripMenuItem1.Text = "Overzicht"
        '
        'ExporterenNaarWingsToolStripMenuItem
        '
        Me.ExporterenNaarWingsToolStripMenuItem.Name = "ExporterenNaarWingsToolStripMenuItem"
        Me.ExporterenNaarWingsToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ExporterenNaarWingsToolStripMenuItem.Text = "Exporteren naar Wings"
        '
        'OverzichtGeëxporteerdeFacturenToolStripMenuItem
        '
        Me.OverzichtGeëxporteerdeFacturenToolStripMenuItem.Name = "OverzichtGeëxporteerdeFacturenToolStripMenuItem"
        Me.OverzichtGeëxporteerdeFacturenToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.OverzichtGeëxporteerdeFacturenToolStripMenuItem.Text = "Overzicht geëxporteerde facturen"
        '
        'VersturenGegevensCampingBarometerToolStripMenuItem
        '
        Me.VersturenGegevensCampingBarometerToolStripMenuItem.Name = "VersturenGegevensCampingBarometerToolStripMenuItem"
        Me.VersturenGegevensCampingBarometerToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.VersturenGegevensCampingBarometerToolStripMenuItem.Text = "Versturen gegevens ""Camping Barometer"""
        Me.VersturenGegevensCampingBarometerToolStripMenuItem.ToolTipText = resources.GetString("VersturenGegevensCampingBarometerToolStripMenuItem.ToolTipText")
        Me.VersturenGegevensCampingBarometerToolStripMenuItem.Visible = False
        '
        'ImporterenKlantenToolStripMenuItem
        '
        Me.ImporterenKlantenToolStripMenuItem.Name = "ImporterenKlantenToolStripMenuItem"
        Me.ImporterenKlantenToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ImporterenKlantenToolStripMenuItem.Text = "Importeren klanten *"
        Me.ImporterenKlantenToolStripMenuItem.Visible = False
        '
        'ExporterenEasiBoekhoudingToolStripMenuItem
        '
        Me.ExporterenEasiBoekhoudingToolStripMenuItem.Name = "ExporterenEasiBoekhoudingToolStripMenuItem"
        Me.ExporterenEasiBoekhoudingToolStripMenuItem.Size = New System.Drawing.Size(456, 32)
        Me.ExporterenEasiBoekhoudingToolStripMenuItem.Text = "Exporteren Easi boekhouding"
        '
        'WindowsMenu
        '
        Me.WindowsMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewWindowToolStripMenuItem, Me.CascadeToolStripMenuItem, Me.TileVerticalToolStripMenuItem, Me.TileHorizontalToolStripMenuItem, Me.CloseAllToolStripMenuItem, Me.ArrangeIconsToolStripMenuItem})
        Me.WindowsMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WindowsMenu.Name = "WindowsMenu"
        Me.WindowsMenu.Size = New System.Drawing.Size(105, 32)
        Me.WindowsMenu.Text = "&Windows"
        '
        'NewWindowToolStripMenuItem
        '
        Me.NewWindowToolStripMenuItem.Name = "NewWindowToolStripMenuItem"
        Me.NewWindowToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.NewWindowToolStripMenuItem.Text = "&New Window"
        '
        'CascadeToolStripMenuItem
        '
        Me.CascadeToolStripMenuItem.Name = "CascadeToolStripMenuItem"
        Me.CascadeToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.CascadeToolStripMenuItem.Text = "&Cascade"
        '
        'TileVerticalToolStripMenuItem
        '
        Me.TileVerticalToolStripMenuItem.Name = "TileVerticalToolStripMenuItem"
        Me.TileVerticalToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.TileVerticalToolStripMenuItem.Text = "Tile &Vertical"
        '
        'TileHorizontalToolStripMenuItem
        '
        Me.TileHorizontalToolStripMenuItem.Name = "TileHorizontalToolStripMenuItem"
        Me.TileHorizontalToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.TileHorizontalToolStripMenuItem.Text = "Tile &Horizontal"
        '
        'CloseAllToolStripMenuItem
        '
        Me.CloseAllToolStripMenuItem.Name = "CloseAllToolStripMenuItem"
        Me.CloseAllToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.CloseAllToolStripMenuItem.Text = "C&lose All"
        '
        'ArrangeIconsToolStripMenuItem
        '
        Me.ArrangeIconsToolStripMenuItem.Name = "ArrangeIconsToolStripMenuItem"
        Me.ArrangeIconsToolStripMenuItem.Size = New System.Drawing.Size(217, 32)
        Me.ArrangeIconsToolStripMenuItem.Text = "&Arrange Icons"
        '
        'OnderhoudToolStripMenuItem
        '
        Me.OnderhoudToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseToolStripMenuItem, Me.mnuMainReservation, Me.KlantenToolStripMenuItem4, Me.FacturenToolStripMenuItem3, Me.EmailToolStripMenuItem1, Me.InternetModuleToolStripMenuItem, Me.VerlopenAgendapuntenVerwijderenToolStripMenuItem, Me.HandleidingOpnieuwDownloadedToolStripMenuItem, Me.CATConnectieSchermToolStripMenuItem, Me.DalnorioExporteerAlleKlantenToolStripMenuItem, Me.GDPRToolStripMenuItem})
        Me.OnderhoudToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.OnderhoudToolStripMenuItem.Name = "OnderhoudToolStripMenuItem"
        Me.OnderhoudToolStripMenuItem.Size = New System.Drawing.Size(125, 32)
        Me.OnderhoudToolStripMenuItem.Text = "Onderhoud"
        '
        'DatabaseToolStripMenuItem
        '
        Me.DatabaseToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.DatabaseAdministratieToolStripMenuItem, Me.ExucuteQueryToolStripMenuItem, Me.QuerysToolStripMenuItem, Me.VerschalenTariefAfbeeldingenToolStripMenuItem})
        Me.DatabaseToolStripMenuItem.Name = "DatabaseToolStripMenuItem"
        Me.DatabaseToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.DatabaseToolStripMenuItem.Text = "Database"
        '
        'DatabaseAdministratieToolStripMenuItem
        '
        Me.DatabaseAdministratieToolStripMenuItem.Name = "DatabaseAdministratieToolStripMenuItem"
        Me.DatabaseAdministratieToolStripMenuItem.Size = New System.Drawing.Size(351, 32)
        Me.DatabaseAdministratieToolStripMenuItem.Text = "Onderhoud"
        '
        'ExucuteQueryToolStripMenuItem
        '
        Me.ExucuteQueryToolStripMenuItem.Name = "ExucuteQueryToolStripMenuItem"
        Me.ExucuteQueryToolStripMenuItem.Size = New System.Drawing.Size(351, 32)
        Me.ExucuteQueryToolStripMenuItem.Text = "Execute query"
        '
        'QuerysToolStripMenuItem
        '
        Me.QuerysToolStripMenuItem.Name = "QuerysToolStripMenuItem"
        Me.QuerysToolStripMenuItem.Size = New System.Drawing.Size(351, 32)
        Me.QuerysToolStripMenuItem.Text = "query's"
        '
        'VerschalenTariefAfbeeldingenToolStripMenuItem
        '
        Me.VerschalenTariefAfbeeldingenToolStripMenuItem.Name = "VerschalenTariefAfbeeldingenToolStripMenuItem"
        Me.VerschalenTariefAfbeeldingenToolStripMenuItem.Size = New System.Drawing.Size(351, 32)
        Me.VerschalenTariefAfbeeldingenToolStripMenuItem.Text = "Verschalen tarief afbeeldingen"
        '
        'mnuMainReservation
        '
        Me.mnuMainReservation.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem, Me.AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem, Me.OpruimenAfgewerkteReserveringenToolStripMenuItem, Me.mnuReservationToOut, Me.OpruimenVanVerwijderdeReserveringenToolStripMenuItem, Me.ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem, Me.AutonummerVanLogementsficheResettenToolStripMenuItem, Me.OpruimenVanDeMeterstandenToolStripMenuItem, Me.OpruimenWaarborgenToolStripMenuItem, Me.GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem, Me.ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem, Me.ResetOnbehandeldeAanvragenToolStripMenuItem, Me.ToolStripMenuItem25, Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem})
        Me.mnuMainReservation.Name = "mnuMainReservation"
        Me.mnuMainReservation.Size = New System.Drawing.Size(406, 32)
        Me.mnuMainReservation.Text = "Reserveringen"
        '
        'VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem
        '
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Name = "VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem"
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Text = "Afgewerkte reserveringen opruimen"
        '
        'AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem
        '
        Me.AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Name = "AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem"
        Me.AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Text = "Afgewerkte reserveringen uit het systeem verwijderen"
        '
        'OpruimenAfgewerkteReserveringenToolStripMenuItem
        '
        Me.OpruimenAfgewerkteReserveringenToolStripMenuItem.Name = "OpruimenAfgewerkteReserveringenToolStripMenuItem"
        Me.OpruimenAfgewerkteReserveringenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.OpruimenAfgewerkteReserveringenToolStripMenuItem.Text = "Reserveringen opruimen tot"
        '
        'mnuReservationToOut
        '
        Me.mnuReservationToOut.Name = "mnuReservationToOut"
        Me.mnuReservationToOut.Size = New System.Drawing.Size(803, 32)
        Me.mnuReservationToOut.Text = "Verlopen reserveringen naar UIT"
        '
        'OpruimenVanVerwijderdeReserveringenToolStripMenuItem
        '
        Me.OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Name = "OpruimenVanVerwijderdeReserveringenToolStripMenuItem"
        Me.OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Text = "Opruimen van verwijderde reserveringen"
        '
        'ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem
        '
        Me.ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem.Name = "ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem"
        Me.ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem.Text = "Controle reserveringskoppelingen ven de betalingen"
        '
        'AutonummerVanLogementsficheResettenToolStripMenuItem
        '
        Me.AutonummerVanLogementsficheResettenToolStripMenuItem.Name = "AutonummerVanLogementsficheResettenToolStripMenuItem"
        Me.AutonummerVanLogementsficheResettenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.AutonummerVanLogementsficheResettenToolStripMenuItem.Text = "Autonummer van de logementsfiche resetten"
        '
        'OpruimenVanDeMeterstandenToolStripMenuItem
        '
        Me.OpruimenVanDeMeterstandenToolStripMenuItem.Name = "OpruimenVanDeMeterstandenToolStripMenuItem"
        Me.OpruimenVanDeMeterstandenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.OpruimenVanDeMeterstandenToolStripMenuItem.Text = "Opruimen van de meterstanden"
        '
        'OpruimenWaarborgenToolStripMenuItem
        '
        Me.OpruimenWaarborgenToolStripMenuItem.Name = "OpruimenWaarborgenToolStripMenuItem"
        Me.OpruimenWaarborgenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.OpruimenWaarborgenToolStripMenuItem.Text = "Opruimen waarborgen"
        '
        'GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem
        '
        Me.GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem.Name = "GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem"
        Me.GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem.Text = "Gefactureerde producten vorige jaar aan reservering toevoegen"
        '
        'ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem
        '
        Me.ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem.Name = "ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenu" & _
            "Item"
        Me.ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem.Text = "Reserveringen met status voorbehoud verwijderen indien verlopen controledatum"
        '
        'ResetOnbehandeldeAanvragenToolStripMenuItem
        '
        Me.ResetOnbehandeldeAanvragenToolStripMenuItem.Name = "ResetOnbehandeldeAanvragenToolStripMenuItem"
        Me.ResetOnbehandeldeAanvragenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.ResetOnbehandeldeAanvragenToolStripMenuItem.Text = "Reset onbehandelde aanvragen"
        '
        'ToolStripMenuItem25
        '
        Me.ToolStripMenuItem25.Name = "ToolStripMenuItem25"
        Me.ToolStripMenuItem25.Size = New System.Drawing.Size(800, 6)
        '
        'ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem
        '
        Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem.Name = "ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem"
        Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(803, 32)
        Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem.Text = "ALLE reserveringen met de status ""voorbehoud"" verwijderen"
        '
        'KlantenToolStripMenuItem4
        '
        Me.KlantenToolStripMenuItem4.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpruimenVanDeVerwijderdeKlantenToolStripMenuItem, Me.DetecteerEnVervangDubbeleKlantenToolStripMenuItem, Me.StatusGewijzigdeKlantenResettenToolStripMenuItem})
        Me.KlantenToolStripMenuItem4.Name = "KlantenToolStripMenuItem4"
        Me.KlantenToolStripMenuItem4.Size = New System.Drawing.Size(406, 32)
        Me.KlantenToolStripMenuItem4.Text = "Klanten"
        '
        'OpruimenVanDeVerwijderdeKlantenToolStripMenuItem
        '
        Me.OpruimenVanDeVerwijderdeKlantenToolStripMenuItem.Name = "OpruimenVanDeVerwijderdeKlantenToolStripMenuItem"
        Me.OpruimenVanDeVerwijderdeKlantenToolStripMenuItem.Size = New System.Drawing.Size(421, 32)
        Me.OpruimenVanDeVerwijderdeKlantenToolStripMenuItem.Text = "Opruimen van verwijderde klanten"
        '
        'DetecteerEnVervangDubbeleKlantenToolStripMenuItem
        '
        Me.DetecteerEnVervangDubbeleKlantenToolStripMenuItem.Name = "DetecteerEnVervangDubbeleKlantenToolStripMenuItem"
        Me.DetecteerEnVervangDubbeleKlantenToolStripMenuItem.Size = New System.Drawing.Size(421, 32)
        Me.DetecteerEnVervangDubbeleKlantenToolStripMenuItem.Text = "Detecteer en vervang dubbele klanten"
        '
        'StatusGewijzigdeKlantenResettenToolStripMenuItem
        '
        Me.StatusGewijzigdeKlantenResettenToolStripMenuItem.Name = "StatusGewijzigdeKlantenResettenToolStripMenuItem"
        Me.StatusGewijzigdeKlantenResettenToolStripMenuItem.Size = New System.Drawing.Size(421, 32)
        Me.StatusGewijzigdeKlantenResettenToolStripMenuItem.Text = "Status gewijzigde klanten resetten"
        '
        'FacturenToolStripMenuItem3
        '
        Me.FacturenToolStripMenuItem3.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PeriodeFacturatieAfsluitenToolStripMenuItem, Me.OpruimenFacturenTotToolStripMenuItem, Me.LaatsteFactuurVerwijderenToolStripMenuItem, Me.OpruimenOnbetaaldeFacturenToolStripMenuItem, Me.OnbetaaldeFacturenCashBetalingToolStripMenuItem, Me.NulFacturenVerwijderenToolStripMenuItem1, Me.HerberekenGestructureerdeMededelingToolStripMenuItem})
        Me.FacturenToolStripMenuItem3.Name = "FacturenToolStripMenuItem3"
        Me.FacturenToolStripMenuItem3.Size = New System.Drawing.Size(406, 32)
        Me.FacturenToolStripMenuItem3.Text = "Facturen"
        '
        'PeriodeFacturatieAfsluitenToolStripMenuItem
        '
        Me.PeriodeFacturatieAfsluitenToolStripMenuItem.Name = "PeriodeFacturatieAfsluitenToolStripMenuItem"
        Me.PeriodeFacturatieAfsluitenToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.PeriodeFacturatieAfsluitenToolStripMenuItem.Text = "Periode facturatie afsluiten"
        '
        'OpruimenFacturenTotToolStripMenuItem
        '
        Me.OpruimenFacturenTotToolStripMenuItem.Name = "OpruimenFacturenTotToolStripMenuItem"
        Me.OpruimenFacturenTotToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.OpruimenFacturenTotToolStripMenuItem.Text = "Verwijderen facturen tot"
        '
        'LaatsteFactuurVerwijderenToolStripMenuItem
        '
        Me.LaatsteFactuurVerwijderenToolStripMenuItem.Name = "LaatsteFactuurVerwijderenToolStripMenuItem"
        Me.LaatsteFactuurVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.LaatsteFactuurVerwijderenToolStripMenuItem.Text = "Laatste factuur verwijderen"
        '
        'OpruimenOnbetaaldeFacturenToolStripMenuItem
        '
        Me.OpruimenOnbetaaldeFacturenToolStripMenuItem.Name = "OpruimenOnbetaaldeFacturenToolStripMenuItem"
        Me.OpruimenOnbetaaldeFacturenToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.OpruimenOnbetaaldeFacturenToolStripMenuItem.Text = "Opruimen van onbetaalde facturen"
        '
        'OnbetaaldeFacturenCashBetalingToolStripMenuItem
        '
        Me.OnbetaaldeFacturenCashBetalingToolStripMenuItem.Name = "OnbetaaldeFacturenCashBetalingToolStripMenuItem"
        Me.OnbetaaldeFacturenCashBetalingToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.OnbetaaldeFacturenCashBetalingToolStripMenuItem.Text = "Onbetaalde facturen --> cash betaling"
        '
        'NulFacturenVerwijderenToolStripMenuItem1
        '
        Me.NulFacturenVerwijderenToolStripMenuItem1.Name = "NulFacturenVerwijderenToolStripMenuItem1"
        Me.NulFacturenVerwijderenToolStripMenuItem1.Size = New System.Drawing.Size(443, 32)
        Me.NulFacturenVerwijderenToolStripMenuItem1.Text = "Nul facturen verwijderen"
        '
        'HerberekenGestructureerdeMededelingToolStripMenuItem
        '
        Me.HerberekenGestructureerdeMededelingToolStripMenuItem.Name = "HerberekenGestructureerdeMededelingToolStripMenuItem"
        Me.HerberekenGestructureerdeMededelingToolStripMenuItem.Size = New System.Drawing.Size(443, 32)
        Me.HerberekenGestructureerdeMededelingToolStripMenuItem.Text = "Herbereken gestructureerde mededeling"
        '
        'EmailToolStripMenuItem1
        '
        Me.EmailToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpruimenEmailToolStripMenuItem, Me.VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem, Me.BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem})
        Me.EmailToolStripMenuItem1.Name = "EmailToolStripMenuItem1"
        Me.EmailToolStripMenuItem1.Size = New System.Drawing.Size(406, 32)
        Me.EmailToolStripMenuItem1.Text = "Email"
        '
        'OpruimenEmailToolStripMenuItem
        '
        Me.OpruimenEmailToolStripMenuItem.Name = "OpruimenEmailToolStripMenuItem"
        Me.OpruimenEmailToolStripMenuItem.Size = New System.Drawing.Size(463, 32)
        Me.OpruimenEmailToolStripMenuItem.Text = "Opruimen e-mail"
        '
        'VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem
        '
        Me.VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem.Name = "VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem"
        Me.VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem.Size = New System.Drawing.Size(463, 32)
        Me.VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem.Text = "Verzonden e-mail naar disk locatie "
        '
        'BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem
        '
        Me.BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem.Name = "BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem"
        Me.BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem.Size = New System.Drawing.Size(463, 32)
        Me.BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem.Text = "Bijlages verwijderen ven verzonden e-mails"
        '
        'InternetModuleToolStripMenuItem
        '
        Me.InternetModuleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ResetInternetModuleToolStripMenuItem, Me.InternetModuleAANUITToolStripMenuItem})
        Me.InternetModuleToolStripMenuItem.Name = "InternetModuleToolStripMenuItem"
        Me.InternetModuleToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.InternetModuleToolStripMenuItem.Text = "Internet Module"
        '
        'ResetInternetModuleToolStripMenuItem
        '
        Me.ResetInternetModuleToolStripMenuItem.Name = "ResetInternetModuleToolStripMenuItem"
        Me.ResetInternetModuleToolStripMenuItem.Size = New System.Drawing.Size(344, 32)
        Me.ResetInternetModuleToolStripMenuItem.Text = "Reset van de internet module"
        '
        'InternetModuleAANUITToolStripMenuItem
        '
        Me.InternetModuleAANUITToolStripMenuItem.Name = "InternetModuleAANUITToolStripMenuItem"
        Me.InternetModuleAANUITToolStripMenuItem.Size = New System.Drawing.Size(344, 32)
        Me.InternetModuleAANUITToolStripMenuItem.Text = "Aan/Uit"
        '
        'VerlopenAgendapuntenVerwijderenToolStripMenuItem
        '
        Me.VerlopenAgendapuntenVerwijderenToolStripMenuItem.Name = "VerlopenAgendapuntenVerwijderenToolStripMenuItem"
        Me.VerlopenAgendapuntenVerwijderenToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.VerlopenAgendapuntenVerwijderenToolStripMenuItem.Text = "Verlopen agendapunten verwijderen"
        '
        'HandleidingOpnieuwDownloadedToolStripMenuItem
        '
        Me.HandleidingOpnieuwDownloadedToolStripMenuItem.Name = "HandleidingOpnieuwDownloadedToolStripMenuItem"
        Me.HandleidingOpnieuwDownloadedToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.HandleidingOpnieuwDownloadedToolStripMenuItem.Text = "Handleiding opnieuw downloaden"
        '
        'CATConnectieSchermToolStripMenuItem
        '
        Me.CATConnectieSchermToolStripMenuItem.Image = My.Resources.Resources.key_32
        Me.CATConnectieSchermToolStripMenuItem.Name = "CATConnectieSchermToolStripMenuItem"
        Me.CATConnectieSchermToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.CATConnectieSchermToolStripMenuItem.Text = "C A T connectie scherm"
        '
        'DalnorioExporteerAlleKlantenToolStripMenuItem
        '
        Me.DalnorioExporteerAlleKlantenToolStripMenuItem.Name = "DalnorioExporteerAlleKlantenToolStripMenuItem"
        Me.DalnorioExporteerAlleKlantenToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.DalnorioExporteerAlleKlantenToolStripMenuItem.Text = "Dalnorio (Exporteer alle klanten)"
        '
        'GDPRToolStripMenuItem
        '
        Me.GDPRToolStripMenuItem.Name = "GDPRToolStripMenuItem"
        Me.GDPRToolStripMenuItem.Size = New System.Drawing.Size(406, 32)
        Me.GDPRToolStripMenuItem.Text = "GDPR"
        '
        'CassysToolStripMenuItem
        '
        Me.CassysToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductenImporterenToolStripMenuItem, Me.FactuurMakenToolStripMenuItem, Me.OverzichtProductenToolStripMenuItem})
        Me.CassysToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CassysToolStripMenuItem.Name = "CassysToolStripMenuItem"
        Me.CassysToolStripMenuItem.Size = New System.Drawing.Size(80, 32)
        Me.CassysToolStripMenuItem.Text = "Cassys"
        '
        'ProductenImporterenToolStripMenuItem
        '
        Me.ProductenImporterenToolStripMenuItem.Name = "ProductenImporterenToolStripMenuItem"
        Me.ProductenImporterenToolStripMenuItem.Size = New System.Drawing.Size(283, 32)
        Me.ProductenImporterenToolStripMenuItem.Text = "Producten importeren"
        '
        'FactuurMakenToolStripMenuItem
        '
        Me.FactuurMakenToolStripMenuItem.Name = "FactuurMakenToolStripMenuItem"
        Me.FactuurMakenToolStripMenuItem.Size = New System.Drawing.Size(283, 32)
        Me.FactuurMakenToolStripMenuItem.Text = "Factuur maken"
        '
        'OverzichtProductenToolStripMenuItem
        '
        Me.OverzichtProductenToolStripMenuItem.Name = "OverzichtProductenToolStripMenuItem"
        Me.OverzichtProductenToolStripMenuItem.Size = New System.Drawing.Size(283, 32)
        Me.OverzichtProductenToolStripMenuItem.Text = "Overzicht producten"
        '
        'mnuSetup
        '
        Me.mnuSetup.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SSHTunnelBeveiligingToolStripMenuItem, Me.AlgemeneInstellingenToolStripMenuItem, Me.OndernemingsGegevensToolStripMenuItem, Me.GebruikersToolStripMenuItem, Me.GrondplannenToolStripMenuItem, Me.SectiesToolStripMenuItem, Me.ObjectenToolStripMenuItem, Me.FactuurToolStripMenuItem, Me.TicketPrinterToolStripMenuItem, Me.TarievenToolStripMenuItem, Me.EnergieToolStripMenuItem, Me.ValvaDexEnergieKoppelingenToolStripMenuItem, Me.ProductenToolStripMenuItem, Me.LandenToolStripMenuItem, Me.DToolStripMenuItem, Me.LabelsToolStripMenuItem, Me.LogementsficheToolStripMenuItem, Me.MailImportToolStripMenuItem, Me.NummerplaatHerkenningToolStripMenuItem, Me.TijdsregistratieVanPersonenToolStripMenuItem, Me.ToolStripSeparator19, Me.TestToolStripMenuItem1})
        Me.mnuSetup.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.mnuSetup.Name = "mnuSetup"
        Me.mnuSetup.Size = New System.Drawing.Size(124, 32)
        Me.mnuSetup.Tag = "1"
        Me.mnuSetup.Text = "Instellingen"
        '
        'SSHTunnelBeveiligingToolStripMenuItem
        '
        Me.SSHTunnelBeveiligingToolStripMenuItem.Image = My.Resources.Resources.outputonlinepngtools
        Me.SSHTunnelBeveiligingToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SSHTunnelBeveiligingToolStripMenuItem.Name = "SSHTunnelBeveiligingToolStripMenuItem"
        Me.SSHTunnelBeveiligingToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.SSHTunnelBeveiligingToolStripMenuItem.Text = "SSH tunnel beveiliging"
        '
        'AlgemeneInstellingenToolStripMenuItem
        '
        Me.AlgemeneInstellingenToolStripMenuItem.Image = My.Resources.Resources.setting_32
        Me.AlgemeneInstellingenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AlgemeneInstellingenToolStripMenuItem.Name = "AlgemeneInstellingenToolStripMenuItem"
        Me.AlgemeneInstellingenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.AlgemeneInstellingenToolStripMenuItem.Text = "Algemene instellingen"
        '
        'OndernemingsGegevensToolStripMenuItem
        '
        Me.OndernemingsGegevensToolStripMenuItem.Image = My.Resources.Resources.onderneming_32
        Me.OndernemingsGegevensToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OndernemingsGegevensToolStripMenuItem.Name = "OndernemingsGegevensToolStripMenuItem"
        Me.OndernemingsGegevensToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.OndernemingsGegevensToolStripMenuItem.Text = "Ondernemings gegevens"
        '
        'GebruikersToolStripMenuItem
        '
        Me.GebruikersToolStripMenuItem.Image = My.Resources.Resources.users_32
        Me.GebruikersToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GebruikersToolStripMenuItem.Name = "GebruikersToolStripMenuItem"
        Me.GebruikersToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.GebruikersToolStripMenuItem.Text = "Gebruikers"
        '
        'GrondplannenToolStripMenuItem
        '
        Me.GrondplannenToolStripMenuItem.Image = My.Resources.Resources.layout_32
        Me.GrondplannenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GrondplannenToolStripMenuItem.Name = "GrondplannenToolStripMenuItem"
        Me.GrondplannenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.GrondplannenToolStripMenuItem.Text = "Grondplannen"
        '
        'SectiesToolStripMenuItem
        '
        Me.SectiesToolStripMenuItem.Image = My.Resources.Resources.sections_32
        Me.SectiesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SectiesToolStripMenuItem.Name = "SectiesToolStripMenuItem"
        Me.SectiesToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.SectiesToolStripMenuItem.Text = "Secties"
        '
        'ObjectenToolStripMenuItem
        '
        Me.ObjectenToolStripMenuItem.Image = My.Resources.Resources.object_32
        Me.ObjectenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ObjectenToolStripMenuItem.Name = "ObjectenToolStripMenuItem"
        Me.ObjectenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.ObjectenToolStripMenuItem.Text = "Objecten"
        '
        'FactuurToolStripMenuItem
        '
        Me.FactuurToolStripMenuItem.Image = My.Resources.Resources.invoice_32
        Me.FactuurToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FactuurToolStripMenuItem.Name = "FactuurToolStripMenuItem"
        Me.FactuurToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.FactuurToolStripMenuItem.Text = "Templates (Factuur/Rekening)"
        '
        'TicketPrinterToolStripMenuItem
        '
        Me.TicketPrinterToolStripMenuItem.Name = "TicketPrinterToolStripMenuItem"
        Me.TicketPrinterToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.TicketPrinterToolStripMenuItem.Text = "Ticket printer"
        '
        'TarievenToolStripMenuItem
        '
        Me.TarievenToolStripMenuItem.Image = My.Resources.Resources.setting_32
        Me.TarievenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TarievenToolStripMenuItem.Name = "TarievenToolStripMenuItem"
        Me.TarievenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.TarievenToolStripMenuItem.Text = "Tarieven"
        '
        'EnergieToolStripMenuItem
        '
        Me.EnergieToolStripMenuItem.Image = My.Resources.Resources.energy_32
        Me.EnergieToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnergieToolStripMenuItem.Name = "EnergieToolStripMenuItem"
        Me.EnergieToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.EnergieToolStripMenuItem.Text = "Energie"
        '
        'ValvaDexEnergieKoppelingenToolStripMenuItem
        '
        Me.ValvaDexEnergieKoppelingenToolStripMenuItem.Image = My.Resources.Resources.logo32
        Me.ValvaDexEnergieKoppelingenToolStripMenuItem.Name = "ValvaDexEnergieKoppelingenToolStripMenuItem"
        Me.ValvaDexEnergieKoppelingenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.ValvaDexEnergieKoppelingenToolStripMenuItem.Text = "ValvaDex Energie koppelingen"
        '
        'ProductenToolStripMenuItem
        '
        Me.ProductenToolStripMenuItem.Image = My.Resources.Resources.products_32
        Me.ProductenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ProductenToolStripMenuItem.Name = "ProductenToolStripMenuItem"
        Me.ProductenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.ProductenToolStripMenuItem.Text = "Producten"
        '
        'LandenToolStripMenuItem
        '
        Me.LandenToolStripMenuItem.Image = My.Resources.Resources.globe_32
        Me.LandenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LandenToolStripMenuItem.Name = "LandenToolStripMenuItem"
        Me.LandenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.LandenToolStripMenuItem.Text = "Landen"
        '
        'DToolStripMenuItem
        '
        Me.DToolStripMenuItem.Image = My.Resources.Resources.documents_321
        Me.DToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DToolStripMenuItem.Name = "DToolStripMenuItem"
        Me.DToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.DToolStripMenuItem.Text = "Documenten"
        '
        'LabelsToolStripMenuItem
        '
        Me.LabelsToolStripMenuItem.Image = My.Resources.Resources.labels_32
        Me.LabelsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LabelsToolStripMenuItem.Name = "LabelsToolStripMenuItem"
        Me.LabelsToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.LabelsToolStripMenuItem.Text = "Labels"
        '
        'LogementsficheToolStripMenuItem
        '
        Me.LogementsficheToolStripMenuItem.Image = My.Resources.Resources.fiche_32
        Me.LogementsficheToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LogementsficheToolStripMenuItem.Name = "LogementsficheToolStripMenuItem"
        Me.LogementsficheToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.LogementsficheToolStripMenuItem.Text = "Logementfiche"
        '
        'MailImportToolStripMenuItem
        '
        Me.MailImportToolStripMenuItem.Image = My.Resources.Resources.mail_32
        Me.MailImportToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MailImportToolStripMenuItem.Name = "MailImportToolStripMenuItem"
        Me.MailImportToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.MailImportToolStripMenuItem.Text = "Mail import"
        '
        'NummerplaatHerkenningToolStripMenuItem
        '
        Me.NummerplaatHerkenningToolStripMenuItem.Image = My.Resources.Resources.plate32
        Me.NummerplaatHerkenningToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.NummerplaatHerkenningToolStripMenuItem.Name = "NummerplaatHerkenningToolStripMenuItem"
    End Sub

End Class
