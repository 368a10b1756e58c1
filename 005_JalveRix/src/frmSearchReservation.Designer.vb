<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchReservation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchReservation))
        Me.vsRes = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.pnsearch = New System.Windows.Forms.Panel()
        Me.dtTill = New C1.Win.C1Input.C1DateEdit()
        Me.dtFrom = New C1.Win.C1Input.C1DateEdit()
        Me.btCalendar = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.chkAddYear = New System.Windows.Forms.CheckBox()
        Me.bthiddenok = New System.Windows.Forms.Button()
        Me.cbStatus = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtObject = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtNumber = New System.Windows.Forms.TextBox()
        Me.txtcustomer = New System.Windows.Forms.TextBox()
        Me.cbYear = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btreset = New System.Windows.Forms.ToolStripButton()
        Me.btcustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btsearchReservation = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.label5 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.vsRes, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnsearch.SuspendLayout()
        CType(Me.dtTill, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dtFrom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vsRes
        '
        Me.vsRes.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsRes.AllowEditing = False
        Me.vsRes.ColumnInfo = resources.GetString("vsRes.ColumnInfo")
        Me.vsRes.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsRes.FocusRect = C1.Win.C1FlexGrid.FocusRectEnum.Heavy
        Me.vsRes.KeyActionEnter = C1.Win.C1FlexGrid.KeyActionEnum.None
        Me.vsRes.Location = New System.Drawing.Point(0, 0)
        Me.vsRes.MinimumSize = New System.Drawing.Size(503, 375)
        Me.vsRes.Name = "vsRes"
        Me.vsRes.Rows.Count = 1
        Me.vsRes.Rows.DefaultSize = 17
        Me.vsRes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsRes.Size = New System.Drawing.Size(529, 375)
        Me.vsRes.TabIndex = 36
        Me.vsRes.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'pnsearch
        '
        Me.pnsearch.Controls.Add(Me.dtTill)
        Me.pnsearch.Controls.Add(Me.dtFrom)
        Me.pnsearch.Controls.Add(Me.btCalendar)
        Me.pnsearch.Controls.Add(Me.Label7)
        Me.pnsearch.Controls.Add(Me.chkAddYear)
        Me.pnsearch.Controls.Add(Me.bthiddenok)
        Me.pnsearch.Controls.Add(Me.cbStatus)
        Me.pnsearch.Controls.Add(Me.Label6)
        Me.pnsearch.Controls.Add(Me.txtObject)
        Me.pnsearch.Controls.Add(Me.Label3)
        Me.pnsearch.Controls.Add(Me.txtNumber)
        Me.pnsearch.Controls.Add(Me.txtcustomer)
        Me.pnsearch.Controls.Add(Me.cbYear)
        Me.pnsearch.Controls.Add(Me.Label4)
        Me.pnsearch.Controls.Add(Me.Label2)
        Me.pnsearch.Controls.Add(Me.Label1)
        Me.pnsearch.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnsearch.Location = New System.Drawing.Point(0, 39)
        Me.pnsearch.Name = "pnsearch"
        Me.pnsearch.Size = New System.Drawing.Size(532, 196)
        Me.pnsearch.TabIndex = 49
        '
        'dtTill
        '
        Me.dtTill.AllowSpinLoop = False
        Me.dtTill.BackColor = System.Drawing.Color.White
        Me.dtTill.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.dtTill.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtTill.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtTill.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtTill.Calendar.ShowClearButton = False
        Me.dtTill.Calendar.ShowToday = True
        Me.dtTill.Calendar.ShowWeekNumbers = True
        Me.dtTill.Calendar.TodayText = "&Vandaag"
        Me.dtTill.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.dtTill.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010
        Me.dtTill.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtTill.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.dtTill.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtTill.Location = New System.Drawing.Point(130, 60)
        Me.dtTill.Name = "dtTill"
        Me.dtTill.Size = New System.Drawing.Size(222, 20)
        Me.dtTill.TabIndex = 77
        Me.dtTill.Tag = Nothing
        Me.dtTill.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010
        '
        'dtFrom
        '
        Me.dtFrom.AllowSpinLoop = False
        Me.dtFrom.BackColor = System.Drawing.Color.White
        Me.dtFrom.BorderColor = System.Drawing.SystemColors.WindowFrame
        Me.dtFrom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.dtFrom.Calendar.CalendarDimensions = New System.Drawing.Size(3, 1)
        Me.dtFrom.Calendar.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.dtFrom.Calendar.ShowClearButton = False
        Me.dtFrom.Calendar.ShowToday = True
        Me.dtFrom.Calendar.ShowWeekNumbers = True
        Me.dtFrom.Calendar.TodayText = "&Vandaag"
        Me.dtFrom.Calendar.VisualStyle = C1.Win.C1Input.VisualStyle.Office2010Blue
        Me.dtFrom.Calendar.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010
        Me.dtFrom.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dtFrom.FormatType = C1.Win.C1Input.FormatTypeEnum.ShortDate
        Me.dtFrom.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.dtFrom.Location = New System.Drawing.Point(130, 36)
        Me.dtFrom.Name = "dtFrom"
        Me.dtFrom.Size = New System.Drawing.Size(222, 20)
        Me.dtFrom.TabIndex = 76
        Me.dtFrom.Tag = Nothing
        Me.dtFrom.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2010
        '
        'btCalendar
        '
        Me.btCalendar.Image = My.Resources.Resources.kalender_32
        Me.btCalendar.Location = New System.Drawing.Point(366, 36)
        Me.btCalendar.Name = "btCalendar"
        Me.btCalendar.Size = New System.Drawing.Size(52, 42)
        Me.btCalendar.TabIndex = 75
        Me.btCalendar.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(27, 47)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(97, 13)
        Me.Label7.TabIndex = 60
        Me.Label7.Text = "Begindatum tussen"
        '
        'chkAddYear
        '
        Me.chkAddYear.AutoSize = True
        Me.chkAddYear.Location = New System.Drawing.Point(245, 12)
        Me.chkAddYear.Margin = New System.Windows.Forms.Padding(2, 3, 2, 3)
        Me.chkAddYear.Name = "chkAddYear"
        Me.chkAddYear.Size = New System.Drawing.Size(78, 17)
        Me.chkAddYear.TabIndex = 59
        Me.chkAddYear.Text = "+ extra jaar"
        Me.chkAddYear.UseVisualStyleBackColor = True
        '
        'bthiddenok
        '
        Me.bthiddenok.Location = New System.Drawing.Point(519, 0)
        Me.bthiddenok.Name = "bthiddenok"
        Me.bthiddenok.Size = New System.Drawing.Size(1, 1)
        Me.bthiddenok.TabIndex = 58
        Me.bthiddenok.TabStop = False
        Me.bthiddenok.UseVisualStyleBackColor = True
        '
        'cbStatus
        '
        Me.cbStatus.FormattingEnabled = True
        Me.cbStatus.Location = New System.Drawing.Point(114, 164)
        Me.cbStatus.Name = "cbStatus"
        Me.cbStatus.Size = New System.Drawing.Size(218, 21)
        Me.cbStatus.TabIndex = 57
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(27, 168)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(37, 13)
        Me.Label6.TabIndex = 56
        Me.Label6.Text = "Status"
        '
        'txtObject
        '
        Me.txtObject.Location = New System.Drawing.Point(114, 138)
        Me.txtObject.Name = "txtObject"
        Me.txtObject.Size = New System.Drawing.Size(84, 20)
        Me.txtObject.TabIndex = 55
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 13)
        Me.Label3.TabIndex = 54
        Me.Label3.Text = "Object"
        '
        'txtNumber
        '
        Me.txtNumber.Location = New System.Drawing.Point(114, 83)
        Me.txtNumber.Name = "txtNumber"
        Me.txtNumber.Size = New System.Drawing.Size(85, 20)
        Me.txtNumber.TabIndex = 53
        '
        'txtcustomer
        '
        Me.txtcustomer.BackColor = System.Drawing.Color.White
        Me.txtcustomer.Location = New System.Drawing.Point(114, 109)
        Me.txtcustomer.Name = "txtcustomer"
        Me.txtcustomer.Size = New System.Drawing.Size(271, 20)
        Me.txtcustomer.TabIndex = 52
        '
        'cbYear
        '
        Me.cbYear.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbYear.FormattingEnabled = True
        Me.cbYear.Location = New System.Drawing.Point(114, 10)
        Me.cbYear.Name = "cbYear"
        Me.cbYear.Size = New System.Drawing.Size(122, 21)
        Me.cbYear.TabIndex = 51
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(27, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(46, 13)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "Nummer"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 112)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 13)
        Me.Label2.TabIndex = 49
        Me.Label2.Text = "Klant"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 12)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 13)
        Me.Label1.TabIndex = 48
        Me.Label1.Text = "Jaar/periode"
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 235)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 366)
        Me.Splitter1.TabIndex = 50
        Me.Splitter1.TabStop = False
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btreset, Me.btcustomer, Me.ToolStripSeparator1, Me.btsearchReservation, Me.ToolStripSeparator2, Me.label5, Me.ToolStripSeparator3, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(532, 39)
        Me.ToolStrip1.TabIndex = 48
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btreset
        '
        Me.btreset.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btreset.Image = My.Resources.Resources.refresh_32
        Me.btreset.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btreset.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btreset.Name = "btreset"
        Me.btreset.Size = New System.Drawing.Size(36, 36)
        Me.btreset.Text = "reset"
        '
        'btcustomer
        '
        Me.btcustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcustomer.Image = My.Resources.Resources.customer_32
        Me.btcustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcustomer.Name = "btcustomer"
        Me.btcustomer.Size = New System.Drawing.Size(36, 36)
        Me.btcustomer.Text = "klant"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btsearchReservation
        '
        Me.btsearchReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btsearchReservation.Image = My.Resources.Resources.find_32
        Me.btsearchReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btsearchReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btsearchReservation.Name = "btsearchReservation"
        Me.btsearchReservation.Size = New System.Drawing.Size(36, 36)
        Me.btsearchReservation.Text = "Zoek reservering"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'label5
        '
        Me.label5.Name = "label5"
        Me.label5.Size = New System.Drawing.Size(66, 36)
        Me.label5.Text = "Limit = 250"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vsRes)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(3, 235)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2, 2, 2, 2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(529, 366)
        Me.Panel1.TabIndex = 51
        '
        'frmSearchReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 601)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.pnsearch)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(539, 636)
        Me.Name = "frmSearchReservation"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Selecteer een reservering"
        CType(Me.vsRes, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnsearch.ResumeLayout(False)
        Me.pnsearch.PerformLayout()
        CType(Me.dtTill, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dtFrom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents vsRes As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents label5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Public WithEvents pnsearch As System.Windows.Forms.Panel
    Friend WithEvents cbStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtObject As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtcustomer As System.Windows.Forms.TextBox
    Friend WithEvents cbYear As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents btcustomer As System.Windows.Forms.ToolStripButton
    Public WithEvents btsearchReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents bthiddenok As System.Windows.Forms.Button
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents btreset As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkAddYear As System.Windows.Forms.CheckBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents dtTill As C1.Win.C1Input.C1DateEdit
    Public WithEvents dtFrom As C1.Win.C1Input.C1DateEdit
    Friend WithEvents btCalendar As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
