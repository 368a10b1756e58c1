Imports JalveRix
<Assembly: Xunit.CollectionBehavior(DisableTestParallelization:=True)>

' Points JalveRix at the test database (velsarix on 127.0.0.1, or JR_DB) and loads the settings as
' a program's start-up does.
Public Module Db
    Public ReadOnly Name As String = If(Environment.GetEnvironmentVariable("JR_DB"), "velsarix")

    Public Sub Start()
        If TypeOf clGlobal.Mainform IsNot TestMain Then clGlobal.Mainform = New TestMain
        clGlobal.Server = "127.0.0.1" : clGlobal.Database = Name : clGlobal.UID = "velsarix" : clGlobal.PWD = "velsarix"
        Dim conn = New clMySQL().open()
        ' A fresh database: the fraud flag (ST1(191)) is not yet set, as before a program's first start.
        conn.Execute("update tblsettings1 set fldvalue = 0 where fldid = 191")
        Call New clSetup().LoadSettings(conn, True, False)
        conn.Close()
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
End Module
