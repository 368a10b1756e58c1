' Stands in for the Thinfinity VirtualUI library, the host that serves a WinForms program to a web
' browser. There is no such host here: Start reports that VirtualUI is not active, so the program
' takes its local (desktop) paths. Cookies live in memory for the session; files handed to the
' browser (DownloadFile, PrintPdf, previewPdf) are copied into the session's download folder.
Namespace Velsarix.Cybele.Thinfinity
    Public Class VirtualUI
        Public Property StdDialogs As Boolean = True
        Public ReadOnly Property Active As Boolean = False
        Public ReadOnly Property BrowserInfo As New BrowserInfo
        Public ReadOnly Property DownloadFolder As String = IO.Path.Combine(IO.Path.GetTempPath(), "virtualui", BrowserInfo.UniqueBrowserId)
        Private ReadOnly allowed As New List(Of String)

        ''' <summary>False: no VirtualUI server started this program.</summary>
        Public Function Start(Optional timeout As Integer = 60) As Boolean
            Return Active
        End Function

        Public Sub AllowExecute(filename As String)
            allowed.Add(filename)
        End Sub

        Public Sub DownloadFile(localFilename As String, Optional remoteFilename As String = "")
            If remoteFilename = "" Then remoteFilename = IO.Path.GetFileName(localFilename)
            IO.Directory.CreateDirectory(DownloadFolder)
            IO.File.Copy(localFilename, IO.Path.Combine(DownloadFolder, remoteFilename), True)
        End Sub

        Public Sub PrintPdf(aFilename As String)
            DownloadFile(aFilename)
        End Sub

        Public Sub previewPdf(aFilename As String)
            DownloadFile(aFilename)
        End Sub

        ''' <summary>Nothing to upload without a browser: returns without a file.</summary>
        Public Function UploadFile(Optional serverDirectory As String = "") As Boolean
            Return False
        End Function
    End Class

    Public Class BrowserInfo
        Private ReadOnly cookies As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public ReadOnly Property UniqueBrowserId As String = Guid.NewGuid.ToString
        Public ReadOnly Property IPAddress As String = "127.0.0.1"
        Public ReadOnly Property Username As String = Environment.UserName
        Public ReadOnly Property Location As String = ""
        Public ReadOnly Property UserAgent As String = ""

        Public Function GetCookie(name As String) As String
            Dim v As String = Nothing
            Return If(cookies.TryGetValue(name, v), v, "")
        End Function

        Public Sub SetCookie(name As String, value As String, expires As String)
            cookies(name) = value
        End Sub
    End Class
End Namespace
