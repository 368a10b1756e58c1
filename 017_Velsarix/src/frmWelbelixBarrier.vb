' Reads and controls two barriers, "in" (id 1) and "out" (id 2), through an HTTP API called with
' Chilkat. Every action goes through communication, which takes a barrier id and a transaction
' type, builds the request URL and returns the raw reply body. The caller then parses that body as
' JSON and acts only when it loads and its "success" field is the string "true". On load both
' statuses are shown as text. Sending settings for one barrier re-reads that barrier's status, so
' its text box shows the new mode.
Imports JalveRix
Imports Chilkat

Public Class frmWelbelixBarrier

    Dim statusIN As Integer = 0
    Dim StatusOut As Integer = 0
    ''' <summary>
    ''' The in barrier is queried first, then the out barrier. Each query is a blocking HTTP
    ''' request, so the form waits until both have answered or failed.
    ''' </summary>
    Private Sub frmWelbelixBarrier_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        getINstatus()
        getOutStatus()

    End Sub

    ''' <summary>
    ''' Queries barrier 1 with transaction type 1 and maps status 0 to 3 to a mode description, with
    ''' a fallback text for other values. If the reply does not parse as JSON, txtStatusIn keeps its
    ''' previous text.
    ''' </summary>
    Private Sub getINstatus()
        Dim result As String = ""

        result = communication(1, 1)

        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                Select Case json.StringOf("status")
                    Case 0
                        txtStatusIn.Text = "Normal working mode"
                    Case 1
                        txtStatusIn.Text = "Pass freely, permanent open"
                    Case 2
                        txtStatusIn.Text = "Emergency open"
                    Case 3
                        txtStatusIn.Text = "Pass Freely, open on presence"
                    Case Else
                        txtStatusIn.Text = "unknonw status"
                End Select
            Else
                txtStatusIn.Text = "Error on getting barrier status"
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as getINstatus, but for barrier 2, and the result goes to txtStatusOut.
    ''' </summary>
    Private Sub getOutStatus()
        Dim result As String = ""

        result = communication(2, 1)
        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                Select Case json.StringOf("status")
                    Case 0
                        txtStatusOut.Text = "Normal working mode"
                    Case 1
                        txtStatusOut.Text = "Pass freely, permanent open"
                    Case 2
                        txtStatusOut.Text = "Emergency open"
                    Case 3
                        txtStatusOut.Text = "Pass Freely, open on presence"
                    Case Else
                        txtStatusOut.Text = "unknonw status"
                End Select
            Else
                txtStatusOut.Text = "Error on getting barrier status"
            End If
        End If

    End Sub

    ''' <summary>
    ''' Type 1 asks for status and type 2 opens the gate. Any other type, not only 3, sends the
    ''' pass-freely request with four flags read from the checkboxes.
    ''' </summary>
    Private Function communication(ByVal BarrierId As Integer, ByVal TransactionType As Integer) As String
        'transaciontype 1= status access_device_status.php
        'transaction type 2= open gate access_device_open.php
        'transaction type 3= pass freely access_device_pass_freely.php

        Dim guid As String = System.Guid.NewGuid().ToString("N")

        Dim CommandString As String = "https://barrier-api.example/api/gates/v1/"
        If TransactionType = 1 Then
            CommandString &= "access_device_status.php?id=" & BarrierId
        ElseIf TransactionType = 2 Then
            CommandString &= "access_device_open.php?id=" & BarrierId
        Else
            Dim PassFreely As String = "false"
            Dim Bleep As String = "false"
            Dim BlinkOn As String = "false"
            Dim ForceOpen As String = "false"
            ' Barrier 1 reads the IN checkboxes; any other id reads the Out checkboxes. Each flag
            ' goes out as lower-case "true" or "false". For example, communication(2, 3) with only
            ' chkBleepOut checked ends in
            ' "?id=2&passfreely=false&blinkon=false&bleep=true&forceopen=false".
            If BarrierId = 1 Then
                'in
                If chkPassFreelyIN.Checked Then
                    PassFreely = "true"
                End If
                If chkBlinkOnIn.Checked Then
                    BlinkOn = "true"
                End If
                If chkBleepIN.Checked Then
                    Bleep = "true"
                End If
                If chkForceOpenIN.Checked Then
                    ForceOpen = "true"
                End If
            Else
                'out
                If chkPassFreelyOut.Checked Then
                    PassFreely = "true"
                End If
                If chkBlinkOnOut.Checked Then
                    BlinkOn = "true"
                End If
                If chkBleepOut.Checked Then
                    Bleep = "true"
                End If
                If chkForceOpenOut.Checked Then
                    ForceOpen = "true"
                End If
            End If

            CommandString &= "access_device_pass_freely.php?id=" & BarrierId & "&passfreely=" & PassFreely & "&blinkon=" & BlinkOn & "&bleep=" & Bleep & "&forceopen=" & ForceOpen
        End If
        ' Each branch has already started the query string with "?id=", so appending with "&" is
        ' valid for all three. The version value is a new GUID in "N" format, 32 hex digits
        ' without hyphens, so every request carries a different value.
        CommandString &= "&key=" & ST3(268) & "&version=" & guid

        Dim http As New Chilkat.Http
        ' If the unlock or the request fails, a warning is shown and an empty string comes back.
        ' Callers only act when the JSON loads, so they then show nothing further.
        Dim success As Boolean = http.UnlockComponent("CHILKAT_UNLOCK_CODE")
        If success = True Then
            ' QuickGetStr returns Nothing when the request fails. Any non-null body, even one that
            ' is not JSON, is passed back to the caller to parse.
            Dim response As String = http.QuickGetStr(CommandString)
            If response IsNot Nothing Then
                Return response
            End If
        End If
        ' Reached when the unlock fails or no response body came back.
        MessageBox.Show("Fout bij communicatie met de slagboom", "Waarschuwing")
        Return ""

    End Function

    Private Sub btClose_Click(sender As Object, e As EventArgs) Handles btClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends the open command to barrier 1 and reports whether it was accepted. The status text is
    ''' not refreshed afterwards.
    ''' </summary>
    Private Sub btOpenIN_Click(sender As Object, e As EventArgs) Handles btOpenIN.Click
        Dim result As String = ""
        result = communication(1, 2)
        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                MessageBox.Show("Commando slagboom in open met succes verstuurd", "Melding")
            Else
                MessageBox.Show("Fout bij openen van de slagboom in", "Waarschuwing")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Same as btOpenIN_Click, but for barrier 2.
    ''' </summary>
    Private Sub btOpenOut_Click(sender As Object, e As EventArgs) Handles btOpenOut.Click
        Dim result As String = ""
        result = communication(2, 2)
        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                MessageBox.Show("Commando slagboom uit open met succes verstuurd", "Melding")


            Else
                MessageBox.Show("Fout bij openen van de slagboom uit", "Waarschuwing")
            End If

        End If
    End Sub

    ''' <summary>
    ''' Sends the IN checkbox settings to barrier 1. Only on a "true" success does it re-read the
    ''' status, so txtStatusIn shows the mode the barrier now reports.
    ''' </summary>
    Private Sub btSendSettingsIn_Click(sender As Object, e As EventArgs) Handles btSendSettingsIn.Click
        Dim result As String = ""
        result = communication(1, 3)
        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                getINstatus()
            Else
                MessageBox.Show("Fout bij doorsturen instellingen slagboom IN", "Waarschuwing")
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same as btSendSettingsIn_Click, using the Out checkboxes and barrier 2, then refreshing
    ''' txtStatusOut.
    ''' </summary>
    Private Sub btSendSettingsOut_Click(sender As Object, e As EventArgs) Handles btSendSettingsOut.Click
        Dim result As String = ""
        result = communication(2, 3)
        Dim json As New Chilkat.JsonObject()
        Dim success As Boolean = json.Load(result)
        If success = True Then
            If json.StringOf("success") = "true" Then
                getOutStatus()
            Else
                MessageBox.Show("Fout bij doorsturen instellingen slagboom OUT", "Waarschuwing")
            End If
        End If
    End Sub

    Private Sub grOut_Enter(sender As Object, e As EventArgs) Handles grOut.Enter

    End Sub
End Class
