<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmImportcustomer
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
        Me.Customer1 = New ZenneRo.Customer
        Me.btImport = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Customer1
        '
        Me.Customer1.AutoValidate = System.Windows.Forms.AutoValidate.EnablePreventFocusChange
        Me.Customer1.BackColor = System.Drawing.Color.Transparent
        Me.Customer1.Location = New System.Drawing.Point(12, 12)
        Me.Customer1.Name = "Customer1"
        Me.Customer1.Size = New System.Drawing.Size(423, 536)
        Me.Customer1.TabIndex = 0
        '
        'btImport
        '
        Me.btImport.Location = New System.Drawing.Point(127, 578)
        Me.btImport.Name = "btImport"
        Me.btImport.Size = New System.Drawing.Size(177, 44)
        Me.btImport.TabIndex = 1
        Me.btImport.Text = "Import"
        Me.btImport.UseVisualStyleBackColor = True
        '
        'frmImportcustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 644)
        Me.Controls.Add(Me.btImport)
        Me.Controls.Add(Me.Customer1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmImportcustomer"
        Me.Text = "Importcustomer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Customer1 As ZenneRo.Customer
    Friend WithEvents btImport As System.Windows.Forms.Button
End Class
