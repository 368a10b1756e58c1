Partial Class frmCATkeys
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.lstKeys = New System.Windows.Forms.ListBox()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkBlocked = New System.Windows.Forms.CheckBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker2 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker3 = New System.Windows.Forms.DateTimePicker()
        Me.DateTimePicker4 = New System.Windows.Forms.DateTimePicker()
        Me.chkFixed = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtAmount = New System.Windows.Forms.TextBox()
        Me.btDelete = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lbllocation = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtDescription = New System.Windows.Forms.TextBox()
        Me.chkSuperkey = New System.Windows.Forms.CheckBox()
        Me.btSetDates = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cbCardType = New System.Windows.Forms.ComboBox()
        Me.btUpdateAndWrite = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btSendCardToPrinter = New System.Windows.Forms.Button()
        Me.btConnectkey = New System.Windows.Forms.Button()
        Me.btAddTimePoints = New System.Windows.Forms.Button()
        Me.btPoints3 = New System.Windows.Forms.Button()
        Me.btPoints2 = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.btAmount = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblcustomer = New System.Windows.Forms.Label()
        Me.grCATLocks = New System.Windows.Forms.GroupBox()
        Me.chkLostcounter = New System.Windows.Forms.CheckBox()
        Me.udLostcounter = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btRemoveAllLocks = New System.Windows.Forms.Button()
        Me.btRemoveSelectedLocks = New System.Windows.Forms.Button()
        Me.btAddSelectedLocks = New System.Windows.Forms.Button()
        Me.btAddAllLocks = New System.Windows.Forms.Button()
        Me.lstselectedlocks = New System.Windows.Forms.ListBox()
        Me.lstLocks = New System.Windows.Forms.ListBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.txtPoints2 = New System.Windows.Forms.TextBox()
        Me.txtPoints3 = New System.Windows.Forms.TextBox()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.cbPerson = New System.Windows.Forms.ComboBox()
        Me.Panel1.SuspendLayout()
        Me.grCATLocks.SuspendLayout()
        CType(Me.udLostcounter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstKeys
        '
        Me.lstKeys.FormattingEnabled = True
        Me.lstKeys.ItemHeight = 16
        Me.lstKeys.Location = New System.Drawing.Point(23, 59)
        Me.lstKeys.Margin = New System.Windows.Forms.Padding(4)
        Me.lstKeys.Name = "lstKeys"
        Me.lstKeys.Size = New System.Drawing.Size(305, 500)
        Me.lstKeys.TabIndex = 0
        '
        'btAdd
        '
        Me.btAdd.Location = New System.Drawing.Point(16, 15)
        Me.btAdd.Margin = New System.Windows.Forms.Padding(4)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(140, 32)
        Me.btAdd.TabIndex = 1
        Me.btAdd.Text = "Sleutel(s) toevoegen"
        Me.ToolTip1.SetToolTip(Me.btAdd, "Sleutel toevoegen aan CAT system." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(INSERT)")
        Me.btAdd.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(347, 193)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(84, 17)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Geldig van :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(347, 242)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Geldig tot :"
        '
        'chkBlocked
        '
        Me.chkBlocked.AutoSize = True
        Me.chkBlocked.Location = New System.Drawing.Point(351, 331)
        Me.chkBlocked.Margin = New System.Windows.Forms.Padding(4)
        Me.chkBlocked.Name = "chkBlocked"
        Me.chkBlocked.Size = New System.Drawing.Size(111, 21)
        Me.chkBlocked.TabIndex = 4
        Me.chkBlocked.Text = "Geblokkeerd"
        Me.chkBlocked.UseVisualStyleBackColor = True
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker1.Location = New System.Drawing.Point(415, 213)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(135, 22)
        Me.DateTimePicker1.TabIndex = 5
        '
        'DateTimePicker2
        '
        Me.DateTimePicker2.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker2.Location = New System.Drawing.Point(564, 213)
        Me.DateTimePicker2.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker2.Name = "DateTimePicker2"
        Me.DateTimePicker2.ShowUpDown = True
        Me.DateTimePicker2.Size = New System.Drawing.Size(104, 22)
        Me.DateTimePicker2.TabIndex = 6
        Me.DateTimePicker2.Value = New Date(2011, 5, 18, 12, 0, 0, 0)
        '
        'DateTimePicker3
        '
        Me.DateTimePicker3.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.DateTimePicker3.Location = New System.Drawing.Point(416, 262)
        Me.DateTimePicker3.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker3.Name = "DateTimePicker3"
        Me.DateTimePicker3.Size = New System.Drawing.Size(132, 22)
        Me.DateTimePicker3.TabIndex = 7
        '
        'DateTimePicker4
        '
        Me.DateTimePicker4.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DateTimePicker4.Location = New System.Drawing.Point(564, 262)
        Me.DateTimePicker4.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker4.Name = "DateTimePicker4"
        Me.DateTimePicker4.ShowUpDown = True
        Me.DateTimePicker4.Size = New System.Drawing.Size(104, 22)
        Me.DateTimePicker4.TabIndex = 8
        Me.DateTimePicker4.Value = New Date(2011, 5, 18, 15, 30, 0, 0)
        '
        'chkFixed
        '
        Me.chkFixed.AutoCheck = False
        Me.chkFixed.AutoSize = True
        Me.chkFixed.Location = New System.Drawing.Point(351, 303)
        Me.chkFixed.Margin = New System.Windows.Forms.Padding(4)
        Me.chkFixed.Name = "chkFixed"
        Me.chkFixed.Size = New System.Drawing.Size(111, 21)
        Me.chkFixed.TabIndex = 9
        Me.chkFixed.Text = "Vaste sleutel"
        Me.chkFixed.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(483, 532)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(66, 17)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Bedrag : "
        '
        'txtAmount
        '
        Me.txtAmount.Location = New System.Drawing.Point(544, 528)
        Me.txtAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.txtAmount.Name = "txtAmount"
        Me.txtAmount.Size = New System.Drawing.Size(144, 22)
        Me.txtAmount.TabIndex = 14
        '
        'btDelete
        '
        Me.btDelete.Location = New System.Drawing.Point(345, 15)
        Me.btDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btDelete.Name = "btDelete"
        Me.btDelete.Size = New System.Drawing.Size(140, 32)
        Me.btDelete.TabIndex = 15
        Me.btDelete.Text = "Sleutel verwijderen"
        Me.btDelete.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.btCancel)
        Me.Panel1.Controls.Add(Me.btOK)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Panel1.Location = New System.Drawing.Point(0, 685)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1120, 81)
        Me.Panel1.TabIndex = 20
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(944, 16)
        Me.btCancel.Margin = New System.Windows.Forms.Padding(4)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(147, 50)
        Me.btCancel.TabIndex = 11
        Me.btCancel.Text = "Annuleren"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(775, 14)
        Me.btOK.Margin = New System.Windows.Forms.Padding(4)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(147, 53)
        Me.btOK.TabIndex = 10
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(351, 431)
        Me.Button1.Margin = New System.Windows.Forms.Padding(4)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(167, 68)
        Me.Button1.TabIndex = 21
        Me.Button1.Text = "Update"
        Me.ToolTip1.SetToolTip(Me.Button1, "Enkel update in database")
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(347, 398)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(112, 17)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Laatste locatie : "
        '
        'lbllocation
        '
        Me.lbllocation.AutoSize = True
        Me.lbllocation.Location = New System.Drawing.Point(468, 398)
        Me.lbllocation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lbllocation.Name = "lbllocation"
        Me.lbllocation.Size = New System.Drawing.Size(16, 17)
        Me.lbllocation.TabIndex = 23
        Me.lbllocation.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(348, 156)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(89, 17)
        Me.Label5.TabIndex = 24
        Me.Label5.Text = "Omschrijving"
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(448, 156)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4)
        Me.txtDescription.MaxLength = 10
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(220, 22)
        Me.txtDescription.TabIndex = 25
        '
        'chkSuperkey
        '
        Me.chkSuperkey.AutoSize = True
        Me.chkSuperkey.Location = New System.Drawing.Point(352, 361)
        Me.chkSuperkey.Margin = New System.Windows.Forms.Padding(4)
        Me.chkSuperkey.Name = "chkSuperkey"
        Me.chkSuperkey.Size = New System.Drawing.Size(90, 21)
        Me.chkSuperkey.TabIndex = 26
        Me.chkSuperkey.Text = "Superkey"
        Me.chkSuperkey.UseVisualStyleBackColor = True
        '
        'btSetDates
        '
        Me.btSetDates.Location = New System.Drawing.Point(496, 16)
        Me.btSetDates.Margin = New System.Windows.Forms.Padding(4)
        Me.btSetDates.Name = "btSetDates"
        Me.btSetDates.Size = New System.Drawing.Size(219, 31)
        Me.btSetDates.TabIndex = 27
        Me.btSetDates.Text = "datum reservering instellen"
        Me.btSetDates.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(347, 91)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(73, 17)
        Me.Label6.TabIndex = 28
        Me.Label6.Text = "Kaart type"
        '
        'cbCardType
        '
        Me.cbCardType.BackColor = System.Drawing.Color.White
        Me.cbCardType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCardType.FormattingEnabled = True
        Me.cbCardType.Location = New System.Drawing.Point(441, 90)
        Me.cbCardType.Margin = New System.Windows.Forms.Padding(4)
        Me.cbCardType.Name = "cbCardType"
        Me.cbCardType.Size = New System.Drawing.Size(224, 24)
        Me.cbCardType.TabIndex = 29
        '
        'btUpdateAndWrite
        '
        Me.btUpdateAndWrite.Location = New System.Drawing.Point(525, 432)
        Me.btUpdateAndWrite.Margin = New System.Windows.Forms.Padding(4)
        Me.btUpdateAndWrite.Name = "btUpdateAndWrite"
        Me.btUpdateAndWrite.Size = New System.Drawing.Size(189, 66)
        Me.btUpdateAndWrite.TabIndex = 31
        Me.btUpdateAndWrite.Text = "Update + schrijf kaart"
        Me.ToolTip1.SetToolTip(Me.btUpdateAndWrite, "Update in de database + schrijven kaart." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zorg dat de JUISTE kaar o de lezer ligt.")
        Me.btUpdateAndWrite.UseVisualStyleBackColor = True
        '
        'btSendCardToPrinter
        '
        Me.btSendCardToPrinter.Location = New System.Drawing.Point(719, 432)
        Me.btSendCardToPrinter.Margin = New System.Windows.Forms.Padding(4)
        Me.btSendCardToPrinter.Name = "btSendCardToPrinter"
        Me.btSendCardToPrinter.Size = New System.Drawing.Size(189, 66)
        Me.btSendCardToPrinter.TabIndex = 47
        Me.btSendCardToPrinter.Text = "Print kaart"
        Me.ToolTip1.SetToolTip(Me.btSendCardToPrinter, "Update in de database + printen kaart." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zorg dat de JUISTE kaart in d" & _
                        "e printer ligt.")
        Me.btSendCardToPrinter.UseVisualStyleBackColor = True
        '
        'btConnectkey
        '
        Me.btConnectkey.Location = New System.Drawing.Point(169, 12)
        Me.btConnectkey.Margin = New System.Windows.Forms.Padding(4)
        Me.btConnectkey.Name = "btConnectkey"
        Me.btConnectkey.Size = New System.Drawing.Size(159, 33)
        Me.btConnectkey.TabIndex = 48
        Me.btConnectkey.Text = "Sleutel koppelen"
        Me.ToolTip1.SetToolTip(Me.btConnectkey, "Bestaande sleutel koppelen")
        Me.btConnectkey.UseVisualStyleBackColor = True
        '
        'btAddTimePoints
        '
        Me.btAddTimePoints.Location = New System.Drawing.Point(275, 87)
        Me.btAddTimePoints.Margin = New System.Windows.Forms.Padding(4)
        Me.btAddTimePoints.Name = "btAddTimePoints"
        Me.btAddTimePoints.Size = New System.Drawing.Size(119, 48)
        Me.btAddTimePoints.TabIndex = 61
        Me.btAddTimePoints.Text = "+ Tijd punten"
        Me.ToolTip1.SetToolTip(Me.btAddTimePoints, "Maximum 64000" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Telt het gegeven aantal op bij de tijdspunt" & _
                        "en die reeds op de kaart staan.")
        Me.btAddTimePoints.UseVisualStyleBackColor = True
        '
        'btPoints3
        '
        Me.btPoints3.Location = New System.Drawing.Point(148, 87)
        Me.btPoints3.Margin = New System.Windows.Forms.Padding(4)
        Me.btPoints3.Name = "btPoints3"
        Me.btPoints3.Size = New System.Drawing.Size(119, 48)
        Me.btPoints3.TabIndex = 60
        Me.btPoints3.Text = "Tijd punten"
        Me.ToolTip1.SetToolTip(Me.btPoints3, "Maximum 64000")
        Me.btPoints3.UseVisualStyleBackColor = True
        '
        'btPoints2
        '
        Me.btPoints2.Location = New System.Drawing.Point(21, 87)
        Me.btPoints2.Margin = New System.Windows.Forms.Padding(4)
        Me.btPoints2.Name = "btPoints2"
        Me.btPoints2.Size = New System.Drawing.Size(119, 48)
        Me.btPoints2.TabIndex = 59
        Me.btPoints2.Text = "Beurt punten"
        Me.ToolTip1.SetToolTip(Me.btPoints2, "Maximum 255 punten")
        Me.btPoints2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Button3.Location = New System.Drawing.Point(273, 25)
        Me.Button3.Margin = New System.Windows.Forms.Padding(4)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(117, 55)
        Me.Button3.TabIndex = 58
        Me.Button3.Text = "- Bedrag op kaart"
        Me.ToolTip1.SetToolTip(Me.Button3, "bedrag op de kaart verminderen")
        Me.Button3.UseVisualStyleBackColor = False
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Lime
        Me.Button2.Location = New System.Drawing.Point(148, 25)
        Me.Button2.Margin = New System.Windows.Forms.Padding(4)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(117, 55)
        Me.Button2.TabIndex = 57
        Me.Button2.Text = "+ Bedrag op kaart"
        Me.ToolTip1.SetToolTip(Me.Button2, "Bedrap op de kaart verhogen")
        Me.Button2.UseVisualStyleBackColor = False
        '
        'btAmount
        '
        Me.btAmount.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btAmount.Location = New System.Drawing.Point(23, 25)
        Me.btAmount.Margin = New System.Windows.Forms.Padding(4)
        Me.btAmount.Name = "btAmount"
        Me.btAmount.Size = New System.Drawing.Size(117, 55)
        Me.btAmount.TabIndex = 56
        Me.btAmount.Text = "Bedrag op kaart"
        Me.ToolTip1.SetToolTip(Me.btAmount, "Wijzig het bedrag op de kaart")
        Me.btAmount.UseVisualStyleBackColor = False
        '
        'Button6
        '
        Me.Button6.Location = New System.Drawing.Point(888, 15)
        Me.Button6.Margin = New System.Windows.Forms.Padding(4)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(203, 31)
        Me.Button6.TabIndex = 58
        Me.Button6.Text = "reset kaartnummer"
        Me.ToolTip1.SetToolTip(Me.Button6, "Schrijf het juiste kaartnummer terug in de kaart")
        Me.Button6.UseVisualStyleBackColor = True
        Me.Button6.Visible = False
        '
        'Button4
        '
        Me.Button4.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Button4.Location = New System.Drawing.Point(349, 513)
        Me.Button4.Margin = New System.Windows.Forms.Padding(4)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(111, 127)
        Me.Button4.TabIndex = 34
        Me.Button4.Text = "Lees kaart"
        Me.Button4.UseVisualStyleBackColor = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(347, 59)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(52, 17)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "Klant : "
        Me.Label7.Visible = False
        '
        'lblcustomer
        '
        Me.lblcustomer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblcustomer.Location = New System.Drawing.Point(408, 59)
        Me.lblcustomer.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblcustomer.Name = "lblcustomer"
        Me.lblcustomer.Size = New System.Drawing.Size(303, 22)
        Me.lblcustomer.TabIndex = 36
        Me.lblcustomer.Text = "Klant : "
        Me.lblcustomer.Visible = False
        '
        'grCATLocks
        '
        Me.grCATLocks.Controls.Add(Me.chkLostcounter)
        Me.grCATLocks.Controls.Add(Me.udLostcounter)
        Me.grCATLocks.Controls.Add(Me.Label10)
        Me.grCATLocks.Controls.Add(Me.Label9)
        Me.grCATLocks.Controls.Add(Me.btRemoveAllLocks)
        Me.grCATLocks.Controls.Add(Me.btRemoveSelectedLocks)
        Me.grCATLocks.Controls.Add(Me.btAddSelectedLocks)
        Me.grCATLocks.Controls.Add(Me.btAddAllLocks)
        Me.grCATLocks.Controls.Add(Me.lstselectedlocks)
        Me.grCATLocks.Controls.Add(Me.lstLocks)
        Me.grCATLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grCATLocks.Location = New System.Drawing.Point(719, 92)
        Me.grCATLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.grCATLocks.Name = "grCATLocks"
        Me.grCATLocks.Padding = New System.Windows.Forms.Padding(4)
        Me.grCATLocks.Size = New System.Drawing.Size(385, 340)
        Me.grCATLocks.TabIndex = 46
        Me.grCATLocks.TabStop = False
        Me.grCATLocks.Text = "Deursloten/Kamers"
        '
        'chkLostcounter
        '
        Me.chkLostcounter.AutoSize = True
        Me.chkLostcounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkLostcounter.Location = New System.Drawing.Point(53, 308)
        Me.chkLostcounter.Margin = New System.Windows.Forms.Padding(4)
        Me.chkLostcounter.Name = "chkLostcounter"
        Me.chkLostcounter.Size = New System.Drawing.Size(148, 21)
        Me.chkLostcounter.TabIndex = 55
        Me.chkLostcounter.Text = "Verlies  ==> teller :"
        Me.chkLostcounter.UseVisualStyleBackColor = True
        '
        'udLostcounter
        '
        Me.udLostcounter.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.udLostcounter.Location = New System.Drawing.Point(211, 306)
        Me.udLostcounter.Margin = New System.Windows.Forms.Padding(4)
        Me.udLostcounter.Maximum = New Decimal(New Integer() {200, 0, 0, 0})
        Me.udLostcounter.Name = "udLostcounter"
        Me.udLostcounter.Size = New System.Drawing.Size(83, 23)
        Me.udLostcounter.TabIndex = 54
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(255, 28)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(86, 17)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "Gekoppeld"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Red
        Me.Label9.Location = New System.Drawing.Point(17, 28)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(123, 17)
        Me.Label9.TabIndex = 52
        Me.Label9.Text = "NIET gekoppeld"
        '
        'btRemoveAllLocks
        '
        Me.btRemoveAllLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRemoveAllLocks.Location = New System.Drawing.Point(175, 241)
        Me.btRemoveAllLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.btRemoveAllLocks.Name = "btRemoveAllLocks"
        Me.btRemoveAllLocks.Size = New System.Drawing.Size(48, 52)
        Me.btRemoveAllLocks.TabIndex = 51
        Me.btRemoveAllLocks.Text = "<<"
        Me.btRemoveAllLocks.UseVisualStyleBackColor = True
        '
        'btRemoveSelectedLocks
        '
        Me.btRemoveSelectedLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btRemoveSelectedLocks.Location = New System.Drawing.Point(175, 182)
        Me.btRemoveSelectedLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.btRemoveSelectedLocks.Name = "btRemoveSelectedLocks"
        Me.btRemoveSelectedLocks.Size = New System.Drawing.Size(48, 52)
        Me.btRemoveSelectedLocks.TabIndex = 50
        Me.btRemoveSelectedLocks.Text = "<"
        Me.btRemoveSelectedLocks.UseVisualStyleBackColor = True
        '
        'btAddSelectedLocks
        '
        Me.btAddSelectedLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddSelectedLocks.Location = New System.Drawing.Point(175, 107)
        Me.btAddSelectedLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.btAddSelectedLocks.Name = "btAddSelectedLocks"
        Me.btAddSelectedLocks.Size = New System.Drawing.Size(48, 52)
        Me.btAddSelectedLocks.TabIndex = 49
        Me.btAddSelectedLocks.Text = ">"
        Me.btAddSelectedLocks.UseVisualStyleBackColor = True
        '
        'btAddAllLocks
        '
        Me.btAddAllLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btAddAllLocks.Location = New System.Drawing.Point(175, 48)
        Me.btAddAllLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.btAddAllLocks.Name = "btAddAllLocks"
        Me.btAddAllLocks.Size = New System.Drawing.Size(48, 52)
        Me.btAddAllLocks.TabIndex = 48
        Me.btAddAllLocks.Text = ">>"
        Me.btAddAllLocks.UseVisualStyleBackColor = True
        '
        'lstselectedlocks
        '
        Me.lstselectedlocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstselectedlocks.FormattingEnabled = True
        Me.lstselectedlocks.ItemHeight = 17
        Me.lstselectedlocks.Location = New System.Drawing.Point(231, 48)
        Me.lstselectedlocks.Margin = New System.Windows.Forms.Padding(4)
        Me.lstselectedlocks.Name = "lstselectedlocks"
        Me.lstselectedlocks.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstselectedlocks.Size = New System.Drawing.Size(144, 242)
        Me.lstselectedlocks.TabIndex = 47
        '
        'lstLocks
        '
        Me.lstLocks.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstLocks.FormattingEnabled = True
        Me.lstLocks.ItemHeight = 17
        Me.lstLocks.Location = New System.Drawing.Point(8, 48)
        Me.lstLocks.Margin = New System.Windows.Forms.Padding(4)
        Me.lstLocks.Name = "lstLocks"
        Me.lstLocks.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstLocks.Size = New System.Drawing.Size(157, 242)
        Me.lstLocks.TabIndex = 46
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(484, 574)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(102, 17)
        Me.Label8.TabIndex = 51
        Me.Label8.Text = "Beurt punten : "
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(484, 619)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(83, 17)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "Tijdpunten: "
        '
        'txtPoints2
        '
        Me.txtPoints2.Location = New System.Drawing.Point(581, 570)
        Me.txtPoints2.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPoints2.Name = "txtPoints2"
        Me.txtPoints2.Size = New System.Drawing.Size(107, 22)
        Me.txtPoints2.TabIndex = 53
        '
        'txtPoints3
        '
        Me.txtPoints3.Location = New System.Drawing.Point(581, 615)
        Me.txtPoints3.Margin = New System.Windows.Forms.Padding(4)
        Me.txtPoints3.Name = "txtPoints3"
        Me.txtPoints3.Size = New System.Drawing.Size(107, 22)
        Me.txtPoints3.TabIndex = 54
        '
        'Button5
        '
        Me.Button5.Location = New System.Drawing.Point(957, 448)
        Me.Button5.Margin = New System.Windows.Forms.Padding(4)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(67, 49)
        Me.Button5.TabIndex = 56
        Me.Button5.Text = "Button5"
        Me.Button5.UseVisualStyleBackColor = True
        Me.Button5.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.btAddTimePoints)
        Me.GroupBox1.Controls.Add(Me.btPoints3)
        Me.GroupBox1.Controls.Add(Me.btPoints2)
        Me.GroupBox1.Controls.Add(Me.Button3)
        Me.GroupBox1.Controls.Add(Me.Button2)
        Me.GroupBox1.Controls.Add(Me.btAmount)
        Me.GroupBox1.Enabled = False
        Me.GroupBox1.Location = New System.Drawing.Point(707, 505)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(397, 160)
        Me.GroupBox1.TabIndex = 57
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Waarderen van de kaart"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(347, 127)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(61, 17)
        Me.Label12.TabIndex = 59
        Me.Label12.Text = "Persoon"
        '
        'cbPerson
        '
        Me.cbPerson.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPerson.FormattingEnabled = True
        Me.cbPerson.Location = New System.Drawing.Point(443, 123)
        Me.cbPerson.Name = "cbPerson"
        Me.cbPerson.Size = New System.Drawing.Size(224, 24)
        Me.cbPerson.TabIndex = 60
        '
        'frmCATkeys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1120, 766)
        Me.Controls.Add(Me.cbPerson)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.Button6)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.Button5)
        Me.Controls.Add(Me.txtPoints3)
        Me.Controls.Add(Me.txtPoints2)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btConnectkey)
        Me.Controls.Add(Me.btSendCardToPrinter)
        Me.Controls.Add(Me.grCATLocks)
        Me.Controls.Add(Me.lblcustomer)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Button4)
        Me.Controls.Add(Me.btUpdateAndWrite)
        Me.Controls.Add(Me.cbCardType)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.btSetDates)
        Me.Controls.Add(Me.chkSuperkey)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.lbllocation)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.btDelete)
        Me.Controls.Add(Me.txtAmount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.chkFixed)
        Me.Controls.Add(Me.DateTimePicker4)
        Me.Controls.Add(Me.DateTimePicker3)
        Me.Controls.Add(Me.DateTimePicker2)
        Me.Controls.Add(Me.DateTimePicker1)
        Me.Controls.Add(Me.chkBlocked)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btAdd)
        Me.Controls.Add(Me.lstKeys)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmCATkeys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kaarten / sleutels"
        Me.Panel1.ResumeLayout(False)
        Me.grCATLocks.ResumeLayout(False)
        Me.grCATLocks.PerformLayout()
        CType(Me.udLostcounter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
