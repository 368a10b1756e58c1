''' <summary>
''' Shows a customer found as a possible double of the loaded one; Yes merges it into the loaded
''' customer, No leaves both.
''' </summary>
Public Class frmDetectedCustomer
    Inherits Form

    Public WithEvents Customer1 As New Customer With {.Dock = DockStyle.Fill}

    Public Sub New()
        Text = "Gedetecteerde klant: samenvoegen?"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(900, 520)
        Dim buttons As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 36, .FlowDirection = FlowDirection.RightToLeft}
        buttons.Controls.Add(New Button With {.Text = "Niet samenvoegen", .DialogResult = DialogResult.No, .Width = 130})
        buttons.Controls.Add(New Button With {.Text = "Samenvoegen", .DialogResult = DialogResult.Yes, .Width = 130})
        Controls.Add(Customer1)
        Controls.Add(buttons)
    End Sub
End Class
