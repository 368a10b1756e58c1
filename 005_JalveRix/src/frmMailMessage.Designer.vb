<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailMessage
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailMessage))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOk = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.body = New System.Windows.Forms.WebBrowser()
        Me.txtMessage = New System.Windows.Forms.TextBox()
        Me.txtFrom = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtto = New System.Windows.Forms.TextBox()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.JalveRix.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.btOk, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1024, 39)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = Global.JalveRix.My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "opslaan"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = Global.JalveRix.My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(36, 36)
        Me.btDelete.Text = "Verwijderen"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = Global.JalveRix.My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Adrukken"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.btPreview.Image = Global.JalveRix.My.Resources.Resources.print_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(51, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(181, 26)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btOk
        '
        Me.btOk.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOk.Image = Global.JalveRix.My.Resources.Resources.ok_32
        Me.btOk.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOk.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOk.Name = "btOk"
        Me.btOk.Size = New System.Drawing.Size(36, 36)
        Me.btOk.Text = "OK"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.JalveRix.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren/Sluiten"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 59)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 17)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Van :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 119)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(90, 17)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Onderwerp : "
        '
        'body
        '
        Me.body.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.body.Location = New System.Drawing.Point(0, 152)
        Me.body.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.body.MinimumSize = New System.Drawing.Size(27, 25)
        Me.body.Name = "body"
        Me.body.Size = New System.Drawing.Size(1024, 610)
        Me.body.TabIndex = 21
        '
        'txtMessage
        '
        Me.txtMessage.BackColor = System.Drawing.Color.White
        Me.txtMessage.Location = New System.Drawing.Point(116, 119)
        Me.txtMessage.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMessage.Name = "txtMessage"
        Me.txtMessage.ReadOnly = True
        Me.txtMessage.Size = New System.Drawing.Size(871, 22)
        Me.txtMessage.TabIndex = 22
        '
        'txtFrom
        '
        Me.txtFrom.BackColor = System.Drawing.Color.White
        Me.txtFrom.Location = New System.Drawing.Point(116, 55)
        Me.txtFrom.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.ReadOnly = True
        Me.txtFrom.Size = New System.Drawing.Size(871, 22)
        Me.txtFrom.TabIndex = 23
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 90)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(47, 17)
        Me.Label3.TabIndex = 24
        Me.Label3.Text = "Naar :"
        '
        'txtto
        '
        Me.txtto.BackColor = System.Drawing.Color.White
        Me.txtto.Location = New System.Drawing.Point(116, 86)
        Me.txtto.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtto.Name = "txtto"
        Me.txtto.ReadOnly = True
        Me.txtto.Size = New System.Drawing.Size(871, 22)
        Me.txtto.TabIndex = 25
        '
        'frmMailMessage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1024, 762)
        Me.Controls.Add(Me.txtto)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.txtMessage)
        Me.Controls.Add(Me.body)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmMailMessage"
        Me.Text = "Message"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents body As System.Windows.Forms.WebBrowser
    Friend WithEvents txtMessage As System.Windows.Forms.TextBox
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtto As System.Windows.Forms.TextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOk As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
