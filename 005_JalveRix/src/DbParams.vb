''' <summary>
''' Runs SQL whose values are bound to its "?" marks.
''' </summary>
Public Module DbParams
    Public Function RunSql(cn As ADODB.Connection, sql As String, ParamArray values() As Object) As ADODB.Recordset
        Dim cmd As New ADODB.Command With {.ActiveConnection = cn, .CommandText = sql}
        For Each v In values
            cmd.Parameters.Append(cmd.CreateParameter("", , , , v))
        Next
        Return cmd.Execute()
    End Function
End Module
