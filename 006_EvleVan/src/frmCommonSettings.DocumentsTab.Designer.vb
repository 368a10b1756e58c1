Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart11()

        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'btDefinitief
        '
        Me.btDefinitief.Tag = "2;6"
        Me.btDefinitief.Text = "Definitief"
        Me.btDefinitief.UseVisualStyleBackColor = True
        '
        'btVoorlopig
        '
        Me.btVoorlopig.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btVoorlopig.Location = New System.Drawing.Point(9, 169)
        Me.btVoorlopig.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btVoorlopig.Name = "btVoorlopig"
        Me.btVoorlopig.Size = New System.Drawing.Size(291, 32)
        Me.btVoorlopig.TabIndex = 1
        Me.btVoorlopig.Tag = "1;5"
        Me.btVoorlopig.Text = "Voorlopig"
        Me.btVoorlopig.UseVisualStyleBackColor = True
        '
        'btProspect
        '
        Me.btProspect.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btProspect.Location = New System.Drawing.Point(9, 126)
        Me.btProspect.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btProspect.Name = "btProspect"
        Me.btProspect.Size = New System.Drawing.Size(291, 32)
        Me.btProspect.TabIndex = 0
        Me.btProspect.Tag = "0;4"
        Me.btProspect.Text = "Optie"
        Me.btProspect.UseVisualStyleBackColor = True
        '
        'btDeparture
        '
        Me.btDeparture.Location = New System.Drawing.Point(984, 282)
        Me.btDeparture.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDeparture.Name = "btDeparture"
        Me.btDeparture.Size = New System.Drawing.Size(140, 32)
        Me.btDeparture.TabIndex = 19
        Me.btDeparture.Tag = "201;205"
        Me.btDeparture.Text = "Vertrekkers"
        Me.btDeparture.UseVisualStyleBackColor = True
        '
        'chkLayoutColorDepArr
        '
        Me.chkLayoutColorDepArr.AutoSize = True
        Me.chkLayoutColorDepArr.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkLayoutColorDepArr.Location = New System.Drawing.Point(814, 258)
        Me.chkLayoutColorDepArr.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkLayoutColorDepArr.Name = "chkLayoutColorDepArr"
        Me.chkLayoutColorDepArr.Size = New System.Drawing.Size(284, 24)
        Me.chkLayoutColorDepArr.TabIndex = 17
        Me.chkLayoutColorDepArr.Text = "Kleur voor aankomer en vertrekkers"
        Me.ToolTip1.SetToolTip(Me.chkLayoutColorDepArr, "Het is mogelijk om een verschillende kleur te tonen voor aankomers en vertrekkers " &
        "op het grondplan." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Vertrekkers worden getoond tot 12h" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Aankomers wo" &
        "rden getoond vanaf 12h")
        Me.chkLayoutColorDepArr.UseVisualStyleBackColor = False
        '
        'btArrival
        '
        Me.btArrival.Location = New System.Drawing.Point(836, 282)
        Me.btArrival.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btArrival.Name = "btArrival"
        Me.btArrival.Size = New System.Drawing.Size(140, 32)
        Me.btArrival.TabIndex = 18
        Me.btArrival.Tag = "200,204"
        Me.btArrival.Text = "Aankomers"
        Me.btArrival.UseVisualStyleBackColor = True
        '
        'chkAllReservationOnLayout
        '
        Me.chkAllReservationOnLayout.AutoSize = True
        Me.chkAllReservationOnLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAllReservationOnLayout.Location = New System.Drawing.Point(810, 322)
        Me.chkAllReservationOnLayout.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAllReservationOnLayout.Name = "chkAllReservationOnLayout"
        Me.chkAllReservationOnLayout.Size = New System.Drawing.Size(230, 44)
        Me.chkAllReservationOnLayout.TabIndex = 20
        Me.chkAllReservationOnLayout.Text = "Vertrekkers en aankomens " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tonen op grondp" &
    "lan"
        Me.C1SuperTooltip1.SetToolTip(Me.chkAllReservationOnLayout, resources.GetString("chkAllReservationOnLayout.ToolTip"))
        Me.chkAllReservationOnLayout.UseVisualStyleBackColor = False
        '
        'documents
        '
        Me.documents.Controls.Add(Me.pnLogment)
        Me.documents.Controls.Add(Me.btFileLocation)
        Me.documents.Controls.Add(Me.txtDocument2)
        Me.documents.Controls.Add(Me.txtFileLocation)
        Me.documents.Controls.Add(Me.Label113)
        Me.documents.Controls.Add(Me.Label57)
        Me.documents.Controls.Add(Me.GroupBox14)
        Me.documents.Controls.Add(Me.GroupBox13)
        Me.documents.Controls.Add(Me.chkAutoSavedocs)
        Me.documents.Controls.Add(Me.txtDocument1)
        Me.documents.Controls.Add(Me.Label39)
        Me.documents.Controls.Add(Me.Button22)
        Me.documents.Controls.Add(Me.Button3)
        Me.documents.Image = My.Resources.Resources.documents_32
        Me.documents.Location = New System.Drawing.Point(1, 41)
        Me.documents.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.documents.Name = "documents"
        Me.documents.Size = New System.Drawing.Size(1405, 971)
        Me.documents.TabIndex = 5
        Me.documents.Text = "Documenten"
        '
        'pnLogment
        '
        Me.pnLogment.Controls.Add(Me.cbPrinters)
        Me.pnLogment.Controls.Add(Me.Label106)
        Me.pnLogment.Controls.Add(Me.txtLogementdoc)
        Me.pnLogment.Controls.Add(Me.btLogementDocButton)
        Me.pnLogment.Controls.Add(Me.Label105)
        Me.pnLogment.Location = New System.Drawing.Point(3, 608)
        Me.pnLogment.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnLogment.Name = "pnLogment"
        Me.pnLogment.Size = New System.Drawing.Size(368, 120)
        Me.pnLogment.TabIndex = 100
        '
        'cbPrinters
        '
        Me.cbPrinters.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPrinters.FormattingEnabled = True
        Me.cbPrinters.Location = New System.Drawing.Point(64, 65)
        Me.cbPrinters.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbPrinters.Name = "cbPrinters"
        Me.cbPrinters.Size = New System.Drawing.Size(292, 28)
        Me.cbPrinters.TabIndex = 101
        '
        'Label106
        '
        Me.Label106.AutoSize = True
        Me.Label106.Location = New System.Drawing.Point(9, 69)
        Me.Label106.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label106.Name = "Label106"
        Me.Label106.Size = New System.Drawing.Size(59, 20)
        Me.Label106.TabIndex = 100
        Me.Label106.Text = "Printer:"
        Me.ToolTip1.SetToolTip(Me.Label106, "Deze printer moet per teminal ingesteld worden")
        '
        'txtLogementdoc
        '
        Me.txtLogementdoc.BackColor = System.Drawing.Color.White
        Me.txtLogementdoc.Location = New System.Drawing.Point(14, 25)
        Me.txtLogementdoc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtLogementdoc.Name = "txtLogementdoc"
        Me.txtLogementdoc.ReadOnly = True
        Me.txtLogementdoc.Size = New System.Drawing.Size(298, 26)
        Me.txtLogementdoc.TabIndex = 98
        '
        'btLogementDocButton
        '
        Me.btLogementDocButton.Image = My.Resources.Resources.Editor
        Me.btLogementDocButton.Location = New System.Drawing.Point(322, 20)
        Me.btLogementDocButton.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btLogementDocButton.Name = "btLogementDocButton"
        Me.btLogementDocButton.Size = New System.Drawing.Size(36, 38)
        Me.btLogementDocButton.TabIndex = 99
        Me.btLogementDocButton.UseVisualStyleBackColor = True
        '
        'Label105
        '
        Me.Label105.AutoSize = True
        Me.Label105.Location = New System.Drawing.Point(9, 2)
        Me.Label105.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label105.Name = "Label105"
        Me.Label105.Size = New System.Drawing.Size(219, 20)
        Me.Label105.TabIndex = 97
        Me.Label105.Text = "Document als logementsfiche"
        '
        'btFileLocation
        '
        Me.btFileLocation.Location = New System.Drawing.Point(1084, 726)
        Me.btFileLocation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btFileLocation.Name = "btFileLocation"
        Me.btFileLocation.Size = New System.Drawing.Size(36, 42)
        Me.btFileLocation.TabIndex = 11
        Me.btFileLocation.Text = "..."
        Me.btFileLocation.UseVisualStyleBackColor = True
        '
        'txtDocument2
        '
        Me.txtDocument2.BackColor = System.Drawing.Color.White
        Me.txtDocument2.Location = New System.Drawing.Point(16, 558)
        Me.txtDocument2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument2.Name = "txtDocument2"
        Me.txtDocument2.ReadOnly = True
        Me.txtDocument2.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument2.TabIndex = 96
        '
        'txtFileLocation
        '
        Me.txtFileLocation.BackColor = System.Drawing.Color.White
        Me.txtFileLocation.Location = New System.Drawing.Point(376, 738)
        Me.txtFileLocation.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtFileLocation.Name = "txtFileLocation"
        Me.txtFileLocation.ReadOnly = True
        Me.txtFileLocation.Size = New System.Drawing.Size(697, 26)
        Me.txtFileLocation.TabIndex = 10
        '
        'Label113
        '
        Me.Label113.AutoSize = True
        Me.Label113.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label113.Location = New System.Drawing.Point(380, 702)
        Me.Label113.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label113.Name = "Label113"
        Me.Label113.Size = New System.Drawing.Size(350, 20)
        Me.Label113.TabIndex = 9
        Me.Label113.Text = "Locatie van documenten (mails/document etc ...)"
        Me.ToolTip1.SetToolTip(Me.Label113, resources.GetString("Label113.ToolTip"))
        '
        'Label57
        '
        Me.Label57.AutoSize = True
        Me.Label57.Location = New System.Drawing.Point(12, 538)
        Me.Label57.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label57.Name = "Label57"
        Me.Label57.Size = New System.Drawing.Size(142, 20)
        Me.Label57.TabIndex = 94
        Me.Label57.Text = "Rapport document"
        '
        'GroupBox14
        '
        Me.GroupBox14.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox14.Controls.Add(Me.pnmaildoc)
        Me.GroupBox14.Controls.Add(Me.txtDocument8)
        Me.GroupBox14.Controls.Add(Me.Button11)
        Me.GroupBox14.Controls.Add(Me.Label47)
        Me.GroupBox14.Controls.Add(Me.txtDocument7)
        Me.GroupBox14.Controls.Add(Me.Button13)
        Me.GroupBox14.Controls.Add(Me.Label49)
        Me.GroupBox14.Controls.Add(Me.txtDocument6)
        Me.GroupBox14.Controls.Add(Me.Button14)
        Me.GroupBox14.Controls.Add(Me.Label50)
        Me.GroupBox14.Controls.Add(Me.txtDocument5)
        Me.GroupBox14.Controls.Add(Me.Button15)
        Me.GroupBox14.Controls.Add(Me.Label51)
        Me.GroupBox14.Controls.Add(Me.txtDocument16)
        Me.GroupBox14.Controls.Add(Me.Button7)
        Me.GroupBox14.Controls.Add(Me.Label43)
        Me.GroupBox14.Controls.Add(Me.txtDocument15)
        Me.GroupBox14.Controls.Add(Me.Button8)
        Me.GroupBox14.Controls.Add(Me.Label44)
        Me.GroupBox14.Controls.Add(Me.txtDocument14)
        Me.GroupBox14.Controls.Add(Me.Button9)
        Me.GroupBox14.Controls.Add(Me.Label45)
        Me.GroupBox14.Controls.Add(Me.txtDocument13)
        Me.GroupBox14.Controls.Add(Me.Button10)
        Me.GroupBox14.Controls.Add(Me.Label46)
        Me.GroupBox14.Controls.Add(Me.txtDocument12)
        Me.GroupBox14.Controls.Add(Me.Button6)
        Me.GroupBox14.Controls.Add(Me.Label42)
        Me.GroupBox14.Controls.Add(Me.txtDocument11)
        Me.GroupBox14.Controls.Add(Me.Button5)
        Me.GroupBox14.Controls.Add(Me.Label41)
        Me.GroupBox14.Controls.Add(Me.txtDocument10)
        Me.GroupBox14.Controls.Add(Me.Button4)
        Me.GroupBox14.Controls.Add(Me.Label40)
        Me.GroupBox14.Controls.Add(Me.txtDocument9)
        Me.GroupBox14.Controls.Add(Me.Button12)
        Me.GroupBox14.Controls.Add(Me.Label48)
        Me.GroupBox14.Location = New System.Drawing.Point(375, 26)
        Me.GroupBox14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox14.Name = "GroupBox14"
        Me.GroupBox14.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox14.Size = New System.Drawing.Size(756, 658)
        Me.GroupBox14.TabIndex = 8
        Me.GroupBox14.TabStop = False
        Me.GroupBox14.Text = "Speciale documenten"
        '
        'pnmaildoc
        '
        Me.pnmaildoc.Controls.Add(Me.chkDefaultMaildoc)
        Me.pnmaildoc.Controls.Add(Me.txtMailDocDE)
        Me.pnmaildoc.Controls.Add(Me.btMaildocDE)
        Me.pnmaildoc.Controls.Add(Me.Label153)
        Me.pnmaildoc.Controls.Add(Me.txtMailDocEN)
        Me.pnmaildoc.Controls.Add(Me.btMailDocEN)
        Me.pnmaildoc.Controls.Add(Me.Label154)
        Me.pnmaildoc.Controls.Add(Me.txtMailDocFR)
        Me.pnmaildoc.Controls.Add(Me.btMaildocFR)
        Me.pnmaildoc.Controls.Add(Me.Label155)
        Me.pnmaildoc.Controls.Add(Me.txtMailDocNL)
        Me.pnmaildoc.Controls.Add(Me.btMaildocNL)
        Me.pnmaildoc.Controls.Add(Me.Label156)
        Me.pnmaildoc.Location = New System.Drawing.Point(4, 318)
        Me.pnmaildoc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnmaildoc.Name = "pnmaildoc"
        Me.pnmaildoc.Size = New System.Drawing.Size(387, 320)
        Me.pnmaildoc.TabIndex = 106
        '
        'chkDefaultMaildoc
        '
        Me.chkDefaultMaildoc.AutoSize = True
        Me.chkDefaultMaildoc.Location = New System.Drawing.Point(15, 14)
        Me.chkDefaultMaildoc.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDefaultMaildoc.Name = "chkDefaultMaildoc"
        Me.chkDefaultMaildoc.Size = New System.Drawing.Size(217, 24)
        Me.chkDefaultMaildoc.TabIndex = 118
        Me.chkDefaultMaildoc.Text = "Standaard mail document"
        Me.C1SuperTooltip1.SetToolTip(Me.chkDefaultMaildoc, resources.GetString("chkDefaultMaildoc.ToolTip"))
        Me.chkDefaultMaildoc.UseVisualStyleBackColor = True
        '
        'txtMailDocDE
        '
        Me.txtMailDocDE.BackColor = System.Drawing.Color.White
        Me.txtMailDocDE.Location = New System.Drawing.Point(9, 280)
        Me.txtMailDocDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailDocDE.Name = "txtMailDocDE"
        Me.txtMailDocDE.ReadOnly = True
        Me.txtMailDocDE.Size = New System.Drawing.Size(298, 26)
        Me.txtMailDocDE.TabIndex = 117
        '
        'btMaildocDE
        '
        Me.btMaildocDE.Image = My.Resources.Resources.Editor
        Me.btMaildocDE.Location = New System.Drawing.Point(318, 274)
        Me.btMaildocDE.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btMaildocDE.Name = "btMaildocDE"
        Me.btMaildocDE.Size = New System.Drawing.Size(36, 38)
        Me.btMaildocDE.TabIndex = 116
        Me.btMaildocDE.UseVisualStyleBackColor = True
        '
        'Label153
        '
        Me.Label153.AutoSize = True
        Me.Label153.Location = New System.Drawing.Point(4, 260)
        Me.Label153.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label153.Name = "Label153"
        Me.Label153.Size = New System.Drawing.Size(153, 20)
        Me.Label153.TabIndex = 115
        Me.Label153.Text = "Mail document Duits"
        '
        'txtMailDocEN
        '
        Me.txtMailDocEN.BackColor = System.Drawing.Color.White
        Me.txtMailDocEN.Location = New System.Drawing.Point(9, 211)
        Me.txtMailDocEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailDocEN.Name = "txtMailDocEN"
        Me.txtMailDocEN.ReadOnly = True
        Me.txtMailDocEN.Size = New System.Drawing.Size(298, 26)
        Me.txtMailDocEN.TabIndex = 114
        '
        'btMailDocEN
        '
        Me.btMailDocEN.Image = My.Resources.Resources.Editor
        Me.btMailDocEN.Location = New System.Drawing.Point(318, 205)
        Me.btMailDocEN.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btMailDocEN.Name = "btMailDocEN"
        Me.btMailDocEN.Size = New System.Drawing.Size(36, 38)
        Me.btMailDocEN.TabIndex = 113
        Me.btMailDocEN.UseVisualStyleBackColor = True
        '
        'Label154
        '
        Me.Label154.AutoSize = True
        Me.Label154.Location = New System.Drawing.Point(4, 191)
        Me.Label154.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label154.Name = "Label154"
        Me.Label154.Size = New System.Drawing.Size(165, 20)
        Me.Label154.TabIndex = 112
        Me.Label154.Text = "Mail document Engels"
        '
        'txtMailDocFR
        '
        Me.txtMailDocFR.BackColor = System.Drawing.Color.White
        Me.txtMailDocFR.Location = New System.Drawing.Point(9, 142)
        Me.txtMailDocFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailDocFR.Name = "txtMailDocFR"
        Me.txtMailDocFR.ReadOnly = True
        Me.txtMailDocFR.Size = New System.Drawing.Size(298, 26)
        Me.txtMailDocFR.TabIndex = 111
        '
        'btMaildocFR
        '
        Me.btMaildocFR.Image = My.Resources.Resources.Editor
        Me.btMaildocFR.Location = New System.Drawing.Point(318, 135)
        Me.btMaildocFR.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btMaildocFR.Name = "btMaildocFR"
        Me.btMaildocFR.Size = New System.Drawing.Size(36, 38)
        Me.btMaildocFR.TabIndex = 110
        Me.btMaildocFR.UseVisualStyleBackColor = True
        '
        'Label155
        '
        Me.Label155.AutoSize = True
        Me.Label155.Location = New System.Drawing.Point(4, 122)
        Me.Label155.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label155.Name = "Label155"
        Me.Label155.Size = New System.Drawing.Size(157, 20)
        Me.Label155.TabIndex = 109
        Me.Label155.Text = "Mail document Frans"
        '
        'txtMailDocNL
        '
        Me.txtMailDocNL.BackColor = System.Drawing.Color.White
        Me.txtMailDocNL.Location = New System.Drawing.Point(9, 71)
        Me.txtMailDocNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtMailDocNL.Name = "txtMailDocNL"
        Me.txtMailDocNL.ReadOnly = True
        Me.txtMailDocNL.Size = New System.Drawing.Size(298, 26)
        Me.txtMailDocNL.TabIndex = 108
        '
        'btMaildocNL
        '
        Me.btMaildocNL.Image = My.Resources.Resources.Editor
        Me.btMaildocNL.Location = New System.Drawing.Point(318, 65)
        Me.btMaildocNL.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btMaildocNL.Name = "btMaildocNL"
        Me.btMaildocNL.Size = New System.Drawing.Size(36, 38)
        Me.btMaildocNL.TabIndex = 107
        Me.btMaildocNL.UseVisualStyleBackColor = True
        '
        'Label156
        '
        Me.Label156.AutoSize = True
        Me.Label156.Location = New System.Drawing.Point(4, 51)
        Me.Label156.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label156.Name = "Label156"
        Me.Label156.Size = New System.Drawing.Size(197, 20)
        Me.Label156.TabIndex = 106
        Me.Label156.Text = "Mail document Nederlands"
        '
        'txtDocument8
        '
        Me.txtDocument8.BackColor = System.Drawing.Color.White
        Me.txtDocument8.Location = New System.Drawing.Point(14, 272)
        Me.txtDocument8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument8.Name = "txtDocument8"
        Me.txtDocument8.ReadOnly = True
        Me.txtDocument8.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument8.TabIndex = 93
        '
        'Button11
        '
        Me.Button11.Image = My.Resources.Resources.Editor
        Me.Button11.Location = New System.Drawing.Point(322, 266)
        Me.Button11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(36, 38)
        Me.Button11.TabIndex = 92
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Label47
        '
        Me.Label47.AutoSize = True
        Me.Label47.Location = New System.Drawing.Point(9, 252)
        Me.Label47.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(100, 20)
        Me.Label47.TabIndex = 91
        Me.Label47.Text = "Offerte Duits"
        '
        'txtDocument7
        '
        Me.txtDocument7.BackColor = System.Drawing.Color.White
        Me.txtDocument7.Location = New System.Drawing.Point(14, 202)
        Me.txtDocument7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument7.Name = "txtDocument7"
        Me.txtDocument7.ReadOnly = True
        Me.txtDocument7.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument7.TabIndex = 90
        '
        'Button13
        '
        Me.Button13.Image = My.Resources.Resources.Editor
        Me.Button13.Location = New System.Drawing.Point(322, 198)
        Me.Button13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(36, 38)
        Me.Button13.TabIndex = 89
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Label49
        '
        Me.Label49.AutoSize = True
        Me.Label49.Location = New System.Drawing.Point(9, 182)
        Me.Label49.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label49.Name = "Label49"
        Me.Label49.Size = New System.Drawing.Size(112, 20)
        Me.Label49.TabIndex = 88
        Me.Label49.Text = "Offerte Engels"
        '
        'txtDocument6
        '
        Me.txtDocument6.BackColor = System.Drawing.Color.White
        Me.txtDocument6.Location = New System.Drawing.Point(14, 134)
        Me.txtDocument6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument6.Name = "txtDocument6"
        Me.txtDocument6.ReadOnly = True
        Me.txtDocument6.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument6.TabIndex = 87
        '
        'Button14
        '
        Me.Button14.Image = My.Resources.Resources.Editor
        Me.Button14.Location = New System.Drawing.Point(322, 128)
        Me.Button14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(36, 38)
        Me.Button14.TabIndex = 86
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Label50
        '
        Me.Label50.AutoSize = True
        Me.Label50.Location = New System.Drawing.Point(9, 114)
        Me.Label50.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label50.Name = "Label50"
        Me.Label50.Size = New System.Drawing.Size(104, 20)
        Me.Label50.TabIndex = 85
        Me.Label50.Text = "Offerte Frans"
        '
        'txtDocument5
        '
        Me.txtDocument5.BackColor = System.Drawing.Color.White
        Me.txtDocument5.Location = New System.Drawing.Point(14, 62)
        Me.txtDocument5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument5.Name = "txtDocument5"
        Me.txtDocument5.ReadOnly = True
        Me.txtDocument5.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument5.TabIndex = 84
        '
        'Button15
        '
        Me.Button15.Image = My.Resources.Resources.Editor
        Me.Button15.Location = New System.Drawing.Point(322, 58)
        Me.Button15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(36, 38)
        Me.Button15.TabIndex = 83
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Label51
        '
        Me.Label51.AutoSize = True
        Me.Label51.Location = New System.Drawing.Point(9, 42)
        Me.Label51.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label51.Name = "Label51"
        Me.Label51.Size = New System.Drawing.Size(144, 20)
        Me.Label51.TabIndex = 82
        Me.Label51.Text = "Offerte Nederlands"
        '
        'txtDocument16
        '
        Me.txtDocument16.BackColor = System.Drawing.Color.White
        Me.txtDocument16.Location = New System.Drawing.Point(400, 600)
        Me.txtDocument16.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument16.Name = "txtDocument16"
        Me.txtDocument16.ReadOnly = True
        Me.txtDocument16.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument16.TabIndex = 81
        '
        'Button7
        '
        Me.Button7.Image = My.Resources.Resources.Editor
        Me.Button7.Location = New System.Drawing.Point(710, 594)
        Me.Button7.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(36, 38)
        Me.Button7.TabIndex = 80
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Label43
        '
        Me.Label43.AutoSize = True
        Me.Label43.Location = New System.Drawing.Point(396, 580)
        Me.Label43.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label43.Name = "Label43"
        Me.Label43.Size = New System.Drawing.Size(199, 20)
        Me.Label43.TabIndex = 79
        Me.Label43.Text = "Betalings herinnering Duits"
        '
        'txtDocument15
        '
        Me.txtDocument15.BackColor = System.Drawing.Color.White
        Me.txtDocument15.Location = New System.Drawing.Point(400, 531)
        Me.txtDocument15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument15.Name = "txtDocument15"
        Me.txtDocument15.ReadOnly = True
        Me.txtDocument15.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument15.TabIndex = 78
        '
        'Button8
        '
        Me.Button8.Image = My.Resources.Resources.Editor
        Me.Button8.Location = New System.Drawing.Point(710, 525)
        Me.Button8.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(36, 38)
        Me.Button8.TabIndex = 77
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Label44
        '
        Me.Label44.AutoSize = True
        Me.Label44.Location = New System.Drawing.Point(396, 511)
        Me.Label44.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label44.Name = "Label44"
        Me.Label44.Size = New System.Drawing.Size(211, 20)
        Me.Label44.TabIndex = 76
        Me.Label44.Text = "Betalings herinnering Engels"
        '
        'txtDocument14
        '
        Me.txtDocument14.BackColor = System.Drawing.Color.White
        Me.txtDocument14.Location = New System.Drawing.Point(400, 462)
        Me.txtDocument14.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument14.Name = "txtDocument14"
        Me.txtDocument14.ReadOnly = True
        Me.txtDocument14.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument14.TabIndex = 75
        '
        'Button9
        '
        Me.Button9.Image = My.Resources.Resources.Editor
        Me.Button9.Location = New System.Drawing.Point(710, 455)
        Me.Button9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(36, 38)
        Me.Button9.TabIndex = 74
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Label45
        '
        Me.Label45.AutoSize = True
        Me.Label45.Location = New System.Drawing.Point(396, 442)
        Me.Label45.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(203, 20)
        Me.Label45.TabIndex = 73
        Me.Label45.Text = "Betalings herinnering Frans"
        '
        'txtDocument13
        '
        Me.txtDocument13.BackColor = System.Drawing.Color.White
        Me.txtDocument13.Location = New System.Drawing.Point(400, 391)
        Me.txtDocument13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument13.Name = "txtDocument13"
        Me.txtDocument13.ReadOnly = True
        Me.txtDocument13.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument13.TabIndex = 72
        '
        'Button10
        '
        Me.Button10.Image = My.Resources.Resources.Editor
        Me.Button10.Location = New System.Drawing.Point(710, 385)
        Me.Button10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(36, 38)
        Me.Button10.TabIndex = 71
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Label46
        '
        Me.Label46.AutoSize = True
        Me.Label46.Location = New System.Drawing.Point(396, 371)
        Me.Label46.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(243, 20)
        Me.Label46.TabIndex = 70
        Me.Label46.Text = "Betalings herinnering Nederlands"
        '
        'txtDocument12
        '
        Me.txtDocument12.BackColor = System.Drawing.Color.White
        Me.txtDocument12.Location = New System.Drawing.Point(400, 272)
        Me.txtDocument12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument12.Name = "txtDocument12"
        Me.txtDocument12.ReadOnly = True
        Me.txtDocument12.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument12.TabIndex = 69
        '
        'Button6
        '
        Me.Button6.Image = My.Resources.Resources.Editor
        Me.Button6.Location = New System.Drawing.Point(710, 266)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(36, 38)
        Me.Button6.TabIndex = 68
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Label42
        '
        Me.Label42.AutoSize = True
        Me.Label42.Location = New System.Drawing.Point(396, 252)
        Me.Label42.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(187, 20)
        Me.Label42.TabIndex = 67
        Me.Label42.Text = "Begeleiding factuur Duits"
        '
        'txtDocument11
        '
        Me.txtDocument11.BackColor = System.Drawing.Color.White
        Me.txtDocument11.Location = New System.Drawing.Point(400, 202)
        Me.txtDocument11.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument11.Name = "txtDocument11"
        Me.txtDocument11.ReadOnly = True
        Me.txtDocument11.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument11.TabIndex = 66
        '
        'Button5
        '
        Me.Button5.Image = My.Resources.Resources.Editor
        Me.Button5.Location = New System.Drawing.Point(710, 198)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(36, 38)
        Me.Button5.TabIndex = 65
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Label41
        '
        Me.Label41.AutoSize = True
        Me.Label41.Location = New System.Drawing.Point(396, 182)
        Me.Label41.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label41.Name = "Label41"
        Me.Label41.Size = New System.Drawing.Size(199, 20)
        Me.Label41.TabIndex = 64
        Me.Label41.Text = "Begeleiding factuur Engels"
        '
        'txtDocument10
        '
        Me.txtDocument10.BackColor = System.Drawing.Color.White
        Me.txtDocument10.Location = New System.Drawing.Point(400, 134)
        Me.txtDocument10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument10.Name = "txtDocument10"
        Me.txtDocument10.ReadOnly = True
        Me.txtDocument10.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument10.TabIndex = 63
        '
        'Button4
        '
        Me.Button4.Image = My.Resources.Resources.Editor
        Me.Button4.Location = New System.Drawing.Point(710, 128)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(36, 38)
        Me.Button4.TabIndex = 62
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Label40
        '
        Me.Label40.AutoSize = True
        Me.Label40.Location = New System.Drawing.Point(396, 114)
        Me.Label40.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label40.Name = "Label40"
        Me.Label40.Size = New System.Drawing.Size(191, 20)
        Me.Label40.TabIndex = 61
        Me.Label40.Text = "Begeleiding factuur Frans"
        '
        'txtDocument9
        '
        Me.txtDocument9.BackColor = System.Drawing.Color.White
        Me.txtDocument9.Location = New System.Drawing.Point(400, 62)
        Me.txtDocument9.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument9.Name = "txtDocument9"
        Me.txtDocument9.ReadOnly = True
        Me.txtDocument9.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument9.TabIndex = 60
        '
        'Button12
        '
        Me.Button12.Image = My.Resources.Resources.Editor
        Me.Button12.Location = New System.Drawing.Point(710, 58)
        Me.Button12.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(36, 38)
        Me.Button12.TabIndex = 59
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Label48
        '
        Me.Label48.AutoSize = True
        Me.Label48.Location = New System.Drawing.Point(396, 42)
        Me.Label48.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(231, 20)
        Me.Label48.TabIndex = 58
        Me.Label48.Text = "Begeleiding factuur Nederlands"
        '
        'GroupBox13
        '
        Me.GroupBox13.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox13.Controls.Add(Me.ToolStrip6)
        Me.GroupBox13.Controls.Add(Me.vsDocCategory)
        Me.GroupBox13.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox13.Location = New System.Drawing.Point(16, 26)
        Me.GroupBox13.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox13.Name = "GroupBox13"
        Me.GroupBox13.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox13.Size = New System.Drawing.Size(332, 438)
        Me.GroupBox13.TabIndex = 7
        Me.GroupBox13.TabStop = False
        Me.GroupBox13.Text = "Categorieën"
        '
        'ToolStrip6
        '
        Me.ToolStrip6.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip6.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip6.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton9, Me.ToolStripButton10})
        Me.ToolStrip6.Location = New System.Drawing.Point(4, 24)
        Me.ToolStrip6.Name = "ToolStrip6"
        Me.ToolStrip6.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip6.Size = New System.Drawing.Size(324, 27)
        Me.ToolStrip6.TabIndex = 2
        Me.ToolStrip6.Text = "ToolStrip6"
        '
        'ToolStripButton9
        '
        Me.ToolStripButton9.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton9.Image = My.Resources.Resources.new_32
        Me.ToolStripButton9.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton9.Name = "ToolStripButton9"
        Me.ToolStripButton9.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton9.Text = "Nieuw"
        Me.ToolStripButton9.Visible = False
        '
        'ToolStripButton10
        '
        Me.ToolStripButton10.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton10.Image = My.Resources.Resources.waste_32
        Me.ToolStripButton10.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton10.Name = "ToolStripButton10"
        Me.ToolStripButton10.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton10.Text = "Verwijderen"
        '
        'vsDocCategory
        '
        Me.vsDocCategory.AllowAddNew = True
        Me.vsDocCategory.AllowDelete = True
        Me.vsDocCategory.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsDocCategory.ColumnInfo = resources.GetString("vsDocCategory.ColumnInfo")
        Me.vsDocCategory.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.vsDocCategory.ExtendLastCol = True
        Me.vsDocCategory.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vsDocCategory.Location = New System.Drawing.Point(4, 63)
        Me.vsDocCategory.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsDocCategory.Name = "vsDocCategory"
        Me.vsDocCategory.Rows.DefaultSize = 17
        Me.vsDocCategory.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsDocCategory.ShowCursor = True
        Me.vsDocCategory.Size = New System.Drawing.Size(324, 370)
        Me.vsDocCategory.StyleInfo = resources.GetString("vsDocCategory.StyleInfo")
        Me.vsDocCategory.TabIndex = 1
        Me.vsDocCategory.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'chkAutoSavedocs
        '
        Me.chkAutoSavedocs.AutoSize = True
        Me.chkAutoSavedocs.Location = New System.Drawing.Point(16, 26)
        Me.chkAutoSavedocs.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoSavedocs.Name = "chkAutoSavedocs"
        Me.chkAutoSavedocs.Size = New System.Drawing.Size(283, 24)
        Me.chkAutoSavedocs.TabIndex = 6
        Me.chkAutoSavedocs.Text = "Documenten automatisch bewaren"
        Me.chkAutoSavedocs.UseVisualStyleBackColor = True
        '
        'txtDocument1
        '
        Me.txtDocument1.BackColor = System.Drawing.Color.White
        Me.txtDocument1.Location = New System.Drawing.Point(16, 488)
        Me.txtDocument1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtDocument1.Name = "txtDocument1"
        Me.txtDocument1.ReadOnly = True
        Me.txtDocument1.Size = New System.Drawing.Size(298, 26)
        Me.txtDocument1.TabIndex = 33
        '
        'Label39
        '
        Me.Label39.AutoSize = True
        Me.Label39.Location = New System.Drawing.Point(12, 468)
        Me.Label39.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label39.Name = "Label39"
        Me.Label39.Size = New System.Drawing.Size(84, 20)
        Me.Label39.TabIndex = 31
        Me.Label39.Text = "Enveloppe"
        '
        'Button22
        '
        Me.Button22.Image = My.Resources.Resources.Editor
        Me.Button22.Location = New System.Drawing.Point(326, 552)
        Me.Button22.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(36, 38)
        Me.Button22.TabIndex = 95
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Image = My.Resources.Resources.Editor
        Me.Button3.Location = New System.Drawing.Point(326, 482)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(36, 38)
        Me.Button3.TabIndex = 32
        Me.Button3.UseVisualStyleBackColor = True
        '
        'reservations
        '
        Me.reservations.Controls.Add(Me.chkNoMessagePayterm)
        Me.reservations.Controls.Add(Me.chkOpenWarrantyOnInRegistration)
        Me.reservations.Controls.Add(Me.chkQuestionChangePayterm)
        Me.reservations.Controls.Add(Me.chkRecheckPayTermOnDocument)
        Me.reservations.Controls.Add(Me.chkNoPDFAttachements)
        Me.reservations.Controls.Add(Me.chkResetProductQTY)
        Me.reservations.Controls.Add(Me.chkHotelService)
        Me.reservations.Controls.Add(Me.chkMidWeekEndInPeriods)
        Me.reservations.Controls.Add(Me.chkChangeResAfterPrintfiche)
        Me.reservations.Controls.Add(Me.chkChangeStatus)
        Me.reservations.Controls.Add(Me.chkBreakfast)
        Me.reservations.Controls.Add(Me.chkTransCalc)
        Me.reservations.Controls.Add(Me.chkreservationTabProtection)
        Me.reservations.Controls.Add(Me.chkAnimalCountOnReservation)
        Me.reservations.Controls.Add(Me.chkAutoDetectRentingProducts)
        Me.reservations.Controls.Add(Me.chkPrintLogementAsdocument)
        Me.reservations.Controls.Add(Me.chkRegisterWarrantyOnInvoice)
        Me.reservations.Controls.Add(Me.chkAutoWarrantyPayBack)
        Me.reservations.Controls.Add(Me.chkObjectSelectionAfterTariff)
        Me.reservations.Controls.Add(Me.chkDeleteWarranty)
        Me.reservations.Controls.Add(Me.chkFicheLuxemburg)
        Me.reservations.Controls.Add(Me.chkRepayOnCustomerAccount)
        Me.reservations.Controls.Add(Me.nmControleDate)
        Me.reservations.Controls.Add(Me.Label80)
        Me.reservations.Controls.Add(Me.chknoMessageForTariffObject)
        Me.reservations.Controls.Add(Me.chkPeriodDescriptionOnCalculation)
        Me.reservations.Controls.Add(Me.nmAgeChild2)
        Me.reservations.Controls.Add(Me.nmAgeAdult)
        Me.reservations.Controls.Add(Me.Label66)
        Me.reservations.Controls.Add(Me.Label65)
        Me.reservations.Controls.Add(Me.Label64)
        Me.reservations.Controls.Add(Me.chkNoPayterm)
        Me.reservations.Controls.Add(Me.chknocheckEnddate)
        Me.reservations.Controls.Add(Me.chkNoTicketOnCalculation)
        Me.reservations.Controls.Add(Me.chkWarrantyOnCheckout)
        Me.reservations.Controls.Add(Me.GroupBox12)
        Me.reservations.Controls.Add(Me.chkCheckOtherReservations)
        Me.reservations.Controls.Add(Me.chkCheckPersons)
        Me.reservations.Controls.Add(Me.chkCreateTicketAfterCheckout)
        Me.reservations.Controls.Add(Me.chkCreateInvoiceAfterCheckOut)
        Me.reservations.Controls.Add(Me.GroupBox11)
        Me.reservations.Controls.Add(Me.GroupBox10)
        Me.reservations.Image = My.Resources.Resources.reservation_32
    End Sub

End Class
