<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mails
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mails))
        Me.vsSend = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip4 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator()
        Me.btDeleteSendMail = New System.Windows.Forms.ToolStripButton()
        Me.btShowSendMail = New System.Windows.Forms.ToolStripButton()
        Me.vsReceived = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip3 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.btDeleteReceivedMail = New System.Windows.Forms.ToolStripButton()
        Me.btShowReceivedMail = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        CType(Me.vsSend, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip4.SuspendLayout()
        CType(Me.vsReceived, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip3.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'vsSend
        '
        Me.vsSend.AllowEditing = False
        Me.vsSend.ColumnInfo = resources.GetString("vsSend.ColumnInfo")
        Me.vsSend.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsSend.Location = New System.Drawing.Point(0, 0)
        Me.vsSend.Name = "vsSend"
        Me.vsSend.Rows.DefaultSize = 17
        Me.vsSend.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsSend.ShowCursor = True
        Me.vsSend.Size = New System.Drawing.Size(567, 196)
        Me.vsSend.TabIndex = 7
        '
        'ToolStrip4
        '
        Me.ToolStrip4.BackgroundImage = CType(resources.GetObject("ToolStrip4.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip4.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel2, Me.ToolStripSeparator9, Me.btDeleteSendMail, Me.btShowSendMail})
        Me.ToolStrip4.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip4.Name = "ToolStrip4"
        Me.ToolStrip4.Size = New System.Drawing.Size(567, 39)
        Me.ToolStrip4.TabIndex = 6
        Me.ToolStrip4.Text = "ToolStrip4"
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(104, 36)
        Me.ToolStripLabel2.Text = "Verzonden e-mails"
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(6, 39)
        '
        'btDeleteSendMail
        '
        Me.btDeleteSendMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeleteSendMail.Image = My.Resources.Resources.waste_32
        Me.btDeleteSendMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDeleteSendMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeleteSendMail.Name = "btDeleteSendMail"
        Me.btDeleteSendMail.Size = New System.Drawing.Size(36, 36)
        Me.btDeleteSendMail.Text = "E-mail verwijderen"
        '
        'btShowSendMail
        '
        Me.btShowSendMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btShowSendMail.Image = My.Resources.Resources.mail_32
        Me.btShowSendMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btShowSendMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btShowSendMail.Name = "btShowSendMail"
        Me.btShowSendMail.Size = New System.Drawing.Size(36, 36)
        Me.btShowSendMail.Text = "Email tonen"
        '
        'vsReceived
        '
        Me.vsReceived.AllowEditing = False
        Me.vsReceived.ColumnInfo = "5,1,0,0,0,85,Columns:0{Width:17;}" & Global.Microsoft.VisualBasic.ChrW(9) & "1{Name:""datetime"";Caption:""Datum"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "2{Name:""mailid"";Capti" & _
            "on:""Mail ID"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "3{Name:""reservation"";Caption:""Reservering"";}" & Global.Microsoft.VisualBasic.ChrW(9) & "4{Name:""remark"";Ca" & _
            "ption:""Opmerking"";}" & Global.Microsoft.VisualBasic.ChrW(9)
        Me.vsReceived.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsReceived.Location = New System.Drawing.Point(0, 0)
        Me.vsReceived.Name = "vsReceived"
        Me.vsReceived.Rows.DefaultSize = 17
        Me.vsReceived.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsReceived.ShowCursor = True
        Me.vsReceived.Size = New System.Drawing.Size(567, 203)
        Me.vsReceived.TabIndex = 5
        Me.vsReceived.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip3
        '
        Me.ToolStrip3.BackgroundImage = CType(resources.GetObject("ToolStrip3.BackgroundImage"), System.Drawing.Image)
        Me.ToolStrip3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.ToolStripSeparator8, Me.btDeleteReceivedMail, Me.btShowReceivedMail})
        Me.ToolStrip3.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip3.Name = "ToolStrip3"
        Me.ToolStrip3.Size = New System.Drawing.Size(567, 39)
        Me.ToolStrip3.TabIndex = 4
        Me.ToolStrip3.Text = "ToolStrip3"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(108, 36)
        Me.ToolStripLabel1.Text = "Ontvangen e-mails"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(6, 39)
        '
        'btDeleteReceivedMail
        '
        Me.btDeleteReceivedMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeleteReceivedMail.Image = My.Resources.Resources.waste_32
        Me.btDeleteReceivedMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDeleteReceivedMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeleteReceivedMail.Name = "btDeleteReceivedMail"
        Me.btDeleteReceivedMail.Size = New System.Drawing.Size(36, 36)
        Me.btDeleteReceivedMail.Text = "E-mail verwijderen"
        '
        'btShowReceivedMail
        '
        Me.btShowReceivedMail.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btShowReceivedMail.Image = My.Resources.Resources.mail_32
        Me.btShowReceivedMail.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btShowReceivedMail.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btShowReceivedMail.Name = "btShowReceivedMail"
        Me.btShowReceivedMail.Size = New System.Drawing.Size(36, 36)
        Me.btShowReceivedMail.Text = "Email tonen"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Panel1)
        Me.SplitContainer1.Panel1.Controls.Add(Me.ToolStrip3)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.Panel2)
        Me.SplitContainer1.Panel2.Controls.Add(Me.ToolStrip4)
        Me.SplitContainer1.Size = New System.Drawing.Size(567, 487)
        Me.SplitContainer1.SplitterDistance = 242
        Me.SplitContainer1.SplitterWidth = 10
        Me.SplitContainer1.TabIndex = 8
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.vsReceived)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(567, 203)
        Me.Panel1.TabIndex = 5
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.vsSend)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(567, 196)
        Me.Panel2.TabIndex = 7
        '
        'Mails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "Mails"
        Me.Size = New System.Drawing.Size(567, 487)
        CType(Me.vsSend, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.vsReceived, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.Panel2.PerformLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vsSend As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip4 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDeleteSendMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btShowSendMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents vsReceived As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStrip3 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btDeleteReceivedMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents btShowReceivedMail As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel

End Class
