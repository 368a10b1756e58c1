Imports TXTextControl

''' <summary>
''' Opening, saving and exporting the editor's document as a file (Normal and Simple editor).
''' DocumentDirty turns True on every change the user makes in the text (a merge by code leaves it clean).
''' </summary>
Public Class FileHandler
    Private WithEvents tx As TextControl
    Public DocumentDirty As Boolean = False
    Public DocumentFileName As String = ""
    Private Const Filter As String = "Word/RTF (*.doc;*.rtf)|*.doc;*.rtf|Tekst (*.txt)|*.txt|Alle bestanden (*.*)|*.*"

    Public Property TextControl As TextControl
        Get
            Return tx
        End Get
        Set(value As TextControl)
            tx = value
        End Set
    End Property

    Private Sub tx_Changed(sender As Object, e As EventArgs) Handles tx.Changed
        If tx.Focused Then DocumentDirty = True
    End Sub

    ''' <summary>Loads DocumentFileName, or a file picked in a dialog when it is empty; False when none was picked.</summary>
    Public Function FileOpen() As Boolean
        If DocumentFileName = "" Then
            Dim dlg As New OpenFileDialog With {.Filter = Filter}
            If dlg.ShowDialog() <> DialogResult.OK Then Return False
            DocumentFileName = dlg.FileName
        End If
        tx.Load(DocumentFileName, StreamType.MSWord)
        DocumentDirty = False
        Return True
    End Function

    ''' <summary>Saves to DocumentFileName; without one it asks for a name, and cancelling leaves it empty.</summary>
    Public Sub FileSave()
        If DocumentFileName = "" Then
            FileSaveAs()
        Else
            tx.Save(DocumentFileName, StreamType.MSWord)
            DocumentDirty = False
        End If
    End Sub

    Public Sub FileSaveAs()
        Dim dlg As New SaveFileDialog With {.Filter = Filter, .FileName = DocumentFileName}
        If dlg.ShowDialog() = DialogResult.OK Then
            DocumentFileName = dlg.FileName
            FileSave()
        End If
    End Sub

    ''' <summary>Writes a copy as PDF, HTML or RTF; the document keeps its own file name.</summary>
    Public Sub Export()
        Dim dlg As New SaveFileDialog With {.Filter = "PDF (*.pdf)|*.pdf|HTML (*.htm)|*.htm|RTF (*.rtf)|*.rtf"}
        If dlg.ShowDialog() = DialogResult.OK Then
            tx.Save(dlg.FileName, {StreamType.AdobePDF, StreamType.HTMLFormat, StreamType.MSWord}(dlg.FilterIndex - 1))
        End If
    End Sub
End Class
