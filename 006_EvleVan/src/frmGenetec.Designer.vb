<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGenetec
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGenetec))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.grGenetecGroups = New System.Windows.Forms.GroupBox()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.txturl = New System.Windows.Forms.TextBox()
        Me.txtuid = New System.Windows.Forms.TextBox()
        Me.txtpwd = New System.Windows.Forms.TextBox()
        Me.txtkey = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtarrivaltime = New System.Windows.Forms.TextBox()
        Me.txtdeparturetime = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.cbDebugMode = New System.Windows.Forms.ComboBox()
        Me.ToolStrip1.SuspendLayout()
        Me.grGenetecGroups.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtSave, Me.ToolStripSeparator1, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1177, 39)
        Me.ToolStrip1.TabIndex = 7
        Me.ToolStrip1.Text = "ToolStrip1"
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
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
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
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 74)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(35, 13)
        Me.Label1.TabIndex = 8
        Me.Label1.Text = "URL :"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(16, 108)
        Me.Label2.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(93, 13)
        Me.Label2.TabIndex = 9
        Me.Label2.Text = "Gebruikersnaam : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 140)
        Me.Label3.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(54, 13)
        Me.Label3.TabIndex = 10
        Me.Label3.Text = "Paswoord"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(16, 172)
        Me.Label4.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(91, 13)
        Me.Label4.TabIndex = 11
        Me.Label4.Text = "Beveiliging sleutel"
        '
        'grGenetecGroups
        '
        Me.grGenetecGroups.Controls.Add(Me.vs)
        Me.grGenetecGroups.Location = New System.Drawing.Point(13, 300)
        Me.grGenetecGroups.Margin = New System.Windows.Forms.Padding(4)
        Me.grGenetecGroups.Name = "grGenetecGroups"
        Me.grGenetecGroups.Padding = New System.Windows.Forms.Padding(4)
        Me.grGenetecGroups.Size = New System.Drawing.Size(1031, 336)
        Me.grGenetecGroups.TabIndex = 12
        Me.grGenetecGroups.TabStop = False
        Me.grGenetecGroups.Text = "Groepen"
        '
        'vs
        '
        Me.vs.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vs.ExtendLastCol = True
        Me.vs.Location = New System.Drawing.Point(4, 17)
        Me.vs.Margin = New System.Windows.Forms.Padding(4)
        Me.vs.Name = "vs"
        Me.vs.Rows.Count = 14
        Me.vs.Rows.DefaultSize = 17
        Me.vs.Size = New System.Drawing.Size(1023, 315)
        Me.vs.StyleInfo = resources.GetString("vs.StyleInfo")
        Me.vs.TabIndex = 16
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'txturl
        '
        Me.txturl.Location = New System.Drawing.Point(153, 73)
        Me.txturl.Margin = New System.Windows.Forms.Padding(4)
        Me.txturl.Name = "txturl"
        Me.txturl.Size = New System.Drawing.Size(892, 20)
        Me.txturl.TabIndex = 13
        '
        'txtuid
        '
        Me.txtuid.Location = New System.Drawing.Point(153, 105)
        Me.txtuid.Margin = New System.Windows.Forms.Padding(4)
        Me.txtuid.Name = "txtuid"
        Me.txtuid.Size = New System.Drawing.Size(892, 20)
        Me.txtuid.TabIndex = 14
        '
        'txtpwd
        '
        Me.txtpwd.Location = New System.Drawing.Point(153, 137)
        Me.txtpwd.Margin = New System.Windows.Forms.Padding(4)
        Me.txtpwd.Name = "txtpwd"
        Me.txtpwd.Size = New System.Drawing.Size(892, 20)
        Me.txtpwd.TabIndex = 15
        '
        'txtkey
        '
        Me.txtkey.Location = New System.Drawing.Point(153, 169)
        Me.txtkey.Margin = New System.Windows.Forms.Padding(4)
        Me.txtkey.Name = "txtkey"
        Me.txtkey.Size = New System.Drawing.Size(892, 20)
        Me.txtkey.TabIndex = 16
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(20, 651)
        Me.Label5.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(371, 52)
        Me.Label5.TabIndex = 17
        Me.Label5.Text = resources.GetString("Label5.Text")
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(20, 206)
        Me.Label6.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(141, 15)
        Me.Label6.TabIndex = 18
        Me.Label6.Text = "UTC Aankomst"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(20, 236)
        Me.Label7.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(94, 13)
        Me.Label7.TabIndex = 19
        Me.Label7.Text = "UTC - Vertrek"
        '
        'txtarrivaltime
        '
        Me.txtarrivaltime.Location = New System.Drawing.Point(152, 203)
        Me.txtarrivaltime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtarrivaltime.Name = "txtarrivaltime"
        Me.txtarrivaltime.Size = New System.Drawing.Size(84, 20)
        Me.txtarrivaltime.TabIndex = 20
        '
        'txtdeparturetime
        '
        Me.txtdeparturetime.Location = New System.Drawing.Point(153, 236)
        Me.txtdeparturetime.Margin = New System.Windows.Forms.Padding(4)
        Me.txtdeparturetime.Name = "txtdeparturetime"
        Me.txtdeparturetime.Size = New System.Drawing.Size(84, 20)
        Me.txtdeparturetime.TabIndex = 21
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(251, 206)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(166, 14)
        Me.Label8.TabIndex = 22
        Me.Label8.Text = "(formaat hh:mm)"
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(251, 239)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(166, 14)
        Me.Label9.TabIndex = 23
        Me.Label9.Text = "(formaat hh:mm)"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(20, 271)
        Me.Label10.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(94, 13)
        Me.Label10.TabIndex = 24
        Me.Label10.Text = "Debug mode"
        '
        'cbDebugMode
        '
        Me.cbDebugMode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbDebugMode.FormattingEnabled = True
        Me.cbDebugMode.Items.AddRange(New Object() {"Nee", "Ja"})
        Me.cbDebugMode.Location = New System.Drawing.Point(153, 268)
        Me.cbDebugMode.Name = "cbDebugMode"
        Me.cbDebugMode.Size = New System.Drawing.Size(82, 24)
        Me.cbDebugMode.TabIndex = 25
        '
        'frmGenetec
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1177, 751)
        Me.Controls.Add(Me.cbDebugMode)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtdeparturetime)
        Me.Controls.Add(Me.txtarrivaltime)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtkey)
        Me.Controls.Add(Me.txtpwd)
        Me.Controls.Add(Me.txtuid)
        Me.Controls.Add(Me.txturl)
        Me.Controls.Add(Me.grGenetecGroups)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmGenetec"
        Me.Text = "Genetec config"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.grGenetecGroups.ResumeLayout(False)
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents grGenetecGroups As System.Windows.Forms.GroupBox
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents txturl As System.Windows.Forms.TextBox
    Friend WithEvents txtuid As System.Windows.Forms.TextBox
    Friend WithEvents txtpwd As System.Windows.Forms.TextBox
    Friend WithEvents txtkey As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtarrivaltime As System.Windows.Forms.TextBox
    Friend WithEvents txtdeparturetime As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cbDebugMode As System.Windows.Forms.ComboBox
End Class
