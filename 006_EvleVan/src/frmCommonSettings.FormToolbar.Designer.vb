Partial Class frmCommonSettings
    Inherits System.Windows.Forms.Form

    'Opmerking: de volgende procedure is vereist door de Windows Form-ontwerper
    'Het kan worden gewijzigd met behulp van de Windows Form-ontwerper.  
    'Gebruik niet de code-editor om het aan te passen.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart14()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCommonSettings))
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Padding = New System.Windows.Forms.Padding(0, 0, 2, 0)
        Me.ToolStrip1.Size = New System.Drawing.Size(1407, 39)
        Me.ToolStrip1.TabIndex = 5
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'mnbtSave
        '
        Me.mnbtSave.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtSave.Image = My.Resources.Resources.save_32
        Me.mnbtSave.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtSave.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtSave.Name = "mnbtSave"
        Me.mnbtSave.Size = New System.Drawing.Size(36, 36)
        Me.mnbtSave.Text = "Bewaren"
        '
        'mnbtPrint
        '
        Me.mnbtPrint.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPrint.Image = My.Resources.Resources.print_32
        Me.mnbtPrint.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPrint.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPrint.Name = "mnbtPrint"
        Me.mnbtPrint.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPrint.Text = "Printen"
        '
        'mnbtPreview
        '
        Me.mnbtPreview.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.mnbtPreview.Image = My.Resources.Resources.preview_32
        Me.mnbtPreview.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.mnbtPreview.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.mnbtPreview.Name = "mnbtPreview"
        Me.mnbtPreview.Size = New System.Drawing.Size(36, 36)
        Me.mnbtPreview.Text = "Afdrukvoorbeeld"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 39)
        '
        'btOK
        '
        Me.btOK.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.btOK.Image = My.Resources.Resources.ok_32
        Me.btOK.ImageScaling = System.Windows.Forms.ToolStripItemImageScaling.None
        Me.btOK.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.btOK.Name = "btOK"
        Me.btOK.Size = New System.Drawing.Size(36, 36)
        Me.btOK.Text = "OK"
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
        'chkAxisPlateRecognitionLicentie
        '
        Me.chkAxisPlateRecognitionLicentie.AutoCheck = False
        Me.chkAxisPlateRecognitionLicentie.AutoSize = True
        Me.chkAxisPlateRecognitionLicentie.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.chkAxisPlateRecognitionLicentie.ForeColor = System.Drawing.Color.Red
        Me.chkAxisPlateRecognitionLicentie.Location = New System.Drawing.Point(519, 702)
        Me.chkAxisPlateRecognitionLicentie.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.chkAxisPlateRecognitionLicentie.Name = "chkAxisPlateRecognitionLicentie"
        Me.chkAxisPlateRecognitionLicentie.Size = New System.Drawing.Size(363, 24)
        Me.chkAxisPlateRecognitionLicentie.TabIndex = 61
        Me.chkAxisPlateRecognitionLicentie.Text = "Axis camera - nummerplaat herkenning licentie"
        Me.ToolTip1.SetToolTip(Me.chkAxisPlateRecognitionLicentie, "Exporteren van facturen vanuit de reserverings " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "module naar een andere velsarix datab" & _
                "ase.")
        Me.chkAxisPlateRecognitionLicentie.UseVisualStyleBackColor = False
        '
        'frmCommonSettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(9.0!, 20.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoScroll = True
        Me.AutoSize = True
        Me.ClientSize = New System.Drawing.Size(1407, 1052)
        Me.Controls.Add(Me.TABS)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 5, 4, 5)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCommonSettings"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Algemene instellingen"
        Me.ToolTip1.SetToolTip(Me, "De berekening per nacht wordt enkel vermeld op de afdruk van de factuur.")
        CType(Me.TABS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TABS.ResumeLayout(False)
        Me.Webinterface.ResumeLayout(False)
        Me.Webinterface.PerformLayout()
        Me.pictures.ResumeLayout(False)
        Me.pictures.PerformLayout()
        Me.Statistiek.ResumeLayout(False)
        Me.Statistiek.PerformLayout()
        Me.tbCassys.ResumeLayout(False)
        Me.tbCassys.PerformLayout()
        Me.tbShop.ResumeLayout(False)
        Me.tbShop.PerformLayout()
        Me.tbExpertM.ResumeLayout(False)
        Me.tbExpertM.PerformLayout()
        Me.tbWings.ResumeLayout(False)
        Me.tbWings.PerformLayout()
        CType(Me.nupWingsClientServer, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upWingsdossier, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbLUFiche.ResumeLayout(False)
        Me.tbLUFiche.PerformLayout()
        Me.tbAutoMail.ResumeLayout(False)
        Me.tbAutoMail.PerformLayout()
        CType(Me.nupDocAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupDocBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCAT.ResumeLayout(False)
        Me.tbCAT.PerformLayout()
        CType(Me.nmCATSwimCard, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCATPOINTS3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCATPOINTS2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.vsCATLocks, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udCATport, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbICY.ResumeLayout(False)
        Me.tbICY.PerformLayout()
        CType(Me.nmICYPORT, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbCampingCare.ResumeLayout(False)
        Me.tbCampingCare.PerformLayout()
        Me.Modules.ResumeLayout(False)
        Me.Modules.PerformLayout()
        Me.tbOptional.ResumeLayout(False)
        Me.tbOptional.PerformLayout()
        Me.bookdirect.ResumeLayout(False)
        Me.bookdirect.PerformLayout()
        Me.grResetPasswords.ResumeLayout(False)
        Me.grResetPasswords.PerformLayout()
        CType(Me.vsbookdirectsource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tbSMS.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.vsSMS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.grSMSStat.ResumeLayout(False)
        Me.grSMSStat.PerformLayout()
        Me.tb_ValvaDex.ResumeLayout(False)
        Me.tb_ValvaDex.PerformLayout()
        Me.energy.ResumeLayout(False)
        Me.energy.PerformLayout()
        Me.GroupBox19.ResumeLayout(False)
        CType(Me.vsEnergyProducts, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grGas.ResumeLayout(False)
        Me.grGas.PerformLayout()
        CType(Me.NUP4_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP4_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grWater.ResumeLayout(False)
        Me.grWater.PerformLayout()
        CType(Me.NUP3_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP3_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grElectricityNight.ResumeLayout(False)
        Me.grElectricityNight.PerformLayout()
        CType(Me.NUP2_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP2_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grElectricity.ResumeLayout(False)
        Me.grElectricity.PerformLayout()
        CType(Me.NUP1_2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NUP1_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.financial.ResumeLayout(False)
        Me.financial.PerformLayout()
        Me.GroupBox16.ResumeLayout(False)
        Me.GroupBox16.PerformLayout()
        Me.ToolStrip8.ResumeLayout(False)
        Me.ToolStrip8.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.ToolStrip2.ResumeLayout(False)
        Me.ToolStrip2.PerformLayout()
        CType(Me.vsPay, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.Invoice.ResumeLayout(False)
        Me.Invoice.PerformLayout()
        CType(Me.vsInvoiceGroup, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtpayday, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupInvoiceYear, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Customer.ResumeLayout(False)
        Me.Customer.PerformLayout()
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        Me.ToolStrip5.ResumeLayout(False)
        Me.ToolStrip5.PerformLayout()
        CType(Me.vsTitles, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.ToolStrip4.ResumeLayout(False)
        Me.ToolStrip4.PerformLayout()
        CType(Me.vsAdvertising, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ToolStrip3.ResumeLayout(False)
        Me.ToolStrip3.PerformLayout()
        CType(Me.vsCusCrit, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Planning.ResumeLayout(False)
        Me.Planning.PerformLayout()
        CType(Me.pnlayoutobjectscale, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.upDefaultObjectSize, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox15.ResumeLayout(False)
        Me.GroupBox15.PerformLayout()
        Me.ToolStrip7.ResumeLayout(False)
        Me.ToolStrip7.PerformLayout()
        CType(Me.vsObjectCriteria, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupAfter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupBefore, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbStatus.ResumeLayout(False)
        Me.gbStatus.PerformLayout()
        Me.documents.ResumeLayout(False)
        Me.documents.PerformLayout()
        Me.pnLogment.ResumeLayout(False)
        Me.pnLogment.PerformLayout()
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        Me.pnmaildoc.ResumeLayout(False)
        Me.pnmaildoc.PerformLayout()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        Me.ToolStrip6.ResumeLayout(False)
        Me.ToolStrip6.PerformLayout()
        CType(Me.vsDocCategory, System.ComponentModel.ISupportInitialize).EndInit()
        Me.reservations.ResumeLayout(False)
        Me.reservations.PerformLayout()
        CType(Me.nmControleDate, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmAgeChild2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmAgeAdult, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox12.ResumeLayout(False)
        Me.GroupBox12.PerformLayout()
        CType(Me.nupPayTerm2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupPayPercent, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nupPayTerm1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox11.ResumeLayout(False)
        Me.GroupBox11.PerformLayout()
        Me.GroupBox10.ResumeLayout(False)
        Me.GroupBox10.PerformLayout()
        Me.Internet.ResumeLayout(False)
        Me.Internet.PerformLayout()
        CType(Me.npSMTPPortnumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox8.ResumeLayout(False)
        Me.GroupBox8.PerformLayout()
        CType(Me.nmSSLPortnum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox18.ResumeLayout(False)
        Me.GroupBox18.PerformLayout()
        Me.GroupBox17.ResumeLayout(False)
        Me.GroupBox17.PerformLayout()
        CType(Me.picBackground, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
