<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMail
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.chkSendInvoiceAsAttachment = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btOpen = New System.Windows.Forms.ToolStripButton
        Me.btDelete = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btDocument = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.txtBcc = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.listAttachements = New System.Windows.Forms.ListBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtSubject = New System.Windows.Forms.TextBox
        Me.txtCc = New System.Windows.Forms.TextBox
        Me.txtTo = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.txMail = New TXTextControl.TextControl
        Me.chkImportance = New System.Windows.Forms.CheckBox
        Me.chkReturnReceipt = New System.Windows.Forms.CheckBox
        Me.chkReadConfirmation = New System.Windows.Forms.CheckBox
        Me.Panel1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.chkReadConfirmation)
        Me.Panel1.Controls.Add(Me.chkReturnReceipt)
        Me.Panel1.Controls.Add(Me.chkImportance)
        Me.Panel1.Controls.Add(Me.chkSendInvoiceAsAttachment)
        Me.Panel1.Controls.Add(Me.ToolStrip1)
        Me.Panel1.Controls.Add(Me.txtBcc)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.listAttachements)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.txtSubject)
        Me.Panel1.Controls.Add(Me.txtCc)
        Me.Panel1.Controls.Add(Me.txtTo)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1153, 235)
        Me.Panel1.TabIndex = 18
        '
        'chkSendInvoiceAsAttachment
        '
        Me.chkSendInvoiceAsAttachment.AutoSize = True
        Me.chkSendInvoiceAsAttachment.Location = New System.Drawing.Point(24, 52)
        Me.chkSendInvoiceAsAttachment.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.chkSendInvoiceAsAttachment.Name = "chkSendInvoiceAsAttachment"
        Me.chkSendInvoiceAsAttachment.Size = New System.Drawing.Size(352, 38)
        Me.chkSendInvoiceAsAttachment.TabIndex = 13
        Me.chkSendInvoiceAsAttachment.Text = "Stuur laatste factuur van de reservering als bijlage." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(als deze reeds i" & _
            "s gemaakt)"
        Me.chkSendInvoiceAsAttachment.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOpen, Me.btDelete, Me.ToolStripSeparator2, Me.btDocument, Me.ToolStripSeparator1, Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1153, 39)
        Me.ToolStrip1.TabIndex = 13
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOpen
        '
        Me.btOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOpen.Image = My.Resources.Resources.open_32
        Me.btOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOpen.Name = "btOpen"
        Me.btOpen.Size = New System.Drawing.Size(36, 36)
        Me.btOpen.Text = "Openen/Toevoegen"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(36, 36)
        Me.btDelete.Text = "Bijlage verwijderen"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btDocument
        '
        Me.btDocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDocument.Image = My.Resources.Resources.add_document_32
        Me.btDocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDocument.Name = "btDocument"
        Me.btDocument.Size = New System.Drawing.Size(36, 36)
        Me.btDocument.Text = "Selecteer document als begeleiding"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'txtBcc
        '
        Me.txtBcc.Location = New System.Drawing.Point(128, 164)
        Me.txtBcc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBcc.Name = "txtBcc"
        Me.txtBcc.Size = New System.Drawing.Size(681, 22)
        Me.txtBcc.TabIndex = 12
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 161)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(35, 17)
        Me.Label5.TabIndex = 11
        Me.Label5.Text = "BCC"
        '
        'listAttachements
        '
        Me.listAttachements.FormattingEnabled = True
        Me.listAttachements.ItemHeight = 16
        Me.listAttachements.Location = New System.Drawing.Point(840, 81)
        Me.listAttachements.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.listAttachements.Name = "listAttachements"
        Me.listAttachements.Size = New System.Drawing.Size(281, 68)
        Me.listAttachements.TabIndex = 9
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(836, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(57, 17)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Bijlages"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(128, 201)
        Me.txtSubject.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(681, 22)
        Me.txtSubject.TabIndex = 5
        '
        'txtCc
        '
        Me.txtCc.Location = New System.Drawing.Point(128, 128)
        Me.txtCc.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCc.Name = "txtCc"
        Me.txtCc.Size = New System.Drawing.Size(681, 22)
        Me.txtCc.TabIndex = 4
        '
        'txtTo
        '
        Me.txtTo.Location = New System.Drawing.Point(128, 96)
        Me.txtTo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtTo.Name = "txtTo"
        Me.txtTo.Size = New System.Drawing.Size(681, 22)
        Me.txtTo.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(19, 204)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(78, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Onderwerp"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(19, 132)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(44, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Kopie"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 100)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Naar "
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.txMail)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(0, 235)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1153, 485)
        Me.Panel3.TabIndex = 20
        '
        'txMail
        '
        Me.txMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txMail.Font = New System.Drawing.Font("Arial", 10.0!)
        Me.txMail.Location = New System.Drawing.Point(0, 0)
        Me.txMail.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txMail.Name = "txMail"
        Me.txMail.Size = New System.Drawing.Size(1153, 485)
        Me.txMail.TabIndex = 0
        '
        'chkImportance
        '
        Me.chkImportance.AutoSize = True
        Me.chkImportance.Location = New System.Drawing.Point(844, 156)
        Me.chkImportance.Name = "chkImportance"
        Me.chkImportance.Size = New System.Drawing.Size(92, 21)
        Me.chkImportance.TabIndex = 14
        Me.chkImportance.Text = "Belangrijk"
        Me.chkImportance.UseVisualStyleBackColor = True
        '
        'chkReturnReceipt
        '
        Me.chkReturnReceipt.AutoSize = True
        Me.chkReturnReceipt.Location = New System.Drawing.Point(844, 183)
        Me.chkReturnReceipt.Name = "chkReturnReceipt"
        Me.chkReturnReceipt.Size = New System.Drawing.Size(167, 21)
        Me.chkReturnReceipt.TabIndex = 15
        Me.chkReturnReceipt.Text = "Ontvangstbevestiging"
        Me.chkReturnReceipt.UseVisualStyleBackColor = True
        '
        'chkReadConfirmation
        '
        Me.chkReadConfirmation.AutoSize = True
        Me.chkReadConfirmation.Location = New System.Drawing.Point(844, 210)
        Me.chkReadConfirmation.Name = "chkReadConfirmation"
        Me.chkReadConfirmation.Size = New System.Drawing.Size(133, 21)
        Me.chkReadConfirmation.TabIndex = 16
        Me.chkReadConfirmation.Text = "Leesbevestiging"
        Me.chkReadConfirmation.UseVisualStyleBackColor = True
        '
        'frmMail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1153, 720)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel1)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmMail"
        Me.Text = "Document emailen naar ..."
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtCc As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtSubject As System.Windows.Forms.TextBox
    Public WithEvents txtTo As System.Windows.Forms.TextBox
    Public WithEvents txMail As TXTextControl.TextControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents listAttachements As System.Windows.Forms.ListBox
    Friend WithEvents txtBcc As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents chkSendInvoiceAsAttachment As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkImportance As System.Windows.Forms.CheckBox
    Friend WithEvents chkReturnReceipt As System.Windows.Forms.CheckBox
    Friend WithEvents chkReadConfirmation As System.Windows.Forms.CheckBox
End Class
