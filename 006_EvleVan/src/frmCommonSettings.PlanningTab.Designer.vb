Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        Me.Planning.Controls.Add(Me.Label29)
        Me.Planning.Controls.Add(Me.gbStatus)
        Me.Planning.Controls.Add(Me.btDeparture)
        Me.Planning.Controls.Add(Me.chkLayoutColorDepArr)
        Me.Planning.Controls.Add(Me.btArrival)
        Me.Planning.Controls.Add(Me.chkAllReservationOnLayout)
        Me.Planning.Image = My.Resources.Resources.layout_32
        Me.Planning.Location = New System.Drawing.Point(1, 41)
        Me.Planning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.Planning.Name = "Planning"
        Me.Planning.Size = New System.Drawing.Size(1405, 971)
        Me.Planning.TabIndex = 4
        Me.Planning.Text = "Planning/Grondplan/Objecten"
        '
        'chkDetectLateDeparture
        '
        Me.chkDetectLateDeparture.AutoSize = True
        Me.chkDetectLateDeparture.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkDetectLateDeparture.Location = New System.Drawing.Point(810, 376)
        Me.chkDetectLateDeparture.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkDetectLateDeparture.Name = "chkDetectLateDeparture"
        Me.chkDetectLateDeparture.Size = New System.Drawing.Size(229, 24)
        Me.chkDetectLateDeparture.TabIndex = 28
        Me.chkDetectLateDeparture.Text = "Controle op late vertrekkers"
        Me.chkDetectLateDeparture.UseVisualStyleBackColor = False
        '
        'chksizespecial
        '
        Me.chksizespecial.AutoSize = True
        Me.chksizespecial.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chksizespecial.Location = New System.Drawing.Point(814, 78)
        Me.chksizespecial.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chksizespecial.Name = "chksizespecial"
        Me.chksizespecial.Size = New System.Drawing.Size(340, 44)
        Me.chksizespecial.TabIndex = 27
        Me.chksizespecial.Text = "Bij groepsreservering de standaard grootte " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "1x in mindering breng" & _
            "en."
        Me.chksizespecial.UseVisualStyleBackColor = False
        '
        'chkQtyPersonsOnPlanning
        '
        Me.chkQtyPersonsOnPlanning.AutoSize = True
        Me.chkQtyPersonsOnPlanning.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkQtyPersonsOnPlanning.Location = New System.Drawing.Point(372, 394)
        Me.chkQtyPersonsOnPlanning.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkQtyPersonsOnPlanning.Name = "chkQtyPersonsOnPlanning"
        Me.chkQtyPersonsOnPlanning.Size = New System.Drawing.Size(367, 24)
        Me.chkQtyPersonsOnPlanning.TabIndex = 26
        Me.chkQtyPersonsOnPlanning.Text = "Aantal personen tonen i.p.v. reserveringdatums"
        Me.chkQtyPersonsOnPlanning.UseVisualStyleBackColor = False
        '
        'chkWhiteSquareOnObjectOnLayoutForClipboard
        '
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.AutoSize = True
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.Location = New System.Drawing.Point(372, 360)
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.Name = "chkWhiteSquareOnObjectOnLayoutForClipboard"
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.Size = New System.Drawing.Size(424, 24)
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.TabIndex = 25
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.Text = "Teken een wit blokje rond het object voor het grondplan"
        Me.chkWhiteSquareOnObjectOnLayoutForClipboard.UseVisualStyleBackColor = False
        '
        'pnlayoutobjectscale
        '
        Me.pnlayoutobjectscale.Location = New System.Drawing.Point(710, 322)
        Me.pnlayoutobjectscale.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.pnlayoutobjectscale.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.pnlayoutobjectscale.Name = "pnlayoutobjectscale"
        Me.pnlayoutobjectscale.Size = New System.Drawing.Size(66, 26)
        Me.pnlayoutobjectscale.TabIndex = 24
        Me.pnlayoutobjectscale.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label250
        '
        Me.Label250.AutoSize = True
        Me.Label250.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label250.Location = New System.Drawing.Point(374, 326)
        Me.Label250.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label250.Name = "Label250"
        Me.Label250.Size = New System.Drawing.Size(332, 20)
        Me.Label250.TabIndex = 23
        Me.Label250.Text = "Verschaling font objecten bij afdruk grondplan"
        '
        'chkAutoRefreshPlanning
        '
        Me.chkAutoRefreshPlanning.AutoSize = True
        Me.chkAutoRefreshPlanning.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAutoRefreshPlanning.Location = New System.Drawing.Point(814, 218)
        Me.chkAutoRefreshPlanning.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAutoRefreshPlanning.Name = "chkAutoRefreshPlanning"
        Me.chkAutoRefreshPlanning.Size = New System.Drawing.Size(269, 24)
        Me.chkAutoRefreshPlanning.TabIndex = 22
        Me.chkAutoRefreshPlanning.Text = "Refresh timer voor planningsbord"
        Me.chkAutoRefreshPlanning.UseVisualStyleBackColor = False
        '
        'cbLayoutArrivalSwitch
        '
        Me.cbLayoutArrivalSwitch.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbLayoutArrivalSwitch.FormattingEnabled = True
        Me.cbLayoutArrivalSwitch.Items.AddRange(New Object() {"1", "2", "3", "4", "5", "6", "7", "8", "9", "10", "11", "12", "13", "14", "15", "16", "17", "18", "19", "20", "21", "22", "23", "24"})
        Me.cbLayoutArrivalSwitch.Location = New System.Drawing.Point(970, 138)
        Me.cbLayoutArrivalSwitch.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.cbLayoutArrivalSwitch.Name = "cbLayoutArrivalSwitch"
        Me.cbLayoutArrivalSwitch.Size = New System.Drawing.Size(94, 28)
        Me.cbLayoutArrivalSwitch.TabIndex = 21
        '
        'Label221
        '
        Me.Label221.AutoSize = True
        Me.Label221.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label221.Location = New System.Drawing.Point(814, 151)
        Me.Label221.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label221.Name = "Label221"
        Me.Label221.Size = New System.Drawing.Size(126, 20)
        Me.Label221.TabIndex = 20
        Me.Label221.Text = "Layout wisseluur"
        '
        'Label115
        '
        Me.Label115.AutoSize = True
        Me.Label115.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label115.Location = New System.Drawing.Point(1119, 45)
        Me.Label115.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label115.Name = "Label115"
        Me.Label115.Size = New System.Drawing.Size(27, 20)
        Me.Label115.TabIndex = 19
        Me.Label115.Text = "m²"
        '
        'Label114
        '
        Me.Label114.AutoSize = True
        Me.Label114.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label114.Location = New System.Drawing.Point(814, 45)
        Me.Label114.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label114.Name = "Label114"
        Me.Label114.Size = New System.Drawing.Size(186, 20)
        Me.Label114.TabIndex = 18
        Me.Label114.Text = "Standaard grootte object"
        '
        'upDefaultObjectSize
        '
        Me.upDefaultObjectSize.Location = New System.Drawing.Point(1010, 42)
        Me.upDefaultObjectSize.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.upDefaultObjectSize.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.upDefaultObjectSize.Name = "upDefaultObjectSize"
        Me.upDefaultObjectSize.Size = New System.Drawing.Size(105, 26)
        Me.upDefaultObjectSize.TabIndex = 17
        Me.ToolTip1.SetToolTip(Me.upDefaultObjectSize, "bij de berekening wordt het aantal extra m² in meedering of mindering gebracht." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Indien deze 0 =" & _
                " wordt de volledige grootte van het object gebruikt. (pure aanreking op basis va" & _
                "n grootte)")
        Me.upDefaultObjectSize.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'chkPlanningPerYear
        '
        Me.chkPlanningPerYear.AutoSize = True
        Me.chkPlanningPerYear.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkPlanningPerYear.Location = New System.Drawing.Point(368, 20)
        Me.chkPlanningPerYear.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPlanningPerYear.Name = "chkPlanningPerYear"
        Me.chkPlanningPerYear.Size = New System.Drawing.Size(153, 24)
        Me.chkPlanningPerYear.TabIndex = 16
        Me.chkPlanningPerYear.Text = "Planning per jaar"
        Me.chkPlanningPerYear.UseVisualStyleBackColor = False
        '
        'chkPrintLayoutPortrait
        '
        Me.chkPrintLayoutPortrait.AutoSize = True
        Me.chkPrintLayoutPortrait.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkPrintLayoutPortrait.Location = New System.Drawing.Point(814, 180)
        Me.chkPrintLayoutPortrait.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkPrintLayoutPortrait.Name = "chkPrintLayoutPortrait"
        Me.chkPrintLayoutPortrait.Size = New System.Drawing.Size(267, 24)
        Me.chkPrintLayoutPortrait.TabIndex = 15
        Me.chkPrintLayoutPortrait.Text = "Grondplan afdrukken in ""portrait"""
        Me.chkPrintLayoutPortrait.UseVisualStyleBackColor = False
        '
        'chkOBJtxt5
        '
        Me.chkOBJtxt5.AutoSize = True
        Me.chkOBJtxt5.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOBJtxt5.Location = New System.Drawing.Point(372, 272)
        Me.chkOBJtxt5.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOBJtxt5.Name = "chkOBJtxt5"
        Me.chkOBJtxt5.Size = New System.Drawing.Size(252, 24)
        Me.chkOBJtxt5.TabIndex = 14
        Me.chkOBJtxt5.Text = "Extra tekst bij object (OBJ txt5)"
        Me.chkOBJtxt5.UseVisualStyleBackColor = False
        '
        'chkOBJtxt4
        '
        Me.chkOBJtxt4.AutoSize = True
        Me.chkOBJtxt4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOBJtxt4.Location = New System.Drawing.Point(372, 238)
        Me.chkOBJtxt4.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOBJtxt4.Name = "chkOBJtxt4"
        Me.chkOBJtxt4.Size = New System.Drawing.Size(252, 24)
        Me.chkOBJtxt4.TabIndex = 13
        Me.chkOBJtxt4.Text = "Extra tekst bij object (OBJ txt4)"
        Me.chkOBJtxt4.UseVisualStyleBackColor = False
        '
        'chkOBJtxt3
        '
        Me.chkOBJtxt3.AutoSize = True
        Me.chkOBJtxt3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOBJtxt3.Location = New System.Drawing.Point(372, 202)
        Me.chkOBJtxt3.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOBJtxt3.Name = "chkOBJtxt3"
        Me.chkOBJtxt3.Size = New System.Drawing.Size(252, 24)
        Me.chkOBJtxt3.TabIndex = 12
        Me.chkOBJtxt3.Text = "Extra tekst bij object (OBJ txt3)"
        Me.chkOBJtxt3.UseVisualStyleBackColor = False
        '
        'chkOBJtxt2
        '
        Me.chkOBJtxt2.AutoSize = True
        Me.chkOBJtxt2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOBJtxt2.Location = New System.Drawing.Point(372, 166)
        Me.chkOBJtxt2.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOBJtxt2.Name = "chkOBJtxt2"
        Me.chkOBJtxt2.Size = New System.Drawing.Size(252, 24)
        Me.chkOBJtxt2.TabIndex = 11
        Me.chkOBJtxt2.Text = "Extra tekst bij object (OBJ txt2)"
        Me.chkOBJtxt2.UseVisualStyleBackColor = False
        '
        'chkOBJtxt1
        '
        Me.chkOBJtxt1.AutoSize = True
        Me.chkOBJtxt1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkOBJtxt1.Location = New System.Drawing.Point(372, 128)
        Me.chkOBJtxt1.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkOBJtxt1.Name = "chkOBJtxt1"
        Me.chkOBJtxt1.Size = New System.Drawing.Size(252, 24)
        Me.chkOBJtxt1.TabIndex = 10
        Me.chkOBJtxt1.Text = "Extra tekst bij object (OBJ txt1)"
        Me.chkOBJtxt1.UseVisualStyleBackColor = False
        '
        'GroupBox15
        '
        Me.GroupBox15.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox15.Controls.Add(Me.ToolStrip7)
        Me.GroupBox15.Controls.Add(Me.vsObjectCriteria)
        Me.GroupBox15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Underline, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox15.Location = New System.Drawing.Point(354, 446)
        Me.GroupBox15.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox15.Name = "GroupBox15"
        Me.GroupBox15.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.GroupBox15.Size = New System.Drawing.Size(914, 449)
        Me.GroupBox15.TabIndex = 8
        Me.GroupBox15.TabStop = False
        Me.GroupBox15.Text = "Object criteria"
        '
        'ToolStrip7
        '
        Me.ToolStrip7.BackgroundImage = My.Resources.Resources.Toolbarstrip
        Me.ToolStrip7.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.ToolStrip7.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton11, Me.ToolStripButton12})
        Me.ToolStrip7.Location = New System.Drawing.Point(4, 24)
        Me.ToolStrip7.Name = "ToolStrip7"
        Me.ToolStrip7.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip7.Size = New System.Drawing.Size(906, 27)
        Me.ToolStrip7.TabIndex = 2
        Me.ToolStrip7.Text = "ToolStrip7"
        '
        'ToolStripButton11
        '
        Me.ToolStripButton11.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton11.Image = My.Resources.Resources.new_32
        Me.ToolStripButton11.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton11.Name = "ToolStripButton11"
        Me.ToolStripButton11.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton11.Text = "Nieuw"
        Me.ToolStripButton11.Visible = False
        '
        'ToolStripButton12
        '
        Me.ToolStripButton12.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripButton12.Image = My.Resources.Resources.waste_32
        Me.ToolStripButton12.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton12.Name = "ToolStripButton12"
        Me.ToolStripButton12.Size = New System.Drawing.Size(24, 24)
        Me.ToolStripButton12.Text = "Verwijderen"
        '
        'vsObjectCriteria
        '
        Me.vsObjectCriteria.AllowAddNew = True
        Me.vsObjectCriteria.AllowDelete = True
        Me.vsObjectCriteria.AllowDragging = C1.Win.C1FlexGrid.AllowDraggingEnum.Rows
        Me.vsObjectCriteria.ColumnInfo = resources.GetString("vsObjectCriteria.ColumnInfo")
        Me.vsObjectCriteria.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.vsObjectCriteria.ExtendLastCol = True
        Me.vsObjectCriteria.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.vsObjectCriteria.Location = New System.Drawing.Point(4, 65)
        Me.vsObjectCriteria.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.vsObjectCriteria.Name = "vsObjectCriteria"
        Me.vsObjectCriteria.Rows.Count = 1
        Me.vsObjectCriteria.Rows.DefaultSize = 17
        Me.vsObjectCriteria.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.Row
        Me.vsObjectCriteria.ShowCursor = True
        Me.vsObjectCriteria.Size = New System.Drawing.Size(906, 379)
        Me.vsObjectCriteria.StyleInfo = resources.GetString("vsObjectCriteria.StyleInfo")
        Me.vsObjectCriteria.TabIndex = 1
        Me.vsObjectCriteria.VisualStyle = C1.Win.C1FlexGrid.VisualStyle.Office2007Blue
        '
        'nupAfter
        '
        Me.nupAfter.Location = New System.Drawing.Point(645, 88)
        Me.nupAfter.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupAfter.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nupAfter.Name = "nupAfter"
        Me.nupAfter.Size = New System.Drawing.Size(100, 26)
        Me.nupAfter.TabIndex = 7
        '
        'nupBefore
        '
        Me.nupBefore.Location = New System.Drawing.Point(645, 48)
        Me.nupBefore.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.nupBefore.Maximum = New Decimal(New Integer() {500, 0, 0, 0})
        Me.nupBefore.Name = "nupBefore"
        Me.nupBefore.Size = New System.Drawing.Size(100, 26)
        Me.nupBefore.TabIndex = 6
        '
        'Label30
        '
        Me.Label30.AutoSize = True
        Me.Label30.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label30.Location = New System.Drawing.Point(374, 88)
        Me.Label30.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(234, 20)
        Me.Label30.TabIndex = 5
        Me.Label30.Text = "Aantal dagen na de huidige dag"
        '
        'Label29
        '
        Me.Label29.AutoSize = True
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label29.Location = New System.Drawing.Point(374, 49)
        Me.Label29.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(246, 20)
        Me.Label29.TabIndex = 4
        Me.Label29.Text = "Aantal dagen voor de huidige dag"
        '
        'gbStatus
        '
        Me.gbStatus.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial10)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial10)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial10)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial09)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial09)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial09)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial08)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial08)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial08)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial07)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial07)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial07)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial06)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial06)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial06)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial05)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial05)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial05)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial04)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial04)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial04)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial03)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial03)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial03)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial02)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial02)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial02)
        Me.gbStatus.Controls.Add(Me.txtStatusSpecial01)
        Me.gbStatus.Controls.Add(Me.chkStatusSpecial01)
        Me.gbStatus.Controls.Add(Me.btStatusSpecial01)
        Me.gbStatus.Controls.Add(Me.chkStatusDone)
        Me.gbStatus.Controls.Add(Me.chkStatusArrivedAndPayed)
        Me.gbStatus.Controls.Add(Me.chkStatusPayed)
        Me.gbStatus.Controls.Add(Me.chkStatusArrived)
        Me.gbStatus.Controls.Add(Me.chkStatusDefinitif)
        Me.gbStatus.Controls.Add(Me.chkStatusForNow)
        Me.gbStatus.Controls.Add(Me.chkStatusOption)
        Me.gbStatus.Controls.Add(Me.chkStatusReservation)
        Me.gbStatus.Controls.Add(Me.chkStatusNewFromWebsite)
        Me.gbStatus.Controls.Add(Me.btwebpending)
        Me.gbStatus.Controls.Add(Me.btVoorbehoud)
        Me.gbStatus.Controls.Add(Me.btAfgewerkt)
        Me.gbStatus.Controls.Add(Me.btAangekomenBetaald)
        Me.gbStatus.Controls.Add(Me.btBetaald)
        Me.gbStatus.Controls.Add(Me.btAangekomen)
        Me.gbStatus.Controls.Add(Me.btDefinitief)
        Me.gbStatus.Controls.Add(Me.btVoorlopig)
        Me.gbStatus.Controls.Add(Me.btProspect)
        Me.gbStatus.Location = New System.Drawing.Point(18, 5)
        Me.gbStatus.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gbStatus.Name = "gbStatus"
        Me.gbStatus.Padding = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.gbStatus.Size = New System.Drawing.Size(327, 889)
        Me.gbStatus.TabIndex = 1
        Me.gbStatus.TabStop = False
        Me.gbStatus.Text = "kleuren reservatie status"
        '
        'txtStatusSpecial10
        '
        Me.txtStatusSpecial10.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial10.Location = New System.Drawing.Point(90, 829)
        Me.txtStatusSpecial10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial10.Name = "txtStatusSpecial10"
        Me.txtStatusSpecial10.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial10.TabIndex = 61
        '
        'chkStatusSpecial10
        '
        Me.chkStatusSpecial10.AutoSize = True
        Me.chkStatusSpecial10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial10.Location = New System.Drawing.Point(16, 831)
        Me.chkStatusSpecial10.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial10.Name = "chkStatusSpecial10"
        Me.chkStatusSpecial10.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial10.TabIndex = 60
        Me.chkStatusSpecial10.UseVisualStyleBackColor = True
        '
        'btStatusSpecial10
        '
        Me.btStatusSpecial10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial10.Location = New System.Drawing.Point(9, 822)
        Me.btStatusSpecial10.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial10.Name = "btStatusSpecial10"
        Me.btStatusSpecial10.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial10.TabIndex = 59
        Me.btStatusSpecial10.Tag = "20;287"
        Me.btStatusSpecial10.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial09
        '
        Me.txtStatusSpecial09.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial09.Location = New System.Drawing.Point(90, 782)
        Me.txtStatusSpecial09.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial09.Name = "txtStatusSpecial09"
        Me.txtStatusSpecial09.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial09.TabIndex = 58
        '
        'chkStatusSpecial09
        '
        Me.chkStatusSpecial09.AutoSize = True
        Me.chkStatusSpecial09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial09.Location = New System.Drawing.Point(16, 786)
        Me.chkStatusSpecial09.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial09.Name = "chkStatusSpecial09"
        Me.chkStatusSpecial09.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial09.TabIndex = 57
        Me.chkStatusSpecial09.UseVisualStyleBackColor = True
        '
        'btStatusSpecial09
        '
        Me.btStatusSpecial09.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial09.Location = New System.Drawing.Point(9, 778)
        Me.btStatusSpecial09.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial09.Name = "btStatusSpecial09"
        Me.btStatusSpecial09.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial09.TabIndex = 56
        Me.btStatusSpecial09.Tag = "19;286"
        Me.btStatusSpecial09.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial08
        '
        Me.txtStatusSpecial08.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial08.Location = New System.Drawing.Point(90, 738)
        Me.txtStatusSpecial08.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial08.Name = "txtStatusSpecial08"
        Me.txtStatusSpecial08.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial08.TabIndex = 55
        '
        'chkStatusSpecial08
        '
        Me.chkStatusSpecial08.AutoSize = True
        Me.chkStatusSpecial08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial08.Location = New System.Drawing.Point(16, 742)
        Me.chkStatusSpecial08.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial08.Name = "chkStatusSpecial08"
        Me.chkStatusSpecial08.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial08.TabIndex = 54
        Me.chkStatusSpecial08.UseVisualStyleBackColor = True
        '
        'btStatusSpecial08
        '
        Me.btStatusSpecial08.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial08.Location = New System.Drawing.Point(9, 731)
        Me.btStatusSpecial08.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial08.Name = "btStatusSpecial08"
        Me.btStatusSpecial08.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial08.TabIndex = 53
        Me.btStatusSpecial08.Tag = "18;285"
        Me.btStatusSpecial08.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial07
        '
        Me.txtStatusSpecial07.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial07.Location = New System.Drawing.Point(90, 694)
        Me.txtStatusSpecial07.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial07.Name = "txtStatusSpecial07"
        Me.txtStatusSpecial07.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial07.TabIndex = 52
        '
        'chkStatusSpecial07
        '
        Me.chkStatusSpecial07.AutoSize = True
        Me.chkStatusSpecial07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial07.Location = New System.Drawing.Point(16, 698)
        Me.chkStatusSpecial07.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial07.Name = "chkStatusSpecial07"
        Me.chkStatusSpecial07.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial07.TabIndex = 51
        Me.chkStatusSpecial07.UseVisualStyleBackColor = True
        '
        'btStatusSpecial07
        '
        Me.btStatusSpecial07.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial07.Location = New System.Drawing.Point(9, 686)
        Me.btStatusSpecial07.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial07.Name = "btStatusSpecial07"
        Me.btStatusSpecial07.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial07.TabIndex = 50
        Me.btStatusSpecial07.Tag = "17;284"
        Me.btStatusSpecial07.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial06
        '
        Me.txtStatusSpecial06.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial06.Location = New System.Drawing.Point(90, 651)
        Me.txtStatusSpecial06.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial06.Name = "txtStatusSpecial06"
        Me.txtStatusSpecial06.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial06.TabIndex = 49
        '
        'chkStatusSpecial06
        '
        Me.chkStatusSpecial06.AutoSize = True
        Me.chkStatusSpecial06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial06.Location = New System.Drawing.Point(16, 654)
        Me.chkStatusSpecial06.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial06.Name = "chkStatusSpecial06"
        Me.chkStatusSpecial06.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial06.TabIndex = 48
        Me.chkStatusSpecial06.UseVisualStyleBackColor = True
        '
        'btStatusSpecial06
        '
        Me.btStatusSpecial06.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial06.Location = New System.Drawing.Point(9, 642)
        Me.btStatusSpecial06.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial06.Name = "btStatusSpecial06"
        Me.btStatusSpecial06.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial06.TabIndex = 47
        Me.btStatusSpecial06.Tag = "16;283"
        Me.btStatusSpecial06.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial05
        '
        Me.txtStatusSpecial05.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial05.Location = New System.Drawing.Point(90, 606)
        Me.txtStatusSpecial05.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial05.Name = "txtStatusSpecial05"
        Me.txtStatusSpecial05.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial05.TabIndex = 46
        '
        'chkStatusSpecial05
        '
        Me.chkStatusSpecial05.AutoSize = True
        Me.chkStatusSpecial05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial05.Location = New System.Drawing.Point(16, 609)
        Me.chkStatusSpecial05.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial05.Name = "chkStatusSpecial05"
        Me.chkStatusSpecial05.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial05.TabIndex = 45
        Me.chkStatusSpecial05.UseVisualStyleBackColor = True
        '
        'btStatusSpecial05
        '
        Me.btStatusSpecial05.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial05.Location = New System.Drawing.Point(9, 598)
        Me.btStatusSpecial05.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial05.Name = "btStatusSpecial05"
        Me.btStatusSpecial05.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial05.TabIndex = 44
        Me.btStatusSpecial05.Tag = "15;282"
        Me.btStatusSpecial05.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial04
        '
        Me.txtStatusSpecial04.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial04.Location = New System.Drawing.Point(90, 562)
        Me.txtStatusSpecial04.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial04.Name = "txtStatusSpecial04"
        Me.txtStatusSpecial04.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial04.TabIndex = 43
        '
        'chkStatusSpecial04
        '
        Me.chkStatusSpecial04.AutoSize = True
        Me.chkStatusSpecial04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial04.Location = New System.Drawing.Point(16, 562)
        Me.chkStatusSpecial04.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial04.Name = "chkStatusSpecial04"
        Me.chkStatusSpecial04.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial04.TabIndex = 42
        Me.chkStatusSpecial04.UseVisualStyleBackColor = True
        '
        'btStatusSpecial04
        '
        Me.btStatusSpecial04.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial04.Location = New System.Drawing.Point(9, 554)
        Me.btStatusSpecial04.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial04.Name = "btStatusSpecial04"
        Me.btStatusSpecial04.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial04.TabIndex = 41
        Me.btStatusSpecial04.Tag = "14;281"
        Me.btStatusSpecial04.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial03
        '
        Me.txtStatusSpecial03.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial03.Location = New System.Drawing.Point(92, 518)
        Me.txtStatusSpecial03.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial03.Name = "txtStatusSpecial03"
        Me.txtStatusSpecial03.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial03.TabIndex = 40
        '
        'chkStatusSpecial03
        '
        Me.chkStatusSpecial03.AutoSize = True
        Me.chkStatusSpecial03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial03.Location = New System.Drawing.Point(18, 518)
        Me.chkStatusSpecial03.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial03.Name = "chkStatusSpecial03"
        Me.chkStatusSpecial03.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial03.TabIndex = 39
        Me.chkStatusSpecial03.UseVisualStyleBackColor = True
        '
        'btStatusSpecial03
        '
        Me.btStatusSpecial03.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial03.Location = New System.Drawing.Point(10, 509)
        Me.btStatusSpecial03.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial03.Name = "btStatusSpecial03"
        Me.btStatusSpecial03.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial03.TabIndex = 38
        Me.btStatusSpecial03.Tag = "13;280"
        Me.btStatusSpecial03.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial02
        '
        Me.txtStatusSpecial02.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial02.Location = New System.Drawing.Point(92, 471)
        Me.txtStatusSpecial02.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial02.Name = "txtStatusSpecial02"
        Me.txtStatusSpecial02.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial02.TabIndex = 37
        '
        'chkStatusSpecial02
        '
        Me.chkStatusSpecial02.AutoSize = True
        Me.chkStatusSpecial02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial02.Location = New System.Drawing.Point(18, 474)
        Me.chkStatusSpecial02.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial02.Name = "chkStatusSpecial02"
        Me.chkStatusSpecial02.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial02.TabIndex = 36
        Me.chkStatusSpecial02.UseVisualStyleBackColor = True
        '
        'btStatusSpecial02
        '
        Me.btStatusSpecial02.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial02.Location = New System.Drawing.Point(10, 462)
        Me.btStatusSpecial02.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial02.Name = "btStatusSpecial02"
        Me.btStatusSpecial02.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial02.TabIndex = 35
        Me.btStatusSpecial02.Tag = "12;279"
        Me.btStatusSpecial02.UseVisualStyleBackColor = True
        '
        'txtStatusSpecial01
        '
        Me.txtStatusSpecial01.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtStatusSpecial01.Location = New System.Drawing.Point(90, 426)
        Me.txtStatusSpecial01.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.txtStatusSpecial01.Name = "txtStatusSpecial01"
        Me.txtStatusSpecial01.Size = New System.Drawing.Size(202, 19)
        Me.txtStatusSpecial01.TabIndex = 34
        '
        'chkStatusSpecial01
        '
        Me.chkStatusSpecial01.AutoSize = True
        Me.chkStatusSpecial01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusSpecial01.Location = New System.Drawing.Point(16, 429)
        Me.chkStatusSpecial01.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusSpecial01.Name = "chkStatusSpecial01"
        Me.chkStatusSpecial01.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusSpecial01.TabIndex = 33
        Me.chkStatusSpecial01.UseVisualStyleBackColor = True
        '
        'btStatusSpecial01
        '
        Me.btStatusSpecial01.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btStatusSpecial01.Location = New System.Drawing.Point(9, 418)
        Me.btStatusSpecial01.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btStatusSpecial01.Name = "btStatusSpecial01"
        Me.btStatusSpecial01.Size = New System.Drawing.Size(291, 34)
        Me.btStatusSpecial01.TabIndex = 32
        Me.btStatusSpecial01.Tag = "11;278"
        Me.btStatusSpecial01.UseVisualStyleBackColor = True
        '
        'chkStatusDone
        '
        Me.chkStatusDone.AutoSize = True
        Me.chkStatusDone.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusDone.Location = New System.Drawing.Point(15, 385)
        Me.chkStatusDone.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusDone.Name = "chkStatusDone"
        Me.chkStatusDone.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusDone.TabIndex = 31
        Me.chkStatusDone.UseVisualStyleBackColor = True
        '
        'chkStatusArrivedAndPayed
        '
        Me.chkStatusArrivedAndPayed.AutoSize = True
        Me.chkStatusArrivedAndPayed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusArrivedAndPayed.Location = New System.Drawing.Point(15, 342)
        Me.chkStatusArrivedAndPayed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusArrivedAndPayed.Name = "chkStatusArrivedAndPayed"
        Me.chkStatusArrivedAndPayed.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusArrivedAndPayed.TabIndex = 30
        Me.chkStatusArrivedAndPayed.UseVisualStyleBackColor = True
        '
        'chkStatusPayed
        '
        Me.chkStatusPayed.AutoSize = True
        Me.chkStatusPayed.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusPayed.Location = New System.Drawing.Point(15, 302)
        Me.chkStatusPayed.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusPayed.Name = "chkStatusPayed"
        Me.chkStatusPayed.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusPayed.TabIndex = 29
        Me.chkStatusPayed.UseVisualStyleBackColor = True
        '
        'chkStatusArrived
        '
        Me.chkStatusArrived.AutoSize = True
        Me.chkStatusArrived.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusArrived.Location = New System.Drawing.Point(15, 260)
        Me.chkStatusArrived.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusArrived.Name = "chkStatusArrived"
        Me.chkStatusArrived.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusArrived.TabIndex = 28
        Me.chkStatusArrived.UseVisualStyleBackColor = True
        '
        'chkStatusDefinitif
        '
        Me.chkStatusDefinitif.AutoSize = True
        Me.chkStatusDefinitif.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusDefinitif.Location = New System.Drawing.Point(15, 218)
        Me.chkStatusDefinitif.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusDefinitif.Name = "chkStatusDefinitif"
        Me.chkStatusDefinitif.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusDefinitif.TabIndex = 27
        Me.chkStatusDefinitif.UseVisualStyleBackColor = True
        '
        'chkStatusForNow
        '
        Me.chkStatusForNow.AutoSize = True
        Me.chkStatusForNow.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusForNow.Location = New System.Drawing.Point(15, 178)
        Me.chkStatusForNow.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusForNow.Name = "chkStatusForNow"
        Me.chkStatusForNow.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusForNow.TabIndex = 26
        Me.chkStatusForNow.UseVisualStyleBackColor = True
        '
        'chkStatusOption
        '
        Me.chkStatusOption.AutoSize = True
        Me.chkStatusOption.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusOption.Location = New System.Drawing.Point(15, 138)
        Me.chkStatusOption.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusOption.Name = "chkStatusOption"
        Me.chkStatusOption.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusOption.TabIndex = 25
        Me.chkStatusOption.UseVisualStyleBackColor = True
        '
        'chkStatusReservation
        '
        Me.chkStatusReservation.AutoSize = True
        Me.chkStatusReservation.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusReservation.Location = New System.Drawing.Point(15, 89)
        Me.chkStatusReservation.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusReservation.Name = "chkStatusReservation"
        Me.chkStatusReservation.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusReservation.TabIndex = 24
        Me.chkStatusReservation.UseVisualStyleBackColor = True
        '
        'chkStatusNewFromWebsite
        '
        Me.chkStatusNewFromWebsite.AutoSize = True
        Me.chkStatusNewFromWebsite.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.chkStatusNewFromWebsite.Location = New System.Drawing.Point(15, 45)
        Me.chkStatusNewFromWebsite.Margin = New System.Windows.Forms.Padding(3, 2, 3, 2)
        Me.chkStatusNewFromWebsite.Name = "chkStatusNewFromWebsite"
        Me.chkStatusNewFromWebsite.Size = New System.Drawing.Size(17, 16)
        Me.chkStatusNewFromWebsite.TabIndex = 23
        Me.chkStatusNewFromWebsite.UseVisualStyleBackColor = True
        '
        'btwebpending
        '
        Me.btwebpending.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btwebpending.Location = New System.Drawing.Point(9, 38)
        Me.btwebpending.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btwebpending.Name = "btwebpending"
        Me.btwebpending.Size = New System.Drawing.Size(291, 32)
        Me.btwebpending.TabIndex = 22
        Me.btwebpending.Tag = "8;266"
        Me.btwebpending.Text = "Nieuw van website"
        Me.btwebpending.UseVisualStyleBackColor = True
        '
        'btVoorbehoud
        '
        Me.btVoorbehoud.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btVoorbehoud.Location = New System.Drawing.Point(9, 82)
        Me.btVoorbehoud.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btVoorbehoud.Name = "btVoorbehoud"
        Me.btVoorbehoud.Size = New System.Drawing.Size(291, 32)
        Me.btVoorbehoud.TabIndex = 21
        Me.btVoorbehoud.Tag = "7;264"
        Me.btVoorbehoud.Text = "Voorbehoud"
        Me.btVoorbehoud.UseVisualStyleBackColor = True
        '
        'btAfgewerkt
        '
        Me.btAfgewerkt.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAfgewerkt.Location = New System.Drawing.Point(9, 378)
        Me.btAfgewerkt.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAfgewerkt.Name = "btAfgewerkt"
        Me.btAfgewerkt.Size = New System.Drawing.Size(291, 32)
        Me.btAfgewerkt.TabIndex = 6
        Me.btAfgewerkt.Tag = "6;10"
        Me.btAfgewerkt.Text = "Afgewerkt"
        Me.btAfgewerkt.UseVisualStyleBackColor = True
        '
        'btAangekomenBetaald
        '
        Me.btAangekomenBetaald.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAangekomenBetaald.Location = New System.Drawing.Point(9, 335)
        Me.btAangekomenBetaald.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAangekomenBetaald.Name = "btAangekomenBetaald"
        Me.btAangekomenBetaald.Size = New System.Drawing.Size(291, 32)
        Me.btAangekomenBetaald.TabIndex = 5
        Me.btAangekomenBetaald.Tag = "5;9"
        Me.btAangekomenBetaald.Text = "Betaald en aangekomen"
        Me.btAangekomenBetaald.UseVisualStyleBackColor = True
        '
        'btBetaald
        '
        Me.btBetaald.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btBetaald.Location = New System.Drawing.Point(9, 292)
        Me.btBetaald.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btBetaald.Name = "btBetaald"
        Me.btBetaald.Size = New System.Drawing.Size(291, 32)
        Me.btBetaald.TabIndex = 4
        Me.btBetaald.Tag = "4;8"
        Me.btBetaald.Text = "Betaald"
        Me.btBetaald.UseVisualStyleBackColor = True
        '
        'btAangekomen
        '
        Me.btAangekomen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btAangekomen.Location = New System.Drawing.Point(9, 251)
        Me.btAangekomen.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btAangekomen.Name = "btAangekomen"
        Me.btAangekomen.Size = New System.Drawing.Size(291, 32)
        Me.btAangekomen.TabIndex = 3
        Me.btAangekomen.Tag = "3;7"
        Me.btAangekomen.Text = "Aangekomen"
        Me.btAangekomen.UseVisualStyleBackColor = True
        '
        'btDefinitief
        '
        Me.btDefinitief.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btDefinitief.Location = New System.Drawing.Point(9, 209)
        Me.btDefinitief.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.btDefinitief.Name = "btDefinitief"
        Me.btDefinitief.Size = New System.Drawing.Size(291, 32)
        Me.btDefinitief.TabIndex = 2
    End Sub

End Class
