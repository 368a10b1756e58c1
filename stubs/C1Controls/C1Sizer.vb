' Stand-in for ComponentOne C1Sizer (C1.Win.C1Sizer): C1SizerLight scales a form's controls and
' fonts with the form's size, from the layout the form had when it was loaded.
Imports System.ComponentModel

Namespace Global.C1.Win.C1Sizer

    Public Class C1SizerLight
        Inherits Component
        Implements ISupportInitialize

        Private ReadOnly _forms As New Dictionary(Of Form, Dictionary(Of Control, Tuple(Of Rectangle, Single)))

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Sub SetAutoResize(form As Form, value As Boolean)
            RemoveHandler form.Load, AddressOf FormLoad
            RemoveHandler form.Resize, AddressOf FormResize
            _forms.Remove(form)
            If value Then
                AddHandler form.Load, AddressOf FormLoad
                AddHandler form.Resize, AddressOf FormResize
            End If
        End Sub

        Private Sub FormLoad(sender As Object, e As EventArgs)
            Dim f = CType(sender, Form)
            Dim layout As New Dictionary(Of Control, Tuple(Of Rectangle, Single))
            layout(f) = Tuple.Create(New Rectangle(Point.Empty, f.ClientSize), f.Font.Size)
            Record(f, layout)
            _forms(f) = layout
        End Sub

        Private Sub Record(parent As Control, layout As Dictionary(Of Control, Tuple(Of Rectangle, Single)))
            For Each c As Control In parent.Controls
                layout(c) = Tuple.Create(c.Bounds, c.Font.Size)
                Record(c, layout)
            Next
        End Sub

        Private Sub FormResize(sender As Object, e As EventArgs)
            Dim f = CType(sender, Form)
            Dim layout As Dictionary(Of Control, Tuple(Of Rectangle, Single)) = Nothing
            If f.WindowState = FormWindowState.Minimized OrElse Not _forms.TryGetValue(f, layout) Then Return
            Dim b = layout(f).Item1
            If b.Width = 0 OrElse b.Height = 0 Then Return
            Dim sx = f.ClientSize.Width / b.Width, sy = f.ClientSize.Height / b.Height
            f.SuspendLayout()
            For Each kv In layout
                If kv.Key Is f OrElse kv.Key.IsDisposed Then Continue For
                Dim r = kv.Value.Item1
                If kv.Key.Dock = DockStyle.None Then kv.Key.Bounds = New Rectangle(CInt(r.X * sx), CInt(r.Y * sy), CInt(r.Width * sx), CInt(r.Height * sy))
                Dim size = CSng(kv.Value.Item2 * Math.Min(sx, sy))
                If size > 1 AndAlso Math.Abs(kv.Key.Font.Size - size) > 0.1 Then kv.Key.Font = New Font(kv.Key.Font.FontFamily, size, kv.Key.Font.Style)
            Next
            f.ResumeLayout()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
