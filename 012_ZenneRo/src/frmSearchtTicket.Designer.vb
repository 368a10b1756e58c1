<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSearchtTicket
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSearchtTicket))
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.txtReservation = New System.Windows.Forms.TextBox
        Me.txtcustomer = New System.Windows.Forms.TextBox
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtBegin = New System.Windows.Forms.TextBox
        Me.dtEnd = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btSelectDates = New System.Windows.Forms.ToolStripButton
        Me.btCustomer = New System.Windows.Forms.ToolStripButton
        Me.btReservation = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btsearch = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btCancel = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(141, 135)
        Me.txtDescription.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(360, 22)
        Me.txtDescription.TabIndex = 42
        '
        'txtReservation
        '
        Me.txtReservation.AcceptsReturn = True
        Me.txtReservation.BackColor = System.Drawing.Color.White
        Me.txtReservation.Location = New System.Drawing.Point(143, 98)
        Me.txtReservation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtReservation.Name = "txtReservation"
        Me.txtReservation.ReadOnly = True
        Me.txtReservation.Size = New System.Drawing.Size(360, 22)
        Me.txtReservation.TabIndex = 40
        '
        'txtcustomer
        '
        Me.txtcustomer.BackColor = System.Drawing.Color.White
        Me.txtcustomer.Location = New System.Drawing.Point(143, 62)
        Me.txtcustomer.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.txtcustomer.Name = "txtcustomer"
        Me.txtcustomer.ReadOnly = True
        Me.txtcustomer.Size = New System.Drawing.Size(360, 22)
        Me.txtcustomer.TabIndex = 39
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vs.AllowEditing = False
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vs.MinimumSize = New System.Drawing.Size(669, 461)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 1
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vs.Size = New System.Drawing.Size(669, 503)
        Me.vs.TabIndex = 36
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(25, 139)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(51, 17)
        Me.Label5.TabIndex = 35
        Me.Label5.Text = "Inhoud"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(27, 102)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(85, 17)
        Me.Label3.TabIndex = 33
        Me.Label3.Text = "Reservering"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(27, 66)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 17)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Klant"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(27, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.TabIndex = 46
        Me.Label1.Text = "Periode"
        '
        'dtBegin
        '
        Me.dtBegin.BackColor = System.Drawing.Color.White
        Me.dtBegin.Location = New System.Drawing.Point(143, 18)
        Me.dtBegin.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtBegin.Name = "dtBegin"
        Me.dtBegin.ReadOnly = True
        Me.dtBegin.Size = New System.Drawing.Size(143, 22)
        Me.dtBegin.TabIndex = 47
        '
        'dtEnd
        '
        Me.dtEnd.AcceptsReturn = True
        Me.dtEnd.BackColor = System.Drawing.Color.White
        Me.dtEnd.Location = New System.Drawing.Point(348, 18)
        Me.dtEnd.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.dtEnd.Name = "dtEnd"
        Me.dtEnd.ReadOnly = True
        Me.dtEnd.Size = New System.Drawing.Size(159, 22)
        Me.dtEnd.TabIndex = 48
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(307, 12)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(21, 29)
        Me.Label4.TabIndex = 49
        Me.Label4.Text = "-"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZenneRo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelectDates, Me.btCustomer, Me.btReservation, Me.ToolStripSeparator1, Me.btsearch, Me.ToolStripSeparator2, Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(641, 39)
        Me.ToolStrip1.TabIndex = 50
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSelectDates
        '
        Me.btSelectDates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectDates.Image = Global.ZenneRo.My.Resources.Resources.kalender_32
        Me.btSelectDates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectDates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectDates.Name = "btSelectDates"
        Me.btSelectDates.Size = New System.Drawing.Size(36, 36)
        Me.btSelectDates.Text = "Datum(s) selecteren"
        '
        'btCustomer
        '
        Me.btCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomer.Image = Global.ZenneRo.My.Resources.Resources.customer_32
        Me.btCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(36, 36)
        Me.btCustomer.Text = "Klant"
        '
        'btReservation
        '
        Me.btReservation.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReservation.Image = Global.ZenneRo.My.Resources.Resources.reservation_32
        Me.btReservation.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReservation.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReservation.Name = "btReservation"
        Me.btReservation.Size = New System.Drawing.Size(36, 36)
        Me.btReservation.Text = "reservation"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btsearch
        '
        Me.btsearch.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btsearch.Image = Global.ZenneRo.My.Resources.Resources.find_32
        Me.btsearch.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btsearch.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btsearch.Name = "btsearch"
        Me.btsearch.Size = New System.Drawing.Size(36, 36)
        Me.btsearch.Text = "Zoeken"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.ZenneRo.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.ZenneRo.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.dtEnd)
        Me.Panel1.Controls.Add(Me.Label2)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Controls.Add(Me.dtBegin)
        Me.Panel1.Controls.Add(Me.txtcustomer)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.txtReservation)
        Me.Panel1.Controls.Add(Me.txtDescription)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(641, 185)
        Me.Panel1.TabIndex = 51
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.vs)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 224)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(641, 503)
        Me.Panel2.TabIndex = 52
        '
        'frmSearchtTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(641, 727)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSearchtTicket"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Opzoeken ticket"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents txtReservation As System.Windows.Forms.TextBox
    Friend WithEvents txtcustomer As System.Windows.Forms.TextBox
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtBegin As System.Windows.Forms.TextBox
    Friend WithEvents dtEnd As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSelectDates As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btsearch As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
End Class
