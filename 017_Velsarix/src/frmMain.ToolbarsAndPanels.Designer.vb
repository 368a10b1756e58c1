Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        '
        'NummerplaatHerkenningToolStripMenuItem
        '
        Me.NummerplaatHerkenningToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.NummerplaatHerkenningToolStripMenuItem.Text = "Nummerplaat herkenning"
        '
        'TijdsregistratieVanPersonenToolStripMenuItem
        '
        Me.TijdsregistratieVanPersonenToolStripMenuItem.Name = "TijdsregistratieVanPersonenToolStripMenuItem"
        Me.TijdsregistratieVanPersonenToolStripMenuItem.Size = New System.Drawing.Size(358, 38)
        Me.TijdsregistratieVanPersonenToolStripMenuItem.Text = "Tijdsregistratie van personen"
        Me.TijdsregistratieVanPersonenToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator19
        '
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripSeparator19.Size = New System.Drawing.Size(355, 6)
        '
        'TestToolStripMenuItem1
        '
        Me.TestToolStripMenuItem1.Name = "TestToolStripMenuItem1"
        Me.TestToolStripMenuItem1.Size = New System.Drawing.Size(358, 38)
        Me.TestToolStripMenuItem1.Text = "test"
        Me.TestToolStripMenuItem1.Visible = False
        '
        'ToegangscontroleToolStripMenuItem
        '
        Me.ToegangscontroleToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InvoegenAlleKlantenToolStripMenuItem, Me.ResetAlleKaartenToolStripMenuItem, Me.ExportAlleReserveringenNaarToegangToolStripMenuItem, Me.ToolStripMenuItem16, Me.AnnuleerHuidigeSlagboomstatusToolStripMenuItem, Me.SlagboomAltijdOpenToolStripMenuItem, Me.SlagboomAltijdDichtToolStripMenuItem, Me.SlagbomenOpenensluitenToolStripMenuItem, Me.SlagboomAltijdOpendichtToolStripMenuItem, Me.ToolStripMenuItem17, Me.AlleKaartenNeutraalToolStripMenuItem, Me.AlleKaartenAktiefToolStripMenuItem, Me.AlleKaartenNietAktiefToolStripMenuItem, Me.ToolStripMenuItem18, Me.EventsToolStripMenuItem, Me.ToolStripMenuItem19, Me.ParametersToolStripMenuItem, Me.NieuwKaartenToevoegenToolStripMenuItem, Me.KaartenLoskoppelenToolStripMenuItem})
        Me.ToegangscontroleToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ToegangscontroleToolStripMenuItem.Name = "ToegangscontroleToolStripMenuItem"
        Me.ToegangscontroleToolStripMenuItem.Size = New System.Drawing.Size(180, 32)
        Me.ToegangscontroleToolStripMenuItem.Text = "Toegangscontrole"
        Me.ToegangscontroleToolStripMenuItem.Visible = False
        '
        'InvoegenAlleKlantenToolStripMenuItem
        '
        Me.InvoegenAlleKlantenToolStripMenuItem.Name = "InvoegenAlleKlantenToolStripMenuItem"
        Me.InvoegenAlleKlantenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.InvoegenAlleKlantenToolStripMenuItem.Text = "Invoegen alle klanten"
        '
        'ResetAlleKaartenToolStripMenuItem
        '
        Me.ResetAlleKaartenToolStripMenuItem.Name = "ResetAlleKaartenToolStripMenuItem"
        Me.ResetAlleKaartenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.ResetAlleKaartenToolStripMenuItem.Text = "Reset alle kaarten"
        '
        'ExportAlleReserveringenNaarToegangToolStripMenuItem
        '
        Me.ExportAlleReserveringenNaarToegangToolStripMenuItem.Name = "ExportAlleReserveringenNaarToegangToolStripMenuItem"
        Me.ExportAlleReserveringenNaarToegangToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.ExportAlleReserveringenNaarToegangToolStripMenuItem.Text = "Export alle reserveringen naar toegang"
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(424, 6)
        '
        'AnnuleerHuidigeSlagboomstatusToolStripMenuItem
        '
        Me.AnnuleerHuidigeSlagboomstatusToolStripMenuItem.Name = "AnnuleerHuidigeSlagboomstatusToolStripMenuItem"
        Me.AnnuleerHuidigeSlagboomstatusToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.AnnuleerHuidigeSlagboomstatusToolStripMenuItem.Text = "Annuleer huidige slagboomstatus"
        '
        'SlagboomAltijdOpenToolStripMenuItem
        '
        Me.SlagboomAltijdOpenToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllesToolStripMenuItem, Me.ToolStripMenuItem20, Me.Zone1ToolStripMenuItem, Me.Zone1INToolStripMenuItem, Me.Zone1UITToolStripMenuItem, Me.ToolStripMenuItem21, Me.Zone2ToolStripMenuItem, Me.Zone2INToolStripMenuItem, Me.Zone2UITToolStripMenuItem})
        Me.SlagboomAltijdOpenToolStripMenuItem.Name = "SlagboomAltijdOpenToolStripMenuItem"
        Me.SlagboomAltijdOpenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.SlagboomAltijdOpenToolStripMenuItem.Text = "Slagboom altijd open"
        '
        'AllesToolStripMenuItem
        '
        Me.AllesToolStripMenuItem.Name = "AllesToolStripMenuItem"
        Me.AllesToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.AllesToolStripMenuItem.Text = "Alles"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(181, 6)
        '
        'Zone1ToolStripMenuItem
        '
        Me.Zone1ToolStripMenuItem.Name = "Zone1ToolStripMenuItem"
        Me.Zone1ToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone1ToolStripMenuItem.Text = "Zone 1"
        '
        'Zone1INToolStripMenuItem
        '
        Me.Zone1INToolStripMenuItem.Name = "Zone1INToolStripMenuItem"
        Me.Zone1INToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone1INToolStripMenuItem.Text = "Zone 1 IN"
        '
        'Zone1UITToolStripMenuItem
        '
        Me.Zone1UITToolStripMenuItem.Name = "Zone1UITToolStripMenuItem"
        Me.Zone1UITToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone1UITToolStripMenuItem.Text = "Zone 1 UIT"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(181, 6)
        '
        'Zone2ToolStripMenuItem
        '
        Me.Zone2ToolStripMenuItem.Name = "Zone2ToolStripMenuItem"
        Me.Zone2ToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone2ToolStripMenuItem.Text = "Zone 2"
        '
        'Zone2INToolStripMenuItem
        '
        Me.Zone2INToolStripMenuItem.Name = "Zone2INToolStripMenuItem"
        Me.Zone2INToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone2INToolStripMenuItem.Text = "Zone 2 IN"
        '
        'Zone2UITToolStripMenuItem
        '
        Me.Zone2UITToolStripMenuItem.Name = "Zone2UITToolStripMenuItem"
        Me.Zone2UITToolStripMenuItem.Size = New System.Drawing.Size(184, 32)
        Me.Zone2UITToolStripMenuItem.Text = "Zone 2 UIT"
        '
        'SlagboomAltijdDichtToolStripMenuItem
        '
        Me.SlagboomAltijdDichtToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AllesToolStripMenuItem1, Me.ToolStripMenuItem22, Me.Zone1ToolStripMenuItem1, Me.Zone1INToolStripMenuItem1, Me.Zone1UITToolStripMenuItem1, Me.ToolStripMenuItem23, Me.Zone2ToolStripMenuItem1, Me.Zone2INToolStripMenuItem1, Me.Zone2UITToolStripMenuItem1})
        Me.SlagboomAltijdDichtToolStripMenuItem.Name = "SlagboomAltijdDichtToolStripMenuItem"
        Me.SlagboomAltijdDichtToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.SlagboomAltijdDichtToolStripMenuItem.Text = "Slagboom altijd dicht"
        '
        'AllesToolStripMenuItem1
        '
        Me.AllesToolStripMenuItem1.Name = "AllesToolStripMenuItem1"
        Me.AllesToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.AllesToolStripMenuItem1.Text = "Alles"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(181, 6)
        '
        'Zone1ToolStripMenuItem1
        '
        Me.Zone1ToolStripMenuItem1.Name = "Zone1ToolStripMenuItem1"
        Me.Zone1ToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone1ToolStripMenuItem1.Text = "Zone 1"
        '
        'Zone1INToolStripMenuItem1
        '
        Me.Zone1INToolStripMenuItem1.Name = "Zone1INToolStripMenuItem1"
        Me.Zone1INToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone1INToolStripMenuItem1.Text = "Zone 1 IN"
        '
        'Zone1UITToolStripMenuItem1
        '
        Me.Zone1UITToolStripMenuItem1.Name = "Zone1UITToolStripMenuItem1"
        Me.Zone1UITToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone1UITToolStripMenuItem1.Text = "Zone 1 UIT"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(181, 6)
        '
        'Zone2ToolStripMenuItem1
        '
        Me.Zone2ToolStripMenuItem1.Name = "Zone2ToolStripMenuItem1"
        Me.Zone2ToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone2ToolStripMenuItem1.Text = "Zone 2"
        '
        'Zone2INToolStripMenuItem1
        '
        Me.Zone2INToolStripMenuItem1.Name = "Zone2INToolStripMenuItem1"
        Me.Zone2INToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone2INToolStripMenuItem1.Text = "Zone 2 IN"
        '
        'Zone2UITToolStripMenuItem1
        '
        Me.Zone2UITToolStripMenuItem1.Name = "Zone2UITToolStripMenuItem1"
        Me.Zone2UITToolStripMenuItem1.Size = New System.Drawing.Size(184, 32)
        Me.Zone2UITToolStripMenuItem1.Text = "Zone 2 UIT"
        '
        'SlagbomenOpenensluitenToolStripMenuItem
        '
        Me.SlagbomenOpenensluitenToolStripMenuItem.Name = "SlagbomenOpenensluitenToolStripMenuItem"
        Me.SlagbomenOpenensluitenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.SlagbomenOpenensluitenToolStripMenuItem.Text = "Slagbomen openen/sluiten"
        '
        'SlagboomAltijdOpendichtToolStripMenuItem
        '
        Me.SlagboomAltijdOpendichtToolStripMenuItem.Name = "SlagboomAltijdOpendichtToolStripMenuItem"
        Me.SlagboomAltijdOpendichtToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.SlagboomAltijdOpendichtToolStripMenuItem.Text = "Slagboom altijd open/dicht"
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(424, 6)
        '
        'AlleKaartenNeutraalToolStripMenuItem
        '
        Me.AlleKaartenNeutraalToolStripMenuItem.Name = "AlleKaartenNeutraalToolStripMenuItem"
        Me.AlleKaartenNeutraalToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.AlleKaartenNeutraalToolStripMenuItem.Text = "Alle kaarten neutraal"
        '
        'AlleKaartenAktiefToolStripMenuItem
        '
        Me.AlleKaartenAktiefToolStripMenuItem.Name = "AlleKaartenAktiefToolStripMenuItem"
        Me.AlleKaartenAktiefToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.AlleKaartenAktiefToolStripMenuItem.Text = "Alle kaarten aktief"
        '
        'AlleKaartenNietAktiefToolStripMenuItem
        '
        Me.AlleKaartenNietAktiefToolStripMenuItem.Name = "AlleKaartenNietAktiefToolStripMenuItem"
        Me.AlleKaartenNietAktiefToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.AlleKaartenNietAktiefToolStripMenuItem.Text = "Alle  kaarten niet aktief"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(424, 6)
        '
        'EventsToolStripMenuItem
        '
        Me.EventsToolStripMenuItem.Name = "EventsToolStripMenuItem"
        Me.EventsToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.EventsToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.EventsToolStripMenuItem.Text = "Events"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(424, 6)
        '
        'ParametersToolStripMenuItem
        '
        Me.ParametersToolStripMenuItem.Name = "ParametersToolStripMenuItem"
        Me.ParametersToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.ParametersToolStripMenuItem.Text = "Parameters"
        '
        'NieuwKaartenToevoegenToolStripMenuItem
        '
        Me.NieuwKaartenToevoegenToolStripMenuItem.Name = "NieuwKaartenToevoegenToolStripMenuItem"
        Me.NieuwKaartenToevoegenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.NieuwKaartenToevoegenToolStripMenuItem.Text = "Nieuw kaarten toevoegen"
        '
        'KaartenLoskoppelenToolStripMenuItem
        '
        Me.KaartenLoskoppelenToolStripMenuItem.Name = "KaartenLoskoppelenToolStripMenuItem"
        Me.KaartenLoskoppelenToolStripMenuItem.Size = New System.Drawing.Size(427, 32)
        Me.KaartenLoskoppelenToolStripMenuItem.Text = "Kaarten loskoppelen"
        '
        'WinkelToolStripMenuItem
        '
        Me.WinkelToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ProductenImporterenToolStripMenuItem1, Me.FactuurMakenToolStripMenuItem1, Me.OverzichtProductenToolStripMenuItem1})
        Me.WinkelToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.WinkelToolStripMenuItem.Name = "WinkelToolStripMenuItem"
        Me.WinkelToolStripMenuItem.Size = New System.Drawing.Size(84, 32)
        Me.WinkelToolStripMenuItem.Text = "Winkel"
        '
        'ProductenImporterenToolStripMenuItem1
        '
        Me.ProductenImporterenToolStripMenuItem1.Name = "ProductenImporterenToolStripMenuItem1"
        Me.ProductenImporterenToolStripMenuItem1.Size = New System.Drawing.Size(283, 32)
        Me.ProductenImporterenToolStripMenuItem1.Text = "Producten importeren"
        '
        'FactuurMakenToolStripMenuItem1
        '
        Me.FactuurMakenToolStripMenuItem1.Name = "FactuurMakenToolStripMenuItem1"
        Me.FactuurMakenToolStripMenuItem1.Size = New System.Drawing.Size(283, 32)
        Me.FactuurMakenToolStripMenuItem1.Text = "Factuur maken"
        '
        'OverzichtProductenToolStripMenuItem1
        '
        Me.OverzichtProductenToolStripMenuItem1.Name = "OverzichtProductenToolStripMenuItem1"
        Me.OverzichtProductenToolStripMenuItem1.Size = New System.Drawing.Size(283, 32)
        Me.OverzichtProductenToolStripMenuItem1.Text = "Overzicht producten"
        '
        'HelpMenu
        '
        Me.HelpMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuLicentie, Me.mnuconnections, Me.mnuUpdate, Me.InternetBrowserToolStripMenuItem, Me.ToolStripSeparator8, Me.AboutToolStripMenuItem, Me.WijzigingenToolStripMenuItem, Me.BookdirectInternetModuleToolStripMenuItem, Me.DocumeToolStripMenuItem, Me.TestToolStripMenuItem, Me.ToolStripMenuItem10, Me.SupportAanvraagRegistrerenToolStripMenuItem, Me.RunToolStripMenuItem, Me.RemoteSupportEnkelWindowsToolStripMenuItem, Me.ToolStripMenuItem26, Me.InternetSpeedtestslqcloudserverToolStripMenuItem, Me.QuickAssistToolStripMenuItem, Me.TellingAktieveObjectenToolStripMenuItem, Me.SplashToolStripMenuItem})
        Me.HelpMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.HelpMenu.Name = "HelpMenu"
        Me.HelpMenu.Size = New System.Drawing.Size(65, 32)
        Me.HelpMenu.Text = "Help"
        '
        'mnuLicentie
        '
        Me.mnuLicentie.Image = Global.Velsarix.My.Resources.Resources.licence_32
        Me.mnuLicentie.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuLicentie.Name = "mnuLicentie"
        Me.mnuLicentie.Size = New System.Drawing.Size(410, 38)
        Me.mnuLicentie.Text = "Licentie"
        '
        'mnuconnections
        '
        Me.mnuconnections.Image = Global.Velsarix.My.Resources.Resources.connections_32
        Me.mnuconnections.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnuconnections.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuconnections.Name = "mnuconnections"
        Me.mnuconnections.ShortcutKeys = CType(((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Shift) Or System.Windows.Forms.Keys.F1), System.Windows.Forms.Keys)
        Me.mnuconnections.Size = New System.Drawing.Size(410, 38)
        Me.mnuconnections.Text = "Connecties"
        '
        'mnuUpdate
        '
        Me.mnuUpdate.Enabled = False
        Me.mnuUpdate.Image = CType(resources.GetObject("mnuUpdate.Image"), System.Drawing.Image)
        Me.mnuUpdate.ImageTransparentColor = System.Drawing.Color.Black
        Me.mnuUpdate.Name = "mnuUpdate"
        Me.mnuUpdate.Size = New System.Drawing.Size(410, 38)
        Me.mnuUpdate.Text = "Update"
        '
        'InternetBrowserToolStripMenuItem
        '
        Me.InternetBrowserToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.browser_32
        Me.InternetBrowserToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InternetBrowserToolStripMenuItem.Name = "InternetBrowserToolStripMenuItem"
        Me.InternetBrowserToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.InternetBrowserToolStripMenuItem.Text = "Internet Browser"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(407, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.AboutToolStripMenuItem.Text = "&About ..."
        '
        'WijzigingenToolStripMenuItem
        '
        Me.WijzigingenToolStripMenuItem.Name = "WijzigingenToolStripMenuItem"
        Me.WijzigingenToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.WijzigingenToolStripMenuItem.Text = "Wijzigingen"
        '
        'BookdirectInternetModuleToolStripMenuItem
        '
        Me.BookdirectInternetModuleToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.iconfinder_Chrome_2951737
        Me.BookdirectInternetModuleToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.BookdirectInternetModuleToolStripMenuItem.Name = "BookdirectInternetModuleToolStripMenuItem"
        Me.BookdirectInternetModuleToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.BookdirectInternetModuleToolStripMenuItem.Text = "Bookdirect internet module"
        '
        'DocumeToolStripMenuItem
        '
        Me.DocumeToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.manuel_32
        Me.DocumeToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DocumeToolStripMenuItem.Name = "DocumeToolStripMenuItem"
        Me.DocumeToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.DocumeToolStripMenuItem.Text = "Handleiding"
        '
        'TestToolStripMenuItem
        '
        Me.TestToolStripMenuItem.Name = "TestToolStripMenuItem"
        Me.TestToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.TestToolStripMenuItem.Text = "test"
        Me.TestToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(407, 6)
        '
        'SupportAanvraagRegistrerenToolStripMenuItem
        '
        Me.SupportAanvraagRegistrerenToolStripMenuItem.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.SupportAanvraagRegistrerenToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.SupportAanvraagRegistrerenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.support_32
        Me.SupportAanvraagRegistrerenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.SupportAanvraagRegistrerenToolStripMenuItem.Name = "SupportAanvraagRegistrerenToolStripMenuItem"
        Me.SupportAanvraagRegistrerenToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.SupportAanvraagRegistrerenToolStripMenuItem.Text = "Support aanvraag registreren"
        '
        'RunToolStripMenuItem
        '
        Me.RunToolStripMenuItem.Name = "RunToolStripMenuItem"
        Me.RunToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.RunToolStripMenuItem.Text = "run"
        Me.RunToolStripMenuItem.Visible = False
        '
        'RemoteSupportEnkelWindowsToolStripMenuItem
        '
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.ForeColor = System.Drawing.Color.Blue
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources._1487270149_system_software_update
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.Name = "RemoteSupportEnkelWindowsToolStripMenuItem"
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.Text = "Remote Support (Enkel Windows)"
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.ToolTipText = resources.GetString("RemoteSupportEnkelWindowsToolStripMenuItem.ToolTipText")
        Me.RemoteSupportEnkelWindowsToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItem26
        '
        Me.ToolStripMenuItem26.Name = "ToolStripMenuItem26"
        Me.ToolStripMenuItem26.Size = New System.Drawing.Size(407, 6)
        '
        'InternetSpeedtestslqcloudserverToolStripMenuItem
        '
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.speedtest
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.Name = "InternetSpeedtestslqcloudserverToolStripMenuItem"
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem.Text = "Internet speedtest (slq-cloudserver)"
        '
        'QuickAssistToolStripMenuItem
        '
        Me.QuickAssistToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.quickassist
        Me.QuickAssistToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.QuickAssistToolStripMenuItem.Name = "QuickAssistToolStripMenuItem"
        Me.QuickAssistToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.QuickAssistToolStripMenuItem.Text = "Quick Assist"
        Me.QuickAssistToolStripMenuItem.ToolTipText = resources.GetString("QuickAssistToolStripMenuItem.ToolTipText")
        Me.QuickAssistToolStripMenuItem.Visible = False
        '
        'TellingAktieveObjectenToolStripMenuItem
        '
        Me.TellingAktieveObjectenToolStripMenuItem.Image = Global.Velsarix.My.Resources.Resources.object_32
        Me.TellingAktieveObjectenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TellingAktieveObjectenToolStripMenuItem.Name = "TellingAktieveObjectenToolStripMenuItem"
        Me.TellingAktieveObjectenToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.TellingAktieveObjectenToolStripMenuItem.Text = "Telling actieve objecten"
        '
        'SplashToolStripMenuItem
        '
        Me.SplashToolStripMenuItem.Name = "SplashToolStripMenuItem"
        Me.SplashToolStripMenuItem.Size = New System.Drawing.Size(410, 38)
        Me.SplashToolStripMenuItem.Text = "Splash!"
        '
        'btUpload
        '
        Me.btUpload.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btUpload.Name = "btUpload"
        Me.btUpload.Size = New System.Drawing.Size(89, 32)
        Me.btUpload.Text = "Upload"
        Me.btUpload.Visible = False
        '
        'ToolTip
        '
        Me.ToolTip.AutoPopDelay = 5000
        Me.ToolTip.InitialDelay = 750
        Me.ToolTip.IsBalloon = True
        Me.ToolTip.ReshowDelay = 1000
        Me.ToolTip.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip.ToolTipTitle = "Info"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(193, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Te controleren reserveringen"
        Me.ToolTip.SetToolTip(Me.Label1, resources.GetString("Label1.ToolTip"))
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(151, 17)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "Reserveringen in optie"
        Me.ToolTip.SetToolTip(Me.Label2, "Reserveringen in optie" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "0 - 7 dagen = zwa" & _
        "rt" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "8 - 14 dagen = blauw" & Global.Microsoft.VisualBasic.ChrW(13) & _
        Global.Microsoft.VisualBasic.ChrW(10) & "15 - 21 dagen = groen" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & ">" & _
        " dan 21 dagen = rood")
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(158, 17)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Controle betaaltermijn 1"
        Me.ToolTip.SetToolTip(Me.Label3, resources.GetString("Label3.ToolTip"))
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(148, 17)
        Me.Label4.TabIndex = 0
        Me.Label4.Text = "Aankomers (vandaag)"
        Me.ToolTip.SetToolTip(Me.Label4, "Reserveringen waarvan de begindatum vandaag is.")
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Dock = System.Windows.Forms.DockStyle.Top
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(140, 17)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Vertrekkers vandaag"
        Me.ToolTip.SetToolTip(Me.Label5, "Reserveringen waarvan de vertrekdatum van is.")
        '
        'tmrConnection
        '
        Me.tmrConnection.Interval = 1000
        '
        'pnMessage
        '
        Me.pnMessage.Controls.Add(Me.TableLayoutPanel1)
        Me.pnMessage.Controls.Add(Me.btCloseMessage1)
        Me.pnMessage.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnMessage.Location = New System.Drawing.Point(1442, 83)
        Me.pnMessage.Margin = New System.Windows.Forms.Padding(4)
        Me.pnMessage.Name = "pnMessage"
        Me.pnMessage.Size = New System.Drawing.Size(267, 761)
        Me.pnMessage.TabIndex = 9
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel5, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel4, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel1, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(13, 50)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 20.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(240, 708)
        Me.TableLayoutPanel1.TabIndex = 12
        '
        'Panel5
        '
        Me.Panel5.Controls.Add(Me.lstDepartures)
        Me.Panel5.Controls.Add(Me.Label5)
        Me.Panel5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel5.Location = New System.Drawing.Point(5, 569)
        Me.Panel5.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel5.Name = "Panel5"
        Me.Panel5.Size = New System.Drawing.Size(230, 134)
        Me.Panel5.TabIndex = 4
        '
        'lstDepartures
        '
        Me.lstDepartures.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDepartures.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstDepartures.FormattingEnabled = True
        Me.lstDepartures.Location = New System.Drawing.Point(0, 17)
        Me.lstDepartures.Margin = New System.Windows.Forms.Padding(4)
        Me.lstDepartures.Name = "lstDepartures"
        Me.lstDepartures.Size = New System.Drawing.Size(230, 117)
        Me.lstDepartures.TabIndex = 1
        '
        'Panel4
        '
        Me.Panel4.Controls.Add(Me.btMessageBoard)
        Me.Panel4.Controls.Add(Me.Label4)
        Me.Panel4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel4.Location = New System.Drawing.Point(5, 428)
        Me.Panel4.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(230, 132)
        Me.Panel4.TabIndex = 3
        '
        'btMessageBoard
        '
        Me.btMessageBoard.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btMessageBoard.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.btMessageBoard.FormattingEnabled = True
        Me.btMessageBoard.Location = New System.Drawing.Point(0, 17)
        Me.btMessageBoard.Margin = New System.Windows.Forms.Padding(4)
        Me.btMessageBoard.Name = "btMessageBoard"
        Me.btMessageBoard.Size = New System.Drawing.Size(230, 115)
        Me.btMessageBoard.TabIndex = 1
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.lblinfo)
        Me.Panel3.Controls.Add(Me.Label3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(5, 287)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(230, 132)
        Me.Panel3.TabIndex = 2
        '
        'lblinfo
        '
        Me.lblinfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblinfo.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lblinfo.FormattingEnabled = True
        Me.lblinfo.Location = New System.Drawing.Point(0, 17)
        Me.lblinfo.Margin = New System.Windows.Forms.Padding(4)
        Me.lblinfo.Name = "lblinfo"
        Me.lblinfo.Size = New System.Drawing.Size(230, 115)
        Me.lblinfo.TabIndex = 1
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lstOptions)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(5, 146)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(230, 132)
        Me.Panel2.TabIndex = 1
        '
        'lstOptions
        '
        Me.lstOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstOptions.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstOptions.FormattingEnabled = True
        Me.lstOptions.Location = New System.Drawing.Point(0, 17)
        Me.lstOptions.Margin = New System.Windows.Forms.Padding(4)
        Me.lstOptions.Name = "lstOptions"
        Me.lstOptions.Size = New System.Drawing.Size(230, 115)
        Me.lstOptions.TabIndex = 1
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstReservationToCheck)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(5, 5)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(230, 132)
        Me.Panel1.TabIndex = 0
        '
        'lstReservationToCheck
        '
        Me.lstReservationToCheck.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstReservationToCheck.DrawMode = System.Windows.Forms.DrawMode.OwnerDrawFixed
        Me.lstReservationToCheck.FormattingEnabled = True
        Me.lstReservationToCheck.Location = New System.Drawing.Point(0, 17)
        Me.lstReservationToCheck.Margin = New System.Windows.Forms.Padding(4)
        Me.lstReservationToCheck.Name = "lstReservationToCheck"
        Me.lstReservationToCheck.Size = New System.Drawing.Size(230, 115)
        Me.lstReservationToCheck.TabIndex = 1
        '
        'btCloseMessage1
        '
        Me.btCloseMessage1.Image = Global.Velsarix.My.Resources.Resources.exit_32
        Me.btCloseMessage1.Location = New System.Drawing.Point(13, 4)
        Me.btCloseMessage1.Margin = New System.Windows.Forms.Padding(4)
        Me.btCloseMessage1.Name = "btCloseMessage1"
        Me.btCloseMessage1.Size = New System.Drawing.Size(240, 38)
        Me.btCloseMessage1.TabIndex = 5
        Me.btCloseMessage1.UseVisualStyleBackColor = True
        '
        'tmrWarning
        '
        Me.tmrWarning.Interval = 15000
        '
        'tmpDownloadUpdate
        '
        Me.tmpDownloadUpdate.Interval = 2000
        '
        'tmrBackupGroundStart
        '
        Me.tmrBackupGroundStart.Interval = 30000
        '
        'C1CommandHolder1
        '
        Me.C1CommandHolder1.Owner = Me
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblupdateversion)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator1)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblStatus)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator2)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblCurrentuser)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator3)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblbrowserterminal)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 822)
        Me.C1StatusBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.btStatusMessages)
        Me.C1StatusBar1.RightPaneItems.Add(Me.lblMailstatus)
        Me.C1StatusBar1.RightPaneWidth = 300
        Me.C1StatusBar1.Size = New System.Drawing.Size(1442, 22)
        Me.C1StatusBar1.TabIndex = 11
        '
        'lblupdateversion
        '
        Me.lblupdateversion.ID = "lblupdateversion"
        Me.lblupdateversion.Text = "Update version"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.ID = "RibbonSeparator1"
        '
        'lblStatus
        '
        Me.lblStatus.ID = "lblStatus"
        Me.lblStatus.Text = "....."
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.ID = "RibbonSeparator2"
        '
        'lblCurrentuser
        '
        Me.lblCurrentuser.ID = "lblCurrentuser"
        Me.lblCurrentuser.Text = "----"
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.ID = "RibbonSeparator3"
        '
        'lblbrowserterminal
        '
        Me.lblbrowserterminal.ID = "lblbrowserterminal"
        Me.lblbrowserterminal.Text = "Browserterminal"
        Me.lblbrowserterminal.Visible = False
        '
        'btStatusMessages
        '
        Me.btStatusMessages.ID = "btStatusMessages"
        Me.btStatusMessages.SmallImage = CType(resources.GetObject("btStatusMessages.SmallImage"), System.Drawing.Image)
        Me.btStatusMessages.ToolTip = "Lijst met status melding"
        '
        'lblMailstatus
        '
        Me.lblMailstatus.ID = "lblMailstatus"
        Me.lblMailstatus.Text = "status"
        '
        'tmrStatusMessages
        '
        Me.tmrStatusMessages.Interval = 500
        '
        'tmrTimeRecorder
        '
        Me.tmrTimeRecorder.Interval = 60000
        '
        'tmrclosecombo
        '
        Me.tmrclosecombo.Interval = 20
        '
        'Panel6
        '
        Me.Panel6.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel6.Location = New System.Drawing.Point(0, 83)
        Me.Panel6.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel6.Name = "Panel6"
        Me.Panel6.Size = New System.Drawing.Size(189, 739)
        Me.Panel6.TabIndex = 13
        Me.Panel6.Visible = False
        '
        'tmrToolstrip
        '
        Me.tmrToolstrip.Interval = 25
        '
        'tmpNewReservation
        '
        Me.tmpNewReservation.Interval = 5000
        '
        'tmrVirtuzlLogon
        '
        Me.tmrVirtuzlLogon.Interval = 1000
        '
        'ToolStrip
        '
        Me.ToolStrip.BackgroundImage = Global.Velsarix.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSSH, Me.ToolStripLabel1, Me.cpu, Me.btSHCustomer, Me.btshInvoice, Me.btSHReservation, Me.btSHINOUT, Me.btSHMessageBoard, Me.ToolStripSeparator15, Me.pbCaption, Me.btWarning, Me.btNewReservationsFromWebsite, Me.ToolStripSeparator16, Me.btUnhandledrequest, Me.pbMain, Me.btWarningMessage, Me.btChat, Me.btReleasecards, Me.lblvirtualactionmessage})
        Me.ToolStrip.Location = New System.Drawing.Point(0, 36)
        Me.ToolStrip.Name = "ToolStrip"
        Me.ToolStrip.Padding = New System.Windows.Forms.Padding(0, 0, 3, 0)
        Me.ToolStrip.Size = New System.Drawing.Size(1709, 47)
        Me.ToolStrip.TabIndex = 6
        Me.ToolStrip.Text = "ToolStrip"
        '
        'btSSH
        '
        Me.btSSH.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSSH.Image = Global.Velsarix.My.Resources.Resources.outputonlinepngtools
        Me.btSSH.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSSH.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSSH.Name = "btSSH"
        Me.btSSH.Size = New System.Drawing.Size(36, 44)
        Me.btSSH.ToolTipText = "SSH beveiligings connectie"
        Me.btSSH.Visible = False
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.AutoSize = False
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 20)
        Me.ToolStripLabel1.Text = "CPU:"
        '
        'cpu
        '
        Me.cpu.AutoSize = False
        Me.cpu.ForeColor = System.Drawing.Color.Lime
        Me.cpu.Margin = New System.Windows.Forms.Padding(1, 2, 10, 1)
        Me.cpu.Name = "cpu"
        Me.cpu.Size = New System.Drawing.Size(44, 22)
        Me.cpu.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        '
        'btSHCustomer
        '
        Me.btSHCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSHCustomer.Image = Global.Velsarix.My.Resources.Resources.customer_32
        Me.btSHCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSHCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSHCustomer.Name = "btSHCustomer"
        Me.btSHCustomer.Size = New System.Drawing.Size(36, 44)
        Me.btSHCustomer.Text = "Klanten"
        '
        'btshInvoice
        '
        Me.btshInvoice.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btshInvoice.Image = Global.Velsarix.My.Resources.Resources.invoice_32
        Me.btshInvoice.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btshInvoice.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btshInvoice.Name = "btshInvoice"
        Me.btshInvoice.Size = New System.Drawing.Size(36, 44)
        Me.btshInvoice.Text = "Facturatie"
        '
        'btSHReservation
        '
        Me.btSHReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSHReservation.Image = Global.Velsarix.My.Resources.Resources.reservation_32
        Me.btSHReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSHReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSHReservation.Name = "btSHReservation"
        Me.btSHReservation.Size = New System.Drawing.Size(36, 44)
        Me.btSHReservation.Text = "Reservering"
        '
        'btSHINOUT
        '
        Me.btSHINOUT.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSHINOUT.Image = Global.Velsarix.My.Resources.Resources.inout_32
        Me.btSHINOUT.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSHINOUT.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSHINOUT.Name = "btSHINOUT"
        Me.btSHINOUT.Size = New System.Drawing.Size(36, 44)
        Me.btSHINOUT.ToolTipText = "IN/UIT"
        '
        'btSHMessageBoard
        '
        Me.btSHMessageBoard.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSHMessageBoard.Image = Global.Velsarix.My.Resources.Resources.message_32
        Me.btSHMessageBoard.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSHMessageBoard.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSHMessageBoard.Name = "btSHMessageBoard"
        Me.btSHMessageBoard.Size = New System.Drawing.Size(36, 44)
        Me.btSHMessageBoard.Text = "Messageboard"
        Me.btSHMessageBoard.ToolTipText = "Messageboard tonen"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(6, 47)
        '
        'pbCaption
        '
        Me.pbCaption.Name = "pbCaption"
        Me.pbCaption.Size = New System.Drawing.Size(39, 44)
        Me.pbCaption.Text = "==>"
        Me.pbCaption.Visible = False
        '
        'btWarning
        '
        Me.btWarning.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btWarning.ForeColor = System.Drawing.Color.Red
        Me.btWarning.Image = CType(resources.GetObject("btWarning.Image"), System.Drawing.Image)
        Me.btWarning.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btWarning.Name = "btWarning"
        Me.btWarning.Size = New System.Drawing.Size(300, 44)
        Me.btWarning.Text = "Waarschuwing ==> Reserveringen in optie" & Global.Microsoft.VisualBasic.ChrW(34)
        Me.btWarning.Visible = False
        '
        'btNewReservationsFromWebsite
        '
        Me.btNewReservationsFromWebsite.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btNewReservationsFromWebsite.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btNewReservationsFromWebsite.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btNewReservationsFromWebsite.Image = CType(resources.GetObject("btNewReservationsFromWebsite.Image"), System.Drawing.Image)
        Me.btNewReservationsFromWebsite.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNewReservationsFromWebsite.Name = "btNewReservationsFromWebsite"
        Me.btNewReservationsFromWebsite.Size = New System.Drawing.Size(182, 44)
        Me.btNewReservationsFromWebsite.Text = "Nieuw van website"
        Me.btNewReservationsFromWebsite.Visible = False
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(6, 47)
        '
        'btUnhandledrequest
        '
        Me.btUnhandledrequest.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btUnhandledrequest.Image = CType(resources.GetObject("btUnhandledrequest.Image"), System.Drawing.Image)
        Me.btUnhandledrequest.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btUnhandledrequest.Name = "btUnhandledrequest"
        Me.btUnhandledrequest.Size = New System.Drawing.Size(203, 44)
        Me.btUnhandledrequest.Text = "Onbehandelde aanvragen : 0"
        Me.btUnhandledrequest.ToolTipText = "Geeft het aantal onbehandelde aanvragen weer." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aanvragen via de online web module." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Behandeld = r" & _
        "eservering werd bekeken en bewaard!" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Refresh = 30 seconden"
        Me.btUnhandledrequest.Visible = False
        '
        'pbMain
        '
        Me.pbMain.Margin = New System.Windows.Forms.Padding(1, 2, 10, 1)
        Me.pbMain.Name = "pbMain"
        Me.pbMain.Size = New System.Drawing.Size(60, 44)
        Me.pbMain.Step = 1
        Me.pbMain.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.pbMain.Visible = False
        '
        'btWarningMessage
        '
        Me.btWarningMessage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btWarningMessage.Image = Global.Velsarix.My.Resources.Resources.warning_red_32
        Me.btWarningMessage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btWarningMessage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btWarningMessage.Name = "btWarningMessage"
        Me.btWarningMessage.Size = New System.Drawing.Size(36, 44)
        Me.btWarningMessage.Text = "Waarschuwing"
        Me.btWarningMessage.Visible = False
        '
        'btChat
        '
        Me.btChat.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btChat.Image = Global.Velsarix.My.Resources.Resources.chat_32
        Me.btChat.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btChat.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btChat.Name = "btChat"
        Me.btChat.Size = New System.Drawing.Size(36, 44)
        Me.btChat.Text = "Chat (algemeen/support)"
        '
        'btReleasecards
        '
        Me.btReleasecards.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReleasecards.Image = Global.Velsarix.My.Resources.Resources.cancel_card_32
        Me.btReleasecards.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReleasecards.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReleasecards.Name = "btReleasecards"
        Me.btReleasecards.Size = New System.Drawing.Size(36, 44)
        Me.btReleasecards.Text = "Kaarten vrijgeven"
        '
        'lblvirtualactionmessage
        '
        Me.lblvirtualactionmessage.Font = New System.Drawing.Font("Segoe UI", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblvirtualactionmessage.ForeColor = System.Drawing.Color.Red
        Me.lblvirtualactionmessage.Name = "lblvirtualactionmessage"
        Me.lblvirtualactionmessage.Size = New System.Drawing.Size(110, 44)
        Me.lblvirtualactionmessage.Text = "boodschap"
        Me.lblvirtualactionmessage.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1709, 844)
        Me.Controls.Add(Me.Panel6)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.pnMessage)
        Me.Controls.Add(Me.ToolStrip)
        Me.Controls.Add(Me.MenuStrip)
        Me.DoubleBuffered = True
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.MainMenuStrip = Me.MenuStrip
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Velsarix + "
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MenuStrip.ResumeLayout(False)
        Me.MenuStrip.PerformLayout()
        Me.pnMessage.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel5.PerformLayout()
        Me.Panel4.ResumeLayout(False)
        Me.Panel4.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip.ResumeLayout(False)
        Me.ToolStrip.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
