' Sends the typed message to each semicolon-separated number through one Send_SMS call per number,
' logging refused sends to the shared status list and main form label, then clears and closes the
' form.
Imports JalveRix

Public Class frmsendsms
  Dim CM As New clCommon
  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click,btOK.Click
    ' The length check runs on the raw field, before splitting or removing separators.
    If txtnumber.Text.Length < 9 Or txtmessage.Text.Length < 1 Then
      MessageBox.Show("Nummer en/of boodschap invullen!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
      Exit Sub
    End If

    Dim arNumbs As String()
    arNumbs = txtnumber.Text.Split((";"))
    Dim strIC As String
    strIC = "i"
    ' Any semicolon gives "m": "0470123456;" splits into two parts, one of them empty.
    If arNumbs.Length > 1 Then
      strIC = "m"
    End If
    For Each num As String In arNumbs
      Dim strnumber As String = num.Replace(".", "").Replace(" ", "").Replace("/", "").Replace("\", "").Replace(",", "")
      ' Skips empty parts, such as one left by a trailing semicolon.
      If strnumber.Length = 0 Then Continue For
      lblstatus.Text = "verzenden naar " & strnumber
      ' Refresh repaints the label at once, since the loop runs on the UI thread.
      lblstatus.Refresh()
      Dim blnSendSms As Boolean = CM.Send_SMS(strnumber, txtmessage.Text,strIC)
      If blnSendSms = False Then
        Dim msg As String = "Uw sms naar nummer " & strnumber & " werd niet aanvaard door de server."
      JalveRix.clGlobal.lstStatusMessages.Add(Now() & " : " & msg)
      JalveRix.clGlobal.Mainform.lblstatus.text = msg
      End If
      Next
    txtmessage.Clear()
    Me.Close()
  End Sub

  Private Sub txtmessage_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtmessage.TextChanged
    ' Only shows the count; longer text is still sent.
    Me.lblinfo.Text = txtmessage.Text.Length & "/160"
  End Sub

  Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
    Me.Close()
  End Sub
End Class
