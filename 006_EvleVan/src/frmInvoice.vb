' Sets up a Windows Forms form: the constructor builds its controls through InitializeComponent,
' and Dispose releases the designer's component container before the base form. The fields hold
' per-instance helpers, flags and coordinates created with each form.
Imports JalveRix
Imports ZenneRo

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run first so the controls and the components container exist before
    ''' the form is used.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' components stays Nothing when no designer component was added, and disposing is
            ' False on finalizer calls, so managed objects are then left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running in Finally, the base form is disposed even if releasing the container
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mysql As New clMySQL
    Private PR As New Procedures

    Friend WithEvents lblitem As Label

    Private blnMoveitem As Boolean = False
    Private ItemBeginX As Integer
    Private ItemBeginY As Integer
    Private blnLoading As Boolean = True

    Private RC As ResizeableControl
    Private rclogo As ResizeableControl

    Private blnDetailMove As Boolean = False
    Private DetailBeginX As Integer
    Private DetailBeginY As Integer

    Private logoCoefficient As Single = 0

    Private LastLogoWidth As Integer
    Private LastLogoHeight As Integer

    Private blnpictureloading As Boolean = True
    Private CM As New clCommon
End Class
