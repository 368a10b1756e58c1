' Handles opening, printing and editing commands for an editor form built around a TX Text
' Control. FileOpen branches on eType: Normal and Simple open a file through FileHandler1 after
' offering to save, Setup and the two merge modes pick a default letter, and View picks a stored
' customer letter. In those last three modes the letter's database blob is written to a local file
' when no copy exists yet, and that file is loaded. PrepareDocument and CreateField swap
' merge-field tokens between IDs and descriptions in either direction. File toolbar buttons open a
' database connection for the length of one call, and EnableToolbarButtons depends on fixed
' toolbar item positions.
Imports TXTextControl
Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    'textControl1 load events
    Sub FileOpen(ByVal dbconn As Connection)
        Dim blnFound As Boolean
        Dim dlgResult As DialogResult
        Dim frm As frmDefault
        Dim xLocal As Local
        Dim strFilename As String
        Dim strSQL As String = ""
        Dim dbVertpl As Recordset

        Dim strStep As Integer = 0

        Try
            ' VIRTUAL being True skips this whole branch, so nothing is opened and the title stays
            ' as it is.
            If eType = Enums.EditorType.Normal Or eType = Enums.EditorType.Simple Then
                If VIRTUAL = False Then
                    strStep = 10
                    ' Only an unsaved document triggers the prompt. Yes saves first, No opens
                    ' without saving, and Cancel keeps the current document.
                    If FileHandler1.DocumentDirty Then
                        strStep = 11
                        ' When _ML is set the prompt and title come from _TL; otherwise fixed
                        ' Dutch text is shown.
                        dlgResult = MessageBox.Show(IIf(_ML = True, _TL(612), "Bewaar wijzingen naar") & " " & Me.Text & "?", IIf(_ML = True, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNoCancel)
                        If dlgResult = DialogResult.Yes Then
                            strStep = 12
                            FileHandler1.FileSave()
                            ' If the save still leaves no file name, the open is abandoned so the
                            ' unsaved text is not replaced.
                            If FileHandler1.DocumentFileName = "" Then
                                ' Exit Sub inside the Try still runs the Finally block, so
                                ' blnDirty is cleared here too.
                                Exit Sub
                            End If
                        Else
                            strStep = 13
                            If dlgResult = DialogResult.Cancel Then
                                Exit Sub
                            End If
                        End If
                    End If
                    ' The name is cleared before opening, so the title set on the next lines comes
                    ' from this open and not from the previous document.
                    FileHandler1.DocumentFileName = ""
                    strStep = 14
                    FileHandler1.FileOpen()
                    strStep = 15
                    Me.Text = FileHandler1.DocumentFileName
                End If
            ElseIf eType = Enums.EditorType.Setup Or eType = Enums.EditorType.Merge Or eType = Enums.EditorType.MergeAll Then
                strStep = 200
                ' These modes work on default letters, so any customer letter left from View mode
                ' is dropped.
                CurrentCustomerDocument = Nothing
                frm = New frmDefault()
                ' Setup and MergeAll list documents in the language stored in the registry under
                ' editor/lastdocumentlanguage, with "255" when that key is unset. Merge uses
                ' cLanguage.
                If eType = Enums.EditorType.Setup Or eType = Enums.EditorType.MergeAll Then
                    strStep = 201
                    frm.Getdocuments(dbconn, _
                                     CM.GetRegister("editor", "lastdocumentlanguage", "255"), _
                                     clGlobal.DocumentAction.Open)
                ElseIf eType = Enums.EditorType.Merge Then
                    strStep = 202
                    frm.Getdocuments(dbconn, _
                                     cLanguage, _
                                     clGlobal.DocumentAction.Open)
                End If
                strStep = 203
                ' Any result other than OK leaves the current document, the title and the dirty
                ' flag untouched.
                If frm.ShowDialog = DialogResult.OK Then
                    strStep = 204
                    CurrentDocument = frm.lResult
                    xLocal = New Local
                    ' An existing file at the path for this ID and version is reused. Only when it
                    ' is missing is the fldletter blob pulled from tbldefaultletters.
                    strFilename = xLocal.DefaultDocument(CurrentDocument.GetID, CurrentDocument.getVersion)
                    If My.Computer.FileSystem.FileExists(strFilename) = False Then
                        Dim Rec_letter As New Recordset
                        Rec_letter.Open("SELECT fldletter from tbldefaultletters where fldletterid = " & CurrentDocument.GetID & ";", dbconn)

                        ' If no row matches, nothing is written, and the Load below is still
                        ' attempted on that path.
                        If Not Rec_letter.EOF Then
                            Dim Stream As New Stream
                            ' A binary stream writes the blob bytes as they are.
                            ' adSaveCreateNotExist creates the file.
                            Stream.Type = StreamTypeEnum.adTypeBinary
                            Stream.Open()
                            Stream.Write(Rec_letter.Fields("fldletter").Value)
                            Stream.SaveToFile(strFilename, SaveOptionsEnum.adSaveCreateNotExist)
                            Stream.Close()
                        End If
                        Rec_letter.Close()
                    End If
                    strStep = 210
                    ' Every mode in this branch loads the file as MS Word format before any field
                    ' conversion or merge.
                    textControl1.Load(strFilename, StreamType.MSWord)
                    If eType = Enums.EditorType.Setup Then
                        strStep = 211
                        ' Setup shows field descriptions in place of IDs so the letter reads
                        ' clearly; PrepareDocument(True) reverses this.
                        PrepareDocument()
                    ElseIf eType = Enums.EditorType.Merge Then
                        strStep = 212
                        ' A reservation ID of 0 means none was given, so the customer's highest
                        ' fldreservationid is used. It stays 0 if the customer has none, and a
                        ' found value is kept in cReservationID1.
                        If cReservationID1 = 0 Then
                            Dim dbRes As New Recordset
                            dbRes.Open(" SELECT fldreservationid from tblreservation where fldcustomer = " & cCustomerid1 & " ORDER BY fldreservationid DESC LIMIT 1;", dbconn)
                            If Not dbRes.EOF Then
                                cReservationID1 = dbRes.Fields("fldreservationid").Value
                            End If
                            dbRes.Close()
                        End If
                        strStep = 213
                        ' The invoice follows the same rule: 0 is replaced by the customer's
                        ' highest fldinvoiceid if one exists.
                        If cInvoiceid = 0 Then
                            Dim dbInv As New Recordset
                            dbInv.Open(" SELECT fldinvoiceid from tblinvoice where fldcustomerid = " & cCustomerid1 & " ORDER BY fldinvoiceid desc LIMIT 1;", dbconn)
                            If Not dbInv.EOF Then
                                cInvoiceid = dbInv.Fields("fldinvoiceid").Value
                            End If
                            dbInv.Close()
                        End If
                        strStep = 214
                        ' The first customer is merged with their reservation and invoice, passing
                        ' True in both flag positions.
                        xLocal.Mergedocument(dbconn, textControl1, True, nextTable, True, cCustomerid1, cReservationID1, cInvoiceid, 0, 0, 0)
                        strStep = 215
                        ' The second customer is merged only when cCustomerId2 is positive. This
                        ' runs after the first merge on the same textControl1 and nextTable, with
                        ' False flags and 0 for the invoice.
                        If cCustomerId2 > 0 Then
                            If cReservationID2 = 0 Then
                                Dim dbRes As New Recordset
                                dbRes.Open(" SELECT fldreservationid from tblreservation where fldcustomer = " & cCustomerId2 & " ORDER BY fldreservationid DESC LIMIT 1;", dbconn)
                                If Not dbRes.EOF Then
                                    cReservationID2 = dbRes.Fields("fldreservationid").Value
                                End If
                                dbRes.Close()
                            End If
                            strStep = 216
                            xLocal.Mergedocument(dbconn, textControl1, False, nextTable, False, cCustomerId2, cReservationID2, 0, 0, 0, 0)
                            strStep = 217
                        End If
                    ElseIf eType = Enums.EditorType.MergeAll Then
                        strStep = 218
                        PrepareDocument()
                        strStep = 219
                    End If
                    ' The dirty flag is reset after loading and merging, so the freshly built text
                    ' does not count as an unsaved change.
                    Me.Text = IIf(_ML = True, _TL(616), "Document :") & " " & CurrentDocument.GetDescription
                    FileHandler1.DocumentDirty = False
                End If
            ElseIf eType = Enums.EditorType.View Then
                strStep = 300

                ' The picker lists the letters of cCustomerid1, and its lResult is taken as the
                ' tblcustomerletters fldid.
                Dim Documentload As New OpenCustomerDocuments
                strStep = 301
                Documentload.LoadDocuments(dbconn, cCustomerid1)
                strStep = 302
                If Documentload.ShowDialog = DialogResult.OK Then
                    Dim result As Long = CLng(Documentload.lResult)
                    CurrentCustomerDocument = Nothing
                    dbVertpl = New Recordset
                    dbVertpl.Open(" SELECT * from tblcustomerletters where fldid = " & result & ";", dbconn)
                    ' An unknown ID leaves CurrentCustomerDocument as Nothing and loads nothing.
                    If Not dbVertpl.EOF Then
                        CurrentCustomerDocument = New Local.CustomerDocument(result, _
                                                                       CLng(dbVertpl.Fields("fldcustomerid").Value), _
                                                                       CLng(dbVertpl.Fields("fldreservationid").Value), _
                                                                       dbVertpl.Fields("flddocument").Value, _
                                                                       dbVertpl.Fields("flddatetime").Value, _
                                                                       dbVertpl.Fields("fldversion").Value)
                        ' A cached file for this ID and version is reused. Otherwise the fldletter
                        ' blob from the same row is written out, as in the default-letter path.
                        strFilename = CustomerDocumentLocation(CurrentCustomerDocument.getId, CurrentCustomerDocument.getVersion)
                        If My.Computer.FileSystem.FileExists(strFilename) = False Then
                            Dim Stream As New Stream
                            Stream.Type = StreamTypeEnum.adTypeBinary
                            Stream.Open()
                            Stream.Write(dbVertpl.Fields("fldletter").Value)
                            Stream.SaveToFile(strFilename, SaveOptionsEnum.adSaveCreateNotExist)
                            Stream.Close()
                            Stream = Nothing
                        End If
                        strStep = 310
                        textControl1.Load(strFilename, StreamType.MSWord)
                        strStep = 311
                        FileHandler1.DocumentDirty = False
                    End If
                    ' The recordset is closed whether or not a row was found.
                    dbVertpl.Close()
                End If
                strStep = 312
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs on every exit, including early Exit Sub and handled exceptions, so blnDirty
            ' always ends False.
            blnDirty = False
        End Try
    End Sub
    ''' <summary>
    ''' The ID is padded to 8 digits and passed as the last path part, and the version, also padded
    ''' to 8 digits, plus ".doc" is appended to it. So ID 42, version 3 gives
    ''' GlobalDir\documents\0000004200000003.doc. Right keeps only the last 8 characters, so longer
    ''' numbers lose leading digits. "" is returned if building the path fails.
    ''' </summary>
    Private Function CustomerDocumentLocation(ByVal lID As Long, _
                                               ByVal lVersion As Integer)
        Dim strResult As String = ""

        Try
            strResult = IO.Path.Combine(GlobalDir, "documents", Strings.Right("00000000" & lID, 8)) & Strings.Right("00000000" & lVersion, 8) & ".doc"
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return strResult
    End Function

    ''' <summary>
    ''' By default each ID token is replaced by its description token for display. ForSave does the
    ''' reverse, turning description tokens back into ID tokens.
    ''' </summary>
    Private Sub PrepareDocument(Optional ByVal ForSave As Boolean = False)
        Try
            If Not ForSave Then
                For Each mf As clsLibrary.MergeField In lstMergefields
                    ' Each Find starts again at position 0, and the loop ends only when Find
                    ' returns -1. For it to end, the ID token and the description token of a field
                    ' must differ.
                    Do While textControl1.Find(CreateField(mf.GetID, True), 0, FindOptions.NoMessageBox) <> -1
                        If textControl1.Selection.Length > 0 Then
                            textControl1.Selection.Text = CreateField(mf.GetDescription, True)
                        End If
                    Loop
                Next
            Else
                For Each mf As clsLibrary.MergeField In lstMergefields
                    Do While textControl1.Find(CreateField(mf.GetDescription, True), 0, FindOptions.NoMessageBox) <> -1
                        If textControl1.Selection.Length > 0 Then
                            textControl1.Selection.Text = CreateField(mf.GetID, True)
                        End If
                    Loop
                Next
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' With lFirst True, "12" becomes "&lt;&lt;12&gt;&gt;"; with False it becomes "&lt;2" &amp;
    ''' "12&gt;&gt;". Every call in this file passes True.
    ''' </summary>
    Private Function CreateField(ByVal lItem As String, Optional ByVal lFirst As Boolean = True) As String
        Dim strResult As String = ""
        If lFirst Then
            strResult = "<<" & lItem & ">>"
        Else
            strResult = "<2" & lItem & ">>"
        End If
        Return strResult
    End Function
    ''' <summary>
    ''' Returns the printer used: the given name, or the one picked in the dialog. A cancelled
    ''' dialog returns "", and VIRTUAL mode returns the argument unchanged.
    ''' </summary>
    Public Function Print(Optional ByVal lPrintername As String = "") As String
        Dim strResult As String = lPrintername
        Try
            If VIRTUAL = False Then
                ' With no printer name the user chooses one. The range starts as pages 1 to
                ' textControl1.Pages, and AllowSomePages lets the user narrow it.
                If lPrintername.Length = 0 Then
                    Dim dlgPrint As New PrintDialog
                    Dim printDocument As New Printing.PrintDocument
                    dlgPrint.Document = printDocument
                    dlgPrint.AllowSomePages = True
                    dlgPrint.AllowPrintToFile = False
                    dlgPrint.PrinterSettings.FromPage = 1
                    dlgPrint.PrinterSettings.ToPage = textControl1.Pages

                    If (dlgPrint.ShowDialog() = DialogResult.OK) Then
                        strResult = printDocument.PrinterSettings.PrinterName
                        textControl1.Print(printDocument)
                    End If
                Else
                    ' A named printer prints every page with no dialog.
                    Dim printDocument As New Printing.PrintDocument
                    printDocument.PrinterSettings.PrinterName = lPrintername
                    printDocument.PrinterSettings.FromPage = 1
                    printDocument.PrinterSettings.ToPage = textControl1.Pages
                    textControl1.Print(printDocument)
                End If
            Else
                Dim strPath As String
                Dim strFilename As String
                ' In VIRTUAL mode nothing is printed. A PDF goes into
                ' PRESYSFOLDER\Database\printqueue, named by a timestamp down to ten-thousandths
                ' of a second, where "hh" is the 12-hour clock.
                strPath = PRESYSFOLDER & "\" & Database & "\printqueue"
                strFilename = Format(Now, "yyyyMMddhhmmssffff") & ".pdf"
                textControl1.Save(strPath & "\" & strFilename, StreamType.AdobePDF)
                System.Threading.Thread.Sleep(250)

                ' The browser receives the same full path the PDF was saved to.
                Mainform.SendPDFToBrowser(strPath & "\" & strFilename)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return strResult
    End Function
    ''' <summary>
    ''' Printing into tempD with PrintToPreview as its controller renders the pages for
    ''' clPrintPreview instead of a printer. SetParent is called before printing starts.
    ''' </summary>
    Public Sub PrintPreview()
        Try

            Dim tempD As New Printing.PrintDocument
            Dim p As New PrintToPreview
            p.SetParent(Me)
            tempD.PrintController = p
            textControl1.Print(tempD)
            Dim pr As New clPrintPreview
            pr.PreviewTX(tempD)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Public Sub Cut()
        textControl1.Cut()
    End Sub
    Public Sub Copy()
        textControl1.Copy()
    End Sub
    ''' <summary>
    ''' The clipboard is cleared after pasting, so copied content can be pasted only once, and the
    ''' status label is blanked.
    ''' </summary>
    Public Sub Paste()
        textControl1.Paste()
        Clipboard.Clear()
        Mainform.lblstatus.text = ""
    End Sub
    Public Sub Undo()
        textControl1.Undo()
    End Sub
    Public Sub Redo()
        textControl1.Redo()
    End Sub
    Public Sub Find()
        textControl1.Find()
    End Sub
    Public Sub ChangeFont(ByVal lfont As String)
        textControl1.Selection.FontName = lfont
    End Sub
    Public Sub ChangeFontSize(ByVal lSize As Single)
        ' CInt rounds half to even, so 10.5 becomes 10 and 11.5 becomes 12.
        textControl1.Selection.FontSize = CInt(lSize)
    End Sub
    Public Sub About()
        MessageBox.Show("Presys.net editor" & vbCrLf & "Copyright 2006 The Imaging Source Europe", "About TX Text Control Words", MessageBoxButtons.OK)
    End Sub
    Public Sub HeaderAttributes()
        Dim frm As New frmHeaderSettings
        frm.tx = textControl1
        frm.ShowDialog()
    End Sub

    ''' <summary>
    ''' Moves between header and footer of the same kind, default or first-page. Nothing happens
    ''' when no header or footer is active or its type is another one.
    ''' </summary>
    Public Sub SwitchBetweenHeaderAndFooter()
        If Not m_ActiveHeaderFooter Is Nothing Then
            If m_ActiveHeaderFooter.Type = TXTextControl.HeaderFooterType.Header Then

                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.Footer).Activate()
            ElseIf m_ActiveHeaderFooter.Type = HeaderFooterType.Footer Then

                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.Header).Activate()
            ElseIf m_ActiveHeaderFooter.Type = HeaderFooterType.FirstHeader Then

                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.FirstFooter).Activate()
            ElseIf m_ActiveHeaderFooter.Type = HeaderFooterType.FirstFooter Then

                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.FirstHeader).Activate()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Moves from the default header or footer to its first-page version, and any exception from
    ''' GetItem or Activate is ignored.
    ''' </summary>
    Public Sub GoToFirstPage()
        If Not m_ActiveHeaderFooter Is Nothing Then
            Try
                If m_ActiveHeaderFooter.Type = TXTextControl.HeaderFooterType.Header Then
                    textControl1.HeadersAndFooters.GetItem(HeaderFooterType.FirstHeader).Activate()
                ElseIf m_ActiveHeaderFooter.Type = HeaderFooterType.Footer Then
                    textControl1.HeadersAndFooters.GetItem(HeaderFooterType.FirstFooter).Activate()
                End If
            Catch ex As Exception

            End Try
        End If
    End Sub

    ''' <summary>
    ''' Moves back from a first-page header or footer to its default version. Other types are left
    ''' alone.
    ''' </summary>
    Public Sub GoToDefault()
        If Not m_ActiveHeaderFooter Is Nothing Then
            If m_ActiveHeaderFooter.Type = TXTextControl.HeaderFooterType.FirstHeader Then
                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.Header).Activate()
            ElseIf m_ActiveHeaderFooter.Type = HeaderFooterType.FirstFooter Then
                textControl1.HeadersAndFooters.GetItem(HeaderFooterType.Footer).Activate()
            End If
        End If
    End Sub
    ''' <summary>
    ''' The buttons are addressed by position. Items 7, 8 and 10 follow CanCopy, 9 follows CanPaste,
    ''' and 12 and 13 follow undo and redo, so reordering toolStrip1 breaks this mapping.
    ''' </summary>
    Public Sub EnableToolbarButtons()
        toolStrip1.Items(7).Enabled = CanCopy
        toolStrip1.Items(8).Enabled = CanCopy
        toolStrip1.Items(9).Enabled = CanPaste
        toolStrip1.Items(10).Enabled = CanCopy
        toolStrip1.Items(12).Enabled = CanUndo
        toolStrip1.Items(13).Enabled = CanRedo

        ' Items 16 to 19 are the header and footer tools and are usable only while one is active.
        If Not m_ActiveHeaderFooter Is Nothing Then
            toolStrip1.Items(16).Enabled = True
            toolStrip1.Items(17).Enabled = True
            toolStrip1.Items(18).Enabled = True
            toolStrip1.Items(19).Enabled = True
        Else
            toolStrip1.Items(16).Enabled = False
            toolStrip1.Items(17).Enabled = False
            toolStrip1.Items(18).Enabled = False
            toolStrip1.Items(19).Enabled = False
        End If

    End Sub
    ''' <summary>
    ''' Each file command opens its own connection and closes it after the call, so no connection is
    ''' kept between actions.
    ''' </summary>
    Private Sub toolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton1.Click
        Try
            Dim Dbconn As Connection = mysql.open("", "", "", "", True)
            FileNew(Dbconn)
            mysql.Close(Dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub toolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton2.Click
        Try

            Dim Dbconn As Connection = mysql.open("", "", "", "", True)
            FileOpen(Dbconn)
            mysql.Close(Dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub toolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton3.Click
        Try
            Dim Dbconn As Connection = mysql.open("", "", "", "", True)
            FileSave(Dbconn)
            mysql.Close(Dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves, then prints through the dialog because no printer name is passed. This handler has no
    ''' Try, so its exceptions are not sent to Errorhandler.
    ''' </summary>
    Private Sub toolStripButton4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton4.Click
        Dim Dbconn As Connection = mysql.open("", "", "", "", True)
        FileSave(Dbconn)
        mysql.Close(Dbconn)
        Print()
    End Sub

    Private Sub toolStripButton5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton5.Click
        PrintPreview()
    End Sub

    Private Sub toolStripButton6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton6.Click
        Cut()
    End Sub

    Private Sub toolStripButton7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton7.Click
        Copy()
    End Sub

    Private Sub toolStripButton8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton8.Click
        Paste()
    End Sub

    Private Sub toolStripButton9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton9.Click
        textControl1.Clear()
    End Sub

    Private Sub toolStripButton10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton10.Click
        Undo()
    End Sub

    Private Sub toolStripButton11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton11.Click
        Redo()
    End Sub

    Private Sub toolStripButton12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton12.Click
        Find()
    End Sub
    ''' <summary>
    ''' Button 14 opens header settings, button 13 switches between header and footer, button 15
    ''' returns to the default header or footer, and button 16 goes to the first-page one.
    ''' </summary>
    Private Sub toolStripButton14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton14.Click
        HeaderAttributes()
    End Sub

    Private Sub toolStripButton13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton13.Click
        SwitchBetweenHeaderAndFooter()
    End Sub

    Private Sub toolStripButton15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton15.Click
        GoToDefault()
    End Sub

    Private Sub toolStripButton16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles toolStripButton16.Click
        GoToFirstPage()
    End Sub


    ''' <summary>
    ''' Tables.GetItem() with no argument gives the table at the current input position, so Table
    ''' Properties is enabled only inside a table.
    ''' </summary>
    Private Sub ContextMenu_Text_Popup(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu_Text.Opening

        ContextMenu_Text_TableProperties.Enabled = ( _
            Not textControl1.Tables.GetItem() Is Nothing)
        ContextMenu_Text_Cut.Enabled = textControl1.CanCopy
        ContextMenu_Text_Copy.Enabled = textControl1.CanCopy
        ContextMenu_Text_Paste.Enabled = textControl1.CanPaste
    End Sub

    ''' <summary>
    ''' Cut and Copy follow the control's CanCopy and Paste follows CanPaste, as in the text menu.
    ''' </summary>
    Private Sub ContextMenu_Images_Popup(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu_Images.Opening

        ContextMenu_Images_Cut.Enabled = textControl1.CanCopy
        ContextMenu_Images_Copy.Enabled = textControl1.CanCopy
        ContextMenu_Images_Paste.Enabled = textControl1.CanPaste
    End Sub

    Private Sub ContextMenu_TextFrames_Popup(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenu_TextFrames.Opening

        ContextMenu_TextFrames_Cut.Enabled = textControl1.CanCopy
        ContextMenu_TextFrames_Copy.Enabled = textControl1.CanCopy
        ContextMenu_TextFrames_Paste.Enabled = textControl1.CanPaste
    End Sub

    Private Sub ContextMenu_TextFrames_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_TextFrames_Cut.Click
        Cut()
    End Sub

    Private Sub ContextMenu_TextFrames_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_TextFrames_Copy.Click
        Copy()
    End Sub

    Private Sub ContextMenu_TextFrames_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_TextFrames_Paste.Click
        Paste()
    End Sub

    Private Sub ContextMenu_TextFrames_FormatTextFrame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_TextFrames_FormatTextFrame.Click
        textControl1.TextFrameAttributesDialog()
    End Sub

    Private Sub ContextMenu_Images_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Images_Cut.Click
        Cut()
    End Sub

    Private Sub ContextMenu_Images_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Images_Copy.Click
        Copy()
    End Sub

    Private Sub ContextMenu_Images_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Images_Paste.Click
        Paste()
    End Sub

    Private Sub ContextMenu_Images_FormatImage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Images_FormatImage.Click
        textControl1.ImageAttributesDialog()
    End Sub

    Private Sub ContextMenu_Text_Cut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_Cut.Click
        Cut()
    End Sub

    Private Sub ContextMenu_Text_Copy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_Copy.Click
        Copy()
    End Sub

    Private Sub ContextMenu_Text_Paste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_Paste.Click
        Paste()
    End Sub

    Private Sub ContextMenu_Text_Character_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_Character.Click
        textControl1.FontDialog()
    End Sub

    Private Sub ContextMenu_Text_Paragraph_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_Paragraph.Click
        textControl1.ParagraphFormatDialog()
    End Sub

    Private Sub ContextMenu_Text_BulletsAndNumbering_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_BulletsAndNumbering.Click
        textControl1.ListFormatDialog()
    End Sub

    ''' <summary>
    ''' The dialog gets the editor control before it is shown, so it can add the table there.
    ''' </summary>
    Private Sub ContextMenu_Text_InsertTable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_InsertTable.Click
        Dim frm As New frmInsertTable
        frm.tx = textControl1
        frm.ShowDialog()
    End Sub

    Private Sub ContextMenu_Text_TableProperties_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContextMenu_Text_TableProperties.Click
        textControl1.TableFormatDialog()
    End Sub
End Class
