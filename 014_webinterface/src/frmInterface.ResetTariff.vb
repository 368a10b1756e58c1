' Builds one long text of semicolon-terminated MySQL-style statements that rebuilds a web client's
' copy of tariff data from the local ADODB database, and returns it. It first deletes that
' client's rows in every mirrored table. It then updates tblclients with styling, layout and URL
' settings, copies layout objects, and for each internet tariff adds its names, pictures,
' languages, current periods, prices, product texts, day rows, objects and discounts. The layout
' and tariff pictures are resized and uploaded through the form's web and cm members while the
' text is built, with progress sent to SetMessage. Only two settings rows are written to the local
' database directly; everything else is left for the caller to run.
Imports ADODB

Imports System.Net.Mail
Imports Chilkat

Imports JalveRix
Imports JalveRix.basFTP
Imports JalveRix.clMysql

Imports TXTextControl


Partial Public Class frmInterface
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns an empty string when clSetup reports a WebClientID of 0, and nothing is deleted or
    ''' uploaded then. Otherwise the batch opens with deletes, so the replace and insert statements
    ''' after them rebuild the client's rows from nothing instead of merging with rows from an
    ''' earlier run. The caller has to run the whole string in order; running only the start would
    ''' leave the client's tables emptied.
    ''' </summary>
    Public Function ResetTariff(ByVal dbconn As ADODB.Connection) As String
        Dim strQuery As String = ""
        Dim outputstring As String = ""
        Dim clickandgo As New JalveRix.clSetup


        Dim WebClientID = clickandgo.getWebClientID(False)

        ' Settings are loaded before any clGlobal.ST2 or ST3 value is read further down.
        clickandgo.LoadSettings(dbconn, False, False)
        If WebClientID <> 0 Then

            Dim layoutfile As String = ""
            ' Every delete is limited by fldclientid, so rows of other clients in the same tables
            ' stay as they are. Because the deletes come first, the plain inserts later into
            ' tblobjects, tbltariffobject and tbltariffdiscount do not add to rows left from a
            ' previous run.
            outputstring = "delete from tbltariffarrdep where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tbltariffdiscount where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tbltariffname where fldclientid  = " & WebClientID & ";"
            outputstring &= "delete from tbltariffnames where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tbltariffobject where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tbltariffperiod where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tbltariffprices where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tblproducts where fldclientid = " & WebClientID & ";"
            outputstring &= "delete from tblobjects where fldclientid = " & WebClientID & ";"
            Dim rs As New ADODB.Recordset
            ' Setting 158 of terminal 0 supplies the value sent to fldcss. A forward-only,
            ' read-only cursor is enough because the row is read once.
            strQuery = "select fldvalue from tblsettings3 where fldterminal = 0 and fldid = " & 158 & ";"
            rs.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                Dim css As String = rs.Fields("fldvalue").Value
                ' Values of 7 characters or fewer are not sent, so an empty or very short setting
                ' leaves the remote fldcss unchanged.
                If css.Length > 7 Then
                    ' Backslashes are doubled before each quote becomes a backslash-quote pair. So
                    ' a\b'c is sent as a\\b\'c. In the reverse order, the backslash added for the
                    ' quote would be doubled as well and the quote would end the string.
                    outputstring &= "update tblclients set fldcss = '" & css.Replace("\", "\\").Replace("'", "\'") & "' where fldclientid = " & WebClientID & ";"
                End If
            End If
            rs.Close()

            ' Colour settings hold an ARGB integer, and a value of zero is skipped, so the remote
            ' column keeps its old value. ToHtml turns a colour made by FromArgb into #RRGGBB and
            ' drops alpha: &H00FF8000 is sent as #FF8000.
            If clGlobal.ST2(232) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(232))
                outputstring &= "update tblclients set fldbgc1 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST2(233) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(233))
                outputstring &= "update tblclients set fldbgc2 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST2(234) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(234))
                outputstring &= "update tblclients set fldbgc3 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If
            ' Setting 237, not 235, feeds fldbgc4; the two text colours come from 235 and 236.
            If clGlobal.ST2(237) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(237))
                outputstring &= "update tblclients set fldbgc4 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST2(235) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(235))
                outputstring &= "update tblclients set fldtxc1 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST2(236) <> 0 Then
                Dim col As Drawing.Color = Drawing.Color.FromArgb(clGlobal.ST2(236))
                outputstring &= "update tblclients set fldtxc2 = '" & System.Drawing.ColorTranslator.ToHtml(col) & "' where fldclientid = " & WebClientID & ";"
            End If

            ' UploadLayout runs now, while the text is built, so the file is already on the server
            ' before the statement pointing fldlayoutfile at it is returned. An empty result means
            ' nothing was uploaded, and the column is left out.
            layoutfile = web.UploadLayout()
            If layoutfile.Length > 0 Then
                SetMessage(True, "layout uploaded")
                SetMessage(False, layoutfile)
                outputstring &= "update tblclients set fldlayoutfile = '" & layoutfile & "' where fldclientid = " & WebClientID & ";"
            Else
                SetMessage(True, "layout not uploaded")
            End If

            ' Width and height are sent only when positive, so a zero or negative setting keeps
            ' the remote value.
            If clGlobal.ST2(238) > 0 Then
                outputstring &= "update tblclients set fldlayoutwidth = " & clGlobal.ST2(238) & " where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST2(239) > 0 Then
                outputstring &= "update tblclients set fldlayoutheight = " & clGlobal.ST2(239) & " where fldclientid = " & WebClientID & ";"
            End If
            ' Each language URL is sent only when its setting is non-empty, escaped the same way
            ' as the CSS.
            If clGlobal.ST3(148).Length > 0 Then
                outputstring &= "update tblclients set fldurlnl = '" & clGlobal.ST3(148).Replace("\", "\\").Replace("'", "\'") & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST3(149).Length > 0 Then
                outputstring &= "update tblclients set fldurlfr = '" & clGlobal.ST3(149).Replace("\", "\\").Replace("'", "\'") & "' where fldclientid = " & WebClientID & ";"
            End If
            If clGlobal.ST3(150).Length > 0 Then
                outputstring &= "update tblclients set fldurleng = '" & clGlobal.ST3(150).Replace("\", "\\").Replace("'", "\'") & "' where fldclientid = " & WebClientID & ";"
            End If
            ' Unlike the settings around it, fldagebaby is written on every run, zero included.
            outputstring &= "update tblclients set fldagebaby = " & clGlobal.ST2(192) & " where fldclientid = " & WebClientID & ";"

            If clGlobal.ST3(151).Length > 0 Then
                outputstring &= "update tblclients set fldurlde = '" & clGlobal.ST3(151).Replace("\", "\\").Replace("'", "\'") & "' where fldclientid = " & WebClientID & ";"
            End If
            ' A positive setting 231 selects a layout whose undeleted objects are copied to the
            ' client; zero or less copies none.
            If clGlobal.ST2(231) > 0 Then
                Dim rs13 As New ADODB.Recordset
                strQuery = "select fldobjectid,fldlayoutid,fldobjectname,fldleft,fldtop,fldfontsize,fldfontname " &
                    "from tblobjects where flddeleted = 0 and fldlayoutid = " & clGlobal.ST2(231) & ";"
                rs13.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rs13.EOF
                    ' This builds one insert statement per object, unlike the multi-row inserts
                    ' used for tariffs below.
                    outputstring &= "insert into tblobjects (fldclientid,fldobjectid,fldlayoutid,fldobjectname,fldleft,fldtop,fldfontsize,fldfontname,fldupdate)"
                    outputstring &= "values"
                    ' Each position is shifted by settings 229 and 230 before sending. An object
                    ' at left 100 with setting 229 equal to 20 is sent with left 120.
                    Dim lf As Long = rs13.Fields("fldleft").Value + clGlobal.ST2(229)
                    Dim tp As Long = rs13.Fields("fldtop").Value + clGlobal.ST2(230)
                    ' Convert.ToString turns a null name or font into an empty string, so it is
                    ' sent as '' instead of failing on the Replace calls.
                    outputstring &= "(" & WebClientID & "," & rs13.Fields("fldobjectid").Value & "," & rs13.Fields("fldlayoutid").Value & ",'" & Convert.ToString(rs13.Fields("fldobjectname").Value).Replace("\", "\\").Replace("'", "\'") & "'," & lf & "," & tp & "," & rs13.Fields("fldfontsize").Value & ",'" & Convert.ToString(rs13.Fields("fldfontname").Value).Replace("\", "\\").Replace("'", "\'") & "',now());"
                    rs13.MoveNext()
                End While
                rs13.Close()
            End If
            Dim rs12 As New ADODB.Recordset
            ' Only undeleted tariffs of types 3, 4 and 6 that have fldinternet set are sent. After
            ' the deletes above, every other tariff is absent on the remote side.
            strQuery = " SELECT * from tbltariffnames where flddeleted = 0 and (fldtarifftype = 3 or fldtarifftype = 4 or fldtarifftype = 6) and fldinternet = 1 ;"
            rs12.Open(strQuery, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rs12.EOF
                Dim tariffid As Long = rs12.Fields("fldtariffid").Value
                Dim rs2b As New ADODB.Recordset
                ' The current tariff row is opened again by id into a second recordset, while rs12
                ' stays on its row as the outer cursor.
                rs2b.Open(" SELECT * from tbltariffnames where fldtariffid = " & tariffid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                If Not rs2b.EOF Then
                    Dim tariffname1 As String = rs2b("fldtariffname").Value
                    ' replace into writes the row even when one with the same key is already
                    ' there. The picture columns are not part of this statement and are set only
                    ' by the later updates.
                    outputstring &= "replace into tbltariffname (fldclientid,fldtariffid,fldtarifftype,fldtariffname,fldmaxpersons,fldaccomodation,fldfixeddays,fldexactfixeddays,flddeposit,fldfullpay)" _
                                & "values(" _
                                & WebClientID & "," _
                                & tariffid & "," _
                                & rs2b.Fields("fldtarifftype").Value & "," _
                                & "'" & tariffname1.Replace("\", "\\").Replace("'", "\'") & "'," _
                                & rs2b.Fields("fldmaxpersons").Value & "," _
                                & rs2b.Fields("fldaccomodation").Value & "," _
                                & rs2b.Fields("fldfixeddays").Value & "," _
                                & rs2b.Fields("fldexactfixeddays").Value & "," _
                                & rs2b.Fields("flddeposit").Value & "," _
                                & rs2b.Fields("fldfullpay").Value & ");"
                    ' Pictures are handled only when setting 128 names a folder that contains a
                    ' tariffpictures subfolder. Otherwise the tariff is sent with no picture
                    ' updates.
                    If clGlobal.ST3(128).Length > 0 Then
                        Dim originalpath As String = IO.Path.Combine(clGlobal.ST3(128), "tariffpictures")
                        If My.Computer.FileSystem.DirectoryExists(originalpath) Then
                            ' Picture slots 1, 2 and 3 are handled the same way. Each source file
                            ' gives a large version and a thumbnail, and each is uploaded
                            ' separately.
                            If rs2b.Fields("fldpic1").Value <> "" Then
                                Dim pic1 As String = IO.Path.Combine(originalpath, rs2b.Fields("fldpic1").Value)
                                If My.Computer.FileSystem.FileExists(pic1) Then
                                    Dim PictureExtension As String = My.Computer.FileSystem.GetFileInfo(pic1).Extension.ToLower
                                    ' An output name is a prefix, then the tariff id, then setting
                                    ' 108 with dashes removed, then the lower-case source
                                    ' extension. The first digit of the prefix is 0 for the 600
                                    ' size and 1 for the 90 size; the second digit is the slot.
                                    ' For tariff 42, setting X-Y and slot 1 from a .JPG file, the
                                    ' names are 0142XY.jpg and 1142XY.jpg.
                                    Dim dest1 As String = "01" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    ' A file of the same name from an earlier run is deleted
                                    ' first, so it can never be uploaded in place of the one
                                    ' resized now.
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest1)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest1))
                                    If cm.ResizeImage(pic1, IO.Path.Combine(originalpath, dest1), 600, 150) Then
                                        ' fldpic1 is added to the batch only after a successful
                                        ' upload. A failed upload is reported through SetMessage,
                                        ' and the column is then left out.
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest1)) Then
                                            outputstring &= "update tbltariffname set fldpic1 = '" & dest1 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest1 & " uploaded")
                                        Else
                                            SetMessage(False, dest1 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                    ' The thumbnail is made from the same source file and is tried
                                    ' even when the large version failed.
                                    dest1 = "11" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest1)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest1))
                                    If cm.ResizeImage(pic1, IO.Path.Combine(originalpath, dest1), 90, 150) Then
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest1)) Then
                                            outputstring &= "update tbltariffname set fldpic1thumb = '" & dest1 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest1 & " uploaded")
                                        Else
                                            SetMessage(False, dest1 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                End If
                            End If
                            ' Slot 2 repeats the slot 1 steps, with prefixes 02 and 12 and the
                            ' fldpic2 columns.
                            If rs2b.Fields("fldpic2").Value <> "" Then
                                Dim pic2 As String = IO.Path.Combine(originalpath, rs2b.Fields("fldpic2").Value)
                                If My.Computer.FileSystem.FileExists(pic2) Then
                                    Dim PictureExtension As String = My.Computer.FileSystem.GetFileInfo(pic2).Extension.ToLower
                                    Dim dest2 As String = "02" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest2)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest2))
                                    If cm.ResizeImage(pic2, IO.Path.Combine(originalpath, dest2), 600, 150) Then
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest2)) Then
                                            outputstring &= "update tbltariffname set fldpic2 = '" & dest2 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest2 & " uploaded")
                                        Else
                                            SetMessage(False, dest2 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                    dest2 = "12" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest2)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest2))
                                    If cm.ResizeImage(pic2, IO.Path.Combine(originalpath, dest2), 90, 150) Then
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest2)) Then
                                            outputstring &= "update tbltariffname set fldpic2thumb = '" & dest2 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest2 & " uploaded")
                                        Else
                                            SetMessage(False, dest2 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                End If
                            End If
                            ' Slot 3 repeats the same steps, with prefixes 03 and 13 and the
                            ' fldpic3 columns.
                            If rs2b.Fields("fldpic3").Value <> "" Then
                                Dim pic3 As String = IO.Path.Combine(originalpath, rs2b.Fields("fldpic3").Value)
                                If My.Computer.FileSystem.FileExists(pic3) Then
                                    Dim PictureExtension As String = My.Computer.FileSystem.GetFileInfo(pic3).Extension.ToLower
                                    Dim dest3 As String = "03" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest3)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest3))
                                    If cm.ResizeImage(pic3, IO.Path.Combine(originalpath, dest3), 600, 150) Then
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest3)) Then
                                            outputstring &= "update tbltariffname set fldpic3 = '" & dest3 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest3 & " uploaded")
                                        Else
                                            SetMessage(False, dest3 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                    dest3 = "13" & tariffid & clGlobal.ST3(108).Replace("-", "") & PictureExtension
                                    If My.Computer.FileSystem.FileExists(IO.Path.Combine(originalpath, dest3)) Then My.Computer.FileSystem.DeleteFile(IO.Path.Combine(originalpath, dest3))
                                    If cm.ResizeImage(pic3, IO.Path.Combine(originalpath, dest3), 90, 150) Then
                                        If web.uploadTariffPicture(IO.Path.Combine(originalpath, dest3)) Then
                                            outputstring &= "update tbltariffname set fldpic3thumb = '" & dest3 & "' where fldclientid = " & WebClientID & " and fldtariffid = " & tariffid & ";"
                                            SetMessage(False, dest3 & " uploaded")
                                        Else
                                            SetMessage(False, dest3 & " NOT uploaded ==> error")
                                        End If
                                    End If
                                End If
                            End If

                        End If
                    End If
                End If
                rs2b.Close()

                rs2b = New ADODB.Recordset
                ' Every language row of the tariff is copied to tbltariffnames, and fldupdate
                ' takes the server's now() at the time the batch runs.
                rs2b.Open(" SELECT * from tbltarifflanguage where fldtariffid = " & tariffid & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rs2b.EOF
                    Dim tariffname As String = rs2b("fldtariffname").Value
                    Dim tariffinfo As String = rs2b("fldinfo").Value
                    outputstring &= "replace into tbltariffnames (fldclientid,fldlg,fldtariffid,fldtariffname,fldupdate,fldinfo)" _
                        & "values(" _
                        & WebClientID & "," _
                        & rs2b.Fields("fldlanguage").Value & "," _
                        & tariffid & "," _
                        & "'" & tariffname.Replace("\", "\\").Replace("'", "\'") & "'," _
                        & "now()," _
                        & "'" & tariffinfo.Replace("\", "\\").Replace("'", "\'") & "');"
                    rs2b.MoveNext()
                End While
                rs2b.Close()

                ' tm starts at today and ends up as the latest fldtill among the periods still
                ' running. It sets the end of the window for the day rows sent below.
                Dim tm As DateTime = Now.Date
                Dim rs3 As New ADODB.Recordset
                ' Ordered by fldtill, so tm rises as the periods are read; the >= check keeps it
                ' at the maximum in any case.
                rs3.Open("SELECT fldperiodid,fldfrom,fldtill from tbltariffperiod where fldtariffid = " & tariffid & " ORDER BY fldtill;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rs3.EOF
                    ' Periods that ended before today are skipped entirely, together with their
                    ' prices and product texts.
                    If rs3.Fields("fldtill").Value >= Now.Date Then
                        If rs3.Fields("fldtill").Value >= tm Then tm = rs3.Fields("fldtill").Value
                        ' Dates are written as yyyy-MM-dd literals, so the server reads them the
                        ' same way whatever the local regional format is.
                        outputstring &= " replace into tbltariffperiod (fldclientid,fldtariffperiodid,fldtariffid,fldfrom,fldtill)" _
                                   & "values(" _
                                   & WebClientID & "," _
                                   & rs3.Fields("fldperiodid").Value & "," _
                                   & tariffid & "," _
                                   & "'" & Format(CDate(rs3.Fields("fldfrom").Value), "yyyy-MM-dd") & "'," _
                                   & "'" & Format(CDate(rs3.Fields("fldtill").Value), "yyyy-MM-dd") & "');"
                        Dim fromdate As Date = rs3.Fields("fldfrom").Value
                        For k As Integer = 0 To DateDiff(DateInterval.Day, fromdate, rs3.Fields("fldtill").Value)
                            Dim DateAdd As Date = fromdate.AddDays(k)
                            Dim rs4 As New ADODB.Recordset
                            rs4.Open("select * from tbltariffarrdep where fldtariffid = " & tariffid & " and flddate = '" & Format(DateAdd, "yyyy-MM-dd") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If rs4.EOF Then
                                strQuery = "replace into tbltariffarrdep (fldtariffid,flddate,fldmin,fldarr,flddep,fldupdate,fldcuralot,fldmaxalot)"
                                strQuery &= "values(" & tariffid & ",'" & Format(DateAdd, "yyyy-MM-dd") & "',0,1,1,now(),0,0);"
                            End If
                            rs4.Close()
                        Next
                        Dim rs2 As New ADODB.Recordset
                        ' Prices of this period are joined to tblproducts only to fetch
                        ' flddiscount. The LEFT JOIN keeps a price whose product row is missing,
                        ' and fldsort keeps the stored order.
                        rs2.Open("select tbltariffprices.*,tblproducts.flddiscount from tbltariffprices LEFT JOIN tblproducts on tbltariffprices.fldproductid = tblproducts.fldproductid where tbltariffprices.fldperiodid = " & rs3("fldperiodid").Value & " and fldinternet = 1 ORDER BY tbltariffprices.fldsort;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        While Not rs2.EOF
                            Dim price1 As Double = rs2("fldprice").Value
                            Dim fld1n As Integer = rs2("fld1n").Value


                            ' flddefault values 100 to 103 force fld1n to 0, and 60 forces it to
                            ' 1. Any other value keeps the stored fld1n.
                            Select Case rs2.Fields("flddefault").Value
                                Case 100
                                    fld1n = 0
                                Case 101
                                    fld1n = 0
                                Case 102
                                    fld1n = 0
                                Case 103
                                    fld1n = 0
                                Case 60
                                    fld1n = 1
                            End Select

                            ' Str always writes a period as the decimal mark, whatever the
                            ' regional settings, and Trim removes the leading space it puts before
                            ' positive numbers. So 12.5 is sent as 12.5, not as " 12.5" or 12,5.
                            ' The discount column tests the stored fld1n, not the adjusted one: a
                            ' price with stored fld1n 1 and flddefault 100 is sent with fld1n 0
                            ' and discount 0.
                            outputstring &= "replace into tbltariffprices (fldclientid,fldperiodid,fldproductid,fldprice,fldsort,fld1n,flddefault,flddiscount)" _
                                & "values(" _
                                & WebClientID & "," _
                                & rs3.Fields("fldperiodid").Value & "," _
                                & rs2.Fields("fldproductid").Value & "," _
                                & Trim(Str(price1)) & "," _
                                & rs2.Fields("fldsort").Value & "," _
                                & fld1n & "," _
                                & rs2.Fields("flddefault").Value & "," _
                                & IIf(rs2.Fields("fld1n").Value, "0", rs2.Fields("flddiscount").Value) & ");"
                            rs2.MoveNext()
                        End While
                        rs2.Close()
                        Dim rs8 As New ADODB.Recordset
                        ' The products are the ones priced for internet in this period. Each gives
                        ' one replace statement with five language rows.
                        rs8.Open(" select flddescription,flddescnl,flddescfr,flddescen,flddescdu,fldproductid from tblproducts where fldproductid in (select fldproductid from tbltariffprices where fldperiodid = " & rs3("fldperiodid").Value & " and fldinternet = 1);", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        While Not rs8.EOF
                            outputstring &= " replace into tblproducts (fldclientid,fldproductid,fldlg,flddescription)values"
                            Dim info As String = rs8("flddescnl").Value
                            ' Each row carries the client id, product id, a language value from
                            ' clGlobal.Languages and the escaped description.
                            outputstring &= "(" & WebClientID & "," & rs8.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.Dutch & ",'" & info.Replace("\", "\\").Replace("'", "\'") & "')"
                            info = rs8("flddescfr").Value
                            outputstring &= ",(" & WebClientID & "," & rs8.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.French & ",'" & info.Replace("\", "\\").Replace("'", "\'") & "')"
                            info = rs8("flddescen").Value
                            outputstring &= ",(" & WebClientID & "," & rs8.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.English & ",'" & info.Replace("\", "\\").Replace("'", "\'") & "')"
                            ' The Undefined language row reuses the English text, and the German
                            ' row takes flddescdu.
                            info = rs8("flddescen").Value
                            outputstring &= ",(" & WebClientID & "," & rs8.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.Undefined & ",'" & info.Replace("\", "\\").Replace("'", "\'") & "')"
                            info = rs8("flddescdu").Value
                            outputstring &= ",(" & WebClientID & "," & rs8.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.German & ",'" & info.Replace("\", "\\").Replace("'", "\'") & "');"

                            rs8.MoveNext()
                        End While
                        rs8.Close()
                    End If
                    rs3.MoveNext()
                End While
                rs3.Close()

                rs2b = New ADODB.Recordset
                ' The window runs from 31 days before today through tm. With a period ending 20
                ' days ahead, the days sent run from today minus 31 to today plus 20. With no
                ' current period, the window ends today.
                rs2b.Open("select * from tbltariffarrdep where fldtariffid = " & tariffid & " and flddate >= '" & Format(Now.Date.AddDays(-31), "yyyy-MM-dd") & "' and flddate <= '" & Format(tm, "yyyy-MM-dd") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The first tuple is written without a comma and later ones with a leading comma.
                ' The closing semicolon is added only when at least one row exists, so an empty
                ' result adds nothing rather than a half-built statement.
                If Not rs2b.EOF Then
                    Dim dt As Date = rs2b("flddate").Value
                    outputstring &= "replace into tbltariffarrdep (fldclientid,fldtariffid,flddate,fldmin,fldarr,flddep)values"
                    outputstring &= "(" & WebClientID & "," & tariffid & ",'" & Format(dt, "yyyy-MM-dd") & "'," & rs2b.Fields("fldmin").Value & "," & rs2b.Fields("fldarr").Value & "," & rs2b.Fields("flddep").Value & ")"
                    rs2b.MoveNext()
                    While Not rs2b.EOF
                        dt = rs2b("flddate").Value
                        outputstring &= ",(" & WebClientID & "," & tariffid & ",'" & Format(dt, "yyyy-MM-dd") & "'," & rs2b.Fields("fldmin").Value & "," & rs2b.Fields("fldarr").Value & "," & rs2b.Fields("flddep").Value & ")"
                        rs2b.MoveNext()
                    End While
                    outputstring &= ";"
                End If
                rs2b.Close()

                rs2b = New ADODB.Recordset
                ' Only links to objects whose fldinternetchanged is 1 are sent. The two subqueries
                ' look up each linked object's name and sort value in tblobjects.
                rs2b.Open("select fldobjectid,(select tblobjects.fldobjectname from tblobjects where tblobjects.fldobjectid = tbltariffobjects.fldobjectid) as objectname,(select tblobjects.fldsort from tblobjects where tblobjects.fldobjectid = tbltariffobjects.fldobjectid) as sort from tbltariffobjects where fldtariffid = " & tariffid & " and fldobjectid in (select fldobjectid from tblobjects where fldinternetchanged = 1);", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' This uses the same first-tuple, then comma-tuples pattern as the day rows, and
                ' ends with a semicolon only when rows were found.
                If Not rs2b.EOF Then
                    outputstring &= "insert into tbltariffobject (fldclientid,fldtariffid,fldobjectid,fldobjectname,fldsort)values"
                    ' A null object name becomes '' through Convert.ToString.
                    outputstring &= "(" & WebClientID & "," & tariffid & "," & rs2b.Fields("fldobjectid").Value & ",'" & Convert.ToString(rs2b.Fields("objectname").Value).Replace("\", "\\").Replace("'", "\'") & "'," & rs2b.Fields("sort").Value & ")"
                    rs2b.MoveNext()
                    While Not rs2b.EOF
                        outputstring &= ",(" & WebClientID & "," & tariffid & "," & rs2b.Fields("fldobjectid").Value & ",'" & Convert.ToString(rs2b.Fields("objectname").Value).Replace("\", "\\").Replace("'", "\'") & "'," & rs2b.Fields("sort").Value & ")"
                        rs2b.MoveNext()
                    End While
                    outputstring &= ";"
                End If
                rs2b.Close()
                rs2b = New ADODB.Recordset
                ' Discounts ending today or later are sent. Str keeps a period as the decimal mark
                ' in fldpercent, as it does for prices.
                rs2b.Open(" select * from tbltariffdiscount where fldtariffid = " & tariffid & " and fldtill >= '" & Format(Now.Date, "yyyy-MM-dd") & "';", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rs2b.EOF Then
                    outputstring &= "insert into tbltariffdiscount (fldclientid,fldtariffid,fldfrom,fldtill,fldtype,fldpercent)values"
                    outputstring &= "(" & WebClientID & "," & tariffid & ",'" & Format(rs2b.Fields("fldfrom").Value, "yyyy-MM-dd") & "','" & Format(rs2b.Fields("fldtill").Value, "yyyy-MM-dd") & "'," & rs2b.Fields("fldtype").Value & "," & Trim(Str(rs2b.Fields("fldpercent").Value)) & ")"
                    rs2b.MoveNext()
                    While Not rs2b.EOF
                        outputstring &= ",(" & WebClientID & "," & tariffid & ",'" & Format(rs2b.Fields("fldfrom").Value, "yyyy-MM-dd") & "','" & Format(rs2b.Fields("fldtill").Value, "yyyy-MM-dd") & "'," & rs2b.Fields("fldtype").Value & "," & Trim(Str(rs2b.Fields("fldpercent").Value)) & ")"
                        rs2b.MoveNext()
                    End While
                    outputstring &= ";"
                End If
                rs2b.Close()
                ' This runs at once on the local connection instead of being added to the batch.
                ' It repeats for every tariff, writing the same fixed value each time.
                dbconn.Execute(" update tblsettings3 set fldvalue = '2000-01-01 00:00:00' where fldterminal = 0 and fldid = " & 112 & ";")
                rs12.MoveNext()
            End While
            rs12.Close()
            ' This also runs locally, once after all tariffs. Both local writes happen before the
            ' caller has run the returned batch.
            strQuery = "update tblsettings1 set fldvalue = 0 where fldterminal = 0 and fldid = " & 217 & ";"
            dbconn.Execute(strQuery)
        End If
        ' Holds the complete batch, or an empty string when the client id was 0.
        Return outputstring
    End Function


End Class
