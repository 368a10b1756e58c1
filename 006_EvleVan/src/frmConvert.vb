' File -> Converteren database in 017 opens this screen (offered when no
' database is open); it brings the database named here (server, database, user and password, as a
' .pdn holds them) up to the program's schema version through ZenneRo's Procedures.ConvertDB
' (clSetup.UpgradeDB).
Imports JalveRix

Public Class frmConvert
    Inherits Form

    Friend ReadOnly txtServer As New TextBox With {.Left = 100, .Top = 12, .Width = 200}
    Friend ReadOnly txtDatabase As New TextBox With {.Left = 100, .Top = 40, .Width = 200}
    Friend ReadOnly txtUID As New TextBox With {.Left = 100, .Top = 68, .Width = 200}
    Friend ReadOnly txtPWD As New TextBox With {.Left = 100, .Top = 96, .Width = 200, .UseSystemPasswordChar = True}
    Friend ReadOnly lblInfo As New Label With {.Left = 12, .Top = 128, .Width = 420, .Height = 40}
    Friend WithEvents btConvert As New Button With {.Text = "Converteren", .Left = 12, .Top = 172, .Width = 120}

    Public Sub New()
        Text = "Database converteren"
        ClientSize = New Size(444, 210)
        Dim y As Integer = 15
        For Each caption As String In {"Server", "Database", "Gebruiker", "Paswoord"}
            Controls.Add(New Label With {.Text = caption, .Left = 12, .Top = y, .Width = 85})
            y += 28
        Next
        lblInfo.Text = "Naar versie " & clGlobal.DBversion
        Controls.AddRange({txtServer, txtDatabase, txtUID, txtPWD, lblInfo, btConvert})
    End Sub

    Private Sub btConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btConvert.Click
        Dim mysql As New clMySQL
        Dim dbconn As ADODB.Connection = mysql.open(txtServer.Text, txtDatabase.Text, txtUID.Text, txtPWD.Text, True)
        Cursor = Cursors.WaitCursor
        lblInfo.Text = "Database " & txtDatabase.Text & " staat op versie " & New ZenneRo.Procedures().ConvertDB(dbconn)
        Cursor = Cursors.Default
        mysql.Close(dbconn)
    End Sub
End Class
