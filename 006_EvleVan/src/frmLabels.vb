' Lets the user lay out address-label fields on a panel that stands for one label, and stores that
' layout in the database with the sheet geometry. On load the form fills a checked list of field
' choices and reads page size, corrections, grid counts and the last-row option from the global
' settings arrays. It then rebuilds one draggable label per stored field row. Ticking or unticking
' a list entry adds or removes the matching label, dragging moves it, and a right-click changes
' its font and colour. The blnLoading flag suppresses list and resize reactions while values are
' restored, and Save writes the settings and every label back.
Option Explicit On

Imports System.Drawing.Printing
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clMySQL
Imports ZenneRo
Imports JalveRix.clsLibrary
Public Class frmLabels

    ''' <summary>
    ''' Shared helper used for opening and closing connections and for all error reporting in this
    ''' form.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL

    ''' <summary>
    ''' Used as a scratch reference by AddItem; each created label gets its events through the
    ''' explicit AddHandler calls there.
    ''' </summary>
    Friend WithEvents lblitem As System.Windows.Forms.Label
    ''' <summary>
    ''' Starts True so that events raised while the form is being filled are ignored; LoadItems sets
    ''' it to False only after every stored field is restored.
    ''' </summary>
    Private blnLoading As Boolean = True
    ''' <summary>
    ''' Set by a left mouse-down on a field label and cleared on left mouse-up; while it is set,
    ''' mouse moves drag the label.
    ''' </summary>
    Private blnMoveitem As Boolean = False
    ''' <summary>
    ''' Pointer offset inside the label when the drag started, so the label keeps its grab point
    ''' under the cursor.
    ''' </summary>
    Private ItemBeginX As Integer
    Private ItemBeginY As Integer
    Private cm As New JalveRix.clCommon
    ''' <summary>
    ''' Replaces captions and tooltips only when the multilingual flag is on; otherwise the designer
    ''' texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(2648) '"Labels"
                mnbtSave.ToolTipText = clGlobal._TL(2649) ' "Bewaren"
                mnBtPrint.ToolTipText = clGlobal._TL(2650) ' "Afdrukken"
                btPreview.ToolTipText = clGlobal._TL(2651) ' "Voorbeeld afdruk"
                GroupBox1.Text = clGlobal._TL(2652) ' "Papier formaat"
                Label1.Text = clGlobal._TL(2653) ' "Breedte"
                Label3.Text = clGlobal._TL(2654) ' "Correctie X"
                Label5.Text = clGlobal._TL(2655) ' "Aantal kolommen"
                chkLastRow.Text = clGlobal._TL(2656) ' "Laatste rij printen op blad"
                Label2.Text = clGlobal._TL(2657) ' "Hoogte"
                Label4.Text = clGlobal._TL(2658) ' "Correctie Y"
                Label6.Text = clGlobal._TL(2659) ' "Aantal rijen"
                btok.Text = clGlobal._TL(2660) ' "OK"
                btcancel.Text = clGlobal._TL(2661) ' "Annuleren"
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub frmLabels_ClientSizeChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Merges or unmerges this form's toolbar with the main window according to the new window
        ' state.
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmLabels_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes any toolbar merge so that the main toolbar does not keep this form's buttons
        ' after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmLabels_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If VIRTUAL Then btPreview.Visible = False
            Translate()
            ' LoadInit must run before LoadItems, because LoadItems ticks list entries by ID and
            ' takes each label's text from them.
            LoadInit()
            Dim dbconn As ADODB.Connection = mysql.open
            LoadItems(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Ticks every list entry whose ID equals lID and returns the description of the last one
    ''' ticked, or an empty string when none matches. It runs while blnLoading is True, so the
    ''' ItemCheck events it raises do not add a second label for the same field.
    ''' </summary>
    Private Function CheckID(ByVal lst As CheckedListBox, ByVal lID As Byte) As String
        Dim lstr As String = ""
        Try
            Dim i As Byte
            For i = 0 To lst.Items.Count - 1
                Dim item As lstItem = lst.Items(i)
                If item.GetID = lID Then
                    lst.SetItemChecked(i, True)
                    lstr = item.GetDescription
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        Return lstr
    End Function
    ''' <summary>
    ''' Creates one field label on the sheet. Stored positions are 15 times the screen position, so
    ''' lLeft 600 and lTop 300 place the label at (40, 20). ItemCheck finds the label to remove by
    ''' its name "item" plus the ID, and Save writes the ID kept in Tag back as fldid. With the
    ''' defaults, a new label appears at the panel's top left.
    ''' </summary>
    Private Sub AddItem(ByVal lID As Integer, ByVal lText As String, Optional ByVal lLeft As Long = 0, Optional ByVal lTop As Long = 0, Optional ByVal lFont As String = "Times New Roman", Optional ByVal lSize As Single = 10, Optional ByVal lStyle As Byte = 0, Optional ByVal lColor As Long = 0)
        Try

            ' The size is in points, so a saved Font.Size is read back in the same unit.
            Dim neuefont As New Font(lFont, lSize, lStyle, GraphicsUnit.Point)
            lblitem = New Label
            lblitem.Font = neuefont
            lblitem.Name = "item" & CStr(lID)
            lblitem.AutoSize = True
            lblitem.Location = New Point(lLeft / 15, lTop / 15)
            lblitem.BorderStyle = BorderStyle.FixedSingle
            lblitem.Text = lText
            lblitem.Tag = lID
            lblitem.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
            lblitem.BackColor = Color.White
            ' lColor is read as a packed ARGB value, which matches the ForeColor.ToArgb value that
            ' Save writes.
            lblitem.ForeColor = Color.FromArgb(lColor)
            AddHandler lblitem.MouseDown, AddressOf item_MouseDown
            AddHandler lblitem.MouseMove, AddressOf item_MouseMove
            AddHandler lblitem.MouseUp, AddressOf item_MouseUp
            AddHandler lblitem.DoubleClick, AddressOf item_DoubleClick
            sheet.Controls.Add(lblitem)
            ' Drops the form's reference to the label just added; the sheet's control collection
            ' still holds that label.
            lblitem = New Label
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the checked list with the fixed field choices, each pairing a numeric field ID with a
    ''' caption. The list order differs from the ID order, so lookups go by ID and not by index.
    ''' </summary>
    Private Sub LoadInit()
        Try

            With lstItems.Items
                .Clear()
                .Add(New lstItem(2, CStr(IIf(clGlobal._ML, clGlobal._TL(2662), "Naam"))))  'Naam
                .Add(New lstItem(3, CStr(IIf(clGlobal._ML, clGlobal._TL(2663), "Voornaam"))))  'voornaam
                .Add(New lstItem(1, CStr(IIf(clGlobal._ML, clGlobal._TL(2664), "Aanspreeknaam"))))  'aanspreek naam
                .Add(New lstItem(15, CStr(IIf(clGlobal._ML, clGlobal._TL(2665), "Bedrijf of aanspreeknaam"))))  'bedrijf of anspreeknaam
                .Add(New lstItem(5, CStr(IIf(clGlobal._ML, clGlobal._TL(2666), "Voornaam + Naam"))))  'voornaam + naam
                .Add(New lstItem(4, CStr(IIf(clGlobal._ML, clGlobal._TL(2667), "Naam + Voornaam ")))) 'naam + voornaam
                .Add(New lstItem(6, CStr(IIf(clGlobal._ML, clGlobal._TL(2668), "Titel + Naam + Voornaam ")))) 'titel + naam + voornaam
                .Add(New lstItem(7, CStr(IIf(clGlobal._ML, clGlobal._TL(2669), "Titel + Voornaam + Naam ")))) 'titel + voornaam + naam
                .Add(New lstItem(8, CStr(IIf(clGlobal._ML, clGlobal._TL(2670), "Adres"))))  'straat + huis nr
                .Add(New lstItem(9, CStr(IIf(clGlobal._ML, clGlobal._TL(2671), "Postcode"))))  'postcode
                .Add(New lstItem(10, CStr(IIf(clGlobal._ML, clGlobal._TL(2672), "Woonplaats"))))  'woonplaats
                .Add(New lstItem(11, CStr(IIf(clGlobal._ML, clGlobal._TL(2673), "Provincie"))))  'provincie / staat
                .Add(New lstItem(12, CStr(IIf(clGlobal._ML, clGlobal._TL(2674), "Land"))))  'Land
                .Add(New lstItem(13, CStr(IIf(clGlobal._ML, clGlobal._TL(2675), "Postcode + woonplaats"))))  'postcode + woonplaats
                .Add(New lstItem(14, CStr(IIf(clGlobal._ML, clGlobal._TL(2676), "Land + Postcode + Woonplaats")))) 'land + postcode + woonplaats
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Ignored during loading. Otherwise a tick adds a new label for the field at the top left in
    ''' the default font, and an untick removes the sheet control named after the field's ID.
    ''' </summary>
    Private Sub lstItems_ItemCheck(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstItems.ItemCheck
        Try
            If Not blnLoading Then
                Dim item As lstItem = lstItems.Items(e.Index)
                If e.NewValue = CheckState.Checked Then
                    'check the item add to spreadsheet
                    AddItem(item.GetID, item.GetDescription)
                Else
                    sheet.Controls.Remove(sheet.Controls("item" & CStr(item.GetID)))
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub item_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseDown
        Try
            ' Left starts a drag. Right opens the font dialog preset with the label's current font
            ' and colour, and applies both only if the user confirms.
            Select Case e.Button
                Case MouseButtons.Left
                    blnMoveitem = True
                    ItemBeginX = e.X
                    ItemBeginY = e.Y
                Case MouseButtons.Right
                    Me.FontDialog1.Font = CType(sender, Label).Font
                    Me.FontDialog1.Color = CType(sender, Label).ForeColor
                    Me.FontDialog1.ShowColor = True
                    If Me.FontDialog1.ShowDialog() = DialogResult.OK Then
                        CType(sender, Label).Font = Me.FontDialog1.Font
                        CType(sender, Label).ForeColor = Me.FontDialog1.Color
                    End If

            End Select
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub item_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseMove
        If blnMoveitem Then
            ' e is relative to the label, so adding its movement since the grab point to the label
            ' position moves the label by the distance dragged.
            CType(sender, Label).Location = New Point(CType(sender, Label).Location.X + e.X - ItemBeginX, CType(sender, Label).Location.Y + e.Y - ItemBeginY)
            ' Refreshing first clears the guide lines from the previous move; lines drawn through
            ' CreateGraphics are not repainted, so they disappear on the next refresh.
            sheet.Refresh()
            Try
                Using myPen As New Pen(Drawing.Color.Black, 1), pnt As Graphics = sheet.CreateGraphics
                    ' Draws a vertical and a horizontal guide line through the label's top-left
                    ' corner, spanning the size of picpan.
                    pnt.DrawLine(myPen, CType(sender, Label).Location.X, 0, CType(sender, Label).Location.X, picpan.Height)
                    pnt.DrawLine(myPen, 0, CType(sender, Label).Location.Y, picpan.Width, CType(sender, Label).Location.Y)
                End Using
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        End If
    End Sub
    Private Sub item_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseUp
        Try
            Select Case e.Button
                Case MouseButtons.Left
                    ' Ends the drag; the label stays where the last MouseMove left it.
                    blnMoveitem = False
                Case MouseButtons.Right
            End Select
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub item_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblitem.DoubleClick
        Dim strText As String
        Try
            'must be custom text 
            If CLng(CType(sender, Label).Tag) > 1000 Then
                strText = ""
                strText = InputBox(CStr(IIf(clGlobal._ML, clGlobal._TL(3070), "Tekst")), CStr(IIf(clGlobal._ML, clGlobal._TL(3071), "Geef een nieuwe tekst")), CType(sender, Label).Text)
                ' InputBox returns an empty string both when the text is cleared and when the box
                ' is cancelled, so either case removes the free-text label.
                If strText.Length > 0 Then
                    CType(sender, Label).Text = strText
                Else
                    sheet.Controls.Remove(sender)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Sizes the sheet panel to one label cell: page size divided by the column or row count, times
    ''' 15, divided by 3.95. For a width of 210 and 3 columns, 210 / 3 * 15 / 3.95 is about 265.8,
    ''' so the panel becomes 266 wide. Skipped while loading, so the panel is not resized after each
    ''' restored value.
    ''' </summary>
    Private Sub resizelabel()
        Try

            If blnLoading = False Then
                Dim lblwidth As Integer = Convert.ToInt32(nmPageWidth.Value / nmCols.Value * 15 / 3.95)
                Dim lblheight As Integer = Convert.ToInt32(nmPageHeight.Value / nmRows.Value * 15 / 3.95)
                sheet.Width = lblwidth
                sheet.Height = lblheight
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try

            ' Size and correction values are stored at 15 times the shown number, and LoadItems
            ' divides them by 15 again; column and row counts are stored as shown.
            clGlobal.ST2(105) = Convert.ToInt32(nmPageWidth.Value * 15)
            clGlobal.ST2(106) = Convert.ToInt32(nmPageHeight.Value * 15)
            clGlobal.ST2(109) = Convert.ToInt32(nmPageCorX.Value * 15)
            clGlobal.ST2(110) = Convert.ToInt32(nmPageCorY.Value * 15)
            clGlobal.ST2(107) = nmCols.Value
            clGlobal.ST2(108) = nmRows.Value
            clGlobal.ST1(97) = chkLastRow.Checked

            Dim sSQL As String
            ' REPLACE INTO overwrites an existing row with the same key, so saving twice leaves
            ' one row per setting for terminal 0. Str writes numbers with a period as the decimal
            ' separator whatever the current culture.
            sSQL = "REPLACE INTO tblsettings2 (fldid,fldterminal,fldvalue)values"
            sSQL = sSQL & "(" & CStr(105) & ",0," & Str(clGlobal.ST2(105)) & ")"
            sSQL = sSQL & ",(" & CStr(106) & ",0," & Str(clGlobal.ST2(106)) & ")"
            sSQL = sSQL & ",(" & CStr(109) & ",0," & Str(clGlobal.ST2(109)) & ")"
            sSQL = sSQL & ",(" & CStr(110) & ",0," & Str(clGlobal.ST2(110)) & ")"
            sSQL = sSQL & ",(" & CStr(107) & ",0," & Str(clGlobal.ST2(107)) & ")"
            sSQL = sSQL & ",(" & CStr(108) & ",0," & Str(clGlobal.ST2(108)) & ");"
            dbconn.Execute(sSQL)
            sSQL = "REPLACE INTO tblsettings1 (fldid,fldterminal,fldvalue)values(" & CStr(97) & ",0," & CStr(clGlobal.ST1(97)) & ");"
            dbconn.Execute(sSQL)
            ' All type-1 field rows are deleted first and then one row is inserted per label now
            ' on the sheet, so labels the user removed also disappear from the stored layout.
            dbconn.Execute(" DELETE FROM tblfields WHERE fldtype = " & CStr(1) & ";")
            For Each ctl As Object In sheet.Controls
                If TypeOf ctl Is Label Then
                    sSQL = "INSERT INTO tblfields (fldtype,fldid, fldleft, fldtop, fldfontname, fldfontsize, fldfontbold,fldfontitalic,fldfontunderline,fldfontstrikethru,fldfontcolor,fldtemplate)values("
                    sSQL = sSQL & Convert.ToString(1)
                    sSQL = sSQL & "," & CType(ctl, Label).Tag.ToString
                    ' Positions are multiplied by 15, the inverse of the division in AddItem; a
                    ' label at X 40 is stored as 600.
                    sSQL = sSQL & "," & Convert.ToString(CType(ctl, Label).Location.X * 15)
                    sSQL = sSQL & "," & Convert.ToString(CType(ctl, Label).Location.Y * 15)
                    ' Backslashes and single quotes in the font name are doubled so the name stays
                    ' inside its SQL string literal.
                    sSQL = sSQL & ",'" & Replace(Replace(CType(ctl, Label).Font.Name, "\", "\\"), "'", "''") & "'"
                    sSQL = sSQL & "," & Str(CType(ctl, Label).Font.Size)
                    ' A VB True converts to -1, so negating it stores 1 for a set font attribute
                    ' and 0 for an unset one.
                    sSQL = sSQL & "," & CStr(-CInt(CType(ctl, Label).Font.Bold))
                    sSQL = sSQL & "," & CStr(-CInt(CType(ctl, Label).Font.Italic))
                    sSQL = sSQL & "," & CStr(-CInt(CType(ctl, Label).Font.Underline))
                    sSQL = sSQL & "," & CStr(-CInt(CType(ctl, Label).Font.Strikeout))
                    sSQL = sSQL & "," & Convert.ToString(CType(ctl, Label).ForeColor.ToArgb)
                    sSQL = sSQL & ",0)"
                    dbconn.Execute(sSQL)
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Restores the sheet geometry and the field layout. blnLoading is raised first so that the
    ''' ValueChanged and ItemCheck events caused by setting controls are ignored, and resizelabel
    ''' runs once at the end with the final values.
    ''' </summary>
    Private Sub LoadItems(ByVal dbconn As ADODB.Connection)
        Dim rs As ADODB.Recordset
        Dim lstr As String
        Dim iVar As Integer
        Try
            blnLoading = True
            'paper format 
            iVar = Convert.ToInt32(clGlobal.ST2(105) / 15)
            ' Width and height are applied only when the divided value lies within the control's
            ' range; otherwise the designer value stays. A stored 3150, for example, becomes 210.
            If iVar >= nmPageWidth.Minimum And iVar <= nmPageWidth.Maximum Then nmPageWidth.Value = iVar
            iVar = Convert.ToInt32(clGlobal.ST2(106) / 15)
            If iVar >= nmPageHeight.Minimum And iVar <= nmPageHeight.Maximum Then nmPageHeight.Value = iVar
            ' A stored count of zero or less leaves the designer's column or row count in place,
            ' so a zero never reaches the control.
            If clGlobal.ST2(107) > 0 Then nmCols.Value = clGlobal.ST2(107)
            If clGlobal.ST2(108) > 0 Then nmRows.Value = clGlobal.ST2(108)
            nmPageCorX.Value = Convert.ToInt32(clGlobal.ST2(109) / 15)
            nmPageCorY.Value = Convert.ToInt32(clGlobal.ST2(110) / 15)
            chkLastRow.Checked = CBool(clGlobal.ST1(97))
            'get elements
            sheet.Controls.Clear()
            rs = New ADODB.Recordset
            rs.Open(" SELECT * from tblfields WHERE fldtype = " & CStr(1) & ";", dbconn)
            lstr = ""
            Do While Not rs.EOF
                ' Ticks the matching list entry and uses its caption as the label text; a row
                ' whose ID has no list entry gets an empty caption.
                lstr = CheckID(lstItems, CByte(rs.Fields("fldid").Value))
                Dim Proc As New Procedures
                Dim bFontstyle As Byte
                ' The four stored flags are combined into one style value, which AddItem receives
                ' as lStyle.
                bFontstyle = Proc.GetFontStyle(CBool(rs.Fields("fldfontbold").Value), CBool(rs.Fields("fldfontitalic").Value), CBool(rs.Fields("fldfontunderline").Value), CBool(rs.Fields("fldfontstrikethru").Value))
                AddItem(CInt(rs.Fields("fldid").Value), lstr, CLng(rs.Fields("fldleft").Value), CLng(rs.Fields("fldtop").Value), CStr(rs.Fields("fldfontname").Value), CSng(rs.Fields("fldfontsize").Value), bFontstyle, CLng(rs.Fields("fldfontcolor").Value))
                rs.MoveNext()
            Loop
            rs.Close()
            blnLoading = False
            resizelabel()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
  
    Private Sub nmPageWidth_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmPageWidth.ValueChanged
        ' Any change of page size or grid count resizes the label panel, except during loading.
        resizelabel()
    End Sub

  
    Private Sub nmPageHeight_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmPageHeight.ValueChanged
        resizelabel()
    End Sub

    Private Sub nmCols_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmCols.ValueChanged
        resizelabel()
    End Sub

    Private Sub nmRows_ValueChanged(ByVal sender As Object, ByVal e As EventArgs) Handles nmRows.ValueChanged
        resizelabel()
    End Sub

    Private Sub sheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sheet.MouseLeave
        ' Repainting the panel removes the guide lines drawn during a drag.
        CType(sender, Panel).Refresh()
    End Sub

    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnBtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtPrint.Click
        ' Both print buttons hand this form to the same print helper and differ only in the
        ' Boolean flag they pass.
        Dim cpp As New JalveRix.clPrintPreview
        cpp.PrintForm(Me, False)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim cpp As New JalveRix.clPrintPreview
        cpp.PrintForm(Me, True)
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open
            ' Saves before closing; the connection is closed after Me.Close, and that call still
            ' runs because Close does not end this handler.
            Save(dbconn)
            Me.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
