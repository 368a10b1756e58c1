' Test support for the ZallaLio screens. Start points clGlobal at the local velsarix database,
' resets a setting, loads the settings, clears leftover rows and installs a MainHost as the main
' form. Customer, Obj, Res and Product insert marked rows and return the new ids through Exec, and
' Open places a screen under a fresh MainHost. Modal dialogs block the test thread, so Answer and
' WhenShown start WinForms timers that tick inside the dialog's own message loop. These must be
' set up before the call that opens the dialog.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The members of 017's frmMain that this part reaches late-bound through clGlobal.Mainform.</summary>
Public Class MainHost
    Inherits Form
    Public ToolStrip As New ToolStrip
    Public pbMain As New ToolStripProgressBar
    Public pbCaption As New ToolStripLabel
    Public lblstatus As New ToolStripLabel
    Public tmrToolstrip As New Timer
    Public activetoolstrip As Object
    ''' <summary>
    ''' Each show or load call is recorded as a kind and an id. showreservation and loadreservation
    ''' write the same text, as do showcustomer and loadcustomer, so a test cannot tell them apart.
    ''' </summary>
    Public Opened As New List(Of String)
    Public Sub New()
        IsMdiContainer = True
        Size = New Size(1200, 900)
        ToolStrip.Items.AddRange({pbMain, pbCaption, lblstatus})
        Controls.Add(ToolStrip)
    End Sub
    Public Sub showinvoice(cn As Object, id As Long)
        Opened.Add("invoice " & id)
    End Sub
    Public Sub showreservation(id As Long)
        Opened.Add("reservation " & id)
    End Sub
    Public Sub showcustomer(cn As Object, id As Long)
        Opened.Add("customer " & id)
    End Sub
    Public Sub loadreservation(cn As Object, id As Long)
        Opened.Add("reservation " & id)
    End Sub
    Public Sub loadcustomer(cn As Object, id As Long)
        Opened.Add("customer " & id)
    End Sub
End Class

''' <summary>Starts JalveRix on the test database and opens this part's screens as 017 and 012 do.
''' Every row a test adds carries the mark ZallaTest so the fixture can remove it again.</summary>
Public Module Host
    Private started As Boolean

    ''' <summary>
    ''' Each call opens its own connection and reads the insert id on that same connection before
    ''' closing it; callers use the result only after inserts.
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
    ''' Returns the first column of the first row, or Nothing when the query returns no rows.
    ''' </summary>
    Public Function Scalar(sql As String) As Object
        Dim cn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, cn)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        cn.Close()
        Return v
    End Function

    ''' <summary>Removes what earlier runs left: every row tied to a ZallaTest object, reservation,
    ''' customer or product.</summary>
    Private Sub Cleanup()
        ' The order matters. The subqueries O, R and C read tblobjects, tblreservation and
        ' tblcustomercontacts, so every delete that uses them runs before those tables are
        ' emptied. tblcustomerids goes before tblcustomercontacts, which C is selected from.
        Const O = "(select fldobjectid from tblobjects where fldobjectname like 'ZallaTest%')"
        Const R = "(select fldreservationid from tblreservation where fldextratext = 'ZallaTest')"
        Const C = "(select fldcustomerid from tblcustomercontacts where fldname like 'ZallaTest%')"
        For Each q In {"delete from tblenergysettings where fldobjectid in " & O, "delete from tblenergydata where fldobjectid in " & O,
                       "delete from tblreservationobjects where fldobjectid in " & O, "delete from tblreservationproducts where fldreservationid in " & R,
                       "delete from tblreservationitems where fldreservationid in " & R,
                       "delete from tblinvoicedetail where fldinvoiceid in (select fldinvoiceid from tblinvoice where fldcustomerid in " & C & ")",
                       "delete from tblinvoice where fldcustomerid in " & C, "delete from tblnotes where fldtext like 'ZallaTest%'",
                       "delete from tblcustomerhistory where fldcustomerid in " & C,
                       "delete from tblsheetitems1 where fldsheetid in (select fldsheetid from tblsheet where fldcustomerid in " & C & ")",
                       "delete from tblsheetitems2 where fldsheetid in (select fldsheetid from tblsheet where fldcustomerid in " & C & ")",
                       "delete from tblsheet where fldcustomerid in " & C, "delete from tbltariffarrdep where fldtariffid = 918",
                       "delete from tbltimeregistrations where fldname like 'ZallaTest%'", "delete from tbltimeusers where fldname like 'ZallaTest%'", "delete from tbldefaultletters where fldlettername like 'ZallaTest%'", "delete from tblquerys where fldname like 'ZallaTest%'",
                       "delete from tblreservation where fldextratext = 'ZallaTest'", "delete from tblobjects where fldobjectname like 'ZallaTest%'",
                       "delete from tblcustomerids where fldcustomerid in " & C, "delete from tblcustomercontacts where fldname like 'ZallaTest%'",
                       "delete from tblproducts where fldgroup = 'ZallaTest'"}
            Exec(q)
        Next
    End Sub

    Public Sub Start()
        If started Then Return
        ' The connection fields are set before any connection is opened below.
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = "velsarix" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        ' A test run is a first start of the program on this database.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim cn = New clMySQL().open()
        Call New clSetup().LoadSettings(cn, True, False)
        cn.Close()
        ' Cleanup runs only here, on the first Start, so the rows of the current run stay in the
        ' database until the next run.
        Cleanup()
        ' Invoices of the test objects (group 1) and of customers without reservation are numbered in group 1.
        Exec("insert ignore into tblinvoicegroup (fldid,fldgroup,fldstart,fldtemplate) values (1,'Algemeen',0,0)")
        clGlobal.Mainform = New MainHost
        ' started is set last, so a Start that throws is tried again by the next caller.
        started = True
    End Sub

    Public Function Customer(name As String, Optional language As Integer = 0) As Long
        Start()
        Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldlanguage) values (0,now()," & language & ")")
        ' The contact's first name is An, so a customer's full name reads as 'ZallaTest <name>
        ' An'.
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldadress,fldcity) values (" & id & ",0,'ZallaTest " & name & "','An','Straat 1','Brugge')")
        Return id
    End Function

    Public Function Obj(name As String) As Long
        Start()
        Return Exec("insert into tblobjects (fldobjectname,fldsort,fldgroupid) values ('ZallaTest " & name & "',0,1)")
    End Function

    Public Function Res(cust As Long, b As String, e As String, Optional obj As Long = 0, Optional tariff As Long = 0, Optional type As Integer = 3) As Long
        ' fldyear takes the first four characters of b, so b must be in yyyy-MM-dd form. fldresnr
        ' is 9 followed by the tick count Mod 100000; for example, ticks ending in 01234 give
        ' 91234. fldextratext 'ZallaTest' is what Cleanup's R matches.
        Dim id = Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldresnr,fldbegindate,fldenddate,fldtariffid,fldextratext) values (" &
                      cust & "," & type & "," & b.Substring(0, 4) & ",9" & Now.Ticks Mod 100000 & ",'" & b & "','" & e & "'," & tariff & ",'ZallaTest')")
        ' An obj of 0 leaves the reservation without an object.
        If obj <> 0 Then Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) values (" & id & "," & obj & ")")
        Return id
    End Function

    Public Function Product(name As String, price As Double, Optional qtyextra As Integer = 0) As Long
        Start()
        ' Str writes the price with a period as the decimal point whatever the culture, so 0.3
        ' stays a valid SQL number. fldgroup 'ZallaTest' marks the product for Cleanup.
        Return Exec("insert into tblproducts (flddescription,flddescnl,flddefaultprice,fldgroup,fldtva,fldqtyextra) values ('" & name & "','" & name & "'," & Str(price) & ",'ZallaTest',1," & qtyextra & ")")
    End Function

    ''' <summary>Opens a screen as an MDI child of a fresh main window, as 017's menus do.</summary>
    Public Function Open(Of F As {Form, New})(Optional setup As Action(Of F) = Nothing) As F
        Start()
        ' Each call closes the previous MainHost, so screens from an earlier call do not stay
        ' open.
        If TypeOf clGlobal.Mainform Is MainHost Then CType(clGlobal.Mainform, Form).Close()
        Dim h As New MainHost
        clGlobal.Mainform = h
        h.Show()
        Dim form As New F
        ' setup runs before MdiParent and Show, so it can set fields that the screen reads while
        ' loading.
        If setup IsNot Nothing Then setup(form)
        form.MdiParent = h
        form.Show()
        ' DoEvents lets the screen's load and show handlers run before the screen is returned.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Runs act on each modal dialog that opens during the call, in order (a timer on the
    ''' test thread runs inside the dialog's message loop).</summary>
    Public Sub Answer(ParamArray answers As Action(Of Form)())
        Dim q As New Queue(Of Action(Of Form))(answers)
        ' seen keeps a dialog from being acted on twice while it is still open.
        Dim seen As New HashSet(Of Form)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.Modal AndAlso Not seen.Contains(x))
                                If f Is Nothing Then Return
                                seen.Add(f)
                                Dim a = q.Dequeue()
                                ' Each new dialog takes the next action in order, and the timer
                                ' stops once the last action is taken, so later dialogs are left
                                ' alone.
                                If q.Count = 0 Then tm.Stop()
                                a(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Types text into a grid cell the way a user does (the grid's own editor, then AfterEdit).</summary>
    Public Sub Edit(grid As C1.Win.C1FlexGrid.C1FlexGrid, row As Integer, col As String, text As String)
        Dim t = GetType(C1.Win.C1FlexGrid.C1FlexGrid)
        Dim flags = Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic
        ' The edit goes through the grid's non-public StartEditing at the column's index and then
        ' FinishEditing; the assertion fails if editing could not start.
        Assert.True(CBool(t.GetMethod("StartEditing", flags).Invoke(grid, {row, grid.Cols(col).Index, text})))
        t.GetMethod("FinishEditing", flags).Invoke(grid, {False})
    End Sub

    ''' <summary>Adds the text of the message box to into and presses button.</summary>
    Public Function Read(into As List(Of String), button As String) As Action(Of Form)
        Return Sub(f)
                   Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                   ' A form without a msgbox_text field has its title recorded instead.
                   into.Add(If(fi Is Nothing, f.Text, CStr(fi.GetValue(f))))
                   Press(button)(f)
               End Sub
    End Function

    ''' <summary>Runs act on the shown form of that type name until act returns True (for dialogs that fill
    ''' their lists after they open).</summary>
    Public Sub WhenShown(typeName As String, act As Func(Of Form, Boolean))
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().LastOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = typeName)
                                If f Is Nothing Then Return
                                ' The timer is stopped while act runs so that ticks do not
                                ' overlap, and it restarts every 100 ms for as long as act returns
                                ' False.
                                tm.Stop()
                                If Not act(f) Then tm.Start()
                            End Sub
        tm.Start()
    End Sub

    Public Function Press(text As String) As Action(Of Form)
        ' Only the form's direct child buttons are searched, and the text must match exactly,
        ' including any ampersand.
        Return Sub(f) f.Controls.OfType(Of Button)().First(Function(b) b.Text = text).PerformClick()
    End Function

    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function

    ''' <summary>Clicks the button or tool-strip item called name (at any depth) of the form.</summary>
    Public Sub Click(f As Control, name As String)
        Dim found = f.Controls.Find(name, True)
        ' A matching control is taken to be a Button; otherwise each tool strip is searched, its
        ' dropdown items included.
        If found.Length > 0 Then CType(found(0), Button).PerformClick() : Return
        For Each ts In Strips(f)
            Dim items = ts.Items.Find(name, True)
            If items.Length > 0 Then items(0).PerformClick() : Return
        Next
        Throw New ArgumentException(name)
    End Sub

    Private Function Strips(c As Control) As IEnumerable(Of ToolStrip)
        ' The recursion stops at a ToolStrip, so strips are found at any depth of ordinary
        ' containers.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) If(TypeOf x Is ToolStrip, {CType(x, ToolStrip)}, Strips(x)))
    End Function
End Module
