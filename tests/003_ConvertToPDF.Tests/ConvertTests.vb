' Each test works in its own GUID-named temp folder, which Dispose deletes with everything in it.
' A test builds files with the C1 print and grid libraries and runs ConvertToPDF.exe under mono on
' one path. It then judges the result by listing the folder and by running pdftotext and pdfinfo
' on the PDF. The asserts expect the source .prn or .flx and the .flx's .txt and .set companions
' to be gone, leaving one .pdf with the same base name. Other extensions and missing paths must
' leave the folder unchanged.
Imports System.IO
Imports Xunit

' ConvertToPDF.exe started with a path, as it is launched: the file beside it becomes a PDF.
Public Class ConvertTests
    Implements IDisposable
    ReadOnly Dir As String = Path.Combine(Path.GetTempPath(), "convert_" & Guid.NewGuid().ToString("N"))

    Public Sub New()
        Directory.CreateDirectory(Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Directory.Delete(Dir, True)
    End Sub

    Private Shared Function Run(exe As String, args As String) As String
        ' Standard output is redirected so pdftotext and pdfinfo results can be returned as text.
        Dim p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' All output is read before WaitForExit, so the child cannot stall on a full pipe. The run
        ' must end within 60 seconds.
        Dim output = p.StandardOutput.ReadToEnd()
        Assert.True(p.WaitForExit(60000))
        Return output
    End Function

    Private Shared Sub Convert(file As String)
        Run("mono", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "ConvertToPDF.exe") & " " & file)
    End Sub

    <Fact>
    Public Sub PrnBecomesPdfWithItsText()
        Dim doc As New C1.C1Preview.C1PrintDocument
        doc.StartDoc()
        doc.RenderDirectText("2cm", "2cm", "Factuur 2024-117 Jansen", "15cm", New Font("Arial", 12), Color.Black)
        doc.EndDoc()
        Dim prn = Path.Combine(Dir, "factuur.prn")
        ' The C1 document is saved under a .prn name, which is the kind of file the converter
        ' turns into a PDF.
        doc.Save(prn)
        Convert(prn)
        ' The converter removes the .prn after writing factuur.pdf beside it.
        Assert.False(File.Exists(prn))
        Assert.Contains("Factuur 2024-117 Jansen", Run("pdftotext", Path.Combine(Dir, "factuur.pdf") & " -"))
    End Sub

    <Fact>
    Public Sub FlxWithHeaderAndLandscapeBecomesLandscapePdf()
        Dim g As New C1.Win.C1FlexGrid.C1FlexGrid
        g.Cols.Count = 2 : g.Rows.Count = 3 : g.Rows.Fixed = 1
        ' Row 0 is the fixed header ("Naam", "Bedrag"), with two data rows below it.
        g(0, 0) = "Naam" : g(0, 1) = "Bedrag" : g(1, 0) = "Jansen" : g(1, 1) = 12.5 : g(2, 0) = "Peeters" : g(2, 1) = 7
        Dim flx = Path.Combine(Dir, "lijst.flx")
        g.SaveGrid(flx, C1.Win.C1FlexGrid.FileFormatEnum.Flx, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        ' The .txt and .set files share the grid's base name. The asserts below expect the .txt
        ' text to appear as a header and the page to come out landscape.
        File.WriteAllText(Path.Combine(Dir, "lijst.txt"), "Openstaande facturen")
        File.WriteAllText(Path.Combine(Dir, "lijst.set"), "0;True")
        Convert(flx)
        ' The companions were read (and deleted), the page lies in landscape and the PDF's text
        ' holds the header and the grid's cells.
        Assert.Equal({"lijst.pdf"}, Directory.GetFiles(Dir).Select(AddressOf Path.GetFileName))
        ' pdfinfo reports the page size in points. A width larger than the height means landscape.
        Assert.Contains("841.68 x 595.44 pts", Run("pdfinfo", Path.Combine(Dir, "lijst.pdf")))
        Dim text = Run("pdftotext", Path.Combine(Dir, "lijst.pdf") & " -")
        Assert.Contains("Openstaande facturen", text)
        Assert.Contains("Peeters", text)
    End Sub

    <Fact>
    Public Sub FlxConvertedAgainReplacesItsPdf()
        Dim g As New C1.Win.C1FlexGrid.C1FlexGrid
        g.Cols.Count = 1 : g.Rows.Count = 1 : g(0, 0) = "Tweede versie"
        Dim flx = Path.Combine(Dir, "lijst.flx")
        g.SaveGrid(flx, C1.Win.C1FlexGrid.FileFormatEnum.Flx, C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells)
        ' A stale lijst.pdf holding plain text must be replaced, not kept or renamed.
        File.WriteAllText(Path.Combine(Dir, "lijst.pdf"), "eerste versie")
        Convert(flx)
        Assert.Equal({"lijst.pdf"}, Directory.GetFiles(Dir).Select(AddressOf Path.GetFileName))
        Assert.Contains("Tweede versie", Run("pdftotext", Path.Combine(Dir, "lijst.pdf") & " -"))
    End Sub

    <Fact>
    Public Sub OtherFilesAreLeftAlone()
        Dim other = Path.Combine(Dir, "brief.doc")
        File.WriteAllText(other, "tekst")
        Convert(other)
        ' A path that does not exist must produce no file.
        Convert(Path.Combine(Dir, "ontbreekt.prn"))
        Assert.Equal({"brief.doc"}, Directory.GetFiles(Dir).Select(AddressOf Path.GetFileName))
    End Sub
End Class
