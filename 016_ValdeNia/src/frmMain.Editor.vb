' Loads a template or a stored customer letter into the editor and joins the Windows menu items to
' the form's helpers and TX Text Control dialogs. SetMerge only stores the customer, reservation,
' invoice and sheet ids in the form's fields. OpenTemplate then reads those fields, so SetMerge
' must run before it for the merge to use them. Both open methods load the document from a file
' into textControl1, set the window title and clear the handler's dirty flag. The menu handlers
' forward to helpers or to the control and hold no state of their own.
Imports TXTextControl
Imports JalveRix

' What the editor class (editor.vb) needs of this form, and the menu items joined to the form's
' helpers.
Partial Public Class frmMain

    ''' <summary>The customers, reservations, invoice and work sheet a merge uses.</summary>
    Friend Sub SetMerge(c1 As Long, r1 As Long, inv As Long, c2 As Long, r2 As Long, lang As Languages, Optional sheet As Long = 0)
        ' Nothing is loaded or merged here. These values are read later by OpenTemplate and by the
        ' mail code, which uses cCustomerid1 and cReservationID1.
        cCustomerid1 = c1 : cReservationID1 = r1 : cInvoiceid = inv : cCustomerId2 = c2 : cReservationID2 = r2 : cLanguage = lang : cSheetid = sheet
    End Sub

    ''' <summary>Loads template lID and merges it as FileOpen does after the picker; False when there is no such template.</summary>
    Friend Function OpenTemplate(dbconn As ADODB.Connection, lID As Long, Optional lContact As Integer = 0) As Boolean
        Dim lc As New Local, sFile As String = ""
        ' The File.Exists check below reads sFile after this call, so the template's path must
        ' come back through it.
        Currentdocument = lc.GetTemplate(dbconn, lID, sFile)
        If Currentdocument Is Nothing OrElse Not IO.File.Exists(sFile) Then Return False
        ' Clearing this makes a later SendAsMail pass document id 0, so the template is not
        ' treated as a stored customer letter.
        CurrentCustomerDocument = Nothing
        textControl1.Load(sFile, StreamType.MSWord)
        ' The first merge fills the fields from the first customer, reservation, invoice, contact
        ' and sheet.
        lc.Mergedocument(dbconn, textControl1, True, nextTable, True, cCustomerid1, cReservationID1, cInvoiceid, lContact, cSheetid, 0)
        ' A second merge runs only for a positive second customer id. It passes zeros for invoice,
        ' contact and sheet, so only the second customer and reservation take part.
        If cCustomerId2 > 0 Then lc.Mergedocument(dbconn, textControl1, False, nextTable, False, cCustomerId2, cReservationID2, 0, 0, 0, 0)
        Me.Text = IIf(_ML, _TL(616), "Document :") & " " & Currentdocument.GetDescription
        ' Load and the merges change the text, so the flag is reset here. Without this, the close
        ' prompt would appear before any user edit.
        FileHandler1.DocumentDirty = False
        Return True
    End Function

    ''' <summary>Loads customer letter lID of tblcustomerletters, as FileOpen does for the one picked in View mode.</summary>
    Friend Sub OpenCustomerLetter(dbconn As ADODB.Connection, lID As Long)
        ' The id is bound to the ? placeholder, not joined into the SQL text.
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "SELECT * FROM tblcustomerletters WHERE fldid = ?", lID)
        ' When no row has this id, the form's ids, document and title stay as they were.
        If Not rs.EOF Then
            cCustomerid1 = rs.Fields("fldcustomerid").Value : cReservationID1 = rs.Fields("fldreservationid").Value
            CurrentCustomerDocument = New Local.CustomerDocument(lID, cCustomerid1, cReservationID1, rs.Fields("flddocument").Value, rs.Fields("flddatetime").Value, rs.Fields("fldversion").Value)
            ' The stored letter is written to a file path built from its id and version because
            ' the control loads from a file, and any earlier file at that path is overwritten.
            Dim sFile As String = CustomerDocumentLocation(lID, CurrentCustomerDocument.getVersion)
            IO.File.WriteAllBytes(sFile, rs.Fields("fldletter").Value)
            textControl1.Load(sFile, StreamType.MSWord)
            Me.Text = IIf(_ML, _TL(616), "Document :") & " " & CurrentCustomerDocument.getDocumentName
            FileHandler1.DocumentDirty = False
        End If
        rs.Close()
    End Sub

#Region "Menu"
    Private Sub mnuFile_Print_Click(sender As Object, e As EventArgs) Handles mnuFile_Print.Click
        Print()
    End Sub
    Private Sub mnuFile_PrintPreview_Click(sender As Object, e As EventArgs) Handles mnuFile_PrintPreview.Click
        PrintPreview()
    End Sub
    Private Sub mnuFile_Exit_Click(sender As Object, e As EventArgs) Handles mnuFile_Exit.Click
        Close()
    End Sub
    Private Sub mnuEdit_Undo_Click(sender As Object, e As EventArgs) Handles mnuEdit_Undo.Click
        Undo()
    End Sub
    Private Sub mnuEdit_Redo_Click(sender As Object, e As EventArgs) Handles mnuEdit_Redo.Click
        Redo()
    End Sub
    Private Sub mnuEdit_Cut_Click(sender As Object, e As EventArgs) Handles mnuEdit_Cut.Click
        Cut()
    End Sub
    Private Sub mnuEdit_Copy_Click(sender As Object, e As EventArgs) Handles mnuEdit_Copy.Click
        Copy()
    End Sub
    Private Sub mnuEdit_Paste_Click(sender As Object, e As EventArgs) Handles mnuEdit_Paste.Click
        Paste()
    End Sub
    Private Sub mnuEdit_Delete_Click(sender As Object, e As EventArgs) Handles mnuEdit_Delete.Click
        textControl1.Clear()
    End Sub
    Private Sub mnuEdit_SelectAll_Click(sender As Object, e As EventArgs) Handles mnuEdit_SelectAll.Click
        textControl1.SelectAll()
    End Sub
    Private Sub mnuEdit_Find_Click(sender As Object, e As EventArgs) Handles mnuEdit_Find.Click
        Find()
    End Sub
    Private Sub mnuView_Normal_Click(sender As Object, e As EventArgs) Handles mnuView_Normal.Click
        textControl1.ViewMode = ViewMode.WebLayout
    End Sub
    Private Sub mnuView_PageLayout_Click(sender As Object, e As EventArgs) Handles mnuView_PageLayout.Click
        textControl1.ViewMode = ViewMode.PageView
    End Sub
    Private Sub mnuView_Bar_Click(sender As Object, e As EventArgs) Handles mnuView_Toolbar.Click, mnuView_ButtonBar.Click, mnuView_StatusBar.Click, mnuView_HorizontalRuler.Click, mnuView_VerticalRuler.Click
        ' CType gives the innermost If a Control result, so the outer Ifs can mix ToolStrip,
        ' ButtonBar, StatusBar and RulerBar. A sender that matches none of the earlier items falls
        ' through to the vertical ruler.
        Dim bar As Control = If(sender Is mnuView_Toolbar, toolStrip1, If(sender Is mnuView_ButtonBar, buttonBar1, If(sender Is mnuView_StatusBar, statusBar1, If(sender Is mnuView_HorizontalRuler, CType(rulerBar1, Control), rulerBar2))))
        ' Each click flips the bar, so the same item both shows and hides it.
        bar.Visible = Not bar.Visible
    End Sub
    Private Sub mnuView_Zoom_Click(sender As Object, e As EventArgs) Handles mnuView_Zoom_25.Click, mnuView_Zoom_50.Click, mnuView_Zoom_75.Click, mnuView_Zoom_100.Click, mnuView_Zoom_150.Click, mnuView_Zoom_200.Click, mnuView_Zoom_300.Click
        textControl1.ZoomFactor = CInt(CType(sender, ToolStripMenuItem).Name.Substring(14))
    End Sub
    Private Sub mnuFormat_Character_Click(sender As Object, e As EventArgs) Handles mnuFormat_Character.Click
        textControl1.FontDialog()
    End Sub
    Private Sub mnuFormat_Paragraph_Click(sender As Object, e As EventArgs) Handles mnuFormat_Paragraph.Click
        textControl1.ParagraphFormatDialog()
    End Sub
    Private Sub mnuFormat_BulletsAndNumbering_Attributes_Click(sender As Object, e As EventArgs) Handles mnuFormat_BulletsAndNumbering_Attributes.Click
        textControl1.ListFormatDialog()
    End Sub
    Private Sub mnuFormat_HeadersAndFooters_Click(sender As Object, e As EventArgs) Handles mnuFormat_HeadersAndFooters.Click
        HeaderAttributes()
    End Sub
    Private Sub mnuFormat_Image_Click(sender As Object, e As EventArgs) Handles mnuFormat_Image.Click
        textControl1.ImageAttributesDialog()
    End Sub
    Private Sub mnuFormat_TextFrame_Click(sender As Object, e As EventArgs) Handles mnuFormat_TextFrame.Click
        textControl1.TextFrameAttributesDialog()
    End Sub
    Private Sub mnuFormat_TextColor_Click(sender As Object, e As EventArgs) Handles mnuFormat_TextColor.Click
        ' On Cancel the selection keeps its colour.
        If ColorDialog1.ShowDialog() = DialogResult.OK Then textControl1.SelectionColor = ColorDialog1.Color
    End Sub
    Private Sub mnuTable_Insert_Table_Click(sender As Object, e As EventArgs) Handles mnuTable_Insert_Table.Click
        ' Raising the context menu item's click means both menus run one insert-table routine.
        ContextMenu_Text_InsertTable.PerformClick()
    End Sub
    Private Sub mnuTable_Properties_Click(sender As Object, e As EventArgs) Handles mnuTable_Properties.Click
        textControl1.TableFormatDialog()
    End Sub
#End Region
End Class
