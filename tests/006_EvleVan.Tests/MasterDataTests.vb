' Drives the master-data screens through their own controls and then checks the rows they wrote,
' often reopening a screen to confirm it reads the saved values back. Each test makes its names
' unique with Tag, seeds rows with direct SQL through Exec, acts on the form with Edit and Press,
' and asserts through Scalar queries. Dialog answers are queued with Answer or OpenFile before the
' Press that raises the dialog.
Imports System.Drawing
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

' Products, objects, sections, floor-plan layouts and energy meters, as 017's menus open them.
Public Class MasterDataTests
    Public Sub New()
        Start()
    End Sub

    ''' <summary>
    ''' Gives "EvleTest" plus the first six hex digits of a new GUID, so every run gets fresh names
    ''' that share one recognisable prefix.
    ''' </summary>
    Private Shared Function Tag() As String
        Return "EvleTest" & Guid.NewGuid().ToString("N").Substring(0, 6)
    End Function

    ''' <summary>
    ''' Scans data rows 1 to Count-1, skipping row 0, and returns the first whose cell text in the
    ''' named column equals the value; First throws when no row matches, which fails the test.
    ''' </summary>
    Private Shared Function RowOf(grid As C1.Win.C1FlexGrid.C1FlexGrid, col As String, value As String) As Integer
        Return Enumerable.Range(1, grid.Rows.Count - 1).First(Function(r) CStr(grid(r, col)) = value)
    End Function

    <Fact>
    Public Sub NewProductIsSavedWithItsTranslations()
        Dim name = Tag()
        Dim f = Open(New frmProducts)
        ' The last grid row is the one the screen keeps for entering a new product.
        Dim row = f.vsProducts.Rows.Count - 1
        Edit(f.vsProducts, row, "flddescription", name)
        Edit(f.vsProducts, row, "fldarticlenr", "A-" & name)
        ' ToString uses the current culture, so the price is typed with the decimal separator the
        ' grid parses.
        Edit(f.vsProducts, row, "flddefaultprice", (9.95).ToString())
        Press(f.btSave)
        f.Close()
        Assert.Equal("A-" & name, Scalar("select fldarticlenr from tblproducts where flddescription = '" & name & "'"))
        Assert.Equal(9.95D, CDec(Scalar("select flddefaultprice from tblproducts where flddescription = '" & name & "'")))
        ' The test expects the French description to be filled with the typed description when no
        ' translation is entered.
        Assert.Equal(name, Scalar("select flddescfr from tblproducts where flddescription = '" & name & "'"))
        f = Open(New frmProducts)
        Assert.Equal("A-" & name, CStr(f.vsProducts(RowOf(f.vsProducts, "flddescription", name), "fldarticlenr")))
        f.Close()
    End Sub

    <Fact>
    Public Sub ObjectsAreRenamedAddedAndPutInASection()
        Start()
        Dim name = Tag()
        Dim section = Exec("insert into tblsections (fldsectionname,fldsort) values ('" & name & "',99)")
        ' Passing 0 as the id lets MySQL's auto-increment assign one; the value Exec returns is
        ' used as that id.
        Dim id = Exec("insert into tblobjects (fldobjectid,fldobjectname,fldsort,fldobjectsize) values (0,'" & name & " 1',999,80)")
        ' A layout name is unique (frmLayout refuses a repeat); repeats other tests left are told apart.
        Exec("update tbllayouts l join (select fldlayoutname n from tbllayouts group by n having count(*) > 1) d on l.fldlayoutname = d.n set l.fldlayoutname = concat(n, ' ', fldlayoutid)")
        Dim f = Open(New frmobjects)
        ' The section link is later looked up under this same year, 2023.
        f.cbYear.SelectedItem = 2023
        Dim row = RowOf(f.vs, "fldobjectid", CStr(id))
        Assert.Equal("80", f.vs.GetDataDisplay(row, "fldobjectsize"))
        Edit(f.vs, row, "fldobjectname", name & " A")
        ' The section is set by name straight into the cell, without Edit; the save must store the
        ' id of the section inserted above.
        f.vs(row, "fldsectionname") = name
        Press(f.mnBtNew)
        Edit(f.vs, f.vs.Rows.Count - 1, "fldobjectname", name & " B")
        Press(f.mnbtSave)
        f.Close()
        Assert.Equal(name & " A", Scalar("select fldobjectname from tblobjects where fldobjectid = " & id))
        Assert.Equal(section, CLng(Scalar("select fldsectionid from tblobjectsections where fldyear = 2023 and fldobjectid = " & id)))
        ' Exactly one non-deleted object named B is expected, so the new row must be saved once.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblobjects where flddeleted = 0 and fldobjectname = '" & name & " B'")))
    End Sub

    <Fact>
    Public Sub ObjectsAreSavedWithADecimalPriceTyped()
        Dim name = Tag()
        Dim id = Exec("insert into tblobjects (fldobjectid,fldobjectname,fldsort) values (0,'" & name & "',999)")
        Dim f = Open(New frmobjects)
        Dim row = RowOf(f.vs, "fldobjectid", CStr(id))
        Edit(f.vs, row, "fld1P", (12.5).ToString()) ' shown with the culture's decimal comma
        Edit(f.vs, row, "fldobjectname", name & " A")
        Press(f.mnbtSave)
        f.Close()
        Assert.Equal(name & " A", Scalar("select fldobjectname from tblobjects where fldobjectid = " & id))
        ' Typed as 12.5, the price is expected back as 13, a whole number.
        Assert.Equal(13, CInt(Scalar("select fld1p from tblobjects where fldobjectid = " & id)))
    End Sub

    <Fact>
    Public Sub SectionIsAddedAndDeleted()
        Dim name = Tag()
        Dim f = Open(New frmsections)
        Press(f.mnbtNew)
        Edit(f.vs, f.vs.Rows.Count - 1, 1, name)
        Press(f.mnbtsave)
        Dim id = CLng(Scalar("select fldsectionid from tblsections where fldsectionname = '" & name & "'"))
        Assert.True(id > 0)
        ' The new section is made the current row, since Delete acts on the current row.
        f.vs.Row = f.vs.Rows.Count - 1
        ' The Yes answer is queued before Delete so the confirmation it raises is accepted.
        Answer(Press("Yes"))
        Press(f.mnbtDelete)
        Press(f.mnbtsave)
        f.Close()
        Assert.Null(Scalar("select fldsectionid from tblsections where fldsectionid = " & id))
    End Sub

    <Fact>
    Public Sub LayoutIsStoredWithItsImage()
        Start()
        Dim name = Tag()
        Dim file = IO.Path.Combine(Files, name & ".png")
        Using bm As New Bitmap(40, 30)
            ' A flat fill lets a pixel read after loading prove the stored image is the one shown.
            Graphics.FromImage(bm).Clear(Color.SeaGreen)
            bm.Save(file, Imaging.ImageFormat.Png)
        End Using
        Dim f = Open(New frmLayout)
        f.OpenFileDialog1.InitialDirectory = Files
        ' Handles the name prompt by typing the test name into its first text box and pressing OK.
        Answer(Sub(d)
                   d.Controls.OfType(Of TextBox)().First().Text = name
                   Ui.Press(Ui.All(d).OfType(Of Button)().First(Function(b) b.Text = "OK"))
               End Sub)
        OpenFile(file)
        Press(f.ToolStripButton1)
        ' The stored blob must match the file's bytes exactly.
        Assert.Equal(IO.File.ReadAllBytes(file), CType(Scalar("select fldpicturedata from tbllayouts where fldlayoutname = '" & name & "'"), Byte()))
        Assert.NotNull(f.pblayout.Image)
        ' Pixel (5,5) lies inside the 40 by 30 bitmap, so it must carry the fill colour.
        Assert.Equal(Color.SeaGreen.ToArgb, CType(f.pblayout.Image, Bitmap).GetPixel(5, 5).ToArgb)
        f.Close()
    End Sub

    <Fact>
    Public Sub EnergyMeterAndReadingAreSaved()
        Start()
        Dim name = Tag()
        Dim id = Exec("insert into tblobjects (fldobjectid,fldobjectname,fldsort) values (0,'" & name & "',999)")
        ' The old value is kept and restored in Finally, so forcing 1 here does not leak into
        ' other tests.
        Dim keep = ST2(S2.enEnergyElectricityUsed)
        ST2(S2.enEnergyElectricityUsed) = 1
        Try
            Dim f As New frmEnergy
            Dim cn = New clMySQL().open()
            ' The form is loaded over an open connection before it is shown; the connection is
            ' closed once values are in.
            f.LoadValues(cn)
            cn.Close()
            Open(f)
            Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(r) f.vs(r, "object").ToString() = name)
            Edit(f.vs, row, "fldnumber", "M-" & name)
            Edit(f.vs, row, "fldvalue", "1234")
            Press(f.btSave)
            f.Close()
            Assert.Equal("M-" & name, Scalar("select fldnumber from tblenergysettings where fldtype = 1 and fldobjectid = " & id))
            Assert.Equal(1234D, CDec(Scalar("select fldvalue from tblenergydata where fldtype = 1 and fldobjectid = " & id)))
            ' A fresh form, loaded the same way, proves the number and reading come back from the
            ' database rather than from the first form.
            f = New frmEnergy
            cn = New clMySQL().open()
            f.LoadValues(cn)
            cn.Close()
            Open(f)
            row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(r) f.vs(r, "object").ToString() = name)
            Assert.Equal(1234D, CDec(f.vs(row, "fldvalue")))
            Assert.Equal("M-" & name, f.vs.GetDataDisplay(row, "fldnumber"))
            f.Close()
        Finally
            ST2(S2.enEnergyElectricityUsed) = keep
        End Try
    End Sub
End Class
