' Shows, for a range of days, the weather values stored in tblweather, and optionally sets them
' beside daily counts drawn from tblreservation. Each result is written as chart series into ch
' and as one row per day into VS. Each statistic menu item stores a number from 1 to 5 in lasttype
' and calls Stat. Stat rebuilds the axes, the VS rows and the series for the days from dt1 up to,
' but not including, dt2. btPeriod changes dt1 and dt2 through cm.Selectdates and calls Stat again
' with lasttype, so the last chosen statistic follows the new range. btPrint prints either ch or
' VS, depending on the selected tab.
Option Explicit On
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Chart
Imports ADODB
Imports JalveRix
Imports System.Drawing.Printing


Public Class frmSWeather
    ''' <summary>
    ''' Shared by every Stat case: each case opens a connection through it, reads with it and closes
    ''' it through it again.
    ''' </summary>
    Private mysql As New clMySQL
    ''' <summary>
    ''' dt1 and dt2 start as one month ago and today, set when the form instance is created. They
    ''' are the only range Stat reads, and only btPeriod changes them afterwards.
    ''' </summary>
    Private dt1 As Date = Now.Date.AddMonths(-1)
    Private dt2 As Date = Now.Date
    Private cm As New clCommon
    ''' <summary>
    ''' Holds the last statistic number chosen from a menu, so btPeriod can rebuild the same view.
    ''' It stays 0 until a menu item is clicked, and Stat(0) matches no Case.
    ''' </summary>
    Private lasttype As Integer
    ''' <summary>
    ''' Rebuilds the whole view for statistic ltype: 1 is min/max temperature, 2 is temperature with
    ''' persons, 3 is temperature with objects, 4 is temperature with reservations, and 5 is the
    ''' weather evaluation. Any other value only runs the clearing and Y-axis reset below.
    ''' </summary>
    Private Sub Stat(ByVal ltype As Integer)

        Dim strsql As String
        strsql = ""
        ' Clears the content of rows 1 down to the last row and keeps row 0. The header texts are
        ' rewritten by each case anyway, and with an unknown ltype the previous headers stay over
        ' empty rows.
        VS.Clear(ClearFlags.Content, 1, 0, VS.Rows.Count - 1, VS.Cols.Count - 1)

        ' Case 5 puts named value labels and a fixed 0 to 4 range on the Y axis. This reset runs
        ' before every case so that a later temperature view does not keep those labels or that
        ' range.
        ch.ChartArea.AxisY.AnnoMethod = AnnotationMethodEnum.Values
        ch.ChartArea.AxisY.ValueLabels.Clear()
        ch.ChartArea.AxisY.AutoMin = True
        ch.ChartArea.AxisY.AutoMax = True
        'Temperatuur per dag
        Select Case ltype
            ' Plots one minimum and one maximum series with one point per day, and fills VS
            ' columns 1 and 2 with the same numbers.
            Case 1
                ' Starts as Nothing so that the Catch block can tell whether mysql.open got far
                ' enough to need a Close.
                Dim ConS As Connection = Nothing
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ch.SuspendLayout()
                    VS.Redraw = False
                    Dim dag As Integer
                    ch.ChartArea.AxisY.AutoMax = True
                    ch.ChartArea.AxisX.ValueLabels.Clear()
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.AnnotationRotation = 90
                    ch.ChartGroups(0).ChartData.SeriesList.Clear()

                    ' The number of days from dt1 to dt2, which excludes dt2 itself. For example,
                    ' if dt2 is three days after dt1, dag is 3 and the rows are dt1, dt1+1 and
                    ' dt1+2. If dt2 equals dt1, dag is 0, every loop is skipped and only the
                    ' header row remains.
                    dag = CInt(DateDiff(DateInterval.Day, dt1, dt2))
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.Min = 1
                    ' Setting Max to dag + 1 leaves one unit of room after the last point, which
                    ' is placed at x = dag.
                    ch.ChartArea.AxisX.Max = dag + 1
                    ch.ChartArea.AxisX.Text = "Datum"
                    Dim i As Integer
                    ' Position i on the X axis is labelled with the day dt1 + (i - 1), the same
                    ' day that row i of VS and point i of each series carry.
                    For i = 1 To dag
                        ch.ChartArea.AxisX.ValueLabels.Add(i, dt1.AddDays(i - 1))
                    Next i
                    ch.Header.Text = "Temperatuur per dag"
                    ' Row 0 holds the headers, so dag days need dag + 1 rows.
                    VS.Rows.Count = dag + 1
                    VS.Cols.Count = 3
                    VS(0, 0) = "Datum"
                    VS(0, 1) = "Min."
                    VS(0, 2) = "Max"
                    For i = 1 To dag
                        VS(i, 0) = dt1.AddDays(i - 1)
                    Next
                    VS.Cols(0).TextAlign = TextAlignEnum.LeftCenter
                    ch.ChartArea.AxisY.Text = "Temperatuur"
                    ' One connection serves every per-day query in the loop: this case runs one
                    ' query per day, cases 2 to 4 run two, and case 5 runs one.
                    ConS = mysql.open("", "", "", "", True)
                    Dim wmin As New C1.Win.C1Chart.ChartDataSeries, wmax As New C1.Win.C1Chart.ChartDataSeries
                    wmin.Label = "Minimum temperatuur" : wmax.Label = "Maximim temperatuur"
                    Dim mintemp, maxtemp As Integer
                    Dim dat As Date
                    Dim pointtemp1 As System.Drawing.PointF
                    Dim pointtemp2 As System.Drawing.PointF

                    For i = 1 To dag
                        dat = dt1.AddDays(i - 1)
                        ' Matches tblweather rows whose flddatetime equals the day formatted as
                        ' yyyy-MM-dd. Only the first returned row is read.
                        strsql = "select fldmin,fldmax from tblweather where flddatetime = '" & Format(dat, "yyyy-MM-dd") & "';"
                        ' When no tblweather row exists for the day, the fallback values 10 and 15
                        ' are plotted and listed exactly like stored values.
                        Dim RsTemp As New ADODB.Recordset : RsTemp.Open(strsql, ConS) : mintemp = 10 : maxtemp = 15
                        ' CInt on a null fldmin or fldmax throws. That ends the whole loop in the
                        ' Catch block, and no series is added to ch.
                        If Not RsTemp.EOF Then mintemp = CInt(RsTemp.Fields("fldmin").Value) : maxtemp = CInt(RsTemp.Fields("fldmax").Value)
                        RsTemp.Close()
                        ' The x value is the day index i rather than a date, so the point lines up
                        ' with value label i set above.
                        pointtemp1 = New System.Drawing.PointF(CSng(i), CSng(mintemp)) : wmin.PointData.Add(pointtemp1) : VS(i, 1) = mintemp
                        pointtemp2 = New System.Drawing.PointF(CSng(i), CSng(maxtemp)) : wmax.PointData.Add(pointtemp2) : VS(i, 2) = maxtemp
                    Next
                    ' The series are added only after every day has been read, so a failure
                    ' partway through leaves ch with no series at all.
                    ch.ChartGroups(0).ChartData.SeriesList.Add(wmin) : ch.ChartGroups(0).ChartData.SeriesList.Add(wmax)
                    mysql.Close(ConS)
                Catch ex As Exception
                    ' Closes the connection after a failure and passes the message and full
                    ' exception text to mysql.Errorhandler. Nothing is rethrown.
                    If ConS IsNot Nothing Then mysql.Close(ConS)
                    Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally
                    ' Runs on success and on failure alike, so the wait cursor, suspended layout
                    ' and disabled redraw never outlive the call.
                    ch.ResumeLayout()
                    Me.Cursor = Cursors.Default
                    VS.Redraw = True
                End Try
                'Temperatuur/personen
            Case 2
                ' Plots the daily maximum temperature beside the number of persons present that
                ' day, with the persons scaled down so both fit one Y axis.
                Dim ConS As Connection = Nothing
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ch.SuspendLayout()
                    VS.Redraw = False

                    Dim dag As Integer
                    ch.ChartArea.AxisX.ValueLabels.Clear()
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.AnnotationRotation = 90
                    ch.ChartGroups(0).ChartData.SeriesList.Clear()

                    dag = CInt(DateDiff(DateInterval.Day, dt1, dt2))
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.Min = 1
                    ch.ChartArea.AxisX.Max = dag + 1
                    ch.ChartArea.AxisX.Text = "Datum"
                    Dim i As Integer
                    For i = 1 To dag
                        ch.ChartArea.AxisX.ValueLabels.Add(i, dt1.AddDays(i - 1))
                    Next i
                    ch.Header.Text = "Temperatuur/Personen)"
                    VS.Rows.Count = dag + 1
                    VS.Cols.Count = 3
                    VS(0, 0) = "Datum"
                    VS(0, 1) = "Temperatuur"
                    VS(0, 2) = "Personen"
                    For i = 1 To dag
                        VS(i, 0) = dt1.AddDays(i - 1)
                    Next
                    VS.Cols(0).TextAlign = TextAlignEnum.LeftCenter
                    ch.ChartArea.AxisY.Text = "Temperatuur/personen"
                    ConS = mysql.open("", "", "", "", True)
                    Dim wmin As New C1.Win.C1Chart.ChartDataSeries, wmax As New C1.Win.C1Chart.ChartDataSeries
                    wmin.Label = "Temperatuur" : wmax.Label = "Personen / 100"
                    Dim maxtemp As Integer
                    Dim dat As Date
                    Dim pointtemp1 As System.Drawing.PointF
                    Dim pointtemp2 As System.Drawing.PointF

                    For i = 1 To dag
                        dat = dt1.AddDays(i - 1)
                        strsql = "select fldmax from tblweather where flddatetime = '" & Format(dat, "yyyy-MM-dd") & "';"
                        ' Only fldmax is read here, with 15 as the fallback when the day has no
                        ' tblweather row.
                        Dim RsTemp As New ADODB.Recordset : RsTemp.Open(strsql, ConS) : maxtemp = 15
                        If Not RsTemp.EOF Then maxtemp = CInt(RsTemp.Fields("fldmax").Value)
                        RsTemp.Close()
                        VS(i, 1) = maxtemp
                        pointtemp1 = New System.Drawing.PointF(CSng(i), CSng(maxtemp)) : wmin.PointData.Add(pointtemp1)
                        'Zoek personen per dag
                        strsql = "select sum(fldadults)as adults,sum(fldchild1)as child1,sum(fldchild2)as child2,count(fldreservationid) as reservations,"
                        ' For each matching reservation, counts its tblreservationobjects rows and
                        ' sums those counts. Case 2 reads only the person columns from this query.
                        strsql += " sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)) as objects, "
                        strsql += " sum(fldanimals) as animals from tblreservation "
                        strsql += " WHERE tblreservation.fldcustomer <> 0 AND tblreservation.flddeleted = 0 "
                        ' A reservation counts for a day when it begins on or before that day and
                        ' ends after it, so the end day is not counted. For example, begin D and
                        ' end D+2 count on D and D+1 only.
                        strsql += " AND tblreservation.fldbegindate <= '" & Format(dat, "yyyy-MM-dd") & "'"
                        strsql += " and tblreservation.fldenddate > '" & Format(dat, "yyyy-MM-dd") & "'"
                        ' Starts at 0 because SUM over no matching reservations returns NULL
                        ' rather than 0. The IsDBNull checks then leave pers at 0 for an empty
                        ' day.
                        Dim pers As Integer = 0
                        RsTemp = New ADODB.Recordset : RsTemp.Open(strsql, ConS)
                        If Not RsTemp.EOF Then
                            ' Adults, child1 and child2 are added into one person total; animals
                            ' and objects are ignored in this case.
                            If Not IsDBNull(RsTemp.Fields("adults").Value) Then pers += CInt(RsTemp.Fields("adults").Value)
                            If Not IsDBNull(RsTemp.Fields("child1").Value) Then pers += CInt(RsTemp.Fields("child1").Value)
                            If Not IsDBNull(RsTemp.Fields("child2").Value) Then pers += CInt(RsTemp.Fields("child2").Value)
                        End If
                        RsTemp.Close()
                        ' The "/" operator gives a Double, so 250 persons plot as 2.5, not 2,
                        ' while VS keeps the unscaled 250.
                        pointtemp2 = New System.Drawing.PointF(CSng(i), CSng(pers / 100))
                        wmax.PointData.Add(pointtemp2)
                        VS(i, 2) = pers
                    Next
                    ch.ChartGroups(0).ChartData.SeriesList.Add(wmin) : ch.ChartGroups(0).ChartData.SeriesList.Add(wmax)
                    mysql.Close(ConS)
                Catch ex As Exception
                    If ConS IsNot Nothing Then mysql.Close(ConS)
                    Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally
                    ch.ResumeLayout()
                    Me.Cursor = Cursors.Default
                    VS.Redraw = True
                End Try
            ' Same structure as case 2, but the second series is the number of reservation objects
            ' in use on each day.
            Case 3
                Dim ConS As Connection = Nothing
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ch.SuspendLayout()
                    VS.Redraw = False
                    Dim dag As Integer
                    ch.ChartArea.AxisY.AutoMax = True
                    ch.ChartArea.AxisX.ValueLabels.Clear()
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.AnnotationRotation = 90
                    ch.ChartGroups(0).ChartData.SeriesList.Clear()

                    dag = CInt(DateDiff(DateInterval.Day, dt1, dt2))
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.Min = 1
                    ch.ChartArea.AxisX.Max = dag + 1
                    ch.ChartArea.AxisX.Text = "Datum"
                    Dim i As Integer
                    For i = 1 To dag
                        ch.ChartArea.AxisX.ValueLabels.Add(i, dt1.AddDays(i - 1))
                    Next i
                    ch.Header.Text = "Temperatuur/objecten)"
                    VS.Rows.Count = dag + 1
                    VS.Cols.Count = 3
                    VS(0, 0) = "Datum"
                    VS(0, 1) = "Temperatuur"
                    VS(0, 2) = "Objecten"
                    For i = 1 To dag
                        VS(i, 0) = dt1.AddDays(i - 1)
                    Next
                    VS.Cols(0).TextAlign = TextAlignEnum.LeftCenter
                    ch.ChartArea.AxisY.Text = "Temperatuur/objecten"
                    ConS = mysql.open("", "", "", "", True)
                    Dim wmin As New C1.Win.C1Chart.ChartDataSeries, wmax As New C1.Win.C1Chart.ChartDataSeries
                    wmin.Label = "Temperatuur" : wmax.Label = "objecten / 10"
                    Dim maxtemp As Integer
                    Dim dat As Date
                    Dim pointtemp1 As System.Drawing.PointF
                    Dim pointtemp2 As System.Drawing.PointF

                    For i = 1 To dag
                        dat = dt1.AddDays(i - 1)
                        strsql = "select fldmax from tblweather where flddatetime = '" & Format(dat, "yyyy-MM-dd") & "';"
                        Dim RsTemp As New ADODB.Recordset : RsTemp.Open(strsql, ConS) : maxtemp = 15
                        If Not RsTemp.EOF Then maxtemp = CInt(RsTemp.Fields("fldmax").Value)
                        RsTemp.Close()
                        VS(i, 1) = maxtemp
                        pointtemp1 = New System.Drawing.PointF(CSng(i), CSng(maxtemp)) : wmin.PointData.Add(pointtemp1)
                        'Zoek objecten per dag
                        strsql = "select sum(fldadults)as adults,sum(fldchild1)as child1,sum(fldchild2)as child2,count(fldreservationid) as reservations,"
                        strsql += " sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)) as objects, "
                        strsql += " sum(fldanimals) as animals from tblreservation "
                        strsql += " WHERE tblreservation.fldcustomer <> 0 AND tblreservation.flddeleted = 0 "
                        strsql += " AND tblreservation.fldbegindate <= '" & Format(dat, "yyyy-MM-dd") & "'"
                        strsql += " and tblreservation.fldenddate > '" & Format(dat, "yyyy-MM-dd") & "'"
                        Dim obj As Integer = 0
                        RsTemp = New ADODB.Recordset : RsTemp.Open(strsql, ConS)
                        If Not RsTemp.EOF Then
                            ' Takes the summed per-reservation object counts. It stays 0 when no
                            ' reservation matches, because the sum is then NULL.
                            If Not IsDBNull(RsTemp.Fields("objects").Value) Then obj = CInt(RsTemp.Fields("objects").Value)
                        End If
                        RsTemp.Close()
                        ' Objects are divided by 10 for the chart only: 37 objects plot at 3.7,
                        ' while VS shows 37.
                        pointtemp2 = New System.Drawing.PointF(CSng(i), CSng(obj / 10))
                        wmax.PointData.Add(pointtemp2)
                        VS(i, 2) = obj
                    Next
                    ch.ChartGroups(0).ChartData.SeriesList.Add(wmin) : ch.ChartGroups(0).ChartData.SeriesList.Add(wmax)
                    mysql.Close(ConS)
                Catch ex As Exception
                    If ConS IsNot Nothing Then mysql.Close(ConS)
                    Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally
                    ch.ResumeLayout()
                    Me.Cursor = Cursors.Default
                    VS.Redraw = True
                End Try
            ' Same structure as case 2, but the second series counts the reservations active on
            ' each day.
            Case 4
                Dim ConS As Connection = Nothing
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ch.SuspendLayout()
                    VS.Redraw = False
                    Dim dag As Integer
                    ch.ChartArea.AxisY.AutoMax = True
                    ch.ChartArea.AxisX.ValueLabels.Clear()
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.AnnotationRotation = 90
                    ch.ChartGroups(0).ChartData.SeriesList.Clear()

                    dag = CInt(DateDiff(DateInterval.Day, dt1, dt2))
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.Min = 1
                    ch.ChartArea.AxisX.Max = dag + 1
                    ch.ChartArea.AxisX.Text = "Datum"
                    Dim i As Integer
                    For i = 1 To dag
                        ch.ChartArea.AxisX.ValueLabels.Add(i, dt1.AddDays(i - 1))
                    Next i
                    ch.Header.Text = "Temperatuur/reserveringen)"
                    VS.Rows.Count = dag + 1
                    VS.Cols.Count = 3
                    VS(0, 0) = "Datum"
                    VS(0, 1) = "Temperatuur"
                    VS(0, 2) = "Reserveringen"
                    For i = 1 To dag
                        VS(i, 0) = dt1.AddDays(i - 1)
                    Next
                    VS.Cols(0).TextAlign = TextAlignEnum.LeftCenter
                    ch.ChartArea.AxisY.Text = "Temperatuur/reserveringen"
                    ConS = mysql.open("", "", "", "", True)
                    Dim wmin As New C1.Win.C1Chart.ChartDataSeries, wmax As New C1.Win.C1Chart.ChartDataSeries
                    wmin.Label = "Temperatuur" : wmax.Label = "reserveringen / 10"
                    Dim maxtemp As Integer
                    Dim dat As Date
                    Dim pointtemp1 As System.Drawing.PointF
                    Dim pointtemp2 As System.Drawing.PointF

                    For i = 1 To dag
                        dat = dt1.AddDays(i - 1)
                        strsql = "select fldmax from tblweather where flddatetime = '" & Format(dat, "yyyy-MM-dd") & "';"
                        Dim RsTemp As New ADODB.Recordset : RsTemp.Open(strsql, ConS) : maxtemp = 15
                        If Not RsTemp.EOF Then maxtemp = CInt(RsTemp.Fields("fldmax").Value)
                        RsTemp.Close()
                        VS(i, 1) = maxtemp
                        pointtemp1 = New System.Drawing.PointF(CSng(i), CSng(maxtemp)) : wmin.PointData.Add(pointtemp1)
                        'Zoek reserveringen per dag
                        strsql = "select sum(fldadults)as adults,sum(fldchild1)as child1,sum(fldchild2)as child2,count(fldreservationid) as reservations,"
                        strsql += " sum((select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid)) as objects, "
                        strsql += " sum(fldanimals) as animals from tblreservation "
                        strsql += " WHERE tblreservation.fldcustomer <> 0 AND tblreservation.flddeleted = 0 "
                        strsql += " AND tblreservation.fldbegindate <= '" & Format(dat, "yyyy-MM-dd") & "'"
                        strsql += " and tblreservation.fldenddate > '" & Format(dat, "yyyy-MM-dd") & "'"
                        Dim res As Integer = 0
                        RsTemp = New ADODB.Recordset : RsTemp.Open(strsql, ConS)
                        If Not RsTemp.EOF Then
                            ' COUNT returns 0 rather than NULL when nothing matches, so the
                            ' IsDBNull check does not change the result for an empty day.
                            If Not IsDBNull(RsTemp.Fields("reservations").Value) Then res = CInt(RsTemp.Fields("reservations").Value)
                        End If
                        RsTemp.Close()
                        ' Reservations are divided by 10 for the chart only: 12 reservations plot
                        ' at 1.2, while VS shows 12.
                        pointtemp2 = New System.Drawing.PointF(CSng(i), CSng(res / 10))
                        wmax.PointData.Add(pointtemp2)
                        VS(i, 2) = res
                    Next
                    ch.ChartGroups(0).ChartData.SeriesList.Add(wmin) : ch.ChartGroups(0).ChartData.SeriesList.Add(wmax)
                    mysql.Close(ConS)
                Catch ex As Exception
                    If ConS IsNot Nothing Then mysql.Close(ConS)
                    Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally
                    ch.ResumeLayout()
                    Me.Cursor = Cursors.Default
                    VS.Redraw = True
                End Try
            ' Plots the stored evaluation value per day on a Y axis labelled with five named steps
            ' from 0 to 4. VS shows the matching text.
            Case 5
                Dim ConS As Connection = Nothing
                Try
                    Me.Cursor = Cursors.WaitCursor
                    ch.SuspendLayout()
                    VS.Redraw = False
                    Dim dag As Integer
                    ch.ChartArea.AxisY.AutoMax = True
                    ch.ChartGroups(0).ChartData.SeriesList.Clear()

                    dag = CInt(DateDiff(DateInterval.Day, dt1, dt2))
                    ch.ChartArea.AxisX.ValueLabels.Clear()
                    ch.ChartArea.AxisX.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisX.AnnotationRotation = 90

                    ch.ChartArea.AxisX.Min = 1
                    ch.ChartArea.AxisX.Max = dag + 1
                    ch.ChartArea.AxisX.Text = "Datum"
                    Dim i As Integer
                    For i = 1 To dag
                        ch.ChartArea.AxisX.ValueLabels.Add(i, dt1.AddDays(i - 1))
                    Next i
                    ' The evaluation value plots directly at the Y label with that number, for
                    ' example 3 sits at "Goed". The reset at the top of Stat removes these labels
                    ' again for the other cases.
                    ch.ChartArea.AxisY.AnnoMethod = AnnotationMethodEnum.ValueLabels
                    ch.ChartArea.AxisY.ValueLabels.Add(0, "Zeer slecht")
                    ch.ChartArea.AxisY.ValueLabels.Add(1, "Slecht")
                    ch.ChartArea.AxisY.ValueLabels.Add(2, "Normaal")
                    ch.ChartArea.AxisY.ValueLabels.Add(3, "Goed")
                    ch.ChartArea.AxisY.ValueLabels.Add(4, "Zeer goed")
                    ' Fixing Min and Max to 0 and 4 keeps all five labels visible even when the
                    ' range holds only a few distinct values.
                    ch.ChartArea.AxisY.Max = 4
                    ch.ChartArea.AxisY.Min = 0
                    ch.ChartArea.AxisY.Visible = True
                    ch.ChartArea.AxisY.TickLabels = TickLabelsEnum.NextToAxis
                    ch.Header.Text = "Weer evaluatie)"
                    VS.Rows.Count = dag + 1
                    VS.Cols.Count = 3
                    VS(0, 0) = "Datum"
                    VS(0, 1) = "Evaluatie"
                    VS(0, 2) = ""

                    For i = 1 To dag
                        VS(i, 0) = dt1.AddDays(i - 1)
                    Next
                    VS.Cols(0).TextAlign = TextAlignEnum.LeftCenter
                    ch.ChartArea.AxisY.Text = "Evaluatie"
                    ConS = mysql.open("", "", "", "", True)
                    Dim wmin As New C1.Win.C1Chart.ChartDataSeries, wmax As New C1.Win.C1Chart.ChartDataSeries
                    wmin.Label = "Temperatuur" : wmax.Label = "reserveringen / 10"
                    Dim eval As Integer
                    Dim dat As Date
                    Dim pointtemp1 As System.Drawing.PointF

                    For i = 1 To dag
                        dat = dt1.AddDays(i - 1)
                        strsql = "select fldevaluation from tblweather where flddatetime = '" & Format(dat, "yyyy-MM-dd") & "';"
                        ' Days without a tblweather row get 2, which sits at the middle label
                        ' "Normaal".
                        Dim RsTemp As New ADODB.Recordset : RsTemp.Open(strsql, ConS) : eval = 2
                        If Not RsTemp.EOF Then eval = CInt(RsTemp.Fields("fldevaluation").Value)
                        RsTemp.Close()
                        VS(i, 1) = eval
                        pointtemp1 = New System.Drawing.PointF(CSng(i), CSng(eval)) : wmin.PointData.Add(pointtemp1)
                        ' Replaces the number just stored in column 1 with
                        ' clGlobal.arWeatherEvaluation indexed by the same value. VS therefore
                        ' ends up with that entry, while the chart keeps the number.
                        VS(i, 1) = clGlobal.arWeatherEvaluation(eval)
                    Next
                    ' Only the evaluation series is added to ch.
                    ch.ChartGroups(0).ChartData.SeriesList.Add(wmin)
                    mysql.Close(ConS)
                Catch ex As Exception
                    If ConS IsNot Nothing Then mysql.Close(ConS)
                    Call mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                Finally
                    ch.ResumeLayout()
                    Me.Cursor = Cursors.Default
                    VS.Redraw = True
                End Try
        End Select

    End Sub

    Private Sub WeerpersonenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeerpersonenToolStripMenuItem.Click
        ' Remembers the choice before drawing, so a later period change redraws this same
        ' statistic.
        lasttype = 1
        Call Stat(lasttype)
    End Sub

    Private Sub frmSWeather_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.ClientSizeChanged
        ' Passes the current WindowState and ToolStrip1 to cm.MergeToolbar each time the client
        ' size changes.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmSWeather_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' ToolStripManager.RevertMerge takes ToolStrip1's items back out of the main form's
        ' toolstrip, so they don't stay there after this form closes.
        ToolStripManager.RevertMerge(Global.JalveRix.clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmSWeather_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the starting range before any statistic is drawn; no Stat call is made on load.
        txtinfo.Text = dt1 & " <-> " & dt2
    End Sub

    Private Sub btPeriod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPeriod.Click
        ' Only when cm.Selectdates returns True are the range text and the view rebuilt. Before
        ' any menu choice lasttype is 0, so Stat then only clears the VS rows.
        If cm.Selectdates(dt1, dt2) Then
            txtinfo.Text = dt1 & " <-> " & dt2
            Call Stat(lasttype)
        End If
    End Sub

    Private Sub TemperatuurpersonenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemperatuurpersonenToolStripMenuItem.Click
        lasttype = 2
        Call Stat(lasttype)
    End Sub

    Private Sub TemperatuurobjectenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemperatuurobjectenToolStripMenuItem.Click
        lasttype = 3
        Call Stat(lasttype)
    End Sub

    Private Sub TemperatuurReserveringenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TemperatuurReserveringenToolStripMenuItem.Click
        lasttype = 4
        Call Stat(lasttype)
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        ' Tab 0 prints ch and tab 1 prints VS; any other tab index prints nothing.
        Select Case tbPages.SelectedIndex
            Case 0
                ' When clGlobal.VIRTUAL is False, ch prints directly to a landscape page inside a
                ' 1120 by 790 rectangle. Otherwise an image of ch is handed to clPrintPreview.
                If Not clGlobal.VIRTUAL Then
                    Dim pg As New PageSettings
                    pg.Landscape = True
                    Dim r As New Rectangle(0, 0, 1120, 790)
                    ch.PrintChart(CType(3, PrintScaleEnum), r, pg)
                Else
                    Dim pr As New clPrintPreview
                    pr.Printimage(ch.GetImage, clGlobal.Mainform, False, False, "Weer", True)
                End If
            Case 1
                Dim pr As New clPrintPreview
                ' The printed VS title joins the current header text and the period text, so the
                ' printout names both the statistic and its range.
                pr.PrintFlex(VS, clGlobal.Mainform, 0, False, ch.Header.Text & "   " & txtinfo.Text, False)
        End Select

    End Sub

    Private Sub EvaluatieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvaluatieToolStripMenuItem.Click
        ' Stores 5 so that btPeriod later redraws the evaluation view for the new range.
        lasttype = 5
        Call Stat(lasttype)
    End Sub
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub WizardToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WizardToolStripMenuItem.Click
        ' Opens the ch wizard; changes made there stay in place only until the next Stat call
        ' resets axes and series.
        ch.ShowWizard()
    End Sub

    Private Sub PropertiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PropertiesToolStripMenuItem.Click
        ch.ShowProperties()
    End Sub

    Private Sub TitelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TitelToolStripMenuItem.Click
        ' Sets the header's visibility from the item's current Checked value. The legend and
        ' footer items below follow the same pattern.
        ch.Header.Visible = TitelToolStripMenuItem.Checked
    End Sub

    Private Sub LegendeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LegendeToolStripMenuItem.Click
        ch.Legend.Visible = LegendeToolStripMenuItem.Checked
    End Sub

    Private Sub OpmaakdatumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpmaakdatumToolStripMenuItem.Click
        ch.Footer.Visible = OpmaakdatumToolStripMenuItem.Checked
    End Sub
End Class
