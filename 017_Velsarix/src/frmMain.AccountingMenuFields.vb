' Declares menu-item and separator fields for the main form in one partial part, so they belong to
' the same class as the form's other members. Every field is Private WithEvents, so a Handles
' clause naming a field in any part of frmMain binds to whichever item that field holds at the
' time, and assigning a new item moves those handlers to it. Nothing in this part creates the
' items, so each field stays Nothing, and raises no events, until it is assigned.
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Because these fields are Private, the code that creates, arranges and handles them must sit
    ''' inside frmMain, in any of its partial parts; derived forms and other classes cannot reach
    ''' them.
    ''' </summary>
    Private WithEvents BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ImporterenBetalingenFortisToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImporterenBetalingenIsabelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ImporterenBetalingenFlorealToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExporterenNaarBrilliantBoekhoudingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExporterenNaarExpertMBoekhoudingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' KlantenToolStripMenuItem, KlantenToolStripMenuItem1 and KlantenToolStripMenuItem2 are three
    ''' separate fields, so renaming or removing one means updating every Handles clause that uses
    ''' that exact name.
    ''' </summary>
    Private WithEvents KlantenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FacturenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RekeningenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantenToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FacturenToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BetalingenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OntvangenEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VerzondenEmailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents WaarborgenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RegistratiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AllesExporterenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OverzichtToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field is typed ToolStripSeparator, so only separator members can be
    ''' reached through it.
    ''' </summary>
    Private WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents DebetCreditPerKlantToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AfmeldenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EnveloppeszonderAdresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PlanningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VoicherIDToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents PostcodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GrondplanToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btInvoice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnSearchInvoice As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnSearchcustomer As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnSearchReservation As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ReservatieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EnergieToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EnveloppesmetAdresToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field is separate from RekeningenToolStripMenuItem1, and a handler bound to one does
    ''' not respond to the other.
    ''' </summary>
    Private WithEvents RekeningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
