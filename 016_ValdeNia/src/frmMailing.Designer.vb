<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailing
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
		MyBase.New()
		'This call is required by the Windows Form Designer.
		InitializeComponent()
	End Sub
	'Form overrides dispose to clean up the component list.
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		Try
			If Disposing AndAlso components IsNot Nothing Then
				components.Dispose()
			End If
		Finally
			MyBase.Dispose(Disposing)
		End Try
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailing))
Me.TextControl1 = New TXTextControl.TextControl
Me.vsCustomer = New C1.Win.C1FlexGrid.C1FlexGrid
Me.lblSubject = New System.Windows.Forms.Label
Me.txtSubject = New System.Windows.Forms.TextBox
Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
Me.btSelectCustomer = New System.Windows.Forms.ToolStripButton
Me.btSelectReservation = New System.Windows.Forms.ToolStripButton
Me.tbSearchReservation = New System.Windows.Forms.ToolStripButton
Me.btMailList = New System.Windows.Forms.ToolStripButton
Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
Me.btDelete = New System.Windows.Forms.ToolStripButton
Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
Me.cbType = New System.Windows.Forms.ToolStripComboBox
Me.txtType = New System.Windows.Forms.ToolStripTextBox
Me.btSelectType = New System.Windows.Forms.ToolStripButton
Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
Me.btOK = New System.Windows.Forms.ToolStripButton
Me.btcancel = New System.Windows.Forms.ToolStripButton
CType(Me.vsCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
Me.ToolStrip1.SuspendLayout()
Me.SuspendLayout()
'
'TextControl1
'
Me.TextControl1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
Me.TextControl1.EditMode = TXTextControl.EditMode.SelectAndChange
Me.TextControl1.Font = New System.Drawing.Font("Arial", 10.0!)
Me.TextControl1.Location = New System.Drawing.Point(563, 98)
Me.TextControl1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
Me.TextControl1.Name = "TextControl1"
Me.TextControl1.Size = New System.Drawing.Size(745, 704)
Me.TextControl1.TabIndex = 20
Me.TextControl1.ViewMode = TXTextControl.ViewMode.WebLayout
Me.TextControl1.ZoomFactor = 43
'
'vsCustomer
'
Me.vsCustomer.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
Me.vsCustomer.AllowEditing = False
Me.vsCustomer.ColumnInfo = resources.GetString("vsCustomer.ColumnInfo")
Me.vsCustomer.ExtendLastCol = True
Me.vsCustomer.Location = New System.Drawing.Point(16, 98)
Me.vsCustomer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
Me.vsCustomer.Name = "vsCustomer"
Me.vsCustomer.Rows.Count = 1
Me.vsCustomer.Rows.DefaultSize = 17
Me.vsCustomer.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
Me.vsCustomer.ShowCursor = True
Me.vsCustomer.Size = New System.Drawing.Size(519, 703)
Me.vsCustomer.TabIndex = 21
Me.vsCustomer.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
'
'lblSubject
'
Me.lblSubject.AutoSize = True
Me.lblSubject.Location = New System.Drawing.Point(16, 66)
Me.lblSubject.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
Me.lblSubject.Name = "lblSubject"
Me.lblSubject.Size = New System.Drawing.Size(78, 17)
Me.lblSubject.TabIndex = 24
Me.lblSubject.Text = "Onderwerp"
Me.lblSubject.Visible = False
'
'txtSubject
'
Me.txtSubject.Location = New System.Drawing.Point(103, 66)
Me.txtSubject.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
Me.txtSubject.Name = "txtSubject"
Me.txtSubject.Size = New System.Drawing.Size(677, 22)
Me.txtSubject.TabIndex = 25
Me.txtSubject.Visible = False
'
'ToolStrip1
'
Me.ToolStrip1.BackgroundImage = Global.ValdeNia.My.Resources.Resources.Toolbarstrip
Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelectCustomer, Me.btSelectReservation, Me.tbSearchReservation, Me.btMailList, Me.ToolStripSeparator1, Me.btDelete, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.cbType, Me.txtType, Me.btSelectType, Me.ToolStripSeparator3, Me.btOK, Me.btcancel})
Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
Me.ToolStrip1.Name = "ToolStrip1"
Me.ToolStrip1.Size = New System.Drawing.Size(1324, 39)
Me.ToolStrip1.TabIndex = 22
Me.ToolStrip1.Text = "ToolStrip1"
'
'btSelectCustomer
'
Me.btSelectCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btSelectCustomer.Image = Global.ValdeNia.My.Resources.Resources.customer_32
Me.btSelectCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btSelectCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btSelectCustomer.Name = "btSelectCustomer"
Me.btSelectCustomer.Size = New System.Drawing.Size(36, 36)
Me.btSelectCustomer.Text = "ToolStripButton1"
Me.btSelectCustomer.TextImageRelation = System.Windows.Forms.TextImageRelation.Overlay
Me.btSelectCustomer.ToolTipText = "Opzoeken klanten"
'
'btSelectReservation
'
Me.btSelectReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btSelectReservation.Image = Global.ValdeNia.My.Resources.Resources.reservation_32
Me.btSelectReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btSelectReservation.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btSelectReservation.Name = "btSelectReservation"
Me.btSelectReservation.Size = New System.Drawing.Size(36, 36)
Me.btSelectReservation.Text = "ToolStripButton1"
Me.btSelectReservation.ToolTipText = "Selecteer reservingen"
'
'tbSearchReservation
'
Me.tbSearchReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.tbSearchReservation.Image = Global.ValdeNia.My.Resources.Resources.find_32
Me.tbSearchReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.tbSearchReservation.ImageTransparentColor = System.Drawing.Color.Magenta
Me.tbSearchReservation.Name = "tbSearchReservation"
Me.tbSearchReservation.Size = New System.Drawing.Size(36, 36)
Me.tbSearchReservation.Text = "Zoeken reserveringen"
'
'btMailList
'
Me.btMailList.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btMailList.Image = Global.ValdeNia.My.Resources.Resources.mail_32
Me.btMailList.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btMailList.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btMailList.Name = "btMailList"
Me.btMailList.Size = New System.Drawing.Size(36, 36)
Me.btMailList.Text = "Maillist"
Me.btMailList.ToolTipText = "Voeg de klanten uit de mailinglijst toe!"
'
'ToolStripSeparator1
'
Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
'
'btDelete
'
Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btDelete.Image = Global.ValdeNia.My.Resources.Resources.waste_32
Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btDelete.Name = "btDelete"
Me.btDelete.Size = New System.Drawing.Size(36, 36)
Me.btDelete.Text = "Selectie verwijderen"
'
'ToolStripSeparator2
'
Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
'
'ToolStripLabel1
'
Me.ToolStripLabel1.Name = "ToolStripLabel1"
Me.ToolStripLabel1.Size = New System.Drawing.Size(94, 36)
Me.ToolStripLabel1.Text = "Type mailing"
'
'cbType
'
Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
Me.cbType.Name = "cbType"
Me.cbType.Size = New System.Drawing.Size(160, 39)
Me.cbType.Visible = False
'
'txtType
'
Me.txtType.Name = "txtType"
Me.txtType.ReadOnly = True
Me.txtType.Size = New System.Drawing.Size(160, 39)
'
'btSelectType
'
Me.btSelectType.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btSelectType.Image = Global.ValdeNia.My.Resources.Resources.arrow_combo_24
Me.btSelectType.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btSelectType.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btSelectType.Name = "btSelectType"
Me.btSelectType.Size = New System.Drawing.Size(28, 36)
Me.btSelectType.Text = "Selecteer type"
'
'ToolStripSeparator3
'
Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
'
'btOK
'
Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btOK.Image = Global.ValdeNia.My.Resources.Resources.ok_32
Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btOK.Name = "btOK"
Me.btOK.Size = New System.Drawing.Size(36, 36)
Me.btOK.Text = "OK"
'
'btcancel
'
Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
Me.btcancel.Image = Global.ValdeNia.My.Resources.Resources.cancel_32
Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
Me.btcancel.Name = "btcancel"
Me.btcancel.Size = New System.Drawing.Size(36, 36)
Me.btcancel.Text = "Annuleren"
'
'frmMailing
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.ClientSize = New System.Drawing.Size(1324, 817)
Me.Controls.Add(Me.txtSubject)
Me.Controls.Add(Me.lblSubject)
Me.Controls.Add(Me.ToolStrip1)
Me.Controls.Add(Me.vsCustomer)
Me.Controls.Add(Me.TextControl1)
Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
Me.Name = "frmMailing"
Me.Text = "Mailing"
CType(Me.vsCustomer, System.ComponentModel.ISupportInitialize).EndInit()
Me.ToolStrip1.ResumeLayout(False)
Me.ToolStrip1.PerformLayout()
Me.ResumeLayout(False)
Me.PerformLayout()

End Sub
	Friend WithEvents TextControl1 As TXTextControl.TextControl
    Friend WithEvents vsCustomer As C1.Win.C1FlexGrid.C1FlexGrid
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents btSelectCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSelectReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
	Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbType As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lblSubject As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents btMailList As System.Windows.Forms.ToolStripButton
    Friend WithEvents tbSearchReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtType As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectType As System.Windows.Forms.ToolStripButton
#End Region
End Class
