Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'nupDocAfter
        '
        Me.nupDocAfter.Location = New System.Drawing.Point(278, 462)
        Me.nupDocAfter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupDocAfter.Maximum = New Decimal(New Integer() {21, 0, 0, 0})
        Me.nupDocAfter.Name = "nupDocAfter"
        Me.nupDocAfter.Size = New System.Drawing.Size(92, 26)
        Me.nupDocAfter.TabIndex = 7
        '
        'nupDocBefore
        '
        Me.nupDocBefore.Location = New System.Drawing.Point(278, 91)
        Me.nupDocBefore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupDocBefore.Maximum = New Decimal(New Integer() {14, 0, 0, 0})
        Me.nupDocBefore.Name = "nupDocBefore"
        Me.nupDocBefore.Size = New System.Drawing.Size(92, 26)
        Me.nupDocBefore.TabIndex = 6
        '
        'Label129
        '
        Me.Label129.AutoSize = True
        Me.Label129.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label129.Location = New System.Drawing.Point(381, 466)
        Me.Label129.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label129.Name = "Label129"
        Me.Label129.Size = New System.Drawing.Size(114, 20)
        Me.Label129.TabIndex = 5
        Me.Label129.Text = "(0 = niet actief)"
        '
        'Label128
        '
        Me.Label128.AutoSize = True
        Me.Label128.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label128.Location = New System.Drawing.Point(381, 95)
        Me.Label128.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label128.Name = "Label128"
        Me.Label128.Size = New System.Drawing.Size(114, 20)
        Me.Label128.TabIndex = 4
        Me.Label128.Text = "(0 = niet actief)"
        '
        'Label127
        '
        Me.Label127.AutoSize = True
        Me.Label127.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label127.Location = New System.Drawing.Point(18, 466)
        Me.Label127.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label127.Name = "Label127"
        Me.Label127.Size = New System.Drawing.Size(238, 20)
        Me.Label127.TabIndex = 3
        Me.Label127.Text = "Aantal dagen na de reservering :"
        '
        'Label126
        '
        Me.Label126.AutoSize = True
        Me.Label126.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label126.Location = New System.Drawing.Point(18, 95)
        Me.Label126.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label126.Name = "Label126"
        Me.Label126.Size = New System.Drawing.Size(250, 20)
        Me.Label126.TabIndex = 2
        Me.Label126.Text = "Aantal dagen voor de reservering :"
        '
        'Label125
        '
        Me.Label125.AutoSize = True
        Me.Label125.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label125.Location = New System.Drawing.Point(18, 22)
        Me.Label125.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label125.Name = "Label125"
        Me.Label125.Size = New System.Drawing.Size(715, 40)
        Me.Label125.TabIndex = 1
        Me.Label125.Text = "Deze module heeft de mogelijkheid om automatisch een mail te versturen voor en na" & _
    " de reservering. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De mails worden opgemaakt vanuit de documenten."
        '
        'tbCAT
        '
        Me.tbCAT.Controls.Add(Me.nmCATSwimCard)
        Me.tbCAT.Controls.Add(Me.Label262)
        Me.tbCAT.Controls.Add(Me.txtCATPOINTS3)
        Me.tbCAT.Controls.Add(Me.txtCATPOINTS2)
        Me.tbCAT.Controls.Add(Me.Label176)
        Me.tbCAT.Controls.Add(Me.Label175)
        Me.tbCAT.Controls.Add(Me.txtCATFreetext4)
        Me.tbCAT.Controls.Add(Me.txtCATFreetext3)
        Me.tbCAT.Controls.Add(Me.txtCATFreetext2)
        Me.tbCAT.Controls.Add(Me.txtCATFreetext1)
        Me.tbCAT.Controls.Add(Me.Label174)
        Me.tbCAT.Controls.Add(Me.Label173)
        Me.tbCAT.Controls.Add(Me.Label172)
        Me.tbCAT.Controls.Add(Me.Label171)
        Me.tbCAT.Controls.Add(Me.txtCATCompanyName)
        Me.tbCAT.Controls.Add(Me.Label170)
        Me.tbCAT.Controls.Add(Me.txtCATSecondaryKaart)
        Me.tbCAT.Controls.Add(Me.txtCATPrimaryCard)
        Me.tbCAT.Controls.Add(Me.Label169)
        Me.tbCAT.Controls.Add(Me.Label168)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD10)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD18)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD17)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD16)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD15)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD14)
        Me.tbCAT.Controls.Add(Me.Label159)
        Me.tbCAT.Controls.Add(Me.Label160)
        Me.tbCAT.Controls.Add(Me.Label161)
        Me.tbCAT.Controls.Add(Me.Label162)
        Me.tbCAT.Controls.Add(Me.Label163)
        Me.tbCAT.Controls.Add(Me.Label164)
        Me.tbCAT.Controls.Add(Me.Label165)
        Me.tbCAT.Controls.Add(Me.Label166)
        Me.tbCAT.Controls.Add(Me.Label167)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD13)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD12)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD11)
        Me.tbCAT.Controls.Add(Me.chkCATMultipleCards)
        Me.tbCAT.Controls.Add(Me.chkCATlocations)
        Me.tbCAT.Controls.Add(Me.chkCATMasterkey)
        Me.tbCAT.Controls.Add(Me.Label158)
        Me.tbCAT.Controls.Add(Me.txtCATPrinter)
        Me.tbCAT.Controls.Add(Me.Label157)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD9)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD8)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD7)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD6)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD5)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD4)
        Me.tbCAT.Controls.Add(Me.Label152)
        Me.tbCAT.Controls.Add(Me.Label151)
        Me.tbCAT.Controls.Add(Me.Label150)
        Me.tbCAT.Controls.Add(Me.Label149)
        Me.tbCAT.Controls.Add(Me.Label148)
        Me.tbCAT.Controls.Add(Me.Label147)
        Me.tbCAT.Controls.Add(Me.chkCATLocks)
        Me.tbCAT.Controls.Add(Me.vsCATLocks)
        Me.tbCAT.Controls.Add(Me.txtCATREADER)
        Me.tbCAT.Controls.Add(Me.Label146)
        Me.tbCAT.Controls.Add(Me.chkSaldoOnCard)
        Me.tbCAT.Controls.Add(Me.Label145)
        Me.tbCAT.Controls.Add(Me.Label144)
        Me.tbCAT.Controls.Add(Me.Label143)
        Me.tbCAT.Controls.Add(Me.txtCATCARD3)
        Me.tbCAT.Controls.Add(Me.txtCATCARD2)
        Me.tbCAT.Controls.Add(Me.txtCARDCARD1)
        Me.tbCAT.Controls.Add(Me.Label142)
        Me.tbCAT.Controls.Add(Me.udCATport)
        Me.tbCAT.Controls.Add(Me.txtCATip)
        Me.tbCAT.Controls.Add(Me.Label141)
        Me.tbCAT.Controls.Add(Me.Label140)
        Me.tbCAT.Controls.Add(Me.Label139)
        Me.tbCAT.Location = New System.Drawing.Point(1, 41)
        Me.tbCAT.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbCAT.Name = "tbCAT"
        Me.tbCAT.Size = New System.Drawing.Size(1405, 971)
        Me.tbCAT.TabIndex = 20
        Me.tbCAT.Text = "CAT control system"
        Me.ToolTip1.SetToolTip(Me.tbCAT, "Saldo staat op de kaart en kan niet uitgelezen worden vanop de server.")
        '
        'nmCATSwimCard
        '
        Me.nmCATSwimCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.nmCATSwimCard.Location = New System.Drawing.Point(980, 338)
        Me.nmCATSwimCard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nmCATSwimCard.Name = "nmCATSwimCard"
        Me.nmCATSwimCard.Size = New System.Drawing.Size(76, 32)
        Me.nmCATSwimCard.TabIndex = 144
        '
        'Label262
        '
        Me.Label262.AutoSize = True
        Me.Label262.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label262.Location = New System.Drawing.Point(843, 342)
        Me.Label262.Name = "Label262"
        Me.Label262.Size = New System.Drawing.Size(134, 20)
        Me.Label262.TabIndex = 143
        Me.Label262.Text = "ID zwembadkaart"
        '
        'txtCATPOINTS3
        '
        Me.txtCATPOINTS3.Location = New System.Drawing.Point(838, 109)
        Me.txtCATPOINTS3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATPOINTS3.Maximum = New Decimal(New Integer() {64000, 0, 0, 0})
        Me.txtCATPOINTS3.Name = "txtCATPOINTS3"
        Me.txtCATPOINTS3.Size = New System.Drawing.Size(94, 26)
        Me.txtCATPOINTS3.TabIndex = 142
        Me.C1SuperTooltip1.SetToolTip(Me.txtCATPOINTS3, "wordt vermenigvuldigd met het aantal nachten + 1")
        '
        'txtCATPOINTS2
        '
        Me.txtCATPOINTS2.Location = New System.Drawing.Point(410, 109)
        Me.txtCATPOINTS2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATPOINTS2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.txtCATPOINTS2.Name = "txtCATPOINTS2"
        Me.txtCATPOINTS2.Size = New System.Drawing.Size(94, 26)
        Me.txtCATPOINTS2.TabIndex = 141
        '
        'Label176
        '
        Me.Label176.AutoSize = True
        Me.Label176.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label176.Location = New System.Drawing.Point(522, 112)
        Me.Label176.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label176.Name = "Label176"
        Me.Label176.Size = New System.Drawing.Size(304, 20)
        Me.Label176.TabIndex = 140
        Me.Label176.Text = "Standaard tijd punten op nieuwe kaarten :"
        '
        'Label175
        '
        Me.Label175.AutoSize = True
        Me.Label175.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label175.Location = New System.Drawing.Point(76, 112)
        Me.Label175.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label175.Name = "Label175"
        Me.Label175.Size = New System.Drawing.Size(321, 20)
        Me.Label175.TabIndex = 139
        Me.Label175.Text = "Standaard beurt punten op nieuwe kaarten :"
        '
        'txtCATFreetext4
        '
        Me.txtCATFreetext4.Location = New System.Drawing.Point(624, 746)
        Me.txtCATFreetext4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATFreetext4.MaxLength = 40
        Me.txtCATFreetext4.Name = "txtCATFreetext4"
        Me.txtCATFreetext4.Size = New System.Drawing.Size(512, 26)
        Me.txtCATFreetext4.TabIndex = 138
        '
        'txtCATFreetext3
        '
        Me.txtCATFreetext3.Location = New System.Drawing.Point(624, 702)
        Me.txtCATFreetext3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATFreetext3.MaxLength = 40
        Me.txtCATFreetext3.Name = "txtCATFreetext3"
        Me.txtCATFreetext3.Size = New System.Drawing.Size(512, 26)
        Me.txtCATFreetext3.TabIndex = 137
        '
        'txtCATFreetext2
        '
        Me.txtCATFreetext2.Location = New System.Drawing.Point(624, 662)
        Me.txtCATFreetext2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATFreetext2.MaxLength = 40
        Me.txtCATFreetext2.Name = "txtCATFreetext2"
        Me.txtCATFreetext2.Size = New System.Drawing.Size(512, 26)
        Me.txtCATFreetext2.TabIndex = 136
        '
        'txtCATFreetext1
        '
        Me.txtCATFreetext1.Location = New System.Drawing.Point(624, 620)
        Me.txtCATFreetext1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATFreetext1.MaxLength = 40
        Me.txtCATFreetext1.Name = "txtCATFreetext1"
        Me.txtCATFreetext1.Size = New System.Drawing.Size(512, 26)
        Me.txtCATFreetext1.TabIndex = 135
        '
        'Label174
        '
        Me.Label174.AutoSize = True
        Me.Label174.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label174.Location = New System.Drawing.Point(522, 746)
        Me.Label174.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label174.Name = "Label174"
        Me.Label174.Size = New System.Drawing.Size(92, 20)
        Me.Label174.TabIndex = 134
        Me.Label174.Text = "Vrije tekst 4"
        '
        'Label173
        '
        Me.Label173.AutoSize = True
        Me.Label173.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label173.Location = New System.Drawing.Point(522, 702)
        Me.Label173.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label173.Name = "Label173"
        Me.Label173.Size = New System.Drawing.Size(92, 20)
        Me.Label173.TabIndex = 133
        Me.Label173.Text = "Vrije tekst 3"
        '
        'Label172
        '
        Me.Label172.AutoSize = True
        Me.Label172.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label172.Location = New System.Drawing.Point(522, 662)
        Me.Label172.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(92, 20)
        Me.Label172.TabIndex = 132
        Me.Label172.Text = "Vrije tekst 2"
        '
        'Label171
        '
        Me.Label171.AutoSize = True
        Me.Label171.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label171.Location = New System.Drawing.Point(522, 625)
        Me.Label171.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(92, 20)
        Me.Label171.TabIndex = 131
        Me.Label171.Text = "Vrije tekst 1"
        '
        'txtCATCompanyName
        '
        Me.txtCATCompanyName.Location = New System.Drawing.Point(681, 26)
        Me.txtCATCompanyName.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATCompanyName.Name = "txtCATCompanyName"
        Me.txtCATCompanyName.Size = New System.Drawing.Size(282, 26)
        Me.txtCATCompanyName.TabIndex = 130
        Me.C1SuperTooltip1.SetToolTip(Me.txtCATCompanyName, "Bedrijfsnaam om af te drukken op CAT card")
        '
        'Label170
        '
        Me.Label170.AutoSize = True
        Me.Label170.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label170.Location = New System.Drawing.Point(579, 31)
        Me.Label170.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(94, 20)
        Me.Label170.TabIndex = 129
        Me.Label170.Text = "Bedrijfnaam"
        '
        'txtCATSecondaryKaart
        '
        Me.txtCATSecondaryKaart.Location = New System.Drawing.Point(734, 565)
        Me.txtCATSecondaryKaart.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATSecondaryKaart.Name = "txtCATSecondaryKaart"
        Me.txtCATSecondaryKaart.Size = New System.Drawing.Size(282, 26)
        Me.txtCATSecondaryKaart.TabIndex = 128
        Me.ToolTip1.SetToolTip(Me.txtCATSecondaryKaart, "Standaard kaart voor de extra personen")
        '
        'txtCATPrimaryCard
        '
        Me.txtCATPrimaryCard.Location = New System.Drawing.Point(734, 520)
        Me.txtCATPrimaryCard.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATPrimaryCard.Name = "txtCATPrimaryCard"
        Me.txtCATPrimaryCard.Size = New System.Drawing.Size(282, 26)
        Me.txtCATPrimaryCard.TabIndex = 127
        Me.C1SuperTooltip1.SetToolTip(Me.txtCATPrimaryCard, "Standaard kaart voor de hoofdklant")
        '
        'Label169
        '
        Me.Label169.AutoSize = True
        Me.Label169.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label169.Location = New System.Drawing.Point(522, 565)
        Me.Label169.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(197, 20)
        Me.Label169.TabIndex = 126
        Me.Label169.Text = "Standaard overige kaarten"
        '
        'Label168
        '
        Me.Label168.AutoSize = True
        Me.Label168.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label168.Location = New System.Drawing.Point(522, 525)
        Me.Label168.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label168.Name = "Label168"
        Me.Label168.Size = New System.Drawing.Size(159, 20)
        Me.Label168.TabIndex = 125
        Me.Label168.Text = "Standaard 1ste kaart"
        '
        'txtCARDCARD10
        '
        Me.txtCARDCARD10.Location = New System.Drawing.Point(306, 338)
        Me.txtCARDCARD10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD10.Name = "txtCARDCARD10"
        Me.txtCARDCARD10.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD10.TabIndex = 124
        '
        'txtCARDCARD18
        '
        Me.txtCARDCARD18.Location = New System.Drawing.Point(870, 268)
        Me.txtCARDCARD18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD18.Name = "txtCARDCARD18"
        Me.txtCARDCARD18.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD18.TabIndex = 123
        '
        'txtCARDCARD17
        '
        Me.txtCARDCARD17.Location = New System.Drawing.Point(870, 232)
        Me.txtCARDCARD17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD17.Name = "txtCARDCARD17"
        Me.txtCARDCARD17.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD17.TabIndex = 122
        '
        'txtCARDCARD16
        '
        Me.txtCARDCARD16.AcceptsReturn = True
        Me.txtCARDCARD16.Location = New System.Drawing.Point(870, 198)
        Me.txtCARDCARD16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD16.Name = "txtCARDCARD16"
        Me.txtCARDCARD16.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD16.TabIndex = 121
        '
        'txtCARDCARD15
        '
        Me.txtCARDCARD15.Location = New System.Drawing.Point(586, 338)
        Me.txtCARDCARD15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD15.Name = "txtCARDCARD15"
        Me.txtCARDCARD15.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD15.TabIndex = 120
        '
        'txtCARDCARD14
        '
        Me.txtCARDCARD14.Location = New System.Drawing.Point(586, 302)
        Me.txtCARDCARD14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD14.Name = "txtCARDCARD14"
        Me.txtCARDCARD14.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD14.TabIndex = 119
        '
        'Label159
        '
        Me.Label159.AutoSize = True
        Me.Label159.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label159.Location = New System.Drawing.Point(278, 342)
        Me.Label159.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label159.Name = "Label159"
        Me.Label159.Size = New System.Drawing.Size(23, 20)
        Me.Label159.TabIndex = 118
        Me.Label159.Text = "9)"
        '
        'Label160
        '
        Me.Label160.AutoSize = True
        Me.Label160.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label160.Location = New System.Drawing.Point(828, 272)
        Me.Label160.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label160.Name = "Label160"
        Me.Label160.Size = New System.Drawing.Size(32, 20)
        Me.Label160.TabIndex = 117
        Me.Label160.Text = "17)"
        '
        'Label161
        '
        Me.Label161.AutoSize = True
        Me.Label161.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label161.Location = New System.Drawing.Point(828, 232)
        Me.Label161.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label161.Name = "Label161"
        Me.Label161.Size = New System.Drawing.Size(32, 20)
        Me.Label161.TabIndex = 116
        Me.Label161.Text = "16)"
        '
        'Label162
        '
        Me.Label162.AutoSize = True
        Me.Label162.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label162.Location = New System.Drawing.Point(828, 198)
        Me.Label162.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label162.Name = "Label162"
        Me.Label162.Size = New System.Drawing.Size(32, 20)
        Me.Label162.TabIndex = 115
        Me.Label162.Text = "15)"
        '
        'Label163
        '
        Me.Label163.AutoSize = True
        Me.Label163.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label163.Location = New System.Drawing.Point(544, 338)
        Me.Label163.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label163.Name = "Label163"
        Me.Label163.Size = New System.Drawing.Size(32, 20)
        Me.Label163.TabIndex = 114
        Me.Label163.Text = "14)"
        '
        'Label164
        '
        Me.Label164.AutoSize = True
        Me.Label164.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label164.Location = New System.Drawing.Point(544, 302)
        Me.Label164.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label164.Name = "Label164"
        Me.Label164.Size = New System.Drawing.Size(32, 20)
        Me.Label164.TabIndex = 113
        Me.Label164.Text = "13)"
        '
        'Label165
        '
        Me.Label165.AutoSize = True
        Me.Label165.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label165.Location = New System.Drawing.Point(544, 198)
        Me.Label165.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label165.Name = "Label165"
        Me.Label165.Size = New System.Drawing.Size(32, 20)
        Me.Label165.TabIndex = 112
        Me.Label165.Text = "10)"
        '
        'Label166
        '
        Me.Label166.AutoSize = True
        Me.Label166.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label166.Location = New System.Drawing.Point(544, 272)
        Me.Label166.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(32, 20)
        Me.Label166.TabIndex = 111
        Me.Label166.Text = "12)"
        '
        'Label167
        '
        Me.Label167.AutoSize = True
        Me.Label167.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label167.Location = New System.Drawing.Point(544, 232)
        Me.Label167.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label167.Name = "Label167"
        Me.Label167.Size = New System.Drawing.Size(32, 20)
        Me.Label167.TabIndex = 110
        Me.Label167.Text = "11)"
        '
        'txtCARDCARD13
        '
        Me.txtCARDCARD13.Location = New System.Drawing.Point(586, 268)
        Me.txtCARDCARD13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD13.Name = "txtCARDCARD13"
        Me.txtCARDCARD13.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD13.TabIndex = 109
        '
        'txtCARDCARD12
        '
        Me.txtCARDCARD12.Location = New System.Drawing.Point(586, 232)
        Me.txtCARDCARD12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD12.Name = "txtCARDCARD12"
        Me.txtCARDCARD12.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD12.TabIndex = 108
        '
        'txtCARDCARD11
        '
        Me.txtCARDCARD11.Location = New System.Drawing.Point(584, 198)
        Me.txtCARDCARD11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD11.Name = "txtCARDCARD11"
        Me.txtCARDCARD11.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD11.TabIndex = 107
        '
        'chkCATMultipleCards
        '
        Me.chkCATMultipleCards.AutoSize = True
        Me.chkCATMultipleCards.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCATMultipleCards.Location = New System.Drawing.Point(640, 475)
        Me.chkCATMultipleCards.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCATMultipleCards.Name = "chkCATMultipleCards"
        Me.chkCATMultipleCards.Size = New System.Drawing.Size(132, 24)
        Me.chkCATMultipleCards.TabIndex = 106
        Me.chkCATMultipleCards.Text = "Multiple cards"
        Me.C1SuperTooltip1.SetToolTip(Me.chkCATMultipleCards, "Aanmaken van kaarten volgens de gekoppelde personen")
        Me.chkCATMultipleCards.UseVisualStyleBackColor = False
        '
        'chkCATlocations
        '
        Me.chkCATlocations.AutoSize = True
        Me.chkCATlocations.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCATlocations.Location = New System.Drawing.Point(640, 438)
        Me.chkCATlocations.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCATlocations.Name = "chkCATlocations"
        Me.chkCATlocations.Size = New System.Drawing.Size(204, 24)
        Me.chkCATlocations.TabIndex = 105
        Me.chkCATlocations.Text = "Doorgeven van locaties "
        Me.C1SuperTooltip1.SetToolTip(Me.chkCATlocations, "Doorgegeven van object locaties aan CAT server")
        Me.chkCATlocations.UseVisualStyleBackColor = False
        '
        'chkCATMasterkey
        '
        Me.chkCATMasterkey.AutoSize = True
        Me.chkCATMasterkey.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCATMasterkey.Location = New System.Drawing.Point(640, 402)
        Me.chkCATMasterkey.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCATMasterkey.Name = "chkCATMasterkey"
        Me.chkCATMasterkey.Size = New System.Drawing.Size(108, 24)
        Me.chkCATMasterkey.TabIndex = 104
        Me.chkCATMasterkey.Text = "Masterkey"
        Me.C1SuperTooltip1.SetToolTip(Me.chkCATMasterkey, "Gebruik van masterkey voor groepering van kaarten")
        Me.chkCATMasterkey.UseVisualStyleBackColor = False
        '
        'Label158
        '
        Me.Label158.AutoSize = True
        Me.Label158.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label158.Location = New System.Drawing.Point(522, 442)
        Me.Label158.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label158.Name = "Label158"
        Me.Label158.Size = New System.Drawing.Size(84, 20)
        Me.Label158.TabIndex = 103
        Me.Label158.Text = "(optioneel)"
        '
        'txtCATPrinter
        '
        Me.txtCATPrinter.Location = New System.Drawing.Point(176, 442)
        Me.txtCATPrinter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATPrinter.Name = "txtCATPrinter"
        Me.txtCATPrinter.Size = New System.Drawing.Size(336, 26)
        Me.txtCATPrinter.TabIndex = 102
        Me.C1SuperTooltip1.SetToolTip(Me.txtCATPrinter, "In te stellen per terminal")
        '
        'Label157
        '
        Me.Label157.AutoSize = True
        Me.Label157.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label157.Location = New System.Drawing.Point(20, 442)
        Me.Label157.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label157.Name = "Label157"
        Me.Label157.Size = New System.Drawing.Size(152, 20)
        Me.Label157.TabIndex = 101
        Me.Label157.Text = "C A T Printer (naam)"
        '
        'txtCARDCARD9
        '
        Me.txtCARDCARD9.Location = New System.Drawing.Point(306, 302)
        Me.txtCARDCARD9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD9.Name = "txtCARDCARD9"
        Me.txtCARDCARD9.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD9.TabIndex = 100
        '
        'txtCARDCARD8
        '
        Me.txtCARDCARD8.Location = New System.Drawing.Point(306, 268)
        Me.txtCARDCARD8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD8.Name = "txtCARDCARD8"
        Me.txtCARDCARD8.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD8.TabIndex = 99
        '
        'txtCARDCARD7
        '
        Me.txtCARDCARD7.Location = New System.Drawing.Point(306, 232)
        Me.txtCARDCARD7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD7.Name = "txtCARDCARD7"
        Me.txtCARDCARD7.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD7.TabIndex = 98
        '
        'txtCARDCARD6
        '
        Me.txtCARDCARD6.Location = New System.Drawing.Point(306, 198)
        Me.txtCARDCARD6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD6.Name = "txtCARDCARD6"
        Me.txtCARDCARD6.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD6.TabIndex = 97
        '
        'txtCARDCARD5
        '
        Me.txtCARDCARD5.Location = New System.Drawing.Point(39, 338)
        Me.txtCARDCARD5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD5.Name = "txtCARDCARD5"
        Me.txtCARDCARD5.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD5.TabIndex = 96
        '
        'txtCARDCARD4
        '
        Me.txtCARDCARD4.Location = New System.Drawing.Point(39, 302)
        Me.txtCARDCARD4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD4.Name = "txtCARDCARD4"
        Me.txtCARDCARD4.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD4.TabIndex = 95
        '
        'Label152
        '
        Me.Label152.AutoSize = True
        Me.Label152.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label152.Location = New System.Drawing.Point(278, 308)
        Me.Label152.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label152.Name = "Label152"
        Me.Label152.Size = New System.Drawing.Size(23, 20)
        Me.Label152.TabIndex = 94
        Me.Label152.Text = "8)"
        '
        'Label151
        '
        Me.Label151.AutoSize = True
        Me.Label151.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label151.Location = New System.Drawing.Point(278, 272)
        Me.Label151.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label151.Name = "Label151"
        Me.Label151.Size = New System.Drawing.Size(23, 20)
        Me.Label151.TabIndex = 93
        Me.Label151.Text = "7)"
        '
        'Label150
        '
        Me.Label150.AutoSize = True
        Me.Label150.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label150.Location = New System.Drawing.Point(278, 232)
        Me.Label150.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label150.Name = "Label150"
        Me.Label150.Size = New System.Drawing.Size(23, 20)
        Me.Label150.TabIndex = 92
        Me.Label150.Text = "6)"
        '
        'Label149
        '
        Me.Label149.AutoSize = True
        Me.Label149.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label149.Location = New System.Drawing.Point(278, 198)
        Me.Label149.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label149.Name = "Label149"
        Me.Label149.Size = New System.Drawing.Size(23, 20)
        Me.Label149.TabIndex = 91
        Me.Label149.Text = "5)"
        '
        'Label148
        '
        Me.Label148.AutoSize = True
        Me.Label148.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label148.Location = New System.Drawing.Point(6, 338)
        Me.Label148.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label148.Name = "Label148"
        Me.Label148.Size = New System.Drawing.Size(23, 20)
        Me.Label148.TabIndex = 90
        Me.Label148.Text = "4)"
        '
        'Label147
        '
        Me.Label147.AutoSize = True
        Me.Label147.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label147.Location = New System.Drawing.Point(6, 302)
        Me.Label147.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label147.Name = "Label147"
        Me.Label147.Size = New System.Drawing.Size(23, 20)
        Me.Label147.TabIndex = 89
        Me.Label147.Text = "3)"
        '
        'chkCATLocks
        '
        Me.chkCATLocks.AutoSize = True
        Me.chkCATLocks.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCATLocks.Location = New System.Drawing.Point(24, 475)
        Me.chkCATLocks.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCATLocks.Name = "chkCATLocks"
        Me.chkCATLocks.Size = New System.Drawing.Size(169, 24)
        Me.chkCATLocks.TabIndex = 88
        Me.chkCATLocks.Text = "Deursloten/kamers"
        Me.chkCATLocks.UseVisualStyleBackColor = False
        '
        'vsCATLocks
        '
        Me.vsCATLocks.AllowAddNew = True
        Me.vsCATLocks.AllowDelete = True
        Me.vsCATLocks.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsCATLocks.ColumnInfo = resources.GetString("vsCATLocks.ColumnInfo")
        Me.vsCATLocks.ExtendLastCol = True
        Me.vsCATLocks.Location = New System.Drawing.Point(24, 511)
        Me.vsCATLocks.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsCATLocks.Name = "vsCATLocks"
        Me.vsCATLocks.Rows.Count = 1
        Me.vsCATLocks.Rows.DefaultSize = 17
        Me.vsCATLocks.Size = New System.Drawing.Size(487, 253)
        Me.vsCATLocks.TabIndex = 86
        Me.C1SuperTooltip1.SetToolTip(Me.vsCATLocks, "* = nieuw slot/kamer toevoegen<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Verwijderen = selecteer rij + DE" & _
        "L toets<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Volgorde = rij verslepen")
        '
        'txtCATREADER
        '
        Me.txtCATREADER.Location = New System.Drawing.Point(176, 408)
        Me.txtCATREADER.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATREADER.Name = "txtCATREADER"
        Me.txtCATREADER.Size = New System.Drawing.Size(336, 26)
        Me.txtCATREADER.TabIndex = 85
        Me.C1SuperTooltip1.SetToolTip(Me.txtCATREADER, "In te stellen per terminal")
        '
        'Label146
        '
        Me.Label146.AutoSize = True
        Me.Label146.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label146.Location = New System.Drawing.Point(20, 408)
        Me.Label146.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label146.Name = "Label146"
        Me.Label146.Size = New System.Drawing.Size(146, 20)
        Me.Label146.TabIndex = 84
        Me.Label146.Text = "C A T Lezer (naam)"
        '
        'chkSaldoOnCard
        '
        Me.chkSaldoOnCard.AutoSize = True
        Me.chkSaldoOnCard.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaldoOnCard.Location = New System.Drawing.Point(24, 372)
        Me.chkSaldoOnCard.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSaldoOnCard.Name = "chkSaldoOnCard"
        Me.chkSaldoOnCard.Size = New System.Drawing.Size(160, 24)
        Me.chkSaldoOnCard.TabIndex = 83
        Me.chkSaldoOnCard.Text = "Saldo op de kaart"
        Me.chkSaldoOnCard.UseVisualStyleBackColor = False
        '
        'Label145
        '
        Me.Label145.AutoSize = True
        Me.Label145.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label145.Location = New System.Drawing.Point(6, 198)
        Me.Label145.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label145.Name = "Label145"
        Me.Label145.Size = New System.Drawing.Size(23, 20)
        Me.Label145.TabIndex = 82
        Me.Label145.Text = "0)"
        '
        'Label144
        '
        Me.Label144.AutoSize = True
        Me.Label144.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label144.Location = New System.Drawing.Point(6, 272)
        Me.Label144.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label144.Name = "Label144"
        Me.Label144.Size = New System.Drawing.Size(23, 20)
        Me.Label144.TabIndex = 81
        Me.Label144.Text = "2)"
        '
        'Label143
        '
        Me.Label143.AutoSize = True
        Me.Label143.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label143.Location = New System.Drawing.Point(6, 231)
        Me.Label143.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label143.Name = "Label143"
        Me.Label143.Size = New System.Drawing.Size(23, 20)
        Me.Label143.TabIndex = 80
        Me.Label143.Text = "1)"
        '
        'txtCATCARD3
        '
        Me.txtCATCARD3.Location = New System.Drawing.Point(39, 268)
        Me.txtCATCARD3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATCARD3.Name = "txtCATCARD3"
        Me.txtCATCARD3.Size = New System.Drawing.Size(228, 26)
        Me.txtCATCARD3.TabIndex = 79
        '
        'txtCATCARD2
        '
        Me.txtCATCARD2.Location = New System.Drawing.Point(39, 231)
        Me.txtCATCARD2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATCARD2.Name = "txtCATCARD2"
        Me.txtCATCARD2.Size = New System.Drawing.Size(228, 26)
        Me.txtCATCARD2.TabIndex = 78
        '
        'txtCARDCARD1
        '
        Me.txtCARDCARD1.Location = New System.Drawing.Point(39, 198)
        Me.txtCARDCARD1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCARDCARD1.Name = "txtCARDCARD1"
        Me.txtCARDCARD1.Size = New System.Drawing.Size(228, 26)
        Me.txtCARDCARD1.TabIndex = 77
        '
        'Label142
        '
        Me.Label142.AutoSize = True
        Me.Label142.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label142.Location = New System.Drawing.Point(20, 162)
        Me.Label142.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label142.Name = "Label142"
        Me.Label142.Size = New System.Drawing.Size(118, 20)
        Me.Label142.TabIndex = 76
        Me.Label142.Text = "CAT kaarttypes"
        '
        'udCATport
        '
        Me.udCATport.Location = New System.Drawing.Point(568, 65)
        Me.udCATport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.udCATport.Maximum = New Decimal(New Integer() {32567, 0, 0, 0})
        Me.udCATport.Name = "udCATport"
        Me.udCATport.Size = New System.Drawing.Size(104, 26)
        Me.udCATport.TabIndex = 75
        Me.udCATport.Value = New Decimal(New Integer() {15081, 0, 0, 0})
        '
        'txtCATip
        '
        Me.txtCATip.Location = New System.Drawing.Point(216, 65)
        Me.txtCATip.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCATip.Name = "txtCATip"
        Me.txtCATip.Size = New System.Drawing.Size(180, 26)
        Me.txtCATip.TabIndex = 74
        '
        'Label141
        '
        Me.Label141.AutoSize = True
        Me.Label141.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label141.Location = New System.Drawing.Point(429, 68)
        Me.Label141.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label141.Name = "Label141"
        Me.Label141.Size = New System.Drawing.Size(116, 20)
        Me.Label141.TabIndex = 73
        Me.Label141.Text = "poortnummer : "
        '
        'Label140
        '
        Me.Label140.AutoSize = True
        Me.Label140.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label140.Location = New System.Drawing.Point(76, 69)
        Me.Label140.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label140.Name = "Label140"
        Me.Label140.Size = New System.Drawing.Size(68, 20)
        Me.Label140.TabIndex = 72
        Me.Label140.Text = "IP adres"
        '
        'Label139
        '
        Me.Label139.AutoSize = True
        Me.Label139.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label139.Location = New System.Drawing.Point(20, 31)
        Me.Label139.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label139.Name = "Label139"
        Me.Label139.Size = New System.Drawing.Size(201, 20)
        Me.Label139.TabIndex = 71
        Me.Label139.Text = "Server connectie gegevens"
        '
        'tbICY
        '
        Me.tbICY.Controls.Add(Me.nmICYPORT)
        Me.tbICY.Controls.Add(Me.Label261)
        Me.tbICY.Controls.Add(Me.chkICYSSL)
        Me.tbICY.Controls.Add(Me.Label241)
        Me.tbICY.Controls.Add(Me.Label240)
        Me.tbICY.Controls.Add(Me.Label239)
        Me.tbICY.Controls.Add(Me.txtICYpassword)
        Me.tbICY.Controls.Add(Me.txticyusername)
        Me.tbICY.Controls.Add(Me.txticyserver)
        Me.tbICY.Location = New System.Drawing.Point(1, 41)
        Me.tbICY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbICY.Name = "tbICY"
        Me.tbICY.Size = New System.Drawing.Size(1405, 971)
        Me.tbICY.TabIndex = 21
        Me.tbICY.Text = "ICY"
        Me.C1SuperTooltip1.SetToolTip(Me.tbICY, "Automatisch inlezen van de meterstanden.")
        '
        'nmICYPORT
        '
        Me.nmICYPORT.Location = New System.Drawing.Point(129, 262)
        Me.nmICYPORT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nmICYPORT.Maximum = New Decimal(New Integer() {32000, 0, 0, 0})
        Me.nmICYPORT.Name = "nmICYPORT"
        Me.nmICYPORT.Size = New System.Drawing.Size(112, 26)
        Me.nmICYPORT.TabIndex = 4
        Me.nmICYPORT.Value = New Decimal(New Integer() {443, 0, 0, 0})
        '
        'Label261
        '
        Me.Label261.AutoSize = True
        Me.Label261.Location = New System.Drawing.Point(18, 265)
        Me.Label261.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label261.Name = "Label261"
        Me.Label261.Size = New System.Drawing.Size(47, 20)
        Me.Label261.TabIndex = 3
        Me.Label261.Text = "Poort"
        '
        'chkICYSSL
        '
        Me.chkICYSSL.AutoSize = True
        Me.chkICYSSL.Location = New System.Drawing.Point(21, 215)
        Me.chkICYSSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkICYSSL.Name = "chkICYSSL"
    End Sub

End Class
