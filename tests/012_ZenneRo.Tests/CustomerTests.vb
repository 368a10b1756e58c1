' Runs the customer screens end to end against a local MySQL test database, as a user at the desk
' would. DeskMain supplies the main-window members the screens reach and records which screens
' they ask to open. Env logs in and loads the settings once, opens forms as MDI children, and
' answers modal dialogs from WinForms timers that tick on the UI thread. A dialog answer must be
' queued with OnShown or Boxes before the click that opens the dialog, because the click does not
' return until the dialog closes. Each test class takes a snapshot with Keep when it is built,
' calls Reset, and calls Restore when it is disposed.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

Namespace Desk
    ''' <summary>The members of 017's frmMain that the customer, invoice and ticket screens reach
    ''' late-bound through clGlobal.Mainform.</summary>
    Public Class DeskMain
        Inherits Form
        ''' <summary>
        ''' The progress bar and the two labels go onto this strip in the constructor, so a screen
        ''' that writes status or progress to the main window finds live items.
        ''' </summary>
        Public toolstrip As New ToolStrip
        Public lblstatus As New ToolStripLabel
        Public pbmain As New ToolStripProgressBar
        Public pbcaption As New ToolStripLabel
        Public tmrtoolstrip As New Timer
        Public activetoolstrip As Object
        Public mVirtualUI As Object
        ''' <summary>
        ''' Each Show call below adds "kind id" here instead of opening a screen, so a test can
        ''' check which screen was asked for, for example "invoice 57".
        ''' </summary>
        Public Opened As New List(Of String)
        Public Sub New()
            ' Open sets MdiParent to this form, and WinForms accepts that only when the parent is
            ' an MDI container.
            IsMdiContainer = True
            Size = New Size(1280, 1000)
            toolstrip.Items.AddRange({pbmain, pbcaption, lblstatus})
            Controls.Add(toolstrip)
        End Sub
        Public Sub ShowReservation(id As Long)
            Opened.Add("reservation " & id)
        End Sub
        Public Sub ShowCustomer(cn As Object, id As Long)
            Opened.Add("customer " & id)
        End Sub
        Public Sub ShowInvoice(cn As Object, id As Long)
            Opened.Add("invoice " & id)
        End Sub
        Public Sub SendPaymentDocument(cn As Object, reservationid As Long, Optional invoiceid As Long = 0)
        End Sub
    End Class

    ''' <summary>Starts JalveRix on the test database and drives the screens as a user does: 017's
    ''' menus open them, dialogs are answered from a timer on the UI thread. Rows carry "Desk".</summary>
    Public Module Env
        ''' <summary>
        ''' started makes the login and settings load happen once per process. mainThread is the
        ''' managed thread that created Main.
        ''' </summary>
        Private started As Boolean, mainThread As Integer
        Public Main As DeskMain

        ''' <summary>
        ''' Every timer OnShown creates, including any whose dialog never opened, so Reset can stop
        ''' it. Boxes keeps its own timer out of this list and stops it itself.
        ''' </summary>
        Private ReadOnly Pending As New List(Of Timer)

        ''' <summary>Stops the answers a previous test left waiting, so they take no dialog of this test.</summary>
        Public Sub Reset()
            ' Without this, a timer left from a failed test could answer the first dialog of the
            ' same type in the next test.
            Pending.ForEach(Sub(t) t.Stop())
            Pending.Clear()
        End Sub

        ''' <summary>The settings and main window as a test found them; Restore puts them back, so the
        ''' part's other tests in this run see what they set.</summary>
        Public Function Keep() As Object()
            ' Start runs first, so the settings are loaded before they are cloned. The order of
            ' the array is the order Restore reads it back in.
            Start()
            Return {ST1.Clone(), ST2.Clone(), ST3.Clone(), GlobalDir, Mainform}
        End Function

        Public Sub Restore(kept As Object())
            ' The kept GlobalDir and Mainform references are assigned back as they were, which
            ' undoes any test that changed them.
            ST1 = kept(0) : ST2 = kept(1) : ST3 = kept(2) : GlobalDir = kept(3) : Mainform = kept(4)
        End Sub

        Public Sub Start()
            If Not started Then
                ' These are the connection globals clMySQL uses when it opens the test database.
                Server = "127.0.0.1" : Database = "velsarix" : UID = "velsarix" : PWD = "velsarix"
                ' Sets tblsettings1 entry 191 of terminal 0 to 0 before LoadSettings reads the
                ' settings, so every run starts from the same value.
                Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
                Dim cn = New clMySQL().open()
                ' Fills the global settings from the database. The connection is only needed for
                ' this call and is closed straight after.
                Call New clSetup().LoadSettings(cn, True, False)
                cn.Close()
                started = True
                ' Mails and documents are kept per id in and beside GlobalDir; a fresh database reuses the ids.
                For Each d In IO.Directory.GetDirectories(IO.Path.GetTempPath(), "zennero-desk*")
                    If IO.Directory.Exists(d) Then IO.Directory.Delete(d, True)
                Next
            End If
            ' GlobalDir is set on every call because Restore may have put back a different value.
            ' CreateDirectory does nothing when the folder already exists.
            GlobalDir = IO.Path.Combine(IO.Path.GetTempPath(), "zennero-desk")
            IO.Directory.CreateDirectory(IO.Path.Combine(GlobalDir, "defaultdocuments"))
            IO.Directory.CreateDirectory(IO.Path.Combine(GlobalDir, "files"))
            ' With nl-BE, amounts show with a comma, so 4.5 appears as "4,50", and a date such as
            ' 3 April 1980 is read and written as "03/04/1980". The tests' expected texts depend
            ' on this culture.
            Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-BE")
            ' Every test runs as user 1, "admin", with the administrator function.
            CurrentUser = 1 : CurrentUsername = "admin" : CurrentUserFunction = UserFunction.uf_Administrator
            ' A window serves only the thread that made it, and xunit may move the tests between threads.
            If Main Is Nothing OrElse Main.IsDisposed OrElse mainThread <> Threading.Thread.CurrentThread.ManagedThreadId Then
                mainThread = Threading.Thread.CurrentThread.ManagedThreadId
                Main = New DeskMain
                Main.Show()
                ' A message box nobody answers is closed after a while, so a test fails instead of hanging.
                Dim seen As New Dictionary(Of Form, Date)
                Dim guard As New Timer With {.Interval = 500}
                AddHandler guard.Tick, Sub()
                                           For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                               If Not seen.ContainsKey(f) Then seen(f) = Now
                                               If Now > seen(f).AddSeconds(8) Then f.Close()
                                           Next
                                       End Sub
                guard.Start()
            End If
            ' Screens find the main window through Mainform, so it must point at the Main of the
            ' current thread.
            Mainform = Main
        End Sub

        Public Function Tag() As String
            ' Gives "Desk" followed by the first 8 hex digits of a new GUID, for example
            ' "Desk3f2a9c01", so each row a test makes can be found by a unique name.
            Return "Desk" & Guid.NewGuid().ToString("N").Substring(0, 8)
        End Function

        Public Function NewCustomer(name As String, Optional first As String = "An") As Long
            Start()
            ' The value Exec returns is used as the new customer id. That id keys the contact row
            ' at index 0, which the tests query with fldindex = 0.
            Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldupdate,fldcountry) values (0,now(),now(),1)")
            Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldnation,fldname,fldfirstname1,fldadress,fldzipcode,fldcity) values (" & id & ",0,1,'" & name & "','" & first & "','Kerkstraat 1','9000','Gent')")
            Return id
        End Function

        ''' <summary>An invoice header of customer cust, as clCommon.CreateNewInvoice leaves it.</summary>
        Public Function InvoiceRow(cust As Long, Optional res As Long = 0, Optional year As Integer = 2031) As Long
            ' Now.Ticks Mod 1000000 gives an invoice number from 0 to 999999, so rows made in
            ' quick succession rarely share a number. Each invoice goes into group 1.
            Return Exec("insert into tblinvoice (fldinvoiceid,fldcustomerid,fldreservationid,fldgroupid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate) values (0," & cust & "," & res & ",1," & year & "," & (Now.Ticks Mod 1000000) & ",curdate(),curdate())")
        End Function

        Public Function NewProduct(name As String, price As Double) As Long
            ' Str always writes a decimal point, where the nl-BE culture would write a comma;
            ' Str(12.5) gives " 12.5". The name fills the description, the Dutch description and
            ' the article number, so the pickers can find the product by name.
            Return Exec("insert into tblproducts (flddescription,flddescnl,flddefaultprice,fldtva,fldarticlenr,fldaccount) values ('" & name & "','" & name & "'," & Str(price) & ",1,'" & name & "',700000)")
        End Function

        ''' <summary>Opens a screen as an MDI child of the main window, as 017's menus do.</summary>
        Public Function Open(Of T As Form)(f As T) As T
            Start()
            f.MdiParent = Main
            f.Show()
            ' Lets the form's Load and Shown handlers run before the test reads or clicks its
            ' controls.
            Application.DoEvents()
            Return f
        End Function

        ''' <summary>Runs act once on the form of type name when it shows (a modal dialog).</summary>
        Public Sub OnShown(name As String, act As Action(Of Form))
            ' The tick handler looks for the last visible open form whose type name matches. It
            ' stops the timer before acting, so act runs once even when act pumps messages itself,
            ' as OpenFile does. If act throws, the dialog is closed first so the modal call that
            ' opened it can return, and then the exception is thrown again.
            Dim tm As New Timer With {.Interval = 100}
            Pending.Add(tm)
            AddHandler tm.Tick, Sub()
                                    Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = name)
                                    If f Is Nothing Then Return
                                    tm.Stop()
                                    Try
                                        act(f)
                                    Catch ex As Exception
                                        f.Close()
                                        Throw
                                    End Try
                                End Sub
            tm.Start()
        End Sub

        ''' <summary>Closes every message box that opens during act with answer and returns the texts.</summary>
        Public Function Boxes(act As Action, Optional answer As DialogResult = DialogResult.OK) As List(Of String)
            ' Every 50 ms, each open message box has its private msgbox_text read through
            ' reflection. Setting its DialogResult then closes the modal box. The timer is stopped
            ' in Finally, so it cannot answer boxes that open after act returns.
            Dim texts As New List(Of String)
            Dim tm As New Timer With {.Interval = 50}
            AddHandler tm.Tick, Sub()
                                    For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.GetType().Name = "MessageBoxForm").ToList()
                                        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                        texts.Add(CStr(fi.GetValue(f)))
                                        f.DialogResult = answer
                                    Next
                                End Sub
            tm.Start()
            Try
                act()
            Finally
                tm.Stop()
            End Try
            Return texts
        End Function

        Public Function Ctl(Of C As Control)(f As Control, name As String) As C
            ' Searches all nested controls and casts the first match. When nothing matches,
            ' indexing the empty array throws IndexOutOfRangeException.
            Return CType(f.Controls.Find(name, True)(0), C)
        End Function

        Public Function Item(f As Control, name As String) As ToolStripItem
            ' Tool-strip items are not controls, so Controls.Find cannot reach them. Every
            ' ToolStrip among all descendants is searched instead, and ArgumentException carries
            ' the name when none holds the item.
            For Each ts In All(f).OfType(Of ToolStrip)()
                Dim found = ts.Items.Find(name, True)
                If found.Length > 0 Then Return found(0)
            Next
            Throw New ArgumentException(name)
        End Function

        Public Function All(c As Control) As IEnumerable(Of Control)
            ' Yields each child and then that child's own descendants, depth first, evaluated
            ' lazily.
            Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(All(x)))
        End Function

        ''' <summary>Clicks the button or tool-strip item called name (the split button's own part).</summary>
        Public Sub Click(f As Control, name As String)
            ' A matching control is cast to Button, so any other control type fails the cast. A
            ' split button gets PerformButtonClick, which raises its ButtonClick and leaves the
            ' drop-down closed.
            Dim found = f.Controls.Find(name, True)
            If found.Length > 0 Then CType(found(0), Button).PerformClick() : Return
            Dim it = Item(f, name)
            If TypeOf it Is ToolStripSplitButton Then CType(it, ToolStripSplitButton).PerformButtonClick() Else it.PerformClick()
        End Sub

        ''' <summary>Picks the customer called name in JalveRix's customer search.</summary>
        Public Sub PickCustomer(name As String)
            ' Queue this before the click that opens the search. Row 1 is the first data row under
            ' the grid's header row.
            OnShown("frmSearchCustomerSimple", Sub(d)
                                                   Ctl(Of TextBox)(d, "txtName").Text = name
                                                   Click(d, "btSearch")
                                                   Ctl(Of C1FlexGrid)(d, "vsResult").Row = 1
                                                   Click(d, "btOK")
                                               End Sub)
        End Sub

        ''' <summary>Picks the product called name in JalveRix's product picker.</summary>
        Public Sub PickProduct(name As String)
            ' Selects the last row whose description equals name. When no row matches, OK is still
            ' clicked with the row that was current.
            OnShown("frmSelectProduct", Sub(d)
                                            Dim g = Ctl(Of C1FlexGrid)(d, "vsProduct")
                                            For r = 1 To g.Rows.Count - 1
                                                If CStr(g(r, "description")) = name Then g.Row = r
                                            Next
                                            Click(d, "btOK")
                                        End Sub)
        End Sub

        ''' <summary>Answers the open-file dialog with file, then runs after. Mono's dialog opens in the
        ''' folder it used last, and stops when that is the temp folder with its pipes: it starts in the
        ''' file's own folder here.</summary>
        Public Sub OpenFile(file As String, Optional after As Action = Nothing)
            ' MWFConfig exists only in Mono's WinForms. Under any other WinForms GetType returns
            ' Nothing and the folder is not preset.
            Dim config = GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig")
            If config IsNot Nothing Then config.GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", IO.Path.GetDirectoryName(file)})
            OnShown("DialogForm", Sub(d)
                                      ' Mono's dialog makes picture thumbnails on a thread; closing it before they are done hangs.
                                      Dim until = Now.AddSeconds(1)
                                      Do While Now < until : Application.DoEvents() : Threading.Thread.Sleep(20) : Loop
                                      ' The file-name box is taken as the one whose type is
                                      ' exactly ComboBox and whose text is empty. The button is
                                      ' found by its caption "Open".
                                      d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = file
                                      d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open").PerformClick()
                                      ' after runs inside the tick, so it can queue the answer to
                                      ' a dialog that opens once the file is chosen, as
                                      ' PdfGoesIntoTheArchive does with frmpdfinput.
                                      If after IsNot Nothing Then after()
                                  End Sub)
        End Sub

        Public Function LoadedCard(id As Long) As ZenneRo.frmCustomer
            ' The form is shown before LoadCustomer runs, and the card loads on a connection that
            ' is closed as soon as loading ends.
            Dim f = Open(New ZenneRo.frmCustomer)
            Dim cn = New clMySQL().open()
            f.LoadCustomer(cn, id)
            cn.Close()
            Return f
        End Function
    End Module

    ''' <summary>
    ''' xunit makes a new instance for each test. The field initializer runs Keep before the
    ''' constructor calls Reset, and Dispose restores the snapshot, so settings a test changes do
    ''' not reach the next test.
    ''' </summary>
    Public Class CustomerTests
        Implements IDisposable
        Private ReadOnly kept As Object() = Keep()

        Public Sub New()
            Reset()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Restore(kept)
        End Sub

        ''' <summary>
        ''' Creates a customer through the card, checks both the contact row and the id row, then
        ''' finds the customer again through the search.
        ''' </summary>
        <Fact>
        Public Sub NewCustomerIsSavedAndFoundAgain()
            Dim name = Tag()
            Dim f = Open(New ZenneRo.frmCustomer)
            Click(f, "mnBTNew")
            Ctl(Of TextBox)(f.Customer1, "txtname").Text = name
            Ctl(Of TextBox)(f.Customer1, "txtfirstname").Text = "Jan"
            Ctl(Of TextBox)(f.Customer1, "txtcity").Text = "Gent"
            Ctl(Of TextBox)(f, "txtPhone2").Text = "0471 11 22 33"
            Click(f, "mnBtSave")
            Dim id = f.Customer1.CurrentCustomer
            f.Close()
            ' concat_ws joins name, first name and city with single spaces, for example
            ' "Desk1a2b3c4d Jan Gent".
            Assert.Equal(name & " Jan Gent", CStr(Scalar("select concat_ws(' ',fldname,fldfirstname1,fldcity) from tblcustomercontacts where fldindex = 0 and fldcustomerid = " & id)))
            Assert.Equal("0471 11 22 33", CStr(Scalar("select fldphone2 from tblcustomerids where fldcustomerid = " & id)))
            Dim g = Open(New ZenneRo.frmCustomer)
            ' Queued before mnBtFind, because that button opens the search dialog modally.
            PickCustomer(name)
            Click(g, "mnBtFind")
            Assert.Equal(id, g.Customer1.CurrentCustomer)
            ' The title ends with the first name followed by the name, for example "Jan
            ' Desk1a2b3c4d".
            Assert.EndsWith("Jan " & name, g.Text)
            g.Close()
        End Sub

        ''' <summary>
        ''' A card entered by hand matches an existing customer on name, first name and zip code.
        ''' </summary>
        <Fact>
        Public Sub DetectedDoubleIsMergedIntoTheCustomerOnScreen()
            Dim name = Tag()
            Dim old = NewCustomer(name, "Piet")
            Dim invoice = InvoiceRow(old)
            Dim f = Open(New ZenneRo.frmCustomer)
            Click(f, "mnBTNew")
            Ctl(Of TextBox)(f.Customer1, "txtname").Text = name
            Ctl(Of TextBox)(f.Customer1, "txtfirstname").Text = "Piet"
            Ctl(Of TextBox)(f.Customer1, "txtzipcode").Text = "9000"
            Click(f, "mnBtSave")
            ' Answering Yes merges the customers. The older one must be flagged deleted, and its
            ' invoice must move to the customer on screen.
            OnShown("frmDetectedCustomer", Sub(d) d.DialogResult = DialogResult.Yes)
            Click(f, "btCustomerDetection")
            Assert.Equal(1, CInt(Scalar("select flddeleted from tblcustomerids where fldcustomerid = " & old)))
            Assert.Equal(f.Customer1.CurrentCustomer, CLng(Scalar("select fldcustomerid from tblinvoice where fldinvoiceid = " & invoice)))
            f.Close()
        End Sub

        <Fact>
        Public Sub DoubleCustomersAreListedAndMerged()
            Dim name = Tag()
            Dim older = NewCustomer(name, "Mia"), newer = NewCustomer(name, "Mia")
            Dim f = Open(New ZenneRo.frmDetectDoubleCustomer)
            Click(f, "btSearch")
            Dim vs = Ctl(Of C1FlexGrid)(f, "vs")
            ' Single fails unless the newer customer appears in exactly one row. Column 1 holds a
            ' row's customer id and column 3 the id it was matched with.
            Dim row = Enumerable.Range(1, vs.Rows.Count - 1).Single(Function(r) CLng(vs(r, 1)) = newer)
            Assert.Equal(older, CLng(vs(row, 3)))
            vs.Rows(row).Selected = True
            ' Yes answers every box the merge shows, including any confirmation.
            Boxes(Sub() Click(f, "btMerge"), DialogResult.Yes)
            Assert.Equal(1, CInt(Scalar("select flddeleted from tblcustomerids where fldcustomerid = " & older)))
            Assert.Equal(0, CInt(Scalar("select flddeleted from tblcustomerids where fldcustomerid = " & newer)))
            f.Close()
        End Sub

        <Fact>
        Public Sub ContactShowsItsCompany()
            ' Type 2 is set on the company and type 1 on the contact, with fldsociety pointing the
            ' contact at the company; the card's society combo must then select the company.
            Dim company = NewCustomer(Tag(), "")
            Exec("update tblcustomerids set fldtypecustomer = 2 where fldcustomerid = " & company)
            Dim contact = NewCustomer(Tag())
            Exec("update tblcustomerids set fldtypecustomer = 1, fldsociety = " & company & " where fldcustomerid = " & contact)
            Dim f = LoadedCard(contact)
            Dim society = CType(Ctl(Of vircombo)(f.Customer1, "cbSociety").selectedItem, clsLibrary.lstItem)
            Assert.Equal(company, society.GetID)
            f.Close()
        End Sub

        <Fact>
        Public Sub CustomerWithInvoicesIsNotDeleted()
            Dim id = NewCustomer(Tag())
            InvoiceRow(id)
            Dim f = LoadedCard(id)
            ' Every box is answered Yes, so a confirmation cannot stop the deletion. The refusal
            ' must come from the invoice check alone, and flddeleted must stay 0.
            Dim texts = Boxes(Sub() Click(f, "mnBTDelete"), DialogResult.Yes)
            Assert.Contains(texts, Function(t) t.Contains("Deze klant heeft facturen!"))
            Assert.Equal(0, CInt(Scalar("select flddeleted from tblcustomerids where fldcustomerid = " & id)))
            f.Close()
        End Sub

        <Fact>
        Public Sub PictureFromFileIsStoredWithTheCustomer()
            Dim id = NewCustomer(Tag())
            ST3(128) = ""
            ' A 40 by 30 JPEG is written into the files folder under GlobalDir for the file dialog
            ' to return.
            Dim file = IO.Path.Combine(GlobalDir, "files", Tag() & ".jpg")
            Using b As New Bitmap(40, 30)
                b.Save(file, Imaging.ImageFormat.Jpeg)
            End Using
            Dim f = LoadedCard(id)
            Ctl(Of C1.Win.C1Command.C1DockingTab)(f, "C1TAB1").SelectedIndex = 4
            ' Queued before btPictureNew, which opens the file dialog. The picture must be stored
            ' in the database and shown as the only control in pnPictures.
            OpenFile(file)
            Click(f, "btPictureNew")
            Assert.Equal(1, CInt(Scalar("select count(*) from tblcpicture where fldpicture is not null and fldcustomerid = " & id)))
            Assert.Equal(1, Ctl(Of Panel)(f, "pnPictures").Controls.Count)
            f.Close()
        End Sub

        <Fact>
        Public Sub PdfGoesIntoTheArchive()
            Dim id = NewCustomer(Tag())
            ' ST3(128) is pointed at a fresh folder under GlobalDir. The stored file is expected
            ' there as "<fldid>.pdf".
            ST3(128) = IO.Path.Combine(GlobalDir, "pdfdocs")
            IO.Directory.CreateDirectory(ST3(128))
            Dim file = IO.Path.Combine(GlobalDir, "files", Tag() & ".pdf")
            ' The file holds only a PDF header line, which is enough content here for the add-PDF
            ' step.
            IO.File.WriteAllText(file, "%PDF-1.4")
            Dim f = LoadedCard(id)
            Ctl(Of C1.Win.C1Command.C1DockingTab)(f, "C1TAB1").SelectedIndex = 5
            ' After the file is chosen the screen asks for a description, so that answer is queued
            ' from within the file dialog's answer.
            OpenFile(file, Sub() OnShown("frmpdfinput", Sub(p)
                                                            Ctl(Of TextBox)(p, "txtDescription1").Text = "Contract 2031"
                                                            Click(p, "btOK")
                                                        End Sub))
            Click(f, "btAddPDF")
            Dim doc = CLng(Scalar("select fldid from tblfilestorage where flddescription1 = 'Contract 2031' and fldcustomerid = " & id))
            Assert.True(IO.File.Exists(IO.Path.Combine(ST3(128), doc & ".pdf")))
            Assert.Equal(doc, CLng(Ctl(Of C1FlexGrid)(f, "vsPDF")(1, "id")))
            ' After adding the PDF the main window must be enabled again.
            Assert.True(Main.Enabled)
            f.Close()
        End Sub

        <Fact>
        Public Sub ExtraPersonsAreSavedAsContacts()
            Dim id = NewCustomer(Tag())
            Dim f = LoadedCard(id)
            OnShown("frmExtraPersons", Sub(d)
                                           Dim vs = Ctl(Of C1FlexGrid)(d, "vs")
                                           ' The birth date is read in nl-BE as 3 April 1980 and
                                           ' comes back from MySQL as "1980-04-03".
                                           vs(1, "fldname") = "Peeters" : vs(1, "fldfirstname1") = "Partner" : vs(1, "fldbirthdate") = "03/04/1980"
                                           vs(2, "fldname") = "Peeters" : vs(2, "fldfirstname1") = "Kind"
                                           ' The cells are written from code, and the dialog's
                                           ' private blnchanged flag is set to True directly
                                           ' before OK.
                                           d.GetType().GetField("blnchanged", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(d, True)
                                           Click(d, "btOK")
                                       End Sub)
            Click(f, "btExtraPersons")
            ' concat_ws leaves out the NULL birth date of the second person, which gives "1
            ' Partner 1980-04-03,2 Kind" with the rows ordered by index.
            Assert.Equal("1 Partner 1980-04-03,2 Kind", CStr(Scalar("select group_concat(concat_ws(' ',fldindex,fldfirstname1,fldbirthdate) order by fldindex) from tblcustomercontacts where fldindex > 0 and fldcustomerid = " & id)))
            Assert.Equal("Partner", Ctl(Of TextBox)(f.Customer1, "txtPFName").Text)
            f.Close()
        End Sub

        <Fact>
        Public Sub ReadFromCardFillsTheCustomer()
            Start()
            Dim name = Tag(), card = IO.Path.Combine(GlobalDir, "files", name & ".txt")
            ' The card is a text file of key=value lines joined by line feeds. Now.Ticks Mod
            ' 100000000000 keeps the national number to at most 11 digits and makes it differ
            ' between runs.
            IO.File.WriteAllText(card, "name=" & name & vbLf & "firstname1=Karel" & vbLf & "birthdate=12/05/1970" & vbLf & "nationalnumber=" & (Now.Ticks Mod 100000000000L) & vbLf & "city=Brugge")
            ' The card reader setting is pointed at that file, and ST1(124) is True for this test.
            ST3(S3.SmartCardReaderName) = card
            ST1(124) = True
            Dim f = Open(New ZenneRo.frmCustomer)
            Click(f, "btReadFromCard")
            Assert.Equal(name, Ctl(Of TextBox)(f.Customer1, "txtname").Text)
            Assert.Equal("12/05/1970", Ctl(Of MaskedTextBox)(f.Customer1, "txtbirthdate").Text)
            Assert.Equal(CStr(Scalar("select fldnationalnumber from tblcustomercontacts where fldname = '" & name & "'")), Ctl(Of TextBox)(f, "txtNationNumber").Text)
            ' Reading the card must also save the customer, so a contact row with this name must
            ' exist under the id on screen.
            Assert.Equal(f.Customer1.CurrentCustomer, CLng(Scalar("select fldcustomerid from tblcustomercontacts where fldname = '" & name & "'")))
            f.Close()
        End Sub

        <Fact>
        Public Sub CardReaderNeedsTheEidModule()
            Start()
            ' With ST1(124) False, the read must stop at a message and leave CurrentCustomer at 0.
            ST1(124) = False
            Dim f = Open(New ZenneRo.frmCustomer)
            Assert.Contains("Eid module is niet geactiveerd!", Boxes(Sub() Click(f, "btReadFromCard")))
            Assert.Equal(0L, f.Customer1.CurrentCustomer)
            f.Close()
        End Sub

        <Fact>
        Public Sub NewCustomerDoesNotTakeTheInvoiceMailOfTheOneShown()
            ' A new customer made while another customer's card is shown must not inherit that
            ' customer's invoice mail.
            Dim old = NewCustomer(Tag())
            Exec("update tblcustomerids set fldinvoicemail = 'boekhouding@example.com' where fldcustomerid = " & old)
            Dim f = LoadedCard(old)
            Click(f, "mnBTNew")
            Ctl(Of TextBox)(f.Customer1, "txtname").Text = Tag()
            Click(f, "mnBtSave")
            Assert.NotEqual(old, f.Customer1.CurrentCustomer)
            Assert.Equal("", CStr(Scalar("select fldinvoicemail from tblcustomerids where fldcustomerid = " & f.Customer1.CurrentCustomer)))
            f.Close()
        End Sub
    End Class
End Namespace
