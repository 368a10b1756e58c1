Imports JalveRix

' Points JalveRix at the test database (velsarix on 127.0.0.1, or JR_DB).
Public Module Db
    ''' <summary>Text settings as LoadSettings leaves them with no rows (no proxy); it is not run, as
    ''' its reservation-counter check stops the process once the database has been loaded before.</summary>
    Public Sub Start()
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = If(Environment.GetEnvironmentVariable("JR_DB"), "velsarix")
        clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        For i = 0 To clGlobal.ST3.Length - 1
            If clGlobal.ST3(i) Is Nothing Then clGlobal.ST3(i) = ""
        Next
    End Sub

    Public Function Scalar(sql As String) As Object
        Dim conn = New clMySQL().open()
        Dim rs As New ADODB.Recordset
        rs.Open(sql, conn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
        Dim v = If(rs.EOF, Nothing, rs.Fields(0).Value)
        conn.Close()
        Return v
    End Function

    Public Function Exec(sql As String) As Long
        Dim sc As New clMySQL
        Dim conn = sc.open()
        conn.Execute(sql)
        Dim id = sc.GetInsertID(conn)
        conn.Close()
        Return id
    End Function

    ''' <summary>A customer with a contact of this name (unique per test).</summary>
    Public Function NewCustomer(name As String) As Long
        Dim id = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate) values (0,curdate())")
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldcity) values (" & id & ",0,'" & name & "','Lien','Brugge')")
        Return id
    End Function
End Module
