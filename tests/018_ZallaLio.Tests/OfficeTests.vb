' Tests ZallaLio's office forms: maintenance periods, contract merging, time registrations,
' database maintenance and saved queries. Each test opens a form through the shared helpers and
' fills its controls. It queues answers for the dialogs that a button will raise, clicks the
' button, and checks the outcome in the tables and grids. Dialogs of other forms, such as the
' customer search and the letter editor, are driven by control name, so a renamed control there
' breaks these tests. The contract tests tag their names with a number from the clock, so that
' records of earlier runs don't match.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clsLibrary
Imports Xunit

Public Class OfficeTests
    <Fact>
    Public Sub MaintenancePeriodBlocksTheObject()
        Dim o = Obj("Onderhoud")
        ' A date 30 days ahead. The begin date read back must equal it exactly, with no time part.
        Dim d = Now.Date.AddDays(30)
        Dim f = Open(Of ZallaLio.frmMaintenance)()
        f.dtFrom.Value = d : f.dtTill.Value = d.AddDays(3)
        ' The object is put straight into the list as a clReservationObjects item instead of being
        ' picked through a dialog.
        f.lstObjects.Items.Add(New clReservationObjects(o, 0, "ZallaTest Onderhoud"))
        f.txtRemark.Text = "ZallaTest"
        f.btSave.PerformClick()
        ' The period is stored as a reservation, and the object's one reservation row gives its
        ' id.
        Dim r = CLng(Scalar("select fldreservationid from tblreservationobjects where fldobjectid = " & o))
        ' The reservation behind a maintenance period has no customer: fldcustomer is 0.
        Assert.Equal(0L, CLng(Scalar("select fldcustomer from tblreservation where fldreservationid = " & r)))
        Assert.Equal(d, CDate(Scalar("select fldbegindate from tblreservation where fldreservationid = " & r)))
        ' Column 1 of the grid holds the reservation id. The row is found now so that it can be
        ' selected for the delete at the end.
        Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(i) CLng(f.vs(i, 1)) = r)
        ' A second period over the same days is refused.
        f.btNew.PerformClick()
        ' Days d+1 to d+2 lie inside the first period, d to d+3, so the object is no longer free.
        f.dtFrom.Value = d.AddDays(1) : f.dtTill.Value = d.AddDays(2)
        f.lstObjects.Items.Add(New clReservationObjects(o, 0, "ZallaTest Onderhoud"))
        Dim said As New List(Of String)
        ' The refusal comes as a message box. Its text is kept in said, and it is closed with OK.
        Answer(Read(said, "OK"))
        f.btSave.PerformClick()
        Assert.Contains("niet meer vrij", said(0))
        ' There is still only one reservation row for the object, so the refused period wrote
        ' none.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblreservationobjects where fldobjectid = " & o)))
        ' Deleting the period frees the object again.
        f.vs.Rows(row).Selected = True
        Answer(Press("Yes"))
        f.btDelete.PerformClick()
        ' The reservation is flagged as deleted rather than removed, so its row stays and
        ' flddeleted reads 1.
        Assert.Equal(1L, CLng(Scalar("select flddeleted from tblreservation where fldreservationid = " & r)))
        f.Close()
    End Sub

    ''' <summary>Finds the customer by name in JalveRix's customer search and takes it.</summary>
    Private Function Find(name As String) As Action(Of Form)
        Return Sub(f)
                   Ctl(Of TextBox)(f, "txtName").Text = name
                   Click(f, "btSearch")
                   ' Row 1 is the first result under the header. The tagged name makes it the
                   ' customer being sought.
                   Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsResult").Row = 1
                   Click(f, "btOK")
               End Sub
    End Function

    <Fact>
    Public Sub ContractIsMergedForTwoCustomers()
        Start()
        ' Mod binds tighter than &, so this gives "Z" followed by the last six digits of the tick
        ' count. For example, ticks 638500001234567 give "Z234567", and leading zeros are dropped.
        Dim tag = "Z" & Now.Ticks Mod 1000000
        Dim a = Customer("Verhuurder" & tag), b = Customer("Huurder" & tag)
        ' Only customer a gets a reservation, and its begin date is the date the merged contract
        ' must show.
        Res(a, "2026-09-01", "2026-09-15")
        ' The assertion below expects this text with customer 1's name, customer 2's name and the
        ' reservation's begin date in the fields, in that order.
        Dim rtf = "{\rtf1\ansi Contract tussen <<21>> en <221>> van <<121>>\par}"
        ' Backslashes are doubled because MySQL reads a backslash in a quoted literal as an
        ' escape. Without this, the \r of \rtf1 would become a carriage return.
        Dim tpl = Exec("insert into tbldefaultletters (fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values ('ZallaTest contract " & tag & "',0,0,1,'" & rtf.Replace("\", "\\") & "')")
        Dim f = Open(Of ZallaLio.frmContracts)()
        ' The answer is set up before the click, since PerformClick runs the click handler,
        ' including the dialog it shows, before returning.
        Answer(Find("ZallaTest Verhuurder" & tag))
        f.btSelectCustomer1.PerformClick()
        ' Row 1 of the reservation grid is taken, and customer a has just the one reservation made
        ' above.
        Answer(Sub(d)
                   Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(d, "vsRes").Row = 1
                   Click(d, "btok")
               End Sub)
        f.btSelectReservation1.PerformClick()
        Answer(Find("ZallaTest Huurder" & tag))
        f.btSelectCustomer2.PerformClick()
        Assert.Equal("ZallaTest Huurder" & tag & " An", f.txtCustomer2.Text.Trim())
        ' The contract template is picked in the editor's document list.
        WhenShown("frmDefault", Function(d)
                                    Dim l = CType(d.Controls.Find("lstDocuments", True)(0), ListBox)
                                    Dim doc = l.Items.Cast(Of Object)().FirstOrDefault(Function(x) x.GetDescription() = "ZallaTest contract " & tag)
                                    If doc Is Nothing Then Return False
                                    l.SelectedItem = doc
                                    Click(d, "btOK")
                                    Return True
                                End Function)
        f.btok.PerformClick()
        ' The merged contract opens in an editor form, and Last takes the one opened most
        ' recently.
        Dim editor = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().FullName = "ValdeNia.frmMain")
        ' Only the trimmed plain text is compared, with the begin date printed as dd/MM/yyyy.
        Assert.Equal("Contract tussen ZallaTest Verhuurder" & tag & " en ZallaTest Huurder" & tag & " van 01/09/2026", editor.Controls.Find("textControl1", True)(0).Text.Trim())
        editor.Close()
    End Sub

    <Fact>
    Public Sub ContractDropsTheReservationOfAReplacedCustomer()
        Start()
        Dim tag = "Z" & Now.Ticks Mod 1000000
        ' Only the Oud customers get reservations. The Nieuw customers replace them afterwards and
        ' have none.
        Dim a = Customer("Oud1" & tag), c = Customer("Oud2" & tag)
        Customer("Nieuw1" & tag) : Customer("Nieuw2" & tag)
        Res(a, "2026-09-01", "2026-09-15") : Res(c, "2026-10-01", "2026-10-15")
        Dim rtf = "{\rtf1\ansi Contract <<21>> <<121>> en <221>> <2121>>\par}"
        Exec("insert into tbldefaultletters (fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values ('ZallaTest contract " & tag & "',0,0,1,'" & rtf.Replace("\", "\\") & "')")
        Dim f = Open(Of ZallaLio.frmContracts)()
        Dim takeRes = Sub(d As Form)
                          Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(d, "vsRes").Row = 1
                          Click(d, "btok")
                      End Sub
        ' Each side first gets a customer with a reservation, then another customer.
        Answer(Find("ZallaTest Oud1" & tag)) : f.btSelectCustomer1.PerformClick()
        Answer(takeRes) : f.btSelectReservation1.PerformClick()
        ' Choosing another customer on a side after a reservation was taken is expected to drop
        ' that reservation from the contract.
        Answer(Find("ZallaTest Nieuw1" & tag)) : f.btSelectCustomer1.PerformClick()
        Answer(Find("ZallaTest Oud2" & tag)) : f.btSelectCustomer2.PerformClick()
        Answer(takeRes) : f.btSelectReservation2.PerformClick()
        Answer(Find("ZallaTest Nieuw2" & tag)) : f.btSelectCustomer2.PerformClick()
        WhenShown("frmDefault", Function(d)
                                    Dim l = CType(d.Controls.Find("lstDocuments", True)(0), ListBox)
                                    Dim doc = l.Items.Cast(Of Object)().FirstOrDefault(Function(x) x.GetDescription() = "ZallaTest contract " & tag)
                                    If doc Is Nothing Then Return False
                                    l.SelectedItem = doc
                                    Click(d, "btOK")
                                    Return True
                                End Function)
        f.btok.PerformClick()
        Dim editor = Application.OpenForms.Cast(Of Form)().Last(Function(x) x.GetType().FullName = "ValdeNia.frmMain")
        ' The text is read before the editor is closed, since closing a form shown without
        ' ShowDialog disposes its controls.
        Dim text = editor.Controls.Find("textControl1", True)(0).Text
        editor.Close()
        Assert.Contains("ZallaTest Nieuw1" & tag, text)
        Assert.Contains("ZallaTest Nieuw2" & tag, text)
        ' Both reservations begin in 2026, so the absence of "/2026" shows that neither
        ' reservation date reached the contract.
        Assert.DoesNotContain("/2026", text)
    End Sub

    <Fact>
    Public Sub TimeRegistrationIsAddedAndCorrected()
        Start()
        ' The user is inserted first so that the dialog's name list can offer it.
        Exec("insert into tbltimeusers (fldname,fldcardid) values ('ZallaTest Piet',9180)")
        Dim f = Open(Of ZallaLio.frmTimeRegistrations)()
        Answer(Sub(d)
                   Dim names = Ctl(Of ComboBox)(d, "cbNames")
                   names.SelectedIndex = names.Items.IndexOf("ZallaTest Piet")
                   ' dt2 is 12:30 and dt1 is 08:00 today. The grid's time is their difference in
                   ' minutes: 4.5 hours, which is 270.
                   Ctl(Of DateTimePicker)(d, "dt2").Value = Now.Date.AddHours(12.5)
                   Ctl(Of DateTimePicker)(d, "dt1").Value = Now.Date.AddHours(8)
                   Ctl(Of TextBox)(d, "TextBox1").Text = "Keuken"
                   Click(d, "btok")
               End Sub)
        f.btAddregistration.PerformClick()
        Dim id = CLng(Scalar("select fldid from tbltimeregistrations where fldname = 'ZallaTest Piet'"))
        Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(i) CLng(f.vs(i, "id")) = id)
        Assert.Equal(270.0, CDbl(f.vs(row, "time")))
        ' The clock-out is corrected in the grid.
        Edit(f.vs, row, "out", CStr(Now.Date.AddHours(13)))
        Assert.Equal(300.0, CDbl(f.vs(row, "time")))
        Assert.Equal(Now.Date.AddHours(13), CDate(Scalar("select fldout from tbltimeregistrations where fldid = " & id)))
        Assert.Equal(1L, CLng(Scalar("select fldchanged from tbltimeregistrations where fldid = " & id)))
        f.Close()
    End Sub

    <Fact>
    Public Sub OpenRegistrationKeepsZeroMinutesWhenItsRemarkChanges()
        Start()
        ' A registration with only a clock-in time, formatted as a MySQL datetime literal.
        Dim id = Exec("insert into tbltimeregistrations (fldname,fldin) values ('ZallaTest Jan','" & Format(Now.Date.AddHours(8), "yyyy-MM-dd HH:mm:ss") & "')")
        Dim f = Open(Of ZallaLio.frmTimeRegistrations)()
        Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(i) CLng(f.vs(i, "id")) = id)
        Edit(f.vs, row, "remark", "Nog binnen")
        ' Editing the remark must leave the time at 0 rather than compute one from the missing
        ' clock-out.
        Assert.Equal(0.0, CDbl(f.vs(row, "time")))
        Assert.Equal("Nog binnen", CStr(Scalar("select flddescription from tbltimeregistrations where fldid = " & id)))
        f.Close()
    End Sub

    <Fact>
    Public Sub DatabaseMaintenanceShowsTheTables()
        Dim f = Open(Of ZallaLio.frmDatabaseMaintenance)()
        ' Command 0 lists the tables, with their names in column 1 under a "Name" header.
        f.cbCommand.SelectedIndex = 0
        f.btPerform.PerformClick()
        Assert.Equal("Name", CStr(f.vs(0, 1)))
        Assert.Contains("tblenergydata", Enumerable.Range(1, f.vs.Rows.Count - 1).Select(Function(i) CStr(f.vs(i, 1))))
        ' Check tables gives one status line per table.
        f.cbCommand.SelectedIndex = f.cbCommand.FindStringExact("Check tables")
        f.btPerform.PerformClick()
        Assert.Equal("Table", CStr(f.vs(0, 1)))
        ' The count only bounds the list from below, because the exact number depends on the
        ' database's tables.
        Assert.True(f.vs.Rows.Count > 100)
        f.Close()
    End Sub

    <Fact>
    Public Sub SavedQueryIsRunAgain()
        Start()
        ' The customer row created here is what the saved query selects by name.
        Customer("Query")
        Dim f = Open(Of ZallaLio.frmDatabaseTables)()
        f.sql.Text = "select fldname, fldcity from tblcustomercontacts where fldname = 'ZallaTest Query'"
        Answer(Sub(d)
                   ' The save dialog's first text box takes the query's name, and Press confirms
                   ' it with OK.
                   d.Controls.OfType(Of TextBox)().First().Text = "ZallaTest klanten"
                   Press("OK")(d)
               End Sub)
        f.btSave.PerformClick()
        Assert.Equal(f.sql.Text, CStr(Scalar("select fldsql from tblquerys where fldname = 'ZallaTest klanten'")))
        f.Close()
        f = Open(Of ZallaLio.frmDatabaseTables)()
        ' The reopened form must offer the saved query by name in cbquery.
        f.cbquery.SelectedItem = f.cbquery.Items.Cast(Of lstItem)().First(Function(q) q.GetDescription = "ZallaTest klanten")
        f.btok.PerformClick()
        ' Columns follow the query's select order: fldname is in 1 and fldcity in 2, with the
        ' column names in row 0.
        Assert.Equal("fldcity", CStr(f.vs(0, 2)))
        Assert.Equal("Brugge", CStr(f.vs(1, 2)))
        ' A wrong query is reported, not run.
        f.sql.Text = "select nothing from nowhere"
        Dim said As New List(Of String)
        Answer(Read(said, "OK"))
        f.btok.PerformClick()
        ' The message box text names the missing table from the failed query.
        Assert.Contains("nowhere", said(0))
        f.Close()
    End Sub
End Class
