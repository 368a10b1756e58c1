' Opens single screens and checks them against rows written straight into the database. The
' screens covered are the floor-plan colours, a move on the planning grid, the message board,
' purging and period closing of invoices, and a payment-file import. Private handlers are driven
' through Run, and dialogs take the replies queued in Answers. Settings or flags that a test
' changes are put back afterwards.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class ScreenTests
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
    End Sub

    <Fact>
    Public Sub FloorPlanColoursObjectsByReservationAndOpensOne()
        Dim r = Reservation("Vloer", ResStatus.Definitief, -1, 3, Objs(0))
        Click("GrondplanToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmLayout).Single()
        UI(Sub() f.cbLayouts.SelectedItem = f.cbLayouts.Items.Cast(Of clsLibrary.cllayout).First(Function(l) l.GetID = Layout))
        Dim label = Function(i As Integer) UI(Function() f.PictureBox1.Controls("lblobject" & Objs(i)))
        Assert.Equal("V0", UI(Function() label(0).Text))
        ' The reserved object is expected to be orange, and Objs(1), which this test does not
        ' reserve, white.
        Assert.Equal(Color.Orange.ToArgb, UI(Function() label(0).BackColor.ToArgb))
        Assert.Equal(Color.White.ToArgb, UI(Function() label(1).BackColor.ToArgb))
        ' A right-button press at (2, 2) goes straight to the private handler, so the context-menu
        ' item clicked next acts on this object.
        Run(f, "Objecthandler_MouseDown", label(0), New MouseEventArgs(MouseButtons.Right, 1, 2, 2, 0))
        Click("ReserveringOpenenToolStripMenuItem", f)
        Assert.Contains(Children().OfType(Of ZenneRo.frmReservation), Function(x) x.cReservationid = r)
    End Sub

    <Fact>
    Public Sub PlanningShowsASectionAndMovesAReservation()
        Dim r = Reservation("Planning", ResStatus.Aangekomen, 0, 2, Objs(1))
        Click("PlanningToolStripMenuItem")
        Dim f = Children().OfType(Of Velsarix.frmPlanning).Single()
        UI(Sub() f.cbSections.SelectedItem = f.cbSections.Items.Cast(Of clsLibrary.lstItem).First(Function(s) s.GetID = Section))
        ' Index i of vlObjectID is taken as grid row i, so for ids {0, 5, 9}, row(9) is 2.
        Dim ids = CType(M(f, "vlObjectID"), Array)
        Dim row = Function(o As Long) Enumerable.Range(0, ids.Length).First(Function(i) CLng(ids.GetValue(i)) = o)
        ' Searching from column 1, the first cell in the reservation's row that holds an OBJRES
        ' gives the reservation's column.
        Dim col = UI(Function() Enumerable.Range(1, f.vsPlanning.Cols.Count - 1).First(Function(c) TypeOf f.vsPlanning(row(Objs(1)), c) Is Velsarix.clLibrary.OBJRES))
        Assert.Equal(r, UI(Function() CType(f.vsPlanning(row(Objs(1)), col), Velsarix.clLibrary.OBJRES).GetReservationid))
        Assert.Equal("Planning Test", UI(Function() f.vsPlanning.GetDataDisplay(row(Objs(1)), col)))
        Click("ReserveringVerplaatsenToolStripMenuItem", f)
        For Each target In {row(Objs(1)), row(Objs(2))}   ' the reservation, then the free object's row
            UI(Sub() f.vsPlanning.Select(target, col))
            Run(f, "vsPlanning_Click", f.vsPlanning, EventArgs.Empty)
        Next
        ' group_concat gives a single id only when exactly one object stays linked; two links give
        ' "a,b", which CLng rejects, so the move must not leave a copy behind.
        Assert.Equal(CLng(Objs(2)), CLng(Scalar("select group_concat(fldobjectid) from tblreservationobjects where fldreservationid = " & r)))
    End Sub

    <Fact>
    Public Sub MessageBoardListsReservationsToCheck()
        Dim r = Reservation("Bord", ResStatus.Definitief, -5, -1)
        ' Clicking toggles the item, so it is clicked only when unchecked, and clicked again at
        ' the end.
        Dim was = UI(Function() CType(M(Main, "MBR2"), ToolStripMenuItem).Checked)
        If Not was Then Click("MBR2")
        Assert.True(Global.Velsarix.My.MySettings.Default.MBR2)
        Click("btCloseMessage1")
        Click("btSHMessageBoard")
        Assert.True(UI(Function() Main.pnMessage.Visible))
        Dim item = UI(Function() Main.lstReservationToCheck.Items.Cast(Of Velsarix.frmMain.ResItem).Single(Function(x) x.Reservationid = r))
        Assert.Equal("Bord Test", item._Name)
        If Not was Then Click("MBR2") ' the user's choice back
    End Sub

    ' The day the calendar dialog gives on OK: today, at most the last day of MaxYear.
    Private Shared Function CalendarDay() As String
        ' With MaxYear 2030 and today in 2031, this gives "2030-12-31"; in 2030 or any earlier
        ' year, it gives today.
        Return Format(If(Today.Year > CInt(MaxYear), New Date(CInt(MaxYear), 12, 31), Today), "yyyy-MM-dd")
    End Function

    ''' <summary>
    ''' Inserts an unpaid invoice for customer 0 and reservation 0 and returns the highest invoice
    ''' id, which is the new row as long as no other insert runs in the meantime.
    ''' </summary>
    Private Shared Function Invoice(number As Integer, day As String) As Object
        Exec("insert into tblinvoice (fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldcustomerid,fldreservationid,fldpayed) values (2047," & number & ",'" & day & "',curdate(),0,0,0)")
        Return Scalar("select max(fldinvoiceid) from tblinvoice")
    End Function

    ' Onderhoud -> unpaid invoices of a day purged: one without reservation takes no agenda entry along.
    <Fact>
    Public Sub PurgingAnInvoiceWithoutReservationKeepsTheAgenda()
        ' The day's agenda rows are replaced by one row with reservation 0, the same id the
        ' invoice carries, so the final count shows whether the purge removed it.
        Exec("delete from tblagenda where fldfrom = '2047-01-01'", "insert into tblagenda (fldfrom,fldreservationid) values ('2047-01-01',0)")
        Dim id = Invoice(2, CalendarDay())
        Answers.Clear()
        Answers.Reply("Yes", "Yes") ' then the calendar's OK (its last button)
        Click("OpruimenOnbetaaldeFacturenToolStripMenuItem")
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblinvoice where fldinvoiceid = " & id)))
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblagenda where fldfrom = '2047-01-01'")))
    End Sub

    ' Onderhoud -> period closed up to a day: that day's invoice is locked, the next day's is not.
    <Fact>
    Public Sub ClosingThePeriodLocksNoInvoiceAfterItsEnd()
        ' These are the ids still unlocked before the test, kept for the last line to restore;
        ' ifnull gives 0 when there are none, so "in (0)" stays valid SQL.
        Dim was = Scalar("select ifnull(group_concat(fldinvoiceid),0) from tblinvoice where fldnochange = 0")
        ' Both invoices take number 3: one falls on the day the calendar returns, the other on the
        ' day after.
        Dim last = Invoice(3, CalendarDay()), after = Invoice(3, Format(CDate(CalendarDay()).AddDays(1), "yyyy-MM-dd"))
        Answers.Clear()
        Click("PeriodeFacturatieAfsluitenToolStripMenuItem") ' the calendar's OK (its last button)
        Assert.Equal(1, CInt(Scalar("select fldnochange from tblinvoice where fldinvoiceid = " & last)))
        Assert.Equal(0, CInt(Scalar("select fldnochange from tblinvoice where fldinvoiceid = " & after)))
        Exec("update tblinvoice set fldnochange = 0 where fldinvoiceid in (" & was & ")") ' the others as they were
    End Sub

    ' Tools -> ING codas: a reservation's payment, on a reservation without product lines whose
    ' guest has no e-mail address, becomes its paid advance, line 1.
    <Fact>
    Public Sub CodaPaysAnAdvanceOnAReservation()
        Dim r = Reservation("Voorschot", ResStatus.Definitief, 30, 32)
        ' r Mod 100000 fits the five digits written into the payment record, giving 34567 for r =
        ' 1234567. A payment method containing "codas" is added only when no active one exists.
        Exec("update tblreservation set fldyear = 2048, fldresnr = " & r Mod 100000 & " where fldreservationid = " & r,
             "update tblcustomerids set fldemail1 = null where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = " & r & ")",
             "insert into tblproducts (flddescription,flddescnl) values ('v17 voorschot','v17 voorschot')",
             "insert into tblpaymethods (fldmethod,flddeleted) select 'v17 codas',0 from dual where not exists (select * from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0)")
        ' ST2(133) points at the new product during the import and is restored in Finally.
        Dim advance = ST2(133)
        ST2(133) = CLng(Scalar("select max(fldproductid) from tblproducts"))
        Dim line = Function(x As String) x.PadRight(128).Substring(0, 128)
        Dim file = IO.Path.Combine(Files, "v17advance.bc2")
        ' Every record passes through line, so each one is 128 characters long; the two records
        ' cut to 125 get three characters appended and so also end at 128.
        IO.File.WriteAllText(file, String.Join(vbCrLf,
            line("0000014124930005        "),
            line("12001BE71096123456769           EUR"),
            line("2100010000" & ("V17R" & r).PadRight(21) & "0" & "000000000100000" & "141249" & "00000000" & "0" & ("101" & "92048" & (r Mod 100000).ToString("00000") & "97").PadRight(53) & "141249" & "001" & "0" & "1" & "00"),
            line("2200010000" & "v17 voorschot".PadRight(53)).Substring(0, 125) & "100",
            line("2300010000" & "BE68539007547034".PadRight(30)).Substring(0, 125) & "000",
            line("9")) & vbCrLf)
        Answers.Clear()
        Answers.Reply(file)
        Try
            Click("INGcodasToolStripMenuItem")
        Finally
            ST2(133) = advance
        End Try
        ' The payment is expected to become the reservation's first product line and to bring its
        ' payment total to 100.
        Assert.Equal(1, CInt(Scalar("select fldsequence from tblreservationproducts where fldreservationid = " & r)))
        Assert.Equal(100D, CDec(Scalar("select sum(fldsum) from tblinvoicepayment where fldreservationid = " & r)))
    End Sub
End Class
