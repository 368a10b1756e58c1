' Lets the user lay out a printed card on a scaled panel, and stores that layout together with
' printer and page settings. On load, Loadfiche reads the settings and the tblfields rows of type
' 2, ticks the matching entries in lstItems and places one bordered Label per row on sheet.
' Ticking or unticking list entries later adds or removes those labels, and the toolbar adds
' free-text labels with ids above 1000. Labels are dragged with the left button, restyled with the
' right button and edited by double-click, while crosshair lines follow the cursor. Save rewrites
' every type 2 row from the labels currently on sheet, and the background bitmap is copied to a
' fixed file with its bytes stored in tblpictures row 1.
Imports JalveRix
Imports ZenneRo
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports System.IO
Imports System.Drawing.Printing

Public Class frmLogement
    ''' <summary>
    ''' Opens and closes connections, and receives every caught exception through Errorhandler.
    ''' </summary>
    Dim mySQL As New clMySQL
    Dim WithEvents lblitem As System.Windows.Forms.Label
    ''' <summary>
    ''' True while Loadfiche runs, so lstItems_ItemCheck ignores the ticks that CheckID makes.
    ''' </summary>
    Dim blnLoading As Boolean = True
    ''' <summary>
    ''' Set by a left MouseDown on a label and cleared by the matching MouseUp; item_MouseMove moves
    ''' a label only while it is set.
    ''' </summary>
    Dim blnMoveitem As Boolean = False
    ''' <summary>
    ''' Both values are in the grabbed label's own coordinates, as MouseEventArgs gives them, not in
    ''' sheet coordinates.
    ''' </summary>
    Dim ItemBeginX As Integer 'begin location of moving item
    Dim ItemBeginY As Integer 'begin location of moving item
    Dim Bckfile As Bitmap
    Dim cm As New clCommon
    ''' <summary>
    ''' Captions and tooltips are replaced by _TL results for fixed ids only when clGlobal._ML is
    ''' set; otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = _TL(2689)
                mnbtSave.ToolTipText = _TL(2690)
                mnBtPrint.ToolTipText = _TL(2691)
                btPreview.ToolTipText = _TL(2692)
                mnbtAdd.ToolTipText = _TL(2693)
                mnBTBackground.ToolTipText = _TL(2694)
                mnbtWaste.ToolTipText = _TL(2695)
                Label4.Text = _TL(2696)
                Label1.Text = _TL(2697)
                Label2.Text = _TL(2698)
                Label5.Text = _TL(2699)
                Label3.Text = _TL(2700)
                Label6.Text = _TL(2701)
                Label8.Text = _TL(2702)
                Label9.Text = _TL(2703)
                Label13.Text = _TL(2704)
                Label11.Text = _TL(2705)
                Label12.Text = _TL(2706)
                Label10.Text = _TL(2707)
                Label18.Text = _TL(2708)
                Label17.Text = _TL(2709)
                Label15.Text = _TL(2710)
                Label16.Text = _TL(2711)
                Label14.Text = _TL(2712)
                chkPrintBackground.Text = _TL(2713)
                Label7.Text = _TL(2714)
                btok.Text = _TL(2715)
                btcancel.Text = _TL(2716)
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds lstItems from scratch with one entry per insertable field. The first argument is
    ''' the id stored in tblfields.fldid and in each label's Tag and Name, so these ids must stay
    ''' unique and at or below 1000, the range that Loadfiche and item_DoubleClick treat as list
    ''' fields. Entry order is display order only.
    ''' </summary>
    Private Sub LoadInit()
        Try
            With lstItems.Items
                .Clear()
                .Add(New clsLibrary.lstItem(1, IIf(clGlobal._ML, _TL(2717), "Naam"), ""))
                .Add(New clsLibrary.lstItem(2, IIf(clGlobal._ML, _TL(2718), "Voornaam"), ""))
                .Add(New clsLibrary.lstItem(23, "Voornaam2", "Voornaam2"))
                .Add(New clsLibrary.lstItem(3, IIf(clGlobal._ML, _TL(2719), "Adres"), ""))
                .Add(New clsLibrary.lstItem(5, IIf(clGlobal._ML, _TL(2720), "Adres + Postcode + Wonplaats"), ""))
                .Add(New clsLibrary.lstItem(4, IIf(clGlobal._ML, _TL(2721), "Postcode + Woonplaats"), ""))
                .Add(New clsLibrary.lstItem(6, IIf(clGlobal._ML, _TL(2722), "Land"), ""))
                .Add(New clsLibrary.lstItem(7, IIf(clGlobal._ML, _TL(2723), "Nationaliteit"), ""))
                .Add(New clsLibrary.lstItem(8, IIf(clGlobal._ML, _TL(2724), "ID-kaart"), ""))
                .Add(New clsLibrary.lstItem(9, IIf(clGlobal._ML, _TL(2725), "Uitgegeven door"), ""))
                .Add(New clsLibrary.lstItem(10, IIf(clGlobal._ML, _TL(2726), "Partner naam"), ""))
                .Add(New clsLibrary.lstItem(11, IIf(clGlobal._ML, _TL(2727), "Partner voornaam"), ""))
                .Add(New clsLibrary.lstItem(12, IIf(clGlobal._ML, _TL(2728), "Aantal kinderen"), ""))
                .Add(New clsLibrary.lstItem(13, IIf(clGlobal._ML, _TL(2729), "Autokenteken"), ""))
                .Add(New clsLibrary.lstItem(14, IIf(clGlobal._ML, _TL(2730), "Namen kinderen"), ""))
                .Add(New clsLibrary.lstItem(15, IIf(clGlobal._ML, _TL(2731), "sleutelnummer"), ""))
                .Add(New clsLibrary.lstItem(16, IIf(clGlobal._ML, _TL(2732), "Begindatum"), ""))
                .Add(New clsLibrary.lstItem(17, IIf(clGlobal._ML, _TL(2733), "Einddatum"), ""))
                .Add(New clsLibrary.lstItem(18, IIf(clGlobal._ML, _TL(2734), "Aantal nachten"), ""))
                .Add(New clsLibrary.lstItem(19, IIf(clGlobal._ML, _TL(2735), "Objecten"), ""))
                .Add(New clsLibrary.lstItem(20, IIf(clGlobal._ML, _TL(2736), "Geboortedatum"), ""))
                .Add(New clsLibrary.lstItem(21, IIf(clGlobal._ML, _TL(2737), "Geboorteplaats"), ""))
                .Add(New clsLibrary.lstItem(22, IIf(clGlobal._ML, _TL(2738), "Autonummer"), ""))

            End With
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Writes all form settings and the label layout on the given open connection in several
    ''' statements, setting each ST1, ST2 and ST3 element to the value it stores. Any failure goes
    ''' to Errorhandler and the remaining statements are skipped.
    ''' </summary>
    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try
            Dim sSQL As String
            ST3(2) = cbPrinters.Text
            ' Backslashes are doubled before quotes are escaped, so the backslash added for a
            ' quote is not doubled itself. REPLACE INTO inserts the row, or replaces an existing
            ' row with the same key.
            sSQL = " replace into tblsettings3 (fldterminal,fldid,fldvalue)values(" & intTerminal & "," & 2 & ",'" & ST3(2).Replace("\", "\\").Replace("'", "\'") & "');"
            dbconn.Execute(sSQL)
            'save offsets
            ST2(11) = nmPageCorX.Value * 15
            sSQL = "replace into tblsettings2 (fldterminal,fldid,fldvalue)values(" & intTerminal & "," & 11 & "," & ST2(11) & ")"
            ST2(12) = nmPageCorY.Value * 15
            sSQL = sSQL & ",(" & intTerminal & "," & 12 & "," & ST2(12) & ")"
            'second print 
            ST2(134) = nmPrint2X.Value * 15
            sSQL = sSQL & ",(" & 0 & "," & 134 & "," & ST2(134) & ")"
            ST2(135) = nmPrint2Y.Value * 15
            sSQL = sSQL & ",(" & 0 & "," & 135 & "," & ST2(135) & ")"
            'qty prints
            ST2(93) = cbQTYPrints.SelectedIndex
            ' All five rows go out as one multi-row REPLACE.
            sSQL = sSQL & ",(" & 0 & "," & 93 & "," & ST2(93) & ");"
            dbconn.Execute(sSQL)
            sSQL = "replace into tblsettings1 (fldterminal,fldid,fldvalue)values"
            ' Landscape is stored as True, which matches Loadfiche: it checks rbLandscape when
            ' ST1(104) is true.
            ST1(104) = Not rbPortrait.Checked
            sSQL = sSQL & "(" & 0 & "," & 104 & "," & ST1(104) & ")"
            ST1(35) = chkPrintBackground.Checked
            sSQL = sSQL & ",(" & 0 & "," & 35 & "," & ST1(35) & ")"
            dbconn.Execute(sSQL)

            'page format
            sSQL = "UPDATE tblpictures set fldwidth = " & Trim(Str(nmPageX.Value * 56.7)) & _
            ",fldheight = " & Trim(Str(nmPageY.Value * 56.7)) & " WHERE fldpictureid = " & 1 & ";"
            ' Str formats with a period regardless of culture, and Trim drops its leading space;
            ' e.g. 148 becomes 8391.6 in fldwidth, which Loadfiche divides back to 148.
            dbconn.Execute(sSQL)

            ' Every stored type 2 field is deleted first and the labels on sheet are then inserted
            ' again, so a label removed from the panel disappears from the table. If the panel
            ' holds no labels, the table is left with none of this type.
            dbconn.Execute(" DELETE FROM tblfields WHERE fldtype = " & 2 & ";")
            sSQL = ""
            Dim nextControl As Object
            ' Each Label child becomes one VALUES tuple. nextControl is typed Object, so its
            ' properties are late-bound.
            For Each nextControl In sheet.Controls
                If TypeOf (nextControl) Is Label Then
                    If sSQL.Length > 0 Then
                        sSQL = sSQL & ","
                    End If
                    ' Tag holds the field id set by AddItem, Location is multiplied by 15 like the
                    ' offsets, and Font.Size goes through Str for a culture-independent decimal
                    ' point.
                    sSQL = sSQL & "(" & Convert.ToString(2)
                    sSQL = sSQL & "," & nextControl.Tag.ToString
                    sSQL = sSQL & ",'" & nextControl.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    sSQL = sSQL & "," & nextControl.Location.X * 15
                    sSQL = sSQL & "," & nextControl.Location.Y * 15
                    sSQL = sSQL & ",'" & nextControl.Font.Name & "'"
                    sSQL = sSQL & "," & Str(nextControl.Font.Size)
                    ' Negating a Boolean in VB gives 1 for True and 0 for False, so each style
                    ' flag is stored as 0 or 1.
                    sSQL = sSQL & "," & -nextControl.Font.Bold
                    sSQL = sSQL & "," & -nextControl.Font.Italic
                    sSQL = sSQL & "," & -nextControl.Font.Underline
                    sSQL = sSQL & "," & -nextControl.Font.Strikeout
                    ' ToArgb stores the color as a signed 32-bit number, which AddItem turns back
                    ' into a color with Color.FromArgb.
                    sSQL = sSQL & "," & nextControl.ForeColor.ToArgb
                    sSQL = sSQL & ",0)"
                End If
            Next
            ' The INSERT runs only when at least one label produced a tuple, because an empty
            ' VALUES list is not valid SQL.
            If sSQL.Length > 0 Then
                sSQL = "INSERT INTO tblfields (fldtype,fldid,fldtext, fldleft, fldtop, fldfontname, fldfontsize, fldfontbold,fldfontitalic,fldfontunderline,fldfontstrikethru,fldfontcolor,fldtemplate)values" & sSQL & ";"
                dbconn.Execute(sSQL)
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Returns one more than the largest Tag above 1000 among sheet's labels, which keeps free-text
    ''' ids out of the list-field range. E.g. tags 4, 1001 and 1004 give 1005, and no free-text
    ''' labels give 1001. The increment comes after the Try, so the result is above 1000 even after
    ''' an error.
    ''' </summary>
    Private Function GetFreeId() As Integer
        GetFreeId = 1000
        Try
            Dim conControl As System.Windows.Forms.Control
            For Each conControl In sheet.Controls
                If TypeOf conControl Is Label Then
                    If Convert.ToInt32(CType(conControl, Label).Tag) > GetFreeId Then
                        GetFreeId = Convert.ToInt32(CType(conControl, Label).Tag)
                    End If
                End If
            Next conControl
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        GetFreeId += 1
    End Function
    ''' <summary>
    ''' Fills every control from stored values in a set order. The list entries must exist before
    ''' CheckID can tick them, and blnLoading stays True until the end so those ticks never reach
    ''' lstItems_ItemCheck and add a second label. If an error occurs before the end, blnLoading is
    ''' never cleared.
    ''' </summary>
    Private Sub Loadfiche(ByVal dbconn As ADODB.Connection)
        Try
            LoadInit()
            Dim loadproc As New Procedures
            Dim intx As Integer
            ' Load printers
            loadproc.LoadPrinters(cbPrinters, ST3(2))
            If ST1(104) Then
                rbLandscape.Checked = True
            Else
                rbPortrait.Checked = True
            End If
            ' Stored offsets are divided by 15 and negatives are clamped to 0; e.g. 150 gives 10.
            ' Assigning the Double to an Integer rounds to the nearest whole number.
            intx = ST2(11) / 15
            If intx < 0 Then intx = 0
            nmPageCorX.Value = intx
            intx = ST2(12) / 15
            If intx < 0 Then intx = 0
            nmPageCorY.Value = intx
            'second print
            intx = ST2(134) / 15
            If intx < 0 Then intx = 0
            nmPrint2X.Value = intx
            intx = ST2(135) / 15
            If intx < 0 Then intx = 0
            nmPrint2Y.Value = intx


            Dim rs As New ADODB.Recordset
            ' Page size comes from tblpictures row 1, stored multiplied by 56.7 as Save writes it.
            rs.Open(" SELECT fldheight,fldwidth from tblpictures where fldpictureid = " & 1 & ";", dbconn)
            If rs.EOF = False Then
                intx = rs.Fields("fldwidth").Value / 56.7
                If intx < 0 Then intx = 0
                nmPageX.Value = intx
                intx = rs.Fields("fldheight").Value / 56.7
                If intx < 0 Then intx = 0
                nmPageY.Value = intx
            End If
            rs.Close()
            ' A missing row or a zero size falls back to 148 by 210.
            If nmPageX.Value = 0 Then nmPageX.Value = 148
            If nmPageY.Value = 0 Then nmPageY.Value = 210
            ' The panel is a scaled copy of the page; e.g. a width of 148 gives 148*15/3.95, about
            ' 562, and a height of 210 gives about 797.
            sheet.Width = (nmPageX.Value * 15) / 3.95
            sheet.Height = (nmPageY.Value * 15) / 3.95

            ' The panel shares the LogementBackground bitmap, which mnBTBackground_Click and
            ' mnbtWaste_Click replace or dispose.
            If blnLogementBackground Then
                sheet.BackgroundImageLayout = ImageLayout.Stretch
                sheet.BackgroundImage = LogementBackground
            End If
            chkPrintBackground.Checked = ST1(35)

            cbQTYPrints.SelectedIndex = ST2(93)

            Dim rs1 As New ADODB.Recordset
            rs1.Open(" SELECT * from tblfields where fldtype = " & 2 & ";", dbconn)
            Dim strText As String
            Dim intType As Byte
            While rs1.EOF = False
                strText = ""
                ' Ids at or below 1000 are list fields: their text is the current list caption
                ' rather than the stored text, and their entry gets ticked. Higher ids are free
                ' text and use fldtext.
                If rs1.Fields("fldid").Value <= 1000 Then
                    strText = CheckID(lstItems, rs1.Fields("fldid").Value)
                Else
                    strText = rs1.Fields("fldtext").Value
                End If
                ' The four stored 0/1 flags are combined into one style value, which AddItem
                ' passes on as the font style.
                intType = loadproc.GetFontStyle(rs1.Fields("fldfontbold").Value, rs1.Fields("fldfontitalic").Value, rs1.Fields("fldfontunderline").Value, rs1.Fields("fldfontstrikethru").Value)
                AddItem(rs1.Fields("fldid").Value, strText, rs1.Fields("fldleft").Value, rs1.Fields("fldtop").Value, rs1.Fields("fldfontname").Value, rs1.Fields("fldfontsize").Value, intType, rs1.Fields("fldfontcolor").Value)
                rs1.MoveNext()
            End While
            rs1.Close()
            blnLoading = False
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Ticks every entry whose id equals lID and returns the description of the last such entry, or
    ''' an empty string when no entry matches.
    ''' </summary>
    Private Function CheckID(ByVal lst As CheckedListBox, ByVal lID As Byte) As String
        CheckID = ""
        Try
            Dim intx As Byte
            With lst
                For intx = 0 To .Items.Count - 1
                    Dim myitem As clsLibrary.lstItem = CType(.Items(intx), clsLibrary.lstItem)
                    If myitem.GetID = lID Then
                        lst.SetItemChecked(intx, True)
                        CheckID = myitem.GetDescription
                    End If
                Next
            End With
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Function

    Private Sub frmLogement_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmLogement_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge of this form's toolbar into the main window's toolbar before the form
        ' goes away.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
        Try

            If Not IsNothing(Bckfile) Then Bckfile.Dispose()
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub frmLogement_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' When VIRTUAL is set, the preview and print buttons are hidden.
            If VIRTUAL Then
                btPreview.Visible = False
                mnBtPrint.Visible = False
            End If

            Translate()
            Dim dbconn As ADODB.Connection
            ' Loadfiche handles its own errors, so the connection is closed even when loading
            ' fails part way.
            dbconn = mySQL.open()
            Loadfiche(dbconn)
            mySQL.Close(dbconn)
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' ItemCheck fires before the check state changes, so e.NewValue is the state being set.
    ''' Ticking adds a label at the top-left with the default font; unticking removes the control
    ''' named item plus the id, which is the name AddItem gives.
    ''' </summary>
    Private Sub lstItems_ItemCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.ItemCheckEventArgs) Handles lstItems.ItemCheck
        Try
            If blnLoading = False Then
                Dim myitem As clsLibrary.lstItem = CType(lstItems.Items(e.Index), clsLibrary.lstItem)
                If e.NewValue = CheckState.Checked Then
                    AddItem(myitem.GetID, myitem.GetDescription)
                Else
                    sheet.Controls.Remove(sheet.Controls.Item("item" & myitem.GetID))
                End If
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one bordered, auto-sized, white label for a field and adds it to sheet with drag,
    ''' restyle and edit handlers. Stored coordinates are divided by 15; e.g. left 300 becomes x 20.
    ''' Name is item plus the id so lstItems_ItemCheck can find the label, and Tag keeps the id for
    ''' Save and GetFreeId.
    ''' </summary>
    Private Sub AddItem(ByVal lID As Integer, ByVal lText As String, Optional ByVal lLeft As Long = 0, _
                        Optional ByVal lTop As Long = 0, _
                        Optional ByVal lFont As String = "Times New Roman", _
                        Optional ByVal lSize As Single = 10, _
                        Optional ByVal lStyle As Byte = 0, _
                        Optional ByVal lColor As Long = 0)
        Try
            ' lStyle is the combined font style from GetFontStyle, with 0 meaning regular.
            Dim myitemfont As New Font(lFont, lSize, lStyle, GraphicsUnit.Point)
            lblitem = New Label
            lblitem.Font = myitemfont
            lblitem.Name = "item" & lID
            lblitem.AutoSize = True
            Dim myPoint As New Point
            myPoint = New Point(lLeft / 15, lTop / 15)
            lblitem.Location = myPoint
            lblitem.BorderStyle = BorderStyle.FixedSingle
            lblitem.Text = lText
            lblitem.Tag = lID
            lblitem.TextAlign = ContentAlignment.MiddleCenter
            lblitem.BackColor = Color.White
            lblitem.ForeColor = Color.FromArgb(lColor)
            AddHandler lblitem.MouseDown, AddressOf item_MouseDown
            AddHandler lblitem.MouseMove, AddressOf item_MouseMove
            AddHandler lblitem.MouseUp, AddressOf item_MouseUp
            AddHandler lblitem.DoubleClick, AddressOf item_DoubleClick
            sheet.Controls.Add(lblitem)
            lblitem = New Label
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' The left button starts a drag and remembers where inside the label it was pressed. The right
    ''' button opens a font dialog with color choice, and font and color are applied to the clicked
    ''' label only when the dialog is confirmed.
    ''' </summary>
    Private Sub item_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseDown
        Try
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    blnMoveitem = True
                    ItemBeginX = e.X
                    ItemBeginY = e.Y
                Case Windows.Forms.MouseButtons.Right
                    FontDialog1.ShowColor = True
                    If FontDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        CType(sender, Label).Font = FontDialog1.Font
                        CType(sender, Label).ForeColor = FontDialog1.Color
                    End If
            End Select
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' e.X and e.Y are relative to the label, so adding their change since MouseDown to its
    ''' location keeps the grabbed point under the cursor. Refresh erases the previous guide lines
    ''' because drawing through CreateGraphics is not kept; vertical and horizontal lines are then
    ''' drawn through the label's top-left corner, sized by bckground.
    ''' </summary>
    Private Sub item_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseMove
        If blnMoveitem Then
            CType(sender, Label).Location = New Point(CType(sender, Label).Location.X + e.X - ItemBeginX, CType(sender, Label).Location.Y + e.Y - ItemBeginY)
            sheet.Refresh()
            Using Pen As New Pen(Color.Black, 1)
                Try
                    Using myGraphics As Graphics = sheet.CreateGraphics
                        myGraphics.DrawLine(Pen, CType(sender, Label).Location.X, 0, CType(sender, Label).Location.X, bckground.Height)
                        myGraphics.DrawLine(Pen, 0, CType(sender, Label).Location.Y, bckground.Width, CType(sender, Label).Location.Y)
                    End Using
                Catch ex As Exception
                    mySQL.Errorhandler(ex.Message, ex.ToString, True)
                End Try
            End Using
        End If
    End Sub

    Private Sub item_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblitem.MouseUp
        Try
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    ' Releasing the left button ends the drag; the new location stays only in
                    ' memory until Save runs.
                    blnMoveitem = False
                Case Windows.Forms.MouseButtons.Right
            End Select
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub item_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblitem.DoubleClick
        Try
            ' Only free-text labels, those with Tag above 1000, can be edited. An empty answer,
            ' which InputBox also returns on Cancel, removes the label, and Save then drops its
            ' row.
            If CLng(CType(sender, Label).Tag) > 1000 Then
                Dim strText As String = ""
                strText = InputBox(IIf(_ML, _TL(2739), "Tekst:"), IIf(_ML, _TL(2740), "Geef de nieuwe tekst ..."), CType(sender, Label).Text)
                If strText.Length > 0 Then
                    CType(sender, Label).Text = strText
                Else
                    sheet.Controls.Remove(CType(sender, Label))
                End If
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Refresh wipes the crosshair that Sheet_MouseMove left when the cursor leaves the panel.
    ''' </summary>
    Private Sub Sheet_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles sheet.MouseLeave
        CType(sender, Panel).Refresh()
    End Sub
    ''' <summary>
    ''' Redraws a crosshair at the cursor on each move, clearing the previous one with Refresh
    ''' first.
    ''' </summary>
    Private Sub Sheet_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles sheet.MouseMove
        sheet.Refresh()
        Using Pen As New Pen(Color.Black, 1)
            Try
                Using myGraphics As Graphics = sheet.CreateGraphics
                    myGraphics.DrawLine(Pen, e.X, 0, e.X, bckground.Height)
                    myGraphics.DrawLine(Pen, 0, e.Y, bckground.Width, e.Y)
                End Using
            Catch ex As Exception
                mySQL.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' Adds a free-text label at the top-left with a fresh id from GetFreeId; an empty or cancelled
    ''' prompt adds nothing.
    ''' </summary>
    Private Sub mnbtAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtAdd.Click
        Try
            Dim strText As String = ""
            strText = InputBox(IIf(_ML, _TL(2740), "Tekst:"), IIf(_ML, _TL(2741), "Vrij veld toevoegen."))
            If strText.Length > 0 Then
                Dim intFreeID As Integer = GetFreeId()
                AddItem(intFreeID, strText)
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Saving keeps the form open; btOK_Click saves and then closes.
    ''' </summary>
    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mySQL.open()
            Save(dbconn)
            mySQL.Close(dbconn)
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, and only if the background file exists, the panel image is cleared
    ''' before the bitmap is disposed so the panel does not paint a disposed image. The file is then
    ''' deleted and the stored picture set to null, while the size columns in tblpictures stay.
    ''' </summary>
    Private Sub mnbtWaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtWaste.Click
        Try
            If MessageBox.Show(IIf(_ML, _TL(2742), "Achtergrond verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                'file format
                Dim fFiche As String = GlobalDir & "\logement\fiche.bmp"
                If My.Computer.FileSystem.FileExists(fFiche) Then
                    sheet.BackgroundImage = Nothing
                    LogementBackground.Dispose()
                    blnLogementBackground = False
                    My.Computer.FileSystem.DeleteFile(fFiche)
                    Dim dbconn As ADODB.Connection = mySQL.open()
                    dbconn.Execute(" UPDATE tblpictures set fldpicture = null where fldpictureid = " & 1 & ";")
                    mySQL.Close(dbconn)
                End If
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the chosen bitmap over the fixed background file, shows it on sheet, and stores its
    ''' bytes and the current page size in tblpictures row 1.
    ''' </summary>
    Private Sub mnBTBackground_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBTBackground.Click
        Try
            Dim Bckname As String = ""
            If VIRTUAL Then
                Dim cm As New clCommon
                Bckname = cm.getFilecontainer("bmp")
            Else
                OpenFileDialog1.Filter = "*.bmp|*.bmp"
                If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Bckname = OpenFileDialog1.FileName
                End If
            End If
            If Bckname.Length > 0 Then
                sheet.BackgroundImage = Nothing
                ' The old bitmap is disposed before the copy because a Bitmap built from a file
                ' keeps that file open, and the copy overwrites the same path.
                If blnLogementBackground Then LogementBackground.Dispose()
                'file format
                Dim fFiche As String = GlobalDir & "\logement\fiche.bmp"
                My.Computer.FileSystem.CopyFile(Bckname, fFiche, True)
                LogementBackground = New Bitmap(fFiche)
                blnLogementBackground = True
                sheet.BackgroundImageLayout = ImageLayout.Stretch
                sheet.BackgroundImage = LogementBackground

                Dim dbconn As ADODB.Connection = mySQL.open()
                Dim rs As New ADODB.Recordset
                Try
                rs.Open(" SELECT * from tblpictures where fldpictureid = " & 1 & ";", dbconn, CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                ' When the row is missing, one is added with its id, file name and version set
                ' before the fields below are filled.
                If rs.EOF Then
                    rs.AddNew()
                    rs.Fields("fldpictureid").Value = DBPictures.Logementfiche
                    rs.Fields("fldfilename").Value = "fiche.bmp"
                    rs.Fields("fldversion").Value = 10
                End If
                ' Page size is saved here too, with the same factor of 56.7 that Save uses.
                rs.Fields("fldwidth").Value = nmPageX.Value * 56.7
                rs.Fields("fldheight").Value = nmPageY.Value * 56.7

                If My.Computer.FileSystem.FileExists(fFiche) Then
                    Dim astream As New ADODB.Stream
                    astream.Type = StreamTypeEnum.adTypeBinary
                    astream.Open()
                    ' The file is read as binary into an ADO stream, and its bytes go into
                    ' fldpicture.
                    astream.LoadFromFile(fFiche)
                    rs.Fields("fldpicture").Value = astream.Read
                    astream.Close()
                    astream = Nothing
                End If
                rs.Update()
                Finally
                    ' An edit left pending by a failed Update is cancelled before closing, and the
                    ' connection is closed on every path.
                    If rs.State = ObjectStateEnum.adStateOpen Then
                        If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                        rs.Close()
                    End If
                    mySQL.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' After confirmation, writes 1 to tblsettings2 for terminal 0, under the id held in ST2(92).
    ''' </summary>
    Private Sub mnbtResetAutonumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtResetAutonumber.Click
        Try
            If MessageBox.Show(IIf(_ML, _TL(2743), "Autonummer resetten naar 1?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim dbconn As ADODB.Connection = mySQL.open()
                dbconn.Execute("replace into tblsettings2 (fldterminal,fldid,fldvalue)values(" & 0 & "," & ST2(92) & "," & 1 & ");")
                mySQL.Close(dbconn)
            End If
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Save reports its own errors, so the form closes even when saving failed.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mySQL.open()
            Save(dbconn)
            mySQL.Close(dbconn)
            Me.Close()
        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub


    Private Sub cbPrinters_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPrinters.DropDown
        Dim cmn As New clCommon
        cmn.GetCombo(sender)
    End Sub

    Private Sub cbQTYPrints_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbQTYPrints.DropDown
        Dim cmn As New clCommon
        cmn.GetCombo(sender)
    End Sub
End Class
