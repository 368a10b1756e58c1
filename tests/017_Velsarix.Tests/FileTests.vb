' Opens a .pdn connection file through File -> Open and checks that it is stored again without
' plain text, read back into the connection globals and followed by a fresh log-on.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class FileTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub FileOpenTakesTheConnectionOfAPdnFile()
        Logon()
        Dim pdn = IO.Path.Combine(Files, "v17park.pdn")
        IO.File.WriteAllText(pdn, "server:127.0.0.1" & vbCrLf & "database:" & Db & vbCrLf & "pwd:velsarix" & vbCrLf & "uid:velsarix" & vbCrLf & "port:3306")
        Dim last = IO.Path.Combine(PRESYSFOLDER, "last_presys_connection.pdn")
        ' Deleting the old file first makes sure the file read afterwards was written by this
        ' open.
        If IO.File.Exists(last) Then IO.File.Delete(last)
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Answers.Clear()
        Answers.Reply(pdn)
        Click("OpenToolStripMenuItem")
        Assert.Contains(Answers.Seen, Function(s) s.Contains("ok"))
        Assert.DoesNotContain("server:", IO.File.ReadAllText(last))             ' written encrypted
        Assert.True(New clCommon().Read_Last_Config())
        ' Read_Last_Config fills Server, Database, UID and MysqlPort from that file.
        Assert.Equal("127.0.0.1|" & Db & "|velsarix|3306", Server & "|" & Database & "|" & UID & "|" & MysqlPort)
        Assert.Equal("*****", UI(Function() Main.lblCurrentuser.Text))        ' logged off: log on again
        Logon()
        Assert.StartsWith(User, UI(Function() Main.lblCurrentuser.Text))
    End Sub
End Class
