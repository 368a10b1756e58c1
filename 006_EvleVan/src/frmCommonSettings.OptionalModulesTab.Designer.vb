Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Me.txt_cc_endpoint.Location = New System.Drawing.Point(644, 604)
        Me.txt_cc_endpoint.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txt_cc_endpoint.Name = "txt_cc_endpoint"
        Me.txt_cc_endpoint.Size = New System.Drawing.Size(615, 26)
        Me.txt_cc_endpoint.TabIndex = 57
        '
        'Label267
        '
        Me.Label267.AutoSize = True
        Me.Label267.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label267.Location = New System.Drawing.Point(548, 638)
        Me.Label267.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label267.Name = "Label267"
        Me.Label267.Size = New System.Drawing.Size(97, 20)
        Me.Label267.TabIndex = 56
        Me.Label267.Text = "Private key : "
        Me.Label267.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label266
        '
        Me.Label266.AutoSize = True
        Me.Label266.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label266.Location = New System.Drawing.Point(548, 608)
        Me.Label266.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label266.Name = "Label266"
        Me.Label266.Size = New System.Drawing.Size(89, 20)
        Me.Label266.TabIndex = 55
        Me.Label266.Text = "End point : "
        Me.Label266.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label265
        '
        Me.Label265.AutoSize = True
        Me.Label265.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label265.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, CType((System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Underline), System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label265.Location = New System.Drawing.Point(516, 578)
        Me.Label265.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label265.Name = "Label265"
        Me.Label265.Size = New System.Drawing.Size(265, 20)
        Me.Label265.TabIndex = 54
        Me.Label265.Text = "Camping Care channel manager"
        Me.Label265.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'chkICY
        '
        Me.chkICY.AutoCheck = False
        Me.chkICY.AutoSize = True
        Me.chkICY.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkICY.ForeColor = System.Drawing.Color.Red
        Me.chkICY.Location = New System.Drawing.Point(520, 538)
        Me.chkICY.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkICY.Name = "chkICY"
        Me.chkICY.Size = New System.Drawing.Size(265, 24)
        Me.chkICY.TabIndex = 53
        Me.chkICY.Text = "ICY automatische meterstanden"
        Me.chkICY.UseVisualStyleBackColor = False
        '
        'chkWeatherModule
        '
        Me.chkWeatherModule.AutoCheck = False
        Me.chkWeatherModule.AutoSize = True
        Me.chkWeatherModule.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWeatherModule.ForeColor = System.Drawing.Color.Red
        Me.chkWeatherModule.Location = New System.Drawing.Point(520, 502)
        Me.chkWeatherModule.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkWeatherModule.Name = "chkWeatherModule"
        Me.chkWeatherModule.Size = New System.Drawing.Size(125, 24)
        Me.chkWeatherModule.TabIndex = 53
        Me.chkWeatherModule.Text = "Weermodule"
        Me.C1SuperTooltip1.SetToolTip(Me.chkWeatherModule, "Met deze module wordt het weerbeeld bijgehouden.<br><br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Hiervoor wordt gebruik gemaakt v" & _
                "an de yahoo weather service.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkWeatherModule.UseVisualStyleBackColor = False
        '
        'txtDalnorio
        '
        Me.txtDalnorio.Location = New System.Drawing.Point(723, 448)
        Me.txtDalnorio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDalnorio.Name = "txtDalnorio"
        Me.txtDalnorio.ReadOnly = True
        Me.txtDalnorio.Size = New System.Drawing.Size(326, 26)
        Me.txtDalnorio.TabIndex = 51
        '
        'btDalnorio
        '
        Me.btDalnorio.Location = New System.Drawing.Point(1060, 445)
        Me.btDalnorio.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDalnorio.Name = "btDalnorio"
        Me.btDalnorio.Size = New System.Drawing.Size(76, 38)
        Me.btDalnorio.TabIndex = 50
        Me.btDalnorio.Text = "..."
        Me.btDalnorio.UseVisualStyleBackColor = True
        '
        'lblDalnorio
        '
        Me.lblDalnorio.AutoSize = True
        Me.lblDalnorio.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblDalnorio.Location = New System.Drawing.Point(516, 452)
        Me.lblDalnorio.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblDalnorio.Name = "lblDalnorio"
        Me.lblDalnorio.Size = New System.Drawing.Size(199, 20)
        Me.lblDalnorio.TabIndex = 49
        Me.lblDalnorio.Text = "Dalnorio Accsys database"
        Me.C1SuperTooltip1.SetToolTip(Me.lblDalnorio, "Dit is per computer/terminal te bepalen")
        '
        'chkCATconnection
        '
        Me.chkCATconnection.AutoCheck = False
        Me.chkCATconnection.AutoSize = True
        Me.chkCATconnection.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCATconnection.ForeColor = System.Drawing.Color.Red
        Me.chkCATconnection.Location = New System.Drawing.Point(520, 411)
        Me.chkCATconnection.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCATconnection.Name = "chkCATconnection"
        Me.chkCATconnection.Size = New System.Drawing.Size(284, 24)
        Me.chkCATconnection.TabIndex = 48
        Me.chkCATconnection.Text = "connectie met CAT system controls"
        Me.ToolTip1.SetToolTip(Me.chkCATconnection, "Met deze module is het mogelijk om automatisch een " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mail te versturen voor en n" & _
                "a de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De instellingen gebeuren op de algemene i" & _
                "nstellingen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkCATconnection.UseVisualStyleBackColor = False
        '
        'chkAutoMail
        '
        Me.chkAutoMail.AutoCheck = False
        Me.chkAutoMail.AutoSize = True
        Me.chkAutoMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoMail.ForeColor = System.Drawing.Color.Red
        Me.chkAutoMail.Location = New System.Drawing.Point(519, 375)
        Me.chkAutoMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoMail.Name = "chkAutoMail"
        Me.chkAutoMail.Size = New System.Drawing.Size(155, 24)
        Me.chkAutoMail.TabIndex = 47
        Me.chkAutoMail.Text = "auto mail module"
        Me.ToolTip1.SetToolTip(Me.chkAutoMail, "Met deze module is het mogelijk om automatisch een " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "mail te versturen voor en n" & _
                "a de reservering." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De instellingen gebeuren op de algemene i" & _
                "nstellingen." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkAutoMail.UseVisualStyleBackColor = False
        '
        'chkLUXMLFiche
        '
        Me.chkLUXMLFiche.AutoCheck = False
        Me.chkLUXMLFiche.AutoSize = True
        Me.chkLUXMLFiche.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkLUXMLFiche.ForeColor = System.Drawing.Color.Red
        Me.chkLUXMLFiche.Location = New System.Drawing.Point(520, 340)
        Me.chkLUXMLFiche.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkLUXMLFiche.Name = "chkLUXMLFiche"
        Me.chkLUXMLFiche.Size = New System.Drawing.Size(290, 24)
        Me.chkLUXMLFiche.TabIndex = 46
        Me.chkLUXMLFiche.Text = "XML export voor luxemburgse fiches"
        Me.ToolTip1.SetToolTip(Me.chkLUXMLFiche, resources.GetString("chkLUXMLFiche.ToolTip"))
        Me.chkLUXMLFiche.UseVisualStyleBackColor = False
        '
        'chkTerminalServerLicence
        '
        Me.chkTerminalServerLicence.AutoCheck = False
        Me.chkTerminalServerLicence.AutoSize = True
        Me.chkTerminalServerLicence.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkTerminalServerLicence.ForeColor = System.Drawing.Color.Red
        Me.chkTerminalServerLicence.Location = New System.Drawing.Point(520, 305)
        Me.chkTerminalServerLicence.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTerminalServerLicence.Name = "chkTerminalServerLicence"
        Me.chkTerminalServerLicence.Size = New System.Drawing.Size(231, 24)
        Me.chkTerminalServerLicence.TabIndex = 45
        Me.chkTerminalServerLicence.Text = "Licentie voor terminal server"
        Me.ToolTip1.SetToolTip(Me.chkTerminalServerLicence, "Terminal server licentie." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Mogelijk om velsarix te gebruiken met een terminal s" & _
                "erver/citrix/xpunlimited etc ...")
        Me.chkTerminalServerLicence.UseVisualStyleBackColor = False
        '
        'chkTerminalServer
        '
        Me.chkTerminalServer.AutoCheck = False
        Me.chkTerminalServer.AutoSize = True
        Me.chkTerminalServer.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkTerminalServer.ForeColor = System.Drawing.Color.Red
        Me.chkTerminalServer.Location = New System.Drawing.Point(26, 58)
        Me.chkTerminalServer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTerminalServer.Name = "chkTerminalServer"
        Me.chkTerminalServer.Size = New System.Drawing.Size(142, 24)
        Me.chkTerminalServer.TabIndex = 44
        Me.chkTerminalServer.Tag = "2"
        Me.chkTerminalServer.Text = "Terminal server"
        Me.ToolTip1.SetToolTip(Me.chkTerminalServer, "Programma is geschikt voor terminal server applicaties")
        Me.chkTerminalServer.UseVisualStyleBackColor = False
        '
        'chkMailList
        '
        Me.chkMailList.AutoCheck = False
        Me.chkMailList.AutoSize = True
        Me.chkMailList.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkMailList.ForeColor = System.Drawing.Color.Red
        Me.chkMailList.Location = New System.Drawing.Point(26, 552)
        Me.chkMailList.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkMailList.Name = "chkMailList"
        Me.chkMailList.Size = New System.Drawing.Size(107, 24)
        Me.chkMailList.TabIndex = 42
        Me.chkMailList.Text = "Mailing list"
        Me.ToolTip1.SetToolTip(Me.chkMailList, "In velsarix.net is het mogelijk om een mailling list op te stellen van adressen die" & _
                " altijd bij mailings kunnen ingevoegd worden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "VB contact ad" & _
                "ressen die geen klanten zijn.")
        Me.chkMailList.UseVisualStyleBackColor = False
        '
        'chkdeleteTicket
        '
        Me.chkdeleteTicket.AutoCheck = False
        Me.chkdeleteTicket.AutoSize = True
        Me.chkdeleteTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkdeleteTicket.ForeColor = System.Drawing.Color.Red
        Me.chkdeleteTicket.Location = New System.Drawing.Point(519, 198)
        Me.chkdeleteTicket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkdeleteTicket.Name = "chkdeleteTicket"
        Me.chkdeleteTicket.Size = New System.Drawing.Size(406, 24)
        Me.chkdeleteTicket.TabIndex = 41
        Me.chkdeleteTicket.Text = "Mogelijkheid om verkeerde rekeningen te verwijderen"
        Me.chkdeleteTicket.UseVisualStyleBackColor = False
        Me.chkdeleteTicket.Visible = False
        '
        'chkPrintLogementOnTicket
        '
        Me.chkPrintLogementOnTicket.AutoCheck = False
        Me.chkPrintLogementOnTicket.AutoSize = True
        Me.chkPrintLogementOnTicket.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkPrintLogementOnTicket.ForeColor = System.Drawing.Color.Red
        Me.chkPrintLogementOnTicket.Location = New System.Drawing.Point(519, 162)
        Me.chkPrintLogementOnTicket.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPrintLogementOnTicket.Name = "chkPrintLogementOnTicket"
        Me.chkPrintLogementOnTicket.Size = New System.Drawing.Size(258, 24)
        Me.chkPrintLogementOnTicket.TabIndex = 40
        Me.chkPrintLogementOnTicket.Text = "Logementfiche op ticket printen"
        Me.chkPrintLogementOnTicket.UseVisualStyleBackColor = False
        '
        'txtCampingBarometer
        '
        Me.txtCampingBarometer.Location = New System.Drawing.Point(608, 122)
        Me.txtCampingBarometer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCampingBarometer.Name = "txtCampingBarometer"
        Me.txtCampingBarometer.Size = New System.Drawing.Size(226, 26)
        Me.txtCampingBarometer.TabIndex = 23
        '
        'Label99
        '
        Me.Label99.AutoSize = True
        Me.Label99.Location = New System.Drawing.Point(562, 129)
        Me.Label99.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label99.Name = "Label99"
        Me.Label99.Size = New System.Drawing.Size(34, 20)
        Me.Label99.TabIndex = 14
        Me.Label99.Text = "ID :"
        '
        'chkReservation
        '
        Me.chkReservation.AutoCheck = False
        Me.chkReservation.AutoSize = True
        Me.chkReservation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkReservation.Checked = True
        Me.chkReservation.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkReservation.ForeColor = System.Drawing.Color.Red
        Me.chkReservation.Location = New System.Drawing.Point(26, 22)
        Me.chkReservation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkReservation.Name = "chkReservation"
        Me.chkReservation.Size = New System.Drawing.Size(293, 24)
        Me.chkReservation.TabIndex = 5
        Me.chkReservation.Tag = "2"
        Me.chkReservation.Text = "Reserveringen (reservering systeem)"
        Me.ToolTip1.SetToolTip(Me.chkReservation, "Reservering gedeelte is geactiveerd")
        Me.chkReservation.UseVisualStyleBackColor = False
        '
        'chkModulePop3
        '
        Me.chkModulePop3.AutoCheck = False
        Me.chkModulePop3.AutoSize = True
        Me.chkModulePop3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModulePop3.ForeColor = System.Drawing.Color.Red
        Me.chkModulePop3.Location = New System.Drawing.Point(26, 92)
        Me.chkModulePop3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModulePop3.Name = "chkModulePop3"
        Me.chkModulePop3.Size = New System.Drawing.Size(301, 24)
        Me.chkModulePop3.TabIndex = 1
        Me.chkModulePop3.Text = "Pop3 module (importeren van e-mails)"
        Me.ToolTip1.SetToolTip(Me.chkModulePop3, "Importeren van e-mail via een POP3 mailbox")
        Me.chkModulePop3.UseVisualStyleBackColor = False
        '
        'chkCampingBarometer
        '
        Me.chkCampingBarometer.AutoCheck = False
        Me.chkCampingBarometer.AutoSize = True
        Me.chkCampingBarometer.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCampingBarometer.ForeColor = System.Drawing.Color.Red
        Me.chkCampingBarometer.Location = New System.Drawing.Point(519, 92)
        Me.chkCampingBarometer.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCampingBarometer.Name = "chkCampingBarometer"
        Me.chkCampingBarometer.Size = New System.Drawing.Size(175, 24)
        Me.chkCampingBarometer.TabIndex = 22
        Me.chkCampingBarometer.Text = "Camping barometer"
        Me.chkCampingBarometer.UseVisualStyleBackColor = False
        '
        'chkShop
        '
        Me.chkShop.AutoCheck = False
        Me.chkShop.AutoSize = True
        Me.chkShop.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkShop.ForeColor = System.Drawing.Color.Red
        Me.chkShop.Location = New System.Drawing.Point(519, 58)
        Me.chkShop.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkShop.Name = "chkShop"
        Me.chkShop.Size = New System.Drawing.Size(82, 24)
        Me.chkShop.TabIndex = 21
        Me.chkShop.Text = "Winkel"
        Me.chkShop.UseVisualStyleBackColor = False
        '
        'chkModuleEid
        '
        Me.chkModuleEid.AutoCheck = False
        Me.chkModuleEid.AutoSize = True
        Me.chkModuleEid.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleEid.ForeColor = System.Drawing.Color.Red
        Me.chkModuleEid.Location = New System.Drawing.Point(26, 128)
        Me.chkModuleEid.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleEid.Name = "chkModuleEid"
        Me.chkModuleEid.Size = New System.Drawing.Size(472, 24)
        Me.chkModuleEid.TabIndex = 2
        Me.chkModuleEid.Text = "Eid (importeren van belgische electronische identiteitskaarten)"
        Me.ToolTip1.SetToolTip(Me.chkModuleEid, "Importeren van de Belgische electronische identiteitskaart.")
        Me.chkModuleEid.UseVisualStyleBackColor = False
        '
        'chkCassys
        '
        Me.chkCassys.AutoCheck = False
        Me.chkCassys.AutoSize = True
        Me.chkCassys.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCassys.ForeColor = System.Drawing.Color.Red
        Me.chkCassys.Location = New System.Drawing.Point(519, 22)
        Me.chkCassys.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCassys.Name = "chkCassys"
        Me.chkCassys.Size = New System.Drawing.Size(86, 24)
        Me.chkCassys.TabIndex = 20
        Me.chkCassys.Text = "Cassys"
        Me.chkCassys.UseVisualStyleBackColor = False
        '
        'chkModuleInternet
        '
        Me.chkModuleInternet.AutoCheck = False
        Me.chkModuleInternet.AutoSize = True
        Me.chkModuleInternet.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleInternet.ForeColor = System.Drawing.Color.Red
        Me.chkModuleInternet.Location = New System.Drawing.Point(26, 162)
        Me.chkModuleInternet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleInternet.Name = "chkModuleInternet"
        Me.chkModuleInternet.Size = New System.Drawing.Size(363, 24)
        Me.chkModuleInternet.TabIndex = 3
        Me.chkModuleInternet.Text = "Internet connectie module (web reserveringen)"
        Me.ToolTip1.SetToolTip(Me.chkModuleInternet, "Beheer van internet reserverings module")
        Me.chkModuleInternet.UseVisualStyleBackColor = False
        '
        'chkExportToVelsarix
        '
        Me.chkExportToVelsarix.AutoCheck = False
        Me.chkExportToVelsarix.AutoSize = True
        Me.chkExportToVelsarix.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkExportToVelsarix.ForeColor = System.Drawing.Color.Red
        Me.chkExportToVelsarix.Location = New System.Drawing.Point(26, 694)
        Me.chkExportToVelsarix.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkExportToVelsarix.Name = "chkExportToVelsarix"
        Me.chkExportToVelsarix.Size = New System.Drawing.Size(307, 24)
        Me.chkExportToVelsarix.TabIndex = 19
        Me.chkExportToVelsarix.Text = "Exporteer facturen naar andere velsarix"
        Me.ToolTip1.SetToolTip(Me.chkExportToVelsarix, "Exporteren van facturen vanuit de reserverings " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "module naar een andere velsarix dat" & _
                "abase.")
        Me.chkExportToVelsarix.UseVisualStyleBackColor = False
        '
        'chkModuleIsabel
        '
        Me.chkModuleIsabel.AutoCheck = False
        Me.chkModuleIsabel.AutoSize = True
        Me.chkModuleIsabel.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleIsabel.ForeColor = System.Drawing.Color.Red
        Me.chkModuleIsabel.Location = New System.Drawing.Point(26, 198)
        Me.chkModuleIsabel.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleIsabel.Name = "chkModuleIsabel"
        Me.chkModuleIsabel.Size = New System.Drawing.Size(327, 24)
        Me.chkModuleIsabel.TabIndex = 5
        Me.chkModuleIsabel.Text = "Importeren Isabel (Coda 2.21 bestanden)"
        Me.ToolTip1.SetToolTip(Me.chkModuleIsabel, "Importeren van ISABEL coda bestanden. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Importeren van betalingen")
        Me.chkModuleIsabel.UseVisualStyleBackColor = False
        '
        'chkWebcam
        '
        Me.chkWebcam.AutoCheck = False
        Me.chkWebcam.AutoSize = True
        Me.chkWebcam.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWebcam.ForeColor = System.Drawing.Color.Red
        Me.chkWebcam.Location = New System.Drawing.Point(26, 658)
        Me.chkWebcam.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkWebcam.Name = "chkWebcam"
        Me.chkWebcam.Size = New System.Drawing.Size(392, 24)
        Me.chkWebcam.TabIndex = 18
        Me.chkWebcam.Text = "Connectie met webcam (foto's nemen van klanten)"
        Me.chkWebcam.UseVisualStyleBackColor = False
        '
        'chkModuleFortis
        '
        Me.chkModuleFortis.AutoCheck = False
        Me.chkModuleFortis.AutoSize = True
        Me.chkModuleFortis.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleFortis.ForeColor = System.Drawing.Color.Red
        Me.chkModuleFortis.Location = New System.Drawing.Point(26, 234)
        Me.chkModuleFortis.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleFortis.Name = "chkModuleFortis"
        Me.chkModuleFortis.Size = New System.Drawing.Size(274, 24)
        Me.chkModuleFortis.TabIndex = 6
        Me.chkModuleFortis.Text = "Importeren Fortis *.csv bestanden"
        Me.ToolTip1.SetToolTip(Me.chkModuleFortis, "Importeren van betaling (fortis export bestanden)")
        Me.chkModuleFortis.UseVisualStyleBackColor = False
        '
        'chkRenting
        '
        Me.chkRenting.AutoCheck = False
        Me.chkRenting.AutoSize = True
        Me.chkRenting.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRenting.ForeColor = System.Drawing.Color.Red
        Me.chkRenting.Location = New System.Drawing.Point(26, 622)
        Me.chkRenting.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkRenting.Name = "chkRenting"
        Me.chkRenting.Size = New System.Drawing.Size(249, 24)
        Me.chkRenting.TabIndex = 15
        Me.chkRenting.Text = "Beheer van verhuur producten"
        Me.ToolTip1.SetToolTip(Me.chkRenting, "Max. objecten per tariefsoort")
        Me.chkRenting.UseVisualStyleBackColor = False
        '
        'chkVenice
        '
        Me.chkVenice.AutoCheck = False
        Me.chkVenice.AutoSize = True
        Me.chkVenice.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkVenice.ForeColor = System.Drawing.Color.Red
        Me.chkVenice.Location = New System.Drawing.Point(26, 375)
        Me.chkVenice.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkVenice.Name = "chkVenice"
        Me.chkVenice.Size = New System.Drawing.Size(166, 24)
        Me.chkVenice.TabIndex = 16
        Me.chkVenice.Text = "Exporteren Venice"
        Me.ToolTip1.SetToolTip(Me.chkVenice, "Exporteren van facturatie gegevens naar Brilliant boekhouding")
        Me.chkVenice.UseVisualStyleBackColor = False
        '
        'chkAlotment
        '
        Me.chkAlotment.AutoCheck = False
        Me.chkAlotment.AutoSize = True
        Me.chkAlotment.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAlotment.ForeColor = System.Drawing.Color.Red
        Me.chkAlotment.Location = New System.Drawing.Point(26, 588)
        Me.chkAlotment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAlotment.Name = "chkAlotment"
        Me.chkAlotment.Size = New System.Drawing.Size(157, 24)
        Me.chkAlotment.TabIndex = 14
        Me.chkAlotment.Text = "Alotment beheer "
        Me.ToolTip1.SetToolTip(Me.chkAlotment, "Max. objecten per tariefsoort")
        Me.chkAlotment.UseVisualStyleBackColor = False
        '
        'chkKBC
        '
        Me.chkKBC.AutoCheck = False
        Me.chkKBC.AutoSize = True
        Me.chkKBC.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkKBC.ForeColor = System.Drawing.Color.Red
        Me.chkKBC.Location = New System.Drawing.Point(26, 269)
        Me.chkKBC.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkKBC.Name = "chkKBC"
        Me.chkKBC.Size = New System.Drawing.Size(227, 24)
        Me.chkKBC.TabIndex = 17
        Me.chkKBC.Text = "Importeren betalingen KBC"
        Me.ToolTip1.SetToolTip(Me.chkKBC, "Exporteren van facturatie gegevens naar Brilliant boekhouding")
        Me.chkKBC.UseVisualStyleBackColor = False
        '
        'chkMailing
        '
        Me.chkMailing.AutoCheck = False
        Me.chkMailing.AutoSize = True
        Me.chkMailing.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkMailing.ForeColor = System.Drawing.Color.Red
        Me.chkMailing.Location = New System.Drawing.Point(26, 518)
        Me.chkMailing.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkMailing.Name = "chkMailing"
        Me.chkMailing.Size = New System.Drawing.Size(291, 24)
        Me.chkMailing.TabIndex = 13
        Me.chkMailing.Text = "Mailing (documenten samenvoegen)"
        Me.ToolTip1.SetToolTip(Me.chkMailing, "Gegevens van klanten samenvoegen met standaard documenten." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Documente" & _
                "n afdrukken/mailen met de geselecteerde klant gegevens.")
        Me.chkMailing.UseVisualStyleBackColor = False
        '
        'chkModuleExpertM
        '
        Me.chkModuleExpertM.AutoCheck = False
        Me.chkModuleExpertM.AutoSize = True
        Me.chkModuleExpertM.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleExpertM.ForeColor = System.Drawing.Color.Red
        Me.chkModuleExpertM.Location = New System.Drawing.Point(26, 305)
        Me.chkModuleExpertM.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleExpertM.Name = "chkModuleExpertM"
        Me.chkModuleExpertM.Size = New System.Drawing.Size(180, 24)
        Me.chkModuleExpertM.TabIndex = 7
        Me.chkModuleExpertM.Text = "Exporteren Expert M"
        Me.ToolTip1.SetToolTip(Me.chkModuleExpertM, "Exporteren van de gegevens naar Expert M boekhouding (+ versie)")
        Me.chkModuleExpertM.UseVisualStyleBackColor = False
        '
        'chkCompuBonus
        '
        Me.chkCompuBonus.AutoCheck = False
        Me.chkCompuBonus.AutoSize = True
        Me.chkCompuBonus.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkCompuBonus.ForeColor = System.Drawing.Color.Red
        Me.chkCompuBonus.Location = New System.Drawing.Point(519, 234)
        Me.chkCompuBonus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkCompuBonus.Name = "chkCompuBonus"
        Me.chkCompuBonus.Size = New System.Drawing.Size(237, 24)
        Me.chkCompuBonus.TabIndex = 12
        Me.chkCompuBonus.Text = "Compu bonus kaart systeem"
        Me.ToolTip1.SetToolTip(Me.chkCompuBonus, "Gebruik van het compubons kaart systeem." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Opwaarden en uitlezen van het compubonu" & _
                "s waarde systeem)")
        Me.chkCompuBonus.UseVisualStyleBackColor = False
        '
        'chkModuleBrilliant
        '
        Me.chkModuleBrilliant.AutoCheck = False
        Me.chkModuleBrilliant.AutoSize = True
        Me.chkModuleBrilliant.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkModuleBrilliant.ForeColor = System.Drawing.Color.Red
        Me.chkModuleBrilliant.Location = New System.Drawing.Point(26, 340)
        Me.chkModuleBrilliant.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkModuleBrilliant.Name = "chkModuleBrilliant"
        Me.chkModuleBrilliant.Size = New System.Drawing.Size(168, 24)
        Me.chkModuleBrilliant.TabIndex = 8
        Me.chkModuleBrilliant.Text = "Exporteren Brilliant"
        Me.ToolTip1.SetToolTip(Me.chkModuleBrilliant, "Exporteren van facturatie gegevens naar Brilliant boekhouding")
        Me.chkModuleBrilliant.UseVisualStyleBackColor = False
        '
        'chkUpdatePossible
        '
        Me.chkUpdatePossible.AutoCheck = False
        Me.chkUpdatePossible.AutoSize = True
        Me.chkUpdatePossible.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkUpdatePossible.ForeColor = System.Drawing.Color.Red
        Me.chkUpdatePossible.Location = New System.Drawing.Point(26, 482)
        Me.chkUpdatePossible.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkUpdatePossible.Name = "chkUpdatePossible"
        Me.chkUpdatePossible.Size = New System.Drawing.Size(232, 24)
        Me.chkUpdatePossible.TabIndex = 11
        Me.chkUpdatePossible.Text = "Programma update mogelijk"
        Me.ToolTip1.SetToolTip(Me.chkUpdatePossible, "downloaden en installeren van updates" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Service contract of packets)")
        Me.chkUpdatePossible.UseVisualStyleBackColor = False
        '
        'chkGeoGraphic
        '
        Me.chkGeoGraphic.AutoCheck = False
        Me.chkGeoGraphic.AutoSize = True
        Me.chkGeoGraphic.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkGeoGraphic.ForeColor = System.Drawing.Color.Red
        Me.chkGeoGraphic.Location = New System.Drawing.Point(26, 411)
        Me.chkGeoGraphic.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkGeoGraphic.Name = "chkGeoGraphic"
        Me.chkGeoGraphic.Size = New System.Drawing.Size(198, 24)
        Me.chkGeoGraphic.TabIndex = 9
        Me.chkGeoGraphic.Text = "Geografische statistiek"
        Me.ToolTip1.SetToolTip(Me.chkGeoGraphic, "Statistiek op geografische locatie van klanten")
        Me.chkGeoGraphic.UseVisualStyleBackColor = False
        '
        'chkSearchZip
        '
        Me.chkSearchZip.AutoCheck = False
        Me.chkSearchZip.AutoSize = True
        Me.chkSearchZip.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSearchZip.ForeColor = System.Drawing.Color.Red
        Me.chkSearchZip.Location = New System.Drawing.Point(26, 446)
        Me.chkSearchZip.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSearchZip.Name = "chkSearchZip"
        Me.chkSearchZip.Size = New System.Drawing.Size(186, 24)
        Me.chkSearchZip.TabIndex = 10
        Me.chkSearchZip.Text = "Opzoeken postcodes"
        Me.ToolTip1.SetToolTip(Me.chkSearchZip, "opzoeken en controleren van postcodes." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(Via controle database)")
        Me.chkSearchZip.UseVisualStyleBackColor = False
        '
        'bookdirect
        '
        Me.bookdirect.CaptionText = "Book direct"
        Me.bookdirect.Controls.Add(Me.cbNewStatusAfterNewFromWebiste)
        Me.bookdirect.Controls.Add(Me.Label251)
        Me.bookdirect.Controls.Add(Me.chkbookdirectremovenonpayedreservations)
        Me.bookdirect.Controls.Add(Me.cbBookDirectLinkLanguage)
        Me.bookdirect.Controls.Add(Me.btBookdirectKopieLinktomodule)
        Me.bookdirect.Controls.Add(Me.grResetPasswords)
        Me.bookdirect.Controls.Add(Me.chkBookDirectPassword)
        Me.bookdirect.Controls.Add(Me.chkBookDirectMultiSavePay)
        Me.bookdirect.Controls.Add(Me.chkBookDirectFullConfirmation)
        Me.bookdirect.Controls.Add(Me.txturlprivacy)
        Me.bookdirect.Controls.Add(Me.txtURLconditions)
        Me.bookdirect.Controls.Add(Me.Label245)
        Me.bookdirect.Controls.Add(Me.Label244)
        Me.bookdirect.Controls.Add(Me.vsbookdirectsource)
        Me.bookdirect.Controls.Add(Me.Label243)
        Me.bookdirect.Controls.Add(Me.txtbookdirecturl)
        Me.bookdirect.Controls.Add(Me.Label181)
        Me.bookdirect.Controls.Add(Me.txtbookdirectmultipaysaveapikey)
        Me.bookdirect.Controls.Add(Me.chkbookdirectidcard)
        Me.bookdirect.Controls.Add(Me.chkbookdirectcarid)
        Me.bookdirect.Controls.Add(Me.txtbookdirectkey)
        Me.bookdirect.Controls.Add(Me.Label179)
        Me.bookdirect.Controls.Add(Me.chkbookdirectbirthplace)
        Me.bookdirect.Controls.Add(Me.chkbookdirectextrapersons)
        Me.bookdirect.Controls.Add(Me.Label178)
        Me.bookdirect.Image = My.Resources.Resources.iconfinder_Chrome_2951737
        Me.bookdirect.Location = New System.Drawing.Point(1, 41)
        Me.bookdirect.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.bookdirect.Name = "bookdirect"
        Me.bookdirect.Size = New System.Drawing.Size(1405, 971)
        Me.bookdirect.TabIndex = 22
        Me.bookdirect.Text = "Book direct"
        '
        'cbNewStatusAfterNewFromWebiste
        '
        Me.cbNewStatusAfterNewFromWebiste.FormattingEnabled = True
        Me.cbNewStatusAfterNewFromWebiste.Location = New System.Drawing.Point(465, 769)
        Me.cbNewStatusAfterNewFromWebiste.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbNewStatusAfterNewFromWebiste.Name = "cbNewStatusAfterNewFromWebiste"
        Me.cbNewStatusAfterNewFromWebiste.Size = New System.Drawing.Size(199, 28)
        Me.cbNewStatusAfterNewFromWebiste.TabIndex = 113
        '
        'Label251
        '
        Me.Label251.AutoSize = True
        Me.Label251.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label251.Location = New System.Drawing.Point(33, 775)
        Me.Label251.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label251.Name = "Label251"
        Me.Label251.Size = New System.Drawing.Size(418, 20)
        Me.Label251.TabIndex = 112
        Me.Label251.Text = "Wijziging status reservering ""Nieuw van Website"" naar ==>"
        '
        'chkbookdirectremovenonpayedreservations
        '
        Me.chkbookdirectremovenonpayedreservations.AutoSize = True
        Me.chkbookdirectremovenonpayedreservations.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkbookdirectremovenonpayedreservations.Location = New System.Drawing.Point(38, 382)
        Me.chkbookdirectremovenonpayedreservations.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkbookdirectremovenonpayedreservations.Name = "chkbookdirectremovenonpayedreservations"
        Me.chkbookdirectremovenonpayedreservations.Size = New System.Drawing.Size(451, 24)
        Me.chkbookdirectremovenonpayedreservations.TabIndex = 111
        Me.chkbookdirectremovenonpayedreservations.Text = "Reserveringen met een mislukte online betaling verwijderen"
        Me.ToolTip1.SetToolTip(Me.chkbookdirectremovenonpayedreservations, resources.GetString("chkbookdirectremovenonpayedreservations.ToolTip"))
        Me.chkbookdirectremovenonpayedreservations.UseVisualStyleBackColor = False
        '
        'cbBookDirectLinkLanguage
        '
        Me.cbBookDirectLinkLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbBookDirectLinkLanguage.FormattingEnabled = True
        Me.cbBookDirectLinkLanguage.Items.AddRange(New Object() {"nl", "fr", "en", "de", "dk"})
        Me.cbBookDirectLinkLanguage.Location = New System.Drawing.Point(1056, 195)
        Me.cbBookDirectLinkLanguage.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.cbBookDirectLinkLanguage.Name = "cbBookDirectLinkLanguage"
        Me.cbBookDirectLinkLanguage.Size = New System.Drawing.Size(64, 28)
        Me.cbBookDirectLinkLanguage.TabIndex = 110
        '
        'btBookdirectKopieLinktomodule
        '
        Me.btBookdirectKopieLinktomodule.Location = New System.Drawing.Point(735, 178)
        Me.btBookdirectKopieLinktomodule.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.btBookdirectKopieLinktomodule.Name = "btBookdirectKopieLinktomodule"
        Me.btBookdirectKopieLinktomodule.Size = New System.Drawing.Size(399, 60)
        Me.btBookdirectKopieLinktomodule.TabIndex = 109
        Me.btBookdirectKopieLinktomodule.Text = "Kopieer de link naar het klembord "
        Me.btBookdirectKopieLinktomodule.UseVisualStyleBackColor = True
        '
        'grResetPasswords
        '
        Me.grResetPasswords.Controls.Add(Me.txtbookdirectresetpassworddk)
        Me.grResetPasswords.Controls.Add(Me.btbookdirectresetpassworddk)
        Me.grResetPasswords.Controls.Add(Me.Label249)
        Me.grResetPasswords.Controls.Add(Me.Label248)
        Me.grResetPasswords.Controls.Add(Me.txtbookdirectresetpasswordde)
        Me.grResetPasswords.Controls.Add(Me.btbookdirectresetpasswordnl)
        Me.grResetPasswords.Controls.Add(Me.btbookdirectresetpasswordde)
        Me.grResetPasswords.Controls.Add(Me.txtbookdirectresetpasswordnl)
        Me.grResetPasswords.Controls.Add(Me.Label180)
        Me.grResetPasswords.Controls.Add(Me.Label247)
        Me.grResetPasswords.Controls.Add(Me.txtbookdirectresetpassworden)
        Me.grResetPasswords.Controls.Add(Me.btbookdirectresetpasswordfr)
        Me.grResetPasswords.Controls.Add(Me.btbookdirectresetpassworden)
        Me.grResetPasswords.Controls.Add(Me.txtbookdirectresetpasswordfr)
        Me.grResetPasswords.Controls.Add(Me.Label246)
        Me.grResetPasswords.Location = New System.Drawing.Point(735, 260)
        Me.grResetPasswords.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grResetPasswords.Name = "grResetPasswords"
        Me.grResetPasswords.Padding = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.grResetPasswords.Size = New System.Drawing.Size(399, 402)
        Me.grResetPasswords.TabIndex = 108
        Me.grResetPasswords.TabStop = False
        Me.grResetPasswords.Text = "Document om paswoord te resetten"
        '
        'txtbookdirectresetpassworddk
        '
        Me.txtbookdirectresetpassworddk.BackColor = System.Drawing.Color.White
        Me.txtbookdirectresetpassworddk.Location = New System.Drawing.Point(12, 352)
        Me.txtbookdirectresetpassworddk.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtbookdirectresetpassworddk.Name = "txtbookdirectresetpassworddk"
        Me.txtbookdirectresetpassworddk.ReadOnly = True
        Me.txtbookdirectresetpassworddk.Size = New System.Drawing.Size(298, 26)
        Me.txtbookdirectresetpassworddk.TabIndex = 120
        '
        'btbookdirectresetpassworddk
        '
        Me.btbookdirectresetpassworddk.Image = My.Resources.Resources.Editor
        Me.btbookdirectresetpassworddk.Location = New System.Drawing.Point(321, 342)
        Me.btbookdirectresetpassworddk.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btbookdirectresetpassworddk.Name = "btbookdirectresetpassworddk"
        Me.btbookdirectresetpassworddk.Size = New System.Drawing.Size(36, 38)
        Me.btbookdirectresetpassworddk.TabIndex = 119
        Me.btbookdirectresetpassworddk.Tag = "txtbookdirectresetpassworddk;271"
        Me.btbookdirectresetpassworddk.UseVisualStyleBackColor = True
        '
        'Label249
        '
        Me.Label249.AutoSize = True
        Me.Label249.Location = New System.Drawing.Point(8, 329)
        Me.Label249.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label249.Name = "Label249"
        Me.Label249.Size = New System.Drawing.Size(46, 20)
        Me.Label249.TabIndex = 118
        Me.Label249.Text = "Duits"
        '
        'Label248
        '
        Me.Label248.AutoSize = True
        Me.Label248.Location = New System.Drawing.Point(8, 52)
        Me.Label248.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label248.Name = "Label248"
        Me.Label248.Size = New System.Drawing.Size(90, 20)
        Me.Label248.TabIndex = 106
        Me.Label248.Text = "Nederlands"
        '
        'txtbookdirectresetpasswordde
        '
        Me.txtbookdirectresetpasswordde.BackColor = System.Drawing.Color.White
        Me.txtbookdirectresetpasswordde.Location = New System.Drawing.Point(12, 285)
        Me.txtbookdirectresetpasswordde.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtbookdirectresetpasswordde.Name = "txtbookdirectresetpasswordde"
        Me.txtbookdirectresetpasswordde.ReadOnly = True
        Me.txtbookdirectresetpasswordde.Size = New System.Drawing.Size(298, 26)
        Me.txtbookdirectresetpasswordde.TabIndex = 117
        '
        'btbookdirectresetpasswordnl
        '
        Me.btbookdirectresetpasswordnl.Image = My.Resources.Resources.Editor
        Me.btbookdirectresetpasswordnl.Location = New System.Drawing.Point(321, 66)
        Me.btbookdirectresetpasswordnl.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btbookdirectresetpasswordnl.Name = "btbookdirectresetpasswordnl"
        Me.btbookdirectresetpasswordnl.Size = New System.Drawing.Size(36, 38)
        Me.btbookdirectresetpasswordnl.TabIndex = 107
        Me.btbookdirectresetpasswordnl.Tag = "txtbookdirectresetpasswordnl;267"
        Me.btbookdirectresetpasswordnl.UseVisualStyleBackColor = True
        '
        'btbookdirectresetpasswordde
        '
        Me.btbookdirectresetpasswordde.Image = My.Resources.Resources.Editor
        Me.btbookdirectresetpasswordde.Location = New System.Drawing.Point(321, 275)
        Me.btbookdirectresetpasswordde.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btbookdirectresetpasswordde.Name = "btbookdirectresetpasswordde"
        Me.btbookdirectresetpasswordde.Size = New System.Drawing.Size(36, 38)
        Me.btbookdirectresetpasswordde.TabIndex = 116
        Me.btbookdirectresetpasswordde.Tag = "txtbookdirectresetpasswordde;270"
        Me.btbookdirectresetpasswordde.UseVisualStyleBackColor = True
        '
        'txtbookdirectresetpasswordnl
        '
        Me.txtbookdirectresetpasswordnl.BackColor = System.Drawing.Color.White
        Me.txtbookdirectresetpasswordnl.Location = New System.Drawing.Point(12, 78)
        Me.txtbookdirectresetpasswordnl.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtbookdirectresetpasswordnl.Name = "txtbookdirectresetpasswordnl"
        Me.txtbookdirectresetpasswordnl.ReadOnly = True
        Me.txtbookdirectresetpasswordnl.Size = New System.Drawing.Size(298, 26)
        Me.txtbookdirectresetpasswordnl.TabIndex = 108
        '
        'Label180
        '
        Me.Label180.AutoSize = True
        Me.Label180.Location = New System.Drawing.Point(8, 262)
        Me.Label180.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label180.Name = "Label180"
        Me.Label180.Size = New System.Drawing.Size(46, 20)
        Me.Label180.TabIndex = 115
        Me.Label180.Text = "Duits"
        '
        'Label247
        '
        Me.Label247.AutoSize = True
        Me.Label247.Location = New System.Drawing.Point(8, 122)
        Me.Label247.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label247.Name = "Label247"
        Me.Label247.Size = New System.Drawing.Size(50, 20)
        Me.Label247.TabIndex = 109
        Me.Label247.Text = "Frans"
        '
        'txtbookdirectresetpassworden
        '
        Me.txtbookdirectresetpassworden.BackColor = System.Drawing.Color.White
        Me.txtbookdirectresetpassworden.Location = New System.Drawing.Point(12, 218)
        Me.txtbookdirectresetpassworden.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtbookdirectresetpassworden.Name = "txtbookdirectresetpassworden"
        Me.txtbookdirectresetpassworden.ReadOnly = True
        Me.txtbookdirectresetpassworden.Size = New System.Drawing.Size(298, 26)
        Me.txtbookdirectresetpassworden.TabIndex = 114
        '
        'btbookdirectresetpasswordfr
        '
        Me.btbookdirectresetpasswordfr.Image = My.Resources.Resources.Editor
        Me.btbookdirectresetpasswordfr.Location = New System.Drawing.Point(321, 138)
        Me.btbookdirectresetpasswordfr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btbookdirectresetpasswordfr.Name = "btbookdirectresetpasswordfr"
        Me.btbookdirectresetpasswordfr.Size = New System.Drawing.Size(36, 38)
        Me.btbookdirectresetpasswordfr.TabIndex = 110
        Me.btbookdirectresetpasswordfr.Tag = "txtbookdirectresetpasswordfr;268"
        Me.btbookdirectresetpasswordfr.UseVisualStyleBackColor = True
        '
        'btbookdirectresetpassworden
        '
        Me.btbookdirectresetpassworden.Image = My.Resources.Resources.Editor
        Me.btbookdirectresetpassworden.Location = New System.Drawing.Point(321, 206)
        Me.btbookdirectresetpassworden.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btbookdirectresetpassworden.Name = "btbookdirectresetpassworden"
        Me.btbookdirectresetpassworden.Size = New System.Drawing.Size(36, 38)
        Me.btbookdirectresetpassworden.TabIndex = 113
        Me.btbookdirectresetpassworden.Tag = "txtbookdirectresetpassworden;269"
        Me.btbookdirectresetpassworden.UseVisualStyleBackColor = True
        '
        'txtbookdirectresetpasswordfr
        '
        Me.txtbookdirectresetpasswordfr.BackColor = System.Drawing.Color.White
        Me.txtbookdirectresetpasswordfr.Location = New System.Drawing.Point(12, 146)
        Me.txtbookdirectresetpasswordfr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtbookdirectresetpasswordfr.Name = "txtbookdirectresetpasswordfr"
        Me.txtbookdirectresetpasswordfr.ReadOnly = True
        Me.txtbookdirectresetpasswordfr.Size = New System.Drawing.Size(298, 26)
        Me.txtbookdirectresetpasswordfr.TabIndex = 111
        '
        'Label246
        '
        Me.Label246.AutoSize = True
        Me.Label246.Location = New System.Drawing.Point(8, 192)
        Me.Label246.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label246.Name = "Label246"
        Me.Label246.Size = New System.Drawing.Size(58, 20)
        Me.Label246.TabIndex = 112
        Me.Label246.Text = "Engels"
        '
        'chkBookDirectPassword
        '
        Me.chkBookDirectPassword.AutoSize = True
        Me.chkBookDirectPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBookDirectPassword.Location = New System.Drawing.Point(38, 314)
        Me.chkBookDirectPassword.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBookDirectPassword.Name = "chkBookDirectPassword"
        Me.chkBookDirectPassword.Size = New System.Drawing.Size(359, 24)
        Me.chkBookDirectPassword.TabIndex = 23
        Me.chkBookDirectPassword.Text = "Paswoord voor terugekerende klanten vragen."
        Me.C1SuperTooltip1.SetToolTip(Me.chkBookDirectPassword, resources.GetString("chkBookDirectPassword.ToolTip"))
        Me.chkBookDirectPassword.UseVisualStyleBackColor = False
        '
        'chkBookDirectMultiSavePay
        '
        Me.chkBookDirectMultiSavePay.AutoSize = True
        Me.chkBookDirectMultiSavePay.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBookDirectMultiSavePay.Location = New System.Drawing.Point(38, 348)
        Me.chkBookDirectMultiSavePay.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBookDirectMultiSavePay.Name = "chkBookDirectMultiSavePay"
        Me.chkBookDirectMultiSavePay.Size = New System.Drawing.Size(192, 24)
        Me.chkBookDirectMultiSavePay.TabIndex = 22
        Me.chkBookDirectMultiSavePay.Text = "Multi save pay API key"
        Me.chkBookDirectMultiSavePay.UseVisualStyleBackColor = False
        '
        'chkBookDirectFullConfirmation
        '
        Me.chkBookDirectFullConfirmation.AutoSize = True
        Me.chkBookDirectFullConfirmation.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkBookDirectFullConfirmation.Location = New System.Drawing.Point(390, 418)
        Me.chkBookDirectFullConfirmation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkBookDirectFullConfirmation.Name = "chkBookDirectFullConfirmation"
        Me.chkBookDirectFullConfirmation.Size = New System.Drawing.Size(230, 24)
        Me.chkBookDirectFullConfirmation.TabIndex = 21
        Me.chkBookDirectFullConfirmation.Text = "Pagina vullende bevestiging"
        Me.chkBookDirectFullConfirmation.UseVisualStyleBackColor = False
        '
        'txturlprivacy
        '
        Me.txturlprivacy.Location = New System.Drawing.Point(254, 728)
        Me.txturlprivacy.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txturlprivacy.Name = "txturlprivacy"
        Me.txturlprivacy.Size = New System.Drawing.Size(961, 26)
        Me.txturlprivacy.TabIndex = 20
        Me.ToolTip1.SetToolTip(Me.txturlprivacy, "Deze url is nodig om de individuele tariefknoppen te kunnen berekenen.")
        '
        'txtURLconditions
        '
        Me.txtURLconditions.Location = New System.Drawing.Point(254, 682)
        Me.txtURLconditions.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
    End Sub

End Class
