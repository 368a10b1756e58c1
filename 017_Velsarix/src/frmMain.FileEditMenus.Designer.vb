Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.MenuStrip = New System.Windows.Forms.MenuStrip()
        Me.FileMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ConverterenDatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.AanmeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfmeldenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.TekstVerwerkerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentenSamenvoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImportMailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailVersturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FotoViaWebcamToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintLabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenKassaladeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnveloppeszonderAdresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnveloppesmetAdresToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LegeLogmenentsfichePrintenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProductToevoegenAanReserveringToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripSeparator()
        Me.VOIPGesprekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CATConnectionbeheerSleutelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CATKaartenOpwaarderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CATZwembadkaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerstuurSMSToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusBarToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MessageBoardrechtsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.MBR8 = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeerToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ZoekenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSearchcustomer = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSearchReservation = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringsNotasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringViaRequestIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnSearchInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.RekeningToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SleutelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectVandaagGeboektToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoicherIDToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostcodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CATZoekReserveringViaKaartToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GegevensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrondplanToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PlanningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PresyslicentiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ReservatieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.RekeningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.OnderhoudObjectenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator()
        Me.AgendaToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProjectplanningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebModuletestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NederlandsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FransToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EngelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DuitsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator20 = New System.Windows.Forms.ToolStripSeparator()
        Me.btmailque = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator()
        Me.GDPRRegistratiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValvaDexDashboardToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExtraToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergieToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutomatischeHandelingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogementsFichesPrintenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.BerekeningFactuurJaarcontractenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerekeningFactuurSeizoensContractenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerekeningFactuurverlopenEinddatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerekeningFactuurstatusAfgewerktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerekeningFactuurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator()
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentOpstellenTussen2PartijenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ListReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AankomersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VertrekkersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AankomersVertrekkersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INUITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ObjectOverzichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlotmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerhuurProductenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.UITINToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.GewijizigdeReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VrijePeriodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AanwezigePesonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TellenVanPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator()
        Me.BedrijvenAanrekeningenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SpecifiekBedrijfToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleBedrijvenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator()
        Me.TouroperatorsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ContractenVernieuwenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.PoetslijstToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OntbijtenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripSeparator()
        Me.WebRequestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RapportenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenstaandeRapportenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.OverzichtRapportenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SleutelsKaartenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SleutelskaartenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TransactionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MeldingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenlistingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LijstVerzekeringenaktieveReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumentenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactuurLijstenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactuurOverzichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebetCreditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DebetCreditPerKlantToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtPerRekeningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalytischOverzichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenstaandeKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtFacturenGedetailleerdToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalenPerRekeningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalenPerGroepToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RekeningenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtRekeningenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtPerRekeningToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OerzichtBetaalmethodesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AnalytischOverzichtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalenPerRekeningToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TotalenPerGroepToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.RekeningExporterenNaarEenFactuurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BetalingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator()
        Me.OverzichtBetalingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripSeparator()
        Me.KascontroleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem27 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImporterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FortisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.INGcodasToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OntvangenEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerzondenEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WaarborgenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RegistratiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TijdsregistratiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripSeparator()
        Me.MaakXMLExportficheLuxemburgToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EvalutieVanHetWeerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatistiekToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturatieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RESToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenPerProductToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TouroperatorsToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BezettingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NISToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GeografischToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PostcodesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.LandenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlotmentToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpbrengstPerObjectToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WeerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmzetPerMaandVolgensReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmzetPerKwartaalVolgensReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OmzetPerDagVolgensReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterenBetalingenFortisToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterenBetalingenIsabelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterenBetalingenFlorealToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterenNaarBrilliantBoekhoudingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.RekeningenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator()
        Me.OverzichtToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterenNaarExpertMBoekhoudingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturenToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.BetalingenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AllesExporterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterenNaarWingsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtGeëxporteerdeFacturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VersturenGegevensCampingBarometerToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ImporterenKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExporterenEasiBoekhoudingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WindowsMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewWindowToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CascadeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileVerticalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TileHorizontalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CloseAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ArrangeIconsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnderhoudToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DatabaseAdministratieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExucuteQueryToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuerysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerschalenTariefAfbeeldingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuMainReservation = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenAfgewerkteReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuReservationToOut = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenVanVerwijderdeReserveringenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AutonummerVanLogementsficheResettenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenVanDeMeterstandenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenWaarborgenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetOnbehandeldeAanvragenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem25 = New System.Windows.Forms.ToolStripSeparator()
        Me.ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KlantenToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenVanDeVerwijderdeKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DetecteerEnVervangDubbeleKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.StatusGewijzigdeKlantenResettenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FacturenToolStripMenuItem3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.PeriodeFacturatieAfsluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenFacturenTotToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LaatsteFactuurVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenOnbetaaldeFacturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OnbetaaldeFacturenCashBetalingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NulFacturenVerwijderenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HerberekenGestructureerdeMededelingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EmailToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpruimenEmailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternetModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetInternetModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternetModuleAANUITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VerlopenAgendapuntenVerwijderenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HandleidingOpnieuwDownloadedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CATConnectieSchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DalnorioExporteerAlleKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GDPRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CassysToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductenImporterenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactuurMakenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtProductenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSetup = New System.Windows.Forms.ToolStripMenuItem()
        Me.SSHTunnelBeveiligingToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlgemeneInstellingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OndernemingsGegevensToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GebruikersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GrondplannenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SectiesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ObjectenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactuurToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TicketPrinterToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TarievenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnergieToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ValvaDexEnergieKoppelingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LandenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LabelsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogementsficheToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.MailImportToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NummerplaatHerkenningToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TijdsregistratieVanPersonenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator19 = New System.Windows.Forms.ToolStripSeparator()
        Me.TestToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToegangscontroleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InvoegenAlleKlantenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ResetAlleKaartenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExportAlleReserveringenNaarToegangToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripSeparator()
        Me.AnnuleerHuidigeSlagboomstatusToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlagboomAltijdOpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zone1ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone1INToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone1UITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zone2ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone2INToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone2UITToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlagboomAltijdDichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AllesToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zone1ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone1INToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone1UITToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator()
        Me.Zone2ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone2INToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.Zone2UITToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlagbomenOpenensluitenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SlagboomAltijdOpendichtToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripSeparator()
        Me.AlleKaartenNeutraalToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleKaartenAktiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AlleKaartenNietAktiefToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripSeparator()
        Me.EventsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator()
        Me.ParametersToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NieuwKaartenToevoegenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.KaartenLoskoppelenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WinkelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProductenImporterenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.FactuurMakenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.OverzichtProductenToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenu = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuLicentie = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuconnections = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUpdate = New System.Windows.Forms.ToolStripMenuItem()
        Me.InternetBrowserToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.WijzigingenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BookdirectInternetModuleToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.DocumeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TestToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.SupportAanvraagRegistrerenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RunToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RemoteSupportEnkelWindowsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem26 = New System.Windows.Forms.ToolStripSeparator()
        Me.InternetSpeedtestslqcloudserverToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.QuickAssistToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TellingAktieveObjectenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplashToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btUpload = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.tmrConnection = New System.Windows.Forms.Timer(Me.components)
        Me.pnMessage = New System.Windows.Forms.Panel()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.lstDepartures = New System.Windows.Forms.ListBox()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.btMessageBoard = New System.Windows.Forms.ListBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.lblinfo = New System.Windows.Forms.ListBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.lstOptions = New System.Windows.Forms.ListBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.lstReservationToCheck = New System.Windows.Forms.ListBox()
        Me.btCloseMessage1 = New System.Windows.Forms.Button()
        Me.tmrWarning = New System.Windows.Forms.Timer(Me.components)
        Me.tmpDownloadUpdate = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBackupGroundStart = New System.Windows.Forms.Timer(Me.components)
        Me.C1CommandHolder1 = New C1.Win.C1Command.C1CommandHolder()
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.lblupdateversion = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonSeparator1 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.lblStatus = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonSeparator2 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.lblCurrentuser = New C1.Win.C1Ribbon.RibbonLabel()
        Me.RibbonSeparator3 = New C1.Win.C1Ribbon.RibbonSeparator()
        Me.lblbrowserterminal = New C1.Win.C1Ribbon.RibbonLabel()
        Me.btStatusMessages = New C1.Win.C1Ribbon.RibbonButton()
        Me.lblMailstatus = New C1.Win.C1Ribbon.RibbonLabel()
        Me.tmrStatusMessages = New System.Windows.Forms.Timer(Me.components)
        Me.tmrTimeRecorder = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRandomStop = New System.Windows.Forms.Timer(Me.components)
        Me.tmrclosecombo = New System.Windows.Forms.Timer(Me.components)
        Me.Panel6 = New System.Windows.Forms.Panel()
        Me.tmrToolstrip = New System.Windows.Forms.Timer(Me.components)
        Me.tmpNewReservation = New System.Windows.Forms.Timer(Me.components)
        Me.tmrVirtuzlLogon = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip = New System.Windows.Forms.ToolStrip()
        Me.btSSH = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cpu = New System.Windows.Forms.ToolStripProgressBar()
        Me.btSHCustomer = New System.Windows.Forms.ToolStripButton()
        Me.btshInvoice = New System.Windows.Forms.ToolStripButton()
        Me.btSHReservation = New System.Windows.Forms.ToolStripButton()
        Me.btSHINOUT = New System.Windows.Forms.ToolStripButton()
        Me.btSHMessageBoard = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator()
        Me.pbCaption = New System.Windows.Forms.ToolStripLabel()
        Me.btWarning = New System.Windows.Forms.ToolStripButton()
        Me.btNewReservationsFromWebsite = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator()
        Me.btUnhandledrequest = New System.Windows.Forms.ToolStripButton()
        Me.pbMain = New System.Windows.Forms.ToolStripProgressBar()
        Me.btWarningMessage = New System.Windows.Forms.ToolStripButton()
        Me.btChat = New System.Windows.Forms.ToolStripButton()
        Me.btReleasecards = New System.Windows.Forms.ToolStripButton()
        Me.lblvirtualactionmessage = New System.Windows.Forms.ToolStripLabel()
        Me.MenuStrip.SuspendLayout()
        Me.pnMessage.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel5.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.C1CommandHolder1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip
        '
        Me.MenuStrip.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.MenuStrip.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileMenu, Me.EditMenu, Me.ViewMenu, Me.ZoekenToolStripMenuItem, Me.GegevensToolStripMenuItem, Me.ExtraToolStripMenuItem, Me.StatistiekToolStripMenuItem, Me.ToolsMenu, Me.WindowsMenu, Me.OnderhoudToolStripMenuItem, Me.CassysToolStripMenuItem, Me.mnuSetup, Me.ToegangscontroleToolStripMenuItem, Me.WinkelToolStripMenuItem, Me.HelpMenu, Me.btUpload})
        Me.MenuStrip.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip.MdiWindowListItem = Me.WindowsMenu
        Me.MenuStrip.Name = "MenuStrip"
        Me.MenuStrip.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip.Size = New System.Drawing.Size(1709, 36)
        Me.MenuStrip.TabIndex = 5
        Me.MenuStrip.Text = "MenuStrip"
        '
        'FileMenu
        '
        Me.FileMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ConverterenDatabaseToolStripMenuItem, Me.OpenToolStripMenuItem, Me.ToolStripSeparator3, Me.AanmeldenToolStripMenuItem, Me.AfmeldenToolStripMenuItem, Me.ToolStripSeparator4, Me.ExitToolStripMenuItem})
        Me.FileMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FileMenu.ImageTransparentColor = System.Drawing.SystemColors.ActiveBorder
        Me.FileMenu.Name = "FileMenu"
        Me.FileMenu.Size = New System.Drawing.Size(54, 32)
        Me.FileMenu.Text = "&File"
        '
        'ConverterenDatabaseToolStripMenuItem
        '
        Me.ConverterenDatabaseToolStripMenuItem.Image = CType(resources.GetObject("ConverterenDatabaseToolStripMenuItem.Image"), System.Drawing.Image)
        Me.ConverterenDatabaseToolStripMenuItem.Name = "ConverterenDatabaseToolStripMenuItem"
        Me.ConverterenDatabaseToolStripMenuItem.Size = New System.Drawing.Size(293, 38)
        Me.ConverterenDatabaseToolStripMenuItem.Text = "Converteren database"
        Me.ConverterenDatabaseToolStripMenuItem.Visible = False
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.opensimple_32
        Me.OpenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Black
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(293, 38)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(290, 6)
        '
        'AanmeldenToolStripMenuItem
        '
        Me.AanmeldenToolStripMenuItem.Image = My.Resources.Resources.login_32
        Me.AanmeldenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AanmeldenToolStripMenuItem.Name = "AanmeldenToolStripMenuItem"
        Me.AanmeldenToolStripMenuItem.ShortcutKeys = System.Windows.Forms.Keys.F2
        Me.AanmeldenToolStripMenuItem.Size = New System.Drawing.Size(293, 38)
        Me.AanmeldenToolStripMenuItem.Text = "Aanmelden"
        '
        'AfmeldenToolStripMenuItem
        '
        Me.AfmeldenToolStripMenuItem.Image = My.Resources.Resources.logout_32
        Me.AfmeldenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.AfmeldenToolStripMenuItem.Name = "AfmeldenToolStripMenuItem"
        Me.AfmeldenToolStripMenuItem.Size = New System.Drawing.Size(293, 38)
        Me.AfmeldenToolStripMenuItem.Text = "Afmelden"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(290, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.shutdown_32
        Me.ExitToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Alt Or System.Windows.Forms.Keys.F4), System.Windows.Forms.Keys)
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(293, 38)
        Me.ExitToolStripMenuItem.Text = "Afsluiten"
        '
        'EditMenu
        '
        Me.EditMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TekstVerwerkerToolStripMenuItem, Me.DocumentenSamenvoegenToolStripMenuItem, Me.ToolStripMenuItem1, Me.ImportMailToolStripMenuItem, Me.EmailVersturenToolStripMenuItem, Me.ToolStripSeparator6, Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem, Me.FotoViaWebcamToolStripMenuItem, Me.ToolStripSeparator7, Me.PrintLabelsToolStripMenuItem, Me.OpenKassaladeToolStripMenuItem, Me.EnveloppeszonderAdresToolStripMenuItem, Me.EnveloppesmetAdresToolStripMenuItem, Me.LegeLogmenentsfichePrintenToolStripMenuItem, Me.ToolStripSeparator2, Me.ProductToevoegenAanReserveringToolStripMenuItem, Me.ToolStripMenuItem13, Me.VOIPGesprekToolStripMenuItem, Me.CATConnectionbeheerSleutelsToolStripMenuItem, Me.CATKaartenOpwaarderenToolStripMenuItem, Me.CATZwembadkaartToolStripMenuItem, Me.VerstuurSMSToolStripMenuItem, Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem})
        Me.EditMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.EditMenu.Name = "EditMenu"
        Me.EditMenu.Size = New System.Drawing.Size(107, 32)
        Me.EditMenu.Text = "&Bewerken"
        '
        'TekstVerwerkerToolStripMenuItem
        '
        Me.TekstVerwerkerToolStripMenuItem.Image = My.Resources.Resources.editdocument_32
        Me.TekstVerwerkerToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.TekstVerwerkerToolStripMenuItem.Name = "TekstVerwerkerToolStripMenuItem"
        Me.TekstVerwerkerToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.TekstVerwerkerToolStripMenuItem.Text = "Tekst verwerker"
        '
        'DocumentenSamenvoegenToolStripMenuItem
        '
        Me.DocumentenSamenvoegenToolStripMenuItem.Image = My.Resources.Resources.merge_32
        Me.DocumentenSamenvoegenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.DocumentenSamenvoegenToolStripMenuItem.Name = "DocumentenSamenvoegenToolStripMenuItem"
        Me.DocumentenSamenvoegenToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.DocumentenSamenvoegenToolStripMenuItem.Text = "Documenten samenvoegen"
        Me.DocumentenSamenvoegenToolStripMenuItem.ToolTipText = "Mailing : Versturen van een document naar verschillende geselecteerde klanten!"""
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(429, 6)
        '
        'ImportMailToolStripMenuItem
        '
        Me.ImportMailToolStripMenuItem.Image = My.Resources.Resources.mail_32
        Me.ImportMailToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ImportMailToolStripMenuItem.Name = "ImportMailToolStripMenuItem"
        Me.ImportMailToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.ImportMailToolStripMenuItem.Text = "Import mail"
        '
        'EmailVersturenToolStripMenuItem
        '
        Me.EmailVersturenToolStripMenuItem.Name = "EmailVersturenToolStripMenuItem"
        Me.EmailVersturenToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.EmailVersturenToolStripMenuItem.Text = "Email versturen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(429, 6)
        '
        'KlantViaElectronischeIdentiteitskaartToolStripMenuItem
        '
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Image = My.Resources.Resources.readcard_32
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Name = "KlantViaElectronischeIdentiteitskaartToolStripMenuItem"
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.KlantViaElectronischeIdentiteitskaartToolStripMenuItem.Text = "Klant via electronische identiteitskaart"
        '
        'FotoViaWebcamToolStripMenuItem
        '
        Me.FotoViaWebcamToolStripMenuItem.Image = My.Resources.Resources.camera_32
        Me.FotoViaWebcamToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.FotoViaWebcamToolStripMenuItem.Name = "FotoViaWebcamToolStripMenuItem"
        Me.FotoViaWebcamToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.FotoViaWebcamToolStripMenuItem.Text = "Foto via webcam"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(429, 6)
        '
        'PrintLabelsToolStripMenuItem
        '
        Me.PrintLabelsToolStripMenuItem.Image = My.Resources.Resources.labels_32
        Me.PrintLabelsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.PrintLabelsToolStripMenuItem.Name = "PrintLabelsToolStripMenuItem"
        Me.PrintLabelsToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.PrintLabelsToolStripMenuItem.Text = "Print labels"
        '
        'OpenKassaladeToolStripMenuItem
        '
        Me.OpenKassaladeToolStripMenuItem.Name = "OpenKassaladeToolStripMenuItem"
        Me.OpenKassaladeToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Shift Or System.Windows.Forms.Keys.F12), System.Windows.Forms.Keys)
        Me.OpenKassaladeToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.OpenKassaladeToolStripMenuItem.Text = "Open kassalade"
        '
        'EnveloppeszonderAdresToolStripMenuItem
        '
        Me.EnveloppeszonderAdresToolStripMenuItem.Image = My.Resources.Resources.enveloppe_32
        Me.EnveloppeszonderAdresToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnveloppeszonderAdresToolStripMenuItem.Name = "EnveloppeszonderAdresToolStripMenuItem"
        Me.EnveloppeszonderAdresToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.EnveloppeszonderAdresToolStripMenuItem.Text = "Enveloppes (zonder adres)"
        '
        'EnveloppesmetAdresToolStripMenuItem
        '
        Me.EnveloppesmetAdresToolStripMenuItem.Image = My.Resources.Resources.enveloppe_32
        Me.EnveloppesmetAdresToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.EnveloppesmetAdresToolStripMenuItem.Name = "EnveloppesmetAdresToolStripMenuItem"
        Me.EnveloppesmetAdresToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.EnveloppesmetAdresToolStripMenuItem.Text = "Enveloppes (met adres)"
        '
        'LegeLogmenentsfichePrintenToolStripMenuItem
        '
        Me.LegeLogmenentsfichePrintenToolStripMenuItem.Image = My.Resources.Resources.fiche_32
        Me.LegeLogmenentsfichePrintenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.LegeLogmenentsfichePrintenToolStripMenuItem.Name = "LegeLogmenentsfichePrintenToolStripMenuItem"
        Me.LegeLogmenentsfichePrintenToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.LegeLogmenentsfichePrintenToolStripMenuItem.Text = "Lege logmenentsfiche printen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(429, 6)
        '
        'ProductToevoegenAanReserveringToolStripMenuItem
        '
        Me.ProductToevoegenAanReserveringToolStripMenuItem.Image = My.Resources.Resources.products_32
        Me.ProductToevoegenAanReserveringToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ProductToevoegenAanReserveringToolStripMenuItem.Name = "ProductToevoegenAanReserveringToolStripMenuItem"
        Me.ProductToevoegenAanReserveringToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.ProductToevoegenAanReserveringToolStripMenuItem.Text = "Product toevoegen aan reservering"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(429, 6)
        '
        'VOIPGesprekToolStripMenuItem
        '
        Me.VOIPGesprekToolStripMenuItem.Image = My.Resources.Resources.Phone_14
        Me.VOIPGesprekToolStripMenuItem.Name = "VOIPGesprekToolStripMenuItem"
        Me.VOIPGesprekToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.VOIPGesprekToolStripMenuItem.Text = "VOIP gesprek (via 3CX VOIP centrale)"
        '
        'CATConnectionbeheerSleutelsToolStripMenuItem
        '
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.Image = My.Resources.Resources.key_32
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.Name = "CATConnectionbeheerSleutelsToolStripMenuItem"
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.Text = "C A T connection (beheer sleutels)"
        Me.CATConnectionbeheerSleutelsToolStripMenuItem.Visible = False
        '
        'CATKaartenOpwaarderenToolStripMenuItem
        '
        Me.CATKaartenOpwaarderenToolStripMenuItem.Name = "CATKaartenOpwaarderenToolStripMenuItem"
        Me.CATKaartenOpwaarderenToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.CATKaartenOpwaarderenToolStripMenuItem.Text = "C A T ==> kaarten opwaarderen"
        '
        'CATZwembadkaartToolStripMenuItem
        '
        Me.CATZwembadkaartToolStripMenuItem.Image = My.Resources.Resources.swimming_pool
        Me.CATZwembadkaartToolStripMenuItem.Name = "CATZwembadkaartToolStripMenuItem"
        Me.CATZwembadkaartToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.CATZwembadkaartToolStripMenuItem.Text = "C A T ==> zwembadkaart"
        '
        'VerstuurSMSToolStripMenuItem
        '
        Me.VerstuurSMSToolStripMenuItem.Image = My.Resources.Resources.sms_32
        Me.VerstuurSMSToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.VerstuurSMSToolStripMenuItem.Name = "VerstuurSMSToolStripMenuItem"
        Me.VerstuurSMSToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.VerstuurSMSToolStripMenuItem.Text = "Verstuur SMS"
        '
        'ValvaDexActivatieCodeToevoegenToolStripMenuItem
        '
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem.Image = My.Resources.Resources.logo32
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem.Name = "ValvaDexActivatieCodeToevoegenToolStripMenuItem"
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem.Size = New System.Drawing.Size(432, 38)
        Me.ValvaDexActivatieCodeToevoegenToolStripMenuItem.Text = "ValvaDex Activatie code toevoegen"
        '
        'ViewMenu
        '
        Me.ViewMenu.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolBarToolStripMenuItem, Me.StatusBarToolStripMenuItem, Me.MessageBoardrechtsToolStripMenuItem, Me.WeerToolStripMenuItem1})
        Me.ViewMenu.Font = New System.Drawing.Font("Segoe UI", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ViewMenu.Name = "ViewMenu"
        Me.ViewMenu.Size = New System.Drawing.Size(72, 32)
        Me.ViewMenu.Text = "Beeld"
        '
        'ToolBarToolStripMenuItem
        '
        Me.ToolBarToolStripMenuItem.Checked = True
        Me.ToolBarToolStripMenuItem.CheckOnClick = True
        Me.ToolBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ToolBarToolStripMenuItem.Name = "ToolBarToolStripMenuItem"
        Me.ToolBarToolStripMenuItem.Size = New System.Drawing.Size(293, 32)
        Me.ToolBarToolStripMenuItem.Text = "&Toolbar"
        '
        'StatusBarToolStripMenuItem
        '
        Me.StatusBarToolStripMenuItem.Checked = True
        Me.StatusBarToolStripMenuItem.CheckOnClick = True
        Me.StatusBarToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.StatusBarToolStripMenuItem.Name = "StatusBarToolStripMenuItem"
        Me.StatusBarToolStripMenuItem.Size = New System.Drawing.Size(293, 32)
        Me.StatusBarToolStripMenuItem.Text = "&Status Bar"
        '
        'MessageBoardrechtsToolStripMenuItem
        '
        Me.MessageBoardrechtsToolStripMenuItem.Checked = True
        Me.MessageBoardrechtsToolStripMenuItem.CheckOnClick = True
        Me.MessageBoardrechtsToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MessageBoardrechtsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MBR1, Me.MBR2, Me.MBR3, Me.MBR4, Me.MBR5, Me.MBR6, Me.MBR7, Me.MBR8})
        Me.MessageBoardrechtsToolStripMenuItem.Name = "MessageBoardrechtsToolStripMenuItem"
        Me.MessageBoardrechtsToolStripMenuItem.Size = New System.Drawing.Size(293, 32)
        Me.MessageBoardrechtsToolStripMenuItem.Text = "Message board (rechts)"
        '
        'MBR1
        '
        Me.MBR1.Checked = True
        Me.MBR1.CheckOnClick = True
        Me.MBR1.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR1.Name = "MBR1"
        Me.MBR1.Size = New System.Drawing.Size(661, 32)
        Me.MBR1.Tag = "1"
        Me.MBR1.Text = "Zoeken op controledatum"
        '
        'MBR2
        '
        Me.MBR2.Checked = True
        Me.MBR2.CheckOnClick = True
        Me.MBR2.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR2.Name = "MBR2"
        Me.MBR2.Size = New System.Drawing.Size(661, 32)
        Me.MBR2.Tag = "2"
        Me.MBR2.Text = "Controleer reservatie status (afgewerkt bij vertrek)"
        '
        'MBR3
        '
        Me.MBR3.Checked = True
        Me.MBR3.CheckOnClick = True
        Me.MBR3.CheckState = System.Windows.Forms.CheckState.Checked
        Me.MBR3.Name = "MBR3"
        Me.MBR3.Size = New System.Drawing.Size(661, 32)
        Me.MBR3.Tag = "3"
        Me.MBR3.Text = "Controleer op berekening na verstreken einddatum"
        '
        'MBR4
        '
        Me.MBR4.Checked = True
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()


    End Sub

End Class
