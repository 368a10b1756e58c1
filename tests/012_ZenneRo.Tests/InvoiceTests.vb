' Drives the invoice, payment, ticket, cash control, renewal, advance, tour-operator and overview
' screens against the test database through the helpers in Env. Private helpers insert the rows a
' test needs. These are an invoice line of 2 × 40, a reservation with a guarantee, a yearly
' contract with a tariff and last year's invoice, a saved ticket, and an invoice group with its
' own print template. Dialog answers are queued before the click or call that opens the dialog.
' The lifecycle is the same as in the customer tests: Keep when the class is built, Reset in the
' constructor, Restore on dispose. Tests that change TVA put it back themselves.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Namespace Desk
    Public Class InvoiceTests
        Implements IDisposable
        ''' <summary>
        ''' The snapshot is taken when the instance is built, before the test changes any settings,
        ''' and Dispose puts it back.
        ''' </summary>
        Private ReadOnly kept As Object() = Keep()

        Public Sub New()
            Reset()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Restore(kept)
        End Sub

        ''' <summary>An invoice group printing with layout 12 (A4, the customer's name and the invoice
        ''' number on top), as 006's layout screen stores it.</summary>
        Private Shared Function Group() As Long
            ' Listed keys take their fixed values. Keys 6 to 11 are labelled "Kolom i" and 23 to
            ' 26 are "False". Keys 27 to 68 repeat a block of seven values picked by (i − 27) Mod
            ' 7, so i = 34 gives "DejaVu Sans" and i = 35 gives "9".
            Dim t As New Dictionary(Of Integer, String) From {{1, "794"}, {3, "False"}, {4, "0"}, {5, "1"}, {12, "900"}, {13, "3000"}, {14, "900"}, {15, "1200"}, {16, "1200"}, {17, "600"},
                {18, "300"}, {19, "3000"}, {20, "DejaVu Sans"}, {21, "9"}, {22, "0"}, {69, "True"}, {70, "0"}, {71, "True"}, {72, "7800"}, {73, "4500"}, {74, "0"}, {75, "0"}, {76, "True"}, {77, "False"}, {78, "False"}}
            For i = 6 To 11 : t(i) = "Kolom " & i : Next
            For i = 23 To 26 : t(i) = "False" : Next
            For i = 27 To 68 : t(i) = {"DejaVu Sans", "9", "0", "False", "False", "False", "False"}((i - 27) Mod 7) : Next
            ' One replace statement with a tuple per key, for template 12 and terminal 0. A rerun
            ' overwrites the rows instead of adding to them.
            Exec("replace into tblinvoicesettings (fldid,fldtemplate,fldterminal,fldvalue) values " & String.Join(",", t.Select(Function(kv) "(" & kv.Key & ",12,0,'" & kv.Value & "')")))
            ' The template's fields are deleted first, so exactly these two are placed on each
            ' run.
            Exec("delete from tblfields where fldtemplate = 12")
            Exec("insert into tblfields (fldid,fldtemplate,fldleft,fldtop,fldfontname,fldfontsize,fldfontcolor,fldfontbold) values (101,12,400,300,'DejaVu Sans',10,0,0),(51,12,400,400,'DejaVu Sans',10,0,1)")
            ' The value Exec returns is used as the new group's id, and that group prints with
            ' template 12.
            Return Exec("insert into tblinvoicegroup (fldid,fldtemplate) values (0,12)")
        End Function

        ''' <summary>An invoice of customer cust: 2 x 40 for a pitch.</summary>
        Private Shared Function NewInvoice(cust As Long, Optional group As Long = 1) As Long
            Dim product = NewProduct(Tag(), 40)
            Dim id = InvoiceRow(cust)
            Exec("update tblinvoice set fldgroupid = " & group & " where fldinvoiceid = " & id)
            ' The line comes to qty 2 × nights 1 × price 40 = 80, the open amount that the payment
            ' tests start from.
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldproductid,fldarticlenr,flddescription,fldqty,fldnights,fldprice,fldtva) values (" & id & ",1," & product & ",'A1','Staanplaats',2,1,40,1)")
            Return id
        End Function

        Private Shared Function InvoiceScreen(id As Long) As ZenneRo.frmInvoice
            ' The invoice is loaded before the form is shown, on a connection that is closed
            ' straight after.
            Dim f As New ZenneRo.frmInvoice
            Dim cn = New clMySQL().open()
            f.LoadInvoice(cn, id)
            cn.Close()
            Return Open(f)
        End Function

        <Fact>
        Public Sub InvoiceLinesAreSavedAndCreditedWithNewNumbers()
            Dim name = Tag(), cust = NewCustomer(name), product = Tag()
            NewProduct(product, 12.5)
            Dim f = Open(New ZenneRo.frmInvoice)
            PickCustomer(name)
            ' New opens the customer search, so PickCustomer is queued first. Likewise mnbtAdd
            ' opens the product picker answered by PickProduct.
            Click(f, "mnbtNew")
            PickProduct(product)
            Click(f, "mnbtAdd")
            Click(f, "mnbtSave")
            ' The newest invoice of the customer is the one just saved. After the credit note is
            ' saved, the same query returns the credit instead.
            Dim id = CLng(Scalar("select max(fldinvoiceid) from tblinvoice where fldcustomerid = " & cust))
            Assert.Equal(product, CStr(Scalar("select flddescription from tblinvoicedetail where fldinvoiceid = " & id)))
            Assert.Equal(12.5, CDbl(Scalar("select sum(fldqty * fldnights * fldprice) from tblinvoicedetail where fldinvoiceid = " & id)))
            Assert.StartsWith("+++", CStr(Scalar("select fldpayref from tblinvoice where fldinvoiceid = " & id)))
            Click(f, "mnbtCredit")
            Click(f, "mnbtSave")
            Dim credit = CLng(Scalar("select max(fldinvoiceid) from tblinvoice where fldcustomerid = " & cust))
            Assert.NotEqual(id, credit)
            ' The credit note must get its own invoice id and carry the negated total, 12.5
            ' becoming −12.5.
            Assert.Equal(-12.5, CDbl(Scalar("select sum(fldqty * fldnights * fldprice) from tblinvoicedetail where fldinvoiceid = " & credit)))
            f.Close()
        End Sub

        <Fact>
        Public Sub InvoiceWithoutCustomerIsNotSaved()
            Dim f = Open(New ZenneRo.frmInvoice)
            ' The invoice count is taken before saving, so the check holds whatever rows other
            ' tests have left.
            Dim before = CLng(Scalar("select count(*) from tblinvoice"))
            Assert.Contains("Geen klant!", Boxes(Sub() Click(f, "mnbtSave")))
            Assert.Equal(before, CLng(Scalar("select count(*) from tblinvoice")))
            f.Close()
        End Sub

        ''' <summary>An article code typed on a contractor's invoice, prices shown excluding VAT
        ''' (ST1(4)): the price as the screen shows it, the contractor's rate TVA(1).</summary>
        <Fact>
        Public Sub ArticleCodeTypedOnAContractorsInvoice()
            ' TVA is cloned so Finally can put the original rates back, even when an assertion
            ' fails.
            Dim name = Tag(), product = Tag(), rates = CType(TVA.Clone(), Integer())
            NewCustomer(name)
            ' The product costs 121 including VAT at rate index 3, which is set to 21 below.
            Exec("update tblproducts set fldtva = 3 where fldproductid = " & NewProduct(product, 121))
            TVA(1) = 6 : TVA(3) = 21 : ST1(4) = True
            Try
                Dim f = Open(New ZenneRo.frmInvoice)
                PickCustomer(name)
                Click(f, "mnbtNew")
                Ctl(Of CheckBox)(f, "chkContractant").Checked = True
                Dim vs = Ctl(Of C1FlexGrid)(f, "vsdetail"), row = vs.Rows.Count - 1
                vs.Select(row, 2)
                Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
                ' The private StartEditing and FinishEditing are called through reflection, as
                ' typing the code into column 2 of the last row would do.
                vs.GetType().GetMethod("StartEditing", flags).Invoke(vs, {row, 2, product})
                vs.GetType().GetMethod("FinishEditing", flags).Invoke(vs, {False})
                ' Shown excluding VAT at the product's own 21%, 121 / 1.21 = 100. The rate column
                ' must still show TVA(1), which is 6.
                Assert.Equal(100.0, CDbl(vs(row, 6)))
                Assert.Equal(6, CInt(vs(row, 8)))
                f.Close()
            Finally
                TVA = rates
            End Try
        End Sub

        <Fact>
        Public Sub PaymentIsRegisteredOnTheInvoice()
            Dim cust = NewCustomer(Tag()), id = NewInvoice(cust)
            Dim f = InvoiceScreen(id)
            ' shown captures the amount the dialog proposes before the test overwrites it.
            Dim shown = ""
            OnShown("frmPayRegistration", Sub(d)
                                              shown = Ctl(Of TextBox)(d, "txtRegistration").Text
                                              Ctl(Of TextBox)(d, "txtRegistration").Text = "30"
                                              Ctl(Of TextBox)(d, "txtInfo").Text = "voorschot"
                                              Dim m = Ctl(Of ComboBox)(d, "cbMethod")
                                              m.SelectedIndex = m.FindStringExact("Contant")
                                              Click(d, "btOK")
                                          End Sub)
            Click(f, "btPay")
            ' The proposed amount is the open 80, written in the nl-BE format.
            Assert.Equal("80,00", shown)
            ' The 30 is stored with method 1, the method the test picks as "Contant", and the
            ' typed info.
            Assert.Equal("30.0000 1 voorschot", CStr(Scalar("select concat_ws(' ',fldsum,fldmethod,fldinfo) from tblinvoicepayment where fldinvoiceid = " & id & " and fldcustomerid = " & cust)))
            ' One header row plus the single payment.
            Assert.Equal(2, Ctl(Of C1FlexGrid)(f, "vsPay").Rows.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub OpenPaymentIsLinkedToTheInvoice()
            Dim cust = NewCustomer(Tag()), id = NewInvoice(cust)
            ' The payment is stored with invoice id 0, so it is not yet linked to any invoice.
            Dim pay = Exec("insert into tblinvoicepayment (fldsum,fldcustomerid,fldinvoiceid,fldmethod,flddatetime,fldinfo) values (100," & cust & ",0,1,now(),'overschrijving')")
            Dim p As New ZenneRo.Procedures
            OnShown("frmPayRegistration", Sub(d)
                                              ' The second tab lists the unlinked payments, and
                                              ' row 1 picks the one just made.
                                              Ctl(Of C1.Win.C1Command.C1DockingTab)(d, "C1DockingTab1").SelectedIndex = 1
                                              Ctl(Of C1FlexGrid)(d, "vsPay").Row = 1
                                              Click(d, "btOK")
                                          End Sub)
            Assert.True(p.PayRegistration(id, cust))
            Assert.Equal(id, CLng(Scalar("select fldinvoiceid from tblinvoicepayment where fldid = " & pay)))
            ' 100 paid on an invoice of 80: the 20 too much goes to the customer's account.
            Assert.Equal(20.0, CDbl(Scalar("select fldsum from tblinvoicepayment where fldinvoiceid = 0 and fldcustomerid = " & cust)))
        End Sub

        Private Shared Function ReservationWithDeposit(cust As Long, deposit As Double) As Long
            ' A type 3 reservation in 2031 with a number from Now.Ticks Mod 1000000. It gets one
            ' guarantee line of quantity 1 at the deposit, paid with method 1.
            Dim res = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate,fldtype) values (" & cust & ",2031," & (Now.Ticks Mod 1000000) & ",'2031-07-01','2031-07-08',3)")
            Exec("insert into tblguarantees (fldreservationid,fldproductid,fldqty,fldprice,fldpayid,flddatetime,flduserid) values (" & res & ",0,1," & Str(deposit) & ",1,now(),1)")
            ' ST1(135) is set to True and ST2(152) to a new product priced 0. Keep and Restore
            ' undo both after the test.
            ST1(135) = True : ST2(152) = NewProduct(Tag(), 0)
            Return res
        End Function

        Private Shared Sub PayFromDeposit(amount As String)
            OnShown("frmPayRegistration", Sub(d)
                                              ' The third tab pays from the guarantee. When OK is
                                              ' refused the dialog stays open with DialogResult
                                              ' None, and Cancel then closes it so the modal call
                                              ' returns.
                                              Ctl(Of C1.Win.C1Command.C1DockingTab)(d, "C1DockingTab1").SelectedIndex = 2
                                              Ctl(Of TextBox)(d, "txtViaguarantee").Text = amount
                                              Click(d, "btOK")
                                              If d.DialogResult = DialogResult.None Then Click(d, "btCancel")
                                          End Sub)
        End Sub

        <Fact>
        Public Sub DepositPaysTheInvoice()
            Dim cust = NewCustomer(Tag())
            Dim res = ReservationWithDeposit(cust, 150)
            Dim id = NewInvoice(cust)
            Exec("update tblinvoice set fldreservationid = " & res & " where fldinvoiceid = " & id)
            PayFromDeposit("80")
            ' Of the 150 deposit, 80 pays the invoice. The sum of qty × price over the guarantees
            ' drops to 70.
            Assert.True(New ZenneRo.Procedures().PayRegistration(id, cust, res))
            Assert.Equal("80.0000 Betaling via waarborg", CStr(Scalar("select concat_ws(' ',fldsum,fldinfo) from tblinvoicepayment where fldinvoiceid = " & id)))
            Assert.Equal(70.0, CDbl(Scalar("select sum(fldqty*fldprice) from tblguarantees where fldreservationid = " & res)))
        End Sub

        <Fact>
        Public Sub DepositSmallerThanThePaymentIsRefused()
            Dim cust = NewCustomer(Tag())
            Dim res = ReservationWithDeposit(cust, 50)
            Dim ok As Boolean
            PayFromDeposit("80")
            ' The payment runs with invoice 0, while the 50 deposit is smaller than the 80 asked.
            ' The call must return False, warn, and store no payment for the reservation.
            Dim texts = Boxes(Sub() ok = New ZenneRo.Procedures().PayRegistration(0, cust, res))
            Assert.False(ok)
            Assert.Contains(texts, Function(t) t.StartsWith("Het bedrag van de waarborgen is kleiner"))
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblinvoicepayment where fldreservationid = " & res)))
        End Sub

        <Fact>
        Public Sub InvoiceIsPrintedAndLocked()
            Dim cust = NewCustomer(Tag()), id = NewInvoice(cust, Group())
            Dim f = InvoiceScreen(id)
            ' btMail writes the invoice as documents/invoice_<id>.pdf under GlobalDir. The file
            ' must begin with the PDF signature.
            Click(f, "btMail")
            Dim pdf = IO.Path.Combine(GlobalDir, "documents", "invoice_" & id & ".pdf")
            Assert.StartsWith("%PDF", IO.File.ReadAllText(pdf))
            ' ST3(26) and ST2(84) are set only around the print click, and ST2(84) goes back to 0
            ' straight after. Printing must set the invoice's fldnochange to 1.
            ST3(26) = "PDF" : ST2(84) = 1
            Click(f, "mbtprint")
            ST2(84) = 0
            Assert.Equal(1, CInt(Scalar("select fldnochange from tblinvoice where fldinvoiceid = " & id)))
            f.Close()
        End Sub

        <Fact>
        Public Sub InvoiceIsMailedWithTheCoverLetter()
            Dim cust = NewCustomer(Tag()), id = NewInvoice(cust, Group())
            Exec("update tblcustomerids set fldinvoicemail = 'gast@ok.example' where fldcustomerid = " & cust)
            Dim letter = IO.Path.GetTempFileName()
            ' The cover letter is made with TXTextControl and saved in Word format to a temporary
            ' file.
            Call New TXTextControl.TextControl With {.Text = "Beste <<21>>, hierbij uw factuur."}.Save(letter, TXTextControl.StreamType.MSWord)
            Dim cmd As New ADODB.Command With {.ActiveConnection = New clMySQL().open(), .CommandText = "insert into tbldefaultletters (fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values ('Begeleidende brief',0,0,1,?)"}
            ' The letter's bytes go in as a long-binary ADODB parameter, not spliced into the SQL
            ' text.
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adLongVarBinary, ADODB.ParameterDirectionEnum.adParamInput, 0, IO.File.ReadAllBytes(letter)))
            cmd.Execute()
            ' ST2(74) is pointed at the newest letter, the one just inserted.
            ST2(74) = CDbl(Scalar("select max(fldletterid) from tbldefaultletters"))
            ' ST3(105), ST3(104) and ST2(265) are set here for the mail step. Keep and Restore put
            ' them back afterwards.
            ST3(105) = "park@camping.example" : ST3(104) = "127.0.0.1" : ST2(265) = 2525
            Dim output = IO.Path.Combine(GlobalDir, "mail", "output")
            ' The output folder is cleared first, so the single .eml found afterwards is the one
            ' this test made.
            If IO.Directory.Exists(output) Then IO.Directory.Delete(output, True)
            Dim f = InvoiceScreen(id)
            Assert.Contains("Mail werd klaargemaakt voor versturing!", Boxes(Sub() Click(f, "mbtprint")))
            Assert.Single(IO.Directory.GetFiles(output, "*.eml"))
            Assert.Equal(1, New MailHandling().SendMessages())
            Dim number = CStr(Scalar("select concat(fldinvoiceyear,'/ ',fldinvoicenumber) from tblinvoice where fldinvoiceid = " & id))
            ' Only the 20 newest files are parsed with MimeKit. The mail is picked by a subject
            ' that begins with "Factuur", the year, "/ " and the number, matching the concat in
            ' the query above.
            Dim sent = New IO.DirectoryInfo("/var/lib/smtpsink").GetFiles("*.eml").OrderByDescending(Function(m) m.LastWriteTime).Take(20).
                Select(Function(m) MimeKit.MimeMessage.Load(m.FullName)).First(Function(m) m.Subject.StartsWith("Factuur " & number & " "))
            Assert.Equal("gast@ok.example", sent.To.Mailboxes.Single().Address)
            Assert.Contains(sent.Attachments, Function(a) a.ContentDisposition.FileName = "invoice_" & id & ".pdf")
            f.Close()
        End Sub

        <Fact>
        Public Sub TicketIsSavedAndFoundAgain()
            Dim name = Tag(), cust = NewCustomer(name), product = Tag()
            NewProduct(product, 4.5)
            Dim f = Open(New ZenneRo.frmTicket)
            Click(f, "mnbtNew")
            ' btChangeCustomer opens the customer search, so its answer is queued first.
            PickCustomer(name)
            Click(f, "btChangeCustomer")
            PickProduct(product)
            Click(f, "mnbtAdd")
            ' The reference is set to the unique name so the saved ticket can be found by fldref1.
            Ctl(Of TextBox)(f, "txtRef").Text = name
            Click(f, "mnbtSave")
            f.Close()
            Dim id = CLng(Scalar("select fldticketid from tblticket where fldref1 = '" & name & "' and fldcustomerid = " & cust))
            Assert.Equal(product, CStr(Scalar("select flddescription from tblticketdetail where fldticketid = " & id)))
            Assert.Equal(4.5, CDbl(Scalar("select fldnights * fldqty * fldprice from tblticketdetail where fldticketid = " & id)))
            ' SelectTicket opens frmSearchtTicket modally, so the answer is queued before the
            ' call. The call must return the id found by description.
            OnShown("frmSearchtTicket", Sub(d)
                                            Ctl(Of TextBox)(d, "txtDescription").Text = product
                                            Click(d, "btsearch")
                                            Ctl(Of C1FlexGrid)(d, "vs").Row = 1
                                            Click(d, "btOK")
                                        End Sub)
            Assert.Equal(id, New ZenneRo.Procedures().SelectTicket())
            Dim t = Open(New ZenneRo.frmTicket)
            Dim cn = New clMySQL().open()
            Assert.True(t.Loadticket(cn, id))
            cn.Close()
            Assert.Equal("4,50", Ctl(Of TextBox)(t, "txtTotal").Text)
            t.Close()
        End Sub

        <Fact>
        Public Sub CashControlAddsUpTheDayPerUserMethodAndTerminal()
            Start()
            ' The calendar offers no date after MaxYear (2023); the till is one of its own.
            Dim day = DateSerial(2020, 1, 1).AddDays(Now.Ticks Mod 1400), at = "'" & Format(day, "yyyy-MM-dd") & " 10:00'", till = 100 + Now.Ticks Mod 1000000
            ' Two invoice payments on the same method, user and till come to 30 + 12.5 = 42.5.
            Exec("insert into tblinvoicepayment (fldsum,fldmethod,flddatetime,flduserid,fldterminal,fldinvoiceid) values (30,1," & at & ",1," & till & ",1),(12.5,1," & at & ",1," & till & ",1)")
            Dim ticket = Exec("insert into tblticket (flddatetime,flduserid,fldpayementid,fldterminal,fldaccounting) values (" & at & ",1,1," & till & ",0)")
            Exec("insert into tblticketdetail (fldticketid,fldnights,fldqty,fldprice) values (" & ticket & ",1,2,4.5)")
            Dim f As ZenneRo.frmKasControl = Nothing
            ' Opening the cash control may show message boxes, so the opening runs inside Boxes.
            Boxes(Sub() f = Open(New ZenneRo.frmKasControl))
            OnShown("frmCalendar", Sub(d)
                                       Ctl(Of MonthCalendar)(d, "MC").SetDate(day)
                                       d.DialogResult = DialogResult.OK
                                   End Sub)
            Click(f, "btSearch")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            ' The till columns start at column 4, and each has the header "T <till>".
            Dim col = Enumerable.Range(4, vs.Cols.Count - 4).Single(Function(c) CStr(vs(0, c)) = "T " & till)
            Dim amount = Function(kind As String) CStr(vs(Enumerable.Range(1, vs.Rows.Count - 1).First(Function(r) CStr(vs(r, 1)) = "admin" AndAlso CStr(vs(r, 2)) = "Contant" AndAlso CStr(vs(r, 3)) = kind), col))
            ' The ticket line is 2 × 4.5 = 9. Format with "fixed" gives two decimals in the nl-BE
            ' culture, such as "42,50".
            Assert.Equal(Format(42.5, "fixed"), amount("Facturen"))
            Assert.Equal(Format(9, "fixed"), amount("Rekeningen"))
            f.Close()
        End Sub

        ''' <summary>A yearly contract (type 1) in year y on obj, with a tariff whose price row for
        ''' product takes last year's invoiced quantity.</summary>
        Private Shared Function Contract(cust As Long, obj As Long, y As Integer, product As Long) As Long
            ' The tariff period runs from the start of year y to the end of y + 1, so the price of
            ' 650 also applies to the renewed year.
            Dim tariff = Exec("insert into tbltariffnames (fldtariffid,fldtariffname,fldtarifftype) values (0,'" & Tag() & "',1)")
            Dim period = Exec("insert into tbltariffperiod (fldtariffid,fldfrom,fldtill) values (" & tariff & ",'" & y & "-01-01','" & (y + 1) & "-12-31')")
            Exec("insert into tbltariffprices (fldperiodid,fldproductid,fldprice,flddefault,fldsort) values (" & period & "," & product & ",650," & enDefaultValue.Default_1 & ",1)")
            Dim res = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate,fldtype,fldtariffid) values (" & cust & "," & y & "," & (Now.Ticks Mod 1000000) & ",'" & y & "-04-01','" & y & "-10-31',1," & tariff & ")")
            Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) values (" & res & "," & obj & ")")
            Dim invoice = InvoiceRow(cust, res, y)
            ' Last year's invoice holds quantity 2 of the product at 600. Renewing with a new
            ' calculation is expected to take over that quantity.
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldproductid,fldqty,fldnights,fldprice) values (" & invoice & "," & product & ",2,1,600)")
            Return res
        End Function

        Private Shared Function Renew(old As Long) As String
            Dim f = Open(New ZenneRo.frmRenewreservations)
            ' Only the row of old is marked for renewal. row keeps the last marked row and stays 0
            ' when none matches.
            CType(Item(f, "cbYear"), ToolStripComboBox).SelectedIndex = 2
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            Dim row = 0
            For r = 1 To vs.Rows.Count - 1
                vs(r, "renew") = CType(vs(r, "reservation"), clsLibrary.lstItem).GetID = old
                If CBool(vs(r, "renew")) Then row = r
            Next
            Ctl(Of CheckBox)(f, "chkCalculation").Checked = True
            ' Every box is answered Yes, so the renewal is confirmed. The info cell of the marked
            ' row is returned after the form has done its work.
            Boxes(Sub() Click(f, "btOK"), DialogResult.Yes)
            Dim info = CStr(vs(row, "info"))
            f.Close()
            Return info
        End Function

        <Fact>
        Public Sub ContractsAreRenewedWithANewCalculation()
            ' y is next year, and the contract is renewed into y + 1.
            Dim cust = NewCustomer(Tag()), y = Now.Year + 1, product = NewProduct(Tag(), 650)
            Dim obj = Exec("insert into tblobjects (fldobjectname) values ('" & Tag() & "')")
            Dim info = Renew(Contract(cust, obj, y, product))
            Dim res = CLng(Scalar("select fldreservationid from tblreservation where fldcustomer = " & cust & " and fldyear = " & (y + 1)))
            ' The info cell holds the new year and the new reservation number, for example "2031,
            ' 512".
            Assert.Equal(y + 1 & ", " & CStr(Scalar("select fldresnr from tblreservation where fldreservationid = " & res)), info)
            Assert.Equal(New Date(y + 1, 4, 1), CDate(Scalar("select fldbegindate from tblreservation where fldreservationid = " & res)))
            Assert.Equal(obj, CLng(Scalar("select fldobjectid from tblreservationobjects where fldreservationid = " & res)))
            ' Quantity 2 comes from the invoice of year y, and the sum 650 from the tariff price.
            Assert.Equal("2.0000 650.0000", CStr(Scalar("select concat_ws(' ',fldqty,fldsum) from tblreservationproducts where fldproductid = " & product & " and fldreservationid = " & res)))
        End Sub

        <Fact>
        Public Sub RenewalLeavesAnOccupiedObjectAlone()
            Dim cust = NewCustomer(Tag()), y = Now.Year + 1
            Dim obj = Exec("insert into tblobjects (fldobjectname) values ('" & Tag() & "')")
            Dim old = Contract(cust, obj, y, NewProduct(Tag(), 650))
            ' A stay on the same object in June of y + 1 blocks the renewal, so no reservation for
            ' that year may be made.
            Dim other = Exec("insert into tblreservation (fldcustomer,fldyear,fldbegindate,fldenddate,fldtype) values (" & NewCustomer(Tag()) & "," & (y + 1) & ",'" & (y + 1) & "-06-01','" & (y + 1) & "-06-08',3)")
            Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) values (" & other & "," & obj & ")")
            Assert.Equal("Object niet vrij gedurende de gevraagde periode", Renew(old))
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservation where fldcustomer = " & cust & " and fldyear = " & (y + 1))))
        End Sub

        <Fact>
        Public Sub LastYearsAdvancesGoOnTheNewContract()
            Dim cust = NewCustomer(Tag()), y = Now.Year + 1, name = Tag(), advance = NewProduct(name, 0)
            ' Last year's contract carries an invoiced advance of 150.
            Dim old = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldtype,fldbegindate,fldenddate) values (" & cust & "," & (y - 1) & ",1,1,'" & (y - 1) & "-04-01','" & (y - 1) & "-10-31')")
            Dim invoice = InvoiceRow(cust, old, y - 1)
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldproductid,flddescription,fldqty,fldnights,fldprice) values (" & invoice & "," & advance & ",'Voorschot',1,1,150)")
            Dim res = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldtype,fldbegindate,fldenddate) values (" & cust & "," & y & ",1,1,'" & y & "-04-01','" & y & "-10-31')")
            Dim f = Open(New ZenneRo.frmvoorschotten)
            ' OK without a product only asks for one. Button1 then opens the picker that
            ' PickProduct answers, and the second OK processes the advances.
            Ctl(Of ComboBox)(f, "cbYear").SelectedIndex = 5
            Assert.Contains("Voorschot product selecteren", Boxes(Sub() Click(f, "btOK")))
            PickProduct(name)
            Click(f, "Button1")
            Assert.Contains("De voorschotten werden verwerkt!", Boxes(Sub() Click(f, "btOK")))
            ' The advance goes onto the new contract as a line of quantity −1 at 150, with the
            ' year it came from in brackets.
            Assert.Equal("Voorschot    (" & (y - 1) & ") -1.0000 150.0000", CStr(Scalar("select concat_ws(' ',flddescription,fldqty,fldsum) from tblreservationproducts where fldproductid = " & advance & " and fldreservationid = " & res)))
        End Sub

        <Fact>
        Public Sub TourOperatorIsInvoicedForItsPartOfTheStays()
            Dim tour = NewCustomer(Tag()), guest = NewCustomer(Tag()), product = NewProduct(Tag(), 50)
            ' The customer type is set to 3. The reservation below books the guest with this
            ' customer as its tour operator.
            Exec("update tblcustomerids set fldtypecustomer = 3 where fldcustomerid = " & tour)
            Dim res = Exec("insert into tblreservation (fldcustomer,fldtoid,fldyear,fldresnr,fldbegindate,fldenddate,fldvoicher,fldtype) values (" & guest & "," & tour & ",2023,7,'2023-05-01','2023-05-08','V77',7)")
            ' Seven nights × qty 1 × 50 gives the 350 expected on the invoice.
            Exec("insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc) values (" & res & ",1," & product & ",'Chalet',7,1,50,2)")
            Dim f = Open(New ZenneRo.frmListingTouroperator)
            OnShown("frmCalendar", Sub(d)
                                       Dim mc = Ctl(Of MonthCalendar)(d, "MC")
                                       ' MonthCalendar allows 7 selected days by default, so the
                                       ' limit is raised before the whole of 2023 is selected.
                                       mc.MaxSelectionCount = 400
                                       mc.SelectionRange = New SelectionRange(New Date(2023, 1, 1), New Date(2023, 12, 31))
                                       d.DialogResult = DialogResult.OK
                                   End Sub)
            Click(f, "btDates")
            Dim cb = CType(Item(f, "cbTO"), ToolStripComboBox)
            ' Single requires exactly one combo item with the tour operator's id.
            cb.SelectedIndex = Enumerable.Range(0, cb.Items.Count).Single(Function(i) CType(cb.Items(i), clsLibrary.lstItem).GetID = tour)
            Click(f, "btCreateInvoice")
            Dim invoice = CLng(Scalar("select fldinvoiceid from tblinvoice where fldcustomerid = " & tour))
            ' Making the invoice asks the main window to show it, and DeskMain records that
            ' request in Opened.
            Assert.Contains("invoice " & invoice, Main.Opened)
            Assert.StartsWith("Voicher : V77 ==> 2023, 7", CStr(Scalar("select flddescription from tblinvoicedetail where fldcomment = 1 and fldinvoiceid = " & invoice)))
            Assert.Equal(350.0, CDbl(Scalar("select sum(fldqty * fldnights * fldprice) from tblinvoicedetail where fldinvoiceid = " & invoice)))
            ' Once invoiced, the reservation's product lines are removed.
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservationproducts where fldreservationid = " & res)))
            f.Close()
        End Sub

        ''' <summary>Answers the calendar that btSearch opens with the single day day.</summary>
        Private Shared Sub PickDay(day As Date)
            OnShown("frmCalendar", Sub(d)
                                       ' Queue this before btSearch, which opens the calendar.
                                       Ctl(Of MonthCalendar)(d, "MC").SetDate(day)
                                       d.DialogResult = DialogResult.OK
                                   End Sub)
        End Sub

        <Fact>
        Public Sub SalesByDescriptionTotalEachGroupOnce()
            ' The day is 2019-01-01 plus 0 to 999 days. g runs from 900000 to 989999, so the
            ' groups are unlikely to match groups of other rows.
            Dim day = DateSerial(2019, 1, 1).AddDays(Now.Ticks Mod 1000), g = 900000 + Now.Ticks Mod 90000
            Dim id = InvoiceRow(NewCustomer(Tag()))
            Exec("update tblinvoice set fldinvoicedate = '" & Format(day, "yyyy-MM-dd") & "' where fldinvoiceid = " & id)
            ' Products of groups g, g+1 and g again, in that id order.
            For i = 0 To 2
                Dim p = NewProduct(Tag(), 10)
                ' Mod binds tighter than +, so this is g + (i Mod 2): i = 0, 1, 2 gives g, g + 1,
                ' g.
                Exec("update tblproducts set fldgroup = " & (g + i Mod 2) & " where fldproductid = " & p)
                Exec("insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldproductid,flddescription,fldqty,fldnights,fldprice,fldtva) values (" & id & "," & (i + 1) & "," & p & ",'" & Tag() & "',1,1,10,1)")
            Next
            Dim f = Open(New ZenneRo.frmOverviewSales)
            Dim options = CType(Item(f, "ToolStripDropDownButton1"), ToolStripDropDownItem).DropDownItems
            CType(options("LijstViaProductOmschrijvingToolStripMenuItem"), ToolStripMenuItem).Checked = True
            CType(options("GroepTotToolStripMenuItem"), ToolStripMenuItem).Checked = False
            PickDay(day)
            Click(f, "btSearch")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            Dim totals = Enumerable.Range(1, vs.Rows.Count - 1).Where(Function(r) CStr(vs(r, "group")) = "Totaal voor " & g)
            ' The products of group g cost 10 each, so their single total row must show 20.
            Assert.Equal(20.0, CDbl(vs(totals.Single(), "incl")))
            f.Close()
        End Sub

        <Fact>
        Public Sub DepositsOfOneProductAndMethodMakeOneLine()
            Dim day = DateSerial(2019, 1, 1).AddDays(Now.Ticks Mod 1000), name = Tag(), at = "'" & Format(day, "yyyy-MM-dd") & " 10:00'"
            Dim a = NewProduct(name, 10), b = NewProduct(Tag(), 10)
            ' Product a has guarantees of quantity 3 and 1, and product b has 2, all on method 1
            ' of the same day.
            Exec("insert into tblguarantees (fldreservationid,fldproductid,fldqty,fldprice,fldpayid,flddatetime,flduserid,fldvalidated) values (0," & a & ",3,10,1," & at & ",1,1),(0," & b & ",2,10,1," & at & ",1,1),(0," & a & ",1,10,1," & at & ",1,1)")
            Dim f = Open(New ZenneRo.frmWarrantyOverview)
            PickDay(day)
            Click(f, "btSearch")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            Dim lines = Enumerable.Range(1, vs.Rows.Count - 1).Where(Function(r) CStr(vs(r, "description")) = name AndAlso CStr(vs(r, "transaction")) = "IN")
            ' The two lines of product a must make one IN line of quantity 3 + 1 = 4.
            Assert.Equal(4.0, CDbl(vs(lines.Single(), "qty")))
            f.Close()
        End Sub

        <Fact>
        Public Sub UsedUpDepositMethodPaysNothing()
            Dim cust = NewCustomer(Tag())
            Dim res = ReservationWithDeposit(cust, 50)
            Dim method = Exec("insert into tblpaymethods (fldmethod,fldsort) values ('" & Tag() & "',2)")
            ' Method 1 paid its 50 back; the other method holds 150.
            Exec("insert into tblguarantees (fldreservationid,fldproductid,fldqty,fldprice,fldpayid,flddatetime,flduserid) values (" & res & ",0,-1,50,1,now(),1),(" & res & ",0,1,150," & method & ",now(),1)")
            ' Sum before paying: 50 − 50 + 150 = 150. Paying 80 leaves 70, and exactly one payment
            ' of 80 may be stored.
            Dim id = NewInvoice(cust)
            Exec("update tblinvoice set fldreservationid = " & res & " where fldinvoiceid = " & id)
            PayFromDeposit("80")
            Assert.True(New ZenneRo.Procedures().PayRegistration(id, cust, res))
            ' The method made for this test is deleted again once the payment has run.
            Exec("delete from tblpaymethods where fldpayid = " & method)
            Assert.Equal("80.0000", CStr(Scalar("select group_concat(fldsum) from tblinvoicepayment where fldinvoiceid = " & id)))
            Assert.Equal(70.0, CDbl(Scalar("select sum(fldqty*fldprice) from tblguarantees where fldreservationid = " & res)))
        End Sub

        ''' <summary>A saved ticket with a line for each price and the ticket screen showing it.</summary>
        Private Shared Function TicketScreen(ParamArray prices As Double()) As ZenneRo.frmTicket
            ' The ticket is saved with fldupdatable 1. Each price gets its own product and line,
            ' written with Str so the decimal point survives.
            Dim ticket = Exec("insert into tblticket (flddatetime,flduserid,fldpayementid,fldupdatable) values (now(),1,1,1)")
            For i = 0 To prices.Length - 1
                Exec("insert into tblticketdetail (fldticketid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldprice) values (" & ticket & "," & (i + 1) & "," & NewProduct(Tag(), prices(i)) & ",'" & Tag() & "',1,1," & Str(prices(i)) & ")")
            Next
            Dim t = Open(New ZenneRo.frmTicket)
            Dim cn = New clMySQL().open()
            Assert.True(t.Loadticket(cn, ticket))
            cn.Close()
            Return t
        End Function

        <Fact>
        Public Sub TicketWithAllLinesDeletedIsSavedWithoutLines()
            Dim t = TicketScreen(4.5)
            ' The ticket id is read from a tool-strip label, which is why Item is used instead of
            ' Ctl.
            Dim ticket = CLng(Item(t, "lblticketid").Text)
            ' Row 1 is the first line under the grid's header row.
            Ctl(Of C1FlexGrid)(t, "vs").Rows(1).Selected = True
            Click(t, "cmdDeleteLine")
            Click(t, "mnbtSave")
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblticketdetail where fldticketid = " & ticket)))
            t.Close()
        End Sub

        <Fact>
        Public Sub DeletedTicketLineLeavesTheTotal()
            Dim t = TicketScreen(4.5, 10)
            Ctl(Of C1FlexGrid)(t, "vs").Rows(1).Selected = True
            Click(t, "cmdDeleteLine")
            ' Deleting the 4.5 line leaves only the line of 10.
            Assert.Equal("10,00", Ctl(Of TextBox)(t, "txtTotal").Text)
            t.Close()
        End Sub

        <Fact>
        Public Sub DefaultTicketLineWithoutQuantityCostsNothing()
            Dim product = Tag()
            NewProduct(product, 4.5)
            ' ST3(157) holds the id of a second product priced 7. The total stays "4,50" only when
            ' that product adds nothing.
            ST3(157) = CStr(NewProduct(Tag(), 7))
            Dim f = Open(New ZenneRo.frmTicket)
            Click(f, "mnbtNew")
            PickProduct(product)
            Click(f, "mnbtAdd")
            Assert.Equal("4,50", Ctl(Of TextBox)(f, "txtTotal").Text)
            f.Close()
        End Sub
    End Class
End Namespace
