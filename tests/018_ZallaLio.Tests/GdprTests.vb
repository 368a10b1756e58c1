' Searches for customers with nothing booked since a cut-off date, anonymises one of them, and
' checks both the database and the GDPR register string. Both customers were created in 2009 and
' have stays in 2010, but only the recent one also has a stay ten days ago. The test expects that
' recent stay to keep it out of the list.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

Public Class GdprTests
    <Fact>
    Public Sub InactiveCustomerIsAnonymisedAndRegistered()
        Start()
        Dim old = Customer("Oud"), recent = Customer("Recent")
        Exec("update tblcustomerids set fldcreatedate = '2009-05-01', fldemail1 = 'oud@zalla.example' where fldcustomerid = " & old)
        Exec("update tblcustomerids set fldcreatedate = '2009-05-01' where fldcustomerid = " & recent)
        Res(old, "2010-07-01", "2010-07-08")
        Res(recent, "2010-07-01", "2010-07-08")
        Res(recent, Format(Now.AddDays(-10), "yyyy-MM-dd"), Format(Now.AddDays(-3), "yyyy-MM-dd"))
        clGlobal.GDPR_data = ""
        Dim f = Open(Of ZallaLio.frmgdprmaintenance)()
        f.dtBefore.Text = "01/01/2015"
        f.btSearch.PerformClick()
        Dim ids = Enumerable.Range(1, f.vs.Rows.Count - 1).Select(Function(i) CLng(f.vs(i, "id"))).ToList()
        Assert.Contains(old, ids)
        Assert.DoesNotContain(recent, ids)
        ' ids starts at grid row 1, so its index plus one gives the grid row.
        f.vs.Rows(ids.IndexOf(old) + 1).Selected = True
        ' The Yes answer is set up before the click because the confirmation dialog is modal.
        Answer(Press("Yes"))
        f.btAnonymise.PerformClick()
        Assert.Equal("GDPR", CStr(Scalar("select fldname from tblcustomercontacts where fldcustomerid = " & old)))
        Assert.Equal("", CStr(Scalar("select fldemail1 from tblcustomerids where fldcustomerid = " & old)))
        Assert.Equal("ZallaTest Recent", CStr(Scalar("select fldname from tblcustomercontacts where fldcustomerid = " & recent)))
        Assert.Contains("," & old & ",'ZallaTest Oud An','Anonimiseren'", clGlobal.GDPR_data)
        clGlobal.GDPR_data = ""
        f.Close()
        ' Anonymising replaced the ZallaTest name that Cleanup matches on, so this customer's rows
        ' are removed here instead.
        Exec("delete from tblcustomercontacts where fldcustomerid = " & old)
        Exec("delete from tblcustomerids where fldcustomerid = " & old)
    End Sub
End Class
