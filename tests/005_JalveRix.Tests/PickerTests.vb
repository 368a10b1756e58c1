' Opens the shared pick-list and search dialogs through the clCommon calls the programs use, and
' checks what each call returns. Each test inserts tagged rows with Db.Exec and passes Ui.OnShown
' a lambda that fills controls found by name and presses a button. It then makes the clCommon call
' and compares the result with the inserted id. Tags built from a fresh Guid keep one run's rows
' apart from those left by earlier runs, because Db.Start does not empty the database.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports Xunit

' The library's pick-list dialogs, opened the way the programs open them (clCommon) and driven
' like a user would.
Public Class PickerTests
    ''' <summary>
    ''' The id column is given as 0 and the new id comes back from Exec's insert id. The contact at
    ''' index 0 holds the name and postcode the pickers search on. Both values are pasted into the
    ''' SQL, so they must contain no quote.
    ''' </summary>
    Private Shared Function NewCustomer(name As String, zip As String) As Long
        Dim id = Db.Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate) values (0,curdate())")
        Db.Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldzipcode,fldcity) values (" & id & ",0,'" & name & "','An','" & zip & "','Oostende')")
        Return id
    End Function

    <Fact>
    Public Sub CustomerPickerFindsByNameAndPostcode()
        Db.Start()
        Dim tag = "Zz" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' Two customers share the tag but differ in postcode. A search on name alone would give
        ' two rows, so found = 1 shows that the postcode narrowed it.
        NewCustomer(tag, "9000")
        Dim id = NewCustomer(tag, "8400")
        Dim found As Integer
        Ui.OnShown(Of frmSearchCustomerSimple)(Sub(f)
                                                   Ui.Ctl(Of TextBox)(f, "txtName").Text = tag
                                                   Ui.Ctl(Of TextBox)(f, "txtZipcode").Text = "8400"
                                                   Ui.Click(f, "btSearch")
                                                   Dim grid = Ui.Ctl(Of C1FlexGrid)(f, "vsResult")
                                                   ' Subtracting 1 leaves out the header row, which is
                                                   ' why the first result is row 1.
                                                   found = grid.Rows.Count - 1
                                                   grid.Row = 1
                                                   Ui.Click(f, "btOK")
                                               End Sub)
        ' The customer selected in row 1 before btOK must be the one in 8400.
        Assert.Equal(id, New clCommon().GetCustomerID())
        Assert.Null(Ui.LastError)
        Assert.Equal(1, found)
    End Sub

    Private Shared Function Tag() As String
        Return "T" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    Private Shared Sub Pick(Of T As Form)(list As String, text As String, ok As String)
        Ui.OnShown(Of T)(Sub(f)
                             Dim l = Ui.Ctl(Of ListBox)(f, list)
                             ' FindStringExact gives -1 when no item has exactly this text, which
                             ' leaves nothing selected.
                             l.SelectedIndex = l.FindStringExact(text)
                             Ui.Click(f, ok)
                         End Sub)
    End Sub

    <Fact>
    Public Sub TariffPickerReturnsTheChosenTariff()
        Db.Start()
        Dim name = Tag()
        Dim id = Db.Exec("insert into tbltariffnames (fldtariffid,fldtariffname,fldtarifftype) values (0,'" & name & "',1)")
        ' The list shows this tariff with "J : " before its name, so the exact match must include
        ' that prefix.
        Pick(Of frmSelectTariff)("lstTariff", "J : " & name, "btOK")
        Assert.Equal(id, New clCommon().SelectTariff().GetID)
    End Sub

    <Fact>
    Public Sub UserPickerReturnsTheChosenUser()
        Db.Start()
        Dim name = Tag()
        Dim id = Db.Exec("insert into tblusers (flduserid,fldusername) values (0,'" & name & "')")
        Pick(Of frmSelectUser)("lstUser", name, "btok")
        ' SelectUser's result is compared with an Integer, so the Long insert id is narrowed with
        ' CInt.
        Assert.Equal(CInt(id), New clCommon().SelectUser())
    End Sub

    <Fact>
    Public Sub ProductPickerReturnsIdAndDescription()
        Db.Start()
        Dim name = Tag()
        Dim id = Db.Exec("insert into tblproducts (fldproductid,flddescription,fldarticlenr,fldtype) values (0,'" & name & "','A1',0)")
        Ui.OnShown(Of frmSelectProduct)(Sub(f)
                                            Dim grid = Ui.Ctl(Of C1FlexGrid)(f, "vsProduct")
                                            ' The loop starts at row 1 to skip the header. It
                                            ' leaves grid.Row on the row whose description equals
                                            ' this run's tag.
                                            For r = 1 To grid.Rows.Count - 1
                                                If CStr(grid(r, "description")) = name Then grid.Row = r
                                            Next
                                            Ui.Click(f, "btOK")
                                        End Sub)
        Dim description As String = ""
        Dim conn = New clMySQL().open()
        ' The open connection is passed in by the caller, and the chosen product's description
        ' comes back through the description argument.
        Assert.Equal(id, New clCommon().SelectProduct(conn, description))
        Assert.Equal(name, description)
    End Sub

    <Fact>
    Public Sub CalendarReturnsTheChosenDate()
        Dim d As Date = Today
        Ui.OnShown(Of frmCalendar)(Sub(f)
                                       Ui.Ctl(Of MonthCalendar)(f, "MC").SetDate(#2023-06-15#)
                                       Ui.Click(f, "cmdOK")
                                   End Sub)
        ' d starts as today; on OK, SelectDate returns True and writes the calendar's date back
        ' into d.
        Assert.True(New clCommon().SelectDate(d))
        Assert.Equal(#2023-06-15#, d)
    End Sub

    <Fact>
    Public Sub CalendarStopsAtMaxYear()
        Using f As New frmCalendar
            f.Show()
            ' The calendar's upper limit is 31 December of clGlobal.MaxYear.
            Assert.Equal(New Date(CInt(clGlobal.MaxYear), 12, 31), Ui.Ctl(Of MonthCalendar)(f, "MC").MaxDate)
        End Using
    End Sub

    Private Shared Function NewObject(name As String) As Long
        Dim id = Db.Exec("insert into tblobjects (fldobjectid,fldobjectname,fldsort) values (0,'" & name & "',1)")
        ' Each object gets section 1 for 2030, the year the reservations below use.
        Db.Exec("insert into tblobjectsections (fldobjectid,fldsectionid,fldyear) values (" & id & ",1,2030)")
        Return id
    End Function

    Private Shared Function NewReservation(customer As Long, objectid As Long, from As String, till As String) As Long
        Dim id = Db.Exec("insert into tblreservation (fldreservationid,fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate,fldstatus,fldtype) values (0," & customer & ",2030,7,'" & from & "','" & till & "',2,1)")
        ' Passing 0 for objectid writes no object link, as the reservation search tests do.
        If objectid > 0 Then Db.Exec("insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid) values (" & id & "," & objectid & ",1)")
        Return id
    End Function

    <Fact>
    Public Sub ObjectPickerOffersOnlyFreeObjects()
        Db.Start()
        Dim free = Tag(), booked = Tag()
        NewObject(free)
        ' The booked object's reservation covers the whole period passed to SelectObjects below,
        ' while the free object has none.
        NewReservation(NewCustomer(Tag(), "8400"), NewObject(booked), "2030-07-01", "2030-07-20")
        Dim offered As New List(Of String)
        Ui.OnShown(Of frmSelectObject)(Sub(f)
                                           Dim l = Ui.Ctl(Of CheckedListBox)(f, "lstObjects")
                                           offered.AddRange(l.Items.Cast(Of Object).Select(Function(o) o.ToString()))
                                           ' offered collects every listed entry first, so the
                                           ' assertion can show that the booked object never
                                           ' appeared. The free one is then both checked and
                                           ' selected before btok.
                                           Dim i = offered.FindIndex(Function(o) o.StartsWith(free))
                                           l.SetItemChecked(i, True)
                                           l.SelectedIndex = i
                                           Ui.Click(f, "btok")
                                       End Sub)
        Dim chosen As New ListBox
        Call New clCommon().SelectObjects(chosen, 0, #2030-07-05#, #2030-07-10#)
        Assert.DoesNotContain(offered, Function(o) o.StartsWith(booked))
        ' Exactly one clReservationObjects item must land in chosen, and it must carry the free
        ' object's name.
        Assert.Equal(free, chosen.Items.Cast(Of clsLibrary.clReservationObjects).Single().GetName)
    End Sub

    <Fact>
    Public Sub ReservationSearchReturnsTheCustomersReservation()
        Db.Start()
        Dim customer = NewCustomer(Tag(), "8400")
        Dim id = NewReservation(customer, 0, "2030-08-01", "2030-08-10")
        Ui.OnShown(Of frmSearchReservation)(Sub(f)
                                                Dim grid = Ui.Ctl(Of C1FlexGrid)(f, "vsRes")
                                                ' The customer is new and has only this reservation,
                                                ' so row 1 of the result is it.
                                                grid.Row = 1
                                                Ui.Click(f, "btok")
                                            End Sub)
        Assert.Equal(id, New clCommon().SelectReservation(customer))
    End Sub

    <Fact>
    Public Sub ReservationFilterReturnsReservationsBeginningInThePeriod()
        Db.Start()
        Dim inside = NewReservation(NewCustomer(Tag(), "8400"), 0, "2031-03-02", "2031-03-09")
        Dim outside = NewReservation(NewCustomer(Tag(), "8400"), 0, "2031-04-02", "2031-04-09")
        Ui.OnShown(Of frmSelectReservation)(Sub(f)
                                                Ui.Ctl(Of RadioButton)(f, "rbBegin").Checked = True
                                                ' Only the first reservation begins inside the
                                                ' chosen month; the second begins in the month
                                                ' after.
                                                Ui.Ctl(Of DateTimePicker)(f, "dtFrom").Value = #2031-03-01#
                                                Ui.Ctl(Of DateTimePicker)(f, "dtTill").Value = #2031-03-31#
                                                Ui.Click(f, "btOK")
                                            End Sub)
        ' The returned collection is cast to Long so it can be compared with the insert ids.
        Dim found = New clCommon().SearchReservations().Cast(Of Long)
        Assert.Contains(inside, found)
        Assert.DoesNotContain(outside, found)
    End Sub

    <Fact>
    Public Sub ReservationFilterListsUnpaidFirstTermsOnly()
        Db.Start()
        Dim unpaid = NewReservation(NewCustomer(Tag(), "8400"), 0, "2031-05-02", "2031-05-09")
        Dim paid = NewReservation(NewCustomer(Tag(), "8400"), 0, "2031-05-03", "2031-05-10")
        ' Both reservations have a first term of 100, due on a date long past. Only paid gets a
        ' payment of 100, so with chkBT1NotOK checked, unpaid alone should be listed.
        Db.Exec("update tblreservation set fldpayterm = 100, fldpaydate1 = '2020-01-01' where fldreservationid in (" & unpaid & "," & paid & ")")
        Db.Exec("insert into tblinvoicepayment (fldsum,fldreservationid) values (100," & paid & ")")
        Ui.OnShown(Of frmSelectReservation)(Sub(f)
                                                Ui.Ctl(Of RadioButton)(f, "rbBegin").Checked = True
                                                Ui.Ctl(Of DateTimePicker)(f, "dtFrom").Value = #2031-05-01#
                                                Ui.Ctl(Of DateTimePicker)(f, "dtTill").Value = #2031-05-31#
                                                Ui.Ctl(Of CheckBox)(f, "chkBT1NotOK").Checked = True
                                                Ui.Click(f, "btOK")
                                            End Sub)
        Dim found = New clCommon().SearchReservations().Cast(Of Long)
        Assert.Contains(unpaid, found)
        Assert.DoesNotContain(paid, found)
    End Sub

    <Fact>
    Public Sub OpenInvoiceSearchLeavesAPartlyPaidInvoiceOpen()
        Db.Start()
        Dim name = Tag()
        Dim customer = NewCustomer(name, "8400")
        ' The detail line makes 1 x 1 x 100 = 100, and the payment of 40 leaves 60 open.
        Dim invoice = Db.Exec("insert into tblinvoice (fldcustomerid,fldpayed) values (" & customer & ",0)")
        Db.Exec("insert into tblinvoicedetail (fldinvoiceid,fldnights,fldqty,fldprice) values (" & invoice & ",1,1,100)")
        Db.Exec("insert into tblinvoicepayment (fldsum,fldcustomerid,fldinvoiceid) values (40," & customer & "," & invoice & ")")
        Dim found As Integer
        Ui.OnShown(Of frmSearchCustomerSimple)(Sub(f)
                                                   Ui.Ctl(Of TextBox)(f, "txtName").Text = name
                                                   Ui.Ctl(Of CheckBox)(f, "chkOpenInvoice").Checked = True
                                                   Ui.Click(f, "btSearch")
                                                   found = Ui.Ctl(Of C1FlexGrid)(f, "vsResult").Rows.Count - 1
                                                   ' btCancel closes the search, so the result of
                                                   ' GetCustomerID below is not used.
                                                   Ui.Click(f, "btCancel")
                                               End Sub)
        Call New clCommon().GetCustomerID()
        Assert.Null(Ui.LastError)
        Assert.Equal(1, found)
        ' The search must find the invoice and leave fldpayed at 0 while 60 is still due.
        Assert.Equal(0, CInt(Db.Scalar("select fldpayed from tblinvoice where fldinvoiceid = " & invoice)))
    End Sub

    <Fact>
    Public Sub AddMessageSavesANoteForTheCustomer()
        Db.Start()
        Dim customer = NewCustomer(Tag(), "8400")
        Dim note = Tag()
        Ui.OnShown(Of frmAddMessage)(Sub(f)
                                         Ui.Ctl(Of RichTextBox)(f, "RTMessage").Text = note
                                         Ui.Click(f, "btOK")
                                     End Sub)
        Using f As New frmAddMessage
            ' The lambda is already set to fill RTMessage and press btOK, so ShowDialog returns
            ' OK. GetCustomer ties the note to this customer first.
            f.GetCustomer(customer)
            Assert.Equal(DialogResult.OK, f.ShowDialog())
        End Using
        ' The note is found through tblmessage's customer and its detail row. Contains allows the
        ' stored text to hold more than the tag.
        Assert.Contains(note, CStr(Db.Scalar("select fldmessage from tblmessagedetail d join tblmessage m on m.fldid = d.fldid where m.fldcustomerid = " & customer)))
    End Sub
End Class
