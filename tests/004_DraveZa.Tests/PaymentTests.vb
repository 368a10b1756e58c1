' Runs the bank payment import end to end for three file layouts: a semicolon CSV, a fixed-width
' Isabel coded statement and a fixed-width Cyteren text file. Each test calls Start to reload the
' settings, registers a pay method whose description is the bank account, and creates a customer
' and invoices through the fixture. It then writes a file to a fresh temporary folder and runs
' Import, which shows the form, arms PickFile, opens the file and presses Automate. The checks
' read tblinvoicepayment and tblimportpayment directly, and Messages must stay empty, because
' every message box the fixture's timer answers is recorded there.
Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal
Imports DraveZa

' The bank payment import as 017's Tools menu opens it: import a file, then "Automate" registers
' the payments whose communication names an open invoice.
Public Class PaymentTests
    ''' <summary>
    ''' Every record of the test files carries this account, and the pay method gets it as its
    ''' description. The Fortis check expects the registered payments to show it through their
    ''' method.
    ''' </summary>
    Private Const Account = "BE68539007547034"

    ''' <summary>Opens the import form for a type, picks the file with the open button and automates.</summary>
    Private Function Import(type As frmImportedPayements.PaymentImport, file As String) As frmImportedPayements
        Dim f As New frmImportedPayements
        f.Show()
        f.OpenImport(type)
        ' PickFile must be armed before btOpen is clicked. Its timer answers the file dialog from
        ' inside that dialog's own loop.
        PickFile(file)
        f.btOpen.PerformClick()
        f.btAutomate.PerformClick()
        Return f
    End Function

    ''' <summary>A pay method whose description is the account of the bank file.</summary>
    Private Sub BankMethod()
        Dim id = Exec("insert into tblpaymethods (fldmethod, flddescription) values ('Bank', ?)", Account)
        ' The row is inserted after Start has loaded the settings, so it is also appended to
        ' PayMethodes by hand.
        PayMethodes.Add(New clsLibrary.lstItem(id, "Bank", Account, 0))
    End Sub

    <Fact>
    Public Sub FortisCsvPaymentsAreMatchedByCommunicationAndRegistered()
        Start()
        BankMethod()
        Dim c = NewCustomer("Betaler")
        ' The upper bound keeps nr + 1 at six digits, and NewInvoice adds the number to year *
        ' 1000000. A seventh digit would run into the year part of the reference.
        Dim nr = Rnd.Next(100000, 999998), ref1 = "", ref2 = ""
        Dim inv1 = NewInvoice(c, nr, 60.5, ref1), inv2 = NewInvoice(c, nr + 1, 30, ref2)
        Dim t = "T" & Rnd.Next(), d = Format(Now, "dd/MM/yyyy")
        ' The second communication is written without its separators; the third names no invoice.
        Dim csv = Path.Combine(TempDir(), "fortis.csv")
        ' All rows share the prefix t, so a LIKE on the transaction id finds only this run's rows.
        ' The amounts use the decimal comma of the nl-BE culture that Start sets.
        File.WriteAllText(csv, String.Join(vbCrLf, {"Volgnummer;Datum;Valuta;Bedrag;Munt;Tegenpartij;Details;Rekening",
            t & "1;" & d & ";" & d & ";121,00;EUR;JANSSENS;MEDEDELING : " & ref1 & ";" & Account,
            t & "2;" & d & ";" & d & ";60,00;EUR;PEETERS;MEDEDELING " & ref2.Replace("+", "").Replace("/", "") & ";" & Account,
            t & "3;" & d & ";" & d & ";15,50;EUR;ONBEKEND;GEEN MEDEDELING;" & Account}))
        Dim f = Import(frmImportedPayements.PaymentImport.Fortis, csv)

        ' Only the first two lines become payments, in file order, with their amount, invoice and
        ' bank method. The second matches even though its reference has no plus signs or slashes.
        ' Adding 0e0 turns the sum into a double, so 121.00 prints as 121.
        Assert.Equal("121|" & inv1 & "|" & Account & ",60|" & inv2 & "|" & Account, Scalar("select group_concat(concat(fldsum + 0e0, '|', fldinvoiceid, '|', flddescription) order by fldid) from tblinvoicepayment join tblpaymethods on fldpayid = tblinvoicepayment.fldmethod where fldcustomerid = ?", c))
        ' Ordered by transaction id t1, t2, t3: the two matched lines are checked and the third is
        ' not.
        Assert.Equal("1,1,0", Scalar("select group_concat(fldchecked order by fldtransactionid) from tblimportpayment where fldtransactionid like ?", t & "%"))
        ' The unmatched line stays open in the list, and reading the file again adds no duplicates.
        Assert.False(CBool(f.vs(Enumerable.Range(1, f.vs.Rows.Count - 1).Single(Function(r) f.vs(r, "transactioncode") = t & "3"), "checked")))
        PickFile(csv)
        f.btOpen.PerformClick()
        ' After the second read there must still be exactly three import rows for this prefix.
        Assert.Equal(3, CInt(Scalar("select count(*) from tblimportpayment where fldtransactionid like ?", t & "%")))
        Assert.Empty(Messages)
        f.Close()
    End Sub

    <Fact>
    Public Sub IsabelFilePaymentsAreMatchedAndRegistered()
        Start()
        BankMethod()
        Dim c = NewCustomer("Isabelklant")
        Dim nr = Rnd.Next(100000, 999999), ref = ""
        Dim inv = NewInvoice(c, nr, 60.5, ref)
        Dim x = Rnd.Next(1000, 9999).ToString()
        ' Record 1: our account; record 2: a credit (0 at 32) of 121,500 with the communication;
        ' record 3: its free text. A record 2 with 1 at 32 is not stored.
        Dim rec2 = Function(sign As String, msg As String) ("2 " & x).PadRight(31) & sign & "000000000121500".PadRight(29) & "0" & Pad(msg, 53) & Format(Now, "ddMMyy") & "EUR"
        Dim isabel = Path.Combine(TempDir(), "extract.cod")
        ' The outgoing record reuses transaction id x, so the count of 1 checked below also shows
        ' that it was skipped.
        File.WriteAllText(isabel, String.Join(vbCrLf, {"0", "1    " & Account, rec2("0", ref), "31".PadRight(39) & "0" & "BETALING ISABEL", rec2("1", "UITGAAND"), "9"}))
        Import(frmImportedPayements.PaymentImport.Isabel, isabel).Close()

        ' The 15-digit amount 000000000121500 reads as 121.5, with its last three digits as
        ' decimals.
        Assert.Equal("121.5|" & c, Scalar("select concat(fldsum + 0e0, '|', fldcustomerid) from tblinvoicepayment where fldinvoiceid = ?", inv))
        ' Of the stored record, the first message is record 3's free text and the second is the
        ' structured communication.
        Assert.Equal("1|BETALING ISABEL|" & ref & "|" & Format(Now, "yyyy-MM-dd"), Scalar("select concat_ws('|', fldchecked, fldmessage1, fldmessage2, fldtransactiondate) from tblimportpayment where fldtransactionid = ? and fldtype = 0", x))
        Assert.Equal(1, CInt(Scalar("select count(*) from tblimportpayment where fldtransactionid = ?", x)))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub CyterenFileIsMatchedByYearAndNumberAndDeleted()
        Start()
        BankMethod()
        Dim c = NewCustomer("Cyterenklant")
        Dim nr = Rnd.Next(100000, 999999), ref = ""
        Dim inv = NewInvoice(c, nr, 60.5, ref)
        ' Account and code, date yyyyMMdd, 121,500 credit, structured part, message "VKF<year><number>".
        Dim file = Path.Combine(TempDir(), "cyteren.txt")
        ' Fields: the account padded to 15, the date, the amount, a 0, 32 blanks, and the message
        ' padded to 105. The trailing line "kort" is too short to be a record, and it must not
        ' raise a message box.
        IO.File.WriteAllText(file, Pad(Account, 15) & Format(Now, "yyyyMMdd") & "000000000121500" & "0" & Pad("", 32) & Pad("VKF" & Now.Year & nr, 105) & vbCrLf & "kort")
        Import(frmImportedPayements.PaymentImport.Cyteren, file).Close()

        Assert.Equal("121.5|" & c, Scalar("select concat(fldsum + 0e0, '|', fldcustomerid) from tblinvoicepayment where fldinvoiceid = ?", inv))
        ' The Cyteren file is removed after import, whereas the Fortis test reads its CSV a second
        ' time.
        Assert.False(IO.File.Exists(file))
        Assert.Empty(Messages)
    End Sub

    <Fact>
    Public Sub AnInvoiceWithoutPaymentReferenceDoesNotStopTheMatching()
        Start()
        BankMethod()
        Dim c = NewCustomer("Zonderref")
        Dim nr = Rnd.Next(100000, 999998), ref0 = "", ref = ""
        ' Blanking the first invoice's reference puts an invoice with an empty reference among the
        ' open ones.
        Exec("update tblinvoice set fldpayref = '' where fldinvoiceid = ?", NewInvoice(c, nr, 10, ref0))
        Dim inv = NewInvoice(c, nr + 1, 60.5, ref)
        Dim t = "T" & Rnd.Next(), d = Format(Now, "dd/MM/yyyy")
        Dim csv = Path.Combine(TempDir(), "fortis.csv")
        File.WriteAllText(csv, "Volgnummer;Datum;Valuta;Bedrag;Munt;Tegenpartij;Details;Rekening" & vbCrLf & t & ";" & d & ";" & d & ";121,00;EUR;JANSSENS;MEDEDELING : " & ref & ";" & Account)
        Import(frmImportedPayements.PaymentImport.Fortis, csv).Close()
        ' If no payment reached inv, the sum would be null and CDbl would throw instead of failing
        ' the comparison.
        Assert.Equal(121.0, CDbl(Scalar("select sum(fldsum) from tblinvoicepayment where fldinvoiceid = ?", inv)))
    End Sub
End Class
