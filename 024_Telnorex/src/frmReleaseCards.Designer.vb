<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReleaseCards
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
        Me.btExit = New System.Windows.Forms.Button()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'btExit
        '
        Me.btExit.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btExit.Image = Global.Telnorex.My.Resources.Resources.exit_32
        Me.btExit.Location = New System.Drawing.Point(216, 235)
        Me.btExit.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btExit.Name = "btExit"
        Me.btExit.Size = New System.Drawing.Size(382, 85)
        Me.btExit.TabIndex = 0
        Me.btExit.UseVisualStyleBackColor = True
        '
        'txtCard
        '
        Me.txtCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCard.Location = New System.Drawing.Point(75, 92)
        Me.txtCard.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.txtCard.Multiline = True
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(648, 61)
        Me.txtCard.TabIndex = 0
        '
        'frmReleaseCards
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(816, 402)
        Me.Controls.Add(Me.txtCard)
        Me.Controls.Add(Me.btExit)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Name = "frmReleaseCards"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Kaarten vrijgeven"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btExit As System.Windows.Forms.Button
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
End Class
