' Checks start-up, logging on and logging off against the main window and tblconnections. The
' constructor only starts the program, so each test logs on itself. The refusal tests first log
' off and change one ST2 value. They then answer the log-on dialog through Answers and restore the
' value in Finally.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class StartTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub StartWithAConnectionLoadsSettingsAndLogsOn()
        Assert.Same(Main, CType(Mainform, Object))
        Assert.True(ST1(2), "settings")                      ' LoadSettings read tblsettings1
        Assert.Equal(Db, Database)
        Assert.True(UI(Function() CType(M(Main, "tmrConnection"), Timer).Enabled), "timer")
        Logon()
        ' The label shows the user name followed by two spaces and "(a)".
        Assert.Equal(User & "  (a)", UI(Function() Main.lblCurrentuser.Text))
        ' Exactly one connection row must exist for this machine and user.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblconnections where fldpc = '" & Environment.MachineName & "' and flduserid = " & CurrentUser)))
        Assert.True(UI(Function() CType(M(Main, "GegevensToolStripMenuItem"), ToolStripMenuItem).Enabled), "menus")
        Assert.True(UI(Function() CType(M(Main, "OnderhoudToolStripMenuItem"), ToolStripMenuItem).Available), "administrator")
    End Sub

    <Fact>
    Public Sub LogOffAndOnAgain()
        Logon()
        Click("AfmeldenToolStripMenuItem")
        ' Logging off replaces the name with asterisks, disables the data menus and deletes this
        ' machine's connection row.
        Assert.Equal("*****", UI(Function() Main.lblCurrentuser.Text))
        Assert.False(UI(Function() CType(M(Main, "GegevensToolStripMenuItem"), ToolStripMenuItem).Enabled))
        Assert.Equal(0L, CLng(Scalar("select count(*) from tblconnections where fldpc = '" & Environment.MachineName & "' and flduserid = " & CurrentUser)))
        Logon()
        ' StartsWith is used because the label carries a suffix after the name.
        Assert.StartsWith(User, UI(Function() Main.lblCurrentuser.Text))
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblconnections where fldpc = '" & Environment.MachineName & "' and flduserid = " & CurrentUser)))
    End Sub

    <Fact>
    Public Sub AWrongPasswordKeepsTheLogOnDialogOpen()
        Dim f As New Velsarix.LoginForm1
        UI(Sub()
               f.Show()
               f.txtUsername.Text = User : f.txtPassword.Text = "fout"
               ' PerformClick runs the OK handler on the shown form without a real mouse click.
               f.OK.PerformClick()
           End Sub)
        Assert.True(UI(Function() f.Visible))
        Assert.Equal("Gebruiker of wachtwoord is niet correct.", UI(Function() f.lblMessage.Text))
        UI(Sub() f.Close())
    End Sub

    <Fact>
    Public Sub TheConnectionLimitRefusesTheLogOn()
        Logon()
        Click("AfmeldenToolStripMenuItem")
        Dim limit = ST2(141)
        ' The limit is set to the number of rows already in tblconnections, counted after logging
        ' off; with 3 rows it becomes 3, and the log-on is then expected to be refused.
        ST2(141) = CLng(Scalar("select count(*) from tblconnections"))
        Try
            Answers.Clear()
            Answers.Reply(User & "|" & Password)
            Click("AanmeldenToolStripMenuItem")
            Assert.Equal("*****", UI(Function() Main.lblCurrentuser.Text))
            Assert.Contains(Answers.Seen, Function(s) s.Contains("teveel database connecties"))
        Finally
            ST2(141) = limit
        End Try
    End Sub

    <Fact>
    Public Sub TheVersionLicenceRefusesALaterVersion()
        Logon()
        Click("AfmeldenToolStripMenuItem")
        Dim licence = ST2(241)
        ' The stored value is derived from the version one below ProgramVersion, and the message
        ' is expected to name that version.
        ST2(241) = (ProgramVersion - 1) * 159
        Try
            Answers.Clear()
            Answers.Reply(User & "|" & Password)
            Click("AanmeldenToolStripMenuItem")
            Assert.Equal("*****", UI(Function() Main.lblCurrentuser.Text))
            Assert.Contains(Answers.Seen, Function(s) s.Contains("Uw licentie loopt tot versie " & (ProgramVersion - 1)))
        Finally
            ST2(241) = licence
        End Try
    End Sub
End Class
