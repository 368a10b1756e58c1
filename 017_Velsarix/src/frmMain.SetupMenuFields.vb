' Holds references to the main form's menu items as WithEvents fields, so any method of this form
' with a Handles clause on one of them is wired to that item's events whenever the field is
' assigned. The fields are only declared here; no item is created or added to a menu, so each
' stays Nothing until it is assigned, and using a member before then throws a
' NullReferenceException.
Imports TXTextControl
Imports TXTextControl.TextControl
Imports System.NET
Imports System.Data.Odbc
Imports TXTextControl.DocumentServer


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form





#Region "Dictionary"
    ''' <summary>
    ''' Being Private, these fields can be reached only from inside frmMain, across all of its
    ''' partial class files. Assigning a different item to a field moves the Handles-bound handlers
    ''' from the old item to the new one.
    ''' </summary>
    Private WithEvents SleutelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuLicentie As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DocumeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents InternetBrowserToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MaakXMLExportficheLuxemburgToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LabelsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AlgemeneInstellingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GrondplannenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuconnections As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents mnuUpdate As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OndernemingsGegevensToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents GebruikersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SectiesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ObjectenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents FactuurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TarievenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EnergieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ProductenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LandenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents LogementsficheToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents MailImportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents RekeningenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtRekeningenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtBetalingenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents DebetCreditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtPerRekeningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This field and the one above it are two separate items despite the shared name, so each
    ''' needs its own handler, and a Handles clause on one does not fire for the other.
    ''' </summary>
    Private WithEvents OverzichtPerRekeningToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AnalytischOverzichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AnalytischOverzichtToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OpenstaandeKlantenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents OverzichtFacturenGedetailleerdToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is declared as a ToolStripSeparator, not a menu item, whatever its name suggests, so it
    ''' only draws a divider line between the entries next to it.
    ''' </summary>
    Private WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents RekeningExporterenNaarEenFactuurToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TotalenPerRekeningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TotalenPerGroepToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' As with the pair above, the suffix 1 marks an item distinct from
    ''' TotalenPerRekeningToolStripMenuItem, and TotalenPerGroepToolStripMenuItem1 below is likewise
    ''' separate from TotalenPerGroepToolStripMenuItem.
    ''' </summary>
    Private WithEvents TotalenPerRekeningToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents TotalenPerGroepToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem

#End Region


End Class
