''' <summary>
''' Takes one photo with the webcam dialog. Returns the photo, or Nothing when the dialog ends
''' without one.
''' </summary>
Public Class clVideo
    Public Function GetPhoto() As Bitmap
        Using frm As New frmWebcam
            If frm.ShowDialog() = DialogResult.OK Then Return frm.PhotoPictureBox.Image
        End Using
        Return Nothing
    End Function
End Class

''' <summary>
''' The webcam dialog as the programs know it.
''' </summary>
Public Class frmWebcam
    Inherits frmvideo
End Class
