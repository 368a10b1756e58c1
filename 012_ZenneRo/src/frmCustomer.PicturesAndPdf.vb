' Manages the pictures and PDF documents attached to the current customer, plus the form's
' OK/Cancel and customer save. Pictures come from a file dialog, a webcam or, in VIRTUAL mode, an
' upload. Each picture is either handed to clPictureHandling or written as a file named after the
' id of a freshly inserted tblcpicture row, and LoadPictures refreshes the view afterwards. PDFs
' follow the same insert-first pattern: the tblfilestorage insert id names the file "<id>.pdf",
' and the vsPDF grid row stores that id. OpenPDF, the soft delete and the inline edits read the id
' back from the grid. Failures are reported through mysql.Errorhandler.
Imports JalveRix
Imports ZallaLio
Imports ValdeNia
Imports MelteVik
Imports JalveRix.clGlobal


Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Nothing happens unless a customer is loaded (CurrentCustomer &gt; 0). Outside VIRTUAL mode
    ''' the files chosen in the dialog are stored one by one, and the picture list is reloaded once
    ''' at the end. In VIRTUAL mode a single uploaded file is moved into the database's pictures
    ''' folder instead.
    ''' </summary>
    Private Sub btPictureNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPictureNew.Click
        Try
            If Customer1.CurrentCustomer > 0 Then
                If VIRTUAL = False Then
                    Dim ofd As New OpenFileDialog
                    ' Filter entries come in label|pattern pairs, so the dialog offers three
                    ' choices: jpg, bmp and gif.
                    ofd.Filter = "*.jpg|*.jpg|*.bmp|*.bmp|*.gif|*.gif"
                    ofd.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyPictures
                    ofd.Multiselect = True
                    If ofd.ShowDialog = Windows.Forms.DialogResult.OK Then
                        ' ST3(128) is used as a folder path; when it is empty every selected file
                        ' goes to the database.
                        If ST3(128).Length = 0 Then
                            For Each f As String In ofd.FileNames
                                StorePictureInDatabase(f)
                            Next
                        Else
                            For Each f As String In ofd.FileNames
                                ' The folder is checked per file, so if the configured folder does
                                ' not exist, each file falls back to database storage rather than
                                ' failing.
                                If My.Computer.FileSystem.DirectoryExists(ST3(128)) = True Then
                                    StorePictureOnLocation(f)
                                Else
                                    StorePictureInDatabase(f)
                                End If
                            Next
                        End If

                        LoadPictures()
                    End If
                Else
                    ' virtual pictures
                    If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER & Database & "\pictures") Then My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER & Database & "\pictures")
                    ' Only the extension of the returned path is checked, and the comparison is
                    ' case-insensitive: PHOTO.JPG passes as .jpg. Any other extension is ignored
                    ' without a message.
                    Dim f As String = CM.VirtualUpload
                    Dim ext As String = System.IO.Path.GetExtension(f)
                    If ext.ToLower = ".bmp" Or ext.ToLower = ".jpg" Or ext.ToLower = ".gif" Or ext.ToLower = ".png" Then
                        Dim cn As ADODB.Connection
                        cn = mysql.open
                        ' The row is inserted before the file is moved, because the file name
                        ' depends on the id the insert produces.
                        Dim SQL1 As String = _
                        "insert into tblcpicture (fldid,flddatetime,fldcustomerid,fldindex)values(0,now()," & Customer1.CurrentCustomer & ",0);"
                        cn.Execute(SQL1)
                        ' The id must be read on the same connection as the insert, so it is
                        ' fetched before the connection is closed.
                        Dim iid As Long = mysql.GetInsertID(cn)
                        mysql.Close(cn)
                        ' With id 57 and extension .jpg the target is pic57.jpg inside the
                        ' database's pictures folder.
                        Dim fTo As String = PRESYSFOLDER & Database & "\pictures\pic" & iid & ext
                        ' A leftover file with the same name is removed first, and MoveFile is
                        ' also told to overwrite.
                        If My.Computer.FileSystem.FileExists(fTo) Then My.Computer.FileSystem.DeleteFile(fTo)
                        My.Computer.FileSystem.MoveFile(f, fTo, True)
                        LoadPictures()
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Files larger than 1024*1024 = 1,048,576 bytes are refused with a warning: a file of
    ''' 1,048,577 bytes is rejected, while exactly 1,048,576 is accepted. Accepted files are decoded
    ''' into a Bitmap and passed to SaveBitmapToCustomer. The Using block disposes the bitmap, which
    ''' also releases its hold on the source file.
    ''' </summary>
    Private Sub StorePictureInDatabase(ByVal lfile As String)
        Try
            Dim nfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(lfile)
            Dim s As Long = nfo.Length
            If s > 1024 * 1024 Then ' if larger than 1mb ? do not load
                MessageBox.Show(IIf(_ML, _TL(1018), "Bestand is te groot. De maximale grootte van een bestand is 1mb!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                Using b As Bitmap = New Bitmap(lfile)
                    Dim tmp = New clPictureHandling
                    tmp.SaveBitmapToCustomer(Customer1.CurrentCustomer, b)
                End Using
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' A row is inserted first and its id names the copy in the ST3(128) folder; then the source
    ''' file is deleted. iid is declared outside the Try so the Catch can remove the inserted row
    ''' when a later step fails. If the insert itself failed, iid stays 0 and no delete is
    ''' attempted.
    ''' </summary>
    Private Sub StorePictureOnLocation(lfile As String)
        Dim iid As Long = 0
        Try


            Dim ext As String
            Dim nfo As System.IO.FileInfo = My.Computer.FileSystem.GetFileInfo(lfile)
            ' FileInfo.Extension includes the dot, so id 57 with ".bmp" gives pic57.bmp.
            ext = nfo.Extension
            Dim cn As ADODB.Connection
            cn = mysql.open
            Dim SQL1 As String = _
                        "insert into tblcpicture (fldid,flddatetime,fldcustomerid,fldindex)values(0,now()," & Customer1.CurrentCustomer & ",0);"
            cn.Execute(SQL1)
            iid = mysql.GetInsertID(cn)
            mysql.Close(cn)
            Dim fTo As String = IO.Path.Combine(ST3(128), "pic" & iid & ext)
            If My.Computer.FileSystem.FileExists(fTo) Then My.Computer.FileSystem.DeleteFile(fTo)
            ' The file is copied rather than moved so that a locked source does not stop the
            ' picture from being stored; only the deletion step below can then fail.
            My.Computer.FileSystem.CopyFile(lfile, fTo)
            ' A failed delete of the source only shows a warning. The copy and the database row
            ' are kept, so the picture still counts as stored.
            Try
                My.Computer.FileSystem.DeleteFile(lfile)
            Catch ex As Exception
                MsgBox(lfile & " kon niet verwijderd worden. Bestand is waarschijnlijk geopend.", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation, "Waarschuwing")
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
            If iid > 0 Then
                Dim cnd As ADODB.Connection = mysql.open
                cnd.Execute("delete from tblcpicture where fldid = " & iid & ";")
                mysql.Close(cnd)
            End If
        End Try
    End Sub
    ''' <summary>
    ''' The webcam is offered only when ST1(197) is true; otherwise a warning is shown. GetPhoto may
    ''' return Nothing, in which case nothing is saved, but LoadPictures still runs.
    ''' </summary>
    Private Sub btPictureWebCam_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPictureWebCam.Click
        Try
            If ST1(197) Then
                If Customer1.CurrentCustomer > 0 Then
                    Dim fc As VideoCapture.clVideo = New VideoCapture.clVideo
                    Dim fnaam As Bitmap = fc.GetPhoto
                    If IsNothing(fnaam) = False Then
                        Dim tmp = New clPictureHandling
                        tmp.SaveBitmapToCustomer(Customer1.CurrentCustomer, fnaam)
                        ' The bitmap is disposed explicitly here because it is not in a Using
                        ' block.
                        fnaam.Dispose()
                    End If
                    LoadPictures()
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(1019), "Geen webcam licentie! Contacteer uw systeem administrator."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ' An empty URL box is ignored; otherwise its text is handed to Mainform.openurl as typed.
        If txtURL.Text.Length > 0 Then
            Mainform.openurl(txtURL.Text)
        End If
    End Sub
    Private Sub Customer1_Load(sender As Object, e As EventArgs) Handles Customer1.Load

    End Sub
    ''' <summary>
    ''' Deletion only sets flddeleted = 1, so the row and the PDF file remain on disk. Row 0 is
    ''' excluded by the Row &gt; 0 test. Finally reloads the grid whether or not the update
    ''' succeeded.
    ''' </summary>
    Private Sub btDetelePDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDetelePDF.Click
        If vsPDF.Row > 0 Then
            Dim id As Integer
            id = vsPDF.Item(vsPDF.Row, "id")
            Dim SQL As String = ""
            Try
                SQL = "update tblfilestorage set flddeleted = 1 where fldid = " & id & ";"
                Dim cnn As ADODB.Connection
                cnn = mysql.open
                cnn.Execute(SQL)
                mysql.Close(cnn)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, SQL)
            Finally
                LoadPDF()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Outside VIRTUAL mode the last used folder is remembered under the key "Lastdir" for this
    ''' form, with c:\ as the default. frmpdfinput then supplies type, date and description, and an
    ''' empty description stores nothing. In VIRTUAL mode the uploaded file is used, and an empty
    ''' description is replaced by the file name.
    ''' </summary>
    Private Sub btAddPDF_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAddPDF.Click
        If Not clGlobal.VIRTUAL Then
            Try
                Dim SQL As String

                Dim sNewFilename As String = ""
                OpenFileDialog1.Filter = "*.pdf|*.pdf"
                OpenFileDialog1.InitialDirectory = CM.GetRegister(Me.Name, "Lastdir", "c:\")
                OpenFileDialog1.Multiselect = False
                OpenFileDialog1.FileName = ""
                If OpenFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
                    sNewFilename = OpenFileDialog1.FileName
                    Dim path As String = My.Computer.FileSystem.GetParentPath(sNewFilename)
                    CM.SaveRegister(Me.Name, "Lastdir", path)

                    Dim pdfInput As New frmpdfinput
                    pdfInput.ShowDialog()
                    ' The input form is shown modally, so its fields are read only after it
                    ' returns; blncancel skips storing entirely.
                    If Not pdfInput.blncancel Then
                        Dim ltype As PDFtype = pdfInput.ltype
                        Dim Odt As Date = pdfInput.dtDate
                        Dim Description As String = pdfInput.Description1
                        If Description.Length > 0 Then
                            Dim Description2 As String = ""
                            Dim cn As ADODB.Connection
                            cn = mysql.open
                            ' Backslashes are doubled before quotes are prefixed, so the backslash
                            ' added for a quote is not doubled again: O'Brien\x becomes
                            ' O\'Brien\\x. The date is written as yyyy-MM-dd text, and the PDF
                            ' type is written as its numeric enum value.
                            SQL = "insert into tblfilestorage (fldid,fldcustomerid,flddescription1,flddescription2,flddatetime,flddeleted,fldtype)" & _
                            "values(0," & CurrentCustomer & ",'" & Description.Replace("\", "\\").Replace("'", "\'") & "','" & Description2.Replace("\", "\\").Replace("'", "\'") & _
                            "','" & Format(Odt, "yyyy-MM-dd") & "',0," & ltype & ");"
                            cn.Execute(SQL)
                            Dim insertid As Long = mysql.GetInsertID(cn)
                            mysql.Close(cn)
                            Try
                                Dim fnaam As String = IO.Path.Combine(ST3(128), insertid & ".pdf")
                                ' The grid row is appended only after the move succeeds, so the
                                ' grid gets no entry whose file is missing.
                                My.Computer.FileSystem.MoveFile(sNewFilename, fnaam, True)
                                ' if it fails. try it again
                                vsPDF.Rows.Count += 1
                                Dim tr As Integer = vsPDF.Rows.Count - 1
                                vsPDF.Item(tr, "date") = Odt
                                vsPDF.Item(tr, "description1") = Description
                                vsPDF.Item(tr, "id") = insertid
                                vsPDF.AutoSizeCols()
                            Catch p As Exception
                                ' On a failed move the user chooses. No removes the inserted row
                                ' so no database entry points to a missing file. Yes retries the
                                ' move once, and a second failure also removes the row.
                                If MsgBox("Document staat op!" & vbNewLine & "Opnieuw proberen.", MsgBoxStyle.YesNo Or MsgBoxStyle.Critical, "Waarschuwing") = MsgBoxResult.No Then
                                    ' delete insert
                                    cn = mysql.open
                                    SQL = "delete from tblfilestorage where fldid = " & insertid & ";"
                                    cn.Execute(SQL)
                                    mysql.Close(cn)
                                    MsgBox("Bestand kon niet verplaatst worden!")
                                Else
                                    Try
                                        Dim fnaam As String = IO.Path.Combine(ST3(128), insertid & ".pdf")
                                        My.Computer.FileSystem.MoveFile(sNewFilename, fnaam, True)
                                        ' if it fails. try it again
                                        vsPDF.Rows.Count += 1
                                        Dim tr As Integer = vsPDF.Rows.Count - 1
                                        vsPDF.Item(tr, "date") = Odt
                                        vsPDF.Item(tr, "description1") = Description
                                        vsPDF.Item(tr, "id") = insertid
                                        vsPDF.AutoSizeCols()
                                    Catch t As Exception

                                        cn = mysql.open
                                        SQL = "delete from tblfilestorage where fldid = " & insertid & ";"
                                        cn.Execute(SQL)
                                        mysql.Close(cn)
                                        MsgBox("Bestand kon niet verplaatst worden!")
                                    End Try

                                End If

                            End Try

                        End If
                    End If
                    ' Reached for both a cancelled and a completed input form, so the dialog is
                    ' closed either way.
                    pdfInput.Close()
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        Else
            Try
                ' In VIRTUAL mode PDFs live in a pdfdocs folder under PRESYSFOLDER plus the
                ' database name, created on first use.
                If Not My.Computer.FileSystem.DirectoryExists(PRESYSFOLDER & Database & "\pdfdocs") Then My.Computer.FileSystem.CreateDirectory(PRESYSFOLDER & Database & "\pdfdocs")

                Dim f As String = CM.VirtualUpload
                Dim ext As String = System.IO.Path.GetExtension(f)
                If ext.ToLower = ".pdf" Then
                    Dim pdfinput As New frmpdfinput
                    pdfinput.ShowDialog()
                    If Not pdfinput.blncancel Then
                        Dim ltype As PDFtype = pdfinput.ltype
                        Dim Odt As Date = pdfinput.dtDate
                        Dim Description As String = pdfinput.Description1
                        ' An empty description falls back to the uploaded file name without its
                        ' extension: "contract.pdf" becomes "contract".
                        If Description.Length = 0 Then Description = System.IO.Path.GetFileNameWithoutExtension(f)
                        Dim Description2 As String = ""
                        Dim cn As ADODB.Connection
                        cn = mysql.open
                        Dim SQL As String = "insert into tblfilestorage (fldid,fldcustomerid,flddescription1,flddescription2,flddatetime,flddeleted,fldtype)" & _
                              "values(0," & CurrentCustomer & ",'" & Description.Replace("\", "\\").Replace("'", "\'") & "','" & Description2.Replace("\", "\\").Replace("'", "\'") & _
                              "','" & Format(Odt, "yyyy-MM-dd") & "',0," & ltype & ");"
                        cn.Execute(SQL)
                        Dim insertid As Long = mysql.GetInsertID(cn)
                        mysql.Close(cn)

                        ' As in the other branch, the file is named after the insert id, e.g.
                        ' 57.pdf, which OpenPDF rebuilds later from the grid's id column.
                        Dim fNaam = PRESYSFOLDER & Database & "\pdfdocs\" & insertid & ".pdf"
                        My.Computer.FileSystem.MoveFile(f, fNaam, True)
                        vsPDF.Rows.Count += 1
                        Dim tr As Integer = vsPDF.Rows.Count - 1
                        vsPDF.Item(tr, "date") = Odt
                        vsPDF.Item(tr, "description1") = Description
                        vsPDF.Item(tr, "id") = insertid
                        vsPDF.AutoSizeCols()
                    End If
                Else
                    MessageBox.Show("Bestand is geen *.pdf bestand.")
                End If
            Catch ex As Exception
                ' Unlike the other handlers in this form, the third Errorhandler argument here is
                ' False.
                mysql.Errorhandler(ex.Message, ex.ToString, False)
            End Try
        End If

    End Sub
    ''' <summary>
    ''' The grid id identifies the record, and the edited column's name chooses the field. Columns
    ''' other than description1, description2 and date leave SQL empty, so nothing is written for
    ''' them.
    ''' </summary>
    Private Sub vsPDF_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsPDF.AfterEdit
        Dim SQL As String = ""
        Try
            Dim id As Long = vsPDF.Item(e.Row, "id")
            Dim sField As String = vsPDF.Cols(e.Col).Name

            ' Only the description and date columns are saved. Description values are escaped the
            ' same way as on insert; the date goes as a parameter.
            If sField = "description1" Then
                Dim tmp As String = vsPDF.Item(e.Row, e.Col)
                SQL = "update tblfilestorage set flddescription1 = '" & tmp.Replace("\", "\\").Replace("'", "\'") & "' where fldid = " & id & ";"
            ElseIf sField = "description2" Then
                Dim tmp As String = vsPDF.Item(e.Row, e.Col)
                SQL = "update tblfilestorage set flddescription2 = '" & tmp.Replace("\", "\\").Replace("'", "\'") & "' where fldid = " & id & ";"
            ElseIf sField = "date" Then
                ' Placeholders are filled by position: the date is appended first, then the id.
                ' .Date drops any time part before the value is sent.
                Dim cmd As New ADODB.Command
                cmd.ActiveConnection = mysql.open
                cmd.CommandText = "update tblfilestorage set flddatetime = ? where fldid = ?;"
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDBDate, ADODB.ParameterDirectionEnum.adParamInput, 0, CDate(vsPDF.Item(e.Row, e.Col)).Date))
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, 0, id))
                cmd.Execute()
                mysql.Close(cmd.ActiveConnection)
            End If
            ' The date branch runs its own command and leaves SQL empty, so this exit also keeps
            ' the date update from running twice.
            If SQL.Length = 0 Then Exit Sub
            Dim cnn As ADODB.Connection
            cnn = mysql.open
            cnn.Execute(SQL)
            mysql.Close(cnn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, SQL)
        End Try
    End Sub
    Private Sub vsPDF_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vsPDF.DoubleClick
        ' While description editing is enabled, a double click is left to cell editing and does
        ' not open the document.
        If chkChangeDescription.Checked = False Then OpenPDF()
    End Sub
    Private Sub OpenPDF()
        Try
            If vsPDF.Row > 0 Then
                If Not VIRTUAL Then
                    ' The path is the ST3(128) folder plus "<id>.pdf", e.g. 57.pdf. Process.Start
                    ' opens it with whatever program the shell associates with .pdf.
                    Dim toOpen = IO.Path.Combine(ST3(128), vsPDF.Item(vsPDF.Row, "id") & ".pdf")
                    Process.Start(toOpen)
                Else
                    ' In VIRTUAL mode the file is read from the pdfdocs folder and shown through
                    ' Mainform.mVirtualUI.previewPdf instead of an external program.
                    Dim toPreview As String = PRESYSFOLDER & Database & "\pdfdocs\" & vsPDF.Item(vsPDF.Row, "id") & ".pdf"
                    Mainform.mVirtualUI.previewPdf(toPreview)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    Private Sub btShowPDF_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btShowPDF.Click
        OpenPDF()
    End Sub
    Private Sub chkChangeDescription_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkChangeDescription.CheckedChanged
        ' The checkbox governs both grid editing and, via vsPDF_DoubleClick, whether a double
        ' click opens the PDF.
        If chkChangeDescription.Checked Then
            vsPDF.AllowEditing = True
        Else
            vsPDF.AllowEditing = False
        End If
    End Sub
    Private Sub btmnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnOK.Click
        do_close(True)
    End Sub
    ''' <summary>
    ''' Saving and the GDPR transaction entry share one connection. The entry is written only when
    ''' Customer_Change is set, and the flag is then cleared. MyCode is computed before
    ''' SaveCustomer, so it reflects whether CurrentCustomer was 0 before the save. On error the
    ''' connection is closed only if open had returned one.
    ''' </summary>
    Private Sub DoSaveCustomer()
        Dim cn As ADODB.Connection = Nothing
        Try
            cn = mysql.open
            Dim MyCode As String = IIf(Customer1.CurrentCustomer = 0, "Nieuwe klant", "Gewijzigde gegevens")
            Customer1.SaveCustomer(cn)
            If Customer_Change Then
                CM.UpdateGdprTransactions(cn, CurrentUsername, Customer1.CurrentCustomer, "", "Bewaren klant", MyCode, "Geen", "Klantenfiche", "", "")
            End If
            Customer_Change = False
            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub
    ''' <summary>
    ''' OK and Cancel differ only in the flag passed to do_close.
    ''' </summary>
    Private Sub btmnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnCancel.Click
        do_close(False)
    End Sub
End Class
