' Holds the designer-managed half of the tariff form: a Dispose override that releases the
' component container, the form's controls declared WithEvents, and a private Tariff field that
' starts as Nothing.
Imports ADODB
Imports JalveRix.clSQL
Imports JalveRix.clCommon
Imports System.Math
Imports System.Data.SqlClient
Imports System.Windows.Forms
Imports ZenneRo.Procedures
Imports JalveRix.clMySQL
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form's disposal run even if disposing the container
        ' throws.
        Try
            ' When disposing is False the call comes from finalization, so managed objects are
            ' left alone; the container may also be Nothing.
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
    ''' WithEvents lets Handles clauses elsewhere in this partial class bind to these controls, and
    ''' Friend exposes them throughout the assembly.
    ''' </summary>
    Friend WithEvents Label45 As System.Windows.Forms.Label
    Friend WithEvents dtcriteriaend As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtcriteriabegin As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkCriteria As System.Windows.Forms.CheckBox
    Friend WithEvents vsdocnl As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents vsdocfr As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents vsdocen As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents tabInternetDE As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents vsdocde As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btCopyBookDirectLinkDE As System.Windows.Forms.Button
    Friend WithEvents txtbookdirectlinkDE As System.Windows.Forms.TextBox
    Friend WithEvents Label38 As System.Windows.Forms.Label
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents txtInfoDE As System.Windows.Forms.RichTextBox
    Friend WithEvents txtDescriptionDE As System.Windows.Forms.TextBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents vsdocdk As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btdocument As System.Windows.Forms.ToolStripButton

    ''' <summary>
    ''' Dim at class level makes this field Private.
    ''' </summary>
    Dim cTariff As Tariff
End Class
