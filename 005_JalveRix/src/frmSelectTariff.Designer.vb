<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelectTariff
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelectTariff))
        Me.lstTariff = New System.Windows.Forms.ListBox
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btOK = New System.Windows.Forms.ToolStripButton
        Me.btcancel = New System.Windows.Forms.ToolStripButton
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.ToolStrip1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'lstTariff
        '
        Me.lstTariff.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstTariff.FormattingEnabled = True
        Me.lstTariff.Location = New System.Drawing.Point(0, 0)
        Me.lstTariff.Name = "lstTariff"
        Me.lstTariff.Size = New System.Drawing.Size(284, 375)
        Me.lstTariff.TabIndex = 19
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.JalveRix.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOK, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(284, 39)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.JalveRix.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.JalveRix.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lstTariff)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 39)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(284, 375)
        Me.Panel1.TabIndex = 21
        '
        'frmSelectTariff
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 414)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmSelectTariff"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecteer tarief"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstTariff As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents Panel1 As System.Windows.Forms.Panel

End Class
