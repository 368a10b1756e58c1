<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DalnorioResetCard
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
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btClose = New System.Windows.Forms.Button()
        Me.btAdd = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(101, 82)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(298, 20)
        Me.txtCard.TabIndex = 12
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(18, 85)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 13)
        Me.Label2.TabIndex = 10
        Me.Label2.Text = "Kaart : "
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(11, 14)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(294, 26)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "De klantenkoppeling met de kaart wordt ongedaan gemaakt." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "De kaart is opnieuw ingesteld voor gebruik."
        '
        'btClose
        '
        Me.btClose.Image = My.Resources.Resources.cancel_32
        Me.btClose.Location = New System.Drawing.Point(226, 129)
        Me.btClose.Name = "btClose"
        Me.btClose.Size = New System.Drawing.Size(159, 48)
        Me.btClose.TabIndex = 8
        Me.btClose.UseVisualStyleBackColor = True
        '
        'btAdd
        '
        Me.btAdd.Location = New System.Drawing.Point(21, 127)
        Me.btAdd.Name = "btAdd"
        Me.btAdd.Size = New System.Drawing.Size(175, 50)
        Me.btAdd.TabIndex = 7
        Me.btAdd.Text = "Kaart loskoppelen"
        Me.btAdd.UseVisualStyleBackColor = True
        '
        'DalnorioResetCard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(410, 212)
        Me.Controls.Add(Me.txtCard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btClose)
        Me.Controls.Add(Me.btAdd)
        Me.Name = "DalnorioResetCard"
        Me.Text = "Kaarten deactiveren"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btClose As System.Windows.Forms.Button
    Friend WithEvents btAdd As System.Windows.Forms.Button
End Class
