<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMails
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
        Me.Mails1 = New ZenneRo.Mails()
        Me.SuspendLayout()
        '
        'Mails1
        '
        Me.Mails1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Mails1.Location = New System.Drawing.Point(0, 0)
        Me.Mails1.Margin = New System.Windows.Forms.Padding(5)
        Me.Mails1.Name = "Mails1"
        Me.Mails1.Size = New System.Drawing.Size(845, 690)
        Me.Mails1.TabIndex = 0
        '
        'frmMails
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(845, 690)
        Me.Controls.Add(Me.Mails1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = false
        Me.MinimizeBox = false
        Me.Name = "frmMails"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ontvangen en verzonder email"
        Me.ResumeLayout(false)

End Sub
    Friend WithEvents Mails1 As ZenneRo.Mails
End Class
