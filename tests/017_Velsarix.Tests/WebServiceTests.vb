Imports Xunit

' Jobs that ask an outside web server: here the stand-ins of stubs/WebServices.
<Collection("017")>
Public Class WebServiceTests
    ' Help -> Speedtest: the result box gives the size of the downloaded test file and a speed.
    <Fact>
    Public Sub SpeedtestShowsTheFileSizeAndSpeed()
        Start()
        Logon()
        Answers.Clear()
        Click("InternetSpeedtestslqcloudserverToolStripMenuItem")
        Assert.Contains(Answers.Seen, Function(s) s.Contains("Bestand grootte : 5242880bytes") AndAlso s.Contains("Snelheid : "))
    End Sub
End Class
