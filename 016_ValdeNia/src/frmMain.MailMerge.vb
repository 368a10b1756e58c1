' Holds the mail, mail-merge and table helpers of the main editor form, all working on the text
' control TextControl1. Merge fields picked from combo boxes or a selector dialog are typed in at
' the caret, and a table can be filled with products from the database or have its line totals
' computed. Sending saves the document through FileSave, writes it to the maildocuments folder
' under clGlobal.GlobalDir in the control's own format and as PDF, and then opens a mail form
' filled with the customer's addresses. The mailing path writes a separate file in the same folder
' before opening the mailing form. Captions are translated when clGlobal._ML is set, and the caret
' handler mirrors the current font into the font boxes.
Imports JalveRix

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the document chooser in delete mode for French documents; the list is loaded and the
    ''' connection closed before the dialog is shown, so the dialog does not hold that connection
    ''' open.
    ''' </summary>
    Private Sub mnuEditorDelete_Click(sender As System.Object, e As System.EventArgs) Handles mnuEditorDelete.Click
        Try
            Dim dbc As ADODB.Connection
            Dim fdl As New frmDefault
            dbc = mysql.open()

            fdl.Getdocuments(dbc, clGlobal.Languages.French, clGlobal.DocumentAction.DELETE)
            mysql.Close(dbc)

            fdl.ShowDialog()
            fdl.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Left empty, so the list keeps whatever items it already has when it drops down.
    ''' </summary>
    Private Sub cbfield1_DropDown(sender As System.Object, e As System.EventArgs) Handles cbfield1.DropDown


    End Sub
    ''' <summary>
    ''' Inserts the chosen merge field at the caret and then resets the combo, so the same field can
    ''' be picked again; the reset fires this handler a second time, and the -1 check makes that
    ''' second call do nothing but refocus the editor.
    ''' </summary>
    Private Sub cbfield1_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbfield1.SelectedIndexChanged

        If cbfield1.SelectedIndex > -1 Then
            ' The True flag separates these fields from those of cbfield2, which passes False to
            ' CreateField.
            TextControl1.Selection.Text = CreateField(CType(cbfield1.SelectedItem, clsLibrary.MergeField).GetDescription, True)
            cbfield1.SelectedIndex = -1
        End If
        TextControl1.Focus()
    End Sub
    Private Sub cbfield2_DropDown(sender As System.Object, e As System.EventArgs) Handles cbfield2.DropDown

    End Sub
    ''' <summary>
    ''' Same as cbfield1, but builds the field with False.
    ''' </summary>
    Private Sub cbfield2_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbfield2.SelectedIndexChanged
        If cbfield2.SelectedIndex > -1 Then
            TextControl1.Selection.Text = CreateField(CType(cbfield2.SelectedItem, clsLibrary.MergeField).GetDescription, False)
            cbfield2.SelectedIndex = -1
        End If
        TextControl1.Focus()
    End Sub

    ''' <summary>
    ''' Writes the current document to mailing.doc in the maildocuments folder and then opens the
    ''' mailing form as an MDI child of the main form; any earlier file at that path is overwritten.
    ''' </summary>
    Private Sub preparemailing()
        Dim ofm As frmMailing
        Dim ss As TXTextControl.SaveSettings
        Try


            ' The folder is created on first use because the Save below fails if the folder is
            ' missing.
            If Not My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments")) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments"))
            End If
            ss = New TXTextControl.SaveSettings
            ss.PageMargins = TextControl1.PageMargins
            ss.PageSize = TextControl1.PageSize
            TextControl1.Save(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "mailing.doc"), TXTextControl.StreamType.InternalUnicodeFormat)
            ofm = New frmMailing
            ofm.MdiParent = clGlobal.Mainform
            ofm.Show()


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub
    ''' <summary>
    ''' Exports the document and opens a prefilled mail form, using the caller's open connection for
    ''' the address lookup. istp records the last step reached and is passed to the error handler,
    ''' so a failure report shows which step broke; for example, a failed PDF export leaves istp at
    ''' 3.
    ''' </summary>
    Private Sub SendAsMail(dbconn As ADODB.Connection)
        Dim istp As Integer = 0
        Try
            If Not My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments")) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments"))
            End If
            istp = 1
            Dim strFile As String = IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.doc")
            ' An old copy is deleted first so that a stale file is not left in place if the save
            ' does not complete.
            If My.Computer.FileSystem.FileExists(strFile) Then My.Computer.FileSystem.DeleteFile(strFile)
            istp = 2
            ' These page settings are handed only to the PDF save below, together with the 300 dpi
            ' image limit.
            Dim ss As New TXTextControl.SaveSettings
            ss.PageMargins = TextControl1.PageMargins
            ss.PageSize = TextControl1.PageSize
            TextControl1.Save(strFile, TXTextControl.StreamType.InternalUnicodeFormat)
            istp = 3
            Dim strPDFFile As String = IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")
            If My.Computer.FileSystem.FileExists(strPDFFile) Then My.Computer.FileSystem.DeleteFile(strPDFFile)
            ss.ImageMaxResolution = 300
            TextControl1.Save(strPDFFile, TXTextControl.StreamType.AdobePDF, ss)
            istp = 4
            Dim ofm As New frmMail
            ofm.cCustomer = cCustomerid1
            ofm.cReservation = cReservationID1
            ' With no current customer document, a document id of 0 is sent to the mail form.
            If Not IsNothing(CurrentCustomerDocument) Then
                ofm.documentid = CurrentCustomerDocument.getId
            Else
                ofm.documentid = 0
            End If

            ' The form is shown before its fields are filled, so the address and subject lines
            ' below fill an already visible window.
            ofm.MdiParent = clGlobal.Mainform
            ofm.Show()
            istp = 5
            ' Addresses are looked up only for a positive customer id; the first address goes to
            ' To and the second to Cc, and an empty one leaves that box as it was.
            If cCustomerid1 > 0 Then
                Dim rs As New ADODB.Recordset
                rs.Open(" SELECT fldemail1,fldemail2 from tblcustomerids where fldcustomerid = " & cCustomerid1 & ";", dbconn)
                If Not rs.EOF Then
                    Dim em1, em2 As String
                    em1 = rs.Fields("fldemail1").Value
                    em2 = rs.Fields("fldemail2").Value
                    If em1.Length > 0 Then ofm.txtTo.Text = em1
                    If em2.Length > 0 Then ofm.txtCc.Text = em2
                End If
                rs.Close()
            End If
            istp = 6
            If Not CurrentCustomerDocument Is Nothing Then
                ofm.txtSubject.Text = CurrentCustomerDocument.getDocumentName
            End If
            istp = 7
            ' The mail body is loaded from the saved file only when setting 205 is 0; setting 248
            ' equal to 1 also calls GetMaildoc, and both may run.
            If clGlobal.ST1(205) = 0 Then
                ofm.txMail.Load(strFile, TXTextControl.StreamType.InternalUnicodeFormat)
                istp = 8
            End If
            If clGlobal.ST1(248) = 1 Then
                ofm.GetMaildoc()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , , istp)
        End Try

    End Sub
    ''' <summary>
    ''' Removes any old PDF, saves the document with FileSave, and mails it; both calls share one
    ''' connection, which is closed at the end.
    ''' </summary>
    Private Sub VerzendenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerzendenToolStripMenuItem.Click
        Try
            If My.Computer.FileSystem.FileExists(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf")) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(clGlobal.GlobalDir, "maildocuments", "document.pdf"))
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open()
            FileSave(dbconn)
            SendAsMail(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Does the same as the Send menu item but skips the early PDF delete; SendAsMail deletes that
    ''' file anyway before writing it.
    ''' </summary>
    Private Sub btSend_Click(sender As System.Object, e As System.EventArgs) Handles btSend.Click
        Try

            Dim dbconn As ADODB.Connection
            dbconn = mysql.open()
            FileSave(dbconn)
            SendAsMail(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub mnMerge_Click(sender As System.Object, e As System.EventArgs) Handles mnMerge.Click
        preparemailing()
    End Sub

    ''' <summary>
    ''' Replaces menu captions and toolbar tooltips with texts fetched by number, but only when
    ''' clGlobal._ML is true; otherwise the designer texts stay. The third argument False is passed
    ''' to the error handler here, unlike the other handlers in this file.
    ''' </summary>
    Private Sub Translate()
        Try

            If clGlobal._ML Then
                Me.Text = clGlobal._TL(618)
                mnuEditorFile.Text = clGlobal._TL(513)
                mnuEditorFile_New.Text = clGlobal._TL(514)
                mnuFile_Open.Text = clGlobal._TL(515)
                mnuFile_Save.Text = clGlobal._TL(516)
                mnuFile_SaveAs.Text = clGlobal._TL(517)
                mnuEditorDelete.Text = clGlobal._TL(518)
                mnuFile_Export.Text = clGlobal._TL(219)
                mnMerge.Text = clGlobal._TL(520)
                mnuFile_PageSetup.Text = clGlobal._TL(521)
                mnuFile_PrintPreview.Text = clGlobal._TL(522)
                mnuFile_Print.Text = clGlobal._TL(523)
                VerzendenToolStripMenuItem.Text = clGlobal._TL(524)
                mnuFile_Exit.Text = clGlobal._TL(525)
                mnuEdit.Text = clGlobal._TL(526)
                mnuEdit_Undo.Text = clGlobal._TL(527)
                mnuEdit_Redo.Text = clGlobal._TL(528)
                mnuEdit_Cut.Text = clGlobal._TL(529)
                mnuEdit_Copy.Text = clGlobal._TL(530)
                mnuEdit_Paste.Text = clGlobal._TL(531)
                mnuEdit_Delete.Text = clGlobal._TL(532)
                mnuEdit_SelectAll.Text = clGlobal._TL(533)
                mnuEdit_Find.Text = clGlobal._TL(534)
                mnuEdit_Replace.Text = clGlobal._TL(535)
                mnuEdit_Hyperlink.Text = clGlobal._TL(536)
                mnuEdit_Target.Text = clGlobal._TL(537)
                mnuView.Text = clGlobal._TL(538)
                mnuView_Normal.Text = clGlobal._TL(539)
                mnuView_PageLayout.Text = clGlobal._TL(540)
                mnuView_HeadersAndFooters.Text = clGlobal._TL(541)
                mnuView_Toolbar.Text = clGlobal._TL(542)
                mnuView_ButtonBar.Text = clGlobal._TL(543)
                mnuView_StatusBar.Text = clGlobal._TL(544)
                mnuView_HorizontalRuler.Text = clGlobal._TL(545)
                mnuView_VerticalRuler.Text = clGlobal._TL(546)
                mnuView_Zoom.Text = clGlobal._TL(547)
                mnuInsert.Text = clGlobal._TL(548)
                mnuInsert_File.Text = clGlobal._TL(549)
                mnuInsert_Image.Text = clGlobal._TL(550)
                mnuInsert_TextFrame.Text = clGlobal._TL(551)
                mnuInsert_Hyperlink.Text = clGlobal._TL(552)
                mnuInsert_Target.Text = clGlobal._TL(553)
                mnuInsert_PageBreak.Text = clGlobal._TL(554)
                mnuFormat.Text = clGlobal._TL(555)
                mnuFormat_Character.Text = clGlobal._TL(556)
                mnuFormat_Paragraph.Text = clGlobal._TL(619)
                mnuFormat_Tabs.Text = clGlobal._TL(557)
                mnuFormat_BulletsAndNumbering.Text = clGlobal._TL(558)
                mnuFormat_BulletsAndNumbering_Attributes.Text = clGlobal._TL(559)
                mnuFormat_BulletsAndNumbering_IncreaseLevel.Text = clGlobal._TL(560)
                mnuFormat_BulletsAndNumbering_DecreaseLevel.Text = clGlobal._TL(561)
                mnuFormat_BulletsAndNumbering_Bullets.Text = clGlobal._TL(562)
                mnuFormat_Styles.Text = clGlobal._TL(563)
                mnuFormat_HeadersAndFooters.Text = clGlobal._TL(564)
                mnuFormat_Image.Text = clGlobal._TL(565)
                mnuFormat_TextFrame.Text = clGlobal._TL(566)
                mnuFormat_TextFrameMarkerLines.Text = clGlobal._TL(567)
                mnuFormat_TextColor.Text = clGlobal._TL(568)
                mnuFormat_TextbackgroundColor.Text = clGlobal._TL(569)
                mnuFormat_DocumentBackgroundColor.Text = clGlobal._TL(570)
                mnuTable.Text = clGlobal._TL(571)
                mnuTable_Insert.Text = clGlobal._TL(572)
                mnuTable_Insert_Table.Text = clGlobal._TL(573)
                mnuTable_Insert_ColumnToTheLeft.Text = clGlobal._TL(574)
                mnuTable_Insert_ColumnToTheRight.Text = clGlobal._TL(575)
                mnuTable_Insert_RowAbove.Text = clGlobal._TL(576)
                mnuTable_Insert_RowBelow.Text = clGlobal._TL(577)
                mnuTable_Delete.Text = clGlobal._TL(578)
                mnuTable_Delete_Table.Text = clGlobal._TL(579)
                mnuTable_Delete_Column.Text = clGlobal._TL(580)
                mnuTable_Delete_Rows.Text = clGlobal._TL(581)
                mnuTable_Split.Text = clGlobal._TL(582)
                mnuTable_Split_Above.Text = clGlobal._TL(583)
                mnuTable_Split_Below.Text = clGlobal._TL(584)
                mnuTable_Select.Text = clGlobal._TL(585)
                mnuTable_Select_Table.Text = clGlobal._TL(586)
                mnuTable_Select_Row.Text = clGlobal._TL(587)
                mnuTable_Select_Cell.Text = clGlobal._TL(588)
                mnuTable_GridLines.Text = clGlobal._TL(589)
                mnuTable_Properties.Text = clGlobal._TL(590)
                mnuOptions.Text = clGlobal._TL(591)
                mnuOptions_HTML.Text = clGlobal._TL(592)
                mnuOptions_PDF.Text = clGlobal._TL(593)
                toolStripButton1.ToolTipText = clGlobal._TL(594)
                toolStripButton2.ToolTipText = clGlobal._TL(595)
                toolStripButton3.ToolTipText = clGlobal._TL(596)
                toolStripButton4.ToolTipText = clGlobal._TL(597)
                toolStripButton5.ToolTipText = clGlobal._TL(598)
                btSend.ToolTipText = clGlobal._TL(599)
                toolStripButton6.ToolTipText = clGlobal._TL(600)
                toolStripButton7.ToolTipText = clGlobal._TL(601)
                toolStripButton8.ToolTipText = clGlobal._TL(602)
                toolStripButton9.ToolTipText = clGlobal._TL(603)
                toolStripButton10.ToolTipText = clGlobal._TL(604)
                toolStripButton11.ToolTipText = clGlobal._TL(605)
                toolStripButton12.ToolTipText = clGlobal._TL(606)

                toolStripButton14.ToolTipText = clGlobal._TL(607)
                toolStripButton13.ToolTipText = clGlobal._TL(608)
                toolStripButton15.ToolTipText = clGlobal._TL(609)
                toolStripButton16.ToolTipText = clGlobal._TL(610)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub
    ''' <summary>
    ''' Renames the current default letter in tbldefaultletters and in memory. InputBox returns an
    ''' empty string on Cancel, so a cancel, like an unchanged name, writes nothing.
    ''' </summary>
    Private Sub DocumentHernoemenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DocumentHernoemenToolStripMenuItem.Click
        If Not IsNothing(Currentdocument) Then
            Dim curName As String = Currentdocument.GetDescription
            Dim NewName As String = InputBox("document", "Geef andere documentnaam", curName)
            If NewName <> curName And NewName.Length > 0 Then
                ' The query takes its values as parameters in the order they are appended: name
                ' first, then id, matching the two question marks.
                Dim strsql As String = "update tbldefaultletters set fldlettername = ? where fldletterid = ?"
                Dim dbc As ADODB.Connection
                dbc = mysql.open
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = dbc
                cmd.CommandText = strsql
                ' The parameter size is set to the new name's length, so a name of 12 characters
                ' is sent as a 12-character wide string.
                cmd.Parameters.Append(cmd.CreateParameter("fldlettername", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, NewName.Length, NewName))
                cmd.Parameters.Append(cmd.CreateParameter("fldletterid", ADODB.DataTypeEnum.adBigInt, ADODB.ParameterDirectionEnum.adParamInput, 0, Currentdocument.GetID))
                cmd.Execute()
                mysql.Close(dbc)
                ' The window title gets the translated prefix when translation is on, otherwise
                ' "Document :", followed by the new name.
                Me.Text = IIf(clGlobal._ML, clGlobal._TL(616), "Document :") & " " & NewName
                Currentdocument.SetDescription(NewName)

            End If

        End If
    End Sub


    ''' <summary>
    ''' Any edit marks the document as changed, which the save logic can test through blnDirty.
    ''' </summary>
    Private Sub textControl1_Changed1(sender As Object, e As System.EventArgs) Handles TextControl1.Changed
        blnDirty = True
    End Sub
    ''' <summary>
    ''' Strips unit letters and symbols so that a price cell can be parsed as a number: "5 m²" loses
    ''' the space, the m and the ² and becomes "5". Any letter in the list is removed wherever it
    ''' appears, not only in a unit.
    ''' </summary>
    Private Function unformat(ByVal lData As String) As String
        Dim strOut As String = lData.Replace("m", "")
        strOut = strOut.Replace("²", "")
        strOut = strOut.Replace("³", "")
        strOut = strOut.Replace(" ", "")
        strOut = strOut.Replace("c", "")
        strOut = strOut.Replace("l", "")
        strOut = strOut.Replace("k", "")
        strOut = strOut.Replace("s", "")
        strOut = strOut.Replace("t", "")
        Return strOut
    End Function
    ''' <summary>
    ''' Multiplies the price column (third from last) by the quantity column (second from last) for
    ''' each row of the table at the caret and writes the product into the last column. For example,
    ''' price "5 m²" and quantity "3" give 15, written in currency format, and the quantity is
    ''' rewritten in the same format. Rows whose product is 0, such as a header row with text, are
    ''' left as they are. The grand total is put on the clipboard.
    ''' </summary>
    Private Sub BerekenTabelToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BerekenTabelToolStripMenuItem.Click
        Dim tbl As TXTextControl.Table = TextControl1.Tables.GetItem
        If Not tbl Is Nothing Then
            Dim cl As New clCommon
            Dim nrrows As Integer = TextControl1.Tables.GetItem.Rows.Count
            Dim nrcolumns As Integer = TextControl1.Tables.GetItem.Columns.Count
            Dim i As Integer = 1
            Dim cols As Integer = 1

            Dim totaalex As Double = 0
            ' cols stays 1, so the loop covers every row, the header included.
            For i = cols To nrrows
                Dim strPvO = unformat(TextControl1.Tables.GetItem.Cells.GetItem(i, nrcolumns - 2).Text)
                Dim strAantal = TextControl1.Tables.GetItem.Cells.GetItem(i, nrcolumns - 1).Text
                Dim lAantal As Double = 0
                Dim dPvO As Double = 0
                If IsNumeric(strPvO) Then
                    dPvO = CDbl(strPvO)
                End If
                If IsNumeric(strAantal) Then
                    lAantal = CDbl(strAantal)
                End If
                Dim x As Double = dPvO * lAantal

                totaalex = totaalex + x
                ' Only rows with a nonzero product are rewritten, so a missing or non-numeric
                ' price or quantity leaves the row unchanged.
                If x <> 0 Then
                    TextControl1.Tables.GetItem.Cells.GetItem(i, nrcolumns - 1).Text = cl.GetCurformat(lAantal)
                    TextControl1.Tables.GetItem.Cells.GetItem(i, nrcolumns).Text = cl.GetCurformat(x)

                End If
            Next

            Clipboard.SetText(cl.GetCurformat(totaalex))
        End If

    End Sub
    ''' <summary>
    ''' Lets the user pick products and adds one table row for each product below the caret's row,
    ''' filling the description in the fourth column from the end and the price in the second column
    ''' from the end. The extra description and the product picture go into the description cell.
    ''' </summary>
    Private Sub ProductLadenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProductLadenToolStripMenuItem.Click
        Dim tbl As TXTextControl.Table = TextControl1.Tables.GetItem
        If Not tbl Is Nothing Then
            Dim cl As New clCommon
            Dim lstProd As List(Of Long) = cl.SelectProducts(clGlobal.enTypeProduct.ALL)
            Dim row As Integer = TextControl1.Tables.GetItem.Rows.GetItem.Row
            Dim nrcolumns As Integer = TextControl1.Tables.GetItem.Columns.Count
            ' An empty selection opens no connection.
            If lstProd.Count > 0 Then
                Dim dbc As ADODB.Connection
                dbc = mysql.open
                For Each ProductID In lstProd
                    Dim strSql As String = "Select flddescription,flddefaultprice,fldextradescription,fldtva from tblproducts where fldproductid = " & ProductID & "; "
                    Dim rs As New ADODB.Recordset
                    rs.Open(strSql, dbc)
                    If Not rs.EOF Then
                        ' row is advanced together with each added row so that the cell writes
                        ' below point at the newly added row.
                        TextControl1.Tables.GetItem.Rows.Add(TXTextControl.TableAddPosition.After, 1)
                        row += 1
                        Dim strDescr As String = Convert.ToString(rs.Fields("flddescription").Value)
                        TextControl1.Tables.GetItem.Cells.GetItem(row, nrcolumns - 3).Text = strDescr
                        Dim dPrice As Double = rs.Fields("flddefaultprice").Value
                        ' When setting 4 is 1, the stored default price is converted with
                        ' CalcExclTVA using the rate looked up from the product's fldtva value
                        ' before it is shown.
                        If clGlobal.ST1(4) = 1 Then
                            dPrice = cl.CalcExclTVA(dPrice, clGlobal.TVA(rs.Fields("fldtva").Value))
                        End If
                        TextControl1.Tables.GetItem.Cells.GetItem(row, nrcolumns - 1).Text = cl.GetCurformat(dPrice)

                        Dim ExDesc As String = Convert.ToString(rs.Fields("fldextradescription").Value)
                        Dim PicFile As String = cl.getProductPicture(ProductID)
                        ' The caret is placed relative to the cell's start plus the description
                        ' length, and line breaks are typed there: two when there is a picture, so
                        ' the image can sit on its own line, and one otherwise.
                        If ExDesc.Length > 0 Or PicFile.Length > 0 Then
                            Dim startposition As Long
                            startposition = TextControl1.Tables.GetItem.Cells.GetItem(row, nrcolumns - 3).Start
                            TextControl1.Selection.Start = startposition + strDescr.Length - 1
                            If PicFile.Length > 0 Then
                                TextControl1.Selection.Text = vbCrLf & vbCrLf
                            Else
                                TextControl1.Selection.Text = vbCrLf
                            End If
                            If PicFile.Length > 0 Then
                                ' The image is inserted as a character at the cell start plus the
                                ' description length, just after the first inserted break, and the
                                ' extra description is then typed at the caret.
                                TextControl1.Images.Add(New TXTextControl.Image(PicFile, 0), TXTextControl.HorizontalAlignment.Left, startposition + strDescr.Length, TXTextControl.ImageInsertionMode.AsCharacter)
                            End If

                            If ExDesc.Length > 0 Then
                                TextControl1.Selection.Text = ExDesc
                            End If
                        End If
                    End If
                    rs.Close()
                Next
                mysql.Close(dbc)
            End If
        End If
    End Sub


    Private Sub cbfont_DropDown(sender As System.Object, e As System.EventArgs) Handles cbfont.DropDown
    End Sub

    ''' <summary>
    ''' Applies the font name chosen in the combo to the editor through ChangeFont.
    ''' </summary>
    Private Sub cbfont_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbfont.SelectedIndexChanged
        ChangeFont(cbfont.Text)
    End Sub

    Private Sub cbfont_TextChanged(sender As System.Object, e As System.EventArgs) Handles cbfont.TextChanged

    End Sub


    ''' <summary>
    ''' Mirrors the caret's font into the two combo boxes. blnChangefont is raised while this runs,
    ''' and DoEvents lets the combo events that follow run before the flag is lowered, so code that
    ''' checks the flag can tell these changes from the user's own. Font size is held in twentieths
    ''' of a point, so 240 shows as 12.
    ''' </summary>
    Private Sub textControl1_InputPositionChanged1(ByVal sender As Object, ByVal e As System.EventArgs) Handles TextControl1.InputPositionChanged
        blnChangefont = True
        cbfont.Text = TextControl1.Selection.FontName
        cbFontsize.Text = TextControl1.Selection.FontSize / 20
        Application.DoEvents()
        blnChangefont = False
    End Sub


    Private Sub cbFontsize_DropDown(sender As System.Object, e As System.EventArgs) Handles cbFontsize.DropDown
        CM.GetCombo(sender)
    End Sub

    ''' <summary>
    ''' Converts the typed size back to twentieths of a point, so 11 becomes 220; text that is not
    ''' numeric is ignored.
    ''' </summary>
    Private Sub cbFontsize_TextChanged(sender As System.Object, e As System.EventArgs) Handles cbFontsize.TextChanged
        If IsNumeric(cbFontsize.Text) Then
            ChangeFontSize(CInt(cbFontsize.Text) * 20)
        End If
    End Sub

    ''' <summary>
    ''' Shows the field selector; a result greater than 0 is taken as a field id, and the first
    ''' field in clGlobal.lstMergefields with that id is inserted with the True flag. Errors are
    ''' caught and not reported.
    ''' </summary>
    Private Sub mnubtDoMergeField_Click(sender As System.Object, e As System.EventArgs) Handles mnubtDoMergeField.Click
        Try
            Dim frmo As New frmfieldselector
            frmo.ShowDialog(Me)
            If frmo.result > 0 Then
                For Each x As clsLibrary.MergeField In clGlobal.lstMergefields
                    If x.GetID = frmo.result Then
                        TextControl1.Selection.Text = CreateField(x.GetDescription, True)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Same as mnubtDoMergeField_Click but builds the field with the False flag, as cbfield2 does.
    ''' </summary>
    Private Sub mnubtDoMergeFields2_Click(sender As System.Object, e As System.EventArgs) Handles mnubtDoMergeFields2.Click
        Try
            Dim frmo As New frmfieldselector
            frmo.ShowDialog(Me)
            If frmo.result > 0 Then
                For Each x As clsLibrary.MergeField In clGlobal.lstMergefields
                    If x.GetID = frmo.result Then
                        TextControl1.Selection.Text = CreateField(x.GetDescription, False)
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub


    ''' <summary>
    ''' Copies the RTF content of a file to the clipboard in RTF format so it can be pasted into the
    ''' editor. In VIRTUAL mode the path comes from CM.VirtualUpload instead of a file dialog. An
    ''' empty path, as after a cancelled dialog, does nothing.
    ''' </summary>
    Private Sub UploadRtfBestandInGeheugenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles UploadRtfBestandInGeheugenToolStripMenuItem.Click
        Dim strRtf As String = ""
        If clGlobal.VIRTUAL Then
            strRtf = CM.VirtualUpload
        Else
            Dim ofd As New OpenFileDialog()
            ofd.Filter = "*.rtf|*.rtf"
            If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                strRtf = ofd.FileName

            End If
        End If
        If strRtf.Length > 0 Then
            ' The hidden rtf control only converts the file: it is loaded, its RTF text is copied,
            ' and it is cleared again.
            rtf.LoadFile(strRtf)
            Dim str As String = rtf.Rtf
            Clipboard.SetText(str, TextDataFormat.Rtf)
            rtf.Clear()
            clGlobal.Mainform.lblstatus.text = "Bestand : " & strRtf & " werd op het klembord geladen."
        End If

    End Sub
    Private Sub ToolStripMenuItem4_Click(sender As System.Object, e As System.EventArgs)

    End Sub

    Private Sub cbfont_Click(sender As System.Object, e As System.EventArgs) Handles cbfont.Click

    End Sub

    Partial Private Class PrintToPreview
        Inherits System.Drawing.Printing.PrintController

        ''' <summary>
        ''' Holds the form passed to SetParent; it stays Nothing until SetParent is called.
        ''' </summary>
        Private parent As frmMain
        Public Sub SetParent(ByVal form As frmMain)
            Me.parent = form
        End Sub

    End Class

End Class
