' Converts the file whose path is given on the command line into a PDF in the same folder, then
' exits without leaving the form open. The load handler branches on the file extension. A .PRN
' file is loaded into a print document and exported to the path built by getPFDFile. A .FLX grid
' file is loaded into a grid, with an optional header read from a sibling .txt file and print
' settings from a sibling .set file. It is then shown in the preview control and exported from
' there. Each source and sidecar file is deleted after it is read or converted.
Imports System.IO

Public Class frmConvert

    Private Sub frmConvert_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim fPath As String = Command()


        ' The whole argument string is treated as one path. If no such file exists, nothing is
        ' converted and the application still exits.
        If My.Computer.FileSystem.FileExists(fPath) Then
            ' Uppercasing makes the match case-insensitive, so "a.prn" matches ".PRN". Any other
            ' extension is ignored.
            Select Case Path.GetExtension(fPath).ToUpper()
                Case ".PRN"
                    '[Create and load the PRN]
                    Dim prnPreview As New C1.C1Preview.C1PrintDocument
                    prnPreview.Load(fPath)

                    ' Export to PDF
                    prnPreview.Export(getPFDFile(fPath))
                    ' delete source file
                    My.Computer.FileSystem.DeleteFile(fPath)
                Case ".FLX"

                    C1PrintDocument1.PageLayout.PageSettings.LeftMargin = 10
                    C1PrintDocument1.PageLayout.PageSettings.RightMargin = 10
                    Dim g As New C1.Win.C1FlexGrid.C1FlexGrid
                    Dim fheader As String = ""
                    g.LoadGrid(fPath, CType(3, C1.Win.C1FlexGrid.FileFormatEnum), CType(57, C1.Win.C1FlexGrid.FileFlags))
                    ' Holds the full path without its extension, so "C:\out\a.flx" gives
                    ' "C:\out\a". This base is used to find a.txt and a.set and to name the
                    ' output.
                    Dim fname As String = Path.Combine(Path.GetDirectoryName(fPath), Path.GetFileNameWithoutExtension(fPath))
                    If My.Computer.FileSystem.FileExists(fname + ".txt") Then
                        Using vText As New StreamReader(fname + ".txt")
                            fheader = vText.ReadToEnd
                        End Using
                        My.Computer.FileSystem.DeleteFile(fname + ".txt")
                    End If
                    Dim flags As C1.Win.C1FlexGrid.PrintGridFlags = 0
                    Dim landscape As Boolean = False
                    If My.Computer.FileSystem.FileExists(fname + ".set") Then
                        Dim lValues As String
                        Using vText As New StreamReader(fname + ".set")
                            lValues = vText.ReadToEnd
                        End Using

                        ' The file is expected to hold "flags;landscape", so "1;True" yields flags
                        ' 1 and landscape pages. With fewer than two fields, lParams(1) throws.
                        Dim lParams() As String = Split(lValues, ";")
                        flags = CInt(lParams(0))
                        landscape = CBool(lParams(1))

                        My.Computer.FileSystem.DeleteFile(fname + ".set")
                    End If

                    g.Redraw = False
                    g.ShowCursor = False
                    g.Select(0, 0)

                    g.PrintParameters.Header = fheader
                    g.PrintParameters.Footer = "Print :" & Now()

                    g.PrintParameters.PrintGridFlags = flags
                    C1PrintPreviewControl1.SuspendLayout()
                    If landscape Then
                        g.PrintParameters.PrintDocument.DefaultPageSettings.Landscape = True
                    End If
                    g.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Left = 39
                    g.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Right = 39
                    g.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Top = 39
                    g.PrintParameters.PrintDocument.DefaultPageSettings.Margins.Bottom = 39
                    ' The exporter below reads the grid's print document through this preview
                    ' control.
                    Me.C1PrintPreviewControl1.Document = g.PrintParameters.PrintDocument
                    C1PrintPreviewControl1.ResumeLayout()
                    g.Redraw = True

                    Dim exp = TryCast(C1.C1Preview.Export.ExportProviders.PdfExportProvider.NewExporter(), C1.C1Preview.Export.PdfExporter)
                    exp.Document = Me.C1PrintPreviewControl1.Document
                    exp.ShowOptions = False
                    ' Exporting to "atmp.pdf" first means an existing a.pdf is removed and
                    ' replaced only after the export finishes. RenameFile takes a bare name and
                    ' keeps the folder.
                    exp.Export(fname & "tmp.pdf")
                    My.Computer.FileSystem.DeleteFile(fPath)
                    exp = Nothing
                    If My.Computer.FileSystem.FileExists(fname & ".pdf") Then My.Computer.FileSystem.DeleteFile(fname & ".pdf")
                    My.Computer.FileSystem.RenameFile(fname & "tmp.pdf", Path.GetFileNameWithoutExtension(fPath) + ".pdf")
            End Select

        End If

        Application.Exit()
    End Sub

    ''' <summary>
    ''' Builds the output path from the same folder and base name with a .pdf extension, so
    ''' "C:\in\x.prn" gives "C:\in\x.pdf".
    ''' </summary>
    Private Function getPFDFile(ByVal lfile As String) As String
        Dim sret As String = ""
        Dim spath As String = Path.GetDirectoryName(lfile)

        sret = Path.Combine(spath, Path.GetFileNameWithoutExtension(lfile) & ".pdf")

        Return sret
    End Function

End Class
