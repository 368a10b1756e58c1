<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddProject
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
        Me.components = New System.ComponentModel.Container
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.opt1 = New System.Windows.Forms.RadioButton
        Me.opt2 = New System.Windows.Forms.RadioButton
        Me.opt3 = New System.Windows.Forms.RadioButton
        Me.opt4 = New System.Windows.Forms.RadioButton
        Me.opt5 = New System.Windows.Forms.RadioButton
        Me.opt6 = New System.Windows.Forms.RadioButton
        Me.opt7 = New System.Windows.Forms.RadioButton
        Me.opt8 = New System.Windows.Forms.RadioButton
        Me.opt9 = New System.Windows.Forms.RadioButton
        Me.opt10 = New System.Windows.Forms.RadioButton
        Me.opt11 = New System.Windows.Forms.RadioButton
        Me.opt12 = New System.Windows.Forms.RadioButton
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtDescription1 = New System.Windows.Forms.TextBox
        Me.txtDescription2 = New System.Windows.Forms.TextBox
        Me.dtfrom = New System.Windows.Forms.DateTimePicker
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbFrom = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.cbDuration = New System.Windows.Forms.ComboBox
        Me.txtproject = New System.Windows.Forms.TextBox
        Me.txtcustomer = New System.Windows.Forms.TextBox
        Me.btSelectCustomer = New System.Windows.Forms.Button
        Me.txtMembers = New System.Windows.Forms.TextBox
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(46, 13)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Project :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(9, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(34, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Klant:"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(36, 13)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Door :"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 143)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 13)
        Me.Label4.TabIndex = 22
        Me.Label4.Tag = ""
        Me.Label4.Text = "Type :"
        '
        'opt1
        '
        Me.opt1.AutoSize = True
        Me.opt1.Checked = True
        Me.opt1.Location = New System.Drawing.Point(52, 141)
        Me.opt1.Name = "opt1"
        Me.opt1.Size = New System.Drawing.Size(34, 17)
        Me.opt1.TabIndex = 23
        Me.opt1.TabStop = True
        Me.opt1.Text = "1 "
        Me.opt1.UseVisualStyleBackColor = True
        '
        'opt2
        '
        Me.opt2.AutoSize = True
        Me.opt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.opt2.Location = New System.Drawing.Point(105, 141)
        Me.opt2.Name = "opt2"
        Me.opt2.Size = New System.Drawing.Size(34, 17)
        Me.opt2.TabIndex = 24
        Me.opt2.Text = "2 "
        Me.opt2.UseVisualStyleBackColor = False
        '
        'opt3
        '
        Me.opt3.AutoSize = True
        Me.opt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.opt3.Location = New System.Drawing.Point(179, 141)
        Me.opt3.Name = "opt3"
        Me.opt3.Size = New System.Drawing.Size(34, 17)
        Me.opt3.TabIndex = 25
        Me.opt3.Text = "3 "
        Me.opt3.UseVisualStyleBackColor = False
        '
        'opt4
        '
        Me.opt4.AutoSize = True
        Me.opt4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.opt4.Location = New System.Drawing.Point(240, 141)
        Me.opt4.Name = "opt4"
        Me.opt4.Size = New System.Drawing.Size(34, 17)
        Me.opt4.TabIndex = 26
        Me.opt4.Text = "4 "
        Me.opt4.UseVisualStyleBackColor = False
        '
        'opt5
        '
        Me.opt5.AutoSize = True
        Me.opt5.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.opt5.Location = New System.Drawing.Point(316, 141)
        Me.opt5.Name = "opt5"
        Me.opt5.Size = New System.Drawing.Size(34, 17)
        Me.opt5.TabIndex = 27
        Me.opt5.Text = "5 "
        Me.opt5.UseVisualStyleBackColor = False
        '
        'opt6
        '
        Me.opt6.AutoSize = True
        Me.opt6.BackColor = System.Drawing.Color.Red
        Me.opt6.Location = New System.Drawing.Point(378, 141)
        Me.opt6.Name = "opt6"
        Me.opt6.Size = New System.Drawing.Size(34, 17)
        Me.opt6.TabIndex = 28
        Me.opt6.Text = "6 "
        Me.opt6.UseVisualStyleBackColor = False
        '
        'opt7
        '
        Me.opt7.AutoSize = True
        Me.opt7.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.opt7.Location = New System.Drawing.Point(52, 164)
        Me.opt7.Name = "opt7"
        Me.opt7.Size = New System.Drawing.Size(34, 17)
        Me.opt7.TabIndex = 29
        Me.opt7.Text = "7 "
        Me.opt7.UseVisualStyleBackColor = False
        '
        'opt8
        '
        Me.opt8.AutoSize = True
        Me.opt8.BackColor = System.Drawing.Color.Cyan
        Me.opt8.Location = New System.Drawing.Point(105, 164)
        Me.opt8.Name = "opt8"
        Me.opt8.Size = New System.Drawing.Size(34, 17)
        Me.opt8.TabIndex = 30
        Me.opt8.Text = "8 "
        Me.opt8.UseVisualStyleBackColor = False
        '
        'opt9
        '
        Me.opt9.AutoSize = True
        Me.opt9.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.opt9.Location = New System.Drawing.Point(179, 164)
        Me.opt9.Name = "opt9"
        Me.opt9.Size = New System.Drawing.Size(34, 17)
        Me.opt9.TabIndex = 31
        Me.opt9.Text = "9 "
        Me.opt9.UseVisualStyleBackColor = False
        '
        'opt10
        '
        Me.opt10.AutoSize = True
        Me.opt10.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.opt10.Location = New System.Drawing.Point(240, 164)
        Me.opt10.Name = "opt10"
        Me.opt10.Size = New System.Drawing.Size(37, 17)
        Me.opt10.TabIndex = 32
        Me.opt10.Text = "10"
        Me.opt10.UseVisualStyleBackColor = False
        '
        'opt11
        '
        Me.opt11.AutoSize = True
        Me.opt11.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.opt11.Location = New System.Drawing.Point(316, 164)
        Me.opt11.Name = "opt11"
        Me.opt11.Size = New System.Drawing.Size(37, 17)
        Me.opt11.TabIndex = 33
        Me.opt11.Text = "11"
        Me.opt11.UseVisualStyleBackColor = False
        '
        'opt12
        '
        Me.opt12.AutoSize = True
        Me.opt12.BackColor = System.Drawing.Color.FromArgb(CType(CType(215, Byte), Integer), CType(CType(236, Byte), Integer), CType(CType(62, Byte), Integer))
        Me.opt12.Location = New System.Drawing.Point(378, 164)
        Me.opt12.Name = "opt12"
        Me.opt12.Size = New System.Drawing.Size(37, 17)
        Me.opt12.TabIndex = 34
        Me.opt12.Text = "12"
        Me.opt12.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(19, 259)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Omschrijving"
        '
        'txtDescription1
        '
        Me.txtDescription1.Location = New System.Drawing.Point(18, 275)
        Me.txtDescription1.MaxLength = 255
        Me.txtDescription1.Multiline = True
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.Size = New System.Drawing.Size(459, 92)
        Me.txtDescription1.TabIndex = 36
        '
        'txtDescription2
        '
        Me.txtDescription2.Location = New System.Drawing.Point(18, 382)
        Me.txtDescription2.MaxLength = 255
        Me.txtDescription2.Multiline = True
        Me.txtDescription2.Name = "txtDescription2"
        Me.txtDescription2.Size = New System.Drawing.Size(459, 92)
        Me.txtDescription2.TabIndex = 37
        '
        'dtfrom
        '
        Me.dtfrom.Location = New System.Drawing.Point(58, 202)
        Me.dtfrom.Name = "dtfrom"
        Me.dtfrom.Size = New System.Drawing.Size(132, 20)
        Me.dtfrom.TabIndex = 38
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(8, 202)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(44, 13)
        Me.Label6.TabIndex = 39
        Me.Label6.Tag = ""
        Me.Label6.Text = "Datum :"
        '
        'cbFrom
        '
        Me.cbFrom.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbFrom.FormattingEnabled = True
        Me.cbFrom.Items.AddRange(New Object() {"06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00"})
        Me.cbFrom.Location = New System.Drawing.Point(239, 202)
        Me.cbFrom.Name = "cbFrom"
        Me.cbFrom.Size = New System.Drawing.Size(93, 21)
        Me.cbFrom.TabIndex = 40
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(196, 205)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 13)
        Me.Label7.TabIndex = 41
        Me.Label7.Tag = ""
        Me.Label7.Text = "Van :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(347, 205)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(36, 13)
        Me.Label8.TabIndex = 42
        Me.Label8.Tag = ""
        Me.Label8.Text = "Duur :"
        '
        'cbDuration
        '
        Me.cbDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDuration.FormattingEnabled = True
        Me.cbDuration.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14"})
        Me.cbDuration.Location = New System.Drawing.Point(389, 205)
        Me.cbDuration.Name = "cbDuration"
        Me.cbDuration.Size = New System.Drawing.Size(47, 21)
        Me.cbDuration.TabIndex = 43
        '
        'txtproject
        '
        Me.txtproject.Location = New System.Drawing.Point(58, 46)
        Me.txtproject.Name = "txtproject"
        Me.txtproject.Size = New System.Drawing.Size(419, 20)
        Me.txtproject.TabIndex = 44
        Me.C1SuperTooltip1.SetToolTip(Me.txtproject, "project omschrijving")
        '
        'txtcustomer
        '
        Me.txtcustomer.BackColor = System.Drawing.Color.White
        Me.txtcustomer.Location = New System.Drawing.Point(59, 77)
        Me.txtcustomer.Name = "txtcustomer"
        Me.txtcustomer.ReadOnly = True
        Me.txtcustomer.Size = New System.Drawing.Size(377, 20)
        Me.txtcustomer.TabIndex = 45
        Me.C1SuperTooltip1.SetToolTip(Me.txtcustomer, "gekoppelde klant, optioneel")
        '
        'btSelectCustomer
        '
        Me.btSelectCustomer.Location = New System.Drawing.Point(444, 75)
        Me.btSelectCustomer.Name = "btSelectCustomer"
        Me.btSelectCustomer.Size = New System.Drawing.Size(32, 21)
        Me.btSelectCustomer.TabIndex = 46
        Me.btSelectCustomer.Text = "..."
        Me.btSelectCustomer.UseVisualStyleBackColor = True
        '
        'txtMembers
        '
        Me.txtMembers.Location = New System.Drawing.Point(59, 102)
        Me.txtMembers.Name = "txtMembers"
        Me.txtMembers.Size = New System.Drawing.Size(376, 20)
        Me.txtMembers.TabIndex = 47
        Me.C1SuperTooltip1.SetToolTip(Me.txtMembers, "namen, gescheiden door een ;")
        '
        'C1SuperTooltip1
        '
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.MelteVik.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(499, 39)
        Me.ToolStrip1.TabIndex = 48
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.MelteVik.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.MelteVik.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'frmAddProject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(499, 499)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtMembers)
        Me.Controls.Add(Me.btSelectCustomer)
        Me.Controls.Add(Me.txtcustomer)
        Me.Controls.Add(Me.txtproject)
        Me.Controls.Add(Me.cbDuration)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cbFrom)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.dtfrom)
        Me.Controls.Add(Me.txtDescription2)
        Me.Controls.Add(Me.txtDescription1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.opt12)
        Me.Controls.Add(Me.opt11)
        Me.Controls.Add(Me.opt10)
        Me.Controls.Add(Me.opt9)
        Me.Controls.Add(Me.opt8)
        Me.Controls.Add(Me.opt7)
        Me.Controls.Add(Me.opt6)
        Me.Controls.Add(Me.opt5)
        Me.Controls.Add(Me.opt4)
        Me.Controls.Add(Me.opt3)
        Me.Controls.Add(Me.opt2)
        Me.Controls.Add(Me.opt1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddProject"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Project"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents opt1 As System.Windows.Forms.RadioButton
    Friend WithEvents opt2 As System.Windows.Forms.RadioButton
    Friend WithEvents opt3 As System.Windows.Forms.RadioButton
    Friend WithEvents opt4 As System.Windows.Forms.RadioButton
    Friend WithEvents opt5 As System.Windows.Forms.RadioButton
    Friend WithEvents opt6 As System.Windows.Forms.RadioButton
    Friend WithEvents opt7 As System.Windows.Forms.RadioButton
    Friend WithEvents opt8 As System.Windows.Forms.RadioButton
    Friend WithEvents opt9 As System.Windows.Forms.RadioButton
    Friend WithEvents opt10 As System.Windows.Forms.RadioButton
    Friend WithEvents opt11 As System.Windows.Forms.RadioButton
    Friend WithEvents opt12 As System.Windows.Forms.RadioButton
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtDescription1 As System.Windows.Forms.TextBox
    Friend WithEvents txtDescription2 As System.Windows.Forms.TextBox
    Friend WithEvents dtfrom As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbFrom As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbDuration As System.Windows.Forms.ComboBox
    Friend WithEvents txtproject As System.Windows.Forms.TextBox
    Friend WithEvents txtcustomer As System.Windows.Forms.TextBox
    Friend WithEvents btSelectCustomer As System.Windows.Forms.Button
    Friend WithEvents txtMembers As System.Windows.Forms.TextBox
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton

End Class
