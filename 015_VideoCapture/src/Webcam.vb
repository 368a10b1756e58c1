' Stands in for the webcam behind Video for Windows: the avicap32 capture window and the user32
' calls frmvideo sends to it. Driver 0 is a camera whose picture is the image file that
' My.Settings.webcamframe names (read again for every frame). The preview shows it, WM_CAP_EDIT_COPY
' puts the frame on the clipboard, WM_CAP_SEQUENCE starts recording and WM_CAP_FILE_SAVEAS writes
' the recording (one frame a second) as an MJPEG AVI to the path it is given.
' Mono's clipboard carries text only, so the clipboard the frame is copied to and frmvideo reads
' it from is the Clipboard class below (this part's own, in place of the system one).
Imports System.IO

Friend Module Webcam
    Private Class CaptureWindow
        Public Box As PictureBox
        Public Connected As Boolean
        Public RecordStart As Date?
    End Class

    Private ReadOnly Windows As New Dictionary(Of Integer, CaptureWindow)

    Private Function Frame() As Bitmap
        Using img = Image.FromFile(My.Settings.webcamframe)
            Return New Bitmap(img)
        End Using
    End Function

    Public Function capGetDriverDescriptionA(ByVal wDriverIndex As Short, ByRef lpszName As String, ByVal cbName As Integer, ByRef lpszVer As String, ByVal cbVer As Integer) As Boolean
        If wDriverIndex <> 0 Then Return False
        lpszName = "Webcam (" & My.Settings.webcamframe & ")"
        lpszVer = "1.0"
        Return True
    End Function

    Public Function capCreateCaptureWindowA(ByVal lpszWindowName As String, ByVal dwStyle As Integer, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Short, ByVal hWnd As Integer, ByVal nID As Integer) As Integer
        Dim parent = Control.FromHandle(New IntPtr(hWnd))
        If parent Is Nothing Then Return 0
        Dim w As New CaptureWindow With {.Box = New PictureBox With {.Bounds = New Rectangle(x, y, nWidth, nHeight), .SizeMode = PictureBoxSizeMode.StretchImage}}
        parent.Controls.Add(w.Box)
        Dim id = w.Box.Handle.ToInt32
        Windows(id) = w
        Return id
    End Function

    Public Function SendMessage(ByVal hwnd As Integer, ByVal Msg As Integer, ByVal wParam As Integer, ByVal lParam As Object) As Integer
        Dim w As CaptureWindow = Nothing
        If Not Windows.TryGetValue(hwnd, w) Then Return 0
        Select Case Msg - &H400
            Case 10 ' WM_CAP_DRIVER_CONNECT
                w.Connected = wParam = 0 AndAlso File.Exists(My.Settings.webcamframe)
                Return If(w.Connected, 1, 0)
            Case 11 ' WM_CAP_DRIVER_DISCONNECT
                w.Connected = False
                w.Box.Image = Nothing
            Case 50 ' WM_CAP_SET_PREVIEW
                If Not w.Connected Then Return 0
                w.Box.Image = If(wParam <> 0, Frame(), Nothing)
            Case 52, 53 ' WM_CAP_SET_PREVIEWRATE, WM_CAP_SET_SCALE
                If Not w.Connected Then Return 0
            Case 30 ' WM_CAP_EDIT_COPY
                If Not w.Connected Then Return 0
                Clipboard.SetImage(Frame())
            Case 62 ' WM_CAP_SEQUENCE
                If Not w.Connected Then Return 0
                w.RecordStart = Now
            Case 23 ' WM_CAP_FILE_SAVEAS
                If Not w.RecordStart.HasValue Then Return 0
                WriteAvi(CStr(lParam), Frame(), Math.Max(1, CInt((Now - w.RecordStart.Value).TotalSeconds)))
                w.RecordStart = Nothing
            Case Else
                Return 0
        End Select
        Return 1
    End Function

    Public Function SetWindowPos(ByVal hwnd As Integer, ByVal hWndInsertAfter As Integer, ByVal x As Integer, ByVal y As Integer, ByVal cx As Integer, ByVal cy As Integer, ByVal wFlags As Integer) As Integer
        Dim w As CaptureWindow = Nothing
        If Not Windows.TryGetValue(hwnd, w) Then Return 0
        w.Box.Size = New Size(cx, cy)
        Return 1
    End Function

    Public Function DestroyWindow(ByVal hndw As Integer) As Boolean
        Dim w As CaptureWindow = Nothing
        If Not Windows.TryGetValue(hndw, w) Then Return False
        Windows.Remove(hndw)
        w.Box.Dispose()
        Return True
    End Function

    ' An AVI file (RIFF) with one MJPEG video stream at one frame a second, the frame repeated.
    Private Sub WriteAvi(path As String, img As Bitmap, frames As Integer)
        Dim jpg As Byte()
        Using ms As New MemoryStream
            img.Save(ms, Imaging.ImageFormat.Jpeg)
            jpg = ms.ToArray()
        End Using
        Dim pad = jpg.Length Mod 2
        Dim chunk = 8 + jpg.Length + pad
        Using bw As New BinaryWriter(File.Create(path))
            Id(bw, "RIFF") : Dw(bw, 4 + (8 + 192) + (12 + frames * chunk) + (8 + frames * 16)) : Id(bw, "AVI ")
            Id(bw, "LIST") : Dw(bw, 192) : Id(bw, "hdrl")
            Id(bw, "avih") : Dw(bw, 56, 1000000, jpg.Length, 0, &H10, frames, 0, 1, jpg.Length, img.Width, img.Height, 0, 0, 0, 0)
            Id(bw, "LIST") : Dw(bw, 4 + 64 + 48) : Id(bw, "strl")
            Id(bw, "strh") : Dw(bw, 56) : Id(bw, "vids") : Id(bw, "MJPG") : Dw(bw, 0, 0, 0, 1, 1, 0, frames, jpg.Length, -1, 0, 0, img.Height << 16 Or img.Width)
            Id(bw, "strf") : Dw(bw, 40, 40, img.Width, img.Height, 24 << 16 Or 1) : Id(bw, "MJPG") : Dw(bw, img.Width * img.Height * 3, 0, 0, 0, 0)
            Id(bw, "LIST") : Dw(bw, 4 + frames * chunk) : Id(bw, "movi")
            For i = 1 To frames
                Id(bw, "00dc") : Dw(bw, jpg.Length) : bw.Write(jpg)
                If pad = 1 Then bw.Write(CByte(0))
            Next
            Id(bw, "idx1") : Dw(bw, frames * 16)
            For i = 0 To frames - 1
                Id(bw, "00dc") : Dw(bw, &H10, 4 + i * chunk, jpg.Length)
            Next
        End Using
    End Sub

    Private Sub Id(bw As BinaryWriter, s As String)
        bw.Write(Text.Encoding.ASCII.GetBytes(s))
    End Sub

    Private Sub Dw(bw As BinaryWriter, ParamArray v As Integer())
        For Each i In v
            bw.Write(i)
        Next
    End Sub
End Module

Friend NotInheritable Class Clipboard
    Private Shared Data As IDataObject = New DataObject

    Public Shared Sub SetImage(img As Image)
        Data = New DataObject(img)
    End Sub

    Public Shared Function GetDataObject() As IDataObject
        Return Data
    End Function
End Class
