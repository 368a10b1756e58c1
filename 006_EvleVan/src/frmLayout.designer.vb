<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLayout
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmLayout))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.mnbtdelete = New System.Windows.Forms.ToolStripButton()
        Me.mnbtReload = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPrint = New System.Windows.Forms.ToolStripButton()
        Me.mnbtPreview = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.lstlayout = New System.Windows.Forms.ListBox()
        Me.pblayout = New System.Windows.Forms.PictureBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.pblayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.EvleVan.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton1, Me.mnbtdelete, Me.mnbtReload, Me.mnbtPrint, Me.mnbtPreview, Me.ToolStripSeparator1, Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(794, 39)
        Me.ToolStrip1.TabIndex = 0
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton1.Image = Global.EvleVan.My.Resources.Resources.new_32
        Me.ToolStripButton1.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(36, 36)
        Me.ToolStripButton1.Text = "Nieuwe layout toevoegen"
        '
        'mnbtdelete
        '
        Me.mnbtdelete.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtdelete.Image = Global.EvleVan.My.Resources.Resources.waste_32
        Me.mnbtdelete.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtdelete.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtdelete.Name = "mnbtdelete"
        Me.mnbtdelete.Size = New System.Drawing.Size(36, 36)
        Me.mnbtdelete.Text = "Verwijderen"
        '
        'mnbtReload
        '
        Me.mnbtReload.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtReload.Image = Global.EvleVan.My.Resources.Resources.refresh_32
        Me.mnbtReload.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtReload.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtReload.Name = "mnbtReload"
        Me.mnbtReload.Size = New System.Drawing.Size(36, 36)
        Me.mnbtReload.Text = "Layout herladen van bron bestand"
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.Image = Global.EvleVan.My.Resources.Resources.print_32
        Me.mnbtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrint.Text = "afdrukken"
        '
        'mnbtPreview
        '
        Me.mnbtPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPreview.Image = Global.EvleVan.My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPreview.Text = "afdrukvoorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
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
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.EvleVan.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'lstlayout
        '
        Me.lstlayout.Dock = System.Windows.Forms.DockStyle.Left
        Me.lstlayout.FormattingEnabled = True
        Me.lstlayout.Location = New System.Drawing.Point(0, 39)
        Me.lstlayout.Name = "lstlayout"
        Me.lstlayout.Size = New System.Drawing.Size(198, 340)
        Me.lstlayout.TabIndex = 10
        '
        'pblayout
        '
        Me.pblayout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pblayout.Location = New System.Drawing.Point(198, 39)
        Me.pblayout.Name = "pblayout"
        Me.pblayout.Size = New System.Drawing.Size(596, 340)
        Me.pblayout.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.pblayout.TabIndex = 11
        Me.pblayout.TabStop = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'frmLayout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(794, 379)
        Me.Controls.Add(Me.pblayout)
        Me.Controls.Add(Me.lstlayout)
        Me.Controls.Add(Me.ToolStrip1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLayout"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instellingen voor grondplannen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.pblayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtdelete As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtReload As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents mnbtPreview As System.Windows.Forms.ToolStripButton
    Friend WithEvents lstlayout As System.Windows.Forms.ListBox
    Friend WithEvents pblayout As System.Windows.Forms.PictureBox
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
End Class
