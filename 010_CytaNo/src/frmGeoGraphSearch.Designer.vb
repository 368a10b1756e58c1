<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGeoGraphSearch
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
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

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGeoGraphSearch))
        Me.Label1 = New System.Windows.Forms.Label
        Me.dtBegindate = New System.Windows.Forms.DateTimePicker
        Me.dtEndDate = New System.Windows.Forms.DateTimePicker
        Me.Label2 = New System.Windows.Forms.Label
        Me.lstcountry = New System.Windows.Forms.CheckedListBox
        Me.RadioButton1 = New System.Windows.Forms.RadioButton
        Me.RadioButton2 = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.lstCriteria = New System.Windows.Forms.CheckedListBox
        Me.chkAverageAge = New System.Windows.Forms.CheckBox
        Me.chkAverageAgeFamily = New System.Windows.Forms.CheckBox
        Me.btCal = New System.Windows.Forms.Button
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.btok = New System.Windows.Forms.ToolStripButton
        Me.btcancel = New System.Windows.Forms.ToolStripButton
        Me.ToolStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(43, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Text = "Periode"
        '
        'dtBegindate
        '
        Me.dtBegindate.Location = New System.Drawing.Point(118, 44)
        Me.dtBegindate.Name = "dtBegindate"
        Me.dtBegindate.Size = New System.Drawing.Size(199, 20)
        Me.dtBegindate.TabIndex = 40
        '
        'dtEndDate
        '
        Me.dtEndDate.Location = New System.Drawing.Point(120, 77)
        Me.dtEndDate.Name = "dtEndDate"
        Me.dtEndDate.Size = New System.Drawing.Size(196, 20)
        Me.dtEndDate.TabIndex = 41
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 119)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(43, 13)
        Me.Label2.TabIndex = 42
        Me.Label2.Text = "Landen"
        '
        'lstcountry
        '
        Me.lstcountry.FormattingEnabled = True
        Me.lstcountry.Location = New System.Drawing.Point(20, 144)
        Me.lstcountry.Name = "lstcountry"
        Me.lstcountry.Size = New System.Drawing.Size(295, 304)
        Me.lstcountry.TabIndex = 43
        '
        'RadioButton1
        '
        Me.RadioButton1.AutoSize = True
        Me.RadioButton1.Checked = True
        Me.RadioButton1.Location = New System.Drawing.Point(451, 48)
        Me.RadioButton1.Name = "RadioButton1"
        Me.RadioButton1.Size = New System.Drawing.Size(94, 17)
        Me.RadioButton1.TabIndex = 44
        Me.RadioButton1.TabStop = True
        Me.RadioButton1.Text = "Postcode 1xxx"
        Me.RadioButton1.UseVisualStyleBackColor = True
        '
        'RadioButton2
        '
        Me.RadioButton2.AutoSize = True
        Me.RadioButton2.Location = New System.Drawing.Point(451, 81)
        Me.RadioButton2.Name = "RadioButton2"
        Me.RadioButton2.Size = New System.Drawing.Size(95, 17)
        Me.RadioButton2.TabIndex = 45
        Me.RadioButton2.Text = "Postcode 11xx"
        Me.RadioButton2.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(332, 119)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(39, 13)
        Me.Label3.TabIndex = 46
        Me.Label3.Text = "Criteria"
        '
        'lstCriteria
        '
        Me.lstCriteria.FormattingEnabled = True
        Me.lstCriteria.Location = New System.Drawing.Point(335, 146)
        Me.lstCriteria.Name = "lstCriteria"
        Me.lstCriteria.Size = New System.Drawing.Size(255, 169)
        Me.lstCriteria.TabIndex = 47
        '
        'chkAverageAge
        '
        Me.chkAverageAge.AutoSize = True
        Me.chkAverageAge.Location = New System.Drawing.Point(334, 331)
        Me.chkAverageAge.Name = "chkAverageAge"
        Me.chkAverageAge.Size = New System.Drawing.Size(153, 17)
        Me.chkAverageAge.TabIndex = 48
        Me.chkAverageAge.Text = "Gemiddelde leeftijd klanten"
        Me.chkAverageAge.UseVisualStyleBackColor = True
        '
        'chkAverageAgeFamily
        '
        Me.chkAverageAgeFamily.AutoSize = True
        Me.chkAverageAgeFamily.Location = New System.Drawing.Point(333, 362)
        Me.chkAverageAgeFamily.Name = "chkAverageAgeFamily"
        Me.chkAverageAgeFamily.Size = New System.Drawing.Size(148, 17)
        Me.chkAverageAgeFamily.TabIndex = 49
        Me.chkAverageAgeFamily.Text = "Gemiddelde gezins leeftijd"
        Me.chkAverageAgeFamily.UseVisualStyleBackColor = True
        '
        'btCal
        '
        Me.btCal.Image = My.Resources.Resources.kalender_32
        Me.btCal.Location = New System.Drawing.Point(333, 48)
        Me.btCal.Name = "btCal"
        Me.btCal.Size = New System.Drawing.Size(49, 49)
        Me.btCal.TabIndex = 50
        Me.btCal.UseVisualStyleBackColor = True
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(621, 39)
        Me.ToolStrip1.TabIndex = 51
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "OK"
        '
        'btcancel
        '
        Me.btcancel.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btcancel.Image = My.Resources.Resources.cancel_32
        Me.btcancel.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btcancel.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btcancel.Name = "btcancel"
        Me.btcancel.Size = New System.Drawing.Size(36, 36)
        Me.btcancel.Text = "Annuleren"
        '
        'frmGeoGraphSearch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(621, 471)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.btCal)
        Me.Controls.Add(Me.chkAverageAgeFamily)
        Me.Controls.Add(Me.chkAverageAge)
        Me.Controls.Add(Me.lstCriteria)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.RadioButton2)
        Me.Controls.Add(Me.RadioButton1)
        Me.Controls.Add(Me.lstcountry)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.dtEndDate)
        Me.Controls.Add(Me.dtBegindate)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmGeoGraphSearch"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Selecteer Geograph"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents dtBegindate As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtEndDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lstcountry As System.Windows.Forms.CheckedListBox
    Friend WithEvents RadioButton1 As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton2 As System.Windows.Forms.RadioButton
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lstCriteria As System.Windows.Forms.CheckedListBox
    Friend WithEvents chkAverageAge As System.Windows.Forms.CheckBox
    Friend WithEvents chkAverageAgeFamily As System.Windows.Forms.CheckBox
    Friend WithEvents btCal As System.Windows.Forms.Button
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btok As ToolStripButton
    Friend WithEvents btcancel As ToolStripButton
End Class
