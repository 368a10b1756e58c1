<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCarPlateRecognition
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCarPlateRecognition))
        Me.vsCamera = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.lstAlways = New System.Windows.Forms.ListBox()
        Me.ToolStrip8 = New System.Windows.Forms.ToolStrip()
        Me.btAddDefaultProduct = New System.Windows.Forms.ToolStripButton()
        Me.btDeletedefaultproduct = New System.Windows.Forms.ToolStripButton()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lstallowed = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.npArrival = New System.Windows.Forms.NumericUpDown()
        Me.npdeparture = New System.Windows.Forms.NumericUpDown()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.chkExxternalcontroller = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.vsCamera, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox16.SuspendLayout()
        Me.ToolStrip8.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.npArrival, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.npdeparture, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vsCamera
        '
        Me.vsCamera.AllowDelete = True
        Me.vsCamera.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsCamera.ColumnInfo = resources.GetString("vsCamera.ColumnInfo")
        Me.vsCamera.ExtendLastCol = True
        Me.vsCamera.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vsCamera.Location = New System.Drawing.Point(15, 66)
        Me.vsCamera.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vsCamera.Name = "vsCamera"
        Me.vsCamera.Rows.Count = 3
        Me.vsCamera.Rows.DefaultSize = 17
        Me.vsCamera.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsCamera.ShowCursor = True
        Me.vsCamera.Size = New System.Drawing.Size(868, 104)
        Me.vsCamera.StyleInfo = resources.GetString("vsCamera.StyleInfo")
        Me.vsCamera.TabIndex = 2
        Me.vsCamera.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(67, 17)
        Me.Label1.TabIndex = 7
        Me.Label1.Text = "Camera's"
        '
        'GroupBox16
        '
        Me.GroupBox16.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox16.Controls.Add(Me.lstAlways)
        Me.GroupBox16.Controls.Add(Me.ToolStrip8)
        Me.GroupBox16.Location = New System.Drawing.Point(15, 229)
        Me.GroupBox16.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox16.Name = "GroupBox16"
        Me.GroupBox16.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox16.Size = New System.Drawing.Size(597, 532)
        Me.GroupBox16.TabIndex = 60
        Me.GroupBox16.TabStop = False
        Me.GroupBox16.Text = "Altijd toegelaten nummerplaten"
        '
        'lstAlways
        '
        Me.lstAlways.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstAlways.FormattingEnabled = True
        Me.lstAlways.ItemHeight = 16
        Me.lstAlways.Location = New System.Drawing.Point(4, 46)
        Me.lstAlways.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstAlways.MultiColumn = True
        Me.lstAlways.Name = "lstAlways"
        Me.lstAlways.Size = New System.Drawing.Size(589, 482)
        Me.lstAlways.TabIndex = 4
        '
        'ToolStrip8
        '
        Me.ToolStrip8.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip8.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip8.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btAddDefaultProduct, Me.btDeletedefaultproduct})
        Me.ToolStrip8.Location = New System.Drawing.Point(4, 19)
        Me.ToolStrip8.Name = "ToolStrip8"
        Me.ToolStrip8.Size = New System.Drawing.Size(589, 27)
        Me.ToolStrip8.TabIndex = 3
        Me.ToolStrip8.Text = "ToolStrip8"
        '
        'btAddDefaultProduct
        '
        Me.btAddDefaultProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btAddDefaultProduct.Image = Global.EvleVan.My.Resources.Resources.new_32
        Me.btAddDefaultProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btAddDefaultProduct.Name = "btAddDefaultProduct"
        Me.btAddDefaultProduct.Size = New System.Drawing.Size(24, 24)
        Me.btAddDefaultProduct.Text = "Nieuw"
        '
        'btDeletedefaultproduct
        '
        Me.btDeletedefaultproduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeletedefaultproduct.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.btDeletedefaultproduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeletedefaultproduct.Name = "btDeletedefaultproduct"
        Me.btDeletedefaultproduct.Size = New System.Drawing.Size(24, 24)
        Me.btDeletedefaultproduct.Text = "Verwijderen"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lstallowed)
        Me.GroupBox1.Location = New System.Drawing.Point(916, 52)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(317, 710)
        Me.GroupBox1.TabIndex = 61
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Nummerplaten in toegelaten lijst."
        '
        'lstallowed
        '
        Me.lstallowed.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstallowed.FormattingEnabled = True
        Me.lstallowed.ItemHeight = 16
        Me.lstallowed.Location = New System.Drawing.Point(4, 19)
        Me.lstallowed.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstallowed.MultiColumn = True
        Me.lstallowed.Name = "lstallowed"
        Me.lstallowed.Size = New System.Drawing.Size(309, 687)
        Me.lstallowed.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 177)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(88, 17)
        Me.Label2.TabIndex = 62
        Me.Label2.Text = "Aankomsttijd"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 199)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(72, 17)
        Me.Label3.TabIndex = 63
        Me.Label3.Text = "Vertrektijd"
        '
        'npArrival
        '
        Me.npArrival.Location = New System.Drawing.Point(109, 175)
        Me.npArrival.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.npArrival.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.npArrival.Name = "npArrival"
        Me.npArrival.Size = New System.Drawing.Size(68, 22)
        Me.npArrival.TabIndex = 64
        '
        'npdeparture
        '
        Me.npdeparture.Location = New System.Drawing.Point(111, 202)
        Me.npdeparture.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.npdeparture.Maximum = New Decimal(New Integer() {23, 0, 0, 0})
        Me.npdeparture.Name = "npdeparture"
        Me.npdeparture.Size = New System.Drawing.Size(68, 22)
        Me.npdeparture.TabIndex = 65
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(183, 177)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(29, 17)
        Me.Label4.TabIndex = 66
        Me.Label4.Text = "uur"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(183, 202)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(29, 17)
        Me.Label5.TabIndex = 67
        Me.Label5.Text = "uur"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtSave, Me.ToolStripSeparator1, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1276, 39)
        Me.ToolStrip1.TabIndex = 6
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = Global.EvleVan.My.Resources.Resources.save_32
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
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.EvleVan.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'chkExxternalcontroller
        '
        Me.chkExxternalcontroller.AutoSize = True
        Me.chkExxternalcontroller.Location = New System.Drawing.Point(260, 178)
        Me.chkExxternalcontroller.Name = "chkExxternalcontroller"
        Me.chkExxternalcontroller.Size = New System.Drawing.Size(260, 21)
        Me.chkExxternalcontroller.TabIndex = 68
        Me.chkExxternalcontroller.Text = "Externe Axis communicatie controller"
        Me.ToolTip1.SetToolTip(Me.chkExxternalcontroller, "Verhinderd dat presys zelf de nummerplaten synchoniseerd" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "met de axis camera's.")
        Me.chkExxternalcontroller.UseVisualStyleBackColor = True
        '
        'frmCarPlateRecognition
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1276, 772)
        Me.Controls.Add(Me.chkExxternalcontroller)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.npdeparture)
        Me.Controls.Add(Me.npArrival)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox16)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.vsCamera)
        Me.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.Name = "frmCarPlateRecognition"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Nummerplaat herklenning (Axis)"
        CType(Me.vsCamera, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.npArrival, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.npdeparture, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vsCamera As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox16 As System.Windows.Forms.GroupBox
    Friend WithEvents lstAlways As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip8 As System.Windows.Forms.ToolStrip
    Friend WithEvents btAddDefaultProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents btDeletedefaultproduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lstallowed As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents npArrival As System.Windows.Forms.NumericUpDown
    Friend WithEvents npdeparture As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents chkExxternalcontroller As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
