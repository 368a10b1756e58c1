Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart13()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'chkTariffSeason
        '
        Me.chkTariffSeason.UseVisualStyleBackColor = True
        '
        'chkTariffYear
        '
        Me.chkTariffYear.AutoSize = True
        Me.chkTariffYear.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkTariffYear.Location = New System.Drawing.Point(18, 42)
        Me.chkTariffYear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkTariffYear.Name = "chkTariffYear"
        Me.chkTariffYear.Size = New System.Drawing.Size(68, 24)
        Me.chkTariffYear.TabIndex = 0
        Me.chkTariffYear.Text = "Jaar"
        Me.chkTariffYear.UseVisualStyleBackColor = True
        '
        'Internet
        '
        Me.Internet.Controls.Add(Me.chkStartTLS)
        Me.Internet.Controls.Add(Me.npSMTPPortnumber)
        Me.Internet.Controls.Add(Me.Label177)
        Me.Internet.Controls.Add(Me.chkSMTPSSL)
        Me.Internet.Controls.Add(Me.GroupBox8)
        Me.Internet.Controls.Add(Me.txtproxypassword)
        Me.Internet.Controls.Add(Me.txtProxyusername)
        Me.Internet.Controls.Add(Me.txtProxyport)
        Me.Internet.Controls.Add(Me.txtProxyadress)
        Me.Internet.Controls.Add(Me.Label220)
        Me.Internet.Controls.Add(Me.Label219)
        Me.Internet.Controls.Add(Me.Label218)
        Me.Internet.Controls.Add(Me.Label217)
        Me.Internet.Controls.Add(Me.cbWeatherLocations)
        Me.Internet.Controls.Add(Me.Label216)
        Me.Internet.Controls.Add(Me.chkNoAttachementOnMailing)
        Me.Internet.Controls.Add(Me.chkNoHTMLmail)
        Me.Internet.Controls.Add(Me.chkNoErrorMail)
        Me.Internet.Controls.Add(Me.chkNoInternet)
        Me.Internet.Controls.Add(Me.GroupBox18)
        Me.Internet.Controls.Add(Me.chkHandlePOP3Plain)
        Me.Internet.Controls.Add(Me.GroupBox17)
        Me.Internet.Controls.Add(Me.chkErrorMail)
        Me.Internet.Controls.Add(Me.chkRemoveMailAttachements)
        Me.Internet.Controls.Add(Me.chkSaveOutgoingMail)
        Me.Internet.Controls.Add(Me.txtemailadress)
        Me.Internet.Controls.Add(Me.txtMailserver)
        Me.Internet.Controls.Add(Me.chkSendBlindCopy)
        Me.Internet.Controls.Add(Me.Label60)
        Me.Internet.Controls.Add(Me.Label58)
        Me.Internet.Image = Global.EvleVan.My.Resources.Resources.internet_32
        Me.Internet.Location = New System.Drawing.Point(1, 41)
        Me.Internet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Internet.Name = "Internet"
        Me.Internet.Size = New System.Drawing.Size(1405, 971)
        Me.Internet.TabIndex = 8
        Me.Internet.Text = "Internet"
        '
        'chkStartTLS
        '
        Me.chkStartTLS.AutoSize = True
        Me.chkStartTLS.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkStartTLS.Location = New System.Drawing.Point(106, 118)
        Me.chkStartTLS.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkStartTLS.Name = "chkStartTLS"
        Me.chkStartTLS.Size = New System.Drawing.Size(64, 24)
        Me.chkStartTLS.TabIndex = 32
        Me.chkStartTLS.Text = "TLS"
        Me.chkStartTLS.UseVisualStyleBackColor = False
        '
        'npSMTPPortnumber
        '
        Me.npSMTPPortnumber.Location = New System.Drawing.Point(408, 118)
        Me.npSMTPPortnumber.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.npSMTPPortnumber.Maximum = New Decimal(New Integer() {65000, 0, 0, 0})
        Me.npSMTPPortnumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.npSMTPPortnumber.Name = "npSMTPPortnumber"
        Me.npSMTPPortnumber.Size = New System.Drawing.Size(75, 26)
        Me.npSMTPPortnumber.TabIndex = 31
        Me.npSMTPPortnumber.Value = New Decimal(New Integer() {25, 0, 0, 0})
        '
        'Label177
        '
        Me.Label177.AutoSize = True
        Me.Label177.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label177.Location = New System.Drawing.Point(183, 118)
        Me.Label177.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label177.Name = "Label177"
        Me.Label177.Size = New System.Drawing.Size(203, 20)
        Me.Label177.TabIndex = 30
        Me.Label177.Text = "Poortnummer (default = 25)"
        '
        'chkSMTPSSL
        '
        Me.chkSMTPSSL.AutoSize = True
        Me.chkSMTPSSL.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSMTPSSL.Location = New System.Drawing.Point(34, 118)
        Me.chkSMTPSSL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSMTPSSL.Name = "chkSMTPSSL"
        Me.chkSMTPSSL.Size = New System.Drawing.Size(66, 24)
        Me.chkSMTPSSL.TabIndex = 29
        Me.chkSMTPSSL.Text = "SSL"
        Me.chkSMTPSSL.UseVisualStyleBackColor = False
        '
        'GroupBox8
        '
        Me.GroupBox8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox8.Controls.Add(Me.nmSSLPortnum)
        Me.GroupBox8.Controls.Add(Me.Label112)
        Me.GroupBox8.Controls.Add(Me.chkPOP3SSL)
        Me.GroupBox8.Controls.Add(Me.txtpop3password)
        Me.GroupBox8.Controls.Add(Me.txtPOP3username)
        Me.GroupBox8.Controls.Add(Me.txtPOP3mailserver)
        Me.GroupBox8.Controls.Add(Me.Label109)
        Me.GroupBox8.Controls.Add(Me.Label110)
        Me.GroupBox8.Controls.Add(Me.Label111)
        Me.GroupBox8.Location = New System.Drawing.Point(30, 340)
        Me.GroupBox8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox8.Name = "GroupBox8"
        Me.GroupBox8.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox8.Size = New System.Drawing.Size(519, 194)
        Me.GroupBox8.TabIndex = 28
        Me.GroupBox8.TabStop = False
        Me.GroupBox8.Text = "Mailbox settings (POP3 server)"
        '
        'nmSSLPortnum
        '
        Me.nmSSLPortnum.Location = New System.Drawing.Point(148, 151)
        Me.nmSSLPortnum.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.nmSSLPortnum.Maximum = New Decimal(New Integer() {32500, 0, 0, 0})
        Me.nmSSLPortnum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nmSSLPortnum.Name = "nmSSLPortnum"
        Me.nmSSLPortnum.Size = New System.Drawing.Size(66, 26)
        Me.nmSSLPortnum.TabIndex = 42
        Me.nmSSLPortnum.Value = New Decimal(New Integer() {995, 0, 0, 0})
        '
        'Label112
        '
        Me.Label112.AutoSize = True
        Me.Label112.Location = New System.Drawing.Point(93, 154)
        Me.Label112.Name = "Label112"
        Me.Label112.Size = New System.Drawing.Size(47, 20)
        Me.Label112.TabIndex = 41
        Me.Label112.Text = "Poort"
        '
        'chkPOP3SSL
        '
        Me.chkPOP3SSL.AutoSize = True
        Me.chkPOP3SSL.Location = New System.Drawing.Point(15, 151)
        Me.chkPOP3SSL.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkPOP3SSL.Name = "chkPOP3SSL"
        Me.chkPOP3SSL.Size = New System.Drawing.Size(66, 24)
        Me.chkPOP3SSL.TabIndex = 40
        Me.chkPOP3SSL.Text = "SSL"
        Me.chkPOP3SSL.UseVisualStyleBackColor = True
        '
        'txtpop3password
        '
        Me.txtpop3password.Location = New System.Drawing.Point(148, 109)
        Me.txtpop3password.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtpop3password.Name = "txtpop3password"
        Me.txtpop3password.Size = New System.Drawing.Size(290, 26)
        Me.txtpop3password.TabIndex = 39
        '
        'txtPOP3username
        '
        Me.txtPOP3username.Location = New System.Drawing.Point(148, 71)
        Me.txtPOP3username.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPOP3username.Name = "txtPOP3username"
        Me.txtPOP3username.Size = New System.Drawing.Size(330, 26)
        Me.txtPOP3username.TabIndex = 38
        '
        'txtPOP3mailserver
        '
        Me.txtPOP3mailserver.Location = New System.Drawing.Point(148, 29)
        Me.txtPOP3mailserver.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtPOP3mailserver.Name = "txtPOP3mailserver"
        Me.txtPOP3mailserver.Size = New System.Drawing.Size(330, 26)
        Me.txtPOP3mailserver.TabIndex = 37
        '
        'Label109
        '
        Me.Label109.AutoSize = True
        Me.Label109.Location = New System.Drawing.Point(12, 112)
        Me.Label109.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label109.Name = "Label109"
        Me.Label109.Size = New System.Drawing.Size(71, 20)
        Me.Label109.TabIndex = 36
        Me.Label109.Text = "Pascode"
        '
        'Label110
        '
        Me.Label110.AutoSize = True
        Me.Label110.Location = New System.Drawing.Point(12, 71)
        Me.Label110.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label110.Name = "Label110"
        Me.Label110.Size = New System.Drawing.Size(127, 20)
        Me.Label110.TabIndex = 35
        Me.Label110.Text = "Gebruikersnaam"
        '
        'Label111
        '
        Me.Label111.AutoSize = True
        Me.Label111.Location = New System.Drawing.Point(12, 32)
        Me.Label111.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label111.Name = "Label111"
        Me.Label111.Size = New System.Drawing.Size(80, 20)
        Me.Label111.TabIndex = 0
        Me.Label111.Text = "Mailserver"
        '
        'txtproxypassword
        '
        Me.txtproxypassword.Location = New System.Drawing.Point(768, 758)
        Me.txtproxypassword.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtproxypassword.Name = "txtproxypassword"
        Me.txtproxypassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtproxypassword.Size = New System.Drawing.Size(348, 26)
        Me.txtproxypassword.TabIndex = 27
        Me.C1SuperTooltip1.SetToolTip(Me.txtproxypassword, "Optioneel als een andere gebruiker moet gebruikt worden dan de gebruiker is aange" & _
        "meld is.")
        '
        'txtProxyusername
        '
        Me.txtProxyusername.Location = New System.Drawing.Point(768, 718)
        Me.txtProxyusername.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProxyusername.Name = "txtProxyusername"
        Me.txtProxyusername.Size = New System.Drawing.Size(348, 26)
        Me.txtProxyusername.TabIndex = 26
        Me.C1SuperTooltip1.SetToolTip(Me.txtProxyusername, "Optioneel als een andere gebruiker moet gebruikt worden dan de gebruiker is aange" & _
        "meld is.")
        '
        'txtProxyport
        '
        Me.txtProxyport.Location = New System.Drawing.Point(716, 672)
        Me.txtProxyport.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProxyport.Name = "txtProxyport"
        Me.txtProxyport.Size = New System.Drawing.Size(86, 26)
        Me.txtProxyport.TabIndex = 25
        '
        'txtProxyadress
        '
        Me.txtProxyadress.Location = New System.Drawing.Point(716, 626)
        Me.txtProxyadress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtProxyadress.Name = "txtProxyadress"
        Me.txtProxyadress.Size = New System.Drawing.Size(398, 26)
        Me.txtProxyadress.TabIndex = 24
        '
        'Label220
        '
        Me.Label220.AutoSize = True
        Me.Label220.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label220.Location = New System.Drawing.Point(588, 765)
        Me.Label220.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label220.Name = "Label220"
        Me.Label220.Size = New System.Drawing.Size(116, 20)
        Me.Label220.TabIndex = 23
        Me.Label220.Text = "Proxypaswoord"
        '
        'Label219
        '
        Me.Label219.AutoSize = True
        Me.Label219.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label219.Location = New System.Drawing.Point(588, 718)
        Me.Label219.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label219.Name = "Label219"
        Me.Label219.Size = New System.Drawing.Size(165, 20)
        Me.Label219.TabIndex = 22
        Me.Label219.Text = "Proxy gebruikresnaam"
        '
        'Label218
        '
        Me.Label218.AutoSize = True
        Me.Label218.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label218.Location = New System.Drawing.Point(588, 672)
        Me.Label218.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label218.Name = "Label218"
        Me.Label218.Size = New System.Drawing.Size(84, 20)
        Me.Label218.TabIndex = 21
        Me.Label218.Text = "Proxypoort"
        '
        'Label217
        '
        Me.Label217.AutoSize = True
        Me.Label217.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label217.Location = New System.Drawing.Point(590, 629)
        Me.Label217.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label217.Name = "Label217"
        Me.Label217.Size = New System.Drawing.Size(91, 20)
        Me.Label217.TabIndex = 20
        Me.Label217.Text = "Proxyadres "
        '
        'cbWeatherLocations
        '
        Me.cbWeatherLocations.BackColor = System.Drawing.Color.White
        Me.cbWeatherLocations.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbWeatherLocations.FormattingEnabled = True
        Me.cbWeatherLocations.Items.AddRange(New Object() {"BE Zedelgem ; 979127", "BE Blankenberge ; 967380", "BE Middelkerke ; 974293", "BE Brussels ; 12817375", "BE Knokke-Heist ; 972186", "BE Brugge ; 967974", "BE Comblain au pont ; 968426", "BE Spa ; 977072", "BE Poupehan ; 975858", "BE Hechteld - Eksel ; 969316", "BE Rijksevorsel ; 976245", "BE Bredene ; 967856", "BE Brecht ; 967856", "BE Westerloo ; 978815", "BE Manhay ; 973925", "BE Blier ; 967413", "BE Ave-et-Auffe ; 966756", "BE Virton ; 978873", "BE La Roche en Ardenne ; 972723", "BE Polleur ; 975771", "BE Antwerpen ; 966591", "BE Amel ; 966537", "BE Koksijde ; 97221" & _
                "7", "BE Dochamps ; 968889", "BE Tellin ; 977623", "BE Jabbeke ; 971712", "BE Ste Cécile ; 977355", "BE Lichtaart ; 973527", "BE Rendeux ; 976161", "BE Stekene ; 977423", "BE Schoten ; 976815", "BE Zwalm ; 12602444", "BE Tenneville ; 977655", "BE Leuven ; 973505", "BE Diedenber ; 968825", "BE Poppel (Ravels) ; 975820", "BE Lierneux ; 973545", "BE Malmedy ; 973899", "BE Gent ; 970013", "LU Larochtette ; 979691", "LU Nommern ; 979709", "LU Septfontaines ; 979721", "LU Vianden ; 979966", "NL Someren ; 733486"})
        Me.cbWeatherLocations.Location = New System.Drawing.Point(759, 509)
        Me.cbWeatherLocations.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbWeatherLocations.Name = "cbWeatherLocations"
        Me.cbWeatherLocations.Size = New System.Drawing.Size(262, 28)
        Me.cbWeatherLocations.TabIndex = 19
        Me.C1SuperTooltip1.SetToolTip(Me.cbWeatherLocations, "<b><u>Module weer</u></b>.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Enkel beschikbaar" & _
        " met de weermodule.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "Geeft de stad aan waarvoor het" & _
        " weel moet opgevraagd worden.")
        '
        'Label216
        '
        Me.Label216.AutoSize = True
        Me.Label216.Location = New System.Drawing.Point(590, 514)
        Me.Label216.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label216.Name = "Label216"
        Me.Label216.Size = New System.Drawing.Size(154, 20)
        Me.Label216.TabIndex = 18
        Me.Label216.Text = "Weer gegevens voor"
        '
        'chkNoAttachementOnMailing
        '
        Me.chkNoAttachementOnMailing.AutoSize = True
        Me.chkNoAttachementOnMailing.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoAttachementOnMailing.Location = New System.Drawing.Point(32, 758)
        Me.chkNoAttachementOnMailing.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoAttachementOnMailing.Name = "chkNoAttachementOnMailing"
        Me.chkNoAttachementOnMailing.Size = New System.Drawing.Size(397, 24)
        Me.chkNoAttachementOnMailing.TabIndex = 17
        Me.chkNoAttachementOnMailing.Text = "Geen pdf attachements aan de mailings toevoegen"
        Me.chkNoAttachementOnMailing.UseVisualStyleBackColor = False
        '
        'chkNoHTMLmail
        '
        Me.chkNoHTMLmail.AutoSize = True
        Me.chkNoHTMLmail.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoHTMLmail.Location = New System.Drawing.Point(33, 722)
        Me.chkNoHTMLmail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoHTMLmail.Name = "chkNoHTMLmail"
        Me.chkNoHTMLmail.Size = New System.Drawing.Size(311, 24)
        Me.chkNoHTMLmail.TabIndex = 16
        Me.chkNoHTMLmail.Text = "Documenten niet omzetten naar HTML"
        Me.ToolTip1.SetToolTip(Me.chkNoHTMLmail, "Bij het versturen van documenten moet het document niet omgezet worden" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "naar HTML." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Men heeft de mogelijk om zelf een begeleidende mail te maken." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Het document werd wel als *.pdf bestand toegevoegd.")
        Me.chkNoHTMLmail.UseVisualStyleBackColor = False
        '
        'chkNoErrorMail
        '
        Me.chkNoErrorMail.AutoSize = True
        Me.chkNoErrorMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoErrorMail.Location = New System.Drawing.Point(32, 829)
        Me.chkNoErrorMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoErrorMail.Name = "chkNoErrorMail"
        Me.chkNoErrorMail.Size = New System.Drawing.Size(428, 24)
        Me.chkNoErrorMail.TabIndex = 15
        Me.chkNoErrorMail.Text = "Geen foutmeldingen mailen naar Fabrikam support  desk"
        Me.chkNoErrorMail.UseVisualStyleBackColor = False
        '
        'chkNoInternet
        '
        Me.chkNoInternet.AutoSize = True
        Me.chkNoInternet.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkNoInternet.ForeColor = System.Drawing.Color.Red
        Me.chkNoInternet.Location = New System.Drawing.Point(33, 28)
        Me.chkNoInternet.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkNoInternet.Name = "chkNoInternet"
        Me.chkNoInternet.Size = New System.Drawing.Size(302, 24)
        Me.chkNoInternet.TabIndex = 14
        Me.chkNoInternet.Text = "Internet verbinding is niet beschikbaar"
        Me.ToolTip1.SetToolTip(Me.chkNoInternet, resources.GetString("chkNoInternet.ToolTip"))
        Me.chkNoInternet.UseVisualStyleBackColor = False
        '
        'GroupBox18
        '
        Me.GroupBox18.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox18.Controls.Add(Me.Label69)
        Me.GroupBox18.Controls.Add(Me.btDeleteAtt5)
        Me.GroupBox18.Controls.Add(Me.btAddAtt5)
        Me.GroupBox18.Controls.Add(Me.txtAtt5)
        Me.GroupBox18.Controls.Add(Me.btDeleteAtt4)
        Me.GroupBox18.Controls.Add(Me.btAddAtt4)
        Me.GroupBox18.Controls.Add(Me.txtAtt4)
        Me.GroupBox18.Controls.Add(Me.btDeleteAtt3)
        Me.GroupBox18.Controls.Add(Me.btAddAtt3)
        Me.GroupBox18.Controls.Add(Me.txtAtt3)
        Me.GroupBox18.Controls.Add(Me.btDeleteAtt2)
        Me.GroupBox18.Controls.Add(Me.btAddAtt2)
        Me.GroupBox18.Controls.Add(Me.txtAtt2)
        Me.GroupBox18.Controls.Add(Me.btDeleteAtt1)
        Me.GroupBox18.Controls.Add(Me.btAddAtt1)
        Me.GroupBox18.Controls.Add(Me.txtAtt1)
        Me.GroupBox18.Location = New System.Drawing.Point(591, 5)
        Me.GroupBox18.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox18.Name = "GroupBox18"
        Me.GroupBox18.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox18.Size = New System.Drawing.Size(532, 469)
        Me.GroupBox18.TabIndex = 13
        Me.GroupBox18.TabStop = False
        Me.GroupBox18.Text = "Extra bijlages"
        '
        'Label69
        '
        Me.Label69.Location = New System.Drawing.Point(9, 340)
        Me.Label69.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label69.Name = "Label69"
        Me.Label69.Size = New System.Drawing.Size(524, 102)
        Me.Label69.TabIndex = 15
        Me.Label69.Text = resources.GetString("Label69.Text")
        '
        'btDeleteAtt5
        '
        Me.btDeleteAtt5.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeleteAtt5.Location = New System.Drawing.Point(458, 272)
        Me.btDeleteAtt5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeleteAtt5.Name = "btDeleteAtt5"
        Me.btDeleteAtt5.Size = New System.Drawing.Size(60, 54)
        Me.btDeleteAtt5.TabIndex = 14
        Me.btDeleteAtt5.UseVisualStyleBackColor = True
        '
        'btAddAtt5
        '
        Me.btAddAtt5.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btAddAtt5.Location = New System.Drawing.Point(393, 272)
        Me.btAddAtt5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAddAtt5.Name = "btAddAtt5"
        Me.btAddAtt5.Size = New System.Drawing.Size(56, 51)
        Me.btAddAtt5.TabIndex = 13
        Me.btAddAtt5.UseVisualStyleBackColor = True
        '
        'txtAtt5
        '
        Me.txtAtt5.Location = New System.Drawing.Point(14, 282)
        Me.txtAtt5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAtt5.Name = "txtAtt5"
        Me.txtAtt5.Size = New System.Drawing.Size(368, 26)
        Me.txtAtt5.TabIndex = 12
        '
        'btDeleteAtt4
        '
        Me.btDeleteAtt4.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeleteAtt4.Location = New System.Drawing.Point(458, 209)
        Me.btDeleteAtt4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeleteAtt4.Name = "btDeleteAtt4"
        Me.btDeleteAtt4.Size = New System.Drawing.Size(60, 54)
        Me.btDeleteAtt4.TabIndex = 11
        Me.btDeleteAtt4.UseVisualStyleBackColor = True
        '
        'btAddAtt4
        '
        Me.btAddAtt4.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btAddAtt4.Location = New System.Drawing.Point(393, 209)
        Me.btAddAtt4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAddAtt4.Name = "btAddAtt4"
        Me.btAddAtt4.Size = New System.Drawing.Size(56, 51)
        Me.btAddAtt4.TabIndex = 10
        Me.btAddAtt4.UseVisualStyleBackColor = True
        '
        'txtAtt4
        '
        Me.txtAtt4.Location = New System.Drawing.Point(14, 218)
        Me.txtAtt4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAtt4.Name = "txtAtt4"
        Me.txtAtt4.Size = New System.Drawing.Size(368, 26)
        Me.txtAtt4.TabIndex = 9
        '
        'btDeleteAtt3
        '
        Me.btDeleteAtt3.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeleteAtt3.Location = New System.Drawing.Point(458, 146)
        Me.btDeleteAtt3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeleteAtt3.Name = "btDeleteAtt3"
        Me.btDeleteAtt3.Size = New System.Drawing.Size(60, 54)
        Me.btDeleteAtt3.TabIndex = 8
        Me.btDeleteAtt3.UseVisualStyleBackColor = True
        '
        'btAddAtt3
        '
        Me.btAddAtt3.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btAddAtt3.Location = New System.Drawing.Point(393, 146)
        Me.btAddAtt3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAddAtt3.Name = "btAddAtt3"
        Me.btAddAtt3.Size = New System.Drawing.Size(56, 51)
        Me.btAddAtt3.TabIndex = 7
        Me.btAddAtt3.UseVisualStyleBackColor = True
        '
        'txtAtt3
        '
        Me.txtAtt3.Location = New System.Drawing.Point(14, 155)
        Me.txtAtt3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAtt3.Name = "txtAtt3"
        Me.txtAtt3.Size = New System.Drawing.Size(368, 26)
        Me.txtAtt3.TabIndex = 6
        '
        'btDeleteAtt2
        '
        Me.btDeleteAtt2.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeleteAtt2.Location = New System.Drawing.Point(458, 85)
        Me.btDeleteAtt2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeleteAtt2.Name = "btDeleteAtt2"
        Me.btDeleteAtt2.Size = New System.Drawing.Size(60, 54)
        Me.btDeleteAtt2.TabIndex = 5
        Me.btDeleteAtt2.UseVisualStyleBackColor = True
        '
        'btAddAtt2
        '
        Me.btAddAtt2.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btAddAtt2.Location = New System.Drawing.Point(393, 85)
        Me.btAddAtt2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAddAtt2.Name = "btAddAtt2"
        Me.btAddAtt2.Size = New System.Drawing.Size(56, 51)
        Me.btAddAtt2.TabIndex = 4
        Me.btAddAtt2.UseVisualStyleBackColor = True
        '
        'txtAtt2
        '
        Me.txtAtt2.Location = New System.Drawing.Point(14, 94)
        Me.txtAtt2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAtt2.Name = "txtAtt2"
        Me.txtAtt2.Size = New System.Drawing.Size(368, 26)
        Me.txtAtt2.TabIndex = 3
        '
        'btDeleteAtt1
        '
        Me.btDeleteAtt1.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeleteAtt1.Location = New System.Drawing.Point(458, 25)
        Me.btDeleteAtt1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeleteAtt1.Name = "btDeleteAtt1"
        Me.btDeleteAtt1.Size = New System.Drawing.Size(60, 54)
        Me.btDeleteAtt1.TabIndex = 2
        Me.btDeleteAtt1.UseVisualStyleBackColor = True
        '
        'btAddAtt1
        '
        Me.btAddAtt1.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btAddAtt1.Location = New System.Drawing.Point(393, 25)
        Me.btAddAtt1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAddAtt1.Name = "btAddAtt1"
        Me.btAddAtt1.Size = New System.Drawing.Size(56, 51)
        Me.btAddAtt1.TabIndex = 1
        Me.btAddAtt1.UseVisualStyleBackColor = True
        '
        'txtAtt1
        '
        Me.txtAtt1.Location = New System.Drawing.Point(14, 34)
        Me.txtAtt1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtAtt1.Name = "txtAtt1"
        Me.txtAtt1.Size = New System.Drawing.Size(368, 26)
        Me.txtAtt1.TabIndex = 0
        '
        'chkHandlePOP3Plain
        '
        Me.chkHandlePOP3Plain.AutoSize = True
        Me.chkHandlePOP3Plain.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkHandlePOP3Plain.Location = New System.Drawing.Point(32, 794)
        Me.chkHandlePOP3Plain.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkHandlePOP3Plain.Name = "chkHandlePOP3Plain"
        Me.chkHandlePOP3Plain.Size = New System.Drawing.Size(365, 24)
        Me.chkHandlePOP3Plain.TabIndex = 12
        Me.chkHandlePOP3Plain.Text = "Geïmporteerde pop3 mail als tekst behandelen"
        Me.ToolTip1.SetToolTip(Me.chkHandlePOP3Plain, "bij sommige mail worden de carriage return karakters niet weergegven." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Deze mails kunnen als st" & _
        "andaard tekst behandeld worden.")
        Me.chkHandlePOP3Plain.UseVisualStyleBackColor = False
        '
        'GroupBox17
        '
        Me.GroupBox17.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox17.Controls.Add(Me.txtReplyto)
        Me.GroupBox17.Controls.Add(Me.Label269)
        Me.GroupBox17.Controls.Add(Me.txtMailserverPWD)
        Me.GroupBox17.Controls.Add(Me.txtMailserverUID)
        Me.GroupBox17.Controls.Add(Me.Label68)
        Me.GroupBox17.Controls.Add(Me.Label67)
        Me.GroupBox17.Location = New System.Drawing.Point(33, 160)
        Me.GroupBox17.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox17.Name = "GroupBox17"
        Me.GroupBox17.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox17.Size = New System.Drawing.Size(516, 168)
        Me.GroupBox17.TabIndex = 11
        Me.GroupBox17.TabStop = False
        Me.GroupBox17.Text = "Mail server authentication"
        '
        'txtReplyto
        '
        Me.txtReplyto.Location = New System.Drawing.Point(219, 111)
        Me.txtReplyto.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtReplyto.Name = "txtReplyto"
        Me.txtReplyto.Size = New System.Drawing.Size(286, 26)
        Me.txtReplyto.TabIndex = 9
        '
        'Label269
        '
        Me.Label269.AutoSize = True
        Me.Label269.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label269.Location = New System.Drawing.Point(36, 114)
        Me.Label269.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label269.Name = "Label269"
        Me.Label269.Size = New System.Drawing.Size(121, 20)
        Me.Label269.TabIndex = 8
        Me.Label269.Text = "Antwoord adres"
        '
        'txtMailserverPWD
        '
        Me.txtMailserverPWD.Location = New System.Drawing.Point(219, 75)
        Me.txtMailserverPWD.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailserverPWD.Name = "txtMailserverPWD"
        Me.txtMailserverPWD.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtMailserverPWD.Size = New System.Drawing.Size(286, 26)
        Me.txtMailserverPWD.TabIndex = 7
        '
        'txtMailserverUID
        '
        Me.txtMailserverUID.Location = New System.Drawing.Point(219, 34)
        Me.txtMailserverUID.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailserverUID.Name = "txtMailserverUID"
        Me.txtMailserverUID.Size = New System.Drawing.Size(286, 26)
        Me.txtMailserverUID.TabIndex = 6
        '
        'Label68
        '
        Me.Label68.AutoSize = True
        Me.Label68.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label68.Location = New System.Drawing.Point(36, 72)
        Me.Label68.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label68.Name = "Label68"
        Me.Label68.Size = New System.Drawing.Size(153, 20)
        Me.Label68.TabIndex = 4
        Me.Label68.Text = "Mailserver paswoord"
        '
        'Label67
        '
        Me.Label67.AutoSize = True
        Me.Label67.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label67.Location = New System.Drawing.Point(36, 38)
        Me.Label67.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label67.Name = "Label67"
        Me.Label67.Size = New System.Drawing.Size(115, 20)
        Me.Label67.TabIndex = 3
        Me.Label67.Text = "Mailserver user"
        '
        'chkErrorMail
        '
        Me.chkErrorMail.AutoSize = True
        Me.chkErrorMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkErrorMail.Location = New System.Drawing.Point(34, 678)
        Me.chkErrorMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkErrorMail.Name = "chkErrorMail"
        Me.chkErrorMail.Size = New System.Drawing.Size(348, 24)
        Me.chkErrorMail.TabIndex = 9
        Me.chkErrorMail.Text = "Geen melding geven bij fout versturen e-mail"
        Me.ToolTip1.SetToolTip(Me.chkErrorMail, "Foutmelding geven als de mail niet kan verstuurd worden." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Reden :" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     * geen internet" & _
        " verbinding" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     * geen verbinding met SMTP server" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "     * ongekend e-mail adres")
        Me.chkErrorMail.UseVisualStyleBackColor = False
        '
        'chkRemoveMailAttachements
        '
        Me.chkRemoveMailAttachements.AutoSize = True
        Me.chkRemoveMailAttachements.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkRemoveMailAttachements.Location = New System.Drawing.Point(276, 632)
        Me.chkRemoveMailAttachements.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkRemoveMailAttachements.Name = "chkRemoveMailAttachements"
        Me.chkRemoveMailAttachements.Size = New System.Drawing.Size(161, 24)
        Me.chkRemoveMailAttachements.TabIndex = 8
        Me.chkRemoveMailAttachements.Text = "Verwijder bijlages "
        Me.ToolTip1.SetToolTip(Me.chkRemoveMailAttachements, "Verwijderen van de bijlages als de mail bewaard word in de database")
        Me.chkRemoveMailAttachements.UseVisualStyleBackColor = False
        '
        'chkSaveOutgoingMail
        '
        Me.chkSaveOutgoingMail.AutoSize = True
        Me.chkSaveOutgoingMail.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSaveOutgoingMail.Location = New System.Drawing.Point(32, 635)
        Me.chkSaveOutgoingMail.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSaveOutgoingMail.Name = "chkSaveOutgoingMail"
        Me.chkSaveOutgoingMail.Size = New System.Drawing.Size(196, 24)
        Me.chkSaveOutgoingMail.TabIndex = 7
        Me.chkSaveOutgoingMail.Text = "Bewaar uitgaande mail"
        Me.chkSaveOutgoingMail.UseVisualStyleBackColor = False
        '
        'txtemailadress
        '
        Me.txtemailadress.Location = New System.Drawing.Point(180, 554)
        Me.txtemailadress.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtemailadress.Name = "txtemailadress"
        Me.txtemailadress.Size = New System.Drawing.Size(372, 26)
        Me.txtemailadress.TabIndex = 6
        '
        'txtMailserver
        '
        Me.txtMailserver.Location = New System.Drawing.Point(136, 74)
        Me.txtMailserver.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailserver.Name = "txtMailserver"
        Me.txtMailserver.Size = New System.Drawing.Size(416, 26)
        Me.txtMailserver.TabIndex = 5
        '
        'chkSendBlindCopy
        '
        Me.chkSendBlindCopy.AutoSize = True
        Me.chkSendBlindCopy.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkSendBlindCopy.Location = New System.Drawing.Point(32, 595)
        Me.chkSendBlindCopy.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkSendBlindCopy.Name = "chkSendBlindCopy"
        Me.chkSendBlindCopy.Size = New System.Drawing.Size(338, 24)
        Me.chkSendBlindCopy.TabIndex = 4
        Me.chkSendBlindCopy.Text = "Verstuur met blinde kopie naar eigen adres"
        Me.chkSendBlindCopy.UseVisualStyleBackColor = False
        '
        'Label60
        '
        Me.Label60.AutoSize = True
        Me.Label60.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label60.Location = New System.Drawing.Point(28, 555)
        Me.Label60.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label60.Name = "Label60"
        Me.Label60.Size = New System.Drawing.Size(140, 20)
        Me.Label60.TabIndex = 3
        Me.Label60.Text = "Presys mail adres :"
        '
        'Label58
        '
        Me.Label58.AutoSize = True
        Me.Label58.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label58.Location = New System.Drawing.Point(30, 78)
        Me.Label58.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label58.Name = "Label58"
        Me.Label58.Size = New System.Drawing.Size(80, 20)
        Me.Label58.TabIndex = 2
        Me.Label58.Text = "Mailserver"
        '
        'picBackground
        '
        Me.picBackground.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.picBackground.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picBackground.Location = New System.Drawing.Point(429, 74)
        Me.picBackground.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picBackground.Name = "picBackground"
        Me.picBackground.Size = New System.Drawing.Size(685, 512)
        Me.picBackground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picBackground.TabIndex = 3
        Me.picBackground.TabStop = False
        '
        'btSelectBackground
        '
        Me.btSelectBackground.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btSelectBackground.Location = New System.Drawing.Point(429, 9)
        Me.btSelectBackground.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSelectBackground.Name = "btSelectBackground"
        Me.btSelectBackground.Size = New System.Drawing.Size(56, 55)
        Me.btSelectBackground.TabIndex = 2
        Me.btSelectBackground.UseVisualStyleBackColor = True
        '
        'btSelectCustomerLogo
        '
        Me.btSelectCustomerLogo.Image = Global.EvleVan.My.Resources.Resources.opensimple_32
        Me.btSelectCustomerLogo.Location = New System.Drawing.Point(33, 9)
        Me.btSelectCustomerLogo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSelectCustomerLogo.Name = "btSelectCustomerLogo"
        Me.btSelectCustomerLogo.Size = New System.Drawing.Size(56, 55)
        Me.btSelectCustomerLogo.TabIndex = 1
        Me.btSelectCustomerLogo.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.picLogo.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picLogo.Location = New System.Drawing.Point(33, 74)
        Me.picLogo.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(332, 296)
        Me.picLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.picLogo.TabIndex = 0
        Me.picLogo.TabStop = False
        '
        'btSelectRestoProduct
        '
        Me.btSelectRestoProduct.Image = Global.EvleVan.My.Resources.Resources.products_32
        Me.btSelectRestoProduct.Location = New System.Drawing.Point(338, 326)
        Me.btSelectRestoProduct.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSelectRestoProduct.Name = "btSelectRestoProduct"
        Me.btSelectRestoProduct.Size = New System.Drawing.Size(68, 62)
        Me.btSelectRestoProduct.TabIndex = 14
        Me.btSelectRestoProduct.UseVisualStyleBackColor = True
        '
        'btSetDocAfterDE
        '
        Me.btSetDocAfterDE.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocAfterDE.Location = New System.Drawing.Point(405, 740)
        Me.btSetDocAfterDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocAfterDE.Name = "btSetDocAfterDE"
        Me.btSetDocAfterDE.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocAfterDE.TabIndex = 92
        Me.btSetDocAfterDE.UseVisualStyleBackColor = True
        '
        'btSetDocAfterEN
        '
        Me.btSetDocAfterEN.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocAfterEN.Location = New System.Drawing.Point(405, 671)
        Me.btSetDocAfterEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocAfterEN.Name = "btSetDocAfterEN"
        Me.btSetDocAfterEN.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocAfterEN.TabIndex = 89
        Me.btSetDocAfterEN.UseVisualStyleBackColor = True
        '
        'btSetDocAfterFR
        '
        Me.btSetDocAfterFR.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocAfterFR.Location = New System.Drawing.Point(405, 602)
        Me.btSetDocAfterFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocAfterFR.Name = "btSetDocAfterFR"
        Me.btSetDocAfterFR.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocAfterFR.TabIndex = 86
        Me.btSetDocAfterFR.UseVisualStyleBackColor = True
        '
        'btSetDocAfterNL
        '
        Me.btSetDocAfterNL.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocAfterNL.Location = New System.Drawing.Point(405, 531)
        Me.btSetDocAfterNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocAfterNL.Name = "btSetDocAfterNL"
        Me.btSetDocAfterNL.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocAfterNL.TabIndex = 83
        Me.btSetDocAfterNL.UseVisualStyleBackColor = True
        '
        'btSetDocBeforeDE
        '
        Me.btSetDocBeforeDE.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocBeforeDE.Location = New System.Drawing.Point(405, 371)
        Me.btSetDocBeforeDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocBeforeDE.Name = "btSetDocBeforeDE"
        Me.btSetDocBeforeDE.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocBeforeDE.TabIndex = 80
        Me.btSetDocBeforeDE.UseVisualStyleBackColor = True
        '
        'btSetDocBeforeEN
        '
        Me.btSetDocBeforeEN.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocBeforeEN.Location = New System.Drawing.Point(405, 302)
        Me.btSetDocBeforeEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocBeforeEN.Name = "btSetDocBeforeEN"
        Me.btSetDocBeforeEN.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocBeforeEN.TabIndex = 77
        Me.btSetDocBeforeEN.UseVisualStyleBackColor = True
        '
        'btSetDocBeforeFR
        '
        Me.btSetDocBeforeFR.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocBeforeFR.Location = New System.Drawing.Point(405, 232)
        Me.btSetDocBeforeFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocBeforeFR.Name = "btSetDocBeforeFR"
        Me.btSetDocBeforeFR.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocBeforeFR.TabIndex = 74
        Me.btSetDocBeforeFR.UseVisualStyleBackColor = True
        '
        'btSetDocBeforeNL
        '
        Me.btSetDocBeforeNL.Image = Global.EvleVan.My.Resources.Resources.Editor
        Me.btSetDocBeforeNL.Location = New System.Drawing.Point(405, 162)
        Me.btSetDocBeforeNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btSetDocBeforeNL.Name = "btSetDocBeforeNL"
        Me.btSetDocBeforeNL.Size = New System.Drawing.Size(36, 38)
        Me.btSetDocBeforeNL.TabIndex = 71
        Me.btSetDocBeforeNL.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtSave, Me.mnbtPrint, Me.mnbtPreview, Me.ToolStripSeparator1, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
    End Sub

End Class
