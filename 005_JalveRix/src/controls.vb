' Partial class whose Load handler does nothing when Load fires.
Partial Public Class controls

    Private Sub controls_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub
End Class
