' Runs the letter editor's entry points in-process against the velsarix database. A shared Init
' sets the connection globals, loads settings and a private working folder once, and each test
' gets a fresh TestMain and an emptied mail output folder. Helpers seed customers, reservations
' and RTF templates through Exec, read stored letters back through Blob, and answer modal pickers
' and message boxes through WhenShown timers, which must be armed before the call that opens them.
' Tests then check the editor's text, stored rows, the output folder's .eml files, the PDF printer
' folder and the SMTP sink.
Imports System.IO
Imports Xunit
Imports JalveRix
Imports JalveRix.clGlobal
Imports ValdeNia

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The main window as the editor's forms reach it late-bound: MDI parent, status label, progress bar.
Public Class TestMain
    Inherits Form
    ''' <summary>
    ''' Public fields, so the editor's forms find them by name when they reach the main window
    ''' late-bound.
    ''' </summary>
    Public lblstatus As New Label, pbMain As New ProgressBar, pbcaption As New Label
    Public Sub New()
        ' Lets editor windows open as MDI children of this window.
        IsMdiContainer = True
    End Sub
End Class

' The editor's jobs as 017, 012, 001 and the other parts start them, against MariaDB, the TX
' stand-in, the PDF printer queue and the SMTP stand-in on 127.0.0.1:2525 (/var/lib/smtpsink).
Public Class EditorTests
    ''' <summary>
    ''' Shared fields initialise in order, once, before any instance exists, so Init has set the
    ''' globals before Db is created and before Output reads GlobalDir.
    ''' </summary>
    Shared ReadOnly Ready As Boolean = Init()
    Shared ReadOnly Db As New clMySQL
    ''' <summary>
    ''' Ticks modulo 100000000, at most eight digits, new for each test since xUnit builds an
    ''' instance per test; names, subjects and addresses carry it.
    ''' </summary>
    Private ReadOnly tag As String = (Now.Ticks Mod 100000000).ToString
    ''' <summary>
    ''' Reading Ready ties Output to Init having run; the folder is GlobalDir/mail/output.
    ''' </summary>
    Private ReadOnly Output As String = If(Ready, Path.Combine(GlobalDir, "mail", "output"), "")

    Private Shared Function Init() As Boolean
        ' Set before the first open(), which is called here without arguments.
        Server = "127.0.0.1" : Database = "velsarix" : UID = "velsarix" : PWD = "velsarix" : CurrentUser = 1
        Dim c As ADODB.Connection = New clMySQL().open()
        ' A test run is a first start of the program on this database (fraud flag ST1(191) unset).
        c.Execute("update tblsettings1 set fldvalue = 0 where fldid = 191")
        ' Settings are loaded first and ST3(105) and ST3(3) are overwritten afterwards, so these
        ' two values win.
        Call New clSetup().LoadSettings(c, False, False)
        c.Close()
        ST3(105) = "park@valdenia.example" : ST3(3) = "Camping Valdenia"
        ' The tests' own working folder, so other parts' tests running meanwhile keep theirs.
        GlobalDir = Path.Combine(PRESYSFOLDER, "valdenia-tests")
        ' Both folders exist before any test;
        ' ViewEditorOpensTheLetterPickedFromTheCustomersDocuments removes a copy from documents.
        Directory.CreateDirectory(Path.Combine(GlobalDir, "documents"))
        Directory.CreateDirectory(Path.Combine(GlobalDir, "defaultdocuments"))
        Return True
    End Function

    Public Sub New()
        ' Each test gets its own main window, shown so MDI children can open in it.
        Mainform = New TestMain
        Mainform.Show()
        Directory.CreateDirectory(Output)
        ' Emptied so Mails() sees only this test's mails; tests run one at a time, so no other
        ' test writes here meanwhile.
        Array.ForEach(Directory.GetFiles(Output), AddressOf File.Delete)
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Parameters fill the ? marks by position, in the order of v.
    ''' </summary>
    Private Shared Function Exec(sql As String, ParamArray v() As Object) As Long
        Dim c As ADODB.Connection = Db.open()
        Dim cmd As New ADODB.Command With {.ActiveConnection = c, .CommandText = sql}
        For Each x In v
            cmd.Parameters.Append(cmd.CreateParameter("", , , , x))
        Next
        Dim rs As ADODB.Recordset = cmd.Execute()
        ' Chosen by the SQL text: a statement starting with lowercase "select" returns its first
        ' field, and anything else returns last_insert_id() read on the same connection, where
        ' MySQL keeps it, so an insert returns the new id; a NULL becomes 0.
        Dim result As Object = If(sql.StartsWith("select"), rs.Fields(0).Value, c.Execute("select last_insert_id()").Fields(0).Value)
        c.Close()
        Return If(IsDBNull(result), 0, CLng(result))
    End Function

    Private Shared Function Blob(sql As String, id As Long) As String
        Dim c As ADODB.Connection = Db.open()
        Dim rs As New ADODB.Recordset
        ' The id is appended to sql, so callers end sql with "= ".
        rs.Open(sql & id, c)
        Dim b As Byte() = rs.Fields(0).Value
        c.Close()
        ' Code page 28591 (ISO-8859-1) maps each byte to one character, so the stored RTF can be
        ' searched for plain text such as "<<21>>".
        Return Text.Encoding.GetEncoding(28591).GetString(b)
    End Function

    Private Function NewCustomer(name As String) As Long
        Dim id = Exec("insert into tblcustomerids (fldlanguage,fldemail1) values (0,?)", name.ToLower & tag & "@ok.example")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (?,0,?,'Jan')", id, name & tag)
        Return id
    End Function

    Private Function NewReservation(cust As Long) As Long
        ' Fixed dates and number; merged, they read 01/07/2026, 08/07/2026 and (2026, 77).
        Return Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate) values (?,2026,77,'2026-07-01','2026-07-08')", cust)
    End Function

    ' An RTF letter as the editor stores it.
    Private Shared Function Letter(text As String) As Byte()
        Dim tx As New TXTextControl.TextControl With {.Text = text}
        Dim f = Path.GetTempFileName()
        ' Saved in TX Text Control's MSWord format to a temp file, whose bytes are what the letter
        ' columns hold.
        tx.Save(f, TXTextControl.StreamType.MSWord)
        Return File.ReadAllBytes(f)
    End Function

    Private Function NewTemplate(text As String, Optional lang As Integer = 0) As Long
        ' Named "Brief " plus the tag, category 0, version 1; language 0 unless a test passes 255
        ' or 1.
        Dim id = Exec("insert into tbldefaultletters (fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values (?,?,0,1,?)", "Brief " & tag, lang, Letter(text))
        ' The local file for this id and version 1 is removed first, so no file left at that path
        ' takes the place of the letter just stored.
        File.Delete(New Local().DefaultDocument(id, 1))
        Return id
    End Function

    ' Drives a modal dialog from a timer on the UI thread: act runs on the open form named
    ' formType until it returns True.
    Private Shared Sub WhenShown(formType As String, act As Func(Of Form, Boolean))
        ' A Windows Forms timer ticks on the UI thread even while a modal dialog runs its own
        ' message loop, so act runs during the dialog's lifetime; the call that shows the form
        ' returns only after it closes.
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                ' The last visible form with that type name, so the newest dialog
                                ' wins over older ones.
                                Dim f = Application.OpenForms.OfType(Of Form).LastOrDefault(Function(x) x.GetType.Name = formType AndAlso x.Visible)
                                If f Is Nothing Then Return
                                ' Stopped before act, so a dialog that act opens cannot trigger a
                                ' second run; restarted only when act returns False.
                                tm.Stop()
                                If Not act(f) Then tm.Start()
                            End Sub
        tm.Start()
    End Sub

    Private Shared Sub PickTemplate(name As String)
        WhenShown("frmDefault", Function(f)
                                    Dim d = CType(f, frmDefault)
                                    Dim doc = d.lstDocuments.Items.OfType(Of Local.Document).FirstOrDefault(Function(x) x.GetDescription = name)
                                    ' The list may not be filled on the first ticks; returning
                                    ' False tries again 100 ms later.
                                    If doc Is Nothing Then Return False
                                    d.lstDocuments.SelectedItem = doc
                                    d.btOK.PerformClick()
                                    Return True
                                End Function)
    End Sub

    Private Shared Function Editor() As frmMain
        ' The newest frmMain, since windows from earlier tests may still be open.
        Return Application.OpenForms.OfType(Of frmMain).Last()
    End Function

    Private Function Mails() As List(Of MimeKit.MimeMessage)
        ' Each .eml in the output folder, parsed with MimeKit.
        Return Directory.GetFiles(Output, "*.eml").Select(Function(f) MimeKit.MimeMessage.Load(f)).ToList()
    End Function
#End Region

    <Fact>
    Public Sub SetupEditorSavesEditsAndReopensATemplate()
        Dim name = "Sjabloon " & tag, c = Db.open()
        Call New editor().SetupEditor()
        ' Merge fields typed by name, as a user writes them.
        Editor.textControl1.Text = "Beste <<voornaam>> <<naam>>"
        WhenShown("frmDefault", Function(f)
                                    CType(f, frmDefault).txtSaveAs.Text = name
                                    CType(f, frmDefault).btOK.PerformClick()
                                    Return True
                                End Function)
        Editor.FileSave(c)
        Dim id = Exec("select fldletterid from tbldefaultletters where fldlettername = ?", name)
        ' On save the names become numbers, voornaam as 22 and naam as 21.
        Assert.Contains("Beste <<22>> <<21>>", Blob("select fldletter from tbldefaultletters where fldletterid = ", id))

        ' The local copy is removed so FileOpen reads the letter from the database and turns the
        ' numbers back into names.
        File.Delete(New Local().DefaultDocument(id, 1))
        Call New editor().SetupEditor()
        PickTemplate(name)
        Editor.FileOpen(c)
        Assert.Equal("Beste <<voornaam>> <<naam>>", Editor.textControl1.Text)
        Editor.textControl1.Text &= ", tot ziens"
        Editor.FileSave(c)
        ' The second save raises the same row's version from 1 to 2.
        Assert.Equal(2, Exec("select fldversion from tbldefaultletters where fldletterid = ?", id))
        Assert.Contains("<<21>>, tot ziens", Blob("select fldletter from tbldefaultletters where fldletterid = ", id))
    End Sub

    ' A template saved again keeps its HTML as the editor wrote it (the quotes of O'Brien and of the fonts).
    <Fact>
    Public Sub ResavedTemplateKeepsItsHtmlAsWritten()
        ' Language 255; the apostrophe must come through the save untouched.
        Dim c = Db.open(), tpl = NewTemplate("Beste O'Brien", 255)
        Call New editor().SetupEditor()
        PickTemplate("Brief " & tag)
        Editor.FileOpen(c)
        Editor.FileSave(c)
        Dim html = CStr(c.Execute("select fldhtml from tbldefaultletters where fldletterid = " & tpl).Fields(0).Value)
        Assert.Contains("Beste O'Brien", html)
        ' No backslash before a quote in the stored HTML.
        Assert.DoesNotContain("\'", html)
    End Sub

    ' Inside a program started with its own argument (017's server;db;uid;pwd, the test host's
    ' options here) the editor starts on a new document, not on a file named after it.
    <Fact>
    Public Sub SimpleEditorStartsOnANewDocumentWhateverTheProgramsArgument()
        ' Confirms the process really has an argument, so the test checks the case it is named
        ' for.
        Assert.NotEqual("", Command())
        Call New editor().simpleEditor()
        Assert.Equal("document - [onbekend]", Editor.Text)
    End Sub

    ' "Bewaren als" of a template: the language, category and name boxes are wide enough for
    ' their text under Mono, which sizes a tool-strip text box after its text.
    <Fact>
    Public Sub SaveAsBoxesShowTheirText()
        Dim d As New frmDefault
        ' 255 and SaveAS open the dialog in save mode.
        d.Getdocuments(Db.open(), 255, DocumentAction.SaveAS)
        d.Show()
        d.txtSaveAs.Text = "Welkomstbrief " & tag
        ' Lets the tool strip lay itself out before the widths are measured.
        Application.DoEvents()
        For Each box In {d.txtLanguage, d.txtCategorie, d.txtSaveAs}
            Assert.NotEqual("", box.Text)
            ' Each box must be at least as wide as TextRenderer measures its text in its font.
            Assert.True(box.TextBox.Width >= TextRenderer.MeasureText(box.Text, box.Font).Width, box.Name & " is " & box.TextBox.Width & " wide")
        Next
        d.Close()
    End Sub

    <Fact>
    Public Sub MergeEditorFillsTheCustomerAndReservation()
        Dim cust = NewCustomer("Merge"), res = NewReservation(cust)
        ' Names and numbers can be mixed, as in <<voornaam>> and <<21>>; <<711>> merges to
        ' nothing, which leaves the trailing space in the expected text.
        NewTemplate("Beste <<voornaam>> <<21>>, van <<121>> tot <<122>> (<<139>>) <<711>>")
        ' Armed before MergeEditor, which shows the picker.
        PickTemplate("Brief " & tag)
        Call New editor().MergeEditor(Db.open(), cust, res)
        Assert.Equal("Beste Jan Merge" & tag & ", van 01/07/2026 tot 08/07/2026 (2026, 77) ", Editor.textControl1.Text)
    End Sub

    ' Closing a changed letter and answering Cancel keeps it open.
    <Fact>
    Public Sub CancelOnClosingAChangedLetterKeepsItOpen()
        Dim cust = NewCustomer("Blijf"), tpl = NewTemplate("Beste <<21>>")
        Call New editor().Opendocument(Db.open(), tpl, cust, 0, 0)
        Dim f = Editor()
        f.textControl1.Text &= ", tot ziens"
        ' Cancel to the question about unsaved changes.
        WhenShown("MessageBoxForm", Function(m)
                                        m.DialogResult = DialogResult.Cancel
                                        Return True
                                    End Function)
        f.Close()
        ' The window stays open and undisposed; clearing blnDirty then lets the second Close
        ' finish without a question, so the window does not outlive the test.
        Assert.False(f.IsDisposed)
        f.blnDirty = False
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintsTheMergedLetterStoresItAndPreviewsIt()
        Dim cust = NewCustomer("Print"), res = NewReservation(cust), tpl = NewTemplate("Afdruk voor <<21>>")
        Dim pdfs = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.UserProfile), "PDF")
        Dim start = Now
        ' PrintDocument is expected to return the printer name it used, here PDF.
        Assert.Equal("PDF", New editor().PrintDocument(Db.open(), tpl, cust, res, 0, "PDF", 0, True))
        Dim letter = Exec("select fldid from tblcustomerletters where fldcustomerid = ?", cust)
        Assert.Contains("Afdruk voor Print" & tag, Blob("select fldletter from tblcustomerletters where fldid = ", letter))
        ' cups-pdf writes each job as a PDF file in ~/PDF (by job title, so it may overwrite one).
        Dim printed = Function() Directory.Exists(pdfs) AndAlso Directory.GetFiles(pdfs).Any(Function(p) File.GetLastWriteTime(p) >= start)
        ' Polls at most 60 times every 0.5 s, 30 seconds in all, for a file written since start.
        For i = 1 To 60
            If printed() Then Exit For
            Threading.Thread.Sleep(500)
        Next
        Assert.True(printed(), "no page reached the PDF printer")

        Call New editor().Opendocument(Db.open(), tpl, cust, res, 0)
        Editor.PrintPreview()
        ' PrintPreview is expected to leave a frmPreview open.
        Assert.Contains(Application.OpenForms.OfType(Of Form), Function(f) f.GetType.Name = "frmPreview")
    End Sub

    <Fact>
    Public Sub MailsAMergedLetterWithItsPdfAndMailHandlingSendsIt()
        Dim cust = NewCustomer("Mail"), res = NewReservation(cust), tpl = NewTemplate("Welkom <<voornaam>> <<21>>")
        Call New editor().Opendocument(Db.open(), tpl, cust, res, 0)
        ' The send button opens frmMail with the customer's address already filled in.
        Editor.btSend.PerformClick()
        Dim m = Application.OpenForms.OfType(Of frmMail).Last()
        Assert.Equal("mail" & tag & "@ok.example", m.txtTo.Text)
        m.btOK.PerformClick()
        ' OK writes one .eml to the output folder, with the merged letter as HTML and a single PDF
        ' attachment.
        Dim mail = Assert.Single(Mails())
        Assert.Contains("Welkom Jan Mail" & tag, mail.HtmlBody)
        Assert.EndsWith(".pdf", Assert.Single(mail.Attachments).ContentDisposition.FileName)

        ' MailHandling sends what waits in the output folder and leaves it empty.
        Call New MailHandling().SendMessages()
        Assert.Empty(Directory.GetFiles(Output))
        Assert.Contains(Directory.GetFiles("/var/lib/smtpsink"), Function(f) File.ReadAllText(f).Contains("mail" & tag & "@ok.example"))
    End Sub

    <Fact>
    Public Sub MassMailingWritesAMergedMailForEachCustomer()
        Dim c1 = NewCustomer("Een"), c2 = NewCustomer("Twee")
        NewTemplate("Nieuws voor <<21>>", 255)
        PickTemplate("Brief " & tag)
        Call New editor().PrepareMergeAll()
        Editor.mnMerge.PerformClick()
        Dim m = Application.OpenForms.OfType(Of frmMailing).Last()
        For Each cust In {c1, c2}
            ' One row per customer, each with reservation 0, added to the grid by hand.
            m.vsCustomer.Rows.Count += 1
            m.vsCustomer(m.vsCustomer.Rows.Count - 1, "customerid") = cust
            m.vsCustomer(m.vsCustomer.Rows.Count - 1, "reservationid") = 0
        Next
        ' With cbType at index 1, the run is expected to write one mail per grid row.
        m.cbType.SelectedIndex = 1
        m.txtSubject.Text = "Nieuws " & tag
        m.btOK.PerformClick()
        Dim sent = Mails()
        Assert.Equal(2, sent.Count)
        For Each name In {"Een", "Twee"}
            Dim mail = sent.Single(Function(x) x.To.ToString = name.ToLower & tag & "@ok.example")
            Assert.Equal("Nieuws " & tag, mail.Subject)
            Assert.Contains("Nieuws voor " & name & tag, mail.HtmlBody)
        Next
    End Sub

    <Fact>
    Public Sub MailQueueSendsOneMailAndDeletesAnother()
        ' Rows left under this subject by earlier runs are removed, so the queue holds only this
        ' test's two.
        Exec("delete from tblmailque where fldsubject like 'Wachtrij %'")
        Dim cust = NewCustomer("Que"), res = NewReservation(cust)
        Dim doc = Exec("insert into tblcustomerletters (fldcustomerid,fldreservationid,flddatetime,flddocument,fldversion,fldletter) values (?,?,now(),'Wachtrij',1,?)", cust, res, Letter("Brief in de wachtrij " & tag))
        ' Two queue rows for the same stored letter; q2 is inserted last.
        Dim q1 = Exec("insert into tblmailque (flddoc,flduserid,fldto,fldcc,fldbcc,fldsubject) values (?,1,?,'','',?)", doc, "een" & tag & "@ok.example", "Wachtrij " & tag)
        Dim q2 = Exec("insert into tblmailque (flddoc,flduserid,fldto,fldcc,fldbcc,fldsubject) values (?,1,?,'','',?)", doc, "twee" & tag & "@ok.example", "Wachtrij " & tag)
        Dim f As New frmmailque
        f.Show()
        f.ToolStripButton4.PerformClick()
        ' ToolStripButton4 is expected to show q2, the row inserted last, first.
        Assert.Equal(q2.ToString, f.txt_que_id.Text)
        ' Sending q2 writes one mail and takes it off the queue, so the next press shows q1.
        f.btSend.PerformClick()
        Dim mail = Assert.Single(Mails())
        Assert.Equal("twee" & tag & "@ok.example", mail.To.ToString)
        Assert.Contains("Brief in de wachtrij " & tag, mail.HtmlBody)
        Assert.Single(mail.Attachments)
        f.ToolStripButton4.PerformClick()
        Assert.Equal(q1.ToString, f.txt_que_id.Text)
        f.btDelete.PerformClick()
        ' Both queue rows are gone, yet only the sent one made a mail.
        Assert.Equal(0, Exec("select count(*) from tblmailque where fldid in (?,?)", q1, q2))
        Assert.Single(Mails())
    End Sub

    <Fact>
    Public Sub TemplatePickerDeletesATemplateAfterConfirmation()
        ' Language 1.
        Dim tpl = NewTemplate("Weg", 1)
        Call New editor().SetupEditor()
        PickTemplate("Brief " & tag)
        WhenShown("MessageBoxForm", Function(f)
                                        ' Yes to the delete confirmation.
                                        f.DialogResult = DialogResult.Yes
                                        Return True
                                    End Function)
        Editor.mnuEditorDelete.PerformClick()
        Assert.Equal(0, Exec("select count(*) from tbldefaultletters where fldletterid = ?", tpl))
    End Sub

    <Fact>
    Public Sub ViewEditorOpensTheLetterPickedFromTheCustomersDocuments()
        Dim cust = NewCustomer("View")
        Dim doc = Exec("insert into tblcustomerletters (fldcustomerid,fldreservationid,flddatetime,flddocument,fldversion,fldletter) values (?,0,now(),'Opgeslagen',1,?)", cust, Letter("Opgeslagen brief " & tag))
        ' The local copy's name is the letter id in eight digits followed by version 1 in eight,
        ' so letter 1234 gives 0000123400000001.doc; removing it leaves no such file to take the
        ' place of the stored letter.
        File.Delete(Path.Combine(GlobalDir, "documents", doc.ToString("D8") & "00000001.doc"))
        WhenShown("OpenCustomerDocuments", Function(f)
                                               ' Row 1 of the customer's documents, the only letter
                                               ' stored for this customer.
                                               CType(f, OpenCustomerDocuments).vs.Row = 1
                                               CType(f, OpenCustomerDocuments).btOK.PerformClick()
                                               Return True
                                           End Function)
        Call New editor().ViewEditor(Db.open(), cust)
        Assert.Equal("Opgeslagen brief " & tag, Editor.textControl1.Text)
    End Sub

    <Fact>
    Public Sub MaildocumentForTheServerWritesTheMailAndItsDatabaseToTheOutbox()
        Dim cust = NewCustomer("Server"), tpl = NewTemplate("Uw code, <<21>>")
        Dim outbox = Path.Combine(Path.GetTempPath(), "outbox" & tag)
        ' With an outbox given, Maildocument is expected to write reset.eml there and a reset.txt
        ' beside it holding the connection globals as server;database;uid;pwd.
        Assert.True(New editor().Maildocument(Db.open(), tpl, "", cust, 0, 0, "", "", "", True, "reset.eml", Nothing, True, outbox))
        Dim mail = MimeKit.MimeMessage.Load(Path.Combine(outbox, "reset.eml"))
        ' Both the subject and the PDF's name are the template's name.
        Assert.Equal("Brief " & tag, mail.Subject)
        Assert.Contains("Uw code, Server" & tag, mail.HtmlBody)
        Assert.Equal("Brief " & tag & ".pdf", Assert.Single(mail.Attachments).ContentDisposition.FileName)
        Assert.Equal("127.0.0.1;velsarix;velsarix;velsarix", File.ReadAllText(Path.Combine(outbox, "reset.txt")))
    End Sub

    <Fact>
    Public Sub MaildocumentMakesNoMailForACustomerWithoutAddress()
        ' A customer whose fldemail1 is empty.
        Dim cust = Exec("insert into tblcustomerids (fldemail1) values ('')"), tpl = NewTemplate("Geen adres")
        Assert.False(New editor().Maildocument(Db.open(), tpl, Output, cust, 0, 0, "", "", "", False, "", Nothing, True, ""))
        ' Template -1 with an address passed directly also makes no mail.
        Assert.False(New editor().Maildocument(Db.open(), -1, Output, cust, 0, 0, "", "", "x@ok.example", False, "", Nothing, True, ""))
        Assert.Empty(Mails())
    End Sub

    <Fact>
    Public Sub SecondCustomerFillsItsOwnFieldsAndUnfilledFieldsAreCleared()
        Dim c1 = NewCustomer("Eerste"), c2 = NewCustomer("Tweede")
        Dim tx As New TXTextControl.TextControl With {.Text = "<<21>> en <2naam>> <<1533>>/<2139>>"}
        Dim lc As New Local, c = Db.open()
        ' The first pass fills c1 into the <<…>> fields and the second fills c2 into the <2…>>
        ' fields; <<1533>> ends empty and <2139>> stays as typed, giving "Eerste… en Tweede…
        ' /<2139>>".
        lc.Mergedocument(c, tx, True, 10, True, c1, 0, 0, 0, 0, 0)
        lc.Mergedocument(c, tx, False, 10, False, c2, 0, 0, 0, 0, 0)
        Assert.Equal("Eerste" & tag & " en Tweede" & tag & " /<2139>>", tx.Text)
    End Sub
End Class
