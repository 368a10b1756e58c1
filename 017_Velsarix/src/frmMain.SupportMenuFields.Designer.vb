Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents NulFacturenVerwijderenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DatabaseAdministratieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DatabaseToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QuerysToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExucuteQueryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GDPRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReserveringenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RESToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReserveringenPerProductToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents GDPRRegistratiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem25 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Private WithEvents ResetOnbehandeldeAanvragenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btNewReservationsFromWebsite As System.Windows.Forms.ToolStripButton
    Public WithEvents btSSH As System.Windows.Forms.ToolStripButton
    Friend WithEvents tmpNewReservation As System.Windows.Forms.Timer
    Friend WithEvents lblvirtualactionmessage As System.Windows.Forms.ToolStripLabel
    Private WithEvents WijzigingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents cpu As System.Windows.Forms.ToolStripProgressBar
    Private WithEvents ToolStripMenuItem26 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents VerschalenTariefAfbeeldingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tmrVirtuzlLogon As System.Windows.Forms.Timer
    Private WithEvents HerberekenGestructureerdeMededelingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SplashToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LijstVerzekeringenaktieveReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FactuurOverzichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FacturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerstuurSMSToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BookdirectInternetModuleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InternetSpeedtestslqcloudserverToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SupportAanvraagRegistrerenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RemoteSupportEnkelWindowsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents QuickAssistToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CATConnectieSchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
