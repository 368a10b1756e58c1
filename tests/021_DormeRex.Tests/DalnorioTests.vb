' Tests the access-control jobs by writing guests, keys and cards into the velsarix and dalnorio
' databases, driving a cDalnorio method or one of the Dalnorio forms, and reading the result back
' with Scalar. Test rows use ids starting with 2101. The tests delete or replace those rows first,
' so a rerun starts from known rows. Grid forms are read by row and named column, with row 1 as
' the first data row. Events the forms only raise internally are fired through reflection.
Imports Xunit
Imports DormeRex

' The access-control jobs of 017's Toegangscontrole menu and 012's card screens, against the
' Dalnorio database (db/dalnorio.sql, settings ST3(159..162)).
Public Class DalnorioTests
    Public Sub New()
        Env.Ready()
    End Sub

    ''' <summary>
    ''' Delete then insert makes reruns avoid a duplicate card. The default customer 0 leaves the
    ''' card unlinked, so a test can see whether a job links it.
    ''' </summary>
    Private Shared Sub Card(card As String, hex As String, Optional customer As Long = 0)
        Exec("dalnorio", "delete from cards where cd_card = '" & card & "'", "insert into cards (cd_card,cd_cardHex,cd_customers_id) values ('" & card & "','" & hex & "'," & customer & ")")
    End Sub

    <Fact>
    Public Sub InsertAllCustomersAndCardsCopiesGuestsAndLinksTheirKeys()
        ' The apostrophe in the name checks that the copy into dalnorio keeps quoted text intact.
        Guest(2101001, "O'Brien")
        Card("2101001", "A2101001")
        ' A velsarix key whose fldkey equals the card number is what ties the card to guest
        ' 2101001 once InsertALLCards runs.
        Exec("velsarix", "delete from tblkeys where fldkey = '2101001'", "insert into tblkeys (fldkey,fldcustomerid) values ('2101001',2101001)")
        Dim d As New cDalnorio
        Assert.True(d.InsertALLCustomers())
        Assert.True(d.InsertALLCards())
        Assert.Equal("O'Brien", Scalar("dalnorio", "select cu_lastname from customers where cu_id = 2101001"))
        Assert.Equal(2101001, CInt(Scalar("dalnorio", "select cd_customers_id from cards where cd_card = '2101001'")))
        ' The card row must also carry zone 3 after the copy.
        Assert.Equal(3, CInt(Scalar("dalnorio", "select cd_zone from cards where cd_card = '2101001'")))
    End Sub

    <Fact>
    Public Sub ResetAllReservationsSendsCurrentOnesAndMarksTheRestDeleted()
        Guest(2101002, reservation:=2101002)
        ' Reservation 2101099 has no current counterpart in velsarix, so the reset must mark it
        ' 'd', while guest 2101002's reservation is sent with status '0'.
        Exec("dalnorio", "replace into reservations (res_id,res_customers_id,res_recordstatus) values (2101099,1,'0')")
        Assert.True(New cDalnorio().ResetAllReservations())
        Assert.Equal("0", Scalar("dalnorio", "select res_recordstatus from reservations where res_id = 2101002"))
        Assert.Equal(2101002, CInt(Scalar("dalnorio", "select res_customers_id from reservations where res_id = 2101002")))
        Assert.Equal("d", Scalar("dalnorio", "select res_recordstatus from reservations where res_id = 2101099"))
    End Sub

    <Fact>
    Public Sub BarrierSlidersOpenCloseAndReleaseEachZone()
        ' The status table is emptied so the count only sees the rows these sliders write.
        Exec("dalnorio", "delete from status")
        Using f As New DalnorioBarrier
            f.Show()
            ' Each slider writes "zone;direction;state". The asserts show value 0 means
            ' ALWAYS_OPEN and value 2 means ALWAYS_CLOSED.
            Find(Of TrackBar)(f, "Z1IN").Value = 0
            Find(Of TrackBar)(f, "Z2OUT").Value = 2
        End Using
        Assert.Equal(2L, CLng(Scalar("dalnorio", "select count(*) from status where st_value in ('1;IN;ALWAYS_OPEN','2;OUT;ALWAYS_CLOSED')")))
        Using f As New DalnorioBarrierAlways
            f.Show()
            ' The second form reads the status back: Z1IN at 0 and Z2OUT at 2, while Z1OUT, which
            ' had no row, sits at 1.
            Assert.Equal(0, Find(Of TrackBar)(f, "Z1IN").Value)
            Assert.Equal(1, Find(Of TrackBar)(f, "Z1OUT").Value)
            Assert.Equal(2, Find(Of TrackBar)(f, "Z2OUT").Value)
            ' Moving Z1IN to 1 releases that zone and removes its row, leaving only the zone 2 row
            ' in the table.
            Find(Of TrackBar)(f, "Z1IN").Value = 1
        End Using
        Assert.Equal("2;OUT;ALWAYS_CLOSED", Scalar("dalnorio", "select group_concat(st_value) from status"))
    End Sub

    <Fact>
    Public Sub AddNewCardRegistersOnceAndRefusesTheSameCardAgain()
        ' The card is removed first, so the first of the two attempts registers it.
        Exec("dalnorio", "delete from cards where cd_card = '2101003'")
        Using f As New DalnorioAddNewCard, answers As New Dialogs("OK", "OK")
            f.Show()
            For i = 1 To 2
                Find(Of TextBox)(f, "txtCard").Text = "2101003"
                Find(Of TextBox)(f, "txtHex").Text = "B2101003"
                Click(f, "btok")
            Next
            Assert.Equal(2, answers.Seen.Count)
            ' The first click gives a MELDING notice and the repeated card a WAARSCHUWING, each
            ' closed by one of the two OK answers.
            Assert.Equal({"MELDING", "WAARSCHUWING"}, answers.Seen)
        End Using
        ' Only one card row may exist, stored as neutral.
        Assert.Equal(1L, CLng(Scalar("dalnorio", "select count(*) from cards where cd_card = '2101003' and cd_cardHex = 'B2101003' and cd_neutral = 1")))
    End Sub

    <Fact>
    Public Sub ParametersGridLoadsAndSavesTheTable()
        Exec("dalnorio", "replace into parameters values (2101,'opening','time','07:00','22:00')")
        Using f As New DalnorioParameters
            f.Show()
            Dim grid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsparameters")
            ' The row is found by its id column because its position depends on other parameter
            ' rows. The range starts at 1 to skip the header row.
            Dim row = Enumerable.Range(1, grid.Rows.Count - 1).First(Function(r) CStr(grid(r, "id")) = "2101")
            Assert.Equal("07:00", grid(row, "value1"))
            grid(row, "value2") = "23:30"
            Click(f, "btOk")
        End Using
        Assert.Equal("23:30", Scalar("dalnorio", "select pm_value2 from parameters where pm_id = 2101"))
    End Sub

    <Fact>
    Public Sub EventLogShowsTodayFollowsNewEventsAndExportsToExcel()
        Guest(2101004, "Evently", 2101004)
        Card("2101004", "E2101004", 2101004)
        ' Action 21014 supplies the event text the grid shows in its event column.
        Exec("dalnorio", "replace into actions values (21014,'Ingang toegelaten')",
             "insert into events (ev_customers_id,ev_reservations_id,ev_cardHex,ev_action_id,ev_additionalInformation,ev_type,ev_zone) values (2101004,2101004,'E2101004',21014,'eerste','IN',1)")
        Using f As New DalnorioEvents
            f.Show()
            Dim grid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsEvents")
            ' The event just inserted is expected in row 1, the newest first.
            Assert.Equal("eerste", grid(1, "info"))
            Assert.Equal("2101004", CStr(grid(1, "card")))
            Exec("dalnorio", "insert into events (ev_customers_id,ev_reservations_id,ev_cardHex,ev_action_id,ev_additionalInformation,ev_type,ev_zone) values (2101004,0,'E2101004',21014,'tweede','OUT',1)")
            ' Messages are pumped for up to six seconds so the form's timer can fetch the second
            ' event into row 1; the asserts below fail if it never arrives.
            Dim until = Now.AddSeconds(6)
            While grid(1, "info") <> "tweede" AndAlso Now < until
                Application.DoEvents()
            End While
            Assert.Equal("Ingang toegelaten", grid(1, "event"))
            Assert.Equal("tweede", grid(1, "info"))
            ' Start is one second back, so a file stamped within the same second still counts as
            ' new.
            Dim start = Now.AddSeconds(-1)
            IO.Directory.CreateDirectory(IO.Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "velsarix", "download"))
            ' VIRTUAL is on only while the export runs, and no dialog may appear.
            JalveRix.clGlobal.VIRTUAL = True
            Using answers As New Dialogs()
                Click(f, "btExport")
                JalveRix.clGlobal.VIRTUAL = False
                Assert.Empty(answers.Seen)
            End Using
            ' Success means some .xls file under PRESYSFOLDER was written since start; its name
            ' and folder are not checked.
            Assert.Contains(IO.Directory.GetFiles(JalveRix.clGlobal.PRESYSFOLDER, "*.xls", IO.SearchOption.AllDirectories), Function(x) IO.File.GetLastWriteTime(x) >= start)
        End Using
    End Sub

    <Fact>
    Public Sub EventLogOnADayWithoutEventsPollsOnlyNewOnes()
        ' Today's events are removed and one two days old is added. The form then finds nothing
        ' for today, and its poll must not pull in the old event.
        Exec("dalnorio", "replace into actions values (21014,'Ingang toegelaten')", "delete from events where ev_createdOn >= curdate() or ev_additionalInformation = 'oud'",
             "insert into events (ev_action_id,ev_cardHex,ev_additionalInformation,ev_createdOn) values (21014,null,'oud',now() - interval 2 day)")
        Using f As New DalnorioEvents
            f.Show()
            ' Timer1_Tick is not public, so it is run through reflection to force one poll.
            f.GetType().GetMethod("Timer1_Tick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, EventArgs.Empty})
            ' Only the header row remains, so the poll added nothing.
            Assert.Equal(1, Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsEvents").Rows.Count)
        End Using
    End Sub

    <Fact>
    Public Sub EventLogDoubleClickOpensTheLastReservationOfTheCustomer()
        ' The guest's reservation id 2101009 differs from the customer id, so the opened name
        ' shows which id was used.
        Guest(2101008, "Klik", 2101009)
        Exec("dalnorio", "replace into actions values (21014,'Ingang toegelaten')", "insert into events (ev_customers_id,ev_cardHex,ev_action_id,ev_type,ev_zone) values (2101008,null,21014,'IN',1)")
        Main.Opened.Clear()
        Using f As New DalnorioEvents
            f.Show()
            Dim grid = Find(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsEvents")
            ' Double-clicking the header row and then the event row calls the protected
            ' OnDoubleClick through reflection.
            For Each row In {0, 1}
                grid.Row = row
                GetType(Control).GetMethod("OnDoubleClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(grid, {EventArgs.Empty})
            Next
        End Using
        ' Only the event row opens anything: exactly one reservation, the customer's last one.
        Assert.Equal({"reservation 2101009"}, Main.Opened)
    End Sub

    <Fact>
    Public Sub CustomerCardsFormSavesFlagsZonesAndReservations()
        Guest(2101005, "Kaarts", 2101005)
        Card("2101005", "C2101005")
        Exec("velsarix", "delete from tblkeys where fldkey = '2101005'", "insert into tblkeys (fldkey,fldcustomerid) values ('2101005',2101005)")
        Using f As New frmDalnorioCards With {.customerid = 2101005}
            f.Show()
            Assert.Equal("2101005", CStr(f.vsKeys(1, "card")))
            ' Superkey on, zone "Parking" and cbzone2 index 4 are set, then SaveCards writes them.
            f.vsKeys(1, "superkey") = True
            f.vsKeys(1, "zone") = "Parking"
            f.cbzone2.SelectedIndex = 4
            f.SaveCards()
        End Using
        ' The saved card reads customer|superKey|zone|active as 2101005|1|2|0, so "Parking" is
        ' stored as zone 2.
        Assert.Equal("2101005|1|2|0", Scalar("dalnorio", "select concat(cd_customers_id,'|',cd_superKey,'|',cd_zone,'|',cd_active) from cards where cd_card = '2101005'"))
        Assert.Equal(4, CInt(Scalar("dalnorio", "select cu_zone2 from customers where cu_id = 2101005")))
        Assert.Equal(2101005, CInt(Scalar("dalnorio", "select res_customers_id from reservations where res_id = 2101005")))
    End Sub

    <Fact>
    Public Sub CustomerCardsFormKeepsTheReservationOfACardTheAccessSystemLacks()
        Guest(2101007, "Nieuw", 2101007)
        ' The card is missing from dalnorio while velsarix has its key with fldextra1 set.
        Exec("dalnorio", "delete from cards where cd_card = '2101007'")
        Exec("velsarix", "delete from tblkeys where fldkey = '2101007'", "insert into tblkeys (fldkey,fldcustomerid,fldextra1) values ('2101007',2101007,'plaats 7')")
        Using f As New frmDalnorioCards With {.customerid = 2101007}
            f.Show()
            f.SaveCards()
        End Using
        ' Saving must leave fldextra1 as it was and still send the reservation.
        Assert.Equal("plaats 7", Scalar("velsarix", "select fldextra1 from tblkeys where fldkey = '2101007'"))
        Assert.Equal(2101007, CInt(Scalar("dalnorio", "select res_customers_id from reservations where res_id = 2101007")))
    End Sub

    <Fact>
    Public Sub CustomerCardsFormKeepsTheCardOfAGuestWithoutCurrentReservation()
        Guest(2101010, "Zonder")
        ' With every reservation of the guest deleted, the form has no current reservation to pair
        ' the key with.
        Exec("velsarix", "delete from tblreservation where fldcustomer = 2101010", "delete from tblkeys where fldkey = '2101010'", "insert into tblkeys (fldkey,fldcustomerid) values ('2101010',2101010)")
        Using f As New frmDalnorioCards With {.customerid = 2101010}
            f.Show()
            Click(f, "btok")
        End Using
        ' The key must still belong to the guest after OK.
        Assert.Equal(2101010, CInt(Scalar("velsarix", "select fldcustomerid from tblkeys where fldkey = '2101010'")))
    End Sub

    <Fact>
    Public Sub PresetsSetTheChosenFlagsOnTheSelectedCustomersCards()
        Guest(2101006, "Preset", 2101006)
        Card("2101006", "P2101006", 2101006)
        Exec("velsarix", "delete from tblkeys where fldkey = '2101006'", "insert into tblkeys (fldkey,fldcustomerid) values ('2101006',2101006)")
        Using f As New DalnorioPresets, answers As New Dialogs("Yes", "OK")
            ' The customer list is filled before Show so the form loads that customer's cards.
            f.lstcustomers.Add(2101006)
            f.Show()
            ' cboActive index 2 and cboNeutral index 1 must give cd_active 0 and cd_neutral 1. Yes
            ' confirms the change, and OK closes the notice.
            Find(Of ComboBox)(f, "cboActive").SelectedIndex = 2
            Find(Of ComboBox)(f, "cboNeutral").SelectedIndex = 1
            Click(f, "btok")
        End Using
        Assert.Equal("0|1", Scalar("dalnorio", "select concat(cd_active,'|',cd_neutral) from cards where cd_card = '2101006'"))
    End Sub
End Class
