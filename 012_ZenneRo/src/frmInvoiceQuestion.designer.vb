<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
	 Partial Class frmInvoiceQuestion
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
		Me.components = New System.ComponentModel.Container
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmInvoiceQuestion))
		Me.btShow = New System.Windows.Forms.Button
		Me.btPrint = New System.Windows.Forms.Button
		Me.btPay = New System.Windows.Forms.Button
		Me.btcancel = New System.Windows.Forms.Button
		Me.Button1 = New System.Windows.Forms.Button
		Me.btRollback = New System.Windows.Forms.Button
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
		Me.SuspendLayout()
		'
		'btShow
		'
		Me.btShow.Image = Global.ZenneRo.My.Resources.Resources.view_48
		Me.btShow.Location = New System.Drawing.Point(12, 45)
		Me.btShow.Name = "btShow"
		Me.btShow.Size = New System.Drawing.Size(124, 55)
		Me.btShow.TabIndex = 0
		Me.btShow.UseVisualStyleBackColor = True
		'
		'btPrint
		'
		Me.btPrint.Image = Global.ZenneRo.My.Resources.Resources.print_48
		Me.btPrint.Location = New System.Drawing.Point(291, 48)
		Me.btPrint.Name = "btPrint"
		Me.btPrint.Size = New System.Drawing.Size(124, 56)
		Me.btPrint.TabIndex = 2
		Me.btPrint.UseVisualStyleBackColor = True
		'
		'btPay
		'
		Me.btPay.Image = Global.ZenneRo.My.Resources.Resources.euro_48
		Me.btPay.Location = New System.Drawing.Point(152, 48)
		Me.btPay.Name = "btPay"
		Me.btPay.Size = New System.Drawing.Size(124, 55)
		Me.btPay.TabIndex = 1
		Me.btPay.UseVisualStyleBackColor = True
		'
		'btcancel
		'
		Me.btcancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btcancel.Image = Global.ZenneRo.My.Resources.Resources.exit_48
		Me.btcancel.Location = New System.Drawing.Point(432, 115)
		Me.btcancel.Name = "btcancel"
		Me.btcancel.Size = New System.Drawing.Size(124, 56)
		Me.btcancel.TabIndex = 5
		Me.btcancel.UseVisualStyleBackColor = True
		'
		'Button1
		'
		Me.Button1.Image = Global.ZenneRo.My.Resources.Resources.pay_print_48
		Me.Button1.Location = New System.Drawing.Point(220, 115)
		Me.Button1.Name = "Button1"
		Me.Button1.Size = New System.Drawing.Size(124, 56)
		Me.Button1.TabIndex = 3
		Me.Button1.UseVisualStyleBackColor = True
		'
		'btRollback
		'
		Me.btRollback.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.btRollback.Image = Global.ZenneRo.My.Resources.Resources.cancel_48
		Me.btRollback.Location = New System.Drawing.Point(432, 48)
		Me.btRollback.Name = "btRollback"
		Me.btRollback.Size = New System.Drawing.Size(124, 56)
		Me.btRollback.TabIndex = 4
		Me.ToolTip1.SetToolTip(Me.btRollback, "Roolback van de factuur." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Enkel mogelijk indien laatste factuur.")
		Me.btRollback.UseVisualStyleBackColor = True
		'
		'frmInvoiceQuestion
		'
		Me.AcceptButton = Me.btPrint
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.CancelButton = Me.btcancel
		Me.ClientSize = New System.Drawing.Size(582, 184)
		Me.Controls.Add(Me.btRollback)
		Me.Controls.Add(Me.Button1)
		Me.Controls.Add(Me.btcancel)
		Me.Controls.Add(Me.btPay)
		Me.Controls.Add(Me.btPrint)
		Me.Controls.Add(Me.btShow)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmInvoiceQuestion"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Factuur"
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents btShow As System.Windows.Forms.Button
	Friend WithEvents btPrint As System.Windows.Forms.Button
	Friend WithEvents btPay As System.Windows.Forms.Button
	Friend WithEvents btcancel As System.Windows.Forms.Button
	Friend WithEvents Button1 As System.Windows.Forms.Button
	Friend WithEvents btRollback As System.Windows.Forms.Button
	Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
