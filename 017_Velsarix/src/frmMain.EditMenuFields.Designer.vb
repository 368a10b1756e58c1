Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents AlotmentToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerhuurProductenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TellenVanPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DocumentenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UITINToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents PoetslijstToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WebRequestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents LegeLogmenentsfichePrintenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VOIPGesprekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CATConnectionbeheerSleutelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OntbijtenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SleutelsKaartenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TekstVerwerkerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PrintLabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImportMailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AanmeldenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantViaElectronischeIdentiteitskaartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DocumentenSamenvoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FotoViaWebcamToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ConverterenDatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BerekeningFactuurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TouroperatorsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BetalingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KascontroleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SSHTunnelBeveiligingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TellingAktieveObjectenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OerzichtBetaalmethodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ValvaDexEnergieKoppelingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ValvaDexDashboardToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
