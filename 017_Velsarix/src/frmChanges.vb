''' <summary>
''' Loads a document into RichTextBox1; any load failure closes the form instead.
''' </summary>
Public Class frmChanges
    Public Sub loaddocument(ByVal document As String)
        Try
            RichTextBox1.LoadFile(document)

        Catch ex As Exception
            Me.Close()
        End Try
    End Sub

End Class
