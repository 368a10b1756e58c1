''' <summary>
''' Asked before a reservation is calculated again when it already has lines. Yes recalculates
''' everything, OK keeps the entered quantities, Abort resets them, Cancel stops.
''' </summary>
Public Class frmCalcSelection
    Inherits Form

    Public Sub New()
        Text = "Berekening"
        FormBorderStyle = FormBorderStyle.FixedDialog
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(300, 150)
        Dim choices = {("Alles opnieuw berekenen", DialogResult.Yes), ("Ingegeven aantallen behouden", DialogResult.OK),
                       ("Aantallen opnieuw instellen", DialogResult.Abort), ("Annuleren", DialogResult.Cancel)}
        For i = 0 To choices.Length - 1
            Controls.Add(New Button With {.Text = choices(i).Item1, .DialogResult = choices(i).Item2, .Bounds = New Rectangle(10, 8 + i * 35, 280, 30)})
        Next
        CancelButton = DirectCast(Controls(3), Button)
    End Sub
End Class
