' Lets the user pick a video capture driver, preview it live inside PictureBox1, grab a still
' frame into PhotoPictureBox and record to an AVI file. Load sets captions, then lists drivers.
' Selecting the first entry raises SelectedIndexChanged, which tears down any old capture window
' and opens a new one for that driver. Every capture, record and stop handler sends messages to
' the one shared hWnd, so they only act once a preview window exists. OK returns DialogResult.OK
' only after a frame was grabbed, and the form is hidden rather than closed.
Imports JalveRix

Public Class frmvideo
#Region "Windows API"
    ''' <summary>
    ''' Capture messages are fixed offsets from WM_USER (&amp;H400), so each constant below is that
    ''' base plus its offset.
    ''' </summary>
    Private Const WM_CAP_START As Short = &H400S
    Private Const WS_CHILD As Integer = &H40000000
    Private Const WS_VISIBLE As Integer = &H10000000
    Private Const WM_CAP_DRIVER_CONNECT As Integer = WM_CAP_START + 10
    Private Const WM_CAP_DRIVER_DISCONNECT As Integer = WM_CAP_START + 11
    Private Const WM_CAP_EDIT_COPY As Integer = WM_CAP_START + 30


    Private Const WM_CAP_SEQUENCE As Integer = WM_CAP_START + 62
    Private Const WM_CAP_FILE_SAVEAS As Integer = WM_CAP_START + 23

    Private Const WM_CAP_SET_SCALE As Integer = WM_CAP_START + 53
    Private Const WM_CAP_SET_PREVIEWRATE As Integer = WM_CAP_START + 52
    Private Const WM_CAP_SET_PREVIEW As Integer = WM_CAP_START + 50
    ''' <summary>
    ''' Flags for the SetWindowPos call in PreviewVideo.
    ''' </summary>
    Private Const SWP_NOMOVE As Short = &H2S
    Private Const SWP_NOSIZE As Integer = 1
    Private Const SWP_NOZORDER As Short = &H4S
    Private Const HWND_BOTTOM As Integer = 1

    ''' <summary>
    ''' The list's selected index, passed to the capture calls as the driver index.
    ''' </summary>
    Private VideoSource As Integer
    ''' <summary>
    ''' Handle of the current capture window, shared by every handler; it stays zero until a preview
    ''' is first created.
    ''' </summary>
    Private hWnd As Integer

    ''' <summary>
    ''' Set only by a successful CaptureImage and never reset, so a later failed grab still lets OK
    ''' report success.
    ''' </summary>
    Private blnPhotook As Boolean = False
#End Region
#Region "Translate"
    ''' <summary>
    ''' Captions are replaced only when clGlobal._ML is True. Any exception goes to
    ''' clMySQL.Errorhandler instead of propagating, so Load still goes on to list the drivers.
    ''' </summary>
    Private Sub Translate()
        Try

            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2465)
                Me.Label1.Text = clGlobal._TL(2466)
                Me.Label2.Text = clGlobal._TL(2467)
                Me.Button1.Text = clGlobal._TL(2468)
                Me.btnStartRecording.Text = clGlobal._TL(2469)
                Me.btnStopRecording.Text = clGlobal._TL(2470)
                Me.btnStopCamera.Text = clGlobal._TL(2471)
                Me.btOK.Text = clGlobal._TL(2472)
                Me.btCancel.Text = clGlobal._TL(2473)

            End If
        Catch exc As Exception
            Dim myError As New clMySQL
            myError.Errorhandler(exc.Message, exc.ToString, False, "", 0, False, False)
        End Try
    End Sub
#End Region

    Private Sub frmvideo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Translate()

        ' Setting SelectedIndex to 0 inside this call starts the preview, so loading the form
        ' opens the first driver.
        ListVideoSources()
    End Sub
    'Sub to list the video sources and add to the listbox
    Private Sub ListVideoSources()
        ' The buffers are pre-sized to 80 characters because the driver call writes into them and
        ' is given that length.
        Dim strName As String = Space(80)
        Dim strVer As String = Space(80)

        For i = 0 To 9
            If capGetDriverDescriptionA(i, strName, 80, strVer, 80) Then
                lstVideoSources.Items.Add(strName.Trim)
            End If
        Next

        ' With no driver found nothing is selected and no preview window is created.
        If lstVideoSources.Items.Count > 0 Then
            lstVideoSources.SelectedIndex = 0
        End If
    End Sub
    'Listbox change event to select and open video source
    Private Sub lstVideoSources_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstVideoSources.SelectedIndexChanged
        ' The old window is disconnected and destroyed first; otherwise it would remain as another
        ' child of PictureBox1.
        StopPreviewWindow()
        VideoSource = lstVideoSources.SelectedIndex
        PreviewVideo(PictureBox1)
    End Sub
    'Stop preview window
    Private Sub StopPreviewWindow()
        SendMessage(hWnd, WM_CAP_DRIVER_DISCONNECT, VideoSource, 0)
        DestroyWindow(hWnd)
    End Sub
    'Preview Video
    Private Sub PreviewVideo(pbCtrl As PictureBox)
        ' The window is created with zero size as a child of the picture box and sized by
        ' SetWindowPos below.
        hWnd = capCreateCaptureWindowA(VideoSource,
        WS_VISIBLE Or WS_CHILD, 0, 0, 0, 0, pbCtrl.Handle.ToInt32, 0)

        If SendMessage(hWnd, WM_CAP_DRIVER_CONNECT, VideoSource, 0) Then
            SendMessage(hWnd, WM_CAP_SET_SCALE, True, 0)
            ' Preview rate is in milliseconds, so 30 gives about 33 frames per second.
            SendMessage(hWnd, WM_CAP_SET_PREVIEWRATE, 30, 0)
            SendMessage(hWnd, WM_CAP_SET_PREVIEW, True, 0)
            ' SWP_NOMOVE and SWP_NOZORDER leave only the size in effect, so the window grows to
            ' the picture box's width and height.
            SetWindowPos(hWnd, HWND_BOTTOM, 0, 0,
            pbCtrl.Width, pbCtrl.Height, SWP_NOMOVE Or SWP_NOZORDER)
        Else
            ' Destroyed so no empty child window stays over the picture box.
            DestroyWindow(hWnd)
        End If

    End Sub
    Private Sub CaptureImage()
        Dim bmp As Image

        ' The capture window copies the current frame to the Windows clipboard and the bitmap is
        ' read back from there, so this replaces whatever the clipboard held.
        ' With no connected driver the copy fails, nothing is read from the clipboard and
        ' blnPhotook keeps its previous value.
        If SendMessage(hWnd, WM_CAP_EDIT_COPY, 0, 0) = 0 Then Exit Sub

        Dim data As IDataObject = Clipboard.GetDataObject

        If data.GetDataPresent(GetType(System.Drawing.Bitmap)) Then
            bmp = CType(data.GetData(GetType(System.Drawing.Bitmap)), Image)
            PhotoPictureBox.Image = bmp
            blnPhotook = True
        End If

    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        CaptureImage()
    End Sub

    ''' <summary>
    ''' Hide keeps the form alive, so the caller can still read PhotoPictureBox after the dialog
    ''' returns.
    ''' </summary>
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        If blnPhotook = True Then
            Me.DialogResult = DialogResult.OK
        Else
            Me.DialogResult = DialogResult.Cancel
        End If
        Me.Hide()
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Hide()
    End Sub


    Private Sub btnStartRecording_Click(sender As Object, e As EventArgs) Handles btnStartRecording.Click
        ' Toggling the buttons keeps start and stop strictly alternating.
        btnStartRecording.Enabled = False
        btnStopRecording.Enabled = True

        SendMessage(hWnd, WM_CAP_SEQUENCE, 0, 0)
    End Sub

    Private Sub btnStopRecording_Click(sender As Object, e As EventArgs) Handles btnStopRecording.Click
        btnStartRecording.Enabled = True
        btnStopRecording.Enabled = False

        ' The save always uses the same file name in clGlobal.PRESYSFOLDER.
        SendMessage(hWnd, WM_CAP_FILE_SAVEAS, 0, IO.Path.Combine(clGlobal.PRESYSFOLDER, "RecordedVideo.avi"))
    End Sub

    Private Sub btnStopCamera_Click(sender As Object, e As EventArgs) Handles btnStopCamera.Click
        StopPreviewWindow()
    End Sub
End Class
