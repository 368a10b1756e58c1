' Drives the web interface form's timer jobs directly. A WebLink fixture is built once and shared
' by every test of WebInterfaceTests; it writes the setup file the form reads, shows the form with
' its clock off, and runs each job by name through reflection while a timer records and closes any
' other window. Tests seed the velsarix database through Sql, post bookings to the local web
' module with Book, run CheckRequests, ResetTariff, SendReservations or SendMessages, and then
' check tables, the form's log, queued mail files or the SMTP sink folder.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports MySqlConnector
Imports Xunit

' frmInterface as the program starts it (the setup file named on its command line, Load) and its
' timer jobs, against the web-module stand-in (stubs/WebModule on 127.0.0.1:27061) and the SMTP
' stand-in (127.0.0.1:2525, /var/lib/smtpsink). Chilkat's unlock refuses here: dialogs it raises
' are closed and kept in Dialogs.
Public Class WebLink
    Implements IDisposable
    ''' <summary>
    ''' Eight hex characters of a new GUID, fixed for the fixture's lifetime; tests append it to
    ''' object names, uuids, products and addresses so their rows stand apart from those of earlier
    ''' runs.
    ''' </summary>
    Public ReadOnly Tag As String = Guid.NewGuid().ToString("N").Substring(0, 8)
    ''' <summary>
    ''' Writable, so LicenceUnknownToTheSiteIsLogged can swap in a licence the site does not know
    ''' and put it back; Run copies it into ST3(108) on every call.
    ''' </summary>
    Public Licence As String = "LIC-" & Guid.NewGuid().ToString("N").Substring(0, 8)
    Public Const ClientId As Integer = 4242
    Public ReadOnly Form As webinterface.frmInterface
    Public ReadOnly Dialogs As New List(Of String)
    ''' <summary>
    ''' A Windows Forms timer ticks on the UI thread, so it fires while a job's code pumps messages,
    ''' for example inside a modal dialog's loop.
    ''' </summary>
    ReadOnly Closer As New Timer With {.Interval = 200}

    Public Shared Function Sql(text As String, ParamArray values As Object()) As Object
        ' Each call opens its own connection; parameters are named @p0, @p1 and so on, in the
        ' order of values.
        Using c As New MySqlConnection("Server=127.0.0.1;Database=velsarix;Uid=velsarix;Pwd=velsarix;AllowUserVariables=true"), cmd As New MySqlCommand(text, c)
            c.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            ' ExecuteScalar gives the first column of the first row, so an insert followed by
            ' select last_insert_id() returns the new id and a select with no rows gives Nothing.
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Public Sub New()
        ' Runs before the form exists, so the form starts with setting 191 at 0.
        Sql("update tblsettings1 set fldvalue = 0 where fldid = 191") ' a fresh database: the fraud flag not yet set
        Dim cmd = Interaction.Command() ' the setup file named on the command line, in the program's folder
        ' With no command-line argument the file is named webinterface.pdn; it goes next to the
        ' form's assembly and holds the connection the form reads.
        File.WriteAllText(Path.Combine(Path.GetDirectoryName(GetType(webinterface.frmInterface).Assembly.Location), If(cmd = "", "webinterface.pdn", cmd)), "server:127.0.0.1" & vbCrLf & "database:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf & "port:3306" & vbCrLf)
        AddHandler Closer.Tick, Sub()
                                    ' Every open form other than frmInterface counts as a dialog:
                                    ' its controls' texts are joined into one entry of Dialogs and
                                    ' the form is closed, so a job waiting on it can go on.
                                    For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x IsNot webinterface.frmInterface).ToList()
                                        Dialogs.Add(String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(c) c.Text)))
                                        d.Close()
                                    Next
                                End Sub
        Form = New webinterface.frmInterface
        Form.Show()
        ' tmrClock is reached by reflection as a non-public property; switching it off keeps the
        ' form from starting jobs on its own during the tests.
        CType(Form.GetType().GetProperty("tmrClock", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Form), Timer).Enabled = False ' the tests call its jobs
    End Sub

    ' One of the timer's jobs, its dialogs closed as they come; the park's licence (ST3(108)) and
    ' web client id (ST2(193)) as the site knows them, requests fetched the IXBOX way (ST2(228) 0).
    Public Function Run(job As String, ParamArray args As Object()) As Object
        ' Set on each call because all tests share these globals.
        JalveRix.clGlobal.ST3(108) = Licence : JalveRix.clGlobal.ST2(193) = ClientId : JalveRix.clGlobal.ST2(228) = 0
        Closer.Start()
        Try
            ' Non-public methods are found too; args must match the job's parameters, and an
            ' exception thrown inside the job comes back wrapped by Invoke.
            Return Form.GetType().GetMethod(job, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(Form, args)
        Finally
            ' Stopped in Finally so no later tick closes a window a test opens itself.
            Closer.Stop()
        End Try
    End Function

    ' A booking made on the site for this park's licence.
    Public Sub Book(request As String)
        Using w As New WebClient
            ' The site files the request under the licence given as id, the same value Run later
            ' puts in ST3(108).
            w.UploadString("http://127.0.0.1:27061/requests?id=" & Licence, request)
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub
End Class

Public Class WebInterfaceTests
    Implements IClassFixture(Of WebLink)
    ''' <summary>
    ''' The one shared WebLink; tests that change its licence put it back in Finally.
    ''' </summary>
    ReadOnly W As WebLink

    Public Sub New(w As WebLink)
        Me.W = w
    End Sub

    Private Shared Function Sql(text As String, ParamArray values As Object()) As Object
        Return WebLink.Sql(text, values)
    End Function

    ''' <summary>
    ''' Fields are joined by #!#, each key and value split by #:#, sub-values by #F# and the entries
    ''' of FIELDS by #|#, so the start reads like "ID#:#A1b2c3d4#!#TARIFFID#:#700123"; entry 6 holds
    ''' an address made from the uuid, which makes each guest distinct.
    ''' </summary>
    Private Function Request(uuid As String, tariff As Long, from As Date, till As Date, objectId As Long, name As String, Optional products As String = "") As String
        Return String.Join("#!#", {"ID#:#" & uuid, "TARIFFID#:#" & tariff, "FROM#:#" & from.ToString("yyyy-MM-dd"), "TILL#:#" & till.ToString("yyyy-MM-dd"), "OBJECTID#:#" & objectId, "LANGUAGE#:#NL",
            "PERSONS#:#0#F#" & name & "#F#Jan#F#1980-05-01#F#1#F#Gent", "FIELDS#:#0#F#NL#|#1#F#Kerkstraat 1#|#2#F#9000#|#3#F#Gent#|#5#F#BE#|#6#F#" & uuid & "@guest.example#|#17#F#2", "PRODUCTS#:#" & products})
    End Function

    Private Function NewObject(tariff As Long) As Long
        ' Two statements in one command: the insert, then select last_insert_id(), whose value
        ' ExecuteScalar returns.
        Dim id = CLng(Sql("insert into tblobjects (fldobjectname,fldinternetchanged) values (@p0,1); select last_insert_id()", "Chalet " & W.Tag))
        ' Links the object to the tariff, so the tariff has objects a request can be booked on.
        Sql("insert into tbltariffobjects (fldtariffid,fldobjectid) values (@p0,@p1)", tariff, id)
        Return id
    End Function

    <Fact>
    Public Sub TwoWebRequestsBecomeReservationsOnce()
        ' Next(99999) gives 0 to 99998, so the tariff id lies between 700000 and 799998 and two
        ' runs seldom share one.
        Dim tariff = 700000 + New Random().Next(99999)
        Dim a = NewObject(tariff), b = NewObject(tariff)
        Dim product = CLng(Sql("insert into tblproducts (flddescription,flddescnl) values ('Stay','Verblijf " & W.Tag & "'); select last_insert_id()"))
        ' A random week starting between 2031-01-01 and about March 2039, so the dates rarely meet
        ' bookings of earlier runs.
        Dim from = New Date(2031, 1, 1).AddDays(New Random().Next(3000)), till = from.AddDays(7)
        W.Book(Request("A" & W.Tag, tariff, from, till, a, "Peeters", "1#F#" & product & "#F#7#F#1#F#350"))
        ' Object 0 names no object; the asserts expect this request on b, the tariff's other
        ' object, while a is taken by request A for the same week.
        W.Book(Request("B" & W.Tag, tariff, from, till, 0, "Maes"))
        W.Run("CheckRequests", False)
        W.Run("CheckRequests", False) ' served again (their removal travels with the refused upload): not booked twice
        ' Yields begin/end/tariff/object/first contact's name/number of joined rows for each
        ' reservation of the uuid; the trailing 1 shows one object row, so the second run added
        ' nothing.
        Const booked = "select concat(r.fldbegindate,'/',r.fldenddate,'/',r.fldtariffid,'/',o.fldobjectid,'/',c.fldname,'/',count(*)) from tblwebmodule w join tblreservation r on r.fldreservationid = w.fldreservationid join tblreservationobjects o on o.fldreservationid = r.fldreservationid join tblcustomercontacts c on c.fldcustomerid = r.fldcustomer and c.fldindex = 0 where w.flduuid = @p0 group by r.fldreservationid"
        Assert.Equal(from.ToString("yyyy-MM-dd") & "/" & till.ToString("yyyy-MM-dd") & "/" & tariff & "/" & a & "/Peeters/1", CStr(Sql(booked, "A" & W.Tag)))
        Assert.Equal(from.ToString("yyyy-MM-dd") & "/" & till.ToString("yyyy-MM-dd") & "/" & tariff & "/" & b & "/Maes/1", CStr(Sql(booked, "B" & W.Tag)))
        ' Request A's product line: its sum 350 is expected, and the description taken from
        ' flddescnl, here "Verblijf " plus the tag.
        Assert.Equal(350D, CDec(Sql("select p.fldsum from tblwebmodule w join tblreservationproducts p on p.fldreservationid = w.fldreservationid where w.flduuid = @p0 and p.fldproductid = @p1 and p.flddescription = @p2", "A" & W.Tag, product, "Verblijf " & W.Tag)))
    End Sub

    <Fact>
    Public Sub DiscountLineOfASixOfEightRuleIsNamedAfterIt()
        Dim a = NewObject(700003)
        Dim korting = CLng(Sql("insert into tblproducts (flddescription,flddescnl) values ('Korting','Korting " & W.Tag & "'); select last_insert_id()"))
        Dim from = New Date(2031, 1, 1).AddDays(New Random().Next(3000))
        ' Eight nights, with DISCOUNT 40 and USEDTYPE 13 appended as two more fields; the product
        ' line names product 0.
        W.Book(Request("K" & W.Tag, 700003, from, from.AddDays(8), a, "Janssens", "1#F#0#F#8#F#1#F#400") & "#!#DISCOUNT#:#40#!#USEDTYPE#:#13")
        Dim discount = JalveRix.clGlobal.ST2(83)
        ' ST2(83) points at the new Korting product for this run only and is restored in Finally,
        ' since the globals live on into the following tests.
        JalveRix.clGlobal.ST2(83) = korting
        Try
            W.Run("CheckRequests", False)
        Finally
            JalveRix.clGlobal.ST2(83) = discount
        End Try
        ' Expected: the product's Dutch description, two spaces, then (6/8).
        Assert.Equal("Korting " & W.Tag & "  (6/8)", CStr(Sql("select p.flddescription from tblwebmodule w join tblreservationproducts p on p.fldreservationid = w.fldreservationid where w.flduuid = @p0 and p.fldproductid = @p1", "K" & W.Tag, korting)))
    End Sub

    <Fact>
    Public Sub RequestEndingBeforeItBeginsIsKeptButNotBooked()
        Dim from = New Date(2031, 6, 1)
        ' The stay ends two days before it begins, for example 2031-06-01 to 2031-05-30.
        W.Book(Request("X" & W.Tag, 700001, from, from.AddDays(-2), 0, "Wouters"))
        W.Run("CheckRequests", False)
        ' The request's row is kept, with reservation id 0.
        Assert.Equal(0, CInt(Sql("select fldreservationid from tblwebmodule where flduuid = @p0", "X" & W.Tag)))
    End Sub

    <Fact>
    Public Sub LicenceUnknownToTheSiteIsLogged()
        Dim licence = W.Licence
        ' Nothing is booked: the site has no request under this licence, and CheckRequests is
        ' expected to log a Webrequest error naming it.
        W.Licence = "NONE-" & W.Tag
        Try
            W.Run("CheckRequests", False)
        Finally
            W.Licence = licence
        End Try
        ' The % on both sides of the like pattern match the licence anywhere in the description.
        Assert.NotNull(Sql("select fldid from tblerrors where fldmessage = 'Webrequest' and flddescription like @p0", "%licence : NONE-" & W.Tag & "%"))
    End Sub

    <Fact>
    Public Sub ChangedTariffIsInTheScriptForTheSite()
        ' Tariff type 3 with fldinternet 1; its period runs 30 days from today, and the price row
        ' is also marked for the internet.
        Dim tariff = CLng(Sql("insert into tbltariffnames (fldtariffname,fldtarifftype,fldinternet) values (@p0,3,1); select last_insert_id()", "Web " & W.Tag))
        Dim period = CLng(Sql("insert into tbltariffperiod (fldtariffid,fldfrom,fldtill) values (@p0,@p1,@p2); select last_insert_id()", tariff, Today, Today.AddDays(30)))
        Dim product = CLng(Sql("insert into tblproducts (flddescription,flddescnl,flddescfr,flddescen,flddescdu) values ('Nacht','Nacht','Nuit','Night','Nacht'); select last_insert_id()"))
        Sql("insert into tbltariffprices (fldperiodid,fldproductid,fldprice,fldinternet) values (@p0,@p1,123.45,1)", period, product)
        Dim con = New JalveRix.clMySQL().open()
        ' ResetTariff receives the open connection and returns the script it builds as a string;
        ' the test closes the connection afterwards.
        Dim script = CStr(W.Run("ResetTariff", con))
        con.Close()
        ' Price rows begin with client id 4242, then period, product and price 123.45, with no
        ' quotes around the numbers.
        Assert.Contains("values(" & WebLink.ClientId & "," & period & "," & product & ",123.45,", script)
        ' Language rows hold the client id, the product, the number of Languages.French and the
        ' French name in quotes.
        Assert.Contains("(" & WebLink.ClientId & "," & product & "," & CInt(JalveRix.clGlobal.Languages.French) & ",'Nuit')", script)
    End Sub

    <Fact>
    Public Sub TariffPictureIsResizedForTheSite()
        ' docs plus the tag keeps each fixture's pictures apart; tariffpictures under it holds the
        ' source picture.
        Dim folder = Directory.CreateDirectory(Path.Combine(JalveRix.clGlobal.GlobalDir, "docs" & W.Tag, "tariffpictures")).FullName
        Using b As New Drawing.Bitmap(1200, 600)
            b.Save(Path.Combine(folder, "chalet.jpg"), Drawing.Imaging.ImageFormat.Jpeg)
        End Using
        Dim tariff = CLng(Sql("insert into tbltariffnames (fldtariffname,fldtarifftype,fldinternet,fldpic1) values (@p0,3,1,'chalet.jpg'); select last_insert_id()", "Foto " & W.Tag))
        ' Setting 128 points at the docs folder, the parent of tariffpictures, and is emptied
        ' again in Finally.
        Sql("update tblsettings3 set fldvalue = @p0 where fldid = 128", Path.GetDirectoryName(folder)) ' the documents folder, also where a terminal has its own
        Dim con = New JalveRix.clMySQL().open()
        Try
            W.Run("ResetTariff", con)
        Finally
            con.Close()
            Sql("update tblsettings3 set fldvalue = '' where fldid = 128")
        End Try
        ' Output names are the tariff id, the licence without hyphens and .jpg, prefixed 01 for
        ' the full picture and 11 for the thumbnail: tariff 57 with licence LIC-1a2b3c4d gives
        ' 0157LIC1a2b3c4d.jpg.
        Dim name = tariff & JalveRix.clGlobal.ST3(108).Replace("-", "") & ".jpg"
        Using full = Drawing.Image.FromFile(Path.Combine(folder, "01" & name)), thumb = Drawing.Image.FromFile(Path.Combine(folder, "11" & name))
            ' 1200×600 becomes 600×300 and 90×45, both keeping the 2:1 ratio.
            Assert.Equal(New Drawing.Size(600, 300), full.Size)
            Assert.Equal(New Drawing.Size(90, 45), thumb.Size)
        End Using
    End Sub

    <Fact>
    Public Sub TariffResetStopsAtTheLockedUpload()
        ' One second back, so an error row stamped within the same second still counts.
        Dim since = Now.AddSeconds(-1)
        ' With setting 217 at 1, SendReservations is expected to reset the tariffs first, log it,
        ' and set 217 back to 0.
        Sql("update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid = 217")
        ' Cleared so the last assert sees only the dialogs of this run.
        W.Dialogs.Clear()
        W.Run("SendReservations")
        Assert.NotNull(Sql("select fldid from tblerrors where fldmessage = 'web interface' and flddescription = 'Reset' and flddatetime >= @p0", since))
        Assert.Equal(0, CInt(Sql("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = 217")))
        ' txtMessage is read by reflection as a non-public property; it holds the form's running
        ' log.
        Dim log = CType(W.Form.GetType().GetProperty("txtMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(W.Form), TextBox).Text
        Assert.Contains("Reset tarief in webmodule", log)
        Assert.EndsWith("Error sending querys", log.TrimEnd()) ' the upload refused at Chilkat's unlock (a dialog says so)
        Assert.NotEmpty(W.Dialogs)
    End Sub

    <Fact>
    Public Sub BlockedPeriodIsSentWithoutChangedReservations()
        ' The old value is kept so Finally can restore it for the other tests.
        Dim last = CStr(Sql("select fldvalue from tblsettings3 where fldterminal = 0 and fldid = 112"))
        ' 217 at 0 keeps the tariff reset out of this run.
        Sql("update tblsettings1 set fldvalue = 0 where fldterminal = 0 and fldid = 217")
        Sql("update tblsettings3 set fldvalue = '2099-01-01 00:00:00' where fldterminal = 0 and fldid = 112") ' no reservation changed since
        ' A five-day block from today on a new object, stamped now.
        Sql("insert into tblobjectsblocked (fldobjectid,fldbegin,fldend,fldupdate) values (@p0,@p1,@p2,now())", NewObject(700002), Today, Today.AddDays(5))
        Try
            W.Run("SendReservations")
        Finally
            Sql("update tblsettings3 set fldvalue = @p0 where fldterminal = 0 and fldid = 112", last)
        End Try
        Dim log = CType(W.Form.GetType().GetProperty("txtMessage", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(W.Form), TextBox).Text
        Assert.EndsWith("Error sending querys", log.TrimEnd()) ' the batch went to the upload, refused at Chilkat's unlock
    End Sub

    Private Function Queue(subject As String) As String
        Dim dir = Path.Combine(JalveRix.clGlobal.GlobalDir, "webmodule")
        ' The tag plus a new GUID gives each queued file a unique name.
        Dim file = Path.Combine(dir, W.Tag & Guid.NewGuid().ToString("N") & ".eml")
        ' A minimal mail of headers, a blank line and a one-line body; the tagged subject is what
        ' Sent looks for.
        IO.File.WriteAllText(file, "From: park@camping.example" & vbCrLf & "To: guest-" & W.Tag & "@ok.example" & vbCrLf & "Subject: " & subject & vbCrLf & vbCrLf & "Beste gast" & vbCrLf)
        Return file
    End Function

    Private Shared Function Sent(subject As String) As Boolean
        ' Any .eml in the sink folder whose text contains the subject counts, whichever run wrote
        ' it.
        Return Directory.GetFiles("/var/lib/smtpsink", "*.eml").Any(Function(f) File.ReadAllText(f).Contains(subject))
    End Function

    <Fact>
    Public Sub QueuedMailWaitsWhileTheMailComponentIsLocked()
        Dim subject = "Wacht " & W.Tag
        Dim file = Queue(subject)
        ' SendMessages goes through the mail component's unlock, which refuses here, so the file
        ' must remain and nothing may reach the sink.
        W.Run("SendMessages")
        Assert.True(IO.File.Exists(file))
        Assert.False(Sent(subject))
        ' Removed so a later run does not send it.
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub QueuedMailIsSentAndArchivedBehindTheUnlock()
        Dim subject = "Bevestiging " & W.Tag
        Dim file = Queue(subject)
        JalveRix.clGlobal.ST1(20) = True ' sent mails archived
        ' Calls SendQueuedMail directly with a new MailMan rather than through SendMessages.
        W.Form.SendQueuedMail(New Chilkat.MailMan, file)
        Assert.True(Sent(subject))
        Assert.False(IO.File.Exists(file))
        ' With archiving on, the send is expected to add a tblsendmails row under the recipient's
        ' address.
        Assert.NotNull(Sql("select fldsendid from tblsendmails where fldemail = @p0", "guest-" & W.Tag & "@ok.example"))
    End Sub

    <Fact>
    Public Sub QueuedMailStaysWhenTheServerCannotBeReached()
        Dim file = Queue("Later " & W.Tag)
        Dim port = JalveRix.clGlobal.ST2(265)
        ' The port is changed for this call only and restored in Finally.
        JalveRix.clGlobal.ST2(265) = 1 ' nothing listens there
        Try
            W.Form.SendQueuedMail(New Chilkat.MailMan, file)
        Finally
            JalveRix.clGlobal.ST2(265) = port
        End Try
        ' A failed send leaves the file queued; the test removes it itself.
        Assert.True(IO.File.Exists(file))
        IO.File.Delete(file)
    End Sub
End Class
