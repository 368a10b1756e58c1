' Stands in for ComponentOne C1Preview's export providers (namespace C1.C1Preview.Export):
' ExportProviders.PdfExportProvider.NewExporter() gives a PdfExporter. Backed by PDFsharp through
' Pdf.vb: a C1PrintDocument is written as text and graphics, any other PrintDocument as page
' images.
Imports System.Drawing.Printing

Namespace C1.C1Preview.Export

    Public Class ExportProviders
        Public Shared ReadOnly PdfExportProvider As New PdfExportProvider
    End Class

    Public Class PdfExportProvider
        Public Function NewExporter() As PdfExporter
            Return New PdfExporter
        End Function
    End Class

    Public Class PdfExporter
        ''' <summary>A C1PrintDocument or a System.Drawing.Printing.PrintDocument.</summary>
        Public Property Document As Object
        ''' <summary>No options dialog is shown by this stand-in either way.</summary>
        Public Property ShowOptions As Boolean = True

        Public Sub Export(ByVal fileName As String)
            If TypeOf Document Is C1PrintDocument Then
                PdfOut.SaveDocument(CType(Document, C1PrintDocument), fileName)
            Else
                PdfOut.SavePrintDocument(CType(Document, PrintDocument), fileName)
            End If
        End Sub
    End Class

End Namespace
