' Registers a new card from a card number and its hex code. The OK handler checks that both fields
' are filled, looks for an existing row matching either value, and inserts a row only when none is
' found. Both inputs go through SqlText before being placed in the query text.
Imports JalveRix.clGlobal
Imports JalveRix
Imports System.Web.Script.Serialization
Imports C1.Win.C1FlexGrid
Public Class DalnorioAddNewCard
    Dim mysql As New clMySQL
    Private Sub btClose_Click(sender As System.Object, e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub
    Private Function SqlText(value As String) As String
        ' Backslashes are doubled first, then single quotes, so a'b\ becomes a''b\\ inside a
        ' quoted literal.
        Return value.Replace("\", "\\").Replace("'", "''")
    End Function
    Private Sub btAdd_Click(sender As System.Object, e As System.EventArgs) Handles btok.Click

        ' Both fields must be non-empty.
        If txtCard.Text.Length > 0 And txtHex.Text.Length > 0 Then
            Dim conn As ADODB.Connection
            conn = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162), True)
            Dim rs1 As New ADODB.Recordset
            Dim sql As String
            ' Because of the OR, a match on either the number or the hex code blocks the insert.
            sql = "select * from cards where cd_card = '" & SqlText(txtCard.Text) & "' or cd_cardhex = '" & SqlText(txtHex.Text) & "';"
            rs1.Open(sql, conn, 0, 3, -1)
            If rs1.EOF Then
                ' A new card starts with customer and reservation ids 0, superkey '0' and neutral
                ' '1'.
                conn.Execute("replace into cards (cd_card,cd_cardHex,cd_customers_id,cd_reservations_id,cd_superkey,cd_neutral)values('" & SqlText(txtCard.Text) & "','" & SqlText(txtHex.Text) & "',0,0,'0','1');")
                MessageBox.Show("Kaart werd aan het systeem toegevoegd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            Else
                MessageBox.Show("Kaart werd reeds aangemaakt!" & Chr(10) & "Deze kaart kan niet meer toegevoegd worden aan het systeem!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
            rs1.Close()
            mysql.Close(conn)
            ' The fields are cleared whether or not the card was added.
            txtCard.Clear()
            txtHex.Clear()
        Else
            MessageBox.Show("Kaartnummer of HEX code niet ingegeven", "WAARSCGUWING", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End If
    End Sub
    Private Sub DalnorioAddNewCard_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

    End Sub

End Class
