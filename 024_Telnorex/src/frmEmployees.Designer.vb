<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmEmployees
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEmployees))
        Me.chkActive = New System.Windows.Forms.CheckBox()
        Me.ckhIgnoreAntiPassback = New System.Windows.Forms.CheckBox()
        Me.vsCustomer = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtAdd = New System.Windows.Forms.TextBox()
        Me.vsCards = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lstAccessProfiles = New System.Windows.Forms.CheckedListBox()
        Me.btDeleteCard = New System.Windows.Forms.Button()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btDeleteAll = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btExit = New System.Windows.Forms.ToolStripButton()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.btLateArrival = New System.Windows.Forms.Button()
        Me.btnormaltime = New System.Windows.Forms.Button()
        Me.btNewEndDate = New System.Windows.Forms.Button()
        CType(Me.vsCustomer, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsCards, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'chkActive
        '
        Me.chkActive.AutoSize = True
        Me.chkActive.Checked = True
        Me.chkActive.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkActive.Location = New System.Drawing.Point(506, 52)
        Me.chkActive.Name = "chkActive"
        Me.chkActive.Size = New System.Drawing.Size(53, 17)
        Me.chkActive.TabIndex = 37
        Me.chkActive.Text = "Aktief"
        Me.chkActive.UseVisualStyleBackColor = True
        '
        'ckhIgnoreAntiPassback
        '
        Me.ckhIgnoreAntiPassback.AutoSize = True
        Me.ckhIgnoreAntiPassback.Location = New System.Drawing.Point(506, 75)
        Me.ckhIgnoreAntiPassback.Name = "ckhIgnoreAntiPassback"
        Me.ckhIgnoreAntiPassback.Size = New System.Drawing.Size(127, 17)
        Me.ckhIgnoreAntiPassback.TabIndex = 38
        Me.ckhIgnoreAntiPassback.Text = "Negeer antipassback"
        Me.ckhIgnoreAntiPassback.UseVisualStyleBackColor = True
        '
        'vsCustomer
        '
        Me.vsCustomer.AllowEditing = False
        Me.vsCustomer.ColumnInfo = resources.GetString("vsCustomer.ColumnInfo")
        Me.vsCustomer.ExtendLastCol = True
        Me.vsCustomer.Location = New System.Drawing.Point(12, 42)
        Me.vsCustomer.Name = "vsCustomer"
        Me.vsCustomer.Rows.DefaultSize = 19
        Me.vsCustomer.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsCustomer.Size = New System.Drawing.Size(469, 449)
        Me.vsCustomer.TabIndex = 39
        Me.vsCustomer.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(503, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(76, 13)
        Me.Label2.TabIndex = 43
        Me.Label2.Text = "Nieuwe badge"
        '
        'txtAdd
        '
        Me.txtAdd.CausesValidation = False
        Me.txtAdd.Location = New System.Drawing.Point(586, 107)
        Me.txtAdd.Multiline = True
        Me.txtAdd.Name = "txtAdd"
        Me.txtAdd.Size = New System.Drawing.Size(162, 20)
        Me.txtAdd.TabIndex = 0
        '
        'vsCards
        '
        Me.vsCards.ColumnInfo = resources.GetString("vsCards.ColumnInfo")
        Me.vsCards.Location = New System.Drawing.Point(506, 210)
        Me.vsCards.Name = "vsCards"
        Me.vsCards.Rows.DefaultSize = 19
        Me.vsCards.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vsCards.Size = New System.Drawing.Size(494, 137)
        Me.vsCards.TabIndex = 46
        Me.vsCards.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2010Blue
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(506, 350)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(92, 13)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "Toegang niveau's"
        '
        'lstAccessProfiles
        '
        Me.lstAccessProfiles.CheckOnClick = True
        Me.lstAccessProfiles.FormattingEnabled = True
        Me.lstAccessProfiles.Location = New System.Drawing.Point(506, 367)
        Me.lstAccessProfiles.Name = "lstAccessProfiles"
        Me.lstAccessProfiles.Size = New System.Drawing.Size(494, 124)
        Me.lstAccessProfiles.TabIndex = 48
        '
        'btDeleteCard
        '
        Me.btDeleteCard.Image = My.Resources.Resources.cancel_card_32
        Me.btDeleteCard.Location = New System.Drawing.Point(887, 90)
        Me.btDeleteCard.Name = "btDeleteCard"
        Me.btDeleteCard.Size = New System.Drawing.Size(75, 52)
        Me.btDeleteCard.TabIndex = 49
        Me.btDeleteCard.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btDeleteAll, Me.ToolStripSeparator1, Me.btExit})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1005, 39)
        Me.ToolStrip1.TabIndex = 35
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btDeleteAll
        '
        Me.btDeleteAll.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btDeleteAll.Image = My.Resources.Resources._1498490549_Delete
        Me.btDeleteAll.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btDeleteAll.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btDeleteAll.Name = "btDeleteAll"
        Me.btDeleteAll.Size = New System.Drawing.Size(36, 36)
        Me.btDeleteAll.Text = "Verwijder alle kaarten voor deze klant."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btExit
        '
        Me.btExit.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btExit.Image = My.Resources.Resources.exit_32
        Me.btExit.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btExit.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(36, 36)
        Me.btExit.Text = "Sluiten"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 2
        '
        'btLateArrival
        '
        Me.btLateArrival.Location = New System.Drawing.Point(592, 143)
        Me.btLateArrival.Name = "btLateArrival"
        Me.btLateArrival.Size = New System.Drawing.Size(78, 51)
        Me.btLateArrival.TabIndex = 50
        Me.btLateArrival.Text = "tot 18h00"
        Me.btLateArrival.UseVisualStyleBackColor = True
        '
        'btnormaltime
        '
        Me.btnormaltime.Location = New System.Drawing.Point(503, 144)
        Me.btnormaltime.Name = "btnormaltime"
        Me.btnormaltime.Size = New System.Drawing.Size(76, 50)
        Me.btnormaltime.TabIndex = 51
        Me.btnormaltime.Text = "Standaard" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "tot 13h00"
        Me.btnormaltime.UseVisualStyleBackColor = True
        '
        'btNewEndDate
        '
        Me.btNewEndDate.Location = New System.Drawing.Point(686, 145)
        Me.btNewEndDate.Name = "btNewEndDate"
        Me.btNewEndDate.Size = New System.Drawing.Size(79, 48)
        Me.btNewEndDate.TabIndex = 52
        Me.btNewEndDate.Text = " Verleng naar einddatum"
        Me.btNewEndDate.UseVisualStyleBackColor = True
        '
        'frmEmployees
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1005, 503)
        Me.ControlBox = False
        Me.Controls.Add(Me.btNewEndDate)
        Me.Controls.Add(Me.btnormaltime)
        Me.Controls.Add(Me.btLateArrival)
        Me.Controls.Add(Me.btDeleteCard)
        Me.Controls.Add(Me.lstAccessProfiles)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.vsCards)
        Me.Controls.Add(Me.txtAdd)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.vsCustomer)
        Me.Controls.Add(Me.ckhIgnoreAntiPassback)
        Me.Controls.Add(Me.chkActive)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Name = "frmEmployees"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Koppeling toegangscontrole"
        CType(Me.vsCustomer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsCards, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btExit As System.Windows.Forms.ToolStripButton
    Friend WithEvents chkActive As System.Windows.Forms.CheckBox
    Friend WithEvents ckhIgnoreAntiPassback As System.Windows.Forms.CheckBox
    Friend WithEvents vsCustomer As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtAdd As System.Windows.Forms.TextBox
    Friend WithEvents vsCards As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstAccessProfiles As System.Windows.Forms.CheckedListBox
    Friend WithEvents btDeleteCard As System.Windows.Forms.Button
    Friend WithEvents btDeleteAll As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents btLateArrival As System.Windows.Forms.Button
    Friend WithEvents btnormaltime As System.Windows.Forms.Button
    Friend WithEvents btNewEndDate As System.Windows.Forms.Button
End Class
