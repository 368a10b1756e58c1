' Partial designer half of an invoice form: the constructor builds the designer controls, Dispose
' releases the component container before the base form, and the fields hold per-form state and
' helper objects for the rest of the class.
Imports System.Environment
Imports JalveRix
Imports system.math
Imports system.globalization
Imports ZenneRo.Procedures


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private blnloading As Boolean = True
    Private mysql As New clMySQL
    Private PR As New Procedures
    Private Common As New clCommon
    Dim cInvoiceID As Long = 0
    Dim cCustomerID As Long = 0
    Dim cReservationID As Long = 0
    Dim blnFixed As Boolean = False
    Dim blnchanged As Boolean = False
    Dim mem As String
    Dim Invoiceloading As Boolean = False
    Private subject As String = ""
    Dim CM As New clCommon
    Private rs As New Resizer

    ''' <summary>
    ''' InitializeComponent must run first so that every WithEvents control below exists before any
    ''' handler touches it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False, managed components are left alone, and components stays
            ' Nothing if the designer added none.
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
    ''' WithEvents lets Handles clauses elsewhere in the class bind to these controls' events.
    ''' </summary>
    Friend WithEvents TeveelBetaalKlantenrekeningToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btWarranty As System.Windows.Forms.Button
    Friend WithEvents btMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkContractant As System.Windows.Forms.CheckBox
    Friend WithEvents mbtprint As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents KopieToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents btmnOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btmnCancel As System.Windows.Forms.ToolStripButton
End Class
