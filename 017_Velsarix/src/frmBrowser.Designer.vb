<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBrowser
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
        Me.C1StatusBar1 = New C1.Win.C1Ribbon.C1StatusBar()
        Me.lblstatus = New C1.Win.C1Ribbon.RibbonLabel()
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btHome = New System.Windows.Forms.ToolStripButton()
        Me.btRefresh = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btBack = New System.Windows.Forms.ToolStripButton()
        Me.btforward = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.txtAdress = New System.Windows.Forms.ToolStripTextBox()
        Me.tbGo = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btSpecial = New System.Windows.Forms.ToolStripDropDownButton()
        Me.CheckLicenceScriptToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.lblstatus)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 731)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.Size = New System.Drawing.Size(1060, 22)
        Me.C1StatusBar1.TabIndex = 1
        '
        'lblstatus
        '
        Me.lblstatus.ID = "lblstatus"
        Me.lblstatus.Text = "Status"
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 39)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.Size = New System.Drawing.Size(1060, 692)
        Me.WebBrowser1.TabIndex = 2
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btHome, Me.btRefresh, Me.ToolStripSeparator1, Me.btBack, Me.btforward, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.txtAdress, Me.tbGo, Me.ToolStripSeparator3, Me.btSpecial})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1060, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btHome
        '
        Me.btHome.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btHome.Image = My.Resources.Resources.globe_32
        Me.btHome.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btHome.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btHome.Name = "btHome"
        Me.btHome.Size = New System.Drawing.Size(36, 36)
        Me.btHome.Text = "home"
        '
        'btRefresh
        '
        Me.btRefresh.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btRefresh.Image = My.Resources.Resources.refresh_32
        Me.btRefresh.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btRefresh.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btRefresh.Name = "btRefresh"
        Me.btRefresh.Size = New System.Drawing.Size(36, 36)
        Me.btRefresh.Text = "refresh"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btBack
        '
        Me.btBack.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btBack.Image = My.Resources.Resources.previous_32
        Me.btBack.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btBack.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btBack.Name = "btBack"
        Me.btBack.Size = New System.Drawing.Size(36, 36)
        Me.btBack.Text = "Vorige"
        '
        'btforward
        '
        Me.btforward.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btforward.Image = My.Resources.Resources.next_32
        Me.btforward.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btforward.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btforward.Name = "btforward"
        Me.btforward.Size = New System.Drawing.Size(36, 36)
        Me.btforward.Text = "Volgende"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(46, 36)
        Me.ToolStripLabel1.Text = "Adres : "
        '
        'txtAdress
        '
        Me.txtAdress.Name = "txtAdress"
        Me.txtAdress.Size = New System.Drawing.Size(500, 39)
        '
        'tbGo
        '
        Me.tbGo.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.tbGo.Image = My.Resources.Resources.last_32
        Me.tbGo.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.tbGo.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.tbGo.Name = "tbGo"
        Me.tbGo.Size = New System.Drawing.Size(36, 36)
        Me.tbGo.Text = "Search"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btSpecial
        '
        Me.btSpecial.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSpecial.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CheckLicenceScriptToolStripMenuItem})
        Me.btSpecial.Image = My.Resources.Resources.automate
        Me.btSpecial.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSpecial.Name = "btSpecial"
        Me.btSpecial.Size = New System.Drawing.Size(29, 36)
        Me.btSpecial.Text = "speciale acties"
        '
        'CheckLicenceScriptToolStripMenuItem
        '
        Me.CheckLicenceScriptToolStripMenuItem.Name = "CheckLicenceScriptToolStripMenuItem"
        Me.CheckLicenceScriptToolStripMenuItem.Size = New System.Drawing.Size(177, 22)
        Me.CheckLicenceScriptToolStripMenuItem.Text = "check licence script"
        '
        'frmBrowser
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1060, 753)
        Me.Controls.Add(Me.WebBrowser1)
        Me.Controls.Add(Me.C1StatusBar1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmBrowser"
        Me.Text = "Presys browser"
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btHome As System.Windows.Forms.ToolStripButton
    Friend WithEvents btRefresh As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents btforward As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents tbGo As System.Windows.Forms.ToolStripButton
    Friend WithEvents C1StatusBar1 As C1.Win.C1Ribbon.C1StatusBar
    Friend WithEvents lblstatus As C1.Win.C1Ribbon.RibbonLabel
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btSpecial As System.Windows.Forms.ToolStripDropDownButton
    Friend WithEvents CheckLicenceScriptToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Public WithEvents txtAdress As System.Windows.Forms.ToolStripTextBox
End Class
