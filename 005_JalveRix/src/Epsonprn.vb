' Receipt printer (ESC/POS): the bytes of one job are gathered and, on ClosePrint, appended to the
' file the printer setting (ST3(106)) names when it is a path, or sent raw to that printer queue (lp).
Public Class Epsonprn
    Private job As New IO.MemoryStream
    Private printer As String = ""

    Public Sub OpenPrint(ByVal lPrinter As String)
        printer = lPrinter
        job = New IO.MemoryStream
    End Sub

    Public Sub SendStringToPrinter(ByVal lPrinter As String, ByVal lText As String)
        printer = lPrinter
        Dim bytes() As Byte = Text.Encoding.GetEncoding(28591).GetBytes(lText)
        job.Write(bytes, 0, bytes.Length)
    End Sub

    Public Sub ClosePrint()
        If job.Length = 0 Then Exit Sub
        If IO.Path.IsPathRooted(printer) Then
            Using f As New IO.FileStream(printer, IO.FileMode.Append)
                job.WriteTo(f)
            End Using
        Else
            Dim tmp As String = IO.Path.GetTempFileName()
            IO.File.WriteAllBytes(tmp, job.ToArray())
            Using p As Process = Process.Start(New ProcessStartInfo("lp", "-d """ & printer & """ -o raw """ & tmp & """") With {.UseShellExecute = False})
                p.WaitForExit()
            End Using
            IO.File.Delete(tmp)
        End If
        job = New IO.MemoryStream
    End Sub
End Class
