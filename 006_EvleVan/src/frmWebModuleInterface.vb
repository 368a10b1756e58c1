''' <summary>
''' Shows and changes the on/off state of a web module through HTTP GET requests. Loading the form
''' asks the status page once. Start and Stop send a set request and check the status again only
''' when the trimmed reply is "OK". Each request uses the identifier from JalveRix.clGlobal.ST3.
''' </summary>
Public Class frmWebModuleInterface
    Private Sub frmWebModuleInterface_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.GetStatus()
    End Sub
    Private Sub GetStatus()
        Dim InitUrl = "http://www.cyridor.be/presys/getwebstatus.php?id=" & JalveRix.clGlobal.ST3(108)
        Dim InitCommon As New JalveRix.clCommon
        Dim InitWeb As New JalveRix.clWeb
        Dim Result As Object = InitWeb.GETResult(InitUrl).Trim
        ' A reply of "2" disables both buttons and leaves the label text as it was. "0" and "1"
        ' only update the label. Any other reply, including an empty one, shows the unknown-status
        ' message.
        Select Case Result
            Case "2"
                btStart.Enabled = False
                btStop.Enabled = False
            Case "0"
                lblStatus.Text = "De webmodule is gestopt!"
            Case "1"
                lblStatus.Text = "De web module is gestart!"
            Case Else
                lblStatus.Text = "Status is onbekend!"
        End Select
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()
    End Sub
    Private Sub StartModule()
        Dim InitUrl = "http://www.cyridor.be/presys/setwebstatus.php?id=" & JalveRix.clGlobal.ST3(108) & "&status=1"
        Dim InitCommon As New JalveRix.clCommon
        Dim InitWeb As New JalveRix.clWeb
        Dim Result As Object = InitWeb.GETResult(InitUrl).Trim
        ' Any other reply leaves the form unchanged, so the label still shows the state from the
        ' previous status request.
        If Result = "OK" Then
            Me.GetStatus()
        End If
    End Sub
    Private Sub StopModule()
        Dim InitUrl = "http://www.cyridor.be/presys/setwebstatus.php?id=" & JalveRix.clGlobal.ST3(108) & "&status=0"
        Dim InitCommon As New JalveRix.clCommon
        Dim InitWeb As New JalveRix.clWeb
        Dim Result As Object = InitWeb.GETResult(InitUrl).Trim
        If Result = "OK" Then
            Me.GetStatus()
        End If
    End Sub

    Private Sub btStart_Click(sender As Object, e As EventArgs) Handles btStart.Click
        Me.StartModule()
    End Sub

    Private Sub btStop_Click(sender As Object, e As EventArgs) Handles btStop.Click
        Me.StopModule()
    End Sub
End Class
