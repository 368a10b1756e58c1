<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCombo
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
        Me.lstCombo = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'lstCombo
        '
        Me.lstCombo.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lstCombo.FormattingEnabled = True
        Me.lstCombo.ItemHeight = 25
        Me.lstCombo.Location = New System.Drawing.Point(16, 15)
        Me.lstCombo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.lstCombo.Name = "lstCombo"
        Me.lstCombo.Size = New System.Drawing.Size(368, 454)
        Me.lstCombo.TabIndex = 0
        '
        'frmCombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Navy
        Me.ClientSize = New System.Drawing.Size(407, 503)
        Me.Controls.Add(Me.lstCombo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "frmCombo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Combo"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lstCombo As System.Windows.Forms.ListBox
End Class
