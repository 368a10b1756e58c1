''' <summary>
''' The notice the connection timer shows when the mail thread downloaded new mail: lblQTY holds
''' the number of unhandled mails.
''' </summary>
Public Class frmMessages
    Inherits Form
    Friend WithEvents lblQTY As New Label With {.Location = New Point(150, 20), .AutoSize = True, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 14, FontStyle.Bold)}

    Public Sub New()
        Text = "Berichten"
        ClientSize = New Size(230, 70)
        FormBorderStyle = FormBorderStyle.FixedToolWindow
        Controls.AddRange({New Label With {.Text = "Nieuwe berichten :", .Location = New Point(12, 24), .AutoSize = True}, lblQTY})
    End Sub
End Class
