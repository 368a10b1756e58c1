''' <summary>
''' Each method creates a new frmAppointement, calls PrepareNewItem with one identifier and zero for
''' the other, then shows the form.
''' </summary>
Public Class Agenda

    Public Sub AddItemForCustomer(ByVal lcustomer As Long)
        Dim frm As New frmAppointement()
        frm.PrepareNewItem(lcustomer, 0L)
        frm.Show()
    End Sub

    Public Sub AddItemForReservation(ByVal lReservation As Long)
        Dim frm As New frmAppointement()
        frm.PrepareNewItem(0L, lReservation)
        frm.Show()
    End Sub

End Class
