' Shows a floor-plan image with one label for each object linked to the current layout, and
' colours those labels by the reservations found for the period selected in MC. In add and move
' modes the labels can also be attached, detached, dragged and restyled, with each change written
' back to tblobjects. The labels sit in PictureBox1, and the arrays LoadedObjectItems and ResValue
' are indexed by each label's child index, so findObjectindex turns an object id into both the
' array slot and the control. Loading runs from frmLayout_Load through LoadLayout, which calls
' AddObjectToLayout once per row and then ShowReservations; date changes, criteria changes and
' refreshes call ShowReservations again. In selection mode the user toggles free objects, and the
' chosen ids are handed back through Selectedobjects and DialogResult. PrintLayout draws the label
' texts onto a copy of the plan image for saving, printing or the clipboard.
Imports System.IO
Imports JalveRix
Imports EvleVan
Imports ZenneRo
Imports ZallaLio
Public Class frmLayout
    ''' <summary>
    ''' Handlers open a connection with mysql.open and close it with mysql.Close before returning.
    ''' LoadLayout and ShowReservations work on the connection they are given and never close it
    ''' themselves.
    ''' </summary>
    Private mysql As New clMySQL
    Private CM As New clCommon
    ''' <summary>
    ''' Slot i describes the label at PictureBox1.Controls(i). AddObjectToLayout, RemoveObjectSlot
    ''' and the loops in ShowReservations and the selection button all depend on the arrays and the
    ''' child controls staying in step.
    ''' </summary>
    Private LoadedObjectItems() As clsLibrary.layoutObject
    ''' <summary>
    ''' Holds the reservation shown on each label for the current period, parallel to
    ''' LoadedObjectItems. ShowReservations clears it first; a slot stays Nothing when no
    ''' reservation row matched that object.
    ''' </summary>
    Private ResValue() As clLibrary.OBJRES
    Private blnMovefinder As Boolean = False
    ''' <summary>
    ''' Pointer position inside cmdfinder at the moment it was pressed, so MouseMove can shift the
    ''' finder by the pointer's movement and not jump it to the cursor.
    ''' </summary>
    Private FinderBeginX As Integer
    Private FinderBeginY As Integer
    ''' <summary>
    ''' Set in LoadLayout to the full plan width over the thumbnail width. A 2000-pixel plan shown
    ''' in a 200-pixel thumbnail gives 10.
    ''' </summary>
    Private Ratio As Single = 1
    Private blnMoveObject As Boolean
    ''' <summary>
    ''' Pointer position inside the dragged label when the left button went down in move mode.
    ''' </summary>
    Private ObjectBeginX As Integer
    Private ObjectBeginY As Integer
    ''' <summary>
    ''' Text colour saved on MouseEnter, so MouseLeave can put back the colour that was there before
    ''' the red hover colour.
    ''' </summary>
    Private ObjectForeColor As System.Drawing.Color
    ''' <summary>
    ''' Read from the stored setting with "1" as the default, and overwritten by LoadLayout with the
    ''' id of the layout actually loaded. Being a Byte, it holds ids from 0 to 255.
    ''' </summary>
    Public CurrentLayoutID As Byte = CM.GetRegister("frmLayout", "currentlayout", "1")
    ''' <summary>
    ''' Stays True until frmLayout_Load ends, so the handlers for cbLayouts and rcAND do not load or
    ''' redraw while the form is still being filled.
    ''' </summary>
    Private blnLoading As Boolean = True
    ''' <summary>
    ''' Lastfont, LastSize and LastStyle give the font for the next object added in add mode.
    ''' LoadLayout sets them from the last row it reads, and the font dialog in MouseDown sets them
    ''' again.
    ''' </summary>
    Private Lastfont As String = "Times New Roman"
    Private LastSize As Double = 10
    Private LastStyle As Byte = 0
    ''' <summary>
    ''' Object id (the label's Tag) of the label that was right-clicked last. The context menu
    ''' handlers read it after the menu has been shown.
    ''' </summary>
    Private MenuObject As Long = 0
    ''' <summary>
    ''' While True, MC_DateChanged does not redraw, so code can move MC's selection without a reload
    ''' for each step.
    ''' </summary>
    Private blnSetPeriod As Boolean = False
    ''' <summary>
    ''' Set by the move menu item together with Movereservation. The next left click on a label in
    ''' normal mode relinks that reservation to the clicked object; a right click cancels it.
    ''' </summary>
    Private blnMoveReservation As Boolean = False
    Private Movereservation As clLibrary.OBJRES
    ''' <summary>
    ''' In selection mode these give the period and the reservation whose objects are shown red. In
    ''' normal mode LoadLayout overwrites the period from MC's selection.
    ''' </summary>
    Public TargetFrom As Date = Now()
    Public TargetTill As Date = Now()
    Public TargetReservationid As Long = 0
    ''' <summary>
    ''' Chooses between normal use, where clicks open menus and move reservations, and selection
    ''' mode, where clicks toggle free objects for the caller.
    ''' </summary>
    Public Mode As clGlobal.Layoutmode = clGlobal.Layoutmode.normal
    ''' <summary>
    ''' Number of labels shown red. ShowReservations resets it to 0, and selection clicks raise or
    ''' lower it by one.
    ''' </summary>
    Public qtySel As Integer = 0
    ''' <summary>
    ''' Filled by the selection button with the object ids of all red labels, just before the form
    ''' returns DialogResult.OK.
    ''' </summary>
    Public Selectedobjects As New List(Of Long)
    ''' <summary>
    ''' While True, showforcriteria does nothing. This keeps the SelectedIndexChanged that
    ''' ClearSelected raises inside ShowReservations from calling ShowReservations again.
    ''' </summary>
    Private blnCriteriaCancelled As Boolean = False
    ''' <summary>
    ''' Stamped with the current time each time a label is toggled in selection mode.
    ''' </summary>
    Private dtObjectSelection As DateTime = Now()

    ''' <summary>
    ''' In normal mode the reservations are reloaded on every activation, so changes made in other
    ''' windows appear when this one comes back to the front. Selection mode hides the manager group
    ''' and the exit button and gives the window a fixed, centred size.
    ''' </summary>
    Private Sub frmLayout_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Select Case Mode
            Case clGlobal.Layoutmode.normal
                lblselection.Visible = False
                btSelection.Visible = False
                btSelectionCancel.Visible = False
                btexit.Visible = True
                RefreshReservations()
            Case clGlobal.Layoutmode.selection
                GroupBox1.Visible = False
                lblselection.Visible = True
                btSelection.Visible = True
                btSelectionCancel.Visible = True
                btexit.Visible = False
                Me.WindowState = FormWindowState.Normal
                Me.MinimizeBox = False
                Me.MaximizeBox = False
                Me.Width = 1500
                Me.Height = 750
                ' For a main form 900 high and 1900 wide at left 0, the window goes to Top (900 -
                ' 750) / 2 + 39 = 114 and Left (1900 - 1500) / 2 = 200.
                Me.Top = (mainform.height - Me.Height) / 2 + 39
                Me.Left = mainform.left + (mainform.width - Me.Width) / 2
        End Select

    End Sub
    ''' <summary>
    ''' WindowState 2 (Maximized) merges this form's tool strip into mainform.toolstrip and hides
    ''' the local copy. States 0 and 1 (Normal, Minimized) undo the merge and show the local strip
    ''' again.
    ''' </summary>
    Private Sub frmLayout_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        Select Case Me.WindowState
            Case 0, 1
                ToolStripManager.RevertMerge(mainform.toolstrip, ToolStrip1)
                ToolStrip1.Visible = True
            Case 2
                ToolStripManager.Merge(ToolStrip1, mainform.toolstrip)
                ToolStrip1.Visible = False
        End Select

    End Sub
    ''' <summary>
    ''' The merge is undone first, so mainform.toolstrip does not keep this form's buttons after the
    ''' form closes. The bounds are then saved under the keys frmLayout_Load reads back.
    ''' </summary>
    Private Sub frmLayout_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(mainform.toolstrip, ToolStrip1)
        CM.SaveRegister(Me.Name, "top", Me.Top)
        CM.SaveRegister(Me.Name, "left", Me.Left)
        CM.SaveRegister(Me.Name, "width", Me.Width)
        CM.SaveRegister(Me.Name, "height", Me.Height)
    End Sub

    ''' <summary>
    ''' The order matters here. Layouts are listed and the first one is loaded while blnLoading is
    ''' still True, and only then are permission and window bounds applied. Any exception goes to
    ''' mysql.Errorhandler, and blnLoading is still cleared afterwards.
    ''' </summary>
    Private Sub frmLayout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load


        Try
            lstcriteria.Items.Clear()
            For Each Item As clsLibrary.lstItem In oCriteria
                lstcriteria.Items.Add(Item)
            Next
            ' With VIRTUAL set, the preview button is hidden, and PrintLayout writes files for
            ' download in place of dialogs and the clipboard.
            If clGlobal.VIRTUAL Then
                mnbtnPreview.Visible = False
                btexit.Visible = True
            End If

            Translate()
            Dim dbconn As ADODB.Connection

            ' One connection serves both the layout list and the first LoadLayout, and it is
            ' closed only after both have finished.
            dbconn = mysql.open("", "", "", "", True)
            Dim mysqlstr As String = " select fldlayoutid,fldlayoutname,fldfilename,fldversion from tbllayouts order by fldlayoutname;"
            Dim rs As New ADODB.Recordset
            rs.Open(mysqlstr, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                cbLayouts.Items.Add(New clsLibrary.cllayout(rs.Fields("fldlayoutid").Value, rs.Fields("fldlayoutname").Value, rs.Fields("fldfilename").Value, rs.Fields("fldversion").Value))
                rs.MoveNext()
            End While
            rs.Close()
            ' Setting SelectedIndex raises cbLayouts_SelectedIndexChanged, but that handler skips
            ' its work while blnLoading is True. LoadLayout is therefore called here exactly once,
            ' with the open connection. The first layout by name is chosen whatever
            ' CurrentLayoutID held before.
            If cbLayouts.Items.Count > 0 Then
                cbLayouts.SelectedIndex = 0
                LoadLayout(dbconn)
            End If
            mysql.Close(dbconn)
            txtLayout.Text = cbLayouts.Text
            ' Only users whose CurrentUserFunction is uf_Manager see GroupBox1, which holds the
            ' normal, add and move/change radio buttons.
            If CurrentUserFunction = clGlobal.UserFunction.uf_Manager Then
                GroupBox1.Visible = True
            Else
                GroupBox1.Visible = False
            End If
            ' Restores the bounds saved in frmLayout_FormClosing. On first use the defaults give
            ' 1024 x 768 at position 5, 5.
            Dim lWidth, lheight, ltop, lleft As Long
            lWidth = CM.GetRegister(Me.Name, "width", "1024")
            lheight = CM.GetRegister(Me.Name, "height", "768")
            Me.Width = lWidth
            Me.Height = lheight
            ltop = CM.GetRegister(Me.Name, "top", "5")
            lleft = CM.GetRegister(Me.Name, "left", "5")

            Me.Top = ltop
            Me.Left = lleft

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        ' Cleared outside the Try, so later combo and criteria events work even when loading
        ' failed.
        blnLoading = False
    End Sub
    ''' <summary>
    ''' Rebuilds the plan for the layout selected in cbLayouts: clears the old labels, loads the
    ''' image into both picture boxes, places the finder, adds one label per object row, and finally
    ''' colours the labels through ShowReservations. Nothing happens when no layout is selected.
    ''' </summary>
    Private Sub LoadLayout(ByVal dbconn As ADODB.Connection)
        Try
            Dim layoutitem As clsLibrary.cllayout = cbLayouts.SelectedItem
            If Not IsNothing(layoutitem) Then

                ' Disposing Controls(0) also removes it from PictureBox1, so the count drops by
                ' one each pass until the box is empty.
                While PictureBox1.Controls.Count > 0
                    Dim oldfont As Font = PictureBox1.Controls(0).Font
                    PictureBox1.Controls(0).Dispose()
                    ' A label's font can be the same Font object FontDialog1 holds, because
                    ' MouseDown assigns FontDialog1.Font directly. That object is left alone so
                    ' the dialog can still use it.
                    If oldfont IsNot FontDialog1.Font Then oldfont.Dispose()
                End While
                PictureBox1.Controls.Clear()
                Dim stp = New clSetup
                ' The same versioned plan file is loaded twice: full size into PictureBox1, and as
                ' the overview thumbnail into PictureBox2.
                PictureBox1.Load(IO.Path.Combine(clGlobal.GlobalDir, "layouts", stp.getVersionFilename(layoutitem.getFilename(), layoutitem.getversion)))
                PictureBox2.Load(IO.Path.Combine(clGlobal.GlobalDir, "layouts", stp.getVersionFilename(layoutitem.getFilename(), layoutitem.getversion)))
                ' Keeps the thumbnail in the plan's proportions. A 200-wide thumbnail of a 2000 x
                ' 1000 plan becomes 200 * 1000 / 2000 = 100 high.
                PictureBox2.Height = (PictureBox2.Width * PictureBox1.Height) / PictureBox1.Width
                Ratio = PictureBox1.Width / PictureBox2.Width
                cmdfinder.Parent = PictureBox2
                ' The finder covers the part of the thumbnail that matches the visible panel. A
                ' Panel2 of 800 x 600 over that plan gives a finder 200 * 800 / 2000 = 80 wide and
                ' 100 * 600 / 1000 = 60 high.
                cmdfinder.Height = (PictureBox2.Height * SplitContainer1.Panel2.Height) / PictureBox1.Height
                cmdfinder.Width = (PictureBox2.Width * SplitContainer1.Panel2.Width) / PictureBox1.Width
                ' The finder goes back to its saved spot, and SetLayout then scrolls the panel to
                ' the matching part of the plan.
                cmdfinder.Left = CM.GetRegister(Me.Name, "layoutlocationx", "0")
                cmdfinder.Top = CM.GetRegister(Me.Name, "layoutlocationy", "0")
                SetLayout()
                PictureBox1.SuspendLayout()
                MC.TodayDate = Now().Date

                ' The loaded layout id is saved, so the field starts from it the next time the
                ' form is created.
                CurrentLayoutID = layoutitem.GetID()
                CM.SaveRegister("frmLayout", "currentlayout", Trim(Str(CurrentLayoutID)))
                Dim rs As New ADODB.Recordset
                ' Only objects not flagged deleted and linked to this layout get a label. Objects
                ' detached in add mode have fldlayoutid 0 and are left out.
                rs.Open(" SELECT fldobjectid,fldobjectname,fldleft,fldtop,fldheight,fldwidth,fldfontsize,fldfontname,fldfontbold,fldfontitalic,fldfontunderline,fldfontstrikethru from tblobjects where fldlayoutid = " & CurrentLayoutID & "  and flddeleted = 0;", dbconn)
                ' Both arrays are sized from RecordCount. AddObjectToLayout enlarges them whenever
                ' a label's child index falls past the end.
                ReDim LoadedObjectItems(rs.RecordCount - 1)
                ReDim ResValue(rs.RecordCount - 1)
                While Not rs.EOF
                    Dim old_name As String
                    Dim st As Byte = 0

                    ' The four flags build a FontStyle value: bold 1, italic 2, underline 4,
                    ' strikeout 8. Bold plus underline gives st = 5, which AddObjectToLayout casts
                    ' straight to FontStyle.
                    If rs.Fields("fldfontbold").Value <> "0" Then st += 1
                    If rs.Fields("fldfontitalic").Value <> "0" Then st += 2
                    If rs.Fields("fldfontunderline").Value <> "0" Then st += 4
                    If rs.Fields("fldfontStrikeThru").Value <> 0 Then st += 8
                    old_name = Trim(rs.Fields("fldobjectname").Value)
                    ' Spaces become line feeds, so a name like "Pitch A 12" shows as three stacked
                    ' lines on the auto-sized label.
                    old_name = old_name.Replace(" ", Chr(10))
                    AddObjectToLayout(dbconn, rs.Fields("fldobjectid").Value, New Point(rs.Fields("fldleft").Value, rs.Fields("fldtop").Value), old_name, rs.Fields("fldfontname").Value, rs.Fields("fldfontsize").Value, st)
                    ' After the loop these hold the last row's font, which objects added in add
                    ' mode then reuse.
                    Lastfont = rs.Fields("fldfontname").Value
                    LastStyle = st
                    LastSize = rs.Fields("fldfontsize").Value
                    rs.MoveNext()
                End While
                rs.Close()

                ' In normal mode the target period follows MC's current selection. Otherwise MC is
                ' forced to the caller's period and disabled, so the selection cannot be made for
                ' different dates.
                If Mode = clGlobal.Layoutmode.normal Then
                    TargetFrom = MC.SelectionStart
                    TargetTill = MC.SelectionEnd
                Else
                    MC.SelectionStart = TargetFrom
                    MC.SelectionEnd = TargetTill
                    MC.Enabled = False
                End If
                ' TargetReservationid matters only when the period spans more than one day. There
                ' ShowReservations paints that reservation's objects red and counts them in
                ' qtySel.
                ShowReservations(dbconn, MC.SelectionStart, MC.SelectionEnd, TargetReservationid)
                PictureBox1.ResumeLayout()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Adds one label to PictureBox1 and records it in LoadedObjectItems at the label's child
    ''' index. An object id of 0 means a click on the empty plan: the user then picks an object in
    ''' frmNewObject, and that object is moved to this layout at the click point with the given
    ''' font.
    ''' </summary>
    Private Sub AddObjectToLayout(ByVal dbconn As ADODB.Connection, ByVal lobjectid As Long, ByVal lLocation As Point, ByVal ltext As String, Optional ByVal lfontname As String = "Times New Roman", Optional ByVal lfontsize As Single = 10, Optional ByVal lStyle As Byte = 0)
        Try
            Dim objectid As Long = lobjectid
            Dim objectname As String = ltext
            ' When frmNewObject returns 0, nothing is written and no label is created.
            If objectid = 0 Then
                Dim neworder As New frmNewObject
                neworder.ShowDialog()
                objectid = neworder.Result
                objectname = neworder.ResultName
                neworder.Close()
                If objectid <> 0 Then
                    ' Each flag is stored as its masked bit value. lStyle 6 stores bold 0, italic
                    ' 2, underline 4, strikeout 0; LoadLayout treats any value other than 0 as
                    ' set.
                    dbconn.Execute(" update tblobjects set fldfontname = '" & Replace(Replace(lfontname, "\", "\\"), "'", "\'") & "',fldfontsize = " & lfontsize & ",fldfontbold = " & (1 And lStyle) & ",fldfontitalic = " & (2 And lStyle) & ",fldfontunderline = " & (4 And lStyle) & ",fldfontstrikethru = " & (8 And lStyle) & ",fldleft = " & lLocation.X & ",fldtop = " & lLocation.Y & ",fldlayoutid= " & CurrentLayoutID & " where fldobjectid = " & objectid & ";")
                End If

            End If
            ' A nonzero Long counts as True, so any real object id gets a label.
            If objectid Then
                Dim objectfont As New System.Drawing.Font(lfontname, lfontsize, CType(lStyle, System.Drawing.FontStyle), System.Drawing.GraphicsUnit.Point)

                lblObject = New Label()
                lblObject.Font = objectfont
                ' The Tag holds the object id. Every handler and every menu item finds the object
                ' through the Tag, not through the text.
                lblObject.Name = "lblobject" & objectid
                lblObject.AutoSize = True
                lblObject.Location = lLocation
                lblObject.BorderStyle = BorderStyle.None
                lblObject.Text = objectname
                lblObject.Tag = objectid
                lblObject.TextAlign = ContentAlignment.MiddleCenter
                lblObject.BackColor = Color.White
                AddHandler lblObject.MouseEnter, AddressOf objecthandler_MouseEnter
                AddHandler lblObject.MouseLeave, AddressOf Objecthandler_MouseLeave
                AddHandler lblObject.MouseDown, AddressOf Objecthandler_MouseDown
                AddHandler lblObject.MouseMove, AddressOf Objecthandler_MouseMove
                AddHandler lblObject.MouseUp, AddressOf Objecthandler_MouseUp
                PictureBox1.Controls.Add(lblObject)
                ' A control added to the collection goes at its end, so the index here is the new
                ' last position. That index becomes the label's slot in both arrays.
                Dim objectindex As Integer = PictureBox1.Controls.GetChildIndex(lblObject)

                ' ReDim Preserve keeps the existing slots while growing the array. The ResValue
                ' slot is left empty until the next ShowReservations.
                If objectindex >= LoadedObjectItems.Length Then ReDim Preserve LoadedObjectItems(objectindex)
                If objectindex >= ResValue.Length Then ReDim Preserve ResValue(objectindex)
                LoadedObjectItems(objectindex) = New clsLibrary.layoutObject(objectid, objectname)
                lblObject.Visible = True

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Only in normal mode with rbNormal checked: the label turns red, and when its slot holds a
    ''' reservation the tooltip gets a &lt;br&gt;-separated summary of object, period, customer or
    ''' info text, and tariff.
    ''' </summary>
    Private Sub objecthandler_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles lblObject.MouseEnter
        If Mode = clGlobal.Layoutmode.normal Then
            If rbNormal.Checked Then
                ObjectForeColor = DirectCast(sender, Label).ForeColor
                DirectCast(sender, Label).ForeColor = Color.Red
                Dim objectid As Long = DirectCast(sender, Label).Tag
                Dim objectindex As Integer = findObjectindex(objectid)
                If objectindex > -1 Then
                    If Not IsNothing(ResValue(objectindex)) Then
                        Dim resitem As clLibrary.OBJRES = ResValue(objectindex)
                        Dim mystr As String = IIf(_ML, _TL(31), "Object : ") & DirectCast(sender, Label).Text & "<br>"
                        mystr += IIf(_ML, _TL(32), "Periode : ") & resitem.GetBegindate & " <=> " & resitem.GetEndDate & "<br>"
                        ' A reservation with customer id 0 shows its info text; otherwise the
                        ' customer's name is shown.
                        If resitem.GetCustomerid = 0 Then
                            mystr += resitem.getInfo
                        Else
                            mystr += IIf(_ML, _TL(33), "Klant : ") & resitem.GetCustomer
                        End If
                        mystr += "<br>Tarief : " & resitem.getTariffName
                        C1SuperTooltip1.SetToolTip(sender, mystr)
                    End If
                End If
            End If
        End If

    End Sub
    ''' <summary>
    ''' Restores the colour saved on MouseEnter. The same mode checks apply, so the two handlers
    ''' stay paired.
    ''' </summary>
    Private Sub Objecthandler_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblObject.MouseLeave
        If Mode = clGlobal.Layoutmode.normal Then
            If rbNormal.Checked Then DirectCast(sender, Label).ForeColor = ObjectForeColor
        End If
    End Sub
    ''' <summary>
    ''' Behaviour depends on the checked radio button first and on Mode second. Move/change drags
    ''' labels or restyles them, add detaches them, normal mode opens menus or finishes a
    ''' reservation move, and selection mode toggles free objects.
    ''' </summary>
    Private Sub Objecthandler_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblObject.MouseDown
        If rbMoveChange.Checked Then
            Select Case e.Button
                Case Windows.Forms.MouseButtons.Left
                    blnMoveObject = True
                    ' Only the press offset is stored here. Objecthandler_MouseMove moves the
                    ' label, and Objecthandler_MouseUp writes the final position.
                    ObjectBeginX = e.X
                    ObjectBeginY = e.Y
                Case Windows.Forms.MouseButtons.Right
                    ' A right click opens the font dialog on the label's own font and colour.
                    ' Cancel leaves the label and the database unchanged.
                    FontDialog1.Font = DirectCast(sender, Label).Font
                    FontDialog1.Color = DirectCast(sender, Label).ForeColor
                    If FontDialog1.ShowDialog() <> DialogResult.OK Then Exit Sub
                    DirectCast(sender, Label).Font = FontDialog1.Font
                    DirectCast(sender, Label).ForeColor = FontDialog1.Color

                    LastStyle = 0
                    ' CByte(True) gives 255, so each flag is reset to 1 when set. The flags are
                    ' stored as 0/1 here, while LastStyle builds the combined 1/2/4/8 value for
                    ' new objects.
                    Dim bold As Byte = CByte(DirectCast(sender, Label).Font.Bold)
                    If bold Then
                        bold = 1 : LastStyle += 1
                    End If
                    Dim italic As Byte = CByte(DirectCast(sender, Label).Font.Italic)
                    If italic Then
                        italic = 1 : LastStyle += 2
                    End If
                    Dim underline As Byte = CByte(DirectCast(sender, Label).Font.Underline)
                    If underline Then
                        underline = 1 : LastStyle += 4
                    End If
                    Dim strikethru As Byte = CByte(DirectCast(sender, Label).Font.Strikeout)
                    If strikethru Then
                        strikethru = 1 : LastStyle += 8
                    End If
                    ' Storing the size in a Byte rounds it to whole points: 11.25 is saved as 11.
                    ' The same rounded value becomes LastSize.
                    Dim fontsize As Byte = DirectCast(sender, Label).Font.SizeInPoints
                    Dim fontname As String = DirectCast(sender, Label).Font.Name

                    Dim objectid As Long = DirectCast(sender, Label).Tag
                    Dim dbconn As ADODB.Connection
                    dbconn = mysql.open("", "", "", "", True)


                    ' Backslashes and single quotes in the font name are escaped before it is
                    ' placed inside the SQL string.
                    dbconn.Execute("UPDATE tblobjects SET fldfontname = '" & fontname.Replace("\", "\\").Replace("'", "\'") & "',fldfontsize = " & fontsize & ",fldfontbold = " & bold & ",fldfontitalic = " & italic & ",fldfontunderline = " & underline & ",fldfontstrikethru = " & strikethru & " WHERE fldobjectid = " & objectid & ";")
                    mysql.Close(dbconn)
                    Lastfont = fontname
                    LastSize = fontsize
            End Select
        ElseIf rbADD.Checked Then
            ' A click on a label in add mode asks before detaching the object. Detaching sets its
            ' fldlayoutid to 0, so the object row stays in tblobjects.
            If MsgBox(IIf(_ML, _TL(34), "Object loskoppelen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(_ML, _TL(35), "Vraag")) = MsgBoxResult.Yes Then
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                dbconn.Execute(" update tblobjects set fldlayoutid = 0 where fldobjectid = " & DirectCast(sender, Label).Tag & ";")
                mysql.Close(dbconn)
                ' The child index has to be read before Remove; afterwards the label is no longer
                ' in the collection. Every later label moves down one place, which
                ' RemoveObjectSlot copies in both arrays.
                Dim removeindex As Integer = PictureBox1.Controls.GetChildIndex(DirectCast(sender, Label))
                PictureBox1.Controls.Remove(sender)
                RemoveObjectSlot(removeindex)
            End If

        ElseIf Mode = clGlobal.Layoutmode.normal Then
            ' A right click normally stores the object id and opens the context menu at the click
            ' point. While a move is armed, it cancels the move.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not blnMoveReservation Then
                    MenuObject = DirectCast(sender, Label).Tag
                    ContextMenuStrip1.Show(sender, e.Location)
                Else
                    blnMoveReservation = False
                    MessageBox.Show(IIf(_ML, _TL(36), "Verplaatsen is geannuleerd!"),
                      IIf(_ML, _TL(17), "Waarschuwing"),
                      MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            ElseIf e.Button = Windows.Forms.MouseButtons.Left Then
                ' Finishing a move: the reservation is relinked only when CheckObjectFree accepts
                ' the clicked object for the reservation's own dates. When it does not, nothing is
                ' written and no message is shown.
                If blnMoveReservation Then
                    Dim objectid As Long = DirectCast(sender, Label).Tag
                    If Not IsNothing(Movereservation) Then
                        Dim lComman As New clCommon
                        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                        If lComman.CheckObjectFree(dbconn, objectid, Movereservation.GetBegindate(), Movereservation.GetEndDate(), 0) Then
                            ' The new link is inserted before the old one is deleted, taking the
                            ' section from the target object. The reservation's change date is
                            ' then stamped.
                            Dim mystring As String = " insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values(" & Movereservation.GetReservationid & "," & objectid & ",(select fldsection from tblobjects where tblobjects.fldobjectid = " & objectid & "));"
                            dbconn.Execute(mystring)
                            mystring = "delete from tblreservationobjects where fldreservationid = " & Movereservation.GetReservationid & " and fldobjectid = " & Movereservation.getObject & ";"
                            dbconn.Execute(mystring)
                            mystring = "update tblreservation set fldchangedate = now() where fldreservationid = " & Movereservation.GetReservationid & ";"
                            dbconn.Execute(mystring)


                        End If
                        ' Afterwards MC is put back on today with blnSetPeriod set, so
                        ' MC_DateChanged does not redraw in between, and the plan is redrawn for
                        ' today. The move flag is cleared whether or not the move happened.
                        blnSetPeriod = True
                        MC.SelectionStart = Now.Date
                        MC.SelectionEnd = Now.Date
                        blnSetPeriod = False
                        ShowReservations(dbconn, Now.Date, Now.Date)
                        mysql.Close(dbconn)
                    End If
                    blnMoveReservation = False
                End If
            End If
        ElseIf Mode = clGlobal.Layoutmode.selection Then
            ' A white (free) label becomes red with yellow text and adds to the count, and a red
            ' one goes back to white. Black labels are ignored: ShowReservations marks objects
            ' that are taken or that fail the criteria this way.
            Dim objectColor As Color = DirectCast(sender, Label).BackColor
            Select Case objectColor
                Case Color.White
                    DirectCast(sender, Label).BackColor = Color.Red
                    DirectCast(sender, Label).ForeColor = Color.Yellow
                    qtySel += 1
                Case Color.Black
                Case Color.Red
                    DirectCast(sender, Label).BackColor = Color.White
                    DirectCast(sender, Label).ForeColor = Color.Black
                    qtySel -= 1
            End Select
            dtObjectSelection = Now()
            lblselection.Text = "(Geselecteerd : " & qtySel & ")"
        End If
    End Sub
    ''' <summary>
    ''' The pointer position is relative to the label, which moves with it, so the press offset
    ''' stays fixed. Pressing at (5, 5) and moving to (12, 8) shifts the label by 7 and 3.
    ''' </summary>
    Private Sub Objecthandler_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblObject.MouseMove
        If blnMoveObject Then
            DirectCast(sender, Label).Location = New Point(DirectCast(sender, Label).Location.X + e.X - ObjectBeginX, DirectCast(sender, Label).Location.Y + e.Y - ObjectBeginY)
        End If
    End Sub
    ''' <summary>
    ''' Each mouse-up in move/change mode writes the label's current Left and Top, including after a
    ''' right-click restyle, when the position has not changed.
    ''' </summary>
    Private Sub Objecthandler_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lblObject.MouseUp
        If rbMoveChange.Checked Then
            blnMoveObject = False
            Try
                Dim dbconn As ADODB.Connection

                dbconn = mysql.open("", "", "", "", True)
                dbconn.Execute(" update tblobjects set fldleft = " & DirectCast(sender, Label).Left & _
                               ",fldtop = " & DirectCast(sender, Label).Top & _
                               " where fldobjectid = " & DirectCast(sender, Label).Tag & ";")
                mysql.Close(dbconn)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The finder is resized so it keeps showing the visible part of the plan when the split
    ''' container changes size. The formulas are the same as in LoadLayout.
    ''' </summary>
    Private Sub SplitContainer1_SizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplitContainer1.SizeChanged
        cmdfinder.Height = (PictureBox2.Height * SplitContainer1.Panel2.Height) / PictureBox1.Height
        cmdfinder.Width = (PictureBox2.Width * SplitContainer1.Panel2.Width) / PictureBox1.Width
    End Sub
    Private Sub cmdfinder_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdfinder.MouseDown
        blnMovefinder = True
        FinderBeginX = e.X
        FinderBeginY = e.Y
    End Sub
    Private Sub cmdfinder_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdfinder.MouseMove
        If blnMovefinder Then


            ' Shifts the finder by the pointer's movement since the press. It is not clamped
            ' during the drag; cmdfinder_MouseUp does that.
            cmdfinder.Location = New Point(cmdfinder.Location.X + e.X - FinderBeginX, cmdfinder.Location.Y + e.Y - FinderBeginY)
        End If
    End Sub
    ''' <summary>
    ''' Clamping keeps the finder inside the thumbnail. With a 200-wide thumbnail and an 80-wide
    ''' finder, Left 150 becomes 120. Left and Top are checked against 0 last, so a finder larger
    ''' than the thumbnail ends at 0.
    ''' </summary>
    Private Sub cmdfinder_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdfinder.MouseUp
        blnMovefinder = False
        If cmdfinder.Left > (PictureBox2.Width - cmdfinder.Width) Then cmdfinder.Left = (PictureBox2.Width - cmdfinder.Width)
        If cmdfinder.Top > (PictureBox2.Height - cmdfinder.Height) Then cmdfinder.Top = (PictureBox2.Height - cmdfinder.Height)
        If cmdfinder.Left < 0 Then cmdfinder.Left = 0
        If cmdfinder.Top < 0 Then cmdfinder.Top = 0
        CM.SaveRegister(Me.Name, "layoutlocationx", Trim(Str(cmdfinder.Left)))
        CM.SaveRegister(Me.Name, "layoutlocationy", Trim(Str(cmdfinder.Top)))
        SetLayout()
    End Sub
    ''' <summary>
    ''' Maps the finder's position within its travel onto the panel's scroll range. Finder Left 60
    ''' with 200 - 80 = 120 of travel gives 50%. With Maximum 1999 and LargeChange 800, the top
    ''' value is 1200, and the scroll value becomes 600. The vertical axis works the same way.
    ''' </summary>
    Private Sub SetLayout()
        Try
            ' When the finder is as wide or as tall as the thumbnail, the travel is 0. The
            ' division then gives a value that cannot convert to Integer, and the exception goes
            ' to mysql.Errorhandler.
            Dim hPerc As Integer = ((100 * cmdfinder.Left) / (PictureBox2.Width - cmdfinder.Width))
            Dim hmax As Integer = (panel.HorizontalScroll.Maximum + 1 - panel.HorizontalScroll.LargeChange)
            Dim hnewvalue As Integer = hmax * hPerc / 100
            panel.HorizontalScroll.Value = hnewvalue
            panel.HorizontalScroll.Value = hnewvalue
            Dim vPerc As Integer = ((100 * cmdfinder.Top) / (PictureBox2.Height - cmdfinder.Height))
            Dim vmax = (panel.VerticalScroll.Maximum + 1 - panel.VerticalScroll.LargeChange)
            Dim hvalue As Integer = ((vmax * vPerc) / 100)
            panel.VerticalScroll.Value = hvalue
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try

    End Sub
    ''' <summary>
    ''' The reverse of SetLayout. Scroll value 600 out of 1200 is 50%, which puts the finder at 60
    ''' of its 120 pixels of travel. The finder position is saved each time, and nothing is done
    ''' during a finder drag.
    ''' </summary>
    Private Sub pnLayout_Scroll(ByVal sender As Object, ByVal e As System.Windows.Forms.ScrollEventArgs) Handles panel.Scroll
        If blnMovefinder = False Then

            Dim hmax = (panel.HorizontalScroll.Maximum + 1 - panel.HorizontalScroll.LargeChange)
            Dim hperc = ((panel.HorizontalScroll.Value * 100) / hmax)
            Dim hnewvalue = (hperc * (PictureBox2.Width - cmdfinder.Width)) / 100

            Dim vmax = (panel.VerticalScroll.Maximum + 1 - panel.VerticalScroll.LargeChange)
            Dim vperc = (((panel.VerticalScroll.Value * 100) / vmax))
            Dim vnewvalue = (vperc * (PictureBox2.Height - cmdfinder.Height)) / 100

            cmdfinder.Location = New Point(hnewvalue, vnewvalue)
            CM.SaveRegister(Me.Name, "layoutlocationx", Trim(Str(cmdfinder.Left)))
            CM.SaveRegister(Me.Name, "layoutlocationy", Trim(Str(cmdfinder.Top)))
        End If
    End Sub
    ''' <summary>
    ''' In add mode, releasing the mouse on the plan itself (not on a label) adds an object at that
    ''' point with the remembered font.
    ''' </summary>
    Private Sub PictureBox1_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles PictureBox1.MouseUp
        Try
            If rbADD.Checked Then
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                AddObjectToLayout(dbconn, 0, New Point(e.X, e.Y), "", Lastfont, LastSize, LastStyle)
                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' Recolours every label for a period. When lstart equals lStop, each reserved object is
    ''' coloured by its reservation and the reservation is stored in ResValue for tooltips and
    ''' menus. For a longer range, taken objects turn black, those of Reservationid turn red, and
    ''' the checked criteria can blacken more free objects.
    ''' </summary>
    Public Sub ShowReservations(ByVal dbconn As ADODB.Connection, ByVal lstart As Date, ByVal lStop As Date, Optional ByVal Reservationid As Long = 0)
        Dim mystring As String = ""
        ' errornumber marks how far the method got. It is passed to mysql.Errorhandler together
        ' with the SQL text being built.
        Dim errornumber As Long = 0
        Try
            qtySel = 0
            PictureBox1.SuspendLayout()
            errornumber = 10000
            Dim objectindex As Integer = 0
            ' All labels start white on black, so any label no query touches shows as free.
            While objectindex <= PictureBox1.Controls.Count - 1
                PictureBox1.Controls(objectindex).BackColor = Color.White
                PictureBox1.Controls(objectindex).ForeColor = Color.Black
                objectindex += 1
            End While
            errornumber = 11000
            If ResValue.Length > 0 Then Array.Clear(ResValue, 0, ResValue.Length)
            errornumber = 12000
            ' For a single day, the criteria panel is hidden and its selection cleared.
            ' blnCriteriaCancelled stops the SelectedIndexChanged from ClearSelected from calling
            ' this method again.
            If lstart = lStop Then
                blnCriteriaCancelled = True
                pncriteria.Visible = False
                lstcriteria.ClearSelected()
                blnCriteriaCancelled = False

                mystring = " SELECT tblreservation.fldextratext,tblreservation.fldstatus,tblreservation.fldtoid,tblreservation.fldbegindate,fldadults,fldchild1,fldchild2, tblreservation.fldenddate,tblreservation.fldinout,tblreservation.fldcustomer, " & _
                                "(select trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0) as name,tblreservation.fldpreventobject,tblreservation.fldreservationid,tblreservationobjects.fldobjectid, " & _
                                "tblreservation.fldtariffid, " & _
                                     "ifnull((select fldtariffname from tbltariffnames where fldtariffid = tblreservation.fldtariffid),'') as tariffname " & _
                                "from tblreservationobjects LEFT JOIN tblreservation ON tblreservationobjects.fldreservationid = tblreservation.fldreservationid " & _
                                "WHERE tblreservationobjects.fldobjectid IN (select fldobjectid from tblobjects where fldlayoutid = " & CurrentLayoutID & " and flddeleted = 0) " & _
                                "and tblreservation.flddeleted = 0" & _
                                 " and tblreservation.fldtype <> " & clGlobal.ReservationType.Visitor


                errornumber = 13000
                ' Without the keep-till-midnight setting, the current hour picks which changeover
                ' guests count. With the hour setting at 11 and the 5th shown at 14:00, a stay
                ' from the 3rd to the 5th is dropped and one from the 5th to the 8th is shown. At
                ' 09:00 it is the other way round. With the setting on, both are shown.
                If Not ST1(userSetting.Reservation_keepdaytillmidnight) Then
                    If Now().Hour > ST2(userSetting.Reservation_selecttime) Then
                        mystring += " and fldbegindate <='" & Format(lstart, "yyyy-MM-dd") & "' AND fldenddate >'" & Format(lstart, "yyyy-MM-dd") & "' "
                    Else
                        mystring += " and fldbegindate <'" & Format(lstart, "yyyy-MM-dd") & "' AND fldenddate >='" & Format(lstart, "yyyy-MM-dd") & "' "
                    End If
                Else
                    mystring += " and fldbegindate <='" & Format(lstart, "yyyy-MM-dd") & "' AND fldenddate >='" & Format(lstart, "yyyy-MM-dd") & "' "
                End If

                ' Rows are sorted by object and then by start date. When one object has several
                ' matching reservations, the one that starts last is handled last, and its colours
                ' and ResValue entry remain.
                mystring += " and tblreservationobjects.fldreservationid > 0 ORDER BY tblreservationobjects.fldobjectid,tblreservation.fldbegindate ASC;"
                errornumber = 14000
                Dim rs As New ADODB.Recordset
                rs.Open(mystring, dbconn)
                While Not rs.EOF
                    Dim controlindex As Integer = -1
                    Dim objectid As Long = rs.Fields("fldobjectid").Value

                    errornumber = 15000
                    controlindex = findObjectindex(objectid)
                    errornumber = 15001
                    errornumber = 15002
                    If controlindex > -1 Then
                        errornumber = 15003
                        Dim customerid As Long = 0
                        If Not IsNothing(ResValue(controlindex)) Then customerid = ResValue(controlindex).GetCustomerid
                        Dim resitem As New clLibrary.OBJRES(rs.Fields("fldreservationid").Value, rs.Fields("fldobjectid").Value, rs.Fields("fldbegindate").Value, rs.Fields("fldenddate").Value, rs.Fields("fldcustomer").Value, IIf(IsDBNull(rs.Fields("name").Value), "", rs.Fields("name").Value), _
                                                            rs.Fields("fldstatus").Value, rs.Fields("fldpreventobject").Value, _
                                                            rs.Fields("fldtoid").Value, Now(), rs.Fields("fldextratext").Value, rs.Fields("fldadults").Value, rs.Fields("fldchild1").Value, rs.Fields("fldchild2").Value, rs.Fields("fldtariffid").Value, rs.Fields("tariffname").Value, False)
                        errornumber = 15004
                        ResValue(controlindex) = resitem
                        errornumber = 15005
                        ' A nonzero fldtoid paints the label gold. Otherwise a customer
                        ' reservation is coloured by ReservationStatus, and a reservation without
                        ' a customer uses ReservationStatus(254) with black text.
                        If rs.Fields("fldtoid").Value = 0 Then


                            If rs.Fields("fldcustomer").Value <> 0 Then
                                errornumber = 16000
                                ' With this setting off, the colour follows the reservation
                                ' status. With keep-till-midnight on, the text turns white on the
                                ' departure day and black on the arrival day.
                                If Not ST1(S1.enLayoutColorDepArrr) Then
                                    errornumber = 16500
                                    PictureBox1.Controls(controlindex).BackColor = ReservationStatus(rs.Fields("fldstatus").Value)
                                    If ST1(userSetting.Reservation_keepdaytillmidnight) Then

                                        If lstart = rs.Fields("fldenddate").Value Then
                                            PictureBox1.Controls(controlindex).ForeColor = Color.White
                                        ElseIf lstart = rs.Fields("fldbegindate").Value Then
                                            PictureBox1.Controls(controlindex).ForeColor = Color.Black
                                        End If
                                    End If
                                Else
                                    errornumber = 17000
                                    ' With the setting on, the arrival day and the departure day
                                    ' get their own colours (arguments 200 and 201), and other
                                    ' days follow the status.
                                    If lstart = rs.Fields("fldbegindate").Value Then
                                        errornumber = 17500
                                        PictureBox1.Controls(controlindex).BackColor = ReservationStatus(200)
                                    ElseIf lstart = rs.Fields("fldenddate").Value Then
                                        errornumber = 17600
                                        PictureBox1.Controls(controlindex).BackColor = ReservationStatus(201)
                                    Else
                                        errornumber = 17700
                                        PictureBox1.Controls(controlindex).BackColor = ReservationStatus(rs.Fields("fldstatus").Value)
                                    End If

                                End If
                            Else
                                errornumber = 18000
                                PictureBox1.Controls(controlindex).BackColor = ReservationStatus(254)
                                PictureBox1.Controls(controlindex).ForeColor = Color.Black
                            End If
                        Else
                            errornumber = 19000
                            PictureBox1.Controls(controlindex).BackColor = Color.Gold
                        End If
                    Else
                        errornumber = 20000

                        ' A reservation linked to an object with no label here is not drawn; a
                        ' line is added to lstStatusMessages.
                        lstStatusMessages.Add(Now() & " : Object niet op layout : " & objectid & " | resid = " & rs.Fields("fldreservationid").Value)
                    End If
                    rs.MoveNext()
                End While
                rs.Close()
            Else
                ' For a range, an object counts as taken when a reservation overlaps it, with both
                ' ends exclusive. For the 5th to the 8th, a stay from the 8th to the 10th or from
                ' the 2nd to the 5th does not count, while one from the 7th to the 9th does.
                errornumber = 3000
                pncriteria.Visible = True
                mystring = " SELECT tblreservationobjects.fldobjectid,tblreservationobjects.fldreservationid from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid where tblreservationobjects.fldobjectid in (select fldobjectid from tblobjects where fldlayoutid = " & CurrentLayoutID & " and flddeleted = 0) and tblreservation.flddeleted = 0 and tblreservation.fldtype <> " & clGlobal.ReservationType.Visitor & " and tblreservation.fldbegindate < '" & Format(lStop, "yyyy-MM-dd") & "' and tblreservation.fldenddate > '" & Format(lstart, "yyyy-MM-dd") & "' and tblreservationobjects.fldreservationid > 0 "
                Dim rs As New ADODB.Recordset
                rs.Open(mystring, dbconn)
                While Not rs.EOF
                    Dim objectid As Long = rs.Fields("fldobjectid").Value
                    Dim controlindex As Integer = -1

                    controlindex = findObjectindex(objectid)
                    If controlindex > -1 Then
                        ' Objects of the reservation being edited turn red and are counted, so
                        ' selection mode starts with them already picked. Objects of other
                        ' reservations turn black and cannot be toggled.
                        If rs.Fields("fldreservationid").Value <> Reservationid Then
                            PictureBox1.Controls(controlindex).BackColor = Color.Black
                        Else
                            PictureBox1.Controls(controlindex).BackColor = Color.Red
                            qtySel += 1
                        End If
                        PictureBox1.Controls(controlindex).ForeColor = Color.Yellow
                    End If
                    rs.MoveNext()
                End While
                rs.Close()
                ' Collects every still-free label with its object id and its control index. The
                ' criteria query then removes the ones that match.
                Dim lstRemove As New List(Of clsLibrary.lstItem)

                objectindex = 0
                While objectindex <= PictureBox1.Controls.Count - 1
                    If PictureBox1.Controls(objectindex).BackColor = Color.White Then
                        Dim objectitem As clsLibrary.layoutObject = LoadedObjectItems(objectindex)
                        lstRemove.Add(New clsLibrary.lstItem(objectitem.getObjectId(), objectindex))
                    End If
                    objectindex += 1
                End While
                Dim criterium As String = ""
                ' Each checked criterion adds an IN test on tblobjectlinked. With ids 3 and 7, OR
                ' gives "in(...3) or in(...7)" inside parentheses, and AND gives " and in(...3)
                ' and in(...7)" appended directly. With nothing checked, no free label is
                ' blackened.
                For objectindex = 0 To lstcriteria.Items.Count - 1
                    If lstcriteria.GetItemCheckState(objectindex) Then
                        Dim Item As clsLibrary.lstItem = lstcriteria.Items(objectindex)
                        criterium += IIf(rcOR.Checked, IIf(criterium <> "", " or ", ""), " and ") & " fldobjectid in (select fldobjectid from tblobjectlinked where fldlinkedid = " & Item.GetID & ")"
                    End If
                Next
                If criterium.Length > 0 Then

                    criterium = "select fldobjectid from tblobjects where flddeleted = 0 and fldlayoutid = " & CurrentLayoutID & IIf(rcOR.Checked, " and (", "") & criterium & (IIf(rcOR.Checked, ")", ""))
                    rs.Open(criterium, dbconn)
                    ' Each object the criteria query returns is removed from lstRemove, so only
                    ' free objects that fail the criteria stay in the list.
                    While Not rs.EOF
                        Dim removeindex As Integer = 0
                        While removeindex <= lstRemove.Count - 1
                            Dim itmObject As clsLibrary.lstItem = lstRemove(removeindex)
                            If itmObject.GetID() = rs.Fields("fldobjectid").Value Then
                                lstRemove.RemoveAt(removeindex)
                                Exit While
                            End If
                            removeindex += 1
                        End While
                        rs.MoveNext()
                    End While
                    rs.Close()
                    ' The value from GetDescription is used as the control index, matching the
                    ' objectindex given when the item was built. These labels are then painted
                    ' like taken ones.
                    For Each itmObject As clsLibrary.lstItem In lstRemove
                        Dim objectid As Integer = itmObject.GetDescription
                        PictureBox1.Controls(objectid).BackColor = Color.Black
                        PictureBox1.Controls(objectid).ForeColor = Color.Yellow
                    Next
                End If

            End If
            PictureBox1.ResumeLayout()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, mystring, errornumber)
        Finally
            ' Runs even after an error, so the selection count label matches qtySel.
            lblselection.Text = "(Geselecteerd : " & qtySel & ")"
        End Try
    End Sub
    ''' <summary>
    ''' Linear search through LoadedObjectItems. Because the arrays follow the child order, the
    ''' returned slot is also the index into PictureBox1.Controls; -1 means the object has no label.
    ''' </summary>
    Private Function findObjectindex(ByVal objectid As Integer) As Integer
        findObjectindex = -1
        For objectindex As Integer = 0 To LoadedObjectItems.Length - 1
            Dim ObjectX As clsLibrary.layoutObject = LoadedObjectItems(objectindex)
            If ObjectX.getObjectId = objectid Then
                findObjectindex = objectindex
                Exit For
            End If
        Next
    End Function
    ''' <summary>
    ''' Removes the given slot from LoadedObjectItems and ResValue, so both stay in step with the
    ''' label child indices after a label is removed.
    ''' </summary>
    Private Sub RemoveObjectSlot(ByVal index As Integer)
        ' With 5 slots and index 1, slots 2 to 4 are copied down to 1 to 3, and ReDim Preserve
        ' then cuts the array to 4 slots. For the last slot nothing is copied and the array is
        ' only shortened.
        Array.Copy(LoadedObjectItems, index + 1, LoadedObjectItems, index, LoadedObjectItems.Length - index - 1)
        ReDim Preserve LoadedObjectItems(LoadedObjectItems.Length - 2)
        Array.Copy(ResValue, index + 1, ResValue, index, ResValue.Length - index - 1)
        ReDim Preserve ResValue(ResValue.Length - 2)
    End Sub
    ''' <summary>
    ''' Only in normal mode, and only when the change did not come from code that set blnSetPeriod.
    ''' </summary>
    Private Sub MC_DateChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DateRangeEventArgs) Handles MC.DateChanged
        If Mode = clGlobal.Layoutmode.normal Then
            Try
                If blnSetPeriod = False Then
                    Dim dbconn As ADODB.Connection

                    dbconn = mysql.open("", "", "", "", True)
                    ShowReservations(dbconn, MC.SelectionStart, MC.SelectionEnd)
                    mysql.Close(dbconn)
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Draws every label's text on a separate copy of the plan image, then saves, prints, previews
    ''' or copies the result according to Action. Under VIRTUAL, the save and clipboard actions
    ''' write a timestamped file to the download folder and pass it to
    ''' mainform.mVirtualUI.DownloadFile.
    ''' </summary>
    Private Sub PrintLayout(ByVal Action As clGlobal.PrintHandling)
        Try
            Dim imgformat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Jpeg
            Dim stp = New clSetup

            Dim layoutitem As clsLibrary.cllayout = cbLayouts.SelectedItem
            Dim bmap As Image = Bitmap.FromFile(IO.Path.Combine(clGlobal.GlobalDir, "layouts", stp.getVersionFilename(layoutitem.getFilename(), layoutitem.getversion)))
            Dim mstream As New MemoryStream()
            bmap.Save(mstream, imgformat)
            ' Re-encoding the plan through a MemoryStream and copying it into a new Bitmap gives an
            ' image that depends on neither the file nor the stream, so bmap and mstream can be
            ' closed. The copy is a non-indexed bitmap, which Graphics.FromImage needs before the
            ' labels can be drawn on it.
            Dim img As Image = New Bitmap(Image.FromStream(mstream))

            bmap.Dispose()
            mstream.Close()

            Dim gr As Graphics = System.Drawing.Graphics.FromImage(img)

            Dim objectindex As Integer = 0
            While objectindex <= PictureBox1.Controls.Count - 1
                ' Each child of PictureBox1 is cast to Label, as AddObjectToLayout only ever adds
                ' labels there.
                Dim lbl As Label = DirectCast(PictureBox1.Controls(objectindex), System.Windows.Forms.Label)
                Dim object_name As String = lbl.Text
                Dim object_font As Font = lbl.Font
                ' Only the font family and a scaled size are used, without the label's style. A
                ' layout_viewscale of 20 divides by 2, so 10 pt becomes 5 pt. Values below 10 use
                ' 15, so 10 pt becomes about 6.7 pt.
                Dim fuente = New Font(lbl.Font.OriginalFontName, (lbl.Font.Size / (IIf(ST2(userSetting.layout_viewscale) < 10, 15, ST2(userSetting.layout_viewscale)) / 10)))
                Dim brush As New SolidBrush(Color.Black)
                Dim puntoInicial As Point = lbl.Location

                ' The text goes 3 pixels right and down from the label's position on the plan.
                puntoInicial.X = puntoInicial.X + 3
                puntoInicial.Y = puntoInicial.Y + 3
                Dim medidas As SizeF
                medidas = gr.MeasureString(object_name, fuente)
                If ST1(S1.enWhiteSquareOnObjectOnLayoutForClipboard) Then gr.FillRectangle(System.Drawing.Brushes.White, puntoInicial.X, puntoInicial.Y, medidas.Width, medidas.Height)
                ' Labels shown black (taken, or failing the criteria) are drawn grey and crossed
                ' through, corner to corner, over the measured text box.
                If lbl.BackColor = Color.Black Then
                    gr.DrawString(object_name, fuente, Brushes.Gray, (puntoInicial))
                    gr.DrawLine(Pens.Black, puntoInicial, New Point(puntoInicial.X + medidas.Width, puntoInicial.Y + medidas.Height))
                    gr.DrawLine(Pens.Black, New Point(puntoInicial.X, puntoInicial.Y + medidas.Height), New Point(puntoInicial.X + medidas.Width, puntoInicial.Y))
                Else
                    gr.DrawString(object_name, fuente, brush, (puntoInicial))
                End If
                fuente.Dispose()
                brush.Dispose()
                objectindex += 1
            End While

            Select Case Action
                Case clGlobal.PrintHandling.save
                    If Not VIRTUAL Then
                        Dim SaveFileDialog1 As New SaveFileDialog
                        SaveFileDialog1.Filter = "*.bmp|*.bmp"
                        SaveFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                        If SaveFileDialog1.ShowDialog = System.Windows.Forms.DialogResult.OK Then
                            img.Save(SaveFileDialog1.FileName, System.Drawing.Imaging.ImageFormat.Bmp)
                        End If
                    Else
                        ' The timestamp makes each download file name unique to the second. The
                        ' file is offered to the user as layout.png.
                        Dim filepath = CM.GetDownloadDir() + "\layout-" + Format(Now(), "yyyyMMddHHmmss") + ".png"
                        img.Save(filepath, System.Drawing.Imaging.ImageFormat.Png)
                        mainform.mVirtualUI.DownloadFile(filepath, "layout.png")
                    End If
                    img.Dispose()
                Case clGlobal.PrintHandling.Print

                    Dim prev As New clPrintPreview
                    ' Print and preview share clPrintPreview.Printimage and differ only in the
                    ' third argument. The last argument is the negation of the print_scale_a4
                    ' setting.
                    prev.Printimage(img, Me.ParentForm, False, True, (IIf(_ML, _TL(3119), "Layout")), (Not ST1(userSetting.print_scale_a4)))
                Case clGlobal.PrintHandling.preview

                    Dim prev As New clPrintPreview
                    prev.Printimage(img, Me.ParentForm, True, True, (IIf(_ML, _TL(3119), "Layout")), (Not ST1(userSetting.print_scale_a4)))
                Case clGlobal.PrintHandling.clipboard
                    If Not VIRTUAL Then
                        My.Computer.Clipboard.SetImage(img)
                    Else
                        Dim filepath = CM.GetDownloadDir() + "\layout-" + Format(Now(), "yyyyMMddHHmmss") + ".jpg"
                        img.Save(filepath, System.Drawing.Imaging.ImageFormat.Jpeg)
                        mainform.mVirtualUI.DownloadFile(filepath, "layout.jpg")
                        img.Dispose() ' only here: the clipboard above keeps the image it is handed
                    End If
                Case clGlobal.PrintHandling.clipboard_partial
                    ' Copies the part of the plan the panel shows. Scroll values 600 and 300 in an
                    ' 800 x 600 panel copy the plan area from x 600 to 1400 and y 300 to 900.
                    Dim cropRect As New System.Drawing.Rectangle(panel.HorizontalScroll.Value, panel.VerticalScroll.Value, panel.Width, panel.Height)

                    Dim target = New Bitmap(cropRect.Width, cropRect.Height)
                    Using g = Graphics.FromImage(target)

                        g.DrawImage(img, New Rectangle(0, 0, cropRect.Width, cropRect.Height), cropRect, GraphicsUnit.Pixel)
                        If Not VIRTUAL Then
                            My.Computer.Clipboard.SetImage(target)
                        Else
                            Dim filepath = CM.GetDownloadDir() + "\layout-" + Format(Now(), "yyyyMMddHHmmss") + ".jpg"
                            target.Save(filepath, System.Drawing.Imaging.ImageFormat.Jpeg)
                            mainform.mVirtualUI.DownloadFile(filepath, "layout.jpg")
                        End If
                    End Using
                    If VIRTUAL Then target.Dispose()
                    img.Dispose()

            End Select
            gr.Dispose()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    Private Sub mnbtnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtnSave.Click
        PrintLayout(clGlobal.PrintHandling.save)
    End Sub
    Private Sub mnbtnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtnPrint.Click
        PrintLayout(clGlobal.PrintHandling.Print)
    End Sub
    Private Sub mnbtnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtnPreview.Click
        PrintLayout(clGlobal.PrintHandling.preview)
    End Sub
    Private Sub cbLayouts_DropDown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLayouts.DropDown
        CM.GetCombo(sender)
    End Sub
    ''' <summary>
    ''' After loading has finished, a new layout choice reloads the plan with its own connection.
    ''' </summary>
    Private Sub cbLayouts_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLayouts.SelectedIndexChanged
        Try
            If blnLoading = False Then
                Dim dbconn As ADODB.Connection

                dbconn = mysql.open("", "", "", "", True)
                LoadLayout(dbconn)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub ContextMenuStrip1_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles ContextMenuStrip1.MouseLeave
        ' The menu closes as soon as the pointer leaves it.
        ContextMenuStrip1.Close()
    End Sub
    ''' <summary>
    ''' MenuObject is turned into a slot index. The reservation stored there by ShowReservations is
    ''' opened; labels with no reservation do nothing.
    ''' </summary>
    Private Sub ReserveringOpenenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringOpenenToolStripMenuItem.Click
        Dim objectid As Integer = findObjectindex(MenuObject)
        If objectid > -1 Then
            If Not IsNothing(ResValue(objectid)) Then
                Dim resitem As clLibrary.OBJRES = ResValue(objectid)
                mainform.showreservation(resitem.GetReservationid)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Opens the customer of the reservation in the right-clicked label's slot.
    ''' </summary>
    Private Sub KlantOpenenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KlantOpenenToolStripMenuItem.Click
        Dim objectid As Integer = findObjectindex(MenuObject)
        If objectid > -1 Then
            If Not IsNothing(ResValue(objectid)) Then
                Dim resitem As clLibrary.OBJRES = ResValue(objectid)
                Dim dbconn As ADODB.Connection

                dbconn = mysql.open("", "", "", "", True)
                mainform.showCustomer(dbconn, resitem.GetCustomerid)
                mysql.Close(dbconn)
            End If
        End If
    End Sub
    Private Sub HistoriekToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HistoriekToolStripMenuItem.Click
        Dim lcommon As New clCommon
        ' A reservation id above 0 returned for the right-clicked object is opened.
        Dim resid As Long = lcommon.SelectReservation(0, MenuObject)
        If resid > 0 Then
            mainform.showreservation(resid)
        End If
    End Sub

    ''' <summary>
    ''' Starts a new reservation for the right-clicked object over MC's selected range, after the
    ''' optional late-departure warning. The object's section and name are read from tblobjects and
    ''' put in the new form's object list.
    ''' </summary>
    Private Sub NieuweReserveringToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NieuweReserveringToolStripMenuItem.Click
        Dim ok As Boolean = True
        Dim objectid As Long = MenuObject
        Dim dbconn As ADODB.Connection
        dbconn = mysql.open("", "", "", "", True)
        ' With this setting on, a reservation that ends on the selected start day, has a late
        ' departure and is not checked out (fldinout 2) triggers a warning whose default answer
        ' is No. The connection is closed inside this check and opened again afterwards.
        If ST1(S1.encheckLongStay) Then
            Dim latedeparture As Boolean = False
            Dim mystr As String = "select fldlatedeparture,fldinout from tblreservation where flddeleted = 0 and fldenddate = '" & Format(MC.SelectionRange.Start, "yyyy-MM-dd") & "' and fldreservationid in (select fldreservationid from tblreservationobjects where fldobjectid = " & objectid & ");"
            Dim rs As New ADODB.Recordset
            rs.Open(mystr, dbconn)
            ' Only the first returned reservation is checked for a late departure.
            If Not rs.EOF Then
                If CBool(rs.Fields("fldlatedeparture").Value) And rs.Fields("fldinout").Value <> 2 Then latedeparture = True

            End If
            rs.Close()
            mysql.Close(dbconn)
            If latedeparture Then
                If MessageBox.Show("Voorgaande reservering is een late vertrekker." + Chr(10) + _
                                    "Toch nieuwe reservering maken?", "WAARSCHUWING",
                                   MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = DialogResult.No Then
                    ok = False
                End If
            End If

            ' Reopened because the check above closed the connection, and the code below and the
            ' final mysql.Close both need an open one.
            dbconn = mysql.open("", "", "", "", True)
        End If
        If ok Then

            Dim resform As New frmReservation
            resform.MdiParent = mainform
            resform.Show()
            resform.dtFrom.Value = MC.SelectionRange.Start
            resform.dtTill.Value = MC.SelectionRange.End
            Dim objectname As String = ""
            Dim section As String = ""
            Dim rs As New ADODB.Recordset
            rs.Open(" SELECT fldsection,fldobjectname from tblobjects where fldobjectid = " & objectid & ";", dbconn)
            If Not rs.EOF Then
                objectname = rs.Fields("fldobjectname").Value
                section = rs.Fields("fldsection").Value
            End If
            rs.Close()
            resform.lstObjects.Items.Add(New clsLibrary.clReservationObjects(objectid, section, objectname, 0))
        End If
        mysql.Close(dbconn)
    End Sub
    ''' <summary>
    ''' Arms a move for the reservation on the right-clicked label and shows its period. The next
    ''' left click on a label in Objecthandler_MouseDown finishes the move.
    ''' </summary>
    Private Sub VerplaatsenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerplaatsenToolStripMenuItem.Click
        Dim objectid As Integer = findObjectindex(MenuObject)
        If objectid > -1 Then
            If Not IsNothing(ResValue(objectid)) Then
                Movereservation = ResValue(objectid)
                blnSetPeriod = True
                MC.SelectionStart = Movereservation.GetBegindate
                blnSetPeriod = False
                ' SelectionEnd is set after blnSetPeriod is cleared, so a DateChanged from it
                ' redraws the plan for the reservation's period and shows which objects are taken
                ' then.
                MC.SelectionEnd = Movereservation.GetEndDate
                blnMoveReservation = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Replaces the built-in texts with entries from _TL only when _ML is set. Any failure goes to
    ''' mysql.Errorhandler.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(22)
                mnbtnSave.Text = _TL(24)
                mnbtnSave.ToolTipText = _TL(24)
                mnbtnPrint.Text = _TL(25)
                mnbtnPrint.ToolTipText = _TL(25)
                mnbtnPreview.Text = _TL(26)
                mnbtnPreview.Text = _TL(26)
                lblLayout.Text = _TL(23)
                GroupBox1.Text = _TL(27)
                rbNormal.Text = _TL(28)
                rbADD.Text = _TL(29)
                rbMoveChange.Text = _TL(30)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub ContextMenuStrip1_Opening(ByVal sender As System.Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ContextMenuStrip1.Opening
    End Sub

    ''' <summary>
    ''' Books a visitor for the reservation on the right-clicked label. Nothing happens when that
    ''' slot has no reservation.
    ''' </summary>
    Private Sub BezoekerBoekenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles BezoekerBoekenToolStripMenuItem.Click
        Dim resid As Long = 0

        Dim objectindex As Integer = findObjectindex(MenuObject)
        If objectindex > -1 Then
            If Not IsNothing(ResValue(objectindex)) Then
                Dim resitem As clLibrary.OBJRES = ResValue(objectindex)
                resid = resitem.GetReservationid
            End If
        End If
        If resid > 0 Then

            mainform.createnewvisitor(resid)
        End If

    End Sub

    ''' <summary>
    ''' Notes are opened only for a real object id. The 5 passed to LoadNotes is left as the code
    ''' gives it.
    ''' </summary>
    Private Sub ObjectnotasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectnotasToolStripMenuItem.Click
        Try
            If MenuObject > 0 Then


                Dim mnotes As New frmNotes
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                mnotes.LoadNotes(dbconn, 5, MenuObject)
                mysql.Close(dbconn)
                mnotes.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub cbLayouts_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbLayouts.Click

    End Sub

    ''' <summary>
    ''' Collects the object ids of all red labels, walking the arrays and the child controls
    ''' together, and then sets DialogResult. A form shown with ShowDialog closes on that, and the
    ''' caller can read Selectedobjects.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelection.Click
        Selectedobjects.Clear()
        Dim objectindex As Integer = 0
        Dim maxIndex As Integer = UBound(LoadedObjectItems)
        While objectindex <= maxIndex
            If PictureBox1.Controls(objectindex).BackColor = Color.Red Then
                Dim objectitem As clsLibrary.layoutObject = LoadedObjectItems(objectindex)
                Selectedobjects.Add(objectitem.getObjectId)
            End If
            objectindex += 1
        End While
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btSelectionCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectionCancel.Click
        ' Leaves Selectedobjects as it was and ends the form with Cancel.
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
  
    Private Sub btRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btRefresh.Click
        RefreshReservations()
    End Sub
    ''' <summary>
    ''' Redraws for MC's whole selected range, so a range shows the overlap view and a single day
    ''' the status colours.
    ''' </summary>
    Private Sub RefreshReservations()
        Dim dbconn As ADODB.Connection

        dbconn = mysql.open("", "", "", "", True)
        ShowReservations(dbconn, MC.SelectionRange.Start, MC.SelectionRange.End)
        mysql.Close(dbconn)
    End Sub

    Private Sub btexit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btexit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Changing the checked criteria redraws the range view, unless ShowReservations is clearing
    ''' the list itself.
    ''' </summary>
    Private Sub lstcriteria_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstcriteria.SelectedIndexChanged
        showforcriteria()
    End Sub

    Private Sub btSelectLayout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectLayout.Click
        ' Setting SelectedItem raises cbLayouts_SelectedIndexChanged when the choice changes, and
        ' that handler reloads the plan.
        Dim selitem As clsLibrary.cllayout = CM.SelectFromList(cbLayouts)
        If Not IsNothing(selitem) Then


            txtLayout.Text = selitem.GetDescription
            cbLayouts.SelectedItem = selitem
        End If
       
    End Sub
    Private Sub btcopytoclipboard_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcopytoclipboard.Click
        PrintLayout(clGlobal.PrintHandling.clipboard)
    End Sub
    Private Sub ToolStripButton1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcopytoclipboardPartial.Click
        PrintLayout(clGlobal.PrintHandling.clipboard_partial)
    End Sub

    Private Sub rcAND_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rcAND.CheckedChanged
        ' Changing rcAND's state redraws with the other AND/OR combination, but not while the form
        ' is loading.
        If Not blnLoading Then showforcriteria()
    End Sub
    ''' <summary>
    ''' Used by the criteria controls. It is skipped while blnCriteriaCancelled is set, so the
    ''' redraw is not re-entered.
    ''' </summary>
    Private Sub showforcriteria()
        If Not (blnCriteriaCancelled) Then
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            ShowReservations(dbconn, MC.SelectionRange.Start, MC.SelectionRange.End)
            mysql.Close(dbconn)
        End If
    End Sub
End Class
