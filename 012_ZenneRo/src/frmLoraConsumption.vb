' Shows one row per day of summed meter consumption for the objects in lstobjects between dtstart
' and dtstop, read from MySQL into the grid vs. Callers must set lstobjects, dtstart and dtstop
' before the form loads, because Load fills the grid at once. The print, preview and export
' buttons all work on the filled grid.
Imports JalveRix

Public Class frmLoraConsumption
    Public lstobjects As New List(Of clsLibrary.clReservationObjects)
    Public dtstart As DateTime
    Public dtstop As DateTime
    Private mysql As New clMySQL
    Private cm As New clCommon

    Private Sub loadvaluesperday()
        Dim s As String = ""
        For Each o As clsLibrary.clReservationObjects In lstobjects
            Dim key As String = "obj" & o.GetID
            If s.Length > 0 Then s = s & ","
            ' Each object's daily value is the last reading before the next midnight minus the
            ' last reading at or before m1, with the latest reading chosen by highest fldid. A
            ' missing reading counts as 0. For example, readings of 1500 and 1200 give 300.
            s = s & " (IFNULL((SELECT fldvalue FROM tblloravalues WHERE fldobjectid = " & CStr(o.GetID) & " And flddatetime < DATE_ADD(m1,INTERVAL 1 DAY) ORDER BY fldid DESC LIMIT 1),0)  -  " & _
                " IFNULL((SELECT fldvalue FROM tblloravalues WHERE fldobjectid = " & CStr(o.GetID) & " And flddatetime <= m1 ORDER BY fldid DESC LIMIT 1 ),0)) As " & key
        Next
        ' The four cross-joined 4-row tables give 256 rows, and @rownum starting at -1 numbers
        ' them 0 to 255. With a start on the 10th and a stop on the 12th, this yields the 9th,
        ' 10th, 11th and 12th, so at most 256 days.
        s = "SELECT DATE_FORMAT(m1, '%d/%m')AS DAY, " & s & "  FROM  " & _
                  "(    Select" & _
                  "    ('" & Format(dtstart, "yyyy-MM-dd") & "' - INTERVAL 1 DAY) + INTERVAL m DAY As m1 " & _
                  "                  " & _
                  "                  FROM " & _
                  "                  (" & _
                  "                  Select @rownum:=@rownum+1 AS m FROM " & _
                  "                  (SELECT 1 UNION SELECT 2 UNION SELECT 3 UNION SELECT 4) t1, " & _
                  "                  (SELECT 1 UNION SELECT 2 UNION SELECT 3 UNION SELECT 4) t2, " & _
                  "                  (SELECT 1 UNION SELECT 2 UNION SELECT 3 UNION SELECT 4) t3, " & _
                  "                  (SELECT 1 UNION SELECT 2 UNION SELECT 3 UNION SELECT 4) t4, " & _
                  "                  (SELECT @rownum:=-1) t0 " & _
                  "                   " & _
                  "                  ) d1 " & _
                  "                  ) d2 " & _
                  "                  WHERE m1 <='" & Format(dtstop, "yyyy-MM-dd") & "' " & _
                  "                  ORDER BY m1;"
        Dim db As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rs As New ADODB.Recordset
        rs.Open(s, db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Row 0 is the grid header, so data rows start at y = 1.
        vs.Rows.Count = rs.RecordCount + 1
        Dim y As Integer = 1
        While Not rs.EOF
            vs(y, "date") = rs.Fields.Item("day").Value
            Dim c As Long = 0
            For Each o As clsLibrary.clReservationObjects In lstobjects
                Dim key As String = "obj" & o.GetID
                ' Adds the per-object columns built under the obj prefix in the query.
                c = c + rs.Fields.Item(key).Value
            Next
            ' Scales the sum, so 300 + 700 shows as 1.0.
            vs(y, "consumption") = c / 1000.0
            y = y + 1
            rs.MoveNext()
        End While
        rs.Close()
        mysql.Close(db)
    End Sub

    Private Sub frmLoraConsumption_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        loadvaluesperday()
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        ' Hides info2 only while printing and shows it again afterwards. Preview uses the same
        ' call with True instead of False.
        vs.Cols("info2").Visible = False
        p.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, "verbruik", True)
        vs.Cols("info2").Visible = True
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim p As New clPrintPreview
        vs.Cols("info2").Visible = False
        p.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, "verbruik", True)
        vs.Cols("info2").Visible = True
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        ' Exports the grid as it is displayed.
        cm.ExportExcel(vs, "verbruik")
    End Sub
End Class
