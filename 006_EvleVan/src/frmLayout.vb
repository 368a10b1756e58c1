' Manages floor-plan layout pictures: it lists the rows of tbllayouts, shows the selected picture,
' and lets the user add, replace or delete one and print the form. Each toolbar handler opens its
' own connection through mysql, passes it to a worker method (AddLayout, ReloadPicture or
' DeleteLayout), and closes it afterwards. The picture bytes are stored in fldpicturedata, and a
' copy of the file goes into GlobalDir\layouts under a name built by getVersionFilename from the
' file name and fldversion. The selection handler rebuilds that same name to load the image, so
' the stored version and the copied file name must stay in step.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmLayout
    ''' <summary>
    ''' Shared by every handler to open and close connections and to report exceptions.
    ''' </summary>
    Dim mysql As New clMySQL
    Dim cm As New clCommon

    Private Sub Translate()
        Try
            ' Captions are replaced only when _ML is set; otherwise the controls keep the text
            ' they already have.
            If _ML Then
                Me.Text = _TL(2677)
                ToolStripButton1.ToolTipText = _TL(2678)
                mnbtdelete.ToolTipText = _TL(2679)
                mnbtReload.ToolTipText = _TL(2680)
                mnbtPrint.ToolTipText = _TL(2681)
                mnbtPreview.ToolTipText = _TL(2682)
                btok.Text = _TL(2683)
                btCancel.Text = _TL(2684)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    Private Sub AddLayout(ByVal dbconn As ADODB.Connection)
        Try
            Dim path As String = ""
            Dim Layoutname As String = ""
            Dim ext As String
            Dim filename As String
            Dim pictureid As Integer
            Dim rs As ADODB.Recordset


            ' InputBox returns an empty string when the user cancels, so a cancelled prompt skips
            ' the rest of the method.
            Layoutname = InputBox(IIf(_ML, _TL(2685), "Layoutnaam:"), IIf(_ML, _TL(2686), "Ingave van een nieuw grondplan!"), "")
            If Layoutname.Length > 0 Then
                ' Outside VIRTUAL mode a file dialog picks the picture, and cancelling leaves path
                ' empty. In VIRTUAL mode the upload's extension is checked instead, and any file
                ' other than jpg, png or bmp clears path.
                If Not VIRTUAL Then

                    Me.OpenFileDialog1.Filter = "Picture files|*.bmp;*.jpg;*.png"

                    If Not OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                        path = OpenFileDialog1.FileName
                    End If
                Else
                    path = cm.VirtualUpload()
                    ext = My.Computer.FileSystem.GetFileInfo(path).Extension
                    ' Extension includes the leading dot, so an upload named plan.PNG yields
                    ' ".PNG", which is lowercased to ".png" and accepted.
                    If (ext.ToLower <> ".jpg") And (ext.ToLower <> "jpg") And (ext.ToLower <> ".png") And (ext.ToLower <> "png") And (ext.ToLower <> ".bmp") And (ext.ToLower <> "bmp") Then path = ""
                End If
                If path <> "" Then
                    filename = IO.Path.GetFileName(path)

                    rs = New ADODB.Recordset
                    ' Backslashes and single quotes in the name are escaped so it can sit inside
                    ' the quoted literal. Cursor type 2 and lock type 3 (dynamic, optimistic) give
                    ' an updatable recordset, so the same recordset can both test for the name and
                    ' insert the row.
                    rs.Open(" SELECT * from tbllayouts where fldlayoutname = '" & Layoutname.Replace("\", "\\").Replace("'", "\'") & "';", dbconn, 2, 3)
                    ' A new row is added only when no layout with exactly this name exists; a
                    ' duplicate name shows a message and nothing is stored.
                    If rs.EOF Then
                        rs.AddNew()
                        rs.Fields("fldlayoutname").Value = Layoutname
                        ' A new layout starts at version 1, and the copied file below uses the
                        ' same version so the selection handler can find it.
                        rs.Fields("fldversion").Value = 1
                        rs.Fields("fldfilename").Value = filename
                        Dim objStream As New ADODB.Stream
                        objStream.Type = 1    ' set to binary file
                        objStream.Open()
                        objStream.LoadFromFile(path)
                        rs.Fields("fldpicturedata").Value = objStream.Read()
                        objStream.Close()
                        objStream = Nothing
                        rs.Update()
                        ' The id is read back only after Update has written the row, so the list
                        ' item carries the key that DeleteLayout and ReloadPicture later use.
                        pictureid = rs.Fields("fldlayoutid").Value
                        rs.Close()
                        lstlayout.Items.Add(New clsLibrary.cllayout(pictureid, Layoutname, filename, 1))
                        Dim clsetup As New clSetup
                        My.Computer.FileSystem.CopyFile(path, IO.Path.Combine(GlobalDir, "layouts", clsetup.getVersionFilename(filename, 1)), True)
                        ' Selecting the new item raises SelectedIndexChanged, which loads the
                        ' image from the file copied just above; the copy has to come first.
                        lstlayout.SelectedIndex = lstlayout.Items.Count - 1
                    Else
                        MsgBox(IIf(_ML, _TL(2687), "Naam bestaat reeds!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    End If

                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmLayout_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Re-merges the form's toolbar whenever the client size changes, passing the current
        ' window state.
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmLayout_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge into the main form's toolstrip so this form's buttons do not stay there
        ' after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmLayout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbconn As ADODB.Connection
        Dim rs As ADODB.Recordset
        Dim query As String

        Try
            If VIRTUAL Then mnbtPreview.Visible = False
            Call Translate()
            dbconn = mysql.open("", "", "", "", True)

            query = " select fldlayoutid,fldlayoutname,fldfilename,fldversion from tbllayouts order by fldlayoutname;"
            rs = New ADODB.Recordset
            ' Cursor type 0 and lock type 1 (forward-only, read-only) are enough for a single pass
            ' that fills the list ordered by name.
            rs.Open(query, dbconn, 0, 1)
            While Not rs.EOF
                lstlayout.Items.Add(New clsLibrary.cllayout(rs.Fields("fldlayoutid").Value, rs.Fields("fldlayoutname").Value, rs.Fields("fldfilename").Value, rs.Fields("fldversion").Value))
                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(dbconn)
            ' Selecting the first item shows its picture through the selection handler; an empty
            ' table leaves the list with no selection.
            If lstlayout.Items.Count > 0 Then lstlayout.SelectedIndex = 0
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub lstlayout_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstlayout.SelectedIndexChanged
        Try
            Dim layout As clsLibrary.cllayout
            layout = lstlayout.SelectedItem
            If Not IsNothing(layout) Then
                Dim clsetup As New clSetup
                ' The file name is rebuilt from the item's file name and version, so it must match
                ' the copy made by AddLayout or ReloadPicture.
                pblayout.Load(IO.Path.Combine(GlobalDir, "layouts", clsetup.getVersionFilename(layout.getFilename(), CInt(layout.getversion()))))
            Else
                ' A cleared selection (for example, index -1 set by ReloadPicture) empties the
                ' picture box.
                pblayout.Image = Nothing
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            ' AddLayout catches its own exceptions, so the connection is still closed when adding
            ' fails.
            AddLayout(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub DeleteLayout(ByVal dbconn As ADODB.Connection)
        Dim layout As clsLibrary.cllayout
        Try
            If lstlayout.SelectedIndex > -1 Then
                If MsgBox(IIf(_ML, _TL(2688), "Layout verwijderen?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, Me.Text) = MsgBoxResult.Yes Then
                    layout = lstlayout.SelectedItem
                    ' Rows in tblobjects that point at this layout are reset to 0 before the
                    ' layout row is deleted.
                    dbconn.Execute(" UPDATe tblobjects set fldlayoutid = 0 WHERE fldlayoutid = " & layout.GetID() & ";")
                    dbconn.Execute("delete from tbllayouts where fldlayoutid = " & layout.GetID() & ";")
                    lstlayout.Items.Remove(layout)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub


    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Me.Close()
    End Sub

    Private Sub mnbtdelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtdelete.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            DeleteLayout(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ReloadPicture(ByVal dbconn As ADODB.Connection)
        Try
            Dim path As String
            Dim ext As String
            Dim filename As String
            Dim rs As ADODB.Recordset
            Dim layout As clsLibrary.cllayout

            If lstlayout.SelectedIndex > -1 Then
                path = ""
                If VIRTUAL Then
                    path = cm.VirtualUpload()
                    ext = My.Computer.FileSystem.GetFileInfo(path).Extension
                    If (ext.ToLower <> ".jpg") And (ext.ToLower <> "jpg") And (ext.ToLower <> ".png") And (ext.ToLower <> "png") And (ext.ToLower <> ".bmp") And (ext.ToLower <> "bmp") Then path = ""

                Else
                    ' This dialog accepts more picture types (gif, wmf, tiff) than the one in
                    ' AddLayout; VIRTUAL uploads are still limited to jpg, png and bmp.
                    Me.OpenFileDialog1.Filter = "Picture files|*.bmp;*.gif;*.jpg;*.wmf;*.png;*.tiff"

                    If Not OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.Cancel Then path = OpenFileDialog1.FileName
                End If
                If path.Length > 0 Then
                    layout = lstlayout.SelectedItem
                    filename = IO.Path.GetFileName(path)

                    rs = New ADODB.Recordset
                    ' The row is fetched again by id with an updatable cursor so the new picture,
                    ' version and file name can be written back in a single Update.
                    rs.Open(" SELECT * from tbllayouts where fldlayoutid = " & layout.GetID & ";", dbconn, 2, 3)
                    If Not rs.EOF Then
                        Dim objStream As New ADODB.Stream
                        objStream.Type = 1    ' set to binary file
                        objStream.Open()
                        objStream.LoadFromFile(path)
                        rs.Fields("fldpicturedata").Value = objStream.Read()
                        objStream.Close()
                        ' The version is taken from the stored row and raised by one. For example,
                        ' version 3 becomes 4 and the file is copied under
                        ' getVersionFilename(filename, 4), so the earlier copies keep their names.
                        Dim ver As Integer = rs.Fields("fldversion").Value
                        ver = ver + 1
                        rs.Fields("fldversion").Value = ver
                        rs.Fields("fldfilename").Value = filename
                        rs.Update()
                        Dim clsetup As New clSetup
                        My.Computer.FileSystem.CopyFile(path, IO.Path.Combine(GlobalDir, "layouts", clsetup.getVersionFilename(filename, ver)), True)
                        ' Clearing the selection empties the picture box through the selection
                        ' handler.
                        lstlayout.SelectedIndex = -1

                    End If
                    rs.Close()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnbtReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtReload.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            ReloadPicture(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub mnbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        Dim print As New clPrintPreview
        ' Print and preview differ only in the second argument passed to PrintForm; preview is
        ' hidden in VIRTUAL mode by the Load handler.
        print.PrintForm(Me, False)
    End Sub

    Private Sub mnbtPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPreview.Click
        Dim print As New clPrintPreview
        print.PrintForm(Me, True)
    End Sub
End Class
