' Written for this build: File -> Converteren database in 017 opens this screen; it brings the
' open database up to the program's schema version through ZenneRo's Procedures.ConvertDB
' (clSetup.UpgradeDB).
Imports JalveRix

Public Class frmConvert
    Inherits Form

    Friend ReadOnly lblInfo As New Label With {.Left = 12, .Top = 12, .Width = 420, .Height = 40}
    Friend WithEvents btConvert As New Button With {.Text = "Converteren", .Left = 12, .Top = 60, .Width = 120}

    Public Sub New()
        Text = "Database converteren"
        ClientSize = New Size(444, 100)
        lblInfo.Text = "Database " & clGlobal.Database & " op " & clGlobal.Server & " (versie " & clGlobal.ST2(1) & ") naar versie " & clGlobal.DBversion
        Controls.AddRange({lblInfo, btConvert})
    End Sub

    Private Sub btConvert_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btConvert.Click
        Dim mysql As New clMySQL
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Cursor = Cursors.WaitCursor
        clGlobal.ST2(1) = New ZenneRo.Procedures().ConvertDB(dbconn)
        Cursor = Cursors.Default
        mysql.Close(dbconn)
        lblInfo.Text = "Database " & clGlobal.Database & " staat op versie " & clGlobal.ST2(1)
    End Sub
End Class
