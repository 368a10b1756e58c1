' Designer half of a Windows Forms search form. It declares the form's controls as WithEvents
' fields so that Handles clauses can bind to them, and it frees the designer's component container
' when the form is disposed. Option Strict Off allows late binding and implicit narrowing
' throughout this file.
Option Strict Off
Option Explicit On
Imports C1.Win.C1FlexGrid

Imports CustomerSearchNET
Imports ADODB
Imports System.Data.SqlClient


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSearchCustomerSimple
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each control is Friend, so any code in this assembly can read or set it directly.
    ''' </summary>
    Friend WithEvents rbReservationCreation4 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationCreation3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationCreation2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationCreation1 As System.Windows.Forms.RadioButton
    Friend WithEvents dtReservationCreatetiondate As System.Windows.Forms.DateTimePicker
    Friend WithEvents chkReservationCreatedON As System.Windows.Forms.CheckBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtReservationnumber As System.Windows.Forms.TextBox
    Friend WithEvents chkReservationNumber As System.Windows.Forms.CheckBox
    Friend WithEvents rbReservationNumber1 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationNumber2 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationNumber5 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationNumber3 As System.Windows.Forms.RadioButton
    Friend WithEvents rbReservationNumber4 As System.Windows.Forms.RadioButton
    Friend WithEvents chkReservationLater As System.Windows.Forms.CheckBox
    Friend WithEvents dtReservationLater As System.Windows.Forms.DateTimePicker
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

#Region "Declarations"


#End Region

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False on the finalizer path, where managed objects must not be touched;
            ' components stays Nothing unless something assigns it.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Because this runs in Finally, the base Form still releases its handle and controls
            ' even if disposing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
