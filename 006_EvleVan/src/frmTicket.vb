' Edits the ticket printing settings for the current terminal: the printer name, the command
' folder, the cut and drawer options, a list of header and footer lines, and a logo picture. On
' load, the controls are filled from the ST1 and ST3 settings arrays. Over one connection, the
' vsHeader and vsFooter grids are then filled from tblpos, and the logo is filled from tblpictures
' through a local Logo.bmp. Save and OK write the settings first and then replace every tblpos row
' from both grids, each on its own connection. The Align array links a grid's alignment text to
' the stored value 0, 1 or 2, so loading and saving both depend on its order.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmTicket
    'local declarations
    Private mysql As New clMySQL    'class used for limiting mysql code
    ''' <summary>
    ''' The index is the stored fldalignment value: 0, 1 and 2 map to these three texts in this
    ''' order, and the combo lists and SaveHeaderFooter rely on the same order. When _ML is set, the
    ''' _TL texts replace the built-in ones.
    ''' </summary>
    Dim Align() As String = New String() {IIf(_ML, _TL(3040), "links"),
                                            IIf(_ML, _TL(3041), "gecentreerd"),
                                            IIf(_ML, _TL(3042), "rechts")}
    Dim cm As New clCommon
    ''' <summary>
    ''' Only does anything when _ML is set; otherwise the designer texts stay. Grid captions are
    ''' looked up by column key, so the keys text, bold, underline, width and algin must match the
    ''' grid's keys exactly.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(3017)
                btSave.ToolTipText = _TL(3018)
                btPrint.ToolTipText = _TL(3019)
                Label1.Text = _TL(3020)
                Label8.Text = _TL(3021)
                Label2.Text = _TL(3022)
                chkCut.Text = _TL(3023)
                chkDrawer1.Text = _TL(3024)
                chkDrawer2.Text = _TL(3025)
                Label5.Text = _TL(3026)
                Label7.Text = _TL(3027)
                Label3.Text = _TL(3028)
                Label6.Text = _TL(3029)
                btLoadLogo.Text = _TL(3030)
                btDeleteLogo.Text = _TL(3031)
                Label4.Text = _TL(3032)
                btok.Text = _TL(3038)
                btcancel.Text = _TL(3039)
                vsHeader.Cols("text").Caption = _TL(3033)
                vsHeader.Cols("bold").Caption = _TL(3034)
                vsHeader.Cols("underline").Caption = _TL(3035)
                vsHeader.Cols("width").Caption = _TL(3036)
                vsHeader.Cols("algin").Caption = _TL(3037)
                vsFooter.Cols("text").Caption = _TL(3033)
                vsFooter.Cols("bold").Caption = _TL(3034)
                vsFooter.Cols("underline").Caption = _TL(3035)
                vsFooter.Cols("width").Caption = _TL(3036)
                vsFooter.Cols("algin").Caption = _TL(3037)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Fills vsHeader from tblpos rows with fldtype 1 and vsFooter from rows with fldtype 2, both
    ''' in fldsort order, one record per grid row starting at row 1. Columns 1 to 5 take the
    ''' description, bold, underline, wide and alignment text.
    ''' </summary>
    Private Sub LoadHeaderFooter(ByVal dbconn As ADODB.Connection)
        Try
            Dim rs As New ADODB.Recordset
            Dim i As Integer
            ' Add-new is off while filling, so the row count set below is exactly the record count
            ' plus row 0. It is switched back on at the end to give the user an empty entry row.
            ' Redraw is off so the grid does not repaint for every cell.
            vsHeader.AllowAddNew = False
            vsFooter.AllowAddNew = False
            vsHeader.Redraw = False
            vsFooter.Redraw = False
            rs.Open(" SELECT * FROM tblpos where fldtype = 1 ORDER BY fldsort;", dbconn, _
                          ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 holds the column captions, so the records go into rows 1 to RecordCount.
            vsHeader.Rows.Count = rs.RecordCount + 1
            i = 1
            Do While Not rs.EOF
                vsHeader.Item(i, 1) = rs.Fields("flddescription").Value
                vsHeader.Item(i, 2) = CBool(rs.Fields("fldbold").Value)
                vsHeader.Item(i, 3) = CBool(rs.Fields("fldunderline").Value)
                vsHeader.Item(i, 4) = CBool(rs.Fields("fldwide").Value)
                ' fldalignment indexes Align directly, so a stored 2 shows Align(2). A value
                ' outside 0 to 2 raises an exception and ends the load in the handler below.
                vsHeader.Item(i, 5) = Align(CInt(rs.Fields("fldalignment").Value))

                i = i + 1
                rs.MoveNext()
            Loop
            rs.Close()
            ' The footer query uses a fresh recordset after the header one is closed.
            rs = New ADODB.Recordset
            rs.Open(" SELECT * FROM tblpos where fldtype = 2 ORDER BY fldsort;", dbconn, _
                          ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            vsFooter.Rows.Count = rs.RecordCount + 1
            i = 1
            Do While Not rs.EOF
                vsFooter.Item(i, 1) = rs.Fields("flddescription").Value
                vsFooter.Item(i, 2) = CBool(rs.Fields("fldbold").Value)
                vsFooter.Item(i, 3) = CBool(rs.Fields("fldunderline").Value)
                vsFooter.Item(i, 4) = CBool(rs.Fields("fldwide").Value)
                vsFooter.Item(i, 5) = Align(CInt(rs.Fields("fldalignment").Value))

                i = i + 1
                rs.MoveNext()
            Loop
            rs.Close()
            vsHeader.AutoSizeCols(1)
            vsFooter.AutoSizeCols(1)
            vsHeader.AllowAddNew = True
            vsFooter.AllowAddNew = True
            vsHeader.Redraw = True
            vsFooter.Redraw = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds tblpos from both grids. Every row with non-empty text becomes one tuple (type,
    ''' sort, text, bold, underline, wide, alignment) in a single INSERT, which runs after all
    ''' existing rows are deleted.
    ''' </summary>
    Private Sub SaveHeaderFooter(ByVal dbconn As ADODB.Connection)
        Try
            ' With add-new off, Rows.Count - 1 covers only the real rows and not the empty entry
            ' row.
            vsHeader.AllowAddNew = False
            vsFooter.AllowAddNew = False
            Dim cmd As String = ""
            Dim i As Integer = 1
            'header
            For i = 1 To vsHeader.Rows.Count - 1
                ' Rows with empty text are skipped, but fldsort still takes the grid row index.
                ' Filled rows 1 and 3 therefore store sort values 1 and 3, and the next load
                ' places them in rows 1 and 2.
                If Len(CStr(vsHeader.Item(i, 1))) > 0 Then
                    ' Tuples are joined with commas, and the footer loop keeps appending to the
                    ' same cmd.
                    If cmd.Length > 0 Then cmd += ","
                    ' Wide holds the alignment code here: Align(1) gives 1, Align(2) gives 2, and
                    ' Align(0) or any other text gives 0.
                    Dim Wide As String = "0"
                    If vsHeader.Item(i, 5) = Align(1) Then
                        Wide = "1"
                    ElseIf vsHeader.Item(i, 5) = Align(2) Then
                        Wide = "2"
                    End If
                    ' Check cells that were never ticked can hold Nothing; setting them to False
                    ' makes every flag be written as 0 or 1.
                    If vsHeader.Item(i, 2) Is Nothing Then vsHeader.Item(i, 2) = False
                    If vsHeader.Item(i, 3) Is Nothing Then vsHeader.Item(i, 3) = False
                    If vsHeader.Item(i, 4) Is Nothing Then vsHeader.Item(i, 4) = False
                    ' Backslashes are doubled before quotes are escaped, so the text a'b\ becomes
                    ' a\'b\\ and the backslash added for the quote is not doubled again.
                    ' Convert.ToByte turns True into 1 and False into 0.
                    cmd += "(1," & i & ",'" & CStr(vsHeader.Item(i, 1)).Replace("\", "\\").Replace("'", "\'") & "'," & Trim(Str(Convert.ToByte(vsHeader.Item(i, 2)))) & "," & Trim(Str(Convert.ToByte(vsHeader.Item(i, 3)))) & "," & Trim(Str(Convert.ToByte(vsHeader.Item(i, 4))) & "," & Wide & ")")
                End If
            Next
            'footer
            For i = 1 To vsFooter.Rows.Count - 1
                If Len(CStr(vsFooter.Item(i, 1))) > 0 Then
                    If cmd.Length > 0 Then cmd += ","
                    Dim wide As String = "0"
                    If vsFooter.Item(i, 5) = Align(1) Then
                        wide = "1"
                    ElseIf vsFooter.Item(i, 5) = Align(2) Then
                        wide = "2"
                    End If
                    If vsFooter.Item(i, 2) Is Nothing Then vsFooter.Item(i, 2) = False
                    If vsFooter.Item(i, 3) Is Nothing Then vsFooter.Item(i, 3) = False
                    If vsFooter.Item(i, 4) Is Nothing Then vsFooter.Item(i, 4) = False
                    ' Builds the same tuple as the header but with type 2. The flags are appended
                    ' without Str and Trim, which also yields 0 or 1.
                    cmd += "(2," & i & ",'" & CStr(vsFooter.Item(i, 1)).Replace("\", "\\").Replace("'", "\'") & "'," & Convert.ToByte(vsFooter.Item(i, 2)) & "," & Convert.ToByte(vsFooter.Item(i, 3)) & "," & Convert.ToByte(vsFooter.Item(i, 4)) & "," & wide & ")"
                End If
            Next
            cmd = " insert into tblpos (fldtype,fldsort,flddescription,fldbold,fldunderline,fldwide,fldalignment)values" & cmd + ";"
            ' The delete runs before the insert, so after a save the two grids together form the
            ' whole content of tblpos.
            dbconn.Execute(" DELETE FROM tblpos;")
            dbconn.Execute(cmd)
            vsHeader.AllowAddNew = True
            vsFooter.AllowAddNew = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub LoadLogo(ByVal dbconn As ADODB.Connection)
        Try
            ' Logo.bmp in GlobalDir's tickets folder is the local copy of the logo. The same path
            ' is built in the delete and load handlers and must stay the same in all three places.
            Dim Settingsdir As String = IO.Path.Combine(GlobalDir, "tickets")
            Dim logofile As String
            If My.Computer.FileSystem.DirectoryExists(Settingsdir) = False Then
                My.Computer.FileSystem.CreateDirectory(Settingsdir)
            End If
            logofile = IO.Path.Combine(Settingsdir, "Logo.bmp")
            Dim rs As New ADODB.Recordset
            ' DBPictures.TicketLogo selects the logo row.
            rs.Open(" SELECT * from tblpictures WHERE fldpictureid = " & DBPictures.TicketLogo & ";", dbconn, _
                          ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' When a row exists, its fldpicture bytes overwrite Logo.bmp. When none exists, any
            ' Logo.bmp already on disk is kept and is still shown below.
            If Not rs.EOF Then
                Dim ImgStream As New ADODB.Stream
                ImgStream.Type = ADODB.StreamTypeEnum.adTypeBinary
                ImgStream.Open()
                ImgStream.Write(rs.Fields("fldpicture").Value)
                ImgStream.SaveToFile(logofile, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
                ImgStream.Close()
            End If
            rs.Close()
            If My.Computer.FileSystem.FileExists(logofile) = True Then
                picLogo.Load(logofile)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' On each client-size change, passes the window state and this form's toolbar to
    ''' cm.MergeToolbar.
    ''' </summary>
    Private Sub frmTicket_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmTicket_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's buttons back out of Mainform.toolstrip so they do not stay there after
        ' the form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Translate runs before the combo lists are built from Align. The ST values fill the controls
    ''' before the database reads, and one connection serves both loaders before it is closed here.
    ''' </summary>
    Private Sub frmTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbconn As ADODB.Connection
        Try
            Translate()
            ' Combo list items are separated by pipes, which gives column 5 the three Align texts
            ' as its choices.
            vsHeader.Cols(5).ComboList = Align(0) & "|" & Align(1) & "|" & Align(2)
            vsFooter.Cols(5).ComboList = Align(0) & "|" & Align(1) & "|" & Align(2)
            txtPosPrinter.Text = ST3(106)
            txtCommandfolder.Text = ST3(119)
            ' A leading zero is not octal in Visual Basic, so 078 and 079 are the setting ids 78
            ' and 79.
            chkCut.Checked = ST1(132)
            chkDrawer1.Checked = ST1(078)
            chkDrawer2.Checked = ST1(079)
            chkExternalPosDriver.Checked = ST1(242)
            chkReleasePrinter.Checked = ST1(250)
            dbconn = mysql.open("", "", "", "", True)
            LoadHeaderFooter(dbconn)
            LoadLogo(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Copies the control values into ST1 and ST3 first, so the in-memory settings match what is
    ''' written. Each table then gets one REPLACE INTO with a tuple of intTerminal, setting id and
    ''' value.
    ''' </summary>
    Private Sub SaveValues(ByVal dbconn As ADODB.Connection)
        Try
            ST1(132) = chkCut.Checked
            ST1(078) = chkDrawer1.Checked
            ST1(079) = chkDrawer2.Checked
            ST1(242) = chkExternalPosDriver.Checked
            ST3(106) = txtPosPrinter.Text
            ST3(119) = txtCommandfolder.Text
            ST1(250) = chkReleasePrinter.Checked
            Dim cmd As String = " replace into tblsettings1 (fldterminal,fldid,fldvalue) values "
            ' Booleans are concatenated as the text True or False, so a tuple reads like
            ' (terminal,78,True).
            cmd += "(" & intTerminal & "," & 132 & "," & ST1(132) & ")"
            cmd += ",(" & intTerminal & "," & 078 & "," & ST1(078) & ")"
            cmd += ",(" & intTerminal & "," & 079 & "," & ST1(079) & ")"
            cmd += ",(" & intTerminal & "," & 242 & "," & ST1(242) & ")"
            cmd += ",(" & intTerminal & "," & 250 & "," & ST1(250) & ");"
            dbconn.Execute(cmd)
            cmd = " replace into tblsettings3 (fldterminal,fldid,fldvalue) values "
            ' Text values use the same backslash-then-quote escaping as the tblpos texts.
            cmd += "(" & intTerminal & "," & 106 & ",'" & ST3(106).Replace("\", "\\").Replace("'", "\'") & "')"
            cmd += ",(" & intTerminal & "," & 119 & ",'" & ST3(119).Replace("\", "\\").Replace("'", "\'") & "');"
            dbconn.Execute(cmd)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Performs the same two steps as btSave on a connection that the caller opens and closes: the
    ''' settings first, then the header and footer.
    ''' </summary>
    Private Sub save(ByVal dbconn As ADODB.Connection)
        Try
            SaveValues(dbconn)
            SaveHeaderFooter(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Clears the shown logo, the tblpictures row and the local Logo.bmp. Removing the file matters
    ''' because LoadLogo shows any Logo.bmp on disk even when no database row exists.
    ''' </summary>
    Private Sub btDeleteLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDeleteLogo.Click
        Try
            If MessageBox.Show(IIf(_ML, _TL(3043), "Logo verwijderen?"),
                                            IIf(_ML, _TL(17), "Waarschuwing"),
                                            MessageBoxButtons.YesNo,
                                            MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                picLogo.Image = Nothing
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                dbconn.Execute("DELETE FROM tblpictures where fldpictureid = " & DBPictures.TicketLogo & ";")
                mysql.Close(dbconn)
                Dim Settingsdir As String = IO.Path.Combine(GlobalDir, "tickets")
                Dim logofile As String
                If My.Computer.FileSystem.DirectoryExists(Settingsdir) = False Then
                    My.Computer.FileSystem.CreateDirectory(Settingsdir)
                End If
                logofile = IO.Path.Combine(Settingsdir, "Logo.bmp")
                If My.Computer.FileSystem.FileExists(logofile) = True Then
                    My.Computer.FileSystem.DeleteFile(logofile)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The filter only lists .bmp files. The chosen file is first copied over the local Logo.bmp,
    ''' and it is that copy, not the original, that is stored in the database and shown.
    ''' </summary>
    Private Sub btLoadLogo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btLoadLogo.Click
        Try
            OpenFileDialog1.Filter = "*.bmp|*.bmp"
            OpenFileDialog1.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
            If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim Settingsdir As String = IO.Path.Combine(GlobalDir, "tickets")
                Dim logofile As String
                If My.Computer.FileSystem.DirectoryExists(Settingsdir) = False Then
                    My.Computer.FileSystem.CreateDirectory(Settingsdir)
                End If
                logofile = IO.Path.Combine(Settingsdir, "Logo.bmp")
                My.Computer.FileSystem.CopyFile(OpenFileDialog1.FileName, logofile, True)

                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim rs As New ADODB.Recordset
                ' A dynamic cursor with optimistic locking lets this recordset add or change the
                ' row and write it back with Update.
                rs.Open(" SELECT * from tblpictures WHERE fldpictureid = " & DBPictures.TicketLogo & ";", dbconn, _
                           ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                ' When there is no logo row yet, a new one is added with id TicketLogo, height and
                ' width 0 and the file name logo.bmp.
                If rs.EOF Then
                    rs.AddNew()
                    rs.Fields("fldpictureid").Value = DBPictures.TicketLogo
                    rs.Fields("fldheight").Value = 0
                    rs.Fields("fldwidth").Value = 0
                    rs.Fields("fldfilename").Value = "logo.bmp"
                End If
                Dim ImgStream As New ADODB.Stream
                ImgStream.Type = ADODB.StreamTypeEnum.adTypeBinary
                ImgStream.Open()
                ' The stream reads the whole file, and Read hands all of its bytes to fldpicture.
                ImgStream.LoadFromFile(logofile)
                rs.Fields("fldpicture").Value = ImgStream.Read
                ImgStream.Close()
                rs.Update()
                rs.Close()
                picLogo.Load(logofile)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the form open; the settings are written before the header and footer, on one
    ''' connection.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            SaveHeaderFooter(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves in the same order as btSave, then closes the form.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            SaveValues(dbconn)
            SaveHeaderFooter(dbconn)
            mysql.Close(dbconn)
            Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Re-fits the columns after each edit with the same call LoadHeaderFooter makes after filling.
    ''' </summary>
    Private Sub vsHeader_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsHeader.AfterEdit
        vsHeader.AutoSizeCols(1)
    End Sub

    Private Sub vsFooter_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsFooter.AfterEdit
        vsFooter.AutoSizeCols(1)
    End Sub

    ''' <summary>
    ''' Opens a connection for clPrintPreview.TicketHeaderFooterTest and closes it after the call
    ''' returns.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Try
            Dim pv As New clPrintPreview
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            pv.TicketHeaderFooterTest(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Only fills txtCommandfolder; the folder reaches ST3(119) and tblsettings3 when the form is
    ''' saved.
    ''' </summary>
    Private Sub btgetfolder_Click(sender As System.Object, e As System.EventArgs) Handles btgetfolder.Click
        Try
            Dim folderDlg As New System.Windows.Forms.FolderBrowserDialog
            folderDlg.ShowNewFolderButton = True
            If folderDlg.ShowDialog() = DialogResult.OK Then
                txtCommandfolder.Text = folderDlg.SelectedPath
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub Label2_Click(sender As System.Object, e As System.EventArgs) Handles Label2.Click

    End Sub
End Class
