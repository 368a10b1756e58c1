' Service checks on clMySQL, clCommon, clPrintPreview and clSetup: error logging, a refused login,
' the licence counter, reading a key:value config file, SQL escaping, the drawer bytes and a
' schema upgrade. The config tests put the port back and call Db.Start again. The upgrade test
' builds and drops a database of its own.
Imports JalveRix
Imports Xunit

Public Class ServiceTests
    <Fact>
    Public Sub ErrorhandlerWritesTblerrors()
        Db.Start()
        Dim tag = Guid.NewGuid().ToString("N")
        ' The GUID tag makes the message unique, so the lookup finds only this row. The stored
        ' description must be the detail, a line feed, then the statement, with the apostrophe
        ' kept.
        Call New clMySQL().Errorhandler("Fout " & tag, "it's detail", False, "select 1")
        Assert.Equal("it's detail" & vbLf & "select 1", Db.Scalar("select flddescription from tblerrors where fldmessage = 'Fout " & tag & "'"))
    End Sub

    <Fact>
    Public Sub OpenWithAWrongPasswordFails()
        Assert.ThrowsAny(Of Exception)(Function() New clMySQL().open("127.0.0.1", Db.Name, "velsarix", "wrong", True))
    End Sub

    <Fact>
    Public Sub LicenceCounterBlocksNewReservationsWithoutALicence()
        Db.Start()
        ' No licensed connections, as the schema ships (other tests may have set their own).
        Call New clMySQL().open().Execute("update tblsettings2 set fldvalue = 0 where fldid = 141 and fldterminal = 0")
        Db.Start()
        Assert.True(clGlobal.BlockNewReservation)
        Assert.Equal(1, CInt(Db.Scalar("select fldvalue from tblsettings1 where fldid = 191 and fldterminal = 0")))
    End Sub

    <Fact>
    Public Sub ReadLastConfigReadsAPdnFile()
        Dim file = IO.Path.GetTempFileName()
        ' Each line is key:value. The five keys fill Server, Database, UID, PWD and MysqlPort,
        ' which is why the port is set back to 3306 afterwards.
        IO.File.WriteAllText(file, "server:db.local" & vbCrLf & "database:park" & vbCrLf & "uid:u1" & vbCrLf & "pwd:p1" & vbCrLf & "port:3307" & vbCrLf)
        Assert.True(New clCommon().Read_Last_Config(file))
        Assert.Equal({"db.local", "park", "u1", "p1"}, {clGlobal.Server, clGlobal.Database, clGlobal.UID, clGlobal.PWD})
        Assert.Equal(3307, clGlobal.MysqlPort)
        clGlobal.MysqlPort = 3306
        Db.Start()
    End Sub

    <Fact>
    Public Sub ReadLastConfigKeepsAColonInThePassword()
        Dim file = IO.Path.GetTempFileName()
        ' Only the first colon splits the line, so the password keeps its second colon. It is
        ' copied before the file is deleted and Db.Start runs again.
        IO.File.WriteAllText(file, "server:db.local" & vbCrLf & "pwd:ge:heim" & vbCrLf)
        Assert.True(New clCommon().Read_Last_Config(file))
        Dim pwd = clGlobal.PWD
        IO.File.Delete(file)
        Db.Start()
        Assert.Equal("ge:heim", pwd)
    End Sub

    <Fact>
    Public Sub SqlCharKeepsABackslashBeforeTheClosingQuote()
        Db.Start()
        ' The escaped text is put back between quotes and read back through the server. A trailing
        ' backslash left unescaped would swallow the closing quote.
        Assert.Equal("C:\export\", Db.Scalar("select '" & New clMySQL().sqlChar("C:\export\") & "'"))
    End Sub

    <Fact>
    Public Sub OpenDrawerSendsEscPosToTheReceiptPrinter()
        Dim printer = IO.Path.GetTempFileName()
        clGlobal.ST3(106) = printer
        clGlobal.ST1(78) = True
        Call New clPrintPreview().OpenDrawer()
        ' With ST3(106) pointing at a temporary file and ST1(78) set True, the bytes OpenDrawer
        ' writes must match this whole sequence.
        Assert.Equal({27, 64, 27, 112, 0, 46, 125, 10}, IO.File.ReadAllBytes(printer).Select(Function(b) CInt(b)))
    End Sub

    <Fact>
    Public Sub UpgradeDBCreatesMissingTablesAndStoresTheVersion()
        Dim sc As New clMySQL
        Dim conn = sc.open("127.0.0.1", Db.Name, "velsarix", "velsarix", True)
        ' Dropping first clears a scratch database left by a run that failed before the final
        ' drop.
        conn.Execute("drop database if exists jr005_upgrade")
        conn.Execute("create database jr005_upgrade")
        conn.Execute("create table jr005_upgrade.tblsettings2 (fldid int, fldterminal int, fldvalue double, primary key (fldid, fldterminal))")
        conn.Execute("insert into jr005_upgrade.tblsettings2 values (265, 0, 25)") ' a row of its own stays as it is
        conn.Close()
        conn = sc.open("127.0.0.1", "jr005_upgrade", "velsarix", "velsarix", True)
        ' From version 0, UpgradeDB must return DBversion and store it as row 1, keep row 265 at
        ' 25, add 401 terminal-0 rows to tblsettings3 and create tblerrors. The bare select on
        ' tblerrors fails if that table is missing.
        Assert.Equal(clGlobal.DBversion, New clSetup().UpgradeDB(conn, 0))
        Assert.Equal(clGlobal.DBversion, CInt(conn.Execute("select fldvalue from tblsettings2 where fldid = 1").Fields(0).Value))
        Assert.Equal(25, CInt(conn.Execute("select fldvalue from tblsettings2 where fldid = 265").Fields(0).Value))
        Assert.Equal(401, CInt(conn.Execute("select count(*) from tblsettings3 where fldterminal = 0").Fields(0).Value)) ' the start-up rows
        conn.Execute("select count(*) from tblerrors")
        conn.Execute("drop database jr005_upgrade")
        conn.Close()
    End Sub
End Class
