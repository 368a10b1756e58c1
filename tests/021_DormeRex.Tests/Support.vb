' Stands in for the host application around the library: FakeMain takes the place of the main form
' that clGlobal.Mainform exposes, and records which screens and downloads were asked for instead
' of showing them. Env.Ready fills the global settings once and installs FakeMain and the CAT
' connection, so it has to run before any library code that reads them. Dialogs answers modal
' dialogs from a timer while a test is blocked inside one, so it is created before the call that
' opens them and disposed afterwards. The remaining Env helpers open their own connections to seed
' rows, read single values and reach controls by name.
Imports JalveRix
Imports JalveRix.clGlobal

<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' 017's frmMain as the library reaches it late-bound through clGlobal.Mainform.
Public Class FakeMain
    ''' <summary>
    ''' The large Maximum keeps any progress Value the library assigns up to one million within
    ''' range, since a ProgressBar throws when Value exceeds Maximum.
    ''' </summary>
    Public pbmain As New ProgressBar With {.Maximum = 1000000}
    Public pbcaption As New Label
    Public lblstatus As New Label
    Public mVirtualUI As New FakeVirtualUI
    ''' <summary>
    ''' Each screen request is logged as text such as "reservation 42" or "customer 7", so a test
    ''' can assert which screen would have opened.
    ''' </summary>
    Public Opened As New List(Of String)
    Public Sub showreservation(id As Long)
        Opened.Add("reservation " & id)
    End Sub
    Public Sub showcustomer(conn As Object, id As Long)
        Opened.Add("customer " & id)
    End Sub
    ''' <summary>
    ''' Returns False for every id, so the library always sees the reservation as not on screen.
    ''' </summary>
    Public Function isReservationOnScreen(id As Long) As Boolean
        Return False
    End Function
    Public Sub SendPaymentDocument(conn As Object, reservationid As Long, invoiceid As Long)
    End Sub
End Class

Public Class FakeVirtualUI
    ''' <summary>
    ''' Only the path is kept; the download name is discarded.
    ''' </summary>
    Public Downloads As New List(Of String)
    Public Sub DownloadFile(path As String, name As String)
        Downloads.Add(path)
    End Sub
End Class

' Answers the modal dialogs that appear while a test runs, in order: a reply is a button text, a
' tool-strip button name, or the text typed into an input box. Each dialog met is logged.
Public Class Dialogs
    Implements IDisposable
    ''' <summary>
    ''' One reply is taken from the front for each modal dialog met, so replies must be given in the
    ''' order the dialogs appear.
    ''' </summary>
    ReadOnly replies As Queue(Of String)
    ''' <summary>
    ''' This is a Windows Forms timer, so Tick runs on the test's UI thread inside the modal
    ''' dialog's own message loop, every 200 ms.
    ''' </summary>
    ReadOnly timer As New Timer With {.Interval = 200}
    Public ReadOnly Seen As New List(Of String)
    Public Sub New(ParamArray answers As String())
        replies = New Queue(Of String)(answers)
        AddHandler timer.Tick, AddressOf Tick
        timer.Start()
    End Sub
    Private Sub Tick(sender As Object, e As EventArgs)
        ' The list is copied first because clicking closes forms and would change OpenForms during
        ' enumeration; a dialog still open on the next tick takes a further reply, or "" once the
        ' queue is empty.
        For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Modal AndAlso x.Visible).ToList()
            Dim reply = If(replies.Count > 0, replies.Dequeue(), "")
            Seen.Add(f.Text)
            Dim input = f.Controls.OfType(Of TextBox).FirstOrDefault()
            ' Only a form whose exact type is Form gets the reply typed into its first text box,
            ' after which the reply becomes "OK" to confirm it; derived forms with text boxes go
            ' straight to button matching.
            If input IsNot Nothing AndAlso f.GetType() Is GetType(Form) Then input.Text = reply : reply = "OK"
            ' Precedence is a tool-strip item with that name, then a button with that text, then
            ' the first button, then closing the form; with an empty reply, a Yes/No box gets its
            ' first button pressed.
            Dim item = f.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).FirstOrDefault(Function(i) i.Name = reply)
            Dim button = f.Controls.OfType(Of Button).FirstOrDefault(Function(b) b.Text = reply)
            If item IsNot Nothing Then
                item.PerformClick()
            ElseIf button IsNot Nothing Then
                button.PerformClick()
            ElseIf f.Controls.OfType(Of Button).Any() Then
                f.Controls.OfType(Of Button).First().PerformClick()
            Else
                f.Close()
            End If
        Next
    End Sub
    ''' <summary>
    ''' Once disposed, no further dialogs are answered, and a modal that opens later blocks the
    ''' test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        timer.Dispose()
    End Sub
End Class

Public Module Env
    Public ReadOnly Main As New FakeMain

    ' Settings as 017 loads them from tblsettings1-3 (db/parts/021_DormeRex.sql), the connection
    ' as its login sets it, and the CAT connection as frmMain.9 creates it.
    Sub Ready()
        ' A Server already set to the test host means Ready has run before, so later calls return
        ' without touching anything.
        If Server = "127.0.0.1" Then Return
        ' Empty entries become "" before the specific indexes below are written, so only those get
        ' test values.
        For i = 0 To ST3.Length - 1
            If ST3(i) Is Nothing Then ST3(i) = ""
        Next
        Server = "127.0.0.1" : Database = "velsarix" : UID = "velsarix" : PWD = "velsarix"
        ST3(159) = "127.0.0.1" : ST3(160) = "dalnorio" : ST3(161) = "velsarix" : ST3(162) = "velsarix"
        ST3(132) = "127.0.0.1" : ST3(133) = "27010" : ST3(135) = "TESTREADER" : ST3(134) = "Gast|1;Personeel|2"
        ST3(165) = "127.0.0.1" : ST3(166) = "icy" : ST3(167) = "icy" : ST2(290) = 27011
        ST2(291) = 3
        ' Library calls to the main form now reach FakeMain late-bound.
        Mainform = Main
        ' Created last, once Mainform and every setting above are in place.
        CATCONNECTION = New DormeRex.frmCATconnection
    End Sub

    ''' <summary>
    ''' Uses a fixed host and credentials and ignores clGlobal; the database defaults to velsarix.
    ''' </summary>
    Function Open(Optional db As String = "velsarix") As ADODB.Connection
        Return New clMySQL().open("127.0.0.1", db, "velsarix", "velsarix")
    End Function

    ''' <summary>
    ''' Opens one connection per call and runs the statements in the order given.
    ''' </summary>
    Sub Exec(db As String, ParamArray sqls As String())
        Dim c = Open(db)
        For Each s In sqls
            c.Execute(s)
        Next
        c.Close()
    End Sub

    ''' <summary>
    ''' Returns the first field of the first row, or Nothing when the query yields no rows.
    ''' </summary>
    Function Scalar(db As String, sql As String) As Object
        Dim c = Open(db)
        Dim rs As New ADODB.Recordset
        rs.Open(sql, c, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        c.Close()
        Return v
    End Function

    ' A customer with its main contact and one current reservation in the booking database.
    Sub Guest(id As Long, Optional name As String = "Dorme", Optional reservation As Long = 0)
        ' Deleting first lets a test reuse an id; the replace keeps a single country row 2101; a
        ' name such as d'Or is written as 'd''Or'.
        Exec("velsarix", "delete from tblkeys where fldcustomerid = " & id, "delete from tblcustomerids where fldcustomerid = " & id, "delete from tblcustomercontacts where fldcustomerid = " & id,
             "replace into tblcountry (fldcountry,fldiso,fldiso3,fldshortname) values (2101,'LU','LUX','L')",
             "insert into tblcustomerids (fldcustomerid,flddeleted,fldcountry,fldcolor) values (" & id & ",0,2101,'0')",
             "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldbirthdate) values (" & id & ",0,'" & name.Replace("'", "''") & "','Rex','1980-05-01')")
        ' The stay runs from one day ago to three days ahead, so it is current when the test runs;
        ' fldresnr is set to the reservation id.
        If reservation > 0 Then Exec("velsarix", "delete from tblreservation where fldreservationid = " & reservation,
             "insert into tblreservation (fldreservationid,fldcustomer,fldbegindate,fldenddate,flddeleted,fldyear,fldresnr) values (" & reservation & "," & id & ",now() - interval 1 day,now() + interval 3 day,0,year(now())," & reservation & ")")
    End Sub

    ''' <summary>
    ''' Searches all nested controls; First throws when nothing has the name, and TryCast gives
    ''' Nothing when the control is of another type.
    ''' </summary>
    Function Find(Of T As Class)(f As Control, name As String) As T
        Return TryCast(f.Controls.Find(name, True).First(), T)
    End Function

    ''' <summary>
    ''' A tool-strip item with the name wins over a button of that name.
    ''' </summary>
    Sub Click(f As Form, name As String)
        Dim item = f.Controls.OfType(Of ToolStrip).SelectMany(Function(s) s.Items.Cast(Of ToolStripItem)).FirstOrDefault(Function(i) i.Name = name)
        If item IsNot Nothing Then item.PerformClick() Else Find(Of Button)(f, name).PerformClick()
    End Sub
End Module
