' Runs the main form's periodic background work from one timer tick handler, with Static locals
' and form-level flags carrying counters between ticks. Before the database is loaded it only
' counts ticks and shuts down after 120. Once the database is loaded it polls the warning table,
' blinks the warning button, applies an inactivity limit in virtual mode, and opens or updates the
' messages window when POP3Messages reports new mail. A day counter checks how recently
' reservations were changed and, when allowed, mails each stage of the reservation letters,
' setting each reservation's stage flag before mailing. In virtual mode a second block writes a
' heartbeat to the account database, latches a pending stop action and counts down to it, and
' update_gdpr_data is called on every tick once the database is loaded.
Imports System.Threading
Imports System.Xml.XPath
Imports System.Xml.Serialization
Imports ADODB
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1Ribbon
Imports C1.Win.C1Command
Imports C1.Win.C1FlexGrid
Imports System.Globalization.CultureInfo
Imports JalveRix
Imports ValdeNia


Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every branch below is driven by counters that go up by one per tick, so each threshold in
    ''' this handler is a count of ticks.
    ''' </summary>
    Private Sub tmrConnection_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrConnection.Tick
        ' Static locals keep their values between ticks: warningcounter switches the warning icon,
        ' intcounter spaces the warning query to every 20th tick, and doOnce counts ticks while no
        ' database is loaded.
        Static warningcounter As Integer = 0
        Static intcounter As Integer = 0
        Static doOnce As Integer = 0
        Static intdays As Integer = 0
        ' Starts just below the 86400 threshold, so the first reservation check runs on the 11th
        ' tick: 86391, 86392 and so on until 86401 exceeds 86400.
        Static intOnce As Integer = 86390
        Dim sqrtdldb As ADODB.Connection
        Dim sqltdl As String
        Dim rsttdl As ADODB.Recordset
        ' A new editor is created for each mailed reservation inside the stage loops; each
        ' variable holds the editor for one stage.
        Dim dodocument As editor
        Dim doubledocument As editor
        Dim mindocument As editor
        Dim doconfirmation As editor
        Dim dodaybefore As editor
        Dim doarrival As editor
        Dim dodeparture As editor
        Dim dobirthday As editor
        '----------------

        Try
            ' Exit Try jumps past the Catch, so on such ticks the day counter does not advance,
            ' but the virtual stop block and the update_gdpr_data call after the Try still run.
            If DBLOADED And Not blnDBOK Then Exit Try ' the database work waits until Initdatabase opened one
            If Not DBLOADED Then
                ' Counts ticks spent without a loaded database; from the 120th tick on, Shutdown
                ' is called, and the log line is written only in virtual mode.
                doOnce = doOnce + 1
                If doOnce >= 120 Then
                    If VIRTUAL Then CM.WriteLog(UniqueBrowserID & " ==> program never used within 20 seconds", "")
                    Shutdown()
                End If
            Else
                ''''' check for warning on form
                intcounter = intcounter + 1
                ' The warning table is queried only on every 20th tick; the button's visibility
                ' stays as set between queries and drives the blinking below.
                If intcounter >= 20 Then
                    intcounter = 0
                    If DBLOADED = True Then
                        Dim conwarning As ADODB.Connection = mysql.open("", "", "", "", True)
                        Try
                            ' Counts warnings with flduserid 0. A non-zero total shows the button,
                            ' zero hides it, and an empty result leaves it as it was.
                            Dim sqlwarning As String = "select count(fldid) as total from tblwarning where flduserid = 0;"
                            Dim rswarning As New ADODB.Recordset
                            rswarning.Open(sqlwarning, conwarning, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rswarning.EOF Then
                                If rswarning.Fields("total").Value = 0 Then
                                    btWarningMessage.Visible = False
                                Else
                                    btWarningMessage.Visible = True
                                End If
                            End If
                            rswarning.Close()
                        Catch ex As Exception
                            ' Query errors here go to Errorhandler with the third argument False,
                            ' while the outer handler passes True; the Finally closes the
                            ' connection in both cases.
                            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
                        Finally
                            mysql.Close(conwarning)
                        End Try
                    End If
                End If
                ''''' warning on form
                If btWarningMessage.Visible Then
                    ' While the button is visible, the two icons swap on each tick. While it is
                    ' hidden, warningcounter keeps its last value.
                    If warningcounter = 0 Then
                        btWarningMessage.Image = My.Resources.warning_blue_32
                        warningcounter = 1
                    Else
                        btWarningMessage.Image = My.Resources.warning_red_32
                        warningcounter = 0
                    End If
                End If
                ' alive is zeroed here only when it passes the threshold. At that point only a
                ' logged-on virtual session is logged off, logged and shut down; any other session
                ' just starts the count again.
                alive = alive + 1
                If alive > 14400 Then 'Alive 14400 SECONDEN = ( 4 uur)
                    alive = 0
                    If VIRTUAL Then
                        If LoggedOn Then
                            UserLogon(False, Nothing, False)
                            CM.WriteLog(UniqueBrowserID & " ==> alive counter > 14400 (no user movenents", "")
                            Shutdown()
                        End If
                    End If
                End If

                ''''' update messages
                If POP3Messages > 0 Then
                    Dim thisform As Form = Nothing
                    Dim formfound As Boolean = False

                    ' Looks for an open messages window among the MDI children, so that at most
                    ' one is created here.
                    For Each thisform In Me.MdiChildren
                        If TypeOf thisform Is frmMessages Then
                            formfound = True
                            Exit For
                        End If
                    Next
                    ' A new window's label starts from the number of tblmails rows with fldhandled
                    ' 0, and the POP3 count is added after that. A NULL count leaves the label
                    ' text unchanged.
                    If formfound = False Then
                        thisform = New frmMessages
                        thisform.MdiParent = Me
                        Dim sqlmdb As ADODB.Connection = mysql.open("", "", "", "", True)
                        Dim myQTYSelectionSet As New ADODB.Recordset
                        myQTYSelectionSet.Open(" SELECT count(fldmailid) as qty from tblmails where fldhandled = 0;", sqlmdb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not IsDBNull(myQTYSelectionSet.Fields("qty").Value) Then CType(thisform, frmMessages).lblQTY.Text = Convert.ToString(myQTYSelectionSet.Fields("qty").Value)
                        mysql.Close(sqlmdb)
                    End If
                    ' Adds the pending POP3 count to the number on the label. Example: a new
                    ' window seeded with 3 unhandled mails and POP3Messages = 2 shows 5; an open
                    ' window showing 5 that receives 4 more shows 9. If the label text is not
                    ' numeric, it is replaced by the count alone.
                    If IsNumeric(CType(thisform, frmMessages).lblQTY.Text) = True Then
                        CType(thisform, frmMessages).lblQTY.Text = CInt(CType(thisform, frmMessages).lblQTY.Text) + POP3Messages
                    Else
                        CType(thisform, frmMessages).lblQTY.Text = POP3Messages
                    End If

                    thisform.MdiParent = Me
                    thisform.WindowState = FormWindowState.Normal
                    thisform.Show()
                    ' Setting POP3Messages to 0 after adding it keeps the same messages from being
                    ' counted again on the next tick.
                    POP3Messages = 0
                End If
            End If

            ' intOnce counts ticks toward the next reservation check. When it passes 86400, the
            ' check sets it to 0, 1 or 86000, and that value decides both whether mails go out now
            ' and how many ticks pass before the next check.
            intOnce = intOnce + 1
            If intOnce > 86400 Then
                ''''' timer to check differences with timeofday of server : openstaande taken die via email gaan versturen
                sqrtdldb = mysql.open("", "", "", "", True)
                sqltdl = ""
                ' diff is the smallest number of seconds between the server's current time and any
                ' reservation's fldchangedate, which is how long ago the table was last changed.
                sqltdl = "SELECT min(TIME_TO_SEC(TIMEDIFF(now(),fldchangedate))) as diff from tblreservation;"
                rsttdl = New ADODB.Recordset
                rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If rsttdl.EOF = False Then
                    If Not IsDBNull(rsttdl.Fields("diff").Value) Then
                        ' A change within the last 60 seconds defers mailing, and 86000 brings a
                        ' recheck after 401 more ticks. Example: diff = 45 gives 86000 and no
                        ' mails; diff = 300 gives 0, so the mail stages run and the next check
                        ' comes 86401 ticks later.
                        If rsttdl.Fields("diff").Value < 60 Then
                            intOnce = 86000
                        Else
                            intOnce = 0
                        End If
                    Else
                        ' A NULL minimum, as from an empty table, sets 1: no mails are sent and
                        ' the next check is 86400 ticks away. An empty recordset sets 0 instead
                        ' and lets mailing run.
                        intOnce = 1
                    End If
                Else
                    intOnce = 0
                End If
                rsttdl.Close()

                ' Mailing runs only when intOnce was set to 0 above and ST1(332) is False. Every
                ' stage below reuses rsttdl and the same connection, closing the recordset before
                ' opening it again.
                If intOnce = 0 And ST1(332) = False Then
                    lblStatus.Text = "AUTO MAIL"
                    'stuur reservaties 8 weken op voorhand
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc8weekbefore from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldbegindate, interval -56 day) and flddocsend8weekbefore = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Selects reservations whose begin date is exactly 56 days after today, whose
                    ' 8-week flag is still '0', that have a tariff and are not deleted. flddoc is
                    ' the letter set for the tariff in the customer's language, or 0 when there is
                    ' none or the left join finds no customer; HAVING drops those 0 rows, and a
                    ' missing letter name becomes '?'.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        ' The flag and fldchangedate are written before Maildocument is called, so
                        ' this reservation is not selected again for this stage even if the mail
                        ' call fails. The id passes through CLng before it is joined into the SQL.
                        sqltdl = "update tblreservation set flddocsend8weekbefore = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        dodocument = New editor
                        ' Mails letter flddoc to fldemail1 for this customer and reservation, with
                        ' output under GlobalDir\mail\output. The remaining literal arguments are
                        ' the same in every stage.
                        dodocument.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties 4 weken op voorhand
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc4weekbefore from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldbegindate, interval -28 day) and flddocsend4weekbefore = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Same pattern as the 8-week stage, with a 28-day offset and the 4-week flag.
                    ' Matching is on an exact date, so a reservation is mailed for a stage only by
                    ' a pass that runs on that exact day.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsend4weekbefore = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        doubledocument = New editor
                        doubledocument.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties 2 weken op voorhand
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc2weekbefore from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldbegindate, interval -14 day) and flddocsend2weekbefore = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Same pattern with a 14-day offset and the 2-week flag.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsend2weekbefore = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        mindocument = New editor
                        mindocument.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties 1 week op voorhand
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc1weekbefore from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldbegindate, interval -7 day) and flddocsend1weekbefore = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Same pattern with a 7-day offset and the 1-week flag.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsend1weekbefore = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        doconfirmation = New editor
                        doconfirmation.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties 1 DAG op voorhand
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc1daybefore from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldbegindate, interval -1 day) and flddocsend1daybefore = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Same pattern with a 1-day offset and the one-day flag; the stages after this
                    ' one compare against the begin or end date directly or with a positive
                    ' offset.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsend1daybefore = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        dodaybefore = New editor
                        dodaybefore.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties ARRIVAL op dag van aankomst
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddocarrival from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             " ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = fldbegindate and flddocsendarrival = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Arrival stage: the begin date equals today and the flag is
                    ' flddocsendarrival.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsendarrival = '1', fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        doarrival = New editor
                        doarrival.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties DEPARTURE op dag van vertrek
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddocdeparture from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             "ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = fldenddate and flddocsenddeparture = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' The departure stage matches on fldenddate instead of fldbegindate and uses
                    ' the flag flddocsenddeparture.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsenddeparture = '1' , fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        dodeparture = New editor
                        dodeparture.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()

                    'stuur reservaties 2 weken na vertrek
                    sqltdl = "select fldreservationid, tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,tblcustomerids.fldemail1, " & _
                             "ifnull((select flddoc2weekafter from tbltarifflanguage where fldtariffid = tblreservation.fldtariffid and fldlanguage = tblcustomerids.fldlanguage),0)as flddoc, " & _
                             "ifnull((select fldlettername from tbldefaultletters where fldletterid = flddoc),'?') as flddocumentname from tblreservation " & _
                             "left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid where " & _
                             "curdate() = date_add(fldenddate,interval 14 day) and flddocsend2weekafter = '0' and fldtariffid <> 0 and tblreservation.flddeleted = 0 having flddoc <> 0;"
                    ' Two weeks after departure: fldenddate plus 14 days equals today. The editor
                    ' for this stage is held in dobirthday.
                    rsttdl.Open(sqltdl, sqrtdldb, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Do While rsttdl.EOF = False
                        sqltdl = "update tblreservation set flddocsend2weekafter = '1' , fldchangedate = now() where fldreservationid = " & CLng(rsttdl.Fields("fldreservationid").Value) & ";"
                        sqrtdldb.Execute(sqltdl)
                        dobirthday = New editor
                        dobirthday.Maildocument(sqrtdldb, rsttdl.Fields("flddoc").Value, IO.Path.Combine(GlobalDir, "mail", "output"), rsttdl.Fields("fldcustomerid").Value, rsttdl.Fields("fldreservationid").Value, 0, "", rsttdl.Fields("flddocumentname").Value, rsttdl.Fields("fldemail1").Value, True, "", Nothing, True, "")
                        rsttdl.MoveNext()
                    Loop
                    rsttdl.Close()
                End If
                ' The connection opened for the check is closed whether or not mails were sent,
                ' and the status label is reset from AUTO MAIL.
                mysql.Close(sqrtdldb)
                lblStatus.Text = "...."
            End If
        Catch ex As Exception
            ' Any exception in the main block ends up here and skips the rest of that block for
            ' this tick, including later stages; counters already changed keep their new values.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

#Region "VirtualPresys stop"
        If VIRTUAL = True Then
            Try
                ' Each 20 ticks we look if there's
                ' some action coming up. The goal is to
                ' stop all applications.
                VirtualAlive = VirtualAlive + 1
                ' The account database is contacted on every 21st tick, because VirtualAlive is
                ' reset to 0 when it reaches 21. Only a session with a positive
                ' VirtualConnectionID takes part.
                If VirtualAlive > 20 Then
                    VirtualAlive = 0
                    If VirtualConnectionID > 0 Then

                        Dim conmain As ADODB.Connection
                        Dim sql As String
                        Dim rs As ADODB.Recordset
                        ' check stop instructions
                        conmain = mysql.open(ACCOUNTSERVER, ACCOUNTDATABASE, ACCOUNTUID, ACCOUNTPWD, True)
                        ' Heartbeat: sets this connection's fldlastactive to the server time each
                        ' time the block runs.
                        sql = "update tblconnections set fldlastactive = now() where fldid = " & VirtualConnectionID & ";"
                        conmain.Execute(sql)
                        sql = "select * from tblpresysactions where fldtargettime >= now();"
                        ' Pending actions are read only while virtualaction is 0, so once an
                        ' action is latched it is kept and later rows are not read. Only the first
                        ' returned row whose target time has not yet passed is used.
                        If virtualaction = 0 Then
                            rs = conmain.Execute(sql)
                            If rs.EOF = False Then
                                virtualaction = rs.Fields("fldaction").Value
                                VirtualActionMessage = rs.Fields("fldmessage").Value
                                VirtualTarget = rs.Fields("fldtargettime").Value
                            End If
                            rs.Close()
                        End If
                        mysql.Close(conmain)

                        ' Action 1 shows the fixed Dutch tooltip and the stored message; any other
                        ' action value is stored but not shown here.
                        If virtualaction = 1 Then
                            lblvirtualactionmessage.ToolTipText = "Programma wordt gestopt om een update uit te voeren." & Chr(13) & Chr(10) & "Na afsluiten kan dit maximaal 5 minuten duren vooraleer het program terug beschikbaar is."
                            lblvirtualactionmessage.Text = VirtualActionMessage
                            lblvirtualactionmessage.Visible = True
                        End If
                    End If

                End If
                ' Runs on every tick, not just every 21st, so the countdown label updates on each
                ' tick. Example: 3 min 7 s before the target it shows the message, then " : 3:"
                ' and mini_format(7). TimeSpan.Minutes is only the minutes part, so hours are not
                ' shown.
                If virtualaction = 1 Then
                    Dim xtime As Date = Date.Now
                    Dim ytime As TimeSpan = VirtualTarget.Subtract(xtime)
                    If xtime < VirtualTarget Then
                        lblvirtualactionmessage.Text = VirtualActionMessage & " : " & ytime.Minutes & ":" & mini_format(ytime.Seconds)
                        lblvirtualactionmessage.Visible = True
                    Else
                        ' Once the target time is reached, update_gdpr_data runs before
                        ' Stop_Immediatly.
                        update_gdpr_data()
                        Stop_Immediatly()
                    End If
                End If

            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If
#End Region
        ' Called on every tick once the database is loaded, after the virtual block and outside
        ' both Try blocks, so an exception here is not caught by either Catch clause of this
        ' handler.
        If DBLOADED = True Then
            update_gdpr_data()
        End If
    End Sub
End Class
