<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWelbelixBarrier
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
        Me.grIN = New System.Windows.Forms.GroupBox()
        Me.btSendSettingsIn = New System.Windows.Forms.Button()
        Me.chkForceOpenIN = New System.Windows.Forms.CheckBox()
        Me.chkBleepIN = New System.Windows.Forms.CheckBox()
        Me.chkBlinkOnIn = New System.Windows.Forms.CheckBox()
        Me.chkPassFreelyIN = New System.Windows.Forms.CheckBox()
        Me.txtStatusIn = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btOpenIN = New System.Windows.Forms.Button()
        Me.grOut = New System.Windows.Forms.GroupBox()
        Me.btSendSettingsOut = New System.Windows.Forms.Button()
        Me.chkForceOpenOut = New System.Windows.Forms.CheckBox()
        Me.chkBleepOut = New System.Windows.Forms.CheckBox()
        Me.chkBlinkOnOut = New System.Windows.Forms.CheckBox()
        Me.chkPassFreelyOut = New System.Windows.Forms.CheckBox()
        Me.txtStatusOut = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btOpenOut = New System.Windows.Forms.Button()
        Me.btClose = New System.Windows.Forms.Button()
        Me.grIN.SuspendLayout()
        Me.grOut.SuspendLayout()
        Me.SuspendLayout()
        '
        'grIN
        '
        Me.grIN.Controls.Add(Me.btSendSettingsIn)
        Me.grIN.Controls.Add(Me.chkForceOpenIN)
        Me.grIN.Controls.Add(Me.chkBleepIN)
        Me.grIN.Controls.Add(Me.chkBlinkOnIn)
        Me.grIN.Controls.Add(Me.chkPassFreelyIN)
        Me.grIN.Controls.Add(Me.txtStatusIn)
        Me.grIN.Controls.Add(Me.Label1)
        Me.grIN.Controls.Add(Me.btOpenIN)
        Me.grIN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grIN.Location = New System.Drawing.Point(48, 34)
        Me.grIN.Name = "grIN"
        Me.grIN.Size = New System.Drawing.Size(479, 498)
        Me.grIN.TabIndex = 0
        Me.grIN.TabStop = False
        Me.grIN.Text = "Slagoom IN"
        '
        'btSendSettingsIn
        '
        Me.btSendSettingsIn.Location = New System.Drawing.Point(124, 398)
        Me.btSendSettingsIn.Name = "btSendSettingsIn"
        Me.btSendSettingsIn.Size = New System.Drawing.Size(230, 47)
        Me.btSendSettingsIn.TabIndex = 7
        Me.btSendSettingsIn.Text = "Verstuur instellingen"
        Me.btSendSettingsIn.UseVisualStyleBackColor = True
        '
        'chkForceOpenIN
        '
        Me.chkForceOpenIN.AutoSize = True
        Me.chkForceOpenIN.Location = New System.Drawing.Point(61, 352)
        Me.chkForceOpenIN.Name = "chkForceOpenIN"
        Me.chkForceOpenIN.Size = New System.Drawing.Size(138, 29)
        Me.chkForceOpenIN.TabIndex = 6
        Me.chkForceOpenIN.Text = "Force Open"
        Me.chkForceOpenIN.UseVisualStyleBackColor = True
        '
        'chkBleepIN
        '
        Me.chkBleepIN.AutoSize = True
        Me.chkBleepIN.Location = New System.Drawing.Point(62, 314)
        Me.chkBleepIN.Name = "chkBleepIN"
        Me.chkBleepIN.Size = New System.Drawing.Size(84, 29)
        Me.chkBleepIN.TabIndex = 5
        Me.chkBleepIN.Text = "Bleep"
        Me.chkBleepIN.UseVisualStyleBackColor = True
        '
        'chkBlinkOnIn
        '
        Me.chkBlinkOnIn.AutoSize = True
        Me.chkBlinkOnIn.Location = New System.Drawing.Point(61, 279)
        Me.chkBlinkOnIn.Name = "chkBlinkOnIn"
        Me.chkBlinkOnIn.Size = New System.Drawing.Size(108, 29)
        Me.chkBlinkOnIn.TabIndex = 4
        Me.chkBlinkOnIn.Text = "Blink On"
        Me.chkBlinkOnIn.UseVisualStyleBackColor = True
        '
        'chkPassFreelyIN
        '
        Me.chkPassFreelyIN.AutoSize = True
        Me.chkPassFreelyIN.Location = New System.Drawing.Point(62, 244)
        Me.chkPassFreelyIN.Name = "chkPassFreelyIN"
        Me.chkPassFreelyIN.Size = New System.Drawing.Size(130, 29)
        Me.chkPassFreelyIN.TabIndex = 3
        Me.chkPassFreelyIN.Text = "Pass freely"
        Me.chkPassFreelyIN.UseVisualStyleBackColor = True
        '
        'txtStatusIn
        '
        Me.txtStatusIn.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.txtStatusIn.Location = New System.Drawing.Point(25, 114)
        Me.txtStatusIn.Name = "txtStatusIn"
        Me.txtStatusIn.ReadOnly = True
        Me.txtStatusIn.Size = New System.Drawing.Size(444, 30)
        Me.txtStatusIn.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(135, 25)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Huidige status"
        '
        'btOpenIN
        '
        Me.btOpenIN.Location = New System.Drawing.Point(100, 31)
        Me.btOpenIN.Name = "btOpenIN"
        Me.btOpenIN.Size = New System.Drawing.Size(252, 48)
        Me.btOpenIN.TabIndex = 0
        Me.btOpenIN.Text = "Open"
        Me.btOpenIN.UseVisualStyleBackColor = True
        '
        'grOut
        '
        Me.grOut.Controls.Add(Me.btSendSettingsOut)
        Me.grOut.Controls.Add(Me.chkForceOpenOut)
        Me.grOut.Controls.Add(Me.chkBleepOut)
        Me.grOut.Controls.Add(Me.chkBlinkOnOut)
        Me.grOut.Controls.Add(Me.chkPassFreelyOut)
        Me.grOut.Controls.Add(Me.txtStatusOut)
        Me.grOut.Controls.Add(Me.Label2)
        Me.grOut.Controls.Add(Me.btOpenOut)
        Me.grOut.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grOut.Location = New System.Drawing.Point(560, 34)
        Me.grOut.Name = "grOut"
        Me.grOut.Size = New System.Drawing.Size(479, 498)
        Me.grOut.TabIndex = 1
        Me.grOut.TabStop = False
        Me.grOut.Text = "Slagoom UIT"
        '
        'btSendSettingsOut
        '
        Me.btSendSettingsOut.Location = New System.Drawing.Point(118, 398)
        Me.btSendSettingsOut.Name = "btSendSettingsOut"
        Me.btSendSettingsOut.Size = New System.Drawing.Size(230, 47)
        Me.btSendSettingsOut.TabIndex = 7
        Me.btSendSettingsOut.Text = "Verstuur instellingen"
        Me.btSendSettingsOut.UseVisualStyleBackColor = True
        '
        'chkForceOpenOut
        '
        Me.chkForceOpenOut.AutoSize = True
        Me.chkForceOpenOut.Location = New System.Drawing.Point(55, 352)
        Me.chkForceOpenOut.Name = "chkForceOpenOut"
        Me.chkForceOpenOut.Size = New System.Drawing.Size(138, 29)
        Me.chkForceOpenOut.TabIndex = 6
        Me.chkForceOpenOut.Text = "Force Open"
        Me.chkForceOpenOut.UseVisualStyleBackColor = True
        '
        'chkBleepOut
        '
        Me.chkBleepOut.AutoSize = True
        Me.chkBleepOut.Location = New System.Drawing.Point(56, 314)
        Me.chkBleepOut.Name = "chkBleepOut"
        Me.chkBleepOut.Size = New System.Drawing.Size(84, 29)
        Me.chkBleepOut.TabIndex = 5
        Me.chkBleepOut.Text = "Bleep"
        Me.chkBleepOut.UseVisualStyleBackColor = True
        '
        'chkBlinkOnOut
        '
        Me.chkBlinkOnOut.AutoSize = True
        Me.chkBlinkOnOut.Location = New System.Drawing.Point(55, 279)
        Me.chkBlinkOnOut.Name = "chkBlinkOnOut"
        Me.chkBlinkOnOut.Size = New System.Drawing.Size(108, 29)
        Me.chkBlinkOnOut.TabIndex = 4
        Me.chkBlinkOnOut.Text = "Blink On"
        Me.chkBlinkOnOut.UseVisualStyleBackColor = True
        '
        'chkPassFreelyOut
        '
        Me.chkPassFreelyOut.AutoSize = True
        Me.chkPassFreelyOut.Location = New System.Drawing.Point(55, 244)
        Me.chkPassFreelyOut.Name = "chkPassFreelyOut"
        Me.chkPassFreelyOut.Size = New System.Drawing.Size(130, 29)
        Me.chkPassFreelyOut.TabIndex = 3
        Me.chkPassFreelyOut.Text = "Pass freely"
        Me.chkPassFreelyOut.UseVisualStyleBackColor = True
        '
        'txtStatusOut
        '
        Me.txtStatusOut.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.txtStatusOut.Location = New System.Drawing.Point(25, 114)
        Me.txtStatusOut.Name = "txtStatusOut"
        Me.txtStatusOut.ReadOnly = True
        Me.txtStatusOut.Size = New System.Drawing.Size(444, 30)
        Me.txtStatusOut.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(135, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Huidige status"
        '
        'btOpenOut
        '
        Me.btOpenOut.Location = New System.Drawing.Point(100, 31)
        Me.btOpenOut.Name = "btOpenOut"
        Me.btOpenOut.Size = New System.Drawing.Size(252, 48)
        Me.btOpenOut.TabIndex = 0
        Me.btOpenOut.Text = "Open"
        Me.btOpenOut.UseVisualStyleBackColor = True
        '
        'btClose
        '
        Me.btClose.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btClose.Location = New System.Drawing.Point(363, 538)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(343, 49)
        Me.btClose.TabIndex = 2
        Me.btClose.Text = "Sluiten"
        Me.btClose.UseVisualStyleBackColor = True
        '
        'frmWelbelixBarrier
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1083, 599)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.grOut)
        Me.Controls.Add(Me.grIN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWelbelixBarrier"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Terminal slagboom sturing"
        Me.grIN.ResumeLayout(False)
        Me.grIN.PerformLayout()
        Me.grOut.ResumeLayout(False)
        Me.grOut.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents grIN As System.Windows.Forms.GroupBox
    Friend WithEvents btSendSettingsIn As System.Windows.Forms.Button
    Friend WithEvents chkForceOpenIN As System.Windows.Forms.CheckBox
    Friend WithEvents chkBleepIN As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlinkOnIn As System.Windows.Forms.CheckBox
    Friend WithEvents chkPassFreelyIN As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusIn As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btOpenIN As System.Windows.Forms.Button
    Friend WithEvents grOut As System.Windows.Forms.GroupBox
    Friend WithEvents btSendSettingsOut As System.Windows.Forms.Button
    Friend WithEvents chkForceOpenOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkBleepOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkBlinkOnOut As System.Windows.Forms.CheckBox
    Friend WithEvents chkPassFreelyOut As System.Windows.Forms.CheckBox
    Friend WithEvents txtStatusOut As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btOpenOut As System.Windows.Forms.Button
    Friend WithEvents btClose As System.Windows.Forms.Button
End Class
