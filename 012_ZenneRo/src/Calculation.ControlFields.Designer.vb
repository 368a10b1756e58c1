Partial Class Calculation
    Inherits System.Windows.Forms.UserControl

    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btAddProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents Subotaal0VerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AlleLijnenVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btAddComment As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripDropDownButton1 As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btTicket As System.Windows.Forms.ToolStripButton
    Friend WithEvents FactuurToolStripMenuItem As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents FactuurVoorTouroperatorToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents VoorschotFactuurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToevoegenAanFactuurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents FactuurVervangenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents AlleCommentaarVerwijderenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btTransfert As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TransfererenNaarKlantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TransfererNaarReservatieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents lblSplitPrice As System.Windows.Forms.Label
    Friend WithEvents btDetectRent As System.Windows.Forms.ToolStripButton
    Friend WithEvents btAnnulation As System.Windows.Forms.ToolStripButton
    Friend WithEvents FactuurVoorBedrijfToolStripMenuItem As ToolStripMenuItem
End Class
