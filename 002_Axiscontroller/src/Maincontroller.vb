' Builds a license-plate allow list from the database and posts it as XML to up to two camera
' hosts, re-sending only when the list changes. The Load handler first reads the connection file
' into shared connection values, loads settings, logs a startup row in tblerrors and only then
' enables Timer1. Each tick advances counter, and every 301st tick runs a refresh. The refresh
' queries plates, builds the XML and compares it with PreviousXML, which carries the last accepted
' list from one refresh to the next.
Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal

Public Class Maincontroller
    Dim mysql As New clMySQL
    Dim moduledir As String = ""
    Dim IsServer As Boolean = False
    Dim blnRunPlateRecognition As Boolean = True
    ''' <summary>
    ''' Starting at 290 makes the first refresh come on the 11th tick (counter reaches 301). After
    ''' the reset to 0, later refreshes come every 301 ticks.
    ''' </summary>
    Dim counter As Integer = 290
    ''' <summary>
    ''' Empty at start, so the first list built never matches, because it always holds at least the
    ''' XML header.
    ''' </summary>
    Dim PreviousXML As String = ""
    Private Sub Maincontroller_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Keeps ticks from querying the database before the connection values are read. The
            ' timer is turned back on only at the end of a successful load.
            Timer1.Enabled = False
            lblversion.Text = "Version : " & ProgramVersion
            ' These values stay in force unless the connection file has pwd or uid lines.
            PWD = "DB_PASSWORD"
            UID = "dbuser"
            ' Without this file the application shows a warning and exits, so the timer never
            ' starts.
            Dim filenaam As String = IO.Path.Combine(PRESYSFOLDER, "axiscontroller.pdn")
            Application.DoEvents()
            If My.Computer.FileSystem.FileExists(filenaam) Then
                Dim s As String = My.Computer.FileSystem.ReadAllText(filenaam)
                ' Each line is "key:value" with a case-insensitive key. The text after the first
                ' colon is the value.
                Dim lines() As String = Split(s, vbNewLine)
                For Each line As String In lines
                    ' The limit of 2 keeps later colons in the value, so "pwd:a:b" gives "a:b". A
                    ' matching key with no colon has no detail(1) and throws, which lands in the
                    ' outer Catch.
                    Dim detail() As String = Split(line, ":", 2)
                    If LCase(detail(0)) = "server" Then
                        Server = detail(1)
                    ElseIf LCase(detail(0)) = "database" Then
                        Database = detail(1)
                    ElseIf LCase(detail(0)) = "pwd" Then
                        PWD = detail(1)
                    ElseIf LCase(detail(0)) = "uid" Then
                        UID = detail(1)
                    ElseIf LCase(detail(0)) = "port" Then
                        MysqlPort = detail(1)
                    End If
                Next

                Dim mysetup As New clSetup
                Dim db As Connection = mysql.open("", "", "", "", True)
                mysetup.LoadSettings(db, False, False)
                Me.Text = "Axis communication controller" & ST3(3)
                ' The names are concatenated into the SQL text, so quotes (and backslashes in the
                ' user name) are escaped to keep the string literals intact.
                db.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','Startup','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")
                moduledir = IO.Path.Combine(GlobalDir, "automail")
                ' The automail folder under GlobalDir is created on first start and reused
                ' afterwards.
                If Not My.Computer.FileSystem.DirectoryExists(moduledir) Then My.Computer.FileSystem.CreateDirectory(moduledir)
                Mainform = Me
                mysql.Close(db)
                Timer1.Enabled = True
            Else
                MessageBox.Show("Geen connectie bestand", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

                Application.Exit()
            End If
        Catch ex As Exception
            ' A failed load is reported twice: once through Errorhandler and once as a tblerrors
            ' row holding the escaped exception message.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0L, False, False)
            Dim db As Connection = mysql.open("", "", "", "", True)
            db.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'automail','" & ex.Message.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")
            mysql.Close(db)
        End Try
    End Sub
    Private Sub HandlePlateRecognition()
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        Try
            counter = counter + 1
            lblcounter.Text = counter
            ' A refresh opens its own connection, and the Finally block closes it whether the
            ' refresh succeeds or fails.
            If counter > 300 Then
                counter = 0
                Dim db As Connection = mysql.open("", "", "", "", True)
                Try
                    ' Unions the three car-id columns of customers whose reservation window,
                    ' shifted by ST2(293) hours at the start and ST2(294) hours at the end,
                    ' contains now(), plus every global plate. Empty ids are dropped and UNION
                    ' removes duplicates. Example: begin 10:00 with an offset of 2 means the plate
                    ' counts only after 12:00. A non-numeric setting makes CInt throw, which goes
                    ' to the inner Catch.
                    Dim strsql As String = "select fldcarid1 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation 
                                                                                         where now() > date_add(fldbegindate, interval " & CInt(ST2(293)) & " hour) 
                                                                                        and now() < date_add(fldenddate,interval " & CInt(ST2(294)) & " hour)) 
                                              and fldcarid1 <> ''  UNION select fldcarid2 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation 
                                                                                         where now() > date_add(fldbegindate, interval " & CInt(ST2(293)) & " hour) 
                                                                                         and now() < date_add(fldenddate,interval " & CInt(ST2(294)) & " hour)) 
                                              and fldcarid2 <> ''  UNION  
                                        select fldcarid3 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation 
                                                                                          where now() > date_add(fldbegindate, interval " & CInt(ST2(293)) & " hour) 
                                                                                          and now() < date_add(fldenddate,interval " & CInt(ST2(294)) & " hour)) 
                                              and fldcarid3 <> ''  UNION select fldplate as plate from tblglobalplates group by plate order by plate;"
                    Dim XMLstring As String = ""
                    XMLstring = "<?xml version=""1.0"" encoding=""utf-8""?><bw_list mode=""allow"">"
                    Dim rs As New Recordset

                    rs.Open(strsql, db, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While Not rs.EOF
                        ' Each row becomes one <s> element holding the plate text, in the query's
                        ' sort order.
                        XMLstring += "<s>" & rs.Fields("plate").Value & "</s>"
                        rs.MoveNext()
                    Loop
                    rs.Close()
                    XMLstring = XMLstring + "</bw_list>"
                    ' Comparing the full XML with the last one built means the cameras are only
                    ' contacted when the sorted plate list has changed. The list counts as sent only
                    ' when every camera took it, so a failed upload is tried again next refresh.
                    Dim sent As Boolean = True
                    If PreviousXML <> XMLstring Then
                        txtstatus.Clear()
                        ' Each camera setting is a ";"-separated list. Index 0 is the name shown
                        ' in the log, 1 the host, 3 the login and 4 the password. An empty or
                        ' left-out login or password is not sent.
                        Dim arrampmax() As String = Split(ST3(249), ";")
                        ' Holds the second camera, in the same field layout as the first.
                        Dim arrfbgates() As String = Split(ST3(250), ";")
                        ' At least two fields are needed to have a host. A missing setting or an
                        ' empty host skips that camera without touching sent.
                        If arrampmax.Length > 1 Then
                            If arrampmax(1) <> "" Then
                                ' Each camera gets its own Http object with its own header and
                                ' credentials, so settings for one never carry over to the other.
                                Dim http As New Chilkat.Http
                                Dim success As Boolean = False
                                success = http.UnlockComponent("CHILKAT_UNLOCK_CODE")

                                http.SetRequestHeader("Content-Type", "text/xml")
                                ' The length checks guard against settings that stop before the
                                ' login or password fields.
                                If arrampmax.Length > 3 AndAlso arrampmax(3) <> "" Then
                                    http.Login = arrampmax(3)
                                End If
                                If arrampmax.Length > 4 AndAlso arrampmax(4) <> "" Then
                                    http.Password = arrampmax(4)
                                End If
                                ' Both cameras receive the list at the same fixed path, over plain
                                ' HTTP.
                                Dim URL As String = "http://" & arrampmax(1) & "/local/fflprapp/allow_list.cgi"
                                Dim resp As Chilkat.HttpResponse = Nothing
                                resp = http.PostXml(URL, XMLstring, "utf-8")
                                ' A failed request or a status of 400 or higher, such as 401 for a
                                ' wrong login, marks the list as not sent. OrElse skips reading
                                ' StatusCode when the call failed and resp may be Nothing.
                                If http.LastMethodSuccess <> True OrElse resp.StatusCode >= 400 Then
                                    sent = False
                                    txtstatus.AppendText(Now & " : " & http.LastErrorText & "(" & arrampmax(0) & ")")
                                Else
                                    txtstatus.AppendText(vbNewLine & Now & " : whitelist goed doorgestuurd. (" & arrampmax(0) & ")")
                                End If

                                http = Nothing
                            End If
                        End If
                        ' The second camera is tried even if the first failed. Either failure
                        ' keeps sent False, so both cameras get the list again on the next
                        ' refresh.
                        If arrfbgates.Length > 1 Then
                            If arrfbgates(1) <> "" Then
                                Dim http As New Chilkat.Http
                                Dim success As Boolean = False
                                success = http.UnlockComponent("CHILKAT_UNLOCK_CODE")

                                http.SetRequestHeader("Content-Type", "text/xml")
                                If arrfbgates.Length > 3 AndAlso arrfbgates(3) <> "" Then
                                    http.Login = arrfbgates(3)
                                End If
                                If arrfbgates.Length > 4 AndAlso arrfbgates(4) <> "" Then
                                    http.Password = arrfbgates(4)
                                End If
                                Dim URL As String = "http://" & arrfbgates(1) & "/local/fflprapp/allow_list.cgi"
                                Dim resp As Chilkat.HttpResponse = Nothing
                                resp = http.PostXml(URL, XMLstring, "utf-8")
                                If http.LastMethodSuccess <> True OrElse resp.StatusCode >= 400 Then
                                    sent = False
                                    txtstatus.AppendText(vbNewLine & Now & " : " & http.LastErrorText & "(" & arrfbgates(0) & ")")
                                Else
                                    txtstatus.AppendText(vbNewLine & Now & " : whitelist goed doorgestuurd. (" & arrfbgates(0) & ")")
                                End If

                                http = Nothing
                            End If
                        End If
                    End If
                    ' If neither camera is configured, sent stays True and the list is stored as
                    ' sent.
                    If sent Then PreviousXML = XMLstring
                Catch ex As Exception
                    ' A database, conversion or HTTP exception leaves PreviousXML unchanged, so
                    ' the same list is built and tried again on the next refresh.
                    txtstatus.AppendText(vbNewLine & Now & " : fout database nummerplaat herkenning")
                Finally
                    mysql.Close(db)
                End Try
            End If

        Catch ex As Exception
            ' Catches errors outside the refresh block, such as updating the counter label, so the
            ' timer keeps running.
            txtstatus.AppendText(vbNewLine & ex.Message)
        End Try
    End Sub

End Class
