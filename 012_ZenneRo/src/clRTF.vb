''' <summary>
''' Holder of the RTF control that frmListMessages uses to draw RTF text in grid cells.
''' </summary>
Public Class clRTF
    Public Class RTF
        Inherits RichTextBox
        ''' <summary>Draws the plain text of the loaded RTF into the given bounds.</summary>
        Public Sub RenderTo(g As Graphics, bounds As Rectangle)
            Using b As New SolidBrush(ForeColor)
                g.DrawString(Text, Font, b, RectangleF.op_Implicit(bounds))
            End Using
        End Sub
    End Class
End Class
