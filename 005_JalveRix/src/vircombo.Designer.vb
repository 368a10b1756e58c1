<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class vircombo
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.vComboBox = New System.Windows.Forms.ComboBox()
        Me.vcomboSelect = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'vComboBox
        '
        Me.vComboBox.BackColor = System.Drawing.Color.White
        Me.vComboBox.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.vComboBox.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vComboBox.FormattingEnabled = True
        Me.vComboBox.Location = New System.Drawing.Point(0, 0)
        Me.vComboBox.Margin = New System.Windows.Forms.Padding(4)
        Me.vComboBox.Name = "vComboBox"
        Me.vComboBox.Size = New System.Drawing.Size(289, 26)
        Me.vComboBox.TabIndex = 0
        Me.vComboBox.TabStop = False
        '
        'vcomboSelect
        '
        Me.vcomboSelect.Dock = System.Windows.Forms.DockStyle.Right
        Me.vcomboSelect.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.vcomboSelect.Image = Global.JalveRix.My.Resources.Resources.arrow_combo_24
        Me.vcomboSelect.Location = New System.Drawing.Point(258, 0)
        Me.vcomboSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.vcomboSelect.Name = "vcomboSelect"
        Me.vcomboSelect.Size = New System.Drawing.Size(31, 32)
        Me.vcomboSelect.TabIndex = 2
        Me.vcomboSelect.TabStop = False
        Me.vcomboSelect.UseVisualStyleBackColor = True
        Me.vcomboSelect.Visible = False
        '
        'vircombo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.vcomboSelect)
        Me.Controls.Add(Me.vComboBox)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "vircombo"
        Me.Size = New System.Drawing.Size(289, 32)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents vcomboSelect As System.Windows.Forms.Button
    Public WithEvents vComboBox As System.Windows.Forms.ComboBox
End Class
