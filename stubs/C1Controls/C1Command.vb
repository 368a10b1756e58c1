' Stand-in for ComponentOne C1Command (C1.Win.C1Command): C1DockingTab over a WinForms TabControl,
' C1DockingTabPage over a TabPage, and the C1CommandHolder component.
Imports System.ComponentModel

Namespace Global.C1.Win.C1Command

    Public Enum TabStyleEnum
        Office2003
        Office2007
        Custom
        OneNoteColors
        OutlookCrossLine
    End Enum

    Public Enum VisualStyle
        Custom
        Office2007Blue
        Office2010Blue
    End Enum

    <Flags> Public Enum ButtonLookFlags
        Image = 2
    End Enum

    Public Enum ButtonLayoutEnum
        Vertical_ttb
    End Enum

    Public Enum TabSizeModeEnum
        Normal
    End Enum

    Public Class SelectedIndexChangingEventArgs
        Inherits CancelEventArgs
        Public ReadOnly Property NewIndex As Integer
        Public Sub New(newIndex As Integer)
            Me.NewIndex = newIndex
        End Sub
    End Class

    ''' <summary>All pages of a docking tab in design order, hidden ones (TabVisible = False) included.</summary>
    Public Class C1DockingTabPageCollection
        Implements IEnumerable
        Friend ReadOnly List As New List(Of C1DockingTabPage)
        Default Public ReadOnly Property Item(index As Integer) As C1DockingTabPage
            Get
                Return List(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As C1DockingTabPage
            Get
                Return List.FirstOrDefault(Function(p) String.Equals(p.Name, name, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return List.Count
            End Get
        End Property
        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return List.GetEnumerator()
        End Function
    End Class

    Public Class C1DockingTab
        Inherits TabControl
        Implements ISupportInitialize

        Private ReadOnly _pages As New C1DockingTabPageCollection
        Private _images As ImageList
        Private _shown As TabPage, _changing As Boolean

        Public Event SelectedIndexChanging As EventHandler(Of SelectedIndexChangingEventArgs)

        ''' <summary>
        ''' Tab style, visual style, spacing, bold selected tab, single-tab display, the tab list
        ''' and auto-hiding are only stored in this stub and nothing reads them, so the tabs keep
        ''' the plain TabControl look and behaviour; C1DockingTab draws and behaves according to
        ''' these settings.
        ''' </summary>
        Public Property TabStyle As TabStyleEnum
        Public Property VisualStyle As VisualStyle
        Public Property VisualStyleBase As VisualStyle
        Public Property TabsSpacing As Integer
        Public Property TabAreaSpacing As Integer
        Public Property TabAreaBorder As Boolean
        Public Property TabLayout As ButtonLayoutEnum
        Public Property TabLook As ButtonLookFlags
        Public Property TabSizeMode As TabSizeModeEnum
        Public Property SelectedTabBold As Boolean
        Public Property ShowSingleTab As Boolean = True
        Public Property ShowTabList As Boolean
        Public Property AutoHiding As Boolean
        Public Property CanAutoHide As Boolean
        Public Property AutoScroll As Boolean
        Public Property BorderStyle As BorderStyle

        ''' <summary>Every page, shown or hidden; indexes are those of the design order.</summary>
        Public Shadows ReadOnly Property TabPages As C1DockingTabPageCollection
            Get
                Return _pages
            End Get
        End Property

        ''' <summary>Index of the selected page among all pages, hidden ones counted.</summary>
        Public Shadows Property SelectedIndex As Integer
            Get
                Dim page = If(_changing, _shown, SelectedTab)
                Return If(page Is Nothing, -1, _pages.List.IndexOf(CType(page, C1DockingTabPage)))
            End Get
            Set(value As Integer)
                If value >= 0 AndAlso value < _pages.Count AndAlso _pages(value).TabVisible Then SelectedTab = _pages(value)
            End Set
        End Property

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            Dim page = TryCast(e.Control, C1DockingTabPage)
            If page IsNot Nothing AndAlso Not _pages.List.Contains(page) Then
                _pages.List.Add(page)
                page.Owner = Me
                ShowImage(page)
            End If
        End Sub

        Protected Overrides Sub OnSelecting(e As TabControlCancelEventArgs)
            MyBase.OnSelecting(e)
            If e.TabPage Is Nothing OrElse e.Action <> TabControlAction.Selecting Then Return
            Dim args As New SelectedIndexChangingEventArgs(_pages.List.IndexOf(CType(e.TabPage, C1DockingTabPage)))
            ' SelectedIndex still gives the page being left while the handlers run
            _changing = True
            Try
                RaiseEvent SelectedIndexChanging(Me, args)
            Finally
                _changing = False
            End Try
            e.Cancel = args.Cancel
        End Sub

        Protected Overrides Sub OnSelectedIndexChanged(e As EventArgs)
            _shown = SelectedTab
            MyBase.OnSelectedIndexChanged(e)
        End Sub

        Protected Overrides Sub OnCreateControl()
            MyBase.OnCreateControl()
            ApplyVisibility()
            _shown = SelectedTab
        End Sub

        ''' <summary>Takes hidden pages out of the tab strip and puts shown ones back in their design place.</summary>
        Friend Sub ApplyVisibility()
            Dim current = SelectedTab
            Dim shown = 0
            For Each page In _pages.List
                Dim inStrip = MyBase.TabPages.Contains(page)
                If page.TabVisible Then
                    If Not inStrip Then MyBase.TabPages.Insert(shown, page)
                    shown += 1
                ElseIf inStrip Then
                    MyBase.TabPages.Remove(page)
                End If
            Next
            If current IsNot Nothing AndAlso MyBase.TabPages.Contains(current) AndAlso SelectedTab IsNot current Then SelectedTab = current
        End Sub

        Friend Sub ShowImage(page As C1DockingTabPage)
            If page.Image Is Nothing Then Return
            If _images Is Nothing Then
                _images = New ImageList With {.ColorDepth = ColorDepth.Depth32Bit}
                ImageList = _images
            End If
            Dim key = "p" & _pages.List.IndexOf(page)
            If _images.Images.ContainsKey(key) Then _images.Images.RemoveByKey(key)
            _images.Images.Add(key, page.Image)
            page.ImageKey = key
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            ApplyVisibility()
        End Sub
    End Class

    Public Class C1DockingTabPage
        Inherits TabPage

        Private _tabVisible As Boolean = True
        Private _image As Image
        Friend Owner As C1DockingTab

        Public Property CaptionText As String
        ''' <summary>
        ''' TabForeColor, TabForeColorSelected and TabBackColor are only stored in this stub, so the
        ''' tabs keep the TabControl's colours; C1DockingTabPage paints its tab with them.
        ''' </summary>
        Public Property TabForeColor As Color
        Public Property TabForeColorSelected As Color
        Public Property TabBackColor As Color

        Public Property Image As Image
            Get
                Return _image
            End Get
            Set(value As Image)
                _image = value
                If Owner IsNot Nothing Then Owner.ShowImage(Me)
            End Set
        End Property

        ''' <summary>False takes the tab out of the strip; the page stays in the owner's TabPages.</summary>
        Public Property TabVisible As Boolean
            Get
                Return _tabVisible
            End Get
            Set(value As Boolean)
                _tabVisible = value
                If Owner IsNot Nothing Then Owner.ApplyVisibility()
            End Set
        End Property

        Public ReadOnly Property IsSelected As Boolean
            Get
                Return Owner IsNot Nothing AndAlso Owner.SelectedTab Is Me
            End Get
        End Property

        ''' <summary>Selects this page in its docking tab.</summary>
        Public Shadows Sub Show()
            If Owner IsNot Nothing AndAlso _tabVisible Then
                Owner.ApplyVisibility()
                Owner.SelectedTab = Me
            End If
        End Sub
    End Class

    ''' <summary>Holds the commands of a form; only its owner form is kept.</summary>
    Public Class C1CommandHolder
        Inherits Component
        Implements ISupportInitialize
        Public Property Owner As Form
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
