' Loads a workstation's configuration from a MySQL database over an ADODB connection into shared
' state, most of it on clGlobal. That state covers the settings arrays ST1, ST2 and ST3, status
' colours, lookup lists, merge fields, tax rates and reservation limits. LoadSettings first
' resolves the terminal for this computer and then fills the settings arrays, because nearly every
' later step reads its switches and values from ST1 or ST2. When blnFullLoad is set it also copies
' layout images, pictures, the conditions document and mail attachments from database blobs into
' folders under clGlobal.GlobalDir. Layouts are matched by versioned file name, and the other
' documents by version numbers kept through GetRegister and SaveRegister. Most steps have their
' own Try block that logs through mysql.Errorhandler and carries on, but an error outside those
' blocks ends the load early.
Imports ADODB
Imports System.Drawing

Partial Public Class clSetup
    ''' <summary>
    ''' laden van de algemene instelligen
    ''' </summary>
    Public Function LoadSettings(ByVal dbconn As ADODB.Connection, Optional ByVal blnFullLoad As Boolean = True, Optional ByVal showMessage As Boolean = True) As Boolean
        ' Returns True only when no exception escapes to the outer handler. Steps with their own
        ' Try blocks log their failures and still let the result become True.
        Dim strQuery As String = ""
        LoadSettings = False
        Try
            ' Sets a MySQL session variable on this connection, raising the maximum length of
            ' GROUP_CONCAT results to 9192 bytes for every later query sent through dbconn.
            dbconn.Execute("SET group_concat_max_len = 9192;")
            Dim rs As New Recordset
            ' Setting 235 is read on its own before the full settings load, because it decides how
            ' this workstation is identified and therefore which terminal's settings are loaded
            ' next.
            rs.Open("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = " & 235 & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                ' The value is placed at index 235 now; the full load below reads the same row
                ' again into the same slot.
                clGlobal.ST1(235) = rs.Fields("fldvalue").Value
            End If
            rs.Close()
            Dim hostname As String = ""

            If clGlobal.ST1(235) = False Then
                hostname = My.Computer.Name
            Else
                hostname = My.Computer.Name & "\" & My.User.Name
            End If
            Dim rsx As New Recordset
            ' Single quotes in the name are escaped with a backslash, MySQL's string escape, so
            ' the name can be placed inside the quoted literal.
            rsx.Open(" SELECT fldterminal from tblterminals where fldcomputername = '" & hostname.Replace("'", "\'") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rsx.EOF Then
                intTerminal = rsx.Fields("fldterminal").Value
            End If
            rsx.Close()
            ' When no terminal number was found, a new terminal row is written with 0 in
            ' fldterminal. The number returned by mysql.GetInsertID then becomes this
            ' workstation's terminal.
            If intTerminal = 0 Then
                strQuery = "insert into tblterminals (fldterminal,fldcomputername)values(0,'" & hostname.Replace("'", "\'") & "');"
                dbconn.Execute(strQuery)
                intTerminal = mysql.GetInsertID(dbconn, "")
            End If

            Dim rs1 As New Recordset
            Try
                ' laden van de algemene instellingen
                Dim tables() As String = {"tblsettings1", "tblsettings2", "tblsettings3"}
                ' The three settings tables map to three arrays in order: index 0 to ST1, 1 to ST2
                ' and 2 to ST3. One Recordset is reopened and closed for each table.
                For i As Byte = 0 To 2
                    ' Rows of terminal 0 hold shared defaults and rows of the current terminal
                    ' hold overrides. Ordering by fldterminal loads the defaults first, so an
                    ' override for the same fldid replaces them. For example, with fldid 12 stored
                    ' as 1 for terminal 0 and as 0 for terminal 3, terminal 3 ends with 0.
                    strQuery = " SELECT fldid,fldvalue from " & tables(i) & " where fldterminal = 0 or fldterminal = " & clGlobal.intTerminal & " ORDER by fldterminal,fldid;"
                    rs1.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While Not rs1.EOF
                        ' Rows whose fldid is above 400 are skipped and never reach the arrays.
                        If rs1.Fields("fldid").Value <= 400 Then
                            If i = 0 Then
                                clGlobal.ST1(rs1.Fields("fldid").Value) = rs1.Fields("fldvalue").Value
                            ElseIf i = 1 Then
                                clGlobal.ST2(rs1.Fields("fldid").Value) = rs1.Fields("fldvalue").Value
                            ElseIf i = 2 Then
                                ' For ST3 a NULL value is skipped, so a NULL override leaves the
                                ' terminal-0 value in place. In ST1 and ST2 a NULL is copied like
                                ' any other value.
                                If Not IsDBNull(rs1.Fields("fldvalue").Value) Then
                                    clGlobal.ST3(rs1.Fields("fldid").Value) = rs1.Fields("fldvalue").Value
                                End If
                            End If
                        End If
                        rs1.MoveNext()
                    Loop
                    rs1.Close()
                Next
            Catch ex As Exception
                ' A failure part-way through leaves the remaining rows and tables unread. The load
                ' continues with whatever has been stored so far.
                mysql.Errorhandler(ex.Message, ex.ToString, False, "Inladen van d algemen instellingen", 0, False, False)
            End Try
            Try
                ' ST2(1) holds the schema version recorded in the database, and clGlobal.DBversion
                ' the version this program expects. An older database is upgraded, and the version
                ' returned by UpgradeDB is stored back so later steps see the new number. A newer
                ' database only produces a warning, and loading continues.
                If clGlobal.ST2(1) < clGlobal.DBversion Then
                    clGlobal.ST2(1) = UpgradeDB(dbconn, clGlobal.ST2(1))
                ElseIf clGlobal.DBversion < clGlobal.ST2(1) Then
                    CM.CreateWarning("Programma is niet meer up-to-date!" & vbCrLf & "Huidige versie van de database is " & clGlobal.ST2(1) & vbCrLf & "Dit programma gebruikt versie " & clGlobal.DBversion, 0, 0, Nothing, False)

                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, "upgrade van de database", 0, False, False)
            End Try




            Try

                ' Each status colour is stored in ST2 as a packed ARGB integer and converted with
                ' Color.FromArgb. For example, -16776961 is 0xFF0000FF, opaque blue, and 0 gives
                ' fully transparent black. Statuses 0 to 6 come from ST2 4 to 10, status 7 from
                ' 264 and status 8 from 266.
                clGlobal.ReservationStatus(8) = Color.FromArgb(clGlobal.ST2(266))
                clGlobal.ReservationStatus(7) = Color.FromArgb(clGlobal.ST2(264))
                clGlobal.ReservationStatus(0) = Color.FromArgb(clGlobal.ST2(4))
                clGlobal.ReservationStatus(1) = Color.FromArgb(clGlobal.ST2(5))
                clGlobal.ReservationStatus(2) = Color.FromArgb(clGlobal.ST2(6))
                clGlobal.ReservationStatus(3) = Color.FromArgb(clGlobal.ST2(7))
                clGlobal.ReservationStatus(4) = Color.FromArgb(clGlobal.ST2(8))
                clGlobal.ReservationStatus(5) = Color.FromArgb(clGlobal.ST2(9))
                clGlobal.ReservationStatus(6) = Color.FromArgb(clGlobal.ST2(10))
                ' Statuses 253 and 254 use fixed colours that no setting can change.
                clGlobal.ReservationStatus(253) = Color.Silver
                clGlobal.ReservationStatus(254) = Color.Black

                ' Statuses 200 and 201 read ST2 204 and 205. The schedule statuses that follow, 11
                ' to 20, read ST2 278 to 287 at a fixed offset of 267, so status 15 uses ST2(282).
                clGlobal.ReservationStatus(200) = Color.FromArgb(clGlobal.ST2(204))
                clGlobal.ReservationStatus(201) = Color.FromArgb(clGlobal.ST2(205))
                'kleuren voor scheduling
                clGlobal.ReservationStatus(11) = Color.FromArgb(clGlobal.ST2(278)) 'dienstcontract 1
                clGlobal.ReservationStatus(12) = Color.FromArgb(clGlobal.ST2(279)) 'dienstcontract 2
                clGlobal.ReservationStatus(13) = Color.FromArgb(clGlobal.ST2(280)) 'dienstcontract 3
                clGlobal.ReservationStatus(14) = Color.FromArgb(clGlobal.ST2(281)) 'dienstcontract 4
                clGlobal.ReservationStatus(15) = Color.FromArgb(clGlobal.ST2(282)) 'dienstcontract 5
                clGlobal.ReservationStatus(16) = Color.FromArgb(clGlobal.ST2(283)) 'dienstcontract 6
                clGlobal.ReservationStatus(17) = Color.FromArgb(clGlobal.ST2(284)) 'dienstcontract 7
                clGlobal.ReservationStatus(18) = Color.FromArgb(clGlobal.ST2(285)) 'dienstcontract 8
                clGlobal.ReservationStatus(19) = Color.FromArgb(clGlobal.ST2(286)) 'dienstcontract 9
                clGlobal.ReservationStatus(20) = Color.FromArgb(clGlobal.ST2(287)) 'dienstcontract 10
            Catch ex As Exception
                ' If one conversion throws, every colour assigned after it in this block keeps the
                ' value it had before.
                mysql.Errorhandler(ex.Message, ex.ToString, False, "laden v an de kleuren", 0, False, False)
            End Try
            Try
                ' The database name is appended to PRESYSFOLDER by plain string concatenation. A
                ' path separator therefore sits between them only if PRESYSFOLDER ends with one.
                If clGlobal.VIRTUAL = True Then
                    strQuery = clGlobal.PRESYSFOLDER & clGlobal.Database
                Else
                    strQuery = clGlobal.PRESYSFOLDER & clGlobal.Database
                End If

                If My.Computer.FileSystem.DirectoryExists(strQuery) = False Then
                    My.Computer.FileSystem.CreateDirectory(strQuery)
                End If
                ' Outside virtual mode the data directory nests server and database beneath the
                ' base folder. With PRESYSFOLDER "C:\data\", Database "camp" and Server "srv1",
                ' the result is "C:\data\camp\srv1\camp". In virtual mode the base folder itself
                ' is used, and a "register" subfolder is created in it.
                If clGlobal.VIRTUAL = False Then
                    strQuery = IO.Path.Combine(strQuery, clGlobal.Server)
                    If My.Computer.FileSystem.DirectoryExists(strQuery) = False Then
                        My.Computer.FileSystem.CreateDirectory(strQuery)
                    End If
                    strQuery = IO.Path.Combine(strQuery, clGlobal.Database)
                Else
                    If My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(strQuery, "register")) = False Then
                        My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(strQuery, "register"))
                    End If
                End If

                ' GlobalDir is set before the layout and document folders are created, and every
                ' file written later in this method is placed beneath it.
                clGlobal.GlobalDir = strQuery

                strQuery = IO.Path.Combine(strQuery, "layouts")
                If My.Computer.FileSystem.DirectoryExists(strQuery) = False Then
                    My.Computer.FileSystem.CreateDirectory(strQuery)
                End If
                Dim strDocs As String = IO.Path.Combine(clGlobal.GlobalDir, "defaultdocuments")
                If My.Computer.FileSystem.DirectoryExists(strDocs) = False Then
                    My.Computer.FileSystem.CreateDirectory(strDocs)
                End If
                strDocs = IO.Path.Combine(clGlobal.GlobalDir, "documents")
                If My.Computer.FileSystem.DirectoryExists(strDocs) = False Then
                    My.Computer.FileSystem.CreateDirectory(strDocs)
                End If


            Catch ex As Exception
                ' If this block fails before GlobalDir is assigned, GlobalDir keeps its previous
                ' value and later file steps use that path.
                mysql.Errorhandler(ex.Message, ex.ToString, False, "aanmaken van tijdelijke mappen", 0, False, False)
            End Try

            ' A partial load skips every file download below and goes straight to the lookup
            ' lists, leaving files already on disk as they are.
            If blnFullLoad Then
                Try
                    rs = New Recordset
                    ' This first query fetches only ids, names and versions. The picture blob is
                    ' then fetched one layout at a time, and only for layouts whose file is not
                    ' yet on disk.
                    strQuery = " SELECT fldlayoutid,fldfilename,fldversion from tbllayouts;"
                    rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While Not rs.EOF
                        ' The local file name comes from getVersionFilename with the layout's
                        ' version. A new version therefore yields a name not yet on disk and is
                        ' downloaded, while an unchanged version reuses the existing file.
                        Dim file1 As String = IO.Path.Combine(clGlobal.GlobalDir, "layouts", getVersionFilename(rs.Fields("fldfilename").Value, rs.Fields("fldversion").Value))
                        If My.Computer.FileSystem.FileExists(file1) = False Then
                            Dim rsLayout As New Recordset
                            strQuery = " SELECT fldlayoutid,fldpicturedata from tbllayouts where fldlayoutid = " & rs.Fields("fldlayoutid").Value & ";"
                            rsLayout.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rsLayout.EOF Then
                                ' The blob is written through a binary ADODB.Stream and saved with
                                ' adSaveCreateOverWrite, replacing any file of the same name.
                                Dim stream As New ADODB.Stream
                                stream.Type = StreamTypeEnum.adTypeBinary
                                stream.Open()
                                stream.Write(rsLayout.Fields("fldpicturedata").Value)
                                stream.SaveToFile(file1, SaveOptionsEnum.adSaveCreateOverWrite)
                                stream.Close()
                                stream = Nothing
                            End If
                            rsLayout.Close()
                        End If
                        rs.MoveNext()
                    Loop
                    rs.Close()
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "opladen van het grondplan", 0, False, False)
                End Try


                Try
                    Dim rs4 As New Recordset
                    ' Picture 2 is written to customerlogo.bmp on every full load, without any
                    ' version check.
                    strQuery = "select fldpicture from tblpictures where fldpictureid = " & 2 & ";"
                    rs4.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs4.EOF Then
                        ' Any error while writing the logo is caught by the empty Catch below. The
                        ' outer handler of this block therefore does not log it, and rs4 is still
                        ' closed.
                        Try
                            Dim stream As New ADODB.Stream
                            stream.Type = StreamTypeEnum.adTypeBinary
                            stream.Open()
                            stream.Write(rs4.Fields("fldpicture").Value)
                            stream.SaveToFile(IO.Path.Combine(clGlobal.GlobalDir, "customerlogo.bmp"), SaveOptionsEnum.adSaveCreateOverWrite)
                            stream.Close()
                            stream = Nothing
                        Catch ex As Exception
                        End Try
                    End If
                    rs4.Close()
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van customer logo", 0, False, False)
                End Try
                'laden van de condtion logo
                Try
                    ' The bitmap from the previous load is disposed first. A Bitmap created from a
                    ' file keeps that file open, so fiche.bmp could not be deleted and rewritten
                    ' while it is still in use.
                    If Not LogementBackground Is Nothing Then
                        LogementBackground.Dispose()
                    End If
                    rs = New Recordset
                    strQuery = " SELECT fldpicture from tblpictures where fldpictureid = " & 1 & ";"
                    rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then
                        Dim file1 As String = IO.Path.Combine(clGlobal.GlobalDir, "logement")
                        ' When picture 1 has no data, no file is written and blnLogementBackground
                        ' is not changed.
                        If Not IsDBNull(rs.Fields("fldpicture").Value) Then

                            If My.Computer.FileSystem.DirectoryExists(file1) = False Then
                                My.Computer.FileSystem.CreateDirectory(file1)
                            End If
                            file1 = IO.Path.Combine(file1, "fiche.bmp")
                            If My.Computer.FileSystem.FileExists(file1) = True Then
                                ' Deleting the old file here depends on the dispose above having
                                ' released it.
                                My.Computer.FileSystem.DeleteFile(file1)
                            End If

                            Dim stream As New ADODB.Stream
                            stream.Type = StreamTypeEnum.adTypeBinary
                            stream.Open()
                            stream.Write(rs.Fields("fldpicture").Value)
                            stream.SaveToFile(file1, SaveOptionsEnum.adSaveCreateOverWrite)
                            stream.Close()
                            stream = Nothing
                            ' The bitmap is created from the file just saved, and the flag is set
                            ' so other code knows a background image is present.
                            LogementBackground = New Bitmap(file1)
                            blnLogementBackground = True
                        End If

                    End If
                    rs.Close()
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de condities", 0, False, False)
                End Try
                'laden cdaden condities
                Try
                    rs = New Recordset
                    ' At first only the version number of picture 5 is read. Its RTF blob is
                    ' fetched only when that number differs from the one kept in the local
                    ' register, or when conditions.rtf is missing.
                    strQuery = " SELECT fldversion from tblpictures where fldpictureid = " & 5 & ";"
                    rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then
                        Dim file1 As String = IO.Path.Combine(clGlobal.GlobalDir, "conditions.rtf")
                        Dim lngversionServer As Integer = rs.Fields("fldversion").Value
                        Dim cs As New clCommon
                        ' GetRegister returns 0 when no version has been saved yet. With server
                        ' version 3 and register value 2, the file is downloaded and 3 is stored.
                        ' With equal values and an existing file, the download is skipped.
                        If lngversionServer <> cs.GetRegister("versions", 5, 0) Or Not My.Computer.FileSystem.FileExists(file1) Then
                            Dim rsCond As New Recordset
                            rsCond.Open(" select fldpicture from tblpictures where fldpictureid = " & 5 & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rsCond.EOF Then
                                If Not IsDBNull(rsCond.Fields("fldpicture").Value) Then
                                    If My.Computer.FileSystem.FileExists(file1) = True Then
                                        ' An existing conditions.rtf is deleted only when new
                                        ' content is present, so a NULL picture leaves the
                                        ' previous document in place.
                                        My.Computer.FileSystem.DeleteFile(file1)
                                    End If
                                    Dim stream As New ADODB.Stream
                                    stream.Type = StreamTypeEnum.adTypeBinary
                                    stream.Open()
                                    stream.Write(rsCond.Fields("fldpicture").Value)
                                    stream.SaveToFile(file1, SaveOptionsEnum.adSaveCreateOverWrite)
                                    stream.Close()
                                    stream = Nothing
                                End If
                            End If
                            rsCond.Close()
                            ' The register is updated whether or not a file was written in this
                            ' pass.
                            cs.SaveRegister("versions", 5, rs.Fields("fldversion").Value)
                        End If
                    End If
                    rs.Close()
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de condities", 0, False, False)
                End Try
                'opladen van de attachements
                Try

                    Dim attachement As String
                    ' Attachments go into mail\globalattachements under GlobalDir, and each of the
                    ' two folders is created when absent.
                    Dim folder As String = IO.Path.Combine(clGlobal.GlobalDir, "mail")

                    If My.Computer.FileSystem.DirectoryExists(folder) = False Then
                        My.Computer.FileSystem.CreateDirectory(folder)
                    End If
                    folder = IO.Path.Combine(folder, "globalattachements")
                    If My.Computer.FileSystem.DirectoryExists(folder) = False Then
                        My.Computer.FileSystem.CreateDirectory(folder)
                    End If
                    attachement = ""
                    Dim rs2 As New Recordset
                    ' Pictures 6 to 10 are the candidates for global mail attachments. Each row's
                    ' fldfilename names the file inside the attachment folder.
                    strQuery = " select fldpictureid,fldversion,fldfilename,fldwidth from tblpictures where fldpictureid = " & 6 & " or fldpictureid = " & 7 & " or fldpictureid = " & 8 & " or fldpictureid = " & 9 & " or fldpictureid = " & 10 & ";"
                    rs2.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While Not rs2.EOF
                        Dim filename As String = IO.Path.Combine(folder, rs2.Fields("fldfilename").Value)
                        ' Only rows with fldwidth 0 are downloaded and added to the attachment
                        ' list; other rows are passed over entirely.
                        If rs2.Fields("fldwidth").Value = 0 Then
                            Dim lngversionServer As Integer = rs2.Fields("fldversion").Value
                            ' This is the same version test as for the conditions document, but
                            ' keyed by each picture's own id in the "versions" register, so each
                            ' attachment is refreshed independently.
                            If lngversionServer <> CM.GetRegister("versions", rs2.Fields("fldpictureid").Value, 0) Or Not My.Computer.FileSystem.FileExists(filename) Then
                                Dim rsAtt As New Recordset
                                rsAtt.Open(" select fldpicture from tblpictures where fldpictureid = " & rs2.Fields("fldpictureid").Value & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                                If Not rsAtt.EOF Then
                                    If Not IsDBNull(rsAtt.Fields("fldpicture").Value) Then
                                        ' As with the conditions document, the old file is removed
                                        ' only when the database holds new content for it.
                                        If My.Computer.FileSystem.FileExists(filename) = True Then
                                            My.Computer.FileSystem.DeleteFile(filename)
                                        End If
                                        Dim stream As New ADODB.Stream
                                        stream.Type = StreamTypeEnum.adTypeBinary
                                        stream.Open()
                                        stream.Write(rsAtt.Fields("fldpicture").Value)
                                        stream.SaveToFile(filename, SaveOptionsEnum.adSaveCreateOverWrite)
                                        stream.Close()
                                        stream = Nothing
                                    End If
                                End If
                                rsAtt.Close()
                                CM.SaveRegister("versions", rs2.Fields("fldpictureid").Value, rs2.Fields("fldversion").Value)
                            End If
                            ' Paths are joined with semicolons, so two qualifying rows for a.pdf
                            ' and b.pdf give "<folder>\a.pdf;<folder>\b.pdf".
                            If attachement.Length > 0 Then
                                attachement &= ";"
                            End If
                            attachement &= filename

                        End If
                        rs2.MoveNext()
                    Loop
                    rs2.Close()
                    ' The joined list replaces the previous value under "attachements". An empty
                    ' string is saved when no row qualifies.
                    CM.SaveRegister("versions", "attachements", attachement)
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de attachements", 0, False, False)
                End Try
            End If

            Try
                Country.Clear()
                Dim rs5 As New Recordset
                ' Only countries with fldused = 1 are listed, in fldSort order.
                strQuery = " SELECT fldcountry,fldshortname,flddefaultlanguage,fldiso,flddescription  from tblcountry where fldused = 1 ORDER BY fldSort;"
                rs5.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Do While Not rs5.EOF
                    clGlobal.Country.Add(New clsLibrary.lstCountry(rs5.Fields("fldcountry").Value, rs5.Fields("fldiso").Value, rs5.Fields("fldShortname").Value, rs5.Fields("flddefaultlanguage").Value, rs5.Fields("flddescription").Value))
                    rs5.MoveNext()
                Loop
                rs5.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de landen", 0, False, False)
            End Try
            Try
                ' This list and the ones after it are cleared before they are refilled, so a
                ' repeated call to LoadSettings does not duplicate their entries.
                clGlobal.Advertising.Clear()
                Dim rs9 As New Recordset
                ' Deleted advertising entries are left out, and the rest follow fldsort.
                strQuery = " SELECT fldreclame,fldreclameid from tblreclame where flddeleted = 0 order by fldsort;"
                rs9.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Do While Not rs9.EOF
                    clGlobal.Advertising.Add(New clsLibrary.lstItem(rs9.Fields("fldreclameid").Value, rs9.Fields("fldreclame").Value, "", 0))

                    rs9.MoveNext()
                Loop
                rs9.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de advertenties", 0, False, False)
            End Try

            Try
                clGlobal.TypeCustomer.Clear()
                ' Customer types are fixed in code rather than read from the database. Code 255 is
                ' the general entry, set apart from the numbered types 0 to 4.
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(0, "Klant", "", 0)) 'client
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(1, "Contact", "", 0)) 'contact
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(2, "Bedrijf", "", 0)) 'company
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(3, "Touroperator", "", 0)) 'tourrop
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(4, "Leverancier", "", 0)) 'supplier
                clGlobal.TypeCustomer.Add(New clsLibrary.lstItem(255, "Algemeen", "", 0)) 'general
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, "laden v an klanten types", 0, False, False)
            End Try
            'laden van de template van de facturen
            Try
                ' The invoice and ticket templates are chosen by ST2(164) and ST2(186). If the
                ' invoice template throws, the ticket template is not loaded in this pass.
                Me.LoadInvoiceTemplate(dbconn, clGlobal.ST2(164))
                Me.LoadTicketTemplate(dbconn, clGlobal.ST2(186))


            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, "laden van de factuur templates", 0, False, False)
            End Try
            ' Tax rate slot 0 is fixed at -1, and slots 1 to 5 take ST2 45 to 49.
            clGlobal.TVA(0) = -1
            clGlobal.TVA(1) = clGlobal.ST2(45)
            clGlobal.TVA(2) = clGlobal.ST2(46)
            clGlobal.TVA(3) = clGlobal.ST2(47)
            clGlobal.TVA(4) = clGlobal.ST2(48)
            clGlobal.TVA(5) = clGlobal.ST2(49)
            ' From here on the list loads have no Try of their own. An exception goes straight to
            ' the outer handler, the remaining steps (merge fields, the product tax lookup and the
            ' reservation limit) are skipped, and the function returns False.
            clGlobal.cCriteria.Clear()
            Dim rs10 As New Recordset
            strQuery = "Select fldlinkedid, fldtext from tblcustomerlinkeddetail where flddeleted = 0 order by fldsort;"
            rs10.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs10.EOF
                clGlobal.cCriteria.Add(New clsLibrary.lstItem(rs10.Fields("fldlinkedid").Value, rs10.Fields("fldtext").Value, "", 0))
                rs10.MoveNext()
            Loop
            rs10.Close()
            clGlobal.lstTitles.Clear()
            Dim rs11 As New Recordset
            strQuery = " SELECT fldtitle,fldlanguage from tbltitles order by fldsort;"
            rs11.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs11.EOF
                ' For titles, fldlanguage is stored as the item id and fldtitle as its text.
                clGlobal.lstTitles.Add(New clsLibrary.lstItem(rs11.Fields("fldlanguage").Value, rs11.Fields("fldtitle").Value, "", 0))
                rs11.MoveNext()
            Loop
            rs11.Close()
            clGlobal.Sections.Clear()
            Dim rsSec As New Recordset
            ' Sections are ordered by fldsort and then by id, so sections with equal sort values
            ' still come out in a fixed order.
            strQuery = " SELECT fldsectionid, fldsectionname from tblsections order by fldsort,fldsectionid ;"
            rsSec.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rsSec.EOF
                clGlobal.Sections.Add(New clsLibrary.lstItem(rsSec.Fields("fldsectionid").Value, rsSec.Fields("fldsectionname").Value, "", 0))
                rsSec.MoveNext()
            Loop
            rsSec.Close()
            clGlobal.PayMethodes.Clear()
            Dim rsPay As New Recordset
            strQuery = " SELECT fldpayid,fldmethod,flddescription from tblpaymethods where flddeleted = 0 order by fldsort,fldpayid;"
            rsPay.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rsPay.EOF
                ' Payment methods pass flddescription as the third item value, where the other
                ' lists pass an empty string.
                clGlobal.PayMethodes.Add(New clsLibrary.lstItem(rsPay.Fields("fldpayid").Value, rsPay.Fields("fldmethod").Value, rsPay.Fields("flddescription").Value, 0))
                rsPay.MoveNext()
            Loop
            rsPay.Close()
            clGlobal.oCriteria.Clear()
            Dim rs15 As New Recordset
            strQuery = "select fldlinkedid,fldtext from tblobjectlinkeddetail where flddeleted = 0 order by fldsort;"
            rs15.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs15.EOF
                clGlobal.oCriteria.Add(New clsLibrary.lstItem(rs15.Fields("fldlinkedid").Value, rs15.Fields("fldtext").Value, "", 0))
                rs15.MoveNext()
            Loop
            rs15.Close()
            'laden van de mergefields

            lstMergefields.Clear()
            ' Each merge field pairs a numeric code with a label. When _ML is set the label comes
            ' from _TL by text number; otherwise the Dutch text given here is used. IIf evaluates
            ' both of its arguments, so _TL is called even when _ML is off. The order of the Add
            ' calls is the order of the list.
            lstMergefields.Add(New clsLibrary.MergeField(256, IIf(_ML, _TL(2210), "datum"), False)) 'datum
            lstMergefields.Add(New clsLibrary.MergeField(1494, IIf(_ML, _TL(2211), "datum voluit"), False)) 'datum voluit
            lstMergefields.Add(New clsLibrary.MergeField(70, IIf(_ML, _TL(2212), "datum/tijd"), False)) 'datum tijd voluit
            lstMergefields.Add(New clsLibrary.MergeField(20, IIf(_ML, _TL(2213), "klantnr"), True)) 'klantnr
            lstMergefields.Add(New clsLibrary.MergeField(21, IIf(_ML, _TL(2214), "naam"), True)) 'naam
            lstMergefields.Add(New clsLibrary.MergeField(22, IIf(_ML, _TL(2215), "voornaam"), True)) 'voornaam
            lstMergefields.Add(New clsLibrary.MergeField(1525, IIf(_ML, _TL(2216), "2de_voornaam"), True)) '2de_voornaam
            lstMergefields.Add(New clsLibrary.MergeField(23, IIf(_ML, _TL(2217), "adres"), True)) 'adres
            lstMergefields.Add(New clsLibrary.MergeField(24, IIf(_ML, _TL(2218), "land"), True)) 'land
            lstMergefields.Add(New clsLibrary.MergeField(25, IIf(_ML, _TL(2219), "provincie"), True)) 'provincie
            lstMergefields.Add(New clsLibrary.MergeField(26, IIf(_ML, _TL(2220), "postcode"), True)) 'postcode
            lstMergefields.Add(New clsLibrary.MergeField(27, IIf(_ML, _TL(2221), "woonplaats"), True)) 'plaats
            lstMergefields.Add(New clsLibrary.MergeField(1487, IIf(_ML, _TL(2222), "bedrijfsnaam"), False)) 'bedriifsnaam
            lstMergefields.Add(New clsLibrary.MergeField(1488, IIf(_ML, _TL(2223), "bedrijfs_adres"), False)) 'bedrijfs_adres
            lstMergefields.Add(New clsLibrary.MergeField(1489, IIf(_ML, _TL(2224), "bedrijfs_postcode"), False)) 'bedrijfs_postcode
            lstMergefields.Add(New clsLibrary.MergeField(1490, IIf(_ML, _TL(2225), "bedrijfs_gemeente"), False)) 'bedrijfs_woonplaats
            lstMergefields.Add(New clsLibrary.MergeField(1491, IIf(_ML, _TL(2226), "bedrijfs_land"), False)) 'bedrijfs_land

            lstMergefields.Add(New clsLibrary.MergeField(28, IIf(_ML, _TL(2227), "nationaliteit"), True)) 'nationaliteit
            lstMergefields.Add(New clsLibrary.MergeField(29, IIf(_ML, _TL(2228), "telefoon"), True)) 'telefoon
            lstMergefields.Add(New clsLibrary.MergeField(30, IIf(_ML, _TL(2229), "fax   "), True)) 'fax
            lstMergefields.Add(New clsLibrary.MergeField(31, IIf(_ML, _TL(2230), "gsm"), True)) 'gsm
            lstMergefields.Add(New clsLibrary.MergeField(32, IIf(_ML, _TL(2231), "email"), True)) 'email
            lstMergefields.Add(New clsLibrary.MergeField(33, IIf(_ML, _TL(2232), "aanspreeknaam"), True)) 'aanspreeknaam
            lstMergefields.Add(New clsLibrary.MergeField(35, IIf(_ML, _TL(2233), "geboortedatum"), True)) 'geboortedatum
            lstMergefields.Add(New clsLibrary.MergeField(36, IIf(_ML, _TL(2234), "geboortelaats"), True)) 'geboortelpaats
            lstMergefields.Add(New clsLibrary.MergeField(37, IIf(_ML, _TL(2235), "autokenteken"), True)) 'autokenteken
            lstMergefields.Add(New clsLibrary.MergeField(253, IIf(_ML, _TL(2236), "id_kaart"), True)) 'id_kaart
            lstMergefields.Add(New clsLibrary.MergeField(254, IIf(_ML, _TL(2237), "uitgegeven_door"), True)) 'id_kaart_uitgegeven_door
            lstMergefields.Add(New clsLibrary.MergeField(1526, IIf(_ML, _TL(2238), "burgelijke_stand"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1053, IIf(_ML, _TL(2239), "gestructureerde_medeldeling_klant"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1527, IIf(_ML, _TL(2240), "vrij_veld1"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1528, IIf(_ML, _TL(2241), "vrij_veld_2"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1529, IIf(_ML, _TL(2242), "vrij_veld_3"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1530, IIf(_ML, _TL(2243), "vrij_veld_4"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1531, IIf(_ML, _TL(2244), "vrij_veld_5"), True))
            lstMergefields.Add(New clsLibrary.MergeField(38, IIf(_ML, _TL(2245), "partner"), True)) 'partner
            lstMergefields.Add(New clsLibrary.MergeField(1533, IIf(_ML, _TL(2246), "partner_naam"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1534, IIf(_ML, _TL(2247), "partner_voornaam"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1535, IIf(_ML, _TL(2248), "partner_voornaam_2"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1536, IIf(_ML, _TL(2249), "partner_geboortedatum"), True)) 'geboortedatum
            lstMergefields.Add(New clsLibrary.MergeField(1537, IIf(_ML, _TL(2250), "partner_geboorteplaats"), True)) 'geboortelpaats
            lstMergefields.Add(New clsLibrary.MergeField(1538, IIf(_ML, _TL(2251), "partner_id_kaart"), True)) 'id_kaart
            lstMergefields.Add(New clsLibrary.MergeField(1539, IIf(_ML, _TL(2252), "partner_id_uitgegeven_door"), True)) 'id_kaart_uitgegeven_door
            lstMergefields.Add(New clsLibrary.MergeField(1540, IIf(_ML, _TL(2253), "partner_adres"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1541, IIf(_ML, _TL(2254), "partner_postcode"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1542, IIf(_ML, _TL(2255), "partner_woonplaats"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1543, IIf(_ML, _TL(2256), "partner_provincie"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1544, IIf(_ML, _TL(2257), "partner_land"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1545, IIf(_ML, _TL(2258), "partner_nationaltiteit"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1546, IIf(_ML, _TL(2259), "partner_burgelijke_stand"), True))
            lstMergefields.Add(New clsLibrary.MergeField(1547, IIf(_ML, _TL(2260), "partner_beroep"), True))
            ' Codes from 10000 upward use fixed labels that are never passed through _TL.
            lstMergefields.Add(New clsLibrary.MergeField(10001, "Extra 1", True)) 'Extra?
            lstMergefields.Add(New clsLibrary.MergeField(10002, "Extra 2", True)) 'Extra?
            lstMergefields.Add(New clsLibrary.MergeField(10003, "Advertising", True)) 'advertising
            lstMergefields.Add(New clsLibrary.MergeField(10004, "Opsomming sleutels/kaarten", True)) 'opsomming sleutels/kaarten
            lstMergefields.Add(New clsLibrary.MergeField(10005, "Beroep", True)) 'beroep
            lstMergefields.Add(New clsLibrary.MergeField(10006, "BTW nummer", True)) 'BTW nummer
            lstMergefields.Add(New clsLibrary.MergeField(10, "Lijst bijkomende personen", True))
            lstMergefields.Add(New clsLibrary.MergeField(10010, "lijst personen", True))
            lstMergefields.Add(New clsLibrary.MergeField(10012, "Sleutels", True))
            ' Some fields are added only when a feature switch is on. ST1(252) adds the key list,
            ' ST1(2) the reservation block, ST1(229) the animals field within that block, and
            ' ST1(37) the invoice block.
            If clGlobal.ST1(252) Then
                lstMergefields.Add(New clsLibrary.MergeField(10013, "Lijst sleutels", True)) 'lijst sleutels
            End If

            lstMergefields.Add(New clsLibrary.MergeField(902, IIf(_ML, _TL(2261), "klantenrekening"), True)) 'klantenrekening
            ' The reservation fields, including deposits, energy amounts and payment terms, exist
            ' only when ST1(2) is on.
            If clGlobal.ST1(2) Then
                lstMergefields.Add(New clsLibrary.MergeField(139, IIf(_ML, _TL(2262), "resnr"), True)) 'resnr
                lstMergefields.Add(New clsLibrary.MergeField(1052, IIf(_ML, _TL(2263), "gestructureerde_mededeling_reservering"), True)) 'gestructureerde_mededeling_reservering
                lstMergefields.Add(New clsLibrary.MergeField(121, IIf(_ML, _TL(2264), "begin_datum"), True)) 'begin datum
                lstMergefields.Add(New clsLibrary.MergeField(122, IIf(_ML, _TL(2265), "eind_datum"), True)) 'eind datum
                lstMergefields.Add(New clsLibrary.MergeField(1009, IIf(_ML, _TL(2266), "controle_datum"), True)) 'controle datum
                lstMergefields.Add(New clsLibrary.MergeField(844, IIf(_ML, _TL(2267), "aantal_nachten"), True)) 'aantal nachten
                lstMergefields.Add(New clsLibrary.MergeField(257, IIf(_ML, _TL(2268), "object(en)"), True)) 'object(en)
                lstMergefields.Add(New clsLibrary.MergeField(1493, IIf(_ML, _TL(2269), "aantal objecten"), True)) 'aantal objecten
                lstMergefields.Add(New clsLibrary.MergeField(1502, IIf(_ML, _TL(2270), "oppervlakte"), True))
                lstMergefields.Add(New clsLibrary.MergeField(1504, IIf(_ML, _TL(2271), "OBJ_TXT1"), True))
                lstMergefields.Add(New clsLibrary.MergeField(1505, IIf(_ML, _TL(2272), "OBJ_TXT2"), True))
                lstMergefields.Add(New clsLibrary.MergeField(1506, IIf(_ML, _TL(2273), "OBJ_TXT3"), True))
                lstMergefields.Add(New clsLibrary.MergeField(1507, IIf(_ML, _TL(2274), "OBJ_TXT4"), True))
                lstMergefields.Add(New clsLibrary.MergeField(1508, IIf(_ML, _TL(2275), "OBJTXT5"), True))
                lstMergefields.Add(New clsLibrary.MergeField(10008, "Autonummer (Fiche)", False))
                lstMergefields.Add(New clsLibrary.MergeField(398, IIf(_ML, _TL(2276), "Tariefnaam"), True)) 'tariefnaam
                lstMergefields.Add(New clsLibrary.MergeField(133, IIf(_ML, _TL(2277), "sectie"), True)) 'sectie
                lstMergefields.Add(New clsLibrary.MergeField(950, IIf(_ML, _TL(2278), "extra_tekst"), True)) 'extra_tekst
                lstMergefields.Add(New clsLibrary.MergeField(1105, IIf(_ML, _TL(2279), "standaard_tekst"), True)) 'standaard_tekst
                lstMergefields.Add(New clsLibrary.MergeField(491, IIf(_ML, _TL(2280), "offerte_detail"), True)) 'offerte_detail
                ' Code 10015 reuses the label of code 491 with "(a5)" appended, so its caption
                ' also follows the translation setting.
                lstMergefields.Add(New clsLibrary.MergeField(10015, IIf(_ML, _TL(2280), "Offerte_detail") & "(a5)", True)) 'offerte_detail
                lstMergefields.Add(New clsLibrary.MergeField(10014, "Offerte_detail+", True)) 'offerte_detail+
                lstMergefields.Add(New clsLibrary.MergeField(492, IIf(_ML, _TL(2281), "offerte_totaal"), True)) 'offerte_totaal

                lstMergefields.Add(New clsLibrary.MergeField(10016, "Voorschot", True)) 'voorschot
                lstMergefields.Add(New clsLibrary.MergeField(10017, "Energie", True)) 'Energie
                lstMergefields.Add(New clsLibrary.MergeField(10018, "Voorschot + Energie", True)) 'Voorschot + Energie
                ' This field is added only when the database name matches this exact text.
                If clGlobal.Database = "bonanza2" Then
                    lstMergefields.Add(New clsLibrary.MergeField(10019, "Detail electriciteit", True)) 'detail electriciteit
                End If
                lstMergefields.Add(New clsLibrary.MergeField(10021, "voorschot energie (berekening)", True)) 'voorschot energie
                lstMergefields.Add(New clsLibrary.MergeField(10020, "Voorschot + Energie - Voorschot energie", True)) 'Voorschot + Energie - Voorschot energie
                lstMergefields.Add(New clsLibrary.MergeField(10022, "Voorschot + Offerte_totaal", True)) 'Voorschot + Offerte_totaal
                lstMergefields.Add(New clsLibrary.MergeField(1495, IIf(_ML, _TL(2282), "klanten_rekening_reservering"), True)) 'klanten_rekening_reservering
                lstMergefields.Add(New clsLibrary.MergeField(1011, IIf(_ML, _TL(2283), "offerte_saldo"), True)) 'offerte_saldo
                lstMergefields.Add(New clsLibrary.MergeField(916, IIf(_ML, _TL(2284), "extra's"), True))
                lstMergefields.Add(New clsLibrary.MergeField(346, IIf(_ML, _TL(2285), "personen"), True))
                lstMergefields.Add(New clsLibrary.MergeField(389, IIf(_ML, _TL(2286), "volwassenen"), True))
                lstMergefields.Add(New clsLibrary.MergeField(390, IIf(_ML, _TL(2287), "kinderen"), True))
                lstMergefields.Add(New clsLibrary.MergeField(10009, "Namen kinderen", False))
                If clGlobal.ST1(229) Then
                    lstMergefields.Add(New clsLibrary.MergeField(10007, "Dieren", True))
                End If
                lstMergefields.Add(New clsLibrary.MergeField(10011, "Post nummber", True))
                'Termijn betalingen
                lstMergefields.Add(New clsLibrary.MergeField(911, IIf(_ML, _TL(2288), "betaal termijn datum 1"), False)) 'Termijn betalingen
                lstMergefields.Add(New clsLibrary.MergeField(912, IIf(_ML, _TL(2289), "betaal termijn bedrag 1"), False)) 'Termijn betalingen
                lstMergefields.Add(New clsLibrary.MergeField(913, IIf(_ML, _TL(2290), "betaal termijn datum 2"), False)) 'Termijn betalingen
                lstMergefields.Add(New clsLibrary.MergeField(914, IIf(_ML, _TL(2291), "betaal termijn bedrag 2"), False)) 'Termijn betalingen
                lstMergefields.Add(New clsLibrary.MergeField(10023, "betalingen reservering", False)) 'betalingen
                lstMergefields.Add(New clsLibrary.MergeField(10025, "Lijst verhuurproducten", False))
                lstMergefields.Add(New clsLibrary.MergeField(10030, "object rekening", False))
            End If
            ' Invoice fields are offered only when ST1(37) is on.
            If clGlobal.ST1(37) Then

                lstMergefields.Add(New clsLibrary.MergeField(711, IIf(_ML, _TL(2292), "factuur nummer"), False)) 'factuur nummer
                lstMergefields.Add(New clsLibrary.MergeField(712, IIf(_ML, _TL(2293), "factuur totaal"), False)) 'factuur totaal
                lstMergefields.Add(New clsLibrary.MergeField(713, IIf(_ML, _TL(2294), "factuur betaald"), False)) 'factuur betaald
                lstMergefields.Add(New clsLibrary.MergeField(714, IIf(_ML, _TL(2295), "factuur onbetaald"), False)) 'factuur onbetaald
                lstMergefields.Add(New clsLibrary.MergeField(715, IIf(_ML, _TL(2296), "factuur datum"), False)) 'factuur datum
                lstMergefields.Add(New clsLibrary.MergeField(716, IIf(_ML, _TL(2297), "factuur vervaldatum"), False)) 'factuur vervaldatum
                lstMergefields.Add(New clsLibrary.MergeField(1402, IIf(_ML, _TL(2298), "totaal facturen betaald"), False))
                lstMergefields.Add(New clsLibrary.MergeField(1403, IIf(_ML, _TL(2299), "totaal facturen onbetaald"), False))
                lstMergefields.Add(New clsLibrary.MergeField(1404, IIf(_ML, _TL(2300), "lijst onbetaalde facturen"), False))
                lstMergefields.Add(New clsLibrary.MergeField(10024, "betalingen factuur", False)) 'betalingen
            End If
            ' The fields from here on are added whatever the feature switches say.
            lstMergefields.Add(New clsLibrary.MergeField(198, IIf(_ML, _TL(2301), "gebruiker"), False)) 'gebruiker
            lstMergefields.Add(New clsLibrary.MergeField(1485, IIf(_ML, _TL(2302), "alias"), False)) 'alias
            lstMergefields.Add(New clsLibrary.MergeField(1486, IIf(_ML, _TL(2303), "functie omschrijving"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1481, IIf(_ML, _TL(2304), "boekingen reservaties"), False)) 'boekingen reservaties
            lstMergefields.Add(New clsLibrary.MergeField(1482, IIf(_ML, _TL(2305), "boekingen klanten"), False)) 'boekingen klanten
            lstMergefields.Add(New clsLibrary.MergeField(1516, IIf(_ML, _TL(2306), "polisnummer"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1517, IIf(_ML, _TL(2307), "maatschappij"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1518, IIf(_ML, _TL(2308), "geldig van"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1519, IIf(_ML, _TL(2309), "geldig tot"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1520, IIf(_ML, _TL(2310), "polis info"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1555, IIf(_ML, _TL(2311), "rapport id"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1556, IIf(_ML, _TL(2312), "rapport datum"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1558, IIf(_ML, _TL(2314), "rapport_werktijd"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1559, IIf(_ML, _TL(2315), "Rapport Werkturen"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1560, IIf(_ML, _TL(2316), "Rapport_Producten"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1561, IIf(_ML, _TL(2317), "rapport_internal"), False))
            lstMergefields.Add(New clsLibrary.MergeField(1562, IIf(_ML, _TL(2318), "rapport_gebruiker"), False))
            lstMergefields.Add(New clsLibrary.MergeField(10000, "Reset pwd", False))
            ' ST2(190) defaults to 5, and that same value is the product id looked up next. When
            ' ST2(188) is on, product 5's fldtva replaces it: a product 5 with fldtva 3 leaves
            ' ST2(190) at 3, and with no such product it stays 5.
            clGlobal.ST2(190) = 5
            If clGlobal.ST2(188) Then
                Dim rs13 As New Recordset
                strQuery = " SELECT fldtva from tblproducts where fldproductid = " & clGlobal.ST2(190) & ";"
                rs13.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs13.EOF Then
                    clGlobal.ST2(190) = rs13.Fields("fldtva").Value
                End If
                rs13.Close()
            End If
            ' The reservation limit is checked only when ST2(141) is off. Settings 110 and 111 of
            ' terminal 0 in tblsettings3 are decrypted by MySQL's aes_decrypt with the key given
            ' in the query. A NULL result means the value is empty or could not be decrypted.
            If clGlobal.ST2(141) = False Then
                Dim lngCounter As Long = 0
                ' MaxReservations starts at 0, so if setting 110 gives no usable value, the
                ' comparison below blocks new reservations even with a counter of 0.
                MaxReservations = 0
                rs = New Recordset
                strQuery = " SELECT aes_decrypt(fldvalue,'YOUR_LICENSE_KEY') from tblsettings3 where fldid = " & 110 & " and fldterminal = 0;"
                rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs.EOF Then
                    If Not IsDBNull(rs.Fields(0).Value) Then
                        MaxReservations = rs.Fields(0).Value
                    End If
                End If
                rs.Close()
                rs = New Recordset
                strQuery = " SELECT aes_decrypt(fldvalue,'YOUR_LICENSE_KEY') from tblsettings3 where fldid = " & 111 & " and fldterminal = 0;"
                rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs.EOF Then
                    If Not IsDBNull(rs.Fields(0).Value) Then
                        lngCounter = rs.Fields(0).Value
                        ' After a readable counter, setting 191 for terminal 0 in tblsettings1 is
                        ' set to 0 with REPLACE INTO, which inserts the row or overwrites the
                        ' existing one.
                        strQuery = "replace into tblsettings1 (fldid,fldterminal,fldvalue)values(" & 191 & ",0,0);"
                        dbconn.Execute(strQuery)
                    Else
                        ' When the counter value is NULL or its row is absent, FraudeDetection is
                        ' called and lngCounter stays 0.
                        FraudeDetection(dbconn)
                    End If
                Else
                    FraudeDetection(dbconn)
                End If
                ' For example, a limit of 500 with a counter of 500 blocks new reservations, while
                ' a counter of 499 does not. This method only ever sets BlockNewReservation to
                ' True and never clears it.
                If lngCounter >= MaxReservations Then
                    BlockNewReservation = True
                End If
            End If

            ' A stored 0 in ST2(240) is treated as unset and replaced by 12.
            If clGlobal.ST2(240) = 0 Then
                clGlobal.ST2(240) = 12
            End If
            ' This line is reached only when no exception escaped from the steps that have no Try
            ' of their own.
            LoadSettings = True
        Catch ex As Exception
            ' In virtual mode an error that ends the load is not logged, and the function still
            ' returns False.
            If Not VIRTUAL Then
                mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            End If
        End Try

    End Function
End Class
