' Stand-in for ComponentOne C1Ribbon's status bar (C1.Win.C1Ribbon): C1StatusBar over a WinForms
' StatusStrip with a left and a right pane, and its ribbon items over ToolStrip items.
Imports System.ComponentModel

Namespace Global.C1.Win.C1Ribbon

    Public Enum ToolBarItemCheckOptions
        None
    End Enum

    Public Class RibbonLabel
        Inherits ToolStripStatusLabel
        Public Property ID As String
        Public Sub Refresh()
            Invalidate()
            If Owner IsNot Nothing Then Owner.Update()
        End Sub
    End Class

    Public Class RibbonSeparator
        Inherits ToolStripSeparator
        Public Property ID As String
    End Class

    Public Class RibbonButton
        Inherits ToolStripButton
        Public Property ID As String
        Public Property SmallImage As Image
            Get
                Return Image
            End Get
            Set(value As Image)
                Image = value
            End Set
        End Property
        Public Property ToolTip As String
            Get
                Return ToolTipText
            End Get
            Set(value As String)
                ToolTipText = value
            End Set
        End Property
    End Class

    ''' <summary>The items of one pane; adding puts them in the strip on that pane's side.</summary>
    Public Class RibbonItemCollection
        Private ReadOnly _bar As C1StatusBar
        Private ReadOnly _left As Boolean
        Friend Sub New(bar As C1StatusBar, left As Boolean)
            _bar = bar
            _left = left
        End Sub
        Public Sub Add(item As ToolStripItem)
            If _left Then
                _bar.Items.Insert(_bar.Items.IndexOf(_bar.Filler), item)
            Else
                _bar.Items.Add(item)
            End If
        End Sub
    End Class

    Public Class C1StatusBar
        Inherits StatusStrip
        Implements ISupportInitialize

        ''' <summary>Springs between the panes so the right pane sits at the right edge.</summary>
        Friend ReadOnly Filler As New ToolStripStatusLabel With {.Spring = True}

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
        Public ReadOnly Property RightPaneItems As RibbonItemCollection
        Public Property RightPaneWidth As Integer

        Public Sub New()
            Items.Add(Filler)
            LeftPaneItems = New RibbonItemCollection(Me, True)
            RightPaneItems = New RibbonItemCollection(Me, False)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
