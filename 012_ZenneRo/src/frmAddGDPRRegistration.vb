''' <summary>
''' Adds a GDPR registration by hand (a data request, a deletion, a hand-over to a third party) to
''' tblgdprtransactions, dated now and signed by the current user.
''' </summary>
Public Class frmAddGDPRRegistration
    Inherits Form

    Friend WithEvents txtCustomer As New TextBox, txtAction As New TextBox, txtReason As New TextBox
    Friend WithEvents txtReceivers As New TextBox, txtType As New TextBox, txtInfo As New TextBox
    Friend WithEvents btOK As New Button With {.Text = "Bewaren"}
    Private customerid As Long = 0
    Private mysql As New clMySQL

    Public Sub New()
        Text = "GDPR-registratie toevoegen"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(420, 250)
        ' The panel fills its two columns row by row, so each label lands beside its text box, and
        ' the empty label at the end pushes btOK into the second column.
        Dim grid As New TableLayoutPanel With {.Dock = DockStyle.Fill, .ColumnCount = 2}
        Dim fields = {("Klant", txtCustomer), ("Actie", txtAction), ("Reden", txtReason), ("Ontvangers", txtReceivers), ("Type", txtType), ("Info", txtInfo)}
        For Each f In fields
            grid.Controls.Add(New Label With {.Text = f.Item1, .AutoSize = True})
            f.Item2.Width = 300
            grid.Controls.Add(f.Item2)
        Next
        grid.Controls.Add(New Label)
        grid.Controls.Add(btOK)
        Controls.Add(grid)
        ' Only the click handler sets the name, so the shown text stays in step with customerid.
        txtCustomer.ReadOnly = True
    End Sub

    ''' <summary>Picks the customer the registration is about.</summary>
    Private Sub txtCustomer_Click(sender As Object, e As EventArgs) Handles txtCustomer.Click
        Dim cm As New clCommon
        ' Only a positive ID replaces the customer; otherwise the earlier choice, or 0, is kept.
        Dim id As Long = cm.GetCustomerID(clGlobal.enCustomerType.Common, "")
        If id > 0 Then
            customerid = id
            Dim cn = mysql.open()
            txtCustomer.Text = cm.GetCustomerName(cn, id)
            mysql.Close(cn)
        End If
    End Sub

    ''' <summary>Writes the registration; the action is required.</summary>
    Public Function Save(ByVal dbconn As ADODB.Connection) As Boolean
        ' An action of only spaces counts as empty, so nothing is written and btOK shows the
        ' warning.
        If txtAction.Text.Trim.Length = 0 Then Return False
        ' The eight marks are positional and match the eight values that follow, in the same
        ' order; flddatetime comes from the database's now(), and fldinfo2 is a literal.
        RunSql(dbconn, "insert into tblgdprtransactions (flddatetime, flduser, fldcustomerid, fldcustomer, fldaction, fldreason, fldreceivers, fldtype, fldinfo1, fldinfo2) values (now(), ?, ?, ?, ?, ?, ?, ?, ?, '');",
               clGlobal.CurrentUsername, customerid, txtCustomer.Text, txtAction.Text, txtReason.Text, txtReceivers.Text, txtType.Text, txtInfo.Text)
        Return True
    End Function

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try
            Dim cn = mysql.open()
            Dim saved = Save(cn)
            mysql.Close(cn)
            If saved Then
                ' Setting DialogResult closes a form shown with ShowDialog and hands OK to the
                ' caller.
                DialogResult = DialogResult.OK
            Else
                MessageBox.Show("Actie invullen!", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
End Class
