Imports JalveRix

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmvideo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmvideo))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstVideoSources = New System.Windows.Forms.ListBox()
        Me.pn = New System.Windows.Forms.Panel()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btOK = New System.Windows.Forms.Button()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.PhotoPictureBox = New System.Windows.Forms.PictureBox()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.btnStartRecording = New System.Windows.Forms.Button()
        Me.btnStopRecording = New System.Windows.Forms.Button()
        Me.btnStopCamera = New System.Windows.Forms.Button()
        Me.pn.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PhotoPictureBox, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(12, 72)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(75, 13)
        Me.Label2.TabIndex = 7
        Me.Label2.Text = "Video Preview"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(76, 13)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "Video Sources"
        '
        'lstVideoSources
        '
        Me.lstVideoSources.FormattingEnabled = True
        Me.lstVideoSources.Location = New System.Drawing.Point(12, 26)
        Me.lstVideoSources.Name = "lstVideoSources"
        Me.lstVideoSources.Size = New System.Drawing.Size(306, 43)
        Me.lstVideoSources.TabIndex = 5
        '
        'pn
        '
        Me.pn.Controls.Add(Me.btnStartRecording)
        Me.pn.Controls.Add(Me.btnStopRecording)
        Me.pn.Controls.Add(Me.btnStopCamera)
        Me.pn.Controls.Add(Me.btCancel)
        Me.pn.Controls.Add(Me.btOK)
        Me.pn.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pn.Location = New System.Drawing.Point(0, 375)
        Me.pn.Name = "pn"
        Me.pn.Size = New System.Drawing.Size(762, 72)
        Me.pn.TabIndex = 19
        '
        'btCancel
        '
        Me.btCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btCancel.Location = New System.Drawing.Point(630, 19)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(110, 41)
        Me.btCancel.TabIndex = 11
        Me.btCancel.Text = "Annuleren"
        Me.btCancel.UseVisualStyleBackColor = True
        '
        'btOK
        '
        Me.btOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btOK.Location = New System.Drawing.Point(503, 17)
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(110, 43)
        Me.btOK.TabIndex = 10
        Me.btOK.Text = "OK"
        Me.btOK.UseVisualStyleBackColor = True
        '
        'PictureBox1
        '
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PictureBox1.Location = New System.Drawing.Point(12, 88)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(306, 223)
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'PhotoPictureBox
        '
        Me.PhotoPictureBox.Location = New System.Drawing.Point(434, 88)
        Me.PhotoPictureBox.Name = "PhotoPictureBox"
        Me.PhotoPictureBox.Size = New System.Drawing.Size(306, 223)
        Me.PhotoPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PhotoPictureBox.TabIndex = 21
        Me.PhotoPictureBox.TabStop = False
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(334, 173)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(94, 56)
        Me.Button1.TabIndex = 22
        Me.Button1.Text = "Neem foto"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'btnStartRecording
        '
        Me.btnStartRecording.Location = New System.Drawing.Point(15, 37)
        Me.btnStartRecording.Name = "btnStartRecording"
        Me.btnStartRecording.Size = New System.Drawing.Size(98, 23)
        Me.btnStartRecording.TabIndex = 14
        Me.btnStartRecording.Text = "Start Recording"
        Me.btnStartRecording.UseVisualStyleBackColor = True
        Me.btnStartRecording.Visible = False
        '
        'btnStopRecording
        '
        Me.btnStopRecording.Location = New System.Drawing.Point(119, 37)
        Me.btnStopRecording.Name = "btnStopRecording"
        Me.btnStopRecording.Size = New System.Drawing.Size(98, 23)
        Me.btnStopRecording.TabIndex = 13
        Me.btnStopRecording.Text = "Stop Recording"
        Me.btnStopRecording.UseVisualStyleBackColor = True
        Me.btnStopRecording.Visible = False
        '
        'btnStopCamera
        '
        Me.btnStopCamera.Location = New System.Drawing.Point(223, 37)
        Me.btnStopCamera.Name = "btnStopCamera"
        Me.btnStopCamera.Size = New System.Drawing.Size(98, 23)
        Me.btnStopCamera.TabIndex = 12
        Me.btnStopCamera.Text = "Stop Camera"
        Me.btnStopCamera.UseVisualStyleBackColor = True
        Me.btnStopCamera.Visible = False
        '
        'frmvideo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(762, 447)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.PhotoPictureBox)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.pn)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lstVideoSources)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmvideo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Webcam video capture"
        Me.pn.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PhotoPictureBox, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstVideoSources As System.Windows.Forms.ListBox
    Friend WithEvents pn As System.Windows.Forms.Panel
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btOK As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents PhotoPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnStartRecording As System.Windows.Forms.Button
    Friend WithEvents btnStopRecording As System.Windows.Forms.Button
    Friend WithEvents btnStopCamera As System.Windows.Forms.Button
End Class
