Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Private WithEvents RekeningToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ObjectVandaagGeboektToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OnderhoudObjectenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AutomatischeHandelingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LogementsFichesPrintenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents BerekeningFactuurJaarcontractenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BerekeningFactuurSeizoensContractenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BerekeningFactuurverlopenEinddatumToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents BerekeningFactuurstatusAfgewerktToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DocumentOpstellenTussen2PartijenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ListReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AankomersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VertrekkersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AankomersVertrekkersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ObjectOverzichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents GewijizigdeReserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents INUITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KlantenlistingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FactuurLijstenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents VrijePeriodesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents AanwezigePesonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RapportenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtRapportenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenstaandeRapportenToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents MeldingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AgendaToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents BedrijvenAanrekeningenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SpecifiekBedrijfToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AlleBedrijvenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ContractenVernieuwenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ProductToevoegenAanReserveringToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
End Class
