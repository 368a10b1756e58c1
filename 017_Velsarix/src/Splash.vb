''' <summary>
''' The splash screen Help → Splash shows: the program's name and version; a click closes it.
''' </summary>
Public Class Splash
    Inherits Form
    Friend WithEvents lblTitle As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 16, FontStyle.Bold)}

    Public Sub New()
        FormBorderStyle = FormBorderStyle.None
        StartPosition = FormStartPosition.CenterScreen
        ClientSize = New Size(420, 200)
        BackColor = Color.SteelBlue : ForeColor = Color.White
        lblTitle.Text = My.Application.Info.ProductName & vbNewLine & "Version " & My.Application.Info.Version.ToString
        Controls.Add(lblTitle)
    End Sub

    Private Sub lblTitle_Click(sender As Object, e As EventArgs) Handles lblTitle.Click
        Close()
    End Sub
End Class
