' Each test seeds a customer and invoice, runs the ExpertM, easi or Wings export into a temp
' folder, and compares fixed-width slices of the output with strings built from the same values.
' Lines are picked out by the invoice or payment number at its column, since the folder files may
' also hold other tests' rows. Amounts go through Fix, which calls the same Accounting_FixNumber
' the exports format with. Each test then checks that fldaccounting or fldexport was set to 1, or,
' when the files could not be written, that it was left at 0.
Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal
Imports DraveZa

' The accounting exports as 017's Tools menu runs them; each file's fixed-width fields are checked.
Public Class ExportTests
    Private ReadOnly fx As New clCommon
    Private Function Fix(n As Double) As String
        Return fx.Accounting_FixNumber(n)
    End Function

    <Fact>
    Public Sub ExpertMExportsCustomersInvoicesAndPayments()
        Start()
        Dim c = NewCustomer("Exportman")
        ' payref starts empty and is read after NewInvoice as the invoice's payment reference.
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim inv = NewInvoice(c, nr, 60.5, payref)
        Dim method = Exec("insert into tblpaymethods (fldaccount, fldmethod) values (570000, 'Bank')")
        ' 121 is the invoice total the asserts expect: 100 net plus 21 VAT.
        Dim pay = Exec("insert into tblinvoicepayment (fldinvoiceid, fldsum, fldinfo, fldmethod, flddatetime, fldcustomerid) values (?, 121, 'Overschrijving', ?, now(), ?)", inv, method, c)
        Dim dir = TempDir()
        ' As "Alles exporteren" calls them.
        Dim x As New ExpertM
        x.ExportCustomers(Path.Combine(dir, "klanten.txt"), False)
        x.ExportInvoices(Path.Combine(dir, "Facturen(1)"), False, True)
        x.ExportPaymentExpertM(Path.Combine(dir, "Betalingen(1)"), False)

        ' The customer id padded to eight digits after "4": customer 1234 gives "400001234".
        Dim code = "4" & Format(c, "00000000")
        ' Language German gives "4"; a customer with a VAT number "1B".
        Assert.Equal(code & "NL" & Pad("Exportman", 10) & Pad("Exportman Anna", 30) & Pad("Dorpsstraat 7", 60) & Space(15) & Pad("1234AB", 10) & Pad("Zwolle", 50) & "4EUR1B" & Pad("NL123456789B01", 30) & "10",
                     Lines(dir, "klanten.txt").Single(Function(l) l.StartsWith(code)).Substring(0, 224))
        ' n9 is the invoice number padded to nine digits, so 123456 gives "000123456".
        Dim d = Format(Now, "ddMMyyyy"), n9 = Format(nr, "000000000")
        ' The eighteen leading characters, the nine-character code and "EURF" fill 31 characters,
        ' which puts n9 at index 31. The due date is 30 days on.
        Assert.Equal("000000012000000034" & code & "EURF" & n9 & d & Format(Now.AddDays(30), "ddMMyyyy") & "00000010000+01" & Pad("R" & nr, 20) & Pad(payref, 20) & Fix(121) & Fix(121) & Fix(0) & Format(Now, "MMyyyyMM") & "0",
                     Lines(dir, "V1.txt").Single(Function(l) l.Substring(31, 9) = n9))
        ' Net and VAT postings of the 21% line: 100 + 21.
        Assert.Equal({"000700100F" & n9 & Pad("Staanplaats", 50) & Fix(100) & Fix(100) & "C003000000001",
                      "000451000F" & n9 & Pad("Staanplaats", 50) & Fix(21) & Fix(21) & "C"},
                     Lines(dir, "V2.txt").Where(Function(l) l.Substring(10, 9) = n9).Select(Function(l) Left(l, If(l.StartsWith("000451"), 110, 122))))
        ' In V5 the invoice number follows a single "F", at index 1.
        Assert.Equal("F" & n9 & "000000001" & "0" & Space(50) & Fix(100) & Fix(100) & Fix(2) & Pad("Staanplaats", 50) & "C", Lines(dir, "V5.txt").First(Function(l) l.Substring(1, 9) = n9))
        ' After the nine-character "000550000" prefix, the payment id starts at index 9.
        Assert.Equal("000550000" & Format(pay, "000000000") & d & Format(Now, "MMyyyyMM") & "0", Lines(dir, "B1.txt").Single(Function(l) l.Substring(9, 9) = Format(pay, "000000000")))
        ' The payment gives two B2 lines: one against the customer and one against the method's
        ' account 570000.
        Dim b2 = Lines(dir, "B2.txt").Where(Function(l) l.Substring(10, 9) = Format(pay, "000000000")).ToArray()
        Assert.Equal("0000000011" & Format(pay, "000000000") & code & Fix(121) & Fix(121) & "EUR" & Pad("Overschrijving", 50) & "C00F" & n9 & Fix(121) & Format(c, "000000000") & "000000000", b2(0))
        Assert.StartsWith("0000000023" & Format(pay, "000000000") & "000570000" & Fix(121), b2(1))
        ' Both exported records are flagged once their files are written.
        Assert.Equal(1, CInt(Scalar("select fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
        Assert.Equal(1, CInt(Scalar("select fldexport from tblinvoicepayment where fldid = ?", pay)))
    End Sub
    <Fact>
    Public Sub ExpertMLeavesInvoicesUnflaggedWhenItsFilesAreNotSaved()
        Start()
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim inv = NewInvoice(NewCustomer("Nietbewaard"), nr, 60.5, payref)
        ' A folder that does not exist: V1.txt cannot be written.
        Dim x As New ExpertM
        ' The folder "weg" does not exist, so the V1.txt write fails and the invoice must stay
        ' unflagged.
        x.ExportInvoices(Path.Combine(TempDir(), "weg", "Facturen(1)"), False, True)
        Assert.Equal(0, CInt(Scalar("select fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
    End Sub
    <Fact>
    Public Sub EasiExportsTheSameLayoutIntoTheDossierFolder()
        Start()
        ST3(164) = "dossierE" : ST2(136) = 0
        Dim c = NewCustomer("Easiman")
        ' A number whose check digits are 00: easi writes the communication with 97.
        Dim nr = Rnd.Next(100000, 900000), payref = ""
        ' A remainder of 0 modulo 97 is the case the comment above names. Among any 97 consecutive
        ' numbers one qualifies, so the loop stops within 96 steps.
        Do Until (Now.Year * 1000000L + nr) Mod 97 = 0 : nr += 1 : Loop
        Dim inv = NewInvoice(c, nr, 60.5, payref)
        Dim pay = Exec("insert into tblinvoicepayment (fldinvoiceid, fldsum, fldinfo, fldmethod, flddatetime, fldcustomerid) values (?, 121, 'Cash', 1, now(), ?)", inv, c)
        Dim dir = TempDir(), status As New TextBox
        Dim log = New easi().ExportToEasi(False, dir, status)

        Assert.Contains("export payments ==> ok", log)
        Dim sub1 = Path.Combine(dir, "dossierE")
        Dim code = "4" & Format(c, "00000000")
        Assert.StartsWith(code & "NL" & Pad("Easiman", 10) & Pad("Easiman Anna", 30), Lines(sub1, "-customers.txt").Single(Function(l) l.StartsWith(code)))
        ' The first 15 characters of the reference followed by "97+++", which is the form easi is
        ' expected to write.
        Dim easiref = payref.Substring(0, 15) & "97+++"
        Dim v1 = Lines(sub1, "-invoices-V1.txt").Single(Function(l) l.Contains(easiref))
        ' The first 40 characters match the ExpertM V1 layout.
        Assert.Equal("000000012000000034" & code & "EURF" & Format(nr, "000000000"), v1.Substring(0, 40))
        ' Two Fix(121) values take 40 characters starting at index 110, so each formatted amount
        ' is 20 characters wide.
        Assert.Equal(Fix(121) & Fix(121), v1.Substring(110, 40))
        ' Two V2 lines: the net posting and the VAT posting of the single line.
        Assert.Equal(2, Lines(sub1, "-invoices-V2.txt").Length)
        Assert.EndsWith("0" & easiref, Lines(sub1, "-payments-B1.txt").Single())
        Assert.EndsWith(easiref, Lines(sub1, "-payments-B2.txt")(1))
        Assert.Equal("ok", status.Text.Replace(vbCrLf, "").Substring(0, 2))
        ' The product of the two flags is 1 only when both are 1.
        Assert.Equal(1, CInt(Scalar("select fldnochange * fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
        Assert.Equal(1, CInt(Scalar("select fldexport from tblinvoicepayment where fldid = ?", pay)))
        ' A second run has nothing left to export and writes no files.
        Assert.Contains("Nothing to export", New easi().ExportToEasi(False, dir, Nothing))
    End Sub

    <Fact>
    Public Sub WingsExportsTheMonthFromTheDialog()
        Start()
        Dim dir = TempDir()
        ST3(130) = dir : ST3(129) = "VK1" : ST1(236) = False
        Dim c = NewCustomer("Wingsman")
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim inv = NewInvoice(c, nr, 60.5, payref)
        Dim f As New frmExportWings
        f.Show()
        f.cbYear.SelectedItem = CStr(Now.Year)
        f.cbMonth.SelectedIndex = Now.Month
        f.btOK.PerformClick()

        ' The file name is built from the year and the two-digit month.
        Dim text = File.ReadAllText(Path.Combine(dir, "Wings" & Now.Year & Format(Now.Month, "00") & ".txt"))
        ' Wings customer ids are the customer id plus 50000000, so customer 1234 gives 50001234.
        Dim id = 50000000 + c
        Assert.Contains("[YCustomer]" & vbCrLf, text)
        Assert.Contains("Action=0" & vbCrLf & "CustomerID=" & id & vbCrLf & "Name1=Wingsman Anna" & vbCrLf & "Address1=Dorpsstraat 7" & vbCrLf & "CountryID=Nederland" & vbCrLf & "CountryISO2=NL" & vbCrLf & "PostCode=1234AB" & vbCrLf & "PlaceName=Zwolle" & vbCrLf & "VatNumber=NL123456789B01" & vbCrLf & "CurrencyID=EUR" & vbCrLf & "Send", text)
        ' The customer line carries +121. The revenue line on 700100 carries -121, split into a
        ' -100 base and -21 VAT under code 21.
        Assert.Contains("Action=1" & vbCrLf & "BookCode=VK1" & vbCrLf & "Runningnumber=" & Format(nr Mod 1000000, "000000") & vbCrLf & "OpDate=" & Format(Now, "yyyyMMdd") & vbCrLf & "HdrCurrencyID=EUR" & vbCrLf & "DocumentSort=1" & vbCrLf & "SendHeader" & vbCrLf &
                        "AccountType=2" & vbCrLf & "Accountid=" & id & vbCrLf & "Comment=R" & nr & " /" & vbCrLf & "LineAmountHC=121.00000000" & vbCrLf & "LineAmountDC=121.00000000" & vbCrLf & "SendDetail" & vbCrLf &
                        "AccountType=1" & vbCrLf & "AccountID=700100" & vbCrLf & "LineAmountHC=-121" & vbCrLf & "LineAmountDC=-121" & vbCrLf & "BaseAmountDC=-100" & vbCrLf & "VatAmountDC=-21" & vbCrLf & "VatCodeType=2" & vbCrLf & "VATCode=21" & vbCrLf & "Senddetail" & vbCrLf & "SendBooking" & vbCrLf & "SendBatch", text)
        Assert.Equal(1, CInt(Scalar("select fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
    End Sub

    <Fact>
    Public Sub WingsExportsACustomerWithoutContactAndAnInvoiceWithoutProductLines()
        Start()
        Dim dir = TempDir()
        ST3(130) = dir : ST3(129) = "VK1" : ST1(236) = False
        ' A customer with only a language and no contact, so Name1 comes out as a single space and
        ' CountryID as empty.
        Dim c = Exec("insert into tblcustomerids (fldlanguage) values (3)")
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim inv = NewInvoice(c, nr, 60.5, payref)
        ' With its lines deleted, the invoice's customer line is expected to carry 0.00000000.
        Exec("delete from tblinvoicedetail where fldinvoiceid = ?", inv)
        ' WingsExportALL returns the path of the file it wrote.
        Dim text = File.ReadAllText(New Wings().WingsExportALL(Now.Year, Now.Month))

        Dim id = 50000000 + c
        Assert.Contains("CustomerID=" & id & vbCrLf & "Name1= " & vbCrLf & "CountryID=" & vbCrLf, text)
        Assert.Contains("Runningnumber=" & Format(nr Mod 1000000, "000000") & vbCrLf & "OpDate=" & Format(Now, "yyyyMMdd") & vbCrLf & "HdrCurrencyID=EUR" & vbCrLf & "DocumentSort=1" & vbCrLf & "SendHeader" & vbCrLf &
                        "AccountType=2" & vbCrLf & "Accountid=" & id & vbCrLf & "Comment=R" & nr & " /" & vbCrLf & "LineAmountHC=0.00000000" & vbCrLf & "LineAmountDC=0.00000000" & vbCrLf & "SendDetail" & vbCrLf & "SendBooking", text)
        Assert.Equal(1, CInt(Scalar("select fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
        ' The gaps must not raise any message.
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub ExpertMExportsAPaymentWithoutInfo()
        Start()
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim c = NewCustomer("Zonderinfo")
        ' A NULL fldinfo must become 50 spaces in the B2 info field.
        Dim pay = Exec("insert into tblinvoicepayment (fldinvoiceid, fldsum, fldinfo, fldmethod, flddatetime, fldcustomerid) values (?, 121, null, 1, now(), ?)", NewInvoice(c, nr, 60.5, payref), c)
        Dim dir = TempDir()
        Call New ExpertM().ExportPaymentExpertM(Path.Combine(dir, "Betalingen(1)"), False)
        Assert.Contains("EUR" & Space(50) & "C00F" & Format(nr, "000000000"), Lines(dir, "B2.txt").First(Function(l) l.Substring(10, 9) = Format(pay, "000000000")))
        Assert.Equal(1, CInt(Scalar("select fldexport from tblinvoicepayment where fldid = ?", pay)))
    End Sub

    <Fact>
    Public Sub ExpertMExportsAnInvoiceLineWithoutDescription()
        Start()
        Dim nr = Rnd.Next(100000, 999999), payref = ""
        Dim inv = NewInvoice(NewCustomer("Zonderomschrijving"), nr, 60.5, payref)
        ' A NULL description must leave the V5 line ending in 50 spaces and "C".
        Exec("update tblinvoicedetail set flddescription = null where fldinvoiceid = ?", inv)
        Dim dir = TempDir()
        Call New ExpertM().ExportInvoices(Path.Combine(dir, "Facturen(1)"), False, True)
        Assert.EndsWith(Space(50) & "C", Lines(dir, "V5.txt").First(Function(l) l.Substring(1, 9) = Format(nr, "000000000")))
        Assert.Equal(1, CInt(Scalar("select fldaccounting from tblinvoice where fldinvoiceid = ?", inv)))
    End Sub
End Class
