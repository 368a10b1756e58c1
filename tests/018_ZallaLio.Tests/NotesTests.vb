' Tests ZallaLio's notes, customer history and contact list forms against the database. Each test
' makes its rows through the shared helpers and loads a form with a connection that it closes
' right after loading. It then acts through the form's buttons and text boxes and checks both the
' grid and the tables with direct queries. The count queries show that saving and deleting still
' reach the tables after that connection is closed.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

Public Class NotesTests
    <Fact>
    Public Sub ReservationNoteIsSavedAndFoundBySearch()
        Start()
        Dim c = Customer("Nota")
        Dim r = Res(c, "2026-07-01", "2026-07-08")
        Dim cn = New clMySQL().open()
        Dim f As New ZallaLio.frmNotes
        f.LoadNotes(cn, 2, r)
        cn.Close()
        f.Show()
        f.txtMessage.Text = "ZallaTest sleutel afgegeven"
        f.btSave.PerformClick()
        ' The row is found by its type, its reservation link and its exact text. A count of
        ' exactly 1 also shows that the note was saved only once.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblnotes where fldtype = 2 and fldlink = " & r & " and fldtext = 'ZallaTest sleutel afgegeven'")))
        ' Rows.Count includes the header row, so 2 means that the one new note is listed.
        Assert.Equal(2, f.vs.Rows.Count)
        f.Close()
        ' The main menu's search over reservation notes lists it with its reservation and customer.
        Dim s = Open(Of ZallaLio.frmNotes)()
        cn = New clMySQL().open()
        s.LoadNotes(cn, 4, 0, "sleutel afgegeven")
        cn.Close()
        ' Data rows start at 1, after the header row. Other notes containing the same words can
        ' match the search, so the row is picked by its full text.
        Dim row = Enumerable.Range(1, s.vs.Rows.Count - 1).First(Function(i) CStr(s.vs(i, "fldtext")) = "ZallaTest sleutel afgegeven")
        Assert.Equal(c, CType(s.vs(row, "customer"), clsLibrary.lstItem).GetID)
        s.vs.Row = row
        s.btReservation.PerformClick()
        Assert.Contains("reservation " & r, CType(clGlobal.Mainform, MainHost).Opened)
        s.Close()
    End Sub

    <Fact>
    Public Sub OkWithoutANoteSavesNothing()
        Start()
        Dim r = Res(Customer("Nota leeg"), "2026-07-01", "2026-07-08")
        Dim cn = New clMySQL().open()
        Dim f As New ZallaLio.frmNotes
        f.LoadNotes(cn, 2, r)
        cn.Close()
        f.Show()
        ' The message box is left empty, so OK must not write any note row for the reservation.
        f.btok.PerformClick()
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblnotes where fldtype = 2 and fldlink = " & r)))
    End Sub

    <Fact>
    Public Sub CustomerHistoryIsAddedAndDeleted()
        Start()
        Dim c = Customer("Historiek")
        Dim cn = New clMySQL().open()
        Dim f As New ZallaLio.frmCustomerHistory
        f.Loadhistory(cn, c)
        cn.Close()
        f.Show()
        f.txtMessage.Text = "Belde voor een later vertrek"
        f.btOK.PerformClick()
        Assert.Equal("Belde voor een later vertrek", CStr(Scalar("select fldtext from tblcustomerhistory where fldcustomerid = " & c)))
        f = New ZallaLio.frmCustomerHistory
        cn = New clMySQL().open()
        f.Loadhistory(cn, c)
        cn.Close()
        f.Show()
        Assert.Equal("Belde voor een later vertrek", CStr(f.vs(1, "fldtext")))
        ' Delete acts on the selected row. The Yes answer is queued before the click that raises
        ' the confirmation.
        f.vs.Rows(1).Selected = True
        Answer(Press("Yes"))
        f.btDelete.PerformClick()
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblcustomerhistory where fldcustomerid = " & c)))
        f.Close()
    End Sub

    <Fact>
    Public Sub ContactsOfACompanyAreListed()
        Start()
        Dim company = Customer("Firma")
        Dim a = Customer("Contact A"), b = Customer("Contact B")
        Exec("update tblcustomerids set fldsociety = " & company & " where fldcustomerid in (" & a & "," & b & ")")
        Dim f As New ZallaLio.frmContactList
        Dim cn = New clMySQL().open()
        f.Loadcontacts(cn, company)
        cn.Close()
        ' The grid holds the header and the two contacts linked to the company. Rows follow the
        ' order in which the contacts were created, so A is row 1.
        Assert.Equal(3, f.vs.Rows.Count)
        Assert.Equal(a, CType(f.vs(1, "name"), clsLibrary.lstItem).GetID)
        Assert.Equal("Brugge", CStr(f.vs(2, "fldcity")))
        f.Dispose()
    End Sub
End Class
