' Sends an error report by SMTP when a sender address is configured, and otherwise warns the user.
' MailHTML builds a plain-text body from customer, machine, OS, memory and user details, with
' empty message and additional-information sections. It sends the body through the host in
' ST3(104), using ST3(105) as the sender address and ST3(3) as the display name, then disposes the
' message and the client.
Imports System.Net.Mail
Partial Public Class Local
    Private cm As New JalveRix.clCommon

    Public Sub MailHTML()
        ' An empty sender address skips sending entirely and shows the warning instead.
        If JalveRix.clGlobal.ST3(105).Length > 0 Then
            Dim client As New SmtpClient(JalveRix.clGlobal.ST3(104))
            Dim de As New MailAddress(JalveRix.clGlobal.ST3(105), JalveRix.clGlobal.ST3(3))
            Dim naar As New MailAddress("support@vendor.example", "Support Desk")
            Dim bericht As New MailMessage(de, naar)
            bericht.Subject = "Error report (presys.net)"
            bericht.SubjectEncoding = System.Text.Encoding.UTF8
            Dim berichttxt As String = "Customer : " & JalveRix.clGlobal.ST3(3) & vbLf
            berichttxt += "Date/time" & Now & vbLf
            berichttxt += "computername : " & My.Computer.Name & vbLf
            berichttxt += "OS Full Name :" & My.Computer.Info.OSFullName & vbLf
            berichttxt += "OS Platform:" & My.Computer.Info.OSPlatform & vbLf
            berichttxt += "OS version :" & My.Computer.Info.OSVersion & vbLf
            berichttxt += "Available Physical memory : " & My.Computer.Info.AvailablePhysicalMemory & vbLf
            berichttxt += "Available Total memory : " & My.Computer.Info.TotalPhysicalMemory & vbLf
            berichttxt += "Username : " & My.User.Name & vbLf
            berichttxt += vbLf
            berichttxt += "Message :" & vbLf
            berichttxt += vbLf
            berichttxt += "Additional information :" & vbLf
            bericht.Body = berichttxt
            bericht.BodyEncoding = System.Text.Encoding.UTF8
            bericht.DeliveryNotificationOptions = DeliveryNotificationOptions.None
            ' Finally disposes the message and client even when Send throws, but the exception
            ' still reaches the caller.
            Try
                client.Send(bericht)
            Finally
                bericht.Dispose()
                client.Dispose()
            End Try
        Else
            ' When _ML is True, the text and caption come from _TL entries 635 and 17; otherwise
            ' fixed Dutch strings are shown. IIf evaluates both branches, so both _TL entries are
            ' read either way.
            MessageBox.Show(CStr(IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(635), "Geen e-mail adres gekend!")), CStr(IIf(JalveRix.clGlobal._ML = True, JalveRix.clGlobal._TL(17), "Waarschuwing")), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub

End Class
