' Each test opens a JalveRix screen as an MDI child of the shared main window and clicks its
' buttons with Press. Modal dialogs are answered by actions queued with Answer beforehand, and
' stored rows are checked with Scalar. Names and plates carry random suffixes. Tests that
' overwrite settings keep the old values and write them back to both the database and ST2/ST3 in a
' Finally block.
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' Users and rights, the number-plate cameras, the licence administration and the update check.
Public Class AdminTests
    ''' <summary>
    ''' xUnit builds a new instance for each test, but Start returns at once after its first run, so
    ''' set-up happens only once.
    ''' </summary>
    Public Sub New()
        Start()
    End Sub

    ''' <summary>
    ''' Six hex digits of a new GUID follow the EvleTest mark, for example EvleTest3fa9c1.
    ''' </summary>
    Private Shared Function Tag() As String
        Return "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>
    ''' The answer fills the first text box placed directly on the dialog, then presses the OK
    ''' button found at any depth.
    ''' </summary>
    Private Shared Function Typed(text As String) As Action(Of Form)
        Return Sub(d)
                   d.Controls.OfType(Of TextBox)().First().Text = text
                   Ui.Press(Ui.All(d).OfType(Of Button)().First(Function(b) b.Text = "OK"))
               End Sub
    End Function

    <Fact>
    Public Sub UserIsAddedWithRightsAndDeleted()
        Dim name = Tag()
        Dim f = Open(New frmUsers)
        ' The row is added as a user would type it. After saving, "Manager" must be stored as
        ' uf_Manager, with language 1 and the password exactly as entered.
        f.vs.Rows.Add(Nothing, name, "geheim", "", "Manager", "Frans", True, False, "EvleTest")
        Press(f.mnbtSave)
        Dim id = CLng(Scalar("select flduserid from tblusers where fldusername = '" & name & "'"))
        Assert.Equal(CInt(UserFunction.uf_Manager), CInt(Scalar("select fldfunction from tblusers where flduserid = " & id)))
        Assert.Equal(1, CInt(Scalar("select fldlanguage from tblusers where flduserid = " & id)))
        Assert.Equal("geheim", Scalar("select fldpassword from tblusers where flduserid = " & id))
        f.Close()

        f = Open(New frmUsers)
        Dim row = f.vs.Rows.Cast(Of DataGridViewRow)().First(Function(r) CStr(r.Cells("fldusername").Value) = name)
        row.Cells("fldfunction").Value = "Gebruiker"
        Press(f.mnbtSave)
        Assert.Equal(CInt(UserFunction.uf_User), CInt(Scalar("select fldfunction from tblusers where flduserid = " & id)))
        ' The current cell picks the row that Delete acts on, and btOK confirms. The user is
        ' flagged flddeleted = 1 rather than removed.
        f.vs.CurrentCell = row.Cells(1)
        Press(f.mnbtDelete)
        Press(f.btOK)
        Assert.Equal(1, CInt(Scalar("select flddeleted from tblusers where flduserid = " & id)))
    End Sub

    <Fact>
    Public Sub PlateCamerasAndAllowedPlatesAreSaved()
        Dim plate = "1-EVL-" & Guid.NewGuid().ToString("N").Substring(0, 3).ToUpper()
        ' The save overwrites settings 249 and 293, so both are kept here and restored in the
        ' Finally block.
        Dim keep = (ST3(249), ST2(293))
        Try
            Dim f = Open(New frmCarPlateRecognition)
            f.vsCamera(1, "description") = "Slagboom"
            f.vsCamera(1, "adress") = "127.0.0.1"
            f.vsCamera(1, "port") = "27040"
            f.vsCamera(1, "username") = "axis"
            f.vsCamera(1, "password") = "axispass"
            f.npArrival.Value = 3
            ' The answer is queued before the press because btAddDefaultProduct opens a modal
            ' input box. The timer types the plate inside that box's message loop.
            Answer(Typed(plate))
            Press(f.btAddDefaultProduct)
            Press(f.mnbtSave)
            Assert.Contains(plate, f.lstallowed.Items.Cast(Of Object)().Select(Function(o) CStr(o)))
            f.Close()
            ' The camera row is saved as one semicolon-joined value: description, address, port,
            ' user name and password.
            Assert.Equal("Slagboom;127.0.0.1;27040;axis;axispass", Scalar("select fldvalue from tblsettings3 where fldterminal = 0 and fldid = 249"))
            Assert.Equal(3, CInt(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 293")))
            Assert.Equal(1L, CLng(Scalar("select count(*) from tblglobalplates where fldplate = '" & plate & "'")))
        Finally
            Exec("delete from tblglobalplates where fldplate = '" & plate & "'")
            Exec("replace into tblsettings3 (fldid,fldterminal,fldvalue) values (249,0,'" & keep.Item1 & "')")
            Exec("replace into tblsettings2 (fldid,fldterminal,fldvalue) values (293,0," & keep.Item2 & ")")
            ST3(249) = keep.Item1 : ST2(293) = keep.Item2
        End Try
    End Sub

    <Fact>
    Public Sub LastAllowedPlateIsRemoved()
        Dim plate = "1-EVL-" & Guid.NewGuid().ToString("N").Substring(0, 3).ToUpper()
        Dim keep = (ST3(249), ST3(250))
        Exec("insert into tblglobalplates (fldplate) values ('" & plate & "')")
        Try
            Dim f = Open(New frmCarPlateRecognition)
            ' The list shrinks with each delete, so index 0 is the next entry each time until the
            ' list is empty.
            While f.lstAlways.Items.Count > 0
                f.lstAlways.SelectedIndex = 0
                Press(f.btDeletedefaultproduct)
            End While
            Press(f.mnbtSave)
            f.Close()
            Assert.Equal(0L, CLng(Scalar("select count(*) from tblglobalplates where fldplate = '" & plate & "'")))
        Finally
            Exec("delete from tblglobalplates where fldplate = '" & plate & "'")
            Exec("replace into tblsettings3 (fldid,fldterminal,fldvalue) values (249,0,'" & keep.Item1 & "'),(250,0,'" & keep.Item2 & "')")
            ST3(249) = keep.Item1 : ST3(250) = keep.Item2
        End Try
    End Sub

    <Fact>
    Public Sub LicenceIsCreatedAndItsItemsSaved()
        Dim name = Tag()
        Dim f = Open(New frmLicence)
        ' Three dialogs are answered in order: the database name is typed, then Yes is pressed,
        ' then OK.
        Answer(Typed(name), Press("Yes"), Press("OK"))
        Press(f.ToolStripButton1)
        Dim id = CLng(Scalar("select fldid from presys_connections.presys where flddatabase = '" & name & "'"))
        ' The stored uuid must be 36 characters, the length of a hyphenated GUID.
        Assert.Equal(36, CStr(Scalar("select flduuid from presys_connections.presys where fldid = " & id)).Length)
        f.Close()

        f = Open(New frmLicence)
        f.lstDB.SelectedItem = f.lstDB.Items.Cast(Of clsLibrary.lstItem)().First(Function(i) i.GetID = id)
        f.numconnecties.Value = 5
        f.item2.Checked = True
        ' numconnecties must be stored as item 1 with value 5, and the ticked item2 as item 2 with
        ' value 1. Boxes closes the message boxes the save raises.
        Dialogs.Boxes(Sub() Press(f.btSave))
        Assert.Equal(5D, CDec(Scalar("select fldvalue from presys_connections.licences where flditem = 1 and fldid = " & id)))
        Assert.Equal(1D, CDec(Scalar("select fldvalue from presys_connections.licences where flditem = 2 and fldid = " & id)))
        f.Close()
    End Sub

    <Fact>
    Public Sub DatabaseIsConvertedToTheProgramsVersion()
        ' Setting the stored version to 0 gives frmConvert an upgrade to run. Afterwards row 1
        ' must hold DBversion and the label must name it.
        Exec("replace into tblsettings2 (fldid,fldterminal,fldvalue) values (1,0,0)")
        Dim f = Open(New frmConvert)
        Press(f.btConvert)
        Assert.Equal(DBversion, CInt(Scalar("select fldvalue from tblsettings2 where fldterminal = 0 and fldid = 1")))
        Assert.Contains("versie " & DBversion, f.lblInfo.Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub UpdateIsRefusedWithoutALicence()
        Dim keep = ST3(108)
        ' A random key in ST3(108) makes validation fail. The refusal box must quote that key, and
        ' btOK must stay enabled.
        ST3(108) = Guid.NewGuid().ToString()
        Try
            Assert.False(New clLicence().ValidateLicence("geen-sleutel"))
            Dim f = Open(New frmUpdate)
            Dim boxes = Dialogs.Boxes(Sub() Press(f.btOK))
            Assert.Contains(boxes, Function(b) b.Contains("De ingegeven licentie is niet correct.") And b.Contains(ST3(108)))
            Assert.True(f.btOK.Enabled)
            f.Close()
        Finally
            ST3(108) = keep
        End Try
    End Sub
End Class
