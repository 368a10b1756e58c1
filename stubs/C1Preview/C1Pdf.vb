' Stands in for ComponentOne C1Pdf's C1PdfDocument (namespace C1.C1Pdf). The suite only places the
' component on a form and sets its PaperKind, so that is all it holds; it is a plain Component.
Imports System.ComponentModel
Imports System.Drawing.Printing

Namespace C1.C1Pdf

    <DesignerCategory("Code")>
    Public Class C1PdfDocument
        Inherits Component

        Public Property PaperKind As PaperKind = PaperKind.A4
    End Class

End Namespace
