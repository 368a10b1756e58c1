' Builds and maintains the planning grid vsPlanning. LoadPlanning creates two columns for each
' calendar day from Planningstart to PlanningStop under three header rows and adds one row for
' each matching object. It then queries the reservations that overlap that period and hands each
' one to AddReservationToPlanning. That method finds the object's row through vlObjectID and
' stores the reservation on a styled cell range. vlObjectID is filled row by row during loading
' and is the only link between grid rows and object ids, so reservations can be plotted only after
' the rows exist. KillReservationOnPlanning removes a reservation's cells again, and the resize
' handler keeps all day columns equally wide and stores that width.
Imports JalveRix.clGlobal
Imports JalveRix.clSetup
Imports C1.Win.C1FlexGrid
Imports clLibrary

Partial Public Class frmPlanning
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds the whole grid from scratch. A value of 0 for lSection or lTariffid means no filter
    ''' on that field, and hide_identity is passed on unchanged to every reservation that gets
    ''' plotted.
    ''' </summary>
    Private Sub LoadPlanning(ByVal lSection As Integer, Optional ByVal lTariffid As Long = 0, Optional ByVal hide_identity As Boolean = False)
        Dim mysqls As ADODB.Connection
        Dim strsql As String
        Dim [cDate] As Date

        Dim months As String()
        Dim rsres As ADODB.Recordset
        Dim strresult As String
        strsql = ""
        ' The connection opened here is closed in the Finally block, whether or not loading
        ' succeeds.
        mysqls = mysql.Open("", "", "", "", True)
        Try
            Dim iCurrentDay, jCurrentDay As Integer

            ' Index 0 is left empty so that Date.Month (1 to 12) indexes the array directly.
            ' Translated names are used when _ML is set, otherwise the Dutch defaults.
            months = New String() {Nothing, IIf(_ML, _TL(316), "Januari"), _
                                       IIf(_ML, _TL(317), "Februari"), _
                                       IIf(_ML, _TL(318), "Maart"), _
                                       IIf(_ML, _TL(319), "April"), _
                                       IIf(_ML, _TL(320), "Mei"), _
                                       IIf(_ML, _TL(321), "Juni"), _
                                       IIf(_ML, _TL(322), "Juli"), _
                                       IIf(_ML, _TL(323), "Augustus"), _
                                       IIf(_ML, _TL(324), "September"), _
                                       IIf(_ML, _TL(325), "Oktober"), _
                                       IIf(_ML, _TL(326), "November"), _
                                       IIf(_ML, _TL(327), "December")}

            With vsPlanning
                ' Stays 0 when today falls outside the planning range; otherwise it is set to the
                ' first column of today's pair.
                currentDay = 0
                Dim afterRowSort As Integer
                Dim st As Date = Now

                ' Repainting is suspended while columns and rows are rebuilt. It is switched back
                ' on both at the end of the Try block and in Finally, so an error cannot leave the
                ' grid frozen.
                .Redraw = False

                ' Three header rows hold year, month and day. Merging lets equal adjacent header
                ' values, such as the same month across many days, show as one cell.
                .Rows.Count = 3
                .Rows(0).AllowMerging = True
                .Rows(1).AllowMerging = True
                .Rows(2).AllowMerging = True
                .AllowMerging = AllowMergingEnum.Free
                .Cols(0).AllowMerging = True

                .Cols.Count = 1
                ' The width comes from the register key written by vsPlanning_AfterResizeColumn,
                ' so a column width the user set survives a reload. It is "8" when nothing is
                ' stored.
                .Cols.DefaultSize = CLng(cm.GetRegister(Me.Name, "planningcolwidth", "8"))

                [cDate] = Planningstart
                ' Each day owns two adjacent columns: iCurrentDay is the odd first half and
                ' jCurrentDay the even second half. Reservations start in the second half of the
                ' arrival day and end in the first half of the departure day.
                iCurrentDay = 1
                jCurrentDay = 2

                ' Column 0 plus two columns per day, with both ends of the range included.
                ' Example: Planningstart 1 Jan and PlanningStop 3 Jan give DateDiff 2, so 2*2+3 =
                ' 7 columns: column 0 for names, then 1-2, 3-4 and 5-6 for the three days.
                vsPlanning.Cols.Count = DateDiff(DateInterval.Day, Planningstart, PlanningStop) * 2 + 3
                While ([cDate] <= PlanningStop)
                    .Cols(iCurrentDay).Style = vsPlanning.Styles("customstyle1")
                    .Cols(jCurrentDay).Style = vsPlanning.Styles("customstyle2")

                    ' The same date is stored on both halves, so any column can be mapped back to
                    ' its day.
                    .Cols(iCurrentDay).UserData = [cDate].Date
                    .Cols(jCurrentDay).UserData = [cDate].Date

                    .Item(0, iCurrentDay) = [cDate].Year
                    .Item(0, jCurrentDay) = [cDate].Year

                    .Item(1, iCurrentDay) = months([cDate].Month)
                    .Item(1, jCurrentDay) = months([cDate].Month)

                    .Item(2, iCurrentDay) = [cDate].Day
                    .Item(2, jCurrentDay) = [cDate].Day

                    If [cDate].DayOfWeek = DayOfWeek.Saturday Or [cDate].DayOfWeek = DayOfWeek.Sunday Then
                        .SetCellStyle(2, iCurrentDay, "weekend")
                        .SetCellStyle(2, jCurrentDay, "weekend")
                    End If

                    If [cDate] = Now.Date Then
                        currentDay = iCurrentDay
                        ' Scrolls the grid so that today is the leftmost visible column.
                        .LeftCol = iCurrentDay
                        .SetCellStyle(2, iCurrentDay, "today")
                        .SetCellStyle(2, jCurrentDay, "today")
                    End If

                    [cDate] = DateAdd(DateInterval.Day, 1, [cDate])

                    iCurrentDay += 2
                    jCurrentDay += 2
                End While
                strsql = " SELECT fldobjectid, fldobjectname,fldinternetchanged from tblobjects where flddeleted = 0 "

                ' There is no leading space before AND here; the base query ends with a space, so
                ' the joined text stays valid.
                If lSection <> 0 Then strsql += "AND fldsection = " & lSection

                If lTariffid <> 0 Then strsql &= " AND fldobjectid in (select fldobjectid from tbltariffobjects where tbltariffobjects.fldtariffid = " & lTariffid & ")"
                If txtFilter.Text.Length > 0 Then
                    ' Backslashes and single quotes are doubled so the filter text stays inside
                    ' the LIKE literal. The match is a substring match anywhere in the object
                    ' name.
                    strsql += " and fldobjectname like '%" & Replace(Replace(txtFilter.Text, "\", "\\"), "'", "''") & "%' "
                End If

                'ladder : Criteria Objects
                If lstCriteria.CheckedItems.Count > 0 Then
                    ' Each checked criterion adds its own IN clause, so an object must be linked
                    ' to every checked item, not just one. The label lists the descriptions
                    ' separated by semicolons, or reads "Criteria" when none are checked.
                    lblcriteria.Text = ""
                    Dim i As Integer = 0
                    For i = 0 To lstCriteria.CheckedItems.Count - 1
                        Dim item As JalveRix.clsLibrary.lstItem
                        item = CType(lstCriteria.CheckedItems.Item(i), JalveRix.clsLibrary.lstItem)
                        strsql += " AND fldobjectid in (select fldobjectid from tblobjectlinked where fldlinkedid =" & item.GetID & ") "
                        If lblcriteria.Text.Length > 0 Then
                            lblcriteria.Text &= ";"
                        End If
                        lblcriteria.Text &= item.GetDescription
                    Next
                Else
                    lblcriteria.Text = "Criteria"
                End If
                ' This sort order decides the order of the object rows in the grid.
                strsql += " ORDER BY fldsort,fldobjectid"

                ' Starts one below the first non-fixed row because the loop increments before
                ' writing, so the first object lands on row Rows.Fixed.
                afterRowSort = .Rows.Fixed - 1
                rsres = New ADODB.Recordset
                rsres.Open(strsql, mysqls, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                .Rows.DefaultSize = cm.GetRegister(Me.Name, "planningrowheight", "17")

                .Rows.Count = (.Rows.Fixed + rsres.RecordCount)
                ' vlObjectID is indexed by grid row, so vlObjectID(r) is the object shown in row
                ' r. Entries for the fixed rows keep the default 0.
                ReDim vlObjectID(.Rows.Count)

                'ZOEKEN NAAR ROW
                While Not rsres.EOF
                    afterRowSort += 1
                    vlObjectID(afterRowSort) = rsres.Fields("fldobjectid").Value
                    .Rows(afterRowSort).Item(0) = rsres.Fields("fldobjectname").Value
                    .Rows(afterRowSort).AllowMerging = True
                    ' Objects flagged with fldinternetchanged = 1 get the world icon in their name
                    ' cell.
                    If rsres.Fields("fldinternetchanged").Value = 1 Then
                        .SetCellImage(afterRowSort, 0, My.Resources.World)
                    End If

                    rsres.MoveNext()
                End While
                rsres.Close()
                ' Widens the name column to fit the longest object name.
                .AutoSizeCol(0)
            End With

            'RESERVATIONS WILL BE COLLECTED HERE

            'CREATE OBJECT FOR RESERVATIONS
            Dim sql As New ADODB.Recordset


            Dim reservation As clLibrary.OBJRES
            Dim counter As Integer
            counter = 0
            ' Joins each reservation to each of its objects, so a reservation with several objects
            ' returns several rows and is plotted once per object. The overlap test keeps
            ' reservations that begin on or before PlanningStop and end on or after Planningstart,
            ' so stays only partly inside the range are included. Deleted reservations and type 8
            ' are left out. The name column is the main contact (fldindex 0), family name then
            ' first name.
            strresult = " SELECT tblreservation.fldadults," + _
                        "tblreservation.fldchild1, " + _
                        "tblreservation.fldchild2," + _
                        "tblreservation.fldbegindate," + _
                        "tblreservation.fldenddate," + _
                        "tblreservation.fldtoid, " + _
                        "tblreservation.fldreservationid," + _
                        "tblreservation.fldstatus," + _
                        "tblreservation.fldpreventobject, " + _
                        "tblreservation.fldcustomer," + _
                        "tblreservation.fldlatedeparture, " + _
                        "(SELECT trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer= tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0) as name, " + _
                        "tblreservationobjects.fldobjectid," + _
                        "tblreservation.fldextratext, " + _
                        "tblreservation.fldtariffid," + _
                        "ifnull((select fldtariffname from tbltariffnames where fldtariffid = tblreservation.fldtariffid),'')as tariffname " + _
                        "from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid where tblreservation.flddeleted = 0 AND tblreservation.fldtype <> " & 8 & " and tblreservation.fldbegindate <='" & Format(PlanningStop, "yyyy-MM-dd") & "' and tblreservation.fldenddate >= '" & Format(Planningstart, "yyyy-MM-dd") & "'"
            ' The tariff restriction is placed inside the section subquery, so it narrows
            ' reservations only when lSection is nonzero.
            Dim reservationObject As String = ""

            If lTariffid <> 0 Then
                reservationObject = " and fldobjectid in (select fldobjectid from tbltariffobjects where tbltariffobjects.fldtariffid = " & lTariffid & ")"
            End If
            If lSection <> 0 Then
                strresult += " AND tblreservationobjects.fldobjectid IN (SELECT fldobjectid from tblobjects where fldsection = " & lSection & reservationObject & ")"
            End If
            strsql = strresult & ";"
            sql.Open(strsql, mysqls, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not sql.EOF

                Dim customer_name As String = ""
                If Not IsDBNull(sql.Fields("name").Value) Then customer_name = sql.Fields("name").Value
                ' A reservation with fldcustomer 0 gets status Onderhoud whatever fldstatus holds,
                ' and AddReservationToPlanning then draws it with the "maintenance" style.
                reservation = New OBJRES(sql.Fields("fldreservationid").Value, _
                                         sql.Fields("fldobjectid").Value, _
                                         sql.Fields("fldbegindate").Value, _
                                         sql.Fields("fldenddate").Value, _
                                         sql.Fields("fldcustomer").Value, _
                                         IIf(IsDBNull(sql.Fields("name").Value), "", sql.Fields("name").Value), _
                                         IIf(sql.Fields("fldcustomer").Value <> 0, sql.Fields("fldstatus").Value, ResStatus.Onderhoud), _
                                         sql.Fields("fldpreventobject").Value, _
                                         sql.Fields("fldtoid").Value, _
                                         Now(), _
                                         sql.Fields("fldextratext").Value, _
                                         sql.Fields("fldadults").Value, _
                                         sql.Fields("fldchild1").Value, _
                                         sql.Fields("fldchild2").Value, _
                                         sql.Fields("fldtariffid").Value, _
                                         sql.Fields("tariffname").Value, _
                                         sql.Fields("fldlatedeparture").Value)
                'plot reservation
                AddReservationToPlanning(reservation, hide_identity)
                sql.MoveNext()
            End While
            sql.Close()

            vsPlanning.Redraw = True

        Catch ex As Exception
            ' strsql holds whichever query was built last, so the handler receives the object
            ' query or the reservation query, depending on how far loading got.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)

        Finally
            mysql.Close(mysqls)
            vsPlanning.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Places one reservation on the row of its object, spanning the half-day columns between
    ''' arrival and departure, and styles that range.
    ''' </summary>
    Private Sub AddReservationToPlanning(ByVal lData As clLibrary.OBJRES, Optional ByVal hide_identity As Boolean = False)

        Try
            Dim startcol, endcol As Integer
            Dim lObjectId As Long
            Dim lRowToEnter As Integer

            startcol = 0
            endcol = 0

            ' Starts at the second column of the arrival day and ends at the first column of the
            ' departure day. Example: Planningstart 1 Jan and a stay from 2 Jan to 4 Jan give
            ' startcol 1*2+2 = 4 and endcol 3*2+1 = 7. That covers the afternoon of 2 Jan through
            ' the morning of 4 Jan.
            startcol = DateDiff(DateInterval.Day, Planningstart, lData.GetBegindate) * 2 + 2
            endcol = DateDiff(DateInterval.Day, Planningstart, lData.GetEndDate) * 2 + 1
            ' An arrival before Planningstart gives a start below 1 and is moved to the first day
            ' column. A departure after PlanningStop is cut off at the last column.
            If startcol < 1 Then
                startcol = 1
            End If
            If startcol > vsPlanning.Cols.Count - 1 Then
                startcol = vsPlanning.Cols.Count - 1
            End If

            If endcol > vsPlanning.Cols.Count - 1 Then
                endcol = vsPlanning.Cols.Count - 1
            End If

            lObjectId = lData.getObject
            lRowToEnter = 0

            Dim reservationstatus As Integer
            ' When no row matches, for example because the object was filtered out of the grid,
            ' the loop ends with lRowToEnter equal to Rows.Count. The next check treats that as
            ' not found and draws nothing.
            For lRowToEnter = vsPlanning.Rows.Fixed To (vsPlanning.Rows.Count - 1)
                If vlObjectID(lRowToEnter) = lObjectId Then
                    Exit For
                End If
            Next

            If lRowToEnter < vsPlanning.Rows.Count Then
                With vsPlanning.GetCellRange(lRowToEnter, startcol, lRowToEnter, endcol)
                    ' The reservation object becomes the data of the range.
                    ' KillReservationOnPlanning later reads it back through Item to compare
                    ' reservation ids.
                    .Data = lData
                    ' When identity is hidden, every reservation gets the same style regardless of
                    ' status or tour operator, and Return skips the status styling.
                    If hide_identity Then
                        .Style = vsPlanning.Styles("CustomStyle3")
                        Return
                    End If
                    ' A fldtoid of 0 means the range is coloured by reservation status. Otherwise
                    ' it uses the style named "to" followed by the id. A status not listed below
                    ' leaves the range without a style of its own.
                    If lData.getTO = 0 Then
                        reservationstatus = lData.getreservationstatus
                        If reservationstatus = ResStatus.prospect Then
                            .Style = vsPlanning.Styles("prospect")
                        ElseIf reservationstatus = ResStatus.Voorlopig Then
                            .Style = vsPlanning.Styles("voorlopig")
                        ElseIf reservationstatus = ResStatus.Definitief Then
                            .Style = vsPlanning.Styles("definitief")
                        ElseIf reservationstatus = ResStatus.Aangekomen Then
                            .Style = vsPlanning.Styles("aangekomen")
                        ElseIf reservationstatus = ResStatus.Betaald Then
                            .Style = vsPlanning.Styles("betaald")
                        ElseIf reservationstatus = ResStatus.Aangekomenbetaald Then
                            .Style = vsPlanning.Styles("aangekomen_betaald")
                        ElseIf reservationstatus = ResStatus.Afgewerkt Then
                            .Style = vsPlanning.Styles("afgewerkt")
                        ElseIf reservationstatus = ResStatus.Onbepaald Then
                            .Style = vsPlanning.Styles("onbepaald")
                        ElseIf reservationstatus = ResStatus.Onderhoud Then
                            .Style = vsPlanning.Styles("maintenance")
                        ElseIf reservationstatus = ResStatus.voorbehoud Then
                            .Style = vsPlanning.Styles("voorbehoud")
                        ElseIf reservationstatus = ResStatus.webpending Then
                            .Style = vsPlanning.Styles("webpending")
                        ElseIf reservationstatus = ResStatus.special01 Then
                            .Style = vsPlanning.Styles("Special01")
                        ElseIf reservationstatus = ResStatus.special02 Then
                            .Style = vsPlanning.Styles("Special02")
                        ElseIf reservationstatus = ResStatus.special03 Then
                            .Style = vsPlanning.Styles("Special03")
                        ElseIf reservationstatus = ResStatus.special04 Then
                            .Style = vsPlanning.Styles("Special04")
                        ElseIf reservationstatus = ResStatus.special05 Then
                            .Style = vsPlanning.Styles("Special05")
                        ElseIf reservationstatus = ResStatus.special06 Then
                            .Style = vsPlanning.Styles("Special06")
                        ElseIf reservationstatus = ResStatus.special07 Then
                            .Style = vsPlanning.Styles("Special07")
                        ElseIf reservationstatus = ResStatus.special08 Then
                            .Style = vsPlanning.Styles("Special08")
                        ElseIf reservationstatus = ResStatus.special09 Then
                            .Style = vsPlanning.Styles("Special09")
                        ElseIf reservationstatus = ResStatus.special10 Then
                            .Style = vsPlanning.Styles("Special10")

                        End If
                    Else
                        ' If setting the style for this particular id throws, the generic "to"
                        ' style is used instead.
                        Try
                            .Style = vsPlanning.Styles("to" & lData.getTO)
                        Catch ex As Exception
                            .Style = vsPlanning.Styles("to")
                        End Try
                    End If
                End With
            End If
        Catch ex As Exception
            ' No SQL runs here, so the handler gets an empty query string.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    ''' <summary>
    ''' Applies the width of the resized column to every column except column 0, with a minimum of
    ''' 6. It stores that width under planningcolwidth, which LoadPlanning reads back as
    ''' Cols.DefaultSize.
    ''' </summary>
    Private Sub vsPlanning_AfterResizeColumn(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsPlanning.AfterResizeColumn
        Dim currentwidth As Integer
        Dim i As Integer
        currentwidth = Me.vsPlanning.Cols(e.Col).Width
        i = 0

        ' Suspends repainting so the grid is not redrawn once for every column changed.
        vsPlanning.Redraw = False
        If currentwidth < 6 Then
            currentwidth = 6
        End If
        For i = 1 To vsPlanning.Cols.Count - 1
            vsPlanning.Cols(i).Width = currentwidth
        Next
        vsPlanning.Redraw = True
        cm.SaveRegister(Me.Name, "planningcolwidth", Trim(Str(currentwidth)))

    End Sub

    ''' <summary>
    ''' Clears every cell whose stored reservation has the given id. A reservation plotted on
    ''' several object rows is therefore removed from all of them.
    ''' </summary>
    Private Sub KillReservationOnPlanning(ByVal lReservationid As Long)

        Dim objectid As Long
        Dim i As Integer = 1
        Dim j As Integer = 3
        Try
            With vsPlanning
                For i = 1 To .Cols.Count - 1
                    ' The row scan starts at 3, the first row after the three header rows that
                    ' LoadPlanning creates.
                    For j = 3 To .Rows.Count - 1
                        ' Only cells that display something are cast to OBJRES, so empty cells are
                        ' skipped.
                        If .GetDataDisplay(j, i) <> "" Then
                            Dim resv_object As clLibrary.OBJRES = .Item(j, i)
                            objectid = resv_object.GetReservationid
                            If objectid = lReservationid Then
                                ' Clearing with ClearFlags.All removes both the stored data and
                                ' the style. Merging is then re-enabled on the row, as
                                ' LoadPlanning set it.
                                .Clear(ClearFlags.All, j, i)
                                .Rows(j).AllowMerging = True
                            End If
                        End If
                    Next
                Next

            End With

        Catch ex As Exception
            ' The reservation id is passed as context in place of a query string.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "Reservationid = " & lReservationid, 0, False, False)
        End Try

    End Sub
End Class
