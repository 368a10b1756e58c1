' Stands in for ADODB (Microsoft ActiveX Data Objects) over MySqlConnector: Stream holds bytes in memory
' to move files into and out of blob fields.

Public Class Stream
    Public Property Type As StreamTypeEnum = StreamTypeEnum.adTypeText
    Private data As IO.MemoryStream

    Public ReadOnly Property State As ObjectStateEnum
        Get
            Return If(data Is Nothing, ObjectStateEnum.adStateClosed, ObjectStateEnum.adStateOpen)
        End Get
    End Property

    Public Sub Open()
        data = New IO.MemoryStream
    End Sub

    Public Sub Close()
        data = Nothing
    End Sub

    Public Sub Write(ByVal Buffer As Object)
        Dim b As Byte() = DirectCast(Buffer, Byte())
        data.Write(b, 0, b.Length)
    End Sub

    ' -1 (adReadAll) reads from the position to the end.
    Public Function Read(Optional ByVal NumBytes As Integer = -1) As Object
        Dim n As Integer = CInt(If(NumBytes < 0, data.Length - data.Position, Math.Min(NumBytes, data.Length - data.Position)))
        Dim b(n - 1) As Byte
        data.Read(b, 0, n)
        Return b
    End Function

    Public Sub LoadFromFile(ByVal FileName As String)
        data = New IO.MemoryStream(IO.File.ReadAllBytes(FileName))
    End Sub

    Public Sub SaveToFile(ByVal FileName As String, Optional ByVal Options As SaveOptionsEnum = SaveOptionsEnum.adSaveCreateNotExist)
        If Options = SaveOptionsEnum.adSaveCreateNotExist AndAlso IO.File.Exists(FileName) Then Throw New IO.IOException("Write to file failed.")
        IO.File.WriteAllBytes(FileName, data.ToArray())
    End Sub
End Class
