' Produces the monthly NIS guest statistics for reservations that end in a chosen month. The
' output is either semicolon-separated CSV text or a printed A4 form shown in a preview. The OK
' button passes the selected month and year to eNIS for file output or to NIS for the printed
' form. eNIS walks the invoice groups and runs one query per group, then writes one file per group
' or a single combined file depending on ST1(330). NIS runs one query for all groups, draws each
' page's header and two empty frames through NISPage and NISkader, and fills the frame rows with
' PrintLine.
Imports ADODB
Imports JalveRix.clsLibrary
Imports JalveRix

Public Class frmNIS
    ''' <summary>
    ''' Shared helper that opens and closes the ADODB connections and reports every exception caught
    ''' in this form.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Shared helper used for toolbar merging, choosing the download folder in VIRTUAL mode and
    ''' saving the CSV text.
    ''' </summary>
    Dim cm As New clCommon

    ''' <summary>
    ''' Builds CSV rows one invoice group at a time. The month window is half-open on fldenddate:
    ''' for month 3 of 2014 it takes end dates from 2014-03-01 up to but not including 2014-04-01.
    ''' sdata collects the rows and sDone the reservation IDs already written.
    ''' </summary>
    Private Sub eNIS(ByVal lmonth As Integer, ByVal lYear As Integer)
        '01072013 added aparthotel
        Dim mySQLconnection As ADODB.Connection = Nothing
        Try
            Dim sdata As String = ""
            Dim sDone As New List(Of String)
            ' One connection serves both the group recordset and each group's reservation
            ' recordset, and the Finally block closes it.
            mySQLconnection = mysql.open()

            'first do groups 
            Dim sSQL As String = "select fldid,fldgroup from tblinvoicegroup order by fldid;"
            Dim rsg As New ADODB.Recordset
            ' The group recordset stays open while each group's reservation recordset is opened on
            ' the same connection inside the loop.
            rsg.Open(sSQL, mySQLconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rsg.EOF
                Dim lBegin As Date = DateSerial(lYear, lmonth, 1)
                Dim Sql As String = " SELECT fldBeginDate, fldEndDate, fldReservationID,"
                Sql = Sql & "(fldadults+fldchild1+fldchild2) as persons, "
                Sql = Sql & "(select tblcountry.fldshortname from tblcustomerids LEFT JOIN tblcountry on tblcustomerids.fldcountry = tblcountry.fldcountry where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as fldcountry,"
                Sql = Sql & "(select tblcountry.fldiso from tblcustomerids LEFT JOIN tblcountry on tblcustomerids.fldcountry = tblcountry.fldcountry where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as fldiso,"
                ' The IN subquery keeps a reservation only if it has at least one object with a
                ' nonzero fldnis in the current group. A reservation with NIS objects in two
                ' groups therefore matches both group queries, which is why sDone exists.
                Sql += "(select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)as qty FROM tblreservation " _
                        & " WHERE fldenddate >= '" & Format(lBegin, "yyyy-MM-dd") & "' " _
                        & " AND fldEndDate < '" & Format(lBegin.AddMonths(1), "yyyy-MM-dd") & "' " _
                        & " AND tblreservation.fldDeleted = 0 " _
                        & " AND fldcustomer <> 0 " _
                        & " and fldreservationid in " _
                        & " (select fldreservationid from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = tblreservation.fldreservationid and tblobjects.fldnis <> 0 and fldgroupid = " & rsg.Fields("fldid").Value & ")"

                ' Year, season and visitor reservations are left out unless ST1(46), ST1(47) and
                ' ST1(272) allow them. NIS applies the same three checks, so both outputs select
                ' the same reservation types.
                If Not ST1(46) Then Sql = Sql & " AND fldtype <> " & clGlobal.ReservationType.Type_Year & " "
                If Not ST1(47) Then Sql = Sql & " and fldtype <> " & clGlobal.ReservationType.Type_SeaSon & " "
                If Not ST1(272) Then Sql = Sql & " and fldtype <> " & clGlobal.ReservationType.Visitor & " "
                Sql = Sql & " ORDER BY fldenddate;"

                Dim rs As New ADODB.Recordset
                rs.Open(Sql, mySQLconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Dim qty As Integer
                Dim persons As Integer

                While Not rs.EOF
                    ' A reservation with no linked objects counts as one unit, and one whose
                    ' adults and children add to zero counts as one person, so no row reports 0
                    ' for either.
                    qty = rs.Fields("qty").Value
                    If qty = 0 Then qty = 1
                    persons = rs.Fields("persons").Value
                    If persons = 0 Then persons = 1

                    ' Row layout is iso;1;departure dd/MM/yyyy;nights;persons;units, ended by
                    ' CRLF. The fixed 1 matches the "Doel van verblijf" column on the printed
                    ' form. Example: begin 10/03/2014 and end 13/03/2014 give 3 nights.
                    ' In combined mode a reservation spanning several invoice groups is written once.
                    Dim sID As String = rs.Fields("fldReservationID").Value.ToString()
                    ' sDone is filled in both modes but is only consulted when ST1(330) is off.
                    If ST1(330) OrElse Not sDone.Contains(sID) Then
                        sDone.Add(sID)
                        sdata += rs.Fields("fldiso").Value & ";" & "1" & ";" & Format(rs.Fields("fldenddate").Value, "dd/MM/yyyy") & ";" & DateDiff(DateInterval.Day, rs.Fields("fldbegindate").Value, rs.Fields("fldenddate").Value) & ";" & persons & ";" & qty & vbCrLf
                    End If

                    rs.MoveNext()
                End While
                rs.Close()

                ' In per-group mode the group's rows are written to their own file right after its
                ' query, even when the group produced no rows. sdata is then cleared so the next
                ' group's file starts empty.
                If ST1(330) Then
                    Dim downloaddir As String = ""
                    ' On a local install the file goes into the ST3(116) folder under My
                    ' Documents, which is created if it does not exist. In VIRTUAL mode
                    ' cm.GetDownloadDir supplies the folder instead.
                    If Not VIRTUAL Then
                        downloaddir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                        downloaddir = IO.Path.Combine(downloaddir, ST3(116))

                        If Not My.Computer.FileSystem.DirectoryExists(downloaddir) Then
                            My.Computer.FileSystem.CreateDirectory(downloaddir)
                        End If
                    Else
                        downloaddir = cm.GetDownloadDir
                    End If
                    '20122013 add group to NIS file
                    downloaddir = IO.Path.Combine(downloaddir, "NIS_" + Trim(Str(lYear)) + "_" + Trim(Str(lmonth)) + "_" & rsg.Fields("fldgroup").Value & ".csv")

                    ' Any earlier file with the same name is deleted first, so rerunning a month
                    ' replaces the previous export.
                    If My.Computer.FileSystem.FileExists(downloaddir) Then
                        My.Computer.FileSystem.DeleteFile(downloaddir)
                    End If
                    cm.SaveTextToFile(sdata, downloaddir)
                    ' Locally the written path is shown in a message box. In VIRTUAL mode the file
                    ' is handed to Mainform.downloadfile instead.
                    If Not VIRTUAL Then
                        MsgBox("Bestand geschreven!" & vbCrLf & downloaddir, MsgBoxStyle.Information, "NIS")
                    Else
                        Mainform.downloadfile(downloaddir)
                    End If

                    ' Lets pending window messages be processed before the next group's query
                    ' starts.
                    Application.DoEvents()
                    sdata = ""

                End If

                rsg.MoveNext()
            End While
            rsg.Close()
            'all at once
            If Not ST1(330) Then
                ' Combined mode writes the rows of every group, each reservation only once, to a
                ' single NIS_yyyy_m.csv after the group loop. It uses the same folder choice,
                ' replacement and notification as the per-group branch.
                Dim downloaddir As String = ""
                If Not VIRTUAL Then
                    downloaddir = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                    downloaddir = IO.Path.Combine(downloaddir, ST3(116))

                    If Not My.Computer.FileSystem.DirectoryExists(downloaddir) Then
                        My.Computer.FileSystem.CreateDirectory(downloaddir)
                    End If
                Else
                    downloaddir = cm.GetDownloadDir
                End If
                downloaddir = IO.Path.Combine(downloaddir, "NIS_" + Trim(Str(lYear)) + "_" + Trim(Str(lmonth)) + ".csv")

                If My.Computer.FileSystem.FileExists(downloaddir) Then
                    My.Computer.FileSystem.DeleteFile(downloaddir)
                End If
                cm.SaveTextToFile(sdata, downloaddir)
                If Not VIRTUAL Then
                    MsgBox("Bestand geschreven!" & vbCrLf & downloaddir, MsgBoxStyle.Information, "NIS")
                Else
                    Mainform.downloadfile(downloaddir)
                End If
            End If

        Catch ex As Exception
            ' Errors are reported and not rethrown, so btOK still closes the form after a failed
            ' export.
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' The state check skips a connection that never opened or is already closed.
            If mySQLconnection IsNot Nothing AndAlso mySQLconnection.State = ObjectStateEnum.adStateOpen Then mysql.Close(mySQLconnection)
        End Try
    End Sub

    ''' <summary>
    ''' Passes the window state to cm.MergeToolbar so the toolbar merge follows maximize and
    ''' restore.
    ''' </summary>
    Private Sub frmNIS_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        'toolstrip
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmNIS_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes this form's toolbar items from the main toolbar once the form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub fmrNIS_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Try


            ' Lists the years 2010 through MaxYear. The current year is preselected only if it
            ' falls in that range; otherwise cbyear's text stays empty.
            For i As Integer = 2010 To MaxYear
                cbyear.Items.Add(i)
                If i = Now.Year Then cbyear.Text = Now.Year
            Next


            ' Months are added in order 1 to 12, so SelectedIndex + 1 equals the month number that
            ' btOK passes on. Captions come from _TL when _ML is set.
            cbmonth.Items.Add(New lstItem(1, IIf(_ML, _TL(3090), "Januari")))
            cbmonth.Items.Add(New lstItem(2, IIf(_ML, _TL(3091), "Februari")))
            cbmonth.Items.Add(New lstItem(3, IIf(_ML, _TL(3092), "Maart")))
            cbmonth.Items.Add(New lstItem(4, IIf(_ML, _TL(3093), "April")))
            cbmonth.Items.Add(New lstItem(5, IIf(_ML, _TL(3094), "Mei")))
            cbmonth.Items.Add(New lstItem(6, IIf(_ML, _TL(3095), "Juni")))
            cbmonth.Items.Add(New lstItem(7, IIf(_ML, _TL(3096), "Juli")))
            cbmonth.Items.Add(New lstItem(8, IIf(_ML, _TL(3097), "Augustus")))
            cbmonth.Items.Add(New lstItem(9, IIf(_ML, _TL(3098), "September")))
            cbmonth.Items.Add(New lstItem(10, IIf(_ML, _TL(3099), "Oktober")))
            cbmonth.Items.Add(New lstItem(11, IIf(_ML, _TL(3100), "November")))
            cbmonth.Items.Add(New lstItem(12, IIf(_ML, _TL(3101), "December")))
            ' Preselects the current month, because index 0 holds January.
            cbmonth.SelectedIndex = Now.Month - 1

            ' VIRTUAL mode forces electronic output and hides the choice, so btOK always calls
            ' eNIS there.
            If VIRTUAL Then
                chkElectronisch.Checked = True
                chkElectronisch.Visible = False
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike eNIS, this query has no group filter and scans tblreservation once. Each reservation
    ''' therefore prints once, even when its NIS objects span several groups.
    ''' </summary>
    Private Sub NIS(ByVal lMonth As Integer, ByVal lYear As Integer)
        Dim mySQLconnection As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Dim pp As New frmPreview
            pp.doc.DocumentInfo.Author = "velsarix"
            pp.doc.DocumentInfo.Title = "nis"
            pp.doc.PageLayout.PageSettings.PaperKind = Printing.PaperKind.A4
            pp.doc.PageLayout.PageSettings.Landscape = False
            ' With all four margins at zero, the millimetre positions used by NISPage, NISkader
            ' and PrintLine are placed on the page without a margin offset.
            pp.doc.PageLayout.PageSettings.BottomMargin = "0mm"
            pp.doc.PageLayout.PageSettings.TopMargin = "0mm"
            pp.doc.PageLayout.PageSettings.LeftMargin = "0mm"
            pp.doc.PageLayout.PageSettings.RightMargin = "0mm"
            pp.doc.AllowNonReflowableDocs = True
            ' Every render call made by NISPage and PrintLine must fall between StartDoc here and
            ' EndDoc further down.
            pp.doc.StartDoc()

            mySQLconnection = mysql.open()
            Dim lBegin As Date = DateSerial(lYear, lMonth, 1)

            Dim Sql As String = " SELECT fldBeginDate, fldEndDate, fldReservationID,"
            Sql = Sql & "(fldadults+fldchild1+fldchild2) as persons, "
            Sql = Sql & "(select tblcountry.fldshortname from tblcustomerids LEFT JOIN tblcountry on tblcustomerids.fldcountry = tblcountry.fldcountry where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as fldcountry,"
            Sql = Sql & "(select tblcountry.fldiso from tblcustomerids LEFT JOIN tblcountry on tblcustomerids.fldcountry = tblcountry.fldcountry where tblcustomerids.fldcustomerid = tblreservation.fldcustomer) as fldiso,"
            Sql = Sql & "(select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)as qty"
            Sql = Sql & " FROM tblreservation "
            Sql = Sql + " WHERE fldenddate >= '" + Format(lBegin, "yyyy-MM-dd") + "' "
            Sql = Sql + " AND fldEndDate < '" + Format(lBegin.AddMonths(1), "yyyy-MM-dd") + "' "
            Sql = Sql + " AND tblreservation.fldDeleted = 0 "
            Sql = Sql + " AND fldcustomer <> 0 "
            '19072013 add only NIS locations
            Sql = Sql + " and fldreservationid in " _
                        & " (select fldreservationid from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = tblreservation.fldreservationid and tblobjects.fldnis <> 0)"


            If Not ST1(46) Then Sql = Sql + " AND fldtype <> " & clGlobal.ReservationType.Type_Year & " "
            If Not ST1(47) Then Sql = Sql + " and fldtype <> " & clGlobal.ReservationType.Type_SeaSon & " "
            '01072013 add aparthotel also
            If Not ST1(272) Then Sql = Sql + " and fldtype <> " & clGlobal.ReservationType.Visitor & " "

            Sql = Sql + " ORDER BY fldenddate;"

            ' lLine is the row slot on the current page, from 1 to 82. x and y give the millimetre
            ' position of the row about to print.
            Dim lLine As Long = 1
            Dim x As Long
            Dim y As Long
            rs = New ADODB.Recordset
            rs.Open(Sql, mySQLconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                While Not rs.EOF
                    Select Case lLine
                        Case 1
                            ' y is still 0 only for the very first row.
                            If y > 0 Then pp.doc.NewPage()
                            NISPage(pp, lMonth, lYear)
                            x = 5
                            y = 75
                        ' Rows 1 to 41 fill the left frame at x 5 and rows 42 to 82 the right
                        ' frame at x 105. Both columns start at y 75, the first line below the
                        ' frame header; row 41 lands at 75 + 40 × 5 = 275.
                        Case 42
                            x = 105
                            y = 75
                        ' Case 82 changes nothing, so row 82 continues the right column at y 275.
                        ' That is its 41st slot, the last one above the frame's bottom edge at
                        ' 280mm.
                        Case 82
                    End Select
                    ' Prefixing an empty string turns the two country fields into text for
                    ' PrintLine's String parameters.
                    PrintLine(pp, x, y, rs.Fields("fldbegindate").Value, rs.Fields("fldenddate").Value, "" & rs.Fields("fldiso").Value, "" & rs.Fields("fldcountry").Value, rs.Fields("persons").Value, rs.Fields("qty").Value)
                    ' After row 82, lLine is set to 0 and then incremented to 1. The next record
                    ' therefore starts a new page and triggers NISPage on it.
                    If lLine = 82 Then
                        lLine = 0
                    End If
                    lLine += 1
                    ' The 5mm step matches the line spacing that NISkader draws.
                    y += 5
                    rs.MoveNext()
                End While

            Else
                ' A month with no matching reservations still produces one page with its header
                ' and empty frames.
                NISPage(pp, lMonth, lYear)
            End If
            rs.Close()
            ' The connection is closed before the document is finished, and the state checks in
            ' Finally then skip whatever is already closed.
            mysql.Close(mySQLconnection)
            pp.doc.EndDoc()
            If Not VIRTUAL Then
                ' Locally the preview opens as a child window of Mainform. In VIRTUAL mode it is
                ' passed to clPrintPreview.PrintVirtual instead.
                pp.MdiParent = Mainform
                pp.Show()
            Else
                clPrintPreview.PrintVirtual(pp)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            If rs IsNot Nothing AndAlso rs.State = ObjectStateEnum.adStateOpen Then rs.Close()
            If mySQLconnection IsNot Nothing AndAlso mySQLconnection.State = ObjectStateEnum.adStateOpen Then mysql.Close(mySQLconnection)
        End Try
    End Sub

    ''' <summary>
    ''' Writes one form row whose top-left corner is at x,y in millimetres. Each value sits 1mm
    ''' right of and below a column edge drawn by NISkader, at 0, 30, 40, 50, 71, 79 and 87mm from
    ''' x. Nights are the DateDiff in days between begin and end.
    ''' </summary>
    Private Sub PrintLine(ByVal pp As frmPreview, ByVal x As Long, ByVal y As Long, ByVal lBegin As Date, ByVal lEnd As Date, ByVal liso As String, ByVal lcountry As String, ByVal lPersons As Integer, ByVal lQTY As Integer)
        Try
            ' A new 8pt font is created for every row.
            Dim font As New Font("Times New Roman", 8, FontStyle.Regular, GraphicsUnit.Point)

            With pp
                'Country
                .doc.RenderDirectText(x + 1 & "mm", y + 1 & "mm", IIf(lcountry = "??", "BE", lcountry), "", font, Color.Black)
                ' As with the country name just above, an ISO code of "??" is printed as BE.
                .doc.RenderDirectText(x + 31 & "mm", y + 1 & "mm", IIf(liso = "??", "BE", liso), "", font, Color.Black)
                .doc.RenderDirectText(x + 41 & "mm", y + 1 & "mm", "1", "", font, Color.Black)

                'End begin
                .doc.RenderDirectText(x + 51 & "mm", y + 1 & "mm", lEnd, "", font, Color.Black)

                'dagen
                .doc.RenderDirectText(x + 72 & "mm", y + 1 & "mm", Str(DateDiff(DateInterval.Day, lBegin, lEnd)), "", font, Color.Black)
                'personen'
                .doc.RenderDirectText(x + 80 & "mm", y + 1 & "mm", Str(lPersons), "", font, Color.Black)
                'bezet
                .doc.RenderDirectText(x + 88 & "mm", y + 1 & "mm", Str(lQTY), "", font, Color.Black)

            End With

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Draws the fixed parts of a page: the owner lines from ST3(3) to ST3(7), the page number, the
    ''' title, a legend box and the two empty frames. It reads the current page number, which is why
    ''' NIS calls NewPage before calling this on every page after the first.
    ''' </summary>
    Private Sub NISPage(ByVal pp As frmPreview, ByVal lMonth As Integer, ByVal lYear As Integer)
        Try
            Dim font As Font
            Dim pf As New clPrintPreview
            ' The regular style returned here is used for the owner lines and the page number.
            Dim lFontStyle As Byte = pf.GetFontStyle(False, False, False, False)

            'Eigenaar
            font = New Font("Times New Roman", 12, lFontStyle, GraphicsUnit.Point)
            pp.doc.RenderDirectText("5mm", "10mm", ST3(3), "", font, Color.Black)
            font = New Font("Times New Roman", 10, lFontStyle, GraphicsUnit.Point)
            pp.doc.RenderDirectText("5mm", "16mm", ST3(4), "", font, Color.Black)
            pp.doc.RenderDirectText("5mm", "21mm", ST3(5) & " " & ST3(6), "", font, Color.Black)
            pp.doc.RenderDirectText("5mm", "26mm", ST3(7), "", font, Color.Black)

            'page
            pp.doc.RenderDirectText("180mm", "26mm", IIf(_ML, _TL(3102), "Pagina") & " : " & pp.doc.CurrentPage.PageNo, "", font, Color.Black)


            'line 2
            font = New Font("Times New Roman", 16, FontStyle.Italic Or FontStyle.Underline, GraphicsUnit.Point)
            ' The title text comes from this form's MonthName, which gives an empty month for any
            ' value outside 1 to 12.
            pp.doc.RenderDirectText("10mm", "32mm", "N.I.S. " & MonthName(lMonth) & " " & lYear, "", font, Color.Black)

            'legende
            pp.doc.RenderDirectRectangle("5mm", "40mm", "195mm", "15mm", Color.Black, "0.5mm")
            font = New Font("Times New Roman", 8, FontStyle.Bold, GraphicsUnit.Point)
            ' The legend entries are fixed text in two rows of five and do not depend on the
            ' month's data.
            pp.doc.RenderDirectText("6mm", "42mm", "002 = België", "", font, Color.Black)
            pp.doc.RenderDirectText("6mm", "46mm", "004 = Duitsland", "", font, Color.Black)
            pp.doc.RenderDirectText("45mm", "42mm", "001 = Frankrijk", "", font, Color.Black)
            pp.doc.RenderDirectText("45mm", "46mm", "003 = Nederland", "", font, Color.Black)
            pp.doc.RenderDirectText("84mm", "42mm", "016 = G.H. Luxemburg", "", font, Color.Black)
            pp.doc.RenderDirectText("84mm", "46mm", "006 = Verenigd Koninkrijk", "", font, Color.Black)
            pp.doc.RenderDirectText("123mm", "42mm", "005 = Italië", "", font, Color.Black)
            pp.doc.RenderDirectText("123mm", "46mm", "400 = U.S.A.", "", font, Color.Black)
            pp.doc.RenderDirectText("162mm", "42mm", "011 = Spanje", "", font, Color.Black)
            pp.doc.RenderDirectText("162mm", "46mm", "732 = Japan", "", font, Color.Black)

            ' The frames sit at x 5 and x 105, both at y 60, the same x values that NIS uses for
            ' rows 1 to 41 and rows 42 to 82.
            NISkader(pp, 5, 60)
            NISkader(pp, 105, 60)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Draws one 95 by 220mm frame at x,y, with a 15mm header band for the column titles followed
    ''' by ruled rows.
    ''' </summary>
    Private Sub NISkader(ByVal pp As frmPreview, ByVal x As Long, ByVal y As Long)
        Try
            pp.doc.RenderDirectRectangle(x & "mm", y & "mm", "95mm", "220mm", Color.Black, "0.5mm")

            'horizontale lijnen
            Dim y1 = y + 10
            ' y1 starts at y + 10 and grows by 5 before each line is drawn, so the 41 lines fall
            ' at y + 15 through y + 215. With y at 60 that gives 75 to 275mm, the same y values
            ' NIS gives its rows.
            For i As Integer = 1 To 41 Step 1
                y1 = y1 + 5
                pp.doc.RenderDirectLine(x & "mm", y1 & "mm", x + 95 & "mm", y1 & "mm", Color.Black, "0.25mm")
            Next
            'verticale lijnen
            pp.doc.RenderDirectLine(x + 30 & "mm", y & "mm", x + 30 & "mm", y + 220 & "mm", Color.Black, "0.25mm")
            ' Together with the line at x + 30 just above, these edges at 30, 40, 50, 71, 79 and
            ' 87mm split the frame into the seven columns PrintLine fills.
            pp.doc.RenderDirectLine(x + 40 & "mm", y & "mm", x + 40 & "mm", y + 220 & "mm", Color.Black, "0.25mm")
            pp.doc.RenderDirectLine(x + 50 & "mm", y & "mm", x + 50 & "mm", y + 220 & "mm", Color.Black, "0.25mm")
            pp.doc.RenderDirectLine(x + 71 & "mm", y & "mm", x + 71 & "mm", y + 220 & "mm", Color.Black, "0.25mm")
            pp.doc.RenderDirectLine(x + 79 & "mm", y & "mm", x + 79 & "mm", y + 220 & "mm", Color.Black, "0.25mm")
            pp.doc.RenderDirectLine(x + 87 & "mm", y & "mm", x + 87 & "mm", y + 220 & "mm", Color.Black, "0.25mm")

            'titels
            Dim fontsmall As New Font("Times New Roman", 7, FontStyle.Regular, GraphicsUnit.Point)
            ' Titles use 7pt text 1mm inside each column, stacked in 3mm steps so the four-line
            ' titles still fit within the 15mm header.
            pp.doc.RenderDirectText(x + 1 & "mm", y + 2 & "mm", "Land van", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 1 & "mm", y + 5 & "mm", "woonplaats", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 31 & "mm", y + 2 & "mm", "Landen", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 31 & "mm", y + 5 & "mm", "code", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 41 & "mm", y + 2 & "mm", "Doel", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 41 & "mm", y + 5 & "mm", "van", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 41 & "mm", y + 8 & "mm", "ver-", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 41 & "mm", y + 11 & "mm", "blijf", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 51 & "mm", y + 2 & "mm", "Dag van", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 51 & "mm", y + 5 & "mm", "vertrek", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 72 & "mm", y + 2 & "mm", "Aan-", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 72 & "mm", y + 5 & "mm", "tal", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 72 & "mm", y + 8 & "mm", "Nach-", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 72 & "mm", y + 11 & "mm", "ten", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 80 & "mm", y + 2 & "mm", "Aan-", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 80 & "mm", y + 5 & "mm", "tal", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 80 & "mm", y + 8 & "mm", "pers.", "", fontsmall, Color.Black)

            pp.doc.RenderDirectText(x + 88 & "mm", y + 2 & "mm", "Aan-", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 88 & "mm", y + 5 & "mm", "tal", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 88 & "mm", y + 8 & "mm", "bezet", "", fontsmall, Color.Black)
            pp.doc.RenderDirectText(x + 88 & "mm", y + 11 & "mm", "Eenh.", "", fontsmall, Color.Black)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the same captions that cbmonth shows: _TL text when _ML is set, otherwise the Dutch
    ''' name. Any value outside 1 to 12 returns an empty string.
    ''' </summary>
    Public Function MonthName(ByVal lMonth As Byte) As String
        Dim lReturnValue As String = ""

        Select Case lMonth
            Case 1
                lReturnValue = IIf(_ML, _TL(3090), "Januari")
            Case 2
                lReturnValue = IIf(_ML, _TL(3091), "Februari")
            Case 3
                lReturnValue = IIf(_ML, _TL(3092), "Maart")
            Case 4
                lReturnValue = IIf(_ML, _TL(3093), "April")
            Case 5
                lReturnValue = IIf(_ML, _TL(3094), "Mei")
            Case 6
                lReturnValue = IIf(_ML, _TL(3095), "Juni")
            Case 7
                lReturnValue = IIf(_ML, _TL(3096), "Juli")
            Case 8
                lReturnValue = IIf(_ML, _TL(3097), "Augustus")
            Case 9
                lReturnValue = IIf(_ML, _TL(3098), "September")
            Case 10
                lReturnValue = IIf(_ML, _TL(3099), "Oktober")
            Case 11
                lReturnValue = IIf(_ML, _TL(3100), "November")
            Case 12
                lReturnValue = IIf(_ML, _TL(3101), "December")
        End Select
        Return lReturnValue
    End Function

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click

        If chkElectronisch.Checked Then
            ' The month is SelectedIndex + 1, and cbyear.Text is converted to Integer on the call.
            ' The form closes after either output, including when that routine reported an error.
            eNIS(cbmonth.SelectedIndex + 1, cbyear.Text)
        Else
            NIS(cbmonth.SelectedIndex + 1, cbyear.Text)
        End If

        Me.Close()
    End Sub

End Class
