<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTicket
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTicket))
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.btSave = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.btPrint = New System.Windows.Forms.ToolStripButton()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPosPrinter = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkCut = New System.Windows.Forms.CheckBox()
        Me.chkDrawer1 = New System.Windows.Forms.CheckBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.chkDrawer2 = New System.Windows.Forms.CheckBox()
        Me.picLogo = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.vsHeader = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.vsFooter = New C1.Win.C1FlexGrid.C1FlexGrid()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.btDeleteLogo = New System.Windows.Forms.Button()
        Me.btLoadLogo = New System.Windows.Forms.Button()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txtCommandfolder = New System.Windows.Forms.TextBox()
        Me.C1SuperTooltip1 = New C1.Win.C1SuperTooltip.C1SuperTooltip(Me.components)
        Me.chkExternalPosDriver = New System.Windows.Forms.CheckBox()
        Me.chkReleasePrinter = New System.Windows.Forms.CheckBox()
        Me.btgetfolder = New System.Windows.Forms.Button()
        Me.btok = New System.Windows.Forms.ToolStripButton()
        Me.btcancel = New System.Windows.Forms.ToolStripButton()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsHeader, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.vsFooter, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btSave, Me.ToolStripSeparator1, Me.btPrint, Me.ToolStripSeparator3, Me.btok, Me.btcancel})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(869, 39)
        Me.ToolStrip1.TabIndex = 20
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'btSave
        '
        Me.btSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btSave.Image = My.Resources.Resources.save_32
        Me.btSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btSave.Name = "btSave"
        Me.btSave.Size = New System.Drawing.Size(36, 36)
        Me.btSave.Text = "Prijzen bewaren"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btPrint
        '
        Me.btPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btPrint.Image = My.Resources.Resources.print_32
        Me.btPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btPrint.Name = "btPrint"
        Me.btPrint.Size = New System.Drawing.Size(36, 36)
        Me.btPrint.Text = "Afdrukken"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 39)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 63)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(63, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Pos printer :"
        '
        'txtPosPrinter
        '
        Me.txtPosPrinter.Location = New System.Drawing.Point(84, 60)
        Me.txtPosPrinter.Name = "txtPosPrinter"
        Me.txtPosPrinter.Size = New System.Drawing.Size(148, 20)
        Me.txtPosPrinter.TabIndex = 22
        Me.C1SuperTooltip1.SetToolTip(Me.txtPosPrinter, "Geef de naam van de POs printer.<br>" & Global.Microsoft.VisualBasic.ChrW(10) & "De Pos printer wordt aangemaakt in de Epso" & _
                "n Pos Utility.")
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(142, 83)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(496, 64)
        Me.Label2.TabIndex = 23
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'chkCut
        '
        Me.chkCut.AutoSize = True
        Me.chkCut.Location = New System.Drawing.Point(20, 161)
        Me.chkCut.Name = "chkCut"
        Me.chkCut.Size = New System.Drawing.Size(61, 17)
        Me.chkCut.TabIndex = 24
        Me.chkCut.Text = "Snijden"
        Me.chkCut.UseVisualStyleBackColor = True
        '
        'chkDrawer1
        '
        Me.chkDrawer1.AutoSize = True
        Me.chkDrawer1.Location = New System.Drawing.Point(20, 184)
        Me.chkDrawer1.Name = "chkDrawer1"
        Me.chkDrawer1.Size = New System.Drawing.Size(84, 17)
        Me.chkDrawer1.TabIndex = 25
        Me.chkDrawer1.Text = "Kassalade 1"
        Me.chkDrawer1.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(17, 241)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(31, 13)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Logo"
        '
        'chkDrawer2
        '
        Me.chkDrawer2.AutoSize = True
        Me.chkDrawer2.Location = New System.Drawing.Point(20, 207)
        Me.chkDrawer2.Name = "chkDrawer2"
        Me.chkDrawer2.Size = New System.Drawing.Size(84, 17)
        Me.chkDrawer2.TabIndex = 27
        Me.chkDrawer2.Text = "Kassalade 2"
        Me.chkDrawer2.UseVisualStyleBackColor = True
        '
        'picLogo
        '
        Me.picLogo.Location = New System.Drawing.Point(20, 267)
        Me.picLogo.Name = "picLogo"
        Me.picLogo.Size = New System.Drawing.Size(239, 159)
        Me.picLogo.TabIndex = 28
        Me.picLogo.TabStop = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(17, 461)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(242, 78)
        Me.Label4.TabIndex = 29
        Me.Label4.Text = "Logo = B/W in bmp formaat . De grootte van het logo bepaald de initialisatie tijd " & _
            "van de printer. bij opstart wordt het logo in het NV ram van de printer geladen " & _
            "voor snelle afdrukken."
        '
        'vsHeader
        '
        Me.vsHeader.AllowAddNew = True
        Me.vsHeader.AllowDelete = True
        Me.vsHeader.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsHeader.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsHeader.ColumnInfo = resources.GetString("vsHeader.ColumnInfo")
        Me.vsHeader.Location = New System.Drawing.Point(298, 204)
        Me.vsHeader.Name = "vsHeader"
        Me.vsHeader.Rows.Count = 1
        Me.vsHeader.Rows.DefaultSize = 17
        Me.vsHeader.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsHeader.ShowCursor = True
        Me.vsHeader.Size = New System.Drawing.Size(559, 154)
        Me.vsHeader.TabIndex = 30
        Me.vsHeader.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(295, 179)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(49, 13)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Koptekst"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(295, 373)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 32
        Me.Label6.Text = "Voet tekst"
        '
        'vsFooter
        '
        Me.vsFooter.AllowAddNew = True
        Me.vsFooter.AllowDelete = True
        Me.vsFooter.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsFooter.AllowSorting = C1.Win.C1FlexGrid.AllowSortingEnum.None
        Me.vsFooter.ColumnInfo = resources.GetString("vsFooter.ColumnInfo")
        Me.vsFooter.Location = New System.Drawing.Point(298, 402)
        Me.vsFooter.Name = "vsFooter"
        Me.vsFooter.Rows.Count = 1
        Me.vsFooter.Rows.DefaultSize = 17
        Me.vsFooter.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsFooter.ShowCursor = True
        Me.vsFooter.Size = New System.Drawing.Size(559, 147)
        Me.vsFooter.TabIndex = 33
        Me.vsFooter.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(652, 179)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(209, 13)
        Me.Label7.TabIndex = 34
        Me.Label7.Text = "(Lijn verwijderen = aanklikken + DEL toets)"
        '
        'btDeleteLogo
        '
        Me.btDeleteLogo.Location = New System.Drawing.Point(145, 432)
        Me.btDeleteLogo.Name = "btDeleteLogo"
        Me.btDeleteLogo.Size = New System.Drawing.Size(114, 22)
        Me.btDeleteLogo.TabIndex = 35
        Me.btDeleteLogo.Text = "Logo verwijderen"
        Me.btDeleteLogo.UseVisualStyleBackColor = True
        '
        'btLoadLogo
        '
        Me.btLoadLogo.Location = New System.Drawing.Point(20, 432)
        Me.btLoadLogo.Name = "btLoadLogo"
        Me.btLoadLogo.Size = New System.Drawing.Size(119, 22)
        Me.btLoadLogo.TabIndex = 36
        Me.btLoadLogo.Text = "Logo laden"
        Me.btLoadLogo.UseVisualStyleBackColor = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(285, 63)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(127, 13)
        Me.Label8.TabIndex = 37
        Me.Label8.Text = "POS command directory :"
        '
        'txtCommandfolder
        '
        Me.txtCommandfolder.Location = New System.Drawing.Point(418, 60)
        Me.txtCommandfolder.Name = "txtCommandfolder"
        Me.txtCommandfolder.Size = New System.Drawing.Size(323, 20)
        Me.txtCommandfolder.TabIndex = 38
        Me.C1SuperTooltip1.SetToolTip(Me.txtCommandfolder, resources.GetString("txtCommandfolder.ToolTip"))
        Me.C1SuperTooltip1.Font = New System.Drawing.Font("Tahoma", 8.0!)
        '
        'chkExternalPosDriver
        '
        Me.chkExternalPosDriver.AutoSize = True
        Me.chkExternalPosDriver.Location = New System.Drawing.Point(22, 133)
        Me.chkExternalPosDriver.Name = "chkExternalPosDriver"
        Me.chkExternalPosDriver.Size = New System.Drawing.Size(176, 17)
        Me.chkExternalPosDriver.TabIndex = 40
        Me.chkExternalPosDriver.Text = "External POS printer programma"
        Me.C1SuperTooltip1.SetToolTip(Me.chkExternalPosDriver, resources.GetString("chkExternalPosDriver.ToolTip"))
        Me.chkExternalPosDriver.UseVisualStyleBackColor = True
        '
        'chkReleasePrinter
        '
        Me.chkReleasePrinter.AutoSize = True
        Me.chkReleasePrinter.Location = New System.Drawing.Point(213, 133)
        Me.chkReleasePrinter.Name = "chkReleasePrinter"
        Me.chkReleasePrinter.Size = New System.Drawing.Size(97, 17)
        Me.chkReleasePrinter.TabIndex = 41
        Me.chkReleasePrinter.Text = "Release printer"
        Me.C1SuperTooltip1.SetToolTip(Me.chkReleasePrinter, resources.GetString("chkReleasePrinter.ToolTip"))
        Me.chkReleasePrinter.UseVisualStyleBackColor = True
        '
        'btgetfolder
        '
        Me.btgetfolder.Location = New System.Drawing.Point(752, 59)
        Me.btgetfolder.Name = "btgetfolder"
        Me.btgetfolder.Size = New System.Drawing.Size(49, 20)
        Me.btgetfolder.TabIndex = 39
        Me.btgetfolder.Text = "..."
        Me.btgetfolder.UseVisualStyleBackColor = True
        '
        'btok
        '
        Me.btok.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btok.Image = My.Resources.Resources.ok_32
        Me.btok.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btok.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btok.Name = "btok"
        Me.btok.Size = New System.Drawing.Size(36, 36)
        Me.btok.Text = "ok"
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
        'frmTicket
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(869, 561)
        Me.Controls.Add(Me.chkReleasePrinter)
        Me.Controls.Add(Me.chkExternalPosDriver)
        Me.Controls.Add(Me.btgetfolder)
        Me.Controls.Add(Me.txtCommandfolder)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.btLoadLogo)
        Me.Controls.Add(Me.btDeleteLogo)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.vsFooter)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.vsHeader)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picLogo)
        Me.Controls.Add(Me.chkDrawer2)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.chkDrawer1)
        Me.Controls.Add(Me.chkCut)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPosPrinter)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(885, 600)
        Me.Name = "frmTicket"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Instellingen ticket printer"
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsHeader, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsFooter, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents btSave As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents btPrint As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPosPrinter As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkCut As System.Windows.Forms.CheckBox
    Friend WithEvents chkDrawer1 As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents chkDrawer2 As System.Windows.Forms.CheckBox
    Friend WithEvents picLogo As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents vsHeader As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents vsFooter As C1.Win.C1FlexGrid.C1FlexGrid
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents btDeleteLogo As System.Windows.Forms.Button
    Friend WithEvents btLoadLogo As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents C1SuperTooltip1 As C1.Win.C1SuperTooltip.C1SuperTooltip
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCommandfolder As System.Windows.Forms.TextBox
    Friend WithEvents btgetfolder As System.Windows.Forms.Button
    Friend WithEvents chkExternalPosDriver As System.Windows.Forms.CheckBox
    Friend WithEvents chkReleasePrinter As System.Windows.Forms.CheckBox
    Friend WithEvents btok As System.Windows.Forms.ToolStripButton
    Friend WithEvents btcancel As System.Windows.Forms.ToolStripButton
End Class
