Partial Class frmMain
    Inherits System.Windows.Forms.Form


    Private WithEvents ToolsMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GegevensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmrConnection As System.Windows.Forms.Timer
    Private WithEvents ZoekenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExtraToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TicketPrinterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MessageBoardrechtsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR4 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR5 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR6 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR7 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MBR8 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents tmrWarning As System.Windows.Forms.Timer
    Private WithEvents StatistiekToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FacturatieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImporterenBetalingenCyterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ProductenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TouroperatorsToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantenToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BezettingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PresyslicentiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NISToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OnderhoudToolStripMenuItem As ToolStripMenuItem
    Private WithEvents VerlopenAgendapuntenVerwijderenToolStripMenuItem As ToolStripMenuItem
    Private WithEvents GeografischToolStripMenuItem As ToolStripMenuItem
    Private WithEvents ToolStripSeparator2 As ToolStripSeparator
    Private WithEvents AlotmentToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents PostcodesToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents LandenToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents tmpDownloadUpdate As Timer
    Private WithEvents HandleidingOpnieuwDownloadedToolStripMenuItem As ToolStripMenuItem
    Private WithEvents CassysToolStripMenuItem As ToolStripMenuItem
    Private WithEvents ProductenImporterenToolStripMenuItem As ToolStripMenuItem
    Private WithEvents FactuurMakenToolStripMenuItem As ToolStripMenuItem
    Private WithEvents WinkelToolStripMenuItem As ToolStripMenuItem
    Private WithEvents ProductenImporterenToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents FactuurMakenToolStripMenuItem1 As ToolStripMenuItem
    Private WithEvents tmrBackupGroundStart As Timer
    Private WithEvents OverzichtProductenToolStripMenuItem As ToolStripMenuItem
End Class
