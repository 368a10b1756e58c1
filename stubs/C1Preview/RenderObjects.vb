' Stands in for ComponentOne C1Preview's value and render types (namespace C1.C1Preview): Unit,
' LineDef, ImageAlign, Style, C1PageSettings, PageLayout, RenderText, RenderImage, RenderArea.
' Backed by plain classes; C1PrintDocument (C1PrintDocument.vb) lays them out into pages.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Globalization
Imports System.Text.RegularExpressions

Namespace C1.C1Preview

    Public Enum UnitTypeEnum
        Mm
        Cm
        Inch
        Point
        Pixel
    End Enum

    Public Enum AlignHorzEnum
        Left = 0
        Center = 1
        Right = 2
    End Enum

    ''' <summary>A length. Strings are read as a sum of terms such as "105.3mm + 2mm", "0.5pt" or
    ''' "6,5mm" (a comma is a decimal point too); a bare number is millimetres; "" is auto.</summary>
    Public Structure Unit
        Private ReadOnly _pt As Double
        Private ReadOnly _set As Boolean

        Public Sub New(ByVal value As Double, ByVal units As UnitTypeEnum)
            _pt = value * PointsPer(units)
            _set = True
        End Sub

        ''' <summary>Length in points (1/72 inch).</summary>
        Friend ReadOnly Property Pt As Double
            Get
                Return _pt
            End Get
        End Property

        Friend ReadOnly Property IsAuto As Boolean
            Get
                Return Not _set
            End Get
        End Property

        Private Shared Function PointsPer(ByVal u As UnitTypeEnum) As Double
            Select Case u
                Case UnitTypeEnum.Mm : Return 72 / 25.4
                Case UnitTypeEnum.Cm : Return 720 / 25.4
                Case UnitTypeEnum.Inch : Return 72
                Case UnitTypeEnum.Pixel : Return 0.75
                Case Else : Return 1
            End Select
        End Function

        Private Shared ReadOnly Term As New Regex("([+-])?\s*(\d+(?:[.,]\d*)?(?:E[+-]?\d+)?|[.,]\d+)\s*(mm|cm|in|pt|px)?", RegexOptions.IgnoreCase)

        Public Shared Widening Operator CType(ByVal s As String) As Unit
            If s Is Nothing OrElse s.Trim() = "" OrElse s.Trim().ToLower() = "auto" Then Return New Unit()
            Dim total As Double = 0
            For Each m As Match In Term.Matches(s)
                Dim v As Double = Double.Parse(m.Groups(2).Value.Replace(",", "."), NumberStyles.Float, CultureInfo.InvariantCulture)
                Dim u As UnitTypeEnum = UnitTypeEnum.Mm
                Select Case m.Groups(3).Value.ToLower()
                    Case "cm" : u = UnitTypeEnum.Cm
                    Case "in" : u = UnitTypeEnum.Inch
                    Case "pt" : u = UnitTypeEnum.Point
                    Case "px" : u = UnitTypeEnum.Pixel
                End Select
                total += If(m.Groups(1).Value = "-", -1, 1) * v * PointsPer(u)
            Next
            Return New Unit(total, UnitTypeEnum.Point)
        End Operator

        Public Shared Widening Operator CType(ByVal d As Double) As Unit
            Return New Unit(d, UnitTypeEnum.Mm)
        End Operator
    End Structure

    ''' <summary>A line's width, colour and dash.</summary>
    Public Class LineDef
        Friend Width As Unit, Color As Color, Dash As DashStyle

        Public Sub New(ByVal width As Unit, ByVal color As Color, ByVal dashStyle As DashStyle)
            Me.Width = width : Me.Color = color : Me.Dash = dashStyle
        End Sub

        Public Shared ReadOnly Property [Default] As LineDef
            Get
                Return New LineDef("1pt", Color.Black, DashStyle.Solid)
            End Get
        End Property
    End Class

    ''' <summary>How an image fits its box.</summary>
    Public Class ImageAlign
        Public Property BestFit As Boolean
        Public Property KeepAspectRatio As Boolean = True
        Public Property StretchHorz As Boolean
        Public Property StretchVert As Boolean
    End Class

    ''' <summary>
    ''' Only the top and bottom sides exist here; C1Preview's Spacing also has Left and Right.
    ''' </summary>
    Public Class Spacing
        Public Property Top As Unit
        Public Property Bottom As Unit
    End Class

    ''' <summary>
    ''' Only the top and bottom lines exist here; C1Preview's Borders also has Left and Right.
    ''' </summary>
    Public Class Borders
        Public Property Top As LineDef
        Public Property Bottom As LineDef
    End Class

    Public Class Style
        Public Property TextAlignHorz As AlignHorzEnum = AlignHorzEnum.Left
        Public ReadOnly Property Spacing As New Spacing
        Public ReadOnly Property Borders As New Borders
    End Class

    ''' <summary>Base of the objects placed in the body, header or footer.</summary>
    Public Class RenderObject
        Public ReadOnly Property Style As New Style
        Public Property Width As Unit
        Public Property Height As Unit
        ''' <summary>Page index (0-based) the object was laid out on, -1 before layout.</summary>
        Friend PageIndex As Integer = -1
    End Class

    Public Class RenderText
        Inherits RenderObject
        Friend Text As String
        Friend Font As New Font("Arial", 10, FontStyle.Regular, GraphicsUnit.Point)

        Public Sub New(ByVal text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class RenderImage
        Inherits RenderObject
        Friend Image As Image
        Friend ImageAlign As ImageAlign

        Public Sub New(ByVal image As Image, ByVal imageAlign As ImageAlign)
            Me.Image = image : Me.ImageAlign = imageAlign
        End Sub
    End Class

    Public Class RenderArea
        Inherits RenderObject
        Public ReadOnly Property Children As New List(Of RenderObject)
    End Class

    Public Class C1PageSettings
        Public Property Landscape As Boolean
        Public Property PaperKind As PaperKind = PaperKind.A4
        Public Property LeftMargin As Unit = "25.4mm"
        Public Property TopMargin As Unit = "25.4mm"
        Public Property RightMargin As Unit = "25.4mm"
        Public Property BottomMargin As Unit = "25.4mm"

        Public Sub New()
        End Sub

        ''' <summary>
        ''' usePrinterPaperSize is ignored in this stub, so PageSize always goes by PaperKind and
        ''' Landscape.
        ''' </summary>
        Public Sub New(ByVal landscape As Boolean, ByVal paperKind As PaperKind, ByVal usePrinterPaperSize As Boolean, ByVal leftMargin As Unit, ByVal topMargin As Unit, ByVal rightMargin As Unit, ByVal bottomMargin As Unit)
            Me.Landscape = landscape : Me.PaperKind = paperKind
            Me.LeftMargin = leftMargin : Me.TopMargin = topMargin : Me.RightMargin = rightMargin : Me.BottomMargin = bottomMargin
        End Sub

        ''' <summary>Page size in points, turned for landscape.</summary>
        Friend Function PageSize() As SizeF
            Dim s As SizeF
            Select Case PaperKind
                Case PaperKind.A3 : s = New SizeF(841.89, 1190.55)
                Case PaperKind.A5 : s = New SizeF(419.53, 595.28)
                Case PaperKind.Letter : s = New SizeF(612, 792)
                Case PaperKind.Legal : s = New SizeF(612, 1008)
                ' Any paper kind other than A3, A5, Letter and Legal gets the A4 size of 595.28 by
                ' 841.89 points here, not that paper's own size.
                Case Else : s = New SizeF(595.28, 841.89)
            End Select
            Return If(Landscape, New SizeF(s.Height, s.Width), s)
        End Function
    End Class

    Public Class PageLayout
        Public Property PageSettings As New C1PageSettings
        Public Property PageHeader As RenderObject
        Public Property PageFooter As RenderObject
    End Class

    Public Class PageLayouts
        Public Property [Default] As New PageLayout
    End Class

    Public Class DocumentInfo
        Public Property Author As String = ""
        Public Property Title As String = ""
    End Class

    Public Class C1Page
        Public ReadOnly Property PageNo As Integer
        Friend Sub New(ByVal no As Integer)
            PageNo = no
        End Sub
    End Class

End Namespace
