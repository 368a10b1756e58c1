<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm3CXObjectStatus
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
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.chk = New System.Windows.Forms.GroupBox()
        Me.btChangeCHK = New System.Windows.Forms.Button()
        Me.chkOUT = New System.Windows.Forms.RadioButton()
        Me.chkin = New System.Windows.Forms.RadioButton()
        Me.NAM = New System.Windows.Forms.GroupBox()
        Me.btChangeNam = New System.Windows.Forms.Button()
        Me.txtNam = New System.Windows.Forms.TextBox()
        Me.DND = New System.Windows.Forms.GroupBox()
        Me.btchangeDND = New System.Windows.Forms.Button()
        Me.chkDNDOFF = New System.Windows.Forms.RadioButton()
        Me.chkDNDON = New System.Windows.Forms.RadioButton()
        Me.MW = New System.Windows.Forms.GroupBox()
        Me.btchangeMessageLamp = New System.Windows.Forms.Button()
        Me.chkMWOFF = New System.Windows.Forms.RadioButton()
        Me.chkMWON = New System.Windows.Forms.RadioButton()
        Me.restrictions = New System.Windows.Forms.GroupBox()
        Me.chkrstinternational = New System.Windows.Forms.RadioButton()
        Me.btChangeRestriction = New System.Windows.Forms.Button()
        Me.chkrstlocal = New System.Windows.Forms.RadioButton()
        Me.chkrstinternal = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cbObject = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btChangeStat = New System.Windows.Forms.Button()
        Me.optStat9 = New System.Windows.Forms.RadioButton()
        Me.optStat8 = New System.Windows.Forms.RadioButton()
        Me.optStat7 = New System.Windows.Forms.RadioButton()
        Me.optStat6 = New System.Windows.Forms.RadioButton()
        Me.optStat5 = New System.Windows.Forms.RadioButton()
        Me.optStat4 = New System.Windows.Forms.RadioButton()
        Me.optStat3 = New System.Windows.Forms.RadioButton()
        Me.optStat2 = New System.Windows.Forms.RadioButton()
        Me.optStat1 = New System.Windows.Forms.RadioButton()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbMinute = New System.Windows.Forms.ComboBox()
        Me.cbHour = New System.Windows.Forms.ComboBox()
        Me.btCancelWateup = New System.Windows.Forms.Button()
        Me.btSetWakeUp = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtExtention = New System.Windows.Forms.TextBox()
        Me.Panel1.SuspendLayout()
        Me.chk.SuspendLayout()
        Me.NAM.SuspendLayout()
        Me.DND.SuspendLayout()
        Me.MW.SuspendLayout()
        Me.restrictions.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 405)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(682, 66)
        Me.Panel1.TabIndex = 20
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(550, 13)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(110, 41)
        Me.btCancel.TabIndex = 11
        Me.btCancel.Text = "Annuleren"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(423, 11)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 43)
        Me.btOK.TabIndex = 10
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'chk
        '
        Me.chk.Controls.Add(Me.btChangeCHK)
        Me.chk.Controls.Add(Me.chkOUT)
        Me.chk.Controls.Add(Me.chkin)
        Me.chk.Location = New System.Drawing.Point(19, 44)
        Me.chk.Name = "chk"
        Me.chk.Size = New System.Drawing.Size(318, 53)
        Me.chk.TabIndex = 21
        Me.chk.TabStop = False
        Me.chk.Text = "Check In/Out"
        '
        'btChangeCHK
        '
        Me.btChangeCHK.Enabled = False
        Me.btChangeCHK.Location = New System.Drawing.Point(237, 18)
        Me.btChangeCHK.Name = "btChangeCHK"
        Me.btChangeCHK.Size = New System.Drawing.Size(75, 26)
        Me.btChangeCHK.TabIndex = 2
        Me.btChangeCHK.Text = "Wijzig"
        Me.btChangeCHK.UseVisualStyleBackColor = True
        '
        'chkOUT
        '
        Me.chkOUT.AutoSize = True
        Me.chkOUT.Checked = True
        Me.chkOUT.Location = New System.Drawing.Point(90, 23)
        Me.chkOUT.Name = "chkOUT"
        Me.chkOUT.Size = New System.Drawing.Size(43, 17)
        Me.chkOUT.TabIndex = 1
        Me.chkOUT.TabStop = True
        Me.chkOUT.Text = "UIT"
        Me.chkOUT.UseVisualStyleBackColor = True
        '
        'chkin
        '
        Me.chkin.AutoSize = True
        Me.chkin.Location = New System.Drawing.Point(21, 23)
        Me.chkin.Name = "chkin"
        Me.chkin.Size = New System.Drawing.Size(36, 17)
        Me.chkin.TabIndex = 0
        Me.chkin.Text = "IN"
        Me.chkin.UseVisualStyleBackColor = True
        '
        'NAM
        '
        Me.NAM.Controls.Add(Me.btChangeNam)
        Me.NAM.Controls.Add(Me.txtNam)
        Me.NAM.Location = New System.Drawing.Point(21, 113)
        Me.NAM.Name = "NAM"
        Me.NAM.Size = New System.Drawing.Size(316, 57)
        Me.NAM.TabIndex = 22
        Me.NAM.TabStop = False
        Me.NAM.Text = "Naam"
        '
        'btChangeNam
        '
        Me.btChangeNam.Enabled = False
        Me.btChangeNam.Location = New System.Drawing.Point(235, 19)
        Me.btChangeNam.Name = "btChangeNam"
        Me.btChangeNam.Size = New System.Drawing.Size(75, 26)
        Me.btChangeNam.TabIndex = 3
        Me.btChangeNam.Text = "Wijzig"
        Me.btChangeNam.UseVisualStyleBackColor = True
        '
        'txtNam
        '
        Me.txtNam.Location = New System.Drawing.Point(15, 25)
        Me.txtNam.MaxLength = 20
        Me.txtNam.Name = "txtNam"
        Me.txtNam.Size = New System.Drawing.Size(191, 20)
        Me.txtNam.TabIndex = 0
        '
        'DND
        '
        Me.DND.Controls.Add(Me.btchangeDND)
        Me.DND.Controls.Add(Me.chkDNDOFF)
        Me.DND.Controls.Add(Me.chkDNDON)
        Me.DND.Location = New System.Drawing.Point(22, 182)
        Me.DND.Name = "DND"
        Me.DND.Size = New System.Drawing.Size(314, 60)
        Me.DND.TabIndex = 23
        Me.DND.TabStop = False
        Me.DND.Text = "DND  (do not disturb)"
        '
        'btchangeDND
        '
        Me.btchangeDND.Enabled = False
        Me.btchangeDND.Location = New System.Drawing.Point(233, 19)
        Me.btchangeDND.Name = "btchangeDND"
        Me.btchangeDND.Size = New System.Drawing.Size(75, 26)
        Me.btchangeDND.TabIndex = 4
        Me.btchangeDND.Text = "Wijzig"
        Me.btchangeDND.UseVisualStyleBackColor = True
        '
        'chkDNDOFF
        '
        Me.chkDNDOFF.AutoSize = True
        Me.chkDNDOFF.Checked = True
        Me.chkDNDOFF.Location = New System.Drawing.Point(87, 28)
        Me.chkDNDOFF.Name = "chkDNDOFF"
        Me.chkDNDOFF.Size = New System.Drawing.Size(43, 17)
        Me.chkDNDOFF.TabIndex = 3
        Me.chkDNDOFF.TabStop = True
        Me.chkDNDOFF.Text = "UIT"
        Me.chkDNDOFF.UseVisualStyleBackColor = True
        '
        'chkDNDON
        '
        Me.chkDNDON.AutoSize = True
        Me.chkDNDON.Location = New System.Drawing.Point(14, 28)
        Me.chkDNDON.Name = "chkDNDON"
        Me.chkDNDON.Size = New System.Drawing.Size(47, 17)
        Me.chkDNDON.TabIndex = 2
        Me.chkDNDON.Text = "AAN"
        Me.chkDNDON.UseVisualStyleBackColor = True
        '
        'MW
        '
        Me.MW.Controls.Add(Me.btchangeMessageLamp)
        Me.MW.Controls.Add(Me.chkMWOFF)
        Me.MW.Controls.Add(Me.chkMWON)
        Me.MW.Location = New System.Drawing.Point(22, 260)
        Me.MW.Name = "MW"
        Me.MW.Size = New System.Drawing.Size(314, 60)
        Me.MW.TabIndex = 24
        Me.MW.TabStop = False
        Me.MW.Text = "Melding lamp"
        '
        'btchangeMessageLamp
        '
        Me.btchangeMessageLamp.Enabled = False
        Me.btchangeMessageLamp.Location = New System.Drawing.Point(233, 19)
        Me.btchangeMessageLamp.Name = "btchangeMessageLamp"
        Me.btchangeMessageLamp.Size = New System.Drawing.Size(75, 26)
        Me.btchangeMessageLamp.TabIndex = 4
        Me.btchangeMessageLamp.Text = "Wijzig"
        Me.btchangeMessageLamp.UseVisualStyleBackColor = True
        '
        'chkMWOFF
        '
        Me.chkMWOFF.AutoSize = True
        Me.chkMWOFF.Checked = True
        Me.chkMWOFF.Location = New System.Drawing.Point(87, 28)
        Me.chkMWOFF.Name = "chkMWOFF"
        Me.chkMWOFF.Size = New System.Drawing.Size(43, 17)
        Me.chkMWOFF.TabIndex = 3
        Me.chkMWOFF.TabStop = True
        Me.chkMWOFF.Text = "UIT"
        Me.chkMWOFF.UseVisualStyleBackColor = True
        '
        'chkMWON
        '
        Me.chkMWON.AutoSize = True
        Me.chkMWON.Location = New System.Drawing.Point(14, 28)
        Me.chkMWON.Name = "chkMWON"
        Me.chkMWON.Size = New System.Drawing.Size(47, 17)
        Me.chkMWON.TabIndex = 2
        Me.chkMWON.Text = "AAN"
        Me.chkMWON.UseVisualStyleBackColor = True
        '
        'restrictions
        '
        Me.restrictions.Controls.Add(Me.chkrstinternational)
        Me.restrictions.Controls.Add(Me.btChangeRestriction)
        Me.restrictions.Controls.Add(Me.chkrstlocal)
        Me.restrictions.Controls.Add(Me.chkrstinternal)
        Me.restrictions.Location = New System.Drawing.Point(23, 335)
        Me.restrictions.Name = "restrictions"
        Me.restrictions.Size = New System.Drawing.Size(314, 60)
        Me.restrictions.TabIndex = 25
        Me.restrictions.TabStop = False
        Me.restrictions.Text = "Beperkingen"
        '
        'chkrstinternational
        '
        Me.chkrstinternational.AutoSize = True
        Me.chkrstinternational.Checked = True
        Me.chkrstinternational.Location = New System.Drawing.Point(138, 28)
        Me.chkrstinternational.Name = "chkrstinternational"
        Me.chkrstinternational.Size = New System.Drawing.Size(89, 17)
        Me.chkrstinternational.TabIndex = 5
        Me.chkrstinternational.TabStop = True
        Me.chkrstinternational.Text = "Internationaal"
        Me.chkrstinternational.UseVisualStyleBackColor = True
        '
        'btChangeRestriction
        '
        Me.btChangeRestriction.Enabled = False
        Me.btChangeRestriction.Location = New System.Drawing.Point(233, 19)
        Me.btChangeRestriction.Name = "btChangeRestriction"
        Me.btChangeRestriction.Size = New System.Drawing.Size(75, 26)
        Me.btChangeRestriction.TabIndex = 4
        Me.btChangeRestriction.Text = "Wijzig"
        Me.btChangeRestriction.UseVisualStyleBackColor = True
        '
        'chkrstlocal
        '
        Me.chkrstlocal.AutoSize = True
        Me.chkrstlocal.Location = New System.Drawing.Point(72, 28)
        Me.chkrstlocal.Name = "chkrstlocal"
        Me.chkrstlocal.Size = New System.Drawing.Size(57, 17)
        Me.chkrstlocal.TabIndex = 3
        Me.chkrstlocal.Text = "Lokaal"
        Me.chkrstlocal.UseVisualStyleBackColor = True
        '
        'chkrstinternal
        '
        Me.chkrstinternal.AutoSize = True
        Me.chkrstinternal.Location = New System.Drawing.Point(14, 28)
        Me.chkrstinternal.Name = "chkrstinternal"
        Me.chkrstinternal.Size = New System.Drawing.Size(52, 17)
        Me.chkrstinternal.TabIndex = 2
        Me.chkrstinternal.Text = "Intern"
        Me.chkrstinternal.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(29, 13)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 26
        Me.Label1.Text = "Object"
        '
        'cbObject
        '
        Me.cbObject.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbObject.FormattingEnabled = True
        Me.cbObject.Location = New System.Drawing.Point(91, 11)
        Me.cbObject.Name = "cbObject"
        Me.cbObject.Size = New System.Drawing.Size(118, 21)
        Me.cbObject.TabIndex = 27
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btChangeStat)
        Me.GroupBox1.Controls.Add(Me.optStat9)
        Me.GroupBox1.Controls.Add(Me.optStat8)
        Me.GroupBox1.Controls.Add(Me.optStat7)
        Me.GroupBox1.Controls.Add(Me.optStat6)
        Me.GroupBox1.Controls.Add(Me.optStat5)
        Me.GroupBox1.Controls.Add(Me.optStat4)
        Me.GroupBox1.Controls.Add(Me.optStat3)
        Me.GroupBox1.Controls.Add(Me.optStat2)
        Me.GroupBox1.Controls.Add(Me.optStat1)
        Me.GroupBox1.Location = New System.Drawing.Point(360, 44)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(309, 160)
        Me.GroupBox1.TabIndex = 28
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Object status"
        '
        'btChangeStat
        '
        Me.btChangeStat.Enabled = False
        Me.btChangeStat.Location = New System.Drawing.Point(229, 14)
        Me.btChangeStat.Name = "btChangeStat"
        Me.btChangeStat.Size = New System.Drawing.Size(75, 26)
        Me.btChangeStat.TabIndex = 9
        Me.btChangeStat.Text = "Wijzig"
        Me.btChangeStat.UseVisualStyleBackColor = True
        '
        'optStat9
        '
        Me.optStat9.AutoSize = True
        Me.optStat9.Location = New System.Drawing.Point(132, 123)
        Me.optStat9.Name = "optStat9"
        Me.optStat9.Size = New System.Drawing.Size(146, 17)
        Me.optStat9.TabIndex = 8
        Me.optStat9.Text = "Beschikbaar/Niet schoon"
        Me.optStat9.UseVisualStyleBackColor = True
        '
        'optStat8
        '
        Me.optStat8.AutoSize = True
        Me.optStat8.Location = New System.Drawing.Point(10, 123)
        Me.optStat8.Name = "optStat8"
        Me.optStat8.Size = New System.Drawing.Size(124, 17)
        Me.optStat8.TabIndex = 7
        Me.optStat8.Text = "Beschikbaar/schoon"
        Me.optStat8.UseVisualStyleBackColor = True
        '
        'optStat7
        '
        Me.optStat7.AutoSize = True
        Me.optStat7.Location = New System.Drawing.Point(134, 88)
        Me.optStat7.Name = "optStat7"
        Me.optStat7.Size = New System.Drawing.Size(114, 17)
        Me.optStat7.TabIndex = 6
        Me.optStat7.Text = "Bezet/Niet schoon"
        Me.optStat7.UseVisualStyleBackColor = True
        '
        'optStat6
        '
        Me.optStat6.AutoSize = True
        Me.optStat6.Location = New System.Drawing.Point(10, 88)
        Me.optStat6.Name = "optStat6"
        Me.optStat6.Size = New System.Drawing.Size(92, 17)
        Me.optStat6.TabIndex = 5
        Me.optStat6.Text = "Bezet/schoon"
        Me.optStat6.UseVisualStyleBackColor = True
        '
        'optStat5
        '
        Me.optStat5.AutoSize = True
        Me.optStat5.Checked = True
        Me.optStat5.Location = New System.Drawing.Point(134, 51)
        Me.optStat5.Name = "optStat5"
        Me.optStat5.Size = New System.Drawing.Size(73, 17)
        Me.optStat5.TabIndex = 4
        Me.optStat5.TabStop = True
        Me.optStat5.Text = "Na te zien"
        Me.optStat5.UseVisualStyleBackColor = True
        '
        'optStat4
        '
        Me.optStat4.AutoSize = True
        Me.optStat4.Location = New System.Drawing.Point(10, 51)
        Me.optStat4.Name = "optStat4"
        Me.optStat4.Size = New System.Drawing.Size(93, 17)
        Me.optStat4.TabIndex = 3
        Me.optStat4.Text = "Buiten gebruik"
        Me.optStat4.UseVisualStyleBackColor = True
        '
        'optStat3
        '
        Me.optStat3.AutoSize = True
        Me.optStat3.Location = New System.Drawing.Point(134, 19)
        Me.optStat3.Name = "optStat3"
        Me.optStat3.Size = New System.Drawing.Size(82, 17)
        Me.optStat3.TabIndex = 2
        Me.optStat3.Text = "Niet schoon"
        Me.optStat3.UseVisualStyleBackColor = True
        '
        'optStat2
        '
        Me.optStat2.AutoSize = True
        Me.optStat2.Location = New System.Drawing.Point(68, 19)
        Me.optStat2.Name = "optStat2"
        Me.optStat2.Size = New System.Drawing.Size(62, 17)
        Me.optStat2.TabIndex = 1
        Me.optStat2.Text = "Schoon"
        Me.optStat2.UseVisualStyleBackColor = True
        '
        'optStat1
        '
        Me.optStat1.AutoSize = True
        Me.optStat1.Location = New System.Drawing.Point(10, 19)
        Me.optStat1.Name = "optStat1"
        Me.optStat1.Size = New System.Drawing.Size(51, 17)
        Me.optStat1.TabIndex = 0
        Me.optStat1.Text = "Bezig"
        Me.optStat1.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Controls.Add(Me.cbMinute)
        Me.GroupBox2.Controls.Add(Me.cbHour)
        Me.GroupBox2.Controls.Add(Me.btCancelWateup)
        Me.GroupBox2.Controls.Add(Me.btSetWakeUp)
        Me.GroupBox2.Location = New System.Drawing.Point(361, 215)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(307, 105)
        Me.GroupBox2.TabIndex = 29
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Wek dienst (Wake up call)"
        Me.GroupBox2.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(72, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 20)
        Me.Label2.TabIndex = 14
        Me.Label2.Text = ":"
        '
        'cbMinute
        '
        Me.cbMinute.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMinute.FormattingEnabled = True
        Me.cbMinute.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59"})
        Me.cbMinute.Location = New System.Drawing.Point(87, 29)
        Me.cbMinute.Name = "cbMinute"
        Me.cbMinute.Size = New System.Drawing.Size(42, 21)
        Me.cbMinute.TabIndex = 13
        '
        'cbHour
        '
        Me.cbHour.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbHour.FormattingEnabled = True
        Me.cbHour.Items.AddRange(New Object() {"00", "01", "02", "03", "04", "05", "06", "07", "08", "09", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23"})
        Me.cbHour.Location = New System.Drawing.Point(26, 29)
        Me.cbHour.Name = "cbHour"
        Me.cbHour.Size = New System.Drawing.Size(40, 21)
        Me.cbHour.TabIndex = 12
        '
        'btCancelWateup
        '
        Me.btCancelWateup.Location = New System.Drawing.Point(224, 64)
        Me.btCancelWateup.Name = "btCancelWateup"
        Me.btCancelWateup.Size = New System.Drawing.Size(75, 26)
        Me.btCancelWateup.TabIndex = 11
        Me.btCancelWateup.Text = "Reset"
        Me.btCancelWateup.UseVisualStyleBackColor = True
        '
        'btSetWakeUp
        '
        Me.btSetWakeUp.Location = New System.Drawing.Point(224, 22)
        Me.btSetWakeUp.Name = "btSetWakeUp"
        Me.btSetWakeUp.Size = New System.Drawing.Size(75, 26)
        Me.btSetWakeUp.TabIndex = 10
        Me.btSetWakeUp.Text = "Instellen"
        Me.btSetWakeUp.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(241, 13)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(45, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Extentie"
        '
        'txtExtention
        '
        Me.txtExtention.Location = New System.Drawing.Point(295, 13)
        Me.txtExtention.Name = "txtExtention"
        Me.txtExtention.ReadOnly = True
        Me.txtExtention.Size = New System.Drawing.Size(53, 20)
        Me.txtExtention.TabIndex = 31
        '
        'frm3CXObjectStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(682, 471)
        Me.Controls.Add(Me.txtExtention)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cbObject)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.restrictions)
        Me.Controls.Add(Me.MW)
        Me.Controls.Add(Me.DND)
        Me.Controls.Add(Me.NAM)
        Me.Controls.Add(Me.chk)
        Me.Controls.Add(Me.Panel1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm3CXObjectStatus"
        Me.Text = "Object status (via 3cx systeem)"
        Me.Panel1.ResumeLayout(False)
        Me.chk.ResumeLayout(False)
        Me.chk.PerformLayout()
        Me.NAM.ResumeLayout(False)
        Me.NAM.PerformLayout()
        Me.DND.ResumeLayout(False)
        Me.DND.PerformLayout()
        Me.MW.ResumeLayout(False)
        Me.MW.PerformLayout()
        Me.restrictions.ResumeLayout(False)
        Me.restrictions.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents chk As System.Windows.Forms.GroupBox
    Friend WithEvents btChangeCHK As System.Windows.Forms.Button
    Friend WithEvents chkOUT As System.Windows.Forms.RadioButton
    Friend WithEvents chkin As System.Windows.Forms.RadioButton
    Friend WithEvents NAM As System.Windows.Forms.GroupBox
    Friend WithEvents txtNam As System.Windows.Forms.TextBox
    Friend WithEvents btChangeNam As System.Windows.Forms.Button
    Friend WithEvents DND As System.Windows.Forms.GroupBox
    Friend WithEvents btchangeDND As System.Windows.Forms.Button
    Friend WithEvents chkDNDOFF As System.Windows.Forms.RadioButton
    Friend WithEvents chkDNDON As System.Windows.Forms.RadioButton
    Friend WithEvents MW As System.Windows.Forms.GroupBox
    Friend WithEvents btchangeMessageLamp As System.Windows.Forms.Button
    Friend WithEvents chkMWOFF As System.Windows.Forms.RadioButton
    Friend WithEvents chkMWON As System.Windows.Forms.RadioButton
    Friend WithEvents restrictions As System.Windows.Forms.GroupBox
    Friend WithEvents btChangeRestriction As System.Windows.Forms.Button
    Friend WithEvents chkrstlocal As System.Windows.Forms.RadioButton
    Friend WithEvents chkrstinternal As System.Windows.Forms.RadioButton
    Friend WithEvents chkrstinternational As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cbObject As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents btChangeStat As System.Windows.Forms.Button
    Friend WithEvents optStat9 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat8 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat7 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat6 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat5 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat4 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat3 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat2 As System.Windows.Forms.RadioButton
    Friend WithEvents optStat1 As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents btCancelWateup As System.Windows.Forms.Button
    Friend WithEvents btSetWakeUp As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbMinute As System.Windows.Forms.ComboBox
    Friend WithEvents cbHour As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtExtention As System.Windows.Forms.TextBox
End Class
