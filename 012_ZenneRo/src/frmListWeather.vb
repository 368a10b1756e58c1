' Lists one row of vs per day of a date range with the weather stored for that day, lets the user
' edit the rows, and writes them all back in one statement. LoadWeather queries tblweather once
' per day and shows the stored type and evaluation codes as texts from the clGlobal arrays.
' SaveWeather maps those texts back to codes through getcondition and getevaluation and builds a
' single REPLACE. The fields dt1 and dt2 hold the range shared by loading, reloading, printing and
' previewing.
Imports JalveRix
Public Class frmListWeather
    ''' <summary>
    ''' Row 0 is left for headings, and row r+1 holds day from+r. Each day opens its own recordset,
    ''' and only the first matching record is read.
    ''' </summary>
    Private Sub LoadWeather(from As Date, till As Date)
        Dim strSql As String = ""
        Dim lcn As ADODB.Connection = Nothing
        Try
            Cursor = Cursors.WaitCursor
            vs.Redraw = False
            lcn = mysql.open("", "", "", "", True)
            ' The range is inclusive, plus one heading row. If till is 30 days after from,
            ' DateDiff gives 30, the loop runs 31 times and the count becomes 32.
            vs.Rows.Count = DateDiff(DateInterval.Day, from, till) + 2
            For r As Integer = 0 To DateDiff(DateInterval.Day, from, till)
                Dim lNr As Integer = r + 1
                Dim _d As Date = from.AddDays(r)
                strSql = "select * from tblweather where flddatetime = '" & Format(_d, "yyyy-MM-dd") & "';"
                Dim rs As New ADODB.Recordset
                rs.Open(strSql, lcn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                vs(lNr, "datetime") = _d
                ' The stored codes index the text arrays, so the cells show text that SaveWeather
                ' must map back.
                If Not rs.EOF Then
                    vs(lNr, "manual") = False
                    vs(lNr, "min") = rs.Fields("fldmin").Value
                    vs(lNr, "max") = rs.Fields("fldmax").Value
                    vs(lNr, "type") = clGlobal.arWeatherconditions(rs.Fields("fldtype").Value)
                    vs(lNr, "sunrise") = rs.Fields("fldsunrise").Value
                    vs(lNr, "sunset") = rs.Fields("fldsunset").Value
                    vs(lNr, "evaluation") = clGlobal.arWeatherEvaluation(rs.Fields("fldevaluation").Value)
                Else
                    ' A day without a record gets fixed type and evaluation entries and is flagged
                    ' manual. Its min, max, sunrise and sunset stay empty, so saving writes 10 and
                    ' 15 for min and max.
                    vs(lNr, "type") = clGlobal.arWeatherconditions(32)
                    vs(lNr, "evaluation") = clGlobal.arWeatherEvaluation(2)
                    vs(lNr, "manual") = True
                End If
                rs.Close()
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSql, 0, False, False)
        Finally
            ' Runs after an error too, so the connection is closed and redrawing restored even if
            ' a query throws midway.
            If lcn IsNot Nothing Then mysql.Close(lcn)
            vs.Redraw = True
            vs.AutoSizeCols()
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Every row from 1 up is written, changed or not, and fldupdate gets now() for each of them.
    ''' </summary>
    Private Sub SaveWeather()
        Dim strSql As String = ""
        Dim lcn As ADODB.Connection = Nothing
        Try
            Cursor = Cursors.WaitCursor
            Dim cmd As New ADODB.Command
            For r As Integer = 1 To vs.Rows.Count - 1
                ' Each row becomes one parenthesised tuple, with a comma before every tuple but
                ' the first.
                If strSql.Length > 0 Then strSql = strSql & ","
                Dim lMin As Integer = 10
                If IsNumeric(vs(r, "min")) Then lMin = vs(r, "min")
                Dim lMax As Integer = 15
                If IsNumeric(vs(r, "max")) Then lMax = vs(r, "max")
                Dim lcondition As clGlobal.Weatherconditions = getcondition(vs(r, "type"))
                Dim lSunrise As String = vs(r, "sunrise")
                Dim lSunset As String = vs(r, "sunset")
                Dim lEvaluation As clGlobal.WeatherEvaluation = getevaluation(vs(r, "evaluation"))
                Dim lManual As Byte = 0
                If vs(r, "manual") = True Then lManual = 1
                ' Parameters are positional, so they are appended in the same order as the two ?
                ' marks in each tuple. Row r's values therefore bind to its own placeholders. The
                ' size is at least 1, and a Nothing cell becomes an empty string.
                cmd.Parameters.Append(cmd.CreateParameter("sunrise" & r, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lSunrise)), If(lSunrise, "")))
                cmd.Parameters.Append(cmd.CreateParameter("sunset" & r, ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, Len(lSunset)), If(lSunset, "")))
                strSql = strSql & "('" & Format(vs(r, "datetime"), "yyyy-MM-dd") & "'," & lMin & "," & lMax & "," & lcondition & ",?,?," & lEvaluation & "," & lManual & ",now())"
            Next
            ' MySQL REPLACE deletes and reinserts any existing row that collides on a unique key,
            ' so a resaved day does not fail as a duplicate.
            strSql = "replace into tblweather (flddatetime,fldmin,fldmax,fldtype,fldsunrise,fldsunset,fldevaluation,fldmanual,fldupdate)values" & strSql
            ' The connection is opened only after every cell has been read, so an error while
            ' reading the cells never opens it.
            lcn = mysql.open("", "", "", "", True)
            cmd.ActiveConnection = lcn
            cmd.CommandText = strSql
            cmd.Execute()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSql, 0, False, False)
        Finally
            If lcn IsNot Nothing Then mysql.Close(lcn)
            Cursor = Cursors.Default
        End Try
    End Sub
    Private Sub frmListWeather_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListWeather_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge of this form's toolbar into the main form's toolstrip before the form
        ' goes away.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmListWeather_Load(sender As Object, e As EventArgs) Handles Me.Load
        If VIRTUAL Then btPreview.Visible = False
        vs.Cols("type").ComboList = getWeatherTypes()
        vs.Cols("evaluation").ComboList = GetWeatherEvaluarion()
        LoadWeather(dt1, dt2)
    End Sub
    Dim cm As New clCommon
    Dim mysql As New clMySQL
    ''' <summary>
    ''' The initial range runs from one month ago to today. btSelect_Click passes both fields to
    ''' cm.Selectdates before reloading.
    ''' </summary>
    Dim dt1 As Date = Now.Date.AddMonths(-1)
    Dim dt2 As Date = Now.Date
    ''' <summary>
    ''' Joins every condition text with pipes in array order. getcondition relies on that same order
    ''' to turn a chosen text back into its index.
    ''' </summary>
    Private Function getWeatherTypes() As [String]
        Dim i As Integer = 0
        Dim lstr As String = ""
        For i = 0 To arWeatherconditions.Length - 1
            If lstr.Length > 0 Then lstr = lstr & "|"
            lstr = lstr & arWeatherconditions(i)
        Next
        Return lstr
    End Function
    ''' <summary>
    ''' Only the five named evaluations are offered, ordered from Verybad to verygood.
    ''' </summary>
    Private Function GetWeatherEvaluarion() As [String]
        Dim lstr As String
        lstr = arWeatherEvaluation(clGlobal.WeatherEvaluation.Verybad) & "|" & _
            arWeatherEvaluation(clGlobal.WeatherEvaluation.bad) & "|" & _
            arWeatherEvaluation(clGlobal.WeatherEvaluation.normal) & "|" & _
            arWeatherEvaluation(clGlobal.WeatherEvaluation.good) & "|" & _
            arWeatherEvaluation(clGlobal.WeatherEvaluation.verygood)
        Return lstr
    End Function
    Private Sub btSelect_Click(sender As Object, e As EventArgs) Handles btSelect.Click
        ' Clearing content from row 1 down and cutting the count to 1 keeps only the heading row.
        ' LoadWeather then resizes and refills.
        vs.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 0, vs.Rows.Count - 1, vs.Cols.Count - 1)
        vs.Rows.Count = 1
        cm.Selectdates(dt1, dt2)
        LoadWeather(dt1, dt2)
    End Sub

    ''' <summary>
    ''' Linear search whose matching index is cast to the enum. Unknown or empty text falls back to
    ''' sunny.
    ''' </summary>
    Private Function getcondition(lStr As [String]) As clGlobal.Weatherconditions
        Dim i As Integer = 0
        Dim lCondition As clGlobal.Weatherconditions = clGlobal.Weatherconditions.sunny
        For i = 0 To arWeatherconditions.Length - 1
            If lStr = arWeatherconditions(i) Then
                lCondition = i
                Exit For
            End If
        Next
        Return lCondition
    End Function

    ''' <summary>
    ''' Same search over the evaluation texts, where unmatched text falls back to normal.
    ''' </summary>
    Private Function getevaluation(lstr As [String]) As clGlobal.WeatherEvaluation
        Dim lEvaluation As clGlobal.WeatherEvaluation = clGlobal.WeatherEvaluation.normal
        Dim i As Integer = 0
        For i = 0 To arWeatherEvaluation.Length - 1
            If lstr = arWeatherEvaluation(i) Then
                lEvaluation = i
                Exit For
            End If
        Next
        Return lEvaluation
    End Function

    Private Sub btSave_Click(sender As Object, e As EventArgs) Handles btSave.Click
        ' The reload shows what the database now holds. If saving raised an error, the edited
        ' cells are discarded by the clear.
        SaveWeather()
        vs.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 0, vs.Rows.Count - 1, vs.Cols.Count - 1)
        vs.Rows.Count = 1
        LoadWeather(dt1, dt2)
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pre As New clPrintPreview
        ' The title shows dt1 and dt2 with default date formatting. The fourth argument is the
        ' only difference from btPreview_Click.
        pre.PrintFlex(vs, DirectCast(clGlobal.Mainform, Form), 0, False, Me.Text & " ==> " & dt1 & " <-> " & dt2, False)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim pre As New clPrintPreview
        pre.PrintFlex(vs, DirectCast(clGlobal.Mainform, Form), 0, True, Me.Text & " ==> " & dt1 & " <-> " & dt2, False)
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        ' Saves and closes without reloading. Errors are handled inside SaveWeather, so the form
        ' closes even after a failed save.
        SaveWeather()
        Me.Close()
    End Sub

End Class
