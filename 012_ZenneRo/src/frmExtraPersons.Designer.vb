<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmExtraPersons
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmExtraPersons))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btDelete = New System.Windows.Forms.ToolStripButton()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btfiche = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripButton5 = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbNation = New System.Windows.Forms.ComboBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtcivilStatus = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtProf = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.optSexF = New System.Windows.Forms.RadioButton()
        Me.txtState = New System.Windows.Forms.TextBox()
        Me.optSexM = New System.Windows.Forms.RadioButton()
        Me.optSex1 = New System.Windows.Forms.RadioButton()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.txtbirthdate = New System.Windows.Forms.MaskedTextBox()
        Me.txtIDGiven = New System.Windows.Forms.TextBox()
        Me.txtID = New System.Windows.Forms.TextBox()
        Me.txtBirthplace = New System.Windows.Forms.TextBox()
        Me.txtAdress = New System.Windows.Forms.TextBox()
        Me.txtcity = New System.Windows.Forms.TextBox()
        Me.txtzipcode = New System.Windows.Forms.TextBox()
        Me.txtfirstname2 = New System.Windows.Forms.TextBox()
        Me.txtfirstname = New System.Windows.Forms.TextBox()
        Me.txtname = New System.Windows.Forms.TextBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btDelete, Me.btSave, Me.ToolStripSeparator1, Me.btPrint, Me.btPreview, Me.btfiche, Me.ToolStripSeparator2, Me.ToolStripButton5, Me.ToolStripSeparator3, Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1135, 39)
        Me.ToolStrip1.TabIndex = 17
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btDelete
        '
        Me.btDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDelete.Image = My.Resources.Resources.waste_32
        Me.btDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(36, 36)
        Me.btDelete.Text = "Extra  contact verwijderen"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "Wijzigingen bewaren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btPreview
        '
        Me.btPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.btPreview.Image = My.Resources.Resources.print_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(51, 36)
        Me.btPreview.Text = "ToolStripSplitButton1"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(133, 26)
        Me.SchermToolStripMenuItem.Text = "Scherm"
        '
        'btfiche
        '
        Me.btfiche.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btfiche.Image = My.Resources.Resources.fiche_32
        Me.btfiche.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btfiche.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btfiche.Name = "btfiche"
        Me.btfiche.Size = New System.Drawing.Size(36, 36)
        Me.btfiche.Text = "Print logements fiche"
        Me.btfiche.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripButton5
        '
        Me.ToolStripButton5.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton5.Image = My.Resources.Resources.readcard_32
        Me.ToolStripButton5.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton5.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton5.Name = "ToolStripButton5"
        Me.ToolStripButton5.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton5.Text = "Uitlezen identiteits kaart"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Sluiten"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbNation)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.txtcivilStatus)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.txtProf)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.optSexF)
        Me.Panel2.Controls.Add(Me.txtState)
        Me.Panel2.Controls.Add(Me.optSexM)
        Me.Panel2.Controls.Add(Me.optSex1)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.txtbirthdate)
        Me.Panel2.Controls.Add(Me.txtIDGiven)
        Me.Panel2.Controls.Add(Me.txtID)
        Me.Panel2.Controls.Add(Me.txtBirthplace)
        Me.Panel2.Controls.Add(Me.txtAdress)
        Me.Panel2.Controls.Add(Me.txtcity)
        Me.Panel2.Controls.Add(Me.txtzipcode)
        Me.Panel2.Controls.Add(Me.txtfirstname2)
        Me.Panel2.Controls.Add(Me.txtfirstname)
        Me.Panel2.Controls.Add(Me.txtname)
        Me.Panel2.Controls.Add(Me.Label15)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1135, 185)
        Me.Panel2.TabIndex = 19
        '
        'cbNation
        '
        Me.cbNation.FormattingEnabled = True
        Me.cbNation.Location = New System.Drawing.Point(939, 81)
        Me.cbNation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbNation.Name = "cbNation"
        Me.cbNation.Size = New System.Drawing.Size(180, 24)
        Me.cbNation.TabIndex = 16
        Me.cbNation.Tag = "fldnation"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(881, 91)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 17)
        Me.Label3.TabIndex = 134
        Me.Label3.Text = "Nation"
        '
        'txtcivilStatus
        '
        Me.txtcivilStatus.Location = New System.Drawing.Point(697, 145)
        Me.txtcivilStatus.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcivilStatus.MaxLength = 128
        Me.txtcivilStatus.Name = "txtcivilStatus"
        Me.txtcivilStatus.Size = New System.Drawing.Size(424, 22)
        Me.txtcivilStatus.TabIndex = 18
        Me.txtcivilStatus.Tag = "fldcivilstatus"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(575, 149)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(48, 17)
        Me.Label1.TabIndex = 132
        Me.Label1.Text = "Status"
        '
        'txtProf
        '
        Me.txtProf.AcceptsReturn = True
        Me.txtProf.Location = New System.Drawing.Point(697, 113)
        Me.txtProf.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtProf.MaxLength = 128
        Me.txtProf.Name = "txtProf"
        Me.txtProf.Size = New System.Drawing.Size(424, 22)
        Me.txtProf.TabIndex = 18
        Me.txtProf.Tag = "fldprofession"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(576, 114)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(54, 17)
        Me.Label2.TabIndex = 130
        Me.Label2.Text = "Beroep"
        '
        'optSexF
        '
        Me.optSexF.AutoSize = True
        Me.optSexF.Location = New System.Drawing.Point(800, 89)
        Me.optSexF.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSexF.Name = "optSexF"
        Me.optSexF.Size = New System.Drawing.Size(38, 21)
        Me.optSexF.TabIndex = 15
        Me.optSexF.Text = "V"
        Me.optSexF.UseVisualStyleBackColor = True
        Me.optSexF.Visible = False
        '
        'txtState
        '
        Me.txtState.Location = New System.Drawing.Point(125, 145)
        Me.txtState.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtState.MaxLength = 128
        Me.txtState.Name = "txtState"
        Me.txtState.Size = New System.Drawing.Size(424, 22)
        Me.txtState.TabIndex = 8
        Me.txtState.Tag = "fldstate"
        '
        'optSexM
        '
        Me.optSexM.AutoSize = True
        Me.optSexM.Location = New System.Drawing.Point(747, 87)
        Me.optSexM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSexM.Name = "optSexM"
        Me.optSexM.Size = New System.Drawing.Size(40, 21)
        Me.optSexM.TabIndex = 14
        Me.optSexM.Text = "M"
        Me.optSexM.UseVisualStyleBackColor = True
        Me.optSexM.Visible = False
        '
        'optSex1
        '
        Me.optSex1.AutoSize = True
        Me.optSex1.Checked = True
        Me.optSex1.Location = New System.Drawing.Point(697, 87)
        Me.optSex1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.optSex1.Name = "optSex1"
        Me.optSex1.Size = New System.Drawing.Size(37, 21)
        Me.optSex1.TabIndex = 13
        Me.optSex1.TabStop = True
        Me.optSex1.Text = "?"
        Me.optSex1.UseVisualStyleBackColor = True
        Me.optSex1.Visible = False
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.Location = New System.Drawing.Point(5, 149)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(66, 17)
        Me.Label29.TabIndex = 128
        Me.Label29.Text = "Provincie"
        '
        'Label32
        '
        Me.Label32.AutoSize = True
        Me.Label32.Location = New System.Drawing.Point(576, 87)
        Me.Label32.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(64, 17)
        Me.Label32.TabIndex = 123
        Me.Label32.Text = "Geslacht"
        Me.Label32.Visible = False
        '
        'txtbirthdate
        '
        Me.txtbirthdate.Location = New System.Drawing.Point(696, 15)
        Me.txtbirthdate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtbirthdate.Mask = "00/00/0000"
        Me.txtbirthdate.Name = "txtbirthdate"
        Me.txtbirthdate.Size = New System.Drawing.Size(121, 22)
        Me.txtbirthdate.TabIndex = 9
        Me.txtbirthdate.Tag = "fldbirthdate"
        Me.txtbirthdate.ValidatingType = GetType(Date)
        '
        'txtIDGiven
        '
        Me.txtIDGiven.Location = New System.Drawing.Point(939, 48)
        Me.txtIDGiven.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtIDGiven.MaxLength = 64
        Me.txtIDGiven.Name = "txtIDGiven"
        Me.txtIDGiven.Size = New System.Drawing.Size(180, 22)
        Me.txtIDGiven.TabIndex = 12
        Me.txtIDGiven.Tag = "fldidgiveby"
        '
        'txtID
        '
        Me.txtID.Location = New System.Drawing.Point(696, 48)
        Me.txtID.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtID.MaxLength = 32
        Me.txtID.Name = "txtID"
        Me.txtID.Size = New System.Drawing.Size(121, 22)
        Me.txtID.TabIndex = 11
        Me.txtID.Tag = "fldidcard"
        '
        'txtBirthplace
        '
        Me.txtBirthplace.Location = New System.Drawing.Point(940, 15)
        Me.txtBirthplace.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtBirthplace.MaxLength = 64
        Me.txtBirthplace.Name = "txtBirthplace"
        Me.txtBirthplace.Size = New System.Drawing.Size(180, 22)
        Me.txtBirthplace.TabIndex = 10
        Me.txtBirthplace.Tag = "fldbirthplace"
        '
        'txtAdress
        '
        Me.txtAdress.AcceptsReturn = True
        Me.txtAdress.Location = New System.Drawing.Point(127, 111)
        Me.txtAdress.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAdress.MaxLength = 128
        Me.txtAdress.Name = "txtAdress"
        Me.txtAdress.Size = New System.Drawing.Size(424, 22)
        Me.txtAdress.TabIndex = 7
        Me.txtAdress.Tag = "fldadress"
        '
        'txtcity
        '
        Me.txtcity.Location = New System.Drawing.Point(315, 79)
        Me.txtcity.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcity.MaxLength = 128
        Me.txtcity.Name = "txtcity"
        Me.txtcity.Size = New System.Drawing.Size(236, 22)
        Me.txtcity.TabIndex = 6
        Me.txtcity.Tag = "fldcity"
        '
        'txtzipcode
        '
        Me.txtzipcode.Location = New System.Drawing.Point(127, 79)
        Me.txtzipcode.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtzipcode.MaxLength = 8
        Me.txtzipcode.Name = "txtzipcode"
        Me.txtzipcode.Size = New System.Drawing.Size(97, 22)
        Me.txtzipcode.TabIndex = 5
        Me.txtzipcode.Tag = "fldzipcode"
        '
        'txtfirstname2
        '
        Me.txtfirstname2.Location = New System.Drawing.Point(347, 48)
        Me.txtfirstname2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtfirstname2.MaxLength = 64
        Me.txtfirstname2.Name = "txtfirstname2"
        Me.txtfirstname2.Size = New System.Drawing.Size(204, 22)
        Me.txtfirstname2.TabIndex = 4
        Me.txtfirstname2.Tag = "fldfirstname2"
        '
        'txtfirstname
        '
        Me.txtfirstname.Location = New System.Drawing.Point(127, 48)
        Me.txtfirstname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtfirstname.MaxLength = 64
        Me.txtfirstname.Name = "txtfirstname"
        Me.txtfirstname.Size = New System.Drawing.Size(204, 22)
        Me.txtfirstname.TabIndex = 3
        Me.txtfirstname.Tag = "fldfirstname1"
        '
        'txtname
        '
        Me.txtname.Location = New System.Drawing.Point(127, 15)
        Me.txtname.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtname.MaxLength = 128
        Me.txtname.Name = "txtname"
        Me.txtname.Size = New System.Drawing.Size(424, 22)
        Me.txtname.TabIndex = 2
        Me.txtname.Tag = "fldname"
        Me.txtname.WordWrap = False
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(827, 20)
        Me.Label15.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(106, 17)
        Me.Label15.TabIndex = 113
        Me.Label15.Text = "Geboorteplaats"
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(831, 52)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(101, 17)
        Me.Label13.TabIndex = 112
        Me.Label13.Text = "Uitgereikt door"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(576, 52)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(21, 17)
        Me.Label12.TabIndex = 111
        Me.Label12.Text = "ID"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(576, 20)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(107, 17)
        Me.Label11.TabIndex = 110
        Me.Label11.Text = "Geboortedatum"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(229, 82)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(74, 17)
        Me.Label10.TabIndex = 109
        Me.Label10.Text = "Gemeente"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(5, 82)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(67, 17)
        Me.Label9.TabIndex = 108
        Me.Label9.Text = "Postcode"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(7, 114)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(45, 17)
        Me.Label8.TabIndex = 107
        Me.Label8.Text = "Adres"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(5, 52)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(73, 17)
        Me.Label7.TabIndex = 106
        Me.Label7.Text = "Voornaam"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(5, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(45, 17)
        Me.Label6.TabIndex = 105
        Me.Label6.Text = "Naam"
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Both
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.KeyActionTab = C1.Win.C1FlexGrid.KeyActionEnum.MoveAcross
        Me.vs.Location = New System.Drawing.Point(0, 224)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 250
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(1135, 366)
        Me.vs.TabIndex = 1
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'frmExtraPersons
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1135, 590)
        Me.Controls.Add(Me.vs)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmExtraPersons"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Extra Personen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents optSexF As System.Windows.Forms.RadioButton
    Friend WithEvents txtState As System.Windows.Forms.TextBox
    Friend WithEvents optSexM As System.Windows.Forms.RadioButton
    Friend WithEvents optSex1 As System.Windows.Forms.RadioButton
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents txtbirthdate As System.Windows.Forms.MaskedTextBox
    Friend WithEvents txtIDGiven As System.Windows.Forms.TextBox
    Friend WithEvents txtID As System.Windows.Forms.TextBox
    Friend WithEvents txtBirthplace As System.Windows.Forms.TextBox
    Friend WithEvents txtAdress As System.Windows.Forms.TextBox
    Friend WithEvents txtcity As System.Windows.Forms.TextBox
    Friend WithEvents txtzipcode As System.Windows.Forms.TextBox
    Friend WithEvents txtfirstname2 As System.Windows.Forms.TextBox
    Friend WithEvents txtfirstname As System.Windows.Forms.TextBox
    Friend WithEvents txtname As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbNation As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtcivilStatus As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtProf As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents btDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripButton5 As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btfiche As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
End Class
