' Lets the user move a control on the invoice template by dragging it, and resize it by dragging
' its right or bottom edge (frmInvoice attaches it to the detail grid and the logo).
Public Class ResizeableControl
    Private WithEvents ctrl As Control
    Private Const Edge As Integer = 6
    Private dragging As Boolean, sizeX As Boolean, sizeY As Boolean
    Private start As Point, startBounds As Rectangle

    Public Sub New(ByVal lControl As Control)
        ctrl = lControl
    End Sub

    Private Sub ctrl_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctrl.MouseDown
        If e.Button <> MouseButtons.Left Then Exit Sub
        dragging = True
        sizeX = e.X >= ctrl.Width - Edge
        sizeY = e.Y >= ctrl.Height - Edge
        start = Control.MousePosition
        startBounds = ctrl.Bounds
    End Sub

    Private Sub ctrl_MouseMove(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctrl.MouseMove
        If Not dragging Then
            Dim onX As Boolean = e.X >= ctrl.Width - Edge, onY As Boolean = e.Y >= ctrl.Height - Edge
            ctrl.Cursor = If(onX And onY, Cursors.SizeNWSE, If(onX, Cursors.SizeWE, If(onY, Cursors.SizeNS, Cursors.SizeAll)))
            Exit Sub
        End If
        Dim dx As Integer = Control.MousePosition.X - start.X, dy As Integer = Control.MousePosition.Y - start.Y
        If sizeX Or sizeY Then
            ctrl.Size = New Size(Math.Max(Edge * 2, startBounds.Width + If(sizeX, dx, 0)), Math.Max(Edge * 2, startBounds.Height + If(sizeY, dy, 0)))
        Else
            ctrl.Location = New Point(startBounds.X + dx, startBounds.Y + dy)
        End If
    End Sub

    Private Sub ctrl_MouseUp(ByVal sender As Object, ByVal e As MouseEventArgs) Handles ctrl.MouseUp
        dragging = False
    End Sub
End Class
