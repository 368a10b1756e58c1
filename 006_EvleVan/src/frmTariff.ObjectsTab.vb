' Manages the objects list and picture slots of the tariff form. Objects are added from a combo
' box into an owner-drawn list box. Each one is coloured red when another tariff already links it
' and drawn bold italic when its object record is flagged as changed on the internet. The list can
' be copied into memory and pasted into another tariff. Pictures go to one of three slots, either
' by copying a file into a documents folder or by virtual upload, and each slot is also stored in
' the database. CurrentTariff gates most actions, and every database action opens its own
' connection and closes it in a Finally block.
Imports JalveRix.clGlobal
Imports System.Linq
Imports System.IO

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Connection helper: each handler opens a connection, then closes it and reports errors
    ''' through this same object.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    Private PR As New ZenneRo.Procedures

    ''' <summary>
    ''' Set to True by add, paste and delete whenever the object list actually changes.
    ''' </summary>
    Private blnChanged As Boolean = False
    Private lstcopy As New List(Of tProduct)

    Private LastNodename As String = ""
    Private blnYearView As Boolean = False

    ''' <summary>
    ''' Zero means no tariff is loaded; the add-object and picture handlers do nothing while it is
    ''' zero.
    ''' </summary>
    Private CurrentTariff As Long = 0
    Private Currentfunction As enfunction = enfunction.None

    ''' <summary>
    ''' Filled by the copy button with the same TariffObject items shown in lstObjects, and replayed
    ''' by the paste button.
    ''' </summary>
    Private lstcopyObjects As New List(Of TariffObject)

    Private CM As New JalveRix.clCommon
    Private SETARRDEP As New frmTariffSetArrDep

    ''' <summary>
    ''' VB array bounds are inclusive, so Months(12) holds 13 entries, indices 0 to 12.
    ''' </summary>
    Private Months(12) As String, blockloaded As Boolean = False

    Private blockdates(0) As Date

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        ' Pipe-separated combo list for the price grid; the leading " |" gives a blank first entry
        ' so a cell can be cleared, and when _ML is set, labels come from the _TL lookup instead
        ' of the fixed text.
        Dim sList As String = " |" & IIf(_ML, _TL(2953), "Object") & "|" & _
            "Object (enkel telling)" & "|" & _
            "Object (7n)" & "|" & _
            "Object (<>7n)" & "|" & _
            IIf(_ML, _TL(2954), "Personen") & "|" & _
            IIf(_ML, _TL(2965), "Personen - 2") & "|" & _
            IIf(_ML, _TL(2966), "Personen - 4") & "|" & _
            IIf(_ML, _TL(2955), "Volwassenen") & "|" & _
            IIf(_ML, _TL(2967), "Volwassenen - 2") & "|" & _
            IIf(_ML, _TL(2968), "Volwassenen - 4") & "|" & _
            IIf(_ML, _TL(2956), "Kind 1") & "|" & _
            IIf(_ML, _TL(2957), "Kind 2") & "|" & _
            IIf(_ML, _TL(3221), "Volw. + Kind1") & "|" & _
            "Volw. + Kind1 - 2" & "|" & _
            "Volw. + Kind1 - 4" & "|" & _
            IIf(_ML, _TL(2964), "Kinderen") & "|" & _
            IIf(_ML, _TL(2969), "Kinderen - 2") & "|" & _
            IIf(_ML, _TL(2970), "Kinderen - 4") & _
            "|1|2|3|4|5|6|7|8|9|10|" & _
            IIf(_ML, _TL(2963), "Nachten") & "|" & _
            IIf(_ML, _TL(3223), "Extra nacht") & "|Nachten - 3|Nachten - 4|Nachten - 5|Nachten - 7|Nachten - 10|Nachten - 14|" & _
            "Extra m²"
        ' Optional groups are appended only when their ST1 setting flag is true, so the list
        ' contents and order depend on settings.
        If ST1(229) Then sList = sList & "|Huisdieren|Huisdieren - 1"
        If ST1(181) Then
            sList = sList + ("|Korting|" & IIf(_ML, _TL(2971), "Voorkeur") & "|" & IIf(_ML, _TL(2972), "Verzekering"))
        End If
        If ST1(87) Then sList = sList & "|week|weekend|midweek|restdagen"
        sList = sList & "|Reserveringkost" & _
        "|kost vanaf 1 dag|kost vanaf 2 dagen|kost vanaf 3 dagen|kost vanaf 4 dagen|kost vanaf 5 dagen" & _
        "|vaste korting vanaf 7 dagen"
        sList = sList & "|vroegboek|vroegboek (vast bedrag)"
        sList = sList & "|Verzekering (Schade)"
        sList = sList & "|Sleutels|Sleutels - 1|Sleutel 1|Sleutel 2|Sleutel 3|Sleutel 4|Sleutel 5"
        sList = sList & "|1 inbegrepen|per beginnende 7 dagen"
        sList = sList & "|korting 60 +"
        sList = sList & "|terugkerend 1 jaar"
        sList = sList & "|terugkerende 2 jaar"

        vsprices.Cols("default").ComboList = sList
        ' Blank entry plus the values 1 to 10.
        vsprices.Cols("max").ComboList = " |1|2|3|4|5|6|7|8|9|10"

        ' The two columns are shown or hidden together by a single setting flag.
        vsarrdep.Cols("curalot").Visible = ST1(192)
        vsarrdep.Cols("maxalot").Visible = ST1(192)

    End Sub

    ''' <summary>
    ''' Rebuilds the arrival/departure rows over the tariff's begin-to-end range, then reloads them
    ''' for the selected tab; nothing happens when no tariff is loaded.
    ''' </summary>
    Private Sub btResetDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btResetDates.Click
        Try
            If IsNothing(cTariff) = False Then
                Dim dbconn As ADODB.Connection = mysql.open
                ' Try/Finally closes the connection even if the rebuild or reload throws; the
                ' exception then reaches the outer Catch.
                Try

                Call CreateARRDEP(dbconn, cTariff.getID, cTariff.getBegin, cTariff.getEnd, 0)
                Call LoadArrDep(dbconn, cTariff, TAB.SelectedIndex, True)

                Finally
                    mysql.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#Region "Objects"
    ''' <summary>
    ''' Returns True only when the object's ID is not yet in lstObjects and a new entry was
    ''' appended. Duplicates and errors return False. The colour and font carried by lobject are
    ''' ignored, because a fresh TariffObject is built from database state.
    ''' </summary>
    Private Function AddObject(ByVal dbconn As ADODB.Connection, ByVal lobject As EvleVan.frmTariff.TariffObject) As Boolean
        AddObject = False
        Try
            Dim bl As Boolean = False
            For Each o As EvleVan.frmTariff.TariffObject In lstObjects.Items
                If lobject.GetID = o.GetID Then
                    bl = True
                    Exit For
                End If
            Next
            If bl = False Then
                Dim cNormals = Color.Blue
                Dim n As Integer = 0
                Dim rs As New ADODB.Recordset
                ' Excluding CurrentTariff means a link held by this same tariff does not turn the
                ' entry red; any row for another tariff does.
                rs.Open("SELECT fldtariffid from tbltariffobjects where fldtariffid <> " & CurrentTariff & " AND fldobjectid = " & lobject.GetID() & ";", dbconn)
                If rs.EOF = False Then
                    cNormals = System.Drawing.Color.Red
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select fldinternetchanged from tblobjects where fldobjectid = " & lobject.GetID() & ";", dbconn)
                If Not rs.EOF Then
                    If rs.Fields("fldinternetchanged").Value = 1 Then
                        ' Combines the FontStyle flags; n stays 0 (regular) when the flag is not 1
                        ' or the object row is missing.
                        n = System.Drawing.FontStyle.Bold Or System.Drawing.FontStyle.Italic
                    End If
                End If
                rs.Close()


                lstObjects.Items.Add(New TariffObject(lobject.GetID, lobject.GetObjectname, cNormals, New Font("Ms Sans Serif", 8.25, n, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), False, False))

                ' Moves the combo to the next object so repeated clicks step through the list,
                ' e.g. 5 items at index 2 move to 3; at index 4 the selection stays.
                If cbAllObject.SelectedIndex < cbAllObject.Items.Count - 1 Then
                    cbAllObject.SelectedIndex += 1
                End If
                AddObject = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    Private Sub btAddObject_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddObject.Click
        ' The connection opens before the Try, so a failure to open is not caught here, while
        ' Finally still closes it after any later error.
        Dim dbconn As ADODB.Connection = mysql.open, strSQL As String = ""
        Try
            If CurrentTariff <> 0 Then
                If cbAllObject.SelectedIndex > -1 Then
                    Dim lbi As JalveRix.clsLibrary.lstItem = CType(cbAllObject.SelectedItem, JalveRix.clsLibrary.lstItem)
                    ' The red colour passed here is replaced inside AddObject by the colour
                    ' computed from the database.
                    If AddObject(dbconn, New TariffObject(lbi.GetID, lbi.GetDescription, System.Drawing.Color.Red, New Font("Ms Sans Serif", 8.25, 0, System.Drawing.GraphicsUnit.Point, CType(0, Byte)), False, False)) Then blnChanged = True
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , strSQL)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub

    Private Sub btDeleteObject_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeleteObject.Click
        Try
            ' Walks backwards so RemoveAt(t) only shifts items already visited, which lets several
            ' selected items be removed in one pass.
            For t As Integer = lstObjects.Items.Count - 1 To 0 Step -1
                If lstObjects.GetSelected(t) Then
                    lstObjects.Items.RemoveAt(t)
                    blnChanged = True
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Owner-drawn list: each item's _Color and _font are read late-bound from the TariffObject, so
    ''' every item in the list must expose those members.
    ''' </summary>
    Private Sub lstObjects_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lstObjects.DrawItem
        e.DrawBackground()
        e.DrawFocusRectangle()
        ' Index is -1 when there is no item to paint, e.g. an empty list, so only the background
        ' and focus rectangle are drawn.
        If e.Index > -1 Then
            Dim Couleur As SolidBrush = New SolidBrush(sender.items(e.Index)._Color)
            e.Graphics.DrawString(sender.items(e.Index).ToString(), sender.items(e.Index)._font, Couleur, e.Bounds.Left, e.Bounds.Top)
            ' A new brush is created for every item drawn, so it is disposed right away.
            Couleur.Dispose()
        End If
    End Sub

    Private Sub btExpandAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExpandAll.Click
        TV1.ExpandAll()
    End Sub

    Private Sub btCollapseALL_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCollapseALL.Click
        TV1.CollapseAll()
    End Sub

    ''' <summary>
    ''' The copy keeps references to the current items, then saves prices through SavePrices with a
    ''' connection it opens and closes itself.
    ''' </summary>
    Private Sub btCopyObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopyObjects.Click
        Try
            lstcopyObjects.Clear()
            For Each lobject As TariffObject In lstObjects.Items
                lstcopyObjects.Add(lobject)
            Next
            Dim dbconn As ADODB.Connection = mysql.open
            Try

            Call SavePrices(dbconn, 0)

            Finally
                mysql.Close(dbconn)
            End Try

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btPasteObjects_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPasteObjects.Click
        Dim dbconn As ADODB.Connection = mysql.open
        Try
            ' Each copied object goes through AddObject, so IDs already in the target list are
            ' skipped and colour and font are recomputed against the current tariff.
            For Each lobject As TariffObject In lstcopyObjects
                If AddObject(dbconn, lobject) Then blnChanged = True
            Next

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(dbconn)
        End Try
    End Sub
#End Region

    Private Sub btpreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btpreview.ButtonClick
        Dim clprint As JalveRix.clPrintPreview = New JalveRix.clPrintPreview

        ' Previews the whole form.
        clprint.PrintForm(Me, True)
    End Sub

    Private Sub PrijzenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrijzenToolStripMenuItem.Click
        Dim clprint As JalveRix.clPrintPreview = New JalveRix.clPrintPreview
        ' Prints only the price grid, with the form caption as title.
        clprint.PrintFlex(vsprices, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub

    ''' <summary>
    ''' Non-virtual mode copies the chosen image into a "tariffpictures" subfolder of the documents
    ''' folder setting and stores the bare file name in fldpicN. Virtual mode uploads through
    ''' CM.VirtualUpload. Both paths store the image with addpictodb under slot number tab index +
    ''' 1.
    ''' </summary>
    Private Sub btOpenPic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpenPic.Click
        Dim strSQL = ""
        Try
            If CurrentTariff > 0 Then
                If VIRTUAL = False Then
                    If ST3(128).Length > 0 Then
                        Dim sMap As String = IO.Path.Combine(ST3(128), "tariffpictures")
                        If My.Computer.FileSystem.DirectoryExists(sMap) = False Then
                            ' A failure to create the folder is ignored here; the later copy also
                            ' swallows its own errors.
                            Try
                                My.Computer.FileSystem.CreateDirectory(sMap)
                            Catch ex As Exception

                            End Try
                        End If
                        Dim ofdImage As New OpenFileDialog
                        ofdImage.Filter = "*.jpg|*.jpg|*.png|*.png|*.gif|*.gif"

                        ofdImage.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                        ofdImage.Multiselect = False
                        If ofdImage.ShowDialog = DialogResult.OK Then
                            Dim fName As String = ofdImage.FileName
                            If My.Computer.FileSystem.FileExists(fName) = True Then

                                ' GetName keeps only the file name with its extension, e.g.
                                ' "C:\Pics\beach.jpg" gives "beach.jpg", which is then placed in
                                ' the folder and saved to the database.
                                Dim fPic As String = My.Computer.FileSystem.GetName(fName)
                                Dim fHere As String = IO.Path.Combine(sMap, fPic)
                                ' A same-named file in the folder is deleted first so CopyFile,
                                ' which does not overwrite by default, can succeed.
                                If My.Computer.FileSystem.FileExists(fHere) Then
                                    My.Computer.FileSystem.DeleteFile(fHere)
                                End If
                                Try
                                    My.Computer.FileSystem.CopyFile(fName, fHere)
                                Catch ex As Exception

                                End Try

                                Dim sField As String = "field"
                                ' Tabs 0, 1 and 2 map to PictureBox1 to 3 and the columns fldpic1
                                ' to fldpic3.
                                Select Case pnPictures.SelectedIndex
                                    Case 0
                                        ' The preview loads from the file the user picked, not
                                        ' from the copy in the folder.
                                        PictureBox1.Load(fName)
                                        sField = "fldpic1"
                                    Case 1
                                        PictureBox2.Load(fName)
                                        sField = "fldpic2"
                                    Case 2
                                        PictureBox3.Load(fName)
                                        sField = "fldpic3"
                                End Select
                                ' Single quotes are doubled for the SQL literal, e.g. o'neil.jpg
                                ' is stored through 'o''neil.jpg'.
                                strSQL = "update tbltariffnames set " & sField & " = '" & fPic.Replace("'", "''") & "' where fldtariffid = " & CurrentTariff & ";"

                                Dim dbconn As ADODB.Connection = mysql.open
                                Try
                                dbconn.Execute(strSQL)

                                ' The slot number tab index + 1 is the same fldid that btDeletePic
                                ' uses to remove the stored picture.
                                Call addpictodb(dbconn, fName, CurrentTariff, pnPictures.SelectedIndex + 1)
                                Finally
                                    mysql.Close(dbconn)
                                End Try
                            End If
                        End If
                    Else
                        MessageBox.Show("Map voor documenten bestaat niet!. (Algemene instellingen)", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    Dim sFile As String = CM.VirtualUpload
                    Dim dbconn As ADODB.Connection = mysql.open
                    Try
                    ' In virtual mode the uploaded file is stored first, and the picture box is
                    ' then filled by reading the image back from the database.
                    Call addpictodb(dbconn, sFile, CurrentTariff, pnPictures.SelectedIndex + 1)
                    Select Case pnPictures.SelectedIndex
                        Case 0
                            PictureBox1.Image = getpicture(dbconn, CurrentTariff, pnPictures.SelectedIndex + 1)
                        Case 1
                            PictureBox2.Image = getpicture(dbconn, CurrentTariff, pnPictures.SelectedIndex + 1)
                        Case 2
                            PictureBox3.Image = getpicture(dbconn, CurrentTariff, pnPictures.SelectedIndex + 1)
                    End Select
                    Finally
                        mysql.Close(dbconn)
                    End Try
                End If
            End If
        Catch ex As Exception
            ' Errors here are shown in a message box instead of going through mysql.Errorhandler.
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Clears the selected slot in three places: the picture box, the fldpicN name (set to an empty
    ''' string) and the tbltariffpictures row for that slot. The file copied into the pictures
    ''' folder is left in place.
    ''' </summary>
    Private Sub btDeletePic_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeletePic.Click
        If CurrentTariff > 0 Then
            Try
                Dim sField As String = "field"
                Select Case pnPictures.SelectedIndex
                    Case 0
                        sField = "fldpic1"
                        PictureBox1.Image = Nothing
                    Case 1
                        sField = "fldpic2"
                        PictureBox2.Image = Nothing
                    Case 2
                        sField = "fldpic3"
                        PictureBox3.Image = Nothing
                End Select
                Dim dbconn As ADODB.Connection = mysql.open
                Try
                Dim strSQL As String = "update tbltariffnames set " & sField & " = '' where fldtariffid = " & CurrentTariff
                dbconn.Execute(strSQL)

                ' fldid is the slot number, tab index + 1, matching what addpictodb received when
                ' the picture was stored.
                strSQL = "delete from tbltariffpictures where fldtariffid = " & CurrentTariff & " and fldid = " & pnPictures.SelectedIndex + 1 & ";"
                dbconn.Execute(strSQL)
                Finally
                    mysql.Close(dbconn)
                End Try
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try
        End If
    End Sub
End Class
