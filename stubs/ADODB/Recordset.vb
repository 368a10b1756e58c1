' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: Recordset is a client-side cursor
' that holds all rows in memory and writes AddNew/Update back to the base table of its columns.
Imports MySqlConnector

Public Class Recordset
    Friend Cols As New List(Of Data.Common.DbColumn)
    Friend Rows As List(Of Object())
    Friend Pos As Integer
    Private _fields As Fields
    Private conn As Connection
    Private pending As Boolean, isNew As Boolean
    Private dirty() As Boolean, original() As Object

    ' Source is SQL text (on a Connection or a connection string) or a Command with its own connection.
    Public Sub Open(ByVal Source As Object, Optional ByVal ActiveConnection As Object = Nothing, Optional ByVal CursorType As CursorTypeEnum = CursorTypeEnum.adOpenForwardOnly, Optional ByVal LockType As LockTypeEnum = LockTypeEnum.adLockReadOnly, Optional ByVal Options As Integer = -1)
        ' CursorType, LockType and Options are ignored in this stub, so every Recordset here is a
        ' static client cursor that accepts AddNew and Update, while ADO refuses those on a
        ' recordset opened with the default read-only lock type.
        If Rows IsNot Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is open.")
        If TypeOf Source Is Command Then
            DirectCast(Source, Command).Execute().MoveInto(Me)
            Return
        End If
        Dim c As Connection = TryCast(ActiveConnection, Connection)
        If c Is Nothing Then
            c = New Connection
            c.Open(CStr(ActiveConnection))
        End If
        c.Run(CStr(Source), Nothing).MoveInto(Me)
    End Sub

    Private Sub MoveInto(ByVal target As Recordset)
        target.Cols = Cols : target.Rows = Rows : target.conn = conn : target.Pos = 0
    End Sub

    Friend Sub Load(ByVal r As MySqlDataReader, ByVal c As Connection)
        conn = c
        Cols = r.GetColumnSchema().ToList()
        Rows = New List(Of Object())
        While r.Read()
            Dim row(r.FieldCount - 1) As Object
            For i As Integer = 0 To row.Length - 1
                row(i) = Normalize(r.GetValue(i))
            Next
            Rows.Add(row)
        End While
        Pos = 0
    End Sub

    ' Values take the types that ADO gave to VB: whole numbers Integer or Long, TIME a Date on 30/12/1899.
    Private Shared Function Normalize(ByVal v As Object) As Object
        Select Case True
            Case TypeOf v Is SByte, TypeOf v Is Byte, TypeOf v Is Short, TypeOf v Is UShort : Return CInt(v)
            Case TypeOf v Is UInteger, TypeOf v Is ULong : Return CLng(v)
            Case TypeOf v Is TimeSpan : Return New Date(1899, 12, 30).Add(DirectCast(v, TimeSpan))
        End Select
        Return v
    End Function

    ''' <summary>
    ''' A pending AddNew or edit is dropped silently in this stub, while ADO raises an error when
    ''' Close is called during an edit.
    ''' </summary>
    Public Sub Close()
        Need()
        Rows = Nothing
        _fields = Nothing
        pending = False
    End Sub

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(Rows Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    Public ReadOnly Property EditMode As EditModeEnum
        Get
            Return If(Not pending, EditModeEnum.adEditNone, If(isNew, EditModeEnum.adEditAdd, EditModeEnum.adEditInProgress))
        End Get
    End Property

    ' Drops the pending change: a new row goes, an edited row gets its original values back.
    Public Sub CancelUpdate()
        If Not pending Then Return
        If isNew Then Rows.RemoveAt(Rows.Count - 1) : Pos = Rows.Count Else Rows(Pos) = original
        pending = False : isNew = False
    End Sub

    Private Sub Need()
        If Rows Is Nothing Then Throw New InvalidOperationException("Operation is not allowed when the object is closed.")
    End Sub

    Public ReadOnly Property Fields As Fields
        Get
            Need()
            If _fields Is Nothing Then _fields = New Fields(Me)
            Return _fields
        End Get
    End Property

    ' rs("name"), rs(0) and rs!name give the Field, typed Object so that callers use it late-bound.
    Default Public ReadOnly Property Item(ByVal Index As Object) As Object
        Get
            Return Fields(Index)
        End Get
    End Property

    Public ReadOnly Property EOF As Boolean
        Get
            Need()
            Return Pos >= Rows.Count
        End Get
    End Property

    Public ReadOnly Property BOF As Boolean
        Get
            Need()
            Return Pos < 0 OrElse Rows.Count = 0
        End Get
    End Property

    Public ReadOnly Property RecordCount As Integer
        Get
            ' The stub always returns the number of loaded rows, while ADO returns -1 when it
            ' cannot tell the count, as with a forward-only server cursor.
            Need()
            Return Rows.Count
        End Get
    End Property

    ''' <summary>
    ''' Only MoveNext and MoveFirst exist in this stub, while ADO's Recordset also has MovePrevious,
    ''' MoveLast, Move and Delete.
    ''' </summary>
    Public Sub MoveNext()
        If EOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        If pending Then Update()
        Pos += 1
    End Sub

    Public Sub MoveFirst()
        Need()
        If pending Then Update()
        Pos = 0
    End Sub

    Friend Function Current() As Object()
        If EOF OrElse BOF Then Throw New InvalidOperationException("Either BOF or EOF is True, or the current record has been deleted.")
        Return Rows(Pos)
    End Function

    Friend Sub SetValue(ByVal i As Integer, ByVal v As Object)
        Dim row As Object() = Current()
        If Not pending Then
            original = CType(row.Clone(), Object())
            dirty = New Boolean(Cols.Count - 1) {}
            pending = True
        End If
        row(i) = If(v, DBNull.Value)
        dirty(i) = True
    End Sub

    Public Sub AddNew()
        Need()
        If pending Then Update()
        Dim row(Cols.Count - 1) As Object
        For i As Integer = 0 To row.Length - 1
            row(i) = DBNull.Value
        Next
        Rows.Add(row)
        Pos = Rows.Count - 1
        original = row.Clone()
        dirty = New Boolean(Cols.Count - 1) {}
        pending = True
        isNew = True
    End Sub

    ' Writes the pending row to the table of its changed columns: INSERT for AddNew (then the
    ' auto-increment column gets LAST_INSERT_ID), else UPDATE located by the primary key, or by all
    ' original values of that table's columns when the key is not selected.
    Public Sub Update()
        If Not pending Then Return
        Dim row As Object() = Current()
        Dim changed As List(Of Integer) = Enumerable.Range(0, Cols.Count).Where(Function(i) dirty(i) AndAlso Cols(i).BaseTableName <> "").ToList()
        pending = False
        Dim t0 As Data.Common.DbColumn = If(changed.Count > 0, Cols(changed(0)), Cols.First(Function(c) c.BaseTableName <> ""))
        If changed.Count = 0 AndAlso Not isNew Then Return
        Dim table As String = "`" & t0.BaseSchemaName & "`.`" & t0.BaseTableName & "`"
        Dim values As New List(Of Object)
        Dim sql As String
        If isNew Then
            isNew = False
            sql = "INSERT INTO " & table & " (" & String.Join(",", changed.Select(Function(i) "`" & Cols(i).BaseColumnName & "`")) & ") VALUES (" &
                  String.Join(",", changed.Select(Function(i, n) "@p" & n)) & ")"
            values.AddRange(changed.Select(Function(i) row(i)))
            Dim id As Long
            Using cmd As New MySqlCommand(sql, conn.Db)
                For n As Integer = 0 To values.Count - 1
                    cmd.Parameters.AddWithValue("@p" & n, values(n))
                Next
                cmd.ExecuteNonQuery()
                id = cmd.LastInsertedId
            End Using
            For i As Integer = 0 To Cols.Count - 1
                If Cols(i).IsAutoIncrement = True AndAlso Cols(i).BaseTableName = t0.BaseTableName AndAlso id > 0 Then row(i) = Normalize(Convert.ChangeType(id, Cols(i).DataType))
            Next
        Else
            Dim same As List(Of Integer) = Enumerable.Range(0, Cols.Count).Where(Function(i) Cols(i).BaseTableName = t0.BaseTableName AndAlso Cols(i).BaseSchemaName = t0.BaseSchemaName).ToList()
            Dim keys As List(Of Integer) = same.Where(Function(i) Cols(i).IsKey = True).ToList()
            If keys.Count = 0 Then keys = same
            sql = "UPDATE " & table & " SET " & String.Join(",", changed.Select(Function(i, n) "`" & Cols(i).BaseColumnName & "`=@p" & n)) &
                  " WHERE " & String.Join(" AND ", keys.Select(Function(i, n) "`" & Cols(i).BaseColumnName & "`<=>@p" & (changed.Count + n)))
            values.AddRange(changed.Select(Function(i) row(i)))
            values.AddRange(keys.Select(Function(i) original(i)))
            conn.Run(sql, values)
        End If
    End Sub

    ' Find "field op value" (op one of = <> < > <= >=, value 'text', #date# or a number) from the current row.
    Public Sub Find(ByVal Criteria As String, Optional ByVal SkipRecords As Integer = 0, Optional ByVal SearchDirection As SearchDirectionEnum = SearchDirectionEnum.adSearchForward)
        Need()
        ' LIKE is not understood in this stub, unlike ADO's Find, so such a criterion fails this
        ' pattern, leaves the field group empty, and the Fields lookup below then throws.
        Dim m = Text.RegularExpressions.Regex.Match(Criteria, "^\s*\[?(\w+)\]?\s*(<>|<=|>=|=|<|>)\s*(.*?)\s*$")
        Dim col As Integer = Fields(m.Groups(1).Value).Index
        Dim op As String = m.Groups(2).Value, lit As String = m.Groups(3).Value
        Dim quoted As Boolean = lit.StartsWith("'") OrElse lit.StartsWith("#")
        If quoted Then lit = lit.Substring(1, lit.Length - 2).Replace("''", "'")
        Pos += SkipRecords * SearchDirection
        While Pos >= 0 AndAlso Pos < Rows.Count
            Dim v As Object = Rows(Pos)(col)
            If Not IsDBNull(v) Then
                Dim c As Integer
                If TypeOf v Is Date Then
                    c = Date.Compare(CDate(v), Date.Parse(lit, Globalization.CultureInfo.InvariantCulture))
                ElseIf TypeOf v Is String OrElse quoted Then
                    c = String.Compare(CStr(v), lit, StringComparison.OrdinalIgnoreCase)
                Else
                    c = Decimal.Compare(CDec(v), Decimal.Parse(lit, Globalization.CultureInfo.InvariantCulture))
                End If
                If (op = "=" AndAlso c = 0) OrElse (op = "<>" AndAlso c <> 0) OrElse (op = "<" AndAlso c < 0) OrElse (op = ">" AndAlso c > 0) OrElse
                   (op = "<=" AndAlso c <= 0) OrElse (op = ">=" AndAlso c >= 0) Then Return
            End If
            Pos += SearchDirection
        End While
        If Pos >= Rows.Count Then Pos = Rows.Count
        If Pos < 0 Then Pos = -1
    End Sub
End Class

Public Class RecordsetClass
    Inherits Recordset
End Class
