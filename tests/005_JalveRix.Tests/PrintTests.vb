' Two print checks through clPrintPreview. The first prints a small grid with PrintFlex, once to
' the preview window and once, redirected to a temporary file, straight to the printer. The second
' seeds a customer, invoice group, invoice, detail line and a complete layout 7, then has
' PrintTemplate write the invoice as a PDF. Each insert's returned key feeds the next insert.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports Xunit

Public Class PrintTests
    <Fact>
    Public Sub PrintFlexPreviewsAndPrintsAGrid()
        Db.Start()
        Dim grid As New C1FlexGrid
        grid.Rows.Count = 3 : grid.Cols.Count = 2
        grid(1, 1) = "Plaats 12"
        ' With True the call opens a frmPreview. Single fails unless exactly one is open, and the
        ' assertion ties the preview control to the grid's own PrintDocument.
        Call New clPrintPreview().PrintFlex(grid, clGlobal.Mainform, PrintGridFlags.None, True, "Lijst")
        Dim preview = Application.OpenForms.OfType(Of frmPreview)().Single()
        Assert.Same(grid.PrintParameters.PrintDocument, preview.Controls.OfType(Of C1.Win.C1Preview.C1PrintPreviewControl)().Single().Document)
        preview.Close()
        Dim pdf = IO.Path.GetTempFileName()
        ' Printing to file sends the output to the temporary path. The second PrintFlex call
        ' passes False, so no preview opens, and a file with any bytes shows the print ran.
        grid.PrintParameters.PrintDocument.PrinterSettings.PrintToFile = True
        grid.PrintParameters.PrintDocument.PrinterSettings.PrintFileName = pdf
        Call New clPrintPreview().PrintFlex(grid, clGlobal.Mainform, PrintGridFlags.None, False, "Lijst")
        Assert.True(New IO.FileInfo(pdf).Length > 0)
    End Sub

    <Fact>
    Public Sub PrintTemplateMakesAnInvoicePdf()
        Db.Start()
        Dim customer = Db.Exec("insert into tblcustomerids (fldcustomerid,fldcountry) values (0,1)")
        Db.Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldnation) values (" & customer & ",0,'Peeters','Jan',1)")
        Dim group = Db.Exec("insert into tblinvoicegroup (fldid,fldtemplate) values (0,7)")
        Dim invoice = Db.Exec("insert into tblinvoice (fldinvoiceid,fldcustomerid,fldgroupid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldref1,fldref2,fldpayref) values (0," & customer & "," & group & ",2030,12,'2030-01-05','2030-01-20','','','')")
        Db.Exec("insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,flddescription,fldnights,fldqty,fldprice,fldproductid,fldtva) values (" & invoice & ",1,0,'A1','Staanplaats',3,1,25,0,1)")
        ' Invoice layout 7: A4, six columns with headers, the detail box, customer name and invoice number.
        Dim t As New Dictionary(Of Integer, String) From {{1, "794"}, {3, "False"}, {4, "0"}, {5, "1"}, {12, "900"}, {13, "3000"}, {14, "900"}, {15, "1200"}, {16, "1200"}, {17, "600"},
            {18, "300"}, {19, "3000"}, {20, "DejaVu Sans"}, {21, "9"}, {22, "0"}, {69, "True"}, {70, "0"}, {71, "True"}, {72, "7800"}, {73, "4500"}, {74, "0"}, {75, "0"}, {76, "True"}, {77, "False"}, {78, "False"}}
        ' Keys 6-11 get the headers "Kolom 6" to "Kolom 11". Each of the six columns then takes
        ' seven keys from 27 + c*7, so column 2 fills 41-47 and the last column ends at 68.
        For i = 6 To 11 : t(i) = "Kolom " & i : Next
        For i = 23 To 26 : t(i) = "False" : Next
        For c = 0 To 5
            For k = 0 To 6 : t(27 + c * 7 + k) = {"DejaVu Sans", "9", "0", "False", "False", "False", "False"}(k) : Next
        Next
        ' The old template-7 rows go first, so layout 7 is built from exactly this dictionary.
        ' None of the values may contain a single quote, since each is wrapped in quotes without
        ' escaping.
        Db.Exec("delete from tblinvoicesettings where fldtemplate = 7")
        Db.Exec("insert into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue) values " & String.Join(",", t.Select(Function(kv) "(" & kv.Key & ",7,0,'" & kv.Value & "')")))
        Db.Exec("delete from tblfields where fldtemplate = 7")
        Db.Exec("insert into tblfields (fldid,fldtemplate,fldtype,fldleft,fldtop,fldtext,fldfontname,fldfontsize,fldfontcolor,fldfontbold,fldfontitalic,fldfontunderline,fldfontstrikethru) values (101,7,0,400,300,'','DejaVu Sans',10,0,0,0,0,0),(51,7,0,400,400,'','DejaVu Sans',10,0,1,0,0,0)")
        Dim conn = New clMySQL().open()
        Dim pdf = New clPrintPreview().PrintTemplate(conn, clGlobal.TemplateType.Invoice, invoice, True, clGlobal.InvoiceDestination.mailinvoice)
        conn.Close()
        ' PrintTemplate returns the path it wrote, invoice_<key>.pdf in the documents folder under
        ' GlobalDir, and that file must begin with the PDF header.
        Assert.Equal(IO.Path.Combine(clGlobal.GlobalDir, "documents", "invoice_" & invoice & ".pdf"), pdf)
        Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf))
    End Sub
End Class
