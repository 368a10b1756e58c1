<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmsendsms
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
    Me.txtmessage = New System.Windows.Forms.TextBox()
    Me.txtnumber = New System.Windows.Forms.TextBox()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.lblinfo = New System.Windows.Forms.Label()
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.btCustomer = New System.Windows.Forms.ToolStripButton()
    Me.btReservation = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.btsearch = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.btOK = New System.Windows.Forms.ToolStripButton()
    Me.btCancel = New System.Windows.Forms.ToolStripButton()
    Me.lblstatus = New System.Windows.Forms.Label()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'txtmessage
    '
    Me.txtmessage.Location = New System.Drawing.Point(26, 138)
    Me.txtmessage.MaxLength = 160
    Me.txtmessage.Multiline = True
    Me.txtmessage.Name = "txtmessage"
    Me.txtmessage.Size = New System.Drawing.Size(394, 118)
    Me.txtmessage.TabIndex = 0
    '
    'txtnumber
    '
    Me.txtnumber.Location = New System.Drawing.Point(102, 80)
    Me.txtnumber.Name = "txtnumber"
    Me.txtnumber.Size = New System.Drawing.Size(311, 22)
    Me.txtnumber.TabIndex = 1
    '
    'Button1
    '
    Me.Button1.Image = My.Resources.Resources.sms_48
    Me.Button1.Location = New System.Drawing.Point(467, 138)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(164, 75)
    Me.Button1.TabIndex = 2
    Me.Button1.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(23, 80)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(73, 17)
    Me.Label1.TabIndex = 3
    Me.Label1.Text = "Nummer : "
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(23, 118)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(87, 17)
    Me.Label2.TabIndex = 4
    Me.Label2.Text = "Boodschap :"
    '
    'lblinfo
    '
    Me.lblinfo.AutoSize = True
    Me.lblinfo.Location = New System.Drawing.Point(376, 118)
    Me.lblinfo.Name = "lblinfo"
    Me.lblinfo.Size = New System.Drawing.Size(44, 17)
    Me.lblinfo.TabIndex = 5
    Me.lblinfo.Text = "0/160"
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
    Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btCustomer, Me.btReservation, Me.ToolStripSeparator1, Me.btsearch, Me.ToolStripSeparator2, Me.btOK, Me.btCancel})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(657, 39)
    Me.ToolStrip1.TabIndex = 51
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btCustomer
    '
    Me.btCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btCustomer.Image = My.Resources.Resources.customer_32
    Me.btCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btCustomer.Name = "btCustomer"
    Me.btCustomer.Size = New System.Drawing.Size(36, 36)
    Me.btCustomer.Text = "Klant"
    Me.btCustomer.Visible = False
    '
    'btReservation
    '
    Me.btReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btReservation.Image = My.Resources.Resources.reservation_32
    Me.btReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btReservation.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btReservation.Name = "btReservation"
    Me.btReservation.Size = New System.Drawing.Size(36, 36)
    Me.btReservation.Text = "reservation"
    Me.btReservation.Visible = False
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
    '
    'btsearch
    '
    Me.btsearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btsearch.Image = My.Resources.Resources.find_32
    Me.btsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btsearch.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btsearch.Name = "btsearch"
    Me.btsearch.Size = New System.Drawing.Size(36, 36)
    Me.btsearch.Text = "Zoeken"
    Me.btsearch.Visible = False
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
    '
    'btOK
    '
    Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btOK.Image = My.Resources.Resources.sms_32
    Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btOK.Name = "btOK"
    Me.btOK.Size = New System.Drawing.Size(36, 36)
    Me.btOK.Text = "OK"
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
    'lblstatus
    '
    Me.lblstatus.AutoSize = True
    Me.lblstatus.Location = New System.Drawing.Point(445, 79)
    Me.lblstatus.Name = "lblstatus"
    Me.lblstatus.Size = New System.Drawing.Size(0, 17)
    Me.lblstatus.TabIndex = 52
    '
    'frmsendsms
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(657, 280)
    Me.Controls.Add(Me.lblstatus)
    Me.Controls.Add(Me.ToolStrip1)
    Me.Controls.Add(Me.lblinfo)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.txtnumber)
    Me.Controls.Add(Me.txtmessage)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmsendsms"
    Me.ShowIcon = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "SMS versturen"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents txtmessage As System.Windows.Forms.TextBox
  Friend WithEvents txtnumber As System.Windows.Forms.TextBox
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents lblinfo As System.Windows.Forms.Label
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
  Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btsearch As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
  Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
  Friend WithEvents lblstatus As System.Windows.Forms.Label
End Class
