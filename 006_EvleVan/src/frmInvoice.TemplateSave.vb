' Lets the user lay out an invoice template on a sheet panel and saves that layout to the
' database. Field labels are put on the sheet when their entries in clstSociety are checked. They
' are dragged with the left mouse button and restyled through a font dialog with the right, while
' crosshair guides follow the cursor and any dragged label. Saving gathers the detail grid's
' placement, column widths, captions and styles, the logo and sheet sizes and the option boxes
' into InvoiceTemplate, then writes every slot as a row for the selected template. Positions and
' sizes are stored at fifteen times their pixel value, the scale AddItem divides back out, and the
' ItemCheck and template-change handlers do nothing while blnLoading is set.
Imports JalveRix.clsLibrary
Imports ZenneRo.Procedures
Imports JalveRix.clGlobal
Imports System.Drawing.Drawing2D
Imports JalveRix.clGlobal.Fonts

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Does nothing when no template is selected; every error inside is reported through
    ''' mysql.Errorhandler and not rethrown, so the caller carries on and closes its connection.
    ''' </summary>
    Private Sub save(ByVal dbconn As ADODB.Connection)
        Try
            Dim lst As lstItem
            lst = DirectCast(cbTemplates.SelectedItem, lstItem)

            If IsNothing(lst) = False Then
                ' Clears this template's rows with fldtype 0 before SaveFields runs for the same
                ' template id.
                dbconn.Execute(" DELETE FROM tblfields WHERE fldtype = " & 0 & " AND fldtemplate = " & lst.GetID() & ";")
                SaveFields(dbconn, lst.GetID())

                With vsDetail
                    ' Each position or size is stored at fifteen times its pixel value, e.g. a
                    ' grid at X = 40 pixels is saved as 600, which AddItem's division by 15 turns
                    ' back into 40.
                    InvoiceTemplate(18) = vsDetail.Location.X * 15
                    InvoiceTemplate(19) = vsDetail.Location.Y * 15
                    InvoiceTemplate(72) = vsDetail.Width * 15
                    InvoiceTemplate(73) = vsDetail.Height * 15

                    InvoiceTemplate(12) = .Cols(0).Width * 15
                    InvoiceTemplate(13) = .Cols(1).Width * 15
                    InvoiceTemplate(14) = .Cols(2).Width * 15
                    InvoiceTemplate(15) = .Cols(3).Width * 15
                    InvoiceTemplate(16) = .Cols(4).Width * 15
                    InvoiceTemplate(17) = .Cols(5).Width * 15

                    InvoiceTemplate(6) = .Cols(0).Caption
                    InvoiceTemplate(7) = .Cols(1).Caption
                    InvoiceTemplate(8) = .Cols(2).Caption
                    InvoiceTemplate(9) = .Cols(3).Caption
                    InvoiceTemplate(10) = .Cols(4).Caption
                    InvoiceTemplate(11) = .Cols(5).Caption

                    ' Each column style takes seven consecutive slots: name, size, colour, bold,
                    ' italic, underline, strikeout. Column 0 starts at 27, so its colour goes to
                    ' 29; column 1 starts at 34, and column 5 at 62.
                    InvoiceTemplate(27) = .Styles("col0").Font.Name
                    InvoiceTemplate(28) = .Styles("col0").Font.SizeInPoints
                    InvoiceTemplate(30) = .Styles("col0").Font.Bold
                    InvoiceTemplate(31) = .Styles("col0").Font.Italic
                    InvoiceTemplate(32) = .Styles("col0").Font.Underline
                    InvoiceTemplate(33) = .Styles("col0").Font.Strikeout
                    InvoiceTemplate(29) = .Styles("col0").ForeColor.ToArgb

                    InvoiceTemplate(34) = .Styles("col1").Font.Name
                    InvoiceTemplate(35) = .Styles("col1").Font.SizeInPoints
                    InvoiceTemplate(37) = .Styles("col1").Font.Bold
                    InvoiceTemplate(38) = .Styles("col1").Font.Italic
                    InvoiceTemplate(39) = .Styles("col1").Font.Underline
                    InvoiceTemplate(40) = .Styles("col1").Font.Strikeout
                    InvoiceTemplate(36) = .Styles("col1").ForeColor.ToArgb

                    InvoiceTemplate(41) = .Styles("col2").Font.Name
                    InvoiceTemplate(42) = .Styles("col2").Font.SizeInPoints
                    InvoiceTemplate(44) = .Styles("col2").Font.Bold
                    InvoiceTemplate(45) = .Styles("col2").Font.Italic
                    InvoiceTemplate(46) = .Styles("col2").Font.Underline
                    InvoiceTemplate(47) = .Styles("col2").Font.Strikeout
                    InvoiceTemplate(43) = .Styles("col2").ForeColor.ToArgb

                    InvoiceTemplate(48) = .Styles("col3").Font.Name
                    InvoiceTemplate(49) = .Styles("col3").Font.SizeInPoints
                    InvoiceTemplate(51) = .Styles("col3").Font.Bold
                    InvoiceTemplate(52) = .Styles("col3").Font.Italic
                    InvoiceTemplate(53) = .Styles("col3").Font.Underline
                    InvoiceTemplate(54) = .Styles("col3").Font.Strikeout
                    InvoiceTemplate(50) = .Styles("col3").ForeColor.ToArgb

                    InvoiceTemplate(55) = .Styles("col4").Font.Name
                    InvoiceTemplate(56) = .Styles("col4").Font.SizeInPoints
                    InvoiceTemplate(58) = .Styles("col4").Font.Bold
                    InvoiceTemplate(59) = .Styles("col4").Font.Italic
                    InvoiceTemplate(60) = .Styles("col4").Font.Underline
                    InvoiceTemplate(61) = .Styles("col4").Font.Strikeout
                    InvoiceTemplate(57) = .Styles("col4").ForeColor.ToArgb


                    InvoiceTemplate(62) = .Styles("col5").Font.Name
                    InvoiceTemplate(63) = .Styles("col5").Font.SizeInPoints
                    InvoiceTemplate(65) = .Styles("col5").Font.Bold
                    InvoiceTemplate(66) = .Styles("col5").Font.Italic
                    InvoiceTemplate(67) = .Styles("col5").Font.Underline
                    InvoiceTemplate(68) = .Styles("col5").Font.Strikeout
                    InvoiceTemplate(64) = .Styles("col5").ForeColor.ToArgb

                    ' The detail label uses the same seven-slot pattern starting at 20, so its
                    ' colour lands in 22.
                    InvoiceTemplate(20) = lblDetail.Font.Name
                    InvoiceTemplate(21) = lblDetail.Font.SizeInPoints
                    InvoiceTemplate(23) = lblDetail.Font.Bold
                    InvoiceTemplate(24) = lblDetail.Font.Italic
                    InvoiceTemplate(25) = lblDetail.Font.Underline
                    InvoiceTemplate(26) = lblDetail.Font.Strikeout
                    InvoiceTemplate(22) = lblDetail.ForeColor.ToArgb

                    ' CInt of a Boolean gives -1 for True and 0 for False, so checked boxes are
                    ' saved as -1.
                    InvoiceTemplate(3) = CInt(chkLogo.Checked)

                    InvoiceTemplate(74) = piclogo.Left * 15
                    InvoiceTemplate(75) = piclogo.Top * 15
                    InvoiceTemplate(4) = piclogo.Width * 15

                    InvoiceTemplate(1) = Sheet.Width * 15
                    InvoiceTemplate(2) = Sheet.Height * 15

                    ' SelectedIndex is -1 when nothing is chosen, and that -1 is saved as is.
                    InvoiceTemplate(5) = cbQTYPrints.SelectedIndex

                    InvoiceTemplate(70) = cbTickets.SelectedIndex

                    InvoiceTemplate(69) = CInt(chkTVA.Checked)
                    InvoiceTemplate(71) = CInt(chkDetailLine.Checked)

                    InvoiceTemplate(76) = CInt(chkArticle.Checked)
                    InvoiceTemplate(77) = CInt(chkConditions.Checked)
                    InvoiceTemplate(78) = CInt(chkDrawLine.Checked)
                End With

                ' Writes every slot from 0 to the upper bound as its own row, and "replace into"
                ' overwrites any existing row with the same unique key instead of adding a
                ' duplicate. Backslashes are doubled and single quotes doubled inside the quoted
                ' value, e.g. O'Neil is sent as O''Neil.
                For t = 0 To UBound(InvoiceTemplate)
                    dbconn.Execute("replace into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue)values(" & t & "," & lst.GetID() & ",0,'" & Replace(Replace(InvoiceTemplate(t), "\", "\\"), "'", "''") & "');")
                Next

                ST3(26) = Me.cbPrinters.SelectedItem
                ' SelectedItem is Nothing when no printer is chosen, so an empty string is saved
                ' in its place.
                If (ST3(26) = Nothing) Then ST3(26) = ""
                PR.Save3(dbconn, S3.FactuurPrinter, ST3(26))


                '' Save default bin
                Dim bin As JalveRix.clsLibrary.lstItem
                bin = DirectCast(cbBins.SelectedItem, JalveRix.clsLibrary.lstItem)

                ' The bin setting is only written when a bin is selected; otherwise the value
                ' stored earlier is left alone.
                If IsNothing(bin) = False Then
                    ST2(114) = bin.GetID()
                    PR.Save2(dbconn, S2.InvoicePrinterFeeder, ST2(114))
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every item whose ID equals lID and leaves all the others as they were. It returns the
    ''' description of the last match, or "" when none matches. Ticking raises clstSociety's
    ''' ItemCheck, which adds a label on the sheet unless blnLoading is set. Because lID is a Byte,
    ''' only IDs from 0 to 255 can be passed.
    ''' </summary>
    Private Function CheckID(ByVal lst As CheckedListBox, ByVal lID As Byte) As String
        Dim i As Integer
        Dim lst2 As lstItem
        Dim result As String = ""
        For i = 0 To lst.Items.Count - 1
            lst2 = DirectCast(lst.Items(i), lstItem)
            If lst2.GetID() = lID Then
                lst.SetItemChecked(i, True)
                result = lst2.GetDescription()
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Builds one movable field label on the sheet. lStyle is used as a FontStyle bit set: 1 bold,
    ''' 2 italic, 4 underline, 8 strikeout, so 3 gives bold italic. lLeft and lTop are in the ×15
    ''' scale used by save, so a left of 600 places the label at 40 pixels.
    ''' </summary>
    Private Sub AddItem(ByVal lID As Integer, ByVal lText As String, Optional ByVal lLeft As Long = 0, Optional ByVal lTop As Long = 0, Optional ByVal lFont As String = "Times New Roman", Optional ByVal lSize As Integer = 10, Optional ByVal lStyle As Byte = 0, Optional ByVal lColor As Long = 0)
        Dim ft As New Font(lFont, lSize, lStyle, GraphicsUnit.Point)
        lblitem = New Label()
        lblitem.Font = ft
        ' The "item" & ID name is how clstSociety_ItemCheck later finds this label to remove it.
        lblitem.Name = "item" & lID
        lblitem.AutoSize = True
        ' Drawn as the print draws it (GDI+). Under Mono the other text rendering sizes an AutoSize
        ' label for its text alone, the border takes two pixels of that and the line is not drawn.
        lblitem.UseCompatibleTextRendering = True
        lblitem.Location = New Point(lLeft / 15, lTop / 15)
        lblitem.BorderStyle = BorderStyle.FixedSingle
        lblitem.Text = lText
        ' The ID kept in Tag decides in item_DoubleClick whether the label's text may be edited.
        lblitem.Tag = lID
        lblitem.TextAlign = ContentAlignment.MiddleCenter
        lblitem.BackColor = Color.White
        ' The callers' colour 0 is black: it is made opaque, as Color.FromArgb(0) is transparent and
        ' the field would be saved and printed invisible.
        lblitem.ForeColor = Color.FromArgb(255, Color.FromArgb(lColor))

        AddHandler lblitem.MouseDown, AddressOf item_MouseDown
        AddHandler lblitem.MouseMove, AddressOf item_MouseMove
        AddHandler lblitem.MouseUp, AddressOf item_MouseUp
        AddHandler lblitem.DoubleClick, AddressOf item_DoubleClick
        Sheet.Controls.Add(lblitem)
        ' Leaves the field holding a new label that has no parent, no longer the one just placed
        ' on the sheet.
        lblitem = New Label()
    End Sub

    ''' <summary>
    ''' NewValue is the state the item is about to take, so checking adds the label and unchecking
    ''' removes the label named after the same ID.
    ''' </summary>
    Private Sub clstSociety_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles clstSociety.ItemCheck
        Try
            If blnLoading = False Then
                Dim lst As lstItem
                lst = DirectCast(Me.clstSociety.Items(e.Index), lstItem)
                If e.NewValue = CheckState.Checked Then
                    AddItem(lst.GetID(), lst.GetDescription())
                Else
                    Me.Sheet.Controls.Remove(Me.Sheet.Controls("item" & lst.GetID()))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' A left press starts a drag and records where in the label it was grabbed. A right press
    ''' opens the font dialog seeded with the label's font and colour, and applies them only when
    ''' the user confirms with OK.
    ''' </summary>
    Private Sub item_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseDown
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                blnMoveitem = True
                ItemBeginX = e.X
                ItemBeginY = e.Y
            Case Windows.Forms.MouseButtons.Right
                FontDialog1.Font = DirectCast(sender, Label).Font
                FontDialog1.Color = DirectCast(sender, Label).ForeColor
                FontDialog1.ShowColor = True
                If FontDialog1.ShowDialog() = DialogResult.OK Then
                    DirectCast(sender, Label).Font = FontDialog1.Font
                    DirectCast(sender, Label).ForeColor = FontDialog1.Color
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Moves the label by the cursor's offset from the grab point, so that point stays under the
    ''' mouse: grabbed at (5,3), a move to (12,3) shifts the label 7 pixels right. Refresh wipes the
    ''' previous guides before new lines are drawn through the label's top-left corner across the
    ''' template's size. The lines are drawn straight onto the panel, so the next repaint erases
    ''' them.
    ''' </summary>
    Private Sub item_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseMove
        If blnMoveitem Then
            DirectCast(sender, Label).Location = New Point(DirectCast(sender, Label).Location.X + e.X - ItemBeginX, DirectCast(sender, Label).Location.Y + e.Y - ItemBeginY)
            Sheet.Refresh()
            Using pen As New Pen(Color.Black, 1)
                Try
                    Using g As Graphics = Sheet.CreateGraphics()
                        g.DrawLine(pen, DirectCast(sender, Label).Location.X, 0, DirectCast(sender, Label).Location.X, template.Height)
                        g.DrawLine(pen, 0, DirectCast(sender, Label).Location.Y, template.Width, DirectCast(sender, Label).Location.Y)
                    End Using
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                End Try
            End Using
        End If
    End Sub

    ''' <summary>
    ''' Only a left release ends a drag; a right release does nothing.
    ''' </summary>
    Private Sub item_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseUp
        Select Case e.Button
            Case Windows.Forms.MouseButtons.Left
                blnMoveitem = False
            Case Windows.Forms.MouseButtons.Right
        End Select
    End Sub

    ''' <summary>
    ''' Only labels whose Tag is over 1000 can be edited. New text replaces the old, while an empty
    ''' answer removes the label from the sheet, and cancelling the InputBox also returns "".
    ''' </summary>
    Private Sub item_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblitem.DoubleClick
        Try
            If CLng(DirectCast(sender, Label).Tag) > 1000 Then
                Dim str As String = ""
                str = InputBox(IIf(_ML, _TL(3066), "Tekst"), IIf(_ML, _TL(3067), "Geef de nieuwe tekst"), DirectCast(sender, Label).Text)
                If str.Length > 0 Then
                    DirectCast(sender, Label).Text = str
                Else
                    Me.Sheet.Controls.Remove(sender)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while blnLoading is set. Finally closes the connection even when LoadItems throws,
    ''' and the outer Catch then reports the error.
    ''' </summary>
    Private Sub cbTemplates_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTemplates.SelectedIndexChanged
        Try
            If Me.blnLoading = False Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    Dim lst As lstItem = DirectCast(cbTemplates.SelectedItem, lstItem)
                    LoadItems(dbconn, lst.GetID())
                Finally
                    mysql.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' save catches its own errors, so Close is still reached after a failed save; only a failure
    ''' to open skips it.
    ''' </summary>
    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Repainting the panel erases guide lines drawn directly on it, so no crosshair stays behind
    ''' once the cursor leaves.
    ''' </summary>
    Private Sub Sheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles Sheet.MouseLeave
        DirectCast(sender, Panel).Refresh()
    End Sub

    ''' <summary>
    ''' Redraws a crosshair through the cursor on every move. Refresh clears the old lines first,
    ''' and both new lines span the template's width and height.
    ''' </summary>
    Private Sub Sheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Sheet.MouseMove
        Sheet.Refresh()
        Using pen As New Pen(Color.Black, 1)
            Try
                Using g As Graphics = Sheet.CreateGraphics()
                    g.DrawLine(pen, e.X, 0, e.X, template.Height)
                    g.DrawLine(pen, 0, e.Y, template.Width, e.Y)
                End Using
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End Using
    End Sub
End Class
