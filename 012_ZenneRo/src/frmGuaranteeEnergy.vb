''' <summary>
''' The guarantee screen used when guarantee and energy are settled together (ST1(251)): on
''' check-out the reservation's meters are read first, so the energy used is on the reservation
''' before the guarantee is paid back.
''' </summary>
Public Class frmGuaranteeEnergy
    Inherits frmGuarantee

    Private Sub frmGuaranteeEnergy_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        If Not CheckOut OrElse CurrentReservation = 0 Then Exit Sub
        Dim mysql As New clMySQL
        Try
            Dim cn = mysql.open()
            Dim fEnergy As New ZallaLio.frmEnergyForReservation
            fEnergy.LoadForReservation(cn, CurrentReservation, True)
            mysql.Close(cn)
            fEnergy.ShowDialog()
            fEnergy.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
