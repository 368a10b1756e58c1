' Written for this build: the licence check behind program updates (frmUpdate) and 017's licence
' key dialog. The licence server (My.Settings.licenceserver) is asked whether the installation's
' key is valid; only its answer "valid" grants, anything else (refusal, no answer) refuses.
Public Class clLicence
    Public Function ValidateLicence(ByVal lLicence As String) As Boolean
        If lLicence Is Nothing OrElse lLicence.Length <> 36 Then Return False
        Try
            Using wc As New Net.WebClient
                Return wc.DownloadString(My.Settings.licenceserver & "validate?uuid=" & Uri.EscapeDataString(lLicence)).Trim = "valid"
            End Using
        Catch ex As Net.WebException
            Return False
        End Try
    End Function
End Class
