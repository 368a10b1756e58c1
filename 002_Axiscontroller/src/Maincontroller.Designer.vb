<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Maincontroller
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
        Me.lblversion = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.txtstatus = New System.Windows.Forms.TextBox()
        Me.lblcounter = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblversion
        '
        Me.lblversion.AutoSize = True
        Me.lblversion.Location = New System.Drawing.Point(24, 20)
        Me.lblversion.Name = "lblversion"
        Me.lblversion.Size = New System.Drawing.Size(57, 17)
        Me.lblversion.TabIndex = 0
        Me.lblversion.Text = "VErsion"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'txtstatus
        '
        Me.txtstatus.Location = New System.Drawing.Point(25, 54)
        Me.txtstatus.Multiline = True
        Me.txtstatus.Name = "txtstatus"
        Me.txtstatus.Size = New System.Drawing.Size(953, 597)
        Me.txtstatus.TabIndex = 1
        '
        'lblcounter
        '
        Me.lblcounter.AutoSize = True
        Me.lblcounter.Location = New System.Drawing.Point(140, 19)
        Me.lblcounter.Name = "lblcounter"
        Me.lblcounter.Size = New System.Drawing.Size(16, 17)
        Me.lblcounter.TabIndex = 2
        Me.lblcounter.Text = "0"
        '
        'Maincontroller
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(997, 666)
        Me.Controls.Add(Me.lblcounter)
        Me.Controls.Add(Me.txtstatus)
        Me.Controls.Add(Me.lblversion)
        Me.Name = "Maincontroller"
        Me.Text = "Axis controller"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblversion As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents txtstatus As System.Windows.Forms.TextBox
    Friend WithEvents lblcounter As System.Windows.Forms.Label

End Class
