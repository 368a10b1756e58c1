' Declares part of the main form's controls as WithEvents fields: menu entries, the separators
' that group them, and one timer. Handler methods elsewhere in frmMain can bind to them with
' Handles clauses. Nothing here creates any object, so each field stays Nothing until it is
' assigned, and only then do its handlers start receiving events.
Imports C1.Win.C1Ribbon
Imports C1.Win.C1SuperTooltip
Imports System.Media
Imports C1.Win.C1FlexGrid
Imports VB = Microsoft.VisualBasic


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each WithEvents field is backed by a property. Assigning a new item detaches the
    ''' Handles-bound handlers from the old object and attaches them to the new one, so an item
    ''' replaced at run time keeps its handlers.
    ''' </summary>
    Private WithEvents SlagboomAltijdDichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Separators are typed ToolStripSeparator rather than ToolStripMenuItem, so code that casts
    ''' menu entries to ToolStripMenuItem has to skip them.
    ''' </summary>
    Private WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents EventsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AlleKaartenNeutraalToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AlleKaartenAktiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AlleKaartenNietAktiefToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents SlagbomenOpenensluitenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ParametersToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' AllesToolStripMenuItem, Zone1ToolStripMenuItem and Zone2ToolStripMenuItem have twins ending
    ''' in 1, and that suffix is the only difference. A Handles clause must name the exact field, or
    ''' the handler binds to the wrong menu.
    ''' </summary>
    Private WithEvents AllesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone1ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone2ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents AllesToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone1ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone2ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents NieuwKaartenToevoegenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents KaartenLoskoppelenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' These four items recur below with the suffix 1, and each IN/UIT pair is set apart from the
    ''' next by a separator.
    ''' </summary>
    Private WithEvents Zone1INToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone1UITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Zone2INToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone2UITToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Zone1INToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone1UITToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents Zone2INToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents Zone2UITToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents SlagboomAltijdOpendichtToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents FileMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents EditMenu As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents mnuSetup As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Private WithEvents OpenKassaladeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents EmailVersturenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Private WithEvents btUpload As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' This is the only Public member here, so code outside the form can reach the timer. A Windows
    ''' Forms Timer raises Tick on the UI thread, and only after it is started. Its handler can
    ''' therefore touch the form's menu items without Invoke.
    ''' </summary>
    Public WithEvents tmrclosecombo As System.Windows.Forms.Timer

End Class
