' Builds period-by-period reservation statistics and writes each value both into a series for ch
' and into a column of VS. Each checked item in btColumn supplies a year through its Tag. For that
' year the code walks the X-axis index range of ch, cuts consecutive week, month or quarter
' windows and runs one SQL query per window for the chosen statistic. Type and section filters
' come from the checked items of mnTypes and btSection. Three statistics stage rows in a scratch
' table named after intTerminal, clip them to the window and sum from it. That table is dropped
' once every column is done.
#Region "Imports"

Imports System
Imports System.Drawing
Imports System.ComponentModel
Imports System.Windows.Forms
Imports ADODB
Imports JalveRix.clGlobal
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart

#End Region

Partial Public Class frmSReservation
    Inherits System.Windows.Forms.Form

#Region "Get Statistic Function"

    ''' <summary>
    ''' lType sets the window length, lStatistic picks the query, and lCumulatief switches to
    ''' running totals. Description becomes the header text. VAR1 and VAR2 are appended to the
    ''' header, and for the age-group statistic they also give the age bounds.
    ''' </summary>
    Private Sub getStatistic(ByVal lType As Enums.XChart, ByVal lStatistic As Enums.TypeStatistic, Optional ByVal lCumulatief As Boolean = False, Optional ByVal Description As String = "", Optional ByVal VAR1 As String = "", Optional ByVal VAR2 As String = "")
        Try
            ' These settings are undone in the Finally block, so the cursor and redraw state come
            ' back even when a query throws.
            Me.Cursor = Cursors.WaitCursor
            ch.SuspendLayout()
            VS.Redraw = False
            ' The Y maximum is left automatic so each new statistic rescales to its own values
            ' instead of keeping the previous range.
            ch.ChartArea.AxisY.AutoMax = True

            ' Earlier series are cleared so repeated calls replace the plot rather than stacking
            ' new series on top of old ones.
            ch.ChartGroups(0).ChartData.SeriesList.Clear()
            setChartX(ch, VS, lType)
            ch.Header.Text = Description
            ' The bounds suffix is added only when VAR1 is non-empty; with VAR1 "18" and VAR2 "30"
            ' the header ends in " (18 -> 30)".
            If VAR1.Length > 0 Then
                ch.Header.Text += " (" & VAR1 & " -> " & VAR2 & ")"
            End If

            Dim WhereClause As String = ""
            Dim Type As ToolStripMenuItem

            ' Each checked type adds " fldtype = <Tag> " joined by OR, so a reservation matches if
            ' it has any checked type. When nothing is checked the clause stays empty and no type
            ' filter applies.
            For Each Type In mnTypes.DropDownItems
                If Type.Checked Then
                    If WhereClause.Length > 0 Then WhereClause += " OR "
                    WhereClause += " fldtype = " & Type.Tag & " "
                End If
            Next
            ' The OR list is wrapped in parentheses so it binds as one condition next to the other
            ' AND terms in every query.
            If WhereClause.Length > 0 Then WhereClause = " AND (" & WhereClause & ")"



            Dim intTotal As Double = 0
            Dim Sql As String
            Dim oRs As Recordset
            Dim Ind As Integer
            Dim intCurrent As Integer

            ' One connection serves every query, and the scratch table too, for all columns and
            ' windows.
            Dim dbMain As Connection = mysql.open("", "", "", "", True)
            Dim firstDate As Date
            Dim endDate As Date
            Dim Section As ToolStripMenuItem
            ' Each checked item becomes one series and one new column, and its Tag is read as a
            ' year.
            For Each Section In btColumn.DropDownItems
                If Section.Checked Then
                    ' The running total restarts for each year, so cumulative curves of different
                    ' years start from zero.
                    intTotal = 0
                    ' A column is appended for this year; intCurrent is its index, and row 0 of it
                    ' receives the Tag as a header.
                    VS.Cols.Count += 1
                    intCurrent = VS.Cols.Count - 1
                    Dim Row As New ChartDataSeries
                    ' The Tag is used three ways: as the series label, as the column header text,
                    ' and as the year passed to DateSerial and the week helpers.
                    Dim RegionName As String = Section.Tag
                    Row.Label = RegionName
                    ' lastDate limits most queries to reservations whose fldmakedate is on or
                    ' before it. It is computed once per year from the text in cbWeek.
                    Dim lastDate As Date = GetEndOfWeek(RegionName, cbWeek.Text)
                    VS(0, intCurrent) = RegionName
                    VS.Cols(intCurrent).DataType = GetType(Double)
                    VS.Cols(intCurrent).Format = "N2"

                    ' Month and quarter windows start on the first day of the year. Week windows
                    ' start where GetStartOfFirstWeek says the first week of that year begins.
                    firstDate = DateSerial(RegionName, 1, 1)
                    If lType = Enums.XChart.Week Then firstDate = GetStartOfFirstWeek(RegionName)
                    endDate = firstDate

                    ' Each X index gives one window and one data point; row Ind of VS receives the
                    ' value for that index.
                    For Ind = ch.ChartArea.AxisX.Min To ch.ChartArea.AxisX.Max
                        ' Each window starts where the previous one ended, so windows follow each
                        ' other with no gap or overlap. On the first pass endDate still equals the
                        ' start, so the first window begins at the year start.
                        firstDate = endDate

                        ' A window is 7 days, one calendar month or three calendar months. Four
                        ' quarter indices cover twelve months from the start date.
                        Select Case lType
                            Case Enums.XChart.Week
                                endDate = firstDate.AddDays(7)
                            Case Enums.XChart.Month
                                endDate = firstDate.AddMonths(1)
                            Case Enums.XChart.Quarter
                                endDate = firstDate.AddMonths(3)
                        End Select

                        Dim sectionClause As String = ""
                        Dim oItem As ToolStripMenuItem

                        ' A checked section matches a reservation that has at least one object
                        ' assigned to that section for the window's start year; several checked
                        ' sections are joined by OR.
                        For Each oItem In btSection.DropDownItems
                            If oItem.Checked Then
                                If sectionClause.Length > 0 Then sectionClause += " OR "
                                ' firstDate.Year picks the section assignments, so a week window
                                ' that spans a year end uses the assignments of the year it starts
                                ' in.
                                sectionClause += "tblreservation.fldreservationid in (select tblreservationobjects.fldreservationid from tblreservationobjects LEFT JOIN tblobjectsections on tblreservationobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & firstDate.Year & " WHERE tblobjectsections.fldsectionid = " & oItem.Tag & ")"
                            End If
                        Next

                        ' As with the type filter, an empty list means no section filter.
                        If sectionClause.Length > 0 Then sectionClause = " AND (" & sectionClause & ")"

                        Dim lValue As Double = 0
                        Dim cLabel As String = ""
                        ' Date ranges are half-open, from firstDate inclusive to endDate
                        ' exclusive. Each query returns its result in a column named qty, which is
                        ' read after this Select.
                        Select Case lStatistic
                            Case Enums.TypeStatistic._Reservations
                                ' Counts reservations that begin inside the window.
                                cLabel = " SELECT count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._Input
                                ' Counts reservations entered (fldmakedate) inside the window
                                ' rather than starting in it.
                                cLabel = " SELECT count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 AND fldmakedate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldmakedate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._Persons
                                ' Sums adults plus both child fields over reservations entered in
                                ' the window; with no matching rows the sum is NULL and the value
                                ' stays 0.
                                cLabel = " SELECT sum(fldadults+fldchild1+fldchild2) as qty from tblreservation WHERE flddeleted = 0 AND fldmakedate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldmakedate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._AverageDuration
                                ' Average stay length in days: datediff of end minus begin for
                                ' reservations that begin in the window.
                                cLabel = " SELECT avg(datediff(fldenddate,fldbegindate)) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._AverageInput
                                ' Average lead time in days between entry and arrival for
                                ' reservations that begin in the window.
                                cLabel = " SELECT avg(datediff(fldbegindate,fldmakedate)) as qty from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._UsedObjects
                                ' The scratch table is dropped before it is created because the
                                ' same name is reused in every window.
                                dbMain.Execute("drop table if exists `" & intTerminal & "_tmp`;")
                                ' The HEAP engine keeps the scratch rows in memory.
                                dbMain.Execute("create table `" & intTerminal & "_tmp` (`fldreservationid` INT(11) NOT NULL DEFAULT '0',`fldbegindate` datetime default null, `fldenddate` datetime default null) ENGINE=HEAP Default CHARSET=latin1;")

                                ' Picks reservations that overlap the window at all: they begin
                                ' before its end and finish after its start.
                                dbMain.Execute("insert into `" & intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate) select fldreservationid,fldbegindate,fldenddate from tblreservation where flddeleted = 0 and fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldenddate > '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "';")
                                ' Clips begin and end dates to the window, so only nights inside
                                ' it are counted. A stay starting 3 days before the window and
                                ' ending 2 days into it keeps 2 nights.
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldbegindate = '" & Format(firstDate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "';")
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldenddate = '" & Format(endDate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(endDate, "yyyy-MM-dd") & "';")
                                ' For each staged reservation, its object count is multiplied by
                                ' its clipped nights and the products are summed. Two objects over
                                ' those 2 nights give 4.
                                cLabel = " select sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = " & intTerminal & "_tmp.fldreservationid)*datediff(fldenddate,fldbegindate))as qty FROM " & intTerminal & "_tmp;"
                            Case Enums.TypeStatistic._AveragePerReservation
                                ' For each reservation beginning in the window, nights times
                                ' quantity times price is summed over its invoice lines, then
                                ' averaged across reservations.
                                cLabel = " select avg((select sum(fldnights*fldqty*fldprice) as qty from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoice.fldreservationid = tblreservation.fldreservationid)) as qty  from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._TotalAllReservation
                                ' Same per-reservation invoice amount, but summed over all
                                ' reservations instead of averaged.
                                cLabel = " select sum((select sum(fldnights*fldqty*fldprice) as qty from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoice.fldreservationid = tblreservation.fldreservationid)) as qty  from tblreservation WHERE flddeleted = 0 AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & ";"
                            Case Enums.TypeStatistic._QTYArrDep
                                ' Arrivals in the window plus departures in the window, so a stay
                                ' that starts and ends inside it counts twice. This query has no
                                ' fldmakedate cutoff.
                                cLabel = " SELECT (select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' " & WhereClause & sectionClause & ")+(select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 AND fldenddate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' " & WhereClause & sectionClause & ") as qty"
                            Case Enums.TypeStatistic._NewCustomer
                                ' New customers: reservations lying fully inside the window whose
                                ' customer has no non-deleted reservation beginning before the
                                ' window starts.
                                cLabel = "select count(fldreservationid)as qty from tblreservation where flddeleted = 0  and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' and fldcustomer <> 0 " & WhereClause & sectionClause & " and fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' and fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldcustomer not in (select fldcustomer from tblreservation where flddeleted = 0 and fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "')"
                            Case Enums.TypeStatistic._OldCustomer
                                ' Returning customers: the same window test, limited to customers
                                ' who do have an earlier reservation.
                                cLabel = "select count(fldreservationid)as qty from tblreservation where flddeleted = 0 and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' and fldcustomer <> 0 " & WhereClause & sectionClause & " and fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' and fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldcustomer in (select fldcustomer from tblreservation where flddeleted = 0 and fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "')"
                            Case Enums.TypeStatistic._CustomerCoeffient
                                ' Ratio of new-customer to returning-customer reservations in the
                                ' window. If the divisor is zero, MySQL returns NULL, so lValue
                                ' stays 0.
                                cLabel = "select (select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 " & WhereClause & sectionClause & " and fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' and fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldcustomer not in (select fldcustomer from tblreservation where flddeleted = 0 and fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "'))/(select count(fldreservationid) from tblreservation where flddeleted = 0 and fldcustomer <> 0 " & WhereClause & sectionClause & " and fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' and fldenddate < '" & Format(endDate, "yyyy-MM-dd") & "' and fldcustomer in (select fldcustomer from tblreservation where flddeleted = 0 and fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "')) as qty;"
                            Case Enums.TypeStatistic._AverageAge
                                ' Average age in years (days divided by 365) of contacts with
                                ' fldindex 0, for customers with a reservation beginning in the
                                ' window.
                                cLabel = "select avg(datediff(now(),fldbirthdate)/365) as qty from tblcustomercontacts where fldbirthdate is not null and fldindex = 0 and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"
                            Case Enums.TypeStatistic._AverageAgeAll
                                ' Same average age, but over every contact of those customers, not
                                ' only those with fldindex 0.
                                cLabel = "select avg(datediff(now(),fldbirthdate)/365) as qty from tblcustomercontacts where fldbirthdate is not null and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"
                            Case Enums.TypeStatistic._AgeGroup
                                ' Counts contacts whose age is strictly between Val(VAR1) and
                                ' Val(VAR2). Val turns the text into a number, so non-numeric
                                ' input becomes 0, and Str turns it back into SQL text.
                                cLabel = "select count(fldcustomerid) as qty from tblcustomercontacts where fldbirthdate is not null and datediff(now(),fldbirthdate)/365 > " & Str(Val(VAR1)) & " and datediff(now(),fldbirthdate)/365 < " & Str(Val(VAR2)) & " and fldcustomerid in (select fldcustomer from tblreservation WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "');"
                            Case Enums.TypeStatistic._AveragePersonsPerReservation
                                ' Average number of contact rows per reservation's customer, for
                                ' reservations beginning in the window.
                                cLabel = "select avg((select count(fldcustomerid) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer))as qty from tblreservation WHERE tblreservation.flddeleted = 0 and tblreservation.fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND tblreservation.fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "';"
                            Case Enums.TypeStatistic._Internet
                                ' Counts reservations beginning in the window with
                                ' fldemailimported = 1; the next case counts those with 0.
                                cLabel = "select count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldemailimported = 1;"
                            Case Enums.TypeStatistic._Manual
                                cLabel = "select count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldemailimported = 0;"
                            Case Enums.TypeStatistic._InternetCoefficient 'Bereken mail by email
                                ' Ratio of imported to non-imported reservation counts; a zero
                                ' divisor again gives NULL and a value of 0.
                                cLabel = "select (select count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldemailimported = 1)/(select count(fldreservationid) as qty from tblreservation WHERE flddeleted = 0 and fldmakedate <= '" & Format(lastDate, "yyyy-MM-dd") & "' AND fldbegindate >= '" & Format(firstDate, "yyyy-MM-dd") & "' AND fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND fldcustomer <> 0 " & WhereClause & sectionClause & " AND fldemailimported = 0) as qty;"
                            Case Enums.TypeStatistic._CountNights
                                Dim sectionClauses As String = ""
                                Dim oItems As ToolStripMenuItem

                                ' This filter puts the section condition straight on the joined
                                ' tblobjectsections rows instead of using a subquery per
                                ' reservation.
                                For Each oItems In btSection.DropDownItems
                                    If oItems.Checked Then
                                        If sectionClauses.Length > 0 Then sectionClauses += " OR "
                                        sectionClauses += " tblobjectsections.fldsectionid = " & oItems.Tag & " "
                                    End If
                                Next

                                If sectionClauses.Length > 0 Then sectionClauses = " AND (" & sectionClauses & ")"

                                ' The scratch table is rebuilt per window, with the same columns
                                ' as for the object statistic.
                                dbMain.Execute("drop table if exists `" & intTerminal & "_tmp`;")
                                dbMain.Execute("create table `" & intTerminal & "_tmp` (`fldreservationid` INT(11) NOT NULL DEFAULT '0',`fldbegindate` datetime default null, `fldenddate` datetime default null) ENGINE=HEAP Default CHARSET=latin1;")

                                ' The insert starts from tblreservationobjects, so a reservation
                                ' is staged once per matching object row. Summed nights therefore
                                ' grow with the number of objects.
                                cLabel = "insert into `" & intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate) select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid left join tblobjectsections on tblreservationobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & firstDate.Year & " where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0  AND tblreservation.fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND tblreservation.fldenddate > '" & Format(firstDate, "yyyy-MM-dd") & "' " & WhereClause & " " & sectionClauses & ";"
                                dbMain.Execute(cLabel)
                                ' Clips dates to the window exactly as the object statistic does,
                                ' before nights are summed.
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldbegindate = '" & Format(firstDate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "';")
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldenddate = '" & Format(endDate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(endDate, "yyyy-MM-dd") & "';")

                                cLabel = " SELECT sum(datediff(fldenddate,fldbegindate)) as qty from `" & intTerminal & "_tmp`;"

                            Case Enums.TypeStatistic._CountNightPersons
                                Dim sectionClauses As String = ""
                                Dim oItems As ToolStripMenuItem

                                For Each oItems In btSection.DropDownItems
                                    If oItems.Checked Then
                                        If sectionClauses.Length > 0 Then sectionClauses += " OR "
                                        sectionClauses += " tblobjectsections.fldsectionid = " & oItems.Tag & " "
                                    End If
                                Next

                                If sectionClauses.Length > 0 Then sectionClauses = " AND (" & sectionClauses & ")"

                                dbMain.Execute("drop table if exists `" & intTerminal & "_tmp`;")
                                ' This version adds fldqty to hold the person count of each staged
                                ' row.
                                dbMain.Execute("create table `" & intTerminal & "_tmp` (`fldreservationid` INT(11) NOT NULL DEFAULT '0',`fldbegindate` datetime default null, `fldenddate` datetime default null,`fldqty` INT(11) NOT NULL DEFAULT '0') ENGINE=HEAP Default CHARSET=latin1;")

                                ' Stores adults plus both child fields per staged object row, so
                                ' the later sum multiplies nights by persons.
                                cLabel = "insert into `" & intTerminal & "_tmp` (fldreservationid,fldbegindate,fldenddate,fldqty) select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate,(tblreservation.fldadults+tblreservation.fldchild1+tblreservation.fldchild2) from tblreservationobjects left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid left join tblobjectsections on tblreservationobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & firstDate.Year & " where tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0  AND tblreservation.fldbegindate < '" & Format(endDate, "yyyy-MM-dd") & "' AND tblreservation.fldenddate > '" & Format(firstDate, "yyyy-MM-dd") & "' " & WhereClause & " " & sectionClauses & ";"
                                dbMain.Execute(cLabel)
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldbegindate = '" & Format(firstDate, "yyyy-MM-dd") & "' WHERE fldbegindate < '" & Format(firstDate, "yyyy-MM-dd") & "';")
                                dbMain.Execute("update `" & intTerminal & "_tmp` set fldenddate = '" & Format(endDate, "yyyy-MM-dd") & "' WHERE fldenddate > '" & Format(endDate, "yyyy-MM-dd") & "';")
                                ' Clipped nights times persons, summed. Three persons over 4
                                ' nights inside the window add 12.
                                cLabel = " SELECT sum(datediff(fldenddate,fldbegindate)*fldqty) as qty from `" & intTerminal & "_tmp` ;"

                        End Select

                        ' Whichever branch ran, cLabel now holds a single SELECT with a qty
                        ' column, read through a forward-only, read-only cursor.
                        oRs = New Recordset
                        oRs.Open(cLabel, dbMain, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        ' With no row or a NULL qty, lValue keeps its 0, so empty windows plot as
                        ' zero rather than raising an error.
                        If Not oRs.EOF Then
                            If Not IsDBNull(oRs.Fields("qty").Value) Then
                                lValue = oRs.Fields("qty").Value
                            End If
                        End If
                        oRs.Close()

                        ' The total is updated in both modes but is only used when lCumulatief is
                        ' True.
                        intTotal += lValue
                        If Not lCumulatief Then

                            ' The plotted point is rounded to two decimals, while VS receives the
                            ' unrounded value and shows it through the N2 format.
                            Dim Point1 As New PointF(Ind, Math.Round(lValue, 2))
                            Row.PointData.Add(Point1)
                            VS(Ind, intCurrent) = lValue
                        Else

                            ' Cumulative mode plots the running total: window values of 3, 5 and 2
                            ' become 3, 8 and 10.
                            Dim Point1 As New PointF(Ind, Math.Round(intTotal, 2))
                            Row.PointData.Add(Point1)
                            VS(Ind, intCurrent) = intTotal
                        End If
                    Next
                    ' The series is added after all of its points exist, one series per checked
                    ' year.
                    ch.ChartGroups(0).ChartData.SeriesList.Add(Row)
                End If
            Next

            ' Only these three statistics create the scratch table, so only they need it dropped
            ' after the last window.
            If lStatistic = Enums.TypeStatistic._UsedObjects Or lStatistic = Enums.TypeStatistic._CountNights Or lStatistic = Enums.TypeStatistic._CountNightPersons Then
                dbMain.Execute("drop table if exists `" & intTerminal & "_tmp`;")
            End If

            ' The connection is closed here only when no exception was raised.
            mysql.Close(dbMain)


        Catch ex As Exception
            ' Any failure in a query or in the grid and series updates is passed to
            ' mysql.Errorhandler, and the rest of the loop is skipped.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0L, False, False)
        Finally
            ' Runs on success and on failure, undoing the suspended layout, the wait cursor and
            ' the disabled redraw set at the start.
            ch.ResumeLayout()
            Me.Cursor = Cursors.Default
            VS.Redraw = True
        End Try
    End Sub

#End Region

End Class
