' When the form is activated, it shows the current weather for a location held in a setting and
' stores that day's figures in tblweather once per date. The setting has the form "name ; code".
' The code goes to clsWeather, and the name becomes the caption and the location label. Any
' exception, including a malformed setting, is passed to mysql.Errorhandler together with the last
' SQL text.
Imports JalveRix

Imports ADODB

Public Class frmWeather

    Private Weathercounter As Byte = 0
    Private mysql As New clMySQL

    Private Sub frmWeather_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        getcurrentWeather()
    End Sub
    Private Sub tmrWeather_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrweather.Tick
        Weathercounter += 1
        ' The counter wraps from 29 back to 0, so the Byte stays between 0 and 29.
        If Weathercounter >= 30 Then
            Weathercounter = 0
        End If
    End Sub
    Private Sub getcurrentWeather()

        ' When this flag is True, nothing is shown or saved.
        If clGlobal.ST1(204) = True Then
            Exit Sub
        End If

        Dim SQL As String = ""
        Try

            ' An empty setting gets a default, so the Split below yields an index 1. A setting
            ' without ";" would throw and land in the outer Catch.
            If clGlobal.ST3(152).Length = 0 Then
                clGlobal.ST3(152) = "BE Brussels ; 12817375"
            End If
            Dim S() As String = Split(clGlobal.ST3(152), ";")
            Dim w As New clsWeather(Trim(S(1)), "c")
            Text = Trim(S(0))
            lbllocation.Text = Trim(S(0))

            lblTemp.Text = "Temperatuur: " & w.Current() & "°   Min: " & w.Low() & "°    Max: " & w.high() & "°"
            lblsun.Text = "Zon ==> op :" & w.Sunrise() & "  onder : " & w.Sunset()
            lblWind.Text = "Windsnelheid : " & w.Wind() & "km/u   Richting :" & w.Winddirection()
            lblWeatherType.Text = clGlobal.arWeatherconditions(CInt(w.Type()))

            ' The weather type picks both the condition text and the image file, e.g. type 12
            ' loads weather\12.png.
            Dim Path As String = clGlobal.Mainform.programpath & "\weather\" & w.Type() & ".png"
            picWeather.Load(Path)

            'check if current date is in table tblwather
            Dim connection = mysql.open("", "", "", "", True)
            Dim Rs As Recordset = New Recordset
            Try
            SQL = "select * from tblweather where flddatetime = '" & Format(Now.Date, "yyyy-MM-dd") & "';"
            Rs.Open(SQL, connection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly, -1)
            If Rs.RecordCount = 0 Then
                SQL = "insert into tblweather (flddatetime,fldmin,fldmax,fldtype,fldsunrise,fldsunset,fldevaluation,fldmanual,fldupdate)" & _
                    "values(?,?,?,?,?,?," & 2 & ",0,now());"
                Dim Cmd As Command = New Command
                Cmd.ActiveConnection = connection
                Cmd.CommandText = SQL
                ' These six values fill the six ? placeholders in order. The evaluation, manual
                ' and update columns are fixed in the SQL.
                For Each Value As String In New String() {Format(Now.Date, "yyyy-MM-dd"), w.Low(), w.high(), w.Type(), w.Sunrise(), w.Sunset()}
                    Cmd.Parameters.Append(Cmd.CreateParameter("", DataTypeEnum.adVarChar, ParameterDirectionEnum.adParamInput, 255, Value))
                Next
                Cmd.Execute()
            End If
            Finally
                ' This runs even if the insert fails, so the connection is released before the
                ' exception reaches the outer Catch.
                If Rs.State = ObjectStateEnum.adStateOpen Then Rs.Close()
                mysql.Close(connection)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, SQL, 0, False, False)
        End Try
    End Sub

    Private Sub frmWeather_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

End Class
