' Designer-side part of the Calculation user control: it releases the designer's component
' container on disposal and declares the toolbar items, panels and check box that other parts of
' this partial class set up and handle.
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal.cProduct
Imports JalveRix
Imports ZallaLio.clsExtra
Imports C1.Win.C1FlexGrid
Imports ZenneRo.clsGlobals
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base class dispose even if disposing the components throws.
        Try
            ' When disposing is False the call comes from finalization, so managed components are
            ' left alone; components stays Nothing if the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events, and
    ''' Friend exposes them across the assembly.
    ''' </summary>
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkAutodiscount As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrintOverviewOnTicket As System.Windows.Forms.ToolStripButton
    Friend WithEvents VoorschotFactuurrestbedragToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btCATAddBarcode As System.Windows.Forms.ToolStripButton


End Class
