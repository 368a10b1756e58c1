' Stands in for Chilkat.HttpResponse: status and body of one HTTP reply (read from HttpWebResponse).
Public Class HttpResponse
    Public StatusCode As Integer
    Friend Body As Byte()
    Friend Charset As String

    Public ReadOnly Property BodyStr As String
        Get
            Dim enc As System.Text.Encoding = System.Text.Encoding.UTF8
            Try
                If Not String.IsNullOrEmpty(Charset) Then enc = System.Text.Encoding.GetEncoding(Charset)
            Catch
            End Try
            Return enc.GetString(Body)
        End Get
    End Property
End Class
