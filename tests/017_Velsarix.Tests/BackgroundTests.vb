' Drives the main window's timer handlers and background passes by name through Run, then checks
' what they leave in the database, the mail files and the toolbar. xUnit builds a new instance for
' every test, so Start and Logon run before each one. The shared collection name keeps these tests
' from running in parallel with the other classes that carry it. Rows are seeded with Exec or an
' open connection, and results are read back with Scalar or, for controls, inside UI.
Imports JalveRix
Imports JalveRix.clGlobal
Imports Xunit

<Collection("017")>
Public Class BackgroundTests
    Public Sub New()
        Start()
        Logon()
    End Sub

    ''' <summary>
    ''' The file lists are taken when this is called and the texts when the result is enumerated, so
    ''' each call sees the mails present at that moment.
    ''' </summary>
    Private Shared Function Mails() As IEnumerable(Of String)
        Return IO.Directory.GetFiles("/var/lib/smtpsink").Concat(IO.Directory.GetFiles(Outbox)).Select(Function(f) IO.File.ReadAllText(f))
    End Function

    <Fact>
    Public Sub TheMailThreadSendsTheOutbox()
        ' Passes only once v17test.eml has left Outbox and some file in the sink carries its
        ' subject line.
        Assert.False(IO.File.Exists(IO.Path.Combine(Outbox, "v17test.eml")))
        Assert.Contains(IO.Directory.GetFiles("/var/lib/smtpsink"), Function(f) IO.File.ReadAllText(f).Contains("Subject: v17 outbox test"))
    End Sub

    <Fact>
    Public Sub TheWarningTimersCountWhatWaits()
        Exec("insert into tblwebmodule (fldstatus,flddatetime,fldmessage) values (0,now(),'v17')", "insert into tblmailque (fldsubject) values ('v17')",
             "insert into tblwarning (fldwarning,flddatetime,flduserid) values ('v17 waarschuwing',now(),0)")
        Reservation("Prospect", ResStatus.Prospect, 10, 12)
        Run(Main, "tmrWarning_Tick", Main, EventArgs.Empty)
        Run(Main, "tmrWarning_Tick", Main, EventArgs.Empty)
        Dim text = UI(Function() CType(M(Main, "btUnhandledrequest"), ToolStripItem).Text)
        ' The expected label is built from live counts, so rows left by other tests don't change
        ' the outcome; with 3 waiting requests and 2 queued mails it must read "Onbehandelde
        ' aanvragen : 3 / Mail in wachtrij :2".
        Assert.Equal("Onbehandelde aanvragen : " & Scalar("select count(*) from tblwebmodule where fldstatus = 0") & " / Mail in wachtrij :" & Scalar("select count(*) from tblmailque"), text)
        Assert.True(UI(Function() CType(M(Main, "btWarning"), ToolStripItem).Available))
        For i = 1 To 20
            Run(Main, "tmrConnection_Tick", Main, EventArgs.Empty)
        Next
        Assert.True(UI(Function() Main.btWarningMessage.Available))
    End Sub

    ' A GDPR row that the database refuses is logged in tblerrors, with the row, not dropped unseen.
    <Fact>
    Public Sub ARefusedGdprRowIsLoggedWithItsRow()
        Dim queue As New clCommon
        ' Old matching errors go first so the count at the end is exactly one; the trigger refuses
        ' every insert into tblgdprtransactions with the message v17 geweigerd.
        Exec("delete from tblerrors where fldmessage like '%v17 geweigerd%'",
             "create trigger v17_gdprrefused before insert on tblgdprtransactions for each row signal sqlstate '45000' set message_text = 'v17 geweigerd'")
        Try
            UI(Sub() queue.UpdateGdprTransactions(Nothing, User, 0, "v17 gdpr klant", "Bekijken"))
            Run(Main, "update_gdpr_data")
        Finally
            ' Dropped in Finally so that later inserts into tblgdprtransactions, here and in other
            ' tests, are accepted again.
            Exec("drop trigger if exists v17_gdprrefused")
        End Try
        ' Both matches are needed: the message shows the refusal, the description shows the
        ' refused row's customer text.
        Assert.Equal(1L, CLng(Scalar("select count(*) from tblerrors where fldmessage like '%v17 geweigerd%' and flddescription like '%v17 gdpr klant%'")))
    End Sub

    ' A reservation 8 weeks (1 week) ahead whose tariff names an 8-week (1-week) letter gets it on the daily pass.
    <Theory>
    <InlineData("8week", 56, "Achtweken")>
    <InlineData("1week", 7, "Eenweek")>
    Public Sub TheAutomaticMailingSendsTheLettersDue(stage As String, days As Integer, name As String)
        Dim tx As New TXTextControl.TextControl With {.Text = "Nog " & days & " dagen tot uw verblijf"}
        Dim doc = IO.Path.GetTempFileName()
        tx.Save(doc, TXTextControl.StreamType.MSWord)
        Dim c = Open()
        Dim cmd As New ADODB.Command With {.ActiveConnection = c, .CommandText = "insert into tbldefaultletters (fldlettername,fldlanguageid,fldcategoryid,fldversion,fldletter) values ('v17 " & stage & "',0,0,1,?)"}
        cmd.Parameters.Append(cmd.CreateParameter("", , , , IO.File.ReadAllBytes(doc)))
        cmd.Execute()
        Dim letter = New clMySQL().GetInsertID(c, "")
        c.Execute("insert into tbltariffnames (fldtariffname,fldtarifftype,flddeleted) values ('v17 tarief',3,0)")
        Dim tariff = New clMySQL().GetInsertID(c, "")
        ' The column name follows the stage: 8week gives flddoc8weekbefore and 1week gives
        ' flddoc1weekbefore, linking the tariff to the new letter.
        c.Execute("insert into tbltarifflanguage (fldtariffid,fldlanguage,flddoc" & stage & "before) values (" & tariff & ",0," & letter & ")")
        Dim r = Reservation(name, ResStatus.Definitief, days, days + 4)
        c.Execute("update tblreservation set fldtariffid = " & tariff & " where fldreservationid = " & r)
        c.Close()
        Dim mail = name.ToLower & "@example.org"
        Dim before = Mails().Count(Function(m) m.Contains(mail))
        ' The pass waits for a minute without reservation changes (the tests' own changes count as
        ' old ones), then comes once a day.
        Exec("update tblreservation set fldchangedate = now() - interval 5 minute where fldreservationid in (" & String.Join(",", Ours) & ")")
        ' The minimum is taken over all of tblreservation, so any row changed in the last minute,
        ' not only this test's, holds up the wait.
        Assert.True(WaitFor(Function() CLng(Scalar("select min(time_to_sec(timediff(now(),fldchangedate))) from tblreservation")) >= 60, 70))
        ' The daily pass counter is found by reflection as the first private instance Integer
        ' field whose name contains intOnce.
        Dim pass = Main.GetType().GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).First(Function(f) f.Name.Contains("intOnce") AndAlso f.FieldType Is GetType(Integer))
        Run(Main, "tmrConnection_Tick", Main, EventArgs.Empty) ' a first tick sets the counter's start value
        UI(Sub() pass.SetValue(Main, 86400)) ' the tick counter of the daily pass, at its end
        Run(Main, "tmrConnection_Tick", Main, EventArgs.Empty)
        ' The flag column follows the same stage naming, e.g. flddocsend8weekbefore, and must be 1
        ' after the pass.
        Assert.Equal(1, CInt(Scalar("select flddocsend" & stage & "before from tblreservation where fldreservationid = " & r)))
        Assert.True(Mails().Count(Function(m) m.Contains(mail)) > before)
    End Sub
End Class
