<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmInfo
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
        Me.webinfo = New System.Windows.Forms.WebBrowser()
        Me.SuspendLayout()
        '
        'webinfo
        '
        Me.webinfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.webinfo.Location = New System.Drawing.Point(0, 0)
        Me.webinfo.MinimumSize = New System.Drawing.Size(20, 20)
        Me.webinfo.Name = "webinfo"
        Me.webinfo.Size = New System.Drawing.Size(894, 702)
        Me.webinfo.TabIndex = 0
        '
        'frmInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(894, 702)
        Me.Controls.Add(Me.webinfo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmInfo"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "?"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents webinfo As System.Windows.Forms.WebBrowser
End Class
