<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAppointement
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAppointement))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtSubject = New System.Windows.Forms.TextBox()
        Me.txtLocation = New System.Windows.Forms.TextBox()
        Me.dtDate = New System.Windows.Forms.DateTimePicker()
        Me.cbtime = New System.Windows.Forms.ComboBox()
        Me.cbDuration = New System.Windows.Forms.ComboBox()
        Me.txtBody = New System.Windows.Forms.TextBox()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.txtReservation = New System.Windows.Forms.TextBox()
        Me.rbLow = New System.Windows.Forms.RadioButton()
        Me.rbNormal = New System.Windows.Forms.RadioButton()
        Me.rbHigh = New System.Windows.Forms.RadioButton()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.cbType = New System.Windows.Forms.ComboBox()
        Me.chkDismiss = New System.Windows.Forms.CheckBox()
        Me.chkReminder = New System.Windows.Forms.CheckBox()
        Me.btReservation = New System.Windows.Forms.Button()
        Me.btCustomer = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btnew = New System.Windows.Forms.ToolStripButton()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbUsers = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btmnCustomer = New System.Windows.Forms.ToolStripButton()
        Me.btmnReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(65, 13)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Onderwerp :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 74)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Locatie :"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 172)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(29, 13)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Start"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(347, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(30, 13)
        Me.Label4.TabIndex = 23
        Me.Label4.Text = "Duur"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 199)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(67, 13)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Omschrijving"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(15, 422)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(78, 13)
        Me.Label6.TabIndex = 25
        Me.Label6.Text = "Gelinkte klant :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(15, 455)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(101, 13)
        Me.Label7.TabIndex = 26
        Me.Label7.Text = "Gelinkte reservering"
        '
        'txtSubject
        '
        Me.txtSubject.Location = New System.Drawing.Point(89, 44)
        Me.txtSubject.Name = "txtSubject"
        Me.txtSubject.Size = New System.Drawing.Size(450, 20)
        Me.txtSubject.TabIndex = 27
        '
        'txtLocation
        '
        Me.txtLocation.Location = New System.Drawing.Point(91, 72)
        Me.txtLocation.Name = "txtLocation"
        Me.txtLocation.Size = New System.Drawing.Size(448, 20)
        Me.txtLocation.TabIndex = 28
        '
        'dtDate
        '
        Me.dtDate.Location = New System.Drawing.Point(52, 171)
        Me.dtDate.Name = "dtDate"
        Me.dtDate.Size = New System.Drawing.Size(190, 20)
        Me.dtDate.TabIndex = 29
        '
        'cbtime
        '
        Me.cbtime.BackColor = System.Drawing.Color.White
        Me.cbtime.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbtime.FormattingEnabled = True
        Me.cbtime.Items.AddRange(New Object() {"00:00", "00:15", "00:30", "00:45", "01:00", "01:15", "01:30", "01:45", "02:00", "02:15", "02:30", "02:45", "03:00", "03:15", "03:30", "03:45", "04:00", "04:15", "04:30", "04:45", "05:00", "05:15", "05:30", "05:45", "06:00", "06:15", "06:30", "06:45", "07:00", "07:15", "07:30", "07:45", "08:00", "08:15", "08:30", "08:45", "09:00", "09:15", "09:30", "09:45", "10:00", "10:15", "10:30", "10:45", "11:00", "11:15", "11:30", "11:45", "12:00", "12:15", "12:30", "12:45", "13:00", "13:15", "13:30", "13:45", "14:00", "14:15", "14:30", "14:45", "15:00", "15:15", "15:30", "15:45", "16:00", "16:15", "16:30", "16:45", "17:00", "17:15", "17:30", "17:45", "18:00", "18:15", "18:30", "18:45", "19:00", "19:15", "19:30", "19:45", "20:00", "20:15", "20:30", "20:45", "21:00", "21:15", "21:30", "21:45", "22:00", "22:15", "22:30", "22:45", "23:00", "23:15", "23:30", "23:45"})
        Me.cbtime.Location = New System.Drawing.Point(256, 169)
        Me.cbtime.Name = "cbtime"
        Me.cbtime.Size = New System.Drawing.Size(76, 21)
        Me.cbtime.TabIndex = 30
        '
        'cbDuration
        '
        Me.cbDuration.BackColor = System.Drawing.Color.White
        Me.cbDuration.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDuration.FormattingEnabled = True
        Me.cbDuration.Items.AddRange(New Object() {"00:15", "00:30", "00:45", "01:00", "01:15", "01:30", "01:45", "02:00", "02:15", "02:30", "02:45", "03:00", "03:15", "03:30", "03:45", "04:00", "04:15", "04:30", "04:45", "05:00", "05:15", "05:30", "05:45", "06:00", "06:15", "06:30", "06:45", "07:00", "07:15", "07:30", "07:45", "08:00", "08:15", "08:30", "08:45", "09:00", "09:15", "09:30", "09:45", "10:00", "10:15", "10:30", "10:45", "11:00", "11:15", "11:30", "11:45", "12:00"})
        Me.cbDuration.Location = New System.Drawing.Point(382, 172)
        Me.cbDuration.Name = "cbDuration"
        Me.cbDuration.Size = New System.Drawing.Size(91, 21)
        Me.cbDuration.TabIndex = 31
        '
        'txtBody
        '
        Me.txtBody.Location = New System.Drawing.Point(18, 215)
        Me.txtBody.Multiline = True
        Me.txtBody.Name = "txtBody"
        Me.txtBody.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtBody.Size = New System.Drawing.Size(521, 191)
        Me.txtBody.TabIndex = 32
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.Color.White
        Me.txtCustomer.Location = New System.Drawing.Point(122, 419)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(351, 20)
        Me.txtCustomer.TabIndex = 33
        '
        'txtReservation
        '
        Me.txtReservation.BackColor = System.Drawing.Color.White
        Me.txtReservation.Location = New System.Drawing.Point(122, 452)
        Me.txtReservation.Name = "txtReservation"
        Me.txtReservation.ReadOnly = True
        Me.txtReservation.Size = New System.Drawing.Size(351, 20)
        Me.txtReservation.TabIndex = 34
        '
        'rbLow
        '
        Me.rbLow.AutoSize = True
        Me.rbLow.Location = New System.Drawing.Point(91, 98)
        Me.rbLow.Name = "rbLow"
        Me.rbLow.Size = New System.Drawing.Size(49, 17)
        Me.rbLow.TabIndex = 37
        Me.rbLow.Text = "Laag"
        Me.rbLow.UseVisualStyleBackColor = True
        '
        'rbNormal
        '
        Me.rbNormal.AutoSize = True
        Me.rbNormal.Checked = True
        Me.rbNormal.Location = New System.Drawing.Point(91, 119)
        Me.rbNormal.Name = "rbNormal"
        Me.rbNormal.Size = New System.Drawing.Size(64, 17)
        Me.rbNormal.TabIndex = 38
        Me.rbNormal.TabStop = True
        Me.rbNormal.Text = "Normaal"
        Me.rbNormal.UseVisualStyleBackColor = True
        '
        'rbHigh
        '
        Me.rbHigh.AutoSize = True
        Me.rbHigh.Location = New System.Drawing.Point(91, 142)
        Me.rbHigh.Name = "rbHigh"
        Me.rbHigh.Size = New System.Drawing.Size(51, 17)
        Me.rbHigh.TabIndex = 39
        Me.rbHigh.Text = "Hoog"
        Me.rbHigh.UseVisualStyleBackColor = True
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(15, 121)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(73, 13)
        Me.Label8.TabIndex = 40
        Me.Label8.Text = "Belangrijkheid"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(183, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(40, 13)
        Me.Label9.TabIndex = 41
        Me.Label9.Text = "Type : "
        '
        'cbType
        '
        Me.cbType.BackColor = System.Drawing.Color.White
        Me.cbType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbType.FormattingEnabled = True
        Me.cbType.Location = New System.Drawing.Point(223, 97)
        Me.cbType.Name = "cbType"
        Me.cbType.Size = New System.Drawing.Size(149, 21)
        Me.cbType.TabIndex = 42
        '
        'chkDismiss
        '
        Me.chkDismiss.AutoSize = True
        Me.chkDismiss.Location = New System.Drawing.Point(292, 133)
        Me.chkDismiss.Name = "chkDismiss"
        Me.chkDismiss.Size = New System.Drawing.Size(74, 17)
        Me.chkDismiss.TabIndex = 43
        Me.chkDismiss.Text = "Afgewerkt"
        Me.chkDismiss.UseVisualStyleBackColor = True
        '
        'chkReminder
        '
        Me.chkReminder.AutoSize = True
        Me.chkReminder.Checked = True
        Me.chkReminder.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReminder.Location = New System.Drawing.Point(188, 133)
        Me.chkReminder.Name = "chkReminder"
        Me.chkReminder.Size = New System.Drawing.Size(80, 17)
        Me.chkReminder.TabIndex = 44
        Me.chkReminder.Text = "Herinnering"
        Me.chkReminder.UseVisualStyleBackColor = True
        '
        'btReservation
        '
        Me.btReservation.Image = My.Resources.Resources.reservation_32
        Me.btReservation.Location = New System.Drawing.Point(479, 447)
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(47, 30)
        Me.btReservation.TabIndex = 36
        Me.btReservation.UseVisualStyleBackColor = True
        '
        'btCustomer
        '
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.Location = New System.Drawing.Point(479, 413)
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(47, 30)
        Me.btCustomer.TabIndex = 35
        Me.btCustomer.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btnew, Me.btSave, Me.btDelete, Me.ToolStripSeparator2, Me.btPrint, Me.btPreview, Me.ToolStripSeparator3, Me.ToolStripLabel1, Me.cbUsers, Me.ToolStripSeparator1, Me.btmnCustomer, Me.btmnReservation, Me.ToolStripSeparator4, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(560, 39)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btnew
        '
        Me.btnew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btnew.Image = My.Resources.Resources.new_32
        Me.btnew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btnew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btnew.Name = "btnew"
        Me.btnew.Size = New System.Drawing.Size(36, 36)
        Me.btnew.Text = "Nieuw"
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
        Me.btDelete.Text = "Agendapunt verwijderen"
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
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(64, 36)
        Me.ToolStripLabel1.Text = "Gebruiker :"
        '
        'cbUsers
        '
        Me.cbUsers.Name = "cbUsers"
        Me.cbUsers.Size = New System.Drawing.Size(121, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        Me.ToolStripSeparator1.Visible = False
        '
        'btmnCustomer
        '
        Me.btmnCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnCustomer.Image = My.Resources.Resources.customer_32
        Me.btmnCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnCustomer.Name = "btmnCustomer"
        Me.btmnCustomer.Size = New System.Drawing.Size(36, 36)
        Me.btmnCustomer.Text = "Klant"
        Me.btmnCustomer.Visible = False
        '
        'btmnReservation
        '
        Me.btmnReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnReservation.Image = My.Resources.Resources.reservation_32
        Me.btmnReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnReservation.Name = "btmnReservation"
        Me.btmnReservation.Size = New System.Drawing.Size(36, 36)
        Me.btmnReservation.Text = "Reservering"
        Me.btmnReservation.Visible = False
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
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
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "annuleren"
        '
        'frmAppointement
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(560, 558)
        Me.Controls.Add(Me.chkReminder)
        Me.Controls.Add(Me.chkDismiss)
        Me.Controls.Add(Me.cbType)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.rbHigh)
        Me.Controls.Add(Me.rbNormal)
        Me.Controls.Add(Me.rbLow)
        Me.Controls.Add(Me.btReservation)
        Me.Controls.Add(Me.btCustomer)
        Me.Controls.Add(Me.txtReservation)
        Me.Controls.Add(Me.txtCustomer)
        Me.Controls.Add(Me.txtBody)
        Me.Controls.Add(Me.cbDuration)
        Me.Controls.Add(Me.cbtime)
        Me.Controls.Add(Me.dtDate)
        Me.Controls.Add(Me.txtLocation)
        Me.Controls.Add(Me.txtSubject)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAppointement"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Agendapunt"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtSubject As System.Windows.Forms.TextBox
    Friend WithEvents txtLocation As System.Windows.Forms.TextBox
    Friend WithEvents dtDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents cbtime As System.Windows.Forms.ComboBox
    Friend WithEvents cbDuration As System.Windows.Forms.ComboBox
    Friend WithEvents txtBody As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents txtReservation As System.Windows.Forms.TextBox
    Friend WithEvents btCustomer As System.Windows.Forms.Button
    Friend WithEvents btReservation As System.Windows.Forms.Button
    Friend WithEvents rbLow As System.Windows.Forms.RadioButton
    Friend WithEvents rbNormal As System.Windows.Forms.RadioButton
    Friend WithEvents rbHigh As System.Windows.Forms.RadioButton
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cbUsers As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btmnCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btmnReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cbType As System.Windows.Forms.ComboBox
    Friend WithEvents chkDismiss As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnew As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkReminder As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
