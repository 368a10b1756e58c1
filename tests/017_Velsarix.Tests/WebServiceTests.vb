Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' The jobs that ask outside web servers, here the stand-ins of stubs/WebServices.
<Collection("017")>
Public Class WebServiceTests
    Public Sub New()
        Start()
        Logon()
        CloseChildren()
        Answers.Clear()
    End Sub

    ' Zoeken -> Postcodes: a Belgian code of one place fills its city and province.
    <Fact>
    Public Sub PostalCodeSearchFillsTheCity()
        Dim was = ST1(142)
        ST1(142) = True ' the postal-code lookup is on
        Try
            Click("PostcodesToolStripMenuItem")
            Dim f = Children().Single(Function(c) c.GetType().Name = "frmSearchPostal")
            UI(Sub()
                   Dim cb = CType(M(f, "cbCountry"), ComboBox)
                   cb.SelectedItem = cb.Items.Cast(Of clsLibrary.lstCountry).First(Function(c) c.GetISO = "BE")
                   CType(M(f, "txtPostal"), TextBox).Text = "9000"
               End Sub)
            Click("btOK", f)
            Assert.Equal({"Gent", "Oost-Vlaanderen"}, UI(Function() {CType(M(f, "txtCity"), TextBox).Text, CType(M(f, "txtstate"), TextBox).Text}))
        Finally
            ST1(142) = was
        End Try
    End Sub

    ' Help -> Speedtest: the result box gives the size of the downloaded test file and a speed.
    <Fact>
    Public Sub SpeedtestShowsTheFileSizeAndSpeed()
        Click("InternetSpeedtestslqcloudserverToolStripMenuItem")
        Assert.Contains(Answers.Seen, Function(s) s.Contains("Bestand grootte : 5242880bytes") AndAlso s.Contains("Snelheid : "))
    End Sub
End Class
