' Releases a card entered in the text box. A click deletes the card's row from tblkeys on the
' default connection and records the delete through addErrTransaction. It then opens a second
' connection built from four clGlobal.ST3 settings and sets cd_customers_id to 0 on any card whose
' cd_card or cd_cardHex equals the same text.
Option Explicit On

Imports System
Imports System.Windows.Forms
Imports JalveRix

Public Class DalnorioResetCard
    Private mysql As New clMySQL()

    Public Sub New()
        ' Dit aanroep is vereist door de ontwerper.
        InitializeComponent()

        ' Voeg eventuele initialisatie toe na de InitializeComponent()-aanroep.

    End Sub

    Private Sub btAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAdd.Click
        Dim lDatabase As ADODB.Connection
        Dim lConnection As ADODB.Connection

        lDatabase = mysql.open("", "", "", "", True)
        ' Only the addErrTransaction log entry uses this text; the delete itself binds the card
        ' value as a parameter.
        Dim lSql = "delete from tblkeys where fldkey = '" & txtCard.Text & "';"
        Dim lCommand As New ADODB.Command()
        lCommand.ActiveConnection = lDatabase
        lCommand.CommandText = "delete from tblkeys where fldkey = ?;"
        lCommand.Parameters.Append(lCommand.CreateParameter("fldkey", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtCard.Text))
        lCommand.Execute()

        mysql.addErrTransaction(lDatabase, "DELETE KEY", lSql)

        mysql.Close(lDatabase)

        lConnection = mysql.open(clGlobal.ST3(159), clGlobal.ST3(160), clGlobal.ST3(161), clGlobal.ST3(162), True)
        Dim lCardCommand As New ADODB.Command()
        lCardCommand.ActiveConnection = lConnection
        lCardCommand.CommandText = "update cards set cd_customers_id = 0 where cd_card = ? or cd_cardHex = ?;"
        lCardCommand.Parameters.Append(lCardCommand.CreateParameter("cd_card", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtCard.Text))
        lCardCommand.Parameters.Append(lCardCommand.CreateParameter("cd_cardHex", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, 255, txtCard.Text))
        lCardCommand.Execute()
        mysql.Close(lConnection)

        ' The box is cleared only after both statements ran, since an exception in either one
        ' leaves the handler before this point.
        txtCard.Text = ""
    End Sub

    Private Sub btClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btClose.Click
        Me.Close()
    End Sub
End Class
