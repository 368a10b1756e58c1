' Stands in for TX Text Control's ButtonBar, RulerBar and StatusBar: plain WinForms controls that
' act on (ButtonBar) or show (RulerBar, StatusBar) the TextControl they are attached to.
Public Enum Button
    None = 0
End Enum

Public Enum RulerBarAlignment
    ConnectToVerticalScrollBar = 1
End Enum

' Bold, italic, underline and paragraph alignment for the selection of the attached TextControl.
Public Class ButtonBar
    Inherits ToolStrip

    Private tx As TextControl
    Public Property ButtonOffsets As Integer()
    Public Property ButtonPositions As Button()
    Public Property ButtonSeparators As Boolean()

    Public Sub New()
        MyBase.New(New ToolStripItem() {})
        GripStyle = ToolStripGripStyle.Hidden
        AddStyle("B", FontStyle.Bold) : AddStyle("I", FontStyle.Italic) : AddStyle("U", FontStyle.Underline)
        Items.Add(New ToolStripSeparator())
        AddAlign("Links", System.Windows.Forms.HorizontalAlignment.Left)
        AddAlign("Midden", System.Windows.Forms.HorizontalAlignment.Center)
        AddAlign("Rechts", System.Windows.Forms.HorizontalAlignment.Right)
    End Sub

    Friend WriteOnly Property Target As TextControl
        Set(value As TextControl)
            tx = value
        End Set
    End Property

    Private Sub AddStyle(caption As String, style As FontStyle)
        Items.Add(New ToolStripButton(caption, Nothing, Sub()
                                                            If tx Is Nothing Then Return
                                                            Dim f = If(tx.SelectionFont, tx.Font)
                                                            tx.SelectionFont = New Font(f, f.Style Xor style)
                                                            tx.Focus()
                                                        End Sub) With {.Font = New Font(Font, style)})
    End Sub

    Private Sub AddAlign(caption As String, align As System.Windows.Forms.HorizontalAlignment)
        Items.Add(New ToolStripButton(caption, Nothing, Sub()
                                                            If tx Is Nothing Then Return
                                                            tx.SelectionAlignment = align
                                                            tx.Focus()
                                                        End Sub))
    End Sub
End Class

' A ruler in centimetres along its docked side.
Public Class RulerBar
    Inherits Control

    Public Property Alignment As RulerBarAlignment

    Public Sub New()
        DoubleBuffered = True
    End Sub

    ''' <summary>
    ''' Draws only centimetre ticks and never reads Alignment or takes mouse input; TX Text
    ''' Control's ruler bar also shows indents and tab stops that the user can drag.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)
        Dim vertical = Dock = DockStyle.Left OrElse Dock = DockStyle.Right
        Dim cm = If(vertical, e.Graphics.DpiY, e.Graphics.DpiX) / 2.54F, depth = If(vertical, Width, Height)
        For i = 1 To CInt(If(vertical, Height, Width) / cm)
            Dim p = i * cm
            If vertical Then
                e.Graphics.DrawLine(SystemPens.ControlDark, depth * 2 \ 3, p, depth, p)
            Else
                e.Graphics.DrawLine(SystemPens.ControlDark, p, depth * 2 \ 3, p, depth)
                e.Graphics.DrawString(i.ToString(), SystemFonts.SmallCaptionFont, SystemBrushes.ControlText, p + 1, 0)
            End If
        Next
    End Sub
End Class

' Shows line and column of the input position of the attached TextControl.
Public Class StatusBar
    Inherits Label

    Public Property ColumnText As String = "Column "
    Public Property LineText As String = "Line "
    ''' <summary>
    ''' The page and section texts are never read: TextControl shows only line and column in this
    ''' label, while TX Text Control's status bar also shows the page and section.
    ''' </summary>
    Public Property PageText As String = "Page "
    Public Property PageCounterText As String = " of "
    Public Property SectionText As String = "Section "
    Public Property SectionCounterText As String = " of "

    Public Sub New()
        BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        TextAlign = ContentAlignment.MiddleLeft
    End Sub
End Class
