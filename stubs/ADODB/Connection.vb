' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: Connection takes the
' ODBC connection string the code gives and opens a MySqlConnection with it.
Imports MySqlConnector

Public Class Connection
    Public Property ConnectionString As String = ""
    Public Property CursorLocation As CursorLocationEnum = CursorLocationEnum.adUseServer
    Friend Db As MySqlConnection

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Db Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    Public Sub Open(Optional ByVal ConnectionString As String = "")
        If ConnectionString <> "" Then Me.ConnectionString = ConnectionString
        If Db IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        Dim b As New MySqlConnectionStringBuilder With {.Port = 3306, .ConvertZeroDateTime = True,
            .TreatTinyAsBoolean = False, .AllowUserVariables = True, .CharacterSet = "utf8mb4", .GuidFormat = MySqlGuidFormat.None}
        ' ODBC keys, case-insensitive: SERVER, DATABASE, UID, PWD, PORT; DRIVER, OPTION and the character set are left out.
        For Each part As String In Me.ConnectionString.Split(";"c)
            Dim i As Integer = part.IndexOf("="c)
            If i < 0 Then Continue For
            Dim v As String = part.Substring(i + 1).Trim()
            Select Case part.Substring(0, i).Trim().ToUpperInvariant()
                Case "SERVER", "DATA SOURCE" : b.Server = v
                Case "DATABASE" : b.Database = v
                Case "UID", "USER", "USER ID" : b.UserID = v
                Case "PWD", "PASSWORD" : b.Password = v
                Case "PORT" : b.Port = CUInt(v)
            End Select
        Next
        Dim c As New MySqlConnection(b.ConnectionString)
        c.Open()
        Db = c
    End Sub

    Public Sub Close()
        If Db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Db.Dispose()
        Db = Nothing
    End Sub

    ' Transactions as MySQL statements on the one session, so every later Execute and Recordset joins them.
    Public Sub BeginTrans()
        Run("START TRANSACTION", Nothing)
    End Sub

    Public Sub CommitTrans()
        Run("COMMIT", Nothing)
    End Sub

    Public Sub RollbackTrans()
        Run("ROLLBACK", Nothing)
    End Sub

    ' Callers pass only CommandText and Options (-1); RecordsAffected is never asked for.
    Public Function Execute(ByVal CommandText As String, Optional ByRef RecordsAffected As Object = Nothing, Optional ByVal Options As Integer = -1) As Recordset
        Return Run(CommandText, Nothing)
    End Function

    ' Runs sql with the given parameter values; a statement that yields rows gives an open client-side Recordset,
    ' any other a closed one (as ADO does).
    Friend Function Run(ByVal sql As String, ByVal values As IList(Of Object)) As Recordset
        If Db Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
        Dim rs As New Recordset
        Using cmd As New MySqlCommand(sql, Db)
            If values IsNot Nothing Then
                For i As Integer = 0 To values.Count - 1
                    cmd.Parameters.AddWithValue("@p" & i, If(values(i), DBNull.Value))
                Next
            End If
            Using r As MySqlDataReader = cmd.ExecuteReader()
                Do
                    If r.FieldCount > 0 AndAlso rs.Rows Is Nothing Then rs.Load(r, Me)
                Loop While r.NextResult()
            End Using
        End Using
        Return rs
    End Function
End Class
