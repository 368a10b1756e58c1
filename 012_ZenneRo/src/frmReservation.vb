' State fields of a designer-generated partial Windows Forms form: reservation, linked-reservation
' and mail identifiers, helper objects and Boolean flags, compiled with late binding allowed.
Option Strict Off
Imports ZenneRo.Procedures
Imports JalveRix.clCommon
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Controls"
    Private components As System.ComponentModel.IContainer
#End Region

#Region "Declarations"

#Region "Class declarations"
    Dim mysql As clMySQL

    'Reservation ID of active file
    Public cReservationid As Long

    'When canceling paytype wizzard, answer
    Dim CancelPaytermReserveringQuestion As Long

    'Linked Reservationid 
    Dim cLinkedReservationId As Long

#End Region

#Region "Klasse declaraties"

    Private pr As Procedures
    Private CM As clCommon


    Private AutoChanged As Boolean
    Private customer_changed As Boolean
    ''' <summary>
    ''' Public so code outside the form can read or set it; like every Boolean field here, it starts
    ''' as False.
    ''' </summary>
    Public blnLoaded As Boolean
    Private blnLoadingReservation As Boolean
    Private blnPayTermFixed As Boolean


#End Region

#End Region


    Private blnNoCalc As Boolean


    Public cMailid As Long
    ''' <summary>
    ''' Declared without New, so it stays Nothing until some code assigns a list.
    ''' </summary>
    Public Mailfields As List(Of lstItem)
    Public blnErrorMessage As Boolean

    ''' <summary>
    ''' A Byte, so it holds only 0 to 255.
    ''' </summary>
    Public Preload As Byte

    Private blnwarningshowed As Boolean
    Dim rs As Resizer

    Private dtCreateDate As Date


End Class
