' Designer-generated partial form: the constructor builds its controls, Dispose frees the
' component container before the base form, and fields hold helper objects plus customer, mail and
' picture IDs that start at zero.
Imports JalveRix
Imports Velsarix_Eid
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are freed only when disposing is True, not on the finalizer path.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Finally runs the base disposal even if freeing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

    Dim mysql As New clMySQL
    Dim PR As New Procedures

    Public CurrentCustomer As Long = 0
    Public blnLoaded As Boolean = False
    Private currentmail As JalveRix.MailHandling.Mail
    Public cMailID As Long = 0
    Friend WithEvents cPicture As System.Windows.Forms.PictureBox
    Private Customer_Change = False


    Dim CurrentPictureID As Long = 0


    Private CM As New JalveRix.clCommon
    Dim rs As New JalveRix.Resizer


End Class
