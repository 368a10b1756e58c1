' PublicChart.SeriesStuff: one slot per chart series that a legend click steps through line patterns
' and marker shapes (NextStuff) and that restores the series' look from before the first step
' (GetStuff).
Imports C1.Win.C1Chart

Namespace Global.PublicChart

    Public Class SeriesStuff
        Private Shared ReadOnly Patterns() As LinePatternEnum = {LinePatternEnum.Solid, LinePatternEnum.Dash, LinePatternEnum.Dot, LinePatternEnum.DashDot}
        Private Shared ReadOnly Shapes() As SymbolShapeEnum = {SymbolShapeEnum.Box, SymbolShapeEnum.Dot, SymbolShapeEnum.Tri, SymbolShapeEnum.Diamond, SymbolShapeEnum.None}
        Private saved As Boolean
        Private pattern As LinePatternEnum
        Private shape As SymbolShapeEnum
        Private stepNr As Integer

        Public Shared Function Create(n As Integer) As SeriesStuff()
            Dim a(n - 1) As SeriesStuff
            For i = 0 To n - 1
                a(i) = New SeriesStuff
            Next
            Return a
        End Function

        Public Sub NextStuff(csd As ChartDataSeries)
            If Not saved Then
                pattern = csd.LineStyle.Pattern
                shape = csd.SymbolStyle.Shape
                saved = True
            End If
            stepNr += 1
            csd.LineStyle.Pattern = Patterns(stepNr Mod Patterns.Length)
            csd.SymbolStyle.Shape = Shapes(stepNr Mod Shapes.Length)
        End Sub

        Public Sub GetStuff(csd As ChartDataSeries)
            If Not saved Then Return
            csd.LineStyle.Pattern = pattern
            csd.SymbolStyle.Shape = shape
            stepNr = 0
        End Sub
    End Class

End Namespace
