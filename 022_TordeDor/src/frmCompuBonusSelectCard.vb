' Lets the user pick one of a customer's cards: the caller runs Init with the customer id to fill
' the list from the card table, then shows the form as a dialog. Choosing a list entry copies it
' into the text box, and OK or Cancel sets the dialog result.
Imports JalveRix
Imports ADODB
Public Class frmCompuBonusSelectCard
    Public Customerid As Long

    Public Sub Init(lcustomerid As Long)

        ' Haal alle kaarten op van deze klant
        Dim cnn As ADODB.Connection

        Dim sqlConn As New clMySQL()
        cnn = sqlConn.open("", "", "", "", True)

        Dim rs As New ADODB.Recordset

        rs.Open(" SELECT fldcardnumber from tblcompubonuscards WHERE fldcustomerid = " & lcustomerid & ";", cnn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
        Do While Not rs.EOF
            ' Items are appended without clearing the list first, so calling Init twice would list
            ' each card twice; a customer with no cards leaves it empty.
            lstCards.Items.Add(rs.Fields("fldcardnumber").Value)
            rs.MoveNext()
        Loop
        rs.Close()
        sqlConn.Close(cnn)
    End Sub

    Private Sub lstCards_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstCards.SelectedIndexChanged
        txtCard.Text = lstCards.SelectedItem
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub frmCompuBonusSelectCard_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    End Sub
End Class
