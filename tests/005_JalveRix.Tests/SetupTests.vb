' After Db.Start, checks the stored version, the server setting, the terminal number, the country
' list holding BE and the documents folder.
Imports JalveRix
Imports Xunit

Public Class SetupTests
    <Fact>
    Public Sub LoadSettingsFillsSettingsAndLists()
        Db.Start()
        Assert.Equal(CDbl(clGlobal.DBversion), clGlobal.ST2(1))
        Assert.Equal("127.0.0.1", clGlobal.ST3(104))
        Assert.True(clGlobal.intTerminal > 0)
        Assert.Contains(clGlobal.Country, Function(c) c.GetISO = "BE")
        Assert.True(IO.Directory.Exists(IO.Path.Combine(clGlobal.GlobalDir, "documents")))
    End Sub
End Class
