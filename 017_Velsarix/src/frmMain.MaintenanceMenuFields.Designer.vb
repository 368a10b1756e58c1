Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents ExporterenEasiBoekhoudingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents pbMain As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents TestToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents ToolStrip As System.Windows.Forms.ToolStrip
    Public WithEvents btWarningMessage As System.Windows.Forms.ToolStripButton
    Public WithEvents tmrToolstrip As System.Windows.Forms.Timer
    Friend WithEvents btChat As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReleasecards As System.Windows.Forms.ToolStripButton
    Private WithEvents ToolStripSeparator20 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents btmailque As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenAfgewerkteReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuReservationToOut As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenVanVerwijderdeReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuMainReservation As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutonummerVanLogementsficheResettenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ResetInternetModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InternetModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InternetModuleAANUITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenVanDeVerwijderdeKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantenToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DetecteerEnVervangDubbeleKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents StatusGewijzigdeKlantenResettenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EmailToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenVanDeMeterstandenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenWaarborgenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PeriodeFacturatieAfsluitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenFacturenTotToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LaatsteFactuurVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpruimenOnbetaaldeFacturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OnbetaaldeFacturenCashBetalingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FacturenToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
End Class
