Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'Opmerking: de volgende procedure is vereist door de Windows Form Designer
    'Kan worden gewijzigd met de Windows Form Designer.  
    'Gebruik de code-editor niet om deze te wijzigen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'txtURLconditions
        '
        Me.txtURLconditions.Name = "txtURLconditions"
        Me.txtURLconditions.Size = New System.Drawing.Size(961, 26)
        Me.txtURLconditions.TabIndex = 19
        Me.ToolTip1.SetToolTip(Me.txtURLconditions, "Deze url is nodig om de individuele tariefknoppen te kunnen berekenen.")
        '
        'Label245
        '
        Me.Label245.AutoSize = True
        Me.Label245.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label245.Location = New System.Drawing.Point(33, 728)
        Me.Label245.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label245.Name = "Label245"
        Me.Label245.Size = New System.Drawing.Size(165, 20)
        Me.Label245.TabIndex = 18
        Me.Label245.Text = "URL privacy verklaring"
        Me.C1SuperTooltip1.SetToolTip(Me.Label245, "Er is 1 url mogelijk voor de <strong>privacy</strong> verklaring.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Indien de voorwaarden in " & _
            "meerdere talen beschikbaar is<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "moeten deze in 1 document/pagina verwerkt worden")
        '
        'Label244
        '
        Me.Label244.AutoSize = True
        Me.Label244.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label244.Location = New System.Drawing.Point(33, 688)
        Me.Label244.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label244.Name = "Label244"
        Me.Label244.Size = New System.Drawing.Size(211, 20)
        Me.Label244.TabIndex = 17
        Me.Label244.Text = "URL algemene voorwaarden"
        Me.C1SuperTooltip1.SetToolTip(Me.Label244, "Er is 1 url mogelijjk voor de algemene voorwaarden.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Indien de voorwaarden in me" & _
            "erdere talen beschikbaar is<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "moeten deze in 1 document/pagina verwerkt worden.")
        '
        'vsbookdirectsource
        '
        Me.vsbookdirectsource.AllowAddNew = True
        Me.vsbookdirectsource.AllowDelete = True
        Me.vsbookdirectsource.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsbookdirectsource.ColumnInfo = resources.GetString("vsbookdirectsource.ColumnInfo")
        Me.vsbookdirectsource.ExtendLastCol = True
        Me.vsbookdirectsource.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vsbookdirectsource.Location = New System.Drawing.Point(38, 452)
        Me.vsbookdirectsource.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsbookdirectsource.Name = "vsbookdirectsource"
        Me.vsbookdirectsource.Rows.Count = 10
        Me.vsbookdirectsource.Rows.DefaultSize = 17
        Me.vsbookdirectsource.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsbookdirectsource.ShowCursor = True
        Me.vsbookdirectsource.Size = New System.Drawing.Size(584, 210)
        Me.vsbookdirectsource.StyleInfo = resources.GetString("vsbookdirectsource.StyleInfo")
        Me.vsbookdirectsource.TabIndex = 16
        Me.vsbookdirectsource.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label243
        '
        Me.Label243.AutoSize = True
        Me.Label243.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label243.Location = New System.Drawing.Point(33, 418)
        Me.Label243.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label243.Name = "Label243"
        Me.Label243.Size = New System.Drawing.Size(326, 20)
        Me.Label243.TabIndex = 15
        Me.Label243.Text = "Bevestiging url voor de verschillende bronnen"
        '
        'txtbookdirecturl
        '
        Me.txtbookdirecturl.Location = New System.Drawing.Point(124, 71)
        Me.txtbookdirecturl.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtbookdirecturl.Multiline = True
        Me.txtbookdirecturl.Name = "txtbookdirecturl"
        Me.txtbookdirecturl.Size = New System.Drawing.Size(1144, 26)
        Me.txtbookdirecturl.TabIndex = 13
        Me.ToolTip1.SetToolTip(Me.txtbookdirecturl, "Deze url is nodig om de individuele tariefknoppen te kunnen berekenen.")
        '
        'Label181
        '
        Me.Label181.AutoSize = True
        Me.Label181.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label181.Location = New System.Drawing.Point(33, 71)
        Me.Label181.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(82, 20)
        Me.Label181.TabIndex = 12
        Me.Label181.Text = "Module url"
        '
        'txtbookdirectmultipaysaveapikey
        '
        Me.txtbookdirectmultipaysaveapikey.Location = New System.Drawing.Point(237, 348)
        Me.txtbookdirectmultipaysaveapikey.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtbookdirectmultipaysaveapikey.Name = "txtbookdirectmultipaysaveapikey"
        Me.txtbookdirectmultipaysaveapikey.Size = New System.Drawing.Size(385, 26)
        Me.txtbookdirectmultipaysaveapikey.TabIndex = 11
        Me.ToolTip1.SetToolTip(Me.txtbookdirectmultipaysaveapikey, resources.GetString("txtbookdirectmultipaysaveapikey.ToolTip"))
        '
        'chkbookdirectidcard
        '
        Me.chkbookdirectidcard.AutoSize = True
        Me.chkbookdirectidcard.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkbookdirectidcard.Location = New System.Drawing.Point(38, 246)
        Me.chkbookdirectidcard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbookdirectidcard.Name = "chkbookdirectidcard"
        Me.chkbookdirectidcard.Size = New System.Drawing.Size(230, 24)
        Me.chkbookdirectidcard.TabIndex = 9
        Me.chkbookdirectidcard.Text = "Identiteits gegevens vragen"
        Me.chkbookdirectidcard.UseVisualStyleBackColor = False
        '
        'chkbookdirectcarid
        '
        Me.chkbookdirectcarid.AutoSize = True
        Me.chkbookdirectcarid.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkbookdirectcarid.Location = New System.Drawing.Point(38, 280)
        Me.chkbookdirectcarid.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbookdirectcarid.Name = "chkbookdirectcarid"
        Me.chkbookdirectcarid.Size = New System.Drawing.Size(191, 24)
        Me.chkbookdirectcarid.TabIndex = 8
        Me.chkbookdirectcarid.Text = "Auto kenteken vragen"
        Me.chkbookdirectcarid.UseVisualStyleBackColor = False
        '
        'txtbookdirectkey
        '
        Me.txtbookdirectkey.Location = New System.Drawing.Point(38, 131)
        Me.txtbookdirectkey.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtbookdirectkey.Name = "txtbookdirectkey"
        Me.txtbookdirectkey.Size = New System.Drawing.Size(1231, 26)
        Me.txtbookdirectkey.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.txtbookdirectkey, "Dit is de verbindings sleutel om de module met deze database te laten werken." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De sleutel wordt u door Voorbeeldsoft " & _
            "BV aangeleverd." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zonder een correcte sleutel kan de module niet werken.")
        '
        'Label179
        '
        Me.Label179.AutoSize = True
        Me.Label179.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label179.Location = New System.Drawing.Point(33, 106)
        Me.Label179.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label179.Name = "Label179"
        Me.Label179.Size = New System.Drawing.Size(58, 20)
        Me.Label179.TabIndex = 6
        Me.Label179.Text = "Sleutel"
        '
        'chkbookdirectbirthplace
        '
        Me.chkbookdirectbirthplace.AutoSize = True
        Me.chkbookdirectbirthplace.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkbookdirectbirthplace.Location = New System.Drawing.Point(38, 212)
        Me.chkbookdirectbirthplace.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbookdirectbirthplace.Name = "chkbookdirectbirthplace"
        Me.chkbookdirectbirthplace.Size = New System.Drawing.Size(198, 24)
        Me.chkbookdirectbirthplace.TabIndex = 2
        Me.chkbookdirectbirthplace.Text = "Geboorteplaats vragen"
        Me.chkbookdirectbirthplace.UseVisualStyleBackColor = False
        '
        'chkbookdirectextrapersons
        '
        Me.chkbookdirectextrapersons.AutoSize = True
        Me.chkbookdirectextrapersons.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkbookdirectextrapersons.Location = New System.Drawing.Point(38, 178)
        Me.chkbookdirectextrapersons.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbookdirectextrapersons.Name = "chkbookdirectextrapersons"
        Me.chkbookdirectextrapersons.Size = New System.Drawing.Size(202, 24)
        Me.chkbookdirectextrapersons.TabIndex = 1
        Me.chkbookdirectextrapersons.Text = "Extra personen ingeven"
        Me.chkbookdirectextrapersons.UseVisualStyleBackColor = False
        '
        'Label178
        '
        Me.Label178.AutoSize = True
        Me.Label178.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label178.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label178.Location = New System.Drawing.Point(26, 22)
        Me.Label178.Name = "Label178"
        Me.Label178.Size = New System.Drawing.Size(541, 29)
        Me.Label178.TabIndex = 0
        Me.Label178.Text = "Instelling voor de bookdirect internet module "
        '
        'tbSMS
        '
        Me.tbSMS.Controls.Add(Me.Panel2)
        Me.tbSMS.Controls.Add(Me.Panel1)
        Me.tbSMS.Image = My.Resources.Resources.sms_32
        Me.tbSMS.Location = New System.Drawing.Point(1, 41)
        Me.tbSMS.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tbSMS.Name = "tbSMS"
        Me.tbSMS.Size = New System.Drawing.Size(1405, 971)
        Me.tbSMS.TabIndex = 23
        Me.tbSMS.Text = "SMS"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.vsSMS)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 182)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1405, 789)
        Me.Panel2.TabIndex = 21
        '
        'vsSMS
        '
        Me.vsSMS.AllowAddNew = True
        Me.vsSMS.AllowDelete = True
        Me.vsSMS.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsSMS.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vsSMS.ColumnInfo = resources.GetString("vsSMS.ColumnInfo")
        Me.vsSMS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsSMS.ExtendLastCol = True
        Me.vsSMS.Location = New System.Drawing.Point(0, 0)
        Me.vsSMS.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsSMS.Name = "vsSMS"
        Me.vsSMS.Rows.Count = 1
        Me.vsSMS.Rows.DefaultSize = 17
        Me.vsSMS.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsSMS.Size = New System.Drawing.Size(1405, 789)
        Me.vsSMS.TabIndex = 19
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label258)
        Me.Panel1.Controls.Add(Me.grSMSStat)
        Me.Panel1.Controls.Add(Me.Label255)
        Me.Panel1.Controls.Add(Me.Label252)
        Me.Panel1.Controls.Add(Me.Label253)
        Me.Panel1.Controls.Add(Me.Label254)
        Me.Panel1.Controls.Add(Me.txtSMSACCOUNT)
        Me.Panel1.Controls.Add(Me.TXTSMSPASSWORD)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1405, 182)
        Me.Panel1.TabIndex = 20
        '
        'Label258
        '
        Me.Label258.AutoSize = True
        Me.Label258.Location = New System.Drawing.Point(915, 18)
        Me.Label258.Name = "Label258"
        Me.Label258.Size = New System.Drawing.Size(351, 60)
        Me.Label258.TabIndex = 20
        Me.Label258.Text = "In het SMS-gateway abonnement zijn " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "5000 EU sms inbegrepen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Extra sms'" & _
            "s wordt aan 0.09€ / sms aangerekend."
        '
        'grSMSStat
        '
        Me.grSMSStat.Controls.Add(Me.txtSMS_ACCEPTED)
        Me.grSMSStat.Controls.Add(Me.txtSMS_MAX)
        Me.grSMSStat.Controls.Add(Me.Label257)
        Me.grSMSStat.Controls.Add(Me.Label256)
        Me.grSMSStat.Location = New System.Drawing.Point(592, 18)
        Me.grSMSStat.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grSMSStat.Name = "grSMSStat"
        Me.grSMSStat.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grSMSStat.Size = New System.Drawing.Size(302, 142)
        Me.grSMSStat.TabIndex = 19
        Me.grSMSStat.TabStop = False
        Me.grSMSStat.Text = "SMS status (huidige maand)"
        Me.grSMSStat.Visible = False
        '
        'txtSMS_ACCEPTED
        '
        Me.txtSMS_ACCEPTED.Location = New System.Drawing.Point(188, 82)
        Me.txtSMS_ACCEPTED.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSMS_ACCEPTED.Name = "txtSMS_ACCEPTED"
        Me.txtSMS_ACCEPTED.ReadOnly = True
        Me.txtSMS_ACCEPTED.Size = New System.Drawing.Size(97, 26)
        Me.txtSMS_ACCEPTED.TabIndex = 18
        '
        'txtSMS_MAX
        '
        Me.txtSMS_MAX.Location = New System.Drawing.Point(188, 45)
        Me.txtSMS_MAX.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSMS_MAX.Name = "txtSMS_MAX"
        Me.txtSMS_MAX.ReadOnly = True
        Me.txtSMS_MAX.Size = New System.Drawing.Size(97, 26)
        Me.txtSMS_MAX.TabIndex = 17
        '
        'Label257
        '
        Me.Label257.AutoSize = True
        Me.Label257.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label257.Location = New System.Drawing.Point(8, 88)
        Me.Label257.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label257.Name = "Label257"
        Me.Label257.Size = New System.Drawing.Size(158, 20)
        Me.Label257.TabIndex = 16
        Me.Label257.Text = "Reeds geaccepteerd"
        '
        'Label256
        '
        Me.Label256.AutoSize = True
        Me.Label256.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label256.Location = New System.Drawing.Point(8, 48)
        Me.Label256.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label256.Name = "Label256"
        Me.Label256.Size = New System.Drawing.Size(50, 20)
        Me.Label256.TabIndex = 15
        Me.Label256.Text = "Max : "
        '
        'Label255
        '
        Me.Label255.AutoSize = True
        Me.Label255.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label255.Location = New System.Drawing.Point(14, 18)
        Me.Label255.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label255.Name = "Label255"
        Me.Label255.Size = New System.Drawing.Size(535, 60)
        Me.Label255.TabIndex = 18
        Me.Label255.Text = "Met de SMS-gateway kunt U SMS versturen naar uw contacten." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Dit kunnen zowel individuele als groeps SMS zijn." & _
            Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zowel nationale als internationale SMS zijn in het abonnement inbegrepen."
        '
        'Label252
        '
        Me.Label252.AutoSize = True
        Me.Label252.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label252.Location = New System.Drawing.Point(14, 95)
        Me.Label252.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label252.Name = "Label252"
        Me.Label252.Size = New System.Drawing.Size(180, 20)
        Me.Label252.TabIndex = 13
        Me.Label252.Text = "SMS Gateway account :"
        '
        'Label253
        '
        Me.Label253.AutoSize = True
        Me.Label253.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label253.Location = New System.Drawing.Point(14, 138)
        Me.Label253.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label253.Name = "Label253"
        Me.Label253.Size = New System.Drawing.Size(79, 20)
        Me.Label253.TabIndex = 14
        Me.Label253.Text = "Paswoord"
        '
        'Label254
        '
        Me.Label254.AutoSize = True
        Me.Label254.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label254.Location = New System.Drawing.Point(14, 18)
        Me.Label254.Name = "Label254"
        Me.Label254.Size = New System.Drawing.Size(0, 25)
        Me.Label254.TabIndex = 17
        '
        'txtSMSACCOUNT
        '
        Me.txtSMSACCOUNT.Location = New System.Drawing.Point(200, 95)
        Me.txtSMSACCOUNT.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtSMSACCOUNT.Name = "txtSMSACCOUNT"
        Me.txtSMSACCOUNT.Size = New System.Drawing.Size(199, 26)
        Me.txtSMSACCOUNT.TabIndex = 15
        '
        'TXTSMSPASSWORD
        '
        Me.TXTSMSPASSWORD.Location = New System.Drawing.Point(200, 135)
        Me.TXTSMSPASSWORD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.TXTSMSPASSWORD.Name = "TXTSMSPASSWORD"
        Me.TXTSMSPASSWORD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TXTSMSPASSWORD.Size = New System.Drawing.Size(198, 26)
        Me.TXTSMSPASSWORD.TabIndex = 16
        '
        'tb_ValvaDex
        '
        Me.tb_ValvaDex.Controls.Add(Me.txtValvaDexPWD)
        Me.tb_ValvaDex.Controls.Add(Me.txtValvaDexAccount)
        Me.tb_ValvaDex.Controls.Add(Me.Label260)
        Me.tb_ValvaDex.Controls.Add(Me.Label259)
        Me.tb_ValvaDex.Image = My.Resources.Resources.logo32
        Me.tb_ValvaDex.Location = New System.Drawing.Point(1, 41)
        Me.tb_ValvaDex.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.tb_ValvaDex.Name = "tb_ValvaDex"
        Me.tb_ValvaDex.Size = New System.Drawing.Size(1405, 971)
        Me.tb_ValvaDex.TabIndex = 24
        Me.tb_ValvaDex.Text = "ValvaDex.net"
        '
        'txtValvaDexPWD
        '
        Me.txtValvaDexPWD.Location = New System.Drawing.Point(136, 68)
        Me.txtValvaDexPWD.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtValvaDexPWD.Name = "txtValvaDexPWD"
        Me.txtValvaDexPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtValvaDexPWD.Size = New System.Drawing.Size(271, 26)
        Me.txtValvaDexPWD.TabIndex = 16
        '
        'txtValvaDexAccount
        '
        Me.txtValvaDexAccount.Location = New System.Drawing.Point(136, 22)
        Me.txtValvaDexAccount.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtValvaDexAccount.Name = "txtValvaDexAccount"
        Me.txtValvaDexAccount.Size = New System.Drawing.Size(271, 26)
        Me.txtValvaDexAccount.TabIndex = 15
        '
        'Label260
        '
        Me.Label260.AutoSize = True
        Me.Label260.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label260.Location = New System.Drawing.Point(24, 68)
        Me.Label260.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label260.Name = "Label260"
        Me.Label260.Size = New System.Drawing.Size(79, 20)
        Me.Label260.TabIndex = 14
        Me.Label260.Text = "Paswoord"
        '
        'Label259
        '
        Me.Label259.AutoSize = True
        Me.Label259.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label259.Location = New System.Drawing.Point(24, 28)
        Me.Label259.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label259.Name = "Label259"
        Me.Label259.Size = New System.Drawing.Size(68, 20)
        Me.Label259.TabIndex = 13
        Me.Label259.Text = "Account"
        '
        'energy
        '
        Me.energy.Controls.Add(Me.btEnergyRefundProduct)
        Me.energy.Controls.Add(Me.txtenergyrefundproduct)
        Me.energy.Controls.Add(Me.Label242)
        Me.energy.Controls.Add(Me.chkNotranslationEnergy)
        Me.energy.Controls.Add(Me.GroupBox19)
        Me.energy.Controls.Add(Me.grGas)
        Me.energy.Controls.Add(Me.grWater)
        Me.energy.Controls.Add(Me.grElectricityNight)
        Me.energy.Controls.Add(Me.grElectricity)
        Me.energy.Image = My.Resources.Resources.energy_32
        Me.energy.Location = New System.Drawing.Point(1, 41)
        Me.energy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.energy.Name = "energy"
        Me.energy.Size = New System.Drawing.Size(1405, 971)
        Me.energy.TabIndex = 1
        Me.energy.Text = "Energie"
        '
        'btEnergyRefundProduct
        '
        Me.btEnergyRefundProduct.Image = My.Resources.Resources.products_32
        Me.btEnergyRefundProduct.Location = New System.Drawing.Point(1192, 449)
        Me.btEnergyRefundProduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergyRefundProduct.Name = "btEnergyRefundProduct"
        Me.btEnergyRefundProduct.Size = New System.Drawing.Size(66, 62)
        Me.btEnergyRefundProduct.TabIndex = 13
        Me.btEnergyRefundProduct.UseVisualStyleBackColor = True
        '
        'txtenergyrefundproduct
        '
        Me.txtenergyrefundproduct.BackColor = System.Drawing.Color.White
        Me.txtenergyrefundproduct.Location = New System.Drawing.Point(927, 466)
        Me.txtenergyrefundproduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtenergyrefundproduct.Name = "txtenergyrefundproduct"
        Me.txtenergyrefundproduct.ReadOnly = True
        Me.txtenergyrefundproduct.Size = New System.Drawing.Size(252, 26)
        Me.txtenergyrefundproduct.TabIndex = 12
        '
        'Label242
        '
        Me.Label242.AutoSize = True
        Me.Label242.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label242.Location = New System.Drawing.Point(764, 442)
        Me.Label242.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label242.Name = "Label242"
        Me.Label242.Size = New System.Drawing.Size(222, 20)
        Me.Label242.TabIndex = 11
        Me.Label242.Text = "Algemeen voorschot product"
        '
        'chkNotranslationEnergy
        '
        Me.chkNotranslationEnergy.AutoSize = True
        Me.chkNotranslationEnergy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNotranslationEnergy.Location = New System.Drawing.Point(768, 400)
        Me.chkNotranslationEnergy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNotranslationEnergy.Name = "chkNotranslationEnergy"
        Me.chkNotranslationEnergy.Size = New System.Drawing.Size(297, 24)
        Me.chkNotranslationEnergy.TabIndex = 9
        Me.chkNotranslationEnergy.Text = "Geen vertaling bij energie berekening"
        Me.C1SuperTooltip1.SetToolTip(Me.chkNotranslationEnergy, "De standaard taal = nederlands.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Indien dit niet aangevinkt is wordt de taal van de kl" & _
            "ant gebruikt.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "(Nederlands/Frans/Duits/Engels)")
        Me.chkNotranslationEnergy.UseVisualStyleBackColor = False
        '
        'GroupBox19
        '
        Me.GroupBox19.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox19.Controls.Add(Me.vsEnergyProducts)
        Me.GroupBox19.Location = New System.Drawing.Point(753, 25)
        Me.GroupBox19.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox19.Name = "GroupBox19"
        Me.GroupBox19.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox19.Size = New System.Drawing.Size(370, 349)
        Me.GroupBox19.TabIndex = 8
        Me.GroupBox19.TabStop = False
        Me.GroupBox19.Text = "Extra producten (bij berekening)"
        Me.ToolTip1.SetToolTip(Me.GroupBox19, "Product toevoegen op onderste lijn." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Product verwijderen = lijn selecteren + ""del""-toets." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De prijzen van de pr" & _
            "oducten worden bepaald in de productlijsts.")
        '
        'vsEnergyProducts
        '
        Me.vsEnergyProducts.AllowAddNew = True
        Me.vsEnergyProducts.AllowDelete = True
        Me.vsEnergyProducts.ColumnInfo = resources.GetString("vsEnergyProducts.ColumnInfo")
        Me.vsEnergyProducts.Location = New System.Drawing.Point(15, 32)
        Me.vsEnergyProducts.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsEnergyProducts.Name = "vsEnergyProducts"
        Me.vsEnergyProducts.Rows.Count = 1
        Me.vsEnergyProducts.Rows.DefaultSize = 17
        Me.vsEnergyProducts.Size = New System.Drawing.Size(338, 296)
        Me.vsEnergyProducts.TabIndex = 0
        '
        'grGas
        '
        Me.grGas.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.grGas.Controls.Add(Me.btenergy4_3)
        Me.grGas.Controls.Add(Me.txtEnergy4_3)
        Me.grGas.Controls.Add(Me.Label227)
        Me.grGas.Controls.Add(Me.NUP4_2)
        Me.grGas.Controls.Add(Me.NUP4_1)
        Me.grGas.Controls.Add(Me.btEnergy4_2)
        Me.grGas.Controls.Add(Me.txtEnergy4_2)
        Me.grGas.Controls.Add(Me.btEnergy4_1)
        Me.grGas.Controls.Add(Me.txtEnergy4_1)
        Me.grGas.Controls.Add(Me.Label13)
        Me.grGas.Controls.Add(Me.Label14)
        Me.grGas.Controls.Add(Me.Label15)
        Me.grGas.Controls.Add(Me.Label16)
        Me.grGas.Controls.Add(Me.chkEnergy4)
        Me.grGas.Location = New System.Drawing.Point(384, 400)
        Me.grGas.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grGas.Name = "grGas"
        Me.grGas.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grGas.Size = New System.Drawing.Size(360, 349)
        Me.grGas.TabIndex = 7
        Me.grGas.TabStop = False
        Me.grGas.Text = "Gas"
        '
        'btenergy4_3
        '
        Me.btenergy4_3.Image = My.Resources.Resources.products_32
        Me.btenergy4_3.Location = New System.Drawing.Point(284, 218)
        Me.btenergy4_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btenergy4_3.Name = "btenergy4_3"
        Me.btenergy4_3.Size = New System.Drawing.Size(66, 60)
        Me.btenergy4_3.TabIndex = 14
        Me.btenergy4_3.UseVisualStyleBackColor = True
        '
        'txtEnergy4_3
        '
        Me.txtEnergy4_3.BackColor = System.Drawing.Color.White
        Me.txtEnergy4_3.Location = New System.Drawing.Point(15, 228)
        Me.txtEnergy4_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy4_3.Name = "txtEnergy4_3"
        Me.txtEnergy4_3.ReadOnly = True
        Me.txtEnergy4_3.Size = New System.Drawing.Size(258, 26)
        Me.txtEnergy4_3.TabIndex = 13
        '
        'Label227
        '
        Me.Label227.AutoSize = True
        Me.Label227.Location = New System.Drawing.Point(10, 200)
        Me.Label227.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label227.Name = "Label227"
        Me.Label227.Size = New System.Drawing.Size(140, 20)
        Me.Label227.TabIndex = 12
        Me.Label227.Text = "Voorschot product"
        '
        'NUP4_2
        '
        Me.NUP4_2.Location = New System.Drawing.Point(158, 311)
        Me.NUP4_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP4_2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP4_2.Name = "NUP4_2"
        Me.NUP4_2.Size = New System.Drawing.Size(96, 26)
        Me.NUP4_2.TabIndex = 11
        '
        'NUP4_1
        '
        Me.NUP4_1.Location = New System.Drawing.Point(158, 268)
        Me.NUP4_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP4_1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP4_1.Name = "NUP4_1"
        Me.NUP4_1.Size = New System.Drawing.Size(96, 26)
        Me.NUP4_1.TabIndex = 10
        '
        'btEnergy4_2
        '
        Me.btEnergy4_2.Image = My.Resources.Resources.products_32
        Me.btEnergy4_2.Location = New System.Drawing.Point(282, 151)
        Me.btEnergy4_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy4_2.Name = "btEnergy4_2"
        Me.btEnergy4_2.Size = New System.Drawing.Size(66, 60)
        Me.btEnergy4_2.TabIndex = 9
        Me.btEnergy4_2.UseVisualStyleBackColor = True
        '
        'txtEnergy4_2
        '
        Me.txtEnergy4_2.BackColor = System.Drawing.Color.White
        Me.txtEnergy4_2.Location = New System.Drawing.Point(18, 166)
        Me.txtEnergy4_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy4_2.Name = "txtEnergy4_2"
        Me.txtEnergy4_2.ReadOnly = True
        Me.txtEnergy4_2.Size = New System.Drawing.Size(253, 26)
        Me.txtEnergy4_2.TabIndex = 8
        '
        'btEnergy4_1
        '
        Me.btEnergy4_1.Image = My.Resources.Resources.products_32
        Me.btEnergy4_1.Location = New System.Drawing.Point(282, 82)
        Me.btEnergy4_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy4_1.Name = "btEnergy4_1"
        Me.btEnergy4_1.Size = New System.Drawing.Size(66, 58)
        Me.btEnergy4_1.TabIndex = 7
        Me.btEnergy4_1.UseVisualStyleBackColor = True
        '
        'txtEnergy4_1
        '
        Me.txtEnergy4_1.BackColor = System.Drawing.Color.White
        Me.txtEnergy4_1.Location = New System.Drawing.Point(20, 98)
        Me.txtEnergy4_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy4_1.Name = "txtEnergy4_1"
        Me.txtEnergy4_1.ReadOnly = True
        Me.txtEnergy4_1.Size = New System.Drawing.Size(252, 26)
        Me.txtEnergy4_1.TabIndex = 6
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(20, 311)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(109, 20)
        Me.Label13.TabIndex = 5
        Me.Label13.Text = "Groot verbruik"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 271)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(116, 20)
        Me.Label14.TabIndex = 4
        Me.Label14.Text = "Vrije eenheden"
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(14, 142)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(82, 20)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "Vast recht"
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.Location = New System.Drawing.Point(14, 71)
        Me.Label16.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(64, 20)
        Me.Label16.TabIndex = 1
        Me.Label16.Text = "Product"
        '
        'chkEnergy4
        '
        Me.chkEnergy4.AutoSize = True
        Me.chkEnergy4.Location = New System.Drawing.Point(18, 35)
        Me.chkEnergy4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkEnergy4.Name = "chkEnergy4"
        Me.chkEnergy4.Size = New System.Drawing.Size(208, 24)
        Me.chkEnergy4.TabIndex = 0
        Me.chkEnergy4.Text = "Electriceit gas gebruiken"
        Me.chkEnergy4.UseVisualStyleBackColor = True
        '
        'grWater
        '
        Me.grWater.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.grWater.Controls.Add(Me.btenergy2_3)
        Me.grWater.Controls.Add(Me.txtenergy2_3)
        Me.grWater.Controls.Add(Me.Label225)
        Me.grWater.Controls.Add(Me.NUP3_2)
        Me.grWater.Controls.Add(Me.NUP3_1)
        Me.grWater.Controls.Add(Me.btEnergy3_2)
        Me.grWater.Controls.Add(Me.txtEnergy3_2)
        Me.grWater.Controls.Add(Me.btEnergy3_1)
        Me.grWater.Controls.Add(Me.txtEnergy3_1)
        Me.grWater.Controls.Add(Me.Label9)
        Me.grWater.Controls.Add(Me.Label10)
        Me.grWater.Controls.Add(Me.Label11)
        Me.grWater.Controls.Add(Me.Label12)
        Me.grWater.Controls.Add(Me.chkEnergy3)
        Me.grWater.Location = New System.Drawing.Point(384, 25)
        Me.grWater.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grWater.Name = "grWater"
        Me.grWater.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grWater.Size = New System.Drawing.Size(360, 349)
        Me.grWater.TabIndex = 6
        Me.grWater.TabStop = False
        Me.grWater.Text = "Water"
        '
        'btenergy2_3
        '
        Me.btenergy2_3.Image = My.Resources.Resources.products_32
        Me.btenergy2_3.Location = New System.Drawing.Point(282, 218)
        Me.btenergy2_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btenergy2_3.Name = "btenergy2_3"
        Me.btenergy2_3.Size = New System.Drawing.Size(66, 62)
        Me.btenergy2_3.TabIndex = 14
        Me.btenergy2_3.UseVisualStyleBackColor = True
        '
        'txtenergy2_3
        '
        Me.txtenergy2_3.BackColor = System.Drawing.Color.White
        Me.txtenergy2_3.Location = New System.Drawing.Point(14, 228)
        Me.txtenergy2_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtenergy2_3.Name = "txtenergy2_3"
        Me.txtenergy2_3.ReadOnly = True
        Me.txtenergy2_3.Size = New System.Drawing.Size(258, 26)
        Me.txtenergy2_3.TabIndex = 13
        '
        'Label225
        '
        Me.Label225.AutoSize = True
        Me.Label225.Location = New System.Drawing.Point(9, 200)
        Me.Label225.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label225.Name = "Label225"
        Me.Label225.Size = New System.Drawing.Size(140, 20)
        Me.Label225.TabIndex = 12
        Me.Label225.Text = "Voorschot product"
        '
        'NUP3_2
        '
        Me.NUP3_2.Location = New System.Drawing.Point(158, 311)
        Me.NUP3_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP3_2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP3_2.Name = "NUP3_2"
        Me.NUP3_2.Size = New System.Drawing.Size(96, 26)
        Me.NUP3_2.TabIndex = 11
        '
        'NUP3_1
        '
        Me.NUP3_1.Location = New System.Drawing.Point(158, 268)
        Me.NUP3_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP3_1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP3_1.Name = "NUP3_1"
        Me.NUP3_1.Size = New System.Drawing.Size(96, 26)
        Me.NUP3_1.TabIndex = 10
        '
        'btEnergy3_2
        '
        Me.btEnergy3_2.Image = My.Resources.Resources.products_32
        Me.btEnergy3_2.Location = New System.Drawing.Point(282, 148)
        Me.btEnergy3_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy3_2.Name = "btEnergy3_2"
        Me.btEnergy3_2.Size = New System.Drawing.Size(66, 62)
        Me.btEnergy3_2.TabIndex = 9
        Me.btEnergy3_2.UseVisualStyleBackColor = True
        '
        'txtEnergy3_2
        '
        Me.txtEnergy3_2.BackColor = System.Drawing.Color.White
        Me.txtEnergy3_2.Location = New System.Drawing.Point(18, 166)
        Me.txtEnergy3_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy3_2.Name = "txtEnergy3_2"
        Me.txtEnergy3_2.ReadOnly = True
        Me.txtEnergy3_2.Size = New System.Drawing.Size(253, 26)
        Me.txtEnergy3_2.TabIndex = 8
        '
        'btEnergy3_1
        '
        Me.btEnergy3_1.Image = My.Resources.Resources.products_32
        Me.btEnergy3_1.Location = New System.Drawing.Point(285, 82)
        Me.btEnergy3_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy3_1.Name = "btEnergy3_1"
        Me.btEnergy3_1.Size = New System.Drawing.Size(66, 62)
        Me.btEnergy3_1.TabIndex = 7
        Me.btEnergy3_1.UseVisualStyleBackColor = True
        '
        'txtEnergy3_1
        '
        Me.txtEnergy3_1.BackColor = System.Drawing.Color.White
        Me.txtEnergy3_1.Location = New System.Drawing.Point(20, 98)
        Me.txtEnergy3_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy3_1.Name = "txtEnergy3_1"
        Me.txtEnergy3_1.ReadOnly = True
        Me.txtEnergy3_1.Size = New System.Drawing.Size(252, 26)
        Me.txtEnergy3_1.TabIndex = 6
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(20, 311)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(109, 20)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Groot verbruik"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(14, 271)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(116, 20)
        Me.Label10.TabIndex = 4
        Me.Label10.Text = "Vrije eenheden"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(14, 142)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(82, 20)
        Me.Label11.TabIndex = 3
        Me.Label11.Text = "Vast recht"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(14, 71)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(64, 20)
        Me.Label12.TabIndex = 1
        Me.Label12.Text = "Product"
        '
        'chkEnergy3
        '
        Me.chkEnergy3.AutoSize = True
        Me.chkEnergy3.Location = New System.Drawing.Point(18, 35)
        Me.chkEnergy3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkEnergy3.Name = "chkEnergy3"
        Me.chkEnergy3.Size = New System.Drawing.Size(152, 24)
        Me.chkEnergy3.TabIndex = 0
        Me.chkEnergy3.Text = "Water gebruiken"
        Me.chkEnergy3.UseVisualStyleBackColor = True
        '
        'grElectricityNight
        '
        Me.grElectricityNight.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.grElectricityNight.Controls.Add(Me.btEnergy3_3)
        Me.grElectricityNight.Controls.Add(Me.txtenergy3_3)
        Me.grElectricityNight.Controls.Add(Me.Label226)
        Me.grElectricityNight.Controls.Add(Me.NUP2_2)
        Me.grElectricityNight.Controls.Add(Me.NUP2_1)
        Me.grElectricityNight.Controls.Add(Me.btEnergy2_2)
        Me.grElectricityNight.Controls.Add(Me.txtEnergy2_2)
        Me.grElectricityNight.Controls.Add(Me.btEnergy2_1)
        Me.grElectricityNight.Controls.Add(Me.txtEnergy2_1)
        Me.grElectricityNight.Controls.Add(Me.Label5)
        Me.grElectricityNight.Controls.Add(Me.Label6)
        Me.grElectricityNight.Controls.Add(Me.Label7)
        Me.grElectricityNight.Controls.Add(Me.Label8)
        Me.grElectricityNight.Controls.Add(Me.chkEnergy2)
        Me.grElectricityNight.Location = New System.Drawing.Point(10, 400)
        Me.grElectricityNight.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grElectricityNight.Name = "grElectricityNight"
        Me.grElectricityNight.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.grElectricityNight.Size = New System.Drawing.Size(364, 349)
        Me.grElectricityNight.TabIndex = 5
        Me.grElectricityNight.TabStop = False
        Me.grElectricityNight.Text = "Electriciteit Nacht"
        '
        'btEnergy3_3
        '
        Me.btEnergy3_3.Image = My.Resources.Resources.products_32
        Me.btEnergy3_3.Location = New System.Drawing.Point(286, 218)
        Me.btEnergy3_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy3_3.Name = "btEnergy3_3"
        Me.btEnergy3_3.Size = New System.Drawing.Size(66, 60)
        Me.btEnergy3_3.TabIndex = 14
        Me.btEnergy3_3.UseVisualStyleBackColor = True
        '
        'txtenergy3_3
        '
        Me.txtenergy3_3.BackColor = System.Drawing.Color.White
        Me.txtenergy3_3.Location = New System.Drawing.Point(18, 228)
        Me.txtenergy3_3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtenergy3_3.Name = "txtenergy3_3"
        Me.txtenergy3_3.ReadOnly = True
        Me.txtenergy3_3.Size = New System.Drawing.Size(258, 26)
        Me.txtenergy3_3.TabIndex = 13
        '
        'Label226
        '
        Me.Label226.AutoSize = True
        Me.Label226.Location = New System.Drawing.Point(14, 200)
        Me.Label226.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label226.Name = "Label226"
        Me.Label226.Size = New System.Drawing.Size(140, 20)
        Me.Label226.TabIndex = 12
        Me.Label226.Text = "Voorschot product"
        '
        'NUP2_2
        '
        Me.NUP2_2.Location = New System.Drawing.Point(158, 311)
        Me.NUP2_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP2_2.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP2_2.Name = "NUP2_2"
        Me.NUP2_2.Size = New System.Drawing.Size(96, 26)
        Me.NUP2_2.TabIndex = 11
        '
        'NUP2_1
        '
        Me.NUP2_1.Location = New System.Drawing.Point(158, 268)
        Me.NUP2_1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.NUP2_1.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.NUP2_1.Name = "NUP2_1"
        Me.NUP2_1.Size = New System.Drawing.Size(96, 26)
        Me.NUP2_1.TabIndex = 10
        '
        'btEnergy2_2
        '
        Me.btEnergy2_2.Image = My.Resources.Resources.products_32
        Me.btEnergy2_2.Location = New System.Drawing.Point(286, 151)
        Me.btEnergy2_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btEnergy2_2.Name = "btEnergy2_2"
        Me.btEnergy2_2.Size = New System.Drawing.Size(66, 60)
        Me.btEnergy2_2.TabIndex = 9
        Me.btEnergy2_2.UseVisualStyleBackColor = True
        '
        'txtEnergy2_2
        '
        Me.txtEnergy2_2.BackColor = System.Drawing.Color.White
        Me.txtEnergy2_2.Location = New System.Drawing.Point(18, 166)
        Me.txtEnergy2_2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtEnergy2_2.Name = "txtEnergy2_2"
        Me.txtEnergy2_2.ReadOnly = True
        Me.txtEnergy2_2.Size = New System.Drawing.Size(258, 26)
        Me.txtEnergy2_2.TabIndex = 8
        '
        'btEnergy2_1
        '
        Me.btEnergy2_1.Image = My.Resources.Resources.products_32
        Me.btEnergy2_1.Location = New System.Drawing.Point(290, 82)
    End Sub
End Class
