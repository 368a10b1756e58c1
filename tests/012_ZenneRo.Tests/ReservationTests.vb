' Drives ZenneRo's reservation card end to end against a MySQL test database. MainHost is a bare
' MDI window that carries the members the cards call on clGlobal.Mainform. Host seeds tagged rows
' and clicks through cards and dialogs. Dialogs answers the modal dialogs those clicks open. Each
' test builds a ReservationTests, whose constructor calls Fresh for culture, settings and a new
' Tag before any row is made; the test then fills cards and reads the results back through Scalar.
' Dialogs, Host and clGlobal keep shared state, so tests run one at a time.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The members of 017's frmMain that 012 reaches late-bound through clGlobal.Mainform.</summary>
Public Class MainHost
    Inherits Form
    ''' <summary>
    ''' Toolbar and status members the cards find on the main window; lblstatus is where a refused
    ''' SMS reports, as the SMS test checks.
    ''' </summary>
    Public toolstrip As New ToolStrip
    Public lblstatus As New ToolStripStatusLabel
    Public pbmain As New ToolStripProgressBar
    Public pbcaption As New ToolStripLabel
    ''' <summary>
    ''' Never set here; they exist as members and stay Nothing.
    ''' </summary>
    Public mVirtualUI As Object
    Public activetoolstrip As Object
    Public res1ready, res2ready As Integer
    ''' <summary>
    ''' Records each ShowCustomer, ShowInvoice, SendPaymentDocument and CreateNewvisitor call as
    ''' kind and id, e.g. "customer 12", instead of opening anything.
    ''' </summary>
    Public Opened As New List(Of String)
    Public Sub New()
        ' Needed before any card can take this form as MdiParent; the size leaves room for the
        ' 1240 by 900 card ShowReservation makes.
        IsMdiContainer = True
        Size = New Size(1270, 1000)
        Controls.Add(toolstrip)
    End Sub
    ''' <summary>As 017: a new reservation card, loaded when an id is given.</summary>
    Public Function ShowReservation(id As Long) As ZenneRo.frmReservation
        Dim f As New ZenneRo.frmReservation With {.MdiParent = Me}
        ' The card is shown before it is placed, sized and loaded, so its Load has run before
        ' LoadReservation fills it.
        f.Show()
        f.Location = New Point(0, 0) : f.Size = New Size(1240, 900)
        ' An id of 0 or below gives an empty new card; a positive id loads that reservation over
        ' its own connection, closed once loaded.
        If id > 0 Then
            Dim cn = New clMySQL().open()
            f.LoadReservation(cn, id)
            cn.Close()
        End If
        Return f
    End Function
    ''' <summary>As 017: a visitor card (type 8) linked to the reservation.</summary>
    Public Sub CreateNewvisitor(id As Long)
        ' Starts from an empty card and selects the type entry whose id is 8; if several match,
        ' the last one wins, and if none does the type stays as the card set it.
        Dim f = ShowReservation(0)
        For i = 0 To f.cbReservationType.Items.Count - 1
            If CType(f.cbReservationType.Items(i), clsLibrary.lstItem).GetID = 8 Then f.cbReservationType.SelectedIndex = i
        Next
        Dim cn = New clMySQL().open()
        ' The link to reservation id is set after the type, on a connection of its own.
        f.SetLinkedReservation(cn, id)
        cn.Close()
        Opened.Add("visitor " & id)
    End Sub
    Public Sub ShowCustomer(cn As Object, id As Long)
        Opened.Add("customer " & id)
    End Sub
    Public Sub ShowInvoice(cn As Object, id As Long)
        Opened.Add("invoice " & id)
    End Sub
    ''' <summary>
    ''' Only the reservation number is recorded; invoice is ignored.
    ''' </summary>
    Public Sub SendPaymentDocument(cn As Object, reservation As Long, Optional invoice As Long = 0)
        Opened.Add("payment " & reservation)
    End Sub
End Class

''' <summary>An answer for the next modal dialog of the given form type.</summary>
Public Class Answer
    ''' <summary>
    ''' Compared with the simple type name of the dialog form, e.g. "frmSelectObject".
    ''' </summary>
    Public Name As String
    ''' <summary>
    ''' Runs once on the dialog; a dialog it leaves open is not touched again, since it is then
    ''' marked handled.
    ''' </summary>
    Public Act As Action(Of Form)
End Class

''' <summary>While any instance lives, a timer on the test thread answers the modal dialogs that
''' open: the first answer given for a dialog's type acts on it once (posted, so a dialog it opens is
''' answered too); a dialog no answer takes is closed (a message box so answers No). The texts of
''' all dialogs are kept in Seen. Instances nest.</summary>
Public Class Dialogs
    Implements IDisposable
    ''' <summary>
    ''' Pending answers of all live instances; the first matching one is taken and removed, so two
    ''' answers for one type serve two dialogs in order. Answers an inner instance adds stay until
    ''' used or until the outermost instance ends.
    ''' </summary>
    Private Shared ReadOnly answers As New List(Of Answer)
    ''' <summary>
    ''' One timer for all nested instances; a WinForms timer ticks through the message loop of the
    ''' thread that made it, which a modal dialog keeps pumping.
    ''' </summary>
    Private Shared tm As Timer
    ''' <summary>
    ''' Keyed by form instance: shown marks a dialog's first sighting, handled marks it answered or
    ''' closed so it is acted on once.
    ''' </summary>
    Private Shared ReadOnly shown As New HashSet(Of Form), handled As New HashSet(Of Form)
    ''' <summary>
    ''' Count of live instances; only the first creates the timer and clears Seen, only the last
    ''' disposes it.
    ''' </summary>
    Private Shared users As Integer
    Public Shared ReadOnly Seen As New List(Of String)
    Public Sub New(ParamArray a() As Answer)
        ' The timer belongs to the thread of the test that runs now.
        If users = 0 Then
            ' Seen starts empty only when no instance was alive; nested instances add to it.
            Seen.Clear()
            ' With 150 ms between ticks, a dialog is answered roughly 150 to 300 ms after it
            ' becomes visible.
            tm = New Timer With {.Interval = 150}
            AddHandler tm.Tick, AddressOf Tick
            tm.Start()
        End If
        users += 1
        answers.AddRange(a)
    End Sub
    Private Shared Sub Tick(sender As Object, e As EventArgs)
        ' Snapshot of the visible modal forms not yet dealt with, taken before any is closed or
        ' answered.
        For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal AndAlso x.Visible AndAlso Not handled.Contains(x)).ToList()
            ' A dialog is answered on the tick after it appeared, once its Load has filled it.
            If shown.Add(f) Then Continue For
            handled.Add(f)
            ' Message box forms keep their text in a private msgbox_text field; other dialogs are
            ' logged by their caption.
            Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
            Seen.Add(f.GetType().Name & ": " & If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
            Dim a = answers.FirstOrDefault(Function(x) x.Name = f.GetType().Name)
            If a Is Nothing Then
                ' Posted rather than called, so the close runs after this tick returns.
                f.BeginInvoke(New Action(AddressOf f.Close))
            Else
                answers.Remove(a)
                ' BeginInvoke posts the action with the dialog as its argument; running it outside
                ' the tick lets the timer keep firing while the action sits in a further modal
                ' dialog.
                f.BeginInvoke(a.Act, f)
            End If
        Next
    End Sub
    Public Sub Dispose() Implements IDisposable.Dispose
        users -= 1
        ' Only the outermost instance stops the timer, drops unused answers and prints every text
        ' seen, joined with " # ".
        If users = 0 Then tm.Dispose() : answers.Clear() : Console.WriteLine("dialogs: " & String.Join(" # ", Seen))
    End Sub
End Class

''' <summary>Starts JalveRix on the test database as 017 does and builds the rows the reservation
''' jobs need; every name carries Tag.</summary>
Public Module Host
    ''' <summary>Marks the rows of one test; each test class instance takes a new one.</summary>
    Public Tag As String
    ''' <summary>
    ''' Counts Fresh calls, keeping the tags of one run distinct even within the same second.
    ''' </summary>
    Private serial As Integer
    ''' <summary>
    ''' The host window and the managed id of the thread that made it.
    ''' </summary>
    Private host As MainHost, hostThread As Integer

    ''' <summary>The main window, made on the thread of the running test (xunit may move a test
    ''' between threads, and a window serves only its own thread).</summary>
    Public ReadOnly Property Main As MainHost
        Get
            ' A new window is made whenever the calling thread differs from the one that made the
            ' last; the old window is left as it is.
            If host Is Nothing OrElse hostThread <> Threading.Thread.CurrentThread.ManagedThreadId Then
                host = New MainHost
                hostThread = Threading.Thread.CurrentThread.ManagedThreadId
                host.Show()
            End If
            ' Set on every access, so clGlobal.Mainform follows the current host.
            clGlobal.Mainform = host
            Return host
        End Get
    End Property

    ''' <summary>
    ''' Runs one statement on its own connection and returns that connection's insert id, which the
    ''' seed helpers use as the new row's key; callers running updates ignore the result.
    ''' </summary>
    Public Function Exec(sql As String) As Long
        Dim m As New clMySQL
        Dim cn = m.open()
        cn.Execute(sql)
        Dim id = m.GetInsertID(cn)
        cn.Close()
        Return id
    End Function

    ''' <summary>
    ''' Returns the first column of the first row, or Nothing when there is no row; the connection
    ''' is closed before returning.
    ''' </summary>
    Public Function Scalar(sql As String) As Object
        Dim cn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, cn)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        cn.Close()
        Return v
    End Function

    ''' <summary>Starts the host (once) for a new test and gives its rows a new Tag.</summary>
    Public Sub Fresh()
        ' Integer division binds tighter than Mod, so whole seconds are cut to five digits: at
        ' 1234567 seconds and serial 3 the tag is "ZenTest34567x3".
        serial += 1
        Tag = "ZenTest" & (Now.Ticks \ 10000000 Mod 100000) & "x" & serial
        ' The program runs on a Belgian machine (README: LANG=nl_BE.UTF-8).
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-BE")
        Start()
    End Sub

    Private Sub Start()
        ' The other test classes load and set the settings their own way: each test starts afresh.
        clGlobal.CurrentUser = 1 : clGlobal.CurrentUsername = "admin"
        ' The connection settings every clMySQL connection of the tests reads.
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = "velsarix" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        ' The fresh-database state of the fraud counter, before LoadSettings checks it.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim cn = New clMySQL().open()
        ' The ST overrides below come after LoadSettings, so they win over whatever it loaded.
        Call New clSetup().LoadSettings(cn, True, False)
        cn.Close()
        ' Period contracts and visitors as reservation types, the statuses Optie to Afgewerkt.
        ST1(84) = True : ST1(88) = True : ST2(54) = 3 : ST2(196) = 0
        For i = 300 To 306 : ST1(i) = True : Next
    End Sub

    Public Function Customer(name As String) As Long
        ' The customer id row comes first; its insert id keys the contact row, whose name is Tag,
        ' a space and name.
        Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldlanguage) values (0,now(),0)")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldsex,fldname,fldfirstname1,fldadress,fldcity) values (" & id & ",0,0,'" & Tag & " " & name & "','An','Straat 1','Brugge')")
        Return id
    End Function

    Public Function Obj(name As String) As Long
        ' Each object gets a section row with section 1, the section Booking also writes for its
        ' object.
        Dim id = Exec("insert into tblobjects (fldobjectname,fldsort,fldgroupid) values ('" & Tag & " " & name & "',0,1)")
        Exec("insert into tblobjectsections (fldyear,fldsectionid,fldobjectid) values (2030,1," & id & ")")
        Return id
    End Function

    Public Function Product(name As String, price As Double, Optional discount As Integer = 0) As Long
        ' Str writes the price with a period whatever the thread culture, so the nl-BE decimal
        ' comma never reaches the SQL; the product's group is the Tag.
        Return Exec("insert into tblproducts (flddescription,flddescnl,flddefaultprice,fldgroup,fldtva,flddiscount) values ('" & Tag & " " & name & "','" & Tag & " " & name & "'," & Str(price) & ",'" & Tag & "',1," & discount & ")")
    End Function

    ''' <summary>A tariff of the given type for June 2030 on the objects, with (product, price,
    ''' flddefault) triples; every day of the period allows arrival and departure.</summary>
    Public Function Tariff(name As String, type As Integer, objs As Long(), ParamArray prices As Object()) As Long
        Dim t = Exec("insert into tbltariffnames (fldtariffname,fldtarifftype) values ('" & Tag & " " & name & "'," & type & ")")
        Dim p = Exec("insert into tbltariffperiod (fldtariffid,fldfrom,fldtill) values (" & t & ",'2030-06-01','2030-06-30')")
        ' Prices come in triples of product, price and default; stepping by three makes fldsort 0,
        ' 3, 6. The constructor's six values give two rows: the pitch at 20 with sort 0 and the
        ' person at 5 with sort 3. A count that is not a multiple of three ends in an index error.
        For i = 0 To prices.Length - 1 Step 3
            Exec("insert into tbltariffprices (fldproductid,fldperiodid,fldsort,fldprice,flddefault) values (" & prices(i) & "," & p & "," & i & "," & Str(prices(i + 1)) & "," & CInt(prices(i + 2)) & ")")
        Next
        ' An empty objs, as for the visitor tariff, links the tariff to no object.
        For Each o In objs
            Exec("insert into tbltariffobjects (fldobjectid,fldtariffid) values (" & o & "," & t & ")")
        Next
        For d = 1 To 30
            Exec("insert into tbltariffarrdep (fldtariffid,flddate,fldarr,flddep) values (" & t & ",'2030-06-" & d.ToString("00") & "',1,1)")
        Next
        Return t
    End Function

    ''' <summary>A saved reservation of June 2030 (rows, as a finished card leaves them).</summary>
    Public Function Booking(cust As Long, b As Integer, e As Integer, o As Long, Optional status As Integer = 0, Optional type As Integer = 3) As Long
        ' The reservation number comes from the clock, ticks Mod 1000000; pay and calculation
        ' dates are the database's current date, and b and e are days of the month padded to two
        ' digits.
        Dim id = Exec("insert into tblreservation (fldcustomer,fldtype,fldstatus,fldyear,fldresnr,fldbegindate,fldenddate,fldadults,fldpaydate1,fldpaydate2,fldlastcalculationdate,fldmakedate) values (" &
                      cust & "," & type & "," & status & ",2030," & (Now.Ticks Mod 1000000) & ",'2030-06-" & b.ToString("00") & "','2030-06-" & e.ToString("00") & "',2,curdate(),curdate(),curdate(),curdate())")
        Exec("insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid) values (" & id & "," & o & ",1)")
        Return id
    End Function

    Public Function Ans(name As String, act As Action(Of Form)) As Answer
        Return New Answer With {.Name = name, .Act = act}
    End Function

    ''' <summary>
    ''' Searches all descendants and takes the first match; with none, indexing the empty result
    ''' throws.
    ''' </summary>
    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function

    Public Function Item(f As Control, name As String) As ToolStripItem
        ' Every ToolStrip under f, at any depth, is searched in turn together with its drop-down
        ' items; a missing name throws ArgumentException carrying it.
        For Each ts In All(f).OfType(Of ToolStrip)()
            Dim r = Find(ts.Items, name)
            If r IsNot Nothing Then Return r
        Next
        Throw New ArgumentException(name)
    End Function

    Private Function All(c As Control) As IEnumerable(Of Control)
        ' Each child's descendants come before the child itself; c itself is not included.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) All(x).Concat({x}))
    End Function

    Private Function Find(items As ToolStripItemCollection, name As String) As ToolStripItem
        For Each i As ToolStripItem In items
            If i.Name = name Then Return i
            Dim d = TryCast(i, ToolStripDropDownItem)
            ' A drop-down's items are searched depth first, before the next sibling.
            Dim r = If(d Is Nothing, Nothing, Find(d.DropDownItems, name))
            If r IsNot Nothing Then Return r
        Next
        Return Nothing
    End Function

    ''' <summary>Opens a vircombo's list (which loads it), picks the entry holding text, closes it.</summary>
    Public Sub Pick(combo As Control, text As String)
        ' Works on the inner vComboBox of the composite control.
        Dim cb = Ctl(Of ComboBox)(combo, "vComboBox")
        cb.DroppedDown = True
        ' DoEvents lets the drop-down's handlers run, filling the list before it is scanned.
        Application.DoEvents()
        For i = 0 To cb.Items.Count - 1
            ' The scan does not stop at a hit, so the last entry containing text is selected; with
            ' none, the selection stays.
            If cb.Items(i).ToString().Contains(text) Then cb.SelectedIndex = i
        Next
        cb.DroppedDown = False
        Application.DoEvents()
    End Sub

    ''' <summary>Answer for the free-object dialog: ticks the named objects and confirms.</summary>
    Public Function TickObjects(ParamArray names() As String) As Answer
        ' Items are matched on Tag, a space and the name, so same-named objects of other tests are
        ' not ticked; the last ticked item is also selected before btok is clicked.
        Return Ans("frmSelectObject", Sub(d)
                                          Dim l = Ctl(Of CheckedListBox)(d, "lstObjects")
                                          For i = 0 To l.Items.Count - 1
                                              Dim t = l.Items(i).ToString()
                                              If names.Any(Function(n) t.Contains(Tag & " " & n)) Then l.SetItemChecked(i, True) : l.SelectedIndex = i
                                          Next
                                          Item(d, "btok").PerformClick()
                                      End Sub)
    End Function

    ''' <summary>A new card as the toolbar's new-reservation button opens it, filled in the way a user
    ''' does: customer, dates, adults, then the tariff (whose object dialog takes the objects), then
    ''' the calculation.</summary>
    Public Function NewCard(cust As Long, b As Integer, e As Integer, tariffName As String, ParamArray objs() As String) As ZenneRo.frmReservation
        ' Goes through Main, so the card is an MDI child of the current thread's host.
        Dim f = Main.ShowReservation(0)
        Dim cn = New clMySQL().open()
        Ctl(Of ZenneRo.Customer)(f, "Customer1").LoadCustomer(cn, cust)
        cn.Close()
        f.dtFrom.Value = New Date(2030, 6, b)
        f.dtTill.Value = New Date(2030, 6, e)
        Ctl(Of NumericUpDown)(f, "nupAdult").Value = 2
        ' Only picking the tariff opens the object dialog, so this answer is live just around
        ' Pick, nested inside whatever Dialogs the test holds.
        Using New Dialogs(TickObjects(objs))
            Pick(f.cbTarif, Tag & " " & tariffName)
        End Using
        ' Calculation comes last, once customer, dates, adults and objects are in place.
        Ctl(Of Button)(f, "btCalculation").PerformClick()
        Return f
    End Function

    Public Function Grid(f As Control) As C1.Win.C1FlexGrid.C1FlexGrid
        ' The grid and the total sit inside the Calculation1 user control, under the names vs and
        ' txtTotal.
        Return Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(Ctl(Of ZenneRo.Calculation)(f, "Calculation1"), "vs")
    End Function

    Public Function Total(f As Control) As String
        Return Ctl(Of Control)(Ctl(Of ZenneRo.Calculation)(f, "Calculation1"), "txtTotal").Text
    End Function
End Module

Public Class ReservationTests
    Private ReadOnly o1, o2, pPitch, pPers, cust As Long

    ''' <summary>Two pitches on a period tariff: 20 a night per object ("Object") and 5 a night per
    ''' person ("Personen").</summary>
    Public Sub New()
        ' Fresh must run before the rows are made, since every row name carries the new Tag.
        Fresh()
        o1 = Obj("A") : o2 = Obj("B")
        pPitch = Product("staanplaats", 20, 1) : pPers = Product("persoon", 5)
        Tariff("tarief", ReservationType.Type_Period, {o1, o2}, pPitch, 20.0, enDefaultValue.Objecten, pPers, 5.0, enDefaultValue.Personen)
        cust = Customer("Janssens")
    End Sub

    <Fact>
    Public Sub NewReservationWithTwoObjectsIsPricedSavedAndReloaded()
        ' With no answers, every dialog that comes up is closed.
        Using New Dialogs()
            Reserve()
        End Using
    End Sub

    Private Sub Reserve()
        Dim f = NewCard(cust, 10, 13, "tarief", "A", "B")
        ' Three nights, with two objects at 20 and two adults at 5: 3 × (40 + 10) = 150, shown
        ' with a decimal comma.
        Assert.Equal("150,00", Total(f))
        Item(f, "mnBTSave").PerformClick()
        Dim id = f.cReservationid
        Assert.True(id > 0)
        ' The customer is new to this test, so this is its only reservation.
        Assert.Equal("2030-06-10/2030-06-13/2", CStr(Scalar("select concat_ws('/',date(fldbegindate),date(fldenddate),fldadults) from tblreservation where fldcustomer = " & cust)))
        Assert.Equal(o1 & "," & o2, CStr(Scalar("select group_concat(fldobjectid order by fldobjectid) from tblreservationobjects where fldreservationid = " & id)))
        ' Summed again from the product lines: nights × qty × price over both lines gives the same
        ' 150.
        Assert.Equal(150D, CDec(Scalar("select sum(fldnights*fldqty*fldsum) from tblreservationproducts where fldreservationid = " & id)))
        f.Close()
        ' Reopened from the database, the card must show both objects, the same total and three
        ' nights on grid row 1.
        Dim g = Main.ShowReservation(id)
        Assert.Equal(2, g.lstObjects.Items.Count)
        Assert.Equal("150,00", Total(g))
        Assert.Equal(3, CInt(Grid(g)(1, "nights")))
        g.Close()
    End Sub

    <Fact>
    Public Sub TypedArrivalDateIsTakenWhenTheBoxIsLeft()
        ' The arrival change on a calculated card is answered by recalculating everything.
        Using New Dialogs(Ans("frmCalcSelection", Sub(d) d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Alles opnieuw berekenen").PerformClick()))
            Dim f = NewCard(cust, 10, 13, "tarief", "A", "B")
            ' Cleared so the count below holds only the dialogs the date change brings.
            Dialogs.Seen.Clear()
            ' Typed key by key, then Tab to the departure date.
            f.dtFrom.Focus()
            Dim typed = "11/06/2030"
            ' Each prefix of the text is set in turn, as keystrokes would leave it; the asserts
            ' check the value after focus moves on.
            For i = 1 To typed.Length : f.dtFrom.Text = typed.Substring(0, i) : Next
            f.dtTill.Focus()
            Assert.Equal(New Date(2030, 6, 11), CDate(f.dtFrom.Value))
            ' Two nights now: 2 × 50 = 100, with exactly one dialog, the recalculation question.
            Assert.Equal("2", Ctl(Of TextBox)(f, "txtnightsdbl").Text)
            Assert.Equal("100,00", Total(f))
            Assert.Equal(1, Dialogs.Seen.Count)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub SaveRefusesAnObjectBookedMeanwhile()
        Dim a, b As ZenneRo.frmReservation
        Using New Dialogs()
            ' Both cards want object A for overlapping nights, and both are open before either is
            ' saved.
            a = NewCard(cust, 10, 13, "tarief", "A")
            b = NewCard(Customer("Peeters"), 11, 14, "tarief", "A")
            Item(a, "mnBTSave").PerformClick()
            ' Cleared so only the dialogs of b's save are searched.
            Dialogs.Seen.Clear()
            Item(b, "mnBTSave").PerformClick()
            Assert.Contains(Dialogs.Seen, Function(s) s.Contains("niet meer vrij"))
        End Using
        ' b stays unsaved, and object A has a single reservation row.
        Assert.Equal(0L, b.cReservationid)
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblreservationobjects where fldobjectid = " & o1)))
        a.Close() : b.Close()
    End Sub

    <Fact>
    Public Sub PayTermsFollowTheTotalAndTheAdvanceIsRegistered()
        ' 30 % advance due in 14 days, the rest 30 days before arrival.
        ST2(116) = 30 : ST2(117) = 14 : ST2(118) = 30
        ' The settings are global, so Finally puts them back to 0 even when an assertion fails.
        Try
            Using New Dialogs(Ans("frmPayRegistration", Sub(d)
                                                             ' The pay-registration dialog is given an advance of
                                                             ' 45.
                                                             Ctl(Of TextBox)(d, "txtRegistration").Text = "45"
                                                             Item(d, "btOK").PerformClick()
                                                         End Sub))
                Dim f = NewCard(cust, 10, 13, "tarief", "A", "B")
                ' 30 % of 150 is 45 for the first term; the remaining 105 falls to the second.
                Assert.Equal(45D, CDec(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "nmPay1").Value))
                Assert.Equal(105D, CDec(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "nmPay2").Value))
                Item(f, "mnBTSave").PerformClick()
                ' The first pay date is 14 days from today and the second 30 days before the
                ' arrival; the pay term is stored as 45.
                Assert.Equal("45.0000/" & Format(Today.AddDays(14), "yyyy-MM-dd") & "/2030-05-11",
                             CStr(Scalar("select concat_ws('/',fldpayterm,date(fldpaydate1),date(fldpaydate2)) from tblreservation where fldreservationid = " & f.cReservationid)))
                ' btPayment records the advance as a payment of 45 for this reservation.
                Item(f, "btPayment").PerformClick()
                Assert.Equal(45D, CDec(Scalar("select sum(fldsum) from tblinvoicepayment where fldreservationid = " & f.cReservationid)))
                f.Close()
                Dim g = Main.ShowReservation(f.cReservationid)
                ' With 45 paid, 105 remains to pay, and the first term shows light green.
                Assert.Equal("105,00", Ctl(Of TextBox)(g, "txttopay").Text)
                Assert.Equal(Color.LightGreen, Ctl(Of Control)(g, "nmPay1").BackColor)
                g.Close()
            End Using
        Finally
            ST2(116) = 0 : ST2(117) = 0 : ST2(118) = 0
        End Try
    End Sub

    <Fact>
    Public Sub CheckInAndCheckOutMoveAPaidReservationOn()
        ' Turned on for this test only and reset in Finally.
        ST1(249) = True
        Try
            Using New Dialogs()
                Dim id = Booking(cust, 10, 13, o1, ResStatus.Betaald)
                Dim f = Main.ShowReservation(id)
                ' Checking in and saving stores inout 1 with status 5; checking out and saving
                ' stores 2 with status 6.
                Ctl(Of RadioButton)(f, "optStatusIN").Checked = True
                Item(f, "mnBTSave").PerformClick()
                Assert.Equal("1/5", CStr(Scalar("select concat(fldinout,'/',fldstatus) from tblreservation where fldreservationid = " & id)))
                Ctl(Of RadioButton)(f, "optStatusOut").Checked = True
                Item(f, "mnBTSave").PerformClick()
                Assert.Equal("2/6", CStr(Scalar("select concat(fldinout,'/',fldstatus) from tblreservation where fldreservationid = " & id)))
                f.Close()
            End Using
        Finally
            ST1(249) = False
        End Try
    End Sub

    <Fact>
    Public Sub KeysAreHandedOutWithoutAnAccessSystem()
        ST1(240) = False : ST1(244) = False : ST1(271) = False
        Dim key = Tag & "-K1"
        Using New Dialogs(Ans("frmkeys", Sub(d)
                                             ' Gathers the dialog's controls and their direct
                                             ' children, two levels deep, then types the key,
                                             ' hands it out and confirms.
                                             Dim all = d.Controls.Cast(Of Control)().SelectMany(Function(c) c.Controls.Cast(Of Control)().Concat({c})).ToList()
                                             all.OfType(Of TextBox)().First().Text = key
                                             all.OfType(Of Button)().First(Function(b) b.Text = "Uitgeven").PerformClick()
                                             all.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                         End Sub))
            Dim f = Main.ShowReservation(Booking(cust, 10, 13, o1))
            Ctl(Of Button)(f, "btKeys").PerformClick()
            ' The key is recorded for the booking's customer with an issue transaction, and the
            ' card's key button turns red.
            Assert.Equal(cust, CLng(Scalar("select fldcustomerid from tblkeys where fldkey = '" & key & "'")))
            Assert.StartsWith("Uitgegeven", CStr(Scalar("select fldinfo from tblkeytransactions where fldkey = '" & key & "'")))
            Assert.Equal(Color.Red, Ctl(Of Button)(f, "btKeys").BackColor)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VisitorIsLinkedToTheReservationAndListed()
        Dim pVisit = Product("bezoeker", 3)
        ' A visitor tariff with no objects, at 3 per person.
        Tariff("bezoek", ReservationType.Visitor, {}, pVisit, 3.0, enDefaultValue.Personen)
        Dim id = Booking(cust, 10, 13, o1)
        Dim listed As String = ""
        Using New Dialogs()
            Dim f = Main.ShowReservation(id)
            ' PerformButtonClick runs the split button's main action; the visitor card it opens is
            ' then taken as the active MDI child.
            CType(Item(f, "btCreateNewVisitor"), ToolStripSplitButton).PerformButtonClick()
            Dim v = CType(Main.ActiveMdiChild, ZenneRo.frmReservation)
            Dim cn = New clMySQL().open()
            Ctl(Of ZenneRo.Customer)(v, "Customer1").LoadCustomer(cn, Customer("Bezoeker"))
            cn.Close()
            Ctl(Of NumericUpDown)(v, "nupAdult").Value = 2
            ' Only the arrival is set on the visitor card.
            v.dtFrom.Value = New Date(2030, 6, 10)
            Pick(v.cbTarif, Tag & " bezoek")
            Ctl(Of Button)(v, "btCalculation").PerformClick()
            Item(v, "mnBTSave").PerformClick()
            Dim vid = v.cReservationid
            ' Type 8, linked to the booking, and 6 from two adults at 3.
            Assert.Equal("8/" & id & "/6.00000000", CStr(Scalar("select concat_ws('/',fldtype,fldlinkedreservationid,(select sum(fldnights*fldqty*fldsum) from tblreservationproducts p where p.fldreservationid = r.fldreservationid)) from tblreservation r where fldreservationid = " & vid)))
            ' The visitor reservation gets no object rows of its own.
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblreservationobjects where fldreservationid = " & vid)))
            v.Close()
            Using New Dialogs(Ans("frmShowVisitors", Sub(d)
                                                          ' PerformClick returns only once the modal list is
                                                          ' closed, so listed is filled by then from the list
                                                          ' item in row 1.
                                                          listed = CType(Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(d, "vsVisitors")(1, "reservationid"), clsLibrary.lstItem).GetID & ""
                                                          d.Close()
                                                      End Sub))
                Item(f, "LijstMetBezoekersToolStripMenuItem").PerformClick()
            End Using
            Assert.Equal(vid & "", listed)
            f.Close()
            Dim w = Main.ShowReservation(vid)
            ' The reloaded visitor card names its linked reservation as its year, a comma and its
            ' reservation number.
            Assert.Equal(CStr(Scalar("select concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = " & id)), Ctl(Of TextBox)(w, "txtLinkedReservation").Text)
            Assert.Equal(1, w.lstObjects.Items.Count)
            w.Close()
        End Using
    End Sub

    <Fact>
    Public Sub DepositIsPaidBackFromTheCard()
        ' The park has the deposit module, which shows the card's deposit button.
        ST1(ZenneRo.enStatusAddon.EMPROVISION) = True
        Dim id = Booking(cust, 10, 13, o1)
        ' A deposit of one unit at 50 on the booking, paid and stamped now.
        Dim dep = Exec("insert into tblguarantees (fldreservationid,fldproductid,fldqty,fldprice,fldpayid,flddatetime,flduserid,fldfreetext) values (" & id & "," & pPitch & ",1,50,1,now(),1,'" & Tag & "')")
        Using New Dialogs(Ans("frmGuarantee", Sub(d)
                                                  Item(d, "btPayBackAll").PerformClick()
                                                  Item(d, "btOK").PerformClick()
                                              End Sub))
            Dim f = Main.ShowReservation(id)
            Ctl(Of Button)(f, "btEWarranty").PerformClick()
            f.Close()
        End Using
        ' Paying back everything marks the deposit validated and adds a validated counter row of
        ' quantity −1 at 50.
        Assert.Equal(1, CInt(Scalar("select fldvalidated from tblguarantees where fldid = " & dep)))
        Assert.Equal("-1.0000 50.0000 1", CStr(Scalar("select concat_ws(' ',fldqty,fldprice,fldvalidated) from tblguarantees where fldid <> " & dep & " and fldreservationid = " & id)))
    End Sub

    <Fact>
    Public Sub SmsToTheGuestIsRefusedWithoutAGatewayLicence()
        ' The gateway sits behind Chilkat's unlock, which the stand-in refuses.
        ST3(223) = "account" : ST3(224) = "secret"
        ' The guest's mobile number, which the SMS dialog sends to.
        Exec("update tblcustomerids set fldmobile1 = '0470123456' where fldcustomerid = " & cust)
        Using New Dialogs(Ans("frmsendsms", Sub(d)
                                                Ctl(Of TextBox)(d, "txtmessage").Text = "Welkom"
                                                Item(d, "btOK").PerformClick()
                                            End Sub))
            Dim f = Main.ShowReservation(Booking(cust, 10, 13, o1))
            Dim pic = Ctl(Of PictureBox)(f, "picSMS")
            ' PictureBox has no PerformClick, so its protected OnClick is invoked by reflection to
            ' raise Click.
            GetType(Control).GetMethod("OnClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(pic, {EventArgs.Empty})
            ' The refusal reaches the host window's status label and names the number.
            Assert.Contains("0470123456 werd niet aanvaard", Main.lblstatus.Text)
            f.Close()
        End Using
        ST3(223) = "" : ST3(224) = ""
    End Sub

    <Fact>
    Public Sub RentalLinesStayWhenTheirSaveFails()
        ' The park has the rental module, which shows the card's rental tab.
        ST1(ZenneRo.enStatusAddon.RENTING) = True
        Dim id = Booking(cust, 10, 13, o1)
        ' Two rental lines, with quantities 1 and 2 in sequence 1 and 2.
        Exec("insert into tblreservationitems (fldreservationid,fldproductid,fldqty,fldsequence) values (" & id & "," & pPitch & ",1,1),(" & id & "," & pPers & ",2,2)")
        Using New Dialogs()
            Dim f = Main.ShowReservation(id)
            Item(f, "btrentrefresh").PerformClick()
            ' The second quantity typed as a word.
            Ctl(Of C1.Win.C1FlexGrid.C1FlexGrid)(f, "vsRent")(2, "qty") = "twee"
            Item(f, "btSaveRent").PerformClick()
            f.Close()
        End Using
        ' Both lines keep their quantities, read back as 1.0000/2.0000 in sequence order.
        Assert.Equal("1.0000/2.0000", CStr(Scalar("select group_concat(fldqty order by fldsequence separator '/') from tblreservationitems where fldreservationid = " & id)))
    End Sub

    <Fact>
    Public Sub EarlierReservationIsShownWhenTheDefaultStatusIsNotOffered()
        ' The default status is a custom status the park does not use; a new card warns of the
        ' customer's reservations of that year.
        ST2(196) = ResStatus.special01 : ST1(160) = True
        Try
            Dim id = Booking(cust, 10, 13, o1)
            ' Setting DialogResult closes the modal message box with Yes.
            Using New Dialogs(Ans("MessageBoxForm", Sub(d) d.DialogResult = DialogResult.Yes))
                Dim f = Main.ShowReservation(0)
                Dim cn = New clMySQL().open()
                Ctl(Of ZenneRo.Customer)(f, "Customer1").LoadCustomer(cn, cust)
                cn.Close()
                ' Setting the arrival on a card that has a customer brings up the warning;
                ' answering Yes opens the earlier reservation as an MDI child, which the lookup
                ' below finds by its id.
                f.dtFrom.Value = New Date(2030, 6, 20)
                Dim shown = Main.MdiChildren.OfType(Of ZenneRo.frmReservation)().FirstOrDefault(Function(x) x.cReservationid = id)
                Assert.NotNull(shown)
                Assert.Equal(1, shown.lstObjects.Items.Count)
                shown.Close() : f.Close()
            End Using
        Finally
            ST2(196) = 0 : ST1(160) = False
        End Try
    End Sub

    <Fact>
    Public Sub NewCardDropsTheAdvanceWhenTheDefaultStatusIsNotOffered()
        ST2(196) = ResStatus.special01
        Try
            Using New Dialogs()
                Dim id = Booking(cust, 10, 13, o1)
                ' An advance of 45 on the saved booking, which the new card must not carry over.
                Exec("update tblreservation set fldpayterm = 45 where fldreservationid = " & id)
                Dim f = Main.ShowReservation(id)
                ' The split button's own action turns the open card into a new one, with no id and
                ' a first term of 0.
                CType(Item(f, "mnbtNew"), ToolStripSplitButton).PerformButtonClick()
                Assert.Equal(0L, f.cReservationid)
                Assert.Equal(0D, CDec(Ctl(Of C1.Win.C1Input.C1NumericEdit)(f, "nmPay1").Value))
                f.Close()
            End Using
        Finally
            ST2(196) = 0
        End Try
    End Sub

    <Fact>
    Public Sub StoredControlDateStaysWhenTheArrivalMoves()
        Dim id = Booking(cust, 10, 13, o1)
        ' A control date before the arrival; moving the arrival one day and saving must leave it
        ' unchanged.
        Exec("update tblreservation set fldcheckdate = '2030-06-05' where fldreservationid = " & id)
        Using New Dialogs()
            Dim f = Main.ShowReservation(id)
            f.dtFrom.Value = New Date(2030, 6, 11)
            Item(f, "mnBTSave").PerformClick()
            f.Close()
        End Using
        Assert.Equal(New Date(2030, 6, 5), CDate(Scalar("select fldcheckdate from tblreservation where fldreservationid = " & id)))
    End Sub

    <Fact>
    Public Sub RenewalBooksThePrepaidEnergyLineNamedWithAnApostrophe()
        ' The one database that books the energy total as a prepaid line: 80 units at 0.50.
        Dim prepay = Exec("insert into tblproducts (flddescription,flddescnl) values ('" & Tag & "','Voorschot d''energie " & Tag & "')")
        ' The prepaid energy product and the metered product at 0.50 are chosen through the
        ' settings.
        ST2(S2.enEnergyPrePay) = prepay : ST2(167) = Product("stroom", 0.5)
        Dim id = Booking(cust, 10, 13, o1)
        Exec("update tblreservation set fldtariffid = 999999999 where fldreservationid = " & id)
        ' Two readings of object A nine days apart, 100 and then 180.
        Exec("insert into tblenergydata (fldobjectid,fldtype,fldvalue,flddate) values (" & o1 & ",1,100,curdate() - interval 9 day),(" & o1 & ",1,180,curdate())")
        Main.Show() ' the window the form merges its toolbar into
        Dim f As New ZenneRo.frmRenewreservations
        Ctl(Of CheckBox)(f, "chkenergy").Checked = True
        Dim cn = New clMySQL().open()
        ' The database name changes only for the renewal call and is set back in Finally before
        ' the connection, opened under the test database, is closed.
        clGlobal.Database = "bonanza2"
        Try
            f.do_renewreservation(cn, New clsLibrary.lstItem(id, 2030, ""), New Date(2031, 6, 10), New Date(2031, 6, 13), "", True, False, True)
        Finally
            clGlobal.Database = "velsarix" : cn.Close()
        End Try
        ' The description, written with a doubled quote in the SQL above, comes back with one
        ' apostrophe, and the line's sum is 20.
        Assert.Equal("Voorschot d'energie " & Tag & "/20.0000", CStr(Scalar("select concat(flddescription,'/',fldsum) from tblreservationproducts where fldproductid = " & prepay)))
    End Sub

    <Fact>
    Public Sub ExtensionWaitsUntilTheCardIsSaved()
        Dim id = Booking(cust, 10, 13, o1)
        ' The plain Form dialog is answered by typing 3 and clicking OK.
        Using New Dialogs(Ans("Form", Sub(d)
                                          d.Controls.OfType(Of TextBox)().First().Text = "3"
                                          d.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
                                      End Sub))
            Dim f = Main.ShowReservation(id)
            ' The object is taken off the card, so the card can't be saved.
            f.lstObjects.SelectedIndex = 0
            Item(f, "bttDeleteObject").PerformClick()
            ' The extension is run on a card that cannot be saved, and the card keeps its id.
            Item(f, "TestToolStripMenuItem").PerformClick()
            Assert.Equal(id, f.cReservationid)
            f.Close()
        End Using
    End Sub
End Class
