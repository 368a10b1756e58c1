' Declares one part of the designer-generated partial class for a Windows Forms settings dialog.
' The part holds the dialog's controls as Friend WithEvents fields: check boxes, text boxes,
' labels, NumericUpDown spinners, ComponentOne docking tab pages and flex grids. It also holds
' four private working fields that the rest of the class shares.
Imports JalveRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, any procedure in this class can attach to them through
    ''' a Handles clause. Assigning a new control to a field detaches those handlers from the old
    ''' control and attaches them to the new one.
    ''' </summary>
    Friend WithEvents chkExportToPresys As System.Windows.Forms.CheckBox
    Friend WithEvents btStatusSpecial03 As System.Windows.Forms.Button
    Friend WithEvents txtStatusSpecial02 As System.Windows.Forms.TextBox
    Friend WithEvents chkStatusSpecial02 As System.Windows.Forms.CheckBox
    Friend WithEvents btStatusSpecial02 As System.Windows.Forms.Button
    Friend WithEvents chkSalesOnlyOnTicket As System.Windows.Forms.CheckBox
    Friend WithEvents chkOpenWarrantyOnInRegistration As System.Windows.Forms.CheckBox
    Friend WithEvents chkForceUTF8 As System.Windows.Forms.CheckBox
    Friend WithEvents tbSMS As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents TXTSMSPASSWORD As System.Windows.Forms.TextBox
    Friend WithEvents txtSMSACCOUNT As System.Windows.Forms.TextBox
    Friend WithEvents Label253 As System.Windows.Forms.Label
    Friend WithEvents Label252 As System.Windows.Forms.Label
    Friend WithEvents Label254 As System.Windows.Forms.Label
    Friend WithEvents Label255 As System.Windows.Forms.Label
    Friend WithEvents vsSMS As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents grSMSStat As System.Windows.Forms.GroupBox
    Friend WithEvents txtSMS_ACCEPTED As System.Windows.Forms.TextBox
    Friend WithEvents txtSMS_MAX As System.Windows.Forms.TextBox
    Friend WithEvents Label257 As System.Windows.Forms.Label
    Friend WithEvents Label256 As System.Windows.Forms.Label
    Friend WithEvents Label258 As System.Windows.Forms.Label
    Friend WithEvents tb_ValvaDex As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents txtValvaDexPWD As System.Windows.Forms.TextBox
    Friend WithEvents txtValvaDexAccount As System.Windows.Forms.TextBox
    Friend WithEvents Label260 As System.Windows.Forms.Label
    Friend WithEvents Label259 As System.Windows.Forms.Label
    ''' <summary>
    ''' A NumericUpDown exposes Value as a Decimal, so code that needs a whole port number must
    ''' convert it. Assigning a value outside Minimum to Maximum throws ArgumentOutOfRangeException
    ''' instead of clamping.
    ''' </summary>
    Friend WithEvents nmICYPORT As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label261 As System.Windows.Forms.Label
    Friend WithEvents chkICYSSL As System.Windows.Forms.CheckBox
    Friend WithEvents chkNoMessagePayterm As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' Like nmICYPORT, this spinner holds a Decimal limited to its Minimum..Maximum range.
    ''' </summary>
    Friend WithEvents nmCATSwimCard As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label262 As System.Windows.Forms.Label
    Friend WithEvents chksizespecial As System.Windows.Forms.CheckBox
    Friend WithEvents tbCampingCare As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents Label263 As System.Windows.Forms.Label
    Friend WithEvents Label264 As System.Windows.Forms.Label
    Friend WithEvents txtccEndPoint As System.Windows.Forms.TextBox
    ''' <summary>
    ''' txtccEndPoint with txtccPrivateKey and txt_cc_endpoint with txt_cc_private are four
    ''' separate fields for settings 227 and 228; saving copies a box changed since the last save
    ''' into its twin in the other pair.
    ''' </summary>
    Friend WithEvents txtccPrivateKey As System.Windows.Forms.TextBox
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents vsInvoiceGroup As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txt_cc_private As System.Windows.Forms.TextBox
    Friend WithEvents txt_cc_endpoint As System.Windows.Forms.TextBox
    Friend WithEvents Label267 As System.Windows.Forms.Label
    Friend WithEvents Label266 As System.Windows.Forms.Label
    Friend WithEvents Label265 As System.Windows.Forms.Label
    Friend WithEvents txtPresysWebAccountUUID As System.Windows.Forms.TextBox
    Friend WithEvents Label268 As System.Windows.Forms.Label
    Friend WithEvents chkDetectLateDeparture As System.Windows.Forms.CheckBox
    Friend WithEvents chkNisperinvoicegroup As System.Windows.Forms.CheckBox
    Friend WithEvents chkPersonCountNis As System.Windows.Forms.CheckBox
    Friend WithEvents txtReplyto As System.Windows.Forms.TextBox
    Friend WithEvents Label269 As System.Windows.Forms.Label
    Friend WithEvents chkAxisPlateRecognitionLicentie As System.Windows.Forms.CheckBox

#Region "Declarations"
    ''' <summary>
    ''' A class-level Dim is Private, and this reference stays Nothing until some method assigns it.
    ''' </summary>
    Dim mysql As clMySQL
    ''' <summary>
    ''' Languages is Nothing until a list is assigned, so calling Add or iterating over it before
    ''' then throws NullReferenceException.
    ''' </summary>
    Dim Languages As List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' A Boolean field starts as False. Any code that tests blnLoading sees False until something
    ''' in the class sets it to True.
    ''' </summary>
    Dim blnLoading As Boolean
    ''' <summary>
    ''' CM, like mysql, holds no instance until it is assigned, so members reached through it fail
    ''' until that assignment happens.
    ''' </summary>
    Dim CM As clCommon
#End Region
End Class
