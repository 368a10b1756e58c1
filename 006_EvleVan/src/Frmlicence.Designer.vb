<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLicence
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLicence))
        Me.lstDB = New System.Windows.Forms.ListBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.numconnecties = New C1.Win.C1Input.C1NumericEdit
        Me.item2 = New System.Windows.Forms.CheckBox
        Me.item3 = New System.Windows.Forms.CheckBox
        Me.item4 = New System.Windows.Forms.CheckBox
        Me.item5 = New System.Windows.Forms.CheckBox
        Me.item6 = New System.Windows.Forms.CheckBox
        Me.item7 = New System.Windows.Forms.CheckBox
        Me.item8 = New System.Windows.Forms.CheckBox
        Me.item9 = New System.Windows.Forms.CheckBox
        Me.item10 = New System.Windows.Forms.CheckBox
        Me.item11 = New System.Windows.Forms.CheckBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.MaxReservations = New C1.Win.C1Input.C1NumericEdit
        Me.item13 = New System.Windows.Forms.CheckBox
        Me.item14 = New System.Windows.Forms.CheckBox
        Me.item15 = New System.Windows.Forms.CheckBox
        Me.item16 = New System.Windows.Forms.CheckBox
        Me.item17 = New System.Windows.Forms.CheckBox
        Me.item18 = New System.Windows.Forms.CheckBox
        Me.item19 = New System.Windows.Forms.CheckBox
        Me.item20 = New System.Windows.Forms.CheckBox
        Me.item21 = New System.Windows.Forms.CheckBox
        Me.item22 = New System.Windows.Forms.CheckBox
        Me.item23 = New System.Windows.Forms.CheckBox
        Me.item24 = New System.Windows.Forms.CheckBox
        Me.item25 = New System.Windows.Forms.CheckBox
        Me.item26 = New System.Windows.Forms.CheckBox
        Me.item27 = New System.Windows.Forms.CheckBox
        Me.item28 = New System.Windows.Forms.CheckBox
        Me.item29 = New System.Windows.Forms.CheckBox
        Me.item30 = New System.Windows.Forms.CheckBox
        Me.item31 = New System.Windows.Forms.CheckBox
        Me.item32 = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.mnbtdelete = New System.Windows.Forms.ToolStripButton
        Me.btSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btSQL = New System.Windows.Forms.ToolStripButton
        Me.PBFileTransmit = New System.Windows.Forms.ToolStripProgressBar
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btok = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.item33 = New System.Windows.Forms.CheckBox
        Me.item34 = New System.Windows.Forms.CheckBox
        Me.item35 = New System.Windows.Forms.CheckBox
        Me.item36 = New System.Windows.Forms.CheckBox
        Me.item37 = New System.Windows.Forms.CheckBox
        Me.item38 = New System.Windows.Forms.CheckBox
        Me.item39 = New System.Windows.Forms.CheckBox
        Me.item40 = New System.Windows.Forms.CheckBox
        Me.maxversion = New System.Windows.Forms.NumericUpDown
        Me.Label4 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        CType(Me.numconnecties, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaxReservations, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.maxversion, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDB
        '
        Me.lstDB.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstDB.FormattingEnabled = True
        Me.lstDB.Location = New System.Drawing.Point(0, 39)
        Me.lstDB.Name = "lstDB"
        Me.lstDB.Size = New System.Drawing.Size(276, 598)
        Me.lstDB.TabIndex = 15
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(93, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Installatie identiteit"
        '
        'TextBox1
        '
        Me.TextBox1.Font = New System.Drawing.Font("Courier New", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox1.Location = New System.Drawing.Point(117, 3)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(393, 26)
        Me.TextBox1.TabIndex = 19
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(11, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(138, 13)
        Me.Label2.TabIndex = 20
        Me.Label2.Text = "Maximum aantal connecties"
        '
        'numconnecties
        '
        Me.numconnecties.Location = New System.Drawing.Point(155, 41)
        Me.numconnecties.Name = "numconnecties"
        Me.numconnecties.Size = New System.Drawing.Size(65, 20)
        Me.numconnecties.TabIndex = 21
        Me.numconnecties.Tag = Nothing
        '
        'item2
        '
        Me.item2.AutoSize = True
        Me.item2.Location = New System.Drawing.Point(14, 97)
        Me.item2.Name = "item2"
        Me.item2.Size = New System.Drawing.Size(218, 17)
        Me.item2.TabIndex = 22
        Me.item2.Text = "Pop 3 module voor importeren van e-mail"
        Me.item2.UseVisualStyleBackColor = True
        '
        'item3
        '
        Me.item3.AutoSize = True
        Me.item3.Location = New System.Drawing.Point(14, 120)
        Me.item3.Name = "item3"
        Me.item3.Size = New System.Drawing.Size(215, 17)
        Me.item3.TabIndex = 23
        Me.item3.Text = "Eid module (belgische identiteitskaarten)"
        Me.item3.UseVisualStyleBackColor = True
        '
        'item4
        '
        Me.item4.AutoSize = True
        Me.item4.Location = New System.Drawing.Point(14, 143)
        Me.item4.Name = "item4"
        Me.item4.Size = New System.Drawing.Size(99, 17)
        Me.item4.TabIndex = 24
        Me.item4.Text = "Internet module"
        Me.item4.UseVisualStyleBackColor = True
        '
        'item5
        '
        Me.item5.AutoSize = True
        Me.item5.Location = New System.Drawing.Point(14, 166)
        Me.item5.Name = "item5"
        Me.item5.Size = New System.Drawing.Size(191, 17)
        Me.item5.TabIndex = 25
        Me.item5.Text = "Importeer ISABEL Coda bestanden"
        Me.item5.UseVisualStyleBackColor = True
        '
        'item6
        '
        Me.item6.AutoSize = True
        Me.item6.Location = New System.Drawing.Point(14, 189)
        Me.item6.Name = "item6"
        Me.item6.Size = New System.Drawing.Size(175, 17)
        Me.item6.TabIndex = 26
        Me.item6.Text = "Importeer fortis *.csv bestanden"
        Me.item6.UseVisualStyleBackColor = True
        '
        'item7
        '
        Me.item7.AutoSize = True
        Me.item7.Location = New System.Drawing.Point(14, 263)
        Me.item7.Name = "item7"
        Me.item7.Size = New System.Drawing.Size(116, 17)
        Me.item7.TabIndex = 27
        Me.item7.Text = "Exporteer Expert M"
        Me.item7.UseVisualStyleBackColor = True
        '
        'item8
        '
        Me.item8.AutoSize = True
        Me.item8.Location = New System.Drawing.Point(14, 286)
        Me.item8.Name = "item8"
        Me.item8.Size = New System.Drawing.Size(107, 17)
        Me.item8.TabIndex = 28
        Me.item8.Text = "Exporteer Brilliant"
        Me.item8.UseVisualStyleBackColor = True
        '
        'item9
        '
        Me.item9.AutoSize = True
        Me.item9.ForeColor = System.Drawing.Color.Red
        Me.item9.Location = New System.Drawing.Point(298, 97)
        Me.item9.Name = "item9"
        Me.item9.Size = New System.Drawing.Size(97, 17)
        Me.item9.TabIndex = 29
        Me.item9.Text = "Waarschuwing"
        Me.item9.UseVisualStyleBackColor = True
        '
        'item10
        '
        Me.item10.AutoSize = True
        Me.item10.Location = New System.Drawing.Point(14, 355)
        Me.item10.Name = "item10"
        Me.item10.Size = New System.Drawing.Size(117, 17)
        Me.item10.TabIndex = 30
        Me.item10.Text = "Geograph statistiek"
        Me.item10.UseVisualStyleBackColor = True
        '
        'item11
        '
        Me.item11.AutoSize = True
        Me.item11.Location = New System.Drawing.Point(13, 380)
        Me.item11.Name = "item11"
        Me.item11.Size = New System.Drawing.Size(129, 17)
        Me.item11.TabIndex = 31
        Me.item11.Text = "Opzoeking postcodes"
        Me.item11.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(257, 44)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(111, 13)
        Me.Label3.TabIndex = 32
        Me.Label3.Text = "Maximum reservations"
        '
        'MaxReservations
        '
        Me.MaxReservations.DataType = GetType(Long)
        Me.MaxReservations.Location = New System.Drawing.Point(371, 41)
        Me.MaxReservations.Name = "MaxReservations"
        Me.MaxReservations.Size = New System.Drawing.Size(91, 20)
        Me.MaxReservations.TabIndex = 33
        Me.MaxReservations.Tag = Nothing
        Me.MaxReservations.Value = CType(0, Long)
        '
        'item13
        '
        Me.item13.AutoSize = True
        Me.item13.Location = New System.Drawing.Point(13, 403)
        Me.item13.Name = "item13"
        Me.item13.Size = New System.Drawing.Size(108, 17)
        Me.item13.TabIndex = 34
        Me.item13.Text = "Update mogelijke"
        Me.item13.UseVisualStyleBackColor = True
        '
        'item14
        '
        Me.item14.AutoSize = True
        Me.item14.Location = New System.Drawing.Point(14, 426)
        Me.item14.Name = "item14"
        Me.item14.Size = New System.Drawing.Size(148, 17)
        Me.item14.TabIndex = 35
        Me.item14.Text = "Compubonus kaartsyteem"
        Me.item14.UseVisualStyleBackColor = True
        '
        'item15
        '
        Me.item15.AutoSize = True
        Me.item15.Location = New System.Drawing.Point(14, 449)
        Me.item15.Name = "item15"
        Me.item15.Size = New System.Drawing.Size(197, 17)
        Me.item15.TabIndex = 36
        Me.item15.Text = "Mailing (documenten samenvoegen)"
        Me.item15.UseVisualStyleBackColor = True
        '
        'item16
        '
        Me.item16.AutoSize = True
        Me.item16.Location = New System.Drawing.Point(14, 472)
        Me.item16.Name = "item16"
        Me.item16.Size = New System.Drawing.Size(103, 17)
        Me.item16.TabIndex = 37
        Me.item16.Text = "Alotment beheer"
        Me.item16.UseVisualStyleBackColor = True
        '
        'item17
        '
        Me.item17.AutoSize = True
        Me.item17.ForeColor = System.Drawing.Color.Blue
        Me.item17.Location = New System.Drawing.Point(14, 74)
        Me.item17.Name = "item17"
        Me.item17.Size = New System.Drawing.Size(127, 17)
        Me.item17.TabIndex = 38
        Me.item17.Text = "Beheer reserveringen"
        Me.item17.UseVisualStyleBackColor = True
        '
        'item18
        '
        Me.item18.AutoSize = True
        Me.item18.Location = New System.Drawing.Point(298, 143)
        Me.item18.Name = "item18"
        Me.item18.Size = New System.Drawing.Size(171, 17)
        Me.item18.TabIndex = 39
        Me.item18.Text = "Beheer van verhuur producten"
        Me.item18.UseVisualStyleBackColor = True
        '
        'item19
        '
        Me.item19.AutoSize = True
        Me.item19.Location = New System.Drawing.Point(14, 216)
        Me.item19.Name = "item19"
        Me.item19.Size = New System.Drawing.Size(147, 17)
        Me.item19.TabIndex = 40
        Me.item19.Text = "Importeer KBC bestanden"
        Me.item19.UseVisualStyleBackColor = True
        '
        'item20
        '
        Me.item20.AutoSize = True
        Me.item20.Location = New System.Drawing.Point(14, 309)
        Me.item20.Name = "item20"
        Me.item20.Size = New System.Drawing.Size(107, 17)
        Me.item20.TabIndex = 41
        Me.item20.Text = "Exporteer Venice"
        Me.item20.UseVisualStyleBackColor = True
        '
        'item21
        '
        Me.item21.AutoSize = True
        Me.item21.ForeColor = System.Drawing.Color.Red
        Me.item21.Location = New System.Drawing.Point(298, 74)
        Me.item21.Name = "item21"
        Me.item21.Size = New System.Drawing.Size(110, 17)
        Me.item21.TabIndex = 42
        Me.item21.Text = "Prijzen excl. BTW"
        Me.item21.UseVisualStyleBackColor = True
        '
        'item22
        '
        Me.item22.AutoSize = True
        Me.item22.Location = New System.Drawing.Point(298, 166)
        Me.item22.Name = "item22"
        Me.item22.Size = New System.Drawing.Size(266, 17)
        Me.item22.TabIndex = 43
        Me.item22.Text = "Webcam licentie (gebruik van webcam met presys)"
        Me.item22.UseVisualStyleBackColor = True
        '
        'item23
        '
        Me.item23.AutoSize = True
        Me.item23.Location = New System.Drawing.Point(298, 189)
        Me.item23.Name = "item23"
        Me.item23.Size = New System.Drawing.Size(337, 17)
        Me.item23.TabIndex = 44
        Me.item23.Text = "Exporteren naar andere presys database (facturatie reserveringen)"
        Me.item23.UseVisualStyleBackColor = True
        '
        'item24
        '
        Me.item24.AutoSize = True
        Me.item24.Location = New System.Drawing.Point(298, 212)
        Me.item24.Name = "item24"
        Me.item24.Size = New System.Drawing.Size(129, 17)
        Me.item24.TabIndex = 45
        Me.item24.Text = "Koppeling met Cassys"
        Me.item24.UseVisualStyleBackColor = True
        '
        'item25
        '
        Me.item25.AutoSize = True
        Me.item25.Location = New System.Drawing.Point(298, 235)
        Me.item25.Name = "item25"
        Me.item25.Size = New System.Drawing.Size(126, 17)
        Me.item25.TabIndex = 46
        Me.item25.Text = "Koppeling met winkel"
        Me.item25.UseVisualStyleBackColor = True
        '
        'item26
        '
        Me.item26.AutoSize = True
        Me.item26.Location = New System.Drawing.Point(14, 239)
        Me.item26.Name = "item26"
        Me.item26.Size = New System.Drawing.Size(166, 17)
        Me.item26.TabIndex = 47
        Me.item26.Text = "Importeer betalingen ""Floreal"""
        Me.item26.UseVisualStyleBackColor = True
        '
        'item27
        '
        Me.item27.AutoSize = True
        Me.item27.Location = New System.Drawing.Point(298, 262)
        Me.item27.Name = "item27"
        Me.item27.Size = New System.Drawing.Size(118, 17)
        Me.item27.TabIndex = 48
        Me.item27.Text = "Camping Barometer"
        Me.item27.UseVisualStyleBackColor = True
        '
        'item28
        '
        Me.item28.AutoSize = True
        Me.item28.Location = New System.Drawing.Point(298, 286)
        Me.item28.Name = "item28"
        Me.item28.Size = New System.Drawing.Size(92, 17)
        Me.item28.TabIndex = 49
        Me.item28.Text = "Multilanguage"
        Me.item28.UseVisualStyleBackColor = True
        '
        'item29
        '
        Me.item29.AutoSize = True
        Me.item29.Location = New System.Drawing.Point(298, 309)
        Me.item29.Name = "item29"
        Me.item29.Size = New System.Drawing.Size(183, 17)
        Me.item29.TabIndex = 50
        Me.item29.Text = "Logements fiche op ticket printen"
        Me.item29.UseVisualStyleBackColor = True
        '
        'item30
        '
        Me.item30.AutoSize = True
        Me.item30.Location = New System.Drawing.Point(298, 332)
        Me.item30.Name = "item30"
        Me.item30.Size = New System.Drawing.Size(278, 17)
        Me.item30.TabIndex = 51
        Me.item30.Text = "Mogelijkheid om verkeerde rekeningen te verwijderen"
        Me.item30.UseVisualStyleBackColor = True
        '
        'item31
        '
        Me.item31.AutoSize = True
        Me.item31.Location = New System.Drawing.Point(298, 355)
        Me.item31.Name = "item31"
        Me.item31.Size = New System.Drawing.Size(246, 17)
        Me.item31.TabIndex = 52
        Me.item31.Text = "Mogelijkheid om de mailing listing te gebruiken."
        Me.item31.UseVisualStyleBackColor = True
        '
        'item32
        '
        Me.item32.AutoSize = True
        Me.item32.Location = New System.Drawing.Point(298, 378)
        Me.item32.Name = "item32"
        Me.item32.Size = New System.Drawing.Size(158, 17)
        Me.item32.TabIndex = 53
        Me.item32.Text = "3CX PXB server connection"
        Me.item32.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.mnbtdelete, Me.btSave, Me.ToolStripSeparator1, Me.btSQL, Me.PBFileTransmit, Me.ToolStripSeparator2, Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(930, 39)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = My.Resources.Resources.new_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Nieuwe licentie toevoegen"
        '
        'mnbtdelete
        '
        Me.mnbtdelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtdelete.Image = My.Resources.Resources.waste_32
        Me.mnbtdelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtdelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtdelete.Name = "mnbtdelete"
        Me.mnbtdelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtdelete.Text = "Verwijderen"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "Bewaren en doorsturen naar web server"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btSQL
        '
        Me.btSQL.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.btSQL.Image = CType(resources.GetObject("btSQL.Image"), System.Drawing.Image)
        Me.btSQL.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSQL.Name = "btSQL"
        Me.btSQL.Size = New System.Drawing.Size(32, 36)
        Me.btSQL.Text = "SQL"
        '
        'PBFileTransmit
        '
        Me.PBFileTransmit.Name = "PBFileTransmit"
        Me.PBFileTransmit.Size = New System.Drawing.Size(100, 36)
        Me.PBFileTransmit.Step = 1
        Me.PBFileTransmit.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.PBFileTransmit.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'item33
        '
        Me.item33.AutoSize = True
        Me.item33.Location = New System.Drawing.Point(14, 332)
        Me.item33.Name = "item33"
        Me.item33.Size = New System.Drawing.Size(125, 17)
        Me.item33.TabIndex = 54
        Me.item33.Text = "Exporteer naar wings"
        Me.item33.UseVisualStyleBackColor = True
        '
        'item34
        '
        Me.item34.AutoSize = True
        Me.item34.ForeColor = System.Drawing.Color.Red
        Me.item34.Location = New System.Drawing.Point(298, 120)
        Me.item34.Name = "item34"
        Me.item34.Size = New System.Drawing.Size(134, 17)
        Me.item34.TabIndex = 55
        Me.item34.Text = "Terminal server licentie"
        Me.item34.UseVisualStyleBackColor = True
        '
        'item35
        '
        Me.item35.AutoSize = True
        Me.item35.Location = New System.Drawing.Point(298, 426)
        Me.item35.Name = "item35"
        Me.item35.Size = New System.Drawing.Size(164, 17)
        Me.item35.TabIndex = 56
        Me.item35.Text = "Fiche Luxemburg export XML"
        Me.item35.UseVisualStyleBackColor = True
        '
        'item36
        '
        Me.item36.AutoSize = True
        Me.item36.Location = New System.Drawing.Point(298, 449)
        Me.item36.Name = "item36"
        Me.item36.Size = New System.Drawing.Size(222, 17)
        Me.item36.TabIndex = 57
        Me.item36.Text = "Automatisch documenten mailen (module)"
        Me.item36.UseVisualStyleBackColor = True
        '
        'item37
        '
        Me.item37.AutoSize = True
        Me.item37.Location = New System.Drawing.Point(298, 474)
        Me.item37.Name = "item37"
        Me.item37.Size = New System.Drawing.Size(176, 17)
        Me.item37.TabIndex = 58
        Me.item37.Text = "CAT control  system connection"
        Me.item37.UseVisualStyleBackColor = True
        '
        'item38
        '
        Me.item38.AutoSize = True
        Me.item38.Location = New System.Drawing.Point(298, 497)
        Me.item38.Name = "item38"
        Me.item38.Size = New System.Drawing.Size(154, 17)
        Me.item38.TabIndex = 59
        Me.item38.Text = "Toegangscontrole dalnorio"
        Me.item38.UseVisualStyleBackColor = True
        '
        'item39
        '
        Me.item39.AutoSize = True
        Me.item39.Location = New System.Drawing.Point(298, 401)
        Me.item39.Name = "item39"
        Me.item39.Size = New System.Drawing.Size(103, 17)
        Me.item39.TabIndex = 60
        Me.item39.Text = "3cxHotelModule"
        Me.item39.UseVisualStyleBackColor = True
        '
        'item40
        '
        Me.item40.AutoSize = True
        Me.item40.Location = New System.Drawing.Point(14, 497)
        Me.item40.Name = "item40"
        Me.item40.Size = New System.Drawing.Size(89, 17)
        Me.item40.TabIndex = 61
        Me.item40.Text = "Weer module"
        Me.item40.UseVisualStyleBackColor = True
        '
        'maxversion
        '
        Me.maxversion.Location = New System.Drawing.Point(549, 41)
        Me.maxversion.Maximum = New Decimal(New Integer() {5000, 0, 0, 0})
        Me.maxversion.Name = "maxversion"
        Me.maxversion.Size = New System.Drawing.Size(95, 20)
        Me.maxversion.TabIndex = 62
        Me.maxversion.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(481, 45)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 63
        Me.Label4.Text = "Max versie"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.TextBox1)
        Me.Panel1.Controls.Add(Me.maxversion)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.item40)
        Me.Panel1.Controls.Add(Me.numconnecties)
        Me.Panel1.Controls.Add(Me.item39)
        Me.Panel1.Controls.Add(Me.item2)
        Me.Panel1.Controls.Add(Me.item38)
        Me.Panel1.Controls.Add(Me.item3)
        Me.Panel1.Controls.Add(Me.item37)
        Me.Panel1.Controls.Add(Me.item4)
        Me.Panel1.Controls.Add(Me.item36)
        Me.Panel1.Controls.Add(Me.item5)
        Me.Panel1.Controls.Add(Me.item35)
        Me.Panel1.Controls.Add(Me.item6)
        Me.Panel1.Controls.Add(Me.item34)
        Me.Panel1.Controls.Add(Me.item7)
        Me.Panel1.Controls.Add(Me.item33)
        Me.Panel1.Controls.Add(Me.item8)
        Me.Panel1.Controls.Add(Me.item32)
        Me.Panel1.Controls.Add(Me.item9)
        Me.Panel1.Controls.Add(Me.item31)
        Me.Panel1.Controls.Add(Me.item10)
        Me.Panel1.Controls.Add(Me.item30)
        Me.Panel1.Controls.Add(Me.item11)
        Me.Panel1.Controls.Add(Me.item29)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.item28)
        Me.Panel1.Controls.Add(Me.MaxReservations)
        Me.Panel1.Controls.Add(Me.item27)
        Me.Panel1.Controls.Add(Me.item13)
        Me.Panel1.Controls.Add(Me.item26)
        Me.Panel1.Controls.Add(Me.item14)
        Me.Panel1.Controls.Add(Me.item25)
        Me.Panel1.Controls.Add(Me.item15)
        Me.Panel1.Controls.Add(Me.item24)
        Me.Panel1.Controls.Add(Me.item16)
        Me.Panel1.Controls.Add(Me.item23)
        Me.Panel1.Controls.Add(Me.item17)
        Me.Panel1.Controls.Add(Me.item22)
        Me.Panel1.Controls.Add(Me.item18)
        Me.Panel1.Controls.Add(Me.item21)
        Me.Panel1.Controls.Add(Me.item19)
        Me.Panel1.Controls.Add(Me.item20)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(276, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(654, 598)
        Me.Panel1.TabIndex = 64
        '
        'frmLicence
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(930, 637)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.lstDB)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmLicence"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Presys.net licence"
        CType(Me.numconnecties, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaxReservations, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.maxversion, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstDB As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtdelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents numconnecties As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents item2 As System.Windows.Forms.CheckBox
    Friend WithEvents item3 As System.Windows.Forms.CheckBox
    Friend WithEvents item4 As System.Windows.Forms.CheckBox
    Friend WithEvents item5 As System.Windows.Forms.CheckBox
    Friend WithEvents item6 As System.Windows.Forms.CheckBox
    Friend WithEvents item7 As System.Windows.Forms.CheckBox
    Friend WithEvents item8 As System.Windows.Forms.CheckBox
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents item9 As System.Windows.Forms.CheckBox
    Friend WithEvents item10 As System.Windows.Forms.CheckBox
    Friend WithEvents item11 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents MaxReservations As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents item13 As System.Windows.Forms.CheckBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btSQL As System.Windows.Forms.ToolStripButton
    Friend WithEvents PBFileTransmit As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents item14 As System.Windows.Forms.CheckBox
    Friend WithEvents item15 As System.Windows.Forms.CheckBox
    Friend WithEvents item16 As System.Windows.Forms.CheckBox
    Friend WithEvents item17 As System.Windows.Forms.CheckBox
    Friend WithEvents item18 As System.Windows.Forms.CheckBox
    Friend WithEvents item19 As System.Windows.Forms.CheckBox
    Friend WithEvents item20 As System.Windows.Forms.CheckBox
    Friend WithEvents item21 As System.Windows.Forms.CheckBox
    Friend WithEvents item22 As System.Windows.Forms.CheckBox
    Friend WithEvents item23 As System.Windows.Forms.CheckBox
    Friend WithEvents item24 As System.Windows.Forms.CheckBox
    Friend WithEvents item25 As System.Windows.Forms.CheckBox
    Friend WithEvents item26 As System.Windows.Forms.CheckBox
    Friend WithEvents item27 As System.Windows.Forms.CheckBox
    Friend WithEvents item28 As System.Windows.Forms.CheckBox
    Friend WithEvents item29 As System.Windows.Forms.CheckBox
    Friend WithEvents item30 As System.Windows.Forms.CheckBox
    Friend WithEvents item31 As System.Windows.Forms.CheckBox
    Friend WithEvents item32 As System.Windows.Forms.CheckBox
    Friend WithEvents item33 As System.Windows.Forms.CheckBox
    Friend WithEvents item34 As System.Windows.Forms.CheckBox
    Friend WithEvents item35 As System.Windows.Forms.CheckBox
    Friend WithEvents item36 As System.Windows.Forms.CheckBox
    Friend WithEvents item37 As System.Windows.Forms.CheckBox
    Friend WithEvents item38 As System.Windows.Forms.CheckBox
    Friend WithEvents item39 As System.Windows.Forms.CheckBox
    Friend WithEvents item40 As System.Windows.Forms.CheckBox
    Friend WithEvents maxversion As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
