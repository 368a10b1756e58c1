' Form class whose fields are toolbar and menu controls (a drop-down button, per-period menu items
' named Week, Maand, Kwartaal and Jaar, a combo box, a text box and buttons), plus one clMySQL and
' one clCommon helper per form, an initially empty SeriesStuff array and a public flag that
' defaults to True. The constructor runs InitializeComponent. Dispose releases the components
' container and then always hands over to the base Form disposal.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any Handles clause in the class is attached to whatever
    ''' object the field holds. While a field is Nothing, nothing is wired, and assigning a new
    ''' object moves the handlers to it.
    ''' </summary>
    Friend WithEvents KwartaalToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem19 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem20 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem21 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btSection As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents TotaleOpbrengstreserveringenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem22 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbWeek As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AantalNachtenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents JaarToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AantalNachtenPersonenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WeekToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MaandToolStripMenuItem24 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents KwartaalToolStripMenuItem23 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtWeek As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btWeek As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Field initializers run on every construction, before the body of New, so each form instance
    ''' gets its own mysql and cm objects rather than shared ones.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    Private cm As New JalveRix.clCommon
    ''' <summary>
    ''' Starts as Nothing rather than an empty array, so any code that reads it before it is
    ''' assigned must test for Nothing.
    ''' </summary>
    Private initialSeriesStuff As PublicChart.SeriesStuff() = Nothing
    Friend WithEvents column As ToolStripMenuItem
    Friend WithEvents ColumnSection As ToolStripMenuItem
    ''' <summary>
    ''' Public and True by default, so callers can change it after construction and before the form
    ''' is used.
    ''' </summary>
    Public blnInvoice As Boolean = True

    ''' <summary>
    ''' The WithEvents control fields stay Nothing until InitializeComponent assigns them, so
    ''' nothing may touch the controls before this call.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally guarantees MyBase.Dispose runs even if disposing the components throws.
        Try
            ' Components are released only on an explicit Dispose (disposing True), not from a
            ' finalizer. The Nothing check covers a form that never created a components
            ' container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
