<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMailImportFields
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMailImportFields))
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.cbTerminals = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.txtMailPWD = New System.Windows.Forms.TextBox()
        Me.txtMailUID = New System.Windows.Forms.TextBox()
        Me.txtMailserver = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.vs = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.mnBtNew = New System.Windows.Forms.ToolStripButton()
        Me.mnbtSave = New System.Windows.Forms.ToolStripButton()
        Me.mnbtDelete = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnBtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnBTPreview = New System.Windows.Forms.ToolStripSplitButton()
        Me.mnbtNew1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.lblNotActivated = New System.Windows.Forms.ToolStripLabel()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Panel2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.Panel3.SuspendLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.cbTerminals)
        Me.Panel2.Controls.Add(Me.Label4)
        Me.Panel2.Controls.Add(Me.GroupBox1)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Left
        Me.Panel2.Location = New System.Drawing.Point(0, 39)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(245, 525)
        Me.Panel2.TabIndex = 14
        '
        'cbTerminals
        '
        Me.cbTerminals.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbTerminals.FormattingEnabled = True
        Me.cbTerminals.Location = New System.Drawing.Point(23, 252)
        Me.cbTerminals.Name = "cbTerminals"
        Me.cbTerminals.Size = New System.Drawing.Size(197, 21)
        Me.cbTerminals.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(20, 216)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(197, 26)
        Me.Label4.TabIndex = 1
        Me.Label4.Text = "Terminal waarop de mail gedownloaded " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "en behandeld worden:" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10)
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtMailPWD)
        Me.GroupBox1.Controls.Add(Me.txtMailUID)
        Me.GroupBox1.Controls.Add(Me.txtMailserver)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(12, 35)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(219, 163)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Mailbox settings (POP3 server)"
        '
        'txtMailPWD
        '
        Me.txtMailPWD.Location = New System.Drawing.Point(14, 130)
        Me.txtMailPWD.Name = "txtMailPWD"
        Me.txtMailPWD.Size = New System.Drawing.Size(195, 20)
        Me.txtMailPWD.TabIndex = 39
        '
        'txtMailUID
        '
        Me.txtMailUID.Location = New System.Drawing.Point(14, 80)
        Me.txtMailUID.Name = "txtMailUID"
        Me.txtMailUID.Size = New System.Drawing.Size(195, 20)
        Me.txtMailUID.TabIndex = 38
        '
        'txtMailserver
        '
        Me.txtMailserver.Location = New System.Drawing.Point(14, 38)
        Me.txtMailserver.Name = "txtMailserver"
        Me.txtMailserver.Size = New System.Drawing.Size(195, 20)
        Me.txtMailserver.TabIndex = 37
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(8, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(49, 13)
        Me.Label3.TabIndex = 36
        Me.Label3.Text = "Pascode"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 64)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(84, 13)
        Me.Label2.TabIndex = 35
        Me.Label2.Text = "Gebruikersnaam"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 21)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(55, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Mailserver"
        '
        'Panel3
        '
        Me.Panel3.Controls.Add(Me.Label7)
        Me.Panel3.Controls.Add(Me.vs)
        Me.Panel3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel3.Location = New System.Drawing.Point(245, 39)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(539, 525)
        Me.Panel3.TabIndex = 15
        '
        'Label7
        '
        Me.Label7.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(318, 509)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 13)
        Me.Label7.TabIndex = 35
        Me.Label7.Text = "(Lijn verwijderen = aanklikken + DEL toets)"
        '
        'vs
        '
        Me.vs.AllowAddNew = True
        Me.vs.AllowDelete = True
        Me.vs.ColumnInfo = resources.GetString("vs.ColumnInfo")
        Me.vs.Dock = System.Windows.Forms.DockStyle.Top
        Me.vs.ExtendLastCol = True
        Me.vs.Location = New System.Drawing.Point(0, 0)
        Me.vs.Name = "vs"
        Me.vs.Rows.DefaultSize = 17
        Me.vs.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.RowRange
        Me.vs.ShowCursor = True
        Me.vs.Size = New System.Drawing.Size(539, 503)
        Me.vs.TabIndex = 15
        Me.vs.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnBtNew, Me.mnbtSave, Me.mnbtDelete, Me.ToolStripSeparator1, Me.mnBtPrint, Me.mnBTPreview, Me.ToolStripSeparator2, Me.btOK, Me.btCancel, Me.lblNotActivated})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(784, 39)
        Me.ToolStrip1.TabIndex = 12
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnBtNew
        '
        Me.mnBtNew.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtNew.Image = My.Resources.Resources.new_32
        Me.mnBtNew.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtNew.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtNew.Name = "mnBtNew"
        Me.mnBtNew.Size = New System.Drawing.Size(36, 36)
        Me.mnBtNew.Text = "Nieuw"
        Me.mnBtNew.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.mnBtNew.Visible = False
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Save"
        Me.mnbtSave.ToolTipText = "Bewaren"
        '
        'mnbtDelete
        '
        Me.mnbtDelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtDelete.Image = My.Resources.Resources.waste_32
        Me.mnbtDelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtDelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtDelete.Name = "mnbtDelete"
        Me.mnbtDelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtDelete.Text = "Verwijderen"
        Me.mnbtDelete.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'mnBtPrint
        '
        Me.mnBtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBtPrint.Image = My.Resources.Resources.print_32
        Me.mnBtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBtPrint.Name = "mnBtPrint"
        Me.mnBtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnBtPrint.Text = "ToolStripButton4"
        '
        'mnBTPreview
        '
        Me.mnBTPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnBTPreview.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnbtNew1})
        Me.mnBTPreview.Image = My.Resources.Resources.preview_32
        Me.mnBTPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnBTPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnBTPreview.Name = "mnBTPreview"
        Me.mnBTPreview.Size = New System.Drawing.Size(48, 36)
        Me.mnBTPreview.Text = "ToolStripSplitButton1"
        '
        'mnbtNew1
        '
        Me.mnbtNew1.Name = "mnbtNew1"
        Me.mnbtNew1.Size = New System.Drawing.Size(114, 22)
        Me.mnbtNew1.Text = "Scherm"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'lblNotActivated
        '
        Me.lblNotActivated.ForeColor = System.Drawing.Color.Red
        Me.lblNotActivated.Name = "lblNotActivated"
        Me.lblNotActivated.Size = New System.Drawing.Size(230, 36)
        Me.lblNotActivated.Text = "Deze optionele module is niet geactiveerd!"
        Me.lblNotActivated.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.IsBalloon = True
        '
        'frmMailImportFields
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(784, 564)
        Me.Controls.Add(Me.Panel3)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMailImportFields"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Importeren van emails"
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        CType(Me.vs, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents mnBtNew As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtDelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnBTPreview As System.Windows.Forms.ToolStripSplitButton
    Friend WithEvents mnbtNew1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents vs As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents txtMailPWD As System.Windows.Forms.TextBox
    Friend WithEvents txtMailUID As System.Windows.Forms.TextBox
    Friend WithEvents txtMailserver As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents cbTerminals As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents lblNotActivated As System.Windows.Forms.ToolStripLabel
End Class
