Partial Class frmReservation
    Inherits System.Windows.Forms.Form

    Public WithEvents dtTill As C1.Win.C1Input.C1DateEdit
    Public WithEvents dtFrom As C1.Win.C1Input.C1DateEdit
    Friend WithEvents btCheckMidweekend As System.Windows.Forms.Button
    Friend WithEvents btCalendar As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btAddDays As System.Windows.Forms.Button
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents txtnightsdbl As System.Windows.Forms.TextBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents mnbtMail As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnReceivedMail As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToonFoutboodschapBijLadenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btStatusPayment As System.Windows.Forms.Button
    Friend WithEvents btEWarranty As System.Windows.Forms.Button
    Friend WithEvents btECompuBonus As System.Windows.Forms.Button
    Friend WithEvents btShowInfo As System.Windows.Forms.Button
    Friend WithEvents btExtraPersons As System.Windows.Forms.Button
    Friend WithEvents btKeys As System.Windows.Forms.Button
    Friend WithEvents btPayState As System.Windows.Forms.Button
    Friend WithEvents btAssurance As System.Windows.Forms.Button
    Friend WithEvents btNotes As System.Windows.Forms.Button
    Friend WithEvents groupbox1 As System.Windows.Forms.Panel
    Friend WithEvents txtAlreadyPayed As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txttopay As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txttotaltopay As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents btValvaDexAddActivation As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtReserveringticketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OverzichtBerekeningticketToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkLateDeparture As System.Windows.Forms.CheckBox

    Private WithEvents Check As bckCheck

    Protected Overrides ReadOnly Property DefaultSize As System.Drawing.Size
        Get
            Return New System.Drawing.Size(1100, 650)
        End Get
    End Property

End Class
