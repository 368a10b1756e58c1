<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddTimeRegistration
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.cbNames = New System.Windows.Forms.ComboBox()
        Me.dt1 = New System.Windows.Forms.DateTimePicker()
        Me.dt2 = New System.Windows.Forms.DateTimePicker()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 58)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = "Naam : "
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 107)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(18, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "IN"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(9, 135)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(25, 13)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "UIT"
        '
        'cbNames
        '
        Me.cbNames.FormattingEnabled = True
        Me.cbNames.Location = New System.Drawing.Point(50, 56)
        Me.cbNames.Name = "cbNames"
        Me.cbNames.Size = New System.Drawing.Size(222, 21)
        Me.cbNames.TabIndex = 31
        '
        'dt1
        '
        Me.dt1.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dt1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt1.Location = New System.Drawing.Point(53, 100)
        Me.dt1.Name = "dt1"
        Me.dt1.Size = New System.Drawing.Size(218, 22)
        Me.dt1.TabIndex = 32
        '
        'dt2
        '
        Me.dt2.CustomFormat = "dd/MM/yyyy HH:mm:ss"
        Me.dt2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dt2.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dt2.Location = New System.Drawing.Point(53, 128)
        Me.dt2.Name = "dt2"
        Me.dt2.Size = New System.Drawing.Size(218, 22)
        Me.dt2.TabIndex = 33
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(9, 172)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 34
        Me.Label4.Text = "Opmerking"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(12, 197)
        Me.TextBox1.MaxLength = 64
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(261, 61)
        Me.TextBox1.TabIndex = 35
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZallaLio.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btok, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(284, 39)
        Me.ToolStrip1.TabIndex = 36
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = Global.ZallaLio.My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.ZallaLio.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'frmAddTimeRegistration
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(284, 303)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dt2)
        Me.Controls.Add(Me.dt1)
        Me.Controls.Add(Me.cbNames)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddTimeRegistration"
        Me.Text = "Tijdsregistratie toevoegen"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cbNames As System.Windows.Forms.ComboBox
    Friend WithEvents dt1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dt2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
End Class
