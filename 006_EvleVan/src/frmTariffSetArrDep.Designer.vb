<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTariffSetArrDep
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
        Me.btok = New System.Windows.Forms.Button()
        Me.chkArrMon = New System.Windows.Forms.CheckBox()
        Me.chkArrTu = New System.Windows.Forms.CheckBox()
        Me.chkArrWed = New System.Windows.Forms.CheckBox()
        Me.chkArrThu = New System.Windows.Forms.CheckBox()
        Me.chkArrFri = New System.Windows.Forms.CheckBox()
        Me.chkArrSat = New System.Windows.Forms.CheckBox()
        Me.chkArrSun = New System.Windows.Forms.CheckBox()
        Me.chkDepSun = New System.Windows.Forms.CheckBox()
        Me.chkDepSat = New System.Windows.Forms.CheckBox()
        Me.chkDepFri = New System.Windows.Forms.CheckBox()
        Me.chkSetThu = New System.Windows.Forms.CheckBox()
        Me.chkDepWed = New System.Windows.Forms.CheckBox()
        Me.chkDepTu = New System.Windows.Forms.CheckBox()
        Me.chkDepMon = New System.Windows.Forms.CheckBox()
        Me.btcancel = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.minmon = New System.Windows.Forms.NumericUpDown()
        Me.mintu = New System.Windows.Forms.NumericUpDown()
        Me.minwed = New System.Windows.Forms.NumericUpDown()
        Me.minthu = New System.Windows.Forms.NumericUpDown()
        Me.minfri = New System.Windows.Forms.NumericUpDown()
        Me.minsat = New System.Windows.Forms.NumericUpDown()
        Me.minsun = New System.Windows.Forms.NumericUpDown()
        CType(Me.minmon, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.mintu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minwed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minthu, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minfri, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minsat, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.minsun, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btok
        '
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.Location = New System.Drawing.Point(84, 313)
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(113, 47)
        Me.btok.TabIndex = 0
        Me.btok.UseVisualStyleBackColor = True
        '
        'chkArrMon
        '
        Me.chkArrMon.AutoSize = True
        Me.chkArrMon.Location = New System.Drawing.Point(41, 51)
        Me.chkArrMon.Name = "chkArrMon"
        Me.chkArrMon.Size = New System.Drawing.Size(71, 17)
        Me.chkArrMon.TabIndex = 2
        Me.chkArrMon.Text = "Maandag"
        Me.chkArrMon.UseVisualStyleBackColor = True
        '
        'chkArrTu
        '
        Me.chkArrTu.AutoSize = True
        Me.chkArrTu.Location = New System.Drawing.Point(40, 84)
        Me.chkArrTu.Name = "chkArrTu"
        Me.chkArrTu.Size = New System.Drawing.Size(65, 17)
        Me.chkArrTu.TabIndex = 3
        Me.chkArrTu.Text = "Dinsdag"
        Me.chkArrTu.UseVisualStyleBackColor = True
        '
        'chkArrWed
        '
        Me.chkArrWed.AutoSize = True
        Me.chkArrWed.Location = New System.Drawing.Point(40, 118)
        Me.chkArrWed.Name = "chkArrWed"
        Me.chkArrWed.Size = New System.Drawing.Size(78, 17)
        Me.chkArrWed.TabIndex = 4
        Me.chkArrWed.Text = "Woensdag"
        Me.chkArrWed.UseVisualStyleBackColor = True
        '
        'chkArrThu
        '
        Me.chkArrThu.AutoSize = True
        Me.chkArrThu.Location = New System.Drawing.Point(40, 151)
        Me.chkArrThu.Name = "chkArrThu"
        Me.chkArrThu.Size = New System.Drawing.Size(79, 17)
        Me.chkArrThu.TabIndex = 5
        Me.chkArrThu.Text = "Donderdag"
        Me.chkArrThu.UseVisualStyleBackColor = True
        '
        'chkArrFri
        '
        Me.chkArrFri.AutoSize = True
        Me.chkArrFri.Location = New System.Drawing.Point(40, 183)
        Me.chkArrFri.Name = "chkArrFri"
        Me.chkArrFri.Size = New System.Drawing.Size(58, 17)
        Me.chkArrFri.TabIndex = 6
        Me.chkArrFri.Text = "Vrijdag"
        Me.chkArrFri.UseVisualStyleBackColor = True
        '
        'chkArrSat
        '
        Me.chkArrSat.AutoSize = True
        Me.chkArrSat.Location = New System.Drawing.Point(40, 216)
        Me.chkArrSat.Name = "chkArrSat"
        Me.chkArrSat.Size = New System.Drawing.Size(69, 17)
        Me.chkArrSat.TabIndex = 7
        Me.chkArrSat.Text = "Zaterdag"
        Me.chkArrSat.UseVisualStyleBackColor = True
        '
        'chkArrSun
        '
        Me.chkArrSun.AutoSize = True
        Me.chkArrSun.Location = New System.Drawing.Point(41, 248)
        Me.chkArrSun.Name = "chkArrSun"
        Me.chkArrSun.Size = New System.Drawing.Size(63, 17)
        Me.chkArrSun.TabIndex = 8
        Me.chkArrSun.Text = "Zondag"
        Me.chkArrSun.UseVisualStyleBackColor = True
        '
        'chkDepSun
        '
        Me.chkDepSun.AutoSize = True
        Me.chkDepSun.Location = New System.Drawing.Point(181, 248)
        Me.chkDepSun.Name = "chkDepSun"
        Me.chkDepSun.Size = New System.Drawing.Size(63, 17)
        Me.chkDepSun.TabIndex = 15
        Me.chkDepSun.Text = "Zondag"
        Me.chkDepSun.UseVisualStyleBackColor = True
        '
        'chkDepSat
        '
        Me.chkDepSat.AutoSize = True
        Me.chkDepSat.Location = New System.Drawing.Point(181, 216)
        Me.chkDepSat.Name = "chkDepSat"
        Me.chkDepSat.Size = New System.Drawing.Size(69, 17)
        Me.chkDepSat.TabIndex = 14
        Me.chkDepSat.Text = "Zaterdag"
        Me.chkDepSat.UseVisualStyleBackColor = True
        '
        'chkDepFri
        '
        Me.chkDepFri.AutoSize = True
        Me.chkDepFri.Location = New System.Drawing.Point(181, 183)
        Me.chkDepFri.Name = "chkDepFri"
        Me.chkDepFri.Size = New System.Drawing.Size(58, 17)
        Me.chkDepFri.TabIndex = 13
        Me.chkDepFri.Text = "Vrijdag"
        Me.chkDepFri.UseVisualStyleBackColor = True
        '
        'chkSetThu
        '
        Me.chkSetThu.AutoSize = True
        Me.chkSetThu.Location = New System.Drawing.Point(180, 151)
        Me.chkSetThu.Name = "chkSetThu"
        Me.chkSetThu.Size = New System.Drawing.Size(79, 17)
        Me.chkSetThu.TabIndex = 12
        Me.chkSetThu.Text = "Donderdag"
        Me.chkSetThu.UseVisualStyleBackColor = True
        '
        'chkDepWed
        '
        Me.chkDepWed.AutoSize = True
        Me.chkDepWed.Location = New System.Drawing.Point(181, 118)
        Me.chkDepWed.Name = "chkDepWed"
        Me.chkDepWed.Size = New System.Drawing.Size(78, 17)
        Me.chkDepWed.TabIndex = 11
        Me.chkDepWed.Text = "Woensdag"
        Me.chkDepWed.UseVisualStyleBackColor = True
        '
        'chkDepTu
        '
        Me.chkDepTu.AutoSize = True
        Me.chkDepTu.Location = New System.Drawing.Point(180, 84)
        Me.chkDepTu.Name = "chkDepTu"
        Me.chkDepTu.Size = New System.Drawing.Size(65, 17)
        Me.chkDepTu.TabIndex = 10
        Me.chkDepTu.Text = "Dinsdag"
        Me.chkDepTu.UseVisualStyleBackColor = True
        '
        'chkDepMon
        '
        Me.chkDepMon.AutoSize = True
        Me.chkDepMon.Location = New System.Drawing.Point(179, 51)
        Me.chkDepMon.Name = "chkDepMon"
        Me.chkDepMon.Size = New System.Drawing.Size(71, 17)
        Me.chkDepMon.TabIndex = 9
        Me.chkDepMon.Text = "Maandag"
        Me.chkDepMon.UseVisualStyleBackColor = True
        '
        'btcancel
        '
        Me.btcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btcancel.Image = My.Resources.Resources.cancel_32
        Me.btcancel.Location = New System.Drawing.Point(258, 313)
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(113, 47)
        Me.btcancel.TabIndex = 16
        Me.btcancel.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(38, 22)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(54, 13)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Aankomst"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(179, 22)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Vetrek"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(333, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(81, 13)
        Me.Label3.TabIndex = 19
        Me.Label3.Text = "Minimum verblijf"
        '
        'minmon
        '
        Me.minmon.Location = New System.Drawing.Point(336, 50)
        Me.minmon.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minmon.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minmon.Name = "minmon"
        Me.minmon.Size = New System.Drawing.Size(75, 20)
        Me.minmon.TabIndex = 20
        Me.minmon.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'mintu
        '
        Me.mintu.Location = New System.Drawing.Point(336, 84)
        Me.mintu.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.mintu.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.mintu.Name = "mintu"
        Me.mintu.Size = New System.Drawing.Size(75, 20)
        Me.mintu.TabIndex = 21
        Me.mintu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minwed
        '
        Me.minwed.Location = New System.Drawing.Point(336, 118)
        Me.minwed.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minwed.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minwed.Name = "minwed"
        Me.minwed.Size = New System.Drawing.Size(75, 20)
        Me.minwed.TabIndex = 22
        Me.minwed.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minthu
        '
        Me.minthu.Location = New System.Drawing.Point(336, 151)
        Me.minthu.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minthu.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minthu.Name = "minthu"
        Me.minthu.Size = New System.Drawing.Size(75, 20)
        Me.minthu.TabIndex = 23
        Me.minthu.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minfri
        '
        Me.minfri.Location = New System.Drawing.Point(336, 183)
        Me.minfri.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minfri.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minfri.Name = "minfri"
        Me.minfri.Size = New System.Drawing.Size(75, 20)
        Me.minfri.TabIndex = 24
        Me.minfri.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minsat
        '
        Me.minsat.Location = New System.Drawing.Point(336, 215)
        Me.minsat.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minsat.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minsat.Name = "minsat"
        Me.minsat.Size = New System.Drawing.Size(75, 20)
        Me.minsat.TabIndex = 25
        Me.minsat.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'minsun
        '
        Me.minsun.Location = New System.Drawing.Point(336, 248)
        Me.minsun.Maximum = New Decimal(New Integer() {366, 0, 0, 0})
        Me.minsun.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.minsun.Name = "minsun"
        Me.minsun.Size = New System.Drawing.Size(75, 20)
        Me.minsun.TabIndex = 26
        Me.minsun.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'frmTariffSetArrDep
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btcancel
        Me.ClientSize = New System.Drawing.Size(452, 398)
        Me.Controls.Add(Me.minsun)
        Me.Controls.Add(Me.minsat)
        Me.Controls.Add(Me.minfri)
        Me.Controls.Add(Me.minthu)
        Me.Controls.Add(Me.minwed)
        Me.Controls.Add(Me.mintu)
        Me.Controls.Add(Me.minmon)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btcancel)
        Me.Controls.Add(Me.chkDepSun)
        Me.Controls.Add(Me.chkDepSat)
        Me.Controls.Add(Me.chkDepFri)
        Me.Controls.Add(Me.chkSetThu)
        Me.Controls.Add(Me.chkDepWed)
        Me.Controls.Add(Me.chkDepTu)
        Me.Controls.Add(Me.chkDepMon)
        Me.Controls.Add(Me.chkArrSun)
        Me.Controls.Add(Me.chkArrSat)
        Me.Controls.Add(Me.chkArrFri)
        Me.Controls.Add(Me.chkArrThu)
        Me.Controls.Add(Me.chkArrWed)
        Me.Controls.Add(Me.chkArrTu)
        Me.Controls.Add(Me.chkArrMon)
        Me.Controls.Add(Me.btok)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTariffSetArrDep"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmTariffSetArrDep"
        CType(Me.minmon, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.mintu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minwed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minthu, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minfri, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minsat, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.minsun, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btok As System.Windows.Forms.Button
    Friend WithEvents chkArrMon As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrTu As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkArrSun As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepSun As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepSat As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepFri As System.Windows.Forms.CheckBox
    Friend WithEvents chkSetThu As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepWed As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepTu As System.Windows.Forms.CheckBox
    Friend WithEvents chkDepMon As System.Windows.Forms.CheckBox
    Friend WithEvents btcancel As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents minmon As System.Windows.Forms.NumericUpDown
    Friend WithEvents mintu As System.Windows.Forms.NumericUpDown
    Friend WithEvents minwed As System.Windows.Forms.NumericUpDown
    Friend WithEvents minthu As System.Windows.Forms.NumericUpDown
    Friend WithEvents minfri As System.Windows.Forms.NumericUpDown
    Friend WithEvents minsat As System.Windows.Forms.NumericUpDown
    Friend WithEvents minsun As System.Windows.Forms.NumericUpDown
End Class
