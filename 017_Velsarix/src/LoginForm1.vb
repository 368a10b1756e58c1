Imports JalveRix

Imports ADODB

''' <summary>
''' The log-on dialog of File → Aanmelden: the user name and password are looked up in tblusers.
''' On a match the user becomes CurrentUser (with function and language) and the dialog closes
''' with Yes; a wrong name or password shows a message and keeps the dialog open; Cancel closes it
''' with Cancel.
''' </summary>
Public Class LoginForm1
    Inherits Form
    Friend WithEvents txtUsername As New TextBox With {.Location = New Point(110, 15), .Width = 180}
    Friend WithEvents txtPassword As New TextBox With {.Location = New Point(110, 45), .Width = 180, .UseSystemPasswordChar = True}
    Friend WithEvents lblMessage As New Label With {.Location = New Point(12, 78), .AutoSize = True, .ForeColor = Color.Red}
    Friend WithEvents OK As New Button With {.Text = "OK", .Location = New Point(110, 105)}
    Friend WithEvents Cancel As New Button With {.Text = "Annuleren", .Location = New Point(205, 105), .DialogResult = DialogResult.Cancel}

    Public Sub New()
        Text = "Aanmelden"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        MinimizeBox = False : MaximizeBox = False
        ClientSize = New Size(305, 140)
        Controls.AddRange({New Label With {.Text = "Gebruiker", .Location = New Point(12, 18), .AutoSize = True},
                           New Label With {.Text = "Wachtwoord", .Location = New Point(12, 48), .AutoSize = True},
                           txtUsername, txtPassword, lblMessage, OK, Cancel})
        AcceptButton = OK : CancelButton = Cancel
    End Sub

    Private Sub OK_Click(sender As Object, e As EventArgs) Handles OK.Click
        Dim mysql As New clMySQL
        Dim cn As Connection = mysql.open()
        Try
            Dim rs As Recordset = RunSql(cn, "select flduserid,fldusername,fldfunction,fldlanguage from tblusers where flddeleted = 0 and fldusername = ? and fldpassword = ?;", txtUsername.Text, txtPassword.Text)
            If rs.EOF Then
                lblMessage.Text = "Gebruiker of wachtwoord is niet correct."
                Return
            End If
            CurrentUser = rs.Fields("flduserid").Value
            CurrentUsername = rs.Fields("fldusername").Value
            CurrentUserFunction = rs.Fields("fldfunction").Value
            If rs.Fields("fldlanguage").Value <> CurrentLanguage Then
                CurrentLanguage = rs.Fields("fldlanguage").Value
                Mainform.LoadLanguage(CurrentLanguage)
                Mainform.Translate()
            End If
            rs.Close()
            DialogResult = DialogResult.Yes
        Finally
            mysql.Close(cn)
        End Try
    End Sub
End Class
