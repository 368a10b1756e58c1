' Checks the stored licence code, stops any running webinterface process, downloads the latest
' installer into a tmp folder under the global directory unless it is already there, then starts
' it and exits the application. Translate runs on load and replaces the captions with translated
' texts only when multilingual mode is on. A failed download or a failed start is reported in a
' message box.
Imports System.Windows.Forms
Imports JalveRix

Public Class frmUpdate
    ''' <summary>
    ''' Only its error handler is used in this form.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL

    Private Sub Translate()
        Try
            ' When _ML is false, the designer captions stay as they are.
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(2983)
                Label1.Text = clGlobal._TL(2984)
                Label2.Text = clGlobal._TL(2985)
                btOK.Text = clGlobal._TL(2986)
                btCancel.Text = clGlobal._TL(2987)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Dim Licence As New clLicence
        ' Nothing below runs without a valid licence; otherwise the message shows the rejected
        ' licence code.
        If Licence.ValidateLicence(clGlobal.ST3(108)) Then
            Dim bTerug As Boolean = False
            Dim th As Process() = Process.GetProcesses(My.Computer.Name)
            For Each t As Process In th
                ' Reading MainModule can throw for some processes, and those processes are skipped
                ' silently.
                Try
                    If t.MainModule.ModuleName.ToUpper = "WEBINTERFACE.EXE" Then
                        ' Every matching process is killed, and bTerug makes sure the warning
                        ' appears only once.
                        bTerug = True
                        t.Kill()
                    End If
                Catch
                End Try
            Next

            If bTerug Then
                MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(2989), "De webinterface werd gestopt!") & vbLf & IIf(clGlobal._ML, clGlobal._TL(2990), "Na de update moet deze terug opgestart worden.") & vbLf & vbLf & IIf(clGlobal._ML, clGlobal._TL(2991), "TIP : indien de webmodule automatisch gestart ==> computer herstarten!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)
            End If
            ' The buttons stay disabled during the download so that a second click cannot start
            ' another one.
            btOK.Enabled = False
            btCancel.Enabled = False

            Dim web As New JalveRix.clWeb
            Dim update As JalveRix.clsLibrary.lstItem
            update = web.getUpdateVersion
            ' If no update is returned, the buttons are simply re-enabled.
            If Not IsNothing(update) Then
                Dim path As String = clGlobal.GlobalDir & "\tmp"
                If Not My.Computer.FileSystem.DirectoryExists(path) Then
                    My.Computer.FileSystem.CreateDirectory(path)
                End If
                path = path & "\update" & update.GetID & ".msi"
                If Not My.Computer.FileSystem.FileExists(path) Then
                    Label2.Visible = True
                    ' Lets Label2 repaint before the download blocks the UI thread.
                    Application.DoEvents()
                    web.UpdatePath = path
                    web.WebUpdate = update.GetDescription
                    web.WebUpdateVersion = update.GetID
                    web.DownloadUpdate()
                End If
                Application.DoEvents()
                ' Success is judged only by whether the file exists after the download.
                If My.Computer.FileSystem.FileExists(path) Then
                    Try
                        Process.Start(path)
                        ' The application exits so the installer can run while this program is
                        ' closed.
                        Application.Exit()
                    Catch ex As Exception
                        MessageBox.Show(ex.Message, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Try
                Else
                    MessageBox.Show(IIf(clGlobal._ML, clGlobal._TL(2992), "De update kon niet gedownloaded worden!"), IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            btOK.Enabled = True
            btCancel.Enabled = True

        Else
            MsgBox(IIf(clGlobal._ML, clGlobal._TL(2993), "De ingegeven licentie is niet correct.") & vbLf & IIf(clGlobal._ML, clGlobal._TL(2994), "Updates van het programma zijn niet toegestaan!") & vbLf & IIf(clGlobal._ML, clGlobal._TL(2995), "Gebruikte licentie code : ") & clGlobal.ST3(108) & ".", MsgBoxStyle.Exclamation, IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"))
        End If


    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub

   
    Private Sub frmUpdate_Load(sender As Object, e As EventArgs) Handles Me.Load
        Translate()
    End Sub
End Class
