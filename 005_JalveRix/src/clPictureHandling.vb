' Keeps a local file cache of customer pictures stored in the tblcpicture table and converts
' images to and from JPEG Base64 text. GetCustomerPicture writes each picture under
' GlobalDir\cpictures\pictures as <fldid>.jpg, from the database blob or from a picture folder
' when the blob is null, then adds a 100-pixel thumbnail under cpictures\thumps through
' GetThumbnail. SaveBitmapToCustomer goes the other way: it saves a bitmap to a temporary JPEG and
' stores its bytes as a new table row. The two Base64 methods are independent helpers.
Imports System.Drawing.Imaging
Imports System.IO
Imports ADODB
Public Class clPictureHandling
    ''' <summary>
    ''' Shared by every method that touches the database; each call opens its own connection through
    ''' it and closes it again.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Returns the fldid of each picture of the customer whose full-size file is in the cache after
    ''' this call. A cached file is reused as is, so only uncached pictures cost a second query. On
    ''' any exception the error goes to Errorhandler and the ids gathered so far are returned.
    ''' </summary>
    Public Function GetCustomerPicture(ByVal lCustomer As Long) As List(Of Long)
        Dim llist As New List(Of Long)
        Dim ssql As String = ""
        Dim cm As Connection = Nothing
        Dim rs As Recordset = Nothing
        Dim rspic As Recordset = Nothing
        Try

            If ((My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(GlobalDir, "cpictures")) = False)) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "cpictures"))
            End If
            If ((My.Computer.FileSystem.FileExists(IO.Path.Combine(GlobalDir, "cpictures", "thumps")) = False)) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "cpictures", "thumps"))
            End If
            If ((My.Computer.FileSystem.FileExists(IO.Path.Combine(GlobalDir, "cpictures", "pictures")) = False)) Then
                My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "cpictures", "pictures"))
            End If

            ' Cursor type 0 and lock type 1 are ADO's forward-only and read-only, enough for a
            ' single pass over the ids.
            cm = mysql.open("", "", "", "", True)
            ssql = "select fldid from tblcpicture where fldcustomerid = " & lCustomer & ";"
            rs = New Recordset
            rs.Open(ssql, cm, 0, 1)

            While rs.EOF = False
                Dim lpicture As String = IO.Path.Combine(GlobalDir, "cpictures", "pictures", rs.Fields("fldid").Value & ".jpg")
                Dim lthumbpicture As String = IO.Path.Combine(GlobalDir, "cpictures", "thumps", rs.Fields("fldid").Value & ".jpg")

                ' The blob is fetched only for pictures not yet cached, so a cached file is never
                ' refreshed from the database.
                If My.Computer.FileSystem.FileExists(lpicture) = False Then

                    ssql = " select fldpicture from tblcpicture where fldid = " & rs.Fields("fldid").Value & ";"
                    rspic = New Recordset
                    rspic.Open(ssql, cm, 0, 1)

                    If rspic.EOF = False Then
                        If IsDBNull(rspic.Fields("fldpicture").Value) = False Then
                            Dim stream As New ADODB.Stream

                            stream.Type = StreamTypeEnum.adTypeBinary
                            stream.Open()

                            stream.Write(rspic.Fields("fldpicture").Value)
                            ' Option 2 is adSaveCreateOverWrite; the blob bytes are written
                            ' unchanged under the .jpg name.
                            stream.SaveToFile(lpicture, 2)
                            stream.Close()
                            stream = Nothing
                        Else
                            ' With a null blob the picture is looked for as pic<fldid> in a
                            ' folder, and a VIRTUAL setup replaces that folder with
                            ' PRESYSFOLDER\Database\pictures.
                            Dim picturedir As String = ST3(128)

                            If VIRTUAL Then
                                picturedir = IO.Path.Combine(PRESYSFOLDER, Database, "pictures")
                            End If

                            If picturedir.Length > 0 Then
                                If My.Computer.FileSystem.DirectoryExists(picturedir) Then
                                    Dim lstring As String = IO.Path.Combine(picturedir, "pic" & rs.Fields("fldid").Value)
                                    ' Extensions are tried in the order jpg, gif, bmp, png, and
                                    ' the first match wins; e.g. with pic7.gif and pic7.png both
                                    ' present, pic7.gif is copied. The file is copied without
                                    ' re-encoding, so the cached .jpg may hold GIF, BMP or PNG
                                    ' data.
                                    If My.Computer.FileSystem.FileExists(lstring & ".jpg") Then
                                        lstring &= ".jpg"
                                    ElseIf My.Computer.FileSystem.FileExists(lstring & ".gif") Then
                                        lstring &= ".gif"
                                    ElseIf My.Computer.FileSystem.FileExists(lstring & ".bmp") Then
                                        lstring &= ".bmp"
                                    ElseIf My.Computer.FileSystem.FileExists(lstring & ".png") Then
                                        lstring &= ".png"
                                    End If
                                    ' When no extension matched, lstring has no extension and
                                    ' normally does not exist, so nothing is copied and the id is
                                    ' left out of the list.
                                    If My.Computer.FileSystem.FileExists(lstring) Then
                                        My.Computer.FileSystem.CopyFile(lstring, lpicture)
                                    End If
                                End If

                            End If


                        End If

                    End If

                    If My.Computer.FileSystem.FileExists(lpicture) Then
                        ' An existing thumbnail is kept, so one is built at most once per picture.
                        If My.Computer.FileSystem.FileExists(lthumbpicture) = False Then
                            Using orgBitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(lpicture)
                                Dim thumb As System.Drawing.Image
                                thumb = GetThumbnail(orgBitmap, 100)
                                Using thumb
                                    thumb.Save(lthumbpicture, Imaging.ImageFormat.Jpeg)
                                End Using
                            End Using
                        End If

                        llist.Add(rs.Fields("fldid").Value)
                    End If
                    rspic.Close()
                Else
                    ' Cached pictures are listed without checking that their thumbnail exists.
                    llist.Add(rs.Fields("fldid").Value)
                End If


                rs.MoveNext()
            End While
            rs.Close()
            mysql.Close(cm)
            ' Clearing cm keeps the Finally block from closing the connection a second time.
            cm = Nothing
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If rspic IsNot Nothing AndAlso rspic.State <> ObjectStateEnum.adStateClosed Then rspic.Close()
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If cm IsNot Nothing Then mysql.Close(cm)
        End Try
        Return llist
    End Function
    ''' <summary>
    ''' Scales the image so its longer side equals longestSide and keeps the aspect ratio. E.g.
    ''' 400x200 with 100 gives factor 0.25 and a 100x50 thumbnail; 300x199 gives factor 1/3 and
    ''' 100x66, because the conversion to Integer rounds. Any exception is swallowed and Nothing is
    ''' returned.
    ''' </summary>
    Public Shared Function GetThumbnail(image As Bitmap, longestSide As Integer) As Image
        Dim result As Image = Nothing
        Try
            ' The width is used as the reference only when it is strictly larger, so a square
            ' image is scaled by its height, which gives the same factor.
            Dim factor As Single = CType(IIf(image.Width > image.Height, longestSide / image.Width, longestSide / image.Height), Single)
            Dim width As Integer = CType(image.Width * factor, Integer)
            Dim height As Integer = CType(image.Height * factor, Integer)
            result = image.GetThumbnailImage(width, height, Nothing, IntPtr.Zero)

        Catch ex As Exception

        End Try
        Return result
    End Function
    ''' <summary>
    ''' Stores the photo as a new tblcpicture row with the current time, index 0 and an empty
    ''' comment. The bitmap goes through tmp.jpg so that ADODB.Stream can load its JPEG bytes from a
    ''' file.
    ''' </summary>
    Sub SaveBitmapToCustomer(ByVal Customerid As Long, ByVal Photo As System.Drawing.Bitmap)
        Dim lfilepath As String = IO.Path.Combine(GlobalDir, "cpictures", "tmp.jpg")
        If Not My.Computer.FileSystem.DirectoryExists(IO.Path.Combine(GlobalDir, "cpictures")) Then My.Computer.FileSystem.CreateDirectory(IO.Path.Combine(GlobalDir, "cpictures"))
        ' The fixed temporary name is cleared first so that Save writes a fresh file.
        If My.Computer.FileSystem.FileExists(lfilepath) Then My.Computer.FileSystem.DeleteFile(lfilepath)
        Photo.Save(lfilepath, ImageFormat.Jpeg)

        Dim cm As Connection = Nothing
        Dim rs As New Recordset
        Dim stream As ADODB.Stream = Nothing
        Try
        cm = mysql.open("", "", "", "", True)

        ' Lock type 3 is optimistic and makes the recordset updatable. fldid = 0 is expected to
        ' return no row, which leaves an empty recordset to append to; if a row with id 0 exists,
        ' its fldpicture is overwritten instead.
        rs.Open(" SELECT * from tblcpicture WHERE fldid = 0;", cm, 2, 3)

        If rs.EOF Then
            rs.AddNew()
            rs.Fields("flddatetime").Value = Now
            rs.Fields("fldcustomerid").Value = Customerid
            rs.Fields("fldindex").Value = 0
            rs.Fields("fldcomment").Value = ""
        End If

        stream = New ADODB.Stream


        stream.Type = StreamTypeEnum.adTypeBinary
        stream.Open()

        stream.LoadFromFile(lfilepath)
        ' Read with no argument returns the whole file as a byte array for the binary field.
        rs.Fields("fldpicture").Value = stream.Read()

        stream.Close()
        rs.Update()
        rs.Close()
        mysql.Close(cm)
        cm = Nothing

        My.Computer.FileSystem.DeleteFile(lfilepath)
        Finally
            If stream IsNot Nothing AndAlso stream.State <> ObjectStateEnum.adStateClosed Then stream.Close()
            If rs.State <> ObjectStateEnum.adStateClosed Then
                ' If an error came after AddNew, the pending row is cancelled so that closing the
                ' recordset does not fail on it.
                If rs.EditMode <> EditModeEnum.adEditNone Then rs.CancelUpdate()
                rs.Close()
            End If
            If cm IsNot Nothing Then mysql.Close(cm)
            ' Removes the temporary file even when the save failed part way.
            If My.Computer.FileSystem.FileExists(lfilepath) Then My.Computer.FileSystem.DeleteFile(lfilepath)
        End Try
    End Sub
    ''' <summary>
    ''' Loads any image format GDI+ can read and returns it re-encoded as JPEG in Base64 text.
    ''' </summary>
    Public Function ConvertX64Base(ByVal lfile As String) As String
        Using orgBitmap As System.Drawing.Bitmap = New System.Drawing.Bitmap(lfile)
        Dim ms As MemoryStream = New MemoryStream()
        orgBitmap.Save(ms, ImageFormat.Jpeg)

        ms.Close()
        ' MemoryStream.ToArray still works after Close, so the bytes are read out after the stream
        ' is closed.
        Dim byteImage As Byte() = ms.ToArray()

        ms.Dispose()

        Dim ret As String = Convert.ToBase64String(byteImage)

        Return ret
        End Using
    End Function
    ''' <summary>
    ''' Decodes Base64 image data, such as the output of ConvertX64Base, into an Image.
    ''' </summary>
    Public Function X64BaseToImage(ByVal data As String) As System.Drawing.Image
        Dim imageBytes As Byte() = Convert.FromBase64String(data)
        Dim ms As MemoryStream = New MemoryStream(imageBytes)

        ' Convert byte[] to Image
        Dim ret As System.Drawing.Image
        Using img As System.Drawing.Image = System.Drawing.Image.FromStream(ms)
            ' The image is copied into a new Bitmap because an image from FromStream needs its
            ' stream to stay open; the copy stays valid after ms is disposed.
            ret = New System.Drawing.Bitmap(img)
        End Using
        ms.Dispose()

        Return ret
    End Function
End Class
