' Looks up a postal code: on load it fills the country list and preselects the country whose ID
' equals clGlobal.ST2(160), and OK passes that country's ISO code and the postal code to
' clCommon.GetPostalInfo, showing the returned city, street and state.
Imports JalveRix.clsLibrary
Imports JalveRix
Public Class frmSearchPostal

    Private Sub frmSearchPostal_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        For Each Country As lstCountry In clGlobal.Country
            cbCountry.Items.Add(Country)
            ' When several countries match, the last one stays selected; when none match, nothing
            ' is selected.
            If Country.GetID = clGlobal.ST2(160) Then cbCountry.SelectedIndex = cbCountry.Items.Count - 1

        Next

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOK.Click
        Try
            ' Clearing first means a skipped or failed lookup never leaves the previous result
            ' showing.
            txtCity.Clear()
            txtstate.Clear()
            txtstreet.Clear()

            If clGlobal.ST1(142) = True Then

                Dim tmpCountry As lstCountry = CType(cbCountry.SelectedItem, lstCountry)
                ' With no country selected or an empty postal code, the fields simply stay
                ' cleared.
                If Not IsNothing(tmpCountry) And txtPostal.Text.Length > 0 Then
                    Dim city As String = ""
                    Dim street As String = ""
                    Dim state As String = ""
                    Dim clCom As New clCommon
                    ' The results are read back from the city, street and state variables after
                    ' this call.
                    clCom.GetPostalInfo(tmpCountry.GetISO, txtPostal.Text, city, street, state)
                    txtCity.Text = city
                    txtstate.Text = state
                    txtstreet.Text = street
                End If

            End If

        Catch ex As Exception
            ' Any error ends the lookup with a message box and cleared fields.
            MsgBox(ex.Message)
        Finally

        End Try
    End Sub

    Private Sub cbCountry_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCountry.DropDown

        Dim clcom As New clCommon()

        clcom.GetCombo(sender, 0, 0)

    End Sub

End Class
