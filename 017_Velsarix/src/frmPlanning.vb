' Partial form class that pairs the designer's controls with the state of a planning view. Field
' initializers fix a date window around today's date when the form is created, and they set a
' timestamp and flags for the current action, step, cell and load state. Dispose releases the
' designer's component container before handing off to the base form.
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents txtFilter As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lblcriteria As System.Windows.Forms.ToolStripLabel
    Friend WithEvents lstCriteria As System.Windows.Forms.CheckedListBox
    Friend WithEvents btCopyToClipboard As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCopyToClipboardHide As System.Windows.Forms.ToolStripButton
    Friend WithEvents ContractVernieuwenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' The window start is midnight today minus the value from slot 72: with 14 it falls two weeks
    ''' back. It is read once, when the form is constructed.
    ''' </summary>
    Private Planningstart As DateTime = DateAdd(DateInterval.Day, JalveRix.clGlobal.ST2(72) * -1, Now.Date)
    ''' <summary>
    ''' The window end is midnight today plus the value from slot 73, so a form left open does not
    ''' move its window.
    ''' </summary>
    Private PlanningStop As DateTime = DateAdd(DateInterval.Day, JalveRix.clGlobal.ST2(73), Now.Date)
    Private cm As New JalveRix.clCommon
    Private vlObjectID() As Long

    ''' <summary>
    ''' This starts 30 seconds before construction time.
    ''' </summary>
    Private dbversion As DateTime = DateAdd(DateInterval.Second, -30, Now)
    Dim blnCrossHairs As Boolean = False
    Dim blnTooltip As Boolean = False

    Dim CurrentAction As Actions = Actions.NoAction
    Dim CurrentSTEP As cSteps = cSteps.NOSTEP

    Dim MemReservation As clLibrary.OBJRES
    Dim CurrentRow As Integer = 0
    Dim CurrentCol As Integer = 0
    Dim ScreenMenu As Boolean = False
    Dim blnLoaded As Boolean = False
    Dim currentDay As Long = 0
    Dim blnActivated As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The container exists only when the designer created components, so the Nothing check
        ' avoids a null call.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base form is disposed on every path, including finalization when disposing is False.
        MyBase.Dispose(disposing)
    End Sub

End Class
