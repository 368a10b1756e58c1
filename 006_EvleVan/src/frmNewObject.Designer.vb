<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNewObject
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmNewObject))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtObject = New System.Windows.Forms.TextBox()
        Me.lstObjects = New System.Windows.Forms.ListBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(8, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Nieuw object "
        '
        'txtObject
        '
        Me.txtObject.Location = New System.Drawing.Point(12, 26)
        Me.txtObject.MaxLength = 25
        Me.txtObject.Name = "txtObject"
        Me.txtObject.Size = New System.Drawing.Size(248, 20)
        Me.txtObject.TabIndex = 1
        '
        'lstObjects
        '
        Me.lstObjects.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lstObjects.FormattingEnabled = True
        Me.lstObjects.Location = New System.Drawing.Point(0, 0)
        Me.lstObjects.MultiColumn = True
        Me.lstObjects.Name = "lstObjects"
        Me.lstObjects.Size = New System.Drawing.Size(583, 364)
        Me.lstObjects.TabIndex = 3
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(583, 39)
        Me.ToolStrip1.TabIndex = 23
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = Global.EvleVan.My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 39)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.txtObject)
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label1)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.lstObjects)
        Me.SplitContainer1.Size = New System.Drawing.Size(583, 435)
        Me.SplitContainer1.SplitterDistance = 67
        Me.SplitContainer1.TabIndex = 24
        '
        'frmNewObject
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(583, 474)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmNewObject"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Object (Nieuw/Koppelen)"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtObject As System.Windows.Forms.TextBox
    Friend WithEvents lstObjects As System.Windows.Forms.ListBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
End Class
