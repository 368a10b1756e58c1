Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart3()
        '
        'tbCassys
        '
        Me.tbCassys.Size = New System.Drawing.Size(1405, 971)
        Me.tbCassys.TabIndex = 11
        Me.tbCassys.Text = "Cassys"
        '
        'txtrestoproduct
        '
        Me.txtrestoproduct.BackColor = System.Drawing.Color.White
        Me.txtrestoproduct.Location = New System.Drawing.Point(70, 342)
        Me.txtrestoproduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtrestoproduct.Name = "txtrestoproduct"
        Me.txtrestoproduct.ReadOnly = True
        Me.txtrestoproduct.Size = New System.Drawing.Size(256, 26)
        Me.txtrestoproduct.TabIndex = 13
        '
        'Label235
        '
        Me.Label235.AutoSize = True
        Me.Label235.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label235.Location = New System.Drawing.Point(64, 308)
        Me.Label235.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label235.Name = "Label235"
        Me.Label235.Size = New System.Drawing.Size(408, 20)
        Me.Label235.TabIndex = 12
        Me.Label235.Text = "Product voor Cassys R ==> Doorboeking BTW - ticketten"
        '
        'txtCassysTime
        '
        Me.txtCassysTime.Location = New System.Drawing.Point(180, 228)
        Me.txtCassysTime.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCassysTime.Name = "txtCassysTime"
        Me.txtCassysTime.Size = New System.Drawing.Size(194, 26)
        Me.txtCassysTime.TabIndex = 11
        '
        'txtCassysPWD
        '
        Me.txtCassysPWD.Location = New System.Drawing.Point(180, 178)
        Me.txtCassysPWD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCassysPWD.Name = "txtCassysPWD"
        Me.txtCassysPWD.Size = New System.Drawing.Size(391, 26)
        Me.txtCassysPWD.TabIndex = 10
        '
        'txtCassysUID
        '
        Me.txtCassysUID.Location = New System.Drawing.Point(180, 138)
        Me.txtCassysUID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCassysUID.Name = "txtCassysUID"
        Me.txtCassysUID.Size = New System.Drawing.Size(391, 26)
        Me.txtCassysUID.TabIndex = 9
        '
        'txtCassysDatabase
        '
        Me.txtCassysDatabase.Location = New System.Drawing.Point(180, 98)
        Me.txtCassysDatabase.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCassysDatabase.Name = "txtCassysDatabase"
        Me.txtCassysDatabase.Size = New System.Drawing.Size(391, 26)
        Me.txtCassysDatabase.TabIndex = 8
        '
        'txtCassysHost
        '
        Me.txtCassysHost.Location = New System.Drawing.Point(180, 58)
        Me.txtCassysHost.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCassysHost.Name = "txtCassysHost"
        Me.txtCassysHost.Size = New System.Drawing.Size(391, 26)
        Me.txtCassysHost.TabIndex = 7
        '
        'Label79
        '
        Me.Label79.AutoSize = True
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label79.Location = New System.Drawing.Point(472, 232)
        Me.Label79.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(99, 20)
        Me.Label79.TabIndex = 6
        Me.Label79.Text = "(HH:MM:SS)"
        '
        'Label78
        '
        Me.Label78.AutoSize = True
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label78.Location = New System.Drawing.Point(66, 232)
        Me.Label78.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(75, 20)
        Me.Label78.TabIndex = 5
        Me.Label78.Text = "Start dag"
        '
        'Label77
        '
        Me.Label77.AutoSize = True
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label77.Location = New System.Drawing.Point(66, 189)
        Me.Label77.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(46, 20)
        Me.Label77.TabIndex = 4
        Me.Label77.Text = "PWD"
        '
        'Label76
        '
        Me.Label76.AutoSize = True
        Me.Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label76.Location = New System.Drawing.Point(66, 146)
        Me.Label76.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(42, 20)
        Me.Label76.TabIndex = 3
        Me.Label76.Text = "UID "
        '
        'Label75
        '
        Me.Label75.AutoSize = True
        Me.Label75.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label75.Location = New System.Drawing.Point(66, 109)
        Me.Label75.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label75.Name = "Label75"
        Me.Label75.Size = New System.Drawing.Size(79, 20)
        Me.Label75.TabIndex = 2
        Me.Label75.Text = "Datebase"
        '
        'Label74
        '
        Me.Label74.AutoSize = True
        Me.Label74.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label74.Location = New System.Drawing.Point(66, 68)
        Me.Label74.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label74.Name = "Label74"
        Me.Label74.Size = New System.Drawing.Size(43, 20)
        Me.Label74.TabIndex = 1
        Me.Label74.Text = "Host"
        '
        'Label73
        '
        Me.Label73.AutoSize = True
        Me.Label73.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label73.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label73.Location = New System.Drawing.Point(22, 26)
        Me.Label73.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label73.Name = "Label73"
        Me.Label73.Size = New System.Drawing.Size(249, 20)
        Me.Label73.TabIndex = 0
        Me.Label73.Text = "Koppeling met Cassys database"
        '
        'tbShop
        '
        Me.tbShop.Controls.Add(Me.txtPWDShop)
        Me.tbShop.Controls.Add(Me.txtUIDShop)
        Me.tbShop.Controls.Add(Me.txtDatabaseShop)
        Me.tbShop.Controls.Add(Me.txtHostShop)
        Me.tbShop.Controls.Add(Me.Label82)
        Me.tbShop.Controls.Add(Me.Label83)
        Me.tbShop.Controls.Add(Me.Label84)
        Me.tbShop.Controls.Add(Me.Label85)
        Me.tbShop.Controls.Add(Me.Label86)
        Me.tbShop.Location = New System.Drawing.Point(1, 41)
        Me.tbShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbShop.Name = "tbShop"
        Me.tbShop.Size = New System.Drawing.Size(1405, 971)
        Me.tbShop.TabIndex = 12
        Me.tbShop.Text = "Winkel"
        '
        'txtPWDShop
        '
        Me.txtPWDShop.Location = New System.Drawing.Point(176, 178)
        Me.txtPWDShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPWDShop.Name = "txtPWDShop"
        Me.txtPWDShop.Size = New System.Drawing.Size(391, 26)
        Me.txtPWDShop.TabIndex = 22
        '
        'txtUIDShop
        '
        Me.txtUIDShop.Location = New System.Drawing.Point(176, 138)
        Me.txtUIDShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtUIDShop.Name = "txtUIDShop"
        Me.txtUIDShop.Size = New System.Drawing.Size(391, 26)
        Me.txtUIDShop.TabIndex = 21
        '
        'txtDatabaseShop
        '
        Me.txtDatabaseShop.Location = New System.Drawing.Point(176, 98)
        Me.txtDatabaseShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDatabaseShop.Name = "txtDatabaseShop"
        Me.txtDatabaseShop.Size = New System.Drawing.Size(391, 26)
        Me.txtDatabaseShop.TabIndex = 20
        '
        'txtHostShop
        '
        Me.txtHostShop.Location = New System.Drawing.Point(176, 58)
        Me.txtHostShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtHostShop.Name = "txtHostShop"
        Me.txtHostShop.Size = New System.Drawing.Size(391, 26)
        Me.txtHostShop.TabIndex = 19
        '
        'Label82
        '
        Me.Label82.AutoSize = True
        Me.Label82.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label82.Location = New System.Drawing.Point(62, 189)
        Me.Label82.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label82.Name = "Label82"
        Me.Label82.Size = New System.Drawing.Size(46, 20)
        Me.Label82.TabIndex = 16
        Me.Label82.Text = "PWD"
        '
        'Label83
        '
        Me.Label83.AutoSize = True
        Me.Label83.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label83.Location = New System.Drawing.Point(62, 146)
        Me.Label83.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label83.Name = "Label83"
        Me.Label83.Size = New System.Drawing.Size(42, 20)
        Me.Label83.TabIndex = 15
        Me.Label83.Text = "UID "
        '
        'Label84
        '
        Me.Label84.AutoSize = True
        Me.Label84.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label84.Location = New System.Drawing.Point(62, 109)
        Me.Label84.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label84.Name = "Label84"
        Me.Label84.Size = New System.Drawing.Size(79, 20)
        Me.Label84.TabIndex = 14
        Me.Label84.Text = "Datebase"
        '
        'Label85
        '
        Me.Label85.AutoSize = True
        Me.Label85.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label85.Location = New System.Drawing.Point(62, 68)
        Me.Label85.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label85.Name = "Label85"
        Me.Label85.Size = New System.Drawing.Size(43, 20)
        Me.Label85.TabIndex = 13
        Me.Label85.Text = "Host"
        '
        'Label86
        '
        Me.Label86.AutoSize = True
        Me.Label86.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label86.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label86.Location = New System.Drawing.Point(18, 26)
        Me.Label86.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label86.Name = "Label86"
        Me.Label86.Size = New System.Drawing.Size(239, 20)
        Me.Label86.TabIndex = 12
        Me.Label86.Text = "Koppeling met winkel database"
        '
        'tbExpertM
        '
        Me.tbExpertM.Controls.Add(Me.chkExpertMPeriod)
        Me.tbExpertM.Controls.Add(Me.txtExpertMCredit)
        Me.tbExpertM.Controls.Add(Me.txtExpertMTVA)
        Me.tbExpertM.Controls.Add(Me.txtExpertMDiverse)
        Me.tbExpertM.Controls.Add(Me.txtExpertMDefaultAccount)
        Me.tbExpertM.Controls.Add(Me.txtExpertMCustomerAccount)
        Me.tbExpertM.Controls.Add(Me.cbExpertMVerkoopDagboek)
        Me.tbExpertM.Controls.Add(Me.Label98)
        Me.tbExpertM.Controls.Add(Me.Label97)
        Me.tbExpertM.Controls.Add(Me.Label96)
        Me.tbExpertM.Controls.Add(Me.Label95)
        Me.tbExpertM.Controls.Add(Me.Label94)
        Me.tbExpertM.Controls.Add(Me.Label93)
        Me.tbExpertM.Controls.Add(Me.cbExpertMAnalytischeModule)
        Me.tbExpertM.Controls.Add(Me.Label90)
        Me.tbExpertM.Controls.Add(Me.txtExpertMKey1)
        Me.tbExpertM.Controls.Add(Me.Label89)
        Me.tbExpertM.Controls.Add(Me.chkExpertMAnalytical)
        Me.tbExpertM.Location = New System.Drawing.Point(1, 41)
        Me.tbExpertM.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbExpertM.Name = "tbExpertM"
        Me.tbExpertM.Size = New System.Drawing.Size(1405, 971)
        Me.tbExpertM.TabIndex = 13
        Me.tbExpertM.Text = "Expert M"
        '
        'chkExpertMPeriod
        '
        Me.chkExpertMPeriod.AutoSize = True
        Me.chkExpertMPeriod.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkExpertMPeriod.Location = New System.Drawing.Point(32, 506)
        Me.chkExpertMPeriod.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkExpertMPeriod.Name = "chkExpertMPeriod"
        Me.chkExpertMPeriod.Size = New System.Drawing.Size(158, 24)
        Me.chkExpertMPeriod.TabIndex = 17
        Me.chkExpertMPeriod.Text = "Kwartaal aangifte"
        Me.C1SuperTooltip1.SetToolTip(Me.chkExpertMPeriod, "Boekhoud periode per kwartaal in de export")
        Me.chkExpertMPeriod.UseVisualStyleBackColor = False
        '
        'txtExpertMCredit
        '
        Me.txtExpertMCredit.Location = New System.Drawing.Point(194, 402)
        Me.txtExpertMCredit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMCredit.Name = "txtExpertMCredit"
        Me.txtExpertMCredit.Size = New System.Drawing.Size(217, 26)
        Me.txtExpertMCredit.TabIndex = 16
        Me.txtExpertMCredit.Text = "000000000"
        '
        'txtExpertMTVA
        '
        Me.txtExpertMTVA.Location = New System.Drawing.Point(194, 345)
        Me.txtExpertMTVA.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMTVA.Name = "txtExpertMTVA"
        Me.txtExpertMTVA.Size = New System.Drawing.Size(217, 26)
        Me.txtExpertMTVA.TabIndex = 15
        Me.txtExpertMTVA.Text = "000000000"
        '
        'txtExpertMDiverse
        '
        Me.txtExpertMDiverse.Location = New System.Drawing.Point(194, 294)
        Me.txtExpertMDiverse.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMDiverse.Name = "txtExpertMDiverse"
        Me.txtExpertMDiverse.Size = New System.Drawing.Size(217, 26)
        Me.txtExpertMDiverse.TabIndex = 14
        Me.txtExpertMDiverse.Text = "000000001"
        '
        'txtExpertMDefaultAccount
        '
        Me.txtExpertMDefaultAccount.Location = New System.Drawing.Point(194, 242)
        Me.txtExpertMDefaultAccount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMDefaultAccount.Name = "txtExpertMDefaultAccount"
        Me.txtExpertMDefaultAccount.Size = New System.Drawing.Size(217, 26)
        Me.txtExpertMDefaultAccount.TabIndex = 13
        Me.txtExpertMDefaultAccount.Text = "700000"
        '
        'txtExpertMCustomerAccount
        '
        Me.txtExpertMCustomerAccount.Location = New System.Drawing.Point(194, 194)
        Me.txtExpertMCustomerAccount.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMCustomerAccount.Name = "txtExpertMCustomerAccount"
        Me.txtExpertMCustomerAccount.Size = New System.Drawing.Size(217, 26)
        Me.txtExpertMCustomerAccount.TabIndex = 12
        Me.txtExpertMCustomerAccount.Text = "400000"
        '
        'cbExpertMVerkoopDagboek
        '
        Me.cbExpertMVerkoopDagboek.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExpertMVerkoopDagboek.FormattingEnabled = True
        Me.cbExpertMVerkoopDagboek.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10"})
        Me.cbExpertMVerkoopDagboek.Location = New System.Drawing.Point(186, 455)
        Me.cbExpertMVerkoopDagboek.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbExpertMVerkoopDagboek.Name = "cbExpertMVerkoopDagboek"
        Me.cbExpertMVerkoopDagboek.Size = New System.Drawing.Size(90, 28)
        Me.cbExpertMVerkoopDagboek.TabIndex = 11
        '
        'Label98
        '
        Me.Label98.AutoSize = True
        Me.Label98.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label98.Location = New System.Drawing.Point(22, 460)
        Me.Label98.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label98.Name = "Label98"
        Me.Label98.Size = New System.Drawing.Size(151, 20)
        Me.Label98.TabIndex = 10
        Me.Label98.Text = "Verkoops dagboek :"
        '
        'Label97
        '
        Me.Label97.AutoSize = True
        Me.Label97.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label97.Location = New System.Drawing.Point(22, 402)
        Me.Label97.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label97.Name = "Label97"
        Me.Label97.Size = New System.Drawing.Size(124, 20)
        Me.Label97.TabIndex = 9
        Me.Label97.Text = "Credit rekening :"
        '
        'Label96
        '
        Me.Label96.AutoSize = True
        Me.Label96.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label96.Location = New System.Drawing.Point(22, 349)
        Me.Label96.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label96.Name = "Label96"
        Me.Label96.Size = New System.Drawing.Size(124, 20)
        Me.Label96.TabIndex = 8
        Me.Label96.Text = "Rekening BTW :"
        '
        'Label95
        '
        Me.Label95.AutoSize = True
        Me.Label95.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label95.Location = New System.Drawing.Point(22, 298)
        Me.Label95.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label95.Name = "Label95"
        Me.Label95.Size = New System.Drawing.Size(144, 20)
        Me.Label95.TabIndex = 7
        Me.Label95.Text = "Diversen rekening :"
        '
        'Label94
        '
        Me.Label94.AutoSize = True
        Me.Label94.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label94.Location = New System.Drawing.Point(22, 246)
        Me.Label94.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label94.Name = "Label94"
        Me.Label94.Size = New System.Drawing.Size(157, 20)
        Me.Label94.TabIndex = 6
        Me.Label94.Text = "Standaard rekening :"
        '
        'Label93
        '
        Me.Label93.AutoSize = True
        Me.Label93.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label93.Location = New System.Drawing.Point(22, 198)
        Me.Label93.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label93.Name = "Label93"
        Me.Label93.Size = New System.Drawing.Size(136, 20)
        Me.Label93.TabIndex = 5
        Me.Label93.Text = "Klanten rekening :"
        '
        'cbExpertMAnalytischeModule
        '
        Me.cbExpertMAnalytischeModule.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbExpertMAnalytischeModule.FormattingEnabled = True
        Me.cbExpertMAnalytischeModule.Items.AddRange(New Object() {"1", "2"})
        Me.cbExpertMAnalytischeModule.Location = New System.Drawing.Point(188, 149)
        Me.cbExpertMAnalytischeModule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbExpertMAnalytischeModule.Name = "cbExpertMAnalytischeModule"
        Me.cbExpertMAnalytischeModule.Size = New System.Drawing.Size(62, 28)
        Me.cbExpertMAnalytischeModule.TabIndex = 4
        '
        'Label90
        '
        Me.Label90.AutoSize = True
        Me.Label90.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label90.Location = New System.Drawing.Point(22, 154)
        Me.Label90.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label90.Name = "Label90"
        Me.Label90.Size = New System.Drawing.Size(154, 20)
        Me.Label90.TabIndex = 3
        Me.Label90.Text = "Analytische module :"
        '
        'txtExpertMKey1
        '
        Me.txtExpertMKey1.Location = New System.Drawing.Point(39, 98)
        Me.txtExpertMKey1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtExpertMKey1.Name = "txtExpertMKey1"
        Me.txtExpertMKey1.Size = New System.Drawing.Size(372, 26)
        Me.txtExpertMKey1.TabIndex = 2
        '
        'Label89
        '
        Me.Label89.AutoSize = True
        Me.Label89.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label89.Location = New System.Drawing.Point(22, 74)
        Me.Label89.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label89.Name = "Label89"
        Me.Label89.Size = New System.Drawing.Size(195, 20)
        Me.Label89.TabIndex = 1
        Me.Label89.Text = "Analytishe sleutel niveau 1"
        '
        'chkExpertMAnalytical
        '
        Me.chkExpertMAnalytical.AutoSize = True
        Me.chkExpertMAnalytical.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkExpertMAnalytical.Location = New System.Drawing.Point(27, 28)
        Me.chkExpertMAnalytical.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkExpertMAnalytical.Name = "chkExpertMAnalytical"
        Me.chkExpertMAnalytical.Size = New System.Drawing.Size(194, 24)
        Me.chkExpertMAnalytical.TabIndex = 0
        Me.chkExpertMAnalytical.Text = "Analytische boekingen"
        Me.ToolTip1.SetToolTip(Me.chkExpertMAnalytical, "Export bestand maken voor de analytische boekdingen")
        Me.chkExpertMAnalytical.UseVisualStyleBackColor = False
        '
        'tbWings
        '
        Me.tbWings.Controls.Add(Me.nupWingsClientServer)
        Me.tbWings.Controls.Add(Me.Label120)
        Me.tbWings.Controls.Add(Me.txtwingsrootpath)
        Me.tbWings.Controls.Add(Me.Label119)
        Me.tbWings.Controls.Add(Me.chkwingshighNumbering)
        Me.tbWings.Controls.Add(Me.btWingsExportLocation)
        Me.tbWings.Controls.Add(Me.txtWingsExportLocation)
        Me.tbWings.Controls.Add(Me.Label118)
        Me.tbWings.Controls.Add(Me.txtWingsBookcode)
        Me.tbWings.Controls.Add(Me.Label117)
        Me.tbWings.Controls.Add(Me.upWingsdossier)
        Me.tbWings.Controls.Add(Me.Label116)
        Me.tbWings.Location = New System.Drawing.Point(1, 41)
        Me.tbWings.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbWings.Name = "tbWings"
        Me.tbWings.Size = New System.Drawing.Size(1405, 971)
        Me.tbWings.TabIndex = 17
        Me.tbWings.Text = "Wings"
        '
        'nupWingsClientServer
        '
        Me.nupWingsClientServer.Location = New System.Drawing.Point(154, 249)
        Me.nupWingsClientServer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupWingsClientServer.Name = "nupWingsClientServer"
        Me.nupWingsClientServer.Size = New System.Drawing.Size(106, 26)
        Me.nupWingsClientServer.TabIndex = 11
        '
        'Label120
        '
        Me.Label120.AutoSize = True
        Me.Label120.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label120.Location = New System.Drawing.Point(38, 252)
        Me.Label120.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label120.Name = "Label120"
        Me.Label120.Size = New System.Drawing.Size(112, 20)
        Me.Label120.TabIndex = 10
        Me.Label120.Text = "Clients server :"
        '
        'txtwingsrootpath
        '
        Me.txtwingsrootpath.Location = New System.Drawing.Point(168, 202)
        Me.txtwingsrootpath.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtwingsrootpath.Name = "txtwingsrootpath"
        Me.txtwingsrootpath.Size = New System.Drawing.Size(526, 26)
        Me.txtwingsrootpath.TabIndex = 9
        Me.ToolTip1.SetToolTip(Me.txtwingsrootpath, "Leeg ==> rootpath = export locatie")
        '
        'Label119
        '
        Me.Label119.AutoSize = True
        Me.Label119.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label119.Location = New System.Drawing.Point(38, 208)
        Me.Label119.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label119.Name = "Label119"
        Me.Label119.Size = New System.Drawing.Size(80, 20)
        Me.Label119.TabIndex = 8
        Me.Label119.Text = "Root path"
        '
        'chkwingshighNumbering
        '
        Me.chkwingshighNumbering.AutoSize = True
        Me.chkwingshighNumbering.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkwingshighNumbering.Location = New System.Drawing.Point(36, 122)
        Me.chkwingshighNumbering.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkwingshighNumbering.Name = "chkwingshighNumbering"
        Me.chkwingshighNumbering.Size = New System.Drawing.Size(205, 24)
        Me.chkwingshighNumbering.TabIndex = 7
        Me.chkwingshighNumbering.Text = "wings ""High Numbering"""
        Me.chkwingshighNumbering.UseVisualStyleBackColor = False
        '
        'btWingsExportLocation
        '
        Me.btWingsExportLocation.Location = New System.Drawing.Point(711, 162)
        Me.btWingsExportLocation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btWingsExportLocation.Name = "btWingsExportLocation"
        Me.btWingsExportLocation.Size = New System.Drawing.Size(78, 28)
        Me.btWingsExportLocation.TabIndex = 6
        Me.btWingsExportLocation.Text = "..."
        Me.ToolTip1.SetToolTip(Me.btWingsExportLocation, "Selecteer de wings target locatie." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze is per terminal te bepalen!!!")
        Me.btWingsExportLocation.UseVisualStyleBackColor = True
        '
        'txtWingsExportLocation
        '
        Me.txtWingsExportLocation.Location = New System.Drawing.Point(168, 162)
        Me.txtWingsExportLocation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWingsExportLocation.Name = "txtWingsExportLocation"
        Me.txtWingsExportLocation.Size = New System.Drawing.Size(526, 26)
        Me.txtWingsExportLocation.TabIndex = 5
        '
        'Label118
        '
        Me.Label118.AutoSize = True
        Me.Label118.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label118.Location = New System.Drawing.Point(38, 168)
        Me.Label118.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label118.Name = "Label118"
        Me.Label118.Size = New System.Drawing.Size(113, 20)
        Me.Label118.TabIndex = 4
        Me.Label118.Text = "Export locatie :"
        '
        'txtWingsBookcode
        '
        Me.txtWingsBookcode.Location = New System.Drawing.Point(154, 78)
        Me.txtWingsBookcode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtWingsBookcode.MaxLength = 3
        Me.txtWingsBookcode.Name = "txtWingsBookcode"
        Me.txtWingsBookcode.Size = New System.Drawing.Size(102, 26)
        Me.txtWingsBookcode.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.txtWingsBookcode, "vb : V01" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bestaande bookings code" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De code moet be" & _
                "staan in het Wings boeking bestand")
        '
        'Label117
        '
        Me.Label117.AutoSize = True
        Me.Label117.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label117.Location = New System.Drawing.Point(32, 82)
        Me.Label117.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label117.Name = "Label117"
        Me.Label117.Size = New System.Drawing.Size(89, 20)
        Me.Label117.TabIndex = 2
        Me.Label117.Text = "Bookcode :"
        '
        'upWingsdossier
        '
        Me.upWingsdossier.Location = New System.Drawing.Point(154, 26)
        Me.upWingsdossier.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.upWingsdossier.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.upWingsdossier.Name = "upWingsdossier"
        Me.upWingsdossier.Size = New System.Drawing.Size(106, 26)
        Me.upWingsdossier.TabIndex = 1
        Me.upWingsdossier.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label116
        '
        Me.Label116.AutoSize = True
        Me.Label116.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label116.Location = New System.Drawing.Point(32, 29)
        Me.Label116.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label116.Name = "Label116"
        Me.Label116.Size = New System.Drawing.Size(92, 20)
        Me.Label116.TabIndex = 0
        Me.Label116.Text = "Dossier ID :"
        '
        'tbLUFiche
        '
        Me.tbLUFiche.Controls.Add(Me.txtLuTownCode)
        Me.tbLUFiche.Controls.Add(Me.txtLULandLordCategory)
        Me.tbLUFiche.Controls.Add(Me.txtLuEstablishment)
        Me.tbLUFiche.Controls.Add(Me.txtLuTransmisionid)
        Me.tbLUFiche.Controls.Add(Me.Label124)
        Me.tbLUFiche.Controls.Add(Me.Label123)
        Me.tbLUFiche.Controls.Add(Me.Label122)
        Me.tbLUFiche.Controls.Add(Me.Label121)
        Me.tbLUFiche.Location = New System.Drawing.Point(1, 41)
        Me.tbLUFiche.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbLUFiche.Name = "tbLUFiche"
        Me.tbLUFiche.Size = New System.Drawing.Size(1405, 971)
        Me.tbLUFiche.TabIndex = 18
        Me.tbLUFiche.Text = "Export Fiche Luxemburg"
        '
        'txtLuTownCode
        '
        Me.txtLuTownCode.Location = New System.Drawing.Point(172, 171)
        Me.txtLuTownCode.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLuTownCode.Name = "txtLuTownCode"
        Me.txtLuTownCode.Size = New System.Drawing.Size(76, 26)
        Me.txtLuTownCode.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtLuTownCode, "Gemeente code." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze code wordt door de gemeente gegeven.")
        '
        'txtLULandLordCategory
        '
        Me.txtLULandLordCategory.Location = New System.Drawing.Point(172, 126)
        Me.txtLULandLordCategory.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLULandLordCategory.Name = "txtLULandLordCategory"
        Me.txtLULandLordCategory.Size = New System.Drawing.Size(76, 26)
        Me.txtLULandLordCategory.TabIndex = 6
        Me.ToolTip1.SetToolTip(Me.txtLULandLordCategory, "Category van de onderneming." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze code wordt door de overheid gegeven." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze waarde moet numeriek zijn")
        '
        'txtLuEstablishment
        '
        Me.txtLuEstablishment.Location = New System.Drawing.Point(172, 78)
        Me.txtLuEstablishment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLuEstablishment.Name = "txtLuEstablishment"
        Me.txtLuEstablishment.Size = New System.Drawing.Size(76, 26)
        Me.txtLuEstablishment.TabIndex = 5
        Me.ToolTip1.SetToolTip(Me.txtLuEstablishment, "Code van de onderneming." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze wordt door de instanties gegeven." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dez" & _
                "e waarde moet numeriek zijn.")
        '
        'txtLuTransmisionid
        '
        Me.txtLuTransmisionid.BackColor = System.Drawing.Color.White
        Me.txtLuTransmisionid.Location = New System.Drawing.Point(172, 34)
        Me.txtLuTransmisionid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLuTransmisionid.Name = "txtLuTransmisionid"
        Me.txtLuTransmisionid.ReadOnly = True
        Me.txtLuTransmisionid.Size = New System.Drawing.Size(76, 26)
        Me.txtLuTransmisionid.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.txtLuTransmisionid, "Verzend id." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze id kan niet aangepast worden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Bij elke expor" & _
                "t wordt deze met 1 verhoogd")
        '
        'Label124
        '
        Me.Label124.AutoSize = True
        Me.Label124.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label124.Location = New System.Drawing.Point(24, 175)
        Me.Label124.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label124.Name = "Label124"
        Me.Label124.Size = New System.Drawing.Size(128, 20)
        Me.Label124.TabIndex = 3
        Me.Label124.Text = "Gemeentecode :"
        '
        'Label123
        '
        Me.Label123.AutoSize = True
        Me.Label123.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label123.Location = New System.Drawing.Point(24, 131)
        Me.Label123.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label123.Name = "Label123"
        Me.Label123.Size = New System.Drawing.Size(81, 20)
        Me.Label123.TabIndex = 2
        Me.Label123.Text = "Category :"
        '
        'Label122
        '
        Me.Label122.AutoSize = True
        Me.Label122.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label122.Location = New System.Drawing.Point(24, 82)
        Me.Label122.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label122.Name = "Label122"
        Me.Label122.Size = New System.Drawing.Size(101, 20)
        Me.Label122.TabIndex = 1
        Me.Label122.Text = "Etablisment :"
        '
        'Label121
        '
        Me.Label121.AutoSize = True
        Me.Label121.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label121.Location = New System.Drawing.Point(24, 38)
        Me.Label121.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label121.Name = "Label121"
        Me.Label121.Size = New System.Drawing.Size(127, 20)
        Me.Label121.TabIndex = 0
        Me.Label121.Text = "TransmissionID :"
        '
        'tbAutoMail
        '
        Me.tbAutoMail.Controls.Add(Me.Label138)
        Me.tbAutoMail.Controls.Add(Me.txtDocAfterDE)
        Me.tbAutoMail.Controls.Add(Me.Label134)
        Me.tbAutoMail.Controls.Add(Me.txtDocAfterEN)
        Me.tbAutoMail.Controls.Add(Me.Label135)
        Me.tbAutoMail.Controls.Add(Me.txtDocAfterFR)
        Me.tbAutoMail.Controls.Add(Me.Label136)
        Me.tbAutoMail.Controls.Add(Me.txtDocAfterNL)
        Me.tbAutoMail.Controls.Add(Me.Label137)
        Me.tbAutoMail.Controls.Add(Me.txtDocBeforeDE)
        Me.tbAutoMail.Controls.Add(Me.Label130)
        Me.tbAutoMail.Controls.Add(Me.txtDocBeforeEN)
        Me.tbAutoMail.Controls.Add(Me.Label131)
        Me.tbAutoMail.Controls.Add(Me.txtDocBeforeFR)
        Me.tbAutoMail.Controls.Add(Me.Label132)
        Me.tbAutoMail.Controls.Add(Me.txtDocBeforeNL)
        Me.tbAutoMail.Controls.Add(Me.Label133)
        Me.tbAutoMail.Controls.Add(Me.nupDocAfter)
        Me.tbAutoMail.Controls.Add(Me.nupDocBefore)
        Me.tbAutoMail.Controls.Add(Me.Label129)
        Me.tbAutoMail.Controls.Add(Me.Label128)
        Me.tbAutoMail.Controls.Add(Me.Label127)
        Me.tbAutoMail.Controls.Add(Me.Label126)
        Me.tbAutoMail.Controls.Add(Me.Label125)
        Me.tbAutoMail.Controls.Add(Me.btSetDocAfterDE)
        Me.tbAutoMail.Controls.Add(Me.btSetDocAfterEN)
        Me.tbAutoMail.Controls.Add(Me.btSetDocAfterFR)
        Me.tbAutoMail.Controls.Add(Me.btSetDocAfterNL)
        Me.tbAutoMail.Controls.Add(Me.btSetDocBeforeDE)
        Me.tbAutoMail.Controls.Add(Me.btSetDocBeforeEN)
        Me.tbAutoMail.Controls.Add(Me.btSetDocBeforeFR)
        Me.tbAutoMail.Controls.Add(Me.btSetDocBeforeNL)
        Me.tbAutoMail.Location = New System.Drawing.Point(1, 41)
        Me.tbAutoMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.tbAutoMail.Name = "tbAutoMail"
        Me.tbAutoMail.Size = New System.Drawing.Size(1405, 971)
        Me.tbAutoMail.TabIndex = 19
        Me.tbAutoMail.Text = "Automatische email"
        '
        'Label138
        '
        Me.Label138.AutoSize = True
        Me.Label138.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label138.Location = New System.Drawing.Point(658, 94)
        Me.Label138.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label138.Name = "Label138"
        Me.Label138.Size = New System.Drawing.Size(408, 20)
        Me.Label138.TabIndex = 94
        Me.Label138.Text = "Deze module werkt niet voor jaar en seizoenscontracten."
        '
        'txtDocAfterDE
        '
        Me.txtDocAfterDE.BackColor = System.Drawing.Color.White
        Me.txtDocAfterDE.Location = New System.Drawing.Point(96, 746)
        Me.txtDocAfterDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocAfterDE.Name = "txtDocAfterDE"
        Me.txtDocAfterDE.ReadOnly = True
        Me.txtDocAfterDE.Size = New System.Drawing.Size(298, 26)
        Me.txtDocAfterDE.TabIndex = 93
        '
        'Label134
        '
        Me.Label134.AutoSize = True
        Me.Label134.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label134.Location = New System.Drawing.Point(92, 726)
        Me.Label134.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label134.Name = "Label134"
        Me.Label134.Size = New System.Drawing.Size(46, 20)
        Me.Label134.TabIndex = 91
        Me.Label134.Text = "Duits"
        '
        'txtDocAfterEN
        '
        Me.txtDocAfterEN.BackColor = System.Drawing.Color.White
        Me.txtDocAfterEN.Location = New System.Drawing.Point(96, 678)
        Me.txtDocAfterEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocAfterEN.Name = "txtDocAfterEN"
        Me.txtDocAfterEN.ReadOnly = True
        Me.txtDocAfterEN.Size = New System.Drawing.Size(298, 26)
        Me.txtDocAfterEN.TabIndex = 90
        '
        'Label135
        '
        Me.Label135.AutoSize = True
        Me.Label135.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label135.Location = New System.Drawing.Point(92, 658)
        Me.Label135.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label135.Name = "Label135"
        Me.Label135.Size = New System.Drawing.Size(58, 20)
        Me.Label135.TabIndex = 88
        Me.Label135.Text = "Engels"
        '
        'txtDocAfterFR
        '
        Me.txtDocAfterFR.BackColor = System.Drawing.Color.White
        Me.txtDocAfterFR.Location = New System.Drawing.Point(96, 608)
        Me.txtDocAfterFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocAfterFR.Name = "txtDocAfterFR"
        Me.txtDocAfterFR.ReadOnly = True
        Me.txtDocAfterFR.Size = New System.Drawing.Size(298, 26)
        Me.txtDocAfterFR.TabIndex = 87
        '
        'Label136
        '
        Me.Label136.AutoSize = True
        Me.Label136.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label136.Location = New System.Drawing.Point(92, 588)
        Me.Label136.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label136.Name = "Label136"
        Me.Label136.Size = New System.Drawing.Size(50, 20)
        Me.Label136.TabIndex = 85
        Me.Label136.Text = "Frans"
        '
        'txtDocAfterNL
        '
        Me.txtDocAfterNL.BackColor = System.Drawing.Color.White
        Me.txtDocAfterNL.Location = New System.Drawing.Point(96, 538)
        Me.txtDocAfterNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocAfterNL.Name = "txtDocAfterNL"
        Me.txtDocAfterNL.ReadOnly = True
        Me.txtDocAfterNL.Size = New System.Drawing.Size(298, 26)
        Me.txtDocAfterNL.TabIndex = 84
        '
        'Label137
        '
        Me.Label137.AutoSize = True
        Me.Label137.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label137.Location = New System.Drawing.Point(92, 518)
        Me.Label137.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label137.Name = "Label137"
        Me.Label137.Size = New System.Drawing.Size(90, 20)
        Me.Label137.TabIndex = 82
        Me.Label137.Text = "Nederlands"
        '
        'txtDocBeforeDE
        '
        Me.txtDocBeforeDE.BackColor = System.Drawing.Color.White
        Me.txtDocBeforeDE.Location = New System.Drawing.Point(96, 378)
        Me.txtDocBeforeDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocBeforeDE.Name = "txtDocBeforeDE"
        Me.txtDocBeforeDE.ReadOnly = True
        Me.txtDocBeforeDE.Size = New System.Drawing.Size(298, 26)
        Me.txtDocBeforeDE.TabIndex = 81
        '
        'Label130
        '
        Me.Label130.AutoSize = True
        Me.Label130.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label130.Location = New System.Drawing.Point(92, 358)
        Me.Label130.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label130.Name = "Label130"
        Me.Label130.Size = New System.Drawing.Size(46, 20)
        Me.Label130.TabIndex = 79
        Me.Label130.Text = "Duits"
        '
        'txtDocBeforeEN
        '
        Me.txtDocBeforeEN.BackColor = System.Drawing.Color.White
        Me.txtDocBeforeEN.Location = New System.Drawing.Point(96, 308)
        Me.txtDocBeforeEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocBeforeEN.Name = "txtDocBeforeEN"
        Me.txtDocBeforeEN.ReadOnly = True
        Me.txtDocBeforeEN.Size = New System.Drawing.Size(298, 26)
        Me.txtDocBeforeEN.TabIndex = 78
        '
        'Label131
        '
        Me.Label131.AutoSize = True
        Me.Label131.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label131.Location = New System.Drawing.Point(92, 288)
        Me.Label131.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label131.Name = "Label131"
        Me.Label131.Size = New System.Drawing.Size(58, 20)
        Me.Label131.TabIndex = 76
        Me.Label131.Text = "Engels"
        '
        'txtDocBeforeFR
        '
        Me.txtDocBeforeFR.AcceptsReturn = True
        Me.txtDocBeforeFR.BackColor = System.Drawing.Color.White
        Me.txtDocBeforeFR.Location = New System.Drawing.Point(96, 238)
        Me.txtDocBeforeFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocBeforeFR.Name = "txtDocBeforeFR"
        Me.txtDocBeforeFR.ReadOnly = True
        Me.txtDocBeforeFR.Size = New System.Drawing.Size(298, 26)
        Me.txtDocBeforeFR.TabIndex = 75
        '
        'Label132
        '
        Me.Label132.AutoSize = True
        Me.Label132.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label132.Location = New System.Drawing.Point(92, 218)
        Me.Label132.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label132.Name = "Label132"
        Me.Label132.Size = New System.Drawing.Size(50, 20)
        Me.Label132.TabIndex = 73
        Me.Label132.Text = "Frans"
        '
        'txtDocBeforeNL
        '
        Me.txtDocBeforeNL.AcceptsReturn = True
        Me.txtDocBeforeNL.BackColor = System.Drawing.Color.White
        Me.txtDocBeforeNL.Location = New System.Drawing.Point(96, 168)
        Me.txtDocBeforeNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocBeforeNL.Name = "txtDocBeforeNL"
        Me.txtDocBeforeNL.ReadOnly = True
        Me.txtDocBeforeNL.Size = New System.Drawing.Size(298, 26)
        Me.txtDocBeforeNL.TabIndex = 72
        '
        'Label133
        '
        Me.Label133.AutoSize = True
        Me.Label133.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label133.Location = New System.Drawing.Point(92, 148)
        Me.Label133.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label133.Name = "Label133"
        Me.Label133.Size = New System.Drawing.Size(90, 20)
        Me.Label133.TabIndex = 70
        Me.Label133.Text = "Nederlands"
    End Sub
End Class
