<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInOut))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.vsIN = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip2 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btReservationIN = New System.Windows.Forms.ToolStripButton()
        Me.btCustomer = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.btPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.SchermToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.btExport = New System.Windows.Forms.ToolStripButton()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.vsOut = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.brReservationOut = New System.Windows.Forms.ToolStripButton()
        Me.btCustomerOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrintOut = New System.Windows.Forms.ToolStripButton()
        Me.btPreviewOut = New System.Windows.Forms.ToolStripSplitButton()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.btExportOut = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSelectedDates = New System.Windows.Forms.ToolStripButton()
        Me.btbck = New System.Windows.Forms.ToolStripButton()
        Me.txtDate = New System.Windows.Forms.ToolStripTextBox()
        Me.btfwd = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btColumn = New System.Windows.Forms.ToolStripDropDownButton()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.btrefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.vsIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip2.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.vsOut, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Panel2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Panel3, 0, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 52)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(1305, 535)
        Me.TableLayoutPanel1.TabIndex = 35
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.vsIN)
        Me.Panel2.Controls.Add(Me.ToolStrip2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(4, 4)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1297, 259)
        Me.Panel2.TabIndex = 0
        '
        'vsIN
        '
        Me.vsIN.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsIN.ColumnInfo = resources.GetString("vsIN.ColumnInfo")
        Me.vsIN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsIN.Location = New System.Drawing.Point(0, 39)
        Me.vsIN.Margin = New System.Windows.Forms.Padding(4)
        Me.vsIN.Name = "vsIN"
        Me.vsIN.Rows.DefaultSize = 17
        Me.vsIN.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsIN.ShowCursor = True
        Me.vsIN.Size = New System.Drawing.Size(1297, 220)
        Me.vsIN.TabIndex = 1
        Me.vsIN.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip2
        '
        Me.ToolStrip2.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip2.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator1, Me.btReservationIN, Me.btCustomer, Me.ToolStripSeparator3, Me.btPrint, Me.btPreview, Me.btExport})
        Me.ToolStrip2.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip2.Name = "ToolStrip2"
        Me.ToolStrip2.Size = New System.Drawing.Size(1297, 39)
        Me.ToolStrip2.TabIndex = 0
        Me.ToolStrip2.Text = "ToolStrip2"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(83, 36)
        Me.ToolStripLabel1.Text = "Aankomers"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btReservationIN
        '
        Me.btReservationIN.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btReservationIN.Image = My.Resources.Resources.reservation_32
        Me.btReservationIN.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btReservationIN.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btReservationIN.Name = "btReservationIN"
        Me.btReservationIN.Size = New System.Drawing.Size(36, 36)
        Me.btReservationIN.Text = "Reservering"
        '
        'btCustomer
        '
        Me.btCustomer.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomer.Image = My.Resources.Resources.customer_32
        Me.btCustomer.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomer.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomer.Name = "btCustomer"
        Me.btCustomer.Size = New System.Drawing.Size(36, 36)
        Me.btCustomer.Text = "klant"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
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
        Me.btPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SchermToolStripMenuItem})
        Me.btPreview.Image = My.Resources.Resources.preview_32
        Me.btPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreview.Name = "btPreview"
        Me.btPreview.Size = New System.Drawing.Size(51, 36)
        Me.btPreview.Text = "Afdrukvoorbeeld"
        '
        'SchermToolStripMenuItem
        '
        Me.SchermToolStripMenuItem.Name = "SchermToolStripMenuItem"
        Me.SchermToolStripMenuItem.Size = New System.Drawing.Size(131, 26)
        Me.SchermToolStripMenuItem.Text = "scherm"
        '
        'btExport
        '
        Me.btExport.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExport.Image = My.Resources.Resources.excell_32
        Me.btExport.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExport.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(36, 36)
        Me.btExport.Text = "Export naar Excel"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.vsOut)
        Me.Panel3.Controls.Add(Me.ToolStrip3)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(4, 271)
        Me.Panel3.Margin = New System.Windows.Forms.Padding(4)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(1297, 260)
        Me.Panel3.TabIndex = 1
        '
        'vsOut
        '
        Me.vsOut.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.None
        Me.vsOut.ColumnInfo = resources.GetString("vsOut.ColumnInfo")
        Me.vsOut.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsOut.Location = New System.Drawing.Point(0, 39)
        Me.vsOut.Margin = New System.Windows.Forms.Padding(4)
        Me.vsOut.Name = "vsOut"
        Me.vsOut.Rows.DefaultSize = 17
        Me.vsOut.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsOut.ShowCursor = True
        Me.vsOut.Size = New System.Drawing.Size(1297, 221)
        Me.vsOut.TabIndex = 3
        Me.vsOut.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator5, Me.brReservationOut, Me.btCustomerOut, Me.ToolStripSeparator4, Me.btPrintOut, Me.btPreviewOut, Me.btExportOut})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(1297, 39)
        Me.ToolStrip3.TabIndex = 2
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(81, 36)
        Me.ToolStripLabel2.Text = "Vertrekkers"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 39)
        '
        'brReservationOut
        '
        Me.brReservationOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.brReservationOut.Image = My.Resources.Resources.reservation_32
        Me.brReservationOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.brReservationOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.brReservationOut.Name = "brReservationOut"
        Me.brReservationOut.Size = New System.Drawing.Size(36, 36)
        Me.brReservationOut.Text = "Reservering"
        '
        'btCustomerOut
        '
        Me.btCustomerOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCustomerOut.Image = My.Resources.Resources.customer_32
        Me.btCustomerOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCustomerOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCustomerOut.Name = "btCustomerOut"
        Me.btCustomerOut.Size = New System.Drawing.Size(36, 36)
        Me.btCustomerOut.Text = "klant"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(6, 39)
        '
        'btPrintOut
        '
        Me.btPrintOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrintOut.Image = My.Resources.Resources.print_32
        Me.btPrintOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrintOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrintOut.Name = "btPrintOut"
        Me.btPrintOut.Size = New System.Drawing.Size(36, 36)
        Me.btPrintOut.Text = "Afdrukken"
        '
        'btPreviewOut
        '
        Me.btPreviewOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPreviewOut.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.btPreviewOut.Image = My.Resources.Resources.preview_32
        Me.btPreviewOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPreviewOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPreviewOut.Name = "btPreviewOut"
        Me.btPreviewOut.Size = New System.Drawing.Size(51, 36)
        Me.btPreviewOut.Text = "Afdrukvoorbeeld"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(131, 26)
        Me.ToolStripMenuItem1.Text = "scherm"
        '
        'btExportOut
        '
        Me.btExportOut.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExportOut.Image = My.Resources.Resources.excell_32
        Me.btExportOut.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExportOut.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExportOut.Name = "btExportOut"
        Me.btExportOut.Size = New System.Drawing.Size(36, 36)
        Me.btExportOut.Text = "Export naar Excel"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSelectedDates, Me.btbck, Me.txtDate, Me.btfwd, Me.ToolStripSeparator2, Me.btColumn, Me.ToolStripSeparator6, Me.btrefresh, Me.ToolStripSeparator7, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1312, 39)
        Me.ToolStrip1.TabIndex = 34
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSelectedDates
        '
        Me.btSelectedDates.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectedDates.Image = My.Resources.Resources.kalender_32
        Me.btSelectedDates.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectedDates.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectedDates.Name = "btSelectedDates"
        Me.btSelectedDates.Size = New System.Drawing.Size(36, 36)
        Me.btSelectedDates.Text = "Selecteer datum/periode"
        '
        'btbck
        '
        Me.btbck.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btbck.Image = My.Resources.Resources.previous_32
        Me.btbck.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btbck.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btbck.Name = "btbck"
        Me.btbck.Size = New System.Drawing.Size(36, 36)
        Me.btbck.ToolTipText = "Terug"
        Me.btbck.Visible = False
        '
        'txtDate
        '
        Me.txtDate.BackColor = System.Drawing.Color.White
        Me.txtDate.Name = "txtDate"
        Me.txtDate.ReadOnly = True
        Me.txtDate.Size = New System.Drawing.Size(132, 39)
        '
        'btfwd
        '
        Me.btfwd.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btfwd.Image = My.Resources.Resources.next_32
        Me.btfwd.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btfwd.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btfwd.Name = "btfwd"
        Me.btfwd.Size = New System.Drawing.Size(36, 36)
        Me.btfwd.ToolTipText = "vooruit"
        Me.btfwd.Visible = False
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btColumn
        '
        Me.btColumn.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btColumn.Image = My.Resources.Resources.column_32
        Me.btColumn.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btColumn.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btColumn.Name = "btColumn"
        Me.btColumn.Size = New System.Drawing.Size(47, 36)
        Me.btColumn.Text = "Tonen/Verbergen van kolommen"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(6, 39)
        '
        'btrefresh
        '
        Me.btrefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btrefresh.Image = My.Resources.Resources.refresh_32
        Me.btrefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btrefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btrefresh.Name = "btrefresh"
        Me.btrefresh.Size = New System.Drawing.Size(36, 36)
        Me.btrefresh.Text = "Vernieuwen"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "ToolStripButton1"
        '
        'frmInOut
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1312, 645)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmInOut"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "In/Uit"
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.vsIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.vsOut, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSelectedDates As System.Windows.Forms.ToolStripButton
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents vsIN As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip2 As System.Windows.Forms.ToolStrip
    Friend WithEvents btPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents SchermToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btExport As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents btColumn As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents btReservationIN As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomer As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents txtDate As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents brReservationOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCustomerOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrintOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents btPreviewOut As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents btExportOut As System.Windows.Forms.ToolStripButton
    Friend WithEvents vsOut As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btrefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents btbck As System.Windows.Forms.ToolStripButton
    Friend WithEvents btfwd As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
End Class
