<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DalnorioPresets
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.cboNeutral = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cboAntipassback = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cboActive = New System.Windows.Forms.ComboBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.cboSuperKey = New System.Windows.Forms.ComboBox
        Me.cboZone = New System.Windows.Forms.ComboBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.cbozoneinfo = New System.Windows.Forms.ComboBox
        Me.cboMaxCamping = New System.Windows.Forms.ComboBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.cboMaxParking = New System.Windows.Forms.ComboBox
        Me.cboMaxCampingParking = New System.Windows.Forms.ComboBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.lblcustomerqty = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btok = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(63, 99)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(79, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Neutraalstand :"
        '
        'cboNeutral
        '
        Me.cboNeutral.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboNeutral.FormattingEnabled = True
        Me.cboNeutral.Items.AddRange(New Object() {"Niet aanpassen", "Ja", "Nee"})
        Me.cboNeutral.Location = New System.Drawing.Point(203, 96)
        Me.cboNeutral.Name = "cboNeutral"
        Me.cboNeutral.Size = New System.Drawing.Size(114, 21)
        Me.cboNeutral.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(63, 142)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 13)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "Antipassback :"
        '
        'cboAntipassback
        '
        Me.cboAntipassback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboAntipassback.FormattingEnabled = True
        Me.cboAntipassback.Items.AddRange(New Object() {"Niet aanpassen", "Ja", "Nee"})
        Me.cboAntipassback.Location = New System.Drawing.Point(203, 139)
        Me.cboAntipassback.Name = "cboAntipassback"
        Me.cboAntipassback.Size = New System.Drawing.Size(114, 21)
        Me.cboAntipassback.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(65, 180)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 13)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "Actief :"
        '
        'cboActive
        '
        Me.cboActive.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboActive.FormattingEnabled = True
        Me.cboActive.Items.AddRange(New Object() {"Niet aanpassen", "Ja", "Nee"})
        Me.cboActive.Location = New System.Drawing.Point(203, 177)
        Me.cboActive.Name = "cboActive"
        Me.cboActive.Size = New System.Drawing.Size(114, 21)
        Me.cboActive.TabIndex = 5
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(65, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(74, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "Super sleutel :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(63, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 13)
        Me.Label5.TabIndex = 7
        Me.Label5.Text = "Zone :"
        '
        'cboSuperKey
        '
        Me.cboSuperKey.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSuperKey.FormattingEnabled = True
        Me.cboSuperKey.Items.AddRange(New Object() {"Niet aanpassen", "Ja", "Nee"})
        Me.cboSuperKey.Location = New System.Drawing.Point(203, 213)
        Me.cboSuperKey.Name = "cboSuperKey"
        Me.cboSuperKey.Size = New System.Drawing.Size(114, 21)
        Me.cboSuperKey.TabIndex = 8
        '
        'cboZone
        '
        Me.cboZone.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZone.FormattingEnabled = True
        Me.cboZone.Items.AddRange(New Object() {"Niet aanpassen", "Camping", "Parking", "Camping en Parking"})
        Me.cboZone.Location = New System.Drawing.Point(203, 248)
        Me.cboZone.Name = "cboZone"
        Me.cboZone.Size = New System.Drawing.Size(114, 21)
        Me.cboZone.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(63, 287)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(58, 13)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Zone info :"
        '
        'cbozoneinfo
        '
        Me.cbozoneinfo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbozoneinfo.FormattingEnabled = True
        Me.cbozoneinfo.Items.AddRange(New Object() {"Niet aanpassen", "Camping", "Parking", "Camping en Parking"})
        Me.cbozoneinfo.Location = New System.Drawing.Point(203, 284)
        Me.cbozoneinfo.Name = "cbozoneinfo"
        Me.cbozoneinfo.Size = New System.Drawing.Size(114, 21)
        Me.cbozoneinfo.TabIndex = 11
        '
        'cboMaxCamping
        '
        Me.cboMaxCamping.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxCamping.FormattingEnabled = True
        Me.cboMaxCamping.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100", "Niet aanpassen"})
        Me.cboMaxCamping.Location = New System.Drawing.Point(203, 323)
        Me.cboMaxCamping.Name = "cboMaxCamping"
        Me.cboMaxCamping.Size = New System.Drawing.Size(114, 21)
        Me.cboMaxCamping.TabIndex = 12
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(63, 326)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(79, 13)
        Me.Label7.TabIndex = 13
        Me.Label7.Text = "Max. camping :"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(65, 362)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 14
        Me.Label8.Text = "Max. parking :"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(65, 392)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(128, 13)
        Me.Label9.TabIndex = 15
        Me.Label9.Text = "Max. Camping en Parking"
        '
        'cboMaxParking
        '
        Me.cboMaxParking.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxParking.FormattingEnabled = True
        Me.cboMaxParking.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100", "Niet aanpassen"})
        Me.cboMaxParking.Location = New System.Drawing.Point(203, 359)
        Me.cboMaxParking.Name = "cboMaxParking"
        Me.cboMaxParking.Size = New System.Drawing.Size(114, 21)
        Me.cboMaxParking.TabIndex = 16
        '
        'cboMaxCampingParking
        '
        Me.cboMaxCampingParking.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboMaxCampingParking.FormattingEnabled = True
        Me.cboMaxCampingParking.Items.AddRange(New Object() {"0", "1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24", "25", "26", "27", "28", "29", "30", "31", "32", "33", "34", "35", "36", "37", "38", "39", "40", "41", "42", "43", "44", "45", "46", "47", "48", "49", "50", "51", "52", "53", "54", "55", "56", "57", "58", "59", "60", "61", "62", "63", "64", "65", "66", "67", "68", "69", "70", "71", "72", "73", "74", "75", "76", "77", "78", "79", "80", "81", "82", "83", "84", "85", "86", "87", "88", "89", "90", "91", "92", "93", "94", "95", "96", "97", "98", "99", "100", "Niet aanpassen"})
        Me.cboMaxCampingParking.Location = New System.Drawing.Point(203, 392)
        Me.cboMaxCampingParking.Name = "cboMaxCampingParking"
        Me.cboMaxCampingParking.Size = New System.Drawing.Size(114, 21)
        Me.cboMaxCampingParking.TabIndex = 17
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(13, 54)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(150, 13)
        Me.Label10.TabIndex = 21
        Me.Label10.Text = "aantal geselecteerde klanten :"
        '
        'lblcustomerqty
        '
        Me.lblcustomerqty.AutoSize = True
        Me.lblcustomerqty.Location = New System.Drawing.Point(169, 54)
        Me.lblcustomerqty.Name = "lblcustomerqty"
        Me.lblcustomerqty.Size = New System.Drawing.Size(13, 13)
        Me.lblcustomerqty.TabIndex = 22
        Me.lblcustomerqty.Text = "0"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(397, 39)
        Me.ToolStrip1.TabIndex = 24
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'DalnorioPresets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(397, 433)
        Me.ControlBox = False
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.lblcustomerqty)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.cboMaxCampingParking)
        Me.Controls.Add(Me.cboMaxParking)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cboMaxCamping)
        Me.Controls.Add(Me.cbozoneinfo)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.cboZone)
        Me.Controls.Add(Me.cboSuperKey)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cboActive)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.cboAntipassback)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboNeutral)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "DalnorioPresets"
        Me.Text = "Wijzigen van de toeganscontroles voor de geselecteerde reserveringen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cboNeutral As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cboAntipassback As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cboActive As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cboSuperKey As System.Windows.Forms.ComboBox
    Friend WithEvents cboZone As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cbozoneinfo As System.Windows.Forms.ComboBox
    Friend WithEvents cboMaxCamping As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents cboMaxParking As System.Windows.Forms.ComboBox
    Friend WithEvents cboMaxCampingParking As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents lblcustomerqty As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
End Class
