' Runs the report forms through their own buttons and checks what they produce: the NIS export
' file, the NIS preview read back as PDF text, the reservation lists per postcode and per country,
' the statistics print and preview, and the person count saved as an Excel sheet. Each test opens
' a form with Open, sets its controls, and runs the click that starts the report inside Boxes. The
' tests either expect Boxes to return nothing or compare its result with message texts. Output is
' then read back from disk, from the preview MDI child or from the form's rows. Tests that insert
' rows remove them in a Finally block, so the other tests still see the shared data they expect.
Imports System.IO
Imports System.Windows.Forms
Imports JalveRix
Imports Xunit

' NIS report, geographic lists, and printing, preview and Excel of the statistics.
Public Class ReportTests
    ''' <summary>
    ''' Runs the NIS report for one fixed month. Index 4 of cbmonth is the fifth entry, which is why
    ''' the exported file is named NIS_2012_5.csv. The electronic flag chooses between writing that
    ''' file and opening a preview, and the helper returns what Boxes captured during the OK click.
    ''' </summary>
    Private Shared Function Nis(electronic As Boolean) As List(Of String)
        Dim f = Open(Of frmNIS)()
        f.cbyear.Text = "2012"
        f.cbmonth.SelectedIndex = 4
        f.chkElectronisch.Checked = electronic
        Return Boxes(Sub() f.btok.PerformClick())
    End Function

    <Fact>
    Public Sub NisFileHoldsTheMonthsDepartures()
        ' The file is deleted first, so the read at the end can only see what this run wrote and
        ' not a file left by an earlier run.
        Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), clGlobal.ST3(116), "NIS_2012_5.csv")
        If IO.File.Exists(file) Then IO.File.Delete(file)
        Dim msgs = Nis(True)
        Assert.Equal("NIS: Bestand geschreven!" & vbCrLf & file, Assert.Single(msgs))
        ' The day stay of 2-5 May 2012 (4 persons, 1 object); year contracts stay out (ST1(46) off).
        Assert.Equal("BE;1;05/05/2012;3;4;1" & vbCrLf, IO.File.ReadAllText(file))
    End Sub

    <Fact>
    Public Sub NisFileCountsAStayInTwoInvoiceGroupsOnce()
        ' Exec's return value is used as the new row's id, so the group, then the object in that
        ' group, then the links can be chained together.
        Dim g = Exec("insert into tblinvoicegroup (fldgroup) values ('CytaNoTest')")
        Dim o = Exec("insert into tblobjects (fldobjectname,fldnis,fldgroupid) values ('CytaNoTest 3',1," & g & ")")
        ' Attaches the new object to every tagged reservation that begins on that day, so the same
        ' stay now sits under objects of two invoice groups.
        Exec("insert into tblreservationobjects (fldreservationid,fldobjectid) select fldreservationid," & o & " from tblreservation where fldextratext = 'CytaNoTest' and fldbegindate = '2012-05-02'")
        Try
            Dim file = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.MyDocuments), clGlobal.ST3(116), "NIS_2012_5.csv")
            If IO.File.Exists(file) Then IO.File.Delete(file)
            Nis(True)
            ' Compared with the single-group file, only the last field changes, from 1 to 2
            ' objects. The persons stay at 4 instead of doubling to 8, which is what counting the
            ' stay once means.
            Assert.Equal("BE;1;05/05/2012;3;4;2" & vbCrLf, IO.File.ReadAllText(file))
        Finally
            ' Rows are removed in the reverse of their insert order, so no remaining row points at
            ' the deleted object or group, and the cleanup also runs when an assertion fails.
            Exec("delete from tblreservationobjects where fldobjectid = " & o)
            Exec("delete from tblobjects where fldobjectid = " & o)
            Exec("delete from tblinvoicegroup where fldid = " & g)
        End Try
    End Sub

    <Fact>
    Public Sub NisFormIsPrintedInThePreview()
        ' With the electronic box off, no message is shown and the report goes to a preview
        ' instead of a file.
        Assert.Empty(Nis(False))
        ' Single fails if a preview from another test is still open, so exactly one preview window
        ' must exist at this point.
        Dim pv = CType(clGlobal.Mainform, Form).MdiChildren.OfType(Of frmPreview)().Single()
        Dim pdf = pv.SaveAsPDF(Now.Ticks, False)
        ' pdftotext given '-' writes the extracted text to standard output, which is read here;
        ' the path is quoted in case it contains spaces.
        Dim text = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False}).StandardOutput.ReadToEnd()
        ' The heading uses the Dutch name of the fifth month, which matches the index chosen in
        ' the helper.
        Assert.Contains("N.I.S. Mei 2012", text)
        Assert.Contains("BE", text)
    End Sub

    <Fact>
    Public Sub ReservationsPerPostcodeAndPerCountry()
        Dim f = Open(Of frmGeoGraph)()
        ' The handler is registered before the search click, because the search dialog opens
        ' during that click.
        OnDialog("frmGeoGraphSearch", Sub(d)
                                          Dim s = CType(d, frmGeoGraphSearch)
                                          s.dtBegindate.Value = #1/1/2011# : s.dtEndDate.Value = #12/31/2011#
                                          For i = 0 To s.lstcountry.Items.Count - 1
                                              ' Leaves only the countries whose ISO code is BE
                                              ' checked and unchecks all the others.
                                              s.lstcountry.SetItemChecked(i, CType(s.lstcountry.Items(i), clsLibrary.lstCountry).GetISO = "BE")
                                          Next
                                          For i = 0 To s.lstCriteria.Items.Count - 1
                                              ' Every criterion is cleared so that none of them
                                              ' narrows the search.
                                              s.lstCriteria.SetItemChecked(i, False)
                                          Next
                                          s.RadioButton1.Checked = True
                                          s.btok.PerformClick()
                                      End Sub)
        Assert.Empty(Boxes(Sub() f.btSearch.PerformClick()))
        ' Row 0 is the header, so rows 1 to Count-1 are read. Node rows are skipped, and
        ' ToDictionary would throw if a postcode appeared twice among the remaining rows.
        Dim rows = Enumerable.Range(1, f.vs.Rows.Count - 1).Where(Function(r) Not f.vs.Rows(r).IsNode).ToDictionary(Function(r) CStr(f.vs(r, "zipcode")), Function(r) CLng(f.vs(r, "qty")))
        ' Postcodes are grouped by their first digit: two reservations fall under 8xxx and one
        ' under 9xxx.
        Assert.Equal(2L, rows("8xxx"))
        Assert.Equal(1L, rows("9xxx"))

        Dim c = Open(Of frmGeoGraphCountry)()
        Dim be = c.lstC.Items.Cast(Of clsLibrary.lstCountry)().First(Function(x) x.GetISO = "BE")
        ' The country is checked first; assigning SelectedItem afterwards is the step that fills
        ' the table, inside Boxes.
        c.lstC.SetItemChecked(c.lstC.Items.IndexOf(be), True)
        Assert.Empty(Boxes(Sub() c.lstC.SelectedItem = be))
        Assert.Equal("BE", c.vs(1, 0))
        ' Columns are looked up by their year header: the BE row holds 3 for 2011 and 1 for 2012.
        Assert.Equal({3L, 1L}, {CLng(c.vs(1, Col(c.vs, "2011"))), CLng(c.vs(1, Col(c.vs, "2012")))})
    End Sub

    <Fact>
    Public Sub AverageAgePerPostcodeLeavesOutOtherCountries()
        ' ifnull turns a missing NL row into 0 instead of null, so the insert below still receives
        ' a value.
        Dim nl = Scalar("select ifnull(max(fldcountry),0) from tblcountry where fldiso = 'NL'")
        Dim c = Exec("insert into tblcustomerids (fldcustomerid,fldcreatedate,fldcountry) values (0,'2011-01-01'," & nl & ")")
        ' Postcode 8500 would fall under 8xxx, and the birth year makes this customer much
        ' younger, so only the country filter keeps this contact out of that row's average.
        Exec("insert into tblcustomercontacts (fldcustomerid,fldindex,fldname,fldfirstname1,fldzipcode,fldbirthdate) values (" & c & ",0,'CytaNoTest Dekker','','8500','2001-06-01')")
        Dim r = Exec("insert into tblreservation (fldcustomer,fldtype,fldyear,fldbegindate,fldenddate,fldmakedate,fldadults,fldextratext) values (" & c & ",1,2011,'2011-06-01','2011-06-03','2011-01-05',2,'CytaNoTest')")
        Try
            Dim f = Open(Of frmGeoGraph)()
            OnDialog("frmGeoGraphSearch", Sub(d)
                                              Dim s = CType(d, frmGeoGraphSearch)
                                              s.dtBegindate.Value = #1/1/2011# : s.dtEndDate.Value = #12/31/2011#
                                              For i = 0 To s.lstcountry.Items.Count - 1
                                                  s.lstcountry.SetItemChecked(i, CType(s.lstcountry.Items(i), clsLibrary.lstCountry).GetISO = "BE")
                                              Next
                                              For i = 0 To s.lstCriteria.Items.Count - 1
                                                  s.lstCriteria.SetItemChecked(i, False)
                                              Next
                                              s.chkAverageAge.Checked = True
                                              s.RadioButton1.Checked = True
                                              s.btok.PerformClick()
                                          End Sub)
            Assert.Empty(Boxes(Sub() f.btSearch.PerformClick()))
            ' Takes the first non-node 8xxx row. The expected age is computed by MySQL from now()
            ' with 365-day years, so it moves with the clock just as the screen's value does, and
            ' the two are compared to three decimals.
            Dim row = Enumerable.Range(1, f.vs.Rows.Count - 1).First(Function(x) Not f.vs.Rows(x).IsNode AndAlso CStr(f.vs(x, "zipcode")) = "8xxx")
            ' Only the Belgian customer of 8xxx, born on 1 June 1971.
            Assert.Equal(CDbl(Scalar("select datediff(now(),'1971-06-01')/365")), CDbl(f.vs(row, "AverageAge")), 3)
        Finally
            Exec("delete from tblreservation where fldreservationid = " & r)
            Exec("delete from tblcustomercontacts where fldcustomerid = " & c)
            Exec("delete from tblcustomerids where fldcustomerid = " & c)
        End Try
    End Sub
End Class

Public Class OutputTests
    ''' <summary>
    ''' Returns the text of a PDF by reading what pdftotext writes to standard output.
    ''' </summary>
    Private Shared Function PdfText(pdf As String) As String
        Return Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.RedirectStandardOutput = True, .UseShellExecute = False}).StandardOutput.ReadToEnd()
    End Function

    <Fact>
    Public Sub StatisticIsPreviewedAndPrinted()
        Dim f = Open(Of frmSReservation)()
        Only(f.btColumn, "2011", "2012")
        f.MaandToolStripMenuItem.PerformClick()
        ' Tab index 1 is printed into a preview; tab 0, the chart, goes to the printer later in
        ' this test.
        f.tbPages.SelectedIndex = 1
        Assert.Empty(Boxes(Sub() f.btPrint.PerformClick()))
        Dim pv = CType(clGlobal.Mainform, Form).MdiChildren.OfType(Of frmPreview)().Single()
        ' The header is read from the print parameters after the click.
        Assert.Equal("Aantal reserveringen", f.VS.PrintParameters.Header)
        Assert.True(pv.Visible)

        ' The chart tab goes to the printer (the PDF queue writes into ~/PDF).
        Dim dir = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "PDF")
        ' Set one second before now, so a file whose timestamp is coarsely rounded still counts as
        ' new.
        Dim before = Now.AddSeconds(-1)
        f.tbPages.SelectedIndex = 0
        Assert.Empty(Boxes(Sub() f.btPrint.PerformClick()))
        Dim pdf As String = Nothing
        ' Polls up to 100 times at 200 ms, about 20 seconds in all, for the first file in the
        ' folder written after that moment.
        For i = 1 To 100
            pdf = If(Directory.Exists(dir), Directory.GetFiles(dir).FirstOrDefault(Function(x) IO.File.GetLastWriteTime(x) > before), Nothing)
            If pdf IsNot Nothing Then Exit For
            Threading.Thread.Sleep(200)
        Next
        Assert.NotNull(pdf)
        ' A short wait so the print queue can finish writing the file before its text is read.
        Threading.Thread.Sleep(500)
        Assert.Contains("Aantal reserveringen", PdfText(pdf))
    End Sub

    <Fact>
    Public Sub PersonCountIsExportedToExcel()
        Dim f = Open(Of frmCountPersons)()
        ' Three days are selected, which gives the three rows checked below.
        f.mv.SelectionRange = New SelectionRange(#3/10/2011#, #3/12/2011#)
        ' Clearing and then setting the box makes its change happen inside Boxes, which fills the
        ' rows; each of the three rows totals 3.
        f.chkDEP.Checked = False
        Assert.Empty(Boxes(Sub() f.chkDEP.Checked = True))
        Assert.Equal({3L, 3L, 3L}, {CLng(f.vs(1, "total")), CLng(f.vs(2, "total")), CLng(f.vs(3, "total"))})
        ' Ticks make the temp file name unique for each run.
        Dim file = Path.Combine(Path.GetTempPath(), "cytano_" & Now.Ticks & ".xls")
        ' Called before the export click, which must write the workbook to exactly this path
        ' because the test reads it back from there.
        SaveAs(file)
        Assert.Empty(Boxes(Sub() f.ToolStripButton1.PerformClick()))
        Using st = IO.File.OpenRead(file)
            Dim sheet = New NPOI.HSSF.UserModel.HSSFWorkbook(st).GetSheetAt(0)
            ' Finds the column by its header text in row 0. Prefixing an empty string turns a
            ' missing cell's Nothing into an empty string, so the comparison does not fail.
            Dim c = Enumerable.Range(0, sheet.GetRow(0).LastCellNum).First(Function(i) "" & sheet.GetRow(0).GetCell(i)?.ToString() = "Volwassenen")
            ' Row 1 is the first data row; its adults cell must read 2.
            Assert.Equal("2", sheet.GetRow(1).GetCell(c).ToString())
        End Using
    End Sub
End Class
