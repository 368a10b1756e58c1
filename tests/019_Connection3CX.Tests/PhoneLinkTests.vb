Imports System.IO
Imports System.Net.Sockets
Imports MySqlConnector
Imports Xunit

' The program as it is started (Connection3CX.exe with its connection file) linked to the phone
' system stand-in (stubs/PhoneSystem on 127.0.0.1:27060): frames from room phones, queued messages
' to the phone system and call records from the CDR folder, on a room and a guest of their own.
Public Class PhoneLink
    Implements IDisposable
    ''' <summary>
    ''' Random.Next excludes its upper bound, so Ext runs from 2000 to 9997, and Ext+2 is at most
    ''' 9999.
    ''' </summary>
    Public ReadOnly Ext As Integer = New Random().Next(2000, 9998) ' room extensions of 4 digits: the 5-character field keeps a leading space
    ''' <summary>
    ''' Six digits, from 100000 to 999998. Prefixing 8 or 9 gives seven-digit names and codes that
    ''' no other test uses.
    ''' </summary>
    Public ReadOnly Code As Integer = New Random().Next(100000, 999999)
    Public ReadOnly CdrDir As String = Path.Combine(Path.GetTempPath(), "3cx-cdr")
    Public ReservationId, ColaId, CallId As Long
    ReadOnly Program As Process

    Public Shared Function Sql(text As String, ParamArray values As Object()) As Object
        ' Parameters are named @p0, @p1 and so on by position. For an insert followed by select
        ' last_insert_id(), the insert returns no rows, so the scalar is the new id.
        Using c As New MySqlConnection("Server=127.0.0.1;Database=velsarix;Uid=velsarix;Pwd=velsarix;AllowUserVariables=true"), cmd As New MySqlCommand(text, c)
            c.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ' Waits (pumping nothing: the program runs on its own) until the query gives a value.
    Public Shared Function WaitFor(text As String, ParamArray values As Object()) As Object
        ' Up to 60 tries, 500 ms apart, so about 30 seconds before returning Nothing, which makes
        ' the caller's assertion fail. Both null and DBNull mean "not yet".
        For i = 1 To 60
            Dim v = Sql(text, values)
            If v IsNot Nothing AndAlso Not IsDBNull(v) Then Return v
            Threading.Thread.Sleep(500)
        Next
        Return Nothing
    End Function

    ' One command line to the stand-in's control side; its one-line answer.
    Public Shared Function Phone(command As String) As String
        ' Each command opens its own connection and reads exactly one line back.
        Using client As New TcpClient("127.0.0.1", 27060), r As New StreamReader(client.GetStream()), w As New StreamWriter(client.GetStream())
            w.Write(command & vbLf) : w.Flush()
            Return r.ReadLine()
        End Using
    End Function

    Public Sub New()
        Directory.CreateDirectory(CdrDir)
        Sql("update tblsettings1 set fldvalue = 0 where fldid = 191") ' a fresh database: the fraud flag not yet set
        Sql("update tblsettings3 set fldvalue = @p0 where fldterminal = 0 and fldid = 146; update tblsettings2 set fldvalue = 27060 where fldterminal = 0 and fldid = 226; update tblsettings3 set fldvalue = @p1 where fldterminal = 0 and fldid = 147", "127.0.0.1", CdrDir)
        Dim objectId = Sql("insert into tblobjects (fldobjectname,fld3cxextention) values (@p0,@p1); select last_insert_id()", "Room " & Ext, Ext)
        ' The stay runs from yesterday to three days ahead, so today falls inside it.
        ReservationId = Sql("insert into tblreservation (fldbegindate,fldenddate,fldinout) values (@p0,@p1,1); select last_insert_id()", Today.AddDays(-1), Today.AddDays(3))
        Sql("insert into tblreservationobjects (fldreservationid,fldobjectid) values (@p0,@p1)", ReservationId, objectId)
        ' The minibar product carries Code as its phone code and costs 2.5 each.
        ColaId = Sql("insert into tblproducts (flddescription,flddefaultprice,fldtva,fld3cxcode) values ('Cola minibar',2.5,1,@p0); select last_insert_id()", Code)
        CallId = Sql("insert into tblproducts (flddescription,fldtva) values ('Telefoon',1); select last_insert_id()")
        ' The call product's id is stored in setting 227, and the priced call test expects calls
        ' to be booked on it.
        Sql("update tblsettings2 set fldvalue = @p0 where fldterminal = 0 and fldid = 227", CallId)
        Dim pdn = Path.Combine(Path.GetTempPath(), "3cx-test.pdn")
        File.WriteAllText(pdn, "server:127.0.0.1" & vbCrLf & "database:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf)
        ' One second back, so that a Startup row stamped within the current second still passes
        ' the >= test.
        Dim start = Now.AddSeconds(-1)
        ' UseShellExecute must be False for EnvironmentVariables to reach the new process.
        Dim info As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Connection3CX.exe") & """ """ & pdn & """") With {.UseShellExecute = False}
        ' The Dutch locale gives a decimal comma, which the one-decimal call test expects as 1,5.
        info.EnvironmentVariables("LANG") = "nl_BE.UTF-8"
        Program = Process.Start(info)
        ' The wait's result is not checked. If no Startup row appears in time, setup goes on and
        ' the tests fail on their own waits.
        WaitFor("select fldid from tblerrors where fldmessage = '3CX connection' and flddescription = 'Startup' and flddatetime >= @p0", start)
        Threading.Thread.Sleep(3000) ' connected, reader started
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Not Program.HasExited Then Program.Kill()
    End Sub
End Class

Public Class PhoneLinkTests
    Implements IClassFixture(Of PhoneLink)
    ReadOnly L As PhoneLink

    Public Sub New(link As PhoneLink)
        L = link
    End Sub

    Private Sub WriteCdr(name As String, ext As Integer, price As String)
        ' 21 newline-separated fields: the name, rec, the duration, the start as ddMMyyHHmmss, two
        ' blanks, the extension, the dialled number, twelve blanks and, last, the price.
        Dim fields = {name, "rec", "00:02:35.120", Now.ToString("ddMMyyHHmmss"), "", "", CStr(ext), "003225551234"}.Concat(Enumerable.Repeat("", 12)).Concat({price})
        ' The file is named after the first field, which keeps each test's file apart in the
        ' shared folder.
        File.WriteAllText(Path.Combine(L.CdrDir, name & ".txt"), String.Join(vbLf, fields) & vbLf)
    End Sub

    <Fact>
    Public Sub MaidStatusFromTheRoomPhoneIsSetOnTheRoom()
        Assert.Matches("^ACK [1-9]", PhoneLink.Phone("STS " & L.Ext & " 3"))
        ' Waiting for a non-empty fld3cxsts keeps a blank value from ending the wait early.
        Assert.Equal("3", PhoneLink.WaitFor("select fld3cxsts from tblobjects where fld3cxextention = @p0 and fld3cxsts <> ''", L.Ext))
    End Sub

    <Fact>
    Public Sub MinibarItemIsBookedOnTheGuestsReservation()
        Assert.Matches("^ACK [1-9]", PhoneLink.Phone("MNB " & L.Ext & " 2 " & L.Code))
        ' Quantity 2 at the product's price of 2.5 gives 5.
        Assert.Equal(5D, CDec(PhoneLink.WaitFor("select fldqty * fldsum from tblreservationproducts where fldreservationid = @p0 and fldproductid = @p1", L.ReservationId, L.ColaId)))
    End Sub

    <Fact>
    Public Sub MinibarCodeWithoutProductBooksNothing()
        Const rows = "select count(*) from tblreservationproducts where fldreservationid = @p0"
        ' Counted before the frame. The message row awaited below shows that the frame was handled
        ' before the count is taken again.
        Dim before = PhoneLink.Sql(rows, L.ReservationId)
        PhoneLink.Phone("MNB " & L.Ext & " 1 9" & L.Code)
        Assert.NotNull(PhoneLink.WaitFor("select fldid from tbl3cxmessages where fldfunction = 'MNB' and fldextention = @p0 and fldinfo like @p1", L.Ext, "%product not found (code = 9" & L.Code & ")%"))
        Assert.Equal(before, PhoneLink.Sql(rows, L.ReservationId))
    End Sub

    <Fact>
    Public Sub CheckInIsSentToThePhoneSystem()
        ' A CHK message is queued for the room, and the program marks it processed once it has
        ' sent it.
        Dim id = PhoneLink.Sql("insert into tbl3cxmessages (flddatetime,fldsource,fldfunction,fldstatus,fldextention) values (now(),1,'CHK',1,@p0); select last_insert_id()", L.Ext)
        Assert.NotNull(PhoneLink.WaitFor("select fldid from tbl3cxmessages where fldid = @p0 and fldprocessed = 1", id))
        Assert.Contains("CHK=1", PhoneLink.Phone("STATE " & L.Ext))
        Assert.Equal("1", PhoneLink.Sql("select fld3cxchk from tblobjects where fld3cxextention = @p0", L.Ext))
    End Sub

    <Fact>
    Public Sub CommandRefusedByThePhoneSystemIsMarkedFailed()
        Dim id = PhoneLink.Sql("insert into tbl3cxmessages (flddatetime,fldsource,fldfunction,fldstatus,fldextention) values (now(),1,'XYZ',1,@p0); select last_insert_id()", L.Ext)
        ' An unknown command is still marked processed, with the refusal written in fldinfo.
        Assert.Contains("Failure 3cx", CStr(PhoneLink.WaitFor("select fldinfo from tbl3cxmessages where fldid = @p0 and fldprocessed = 1", id)))
    End Sub

    <Fact>
    Public Sub PricedCallFromTheCdrFolderIsBooked()
        Dim name = CStr(L.Code)
        WriteCdr(name, L.Ext, "1.37")
        ' The priced line carries the CDR's last field, 1.37, on the call product.
        Assert.Equal(1.37D, CDec(PhoneLink.WaitFor("select fldsum from tblreservationproducts where fldreservationid = @p0 and fldproductid = @p1", L.ReservationId, L.CallId)))
        ' A second line with product 0 describes the call. Its text ends with the duration cut to
        ' whole seconds and the dialled number.
        Assert.NotNull(PhoneLink.WaitFor("select fldsum from tblreservationproducts where fldreservationid = @p0 and fldproductid = 0 and flddescription like '%(00:02:35) ===> 003225551234'", L.ReservationId))
        ' The file is deleted after the booking and the CDR message row, so a moment later.
        Assert.True(Threading.SpinWait.SpinUntil(Function() Not File.Exists(Path.Combine(L.CdrDir, name & ".txt")), 5000))
    End Sub

    <Fact>
    Public Sub CallFromRoomWithoutGuestIsOnlyLogged()
        Dim ext = L.Ext + 1
        PhoneLink.Sql("insert into tblobjects (fldobjectname,fld3cxextention) values ('Empty room',@p0)", ext)
        WriteCdr("9" & L.Code, ext, "0.80")
        ' Ext+1 has a room but no reservation, so the CDR message row reports that no reservation
        ' was found.
        Assert.Contains("Geen reservering gevonden", CStr(PhoneLink.WaitFor("select fldinfo from tbl3cxmessages where fldfunction = 'CDR' and fldextention = @p0", ext)))
    End Sub

    <Fact>
    Public Sub CallPricedWithOneDecimalIsLoggedAndItsFileDeleted()
        ' Ext+2 has no room row at all. The price 1.5 is logged with the locale's decimal comma.
        Dim ext = L.Ext + 2, name = "8" & L.Code
        WriteCdr(name, ext, "1.5")
        Assert.Contains("| 1,5 |", CStr(PhoneLink.WaitFor("select fldinfo from tbl3cxmessages where fldfunction = 'CDR' and fldextention = @p0", ext)))
        Assert.True(Threading.SpinWait.SpinUntil(Function() Not File.Exists(Path.Combine(L.CdrDir, name & ".txt")), 5000))
    End Sub

    <Fact>
    Public Sub WakeUpTimeReachesThePhoneWithItsLeadingZero()
        ' As 021's frm3CXObjectStatus queues it: "Wekdienst" 07:30, then the cancel (four spaces).
        JalveRix.clGlobal.Server = "127.0.0.1" : JalveRix.clGlobal.Database = "velsarix" : JalveRix.clGlobal.UID = "velsarix" : JalveRix.clGlobal.PWD = "velsarix"
        Dim cm As New JalveRix.clCommon
        cm.InsertInto3xcDB("WKP", "0730", "", L.Ext)
        Assert.NotNull(PhoneLink.WaitFor("select fldid from tbl3cxmessages where fldsource = 1 and fldfunction = 'WKP' and fldextention = @p0 and fldprocessed = 1", L.Ext))
        Assert.Contains("WKP=0730", PhoneLink.Phone("STATE " & L.Ext))
        cm.InsertInto3xcDB("WKP", "    ", "", L.Ext)
        ' The if() yields null until both WKP rows are processed, so WaitFor keeps polling instead
        ' of stopping at a count of 1.
        Assert.Equal(2L, CLng(PhoneLink.WaitFor("select if(count(*) = 2, 2, null) from tbl3cxmessages where fldsource = 1 and fldfunction = 'WKP' and fldextention = @p0 and fldprocessed = 1", L.Ext)))
        ' After the cancel, WKP has an empty value, either between separators or at the end of the
        ' reply.
        Assert.Matches("(^|;)WKP=(;|$)", PhoneLink.Phone("STATE " & L.Ext))
    End Sub
End Class
