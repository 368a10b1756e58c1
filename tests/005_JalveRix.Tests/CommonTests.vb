' Runs clCommon and clPictureHandling routines on real files, and the last one on the test
' database. The checks cover overwriting a text file, base64-encoding an image, and writing a
' product line onto an invoice.
Imports System.Drawing
Imports JalveRix
Imports Xunit

' clCommon and clPictureHandling helpers that work on files.
Public Class CommonTests
    <Fact>
    Public Sub SaveTextToFileAsAsciiReplacesALongerFile()
        Dim file = IO.Path.GetTempFileName()
        IO.File.WriteAllText(file, "1;Factuur 2023-0001;125,00" & vbCrLf)
        ' The new text is shorter than the old content, so the final assertion shows the file was
        ' cut to the new length.
        Assert.True(New clCommon().SaveTextToFile("2;Nota", file, "", True))
        Dim text = IO.File.ReadAllText(file)
        IO.File.Delete(file)
        Assert.Equal("2;Nota", text)
    End Sub

    <Fact>
    Public Sub ConvertX64BaseTakesAGif()
        Dim file = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".gif")
        Using logo As New Bitmap(8, 8)
            logo.Save(file, Imaging.ImageFormat.Gif)
        End Using
        Dim data = New clPictureHandling().ConvertX64Base(file)
        IO.File.Delete(file)
        ' FF D8 is the JPEG start-of-image marker, so the GIF comes back encoded as JPEG.
        Assert.Equal({&HFF, &HD8}, Convert.FromBase64String(data).Take(2).Select(Function(b) CInt(b)))
    End Sub

    <Fact>
    Public Sub ProductToInvoiceKeepsTheCentsOfThePrice()
        Db.Start()
        Dim product = Exec("insert into tblproducts (flddescription,flddescnl,fldarticlenr) values ('JrTest','JrTest','J1')")
        Dim invoice = Exec("insert into tblinvoice (fldcustomerid) values (0)")
        Call New clCommon().producttoinvoice(invoice, product, 1, 0, 12.5D)
        ' Reading the price back as Decimal means a lost half euro cannot hide behind rounding.
        Assert.Equal(12.5D, CDec(Scalar("select fldprice from tblinvoicedetail where fldinvoiceid = " & invoice & " and fldproductid = " & product)))
    End Sub
End Class
