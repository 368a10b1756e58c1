' Saves and resets the content of the form's textControl1 editor, choosing the destination by
' eType. Normal and Simple documents go through FileHandler1, or, in virtual mode, to a
' timestamped local file that is passed to Mainform.downloadfile. Setup documents are written to
' disk as WordprocessingML and stored in tbldefaultletters along with the HTML from htmlbase64.
' Merge and View documents become versioned rows in tblcustomerletters. FileNew calls FileSave
' when the user chooses to keep unsaved changes, then checks FileHandler1.DocumentDirty to decide
' whether to clear the editor.
Imports JalveRix
Imports TXTextControl
Imports System.IO

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Only the Setup, Merge and View paths set FileHandler1.DocumentDirty to False, and only after
    ''' the database row has been handled. An exception partway through leaves it True, which is
    ''' what FileNew checks.
    ''' </summary>
    Sub FileSave(ByVal dbconn As ADODB.Connection)

        ' Holds a progress marker that is raised step by step and passed to the error handler, so
        ' a failure report shows the last step reached.
        Dim blnSuccess As Integer = 0
        Dim sExtra As String = ""

        Try
            If eType = Enums.EditorType.Normal Or eType = Enums.EditorType.Simple Then
                If Not JalveRix.clGlobal.VIRTUAL Then
                    blnSuccess = 1
                    FileHandler1.FileSave()
                    If FileHandler1.DocumentFileName <> "" Then
                        Me.Text = FileHandler1.DocumentFileName
                    End If
                Else
                    Dim sLocalFile As String
                    ' The name is "presys" followed by a fourteen-digit timestamp accurate to the
                    ' second, so two saves within the same second would produce the same name.
                    sLocalFile = "presys" & Format(Now, "yyyyMMddHHmmss") & ".doc"
                    ' The tmpdocs folder under the database's folder is created on demand, so the
                    ' Save below never targets a missing directory.
                    If Not My.Computer.FileSystem.DirectoryExists(JalveRix.clGlobal.PRESYSFOLDER & JalveRix.clGlobal.Database & "\tmpdocs") Then
                        My.Computer.FileSystem.CreateDirectory(JalveRix.clGlobal.PRESYSFOLDER & JalveRix.clGlobal.Database & "\tmpdocs")
                    End If
                    sLocalFile = JalveRix.clGlobal.PRESYSFOLDER & JalveRix.clGlobal.Database & "\tmpdocs\" & sLocalFile
                    Me.textControl1.Save(sLocalFile, TXTextControl.StreamType.WordprocessingML)
                    JalveRix.clGlobal.Mainform.downloadfile(sLocalFile)
                End If

            ElseIf eType = Enums.EditorType.Setup Then
                blnSuccess = 1
                Dim sLetter As String
                ' The HTML is built before the branch on Currentdocument, so both updated and
                ' newly created letters receive it. Building it also wipes and refills the
                ' converthtml folder.
                sLetter = htmlbase64()

                If Not (Me.Currentdocument Is Nothing) Then

                    blnSuccess = 2

                    ' The version is raised before the file path is derived, so each save writes a
                    ' new file named by the letter id and the new version.
                    Me.Currentdocument.IncreaseVersion()

                    'insert tbldefaultletters
                    Dim lDoc As New Local
                    Dim sFile As String
                    sFile = lDoc.DefaultDocument(Me.Currentdocument.GetID, Me.Currentdocument.getVersion)
                    blnSuccess = 3
                    ' PrepareDocument(True) and PrepareDocument(False) surround the save, so the
                    ' editor returns to its previous state afterwards.
                    PrepareDocument(True)
                    blnSuccess = 4
                    Me.textControl1.Save(sFile, TXTextControl.StreamType.WordprocessingML)
                    PrepareDocument(False)

                    Dim rs As New ADODB.Recordset
                    blnSuccess = 5
                    ' The ADO arguments 2 and 3 select a dynamic cursor with optimistic locking,
                    ' which lets the matched row be edited and written back with Update.
                    rs.Open(" SELECT * from tbldefaultletters" & _
                            " where fldletterid = " & Me.Currentdocument.GetID & ";", dbconn, 2, 3)

                    ' If no row matches the id, the file stays on disk but the table is not
                    ' changed.
                    If Not rs.EOF Then
                        blnSuccess = 6
                        Dim st As New ADODB.Stream
                        ' Type 1 makes the stream binary, so Read returns the whole saved file as
                        ' bytes for the fldletter column.
                        st.Type = 1
                        st.Open()
                        blnSuccess = 7
                        st.LoadFromFile(sFile)

                        rs.Fields("fldletter").Value = st.Read()
                        st.Close()
                        st = Nothing
                        blnSuccess = 8
                        rs.Fields("fldversion").Value = Me.Currentdocument.getVersion
                        ' The recordset field takes the HTML as it is; no SQL escaping is needed
                        ' here.
                        rs.Fields("fldhtml").Value = sLetter
                        rs.Update()
                    End If

                    rs.Close()
                    blnSuccess = 9
                    Me.FileHandler1.DocumentDirty = False
                    blnSuccess = 10
                Else
                    blnSuccess = 11
                    Dim narrativegroupcontrol As New frmDefault
                    blnSuccess = 12
                    ' A letter that has no current document is treated as a Save As. The dialog
                    ' supplies the description, language, category and version of the new letter.
                    narrativegroupcontrol.Getdocuments(dbconn, My.Settings.LastDocumentLanguage, JalveRix.clGlobal.DocumentAction.SaveAS)
                    blnSuccess = 13
                    If (narrativegroupcontrol.ShowDialog() = System.Windows.Forms.DialogResult.OK) Then

                        blnSuccess = 14
                        Me.Currentdocument = narrativegroupcontrol.lResult
                        blnSuccess = 15
                        Me.Currentdocument.IncreaseVersion()
                        blnSuccess = 16
                        ' fldletterid is sent as 0 and the real id is read back afterwards.
                        ' Backslashes and single quotes in the description and HTML get a
                        ' backslash prefix so they stay inside the quoted literals.
                        dbconn.Execute("insert into tbldefaultletters" & _
                                                                 " (fldletterid,fldlanguageid,fldlettername,fldtype,fldversion,fldcategoryid,fldhtml)" & _
                                                                  "values(0," & Me.Currentdocument.getLanguage & ",'" & Me.Currentdocument.GetDescription.Replace("\", "\\").Replace("'", "\'") & "',0," & Me.Currentdocument.getVersion & "," & Me.Currentdocument.getCategory & ",'" & sLetter.Replace("\", "\\").Replace("'", "\'") & "');")
                        blnSuccess = 17
                        ' The id must be set before DefaultDocument is called, because the file
                        ' path is built from the id and version.
                        Me.Currentdocument.SetID(Me.mysql.GetInsertID(dbconn, ""))

                        blnSuccess = 18
                        Dim lDoc As New Local
                        Dim sFile As String
                        sFile = lDoc.DefaultDocument(Me.Currentdocument.GetID, Me.Currentdocument.getVersion)
                        PrepareDocument(True)
                        blnSuccess = 19
                        Me.textControl1.Save(sFile, TXTextControl.StreamType.WordprocessingML)
                        blnSuccess = 20
                        PrepareDocument(False)

                        blnSuccess = 21
                        Dim rs As New ADODB.Recordset

                        rs.Open(" SELECT * from tbldefaultletters" & _
                                " where fldletterid = " & Me.Currentdocument.GetID & ";", dbconn, 2, 3)

                        If Not rs.EOF Then
                            blnSuccess = 22
                            Dim st As New ADODB.Stream
                            st.Type = 1
                            st.Open()
                            blnSuccess = 23
                            st.LoadFromFile(sFile)

                            rs.Fields("fldletter").Value = st.Read()
                            st.Close()
                            st = Nothing
                            rs.Update()
                        End If

                        rs.Close()
                        blnSuccess = 24
                        Me.FileHandler1.DocumentDirty = False
                        blnSuccess = 25
                    End If
                End If

                If Not (Me.Currentdocument Is Nothing) Then
                    ' The window title shows the letter description, either after a successful
                    ' save or whenever a current document still exists.
                    Me.Text = IIf(clGlobal._ML, clGlobal._TL(616), "Document :") & " " & Me.Currentdocument.GetDescription
                End If
            ElseIf eType = Enums.EditorType.Merge Or eType = Enums.EditorType.View Then
                blnSuccess = 26
                If Me.CurrentCustomerDocument Is Nothing Then
                    ' The name falls back from c_documentname to "----" when that is empty, and
                    ' the Currentdocument description takes precedence when one is loaded.
                    Dim sDocname As String = IIf(Me.c_documentname.Length = 0, "----", Me.c_documentname)
                    If Not Me.Currentdocument Is Nothing Then
                        sDocname = Me.Currentdocument.GetDescription
                    End If
                    blnSuccess = 30
                    ' A first save creates the customer letter row with version 1, so the
                    ' CustomerDocument built below starts at version 1 and a later save only
                    ' increments it.
                    dbconn.Execute("insert into tblcustomerletters" & _
                                 " (fldid,fldcustomerid,fldreservationid,flddatetime,flddocument,fldversion)" & _
                                  "values(0," & cCustomerid1 & "," & cReservationID1 & ",now(),'" & sDocname.Replace("\", "\\").Replace("'", "\'") & "',1);")
                    Dim lid1 As Long
                    lid1 = Me.mysql.GetInsertID(dbconn, "")
                    blnSuccess = 31
                    Me.CurrentCustomerDocument = New Local.CustomerDocument(lid1, cCustomerid1, cReservationID1, sDocname, Now, 1)
                Else
                    blnSuccess = 32
                    Me.CurrentCustomerDocument.IncreaseVersion()
                End If

                blnSuccess = 33
                Dim sFile As String
                ' The file location depends on both the row id and the version, so each version is
                ' kept in its own file.
                sFile = CustomerDocumentLocation(Me.CurrentCustomerDocument.getId, Me.CurrentCustomerDocument.getVersion)

                Me.textControl1.Save(sFile, TXTextControl.StreamType.WordprocessingML)

                blnSuccess = 34
                Dim rs As New ADODB.Recordset
                rs.Open(" SELECT * from tblcustomerletters" & _
                        " where fldid = " & Me.CurrentCustomerDocument.getId & ";", dbconn, 2, 3)

                If Not rs.EOF Then
                    blnSuccess = 35
                    Dim st As New ADODB.Stream
                    st.Type = 1
                    st.Open()
                    blnSuccess = 36
                    st.LoadFromFile(sFile)

                    rs.Fields("fldletter").Value = st.Read()
                    ' The version column is updated together with the bytes, keeping the row in
                    ' step with the file just written.
                    rs.Fields("fldversion").Value = Me.CurrentCustomerDocument.getVersion
                    st.Close()
                    st = Nothing
                    rs.Update()
                End If


                rs.Close()

                blnSuccess = 37
                Me.FileHandler1.DocumentDirty = False

            ElseIf eType = Enums.EditorType.MergeAll Then
                ' MergeAll documents are never saved; this branch only shows a notice.
                MsgBox(IIf(clGlobal._ML, clGlobal._TL(617), "Opslaan is niet mogelijk!"), MsgBoxStyle.Information, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
            End If

        Catch ex As Exception
            ' blnSuccess is passed along so the logged error can be linked to the last step
            ' completed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sExtra, blnSuccess, False, False)
        Finally
            ' Runs on both success and failure, so blnDirty is always cleared, unlike
            ' FileHandler1.DocumentDirty.
            Me.blnDirty = False

        End Try



    End Sub

    ''' <summary>
    ''' Produces a single HTML string with every image embedded as a base64 data URI. The editor
    ''' content is exported as HTML into a scratch folder, and each image file it references is then
    ''' read back in.
    ''' </summary>
    Function htmlbase64()
        Dim sTemp As String = ""


        ' The scratch folder is deleted and recreated so that only files from this export are
        ' present.
        If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(clGlobal.GlobalDir, "converthtml")) Then
            My.Computer.FileSystem.DeleteDirectory(IO.Path.Combine(clGlobal.GlobalDir, "converthtml"), FileIO.DeleteDirectoryOption.DeleteAllContents)
        End If
        My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "converthtml"))


        Dim sDoc1 = IO.Path.Combine(clGlobal.GlobalDir, "converthtml")
        Dim sDoc As String = IO.Path.Combine(sDoc1, "document.htm")


        Dim sre1 As New SaveSettings
        sre1.PageMargins = Me.textControl1.PageMargins
        sre1.PageSize = Me.textControl1.PageSize
        sre1.ImageMaxResolution = 300

        sre1.DocumentBasePath = sDoc1

        ' Every image gets the same export filter before the HTML save, so they are all written
        ' the same way.
        For Each img As TXTextControl.Image In Me.textControl1.Images
            img.ExportFilterIndex = 4
        Next

        Me.textControl1.Save(sDoc, StreamType.HTMLFormat, sre1)


        sTemp = File.ReadAllText(sDoc)

        Dim sBase As String = ""
        ' The position of any <base> tag is recorded, because image sources are relative to it and
        ' the tag is removed later.
        Dim s1 As Integer = sTemp.IndexOf("<base ")
        Dim s2 As Integer = 0

        If s1 > -1 Then
            s2 = sTemp.IndexOf(">", s1)
            sBase = sTemp.Substring(s1, s2 - s1 + 1)
        End If
        Dim l As Integer = 0

        Dim lImages As New List(Of String)

        ' Each <img ...> tag is collected in document order. The search resumes at the closing
        ' bracket of the previous tag and stops once IndexOf returns -1.
        Do
            l = sTemp.IndexOf("<img", l)
            If l > -1 Then
                s2 = sTemp.IndexOf(">", l)
                If s2 > -1 Then
                    lImages.Add(sTemp.Substring(l, s2 - l + 1))
                    l = s2
                End If
            End If
        Loop While l <> -1


        'haal base weer weg
        Dim sBasePath As String = sDoc1

        If sBase.Length > 0 Then
            l = sBase.IndexOf("file:///")
            If l > -1 Then
                s1 = l + 8
                sBasePath = sBase.Substring(s1, sBase.IndexOf(""""c, s1) - s1).Replace("/", IO.Path.DirectorySeparatorChar)
            End If
            ' Removing the base tag keeps it out of the final HTML, since the images are made
            ' self-contained below.
            sTemp = sTemp.Replace(sBase, "")
        Else
            sBasePath = ""
        End If

        Dim c As New JalveRix.clPictureHandling()

        For Each sImage As String In lImages
            l = sImage.IndexOf("src=""")
            s1 = l + 5

            Dim sImg As String = sImage.Substring(s1, sImage.IndexOf(""""c, s1) - s1)
            ' With the example base above, a src of image1.png is read from
            ' C:\x\converthtml\image1.png. Every image is labelled image/jpg no matter what format
            ' the file is.
            Dim sImgbase As String = "data:image/jpg;base64," & c.ConvertX64Base(sBasePath & sImg.Replace("file:///", "").Replace("/", IO.Path.DirectorySeparatorChar))
            sTemp = sTemp.Replace(sImg, sImgbase)
        Next

        'herstel codes
        sTemp = sTemp.Replace("<<", "[[")
        ' Double angle brackets left after the export become double square brackets in the
        ' returned text.
        sTemp = sTemp.Replace(">>", "]]")

        Return sTemp
    End Function


    ''' <summary>
    ''' The editor is cleared only if there were no unsaved changes, the user declined to save, or
    ''' the save succeeded. Choosing Cancel, or a save that fails, leaves the current document open.
    ''' </summary>
    Public Sub FileNew(ByVal dbconn As ADODB.Connection)
        Dim dsave As DialogResult
        If FileHandler1.DocumentDirty Then
            dsave = MessageBox.Show(IIf(JalveRix.clGlobal._ML, clGlobal._TL(612), "Bewaar wijzigingen naar") & " " & Me.Text & "?", IIf(JalveRix.clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNoCancel)
            If dsave = Windows.Forms.DialogResult.Yes Then
                If eType = Enums.EditorType.Normal Or eType = Enums.EditorType.Simple Then
                    If Not JalveRix.clGlobal.VIRTUAL Then
                        FileHandler1.FileSave()
                        ' An empty file name after FileHandler1.FileSave is taken to mean nothing
                        ' was saved, so the current document stays open.
                        If FileHandler1.DocumentFileName = "" Then Return
                    Else
                        ' In virtual mode the user is only warned, and the editor is then cleared
                        ' without saving.
                        MessageBox.Show("Bestanden bewaren is niet mogelijk in virtuele modus", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                Else
                    Me.FileSave(dbconn)
                    ' FileSave clears DocumentDirty only once it finishes, so a flag that is still
                    ' set means the save failed and the new document is abandoned.
                    If FileHandler1.DocumentDirty Then Return
                End If
            ElseIf dsave = Windows.Forms.DialogResult.Cancel Then
                Return
            End If
        End If

        ' Both document references and the file name are cleared, so the next FileSave treats the
        ' content as new.
        Me.Currentdocument = Nothing
        Me.CurrentCustomerDocument = Nothing
        FileHandler1.DocumentFileName = ""
        textControl1.ResetContents()

        Me.Text = IIf(JalveRix.clGlobal._ML, clGlobal._TL(618), "document - [onbekend]")
    End Sub

End Class
