''' <summary>
''' Adds a ValvaDex activation code for a phone number and e-mail address through the ValvaDex
''' service (account ST3(225), password ST3(226)), as frmValvaDexDashBoard talks to it.
''' </summary>
Public Class frmValvaDexAddCode
    Inherits System.Windows.Forms.Form

    Public txtPhone As New TextBox With {.Location = New Point(90, 12), .Width = 200}
    Public txtemail As New TextBox With {.Location = New Point(90, 40), .Width = 200}
    Public txtCode As New TextBox With {.Location = New Point(90, 68), .Width = 200}
    Private WithEvents btOK As New Button With {.Text = "OK", .Location = New Point(134, 100)}
    Private WithEvents btCancel As New Button With {.Text = "Annuleren", .Location = New Point(215, 100), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "ValvaDex activatiecode"
        ClientSize = New Size(310, 135)
        Controls.AddRange({New Label With {.Text = "GSM", .Location = New Point(10, 15)}, New Label With {.Text = "E-mail", .Location = New Point(10, 43)},
                           New Label With {.Text = "Code", .Location = New Point(10, 71)}, txtPhone, txtemail, txtCode, btOK, btCancel})
        CancelButton = btCancel
    End Sub

    Private Sub btOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btOK.Click
        ' If either account value is empty, a warning is shown and the dialog stays open.
        If ST3(225).Length = 0 Or ST3(226).Length = 0 Then
            MessageBox.Show("Geen ValvaDex account!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If
        Dim http As New Chilkat.Http
        ' If the unlock fails, Chilkat's error text is shown and nothing is posted.
        If http.UnlockComponent("CHILKAT_UNLOCK_CODE") = False Then
            MessageBox.Show(http.LastErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Dim req As New Chilkat.HttpRequest
        req.AddParam("account", ST3(225))
        req.AddParam("pwd", ST3(226))
        req.AddParam("cmd", "code")
        req.AddParam("value", txtCode.Text)
        req.AddParam("phone", txtPhone.Text)
        req.AddParam("email", txtemail.Text)
        ' The three text boxes are sent as typed, even when empty, with cmd set to "code".
        Dim resp As Chilkat.HttpResponse = http.PostUrlEncoded("https://unitcontrol.example/velsarix.php", req)
        ' Only a missing response counts as failure. The body is never read, so any reply from the
        ' service closes the dialog with OK.
        If resp Is Nothing Then
            MessageBox.Show(http.LastErrorText, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            DialogResult = DialogResult.OK
        End If
    End Sub
End Class
