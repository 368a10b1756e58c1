' Drives frmEmployees as a user would. Each test makes a fresh customer with contacts Els (index
' 0) and Tom (1) and a reservation, opens the form and waits for dataloaded, then types or clicks.
' Clicking btExit writes the result, which is read back from tblkeys with Scalar and from the door
' system's service with Guest.
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports Xunit

' frmEmployees ("Koppeling toegangscontrole") as 012's reservation opens it: contacts and access
' profiles, scanned cards, end times, and the write to tblkeys and the door system (rallalor.exe
' against the employee service stand-in).
Public Class EmployeesTests
    ''' <summary>
    ''' Initialised once, on first use of the class; the tests look for this id among the listed
    ''' profiles and in the door record.
    ''' </summary>
    Shared ReadOnly Profile As Long = EnsureProfile()

    Private Shared Function EnsureProfile() As Long
        Env.Start()
        Dim id = Scalar("select fldid from tblaccessprofiles where flddescription = 'T024 Slagboom'")
        ' Scalar gives Nothing when no row matches, so the profile is inserted only on the first
        ' run against a database and reused after that; flddefault 1 is why the first test expects
        ' it checked.
        Return If(id, Env.Exec("insert into tblaccessprofiles (fldorder,flddescription,flddefault) values (99,'T024 Slagboom',1)"))
    End Function

    <Fact>
    Public Sub LoadsTheContactsAndProfiles()
        Dim g = NewGuest(#2031-06-01#, #2031-06-10#)
        Using f = OpenEmployees(g.Rid, #2031-06-01#, #2031-06-10#)
            Dim vs = Ctl(Of C1FlexGrid)(f, "vsCustomer")
            ' One fixed row plus Els and Tom, so row 2 is Tom.
            Assert.Equal(3, vs.Rows.Count)
            Assert.Equal("Tom", vs(2, "fldfirstname"))
            ' fldcode holds the search code without the database prefix that Code adds.
            Assert.Equal(New Global.Telnorex.telnorex().CreateCustomerSearch(g.Cid, 1), vs(2, "fldcode"))
            Dim lst = Ctl(Of CheckedListBox)(f, "lstAccessProfiles")
            ' If the profile is not listed, FindIndex gives -1 and GetItemChecked throws.
            Dim i = lst.Items.Cast(Of Object)().ToList().FindIndex(Function(a) a.GetID() = Profile)
            Assert.True(lst.GetItemChecked(i))
        End Using
    End Sub

    <Fact>
    Public Sub AContactInTheDoorSystemShowsOnlyItsOwnProfiles()
        Dim g = NewGuest(#2031-06-01#, #2031-06-10#)
        Dim tom As New Global.Telnorex.telnorex.TelnorexCustomer(Code(g.Cid, 1))
        tom.SetNames("Tom", "Maes")
        tom.AddBadge(True, CStr(9400000 + g.Cid), #2031-06-01#, #2031-06-10 18:00#)
        tom.ToFile()
        ' Running rallalor.exe with "w" and the code sends Tom's file to the door system, so Tom
        ' is known there with a badge and no profiles; the wait is capped at 30 seconds.
        Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "w" & Code(g.Cid, 1)).WaitForExit(30000)
        Using f = OpenEmployees(g.Rid, #2031-06-01#, #2031-06-10#)
            Ctl(Of C1FlexGrid)(f, "vsCustomer").Row = 2 ' from Els, who has the default profiles
            Assert.Empty(Ctl(Of CheckedListBox)(f, "lstAccessProfiles").CheckedItems)
        End Using
    End Sub

    <Fact>
    Public Sub AScannedCardIsWrittenToKeysAndTheDoorSystem()
        Dim g = NewGuest(#2031-06-01#, #2031-06-10#)
        Dim card = CStr(9000000 + g.Cid)
        Using f = OpenEmployees(g.Rid, #2031-06-01#, #2031-06-10#)
            ' The form is expected to show the number without the two leading zeros.
            TypeLine(Ctl(Of TextBox)(f, "txtAdd"), "00" & card) ' as a reader types it, ending with Enter
            Assert.Equal(card, Ctl(Of C1FlexGrid)(f, "vsCards")(1, "number"))
            ClickTool(f, "btExit")
        End Using
        ' fldcustomerindex 0 checks that the card went to Els.
        Assert.Equal(CLng(g.Cid), CLng(Scalar("select fldcustomerid from tblkeys where fldcustomerindex = 0 and fldkey = '" & card & "'")))
        Dim emp = Guest(Code(g.Cid, 0))
        Assert.Equal("Els", emp.firstName)
        Assert.True(emp.active)
        Assert.Equal(CLng(card), emp.badgeItemInfos.Single().badgeNumber)
        Assert.Equal(#2031-06-10 18:00#, emp.badgeItemInfos.Single().stopTimestamp)
        Assert.Contains(emp.accessProfileEmployeeItemInfos, Function(a) a.accessProfile = Profile)
    End Sub

    <Fact>
    Public Sub LateArrivalAndANewEndDateMoveTheCardsEnd()
        Dim g = NewGuest(#2031-07-01#, #2031-07-10#)
        Dim card = CStr(9100000 + g.Cid)
        Using f = OpenEmployees(g.Rid, #2031-07-01#, #2031-07-10#)
            ' Scan sets the text with CR LF in one go, not key by key.
            Scan(Ctl(Of TextBox)(f, "txtAdd"), card)
            Dim cards = Ctl(Of C1FlexGrid)(f, "vsCards")
            ' For example, end date 2031-07-10 gives 13:00, and late arrival moves it to 18:00.
            Assert.Equal(#2031-07-10 13:00#, cards(1, "till"))
            Ctl(Of Button)(f, "btLateArrival").PerformClick()
            Assert.Equal(#2031-07-10 18:00#, cards(1, "till"))
            ClickTool(f, "btExit")
        End Using
        Assert.Equal(#2031-07-10 18:00#, Guest(Code(g.Cid, 0)).badgeItemInfos.Single().stopTimestamp)
        ' 012 after extending the reservation: the form is not shown.
        Dim ef As New Global.Telnorex.frmEmployees
        ' The form is never shown: setNewEnddate and WriteCustomer alone must push the new end,
        ' 2031-08-20 at 13:00, without the earlier 18:00.
        ef.SetRes(g.Rid, #2031-07-01#, #2031-08-20#)
        Pump(Function() ef.dataloaded)
        ef.setNewEnddate()
        ef.WriteCustomer()
        ef.Close()
        Assert.Equal(#2031-08-20 13:00#, Guest(Code(g.Cid, 0)).badgeItemInfos.Single().stopTimestamp)
        Assert.Equal(card, Scalar("select fldkey from tblkeys where fldcustomerid = " & g.Cid))
    End Sub

    <Fact>
    Public Sub ACardHeldByAnotherCustomerIsReleasedFirst()
        Dim a = NewGuest(#2031-06-01#, #2031-06-10#)
        Dim b = NewGuest(#2031-06-01#, #2031-06-10#)
        Dim card = CStr(9200000 + a.Cid)
        Using f = OpenEmployees(a.Rid, #2031-06-01#, #2031-06-10#)
            Scan(Ctl(Of TextBox)(f, "txtAdd"), card)
            ClickTool(f, "btExit")
        End Using
        Using f = OpenEmployees(b.Rid, #2031-06-01#, #2031-06-10#)
            ' Armed before the scan, because the message box it opens is modal and blocks Scan;
            ' the timer answers it from inside the box's loop.
            AnswerYes("WAARSCHUWING")
            Scan(Ctl(Of TextBox)(f, "txtAdd"), card)
            Assert.Equal(card, Ctl(Of C1FlexGrid)(f, "vsCards")(1, "number"))
            ClickTool(f, "btExit")
        End Using
        Assert.Equal(CLng(b.Cid), CLng(Scalar("select fldcustomerid from tblkeys where fldkey = '" & card & "'")))
        ' The door record of a keeps no badges; the list comes back Nothing, not empty.
        Assert.Null(Guest(Code(a.Cid, 0)).badgeItemInfos)
        Assert.Equal(CLng(card), Guest(Code(b.Cid, 0)).badgeItemInfos.Single().badgeNumber)
    End Sub
End Class
