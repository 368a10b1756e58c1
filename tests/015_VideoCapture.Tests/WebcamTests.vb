Imports JalveRix
Imports VideoCapture
Imports Xunit

' The webcam photo as 017's "Foto via webcam" and 012's customer screen take it: clVideo.GetPhoto
' shows the dialog, the camera's frame is the image file the webcamframe setting names
' (/var/lib/presysfolder/webcam.jpg), and the photo is saved to the customer.
Public Class WebcamTests
    Private Shared Sub Camera(c As Color)
        Using b As New Bitmap(64, 48), g = Graphics.FromImage(b)
            g.Clear(c)
            IO.Directory.CreateDirectory("/var/lib/presysfolder")
            b.Save("/var/lib/presysfolder/webcam.jpg", Imaging.ImageFormat.Jpeg)
        End Using
    End Sub

    ''' <summary>Presses the dialog's buttons in order once it is shown.</summary>
    Private Shared Sub Press(ParamArray buttons As String())
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.OfType(Of frmWebcam)().FirstOrDefault(Function(x) x.Visible)
                                If f Is Nothing Then Return
                                tm.Stop()
                                For Each b In buttons
                                    CType(f.Controls.Find(b, True)(0), Button).PerformClick()
                                Next
                            End Sub
        tm.Start()
    End Sub

    <Fact>
    Public Sub PhotoIsTakenAndSavedToTheCustomer()
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = If(Environment.GetEnvironmentVariable("JR_DB"), "velsarix")
        clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        ' The program's folder as start-up and the customer screen leave it.
        clGlobal.GlobalDir = IO.Path.Combine(clGlobal.PRESYSFOLDER, "127.0.0.1", clGlobal.Database)
        IO.Directory.CreateDirectory(IO.Path.Combine(clGlobal.GlobalDir, "cpictures"))
        Camera(Color.FromArgb(20, 160, 60))
        Press("Button1", "btOK")
        Dim photo = New clVideo().GetPhoto()
        Dim px = photo.GetPixel(30, 20)
        Assert.InRange(CInt(px.G), 140, 180)
        Assert.InRange(CInt(px.R), 0, 40)

        Dim sc As New clMySQL
        Dim conn = sc.open()
        conn.Execute("insert into tblcustomerids (fldcustomerid,fldcreatedate) values (0,curdate())")
        Dim cust = sc.GetInsertID(conn)
        Call New clPictureHandling().SaveBitmapToCustomer(cust, photo)
        Dim rs As New ADODB.Recordset
        rs.Open("select fldpicture from tblcpicture where fldcustomerid = " & cust, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Using ms As New IO.MemoryStream(CType(rs.Fields(0).Value, Byte())), saved As New Bitmap(ms)
            Assert.Equal(64, saved.Width)
            Assert.InRange(CInt(saved.GetPixel(30, 20).G), 140, 180)
        End Using
        conn.Close()
    End Sub

    ''' <summary>On a fresh install (no cpictures folder yet) the photo is still saved.</summary>
    <Fact>
    Public Sub PhotoIsSavedOnAFreshInstall()
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = If(Environment.GetEnvironmentVariable("JR_DB"), "velsarix")
        clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        clGlobal.GlobalDir = IO.Path.Combine(clGlobal.PRESYSFOLDER, "fresh" & Now.Ticks)
        Dim sc As New clMySQL
        Dim conn = sc.open()
        conn.Execute("insert into tblcustomerids (fldcustomerid,fldcreatedate) values (0,curdate())")
        Dim cust = sc.GetInsertID(conn)
        Using photo As New Bitmap(32, 24)
            Call New clPictureHandling().SaveBitmapToCustomer(cust, photo)
        End Using
        Dim rs As New ADODB.Recordset
        rs.Open("select length(fldpicture) from tblcpicture where fldcustomerid = " & cust, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Assert.True(rs.Fields(0).Value > 0)
        conn.Close()
    End Sub

    <Fact>
    Public Sub NoPhotoWithoutTakingOneOrOnCancel()
        Camera(Color.Blue)
        Press("btOK")
        Assert.Null(New clVideo().GetPhoto())
        Press("Button1", "btCancel")
        Assert.Null(New clVideo().GetPhoto())
    End Sub

    ''' <summary>With no camera, an earlier photo still on the clipboard is not taken as this one.</summary>
    <Fact>
    Public Sub NoCameraGivesNoPhotoFromTheClipboard()
        Camera(Color.Red)
        Press("Button1", "btOK")
        Assert.NotNull(New clVideo().GetPhoto())
        IO.File.Delete("/var/lib/presysfolder/webcam.jpg")
        Press("Button1", "btOK")
        Assert.Null(New clVideo().GetPhoto())
    End Sub
End Class
