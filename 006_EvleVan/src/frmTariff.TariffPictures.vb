' Loads and saves the tariff pictures and discount rows shown on tabs of the tariff form, and
' resets its input fields to defaults. When tab 6 is selected, LoadPictures asks tbltariffnames
' for a semicolon-joined list of picture ids held in tbltariffpictures. If the list has ids, each
' is read back as an image by getpicture. Otherwise the file names in fldpic1 to fldpic3 are
' loaded from disk and copied into tbltariffpictures through addpictodb, so the next load takes
' the database path. All loading depends on CurrentTariff being nonzero.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clsLibrary

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

#Region "Document browser"

    Private Sub LoadPictures(dbconn As ADODB.Connection, SelectedTab As Integer)
        ' on selected tab=6 determine if there are pictures to show and to load.
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing

        ' Pictures load only for tab 6 and a selected tariff. A CurrentTariff of 0 means no tariff
        ' is loaded.
        If SelectedTab = 6 And CurrentTariff <> 0 Then
            Try
                Dim rsd As New ADODB.Recordset
                ' The subquery joins this tariff's picture ids, for example "1;3". When there are
                ' no picture rows, ifnull returns the word 'nothing', which is tested below.
                rsd.Open("SELECT fldpic1,fldpic2,fldpic3,fldpic4,  ifnull((select group_concat(fldid separator ';') from tbltariffpictures where fldtariffid = tbltariffnames.fldtariffid),'nothing') as pictureid " _
                         & " from tbltariffnames where fldtariffid = " & CurrentTariff & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rsd.EOF Then
                    Dim value = rsd.Fields("pictureid").Value
                    Dim s As String = ""
                    ' The joined value may come back as bytes instead of a string, so it is
                    ' decoded as ASCII before it is compared and split.
                    If TypeOf value Is String Then
                        s = value
                    Else
                        s = System.Text.Encoding.ASCII.GetString(CType(rsd.Fields("pictureid").Value, Byte()))
                    End If

                    If s <> "nothing" Then
                        Dim SplitData() As String = s.Split(";"c)
                        'loop through list of picture ids
                        For Each f As String In SplitData
                            ' CInt throws on a part that is not a number, which ends the loop in
                            ' the outer Catch. Ids other than 1 to 3 fall through the Select Case
                            ' and are ignored.
                            Dim imageindex = CInt(f)
                            Select Case imageindex
                                Case 1
                                    PictureBox1.Image = getpicture(dbconn, CurrentTariff, imageindex)
                                Case 2
                                    PictureBox2.Image = getpicture(dbconn, CurrentTariff, imageindex)
                                Case 3
                                    PictureBox3.Image = getpicture(dbconn, CurrentTariff, imageindex)
                            End Select
                        Next
                    Else
                        ' This branch is reached only when the tariff has no stored pictures. The
                        ' file names are taken as relative to a "tariffpictures" folder under the
                        ' configured base path.
                        Dim mainpic As String = IO.Path.Combine(clGlobal.ST3(128), "tariffpictures")
                        Dim pathtofile As String
                        ' Each file that loads is also stored under the matching index, so these
                        ' file paths are read only until the first successful load.
                        If rsd.Fields("fldpic1").Value <> "" Then
                            pathtofile = IO.Path.Combine(mainpic, rsd.Fields("fldpic1").Value)
                            Try
                                PictureBox1.Load(pathtofile)
                                addpictodb(dbconn, pathtofile, CurrentTariff, 1)
                            Catch ex As Exception
                                PictureBox1.Image = Nothing
                                MessageBox.Show("Bestand " & pathtofile & " kon niet geladen worden!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End Try
                        End If
                        If rsd.Fields("fldpic2").Value <> "" Then
                            pathtofile = IO.Path.Combine(mainpic, rsd.Fields("fldpic2").Value)
                            Try
                                PictureBox2.Load(pathtofile)
                                addpictodb(dbconn, pathtofile, CurrentTariff, 2)
                            Catch ex As Exception
                                PictureBox2.Image = Nothing
                                MessageBox.Show("Bestand " & pathtofile & " kon niet geladen worden!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End Try
                        End If
                        If rsd.Fields("fldpic3").Value <> "" Then
                            pathtofile = IO.Path.Combine(mainpic, rsd.Fields("fldpic3").Value)
                            Try
                                PictureBox3.Load(pathtofile)
                                addpictodb(dbconn, pathtofile, CurrentTariff, 3)
                            Catch ex As Exception
                                PictureBox3.Image = Nothing
                                MessageBox.Show("Bestand " & pathtofile & " kon niet geladen worden!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            End Try
                        End If
                    End If
                End If
                rsd.Close()
            Catch ex As Exception
                ' Any failure in the query, the decoding or the id parsing goes to the shared
                ' error handler.
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If
    End Sub
#End Region
    Private Sub Load_Discount(ByVal dbconn As ADODB.Connection, SelectedTab As Integer)
        If SelectedTab = 1 And CurrentTariff <> 0 Then
            Try
                ' Turning redraw off while filling avoids a repaint for every cell. Finally turns
                ' it back on even when the query fails.
                vsdiscount.Redraw = False
                ' Row 0 is the header row, so setting the count to 1 removes the old discount
                ' rows.
                vsdiscount.Rows.Count = 1
                Dim rsd As New ADODB.Recordset
                Dim sSQL As String = "select * from tbltariffdiscount where fldtariffid = " & CurrentTariff & " ORDER BY fldfrom,fldtill,fldtype;"
                rsd.Open(sSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                vsdiscount.Rows.Count = rsd.RecordCount + 1
                Dim Rij = 1
                Do Until rsd.EOF
                    vsdiscount(Rij, 1) = rsd.Fields("fldfrom").Value
                    vsdiscount(Rij, 2) = rsd.Fields("fldtill").Value
                    ' Rows arrive sorted by from, till and type. Column 3 shows fldtype after it
                    ' passes through Setdiscount.
                    vsdiscount(Rij, 3) = Setdiscount(rsd.Fields("fldtype").Value)
                    Rij += 1
                    rsd.MoveNext()
                Loop
                rsd.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                vsdiscount.Redraw = True
            End Try
        End If
    End Sub
    ''' <summary>
    ''' The Tag keeps a numeric id beside the visible text.
    ''' </summary>
    Private Sub loaddoc(ByVal txt As TextBox, tag As Integer, text As String)
        txt.Tag = tag
        txt.Text = text
    End Sub
    ''' <summary>
    ''' Only line feeds are converted, so "a" &amp; vbCrLf &amp; "b" becomes "a" &amp; vbCr &amp;
    ''' "&lt;br&gt;b". htmltotext reverses the change.
    ''' </summary>
    Private Function texttohtml(ByVal ltext As String) As String
        Return ltext.Replace(vbLf, "<br>")
    End Function
    Private Function htmltotext(ByVal ltext As String) As String
        Return ltext.Replace("<br>", vbLf)
    End Function
    Private Sub Reset_fields()
        txtDescriptionNL.Clear()
        ' A single lstItem instance is assigned to rows 1 to 15 of the document column in all five
        ' language grids.
        Dim data As New lstItem(0, "", "", 0)
        For f As Integer = 1 To 15
            vsdocnl(f, "document") = data
            vsdocfr(f, "document") = data
            vsdocen(f, "document") = data
            vsdocde(f, "document") = data
            vsdocdk(f, "document") = data
        Next
        txtInfoNL.Clear()
        txtDescriptionFR.Clear()
        txtInfoFR.Clear()
        txtDescriptionEN.Clear()
        txtInfoEN.Clear()
        txtDescriptionDE.Clear()
        txtInfoDE.Clear()
        txtDescriptionDK.Clear()
        txtInfoDK.Clear()

        lblTarifname.Text = "()"
        chkInternet.Checked = False
        chkAccomodation.Checked = False
        chkShowLayout.Checked = False
        txtMinimumPrice.Clear()
        MaxPersons.Value = 2
        nmfixeddays.Value = 1
        ' The early-booking date defaults to two days before today.
        dtEarlyBooking.Value = Now.Date.AddDays(-2)
        PictureBox1.Image = Nothing
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing

        chkExactDays.Checked = False
        numdeposit.Value = 0
        pndagenvoorschot.Value = 0
        txtbookdirectlinkNL.Clear()
        txtbookdirectlinkFR.Clear()
        txtbookdirectlinkEN.Clear()
        txtbookdirectlinkDE.Clear()
        txtbookdirectlinkDK.Clear()
    End Sub

    Private Sub addpictodb(dbconn As ADODB.Connection, ByVal lfile As String, ByVal tariff As Long, ByVal index As Integer)
        Try
            ' A missing file is skipped without a message.
            If My.Computer.FileSystem.FileExists(lfile) Then
                'first delete file
                dbconn.Execute("delete from tbltariffpictures where fldtariffid = " & tariff & " and fldid =" & index & ";")
                Dim rs As New ADODB.Recordset
                ' A dynamic, pessimistic cursor is used because this recordset adds and updates a
                ' row, unlike the read-only cursors elsewhere.
                rs.Open("select * from tbltariffpictures where fldtariffid = " & CurrentTariff & " and fldid = " & index & ";", dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
                If rs.EOF Then
                    rs.AddNew()
                    rs.Fields("fldtariffid").Value = tariff
                    rs.Fields("fldid").Value = index

                    Dim bmp As Image 'Image of any size
                    Dim ms As New IO.MemoryStream() 'Namespace System.IO
                    Using src As Image = Image.FromFile(lfile)
                        ' The second size argument is clGlobal.ST2(276), or 800 when that setting
                        ' is 0. The result is stored as JPEG. The Using block releases the source
                        ' image, so the file is not left open.
                        bmp = CM.ScaleImage(src, 0, IIf(clGlobal.ST2(276) = 0, 800, clGlobal.ST2(276)))
                        bmp.Save(ms, System.Drawing.Imaging.ImageFormat.Jpeg)
                    End Using
                    ' ms.ToArray gives the JPEG bytes that are written to the blob column.
                    rs.Fields("fldpicture").Value = ms.ToArray
                    rs.Update()
                    rs.Close()
                    'and dispose of
                    bmp = Nothing
                    ms = Nothing
                End If
            End If
        Catch ex As Exception
            ' Errors are shown here and not rethrown, so LoadPictures' own Catch never sees a
            ' failed save.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Function getpicture(dbconn As ADODB.Connection, ByVal tariff As Long, ByVal index As Integer) As Image
        Dim rs As New ADODB.Recordset
        ' The function returns Nothing when there is no row for the tariff and index, or when its
        ' blob is null.
        getpicture = Nothing
        rs.Open(" select fldpicture " _
                 & " from tbltariffpictures where fldtariffid = " & tariff & " and fldid = " & index & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

        If Not rs.EOF Then
            If Not IsDBNull(rs.Fields("fldpicture").Value) Then
                ' The memory stream is kept open, because Image.FromStream needs its stream to
                ' stay open for as long as the image is used.
                Dim ms As New IO.MemoryStream(CType(rs.Fields("fldpicture").Value, Byte()))
                getpicture = Image.FromStream(ms)
            Else
                getpicture = Nothing
            End If
        Else
            getpicture = Nothing
        End If
        rs.Close()
    End Function
End Class
