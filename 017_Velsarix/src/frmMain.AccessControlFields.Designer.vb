Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents OverzichtProductenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VersturenGegevensCampingBarometerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImporterenKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpbrengstPerObjectToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReserveringsNotasToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReserveringViaRequestIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TijdsregistratieVanPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TijdsregistratiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ExporterenNaarWingsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtGeëxporteerdeFacturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ProjectplanningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DalnorioExporteerAlleKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CATKaartenOpwaarderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents CATZoekReserveringViaKaartToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents WebModuletestToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NederlandsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FransToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EngelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DuitsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EvalutieVanHetWeerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WeerToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WeerToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OmzetPerMaandVolgensReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OmzetPerDagVolgensReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OmzetPerKwartaalVolgensReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RunToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToegangscontroleToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InvoegenAlleKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ResetAlleKaartenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExportAlleReserveringenNaarToegangToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AnnuleerHuidigeSlagboomstatusToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SlagboomAltijdOpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
