Partial Public Class clSetup

    Private mysql As clMySQL
    Private CM As clCommon
    ''' <summary>
    ''' Each clSetup creates its own new helper instances once, here.
    ''' </summary>
    Public Sub New()
        mysql = New clMySQL()
        CM = New clCommon()
    End Sub

    ''' <summary>
    ''' Brings the database from lVersion up to DBversion: every table of the schema at DBversion
    ''' (db/schema.sql, embedded) that is missing is created, the schema's start-up rows (settings,
    ''' admin user, countries) are added where missing, and the version is stored in ST2(1).
    ''' Returns the version reached.
    ''' </summary>
    Public Function UpgradeDB(ByVal dbconn As ADODB.Connection, ByVal lVersion As Integer) As Integer
        If lVersion >= clGlobal.DBversion Then Return lVersion
        Dim schema As String
        Using sr As New IO.StreamReader(GetType(clSetup).Assembly.GetManifestResourceStream("JalveRix.schema.sql"))
            schema = sr.ReadToEnd()
        End Using
        For Each statement As String In schema.Split({";" & vbLf}, StringSplitOptions.RemoveEmptyEntries)
            Dim sql As String = String.Join(vbLf, statement.Split(vbLf).Where(Function(l) Not l.TrimStart().StartsWith("--"))).Trim()
            If sql.StartsWith("CREATE TABLE ", StringComparison.OrdinalIgnoreCase) Then
                dbconn.Execute("CREATE TABLE IF NOT EXISTS " & sql.Substring(13) & ";")
            ElseIf sql.StartsWith("INSERT INTO ", StringComparison.OrdinalIgnoreCase) Then
                dbconn.Execute("INSERT IGNORE INTO " & sql.Substring(12) & ";")
            End If
        Next
        dbconn.Execute("replace into tblsettings2 (fldid,fldterminal,fldvalue)values(1,0," & clGlobal.DBversion & ");")
        Return clGlobal.DBversion
    End Function

End Class
