<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProductForReservation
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProductForReservation))
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.lstobjects = New System.Windows.Forms.ListBox
        Me.txtDescription = New System.Windows.Forms.TextBox
        Me.nmQTY = New C1.Win.C1Input.C1NumericEdit
        Me.nmPrice = New C1.Win.C1Input.C1NumericEdit
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btCanel = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.btSelectProduct = New System.Windows.Forms.ToolStripButton
        CType(Me.nmQTY, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmPrice, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(10, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 33
        Me.Label1.Text = "Product"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(10, 86)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(37, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Text = "Aantal"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(182, 88)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(26, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Prijs"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(10, 124)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(198, 13)
        Me.Label4.TabIndex = 36
        Me.Label4.Text = "Beschikbare objecten (bezette objecten)"
        '
        'lstobjects
        '
        Me.lstobjects.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.lstobjects.FormattingEnabled = True
        Me.lstobjects.Location = New System.Drawing.Point(0, 143)
        Me.lstobjects.MultiColumn = True
        Me.lstobjects.Name = "lstobjects"
        Me.lstobjects.ScrollAlwaysVisible = True
        Me.lstobjects.Size = New System.Drawing.Size(770, 316)
        Me.lstobjects.TabIndex = 37
        '
        'txtDescription
        '
        Me.txtDescription.Location = New System.Drawing.Point(60, 49)
        Me.txtDescription.Name = "txtDescription"
        Me.txtDescription.Size = New System.Drawing.Size(316, 20)
        Me.txtDescription.TabIndex = 38
        '
        'nmQTY
        '
        Me.nmQTY.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmQTY.DataType = GetType(Double)
        Me.nmQTY.Location = New System.Drawing.Point(60, 86)
        Me.nmQTY.Name = "nmQTY"
        Me.nmQTY.Size = New System.Drawing.Size(76, 18)
        Me.nmQTY.TabIndex = 39
        Me.nmQTY.Tag = Nothing
        Me.nmQTY.Value = 1.0R
        Me.nmQTY.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmQTY.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'nmPrice
        '
        Me.nmPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.nmPrice.DataType = GetType(Double)
        Me.nmPrice.FormatType = C1.Win.C1Input.FormatTypeEnum.Currency
        Me.nmPrice.Location = New System.Drawing.Point(215, 88)
        Me.nmPrice.Name = "nmPrice"
        Me.nmPrice.Size = New System.Drawing.Size(149, 18)
        Me.nmPrice.TabIndex = 40
        Me.nmPrice.Tag = Nothing
        Me.nmPrice.Value = 1.0R
        Me.nmPrice.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.nmPrice.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZenneRo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelectProduct, Me.ToolStripSeparator1, Me.btOK, Me.btCanel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(770, 39)
        Me.ToolStrip1.TabIndex = 42
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.ZenneRo.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCanel
        '
        Me.btCanel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCanel.Image = Global.ZenneRo.My.Resources.Resources.cancel_32
        Me.btCanel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCanel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCanel.Name = "btCanel"
        Me.btCanel.Size = New System.Drawing.Size(36, 36)
        Me.btCanel.Text = "Annuleren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btSelectProduct
        '
        Me.btSelectProduct.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectProduct.Image = Global.ZenneRo.My.Resources.Resources.products_32
        Me.btSelectProduct.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectProduct.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectProduct.Name = "btSelectProduct"
        Me.btSelectProduct.Size = New System.Drawing.Size(36, 36)
        Me.btSelectProduct.Text = "Selecteer product"
        '
        'frmProductForReservation
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(770, 459)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.nmPrice)
        Me.Controls.Add(Me.nmQTY)
        Me.Controls.Add(Me.txtDescription)
        Me.Controls.Add(Me.lstobjects)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProductForReservation"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Product toevoegen aan reservering"
        CType(Me.nmQTY, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmPrice, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lstobjects As System.Windows.Forms.ListBox
    Friend WithEvents txtDescription As System.Windows.Forms.TextBox
    Friend WithEvents nmQTY As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents nmPrice As C1.Win.C1Input.C1NumericEdit
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCanel As System.Windows.Forms.ToolStripButton
    Friend WithEvents btSelectProduct As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
End Class
