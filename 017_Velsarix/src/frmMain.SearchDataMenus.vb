Imports JalveRix.Tools
Imports DraveZa.ImportBankUitreksels
Imports Velsarix.ModGlobals.Variabelen
Imports Velsarix.ModGlobals.FormManagement
Imports Velsarix.ModGlobals
Imports VideoCapture
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart2()
        '
        'MBR4
        '
        Me.MBR4.CheckOnClick = True
        Me.MBR4.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR4.Name = "MBR4"
        Me.MBR4.Size = New System.Drawing.Size(661, 32)
        Me.MBR4.Tag = "4"
        Me.MBR4.Text = "Controleer op openstaande waarborgen na verstreken einddatum"
        '
        'MBR5
        '
        Me.MBR5.Checked = True
        Me.MBR5.CheckOnClick = True
        Me.MBR5.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR5.Name = "MBR5"
        Me.MBR5.Size = New System.Drawing.Size(661, 32)
        Me.MBR5.Tag = "5"
        Me.MBR5.Text = "Controleer reserveringen in optie"
        '
        'MBR6
        '
        Me.MBR6.Checked = True
        Me.MBR6.CheckOnClick = True
        Me.MBR6.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR6.Name = "MBR6"
        Me.MBR6.Size = New System.Drawing.Size(661, 32)
        Me.MBR6.Tag = "6"
        Me.MBR6.Text = "Controleer betaaltermijn 1"
        '
        'MBR7
        '
        Me.MBR7.Checked = True
        Me.MBR7.CheckOnClick = True
        Me.MBR7.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR7.Name = "MBR7"
        Me.MBR7.Size = New System.Drawing.Size(661, 32)
        Me.MBR7.Tag = "7"
        Me.MBR7.Text = "Zoek aankomers"
        '
        'MBR8
        '
        Me.MBR8.Checked = True
        Me.MBR8.CheckOnClick = True
        Me.MBR8.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR8.Name = "MBR8"
        Me.MBR8.Size = New System.Drawing.Size(661, 32)
        Me.MBR8.Tag = "8"
        Me.MBR8.Text = "Zoek vertrekkers"
        '
        'WeerToolStripMenuItem1
        '
        Me.WeerToolStripMenuItem1.Checked = True
        Me.WeerToolStripMenuItem1.CheckOnClick = True
        Me.WeerToolStripMenuItem1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.WeerToolStripMenuItem1.Name = "WeerToolStripMenuItem1"
        Me.WeerToolStripMenuItem1.Size = New System.Drawing.Size(293, 32)
        Me.WeerToolStripMenuItem1.Text = "Weer"
        '
        'ZoekenToolStripMenuItem
        '
        Me.ZoekenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnSearchcustomer, Me.mnSearchReservation, Me.ReserveringsNotasToolStripMenuItem, Me.ReserveringViaRequestIDToolStripMenuItem, Me.mnSearchInvoice, Me.RekeningToolStripMenuItem1, Me.SleutelToolStripMenuItem, Me.ObjectVandaagGeboektToolStripMenuItem, Me.VoicherIDToolStripMenuItem, Me.PostcodesToolStripMenuItem, Me.CATZoekReserveringViaKaartToolStripMenuItem})
        Me.ZoekenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ZoekenToolStripMenuItem.Name = "ZoekenToolStripMenuItem"
        Me.ZoekenToolStripMenuItem.Size = New System.Drawing.Size(88, 32)
        Me.ZoekenToolStripMenuItem.Text = "Zoeken"
        '
        'mnSearchcustomer
        '
        Me.mnSearchcustomer.Image = Global.Velsarix.My.Resources.Resources.customer_32
        Me.mnSearchcustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnSearchcustomer.Name = "mnSearchcustomer"
        Me.mnSearchcustomer.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F8), System.Windows.Forms.Keys)
        Me.mnSearchcustomer.Size = New System.Drawing.Size(474, 38)
        Me.mnSearchcustomer.Text = "Klant"
        '
        'mnSearchReservation
        '
        Me.mnSearchReservation.Image = Global.Velsarix.My.Resources.Resources.reservation_32
        Me.mnSearchReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnSearchReservation.Name = "mnSearchReservation"
        Me.mnSearchReservation.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F7), System.Windows.Forms.Keys)
        Me.mnSearchReservation.Size = New System.Drawing.Size(474, 38)
        Me.mnSearchReservation.Text = "Reservatie"
        '
        'ReserveringsNotasToolStripMenuItem
        '
        Me.ReserveringsNotasToolStripMenuItem.Name = "ReserveringsNotasToolStripMenuItem"
        Me.ReserveringsNotasToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.ReserveringsNotasToolStripMenuItem.Text = "Reserverings nota's"
        '
        'ReserveringViaRequestIDToolStripMenuItem
        '
        Me.ReserveringViaRequestIDToolStripMenuItem.Name = "ReserveringViaRequestIDToolStripMenuItem"
        Me.ReserveringViaRequestIDToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.ReserveringViaRequestIDToolStripMenuItem.Text = "Reservering via ""Request ID"""
        Me.ReserveringViaRequestIDToolStripMenuItem.ToolTipText = "Reservering opzoeken via de request ID van de webmodule." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Het is voldoe" & _
        "nde om de eerste tekenreeks van het resquest ID in te geven." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De g" & _
        "evonden reservering(en) zullen onmiddellijk geopend worden."
        '
        'mnSearchInvoice
        '
        Me.mnSearchInvoice.Image = Global.Velsarix.My.Resources.Resources.invoice_32
        Me.mnSearchInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnSearchInvoice.Name = "mnSearchInvoice"
        Me.mnSearchInvoice.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F11), System.Windows.Forms.Keys)
        Me.mnSearchInvoice.Size = New System.Drawing.Size(474, 38)
        Me.mnSearchInvoice.Text = "Factuur"
        '
        'RekeningToolStripMenuItem1
        '
        Me.RekeningToolStripMenuItem1.Image = Global.Velsarix.My.Resources.Resources.ticket_32
        Me.RekeningToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RekeningToolStripMenuItem1.Name = "RekeningToolStripMenuItem1"
        Me.RekeningToolStripMenuItem1.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.RekeningToolStripMenuItem1.Size = New System.Drawing.Size(474, 38)
        Me.RekeningToolStripMenuItem1.Text = "Rekening"
        '
        'SleutelToolStripMenuItem
        '
        Me.SleutelToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.key_32
        Me.SleutelToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SleutelToolStripMenuItem.Name = "SleutelToolStripMenuItem"
        Me.SleutelToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.SleutelToolStripMenuItem.Text = "Sleutel"
        '
        'ObjectVandaagGeboektToolStripMenuItem
        '
        Me.ObjectVandaagGeboektToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.object_32
        Me.ObjectVandaagGeboektToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ObjectVandaagGeboektToolStripMenuItem.Name = "ObjectVandaagGeboektToolStripMenuItem"
        Me.ObjectVandaagGeboektToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F5), System.Windows.Forms.Keys)
        Me.ObjectVandaagGeboektToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.ObjectVandaagGeboektToolStripMenuItem.Text = "Object (Vandaag aanwezig)"
        '
        'VoicherIDToolStripMenuItem
        '
        Me.VoicherIDToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.voicher_32
        Me.VoicherIDToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VoicherIDToolStripMenuItem.Name = "VoicherIDToolStripMenuItem"
        Me.VoicherIDToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.VoicherIDToolStripMenuItem.Text = "Voicher ID / dossier"
        '
        'PostcodesToolStripMenuItem
        '
        Me.PostcodesToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.zip_32
        Me.PostcodesToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PostcodesToolStripMenuItem.Name = "PostcodesToolStripMenuItem"
        Me.PostcodesToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.PostcodesToolStripMenuItem.Text = "Postcodes"
        '
        'CATZoekReserveringViaKaartToolStripMenuItem
        '
        Me.CATZoekReserveringViaKaartToolStripMenuItem.Name = "CATZoekReserveringViaKaartToolStripMenuItem"
        Me.CATZoekReserveringViaKaartToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F2), System.Windows.Forms.Keys)
        Me.CATZoekReserveringViaKaartToolStripMenuItem.Size = New System.Drawing.Size(474, 38)
        Me.CATZoekReserveringViaKaartToolStripMenuItem.Text = "C A T - zoek reservering via kaart"
        '
        'GegevensToolStripMenuItem
        '
        Me.GegevensToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.GrondplanToolStripMenuItem, Me.PlanningToolStripMenuItem, Me.PresyslicentiesToolStripMenuItem, Me.ToolStripMenuItem2, Me.ReservatieToolStripMenuItem, Me.KlantenToolStripMenuItem, Me.ToolStripMenuItem3, Me.btInvoice, Me.RekeningToolStripMenuItem, Me.ToolStripMenuItem4, Me.OnderhoudObjectenToolStripMenuItem, Me.ToolStripSeparator11, Me.AgendaToolStripMenuItem, Me.ProjectplanningToolStripMenuItem, Me.ToolStripMenuItem15, Me.WebModuletestToolStripMenuItem, Me.ToolStripSeparator20, Me.btmailque, Me.ToolStripMenuItem24, Me.GDPRRegistratiesToolStripMenuItem, Me.ValvaDexDashboardToolStripMenuItem})
        Me.GegevensToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GegevensToolStripMenuItem.Name = "GegevensToolStripMenuItem"
        Me.GegevensToolStripMenuItem.Size = New System.Drawing.Size(109, 32)
        Me.GegevensToolStripMenuItem.Text = "Gegevens"
        '
        'GrondplanToolStripMenuItem
        '
        Me.GrondplanToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.layout_32
        Me.GrondplanToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.GrondplanToolStripMenuItem.Name = "GrondplanToolStripMenuItem"
        Me.GrondplanToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F5
        Me.GrondplanToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.GrondplanToolStripMenuItem.Text = "Grondplan"
        '
        'PlanningToolStripMenuItem
        '
        Me.PlanningToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.planning_32
        Me.PlanningToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PlanningToolStripMenuItem.Name = "PlanningToolStripMenuItem"
        Me.PlanningToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F6
        Me.PlanningToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.PlanningToolStripMenuItem.Text = "Planning"
        '
        'PresyslicentiesToolStripMenuItem
        '
        Me.PresyslicentiesToolStripMenuItem.Name = "PresyslicentiesToolStripMenuItem"
        Me.PresyslicentiesToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.PresyslicentiesToolStripMenuItem.Text = "Velsarix_licenties"
        Me.PresyslicentiesToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(314, 6)
        '
        'ReservatieToolStripMenuItem
        '
        Me.ReservatieToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.reservation_32
        Me.ReservatieToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReservatieToolStripMenuItem.Name = "ReservatieToolStripMenuItem"
        Me.ReservatieToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F7
        Me.ReservatieToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.ReservatieToolStripMenuItem.Text = "Reservatie"
        '
        'KlantenToolStripMenuItem
        '
        Me.KlantenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.customer_32
        Me.KlantenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.KlantenToolStripMenuItem.Name = "KlantenToolStripMenuItem"
        Me.KlantenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F8
        Me.KlantenToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.KlantenToolStripMenuItem.Text = "Klanten"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(314, 6)
        '
        'btInvoice
        '
        Me.btInvoice.Image = Global.Velsarix.My.Resources.Resources.invoice_32
        Me.btInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btInvoice.Name = "btInvoice"
        Me.btInvoice.ShortcutKeys = System.Windows.Forms.Keys.F11
        Me.btInvoice.Size = New System.Drawing.Size(317, 38)
        Me.btInvoice.Text = "Facturatie"
        '
        'RekeningToolStripMenuItem
        '
        Me.RekeningToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.ticket_32
        Me.RekeningToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RekeningToolStripMenuItem.Name = "RekeningToolStripMenuItem"
        Me.RekeningToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F12
        Me.RekeningToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.RekeningToolStripMenuItem.Text = "Rekening"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(314, 6)
        '
        'OnderhoudObjectenToolStripMenuItem
        '
        Me.OnderhoudObjectenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.maintenance_32
        Me.OnderhoudObjectenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OnderhoudObjectenToolStripMenuItem.Name = "OnderhoudObjectenToolStripMenuItem"
        Me.OnderhoudObjectenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F9
        Me.OnderhoudObjectenToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.OnderhoudObjectenToolStripMenuItem.Text = "Onderhoud objecten"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(314, 6)
        '
        'AgendaToolStripMenuItem
        '
        Me.AgendaToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.agenda_32
        Me.AgendaToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AgendaToolStripMenuItem.Name = "AgendaToolStripMenuItem"
        Me.AgendaToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F3
        Me.AgendaToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.AgendaToolStripMenuItem.Text = "Agenda"
        '
        'ProjectplanningToolStripMenuItem
        '
        Me.ProjectplanningToolStripMenuItem.Name = "ProjectplanningToolStripMenuItem"
        Me.ProjectplanningToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.ProjectplanningToolStripMenuItem.Text = "Projectplanning"
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(314, 6)
        '
        'WebModuletestToolStripMenuItem
        '
        Me.WebModuletestToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NederlandsToolStripMenuItem, Me.FransToolStripMenuItem, Me.EngelsToolStripMenuItem, Me.DuitsToolStripMenuItem})
        Me.WebModuletestToolStripMenuItem.Name = "WebModuletestToolStripMenuItem"
        Me.WebModuletestToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.WebModuletestToolStripMenuItem.Text = "Web module (test)"
        '
        'NederlandsToolStripMenuItem
        '
        Me.NederlandsToolStripMenuItem.Name = "NederlandsToolStripMenuItem"
        Me.NederlandsToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.NederlandsToolStripMenuItem.Text = "Nederlands"
        '
        'FransToolStripMenuItem
        '
        Me.FransToolStripMenuItem.Name = "FransToolStripMenuItem"
        Me.FransToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.FransToolStripMenuItem.Text = "Frans"
        '
        'EngelsToolStripMenuItem
        '
        Me.EngelsToolStripMenuItem.Name = "EngelsToolStripMenuItem"
        Me.EngelsToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.EngelsToolStripMenuItem.Text = "Engels"
        '
        'DuitsToolStripMenuItem
        '
        Me.DuitsToolStripMenuItem.Name = "DuitsToolStripMenuItem"
        Me.DuitsToolStripMenuItem.Size = New System.Drawing.Size(190, 32)
        Me.DuitsToolStripMenuItem.Text = "Duits"
        '
        'ToolStripSeparator20
        '
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripSeparator20.Size = New System.Drawing.Size(314, 6)
        '
        'btmailque
        '
        Me.btmailque.Enabled = False
        Me.btmailque.Name = "btmailque"
        Me.btmailque.Size = New System.Drawing.Size(317, 38)
        Me.btmailque.Text = "Email wachtrij"
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(314, 6)
        '
        'GDPRRegistratiesToolStripMenuItem
        '
        Me.GDPRRegistratiesToolStripMenuItem.Name = "GDPRRegistratiesToolStripMenuItem"
        Me.GDPRRegistratiesToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.GDPRRegistratiesToolStripMenuItem.Text = "GDPR - registraties"
        '
        'ValvaDexDashboardToolStripMenuItem
        '
        Me.ValvaDexDashboardToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.logo32
        Me.ValvaDexDashboardToolStripMenuItem.Name = "ValvaDexDashboardToolStripMenuItem"
        Me.ValvaDexDashboardToolStripMenuItem.Size = New System.Drawing.Size(317, 38)
        Me.ValvaDexDashboardToolStripMenuItem.Text = "ValvaDex Dashboard"
        '
        'ExtraToolStripMenuItem
        '
        Me.ExtraToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnergieToolStripMenuItem1, Me.AutomatischeHandelingenToolStripMenuItem, Me.DocumentOpstellenTussen2PartijenToolStripMenuItem, Me.ReserveringenToolStripMenuItem, Me.RapportenToolStripMenuItem, Me.SleutelsKaartenToolStripMenuItem, Me.MeldingenToolStripMenuItem, Me.KlantenlistingToolStripMenuItem, Me.LijstVerzekeringenaktieveReserveringenToolStripMenuItem, Me.DocumentenToolStripMenuItem, Me.FacturenToolStripMenuItem, Me.RekeningenToolStripMenuItem, Me.BetalingenToolStripMenuItem, Me.EmailToolStripMenuItem, Me.WaarborgenToolStripMenuItem, Me.TijdsregistratiesToolStripMenuItem, Me.ToolStripMenuItem14, Me.MaakXMLExportficheLuxemburgToolStripMenuItem, Me.EvalutieVanHetWeerToolStripMenuItem})
        Me.ExtraToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!)
        Me.ExtraToolStripMenuItem.Name = "ExtraToolStripMenuItem"
        Me.ExtraToolStripMenuItem.Size = New System.Drawing.Size(67, 32)
        Me.ExtraToolStripMenuItem.Text = "Extra"
        '
        'EnergieToolStripMenuItem1
        '
        Me.EnergieToolStripMenuItem1.Image = Global.Velsarix.My.Resources.Resources.energy_32
        Me.EnergieToolStripMenuItem1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnergieToolStripMenuItem1.Name = "EnergieToolStripMenuItem1"
        Me.EnergieToolStripMenuItem1.Size = New System.Drawing.Size(465, 38)
        Me.EnergieToolStripMenuItem1.Text = "Energie"
        '
        'AutomatischeHandelingenToolStripMenuItem
        '
        Me.AutomatischeHandelingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.LogementsFichesPrintenToolStripMenuItem, Me.ToolStripMenuItem5, Me.BerekeningFactuurJaarcontractenToolStripMenuItem, Me.BerekeningFactuurSeizoensContractenToolStripMenuItem, Me.BerekeningFactuurverlopenEinddatumToolStripMenuItem, Me.BerekeningFactuurstatusAfgewerktToolStripMenuItem, Me.BerekeningFactuurToolStripMenuItem, Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem, Me.ToolStripSeparator14, Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1})
        Me.AutomatischeHandelingenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.car_32
        Me.AutomatischeHandelingenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AutomatischeHandelingenToolStripMenuItem.Name = "AutomatischeHandelingenToolStripMenuItem"
        Me.AutomatischeHandelingenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.AutomatischeHandelingenToolStripMenuItem.Text = "Automatische handelingen"
        '
        'LogementsFichesPrintenToolStripMenuItem
        '
        Me.LogementsFichesPrintenToolStripMenuItem.Name = "LogementsFichesPrintenToolStripMenuItem"
        Me.LogementsFichesPrintenToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.LogementsFichesPrintenToolStripMenuItem.Text = "Logements fiches printen"
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(914, 6)
        '
        'BerekeningFactuurJaarcontractenToolStripMenuItem
        '
        Me.BerekeningFactuurJaarcontractenToolStripMenuItem.Name = "BerekeningFactuurJaarcontractenToolStripMenuItem"
        Me.BerekeningFactuurJaarcontractenToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurJaarcontractenToolStripMenuItem.Text = "Berekening ==> factuur (Jaarcontracten)"
        '
        'BerekeningFactuurSeizoensContractenToolStripMenuItem
        '
        Me.BerekeningFactuurSeizoensContractenToolStripMenuItem.Name = "BerekeningFactuurSeizoensContractenToolStripMenuItem"
        Me.BerekeningFactuurSeizoensContractenToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurSeizoensContractenToolStripMenuItem.Text = "Berekening ==> factuur (Seizoens contracten)"
        '
        'BerekeningFactuurverlopenEinddatumToolStripMenuItem
        '
        Me.BerekeningFactuurverlopenEinddatumToolStripMenuItem.Name = "BerekeningFactuurverlopenEinddatumToolStripMenuItem"
        Me.BerekeningFactuurverlopenEinddatumToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurverlopenEinddatumToolStripMenuItem.Text = "Berekening ==> factuur (verlopen einddatum)"
        '
        'BerekeningFactuurstatusAfgewerktToolStripMenuItem
        '
        Me.BerekeningFactuurstatusAfgewerktToolStripMenuItem.Name = "BerekeningFactuurstatusAfgewerktToolStripMenuItem"
        Me.BerekeningFactuurstatusAfgewerktToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurstatusAfgewerktToolStripMenuItem.Text = "Berekening ==> factuur (status afgewerkt)"
        '
        'BerekeningFactuurToolStripMenuItem
        '
        Me.BerekeningFactuurToolStripMenuItem.Name = "BerekeningFactuurToolStripMenuItem"
        Me.BerekeningFactuurToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurToolStripMenuItem.Text = "Berekening ==> factuur (status afgewerkt + forceer factuurdatum naar einddatum res" & _
    "ervering) "
        Me.BerekeningFactuurToolStripMenuItem.Visible = False
        '
        'BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem
        '
        Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Name = "BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem"
        Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Size = New System.Drawing.Size(917, 32)
        Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Text = "Berekening ==> factuur (status afgewerkt + forceer factuurdatum (TO)"
        Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(914, 6)
        '
        'VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1
        '
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1.Name = "VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1"
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1.Size = New System.Drawing.Size(917, 32)
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1.Text = "Verlopen reserveringen naar status afgewerkt"
        '
        'DocumentOpstellenTussen2PartijenToolStripMenuItem
        '
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.contract_32
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem.Name = "DocumentOpstellenTussen2PartijenToolStripMenuItem"
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem.Text = "Document opstellen tussen 2 partijen"
        '
        'ReserveringenToolStripMenuItem
        '
        Me.ReserveringenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ListReserveringenToolStripMenuItem, Me.AankomersToolStripMenuItem, Me.VertrekkersToolStripMenuItem, Me.AankomersVertrekkersToolStripMenuItem, Me.INUITToolStripMenuItem, Me.ToolStripMenuItem6, Me.ObjectOverzichtToolStripMenuItem, Me.AlotmentToolStripMenuItem, Me.VerhuurProductenToolStripMenuItem, Me.ToolStripMenuItem7, Me.GewijizigdeReserveringenToolStripMenuItem, Me.VrijePeriodesToolStripMenuItem, Me.ToolStripSeparator5, Me.AanwezigePesonenToolStripMenuItem, Me.TellenVanPersonenToolStripMenuItem, Me.ToolStripSeparator12, Me.BedrijvenAanrekeningenToolStripMenuItem, Me.ToolStripSeparator13, Me.TouroperatorsToolStripMenuItem, Me.ToolStripSeparator1, Me.ContractenVernieuwenToolStripMenuItem, Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem, Me.ToolStripMenuItem9, Me.PoetslijstToolStripMenuItem, Me.OntbijtenToolStripMenuItem, Me.ToolStripMenuItem12, Me.WebRequestToolStripMenuItem})
        Me.ReserveringenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.reservation_32
        Me.ReserveringenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ReserveringenToolStripMenuItem.Name = "ReserveringenToolStripMenuItem"
        Me.ReserveringenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.ReserveringenToolStripMenuItem.Text = "Reserveringen"
        '
        'ListReserveringenToolStripMenuItem
        '
        Me.ListReserveringenToolStripMenuItem.Name = "ListReserveringenToolStripMenuItem"
        Me.ListReserveringenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.ListReserveringenToolStripMenuItem.Text = "List reserveringen"
        '
        'AankomersToolStripMenuItem
        '
        Me.AankomersToolStripMenuItem.Name = "AankomersToolStripMenuItem"
        Me.AankomersToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.AankomersToolStripMenuItem.Text = "Aankomers"
        '
        'VertrekkersToolStripMenuItem
        '
        Me.VertrekkersToolStripMenuItem.Name = "VertrekkersToolStripMenuItem"
        Me.VertrekkersToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.VertrekkersToolStripMenuItem.Text = "Vertrekkers"
        '
        'AankomersVertrekkersToolStripMenuItem
        '
        Me.AankomersVertrekkersToolStripMenuItem.Name = "AankomersVertrekkersToolStripMenuItem"
        Me.AankomersVertrekkersToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.AankomersVertrekkersToolStripMenuItem.Text = "Aankomers/Vertrekkers"
        '
        'INUITToolStripMenuItem
        '
        Me.INUITToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.inout_32
        Me.INUITToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.INUITToolStripMenuItem.Name = "INUITToolStripMenuItem"
        Me.INUITToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.INUITToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.INUITToolStripMenuItem.Text = "IN/UIT"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(514, 6)
        '
        'ObjectOverzichtToolStripMenuItem
        '
        Me.ObjectOverzichtToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.object_32
        Me.ObjectOverzichtToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ObjectOverzichtToolStripMenuItem.Name = "ObjectOverzichtToolStripMenuItem"
        Me.ObjectOverzichtToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.ObjectOverzichtToolStripMenuItem.Text = "Object overzicht"
        '
        'AlotmentToolStripMenuItem
        '
        Me.AlotmentToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.Alotment
        Me.AlotmentToolStripMenuItem.Name = "AlotmentToolStripMenuItem"
        Me.AlotmentToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.AlotmentToolStripMenuItem.Text = "Alotment"
        '
        'VerhuurProductenToolStripMenuItem
        '
        Me.VerhuurProductenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverzichtToolStripMenuItem3, Me.UITINToolStripMenuItem})
        Me.VerhuurProductenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.rent_32
        Me.VerhuurProductenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerhuurProductenToolStripMenuItem.Name = "VerhuurProductenToolStripMenuItem"
        Me.VerhuurProductenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.VerhuurProductenToolStripMenuItem.Text = "Verhuur producten"
        '
        'OverzichtToolStripMenuItem3
        '
        Me.OverzichtToolStripMenuItem3.Name = "OverzichtToolStripMenuItem3"
        Me.OverzichtToolStripMenuItem3.Size = New System.Drawing.Size(173, 32)
        Me.OverzichtToolStripMenuItem3.Text = "Overzicht"
        '
        'UITINToolStripMenuItem
        '
        Me.UITINToolStripMenuItem.Name = "UITINToolStripMenuItem"
        Me.UITINToolStripMenuItem.Size = New System.Drawing.Size(173, 32)
        Me.UITINToolStripMenuItem.Text = "UIT/IN"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(514, 6)
        '
        'GewijizigdeReserveringenToolStripMenuItem
        '
        Me.GewijizigdeReserveringenToolStripMenuItem.Name = "GewijizigdeReserveringenToolStripMenuItem"
        Me.GewijizigdeReserveringenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.GewijizigdeReserveringenToolStripMenuItem.Text = "Gewijzigde reserveringen"
        '
        'VrijePeriodesToolStripMenuItem
        '
        Me.VrijePeriodesToolStripMenuItem.Name = "VrijePeriodesToolStripMenuItem"
        Me.VrijePeriodesToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.VrijePeriodesToolStripMenuItem.Text = "Vrije periodes"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(514, 6)
        '
        'AanwezigePesonenToolStripMenuItem
        '
        Me.AanwezigePesonenToolStripMenuItem.Name = "AanwezigePesonenToolStripMenuItem"
        Me.AanwezigePesonenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.AanwezigePesonenToolStripMenuItem.Text = "Aanwezige personen"
        '
        'TellenVanPersonenToolStripMenuItem
        '
        Me.TellenVanPersonenToolStripMenuItem.Name = "TellenVanPersonenToolStripMenuItem"
        Me.TellenVanPersonenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.TellenVanPersonenToolStripMenuItem.Text = "Tellen van personen"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(514, 6)
        '
        'BedrijvenAanrekeningenToolStripMenuItem
        '
        Me.BedrijvenAanrekeningenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SpecifiekBedrijfToolStripMenuItem, Me.AlleBedrijvenToolStripMenuItem})
        Me.BedrijvenAanrekeningenToolStripMenuItem.Name = "BedrijvenAanrekeningenToolStripMenuItem"
        Me.BedrijvenAanrekeningenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.BedrijvenAanrekeningenToolStripMenuItem.Text = "Bedrijven aanrekeningen"
        Me.BedrijvenAanrekeningenToolStripMenuItem.ToolTipText = "Reserveringen met contacten van een bedrijf " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "aanrekeningen als de ein" & _
        "ddatum van de reservering " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "verlopen is"
        '
        'SpecifiekBedrijfToolStripMenuItem
        '
        Me.SpecifiekBedrijfToolStripMenuItem.Name = "SpecifiekBedrijfToolStripMenuItem"
        Me.SpecifiekBedrijfToolStripMenuItem.Size = New System.Drawing.Size(230, 32)
        Me.SpecifiekBedrijfToolStripMenuItem.Text = "Specifiek bedrijf"
        '
        'AlleBedrijvenToolStripMenuItem
        '
        Me.AlleBedrijvenToolStripMenuItem.Name = "AlleBedrijvenToolStripMenuItem"
        Me.AlleBedrijvenToolStripMenuItem.Size = New System.Drawing.Size(230, 32)
        Me.AlleBedrijvenToolStripMenuItem.Text = "Alle bedrijven"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(514, 6)
        '
        'TouroperatorsToolStripMenuItem
        '
        Me.TouroperatorsToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.touroperator_32
        Me.TouroperatorsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TouroperatorsToolStripMenuItem.Name = "TouroperatorsToolStripMenuItem"
        Me.TouroperatorsToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.TouroperatorsToolStripMenuItem.Text = "Touroperators"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(514, 6)
        '
        'ContractenVernieuwenToolStripMenuItem
        '
        Me.ContractenVernieuwenToolStripMenuItem.Name = "ContractenVernieuwenToolStripMenuItem"
        Me.ContractenVernieuwenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.ContractenVernieuwenToolStripMenuItem.Text = "Contracten vernieuwen"
        '
        'VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem
        '
        Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem.Name = "VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem"
        Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem.Text = "Voorschotten vorig jaar op berekening plaatsen"
        Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem.ToolTipText = "Aangerekende voorschotten op factuur van het voorgaande jaar op de berekening van" & _
    " dit jaar in mindering brengen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enkel voor jaarcontracten."
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(514, 6)
        '
        'PoetslijstToolStripMenuItem
        '
        Me.PoetslijstToolStripMenuItem.Name = "PoetslijstToolStripMenuItem"
        Me.PoetslijstToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.PoetslijstToolStripMenuItem.Text = "Poetslijst"
        '
        'OntbijtenToolStripMenuItem
        '
        Me.OntbijtenToolStripMenuItem.Name = "OntbijtenToolStripMenuItem"
        Me.OntbijtenToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.OntbijtenToolStripMenuItem.Text = "Ontbijten"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(514, 6)
        '
        'WebRequestToolStripMenuItem
        '
        Me.WebRequestToolStripMenuItem.Name = "WebRequestToolStripMenuItem"
        Me.WebRequestToolStripMenuItem.Size = New System.Drawing.Size(517, 38)
        Me.WebRequestToolStripMenuItem.Text = "Web request"
        '
        'RapportenToolStripMenuItem
        '
        Me.RapportenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenstaandeRapportenToolStripMenuItem1, Me.ToolStripSeparator9, Me.OverzichtRapportenToolStripMenuItem})
        Me.RapportenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.reports_32
        Me.RapportenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RapportenToolStripMenuItem.Name = "RapportenToolStripMenuItem"
        Me.RapportenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.RapportenToolStripMenuItem.Text = "Rapporten"
        '
        'OpenstaandeRapportenToolStripMenuItem1
        '
        Me.OpenstaandeRapportenToolStripMenuItem1.Image = Global.Velsarix.My.Resources.Resources.worksheet
        Me.OpenstaandeRapportenToolStripMenuItem1.Name = "OpenstaandeRapportenToolStripMenuItem1"
        Me.OpenstaandeRapportenToolStripMenuItem1.Size = New System.Drawing.Size(299, 32)
        Me.OpenstaandeRapportenToolStripMenuItem1.Text = "Openstaande rapporten"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(296, 6)
        '
        'OverzichtRapportenToolStripMenuItem
        '
        Me.OverzichtRapportenToolStripMenuItem.Name = "OverzichtRapportenToolStripMenuItem"
        Me.OverzichtRapportenToolStripMenuItem.Size = New System.Drawing.Size(299, 32)
        Me.OverzichtRapportenToolStripMenuItem.Text = "Overzicht rapporten"
        '
        'SleutelsKaartenToolStripMenuItem
        '
        Me.SleutelsKaartenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SleutelskaartenToolStripMenuItem1, Me.TransactionsToolStripMenuItem})
        Me.SleutelsKaartenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.key_32
        Me.SleutelsKaartenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SleutelsKaartenToolStripMenuItem.Name = "SleutelsKaartenToolStripMenuItem"
        Me.SleutelsKaartenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.SleutelsKaartenToolStripMenuItem.Text = "Sleutels/Kaarten"
        '
        'SleutelskaartenToolStripMenuItem1
        '
        Me.SleutelskaartenToolStripMenuItem1.Name = "SleutelskaartenToolStripMenuItem1"
        Me.SleutelskaartenToolStripMenuItem1.Size = New System.Drawing.Size(230, 32)
        Me.SleutelskaartenToolStripMenuItem1.Text = "Sleutels/kaarten"
        '
        'TransactionsToolStripMenuItem
        '
        Me.TransactionsToolStripMenuItem.Name = "TransactionsToolStripMenuItem"
        Me.TransactionsToolStripMenuItem.Size = New System.Drawing.Size(230, 32)
        Me.TransactionsToolStripMenuItem.Text = "Transactions"
        '
        'MeldingenToolStripMenuItem
        '
        Me.MeldingenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.melding_32
        Me.MeldingenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.MeldingenToolStripMenuItem.Name = "MeldingenToolStripMenuItem"
        Me.MeldingenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.MeldingenToolStripMenuItem.Text = "Meldingen"
        '
        'KlantenlistingToolStripMenuItem
        '
        Me.KlantenlistingToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.customer_32
        Me.KlantenlistingToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.KlantenlistingToolStripMenuItem.Name = "KlantenlistingToolStripMenuItem"
        Me.KlantenlistingToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.KlantenlistingToolStripMenuItem.Text = "Klantenlisting"
        '
        'LijstVerzekeringenaktieveReserveringenToolStripMenuItem
        '
        Me.LijstVerzekeringenaktieveReserveringenToolStripMenuItem.Name = "LijstVerzekeringenaktieveReserveringenToolStripMenuItem"
        Me.LijstVerzekeringenaktieveReserveringenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.LijstVerzekeringenaktieveReserveringenToolStripMenuItem.Text = "Lijst verzekeringen (aktieve reserveringen)"
        '
        'DocumentenToolStripMenuItem
        '
        Me.DocumentenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.documents_32
        Me.DocumentenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DocumentenToolStripMenuItem.Name = "DocumentenToolStripMenuItem"
        Me.DocumentenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.DocumentenToolStripMenuItem.Text = "Documenten"
        '
        'FacturenToolStripMenuItem
        '
        Me.FacturenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FactuurLijstenToolStripMenuItem, Me.FactuurOverzichtToolStripMenuItem, Me.DebetCreditToolStripMenuItem, Me.DebetCreditPerKlantToolStripMenuItem, Me.OverzichtPerRekeningToolStripMenuItem, Me.AnalytischOverzichtToolStripMenuItem, Me.OpenstaandeKlantenToolStripMenuItem, Me.OverzichtFacturenGedetailleerdToolStripMenuItem, Me.TotalenPerRekeningToolStripMenuItem, Me.TotalenPerGroepToolStripMenuItem})
        Me.FacturenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.invoice_32
        Me.FacturenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FacturenToolStripMenuItem.Name = "FacturenToolStripMenuItem"
        Me.FacturenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.FacturenToolStripMenuItem.Text = "Facturen"
        '
        'FactuurLijstenToolStripMenuItem
        '
        Me.FactuurLijstenToolStripMenuItem.Name = "FactuurLijstenToolStripMenuItem"
        Me.FactuurLijstenToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.FactuurLijstenToolStripMenuItem.Text = "Factuur lijsten"
        '
        'FactuurOverzichtToolStripMenuItem
        '
        Me.FactuurOverzichtToolStripMenuItem.Name = "FactuurOverzichtToolStripMenuItem"
        Me.FactuurOverzichtToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.FactuurOverzichtToolStripMenuItem.Text = "Overzicht facturen"
        '
        'DebetCreditToolStripMenuItem
        '
        Me.DebetCreditToolStripMenuItem.Name = "DebetCreditToolStripMenuItem"
        Me.DebetCreditToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.DebetCreditToolStripMenuItem.Text = "Debet/Credit"
        '
        'DebetCreditPerKlantToolStripMenuItem
        '
        Me.DebetCreditPerKlantToolStripMenuItem.Name = "DebetCreditPerKlantToolStripMenuItem"
        Me.DebetCreditPerKlantToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.DebetCreditPerKlantToolStripMenuItem.Text = "Debet/Credit per klant"
        '
        'OverzichtPerRekeningToolStripMenuItem
        '
        Me.OverzichtPerRekeningToolStripMenuItem.Name = "OverzichtPerRekeningToolStripMenuItem"
        Me.OverzichtPerRekeningToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.OverzichtPerRekeningToolStripMenuItem.Text = "Overzicht per rekening"
        '
        'AnalytischOverzichtToolStripMenuItem
        '
        Me.AnalytischOverzichtToolStripMenuItem.Name = "AnalytischOverzichtToolStripMenuItem"
        Me.AnalytischOverzichtToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.AnalytischOverzichtToolStripMenuItem.Text = "Analytisch overzicht"
        '
        'OpenstaandeKlantenToolStripMenuItem
        '
        Me.OpenstaandeKlantenToolStripMenuItem.Name = "OpenstaandeKlantenToolStripMenuItem"
        Me.OpenstaandeKlantenToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.OpenstaandeKlantenToolStripMenuItem.Text = "Openstaande klanten"
        '
        'OverzichtFacturenGedetailleerdToolStripMenuItem
        '
        Me.OverzichtFacturenGedetailleerdToolStripMenuItem.Name = "OverzichtFacturenGedetailleerdToolStripMenuItem"
        Me.OverzichtFacturenGedetailleerdToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.OverzichtFacturenGedetailleerdToolStripMenuItem.Text = "Overzicht facturen gedetailleerd"
        '
        'TotalenPerRekeningToolStripMenuItem
        '
        Me.TotalenPerRekeningToolStripMenuItem.Name = "TotalenPerRekeningToolStripMenuItem"
        Me.TotalenPerRekeningToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.TotalenPerRekeningToolStripMenuItem.Text = "Totalen per rekening"
        '
        'TotalenPerGroepToolStripMenuItem
        '
        Me.TotalenPerGroepToolStripMenuItem.Name = "TotalenPerGroepToolStripMenuItem"
        Me.TotalenPerGroepToolStripMenuItem.Size = New System.Drawing.Size(369, 32)
        Me.TotalenPerGroepToolStripMenuItem.Text = "Totalen per groep"
        '
        'RekeningenToolStripMenuItem
        '
        Me.RekeningenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OverzichtRekeningenToolStripMenuItem, Me.OverzichtPerRekeningToolStripMenuItem1, Me.OerzichtBetaalmethodesToolStripMenuItem, Me.AnalytischOverzichtToolStripMenuItem1, Me.TotalenPerRekeningToolStripMenuItem1, Me.TotalenPerGroepToolStripMenuItem1, Me.ToolStripMenuItem8, Me.RekeningExporterenNaarEenFactuurToolStripMenuItem})
        Me.RekeningenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.ticket_32
        Me.RekeningenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RekeningenToolStripMenuItem.Name = "RekeningenToolStripMenuItem"
        Me.RekeningenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.RekeningenToolStripMenuItem.Text = "Rekeningen"
        '
        'OverzichtRekeningenToolStripMenuItem
        '
        Me.OverzichtRekeningenToolStripMenuItem.Name = "OverzichtRekeningenToolStripMenuItem"
        Me.OverzichtRekeningenToolStripMenuItem.Size = New System.Drawing.Size(415, 32)
        Me.OverzichtRekeningenToolStripMenuItem.Text = "Overzicht rekeningen"
        '
        'OverzichtPerRekeningToolStripMenuItem1
        '
        Me.OverzichtPerRekeningToolStripMenuItem1.Name = "OverzichtPerRekeningToolStripMenuItem1"
        Me.OverzichtPerRekeningToolStripMenuItem1.Size = New System.Drawing.Size(415, 32)
        Me.OverzichtPerRekeningToolStripMenuItem1.Text = "Overzicht per rekening"
        '
        'OerzichtBetaalmethodesToolStripMenuItem
        '
        Me.OerzichtBetaalmethodesToolStripMenuItem.Name = "OerzichtBetaalmethodesToolStripMenuItem"
        Me.OerzichtBetaalmethodesToolStripMenuItem.Size = New System.Drawing.Size(415, 32)
        Me.OerzichtBetaalmethodesToolStripMenuItem.Text = "Overzicht betaalmethodes"
        '
        'AnalytischOverzichtToolStripMenuItem1
        '
        Me.AnalytischOverzichtToolStripMenuItem1.Name = "AnalytischOverzichtToolStripMenuItem1"
        Me.AnalytischOverzichtToolStripMenuItem1.Size = New System.Drawing.Size(415, 32)
        Me.AnalytischOverzichtToolStripMenuItem1.Text = "Analytisch overzicht"
        '
        'TotalenPerRekeningToolStripMenuItem1
        '
        Me.TotalenPerRekeningToolStripMenuItem1.Name = "TotalenPerRekeningToolStripMenuItem1"
        Me.TotalenPerRekeningToolStripMenuItem1.Size = New System.Drawing.Size(415, 32)
        Me.TotalenPerRekeningToolStripMenuItem1.Text = "Totalen per rekening"
        '
        'TotalenPerGroepToolStripMenuItem1
        '
        Me.TotalenPerGroepToolStripMenuItem1.Name = "TotalenPerGroepToolStripMenuItem1"
        Me.TotalenPerGroepToolStripMenuItem1.Size = New System.Drawing.Size(415, 32)
        Me.TotalenPerGroepToolStripMenuItem1.Text = "Totalen per groep"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(412, 6)
        '
        'RekeningExporterenNaarEenFactuurToolStripMenuItem
        '
        Me.RekeningExporterenNaarEenFactuurToolStripMenuItem.Name = "RekeningExporterenNaarEenFactuurToolStripMenuItem"
        Me.RekeningExporterenNaarEenFactuurToolStripMenuItem.Size = New System.Drawing.Size(415, 32)
        Me.RekeningExporterenNaarEenFactuurToolStripMenuItem.Text = "Rekening exporteren naar een factuur"
        '
        'BetalingenToolStripMenuItem
        '
        Me.BetalingenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1, Me.ToolStripSeparator10, Me.OverzichtBetalingenToolStripMenuItem, Me.ToolStripMenuItem11, Me.KascontroleToolStripMenuItem, Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem, Me.ToolStripMenuItem27, Me.ImporterenToolStripMenuItem})
        Me.BetalingenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.BetalingenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.euro_32
        Me.BetalingenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BetalingenToolStripMenuItem.Name = "BetalingenToolStripMenuItem"
        Me.BetalingenToolStripMenuItem.Size = New System.Drawing.Size(465, 38)
        Me.BetalingenToolStripMenuItem.Text = "Betalingen"
        '
        'BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1
        '
        Me.BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1.Name = "BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1"
        Me.BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1.Size = New System.Drawing.Size(459, 32)
        Me.BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1.Text = "Betalingen ingeven (Openstaande facturen"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(456, 6)
        '
        'OverzichtBetalingenToolStripMenuItem
        '
        Me.OverzichtBetalingenToolStripMenuItem.Name = "OverzichtBetalingenToolStripMenuItem"
        Me.OverzichtBetalingenToolStripMenuItem.Size = New System.Drawing.Size(459, 32)
        Me.OverzichtBetalingenToolStripMenuItem.Text = "Overzicht betalingen"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(456, 6)
        '
        'KascontroleToolStripMenuItem
        '
        Me.KascontroleToolStripMenuItem.Name = "KascontroleToolStripMenuItem"
        Me.KascontroleToolStripMenuItem.Size = New System.Drawing.Size(459, 32)
        Me.KascontroleToolStripMenuItem.Text = "kascontrole"
        '
        'UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem
        '
        Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem.Name = "UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem"
        Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem.Size = New System.Drawing.Size(459, 32)
        Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem.Text = "Uitsplitsing betalingen"
        Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem.ToolTipText = "Uitsplitsen van de betalingen op de facuren." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Facturen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Rekening naar factuur" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Horeca" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Winkel"
        '
        'ToolStripMenuItem27
        '
        Me.ToolStripMenuItem27.Name = "ToolStripMenuItem27"
        Me.ToolStripMenuItem27.Size = New System.Drawing.Size(456, 6)
        '
        'ImporterenToolStripMenuItem
        '
        Me.ImporterenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FortisToolStripMenuItem, Me.INGcodasToolStripMenuItem})
        Me.ImporterenToolStripMenuItem.Name = "ImporterenToolStripMenuItem"
        Me.ImporterenToolStripMenuItem.Size = New System.Drawing.Size(459, 32)
        Me.ImporterenToolStripMenuItem.Text = "Importeren bankuitreksels"
        '
        'FortisToolStripMenuItem
        '
        Me.FortisToolStripMenuItem.Name = "FortisToolStripMenuItem"
        Me.FortisToolStripMenuItem.Size = New System.Drawing.Size(188, 32)
        Me.FortisToolStripMenuItem.Text = "Fortis"
    End Sub

End Class
