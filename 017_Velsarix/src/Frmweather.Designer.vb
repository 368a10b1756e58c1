<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWeather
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
        Me.lbllocation = New System.Windows.Forms.Label()
        Me.picWeather = New System.Windows.Forms.PictureBox()
        Me.lblTemp = New System.Windows.Forms.Label()
        Me.lblsun = New System.Windows.Forms.Label()
        Me.lblWind = New System.Windows.Forms.Label()
        Me.lblWeatherType = New System.Windows.Forms.Label()
        Me.tmrweather = New System.Windows.Forms.Timer(Me.components)
        CType(Me.picWeather, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbllocation
        '
        Me.lbllocation.AutoSize = True
        Me.lbllocation.Location = New System.Drawing.Point(7, 8)
        Me.lbllocation.Name = "lbllocation"
        Me.lbllocation.Size = New System.Drawing.Size(44, 13)
        Me.lbllocation.TabIndex = 0
        Me.lbllocation.Text = "location"
        '
        'picWeather
        '
        Me.picWeather.Location = New System.Drawing.Point(2, 25)
        Me.picWeather.Name = "picWeather"
        Me.picWeather.Size = New System.Drawing.Size(233, 186)
        Me.picWeather.TabIndex = 1
        Me.picWeather.TabStop = False
        '
        'lblTemp
        '
        Me.lblTemp.AutoSize = True
        Me.lblTemp.Location = New System.Drawing.Point(4, 218)
        Me.lblTemp.Name = "lblTemp"
        Me.lblTemp.Size = New System.Drawing.Size(67, 13)
        Me.lblTemp.TabIndex = 2
        Me.lblTemp.Text = "Temperatuur"
        '
        'lblsun
        '
        Me.lblsun.AutoSize = True
        Me.lblsun.Location = New System.Drawing.Point(4, 242)
        Me.lblsun.Name = "lblsun"
        Me.lblsun.Size = New System.Drawing.Size(26, 13)
        Me.lblsun.TabIndex = 3
        Me.lblsun.Text = "Zon"
        '
        'lblWind
        '
        Me.lblWind.AutoSize = True
        Me.lblWind.Location = New System.Drawing.Point(4, 267)
        Me.lblWind.Name = "lblWind"
        Me.lblWind.Size = New System.Drawing.Size(32, 13)
        Me.lblWind.TabIndex = 4
        Me.lblWind.Text = "Wind"
        '
        'lblWeatherType
        '
        Me.lblWeatherType.AutoSize = True
        Me.lblWeatherType.Location = New System.Drawing.Point(4, 293)
        Me.lblWeatherType.Name = "lblWeatherType"
        Me.lblWeatherType.Size = New System.Drawing.Size(53, 13)
        Me.lblWeatherType.TabIndex = 5
        Me.lblWeatherType.Text = "Weertype"
        '
        'tmrweather
        '
        Me.tmrweather.Interval = 30000
        '
        'frmWeather
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoValidate = System.Windows.Forms.AutoValidate.Disable
        Me.BackColor = System.Drawing.SystemColors.AppWorkspace
        Me.ClientSize = New System.Drawing.Size(246, 315)
        Me.Controls.Add(Me.lblWeatherType)
        Me.Controls.Add(Me.lblWind)
        Me.Controls.Add(Me.lblsun)
        Me.Controls.Add(Me.lblTemp)
        Me.Controls.Add(Me.picWeather)
        Me.Controls.Add(Me.lbllocation)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmWeather"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Location"
        Me.TransparencyKey = System.Drawing.SystemColors.Control
        CType(Me.picWeather, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbllocation As System.Windows.Forms.Label
    Friend WithEvents picWeather As System.Windows.Forms.PictureBox
    Friend WithEvents lblTemp As System.Windows.Forms.Label
    Friend WithEvents lblsun As System.Windows.Forms.Label
    Friend WithEvents lblWind As System.Windows.Forms.Label
    Friend WithEvents lblWeatherType As System.Windows.Forms.Label
    Friend WithEvents tmrweather As System.Windows.Forms.Timer
End Class
