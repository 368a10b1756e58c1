<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmpdfinput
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
        Me.pcDate = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btSelectDatum = New System.Windows.Forms.Button()
        Me.optDefault = New System.Windows.Forms.RadioButton()
        Me.optinvoice = New System.Windows.Forms.RadioButton()
        Me.optreport = New System.Windows.Forms.RadioButton()
        Me.optBestelling = New System.Windows.Forms.RadioButton()
        Me.optFax = New System.Windows.Forms.RadioButton()
        Me.optOther = New System.Windows.Forms.RadioButton()
        Me.txtDescription1 = New System.Windows.Forms.TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btOK = New System.Windows.Forms.ToolStripButton()
        Me.btCancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pcDate
        '
        Me.pcDate.Location = New System.Drawing.Point(124, 49)
        Me.pcDate.Name = "pcDate"
        Me.pcDate.Size = New System.Drawing.Size(200, 20)
        Me.pcDate.TabIndex = 17
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(21, 51)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(38, 13)
        Me.Label1.TabIndex = 18
        Me.Label1.Text = "Datum"
        '
        'btSelectDatum
        '
        Me.btSelectDatum.Location = New System.Drawing.Point(347, 47)
        Me.btSelectDatum.Name = "btSelectDatum"
        Me.btSelectDatum.Size = New System.Drawing.Size(57, 21)
        Me.btSelectDatum.TabIndex = 19
        Me.btSelectDatum.Text = "..."
        Me.btSelectDatum.UseVisualStyleBackColor = True
        '
        'optDefault
        '
        Me.optDefault.AutoSize = True
        Me.optDefault.Checked = True
        Me.optDefault.Location = New System.Drawing.Point(24, 90)
        Me.optDefault.Name = "optDefault"
        Me.optDefault.Size = New System.Drawing.Size(74, 17)
        Me.optDefault.TabIndex = 20
        Me.optDefault.TabStop = True
        Me.optDefault.Text = "Standaard"
        Me.optDefault.UseVisualStyleBackColor = True
        '
        'optinvoice
        '
        Me.optinvoice.AutoSize = True
        Me.optinvoice.Location = New System.Drawing.Point(104, 90)
        Me.optinvoice.Name = "optinvoice"
        Me.optinvoice.Size = New System.Drawing.Size(61, 17)
        Me.optinvoice.TabIndex = 21
        Me.optinvoice.TabStop = True
        Me.optinvoice.Text = "Factuur"
        Me.optinvoice.UseVisualStyleBackColor = True
        '
        'optreport
        '
        Me.optreport.AutoSize = True
        Me.optreport.Location = New System.Drawing.Point(171, 90)
        Me.optreport.Name = "optreport"
        Me.optreport.Size = New System.Drawing.Size(69, 17)
        Me.optreport.TabIndex = 22
        Me.optreport.TabStop = True
        Me.optreport.Text = "Werkbon"
        Me.optreport.UseVisualStyleBackColor = True
        '
        'optBestelling
        '
        Me.optBestelling.AutoSize = True
        Me.optBestelling.Location = New System.Drawing.Point(246, 90)
        Me.optBestelling.Name = "optBestelling"
        Me.optBestelling.Size = New System.Drawing.Size(70, 17)
        Me.optBestelling.TabIndex = 23
        Me.optBestelling.TabStop = True
        Me.optBestelling.Text = "Bestelling"
        Me.optBestelling.UseVisualStyleBackColor = True
        '
        'optFax
        '
        Me.optFax.AutoSize = True
        Me.optFax.Location = New System.Drawing.Point(325, 90)
        Me.optFax.Name = "optFax"
        Me.optFax.Size = New System.Drawing.Size(42, 17)
        Me.optFax.TabIndex = 24
        Me.optFax.TabStop = True
        Me.optFax.Text = "Fax"
        Me.optFax.UseVisualStyleBackColor = True
        '
        'optOther
        '
        Me.optOther.AutoSize = True
        Me.optOther.Location = New System.Drawing.Point(376, 90)
        Me.optOther.Name = "optOther"
        Me.optOther.Size = New System.Drawing.Size(59, 17)
        Me.optOther.TabIndex = 25
        Me.optOther.TabStop = True
        Me.optOther.Text = "Andere"
        Me.optOther.UseVisualStyleBackColor = True
        '
        'txtDescription1
        '
        Me.txtDescription1.Location = New System.Drawing.Point(26, 119)
        Me.txtDescription1.Multiline = True
        Me.txtDescription1.Name = "txtDescription1"
        Me.txtDescription1.Size = New System.Drawing.Size(408, 114)
        Me.txtDescription1.TabIndex = 26
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = Global.ZenneRo.My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btOK, Me.btCancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(446, 39)
        Me.ToolStrip1.TabIndex = 27
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = Global.ZenneRo.My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "ToolStripButton1"
        '
        'btCancel
        '
        Me.btCancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btCancel.Image = Global.ZenneRo.My.Resources.Resources.cancel_32
        Me.btCancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btCancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(36, 36)
        Me.btCancel.Text = "Annuleren"
        '
        'frmpdfinput
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(446, 250)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.txtDescription1)
        Me.Controls.Add(Me.optOther)
        Me.Controls.Add(Me.optFax)
        Me.Controls.Add(Me.optBestelling)
        Me.Controls.Add(Me.optreport)
        Me.Controls.Add(Me.optinvoice)
        Me.Controls.Add(Me.optDefault)
        Me.Controls.Add(Me.btSelectDatum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pcDate)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmpdfinput"
        Me.Text = "Gegevens bij de pdf-bestand koppeling"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pcDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btSelectDatum As System.Windows.Forms.Button
    Friend WithEvents optDefault As System.Windows.Forms.RadioButton
    Friend WithEvents optinvoice As System.Windows.Forms.RadioButton
    Friend WithEvents optreport As System.Windows.Forms.RadioButton
    Friend WithEvents optBestelling As System.Windows.Forms.RadioButton
    Friend WithEvents optFax As System.Windows.Forms.RadioButton
    Friend WithEvents optOther As System.Windows.Forms.RadioButton
    Friend WithEvents txtDescription1 As System.Windows.Forms.TextBox
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btOK As System.Windows.Forms.ToolStripButton
    Friend WithEvents btCancel As System.Windows.Forms.ToolStripButton
End Class
