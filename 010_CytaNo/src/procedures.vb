' Prepares charts and grids for period statistics and does the week arithmetic they rely on.
' setChartX sets a chart's x axis and the first grid column for weeks, months or quarters.
' GetEndOfWeek builds on GetStartOfFirstWeek, which in turn uses DateOfFirstDayofWeek, with weeks
' starting on Monday. GetAges reads an age range from a modal dialog. Exceptions are caught and
' passed to the shared mySQL error handler instead of being raised to callers.
Imports ADODB
Imports System.Windows.Forms
Imports JalveRix.clGlobal

Module procedures

    ''' <summary>
    ''' Shared by every method in the module, and used only to report caught exceptions.
    ''' </summary>
    Private mySQL As New JalveRix.clMySQL

    ''' <summary>
    ''' Row 0 is the header, so row x holds period x. Because the grid is cut down to one column,
    ''' callers must add data columns after this call.
    ''' </summary>
    Public Sub setChartX(ByVal lChart As C1.Win.C1Chart.C1Chart, ByVal lGrid As C1.Win.C1FlexGrid.C1FlexGrid, ByVal lType As XChart)
        Try
            Dim x As Integer

            ' Only the month case adds value labels, so clearing them first keeps labels from an
            ' earlier call from stacking up or lingering.
            lChart.ChartArea.AxisX.ValueLabels.Clear()

            Select Case lType
                Case XChart.Week
                    lChart.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.Values
                    lChart.ChartArea.AxisX.Min = 1
                    lChart.ChartArea.AxisX.Max = 52
                    lChart.ChartArea.AxisX.Text = "Weken"

                    lChart.Header.Text = "Overzicht per week"

                    ' 53 rows means the header plus weeks 1 to 52, so a 53rd week has no row.
                    lGrid.Rows.Count = 53
                    lGrid.Cols.Count = 1

                    lGrid(0, 0) = "Weken"
                    For x = 1 To 52
                        lGrid(x, 0) = x
                    Next

                    lGrid.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

                Case XChart.Month
                    lChart.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.ValueLabels
                    lChart.ChartArea.AxisX.Min = 1
                    lChart.ChartArea.AxisX.Max = 12
                    lChart.ChartArea.AxisX.Text = "Maanden"

                    ' When _ML is set, the text comes from _TL by id. Otherwise the Dutch name is
                    ' used. IIf evaluates both arguments, so _TL runs either way.
                    lChart.ChartArea.AxisX.ValueLabels.Add(1, IIf(_ML, _TL(3090), "Januari"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(2, IIf(_ML, _TL(3091), "Februari"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(3, IIf(_ML, _TL(3092), "Maart"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(4, IIf(_ML, _TL(3093), "April"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(5, IIf(_ML, _TL(3094), "Mei"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(6, IIf(_ML, _TL(3095), "Juni"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(7, IIf(_ML, _TL(3096), "Juli"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(8, IIf(_ML, _TL(3097), "Augustus"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(9, IIf(_ML, _TL(3098), "September"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(10, IIf(_ML, _TL(3099), "Oktober"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(11, IIf(_ML, _TL(3100), "November"))
                    lChart.ChartArea.AxisX.ValueLabels.Add(12, IIf(_ML, _TL(3101), "December"))

                    lChart.Header.Text = "Overzicht per maand"

                    lGrid.Rows.Count = 13
                    lGrid.Cols.Count = 1

                    lGrid(0, 0) = "Maanden"
                    ' These must match the axis labels above, so that grid rows and chart points
                    ' line up by month.
                    lGrid(1, 0) = IIf(_ML, _TL(3090), "Januari")
                    lGrid(2, 0) = IIf(_ML, _TL(3091), "Februari")
                    lGrid(3, 0) = IIf(_ML, _TL(3092), "Maart")
                    lGrid(4, 0) = IIf(_ML, _TL(3093), "April")
                    lGrid(5, 0) = IIf(_ML, _TL(3094), "Mei")
                    lGrid(6, 0) = IIf(_ML, _TL(3095), "Juni")
                    lGrid(7, 0) = IIf(_ML, _TL(3096), "Juli")
                    lGrid(8, 0) = IIf(_ML, _TL(3097), "Augustus")
                    lGrid(9, 0) = IIf(_ML, _TL(3098), "September")
                    lGrid(10, 0) = IIf(_ML, _TL(3099), "Oktober")
                    lGrid(11, 0) = IIf(_ML, _TL(3100), "November")
                    lGrid(12, 0) = IIf(_ML, _TL(3101), "December")

                    lGrid.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.LeftCenter

                Case XChart.quarter
                    lChart.ChartArea.AxisX.AnnoMethod = C1.Win.C1Chart.AnnotationMethodEnum.Values
                    lChart.ChartArea.AxisX.Min = 1
                    lChart.ChartArea.AxisX.Max = 4
                    lChart.ChartArea.AxisX.Text = "Kwartalen"

                    lChart.Header.Text = "Overzicht per kwartaal"

                    lGrid.Rows.Count = 5
                    lGrid.Cols.Count = 1

                    lGrid(0, 0) = "Kwartaal"
                    lGrid(1, 0) = 1
                    lGrid(2, 0) = 2
                    lGrid(3, 0) = 3
                    lGrid(4, 0) = 4

                    lGrid.Cols(0).TextAlign = C1.Win.C1FlexGrid.TextAlignEnum.CenterCenter

            End Select

            ' Records when the chart was built. Now is converted to text here.
            lChart.Footer.Text = Now


        Catch ex As Exception
            ' The error is reported but not rethrown, so the chart and grid may be left half
            ' configured.
            mySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Week 1 is the week that holds the year's first Thursday. Weekday with Monday first gives
    ''' Monday = 1 and Sunday = 7. If 1 January is a Saturday, x = 6 &gt; 4, so the week containing
    ''' 5 January is taken, which starts on 3 January.
    ''' </summary>
    Public Function GetStartOfFirstWeek(ByVal lYear As Integer) As Date
        Dim x As Integer

        x = Weekday(DateSerial(lYear, 1, 1), FirstDayOfWeek.Monday)

        If x > 4 Then
            GetStartOfFirstWeek = DateOfFirstDayofWeek(DateSerial(lYear, 1, 5))
        Else
            GetStartOfFirstWeek = DateOfFirstDayofWeek(DateSerial(lYear, 1, 1))
        End If

    End Function

    Public Function DateOfFirstDayofWeek(ByVal WhichDate As Date) As Date
        On Error GoTo L0
        Dim Days As Integer = Weekday(WhichDate, FirstDayOfWeek.Monday)

        ' Steps back Days - 1 days. For a Thursday, Days = 4, so it moves back 3 days to Monday.
        DateOfFirstDayofWeek = DateAdd("D", Days * -1 + 1, WhichDate)
        Exit Function

' Any error gives today's date instead of an exception.
L0:
        DateOfFirstDayofWeek = Now.Date
    End Function

    Public Function GetEndOfWeek(ByVal lYear As Integer, ByVal lWeek As Integer) As Date
        Dim f As Date

        f = GetStartOfFirstWeek(lYear)

        ' Adds 7 * lWeek - 1 days to the first Monday, which gives that week's Sunday. Week 1 ends
        ' 6 days after the start. lWeek is not range checked.
        GetEndOfWeek = f.AddDays(7 * lWeek - 1)
    End Function

    ''' <summary>
    ''' The ByRef arguments fill the dialog in advance and are overwritten only when the user
    ''' presses OK. Only that path returns True. On cancel or error the values stay unchanged and
    ''' the result is False.
    ''' </summary>
    Public Function GetAges(ByRef AgeFrom As Integer, ByRef AgeTo As Integer) As Boolean
        GetAges = False

        Try
            Using dlg As New frmGetAges

            ' A NumericUpDown throws if the value is outside its Minimum and Maximum. That error
            ' is caught below, so the result is False.
            dlg.NumFrom.Value = AgeFrom
            dlg.NumTo.Value = AgeTo

            If dlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' CInt rounds the decimal Value to the nearest integer, and a .5 rounds to even.
                AgeFrom = CInt(dlg.NumFrom.Value)
                AgeTo = CInt(dlg.NumTo.Value)
                GetAges = True
            End If

            ' The Using block disposes the form whatever happens, so this Close adds nothing
            ' needed.
            dlg.Close()
            End Using

        Catch ex As Exception
            mySQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Function


End Module
