<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTicket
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTicket))
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.mnbtNew = New System.Windows.Forms.ToolStripButton
        Me.mnbtOpen = New System.Windows.Forms.ToolStripButton
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton
        Me.mnBTPreview = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtFirst = New System.Windows.Forms.ToolStripButton
        Me.mnbtPrevious = New System.Windows.Forms.ToolStripButton
        Me.lblticketid = New System.Windows.Forms.ToolStripLabel
        Me.mnbtNext = New System.Windows.Forms.ToolStripButton
        Me.mnbtLast = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtAdd = New System.Windows.Forms.ToolStripButton
        Me.cmdDeleteLine = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.mnbtShowCustomer = New System.Windows.Forms.ToolStripButton
        Me.mnbtReservation = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.lblstatus = New System.Windows.Forms.ToolStripLabel
        Me.btmnOK = New System.Windows.Forms.ToolStripButton
        Me.btmnCancel = New System.Windows.Forms.ToolStripButton
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.txtTotal = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cbPay = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.txtRef = New System.Windows.Forms.TextBox
        Me.txtDate = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.btChangeCustomer = New System.Windows.Forms.Button
        Me.lblCustomer = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.C1SizerLight1 = New C1.Win.C1Sizer.C1SizerLight(Me.components)
        Me.ToolStrip1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'chkPrint
        '
        Me.chkPrint.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.chkPrint.AutoSize = True
        Me.chkPrint.Location = New System.Drawing.Point(19, 545)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(173, 17)
        Me.chkPrint.TabIndex = 12
        Me.chkPrint.Text = "Print ticket bij afsluiten via ""ok"""
        Me.chkPrint.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew, Me.mnbtOpen, Me.mnbtSave, Me.ToolStripSeparator1, Me.mnbtPrint, Me.mnBTPreview, Me.ToolStripSeparator2, Me.mnbtFirst, Me.mnbtPrevious, Me.lblticketid, Me.mnbtNext, Me.mnbtLast, Me.ToolStripSeparator3, Me.mnbtAdd, Me.cmdDeleteLine, Me.ToolStripSeparator4, Me.mnbtShowCustomer, Me.mnbtReservation, Me.ToolStripSeparator5, Me.lblstatus, Me.btmnOK, Me.btmnCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(664, 39)
        Me.ToolStrip1.TabIndex = 15
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtNew
        '
        Me.mnbtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNew.Image = My.Resources.Resources.new_32
        Me.mnbtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNew.Name = "mnbtNew"
        Me.mnbtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNew.Text = "Nieuw"
        '
        'mnbtOpen
        '
        Me.mnbtOpen.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtOpen.Image = My.Resources.Resources.open_32
        Me.mnbtOpen.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtOpen.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtOpen.Name = "mnbtOpen"
        Me.mnbtOpen.Size = New System.Drawing.Size(36, 36)
        Me.mnbtOpen.Text = "Open"
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Bewaren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.Image = My.Resources.Resources.print_32
        Me.mnbtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrint.Text = "Afdrukken"
        '
        'mnBTPreview
        '
        Me.mnBTPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTPreview.Image = My.Resources.Resources.preview_32
        Me.mnBTPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTPreview.Name = "mnBTPreview"
        Me.mnBTPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnBTPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtFirst
        '
        Me.mnbtFirst.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtFirst.Image = My.Resources.Resources.first_32
        Me.mnbtFirst.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtFirst.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtFirst.Name = "mnbtFirst"
        Me.mnbtFirst.Size = New System.Drawing.Size(36, 36)
        Me.mnbtFirst.Text = "Eerste"
        '
        'mnbtPrevious
        '
        Me.mnbtPrevious.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrevious.Image = My.Resources.Resources.previous_32
        Me.mnbtPrevious.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrevious.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrevious.Name = "mnbtPrevious"
        Me.mnbtPrevious.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrevious.Text = "Vorige"
        '
        'lblticketid
        '
        Me.lblticketid.AutoSize = False
        Me.lblticketid.Name = "lblticketid"
        Me.lblticketid.Size = New System.Drawing.Size(75, 22)
        Me.lblticketid.Text = "0"
        '
        'mnbtNext
        '
        Me.mnbtNext.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtNext.Image = My.Resources.Resources.next_32
        Me.mnbtNext.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtNext.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtNext.Name = "mnbtNext"
        Me.mnbtNext.Size = New System.Drawing.Size(36, 36)
        Me.mnbtNext.Text = "Volgende"
        '
        'mnbtLast
        '
        Me.mnbtLast.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtLast.Image = My.Resources.Resources.last_32
        Me.mnbtLast.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtLast.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtLast.Name = "mnbtLast"
        Me.mnbtLast.Size = New System.Drawing.Size(36, 36)
        Me.mnbtLast.Text = "Laatste"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtAdd
        '
        Me.mnbtAdd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtAdd.Image = My.Resources.Resources.products_32
        Me.mnbtAdd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtAdd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtAdd.Name = "mnbtAdd"
        Me.mnbtAdd.Size = New System.Drawing.Size(36, 36)
        Me.mnbtAdd.Text = "Product Toevoegen"
        Me.mnbtAdd.ToolTipText = "Product toevoegen"
        '
        'cmdDeleteLine
        '
        Me.cmdDeleteLine.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.cmdDeleteLine.Image = My.Resources.Resources.waste_32
        Me.cmdDeleteLine.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.cmdDeleteLine.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.cmdDeleteLine.Name = "cmdDeleteLine"
        Me.cmdDeleteLine.Size = New System.Drawing.Size(36, 36)
        Me.cmdDeleteLine.Text = "Lijn(en) verwijderen"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'mnbtShowCustomer
        '
        Me.mnbtShowCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtShowCustomer.Image = My.Resources.Resources.customer_32
        Me.mnbtShowCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtShowCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtShowCustomer.Name = "mnbtShowCustomer"
        Me.mnbtShowCustomer.Size = New System.Drawing.Size(36, 36)
        Me.mnbtShowCustomer.Text = "Klant"
        Me.mnbtShowCustomer.ToolTipText = "Open klantenfiche"
        '
        'mnbtReservation
        '
        Me.mnbtReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtReservation.Image = My.Resources.Resources.reservation_32
        Me.mnbtReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtReservation.Name = "mnbtReservation"
        Me.mnbtReservation.Size = New System.Drawing.Size(36, 36)
        Me.mnbtReservation.Text = "reservering"
        Me.mnbtReservation.ToolTipText = "Open reservatiescherm"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'lblstatus
        '
        Me.lblstatus.ForeColor = System.Drawing.Color.Red
        Me.lblstatus.Name = "lblstatus"
        Me.lblstatus.Size = New System.Drawing.Size(0, 36)
        '
        'btmnOK
        '
        Me.btmnOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnOK.Image = My.Resources.Resources.ok_32
        Me.btmnOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnOK.Name = "btmnOK"
        Me.btmnOK.Size = New System.Drawing.Size(36, 36)
        Me.btmnOK.Text = "OK"
        '
        'btmnCancel
        '
        Me.btmnCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btmnCancel.Image = My.Resources.Resources.cancel_32
        Me.btmnCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btmnCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btmnCancel.Name = "btmnCancel"
        Me.btmnCancel.Size = New System.Drawing.Size(36, 36)
        Me.btmnCancel.Text = "Annuleren"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.chkPrint)
        Me.Panel2.Controls.Add(Me.txtTotal)
        Me.Panel2.Controls.Add(Me.Label5)
        Me.Panel2.Controls.Add(Me.cbPay)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.vs)
        Me.Panel2.Controls.Add(Me.txtRef)
        Me.Panel2.Controls.Add(Me.txtDate)
        Me.Panel2.Controls.Add(Me.Label2)
        Me.Panel2.Controls.Add(Me.Label1)
        Me.Panel2.Controls.Add(Me.btChangeCustomer)
        Me.Panel2.Controls.Add(Me.lblCustomer)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(664, 575)
        Me.Panel2.TabIndex = 16
        '
        'txtTotal
        '
        Me.txtTotal.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.txtTotal.BackColor = System.Drawing.Color.White
        Me.txtTotal.Location = New System.Drawing.Point(471, 518)
        Me.txtTotal.Name = "txtTotal"
        Me.txtTotal.ReadOnly = True
        Me.txtTotal.Size = New System.Drawing.Size(84, 20)
        Me.txtTotal.TabIndex = 44
        '
        'Label5
        '
        Me.Label5.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(386, 518)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(43, 13)
        Me.Label5.TabIndex = 43
        Me.Label5.Text = "Totaal :"
        '
        'cbPay
        '
        Me.cbPay.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cbPay.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbPay.FormattingEnabled = True
        Me.cbPay.Location = New System.Drawing.Point(95, 518)
        Me.cbPay.Name = "cbPay"
        Me.cbPay.Size = New System.Drawing.Size(158, 21)
        Me.cbPay.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 524)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(65, 13)
        Me.Label3.TabIndex = 41
        Me.Label3.Text = "Betaling met"
        '
        'vs
        '
        Me.vs.AllowDelete = True
        Me.vs.AllowResizing = C1.Win.C1FlexGrid.AllowResizingEnum.None
        Me.vs.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vs.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Location = New System.Drawing.Point(15, 105)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vs.Size = New System.Drawing.Size(635, 397)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.TabIndex = 40
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'txtRef
        '
        Me.txtRef.BackColor = System.Drawing.Color.White
        Me.txtRef.Location = New System.Drawing.Point(15, 68)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(270, 20)
        Me.txtRef.TabIndex = 39
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.Location = New System.Drawing.Point(56, 9)
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(111, 20)
        Me.txtDate.TabIndex = 38
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 52)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Referentie"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "Datum"
        '
        'btChangeCustomer
        '
        Me.btChangeCustomer.Image = My.Resources.Resources.customer_32
        Me.btChangeCustomer.Location = New System.Drawing.Point(536, 52)
        Me.btChangeCustomer.Name = "btChangeCustomer"
        Me.btChangeCustomer.Size = New System.Drawing.Size(44, 36)
        Me.btChangeCustomer.TabIndex = 35
        Me.btChangeCustomer.UseVisualStyleBackColor = True
        '
        'lblCustomer
        '
        Me.lblCustomer.BackColor = System.Drawing.Color.White
        Me.lblCustomer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblCustomer.Location = New System.Drawing.Point(338, 12)
        Me.lblCustomer.Name = "lblCustomer"
        Me.lblCustomer.Size = New System.Drawing.Size(242, 76)
        Me.lblCustomer.TabIndex = 34
        Me.lblCustomer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(294, 12)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(31, 13)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Klant"
        '
        'C1SizerLight1
        '
        Me.C1SizerLight1.SetAutoResize(Me, True)
        '
        'frmTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(664, 614)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTicket"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rekeningen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1SizerLight1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnbtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtOpen As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtFirst As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPrevious As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblticketid As System.Windows.Forms.ToolStripLabel
    Friend WithEvents mnbtNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtLast As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtAdd As System.Windows.Forms.ToolStripButton
    Friend WithEvents cmdDeleteLine As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnbtShowCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents lblstatus As System.Windows.Forms.ToolStripLabel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents txtTotal As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cbPay As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txtRef As System.Windows.Forms.TextBox
    Friend WithEvents txtDate As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btChangeCustomer As System.Windows.Forms.Button
    Friend WithEvents lblCustomer As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents btmnOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btmnCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1SizerLight1 As C1.Win.C1Sizer.C1SizerLight
End Class
