' Declares the form's class with reservation, customer and person-selection state fields, and
' releases its designer component container when the form is disposed.
Imports System.Web
Imports System.Collections.Generic
Imports System.ComponentModel
Imports System.Web.Script.Serialization
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.C1Preview
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCATkeys
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents cbPerson As System.Windows.Forms.ComboBox

    Private customerid As Long = 100
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Start and end both default to construction time, leaving an empty range until a caller sets
    ''' them.
    ''' </summary>
    Public resbegin As Date = Now()
    Public resend As Date = Now()
    Public reservationid As Long = 0
    Private MemAmount As Double = 0
    Public blnAllKeys As Boolean = False
    Private cm As New JalveRix.clCommon
    Private personloading As Boolean = False

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on an explicit Dispose call, and only when the designer
            ' created a container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form is disposed even if releasing the components
            ' throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
