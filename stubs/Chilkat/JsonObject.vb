' Stands in for Chilkat.JsonObject: a JSON document read with Newtonsoft.Json.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq

Public Class JsonObject
    Private _root As JToken
    Public Property LastErrorText As String = ""

    Public Function Load(json As String) As Boolean
        Try
            Using r As New JsonTextReader(New System.IO.StringReader(json)) With {.DateParseHandling = DateParseHandling.None, .FloatParseHandling = FloatParseHandling.Decimal}
                _root = JObject.Load(r)
            End Using
            Return True
        Catch ex As Exception
            LastErrorText = ex.Message
            Return False
        End Try
    End Function

    ' The value at a path such as "a.b[0].c" as text; Nothing when the path is absent.
    Public Function StringOf(jsonPath As String) As String
        Dim t = If(_root Is Nothing, Nothing, _root.SelectToken(jsonPath))
        If t Is Nothing Then Return Nothing
        If t.Type = JTokenType.String Then Return t.Value(Of String)()
        Return t.ToString(Formatting.None)
    End Function
End Class
