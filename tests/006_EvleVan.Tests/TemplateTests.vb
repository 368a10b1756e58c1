' Drives the print layout designers for invoices, address labels, the lodging form and the ticket
' printer, checking the field and setting rows each save writes. Invoice tests also print a seeded
' invoice to a PDF through the print preview code and turn it into text with pdftotext, so a
' layout change is checked in printed output. Typed and Check are helpers for answering name
' prompts and ticking list entries by id.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' The print layout designers: invoice template, address labels, lodging form and ticket printer.
Public Class TemplateTests
    Public Sub New()
        Start()
    End Sub

    ''' <summary>
    ''' Returns a dialog handler that fills the first text box directly on the form and presses the
    ''' OK button found among all nested controls.
    ''' </summary>
    Private Shared Function Typed(text As String) As Action(Of Form)
        Return Sub(d)
                   d.Controls.OfType(Of TextBox)().First().Text = text
                   Ui.Press(Ui.All(d).OfType(Of Button)().First(Function(b) b.Text = "OK"))
               End Sub
    End Function

    Private Shared Sub Check(list As CheckedListBox, id As Integer)
        ' Finds the index of the item whose GetID equals id and ticks it; First throws when the
        ' list lacks that id.
        list.SetItemChecked(Enumerable.Range(0, list.Items.Count).First(Function(i) CType(list.Items(i), clsLibrary.lstItem).GetID = id), True)
    End Sub

    <Fact>
    Public Sub InvoiceTemplateIsSavedAndPrinted()
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' One more than the highest template number gives a number no row uses yet.
        Dim tpl = CInt(Scalar("select ifnull(max(fldtemplate),0) + 1 from tblinvoicesettings"))
        CompleteTemplate(tpl, tag)
        CompleteTemplate(CInt(ST2(164)), "EvleTest")
        Dim customer = Exec("insert into tblcustomerids (fldcustomerid,fldcountry) values (0,1)")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldnation) values (" & customer & ",0,'EvleTest','Jan',1)")
        Dim group = CLng(Scalar("select ifnull(max(fldid),0) + 1 from tblinvoicegroup"))
        ' The new invoice group points at the new template, so its invoices print with that
        ' layout.
        Exec("insert into tblinvoicegroup (fldid,fldgroup,fldtemplate) values (" & group & ",'" & tag & "'," & tpl & ")")
        Dim invoice = Exec("insert into tblinvoice (fldinvoiceid,fldcustomerid,fldgroupid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldref1,fldref2,fldpayref) values (0," & customer & "," & group & ",2030,12,'2030-01-05','2030-01-20','','','')")
        ' One line: 3 nights, quantity 1, price 25.
        Exec("insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,flddescription,fldnights,fldqty,fldprice,fldproductid,fldtva) values (" & invoice & ",1,0,'A1','Staanplaats',3,1,25,0,1)")

        Dim f = Open(New frmInvoice)
        f.cbTemplates.SelectedItem = f.cbTemplates.Items.Cast(Of clsLibrary.lstItem)().First(Function(i) i.GetID = tpl)
        Answer(Typed("Welkom " & tag))
        Press(f.mnbtAddFreeText)
        Press(f.mnbtSave)
        f.Close()
        ' Free-text fields are the template's field rows with ids above 1000.
        Assert.Equal("Welkom " & tag, Scalar("select fldtext from tblfields where fldtype = 0 and fldtemplate = " & tpl & " and fldid > 1000"))
        ' The saved template must hold "7800" in setting 72, the same value checked on the copy in
        ' the next test.
        Assert.Equal("7800", Scalar("select fldvalue from tblinvoicesettings where fldid = 72 and fldtemplate = " & tpl))

        Dim cn = New clMySQL().open()
        ' With the mail-invoice destination, PrintTemplate returns the path of the PDF it wrote.
        Dim pdf = New clPrintPreview().PrintTemplate(cn, TemplateType.Invoice, invoice, True, InvoiceDestination.mailinvoice)
        cn.Close()
        Dim txt = IO.Path.ChangeExtension(pdf, ".txt")
        ' The text file is written next to the PDF; WaitForExit ensures it is complete before it
        ' is read.
        Process.Start("pdftotext", """" & pdf & """ """ & txt & """").WaitForExit()
        Assert.Contains("Welkom " & tag, IO.File.ReadAllText(txt))
    End Sub

    <Fact>
    Public Sub NewTemplateTakesTheShownLayout()
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim tpl = CInt(Scalar("select ifnull(max(fldtemplate),0) + 1 from tblinvoicesettings"))
        CompleteTemplate(tpl, tag)
        Dim f = Open(New frmInvoice)
        f.cbTemplates.SelectedItem = f.cbTemplates.Items.Cast(Of clsLibrary.lstItem)().First(Function(i) i.GetID = tpl)
        ' The Yes answer is queued first and the name second, in the order the add-template action
        ' asks them.
        Answer(Press("Yes"), Typed(tag & " kopie"))
        Press(f.mnAddtemplate)
        f.Close()
        ' The copy is found by its name, stored under setting id 0.
        Dim copy = CInt(Scalar("select fldtemplate from tblinvoicesettings where fldid = 0 and fldvalue = '" & tag & " kopie'"))
        Assert.Equal("7800", Scalar("select fldvalue from tblinvoicesettings where fldid = 72 and fldtemplate = " & copy))
    End Sub

    <Fact>
    Public Sub ShippedLayoutTakesAFieldAndPrints()
        ' Layout 0, as a new database has it (no fields placed), prints the invoices of group 1.
        Exec("delete from tblfields where fldtype = 0 and fldtemplate = 0")
        Dim f = Open(New frmInvoice)
        ' Ticking field 51 on the emptied layout is the only change saved.
        Check(f.clstInvoice, 51)
        Press(f.mnbtSave)
        f.Close()
        ' The new field's font colour is stored as the ARGB integer of black.
        Assert.Equal(Color.Black.ToArgb, CInt(Scalar("select fldfontcolor from tblfields where fldtype = 0 and fldtemplate = 0 and fldid = 51")))
        Dim customer = Exec("insert into tblcustomerids (fldcustomerid,fldcountry) values (0,1)")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldnation) values (" & customer & ",0,'EvleTest','Jan',1)")
        Dim invoice = Exec("insert into tblinvoice (fldinvoiceid,fldcustomerid,fldgroupid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldref1,fldref2,fldpayref) values (0," & customer & ",1,2030,4711,'2030-01-05','2030-01-20','','','')")
        Exec("insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,flddescription,fldnights,fldqty,fldprice,fldproductid,fldtva) values (" & invoice & ",1,0,'A1','Staanplaats',3,1,25,0,1)")
        Dim cn = New clMySQL().open()
        Dim pdf = New clPrintPreview().PrintTemplate(cn, TemplateType.Invoice, invoice, True, InvoiceDestination.mailinvoice)
        cn.Close()
        Dim txt = IO.Path.ChangeExtension(pdf, ".txt")
        Process.Start("pdftotext", """" & pdf & """ """ & txt & """").WaitForExit()
        Dim printed = IO.File.ReadAllText(txt)
        ' Invoice year 2030 and number 4711 must print as "2030/ 4711".
        Assert.Contains("2030/ 4711", printed)
        Assert.Contains("Omschrijving", printed)
        Assert.Contains("Staanplaats", printed)
    End Sub

    <Fact>
    Public Sub AddressLabelLayoutIsSaved()
        Dim f = Open(New frmLabels)
        f.nmCols.Value = 3
        f.nmRows.Value = 8
        ' Unticking the first ticked item, if any, makes field 10 the change the save has to
        ' store.
        If f.lstItems.CheckedIndices.Count > 0 Then f.lstItems.SetItemChecked(f.lstItems.CheckedIndices(0), False)
        Check(f.lstItems, 10)
        Press(f.mnbtSave)
        f.Close()
        ' Columns and rows are stored in settings 107 and 108.
        Assert.Equal(3, CInt(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 107")))
        Assert.Equal(8, CInt(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 108")))
        ' Label fields are rows of type 1, and field 10 must be stored once.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblfields where fldtype = 1 and fldid = 10")))
    End Sub

    <Fact>
    Public Sub LodgingFormLayoutIsSaved()
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim f = Open(New frmLogement)
        If Not f.lstItems.CheckedItems.Cast(Of clsLibrary.lstItem)().Any(Function(i) i.GetID = 13) Then Check(f.lstItems, 13)
        Answer(Typed(tag))
        Press(f.mnbtAdd)
        Press(f.mnbtSave)
        f.Close()
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblfields where fldtype = 2 and fldid = 13")))
        ' Text added through the prompt is stored as a type 2 field row.
        Assert.Equal(tag, Scalar("select fldtext from tblfields where fldtype = 2 and fldtext = '" & tag & "'"))
    End Sub

    <Fact>
    Public Sub TicketHeaderAndFooterAreSaved()
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Dim f = Open(New frmTicket)
        ' The last row of each grid is the entry row for a new line.
        Edit(f.vsHeader, f.vsHeader.Rows.Count - 1, 1, "Camping " & tag)
        Edit(f.vsFooter, f.vsFooter.Rows.Count - 1, 1, "Tot ziens " & tag)
        Press(f.btSave)
        f.Close()
        ' Header lines are stored with type 1 and footer lines with type 2.
        Assert.Equal(1, CInt(Scalar("select fldtype from tblpos where flddescription = 'Camping " & tag & "'")))
        Assert.Equal(2, CInt(Scalar("select fldtype from tblpos where flddescription = 'Tot ziens " & tag & "'")))
        f = Open(New frmTicket)
        Assert.Contains("Camping " & tag, Enumerable.Range(1, f.vsHeader.Rows.Count - 1).Select(Function(r) CStr(f.vsHeader(r, 1))))
        f.Close()
    End Sub

    <Fact>
    Public Sub TicketLogoIsKeptInTheTicketsFolder()
        Dim bmp = IO.Path.Combine(Files, "EvleTestLogo.bmp")
        Using b As New Drawing.Bitmap(40, 20)
            ' One red pixel keeps the bitmap from being blank, so the byte comparison checks real
            ' content.
            b.SetPixel(3, 3, Drawing.Color.Red)
            b.Save(bmp, Drawing.Imaging.ImageFormat.Bmp)
        End Using
        Dim f = Open(New frmTicket)
        OpenFile(bmp)
        Press(f.btLoadLogo)
        f.Close()
        ' The logo must be copied unchanged to Logo.bmp in the tickets folder under GlobalDir.
        Assert.Equal(IO.File.ReadAllBytes(bmp), IO.File.ReadAllBytes(IO.Path.Combine(GlobalDir, "tickets", "Logo.bmp")))
    End Sub
End Class
