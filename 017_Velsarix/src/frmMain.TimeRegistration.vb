' Imports the punch-clock text files found in c:\time recorder into the database, and handles a
' set of main-menu maintenance jobs. A tick counter calls GettimeRegistrations on every 60th tick.
' For each file, every line is logged raw in tblalltimeregistrations, and the card is mapped to a
' name in tbltimeusers, with a new row created the first time a card is seen. In-punches then open
' rows and out-punches close rows in tbltimeregistrations, all inside one transaction per file,
' after which the file is renamed to .bak. TimeCommand builds the parameterised ADODB commands
' that this import uses. The remaining handlers each open their own connection through mysql, run
' a single job and close the connection again.
Imports System.Threading
Imports ADODB
Imports System.IO
Imports TX.Framework.WindowsUI
Imports VideoCapture
Imports ChilkatDotNet4
Imports JalveRix
Imports ZallaLio

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles every top-level .txt file in turn, with one transaction per file. A file whose
    ''' import throws is rolled back and keeps its .txt name, so a later run reads it again. If the
    ''' folder does not exist, the recorder timer is switched off.
    ''' </summary>
    Private Sub GettimeRegistrations()
        Dim objCon As Connection = Nothing
        ' Tracks whether a transaction is open, so the Catch only rolls back between BeginTrans
        ' and CommitTrans.
        Dim inTrans As Boolean = False
        Try
            Dim sql As String
            Dim rec As Recordset
            Dim Line As String
            Dim file As String
            Dim i As Integer
            Dim FileName As String
            Dim newName As String

            If My.Computer.FileSystem.DirectoryExists("c:\time recorder") Then
                objCon = mysql.open
                For Each file In My.Computer.FileSystem.GetFiles("c:\time recorder", FileIO.SearchOption.SearchTopLevelOnly, "*.txt")

                    FileName = My.Computer.FileSystem.GetName(file)
                    objCon.BeginTrans()
                    inTrans = True
                    Dim NewFileName = Format(Now(), "yyyyMMdd") & ".txt"
                    Line = ""
                    ' The whole file text comes back as the return value, which is then split into
                    ' records on CRLF.
                    sql = CM.GetFileContents(file, Line, False)

                    For Each l In Split(sql, vbNewLine)
                        ' Lines of zero or one character are skipped, such as the empty piece left
                        ' after a trailing newline.
                        If l.Length > 1 Then
                            ' Fields are tab-separated. Field 1 is the punch code, field 2 a date
                            ' with day at 0-1, month at 3-4 and year at 6-9, field 3 a time with
                            ' hour at 0-1, minute at 3-4 and second at 6-7, and field 4 a card
                            ' field whose first character is dropped. For example, a time
                            ' "07:45:10" gives 7, 45 and 10.
                            Dim dayparts = Split(l, vbTab)
                            Dim Year As String = dayparts(2).Substring(6, 4)
                            Dim Month As String = dayparts(2).Substring(3, 2)
                            Dim Day As String = dayparts(2).Substring(0, 2)
                            Dim Hour As String = dayparts(3).Substring(0, 2)
                            Dim Minute As String = dayparts(3).Substring(3, 2)
                            Dim Second As String = dayparts(3).Substring(6, 2)
                            Dim CardID As String = dayparts(4).Substring(1)
                            ' DateSerial takes the string parts through implicit conversion and
                            ' yields midnight. The time of day is added afterwards, so dtTime
                            ' carries the full timestamp.
                            Dim dtTime As Date = DateSerial(Year, Month, Day)
                            ' Codes 01 to 04 become 1 to 4. Any other code stays 0: the line is
                            ' still logged raw below, but no Case matches it, so it opens or
                            ' closes nothing.
                            Dim dtType As Byte = 0
                            If dayparts(1) = "01" Then
                                dtType = 1
                            ElseIf dayparts(1) = "02" Then
                                dtType = 2
                            ElseIf dayparts(1) = "03" Then
                                dtType = 3
                            ElseIf dayparts(1) = "04" Then
                                dtType = 4
                            End If
                            dtTime = dtTime.AddHours(Hour).AddMinutes(Minute).AddSeconds(Second)

                            ' Each line is logged with its file path and raw text as parameters,
                            ' before any interpretation takes place. fldid is given as 0.
                            sql = "insert into tblalltimeregistrations (fldid,fldfilename,fldrecord,fldinout,flddatetime)values(0,?,?," & dtType & ",'" & Format(dtTime, "yyyy/MM/dd HH:mm:ss") & "');"
                            TimeCommand(objCon, sql, file, l).Execute()

                            rec = New Recordset
                            ' Looks up a display name for the card. When one is found, CardID
                            ' holds that name from here on, and tbltimeregistrations rows are
                            ' matched on it through fldname.
                            rec.Open(TimeCommand(objCon, "select fldname from tbltimeusers where fldcardid = ?;", CardID))
                            If Not rec.EOF Then
                                CardID = rec("fldname").Value
                            Else
                                ' An unknown card is stored with its id followed by the punch time
                                ' in parentheses as its name. CardID itself stays the raw id for
                                ' this record.
                                sql = "insert into tbltimeusers (fldcardid,fldname)values(?,?);"
                                TimeCommand(objCon, sql, CardID, CardID & " (" & dtTime & ")").Execute()
                            End If
                            rec.Close()

                            ' Codes 01 and 03 run the same open logic, and codes 02 and 04 run the
                            ' same close logic.
                            Select Case dayparts(1)
                                Case "01"
                                    ' A new row is opened only when this person has no open row
                                    ' (fldout null) that started on the same calendar day. A
                                    ' second in-punch on that day therefore adds nothing.
                                    sql = "select * from tbltimeregistrations where fldin >= '" & Format(DateSerial(Year, Month, Day), "yyyy-MM-dd") & "' and fldin < '" & Format(DateSerial(Year, Month, Day).AddDays(1), "yyyy-MM-dd") & "' and fldout is null and fldname = ?;"
                                    Dim rec1 As New Recordset
                                    rec1.Open(TimeCommand(objCon, sql, CardID))
                                    If rec1.EOF Then
                                        sql = "insert into tbltimeregistrations (fldname,fldin)values(?,'" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "');"
                                        TimeCommand(objCon, sql, CardID).Execute()
                                    End If
                                    rec1.Close()
                                Case "02"
                                    ' Closes the newest open row whose start is on or after the
                                    ' date part of the punch time minus 16 hours, so a shift that
                                    ' crosses midnight can still be closed. For example, an
                                    ' out-punch at 06:00 gives 14:00 the day before, which is cut
                                    ' to that date, so any open row from midnight of that day
                                    ' onward qualifies.
                                    sql = "select * from tbltimeregistrations where fldout is null and fldin >= '" & Format(dtTime.AddHours(-16), "yyyy-MM-dd") & "' and fldname = ? order by fldin desc limit 1;"
                                    Dim rec1 As New Recordset
                                    rec1.Open(TimeCommand(objCon, sql, CardID), , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                                    If Not rec1.EOF Then
                                        ' The fldid of the row that was found identifies the
                                        ' single record that gets the out time.
                                        sql = "update tbltimeregistrations set fldout = '" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "' where fldid = " & rec1("fldid").Value
                                        objCon.Execute(sql)
                                    Else
                                        ' When no open row is found, a row is written with in and
                                        ' out both set to the punch time and 'uit zonder in' as
                                        ' its description.
                                        sql = "insert into tbltimeregistrations (fldname,fldin,fldout,flddescription)values(?,'" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "','" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "','uit zonder in');"
                                        TimeCommand(objCon, sql, CardID).Execute()
                                    End If
                                    rec1.Close()
                                Case "03"
                                    sql = "select * from tbltimeregistrations where fldin >= '" & Format(DateSerial(Year, Month, Day), "yyyy-MM-dd") & "' and fldin < '" & Format(DateSerial(Year, Month, Day).AddDays(1), "yyyy-MM-dd") & "' and fldout is null and fldname = ?;"
                                    Dim rec1 As New Recordset
                                    rec1.Open(TimeCommand(objCon, sql, CardID))
                                    If rec1.EOF Then
                                        sql = "insert into tbltimeregistrations (fldname,fldin)values(?,'" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "');"
                                        TimeCommand(objCon, sql, CardID).Execute()
                                    End If
                                    rec1.Close()
                                Case "04"
                                    ' Same close-or-create rule as code 02, including the 16-hour
                                    ' look-back.
                                    sql = "select * from tbltimeregistrations where fldout is null and fldin >= '" & Format(dtTime.AddHours(-16), "yyyy-MM-dd") & "' and fldname = ? order by fldin desc limit 1;"
                                    Dim rec1 As New Recordset
                                    rec1.Open(TimeCommand(objCon, sql, CardID), , CursorTypeEnum.adOpenDynamic, LockTypeEnum.adLockOptimistic)
                                    If Not rec1.EOF Then
                                        sql = "update tbltimeregistrations set fldout = '" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "' where fldid = " & rec1("fldid").Value
                                        objCon.Execute(sql)
                                    Else
                                        sql = "insert into tbltimeregistrations (fldname,fldin,fldout,flddescription)values(?,'" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "','" & Format(dtTime, "yyyy-MM-dd HH:mm:ss") & "','uit zonder in');"
                                        TimeCommand(objCon, sql, CardID).Execute()
                                    End If
                                    rec1.Close()
                            End Select
                        End If
                    Next
                    ' Commit happens per file and before the rename, so each file's rows are
                    ' committed as one unit.
                    objCon.CommitTrans()
                    inTrans = False

                    ' Replaces the last four characters (".txt") with ".bak", and adds a counter
                    ' while that name is taken. For example, day.txt becomes day.bak, then
                    ' day(1).bak, day(2).bak and so on for later files with the same name.
                    newName = FileName.Substring(0, FileName.Length - 4) & ".bak"
                    i = 1
                    If My.Computer.FileSystem.FileExists("c:\time recorder\" & newName) Then
                        Do While My.Computer.FileSystem.FileExists("c:\time recorder\" & newName)
                            newName = FileName.Substring(0, FileName.Length - 4) & "(" & i & ").bak"
                            i += 1
                        Loop
                    End If
                    ' RenameFile takes only the new name, so the file stays in the same folder and
                    ' the *.txt search no longer picks it up.
                    My.Computer.FileSystem.RenameFile(file, newName)
                Next
                mysql.Close(objCon)
            Else
                tmrTimeRecorder.Enabled = False
            End If
        Catch ex As Exception
            ' Cleanup runs only if a connection was opened. The rollback has its own Try, so a
            ' failing rollback still lets the connection close and the original error be reported.
            If objCon IsNot Nothing Then
                Try
                    If inTrans Then objCon.RollbackTrans()
                Catch
                End Try
                mysql.Close(objCon)
            End If
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Builds an ADODB command on the given connection, filling the ? placeholders in order from
    ''' values. Each value is turned into text and sent as an input adVarWChar parameter whose size
    ''' is its length, but at least 1 so an empty value still gets a positive size. Callers pass
    ''' exactly one value per placeholder.
    ''' </summary>
    Private Function TimeCommand(objCon As Connection, sql As String, ParamArray values() As Object) As Command
        Dim cmd As New Command
        cmd.ActiveConnection = objCon
        cmd.CommandText = sql
        For Each v As Object In values
            Dim s As String = CStr(v)
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, s.Length), s))
        Next
        Return cmd
    End Function

    ''' <summary>
    ''' cTime counts ticks: the import runs when the count passes 60, and the counter then restarts
    ''' at 1. Starting from 0, the first import runs on tick 61 and each later one 60 ticks after
    ''' the previous.
    ''' </summary>
    Private Sub tmrTimeRecorder_Tick(sender As Object, e As EventArgs) Handles tmrTimeRecorder.Tick
        cTime += 1
        If cTime > 60 Then
            GettimeRegistrations()
            cTime = 1
        End If
    End Sub

    ''' <summary>
    ''' Opens the time-registration window only when the current user's fldtimeregistration is 1. A
    ''' missing user row or any other value shows the refusal message instead.
    ''' </summary>
    Private Sub TijdsregistratiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TijdsregistratiesToolStripMenuItem.Click
        Dim sql As String = ""

        Try
            Dim access As Boolean = False

            ' sql is declared outside the Try so the error handler can show the statement that
            ' failed.
            sql = "select fldtimeregistration from tblusers where flduserid = " & clGlobal.CurrentUser & ";"

            Dim objCon As Connection = mysql.open
            Dim rec As New Recordset
            rec.Open(sql, objCon)
            If Not rec.EOF Then
                If rec("fldtimeregistration").Value = 1 Then access = True
            End If
            rec.Close()
            mysql.Close(objCon)

            If access Then
                Dim frmTime As New frmTimeRegistrations
                frmTime.MdiParent = Me
                frmTime.Show()
            Else
                MessageBox.Show("U hebt geen toegang tot de tijdsregistratie module.", "Tijdsregistraties", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql)
        End Try
    End Sub

    Private Sub LegeLogmenentsfichePrintenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LegeLogmenentsfichePrintenToolStripMenuItem.Click
        ' Cancel returns an empty string, which fails IsNumeric, so nothing is printed.
        Dim aantal As String = InputBox("Aantal", "Geeft het gewenste aantal in.", "10")
        If IsNumeric(aantal) Then
            Dim print As New clPrintPreview
            Dim objCon As Connection = mysql.open
            ' One connection serves every copy, and DoEvents lets the window repaint between
            ' copies. CInt rounds a decimal entry, and a count of zero or below prints nothing.
            For i = 1 To CInt(aantal)
                print.PrintLogement(objCon, 0, 0, 1)
                Application.DoEvents()
            Next
            mysql.Close(objCon)
        End If
    End Sub

    Private Sub ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ControleReserveringskoppelingenVanDeBetalingenToolStripMenuItem.Click
        Dim sql As String = ""
        Try
            Dim objCon As Connection = mysql.open
            ' Copies each linked payment's reservation id from its invoice, leaving payments with
            ' invoice id 0 untouched. A payment whose invoice row is not found gets NULL from the
            ' subquery.
            sql = "update tblinvoicepayment set fldreservationid = (select fldreservationid from tblinvoice where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) where fldinvoiceid <> 0;"
            objCon.Execute(sql)
            mysql.Close(objCon)
            MessageBox.Show("Controle uitgevoert en de nodige correcties uitgevoerd.", "Bevestiging", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub VOIPGesprekToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VOIPGesprekToolStripMenuItem.Click
        Dim Nummer As String
        Nummer = InputBox("Nummer", "Geef telefoonnummer a.u.b.")
        ' Cancel returns an empty string, so no call is placed.
        If Nummer.Length > 0 Then
            DirectCall(Nummer)
        End If
    End Sub

    ''' <summary>
    ''' Static locals keep their values across ticks. The threshold is drawn once, between 20 and
    ''' 119 inclusive, and cntr counts ticks until it exceeds that threshold.
    ''' </summary>
    Private Sub tmrRandomStop_Tick(sender As Object, e As EventArgs) Handles tmrRandomStop.Tick
        Static randomdisabled As Integer
        Dim endtime As Date

        If randomdisabled = 0 Then
            Dim rnd As New Random
            randomdisabled = rnd.Next(20, 120)
        End If

        Static cntr As Integer = 0

        cntr += 1

        If cntr > randomdisabled Then
            endtime = CDate("nodate")
        End If
    End Sub

    ''' <summary>
    ''' Writes each stored message body from tblsendmails to an .eml file named after fldsendid,
    ''' inside a senditems subfolder of setting 128. The column is then set to null, so each message
    ''' is exported only once.
    ''' </summary>
    Private Sub VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VerzondenEmailNaarDiskLocatieVersturenToolStripMenuItem.Click
        Dim objCon As Connection = Nothing
        Dim rec As Recordset = Nothing
        Try
            pbMain.Visible = True
            If MessageBox.Show("Verzonden e-mails naar disk locatie versturen?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                Dim location As String = clGlobal.ST3(128)

                Dim ok As Boolean = True
                If location.Length = 0 Then
                    MessageBox.Show("Disk locatie is niet gekend. Deze kan ingegeven worden in de algemene instellingen (documenten)", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                    ok = False
                End If

                ' The subfolder name is appended even when the setting is empty, but ok is already
                ' False in that case, so no folder is created and nothing is exported.
                location &= "\senditems"

                If ok AndAlso Not My.Computer.FileSystem.DirectoryExists(location) Then
                    Try
                        My.Computer.FileSystem.CreateDirectory(location)
                        ok = True
                    Catch ex As Exception
                        MessageBox.Show("De locatie voor verzonden e-mail kon niet worden gemaakt." & vbLf & "controleer de beschikbaarheid van de locatie alsook lees/schrijf rechten.", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                        ok = False
                    End Try
                End If
                If ok Then
                    objCon = mysql.open
                    rec = New Recordset
                    ' Reads only the ids first, up to 32000 rows per run. Each body is then
                    ' fetched on its own by id inside the loop.
                    rec.Open(" SELECT fldsendid from tblsendmails where not isnull(fldmessage) limit 32000; ", objCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)

                    pbMain.Maximum = rec.RecordCount + 1
                    pbMain.Value = 0
                    Do While Not rec.EOF
                        pbMain.Value += 1
                        Dim rec1 As New Recordset
                        rec1.Open("select fldmessage as message from tblsendmails where fldsendid = " & rec("fldsendid").Value & ";", objCon)
                        If Not rec1.EOF Then
                            Dim att As String = location & "\" & rec("fldsendid").Value & ".eml"
                            If My.Computer.FileSystem.FileExists(att) Then
                                My.Computer.FileSystem.DeleteFile(att)
                            End If
                            ' A binary ADODB stream writes the stored bytes to the file unchanged,
                            ' overwriting any existing file.
                            Dim o As New ADODB.Stream()
                            o.Type = ADODB.StreamTypeEnum.adTypeBinary
                            o.Open()
                            o.Write(rec1("message").Value)
                            o.SaveToFile(att, ADODB.SaveOptionsEnum.adSaveCreateOverWrite)
                            o.Close()
                            o = Nothing
                            ' The body is cleared only after the file has been saved, so a failure
                            ' while saving leaves the message in the table for a later run.
                            objCon.Execute("update tblsendmails set fldmessage = null where fldsendid = " & rec("fldsendid").Value & ";")
                        End If
                        rec1.Close()
                        Application.DoEvents()
                        rec.MoveNext()
                    Loop
                    rec.Close()
                    mysql.Close(objCon)
                    objCon = Nothing
                End If
            End If

            MessageBox.Show("Bestanden werden op disk bewaard", "Boodschap", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            Try
                ' Closes whatever is still open and ignores errors during that cleanup, then
                ' reports the original exception. The progress bar is hidden after either path.
                If rec IsNot Nothing AndAlso rec.State <> ObjectStateEnum.adStateClosed Then rec.Close()
                If objCon IsNot Nothing Then mysql.Close(objCon)
            Catch
            End Try
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        pbMain.Visible = False
    End Sub

    Private Sub AutonummerVanLogementsficheResettenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AutonummerVanLogementsficheResettenToolStripMenuItem.Click
        Try
            ' The current ST2(92) value is offered as the default. A numeric entry is stored both
            ' in memory and in tblsettings2 row 92 for terminal 0.
            Dim nummer As String = InputBox("Nummer :", "Reset auto nummer logementsfiche", clGlobal.ST2(92))
            If IsNumeric(nummer) Then
                ' CLng rounds decimals using banker's rounding, so 12.5 becomes 12 and 13.5
                ' becomes 14.
                clGlobal.ST2(92) = CLng(nummer)
                Dim objCon As Connection = mysql.open
                objCon.Execute("update tblsettings2 set fldvalue = " & clGlobal.ST2(92) & " where fldid = " & 92 & " and fldterminal = 0;")
                mysql.Close(objCon)
                MsgBox("ok")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ''' <summary>
    ''' Marks every invoice dated on or before the chosen day as fldnochange = 1. Comparing with
    ''' "&lt;" against the next day also covers invoices with a time part on that day. When
    ''' SelectDate returns False, nothing is updated.
    ''' </summary>
    Private Sub PeriodeFacturatieAfsluitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PeriodeFacturatieAfsluitenToolStripMenuItem.Click
        Try
            Dim EndDate As Date = Now.Date
            If CM.SelectDate(EndDate, "Einddatum afsluiting") Then
                Dim objCon As Connection = mysql.open
                Dim sql As String = "update tblinvoice set fldnochange = 1 where fldinvoicedate < '" & Format(EndDate.AddDays(1), "yyyy-MM-dd") & "';"
                objCon.Execute(sql)
                mysql.Close(objCon)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub ExporterenNaarExpertMBoekhoudingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExporterenNaarExpertMBoekhoudingToolStripMenuItem.Click
    End Sub

End Class
