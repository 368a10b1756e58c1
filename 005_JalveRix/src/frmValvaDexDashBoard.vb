' Holds the designer part of a Windows Forms dashboard form: control fields declared WithEvents so
' handler methods can attach through Handles clauses, plus private state for price, transaction
' fee, power values and loading flags. The constructor runs InitializeComponent before anything
' else, because the control fields stay Nothing until it does. Dispose releases the components
' container, then runs the base Dispose in a Finally block.
Imports C1.Win.C1FlexGrid
Imports ADODB


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmValvaDexDashBoard
    Inherits System.Windows.Forms.Form

    'Wird vom Designer benötigt.
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets handlers bind through Handles; assigning a new control to such a
    ''' field moves its Handles-bound handlers to that control.
    ''' </summary>
    Friend WithEvents txtValvaDex05Time As System.Windows.Forms.TextBox
    Friend WithEvents nmValvaDex05Value As System.Windows.Forms.NumericUpDown
    Friend WithEvents Button4 As System.Windows.Forms.Button
    Friend WithEvents Button5 As System.Windows.Forms.Button
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents rbValvaDex05OFF As System.Windows.Forms.RadioButton
    Friend WithEvents rbValvaDex05ON As System.Windows.Forms.RadioButton
    Friend WithEvents rbValvaDex05Normal As System.Windows.Forms.RadioButton
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents grValvaDex03 As System.Windows.Forms.GroupBox
    Friend WithEvents grme2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblme2 As System.Windows.Forms.Label
    Friend WithEvents grme1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblme1 As System.Windows.Forms.Label
    Friend WithEvents btMeStart As System.Windows.Forms.Button
    Friend WithEvents grValvaDex04 As System.Windows.Forms.GroupBox
    Friend WithEvents btmwStart As System.Windows.Forms.Button
    Friend WithEvents grmw2 As System.Windows.Forms.GroupBox
    Friend WithEvents lblmw2 As System.Windows.Forms.Label
    Friend WithEvents grmw1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblmw1 As System.Windows.Forms.Label
    Friend WithEvents lblValvaDex01Price As System.Windows.Forms.Label
    Friend WithEvents lblValvaDex02Price As System.Windows.Forms.Label
    Friend WithEvents lblValvaDex05Price As System.Windows.Forms.Label
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents cbValvaDex01Restriction As System.Windows.Forms.ComboBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents txtSearchObject As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchAlias As System.Windows.Forms.TextBox
    Friend WithEvents txtSearchID As System.Windows.Forms.TextBox
    Friend WithEvents Label26 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents label24 As System.Windows.Forms.Label
    Friend WithEvents rbSearchPT As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchMW As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchME As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchPW As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchPE As System.Windows.Forms.RadioButton
    Friend WithEvents rbSearchAll As System.Windows.Forms.RadioButton
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents cbSearchModus As System.Windows.Forms.ComboBox
    Friend WithEvents cbSearchStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label27 As System.Windows.Forms.Label

    ''' <summary>
    ''' Images added to this list are scaled to 64 by 64 pixels.
    ''' </summary>
    Dim ImgList As New ImageList With {.ImageSize = New Size(64, 64)}
    ''' <summary>
    ''' Field initializers run before the constructor body, so ST3 must already be usable when the
    ''' form is created.
    ''' </summary>
    Private account As String = ST3(225)
    Private pwd As String = ST3(226)
    ''' <summary>
    ''' A single clMySQL instance is created per form and shared by every member that uses it.
    ''' </summary>
    Private mysql As New clMySQL


    ''' <summary>
    ''' Price and transaction settings start at zero, with transactions marked as not included,
    ''' until code assigns them.
    ''' </summary>
    Private cPrice As Decimal = 0D
    Private cTransactionIncl As Boolean = False
    Private cTransactionFixed As Decimal = 0D
    Private ctransactionPercent As Decimal = 0D
    ''' <summary>
    ''' Starts at 1, unlike the other numeric fields here, which start at 0.
    ''' </summary>
    Private cDecreaseForPrice As Integer = 1
    Private cDevice_unit_id As Integer = 0
    Private cUnit_Id As Integer = 0
    Private cdefault_value As Integer = 0
    ''' <summary>
    ''' bln_Unit_Loading and unit_loading are separate fields, so setting one leaves the other
    ''' unchanged.
    ''' </summary>
    Private bln_Unit_Loading As Boolean = False

    Private bln_loaded As Boolean = False
    Private cFull_Unit_ID As String = ""
    Private bln_refresh As Boolean = False
    Private power_restricion As Decimal = 0D
    Private power_default As Decimal = 0D
    Private power_max As Decimal = 0D
    Private power_percent As Decimal = 0D

    Private _type As String = ""
    Private unit_loading As Boolean = False
    ''' <summary>
    ''' Keys compare case-sensitively by default, and calling Add with an existing key throws
    ''' instead of overwriting the value.
    ''' </summary>
    Dim dic_objects As New Dictionary(Of String, String)

    ''' <summary>
    ''' InitializeComponent must come first so the control fields exist before any other code
    ''' touches them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Stops the debugger from stepping into this method.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skips disposal when components was never assigned. Managed resources are freed only
            ' when disposing is True, not when the call comes from a finalizer.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so base cleanup still happens if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
