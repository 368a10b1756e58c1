' Drives the general settings screen and the company, country and SSH setup screens, checking what
' each save writes to the settings tables and what a reopened screen shows. The tests change
' shared in-memory settings (ST1, ST2, ST3) and stored rows, so each one records old values first
' and puts them back at the end, in memory and in the table, or by saving the screen again.
' Settings prepares the invoice groups, opens and loads the screen, and fails at once if loading
' logged errors.
Imports JalveRix
Imports JalveRix.clGlobal
Imports System.Drawing
Imports Xunit

' Instellingen -> Algemene instellingen (frmCommonSettings), as 017's menu opens it.
Public Class SettingsTests
    Public Sub New()
        Start()
    End Sub

    Private Shared Function Settings() As frmCommonSettings
        ' The screen lists the invoice groups by number 1, 2, ... as it saves them; gaps other
        ' tests left (a deleted group) are filled.
        For i = 1 To CInt(Scalar("select ifnull(max(fldid),0) from tblinvoicegroup"))
            ' insert ignore leaves existing groups untouched and only adds missing numbers; with
            ' an empty table the upper bound is 0 and nothing is inserted.
            Exec("insert ignore into tblinvoicegroup (fldid,fldgroup) values (" & i & ",'EvleTest')")
        Next
        Dim f = Open(New frmCommonSettings)
        f.LoadSettings()
        ' Errors logged while loading fail the test here, before any setting is changed.
        Assert.Empty(Errors)
        Return f
    End Function


    <Fact>
    Public Sub GeneralSettingsAreSavedAndShownAgain()
        Start()
        Dim tag = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        ' The product and letter ids are later expected as the stored values of settings 83 and
        ' 220.
        Dim product = Exec("insert into tblproducts (fldproductid,flddescription,fldarticlenr,fldtype) values (0,'" & tag & "','E1',0)")
        Dim letter = Exec("insert into tbldefaultletters (fldletterid,fldlettername,fldlanguageid,fldcategoryid) values (0,'" & tag & "',255,0)")
        Dim file = IO.Path.Combine(Files, tag & ".txt")
        IO.File.WriteAllText(file, "bijlage")
        ' Item1 to Item6 hold, in this order, the six settings written back at the end of the
        ' test.
        Dim keep = (ST1(8), ST2(117), ST3(248), ST2(235), ST2(83), ST2(220))

        Dim f = Settings()
        ' Inverting the kept value guarantees the save has something to change.
        f.chkSendBlindCopy.Checked = Not keep.Item1
        f.nupPayTerm1.Value = 17
        f.txtReplyto.Text = tag & "@example.org"
        Dim colour = f.btInternetText1.BackColor
        ' Entry 4 is picked when the button is already red and entry 5 otherwise, so the pick can
        ' differ from the current colour, which the next assertion checks.
        PickColor(If(colour = Color.Red, 4, 5)) : Press(f.btInternetText1)
        Assert.NotEqual(colour, f.btInternetText1.BackColor)
        ' The new colour is kept to compare with what the reopened screen shows.
        colour = f.btInternetText1.BackColor
        PickProduct(tag) : Press(f.Button2)
        PickDocument(tag) : Press(f.btMaildocNL)
        f.OpenFileDialog1.InitialDirectory = Files
        ' The attachment file, holding the text "bijlage", is queued for the open-file dialog
        ' before the button that shows it.
        OpenFile(file) : Press(f.btAddAtt3)
        ' Boxes runs the save while collecting the message boxes it raises.
        Boxes(Sub() Press(f.mnbtSave))
        f.Close()

        Assert.Equal(product, CLng(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 83")))
        Assert.Equal(letter, CLng(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 220")))
        ' The attachment is expected as stored bytes in picture slot 8, decoded here as UTF-8.
        Assert.Equal("bijlage", System.Text.Encoding.UTF8.GetString(Scalar("select fldpicture from tblpictures where fldpictureid = 8")))
        ' Reloading the settings from the database before reopening makes the screen show stored
        ' values, not the ones left in memory.
        Host.LoadSettings()
        f = Settings()
        Assert.Equal(Not keep.Item1, f.chkSendBlindCopy.Checked)
        Assert.Equal(17D, f.nupPayTerm1.Value)
        Assert.Equal(tag & "@example.org", f.txtReplyto.Text)
        Assert.Equal(tag, f.txtDiscountProduct.Text)
        Assert.Equal(tag, f.txtMailDocNL.Text)
        Assert.Equal(tag & ".txt", f.txtAtt3.Text)
        Assert.Equal(colour.ToArgb, f.btInternetText1.BackColor.ToArgb)
        Press(f.btDeleteAtt3)
        ' Deleting the attachment clears its file name at once, with no save pressed.
        Assert.Null(Scalar("select fldfilename from tblpictures where fldpictureid = 8"))

        ' The form's other settings went back unchanged; these are put back as they were.
        ST1(8) = keep.Item1 : ST2(117) = keep.Item2 : ST3(248) = keep.Item3 : ST2(235) = keep.Item4 : ST2(83) = keep.Item5 : ST2(220) = keep.Item6
        f.Close()
        ' Saving a freshly loaded screen writes the restored in-memory values back through the
        ' screen's own save.
        f = Settings()
        Boxes(Sub() Press(f.mnbtSave))
        f.Close()
    End Sub

    <Fact>
    Public Sub CancelledStatusColourChangesNothing()
        Dim f = Settings()
        ' The setting number is the second ";"-separated part of the button's Tag; a Tag such as
        ' "x;57" gives setting 57.
        Dim setting = CInt(Split(f.btProspect.Tag, ";")(1))
        Dim colour = f.btProspect.BackColor, keep = ST2(setting)
        ' The dialog is preset to a colour other than the current one, so only the Cancel press
        ' can leave the colour unchanged.
        f.ColorDialog1.Color = If(colour.ToArgb = Color.Red.ToArgb, Color.Blue, Color.Red)
        WhenShown("DialogForm", Function(d)
                                    Ui.Press(d.Controls.OfType(Of Button)().First(Function(b) b.Text = "Cancel"))
                                    Return True
                                End Function)
        Press(f.btProspect)
        f.Close()
        Assert.Equal(colour, f.btProspect.BackColor)
        Assert.Equal(keep, ST2(setting))
    End Sub

    <Fact>
    Public Sub WebLayoutWidthIsSaved()
        Dim keep = ST2(238)
        ' Choosing 460 when 450 is stored, and 450 otherwise, makes the save always change the
        ' value.
        Dim width = If(CInt(keep) = 450, "460", "450")
        Try
            Dim f = Settings()
            f.cbLayoutWidth.SelectedItem = width
            Boxes(Sub() Press(f.mnbtSave))
            f.Close()
            Assert.Equal(CInt(width), CInt(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 238")))
        Finally
            ' The old width is restored both in memory and in the stored row.
            ST2(238) = keep
            Exec("replace into tblsettings2 (fldid,fldterminal,fldvalue) values (238,0," & CInt(keep) & ")")
        End Try
    End Sub

    <Fact>
    Public Sub SettingsThatSharedASlotAreSavedApart()
        Dim keep = (ST1(245), ST1(246), ST1(232), ST1(338))
        Try
            Dim f = Settings()
            f.chkTransCalc.Checked = True
            f.chkNotranslationEnergy.Checked = False
            ST1(S1.en3CX) = False : f.chkPlanningPerYear.Checked = True
            Boxes(Sub() Press(f.mnbtSave))
            f.Close()
            ' Each box is expected in its own row: 245 and 338 set, 246 and 232 cleared.
            Assert.Equal(1, CInt(Scalar("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = 245")))
            Assert.Equal(0, CInt(Scalar("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = 246")))
            Assert.Equal(0, CInt(Scalar("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = 232")))
            Assert.Equal(1, CInt(Scalar("select fldvalue from tblsettings1 where fldterminal = 0 and fldid = 338")))
        Finally
            ST1(245) = keep.Item1 : ST1(246) = keep.Item2 : ST1(232) = keep.Item3 : ST1(338) = keep.Item4
            ' One replace writes all four original values back as 1 or 0.
            Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (245,0," & If(keep.Item1, 1, 0) & "),(246,0," & If(keep.Item2, 1, 0) & "),(232,0," & If(keep.Item3, 1, 0) & "),(338,0," & If(keep.Item4, 1, 0) & ")")
        End Try
    End Sub

    <Fact>
    Public Sub CampingCareKeyEditedOnItsTabIsSaved()
        Dim keep = ST3(227)
        Dim key = "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
        Try
            Dim f = Settings()
            f.txtccPrivateKey.Text = key
            Boxes(Sub() Press(f.mnbtSave))
            ' The key is saved twice and must still be stored after the second save.
            Boxes(Sub() Press(f.mnbtSave))
            f.Close()
            Assert.Equal(key, Scalar("select fldvalue from tblsettings3 where fldterminal = 0 and fldid = 227"))
        Finally
            ST3(227) = keep
            ' Concatenating "" turns a Nothing value into an empty string, and single quotes are
            ' doubled so the SQL literal stays valid.
            Exec("replace into tblsettings3 (fldid,fldterminal,fldvalue) values (227,0,'" & (keep & "").Replace("'", "''") & "')")
        End Try
    End Sub
End Class

' Company data, countries and the SSH tunnel (Instellingen menu of 017).
Public Class SetupTests
    Public Sub New()
        Start()
    End Sub

    <Fact>
    Public Sub CompanyDataIsSaved()
        Dim f = Open(New frmSociety)
        Dim keep = ST3(6)
        ' Row 4, column 1 of the setup grid holds setting 6; the reopened screen is checked in the
        ' same cell.
        Edit(f.vsSetup, 4, 1, "EvleTest Brugge")
        Press(f.mnubtnSave)
        f.Close()
        Assert.Equal("EvleTest Brugge", Scalar("select fldvalue from tblsettings3 where fldterminal = 0 and fldid = 6"))
        f = Open(New frmSociety)
        Assert.Equal("EvleTest Brugge", f.vsSetup.GetDataDisplay(4, 1))
        ' The value found before the test is put back through the screen; an empty one is written
        ' as a single space.
        Edit(f.vsSetup, 4, 1, If(keep = "", " ", keep))
        Press(f.mnubtnSave)
        f.Close()
    End Sub

    <Fact>
    Public Sub CountryIsRenamed()
        Start()
        ' replace inserts country 991 or overwrites it, so the test starts from the same row
        ' whatever earlier runs left.
        Exec("replace into tblcountry (fldcountry,fldshortname,fldiso,flddescription,fldused,fldnis,fldsort,flddefaultlanguage) values (991,'ET','ET','EvleTest land',1,'991',0,0)")
        Dim f = Open(New frmCountry)
        ' The country number is matched as text in column 1.
        Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(r) CStr(f.vs(r, 1)) = "991")
        Edit(f.vs, row, "flddescription", "EvleTest Landia")
        ' Saving reloads the settings, which JalveRix's reservation check takes for a first start.
        Exec("replace into tblsettings1 (fldid,fldterminal,fldvalue) values (191,0,0)")
        Dialogs.Boxes(Sub() Press(f.btSave))
        f.Close()
        Assert.Equal("EvleTest Landia", Scalar("select flddescription from tblcountry where fldcountry = 991"))
        Assert.Equal(1, CInt(Scalar("select fldused from tblcountry where fldcountry = 991")))
    End Sub

    <Fact>
    Public Sub SshSettingsAreSavedAndReadBack()
        Dim f = Open(New frmSSHconnection)
        f.chkSSH.Checked = True
        f.pnSSHServerPort.Value = 2222
        f.txtSSHserveradress.Text = "ssh.example.org"
        ' Exactly one message box is expected when OK is pressed.
        Assert.Single(Dialogs.Boxes(Sub() Press(f.btok)))
        ' These values are looked up for the current terminal rather than terminal 0.
        Assert.Equal(2222, CInt(Scalar("select fldvalue from tblsettings2 where fldid = 272 and fldterminal = " & intTerminal)))
        Assert.Equal("ssh.example.org", Scalar("select fldvalue from tblsettings3 where fldid = 205 and fldterminal = " & intTerminal))
        ' The connection file is read and decrypted to check that the port was written there too.
        Dim pdn = New clCommon().Decrypt(IO.File.ReadAllText(PRESYSFOLDER & "last_presys_connection.pdn"))
        Assert.Contains("ssh_serverport:2222", pdn)
        f = Open(New frmSSHconnection)
        Assert.Equal(2222D, f.pnSSHServerPort.Value)
        ' SSH is switched off and saved again, so later tests run without the tunnel.
        f.chkSSH.Checked = False
        Dialogs.Boxes(Sub() Press(f.btok))
    End Sub
End Class
