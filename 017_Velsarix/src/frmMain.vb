' Declares fields of the main form: ribbon and panel controls wired for events, four thread
' handles, three reservation form references, a VirtualUI handle, and public references to the
' current combo and toolstrip.
Imports ADODB

Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1FlexGrid


Imports C1.Win.C1Command.C1CommandHolder
Imports JalveRix
Imports ZenneRo
Imports System.Threading
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Ribbon.RibbonButton
Imports ZallaLio
Imports Velsarix_Eid
Imports CytaNo
Imports EvleVan


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Friend WithEvents lblbrowserterminal As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents RibbonSeparator3 As C1.Win.C1Ribbon.RibbonSeparator
    Friend WithEvents Panel6 As System.Windows.Forms.Panel

    Private MailThread As System.Threading.Thread
    Private AutoMailThread As Threading.Thread
    Private TicketThread As Threading.Thread
    Private PlateRecognitionThread As System.Threading.Thread
    Dim tmpres1 As frmReservation
    Dim tmpres2 As frmReservation

    ''' <summary>
    ''' Public, so other classes can reach it; like every field here, it starts as Nothing until
    ''' assigned.
    ''' </summary>
    Public mVirtualUI As Cybele.Thinfinity.VirtualUI
    ''' <summary>
    ''' Typed as Object, so it can hold any kind of control.
    ''' </summary>
    Public currentcombo As Object
    Public ActiveToolStrip As ToolStrip

    Dim frmreservation As frmReservation
End Class
