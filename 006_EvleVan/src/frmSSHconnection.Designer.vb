<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSSHconnection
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
		Me.components = New System.ComponentModel.Container()
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSSHconnection))
		Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
		Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
		Me.btok = New System.Windows.Forms.ToolStripButton()
		Me.btcancel = New System.Windows.Forms.ToolStripButton()
		Me.chkSSH = New System.Windows.Forms.CheckBox()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.txtSSHUser = New System.Windows.Forms.TextBox()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.txtSSHpwd = New System.Windows.Forms.TextBox()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.pnSSHServerPort = New System.Windows.Forms.NumericUpDown()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.Label5 = New System.Windows.Forms.Label()
		Me.Label6 = New System.Windows.Forms.Label()
		Me.Label8 = New System.Windows.Forms.Label()
		Me.txtSSHserveradress = New System.Windows.Forms.TextBox()
		Me.txtsshdatabaselocation = New System.Windows.Forms.TextBox()
		Me.pnsshdatabaseport = New System.Windows.Forms.NumericUpDown()
		Me.pnSSHlistenport = New System.Windows.Forms.NumericUpDown()
		Me.chkPutty = New System.Windows.Forms.CheckBox()
		Me.ToolStrip1.SuspendLayout()
		CType(Me.pnSSHServerPort, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnsshdatabaseport, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.pnSSHlistenport, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'ToolStrip1
		'
		Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
		Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
		Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
		Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtSave, Me.btok, Me.btcancel})
		Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
		Me.ToolStrip1.Name = "ToolStrip1"
		Me.ToolStrip1.Size = New System.Drawing.Size(435, 39)
		Me.ToolStrip1.TabIndex = 13
		Me.ToolStrip1.Text = "ToolStrip1"
		'
		'mnbtSave
		'
		Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.mnbtSave.Image = Global.EvleVan.My.Resources.Resources.save_32
		Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.mnbtSave.Name = "mnbtSave"
		Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
		Me.mnbtSave.Text = "Save"
		Me.mnbtSave.ToolTipText = "Bewaren"
		'
		'btok
		'
		Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btok.Image = Global.EvleVan.My.Resources.Resources.ok_32
		Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btok.Name = "btok"
		Me.btok.Size = New System.Drawing.Size(36, 36)
		Me.btok.Text = "ok"
		'
		'btcancel
		'
		Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
		Me.btcancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
		Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
		Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
		Me.btcancel.Name = "btcancel"
		Me.btcancel.Size = New System.Drawing.Size(36, 36)
		Me.btcancel.Text = "Annuleren"
		'
		'chkSSH
		'
		Me.chkSSH.AutoSize = True
		Me.chkSSH.Location = New System.Drawing.Point(24, 55)
		Me.chkSSH.Name = "chkSSH"
		Me.chkSSH.Size = New System.Drawing.Size(251, 21)
		Me.chkSSH.TabIndex = 14
		Me.chkSSH.Text = "Activeer SSH beveiligde verbinding"
		Me.ToolTip1.SetToolTip(Me.chkSSH, resources.GetString("chkSSH.ToolTip"))
		Me.chkSSH.UseVisualStyleBackColor = True
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(21, 181)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(103, 17)
		Me.Label1.TabIndex = 15
		Me.Label1.Text = "SSH Gebruiker"
		'
		'txtSSHUser
		'
		Me.txtSSHUser.Location = New System.Drawing.Point(152, 178)
		Me.txtSSHUser.Name = "txtSSHUser"
		Me.txtSSHUser.Size = New System.Drawing.Size(271, 22)
		Me.txtSSHUser.TabIndex = 16
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(21, 213)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(101, 17)
		Me.Label2.TabIndex = 17
		Me.Label2.Text = "SSH paswoord"
		'
		'txtSSHpwd
		'
		Me.txtSSHpwd.Location = New System.Drawing.Point(152, 210)
		Me.txtSSHpwd.Name = "txtSSHpwd"
		Me.txtSSHpwd.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtSSHpwd.Size = New System.Drawing.Size(271, 22)
		Me.txtSSHpwd.TabIndex = 18
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(21, 117)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(117, 17)
		Me.Label3.TabIndex = 19
		Me.Label3.Text = "SSH server poort"
		Me.ToolTip1.SetToolTip(Me.Label3, "Standaard = poort 22")
		'
		'pnSSHServerPort
		'
		Me.pnSSHServerPort.Location = New System.Drawing.Point(152, 115)
		Me.pnSSHServerPort.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
		Me.pnSSHServerPort.Name = "pnSSHServerPort"
		Me.pnSSHServerPort.Size = New System.Drawing.Size(86, 22)
		Me.pnSSHServerPort.TabIndex = 20
		Me.pnSSHServerPort.Value = New Decimal(New Integer() {22, 0, 0, 0})
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(21, 148)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(80, 17)
		Me.Label4.TabIndex = 21
		Me.Label4.Text = "SSH server"
		Me.ToolTip1.SetToolTip(Me.Label4, "Adress van de hostserver." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Meestal gelijk aan de normale verbi" & _
		"ndings server)")
		'
		'ToolTip1
		'
		Me.ToolTip1.AutomaticDelay = 750
		Me.ToolTip1.AutoPopDelay = 7500
		Me.ToolTip1.InitialDelay = 750
		Me.ToolTip1.ReshowDelay = 250
		'
		'Label5
		'
		Me.Label5.AutoSize = True
		Me.Label5.Location = New System.Drawing.Point(21, 281)
		Me.Label5.Name = "Label5"
		Me.Label5.Size = New System.Drawing.Size(124, 17)
		Me.Label5.TabIndex = 25
		Me.Label5.Text = "Database adress :"
		Me.ToolTip1.SetToolTip(Me.Label5, "Standaard localhost." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit kan anders zijn indien de SSH server ve" & _
		"rschillend is van de database server.")
		'
		'Label6
		'
		Me.Label6.AutoSize = True
		Me.Label6.Location = New System.Drawing.Point(21, 250)
		Me.Label6.Name = "Label6"
		Me.Label6.Size = New System.Drawing.Size(106, 17)
		Me.Label6.TabIndex = 23
		Me.Label6.Text = "Database poort"
		Me.ToolTip1.SetToolTip(Me.Label6, "Standaard = poort 3306 (mysql)")
		'
		'Label8
		'
		Me.Label8.AutoSize = True
		Me.Label8.Location = New System.Drawing.Point(21, 318)
		Me.Label8.Name = "Label8"
		Me.Label8.Size = New System.Drawing.Size(82, 17)
		Me.Label8.TabIndex = 27
		Me.Label8.Text = "locale poort"
		Me.ToolTip1.SetToolTip(Me.Label8, "Standaard = poort 3306 (mysql)")
		'
		'txtSSHserveradress
		'
		Me.txtSSHserveradress.Location = New System.Drawing.Point(152, 145)
		Me.txtSSHserveradress.Name = "txtSSHserveradress"
		Me.txtSSHserveradress.Size = New System.Drawing.Size(271, 22)
		Me.txtSSHserveradress.TabIndex = 22
		'
		'txtsshdatabaselocation
		'
		Me.txtsshdatabaselocation.Location = New System.Drawing.Point(152, 278)
		Me.txtsshdatabaselocation.Name = "txtsshdatabaselocation"
		Me.txtsshdatabaselocation.Size = New System.Drawing.Size(271, 22)
		Me.txtsshdatabaselocation.TabIndex = 26
		'
		'pnsshdatabaseport
		'
		Me.pnsshdatabaseport.Location = New System.Drawing.Point(152, 248)
		Me.pnsshdatabaseport.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
		Me.pnsshdatabaseport.Name = "pnsshdatabaseport"
		Me.pnsshdatabaseport.Size = New System.Drawing.Size(86, 22)
		Me.pnsshdatabaseport.TabIndex = 24
		Me.pnsshdatabaseport.Value = New Decimal(New Integer() {3306, 0, 0, 0})
		'
		'pnSSHlistenport
		'
		Me.pnSSHlistenport.Location = New System.Drawing.Point(152, 316)
		Me.pnSSHlistenport.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
		Me.pnSSHlistenport.Name = "pnSSHlistenport"
		Me.pnSSHlistenport.Size = New System.Drawing.Size(86, 22)
		Me.pnSSHlistenport.TabIndex = 28
		Me.pnSSHlistenport.Value = New Decimal(New Integer() {3306, 0, 0, 0})
		'
		'chkPutty
		'
		Me.chkPutty.AutoSize = True
		Me.chkPutty.Location = New System.Drawing.Point(24, 82)
		Me.chkPutty.Name = "chkPutty"
		Me.chkPutty.Size = New System.Drawing.Size(239, 21)
		Me.chkPutty.TabIndex = 29
		Me.chkPutty.Text = "Snelle SSH verbinding (via Putty)"
		Me.ToolTip1.SetToolTip(Me.chkPutty, resources.GetString("chkPutty.ToolTip"))
		Me.chkPutty.UseVisualStyleBackColor = True
		'
		'frmSSHconnection
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(435, 384)
		Me.Controls.Add(Me.chkPutty)
		Me.Controls.Add(Me.pnSSHlistenport)
		Me.Controls.Add(Me.Label8)
		Me.Controls.Add(Me.txtsshdatabaselocation)
		Me.Controls.Add(Me.Label5)
		Me.Controls.Add(Me.pnsshdatabaseport)
		Me.Controls.Add(Me.Label6)
		Me.Controls.Add(Me.txtSSHserveradress)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.pnSSHServerPort)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.txtSSHpwd)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.txtSSHUser)
		Me.Controls.Add(Me.Label1)
		Me.Controls.Add(Me.chkSSH)
		Me.Controls.Add(Me.ToolStrip1)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmSSHconnection"
		Me.ShowIcon = False
		Me.ShowInTaskbar = False
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
		Me.Text = "SSH Tunnel connectie"
		Me.ToolStrip1.ResumeLayout(False)
		Me.ToolStrip1.PerformLayout()
		CType(Me.pnSSHServerPort, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnsshdatabaseport, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.pnSSHlistenport, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
	Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
	Friend WithEvents btok As System.Windows.Forms.ToolStripButton
	Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
	Friend WithEvents chkSSH As System.Windows.Forms.CheckBox
	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtSSHUser As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtSSHpwd As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents pnSSHServerPort As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents txtSSHserveradress As System.Windows.Forms.TextBox
	Friend WithEvents txtsshdatabaselocation As System.Windows.Forms.TextBox
	Friend WithEvents Label5 As System.Windows.Forms.Label
	Friend WithEvents pnsshdatabaseport As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label6 As System.Windows.Forms.Label
	Friend WithEvents pnSSHlistenport As System.Windows.Forms.NumericUpDown
	Friend WithEvents Label8 As System.Windows.Forms.Label
	Friend WithEvents chkPutty As System.Windows.Forms.CheckBox
End Class
