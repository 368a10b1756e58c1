Imports System.IO
Imports System.Reflection
Imports JalveRix
Imports JalveRix.clGlobal
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' The members of the program's main window (017 frmMain) that DraveZa reaches through clGlobal.Mainform.
Public Class TestMain
    Inherits Form
    Public toolstrip As New ToolStrip
    Public pbmain As New ToolStripProgressBar
    Public pbcaption As New ToolStripLabel
    Public lblstatus As New ToolStripStatusLabel
    Public Sub SendPaymentDocument(cn As Object, reservation As Long, invoice As Long)
    End Sub
End Class

' Points JalveRix at the test database, loads the settings as 017's start-up does, and makes rows.
Public Module Db
    Public Rnd As New Random
    Public Messages As New List(Of String)
    Private Ready As Boolean
    Private Watcher As Timer
    ''' <summary>A database of DraveZa's own (drz004, from db/schema.sql and db/parts) and a till database
    ''' (drz004till, the tables of db/cassys.sql), so the exports see only these tests' rows.</summary>
    Public Sub Start()
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("nl-BE")
        If TypeOf Mainform IsNot TestMain Then Mainform = New TestMain
        Messages.Clear()
        Server = "127.0.0.1" : Database = "drz004" : UID = "velsarix" : PWD = "velsarix"
        ' A message box is answered at once and its text kept in Messages (the tests check it); the
        ' timer runs on this test's thread, in the box's loop.
        If Watcher IsNot Nothing Then Watcher.Stop()
        Watcher = New Timer With {.Interval = 100}
        AddHandler Watcher.Tick, Sub()
                                     For Each f In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Visible AndAlso x.GetType().Name = "MessageBoxForm").ToList()
                                         Messages.Add(CStr(f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)))
                                         f.DialogResult = DialogResult.Yes
                                     Next
                                 End Sub
        Watcher.Start()
        If Not Ready Then
            Sh("M='mysql -h127.0.0.1 -uvelsarix -pvelsarix'; $M -e 'drop database if exists drz004; create database drz004; drop database if exists drz004till; create database drz004till' && for f in db/schema.sql db/parts/*.sql; do $M drz004 < $f || exit 1; done && for t in tblarticles tblbackupofficial tblbackupofficialdetail tblgroups; do $M -e 'create table drz004till.'$t' like cassys.'$t || exit 1; done")
            Ready = True
        End If
        ' A fresh database: the fraud flag (ST1(191)) is not yet set.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim conn = New clMySQL().open()
        Call New clSetup().LoadSettings(conn, True, False)
        conn.Close()
        ST2(144) = 4 : ST2(137) = 12 : ST2(140) = 34 : ST3(59) = "550000" : ST3(60) = "451000" : ST1(98) = True : TVA(3) = 21
    End Sub

    Public Function Exec(sql As String, ParamArray values() As Object) As Long
        Dim sc As New clMySQL
        Dim conn = sc.open()
        Cmd(conn, sql, values).Execute()
        Dim id = sc.GetInsertID(conn)
        conn.Close()
        Return id
    End Function

    Public Function Scalar(sql As String, ParamArray values() As Object) As Object
        Dim conn = New clMySQL().open()
        Dim rs = Cmd(conn, sql, values).Execute()
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        conn.Close()
        Return v
    End Function

    Private Function Cmd(conn As ADODB.Connection, sql As String, values() As Object) As ADODB.Command
        Dim c As New ADODB.Command With {.ActiveConnection = conn, .CommandText = sql}
        For Each v In values
            c.Parameters.Append(c.CreateParameter("", If(TypeOf v Is String, ADODB.DataTypeEnum.adVarWChar, ADODB.DataTypeEnum.adDouble), ADODB.ParameterDirectionEnum.adParamInput, 255, v))
        Next
        Return c
    End Function

    ''' <summary>A customer (language German) with contact 0 in a country of its own.</summary>
    Public Function NewCustomer(name As String) As Long
        Dim country = Exec("insert into tblcountry (fldiso, fldshortname) values ('NL', 'Nederland')")
        Dim id = Exec("insert into tblcustomerids (fldcountry, fldlanguage, fldtva, fldphone1) values (?, 3, 'NL123456789B01', '0031-555')", country)
        Exec("insert into tblcustomercontacts (fldcustomerid, fldindex, fldname, fldfirstname1, fldadress, fldzipcode, fldcity) values (?, 0, ?, 'Anna', 'Dorpsstraat 7', '1234AB', 'Zwolle')", id, name)
        Return id
    End Function

    ''' <summary>An unexported invoice of today with one line (qty 2 x price, VAT id 3) and a structured communication.</summary>
    Public Function NewInvoice(customer As Long, number As Long, price As Double, ByRef payref As String) As Long
        Dim b As Long = Now.Year * 1000000L + number
        Dim v As String = (b * 100 + b Mod 97).ToString()
        payref = "+++" & v.Substring(0, 3) & "/" & v.Substring(3, 4) & "/" & v.Substring(7, 5) & "+++"
        Dim id = Exec("insert into tblinvoice (fldinvoiceyear, fldinvoicenumber, fldinvoicedate, fldpaydate, fldcustomerid, fldpayref, fldref1) values (year(curdate()), ?, curdate(), curdate() + interval 30 day, ?, ?, 'R" & number & "')", number, customer, payref)
        Dim product = Exec("insert into tblproducts (fldaccount, flddescription) values (700100, 'Staanplaats')")
        Exec("insert into tblinvoicedetail (fldinvoiceid, fldsequence, flddescription, fldqty, fldnights, fldprice, fldtva, fldproductid, fldaccount) values (?, 1, 'Staanplaats', 2, 1, ?, 3, ?, 700100)", id, price, product)
        Return id
    End Function

    ''' <summary>Runs a bash command in the repository's root and fails on a non-zero exit.</summary>
    Public Sub Sh(command As String)
        Dim root = AppDomain.CurrentDomain.BaseDirectory
        Do Until File.Exists(Path.Combine(root, "db", "schema.sql"))
            root = Path.GetDirectoryName(root.TrimEnd("/"c))
        Loop
        Dim p = Process.Start(New ProcessStartInfo("bash", "-c """ & command & """") With {.WorkingDirectory = root, .UseShellExecute = False})
        p.WaitForExit()
        If p.ExitCode <> 0 Then Throw New Exception(command)
    End Sub

    Public Function TempDir() As String
        Dim d = Path.Combine(Path.GetTempPath(), "drz" & Rnd.Next())
        Directory.CreateDirectory(d)
        Return d
    End Function

    ''' <summary>The lines of the one file in dir whose name ends with suffix.</summary>
    Public Function Lines(dir As String, suffix As String) As String()
        Return File.ReadAllText(Directory.GetFiles(dir, "*" & suffix, SearchOption.AllDirectories).Single()).Split({vbCrLf}, StringSplitOptions.None)
    End Function

    Public Function Pad(s As String, n As Integer) As String
        Return Left(s & Space(n), n)
    End Function

    ''' <summary>Runs act once on the first visible form that matches (a modal dialog: the timer runs in its loop).</summary>
    Public Sub OnShown(match As Func(Of Form, Boolean), act As Action(Of Form))
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                                If f Is Nothing Then Return
                                tm.Stop()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers the next file dialog with path, as a user picking that file. Where the program's
    ''' folder is gone, Mono's dialog opens in the one it used last: its pictures get thumbnails on a
    ''' thread, and closing the dialog while that runs hangs. It starts in the file's own folder here.</summary>
    Public Sub PickFile(path As String)
        GetType(Form).Assembly.GetType("System.Windows.Forms.MWFConfig").GetMethod("SetValue").Invoke(Nothing, {"FileDialog", "LastFolder", IO.Path.GetDirectoryName(path)})
        OnShown(Function(f) f.GetType().Name = "DialogForm",
                Sub(f)
                    ' Mono's dialog: type the name into its file name box and press its open button.
                    Dim fd = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                    CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fd), ComboBox).Text = path
                    CType(GetType(FileDialog).GetField("openSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(fd), Button).PerformClick()
                End Sub)
    End Sub
End Module
