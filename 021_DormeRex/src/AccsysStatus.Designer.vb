<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AccsysStatus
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(AccsysStatus))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtCustomer = New System.Windows.Forms.TextBox()
        Me.txtReservation = New System.Windows.Forms.TextBox()
        Me.vskey = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.chkNeutral = New System.Windows.Forms.CheckBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lstAccesLevel = New System.Windows.Forms.CheckedListBox()
        Me.btExport = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cbantipassback = New System.Windows.Forms.ComboBox()
        Me.cboZones = New System.Windows.Forms.ComboBox()
        Me.ErrorProvider1 = New System.Windows.Forms.ErrorProvider(Me.components)
        CType(Me.vskey, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 18)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(31, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Klant"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(15, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(58, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "Reservatie"
        '
        'txtCustomer
        '
        Me.txtCustomer.Location = New System.Drawing.Point(92, 14)
        Me.txtCustomer.Name = "txtCustomer"
        Me.txtCustomer.Size = New System.Drawing.Size(473, 20)
        Me.txtCustomer.TabIndex = 2
        '
        'txtReservation
        '
        Me.txtReservation.Location = New System.Drawing.Point(92, 40)
        Me.txtReservation.Name = "txtReservation"
        Me.txtReservation.Size = New System.Drawing.Size(472, 20)
        Me.txtReservation.TabIndex = 3
        '
        'vskey
        '
        Me.vskey.ColumnInfo = resources.GetString("vskey.ColumnInfo")
        Me.vskey.EditOptions = C1.Win.C1FlexGrid.EditFlags.None
        Me.vskey.Location = New System.Drawing.Point(19, 90)
        Me.vskey.Name = "vskey"
        Me.vskey.Rows.Count = 1
        Me.vskey.Rows.DefaultSize = 17
        Me.vskey.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Me.vskey.Size = New System.Drawing.Size(544, 137)
        Me.vskey.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(15, 256)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 13)
        Me.Label3.TabIndex = 5
        Me.Label3.Text = "Zone"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(311, 256)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(73, 13)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "AntiPassBack"
        '
        'chkNeutral
        '
        Me.chkNeutral.AutoSize = True
        Me.chkNeutral.Location = New System.Drawing.Point(314, 303)
        Me.chkNeutral.Name = "chkNeutral"
        Me.chkNeutral.Size = New System.Drawing.Size(95, 17)
        Me.chkNeutral.TabIndex = 7
        Me.chkNeutral.Text = "Neutrale stand"
        Me.chkNeutral.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 303)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(87, 13)
        Me.Label5.TabIndex = 8
        Me.Label5.Text = "Toegangsniveau"
        '
        'lstAccesLevel
        '
        Me.lstAccesLevel.CheckOnClick = True
        Me.lstAccesLevel.FormattingEnabled = True
        Me.lstAccesLevel.Location = New System.Drawing.Point(18, 341)
        Me.lstAccesLevel.Name = "lstAccesLevel"
        Me.lstAccesLevel.Size = New System.Drawing.Size(245, 214)
        Me.lstAccesLevel.TabIndex = 9
        '
        'btExport
        '
        Me.btExport.Location = New System.Drawing.Point(318, 405)
        Me.btExport.Name = "btExport"
        Me.btExport.Size = New System.Drawing.Size(220, 49)
        Me.btExport.TabIndex = 10
        Me.btExport.Text = "Export"
        Me.btExport.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(322, 470)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(215, 57)
        Me.Button1.TabIndex = 11
        Me.Button1.Text = "Annuleren"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cbantipassback
        '
        Me.cbantipassback.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbantipassback.FormattingEnabled = True
        Me.cbantipassback.Location = New System.Drawing.Point(315, 276)
        Me.cbantipassback.Name = "cbantipassback"
        Me.cbantipassback.Size = New System.Drawing.Size(247, 21)
        Me.cbantipassback.TabIndex = 12
        '
        'cboZones
        '
        Me.cboZones.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboZones.FormattingEnabled = True
        Me.cboZones.Location = New System.Drawing.Point(19, 271)
        Me.cboZones.Name = "cboZones"
        Me.cboZones.Size = New System.Drawing.Size(243, 21)
        Me.cboZones.TabIndex = 13
        '
        'ErrorProvider1
        '
        Me.ErrorProvider1.ContainerControl = Me
        '
        'AccsysStatus
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(579, 576)
        Me.Controls.Add(Me.cboZones)
        Me.Controls.Add(Me.cbantipassback)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.btExport)
        Me.Controls.Add(Me.lstAccesLevel)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.chkNeutral)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.vskey)
        Me.Controls.Add(Me.txtReservation)
        Me.Controls.Add(Me.txtCustomer)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "AccsysStatus"
        Me.Text = "AccsysStatus"
        CType(Me.vskey, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.ErrorProvider1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomer As System.Windows.Forms.TextBox
    Friend WithEvents txtReservation As System.Windows.Forms.TextBox
    Friend WithEvents vskey As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkNeutral As System.Windows.Forms.CheckBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lstAccesLevel As System.Windows.Forms.CheckedListBox
    Friend WithEvents btExport As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cbantipassback As System.Windows.Forms.ComboBox
    Friend WithEvents cboZones As System.Windows.Forms.ComboBox
    Friend WithEvents ErrorProvider1 As System.Windows.Forms.ErrorProvider
End Class
