' Handles the events of the invoice template designer form: the logo picture, the page size, the
' detail grid's columns, the field checklists and the toolbar actions that create, delete, assign,
' print and preview templates. Each database action opens its own connection through mysql.open,
' closes it when done, and sends any exception to mysql.Errorhandler. Template rows go to
' tblinvoicesettings and tblfields, and the invoice and ticket assignments go to tblsettings2
' under fldid 164 and 186, mirrored in ST2(164) and ST2(186). The shared blnLoading flag is raised
' while LoadTemplateNames refills cbTemplates, and both ItemCheck handlers do nothing while it is
' set. Checking a checklist entry calls AddItem, and unchecking removes the Sheet control named
' "item" plus the entry's ID.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    Private Sub piclogo_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles piclogo.SizeChanged
        ' Nothing is resized while blnpictureloading is set.
        If blnpictureloading = True Then Exit Sub

        ' Setting Width here raises SizeChanged again, so the rest of the handler sees the clamped
        ' width.
        If piclogo.Width < 25 Then piclogo.Width = 25 'minimum width can't be that small

        ' LastLogoWidth and LastLogoHeight show which side changed, so the other side follows
        ' through logoCoefficient. With a coefficient of 2, a new width of 200 gives a height of
        ' 100, and a new height of 60 gives a width of 120. When neither differs from the saved
        ' values, nothing happens.
        If CType(sender, PictureBox).Width <> LastLogoWidth Then
            ' Setting Height raises the event again, but the recomputed height is the same, so
            ' that nested call only records the values.
            piclogo.Height = piclogo.Width / logoCoefficient
            LastLogoWidth = piclogo.Width
            LastLogoHeight = piclogo.Height
        ElseIf CType(sender, PictureBox).Height <> LastLogoHeight Then
            piclogo.Width = piclogo.Height * logoCoefficient
            LastLogoWidth = piclogo.Width
            LastLogoHeight = piclogo.Height
        End If
    End Sub

    Private Sub chkLogo_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLogo.CheckedChanged
        If chkLogo.Checked Then
            ' LoadLogo runs on each check, so the picture is reloaded each time rather than only
            ' shown again.
            LoadLogo()
        Else
            piclogo.Visible = False
        End If
    End Sub

    Private Sub cbPage_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPage.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbPage_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPage.SelectedIndexChanged
        ' Only indexes 0 and 1 change the sheet; any other index, including -1, keeps the current
        ' size.
        Select Case cbPage.SelectedIndex
            Case 0
                Sheet.Size = New Size(794, 1123)
            Case 1
                Sheet.Size = New Size(561, 794)
        End Select
    End Sub

    Private Sub vsDetail_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsDetail.DoubleClick
        'when doubleclicing a header, the user wants to give a header name
        Dim str As String = InputBox(IIf(_ML, _TL(3068), "kolomhoofd"), IIf(_ML, _TL(3069), "Geef een nieuw kolomhoofd"), vsDetail.GetDataDisplay(0, CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col))
        ' InputBox returns an empty string on Cancel, so Cancel and empty input both keep the old
        ' header in row 0.
        If str.Length > 0 Then vsDetail.SetData(0, CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col, str)
    End Sub

    Private Sub vsDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles vsDetail.MouseDown
        ' The per-column style is looked up by name, so column 3 uses the style "col3".
        If e.Button = Windows.Forms.MouseButtons.Right Then
            FontDialog1.Font = vsDetail.Styles("col" & CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col).Font
            FontDialog1.Color = vsDetail.Styles("col" & CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col).ForeColor
            FontDialog1.ShowColor = True
            ' The dialog result is not checked; the style gets whatever Font and Color the dialog
            ' holds afterwards, and these start as the style's own values.
            FontDialog1.ShowDialog()
            vsDetail.Styles("col" & CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col).Font = FontDialog1.Font
            vsDetail.Styles("col" & CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col).ForeColor = FontDialog1.Color
        End If
    End Sub

    Private Sub chkTVA_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkTVA.CheckedChanged
        ' The VAT checkbox shows or hides column 5 of the detail grid.
        vsDetail.Cols(5).Visible = CType(sender, CheckBox).Checked
    End Sub

    Private Sub mnAddtemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnAddtemplate.Click
        Try
            If MsgBox(IIf(_ML, _TL(2641), "Nieuwe template maken?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim templatenaam As String = InputBox(IIf(_ML, _TL(2642), "Template : "), IIf(_ML, _TL(2643), "Geef templatenaam"))
                Dim newtemplate As Integer

                ' An empty name or Cancel stops here, before any connection is opened.
                If templatenaam.Length > 0 Then
                    Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Try
                    ' The next template number is one above the highest fldtemplate among name
                    ' rows (fldid 0). With templates 0, 1 and 3 the new one is 4. With no rows MAX
                    ' is NULL and the first template gets 0.
                    Dim SQL As String = " SELECT MAX(fldtemplate) as newtemplate FROM tblinvoicesettings where fldid = 0;"

                    newtemplate = 0
                    Dim rs As New ADODB.Recordset
                    rs.Open(SQL, conn)

                    If Not IsDBNull(rs.Fields("newtemplate").Value) Then
                        newtemplate = rs.Fields("newtemplate").Value + 1
                    End If

                    rs.Close()

                    SQL = " insert into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue)values(0," & _
                    newtemplate & ",0,'" & templatenaam.Replace("\", "\\").Replace("'", "\'") & "');"

                    conn.Execute(" insert into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue)values(0," & _
                                    newtemplate & ",0,'" & templatenaam.Replace("\", "\\").Replace("'", "\'") & "');")

                    'Template adden, details op leeg zetten
                    Dim I As clsLibrary.lstItem = cbTemplates.SelectedItem
                    ' Settings rows 1 to 75 and the fields are copied only when a template is
                    ' selected in cbTemplates. Otherwise only the name row exists for the new
                    ' template.
                    If Not IsNothing(I) Then
                        Dim cnt As Integer = 1

                        For cnt = 1 To 75
                            conn.Execute("replace into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue)values(" & _
                                                   cnt & "," & newtemplate & ",0,'" & InvoiceTemplate(cnt) & "');")
                        Next

                        SaveFields(conn, newtemplate)
                    End If

                    ' blnLoading stops the ItemCheck handlers from adding or removing sheet items
                    ' while the template list is refilled with the new template selected.
                    blnLoading = True
                    LoadTemplateNames(conn, cbTemplates, newtemplate)
                    blnLoading = False

                    Finally
                    mysql.close(conn)
                    End Try
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                ' Close is called only after save returns. If save throws, the form stays open,
                ' the error is reported, and Finally still closes the connection.
                save(conn)
                Me.Close()
            Finally
                mysql.close(conn)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnbtDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtDelete.Click
        Try
            Dim I As clsLibrary.lstItem = cbTemplates.SelectedItem

            If Not IsNothing(I) Then
                ' Templates assigned as invoice (ST2(164)) or ticket (ST2(186)) template cannot be
                ' deleted.
                If ST2(164) = I.GetID Or ST2(186) = I.GetID Then
                    MsgBox(IIf(_ML, _TL(2644), "De huidige ingestelde template kan niet verwijderd worden!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                Else
                    ' DefaultButton2 makes No the default answer for this destructive step.
                    If MsgBox(IIf(_ML, _TL(2645), "Template verwijderen?"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                        Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                        Try

                        ' Every settings row of the template goes, name row included, along with
                        ' its invoice-type rows in tblfields.
                        conn.Execute(" delete from tblinvoicesettings where fldtemplate = " & I.GetID & ";")
                        conn.Execute(" DELETE FROM tblfields WHERE fldtype = " & FieldType.invoice & " AND fldtemplate = " & I.GetID & ";")

                        blnLoading = True
                        ' The refilled list selects the assigned invoice template, because the
                        ' deleted one no longer exists.
                        LoadTemplateNames(conn, cbTemplates, ST2(164))
                        blnLoading = False

                        Finally
                        mysql.close(conn)
                        End Try
                    End If

                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnbtPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        Dim print As New JalveRix.clPrintPreview

        ' Print and preview make the same call; only the last argument differs, False here and
        ' True for preview.
        print.PrintInvoiceSETUP(Sheet, Me.ParentForm, False)
    End Sub

    Private Sub mnbtPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtPreview.Click
        Dim print As New JalveRix.clPrintPreview()
        print.PrintInvoiceSETUP(Sheet, Me.ParentForm, True)
    End Sub

    Private Sub chkArticle_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkArticle.CheckedChanged
        ' The article checkbox shows or hides column 0 of the detail grid.
        vsDetail.Cols(0).Visible = CType(sender, CheckBox).Checked
    End Sub

    Private Sub clstInvoice_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clstInvoice.ItemCheck
        Try
            If blnLoading = False Then
                ' ItemCheck fires before the check state changes, so e.NewValue holds the state
                ' being applied.
                Dim I As clsLibrary.lstItem = clstInvoice.Items.Item(e.Index)

                If e.NewValue = CheckState.Checked Then
                    ' A new item starts at 0,0 in Times New Roman 10.
                    AddItem(I.GetID, I.GetDescription, 0, 0, "Times New Roman", 10, 0, 0)
                Else
                    ' The control is found by the name "item" plus the ID, so each ID maps to one
                    ' sheet control.
                    Sheet.Controls.Remove(Sheet.Controls("item" & I.GetID))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub clstCustomer_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clstCustomer.ItemCheck
        Try
            If blnLoading = False Then
                Dim I As clsLibrary.lstItem = clstCustomer.Items.Item(e.Index)

                If e.NewValue = CheckState.Checked Then
                    ' Customer fields share the "item" plus ID naming with invoice fields, so an
                    ' ID in both lists refers to the same sheet control.
                    AddItem(I.GetID, I.GetDescription, 0, 0, "Times New Roman", 10, 0, 0)
                Else
                    Sheet.Controls.Remove(Sheet.Controls("item" & I.GetID))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSelectfont_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSelectfont.Click
        FontDialog1.Font = lblDetail.Font
        FontDialog1.Color = lblDetail.ForeColor
        FontDialog1.ShowColor = True
        ' As with the grid columns, the dialog result is not checked, and lblDetail gets back
        ' whatever the dialog holds.
        FontDialog1.ShowDialog()
        lblDetail.Font = FontDialog1.Font
        lblDetail.ForeColor = FontDialog1.Color
    End Sub

    Private Sub mnSetAsInvoice_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnSetAsInvoice.Click
        Try
            Dim I As clsLibrary.lstItem = cbTemplates.SelectedItem

            If Not IsNothing(I) Then
                ' The assignment is made in memory first, so the name shown and the value stored
                ' both come from ST2(164).
                ST2(164) = I.GetID
                Me.txtInvoicetemplate.Text = getTemplateName(ST2(164))

                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                ' REPLACE keeps one row per terminal 0 and fldid 164, overwriting the previous
                ' assignment.
                conn.Execute("REPLACE INTO tblsettings2 (fldterminal,fldid,fldvalue)values(0," & _
                                       164 & "," & ST2(164) & ");")
                mysql.close(conn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtSetAsTicket.Click
        Try
            Dim I As clsLibrary.lstItem = cbTemplates.SelectedItem

            If Not IsNothing(I) Then
                ' Same as the invoice assignment, using ST2(186) and fldid 186 for the ticket
                ' template.
                ST2(186) = I.GetID
                Me.txtTicketTemplate.Text = getTemplateName(ST2(186))

                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                conn.Execute("REPLACE INTO tblsettings2 (fldterminal,fldid,fldvalue)values(0," & _
                                       186 & "," & ST2(186) & ");")
                mysql.close(conn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnbtAddFreeText_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtAddFreeText.Click
        Try
            Dim tekst As String = InputBox(IIf(_ML, _TL(2646), "Tekst:"), IIf(_ML, _TL(2647), "Vrij veld toevoegen."))

            ' GetFreeId is called only for non-empty text, so a cancelled prompt does not use up
            ' an ID.
            If tekst.Length > 0 Then
                Dim Id As Integer = GetFreeId()
                AddItem(Id, tekst, 0, 0, "Times New Roman", 10, 0, 0)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ToolStrip1_ItemClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles ToolStrip1.ItemClicked
        'back to template so you can  delete the lastly selected item with delete
        template.Focus()
    End Sub

    Private Sub cbPrinters_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPrinters.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbBins_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbBins.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbQTYPrints_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbQTYPrints.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbTickets_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTickets.DropDown
        CM.GetCombo(sender, 0, 0)
    End Sub

    Private Sub txtSelectTemplate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSelectTemplate.Click
        ' When no item comes back, the text box and the selection stay as they were.
        Dim I As clsLibrary.lstItem = CM.SelectFromList(cbTemplates)

        If Not IsNothing(I) Then
            Me.txtTemplates.Text = I.GetDescription
            cbTemplates.SelectedItem = I
        End If

    End Sub

    Private Sub cbTemplates_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemplates.Click

    End Sub

End Class
