<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDefault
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDefault))
        Me.lstDocuments = New System.Windows.Forms.ListBox()
        Me.tmrload = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel()
        Me.cbLanguage = New System.Windows.Forms.ToolStripComboBox()
        Me.txtLanguage = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectLanguage = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel2 = New System.Windows.Forms.ToolStripLabel()
        Me.cbCategorie = New System.Windows.Forms.ToolStripComboBox()
        Me.txtCategorie = New System.Windows.Forms.ToolStripTextBox()
        Me.btSelectCategorie = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripLabel3 = New System.Windows.Forms.ToolStripLabel()
        Me.txtSaveAs = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstDocuments
        '
        Me.lstDocuments.ColumnWidth = 200
        Me.lstDocuments.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstDocuments.FormattingEnabled = True
        Me.lstDocuments.ItemHeight = 16
        Me.lstDocuments.Location = New System.Drawing.Point(0, 39)
        Me.lstDocuments.Margin = New System.Windows.Forms.Padding(4)
        Me.lstDocuments.MultiColumn = True
        Me.lstDocuments.Name = "lstDocuments"
        Me.lstDocuments.Size = New System.Drawing.Size(1020, 437)
        Me.lstDocuments.TabIndex = 19
        '
        'tmrload
        '
        Me.tmrload.Interval = 20
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ValdeNia.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripLabel1, Me.cbLanguage, Me.txtLanguage, Me.btSelectLanguage, Me.ToolStripSeparator1, Me.ToolStripLabel2, Me.cbCategorie, Me.txtCategorie, Me.btSelectCategorie, Me.ToolStripSeparator2, Me.ToolStripLabel3, Me.txtSaveAs, Me.ToolStripSeparator3, Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1020, 39)
        Me.ToolStrip1.TabIndex = 18
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(35, 36)
        Me.ToolStripLabel1.Text = "Taal"
        '
        'cbLanguage
        '
        Me.cbLanguage.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLanguage.Name = "cbLanguage"
        Me.cbLanguage.Size = New System.Drawing.Size(99, 39)
        Me.cbLanguage.Visible = False
        '
        'txtLanguage
        '
        Me.txtLanguage.Name = "txtLanguage"
        Me.txtLanguage.ReadOnly = True
        Me.txtLanguage.Size = New System.Drawing.Size(132, 39)
        ' Mono sizes a tool-strip text box after its text; the minimum keeps the width set here.
        Me.txtLanguage.TextBox.MinimumSize = New System.Drawing.Size(132, 0)
        '
        'btSelectLanguage
        '
        Me.btSelectLanguage.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectLanguage.Image = Global.ValdeNia.My.Resources.Resources.arrow_combo_24
        Me.btSelectLanguage.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectLanguage.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectLanguage.Name = "btSelectLanguage"
        Me.btSelectLanguage.Size = New System.Drawing.Size(28, 36)
        Me.btSelectLanguage.Text = "Selecteer taal"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel2
        '
        Me.ToolStripLabel2.Name = "ToolStripLabel2"
        Me.ToolStripLabel2.Size = New System.Drawing.Size(74, 36)
        Me.ToolStripLabel2.Text = "Categorie"
        '
        'cbCategorie
        '
        Me.cbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbCategorie.Name = "cbCategorie"
        Me.cbCategorie.Size = New System.Drawing.Size(99, 39)
        Me.cbCategorie.Visible = False
        '
        'txtCategorie
        '
        Me.txtCategorie.Name = "txtCategorie"
        Me.txtCategorie.ReadOnly = True
        Me.txtCategorie.Size = New System.Drawing.Size(132, 39)
        Me.txtCategorie.TextBox.MinimumSize = New System.Drawing.Size(132, 0)
        '
        'btSelectCategorie
        '
        Me.btSelectCategorie.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSelectCategorie.Image = Global.ValdeNia.My.Resources.Resources.arrow_combo_24
        Me.btSelectCategorie.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSelectCategorie.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSelectCategorie.Name = "btSelectCategorie"
        Me.btSelectCategorie.Size = New System.Drawing.Size(28, 36)
        Me.btSelectCategorie.Text = "Selecteer categorie"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 39)
        '
        'ToolStripLabel3
        '
        Me.ToolStripLabel3.Name = "ToolStripLabel3"
        Me.ToolStripLabel3.Size = New System.Drawing.Size(88, 36)
        Me.ToolStripLabel3.Text = "Bewaren als"
        '
        'txtSaveAs
        '
        Me.txtSaveAs.Name = "txtSaveAs"
        Me.txtSaveAs.Size = New System.Drawing.Size(240, 39)
        Me.txtSaveAs.TextBox.MinimumSize = New System.Drawing.Size(240, 0)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.ValdeNia.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.ValdeNia.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'frmDefault
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1020, 476)
        Me.Controls.Add(Me.lstDocuments)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmDefault"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Documenten"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbLanguage As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cbCategorie As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents lstDocuments As System.Windows.Forms.ListBox
    Friend WithEvents tmrload As System.Windows.Forms.Timer
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtSaveAs As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtLanguage As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectLanguage As System.Windows.Forms.ToolStripButton
    Friend WithEvents txtCategorie As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btSelectCategorie As System.Windows.Forms.ToolStripButton
End Class
