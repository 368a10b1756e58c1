Partial Class frmCustomer
    Inherits System.Windows.Forms.Form

    Public WithEvents Customer1 As Customer
    Public WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents btAgenda As System.Windows.Forms.ToolStripButton
    Public WithEvents btNewReservation As System.Windows.Forms.ToolStripButton
End Class
