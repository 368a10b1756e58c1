' Stand-in for ComponentOne C1SuperTooltip (C1.Win.C1SuperTooltip): a WinForms ToolTip that shows
' the HTML-like tip text as plain text (<br> becomes a line break, other tags are dropped).
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Namespace Global.C1.Win.C1SuperTooltip

    Public Class C1SuperTooltip
        Inherits ToolTip

        Public Property Font As Font
        Public Property RoundedCorners As Boolean

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Shadows Sub SetToolTip(control As Control, text As String)
            If text IsNot Nothing Then
                text = Regex.Replace(text, "<br\s*/?>\r?\n?", vbLf, RegexOptions.IgnoreCase)
                text = Net.WebUtility.HtmlDecode(Regex.Replace(text, "<[^>]*>", ""))
            End If
            MyBase.SetToolTip(control, text)
        End Sub
    End Class

End Namespace
