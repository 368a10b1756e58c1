' Stands in for Chilkat.EmailBundle: the messages one POP3 transfer brought in (MimeKit messages).
Public Class EmailBundle
    Implements IDisposable

    Friend ReadOnly Mails As New List(Of Email)

    Public ReadOnly Property MessageCount As Integer
        Get
            Return Mails.Count
        End Get
    End Property

    Public Function GetEmail(index As Integer) As Email
        Return If(index >= 0 AndAlso index < Mails.Count, Mails(index), Nothing)
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Mails.Clear()
    End Sub
End Class
