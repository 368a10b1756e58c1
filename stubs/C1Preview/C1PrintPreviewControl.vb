' Stands in for ComponentOne C1Preview's WinForms preview (namespace C1.Win.C1Preview):
' C1PrintPreviewControl with its PreviewPane, outline, thumbnail and text-search views. Backed by
' a WinForms ScrollableControl that shows the pages as bitmaps: a C1PrintDocument's pages drawn
' with GDI+, or any PrintDocument's pages from its own print events (Mono's PrintPreviewControl
' needs an installed printer, this pane does not).
Imports System.ComponentModel
Imports System.Drawing.Printing
Imports Doc = C1.C1Preview.C1PrintDocument

Namespace C1.Win.C1Preview

    <DesignerCategory("Code")>
    Public Class C1PrintPreviewControl
        Inherits UserControl
        Implements ISupportInitialize

        Public ReadOnly Property PreviewPane As New C1PreviewPane With {.Dock = DockStyle.Fill}
        ''' <summary>
        ''' The outline, thumbnail and text-search views are created but never added to Controls, so
        ''' only the page pane is shown, unlike ComponentOne C1Preview, where the preview control
        ''' shows them in panels beside the pages.
        ''' </summary>
        Public ReadOnly Property PreviewOutlineView As New TreeView
        Public ReadOnly Property PreviewThumbnailView As New C1PreviewThumbnailView
        Public ReadOnly Property PreviewTextSearchPanel As New Panel

        Public Sub New()
            Controls.Add(PreviewPane)
        End Sub

        ''' <summary>The previewed document: a C1PrintDocument or a PrintDocument.</summary>
        Public Property Document As Object
            Get
                Return PreviewPane.Document
            End Get
            Set(ByVal value As Object)
                PreviewPane.Document = value
            End Set
        End Property

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class C1PreviewThumbnailView
        Inherits ListView
        Public Property ThumbnailSize As Size
        Public Property UseImageAsThumbnail As Boolean
    End Class

    <DesignerCategory("Code")>
    Public Class C1PreviewPane
        Inherits ScrollableControl
        Implements ISupportInitialize

        Public Property IntegrateExternalTools As Boolean
        Private _doc As Object
        Private _pages As List(Of Bitmap)
        Private _error As String

        Public Sub New()
            DoubleBuffered = True
            ResizeRedraw = True
            AutoScroll = True
            BackColor = SystemColors.AppWorkspace
        End Sub

        Friend Property Document As Object
            Get
                Return _doc
            End Get
            Set(ByVal value As Object)
                If TypeOf _doc Is Doc Then RemoveHandler CType(_doc, Doc).Changed, AddressOf DocChanged
                _doc = value
                If TypeOf _doc Is Doc Then AddHandler CType(_doc, Doc).Changed, AddressOf DocChanged
                DocChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private Sub DocChanged(ByVal sender As Object, ByVal e As EventArgs)
            _pages = Nothing
            Invalidate()
        End Sub

        ''' <summary>Page bitmaps at 96 dpi.</summary>
        Private Sub Build()
            _pages = New List(Of Bitmap)
            _error = Nothing
            Try
                If TypeOf _doc Is Doc Then
                    Dim d = CType(_doc, Doc)
                    d.EnsurePages()
                    For i = 0 To d.Pages.Count - 1
                        _pages.Add(d.PageBitmap(i, 96))
                    Next
                ElseIf TypeOf _doc Is PrintDocument Then
                    _pages = Global.C1.C1Preview.PageRenderer.Render(CType(_doc, PrintDocument), 96, New List(Of SizeF))
                End If
            Catch ex As Exception
                _error = ex.Message
            End Try
            AutoScrollMinSize = New Size(0, _pages.Sum(Function(p) CInt(p.Height * Zoom()) + 10) + 10)
        End Sub

        Private Function Zoom() As Single
            If _pages.Count = 0 Then Return 1
            Return Math.Min(1.0F, Math.Max(0.1F, (ClientSize.Width - 20.0F) / _pages.Max(Function(p) p.Width)))
        End Function

        Protected Overrides Sub OnResize(ByVal e As EventArgs)
            MyBase.OnResize(e)
            If _pages IsNot Nothing AndAlso _pages.Count > 0 Then AutoScrollMinSize = New Size(0, _pages.Sum(Function(p) CInt(p.Height * Zoom()) + 10) + 10)
        End Sub

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            MyBase.OnPaint(e)
            If _pages Is Nothing Then Build()
            If _error IsNot Nothing Then e.Graphics.DrawString(_error, Font, Brushes.Black, 10, 10)
            Dim z = Zoom(), y = 10 + AutoScrollPosition.Y
            For Each p In _pages
                Dim r As New Rectangle(CInt((ClientSize.Width - p.Width * z) / 2), y, CInt(p.Width * z), CInt(p.Height * z))
                e.Graphics.DrawImage(p, r)
                e.Graphics.DrawRectangle(Pens.Black, r)
                y += r.Height + 10
            Next
        End Sub

        ''' <summary>Prints the document on the default printer.</summary>
        Public Sub Print()
            If TypeOf _doc Is Doc Then
                CType(_doc, Doc).Print(New PrinterSettings)
            Else
                CType(_doc, PrintDocument).Print()
            End If
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
