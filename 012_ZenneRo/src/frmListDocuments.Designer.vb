<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmListDocuments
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmListDocuments))
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btPeriod = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtPeriod = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPrintPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btCustomer = New System.Windows.Forms.ToolStripButton()
        Me.btReservation = New System.Windows.Forms.ToolStripButton()
        Me.btdocument = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.Panel1 = New System.Windows.Forms.Panel()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vs.AllowEditing = False
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(1331, 763)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.TabIndex = 21
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZenneRo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btPeriod, Me.ToolStripLabel1, Me.txtPeriod, Me.ToolStripSeparator1, Me.btPrint, Me.btPrintPreview, Me.ToolStripSeparator2, Me.btCustomer, Me.btReservation, Me.btdocument, Me.ToolStripSeparator3, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1331, 39)
        Me.ToolStrip1.TabIndex = 22
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btPeriod
        '
        Me.btPeriod.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPeriod.Image = Global.ZenneRo.My.Resources.Resources.kalender_32
        Me.btPeriod.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPeriod.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPeriod.Name = "btPeriod"
        Me.btPeriod.Size = New System.Drawing.Size(36, 36)
        Me.btPeriod.Text = "Selecteer datum/periode"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(66, 36)
        Me.ToolStripLabel1.Text = "Periode :"
        '
        'txtPeriod
        '
        Me.txtPeriod.BackColor = System.Drawing.Color.White
        Me.txtPeriod.Name = "txtPeriod"
        Me.txtPeriod.ReadOnly = True
        Me.txtPeriod.Size = New System.Drawing.Size(199, 39)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = Global.ZenneRo.My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'btPrintPreview
        '
        Me.btPrintPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintPreview.Image = Global.ZenneRo.My.Resources.Resources.preview_32
        Me.btPrintPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintPreview.Name = "btPrintPreview"
        Me.btPrintPreview.Size = New System.Drawing.Size(36, 36)
        Me.btPrintPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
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
        Me.btReservation.Text = "Reservering"
        '
        'btdocument
        '
        Me.btdocument.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btdocument.Image = Global.ZenneRo.My.Resources.Resources.viewdocument_32
        Me.btdocument.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btdocument.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btdocument.Name = "btdocument"
        Me.btdocument.Size = New System.Drawing.Size(36, 36)
        Me.btdocument.Text = "Toon document"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = Global.ZenneRo.My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vs)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1331, 763)
        Me.Panel1.TabIndex = 23
        '
        'frmListDocuments
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1331, 802)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmListDocuments"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Gemaakte documenten"
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPeriod As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtPeriod As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPrintPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents btReservation As System.Windows.Forms.ToolStripButton
    Friend WithEvents btdocument As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
End Class
