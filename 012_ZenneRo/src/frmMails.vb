Public Class frmMails

    ''' <summary>
    ''' This routine is used when called from a customer card and will load the
    ''' mails for this particulair customer.
    ''' </summary>
    ''' <param name="lcustomerid">Customerid</param>
    Public Sub LoadMails(ByVal lcustomerid As Long)
        ' The Load handler loads nothing, so a customer's mails appear only through this call.
        Mails1.getMails(lcustomerid)
    End Sub

    Private Sub frmMails_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
