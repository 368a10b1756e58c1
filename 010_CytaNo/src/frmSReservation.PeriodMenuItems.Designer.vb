Partial Class frmSReservation
    Inherits System.Windows.Forms.Form


    Friend WithEvents KwartaalToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem4 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem6 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem

End Class
