' Gives the statistics tests a shared harness. On first use it points the global connection at the
' test database, rebuilds this part's tagged rows, writes the first-start setting and loads the
' program settings. Open shows a screen as MDI child of a fresh MainHost, which stands in for the
' main window's toolstrip and status label. Rows carry a tag in name, group or extra text so
' Fixture can delete exactly them before reinserting. Modal windows block the call that opens
' them, so dialog and message-box helpers answer them from a timer. Parallelization is off because
' globals and timers are shared.
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The main window's part that the statistics screens reach late-bound (017's frmMain).</summary>
Public Class MainHost
    Inherits Form
    ''' <summary>
    ''' Public fields carry the main window's member names so late-bound lookups by name find them.
    ''' </summary>
    Public ToolStrip As New ToolStrip
    Public lblstatus As New ToolStripLabel
    Public Sub New()
        ' Screens can only take this window as MdiParent while it is an MDI container.
        IsMdiContainer = True
        Size = New Size(1200, 900)
        ToolStrip.Items.Add(lblstatus)
        Controls.Add(ToolStrip)
    End Sub
End Class

''' <summary>Starts JalveRix on the test database with this part's own rows (years 2011 and 2012), and
''' opens screens the way 017's Statistiek menu does.</summary>
Public Module Host
    ''' <summary>
    ''' Filled by the Boxes timer; because it is shared module state, Boxes returns a copy.
    ''' </summary>
    Public Messages As New List(Of String)
    ''' <summary>
    ''' Ids of the rows Fixture creates: T is the tour-operator customer, S the section, O1 and O2
    ''' the objects, G the invoice group.
    ''' </summary>
    Private CustA, CustB, T, S, O1, O2, G As Long
    Private started As Boolean

    ''' <summary>
    ''' Reads the insert id before closing, because it belongs to the connection that ran the
    ''' insert.
    ''' </summary>
    Public Function Exec(sql As String) As Long
        Dim m As New clMySQL
        Dim cn = m.open()
        cn.Execute(sql)
        Dim id = m.GetInsertID(cn)
        cn.Close()
        Return id
    End Function

    Public Function Scalar(sql As String) As Object
        Dim cn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, cn)
        ' Returns Nothing on an empty result instead of reading a field past the end.
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        cn.Close()
        Return v
    End Function

    Private Sub Start()
        ' Runs once per test process; the module fields keep the fixture ids for all later tests.
        If started Then Return
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = "velsarix" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        Fixture()
        ' A test run is a first start of the program on this database.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dim cn = New clMySQL().open()
        Call New clSetup().LoadSettings(cn, True, False)
        cn.Close()
        started = True
    End Sub

    Private Function Res(cust As Long, type As Integer, b As String, e As String, made As String, adults As Integer, Optional child As Integer = 0, Optional toid As Long = 0, Optional obj As Long = 0) As Long
        ' The year column takes the first four characters of the begin date, so dates must be
        ' passed as yyyy-MM-dd. Every reservation carries the tag Fixture deletes by.
        Dim id = Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldbegindate,fldenddate,fldmakedate,fldadults,fldchild1,fldtoid,fldextratext) values (" &
                      cust & "," & type & "," & b.Substring(0, 4) & ",'" & b & "','" & e & "','" & made & "'," & adults & "," & child & "," & toid & ",'CytaNoTest')")
        ' Objects are linked in section S, so S must be set before any Res call that passes obj.
        If obj <> 0 Then Exec("insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid) values (" & id & "," & obj & "," & S & ")")
        Return id
    End Function

    Private Function Customer(name As String, created As String, country As Integer, zip As String, Optional type As Integer = 0) As Long
        ' Inserting 0 lets the table assign the id, which Exec returns. The contact name carries
        ' the prefix Fixture deletes by.
        Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry,fldtypecustomer) values (0,'" & created & "'," & country & "," & type & ")")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldzipcode,fldbirthdate) values (" & id & ",0,'CytaNoTest " & name & "','','" & zip & "','1971-06-01')")
        Return id
    End Function

    Private Sub Fixture()
        ' Each delete that selects through another table runs before the delete of the rows it
        ' selects by; otherwise its subquery would find nothing and leave rows behind.
        For Each q In {"delete from tblreservationobjects where fldreservationid in (select fldreservationid from tblreservation where fldextratext = 'CytaNoTest')",
                         "delete from tblreservation where fldextratext = 'CytaNoTest'",
                         "delete from tblcustomerids where fldcustomerid in (select fldcustomerid from tblcustomercontacts where fldname like 'CytaNoTest%')",
                         "delete from tblcustomercontacts where fldname like 'CytaNoTest%'",
                         "delete from tblobjectsections where fldobjectid in (select fldobjectid from tblobjects where fldobjectname like 'CytaNoTest%')",
                         "delete from tblobjects where fldobjectname like 'CytaNoTest%'",
                         "delete from tblsections where fldsectionname = 'CytaNoTest'",
                         "delete from tblinvoicegroup where fldgroup = 'CytaNoTest'",
                         "delete from tblinvoicedetail where fldinvoiceid in (select fldinvoiceid from tblinvoice where fldref1 = 'CytaNoTest')",
                         "delete from tblinvoice where fldref1 = 'CytaNoTest'",
                         "delete from tblproducts where fldgroup = 'CytaNoTest'",
                         "delete from tblweather where flddatetime between '2011-03-10' and '2011-03-12'"}
            Exec(q)
        Next
        Dim be = CInt(Scalar("select fldcountry from tblcountry where fldiso = 'BE'"))
        ' max with ifnull always yields one row, so this is 0 when no NL country exists.
        Dim nl = CInt(Scalar("select ifnull(max(fldcountry),0) from tblcountry where fldiso = 'NL'"))
        CustA = Customer("Aerts", "2011-04-05", be, "8400")
        CustB = Customer("Baert", "2011-04-20", be, "9000")
        Dim c3 = Customer("Claes", "2012-02-01", nl, "1011")
        ' Customer type 3 is the customer passed as toid for the tour-operator stays below.
        T = Customer("Reizen", "2010-01-04", be, "1000", 3)
        S = Exec("insert into tblsections (fldsectionname,fldsort) values ('CytaNoTest',99)")
        G = Exec("insert into tblinvoicegroup (fldgroup) values ('CytaNoTest')")
        O1 = Exec("insert into tblobjects (fldobjectname,fldnis,fldgroupid) values ('CytaNoTest 1',1," & G & ")")
        O2 = Exec("insert into tblobjects (fldobjectname,fldnis,fldgroupid) values ('CytaNoTest 2',1," & G & ")")
        For Each o In {O1, O2}
            ' Links each object to section S for both years the statistics cover.
            Exec("insert into tblobjectsections (fldobjectid,fldsectionid,fldyear) values (" & o & "," & S & ",2011),(" & o & "," & S & ",2012)")
        Next
        ' 2011: two stays in March (one running into April), one in August through the tour operator.
        Dim r1 = Res(CustA, 1, "2011-03-10", "2011-03-14", "2011-01-05", 2, 1, obj:=O1)
        Res(CustA, 1, "2011-03-30", "2011-04-02", "2011-02-01", 1, obj:=O2)
        Res(CustB, 1, "2011-08-01", "2011-08-08", "2011-05-01", 2, toid:=T, obj:=O1)
        ' 2012: one in May (a day stay, reported to NIS), one in November.
        Res(CustA, 4, "2012-05-02", "2012-05-05", "2012-01-10", 4, obj:=O1)
        Res(c3, 1, "2012-11-15", "2012-11-17", "2012-06-01", 2, toid:=T)
        Dim p = Exec("insert into tblproducts (flddescription,fldgroup,fldtva) values ('CytaNoTest product','CytaNoTest',1)")
        ' The invoice is tied to the first March stay; its single line of 2 at 121 makes the 242
        ' the product overview expects.
        Dim inv = Exec("insert into tblinvoice (fldinvoiceyear,fldinvoicedate,fldpaydate,fldcustomerid,fldreservationid,fldref1) values (2011,'2011-03-12','2011-04-12'," & CustA & "," & r1 & ",'CytaNoTest')")
        Exec("insert into tblinvoicedetail (fldinvoiceid,fldproductid,fldqty,fldnights,fldprice,fldtva,fldcomment) values (" & inv & "," & p & ",2,1,121,1,0)")
        Exec("insert into tblweather (flddatetime,fldmin,fldmax,fldevaluation) values ('2011-03-10',2,9,4),('2011-03-11',1,7,1),('2011-03-12',3,11,3)")
    End Sub

    ''' <summary>Opens a screen as an MDI child of a fresh main window, as 017's menu does.</summary>
    Public Function Open(Of F As {Form, New})() As F
        Start()
        ' Closing the previous fake main window also closes its MDI children, so only one host
        ' with its screen is open at a time.
        If TypeOf clGlobal.Mainform Is MainHost Then clGlobal.Mainform.Close()
        Dim h As New MainHost
        clGlobal.Mainform = h
        h.Show()
        Dim form As New F
        form.MdiParent = clGlobal.Mainform
        form.Show()
        ' Lets pending load and layout messages run before the test acts on the form.
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>Checks the items whose text is listed and unchecks the others.</summary>
    Public Sub Only(menu As ToolStripDropDownItem, ParamArray texts() As String)
        ' Every drop-down item is cast to a menu item, so the menus passed here must hold only
        ' menu items.
        For Each it As ToolStripMenuItem In menu.DropDownItems
            it.Checked = texts.Contains(it.Text)
        Next
    End Sub

    Public Sub All(menu As ToolStripDropDownItem)
        For Each it As ToolStripMenuItem In menu.DropDownItems
            it.Checked = True
        Next
    End Sub

    ''' <summary>The grid column whose header (row 0) starts with header.</summary>
    Public Function Col(vs As C1.Win.C1FlexGrid.C1FlexGrid, header As String) As Integer
        ' The "" & prefix turns an empty cell into empty text. The first column whose header
        ' starts with the text wins, so "2011" would also match a header such as "2011 total".
        For c = 0 To vs.Cols.Count - 1
            If ("" & vs(0, c)).StartsWith(header) Then Return c
        Next
        Throw New ArgumentException(header)
    End Function

    ''' <summary>Runs act on the first shown form called name (a modal dialog).</summary>
    Public Sub OnDialog(name As String, act As Action(Of Form))
        ' A forms timer ticks on the UI thread even while a modal dialog runs its own loop, so the
        ' handler can reach the dialog. It stops at the first match so act runs only once.
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                Dim f = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Visible AndAlso x.GetType().Name = name)
                                If f Is Nothing Then Return
                                tm.Stop()
                                act(f)
                            End Sub
        tm.Start()
    End Sub

    ''' <summary>Answers every message box that opens during act and returns their texts.</summary>
    Public Function Boxes(act As Action) As List(Of String)
        Messages.Clear()
        Dim tm As New Timer With {.Interval = 50}
        AddHandler tm.Tick, Sub()
                                ' ToList copies the open forms first, because closing a form
                                ' changes the collection being walked.
                                For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                                    If f.GetType().Name = "MessageBoxForm" Then
                                        ' Reads the box text from a non-public field by
                                        ' reflection; when that field is absent, only the caption
                                        ' is recorded.
                                        Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                        Messages.Add(f.Text & ": " & If(fi Is Nothing, "", CStr(fi.GetValue(f))))
                                        f.Close()
                                    End If
                                Next
                            End Sub
        tm.Start()
        Try
            act()
        Finally
            ' Stopping in Finally keeps a failing act from leaving the timer closing boxes during
            ' later tests.
            tm.Stop()
        End Try
        Return New List(Of String)(Messages)
    End Function
    ''' <summary>Answers the next Save As dialog with file.</summary>
    Public Sub SaveAs(file As String)
        OnDialog("DialogForm", Sub(d)
                                   ' The file name goes into the first ComboBox of exactly that
                                   ' type whose text is still empty, and then Save is clicked.
                                   d.Controls.OfType(Of ComboBox)().First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.Text = "").Text = file
                                   d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Save").PerformClick()
                               End Sub)
    End Sub
End Module
