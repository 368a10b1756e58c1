<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCATCassys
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btCancel = New System.Windows.Forms.Button()
        Me.btPay = New System.Windows.Forms.Button()
        Me.txtbonnumber = New System.Windows.Forms.TextBox()
        Me.txtamount = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btReadCard = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCARDID = New System.Windows.Forms.TextBox()
        Me.txtcurrentamount = New System.Windows.Forms.TextBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtstatus = New System.Windows.Forms.TextBox()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 36.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(169, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(513, 55)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Betaling via C A T card"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(236, 75)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(145, 25)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Bonnummer : "
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(236, 109)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 25)
        Me.Label3.TabIndex = 2
        Me.Label3.Text = "Bedrag : "
        '
        'btCancel
        '
        Me.btCancel.BackColor = System.Drawing.Color.Red
        Me.btCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btCancel.Location = New System.Drawing.Point(198, 524)
        Me.btCancel.Name = "btCancel"
        Me.btCancel.Size = New System.Drawing.Size(417, 55)
        Me.btCancel.TabIndex = 3
        Me.btCancel.Text = "Annuleren"
        Me.btCancel.UseVisualStyleBackColor = False
        '
        'btPay
        '
        Me.btPay.BackColor = System.Drawing.Color.Lime
        Me.btPay.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btPay.Location = New System.Drawing.Point(198, 459)
        Me.btPay.Name = "btPay"
        Me.btPay.Size = New System.Drawing.Size(419, 59)
        Me.btPay.TabIndex = 4
        Me.btPay.Text = "Betaling uitvoeren"
        Me.btPay.UseVisualStyleBackColor = False
        '
        'txtbonnumber
        '
        Me.txtbonnumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtbonnumber.Location = New System.Drawing.Point(385, 75)
        Me.txtbonnumber.Name = "txtbonnumber"
        Me.txtbonnumber.Size = New System.Drawing.Size(102, 31)
        Me.txtbonnumber.TabIndex = 5
        '
        'txtamount
        '
        Me.txtamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtamount.Location = New System.Drawing.Point(385, 112)
        Me.txtamount.Name = "txtamount"
        Me.txtamount.Size = New System.Drawing.Size(101, 31)
        Me.txtamount.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(174, 419)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(465, 25)
        Me.Label4.TabIndex = 7
        Me.Label4.Text = "Plaats kaart vooraleer de betaling uit te voeren!"
        '
        'btReadCard
        '
        Me.btReadCard.BackColor = System.Drawing.Color.Lime
        Me.btReadCard.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btReadCard.Location = New System.Drawing.Point(198, 149)
        Me.btReadCard.Name = "btReadCard"
        Me.btReadCard.Size = New System.Drawing.Size(419, 59)
        Me.btReadCard.TabIndex = 8
        Me.btReadCard.Text = "Kaart lezen (optioneel)"
        Me.btReadCard.UseVisualStyleBackColor = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(72, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(158, 25)
        Me.Label5.TabIndex = 9
        Me.Label5.Text = "Kaartnummer : "
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(72, 300)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(183, 25)
        Me.Label6.TabIndex = 10
        Me.Label6.Text = "Bedrag op kaart : "
        '
        'txtCARDID
        '
        Me.txtCARDID.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCARDID.Location = New System.Drawing.Point(259, 245)
        Me.txtCARDID.Name = "txtCARDID"
        Me.txtCARDID.Size = New System.Drawing.Size(102, 31)
        Me.txtCARDID.TabIndex = 11
        '
        'txtcurrentamount
        '
        Me.txtcurrentamount.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtcurrentamount.Location = New System.Drawing.Point(259, 297)
        Me.txtcurrentamount.Name = "txtcurrentamount"
        Me.txtcurrentamount.Size = New System.Drawing.Size(101, 31)
        Me.txtcurrentamount.TabIndex = 12
        '
        'PictureBox1
        '
        Me.PictureBox1.Location = New System.Drawing.Point(401, 214)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(281, 202)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PictureBox1.TabIndex = 13
        Me.PictureBox1.TabStop = False
        '
        'txtstatus
        '
        Me.txtstatus.Location = New System.Drawing.Point(2, 446)
        Me.txtstatus.Multiline = True
        Me.txtstatus.Name = "txtstatus"
        Me.txtstatus.ReadOnly = True
        Me.txtstatus.Size = New System.Drawing.Size(196, 153)
        Me.txtstatus.TabIndex = 14
        Me.txtstatus.Visible = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'frmCATCassys
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.txtstatus)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtcurrentamount)
        Me.Controls.Add(Me.txtCARDID)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.btReadCard)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtamount)
        Me.Controls.Add(Me.txtbonnumber)
        Me.Controls.Add(Me.btPay)
        Me.Controls.Add(Me.btCancel)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frmCATCassys"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Betaling uitvoeren via CAT card"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btCancel As System.Windows.Forms.Button
    Friend WithEvents btPay As System.Windows.Forms.Button
    Friend WithEvents txtbonnumber As System.Windows.Forms.TextBox
    Friend WithEvents txtamount As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btReadCard As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCARDID As System.Windows.Forms.TextBox
    Friend WithEvents txtcurrentamount As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtstatus As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
