<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreatePayment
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtAccount = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSUM = New System.Windows.Forms.TextBox()
        Me.lblCurrency = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtDate = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMessage1 = New System.Windows.Forms.TextBox()
        Me.txtMessage2 = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPaperid = New System.Windows.Forms.TextBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.txtInvoiceSum = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ckhSaveAccount = New System.Windows.Forms.CheckBox()
        Me.txtCustomerAccount = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btReservation = New System.Windows.Forms.Button()
        Me.btInvoice = New System.Windows.Forms.Button()
        Me.btCustomer = New System.Windows.Forms.Button()
        Me.cbMethods = New System.Windows.Forms.ComboBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtReservation = New System.Windows.Forms.TextBox()
        Me.txtInvoice = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtID = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btFirst = New System.Windows.Forms.ToolStripButton()
        Me.btPrevious = New System.Windows.Forms.ToolStripButton()
        Me.btNext = New System.Windows.Forms.ToolStripButton()
        Me.btLast = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel2.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 73)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(127, 17)
        Me.Label1.TabIndex = 29
        Me.Label1.Text = "Rekeningnummer :"
        '
        'txtAccount
        '
        Me.txtAccount.BackColor = System.Drawing.Color.White
        Me.txtAccount.Location = New System.Drawing.Point(152, 69)
        Me.txtAccount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtAccount.Name = "txtAccount"
        Me.txtAccount.ReadOnly = True
        Me.txtAccount.Size = New System.Drawing.Size(477, 22)
        Me.txtAccount.TabIndex = 30
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(162, 17)
        Me.Label2.TabIndex = 31
        Me.Label2.Text = "Bedag van de betaling : "
        '
        'txtSUM
        '
        Me.txtSUM.BackColor = System.Drawing.Color.White
        Me.txtSUM.Location = New System.Drawing.Point(193, 105)
        Me.txtSUM.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtSUM.Name = "txtSUM"
        Me.txtSUM.ReadOnly = True
        Me.txtSUM.Size = New System.Drawing.Size(121, 22)
        Me.txtSUM.TabIndex = 32
        '
        'lblCurrency
        '
        Me.lblCurrency.AutoSize = True
        Me.lblCurrency.Location = New System.Drawing.Point(335, 108)
        Me.lblCurrency.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCurrency.Name = "lblCurrency"
        Me.lblCurrency.Size = New System.Drawing.Size(16, 17)
        Me.lblCurrency.TabIndex = 33
        Me.lblCurrency.Text = "€"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 143)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(162, 17)
        Me.Label3.TabIndex = 34
        Me.Label3.Text = "Datum van de betaling : "
        '
        'txtDate
        '
        Me.txtDate.Location = New System.Drawing.Point(193, 139)
        Me.txtDate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.Size = New System.Drawing.Size(144, 22)
        Me.txtDate.TabIndex = 35
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 175)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 17)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Boodschap 1"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 304)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(91, 17)
        Me.Label5.TabIndex = 37
        Me.Label5.Text = "Boodschap 2"
        '
        'txtMessage1
        '
        Me.txtMessage1.BackColor = System.Drawing.Color.White
        Me.txtMessage1.Location = New System.Drawing.Point(20, 196)
        Me.txtMessage1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMessage1.Multiline = True
        Me.txtMessage1.Name = "txtMessage1"
        Me.txtMessage1.ReadOnly = True
        Me.txtMessage1.Size = New System.Drawing.Size(608, 104)
        Me.txtMessage1.TabIndex = 38
        '
        'txtMessage2
        '
        Me.txtMessage2.BackColor = System.Drawing.Color.White
        Me.txtMessage2.Location = New System.Drawing.Point(20, 324)
        Me.txtMessage2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtMessage2.Multiline = True
        Me.txtMessage2.Name = "txtMessage2"
        Me.txtMessage2.ReadOnly = True
        Me.txtMessage2.Size = New System.Drawing.Size(608, 104)
        Me.txtMessage2.TabIndex = 39
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(360, 143)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(42, 17)
        Me.Label6.TabIndex = 40
        Me.Label6.Text = "PID : "
        '
        'txtPaperid
        '
        Me.txtPaperid.BackColor = System.Drawing.Color.White
        Me.txtPaperid.Location = New System.Drawing.Point(424, 140)
        Me.txtPaperid.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtPaperid.Name = "txtPaperid"
        Me.txtPaperid.ReadOnly = True
        Me.txtPaperid.Size = New System.Drawing.Size(93, 22)
        Me.txtPaperid.TabIndex = 41
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.txtInvoiceSum)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.ckhSaveAccount)
        Me.Panel2.Controls.Add(Me.txtCustomerAccount)
        Me.Panel2.Controls.Add(Me.Label11)
        Me.Panel2.Controls.Add(Me.btReservation)
        Me.Panel2.Controls.Add(Me.btInvoice)
        Me.Panel2.Controls.Add(Me.btCustomer)
        Me.Panel2.Controls.Add(Me.cbMethods)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.txtReservation)
        Me.Panel2.Controls.Add(Me.txtInvoice)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.txtCustomer)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Location = New System.Drawing.Point(20, 439)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(633, 240)
        Me.Panel2.TabIndex = 42
        '
        'txtInvoiceSum
        '
        Me.txtInvoiceSum.BackColor = System.Drawing.Color.White
        Me.txtInvoiceSum.Location = New System.Drawing.Point(383, 66)
        Me.txtInvoiceSum.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtInvoiceSum.Name = "txtInvoiceSum"
        Me.txtInvoiceSum.ReadOnly = True
        Me.txtInvoiceSum.Size = New System.Drawing.Size(135, 22)
        Me.txtInvoiceSum.TabIndex = 15
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(300, 70)
        Me.Label12.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(54, 17)
        Me.Label12.TabIndex = 14
        Me.Label12.Text = "Bedrag"
        '
        'ckhSaveAccount
        '
        Me.ckhSaveAccount.Checked = True
        Me.ckhSaveAccount.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ckhSaveAccount.Image = My.Resources.Resources.save_32
        Me.ckhSaveAccount.Location = New System.Drawing.Point(533, 177)
        Me.ckhSaveAccount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ckhSaveAccount.Name = "ckhSaveAccount"
        Me.ckhSaveAccount.Size = New System.Drawing.Size(68, 57)
        Me.ckhSaveAccount.TabIndex = 13
        Me.ckhSaveAccount.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.ckhSaveAccount.UseVisualStyleBackColor = True
        '
        'txtCustomerAccount
        '
        Me.txtCustomerAccount.Location = New System.Drawing.Point(236, 194)
        Me.txtCustomerAccount.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCustomerAccount.Name = "txtCustomerAccount"
        Me.txtCustomerAccount.Size = New System.Drawing.Size(281, 22)
        Me.txtCustomerAccount.TabIndex = 12
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(17, 197)
        Me.Label11.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(217, 17)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "Gedetecteerd rekeningnummer : "
        '
        'btReservation
        '
        Me.btReservation.Image = My.Resources.Resources.reservation_32
        Me.btReservation.Location = New System.Drawing.Point(528, 105)
        Me.btReservation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(64, 39)
        Me.btReservation.TabIndex = 10
        Me.btReservation.UseVisualStyleBackColor = True
        '
        'btInvoice
        '
        Me.btInvoice.Image = My.Resources.Resources.invoice_32
        Me.btInvoice.Location = New System.Drawing.Point(528, 58)
        Me.btInvoice.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btInvoice.Name = "btInvoice"
        Me.btInvoice.Size = New System.Drawing.Size(64, 39)
        Me.btInvoice.TabIndex = 9
        Me.btInvoice.UseVisualStyleBackColor = True
        '
        'btCustomer
        '
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.Location = New System.Drawing.Point(528, 10)
        Me.btCustomer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(64, 39)
        Me.btCustomer.TabIndex = 8
        Me.btCustomer.UseVisualStyleBackColor = True
        '
        'cbMethods
        '
        Me.cbMethods.BackColor = System.Drawing.Color.White
        Me.cbMethods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbMethods.FormattingEnabled = True
        Me.cbMethods.Location = New System.Drawing.Point(139, 150)
        Me.cbMethods.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.cbMethods.Name = "cbMethods"
        Me.cbMethods.Size = New System.Drawing.Size(247, 24)
        Me.cbMethods.TabIndex = 7
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(17, 154)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(107, 17)
        Me.Label10.TabIndex = 6
        Me.Label10.Text = "Betaal methode"
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(17, 114)
        Me.Label9.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(85, 17)
        Me.Label9.TabIndex = 5
        Me.Label9.Text = "Reservering"
        '
        'txtReservation
        '
        Me.txtReservation.BackColor = System.Drawing.Color.White
        Me.txtReservation.Location = New System.Drawing.Point(139, 111)
        Me.txtReservation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReservation.Name = "txtReservation"
        Me.txtReservation.ReadOnly = True
        Me.txtReservation.Size = New System.Drawing.Size(380, 22)
        Me.txtReservation.TabIndex = 4
        '
        'txtInvoice
        '
        Me.txtInvoice.BackColor = System.Drawing.Color.White
        Me.txtInvoice.Location = New System.Drawing.Point(139, 66)
        Me.txtInvoice.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtInvoice.Name = "txtInvoice"
        Me.txtInvoice.ReadOnly = True
        Me.txtInvoice.Size = New System.Drawing.Size(135, 22)
        Me.txtInvoice.TabIndex = 3
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(17, 70)
        Me.Label8.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(56, 17)
        Me.Label8.TabIndex = 2
        Me.Label8.Text = "Factuur"
        '
        'txtCustomer
        '
        Me.txtCustomer.BackColor = System.Drawing.Color.White
        Me.txtCustomer.Location = New System.Drawing.Point(75, 20)
        Me.txtCustomer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.ReadOnly = True
        Me.txtCustomer.Size = New System.Drawing.Size(444, 22)
        Me.txtCustomer.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(17, 22)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 17)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Klant"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPrint, Me.btPreview, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.txtID, Me.ToolStripSeparator1, Me.btFirst, Me.btPrevious, Me.btNext, Me.btLast, Me.ToolStripSeparator3, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(672, 39)
        Me.ToolStrip1.TabIndex = 28
        Me.ToolStrip1.Text = "ToolStrip1"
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
        Me.btPreview.Image = My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 36)
        Me.ToolStripLabel1.Text = "ID : "
        '
        'txtID
        '
        Me.txtID.BackColor = System.Drawing.Color.White
        Me.txtID.Name = "txtID"
        Me.txtID.ReadOnly = True
        Me.txtID.Size = New System.Drawing.Size(199, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btFirst
        '
        Me.btFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btFirst.Image = My.Resources.Resources.first_32
        Me.btFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btFirst.Name = "btFirst"
        Me.btFirst.Size = New System.Drawing.Size(36, 36)
        Me.btFirst.Text = "Eerste"
        '
        'btPrevious
        '
        Me.btPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrevious.Image = My.Resources.Resources.previous_32
        Me.btPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrevious.Name = "btPrevious"
        Me.btPrevious.Size = New System.Drawing.Size(36, 36)
        Me.btPrevious.Text = "vorige"
        '
        'btNext
        '
        Me.btNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btNext.Image = My.Resources.Resources.next_32
        Me.btNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btNext.Name = "btNext"
        Me.btNext.Size = New System.Drawing.Size(36, 36)
        Me.btNext.Text = "Volgende"
        '
        'btLast
        '
        Me.btLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btLast.Image = My.Resources.Resources.last_32
        Me.btLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btLast.Name = "btLast"
        Me.btLast.Size = New System.Drawing.Size(36, 36)
        Me.btLast.Text = "Laatste"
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
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'frmCreatePayment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(672, 684)
        Me.ControlBox = False
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.txtPaperid)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtMessage2)
        Me.Controls.Add(Me.txtMessage1)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtDate)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblCurrency)
        Me.Controls.Add(Me.txtSUM)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtAccount)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.KeyPreview = True
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmCreatePayment"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Betaling toekennen"
        Me.TopMost = True
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblCurrency As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents cbMethods As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtReservation As System.Windows.Forms.TextBox
    Friend WithEvents txtInvoice As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btReservation As System.Windows.Forms.Button
    Friend WithEvents btInvoice As System.Windows.Forms.Button
    Friend WithEvents btCustomer As System.Windows.Forms.Button
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents txtInvoiceSum As System.Windows.Forms.TextBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Public WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Public WithEvents txtID As System.Windows.Forms.ToolStripTextBox
    Public WithEvents btFirst As System.Windows.Forms.ToolStripButton
    Public WithEvents btPrevious As System.Windows.Forms.ToolStripButton
    Public WithEvents btNext As System.Windows.Forms.ToolStripButton
    Public WithEvents btLast As System.Windows.Forms.ToolStripButton
    Public WithEvents txtAccount As System.Windows.Forms.TextBox
    Public WithEvents txtSUM As System.Windows.Forms.TextBox
    Public WithEvents txtDate As System.Windows.Forms.TextBox
    Public WithEvents txtMessage1 As System.Windows.Forms.TextBox
    Public WithEvents txtMessage2 As System.Windows.Forms.TextBox
    Public WithEvents txtPaperid As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents txtCustomerAccount As System.Windows.Forms.TextBox
    Public WithEvents ckhSaveAccount As System.Windows.Forms.CheckBox
End Class
