' Integration tests that open the ZenneRo list screens against a shared test database and check
' what their grids show. Env.Start sets the culture, and on its first call in the process it
' inserts one set of rows tagged with the marker T and shows a ListMain that clGlobal.Mainform
' points to; every call then resets settings, the temp folder, the calendar range and Seen. Tests
' open each screen as an MDI child through Open, click toolbar items through Press and read grid
' texts through Rows and Shows. Answering wraps those actions with a timer that fills in or closes
' the modal dialogs they raise. Tests share the fixture rows and CalFrom/CalTill, so each test
' sets its own range after Start.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Namespace Lists
    ''' <summary>The members of 017's frmMain that the lists and the mail import reach late-bound
    ''' through clGlobal.Mainform.</summary>
    Public Class ListMain
        Inherits Form
        Public toolstrip As New ToolStrip
        Public lblstatus As New ToolStripStatusLabel
        Public pbmain As New ToolStripProgressBar
        Public pbcaption As New ToolStripLabel
        Public mVirtualUI, activetoolstrip As Object
        Public res1ready, res2ready As Integer
        Public Sub New()
            ' Open sets every screen's MdiParent to this form, and Windows Forms refuses an
            ' MdiParent that is not an MDI container.
            IsMdiContainer = True
            Size = New Size(1270, 1000)
            Controls.Add(toolstrip)
        End Sub
        ''' <summary>
        ''' Both bodies are empty, so a late-bound call from a screen succeeds and leaves the test
        ''' on the list it is checking.
        ''' </summary>
        Public Sub ShowReservation(id As Long)
        End Sub
        Public Sub ShowCustomer(cn As Object, id As Long)
        End Sub
    End Class

    ''' <summary>Starts JalveRix on the test database as 017 does, with one set of rows named after T
    ''' (a reservation arriving today, one of October 2023 with its invoice, payment, ticket, key,
    ''' letters and mails), and opens the screens as 017's menus do.</summary>
    Public Module Env
        ''' <summary>
        ''' Set once per process: whole milliseconds of Now.Ticks, reduced Mod 10000000, so the
        ''' prefix is followed by at most seven digits. Every fixture name, text and key contains T,
        ''' which lets assertions pick their rows out of a database that other runs also fill.
        ''' </summary>
        Public T As String
        ''' <summary>
        ''' The ids Exec returns for the fixture's customer, today's reservation, the October 2023
        ''' reservation and the ticket; tests use them to insert related rows and to read values
        ''' back.
        ''' </summary>
        Public Cust, Res, Res23, Tick As Long
        Public Main As ListMain
        ''' <summary>The range the calendar dialog answers (frmCalendar allows no date after MaxYear).</summary>
        Public CalFrom, CalTill As Date
        ''' <summary>
        ''' Cleared by every Start; tests put it in assertion messages, or assert on it, to see
        ''' which dialogs appeared.
        ''' </summary>
        Public Seen As New List(Of String)
        Private ReadOnly Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), "zennero-lists")

        Public Sub Start()
            ' With nl-BE, dates display as dd/MM/yyyy, which the assertions rely on: 13 October
            ' 2023 must show as "13/10/2023".
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-BE")
            CalFrom = #10/1/2023# : CalTill = #10/31/2023#
            ' Main is Nothing only on the first Start in the process, so the fixture is inserted
            ' once and every later test reuses the same rows and window.
            If Main Is Nothing Then
                ' These are set before Fixture runs its inserts.
                clGlobal.Server = "127.0.0.1" : clGlobal.Database = "velsarix" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
                T = "Zl" & (Now.Ticks \ 10000 Mod 10000000)
                ' Mails are cached per id beside GlobalDir (its "\mail" folders); a fresh database reuses the ids.
                For Each d In IO.Directory.GetDirectories(IO.Path.GetTempPath(), "zennero-lists*")
                    If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
                Next
                ' Runs before the window exists, so screens that read the database in their
                ' constructors or Load already find the rows.
                Fixture()
                Main = New ListMain
                Main.Show()
            End If
            ' Assigned on every call, so late-bound calls through clGlobal.Mainform always reach
            ' the one ListMain.
            clGlobal.Mainform = Main
            Seen.Clear()
            ' The fresh-database state of the fraud counter, before LoadSettings checks it.
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
            ' Settings are loaded on their own connection, which is closed straight after, so no
            ' later query depends on it.
            Dim cn = New clMySQL().open()
            Call New clSetup().LoadSettings(cn, True, False)
            cn.Close()
            ' Points GlobalDir at the folder the first Start emptied; CreateDirectory does nothing
            ' when the folder already exists.
            GlobalDir = Dir
            IO.Directory.CreateDirectory(Dir)
            ' Day reservations and the statuses Optie to Afgewerkt, as a set-up park has them.
            ST1(85) = True
            ' Seven flags, 300 through 306 inclusive.
            For i = 300 To 306 : ST1(i) = True : Next
        End Sub

        Private Sub Fixture()
            ' d is today and e is three days later, both as SQL dates. at already carries its
            ' quotes and is used as the moment of every dated October 2023 row.
            Dim d = Format(Now.Date, "yyyy-MM-dd"), e = Format(Now.Date.AddDays(3), "yyyy-MM-dd"), at = "'2023-10-10 10:00'"
            Dim sect = Exec("insert into tblsections (fldsectionname,fldsort) values ('" & T & "S',98)")
            Cust = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry,fldemail1) values (0,now(),1,'" & T & "@gast.example')")
            Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldsex,fldname,fldfirstname1,fldadress,fldzipcode,fldcity) values (" & Cust & ",0,1,'" & T & "','Els','Dorp 1','8000','Brugge')")
            Dim obj = Exec("insert into tblobjects (fldobjectname,fldsort,fldsection) values ('" & T & "O',0," & sect & ")")
            ' The object is linked to the section for both the current year and 2023, so lists of
            ' either year find it.
            Exec("insert into tblobjectsections (fldyear,fldsectionid,fldobjectid) values (" & Now.Year & "," & sect & "," & obj & "),(2023," & sect & "," & obj & ")")
            ' Inserts one reservation of two adults for Cust on the fixture object. fldyear is
            ' taken from the first four characters of the begin date, so "2023-10-10" gives 2023,
            ' and del fills flddeleted. It returns the new reservation's id.
            Dim booking = Function(b As String, en As String, del As Integer) As Long
                              Dim id = Exec("insert into tblreservation (fldcustomer,fldstatus,fldyear,fldresnr,fldbegindate,fldenddate,fldadults,fldtype,fldchangedate,fldmakedate,flddeleted,fldbreakfast) values (" &
                                            Cust & ",3," & b.Substring(0, 4) & "," & (Now.Ticks Mod 100000) & ",'" & b & "','" & en & "',2,4,now(),now()," & del & ",1)")
                              Exec("insert into tblreservationobjects (fldobjectid,fldreservationid,fldsectionid) values (" & obj & "," & id & "," & sect & ")")
                              Return id
                          End Function
            ' Res arrives today and leaves in three days; Res23 covers 10 to 13 October 2023.
            Res = booking(d, e, 0)
            Res23 = booking("2023-10-10", "2023-10-13", 0)
            ' A deleted copy of today's booking, kept unnamed. It makes two rows begin today, of
            ' which the arrival list must show one.
            booking(d, e, 1)
            Dim prod = Exec("insert into tblproducts (flddescription,flddescnl,flddefaultprice,fldgroup,fldtva,fldaccount) values ('" & T & "P','" & T & "P',20,'" & T & "',1,700100)")
            Dim inv = Exec("insert into tblinvoice (fldinvoiceyear,fldcustomerid,fldreservationid,fldinvoicedate,fldinvoicenumber,fldpaydate,fldgroupid,fldref1,fldref2,fldpayref) values (2023," & Cust & "," & Res23 & ",'2023-10-10'," & (Now.Ticks Mod 100000) & ",'2023-10-10',1,'','','')")
            ' One item for three nights at 20 gives the 60 the debtor list totals; the payment of
            ' 25 below leaves 35 open.
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldqty,fldsequence,fldproductid,fldcomment,fldtva,fldnights,flddescription,fldaccount,fldprice) values (" & inv & ",1,1," & prod & ",0,1,3,'" & T & "P',700100,20)")
            Exec("insert into tblinvoicepayment (fldsum,fldcustomerid,fldinvoiceid,fldreservationid,flddatetime,fldinfo,fldmethod,flduserid) values (25," & Cust & "," & inv & "," & Res23 & "," & at & ",'" & T & "',1,1)")
            Tick = Exec("insert into tblticket (fldcustomerid,fldreservationid,flddatetime,fldpayementid,flduserid) values (" & Cust & "," & Res23 & "," & at & ",1,1)")
            ' Two at 7.5 make the 15 the ticket list assertion looks for.
            Exec("insert into tblticketdetail (flddescription,fldtva,fldticketid,fldproductid,fldnights,fldqty,fldprice,fldsequence) values ('" & T & "P',1," & Tick & "," & prod & ",1,2,7.5,1)")
            Exec("insert into tblguarantees (fldqty,fldreservationid,fldvalidated,fldprice,fldproductid,fldfreetext,flddatetime,fldpayid,flduserid) values (1," & Res23 & ",0,50," & prod & ",'" & T & "'," & at & ",1,1)")
            ' The key's text is "K" followed by T, the string the key lists are searched for.
            Exec("insert into tblkeys (fldcustomerid,fldkey,fldindex) values (" & Cust & ",'K" & T & "',0)")
            Exec("insert into tblkeytransactions (flddatetime,fldkey,fldinfo,fldcustomerid) values (" & at & ",'K" & T & "','uit'," & Cust & ")")
            Exec("insert into tblgdprtransactions (flddatetime,flduser,fldcustomer,fldcustomerid,fldaction,fldreason,fldtype) values (" & at & ",'admin','" & T & "'," & Cust & ",'inzage','vraag','mail')")
            Exec("insert into tblassurance (fldcustomerid,fldvendor,fldvalidfrom,fldvalidtill,fldpolisnumber) values (" & Cust & ",'" & T & "V','" & d & "','" & e & "','P1')")
            Exec("insert into tblcustomerletters (fldcustomerid,fldreservationid,flddatetime,flddocument,fldavailable) values (" & Cust & "," & Res23 & "," & at & ",'" & T & "D',1)")
            Dim sh = Exec("insert into tblsheet (fldcustomerid,flddate,flduserid,fldinternal) values (" & Cust & ",'2023-10-10',1,'" & T & "W')")
            Dim ms = Exec("insert into tblmessage (fldcustomerid,fldstatus) values (" & Cust & ",0)")
            Exec("insert into tblmessagedetail (fldmessage,fldid,flddatetime,flduserid) values ('" & T & "M'," & ms & "," & at & ",1)")
            Exec("insert into tblmails (fldmail,fldcustomerid,fldreservationid,fldhandled,flddatetime,fldremark) values ('From: a@b.example'," & Cust & "," & Res23 & ",1," & at & ",'" & T & "R')")
            Exec("insert into tblsendmails (fldmessage,flddatetime,fldemail,fldavailable,flduserid) values ('From: park@camping.example'," & at & ",'" & T & "@gast.example',1,1)")
        End Sub

        ''' <summary>
        ''' Searches the whole control tree under f and casts the first control with that name; when
        ''' no control matches, indexing the empty result throws.
        ''' </summary>
        Public Function Ctl(Of C As Control)(f As Control, name As String) As C
            Return CType(f.Controls.Find(name, True)(0), C)
        End Function

        ''' <summary>
        ''' Returns every descendant of c, excluding c itself, with each control's children listed
        ''' before the control.
        ''' </summary>
        Public Function All(c As Control) As IEnumerable(Of Control)
            Return c.Controls.Cast(Of Control)().SelectMany(Function(x) All(x).Concat({x}))
        End Function

        ''' <summary>
        ''' Toolbar items are not controls, so Controls.Find cannot reach them. This walks every
        ''' ToolStrip under f and searches its items, including drop-down items, returning the first
        ''' match; when nothing matches, First throws.
        ''' </summary>
        Public Function Item(f As Control, name As String) As ToolStripItem
            Return All(f).OfType(Of ToolStrip)().Select(Function(ts) ts.Items.Find(name, True).FirstOrDefault()).First(Function(i) i IsNot Nothing)
        End Function

        ''' <summary>Runs act while a timer answers the modal dialogs it opens: the calendar takes
        ''' CalFrom to CalTill, the customer search picks customer T, the file dialog saves as file;
        ''' any other dialog is closed (a message box so answers No) and its text kept in Seen.</summary>
        Public Sub Answering(act As Action, Optional file As String = "")
            ' Guards against re-entry: clicking a dialog's button can run a nested message loop in
            ' which this timer ticks again and would handle the same forms twice.
            Dim busy As Boolean
            ' A Windows Forms timer ticks on the UI thread through the message loop, which keeps
            ' running inside a modal dialog's ShowDialog, so the handler can reach dialogs that
            ' act is waiting on.
            Dim tm As New Timer With {.Interval = 100}
            AddHandler tm.Tick, Sub()
                                    If busy Then Return
                                    busy = True
                                    ' ToList takes a snapshot because closing forms changes
                                    ' Application.OpenForms during the loop. Only modal, visible
                                    ' forms are handled, so the MDI screens themselves are left
                                    ' alone.
                                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible).ToList()
                                        Select Case f.GetType().Name
                                            Case "frmCalendar"
                                                Dim mc = Ctl(Of MonthCalendar)(f, "MC")
                                                ' A calendar that allows one date only gets CalFrom
                                                ' as both ends; with the default range, 1 October
                                                ' 2023 is selected instead of the whole month.
                                                mc.SelectionRange = New SelectionRange(CalFrom, If(mc.MaxSelectionCount = 1, CalFrom, CalTill))
                                                Ctl(Of Button)(f, "cmdOK").PerformClick()
                                            Case "frmSearchCustomerSimple"
                                                Ctl(Of TextBox)(f, "txtName").Text = T
                                                Ctl(Of Button)(f, "btSearch").PerformClick()
                                                Dim vs = Ctl(Of C1FlexGrid)(f, "vsResult")
                                                ' Row 0 is the header. Every data row is selected
                                                ' exactly when its first cell equals Cust, which
                                                ' clears any other selection the search left.
                                                For r = 1 To vs.Rows.Count - 1
                                                    vs.Rows(r).Selected = CLng(vs(r, 0)) = Cust
                                                Next
                                                ' btOK is a toolbar item, so it is found with Item
                                                ' rather than Ctl.
                                                Item(f, "btOK").PerformClick()
                                            Case "DialogForm"
                                                ' The first combo box with empty text is taken as
                                                ' the file name box. When the caller passed no file,
                                                ' it stays empty.
                                                All(f).OfType(Of ComboBox)().First(Function(c) c.Text = "").Text = file
                                                All(f).OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                                            Case Else
                                                ' msgbox_text is read by reflection from whichever
                                                ' form lacks a case above; when the form has no such
                                                ' field, only its title goes into Seen.
                                                Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                                Seen.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                                f.Close()
                                        End Select
                                    Next
                                    busy = False
                                End Sub
            tm.Start()
            Try
                act()
            Finally
                ' Disposed even when act throws, so no timer is left to answer dialogs outside
                ' this call.
                tm.Dispose()
            End Try
        End Sub

        ''' <summary>Opens the screen in the main window as 017's menu does.</summary>
        Public Function Open(Of F As Form)(frm As F) As F
            ' Set before Show so the screen opens as a child inside Main, the way its menu opens
            ' it.
            frm.MdiParent = Main
            ' Show runs inside Answering because a screen's Load can open the calendar, the
            ' customer search or a message box. DoEvents then handles the messages queued by
            ' showing the form before Open returns.
            Answering(Sub()
                          frm.Show()
                          Application.DoEvents()
                      End Sub)
            Return frm
        End Function

        ''' <summary>Clicks a toolbar button while dialogs are answered.</summary>
        Public Sub Press(f As Form, name As String, Optional file As String = "")
            ' The item is looked up before the timer starts, so a missing button fails the test
            ' before any dialog handling begins.
            Dim i = Item(f, name)
            Answering(Sub()
                          ' A click on a split button's button part raises both ButtonClick and Click.
                          If TypeOf i Is ToolStripSplitButton Then CType(i, ToolStripSplitButton).PerformButtonClick()
                          i.PerformClick()
                          ' Handles messages queued by the click before Press returns and the
                          ' timer is disposed.
                          Application.DoEvents()
                      End Sub, file)
        End Sub

        ''' <summary>The grid's data rows, each as its cells' texts joined by " | ".</summary>
        Public Function Rows(f As Form, Optional grid As String = "vs") As String()
            Dim vs = Ctl(Of C1FlexGrid)(f, grid)
            ' Row 0 is the header, so data rows run from 1. Math.Max keeps Range from getting a
            ' negative count when the grid has no rows at all. GetDataDisplay gives each cell's
            ' displayed text, so cells "A", "" and "2" make "A |  | 2", which is why some expected
            ' strings contain doubled spaces.
            Return Enumerable.Range(1, Math.Max(0, vs.Rows.Count - 1)).Select(Function(r) String.Join(" | ", Enumerable.Range(0, vs.Cols.Count).Select(Function(c) CStr(vs.GetDataDisplay(r, c))))).ToArray()
        End Function

        ''' <summary>
        ''' A plain substring test on every data row, so it matches in any column and in partial
        ''' cells.
        ''' </summary>
        Public Function Shows(f As Form, text As String, Optional grid As String = "vs") As Boolean
            Return Rows(f, grid).Any(Function(r) r.Contains(text))
        End Function
    End Module

    Public Class ListTests
        <Fact>
        Public Sub ReservationListsShowTheBooking()
            Start()
            ' Res arrives today, so its row shows the object name followed by the customer's name
            ' and first name.
            Dim arrivals = Open(New ZenneRo.frmListingReservationSmall With {.TypeList = ZenneRo.frmListingReservationSmall.enTypeList.Arrivals})
            Assert.Contains(Rows(arrivals), Function(r) r.Contains(T & "O | " & T & " Els"))
            Dim departures = Open(New ZenneRo.frmListingReservationSmall With {.TypeList = ZenneRo.frmListingReservationSmall.enTypeList.Departures})
            ' The calendar answers with October 2023, which brings in Res23's departure on the
            ' 13th.
            Press(departures, "btSelectedDates")
            Assert.Contains(Rows(departures), Function(r) r.Contains("13/10/2023") AndAlso r.Contains(T))
            Assert.True(Shows(Open(New ZenneRo.frmListingArrDep), T & " Els"), "ArrDep")
            Assert.Contains(Rows(Open(New ZenneRo.frmListingObjectOverview)), Function(r) r.Contains(T & "O | ") AndAlso r.Contains(T & " Els"))
            Dim changed = Open(New ZenneRo.frmlistingReservation With {.Typelist = ZenneRo.frmlistingReservation.enTypeList.ChangedReservations})
            Assert.True(Shows(changed, T & "O"), String.Join(vbLf, Rows(changed)))
            Dim persons = Open(New ZenneRo.frmListingReservationPersons)
            Press(persons, "btSearch")
            Assert.Equal(4, Rows(persons).Count(Function(r) r.Contains(T & " | Els | Dorp 1")))
            Dim free = Open(New ZenneRo.frmListingFreePeriods)
            Press(free, "btSearch")
            ' Res23 starts on 10 October, so in the October range the object is free from the 1st
            ' until then.
            Assert.Contains(Rows(free), Function(r) r.Contains(T & "O | ") AndAlso r.Contains("01/10/2023") AndAlso r.Contains("10/10/2023"))
        End Sub

        <Fact>
        Public Sub DeletedReservationIsNoArrival()
            Start()
            ' Both the live and the deleted copy begin today; the arrival list opened without a
            ' TypeList must still show only one row with T.
            Dim n = CInt(Scalar("select count(*) from tblreservation where fldcustomer = " & Cust & " and fldbegindate = curdate()"))
            Assert.Equal(2, n)
            Assert.Single(Rows(Open(New ZenneRo.frmListingReservationSmall)), Function(r) r.Contains(T))
        End Sub

        <Fact>
        Public Sub InOutListChecksTheGuestIn()
            Start()
            Dim f = Open(New ZenneRo.frmInOut)
            Dim vs = Ctl(Of C1FlexGrid)(f, "vsIN")
            ' FindIndex gives -1 when no row matches, so the +1 turns that into 0 and the assert
            ' fails; otherwise it converts the data index into the grid row, after the header.
            Dim row = Array.FindIndex(Rows(f, "vsIN"), Function(r) r.Contains(T & " Els")) + 1
            Assert.True(row > 0)
            Dim flags = Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance
            ' StartEditing and FinishEditing are non-public, so they are invoked through
            ' reflection on the grid's runtime type. Together with the combo editor's selection,
            ' this acts like a user choosing IN in the inout column. The next assert reads Res
            ' back from the database to prove the choice was stored.
            vs.GetType().GetMethod("StartEditing", flags).Invoke(vs, {row, vs.Cols("inout").Index, Nothing})
            CType(vs.Editor, ComboBox).SelectedItem = "IN"
            vs.GetType().GetMethod("FinishEditing", flags).Invoke(vs, {False})
            Assert.Equal(1, CInt(Scalar("select fldinout from tblreservation where fldreservationid = " & Res)))
            Assert.True(Shows(Open(New ZenneRo.frmListCleaning), T & "O | "))
            ' 10 to 12 October covers Res23's arrival on the 10th and the following morning.
            CalFrom = #10/10/2023# : CalTill = #10/12/2023#
            Dim breakfast = Open(New ZenneRo.frmListBreakfast)
            Press(breakfast, "btSearch")
            ' Breakfast counts from the morning after arrival: none on the 10th, two adults on the 11th.
            Assert.Contains(Rows(breakfast), Function(r) r.Contains(T & "O |  |  |  |  | 2 | 0 | 0 | 2 | 2"))
        End Sub

        <Fact>
        Public Sub CustomerListsShowTheCustomer()
            Start()
            Dim customers = Open(New ZenneRo.frmListingCustomer)
            Press(customers, "btSearch")
            ' The failure message adds the grid rows and any dialogs seen, since a stray dialog
            ' can leave the list empty.
            Assert.True(Rows(customers).Count(Function(r) r.Contains(T & " | Els")) = 1, String.Join(vbLf, Rows(customers)) & String.Join(vbLf, Seen))
            Dim debtors = Open(New ZenneRo.frmListingOpencustomers)
            ' Called directly on the screen rather than through a toolbar button.
            debtors.GetOpenCustomers()
            ' 60 invoiced, 25 paid.
            Assert.Contains(Rows(debtors), Function(r) r.Contains(T & " Els") AndAlso r.EndsWith("35"))
            Dim letters = Open(New ZenneRo.frmListDocuments)
            ' The October answer covers the letter dated 10 October 2023 in the fixture.
            Press(letters, "btPeriod")
            Assert.True(Shows(letters, T & "D"))
            Assert.True(Shows(Open(New ZenneRo.frmListingAssurance), T & "V"))
        End Sub

        <Fact>
        Public Sub FinancialListsShowTheInvoicePaymentsAndTicket()
            Start()
            ' Each screen is searched over October 2023 and passes if it shows either the fixture
            ' product or the fixture customer; the form's name identifies the failing screen.
            For Each f As Form In {New ZenneRo.frmListTotalAccount, New ZenneRo.frmOverviewAccount, New ZenneRo.frmOverviewInvoices, New ZenneRo.frmOverviewSales,
                                   New ZenneRo.frmOverviewAnalytical, New ZenneRo.frmListingPayements, New ZenneRo.frmWarrantyOverview, New ZenneRo.frmWarrantyRegistrations}
                Press(Open(f), "btSearch")
                Assert.True(Shows(f, T & "P") OrElse Shows(f, T & " Els"), f.Name)
            Next
            Dim tickets = Open(New ZenneRo.frmlistingtickets)
            Press(tickets, "btSelectedDates")
            ' The ticket row starts with an empty first cell followed by the ticket id; 15 is its
            ' two items at 7.5.
            Assert.Contains(Rows(tickets), Function(r) r.StartsWith(" | " & Tick & " | ") AndAlso r.Contains("15"))
            Dim status = Open(New ZenneRo.frmCustomerPayStatus)
            ' Called directly but inside Answering, because loading the overview can raise
            ' dialogs.
            Answering(Sub() status.LoadOverview(0, True))
            Assert.True(Shows(status, T & " Els"))
        End Sub

        <Fact>
        Public Sub KeyGdprSheetMessageAndMailListsShowTheirRows()
            Start()
            Assert.True(Shows(Open(New ZenneRo.frmListKeys), "K" & T & " | " & T & " Els"))
            ' CalTill stays at 31 October, so range calendars take 10 to 31 October, and
            ' single-date calendars take only the 10th.
            CalFrom = #10/10/2023#
            Dim forms As Form() = {New ZenneRo.frmkeytransactions, New ZenneRo.frmgdprregister, New ZenneRo.frmListingWorkSheet, New ZenneRo.frmListMessages, New ZenneRo.frmListMails, New ZenneRo.frmListSendMails}
            ' The three arrays run in step: for index i, forms(i) is searched with buttons(i) and
            ' must show texts(i).
            Dim buttons = {"ToolStripButton1", "btSelectedDates", "btSearch", "btSearch", "btSearch", "btSelectDates"}
            Dim texts = {"K" & T, T & " | inzage", T & "W", T & "M", T & "R", T & "@gast"}
            For i = 0 To forms.Length - 1
                Press(Open(forms(i)), buttons(i))
                Assert.True(Shows(forms(i), texts(i)), forms(i).Name)
            Next
            Dim mails = Open(New ZenneRo.frmMails)
            ' Loads the mails of the fixture customer directly; received and sent mails land in
            ' separate grids, which Shows is pointed at by name.
            mails.LoadMails(Cust)
            Assert.True(Shows(mails, "2023, ", "vsReceived") AndAlso Shows(mails, T & "@gast", "vsSend"))
        End Sub

        <Fact>
        Public Sub WeatherOfADayIsEditedAndSaved()
            Start()
            ' Removes any weather of 1 to 3 March 2023 from earlier runs, so the screen starts
            ' with no stored rows and the count below must come out at exactly three.
            Exec("delete from tblweather where flddatetime between '2023-03-01' and '2023-03-03'")
            CalFrom = #3/1/2023# : CalTill = #3/3/2023#
            Dim f = Open(New ZenneRo.frmListWeather)
            Press(f, "btSelect")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            ' The header plus one row per day from 1 to 3 March; row 2 is therefore 2 March.
            Assert.Equal(4, vs.Rows.Count)
            vs(2, "min") = "4"
            vs(2, "max") = "warm"
            vs(2, "type") = arWeatherconditions(5)
            Press(f, "btSave")
            ' A maximum that is no number is stored as 15.
            Assert.Equal("4 15 5 1", CStr(Scalar("select concat_ws(' ',round(fldmin),round(fldmax),fldtype,fldmanual) from tblweather where flddatetime = '2023-03-02'")))
            Assert.Equal(3, CInt(Scalar("select count(*) from tblweather where flddatetime between '2023-03-01' and '2023-03-03'")))
        End Sub

        <Fact>
        Public Sub ListIsPreviewedPrintedAndExported()
            Start()
            Dim f = Open(New ZenneRo.frmListingReservationSmall)
            ' Previews left open by earlier tests are counted first, so only the one this click
            ' opens is checked and closed.
            Dim before = Application.OpenForms.OfType(Of frmPreview)().Count()
            Press(f, "btPreview")
            Assert.Equal(before + 1, Application.OpenForms.OfType(Of frmPreview)().Count())
            Application.OpenForms.OfType(Of frmPreview)().Last().Close()
            ' One second of slack allows for coarse file times; only PDFs written after the print
            ' click count.
            Dim since = Now.AddSeconds(-1)
            Press(f, "btPrint")
            Dim pdf As String = Nothing
            ' Printing writes its PDF in its own time, so the folder is polled up to 60 times
            ' every 500 ms, 30 seconds in all, for a new file whose text contains "Reservering".
            For i = 1 To 60
                pdf = IO.Directory.GetFiles("/root/PDF", "*.pdf").FirstOrDefault(Function(p) IO.File.GetLastWriteTime(p) > since AndAlso PdfText(p).Contains("Reservering"))
                If pdf IsNot Nothing Then Exit For
                Threading.Thread.Sleep(500)
            Next
            Assert.NotNull(pdf)
            Dim xls = IO.Path.Combine(IO.Path.GetTempPath(), T & ".xls")
            Press(f, "btExport", xls)
            ' The bytes are read as ISO-8859-1, code page 28591, which maps each byte to one
            ' character, so the plain-ASCII marker is found whatever the file's layout.
            Assert.Contains(T & "O", System.Text.Encoding.GetEncoding(28591).GetString(IO.File.ReadAllBytes(xls)))
        End Sub

        Private Shared Function PdfText(pdf As String) As String
            ' pdftotext with "-" as its output writes the text to standard output, which is read
            ' to its end.
            Dim p = Process.Start(New ProcessStartInfo("pdftotext", pdf & " -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            Return p.StandardOutput.ReadToEnd()
        End Function

        <Fact>
        Public Sub ColumnChooserShowsColumnsWithoutAStoredChoice()
            Start()
            Dim f = Open(New ZenneRo.frmListingReservationPersons)
            ' Opening the screen raised no dialog.
            Assert.Empty(Seen)
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            Dim chooser = CType(Item(f, "btColumn"), ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripMenuItem)()
            ' Each menu item's Tag holds its column index; with no stored choice, every item is
            ' checked and every column shown.
            Assert.All(chooser, Sub(m) Assert.True(m.Checked AndAlso vs.Cols(CInt(m.Tag)).Visible))
            Dim city = chooser.First(Function(m) m.Text = vs.Cols("city").Caption)
            city.PerformClick()
            Assert.False(vs.Cols("city").Visible)
            f.Close()
            ' A new instance still hides city, so the choice outlives the closed form. Clicking
            ' the item again shows city once more, so the later person list tests start with all
            ' columns visible.
            Dim g = Open(New ZenneRo.frmListingReservationPersons)
            Assert.False(Ctl(Of C1FlexGrid)(g, "vs").Cols("city").Visible)
            CType(Item(g, "btColumn"), ToolStripDropDownItem).DropDownItems.Cast(Of ToolStripMenuItem)().First(Function(m) m.Text = city.Text).PerformClick()
            Assert.True(Ctl(Of C1FlexGrid)(g, "vs").Cols("city").Visible)
        End Sub

        <Fact>
        Public Sub CleaningListHidesDeparturesThatAreNotChosen()
            Start()
            CalFrom = #10/13/2023# : CalTill = #10/13/2023#
            Dim f = Open(New ZenneRo.frmListCleaning)
            Press(f, "btSearch")
            ' The list types are items of the split button's drop-down: Blijvers is switched on
            ' and departures off.
            Dim types = CType(Item(f, "ToolStripSplitButton1"), ToolStripDropDownItem).DropDownItems
            Dim departures = CType(types("VertrekkersToolStripMenuItem"), ToolStripMenuItem)
            CType(types("BlijversToolStripMenuItem"), ToolStripMenuItem).Checked = True
            departures.Checked = False
            Try
                ' The stay of the 10th ends on the 13th: no stayer, and no departure while departures are off.
                Dim row = Rows(f).First(Function(r) r.Contains(T & "O | "))
                Assert.DoesNotContain("Blijvers", row)
            Finally
                ' Departures are switched back on even when the assertion fails.
                departures.Checked = True
            End Try
        End Sub

        <Fact>
        Public Sub CleaningListCountsNoArrivalAsDeparture()
            Start()
            Dim obj = Scalar("select fldobjectid from tblobjects where fldobjectname = '" & T & "O'")
            ' A stay of 7 to 10 February 2011 on the fixture object, far from the other fixture
            ' dates, so on the 7th it can only count as an arrival.
            Dim id = Exec("insert into tblreservation (fldcustomer,fldstatus,fldyear,fldresnr,fldbegindate,fldenddate,fldadults,fldtype,fldchangedate,fldmakedate) values (" & Cust & ",3,2011,1,'2011-02-07','2011-02-10',2,4,now(),now())")
            Exec("insert into tblreservationobjects (fldobjectid,fldreservationid,fldsectionid) values (" & obj & "," & id & ",0)")
            CalFrom = #2/7/2011# : CalTill = #2/7/2011#
            Try
                Dim f = Open(New ZenneRo.frmListCleaning)
                CType(CType(Item(f, "ToolStripSplitButton1"), ToolStripDropDownItem).DropDownItems("AankomersToolStripMenuItem"), ToolStripMenuItem).Checked = True
                Press(f, "btSearch")
                ' Only arrivals on the 7th: the departures total (second row from the bottom) stays empty.
                Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
                ' Val of an empty cell is 0, so this passes both for an empty total and for a
                ' zero.
                Assert.Equal(0.0, Val(vs(vs.Rows.Count - 2, 2)))
            Finally
                Exec("delete from tblreservation where fldreservationid = " & id)
            End Try
        End Sub

        <Fact>
        Public Sub DocumentOfMidnightOnTheFirstDayIsListed()
            Start()
            ' Dated exactly at midnight on 1 October, the first moment of the range the calendar
            ' answers.
            Exec("insert into tblcustomerletters (fldcustomerid,fldreservationid,flddatetime,flddocument,fldavailable) values (" & Cust & "," & Res23 & ",'2023-10-01 00:00:00','" & T & "E',1)")
            Dim letters = Open(New ZenneRo.frmListDocuments)
            Press(letters, "btPeriod")
            Assert.True(Shows(letters, T & "E"))
        End Sub

        <Fact>
        Public Sub TotalsPerAccountKeepTheirRowsOnASecondSearch()
            Start()
            ' An invoice on a second account, so that a subtotal row lies between the data rows.
            Dim c = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry) values (0,now(),1)")
            Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldsex,fldname,fldfirstname1) values (" & c & ",0,1,'" & T & "','Bo')")
            Dim prod = Exec("insert into tblproducts (flddescription,flddescnl,flddefaultprice,fldgroup,fldtva,fldaccount) values ('" & T & "Q','" & T & "Q',30,'" & T & "',1,700200)")
            Dim inv = Exec("insert into tblinvoice (fldinvoiceyear,fldcustomerid,fldreservationid,fldinvoicedate,fldinvoicenumber,fldpaydate,fldgroupid,fldref1,fldref2,fldpayref) values (2023," & c & ",0,'2023-10-12'," & (Now.Ticks Mod 100000) & ",'2023-10-12',1,'','','')")
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldqty,fldsequence,fldproductid,fldcomment,fldtva,fldnights,flddescription,fldaccount,fldprice) values (" & inv & ",1,1," & prod & ",0,1,1,'" & T & "Q',700200,30)")
            Dim f = Open(New ZenneRo.frmListTotalAccount)
            Press(f, "btSearch")
            Dim first = Rows(f)
            Press(f, "btSearch")
            ' Assert.Equal compares the two arrays element by element, so a second search must
            ' rebuild the same rows in the same order.
            Assert.Equal(first, Rows(f))
        End Sub

        <Fact>
        Public Sub DebtorWithoutPaymentsIsListed()
            Start()
            Dim c = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry) values (0,now(),1)")
            Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldsex,fldname,fldfirstname1) values (" & c & ",0,1,'" & T & "','Jan')")
            Dim inv = Exec("insert into tblinvoice (fldinvoiceyear,fldcustomerid,fldreservationid,fldinvoicedate,fldinvoicenumber,fldpaydate,fldgroupid,fldref1,fldref2,fldpayref) values (2023," & c & ",0,'2023-10-11'," & (Now.Ticks Mod 100000) & ",'2023-10-11',1,'','','')")
            ' Copies the fixture product's id with insert ... select: one item for two nights at
            ' 20 gives the 40 expected, and with no payment all of it stays open.
            Exec("insert into tblinvoicedetail (fldinvoiceid,fldqty,fldsequence,fldproductid,fldcomment,fldtva,fldnights,flddescription,fldaccount,fldprice) select " & inv & ",1,1,fldproductid,0,1,2,'" & T & "P',700100,20 from tblproducts where flddescription = '" & T & "P'")
            Dim debtors = Open(New ZenneRo.frmListingOpencustomers)
            debtors.GetOpenCustomers()
            Assert.Contains(Rows(debtors), Function(r) r.Contains(T & " Jan") AndAlso r.EndsWith("40"))
        End Sub

        <Fact>
        Public Sub PersonListWithoutSectionsListsTheGuestsAndTheirCustomer()
            Start()
            Dim f = Open(New ZenneRo.frmListingReservationPersons)
            ' Every section is unchecked before the search.
            For Each s As ToolStripMenuItem In CType(Item(f, "btSections"), ToolStripDropDownItem).DropDownItems
                s.Checked = False
            Next
            Press(f, "btSearch")
            Dim row = Array.FindIndex(Rows(f), Function(r) r.Contains(T & " | Els | Dorp 1")) + 1
            Assert.True(row > 0, String.Join(vbLf, Seen))
            ' The customerid cell of the guest's row must hold the fixture customer.
            Assert.Equal(Cust, CLng(Ctl(Of C1FlexGrid)(f, "vs")(row, "customerid")))
        End Sub

        <Fact>
        Public Sub CustomerMessageListStaysOnTheCustomerWhenActivatedAgain()
            Start()
            Dim f = Open(New ZenneRo.frmListMessages)
            ' Loads only the fixture customer's messages. Another child window is then opened and
            ' closed, and this one activated again, after which the customer's message must still
            ' be listed.
            f.LoadMessages(False, Cust)
            Dim other = Open(New Form)
            f.Activate()
            Application.DoEvents()
            other.Close()
            Assert.True(Shows(f, T & "M"))
        End Sub

        <Fact>
        Public Sub SavedPaymentKeepsItsTimeOfDay()
            Start()
            ' A payment at 15:30 on 14 March 2019 with no customer, invoice or reservation;
            ' searching and then saving that day must store the same time back.
            Dim pay = Exec("insert into tblinvoicepayment (fldsum,fldcustomerid,fldinvoiceid,fldreservationid,flddatetime,fldinfo,fldmethod,flduserid) values (12,0,0,0,'2019-03-14 15:30:00','" & T & "',1,1)")
            CalFrom = #3/14/2019# : CalTill = #3/14/2019#
            Dim f = Open(New ZenneRo.frmListingPayements)
            Press(f, "btSearch")
            Press(f, "btSave")
            Assert.Equal("2019-03-14 15:30:00", CStr(Scalar("select date_format(flddatetime,'%Y-%m-%d %H:%i:%s') from tblinvoicepayment where fldid = " & pay)))
        End Sub

        <Fact>
        Public Sub CustomerOfAPaymentOnAReservationWithoutInvoiceStays()
            Start()
            ' A payment on Res23 with no invoice. Its customer cell button is clicked by invoking
            ' the non-public handler through reflection inside Answering, and the dialog it raises
            ' must mention the known reservation.
            Exec("insert into tblinvoicepayment (fldsum,fldcustomerid,fldinvoiceid,fldreservationid,flddatetime,fldinfo,fldmethod,flduserid) values (13,0,0," & Res23 & ",'2019-03-15 09:00:00','" & T & "',1,1)")
            CalFrom = #3/15/2019# : CalTill = #3/15/2019#
            Dim f = Open(New ZenneRo.frmListingPayements)
            Press(f, "btSearch")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            Dim row = Array.FindIndex(Rows(f), Function(r) r.Contains(T)) + 1
            Dim click = f.GetType().GetMethod("vs_CellButtonClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Answering(Sub() click.Invoke(f, {vs, New RowColEventArgs(row, vs.Cols("customer").Index)}))
            Assert.Contains(Seen, Function(s) s.Contains("reservering gekend"))
        End Sub

        <Fact>
        Public Sub StaysOfATourOperatorWithoutContactAreListed()
            Start()
            ' The tour operator customer has no contact row; only the guest has one. The
            ' reservation links both, and its voucher text is what the list must show.
            Dim tour = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry,fldtypecustomer) values (0,now(),1,3)")
            Dim guest = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry) values (0,now(),1)")
            Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldsex,fldname,fldfirstname1) values (" & guest & ",0,1,'" & T & "','Wim')")
            Exec("insert into tblreservation (fldcustomer,fldtoid,fldyear,fldresnr,fldbegindate,fldenddate,fldvoicher,fldtype) values (" & guest & "," & tour & ",2023,8,'2023-10-02','2023-10-05','" & T & "V',7)")
            Dim f = Open(New ZenneRo.frmListingTouroperator)
            Press(f, "btDates")
            Assert.True(Shows(f, T & "V"))
        End Sub

        <Fact>
        Public Sub MailOfAnEarlierPeriodIsNotViewedFromAnEmptyOne()
            Start()
            CalFrom = #10/10/2023# : CalTill = #10/10/2023#
            Dim f = Open(New ZenneRo.frmListMails)
            Press(f, "btSearch")
            ' The grid's current row is set to the fixture mail of 10 October before the range
            ' moves to a day in 2002.
            Ctl(Of C1FlexGrid)(f, "vs").Row = Array.FindIndex(Rows(f), Function(r) r.Contains(T & "R")) + 1
            CalFrom = #1/2/2002# : CalTill = #1/2/2002#
            Press(f, "btSearch")
            Dim before = Application.OpenForms.OfType(Of frmMailMessage)().Count()
            Press(f, "btViewmail")
            ' After the second search, viewing must open no new mail window.
            Assert.Equal(before, Application.OpenForms.OfType(Of frmMailMessage)().Count())
        End Sub
    End Class
End Namespace
