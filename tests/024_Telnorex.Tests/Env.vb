Imports System.ServiceModel
Imports System.Windows.Forms
Imports JalveRix
Imports rallalor.ServiceReference1
Imports Xunit

' The forms share one UI (Mono's X11 connection): the test classes run one after another.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The velsarix database on 127.0.0.1, the employee service stand-in (127.0.0.1:27030) and the
' forms driven as a user does.
Public Module Env
    Public Sub Start()
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = "velsarix" : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
    End Sub

    Public Function Exec(sql As String) As Long
        Dim sc As New clMySQL
        Dim conn = sc.open()
        conn.Execute(sql)
        Dim id = sc.GetInsertID(conn)
        conn.Close()
        Return id
    End Function

    Public Function Scalar(sql As String) As Object
        Dim conn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        conn.Close()
        Return v
    End Function

    ''' <summary>A customer with contacts Els (index 0) and Tom (1) and a reservation; returns (customer, reservation).</summary>
    Public Function NewGuest(begin As Date, ending As Date) As (Cid As Long, Rid As Long)
        Start()
        Dim cid = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate) values (0,curdate())")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1) values (" & cid & ",0,'Maes','Els'),(" & cid & ",1,'Maes','Tom')")
        Dim rid = Exec("insert into tblreservation (fldcustomer,fldyear,fldresnr,fldbegindate,fldenddate) values (" & cid & "," & begin.Year & ",1,'" & begin.ToString("yyyy-MM-dd") & "','" & ending.ToString("yyyy-MM-dd") & "')")
        Return (cid, rid)
    End Function

    Public Function Code(cid As Long, index As Integer) As String
        Return clGlobal.Database.Substring(0, 7) & "-" & New Global.Telnorex.telnorex().CreateCustomerSearch(cid, index)
    End Function

    ''' <summary>The guest as the door system's service holds it.</summary>
    Public Function Guest(lcode As String) As employeeInfo
        ' Off the forms' thread: Mono's channel would hand its reply to the blocked UI thread.
        Return Task.Run(Function() GuestNow(lcode)).Result
    End Function

    Private Function GuestNow(lcode As String) As employeeInfo
        Return New EmployeeServiceEndpointClient(New BasicHttpBinding(), New EndpointAddress("http://127.0.0.1:27030/EmployeeService")).getEmployee(New employeeKeyInfo With {.employeeCode = lcode})
    End Function

    Public Sub Pump(done As Func(Of Boolean))
        Dim t = Now.AddSeconds(60)
        Do Until done() OrElse Now > t
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Assert(done())
    End Sub

    Private Sub Assert(ok As Boolean)
        If Not ok Then Throw New TimeoutException()
    End Sub

    ''' <summary>frmEmployees as 012's reservation opens it, shown and loaded.</summary>
    Public Function OpenEmployees(rid As Long, begin As Date, ending As Date) As Global.Telnorex.frmEmployees
        Dim f As New Global.Telnorex.frmEmployees
        f.SetRes(rid, begin, ending)
        f.Show()
        Pump(Function() f.dataloaded)
        Return f
    End Function

    Public Function Ctl(Of C As Control)(f As Control, name As String) As C
        Return CType(f.Controls.Find(name, True)(0), C)
    End Function

    Public Sub Scan(box As TextBox, card As String)
        box.Text = card & vbCrLf
    End Sub

    Public Sub ClickTool(f As Form, name As String)
        For Each ts In f.Controls.OfType(Of ToolStrip)()
            If ts.Items.ContainsKey(name) Then ts.Items(name).PerformClick()
        Next
    End Sub

    ''' <summary>Answers the next message box titled title with Yes.</summary>
    Public Sub AnswerYes(title As String)
        Dim tm As New Timer With {.Interval = 100}
        AddHandler tm.Tick, Sub()
                                Dim box = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(x) x.Text = title AndAlso x.Visible)
                                If box Is Nothing Then Return
                                tm.Stop()
                                box.DialogResult = DialogResult.Yes
                            End Sub
        tm.Start()
    End Sub
End Module
