Imports System.Reflection
Imports System.Threading
Imports JalveRix
Imports JalveRix.clGlobal

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' The program as its start runs it: frmMain with the connection argument, on a UI thread of its
' own with a message loop; tests act on it through UI(...). Modal dialogs are answered by Answers.
Public Module Env
    Public Main As Velsarix.frmMain, Window As Thread
    Public Answers As Dialogs
    Public Const User As String = "v17test", Password As String = "v17pw"
    Public ReadOnly Db As String = If(Environment.GetEnvironmentVariable("VELSARIX_DB"), "velsarix")
    Public Layout, Section As Long, Objs(2) As Long
    Public ReadOnly Ours As New List(Of Long) ' the reservations the tests made
    Public ReadOnly Outbox As String = IO.Path.Combine(PRESYSFOLDER, Db, "127.0.0.1", Db, "mail", "output")
    Public ReadOnly Files As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "v17files")).FullName ' the files the file dialogs open

    ' Licence rows the shipped schema keeps at 0 (connections, version licence), the features the
    ' menus need, the planning period, a test user and an outgoing mail; then the start.
    Sub Start()
        If Main IsNot Nothing Then Return
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (2,0,1),(37,0,1),(43,0,1),(7,0,0)",
             "replace into tblsettings2 (fldid,fldterminal,fldvalue) values (141,0,100),(241,0," & ProgramVersion * 159 & "),(72,0,3),(73,0,10)",
             "delete from tblusers where fldusername = '" & User & "'",
             "insert into tblusers (fldusername,fldpassword,fldfunction,fldlanguage,flddeleted,fldmailque) values ('" & User & "','" & Password & "',0,0,0,0)",
             "replace into tblsettings2 (fldid,fldterminal,fldvalue) values (6,0," & Color.Orange.ToArgb & "),(7,0," & Color.LightGreen.ToArgb & ")",
             "update tblsettings3 set fldvalue = 'park@example.org' where fldid = 105 and fldterminal = 0 and fldvalue = ''") ' the sender of the park's mails
        Fixture()
        IO.Directory.CreateDirectory(Outbox)
        IO.File.WriteAllText(IO.Path.Combine(Outbox, "v17test.eml"), "From: park@example.org" & vbCrLf & "To: guest@example.org" & vbCrLf & "Subject: v17 outbox test" & vbCrLf & vbCrLf & "Hallo" & vbCrLf)
        Dim ready As New ManualResetEventSlim
        Window = New Thread(Sub()
                                Answers = New Dialogs
                                Main = NewMain()
                                ready.Set()
                                Application.Run()
                            End Sub)
        Window.SetApartmentState(ApartmentState.STA) : Window.IsBackground = True : Window.Start()
        ready.Wait()
        WaitFor(Function() Not IO.File.Exists(IO.Path.Combine(Outbox, "v17test.eml")))  ' the mail thread's first send
    End Sub

    ' A floor plan (its picture in tbllayouts, cached by the start) with three objects of a section.
    Sub Fixture()
        Dim png As New IO.MemoryStream
        Using b As New Bitmap(600, 300)
            Graphics.FromImage(b).Clear(Color.Beige)
            b.Save(png, Imaging.ImageFormat.Png)
        End Using
        Dim c = Open()
        c.Execute("insert into tbllayouts (fldlayoutname,fldfilename,fldversion,fldpicturedata) values ('v17 plan','v17plan.png',1,0x" & BitConverter.ToString(png.ToArray).Replace("-", "") & ")")
        Layout = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tblsections (fldsectionname,fldsort) values ('v17 zone',0)")
        Section = New clMySQL().GetInsertID(c, "")
        For i = 0 To 2
            c.Execute("insert into tblobjects (fldobjectname,fldlayoutid,fldsection,fldleft,fldtop,fldfontname,fldfontsize,flddeleted,fldsort) values ('V" & i & "'," & Layout & "," & Section & "," & 50 + 100 * i & ",50,'DejaVu Sans',10,0," & i & ")")
            Objs(i) = New clMySQL().GetInsertID(c, "")
        Next
        c.Close()
    End Sub

    ' A start of the program: the fraud check of LoadSettings passes once after this reset.
    Function NewMain() As Velsarix.frmMain
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim f As New Velsarix.frmMain
        PreLoadConnection = "127.0.0.1;" & Db & ";velsarix;velsarix" ' as New read it from the command line
        f.Show()
        Return f
    End Function

    Sub UI(a As Action)
        Main.Invoke(a)
    End Sub

    Function UI(Of T)(f As Func(Of T)) As T
        Return CType(Main.Invoke(f), T)
    End Function

    Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 30) As Boolean
        For i = 1 To seconds * 4
            If cond() Then Return True
            Thread.Sleep(250)
        Next
        Return cond()
    End Function

    ' A member of a form by name, private ones included (WithEvents controls, fields).
    Function M(o As Object, name As String) As Object
        Const F = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
        Dim t = o.GetType()
        Do While t IsNot Nothing
            Dim p = t.GetProperty(name, F)
            If p IsNot Nothing Then Return p.GetValue(o)
            Dim fi = t.GetField(name, F)
            If fi IsNot Nothing Then Return fi.GetValue(o)
            t = t.BaseType
        Loop
        Throw New MissingMemberException(name)
    End Function

    ' Calls a private method, e.g. the handler a timer or a grid click runs.
    Sub Run(o As Object, name As String, ParamArray args As Object())
        UI(Sub() o.GetType().GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.IgnoreCase).Invoke(o, args))
    End Sub

    Sub Click(name As String, Optional f As Form = Nothing)
        UI(Sub()
               Dim o = M(If(f, Main), name)
               If TypeOf o Is Button Then CType(o, Button).PerformClick() Else CType(o, ToolStripItem).PerformClick()
           End Sub)
    End Sub

    Function Children() As List(Of Form)
        Return UI(Function() Main.MdiChildren.ToList())
    End Function

    Sub CloseChildren()
        UI(Sub()
               For Each c In Main.MdiChildren
                   c.Close()
               Next
           End Sub)
    End Sub

    Sub Logon()
        If UI(Function() Main.lblCurrentuser.Text).StartsWith(User) Then Return
        Answers.Reply(User & "|" & Password)
        Click("AanmeldenToolStripMenuItem")
    End Sub

    Function Open() As ADODB.Connection
        Return New clMySQL().open("127.0.0.1", Db, "velsarix", "velsarix")
    End Function

    Sub Exec(ParamArray sqls As String())
        Dim c = Open()
        For Each s In sqls
            c.Execute(s)
        Next
        c.Close()
    End Sub

    Function Scalar(sql As String) As Object
        Dim c = Open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, c, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        c.Close()
        Return v
    End Function

    ' A customer (main contact name) with a reservation of object(s) from begin to end (days from today).
    Function Reservation(name As String, status As Integer, begin As Integer, [end] As Integer, ParamArray objects As Long()) As Long
        Dim c = Open()
        c.Execute("insert into tblcustomerids (flddeleted,fldemail1,fldlanguage) values (0,'" & name.ToLower & "@example.org',0)")
        Dim cust = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & cust & ",0,'" & name & "','Test')")
        c.Execute("insert into tblreservation (fldcustomer,fldstatus,fldbegindate,fldenddate,fldtariffid,fldchangedate,flddeleted,fldyear,fldresnr,fldjourneypurpose,fldjourneytype,fldmakedate,fldpaydate1,fldpaydate2,fldlastcalculationdate,fldcheckdate) values (" &
                  cust & "," & status & ",curdate() + interval " & begin & " day,curdate() + interval " & [end] & " day,0,now() - interval 5 minute,0,year(curdate()),0,0,0,now(),curdate(),curdate(),curdate(),curdate() + interval " & begin & " day)")
        Dim id = New clMySQL().GetInsertID(c, "")
        Ours.Add(id)
        For Each o In objects
            c.Execute("insert into tblreservationobjects (fldobjectid,fldreservationid,fldsectionid) values (" & o & "," & id & ",(select fldsection from tblobjects where fldobjectid = " & o & "))")
        Next
        c.Close()
        Return id
    End Function
End Module

' All test classes share the one running program. Before it starts the settings rows are kept;
' at the end the window closes (writing the log-off), its thread's message loop ends and every
' settings row is put back as it was.
<Xunit.CollectionDefinition("017")>
Public Class Session
    Implements Xunit.ICollectionFixture(Of Restore)
End Class

Public Class Restore
    Implements IDisposable
    Private ReadOnly Tables As String() = {"tblsettings1", "tblsettings2", "tblsettings3"}
    Private ReadOnly Keep As ADODB.Connection = Open()

    Public Sub New()
        For Each t In Tables
            Keep.Execute("create temporary table v17_" & t & " select * from " & t)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Main IsNot Nothing AndAlso Not Main.IsDisposed Then
            UI(Sub()
                   Main.Close()
                   Application.ExitThread()
               End Sub)
            Window.Join(10000)
        End If
        For Each t In Tables
            Keep.Execute("delete s from " & t & " s left join v17_" & t & " b using (fldid,fldterminal) where b.fldid is null")
            Keep.Execute("replace into " & t & " select b.* from v17_" & t & " b left join " & t & " s using (fldid,fldterminal) where not (s.fldvalue <=> b.fldvalue)")
        Next
        Keep.Close()
    End Sub
End Class

' Answers the modal dialogs, each with the next reply when it is meant for it: "user|password" fills the log-on
' dialog, a path the file dialog, otherwise the button with that text; without a reply the last
' button (No, Cancel or the only OK) is pressed. Each dialog met is kept as "title: text".
Public Class Dialogs
    Private ReadOnly replies As New Concurrent.ConcurrentQueue(Of String)
    Public ReadOnly Seen As New Concurrent.ConcurrentQueue(Of String)
    Private WithEvents timer As New System.Windows.Forms.Timer With {.Interval = 150, .Enabled = True}
    Private ReadOnly tries As New Dictionary(Of Form, Integer)

    ''' <summary>A path's folder is where Mono's file dialog opens next (its last folder otherwise, such as a
    ''' crowded /tmp, which it lists on a thread that can take the program down when the dialog closes).</summary>
    Public Sub Reply(ParamArray answers As String())
        For Each a In answers
            If a.StartsWith("/") Then GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", IO.Path.GetDirectoryName(a)})
            replies.Enqueue(a)
        Next
    End Sub

    Public Sub Clear()
        Dim x As String = Nothing
        While Seen.TryDequeue(x) : End While
        While replies.TryDequeue(x) : End While
    End Sub

    Private Sub Tick(sender As Object, e As EventArgs) Handles timer.Tick
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).Reverse().Take(1).ToList() ' the topmost
            tries(f) = If(tries.ContainsKey(f), tries(f), 0) + 1
            If tries(f) > 6 Then f.Dispose() : Continue For ' a dialog the answers don't close
            If tries(f) > 3 Then f.Close() : Continue For
            Seen.Enqueue(f.Text & ": " & String.Join(" ", f.GetType().GetFields(BindingFlags.NonPublic Or BindingFlags.Instance).Where(Function(x) x.FieldType Is GetType(String)).Select(Function(x) CStr(x.GetValue(f)))))
            Dim all = Descendants(f)
            Dim buttons = all.OfType(Of Button).Where(Function(b) b.Visible).ToList()
            Dim reply As String = Nothing ' taken only by the dialog it is meant for
            If replies.TryPeek(reply) AndAlso If(reply.Contains("|"), TypeOf f Is Velsarix.LoginForm1, If(reply.StartsWith("/"), all.OfType(Of ComboBox).Any(), buttons.Any(Function(b) b.Text.Replace("&", "") = reply))) Then
                replies.TryDequeue(reply)
            Else
                reply = Nothing
            End If
            If TypeOf f Is Velsarix.LoginForm1 AndAlso reply IsNot Nothing Then
                Dim p = reply.Split("|"c)
                CType(f, Velsarix.LoginForm1).txtUsername.Text = p(0)
                CType(f, Velsarix.LoginForm1).txtPassword.Text = p(1)
                CType(f, Velsarix.LoginForm1).OK.PerformClick()
            ElseIf reply IsNot Nothing AndAlso reply.StartsWith("/") Then
                all.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = reply
                buttons.First(Function(b) b.Text.Replace("&", "") = "Open").PerformClick()
            ElseIf reply IsNot Nothing AndAlso buttons.Any(Function(b) b.Text.Replace("&", "") = reply) Then
                buttons.First(Function(b) b.Text.Replace("&", "") = reply).PerformClick()
            ElseIf buttons.Any() Then
                buttons.Last().PerformClick()
            Else
                f.Close()
            End If
        Next
    End Sub

    Private Shared Function Descendants(c As Control) As List(Of Control)
        Dim l As New List(Of Control)
        For Each x As Control In c.Controls
            l.Add(x) : l.AddRange(Descendants(x))
        Next
        Return l
    End Function
End Class
