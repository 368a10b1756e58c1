<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssurance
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
    Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
    Me.btNew = New System.Windows.Forms.ToolStripButton()
    Me.btSave = New System.Windows.Forms.ToolStripButton()
    Me.btDelete = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
    Me.btFirst = New System.Windows.Forms.ToolStripButton()
    Me.btPrevious = New System.Windows.Forms.ToolStripButton()
    Me.txtPolisID = New System.Windows.Forms.ToolStripTextBox()
    Me.ToolStripButton6 = New System.Windows.Forms.ToolStripButton()
    Me.btLast = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
    Me.btPrint = New System.Windows.Forms.ToolStripButton()
    Me.btPreview = New System.Windows.Forms.ToolStripButton()
    Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
    Me.btnmOK = New System.Windows.Forms.ToolStripButton()
    Me.btnmCancel = New System.Windows.Forms.ToolStripButton()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.Label5 = New System.Windows.Forms.Label()
    Me.txtPolisnumber = New System.Windows.Forms.TextBox()
    Me.cbVendor = New System.Windows.Forms.ComboBox()
    Me.dtFrom = New System.Windows.Forms.DateTimePicker()
    Me.dtTill = New System.Windows.Forms.DateTimePicker()
    Me.txtInfo = New System.Windows.Forms.TextBox()
    Me.txtExtra = New System.Windows.Forms.TextBox()
    Me.btCalendar = New System.Windows.Forms.Button()
    Me.ToolStrip1.SuspendLayout()
    Me.SuspendLayout()
    '
    'ToolStrip1
    '
    Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
    Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
    Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btNew, Me.btSave, Me.btDelete, Me.ToolStripSeparator1, Me.btFirst, Me.btPrevious, Me.txtPolisID, Me.ToolStripButton6, Me.btLast, Me.ToolStripSeparator2, Me.btPrint, Me.btPreview, Me.ToolStripSeparator3, Me.btnmOK, Me.btnmCancel})
    Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
    Me.ToolStrip1.Name = "ToolStrip1"
    Me.ToolStrip1.Size = New System.Drawing.Size(530, 39)
    Me.ToolStrip1.TabIndex = 16
    Me.ToolStrip1.Text = "ToolStrip1"
    '
    'btNew
    '
    Me.btNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btNew.Image = My.Resources.Resources.new_32
    Me.btNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btNew.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btNew.Name = "btNew"
    Me.btNew.Size = New System.Drawing.Size(36, 36)
    Me.btNew.Text = "Nieuw"
    '
    'btSave
    '
    Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btSave.Image = My.Resources.Resources.save_32
    Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btSave.Name = "btSave"
    Me.btSave.Size = New System.Drawing.Size(36, 36)
    Me.btSave.Text = "Bewaren"
    '
    'btDelete
    '
    Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btDelete.Image = My.Resources.Resources.waste_32
    Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btDelete.Name = "btDelete"
    Me.btDelete.Size = New System.Drawing.Size(36, 36)
    Me.btDelete.Text = "verwijderen"
    '
    'ToolStripSeparator1
    '
    Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
    Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
    '
    'btFirst
    '
    Me.btFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btFirst.Image = My.Resources.Resources.first_32
    Me.btFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btFirst.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btFirst.Name = "btFirst"
    Me.btFirst.Size = New System.Drawing.Size(36, 36)
    Me.btFirst.Text = "Eerste"
    '
    'btPrevious
    '
    Me.btPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btPrevious.Image = My.Resources.Resources.previous_32
    Me.btPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btPrevious.Name = "btPrevious"
    Me.btPrevious.Size = New System.Drawing.Size(36, 36)
    Me.btPrevious.Text = "Vorige"
    '
    'txtPolisID
    '
    Me.txtPolisID.BackColor = System.Drawing.Color.White
    Me.txtPolisID.Name = "txtPolisID"
    Me.txtPolisID.ReadOnly = True
    Me.txtPolisID.Size = New System.Drawing.Size(100, 39)
    Me.txtPolisID.Text = "*/*"
    Me.txtPolisID.TextBoxTextAlign = System.Windows.Forms.HorizontalAlignment.Center
    '
    'ToolStripButton6
    '
    Me.ToolStripButton6.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.ToolStripButton6.Image = My.Resources.Resources.next_32
    Me.ToolStripButton6.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.ToolStripButton6.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.ToolStripButton6.Name = "ToolStripButton6"
    Me.ToolStripButton6.Size = New System.Drawing.Size(36, 36)
    Me.ToolStripButton6.Text = "Volgende"
    '
    'btLast
    '
    Me.btLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btLast.Image = My.Resources.Resources.last_32
    Me.btLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btLast.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btLast.Name = "btLast"
    Me.btLast.Size = New System.Drawing.Size(36, 36)
    Me.btLast.Text = "Laatste"
    '
    'ToolStripSeparator2
    '
    Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
    Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
    '
    'btPrint
    '
    Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btPrint.Image = My.Resources.Resources.print_32
    Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btPrint.Name = "btPrint"
    Me.btPrint.Size = New System.Drawing.Size(36, 36)
    Me.btPrint.Text = "Afdrukken"
    '
    'btPreview
    '
    Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btPreview.Image = My.Resources.Resources.preview_32
    Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btPreview.Name = "btPreview"
    Me.btPreview.Size = New System.Drawing.Size(36, 36)
    Me.btPreview.Text = "Afdrukboorbeeld"
    '
    'ToolStripSeparator3
    '
    Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
    Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
    '
    'btnmOK
    '
    Me.btnmOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnmOK.Image = My.Resources.Resources.ok_32
    Me.btnmOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnmOK.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnmOK.Name = "btnmOK"
    Me.btnmOK.Size = New System.Drawing.Size(36, 36)
    Me.btnmOK.Text = "ToolStripButton1"
    '
    'btnmCancel
    '
    Me.btnmCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
    Me.btnmCancel.Image = My.Resources.Resources.cancel_32
    Me.btnmCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
    Me.btnmCancel.ImageTransparentColor = System.Drawing.Color.Magenta
    Me.btnmCancel.Name = "btnmCancel"
    Me.btnmCancel.Size = New System.Drawing.Size(36, 36)
    Me.btnmCancel.Text = "ToolStripButton2"
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(23, 56)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(66, 13)
    Me.Label1.TabIndex = 17
    Me.Label1.Text = "Polisnummer"
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(23, 89)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(70, 13)
    Me.Label2.TabIndex = 18
    Me.Label2.Text = "Maatschappij"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.Location = New System.Drawing.Point(23, 129)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(58, 13)
    Me.Label3.TabIndex = 19
    Me.Label3.Text = "Geldig van"
    '
    'Label4
    '
    Me.Label4.AutoSize = True
    Me.Label4.Location = New System.Drawing.Point(23, 164)
    Me.Label4.Name = "Label4"
    Me.Label4.Size = New System.Drawing.Size(52, 13)
    Me.Label4.TabIndex = 20
    Me.Label4.Text = "Geldig tot"
    '
    'Label5
    '
    Me.Label5.AutoSize = True
    Me.Label5.Location = New System.Drawing.Point(23, 200)
    Me.Label5.Name = "Label5"
    Me.Label5.Size = New System.Drawing.Size(25, 13)
    Me.Label5.TabIndex = 21
    Me.Label5.Text = "Info"
    '
    'txtPolisnumber
    '
    Me.txtPolisnumber.Location = New System.Drawing.Point(119, 53)
    Me.txtPolisnumber.MaxLength = 32
    Me.txtPolisnumber.Name = "txtPolisnumber"
    Me.txtPolisnumber.Size = New System.Drawing.Size(223, 20)
    Me.txtPolisnumber.TabIndex = 22
    '
    'cbVendor
    '
    Me.cbVendor.FormattingEnabled = True
    Me.cbVendor.Location = New System.Drawing.Point(119, 86)
    Me.cbVendor.MaxLength = 32
    Me.cbVendor.Name = "cbVendor"
    Me.cbVendor.Size = New System.Drawing.Size(223, 21)
    Me.cbVendor.TabIndex = 23
    '
    'dtFrom
    '
    Me.dtFrom.Location = New System.Drawing.Point(119, 125)
    Me.dtFrom.Name = "dtFrom"
    Me.dtFrom.Size = New System.Drawing.Size(223, 20)
    Me.dtFrom.TabIndex = 24
    '
    'dtTill
    '
    Me.dtTill.Location = New System.Drawing.Point(120, 164)
    Me.dtTill.Name = "dtTill"
    Me.dtTill.Size = New System.Drawing.Size(222, 20)
    Me.dtTill.TabIndex = 25
    '
    'txtInfo
    '
    Me.txtInfo.Location = New System.Drawing.Point(29, 226)
    Me.txtInfo.MaxLength = 255
    Me.txtInfo.Multiline = True
    Me.txtInfo.Name = "txtInfo"
    Me.txtInfo.Size = New System.Drawing.Size(489, 110)
    Me.txtInfo.TabIndex = 26
    '
    'txtExtra
    '
    Me.txtExtra.Location = New System.Drawing.Point(29, 342)
    Me.txtExtra.MaxLength = 255
    Me.txtExtra.Multiline = True
    Me.txtExtra.Name = "txtExtra"
    Me.txtExtra.Size = New System.Drawing.Size(489, 110)
    Me.txtExtra.TabIndex = 27
    '
    'btCalendar
    '
    Me.btCalendar.Image = My.Resources.Resources.kalender_32
    Me.btCalendar.Location = New System.Drawing.Point(359, 138)
    Me.btCalendar.Name = "btCalendar"
    Me.btCalendar.Size = New System.Drawing.Size(52, 39)
    Me.btCalendar.TabIndex = 28
    Me.btCalendar.UseVisualStyleBackColor = True
    '
    'frmAssurance
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(530, 471)
    Me.Controls.Add(Me.btCalendar)
    Me.Controls.Add(Me.txtExtra)
    Me.Controls.Add(Me.txtInfo)
    Me.Controls.Add(Me.dtTill)
    Me.Controls.Add(Me.dtFrom)
    Me.Controls.Add(Me.cbVendor)
    Me.Controls.Add(Me.txtPolisnumber)
    Me.Controls.Add(Me.Label5)
    Me.Controls.Add(Me.Label4)
    Me.Controls.Add(Me.Label3)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.ToolStrip1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmAssurance"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Verzekeringen"
    Me.ToolStrip1.ResumeLayout(False)
    Me.ToolStrip1.PerformLayout()
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
  Friend WithEvents btNew As System.Windows.Forms.ToolStripButton
  Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
  Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btFirst As System.Windows.Forms.ToolStripButton
  Friend WithEvents btPrevious As System.Windows.Forms.ToolStripButton
  Friend WithEvents txtPolisID As System.Windows.Forms.ToolStripTextBox
  Friend WithEvents ToolStripButton6 As System.Windows.Forms.ToolStripButton
  Friend WithEvents btLast As System.Windows.Forms.ToolStripButton
  Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
  Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents Label5 As System.Windows.Forms.Label
  Friend WithEvents txtPolisnumber As System.Windows.Forms.TextBox
  Friend WithEvents cbVendor As System.Windows.Forms.ComboBox
  Friend WithEvents dtFrom As System.Windows.Forms.DateTimePicker
  Friend WithEvents dtTill As System.Windows.Forms.DateTimePicker
  Friend WithEvents txtInfo As System.Windows.Forms.TextBox
  Friend WithEvents txtExtra As System.Windows.Forms.TextBox
  Friend WithEvents btCalendar As System.Windows.Forms.Button
  Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
  Friend WithEvents btnmOK As System.Windows.Forms.ToolStripButton
  Friend WithEvents btnmCancel As System.Windows.Forms.ToolStripButton
End Class
