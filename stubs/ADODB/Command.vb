' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: Command runs its text with
' the appended Parameters bound in order to the "?" marks outside quotes.

Public Class Command
    Public Property ActiveConnection As Connection
    Public Property CommandText As String = ""
    Public Property CommandType As CommandTypeEnum = CommandTypeEnum.adCmdText
    Public ReadOnly Property Parameters As New Parameters

    Public Function CreateParameter(Optional ByVal Name As String = "", Optional ByVal Type As DataTypeEnum = 0, Optional ByVal Direction As ParameterDirectionEnum = ParameterDirectionEnum.adParamInput, Optional ByVal Size As Integer = 0, Optional ByVal Value As Object = Nothing) As Parameter
        ' Only Value is kept in this stub, and Name, Type, Direction and Size are dropped, unlike
        ' ADO, where CreateParameter sets all of them on the new Parameter.
        Return New Parameter With {.Value = Value}
    End Function

    Public Function Execute() As Recordset
        Dim sql As New Text.StringBuilder
        Dim quote As Char = Nothing, n As Integer = 0, escaped As Boolean = False
        For Each ch As Char In CommandText
            If quote <> Nothing Then
                If escaped Then
                    escaped = False
                ElseIf ch = "\"c Then
                    escaped = True
                ElseIf ch = quote Then
                    quote = Nothing
                End If
            ElseIf ch = "'"c OrElse ch = """"c OrElse ch = "`"c Then
                quote = ch
            ElseIf ch = "?"c Then
                sql.Append("@p" & n) : n += 1 : Continue For
            End If
            sql.Append(ch)
        Next
        Return ActiveConnection.Run(sql.ToString(), Parameters.List.Select(Function(p) p.Value).ToList())
    End Function
End Class

Public Class Parameters
    Friend ReadOnly List As New List(Of Parameter)

    Public Sub Append(ByVal Object_ As Object)
        List.Add(DirectCast(Object_, Parameter))
    End Sub
End Class

Public Class Parameter
    Public Property Value As Object
End Class
