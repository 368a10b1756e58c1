<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPayRegistration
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmPayRegistration))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.cbInvoice = New System.Windows.Forms.ComboBox()
        Me.btCustomer = New System.Windows.Forms.Button()
        Me.txtReservation = New System.Windows.Forms.TextBox()
        Me.txtcustomer = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.C1DockingTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.tbRegistration = New C1.Win.C1Command.C1DockingTabPage()
        Me.cbMethod = New System.Windows.Forms.ComboBox()
        Me.txtRegistration = New System.Windows.Forms.TextBox()
        Me.DateTimePicker1 = New System.Windows.Forms.DateTimePicker()
        Me.txtInfo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tbPayment = New C1.Win.C1Command.C1DockingTabPage()
        Me.vsPay = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.tbGuarantee = New C1.Win.C1Command.C1DockingTabPage()
        Me.txtTotalGuarantee = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.txtViaguarantee = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.vsGuarantee = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cbuser = New System.Windows.Forms.ComboBox()
        Me.GroupBox1.SuspendLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTab1.SuspendLayout()
        Me.tbRegistration.SuspendLayout()
        Me.tbPayment.SuspendLayout()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tbGuarantee.SuspendLayout()
        CType(Me.vsGuarantee, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.cbInvoice)
        Me.GroupBox1.Controls.Add(Me.btCustomer)
        Me.GroupBox1.Controls.Add(Me.txtReservation)
        Me.GroupBox1.Controls.Add(Me.txtcustomer)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(21, 52)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBox1.Size = New System.Drawing.Size(493, 137)
        Me.GroupBox1.TabIndex = 16
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "ID"
        '
        'cbInvoice
        '
        Me.cbInvoice.FormattingEnabled = True
        Me.cbInvoice.Location = New System.Drawing.Point(136, 27)
        Me.cbInvoice.Margin = New System.Windows.Forms.Padding(4)
        Me.cbInvoice.Name = "cbInvoice"
        Me.cbInvoice.Size = New System.Drawing.Size(289, 24)
        Me.cbInvoice.TabIndex = 7
        '
        'btCustomer
        '
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.Location = New System.Drawing.Point(433, 48)
        Me.btCustomer.Margin = New System.Windows.Forms.Padding(4)
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(59, 50)
        Me.btCustomer.TabIndex = 6
        Me.btCustomer.UseVisualStyleBackColor = True
        Me.btCustomer.Visible = False
        '
        'txtReservation
        '
        Me.txtReservation.BackColor = System.Drawing.Color.White
        Me.txtReservation.Location = New System.Drawing.Point(135, 94)
        Me.txtReservation.Margin = New System.Windows.Forms.Padding(4)
        Me.txtReservation.Name = "txtReservation"
        Me.txtReservation.ReadOnly = True
        Me.txtReservation.Size = New System.Drawing.Size(289, 22)
        Me.txtReservation.TabIndex = 5
        '
        'txtcustomer
        '
        Me.txtcustomer.BackColor = System.Drawing.Color.White
        Me.txtcustomer.Location = New System.Drawing.Point(135, 62)
        Me.txtcustomer.Margin = New System.Windows.Forms.Padding(4)
        Me.txtcustomer.Name = "txtcustomer"
        Me.txtcustomer.ReadOnly = True
        Me.txtcustomer.Size = New System.Drawing.Size(289, 22)
        Me.txtcustomer.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(20, 97)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(84, 17)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Reservatie :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(20, 65)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(52, 17)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Klant : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(20, 30)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 17)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Factuur :"
        '
        'C1DockingTab1
        '
        Me.C1DockingTab1.Controls.Add(Me.tbRegistration)
        Me.C1DockingTab1.Controls.Add(Me.tbPayment)
        Me.C1DockingTab1.Controls.Add(Me.tbGuarantee)
        Me.C1DockingTab1.Location = New System.Drawing.Point(21, 196)
        Me.C1DockingTab1.Margin = New System.Windows.Forms.Padding(4)
        Me.C1DockingTab1.Name = "C1DockingTab1"
        Me.C1DockingTab1.Size = New System.Drawing.Size(493, 306)
        Me.C1DockingTab1.TabIndex = 18
        Me.C1DockingTab1.TabsSpacing = 5
        Me.C1DockingTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1DockingTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Office2007Blue
        Me.C1DockingTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2007Blue
        '
        'tbRegistration
        '
        Me.tbRegistration.Controls.Add(Me.cbuser)
        Me.tbRegistration.Controls.Add(Me.cbMethod)
        Me.tbRegistration.Controls.Add(Me.txtRegistration)
        Me.tbRegistration.Controls.Add(Me.DateTimePicker1)
        Me.tbRegistration.Controls.Add(Me.txtInfo)
        Me.tbRegistration.Controls.Add(Me.Label8)
        Me.tbRegistration.Controls.Add(Me.Label7)
        Me.tbRegistration.Controls.Add(Me.Label6)
        Me.tbRegistration.Controls.Add(Me.Label5)
        Me.tbRegistration.Controls.Add(Me.Label4)
        Me.tbRegistration.Location = New System.Drawing.Point(1, 26)
        Me.tbRegistration.Name = "tbRegistration"
        Me.tbRegistration.Size = New System.Drawing.Size(491, 279)
        Me.tbRegistration.TabIndex = 0
        Me.tbRegistration.Text = "Registratie"
        '
        'cbMethod
        '
        Me.cbMethod.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMethod.FormattingEnabled = True
        Me.cbMethod.Location = New System.Drawing.Point(127, 94)
        Me.cbMethod.Name = "cbMethod"
        Me.cbMethod.Size = New System.Drawing.Size(350, 24)
        Me.cbMethod.TabIndex = 26
        '
        'txtRegistration
        '
        Me.txtRegistration.Location = New System.Drawing.Point(127, 58)
        Me.txtRegistration.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRegistration.Name = "txtRegistration"
        Me.txtRegistration.Size = New System.Drawing.Size(116, 22)
        Me.txtRegistration.TabIndex = 24
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(127, 223)
        Me.DateTimePicker1.Margin = New System.Windows.Forms.Padding(4)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(231, 22)
        Me.DateTimePicker1.TabIndex = 23
        '
        'txtInfo
        '
        Me.txtInfo.Location = New System.Drawing.Point(128, 133)
        Me.txtInfo.Margin = New System.Windows.Forms.Padding(4)
        Me.txtInfo.Multiline = True
        Me.txtInfo.Name = "txtInfo"
        Me.txtInfo.Size = New System.Drawing.Size(349, 72)
        Me.txtInfo.TabIndex = 22
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(13, 217)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(57, 17)
        Me.Label8.TabIndex = 20
        Me.Label8.Text = "Datum :"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(13, 129)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(31, 17)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "Info"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label6.Location = New System.Drawing.Point(13, 94)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(71, 17)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "Methode :"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(264, 60)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(16, 17)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = "€"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label4.Location = New System.Drawing.Point(13, 58)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 17)
        Me.Label4.TabIndex = 16
        Me.Label4.Text = "Bedrag :"
        '
        'tbPayment
        '
        Me.tbPayment.Controls.Add(Me.vsPay)
        Me.tbPayment.Location = New System.Drawing.Point(1, 26)
        Me.tbPayment.Name = "tbPayment"
        Me.tbPayment.Size = New System.Drawing.Size(491, 279)
        Me.tbPayment.TabIndex = 2
        Me.tbPayment.Text = "Betalingen"
        '
        'vsPay
        '
        Me.vsPay.AllowEditing = False
        Me.vsPay.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsPay.ColumnInfo = resources.GetString("vsPay.ColumnInfo")
        Me.vsPay.Location = New System.Drawing.Point(8, 47)
        Me.vsPay.Margin = New System.Windows.Forms.Padding(4)
        Me.vsPay.Name = "vsPay"
        Me.vsPay.Rows.DefaultSize = 17
        Me.vsPay.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsPay.ShowCursor = True
        Me.vsPay.Size = New System.Drawing.Size(469, 217)
        Me.vsPay.TabIndex = 0
        '
        'tbGuarantee
        '
        Me.tbGuarantee.Controls.Add(Me.txtTotalGuarantee)
        Me.tbGuarantee.Controls.Add(Me.Label13)
        Me.tbGuarantee.Controls.Add(Me.txtViaguarantee)
        Me.tbGuarantee.Controls.Add(Me.Label11)
        Me.tbGuarantee.Controls.Add(Me.Label12)
        Me.tbGuarantee.Controls.Add(Me.Label10)
        Me.tbGuarantee.Controls.Add(Me.vsGuarantee)
        Me.tbGuarantee.Controls.Add(Me.Label9)
        Me.tbGuarantee.Location = New System.Drawing.Point(1, 26)
        Me.tbGuarantee.Name = "tbGuarantee"
        Me.tbGuarantee.Size = New System.Drawing.Size(491, 279)
        Me.tbGuarantee.TabIndex = 1
        Me.tbGuarantee.Text = "Betaling via waarborg"
        '
        'txtTotalGuarantee
        '
        Me.txtTotalGuarantee.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.txtTotalGuarantee.Location = New System.Drawing.Point(195, 169)
        Me.txtTotalGuarantee.Margin = New System.Windows.Forms.Padding(4)
        Me.txtTotalGuarantee.Name = "txtTotalGuarantee"
        Me.txtTotalGuarantee.ReadOnly = True
        Me.txtTotalGuarantee.Size = New System.Drawing.Size(116, 22)
        Me.txtTotalGuarantee.TabIndex = 29
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(332, 171)
        Me.Label13.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(16, 17)
        Me.Label13.TabIndex = 28
        Me.Label13.Text = "€"
        '
        'txtViaguarantee
        '
        Me.txtViaguarantee.Location = New System.Drawing.Point(132, 218)
        Me.txtViaguarantee.Margin = New System.Windows.Forms.Padding(4)
        Me.txtViaguarantee.Name = "txtViaguarantee"
        Me.txtViaguarantee.Size = New System.Drawing.Size(116, 22)
        Me.txtViaguarantee.TabIndex = 27
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(270, 220)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(16, 17)
        Me.Label11.TabIndex = 26
        Me.Label11.Text = "€"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label12.Location = New System.Drawing.Point(19, 218)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(62, 17)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Bedrag :"
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(11, 172)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(176, 17)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "Totaal bedrag waarborgen"
        '
        'vsGuarantee
        '
        Me.vsGuarantee.ColumnInfo = "3,1,0,0,0,85,Columns:0{Width:17;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Name:""sum"";Caption:""Bedrag"";Style:""Format:""""N2"""";DataType:System.D" & _
    "ecimal;TextAlign:RightCenter;"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Name:""method"";Caption:""Methode""" & _
    ";}" & Global.Microsoft.VisualBasic.ChrW(9) & ""
        Me.vsGuarantee.Location = New System.Drawing.Point(17, 64)
        Me.vsGuarantee.Margin = New System.Windows.Forms.Padding(4)
        Me.vsGuarantee.Name = "vsGuarantee"
        Me.vsGuarantee.Rows.DefaultSize = 17
        Me.vsGuarantee.Size = New System.Drawing.Size(420, 86)
        Me.vsGuarantee.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(14, 43)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(173, 17)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Openstaande waarborgen"
        '
        'ToolTip1
        '
        Me.ToolTip1.AutomaticDelay = 1000
        Me.ToolTip1.AutoPopDelay = 5000
        Me.ToolTip1.InitialDelay = 1000
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 200
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(531, 39)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "Bevestigen"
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
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label14.Location = New System.Drawing.Point(35, 239)
        Me.Label14.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(47, 17)
        Me.Label14.TabIndex = 27
        Me.Label14.Text = "Door :"
        Me.Label14.Visible = False
        '
        'cbuser
        '
        Me.cbuser.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbuser.FormattingEnabled = True
        Me.cbuser.Location = New System.Drawing.Point(127, 14)
        Me.cbuser.Name = "cbuser"
        Me.cbuser.Size = New System.Drawing.Size(350, 24)
        Me.cbuser.TabIndex = 27
        '
        'frmPayRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 515)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.C1DockingTab1)
        Me.Controls.Add(Me.GroupBox1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(527, 518)
        Me.Name = "frmPayRegistration"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Betalings registratie"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.C1DockingTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTab1.ResumeLayout(False)
        Me.tbRegistration.ResumeLayout(False)
        Me.tbRegistration.PerformLayout()
        Me.tbPayment.ResumeLayout(False)
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbGuarantee.ResumeLayout(False)
        Me.tbGuarantee.PerformLayout()
        CType(Me.vsGuarantee, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReservation As System.Windows.Forms.TextBox
    Friend WithEvents txtcustomer As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents C1DockingTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tbRegistration As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents tbGuarantee As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents txtRegistration As System.Windows.Forms.TextBox
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents txtInfo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents vsGuarantee As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtTotalGuarantee As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents txtViaguarantee As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents btCustomer As System.Windows.Forms.Button
    Friend WithEvents cbInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents tbPayment As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents vsPay As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents cbMethod As System.Windows.Forms.ComboBox
    Friend WithEvents cbuser As System.Windows.Forms.ComboBox
End Class
