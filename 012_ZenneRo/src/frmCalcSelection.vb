''' <summary>
''' Asked before a reservation is calculated again when it already has lines. Each answer is
''' labelled with what frmReservation.Calculation does with it: Yes adds the tariff lines to the
''' lines there are, OK recalculates keeping the entered quantities (and manual lines), Abort
''' clears the lines and recalculates them all, Cancel stops.
''' </summary>
Public Class frmCalcSelection
    Inherits Form

    Public Sub New()
        Text = "Berekening"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 150)
        Dim choices = {("Regels toevoegen aan de bestaande", DialogResult.Yes), ("Herberekenen, ingegeven aantallen behouden", DialogResult.OK),
                       ("Alles opnieuw berekenen", DialogResult.Abort), ("Annuleren", DialogResult.Cancel)}
        For i = 0 To choices.Length - 1
            Controls.Add(New Button With {.Text = choices(i).Item1, .DialogResult = choices(i).Item2, .Bounds = New Rectangle(10, 8 + i * 35, 280, 30)})
        Next
        CancelButton = DirectCast(Controls(3), Button)
    End Sub
End Class
