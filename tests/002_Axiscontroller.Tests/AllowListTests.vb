' Starts the Maincontroller form against the velsarix database and checks the allow list it sends
' to the two camera endpoints. Each test writes or deletes axiscontroller.pdn, upserts camera
' settings 249 and 250, and seeds plates. It then shows the form and calls its private Timer1_Tick
' through reflection instead of waiting for real ticks. Camera reads each endpoint's list, or
' overwrites it with a marker so a later assert can tell whether anything was posted again. Every
' plate carries a fresh tag because the database is shared and never emptied.
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports MySqlConnector
Imports Xunit

' Maincontroller's start (connection file, settings) and its timed allow-list push to the two
' camera stand-ins (stubs/AxisCamera on 127.0.0.1:27040 and 27041, login axis/axispass).
Public Class AllowListTests
    ''' <summary>
    ''' Written or deleted before the form is created, so the form finds it in the state the test
    ''' wants.
    ''' </summary>
    ReadOnly ConnFile As String = Path.Combine(JalveRix.clGlobal.PRESYSFOLDER, "axiscontroller.pdn")

    Private Shared Sub Sql(text As String, ParamArray values As Object())
        Using c As New MySqlConnection("Server=127.0.0.1;Database=velsarix;Uid=velsarix;Pwd=velsarix"), cmd As New MySqlCommand(text, c)
            c.Open()
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    ''' <summary>
    ''' Without post, it GETs the camera's current list. With post, WebClient.UploadString sends the
    ''' text as the new list with POST. Both calls log in with Basic auth as axis:axispass.
    ''' </summary>
    Private Shared Function Camera(port As Integer, Optional post As String = Nothing) As String
        Using w As New WebClient
            w.Headers("Authorization") = "Basic " & Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("axis:axispass"))
            Dim url = "http://127.0.0.1:" & port & "/local/fflprapp/allow_list.cgi"
            Return If(post Is Nothing, w.DownloadString(url), w.UploadString(url, post))
        End Using
    End Function

    ' The form's one-second timer ticking n times.
    Private Shared Sub Tick(f As Form, n As Integer)
        ' Invokes the non-public handler with the form as sender. The counts used here assume the
        ' first push comes within 11 ticks and the next check within 301 more.
        Dim h = f.GetType().GetMethod("Timer1_Tick", BindingFlags.NonPublic Or BindingFlags.Instance)
        For i = 1 To n
            h.Invoke(f, {f, EventArgs.Empty})
        Next
    End Sub

    <Fact>
    Public Sub PostsTheAllowListToBothCamerasOnlyWhenItChanges()
        ' The first eight hex digits of a new GUID in upper case, for example "3F2A9C01".
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        File.WriteAllText(ConnFile, "server:127.0.0.1" & vbCrLf & "database:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf & "port:3306" & vbCrLf)
        Sql("update tblsettings1 set fldvalue = 0 where fldid = 191") ' a fresh database: the fraud flag not yet set
        ' The upsert works whether or not rows 249 and 250 exist yet. Each value is
        ' name;host:port;port;user;password.
        Sql("insert into tblsettings3 (fldid,fldterminal,fldvalue) values (249,0,@p0),(250,0,@p1) on duplicate key update fldvalue=values(fldvalue)", "AmpMax;127.0.0.1:27040;80;axis;axispass", "FB gates;127.0.0.1:27041;80;axis;axispass")
        Const guest = "insert into tblcustomerids (fldcarid1,fldcarid3) values (@p0,@p1); insert into tblreservation (fldcustomer,fldbegindate,fldenddate) values (last_insert_id(),@p2,@p3)"
        ' A stay from yesterday to two days ahead, so both car ids 1 and 3 must be on the list.
        Sql(guest, "R1-" & tag, "R3-" & tag, Today.AddDays(-1), Today.AddDays(2))
        Sql(guest, "OLD-" & tag, "", Today.AddDays(-9), Today.AddDays(-2)) ' left already
        Sql("insert into tblglobalplates (fldplate) values (@p0)", "G-" & tag)
        Using f As New Axiscontroller.Maincontroller
            f.Show()
            Tick(f, 11)
            For Each port In {27040, 27041}
                Dim list = Camera(port)
                Assert.Contains("<bw_list mode=""allow"">", list)
                Assert.Contains("<s>R1-" & tag & "</s>", list)
                Assert.Contains("<s>R3-" & tag & "</s>", list)
                Assert.Contains("<s>G-" & tag & "</s>", list)
                Assert.DoesNotContain("OLD-" & tag, list)
                ' Overwrites each camera's list with a marker. The marker survives only if the
                ' controller does not post again.
                Camera(port, "<bw_list mode=""allow""><s>MARK-" & tag & "</s></bw_list>")
            Next
            ' The marker is still there after 301 ticks, which shows an unchanged set of plates is
            ' not resent.
            Tick(f, 301) ' same plates: nothing is posted
            Assert.Contains("MARK-" & tag, Camera(27040))
            ' A new global plate changes the list, so the next refresh posts it.
            Sql("insert into tblglobalplates (fldplate) values (@p0)", "G2-" & tag)
            Tick(f, 301)
            Assert.Contains("<s>G2-" & tag & "</s>", Camera(27041))
        End Using
    End Sub

    <Fact>
    Public Sub ACameraThatRefusedTheListGetsItAtTheNextRefresh()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        File.WriteAllText(ConnFile, "server:127.0.0.1" & vbCrLf & "database:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf & "port:3306" & vbCrLf)
        Sql("update tblsettings1 set fldvalue = 0 where fldid = 191")
        Sql("insert into tblsettings3 (fldid,fldterminal,fldvalue) values (249,0,@p0),(250,0,@p1) on duplicate key update fldvalue=values(fldvalue)", "AmpMax;127.0.0.1:27040;80;axis;axispass", "FB gates;127.0.0.1:27041;80;axis;axispass")
        Sql("insert into tblglobalplates (fldplate) values (@p0)", "G-" & tag)
        Using f As New Axiscontroller.Maincontroller
            f.Show()
            ' Set after Show, directly in the in-memory settings, so only the push uses the
            ' refused password.
            JalveRix.clGlobal.ST3(250) = "FB gates;127.0.0.1:27041;80;axis;oldpass" ' the camera refuses this login
            Tick(f, 11)
            Assert.DoesNotContain("G-" & tag, Camera(27041))
            JalveRix.clGlobal.ST3(250) = "FB gates;127.0.0.1:27041;80;axis;axispass"
            Tick(f, 301) ' same plates, but the FB gates camera has not got them yet
            Assert.Contains("<s>G-" & tag & "</s>", Camera(27041))
        End Using
    End Sub

    <Fact>
    Public Sub ACameraSetWithoutLoginFieldsLeavesTheOtherCameraServed()
        Dim tag = Guid.NewGuid().ToString("N").Substring(0, 8).ToUpper()
        File.WriteAllText(ConnFile, "server:127.0.0.1" & vbCrLf & "database:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "pwd:velsarix" & vbCrLf & "port:3306" & vbCrLf)
        Sql("update tblsettings1 set fldvalue = 0 where fldid = 191")
        ' Camera 249 has only a name and host:port, with no port, user or password fields. Camera
        ' 250 must still get its list.
        Sql("insert into tblsettings3 (fldid,fldterminal,fldvalue) values (249,0,@p0),(250,0,@p1) on duplicate key update fldvalue=values(fldvalue)", "AmpMax;127.0.0.1:27040", "FB gates;127.0.0.1:27041;80;axis;axispass")
        Sql("insert into tblglobalplates (fldplate) values (@p0)", "G-" & tag)
        Using f As New Axiscontroller.Maincontroller
            f.Show()
            Tick(f, 11)
            Assert.Contains("<s>G-" & tag & "</s>", Camera(27041))
        End Using
    End Sub

    <Fact>
    Public Sub WithoutConnectionFileWarnsAndStaysIdle()
        If File.Exists(ConnFile) Then File.Delete(ConnFile)
        Dim warning = ""
        ' Every 300 ms it closes each open form other than Maincontroller, first saving its
        ' control texts and title into warning. Show does not return while the warning dialog is
        ' open, and this WinForms timer keeps ticking in the dialog's message loop.
        Dim closer As New Timer With {.Interval = 300}
        AddHandler closer.Tick, Sub()
                                    For Each d In Application.OpenForms.Cast(Of Form)().Where(Function(x) TypeOf x IsNot Axiscontroller.Maincontroller).ToList()
                                        warning &= String.Join(" ", d.Controls.Cast(Of Control)().Select(Function(c) c.Text)) & d.Text
                                        d.Close()
                                    Next
                                End Sub
        closer.Start()
        Using f As New Axiscontroller.Maincontroller
            f.Show()
            closer.Stop()
            Assert.Contains("Waarschuwing", warning)
            ' Timer1 is read as a non-public property, which is how VB exposes a WithEvents field.
            ' It must stay disabled without a connection file.
            Dim timer = CType(f.GetType().GetProperty("Timer1", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f), Timer)
            Assert.False(timer.Enabled)
        End Using
    End Sub
End Class
