' Menu and toolbar handlers of the main MDI window for database administration, maintenance and
' statistics. Most handlers create a new child form, set the global main form as its MDI parent
' and show it, reporting any exception to mysql.Errorhandler. Maintenance handlers open a
' connection through mysql.open, run update or delete statements (or AutomateInvoice), and close
' the connection in a Finally block. Two export routines build shell commands from the global
' Server, UID, PWD and Database values: one redirects mysqldump output to a file, and one fills an
' XML template on a background thread and runs sja.exe on it. The attachment cleanup routine
' round-trips each sent message through a temporary .eml file so Chilkat can strip its
' attachments.
Option Explicit On

Imports System.Windows.Forms
Imports System.IO
Imports JalveRix.clGlobal
Imports Zennero
Imports System.Threading
Imports ADODB
Imports Presys_Eid
Imports System.Xml
Imports Chilkat
Imports MelteVik.pAgenda
Imports VideoCapture
Imports TXTextControl

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "declarations"
#End Region
#Region "Database"
    ''' <summary>
    ''' Each click creates a new instance, so repeated clicks open several maintenance windows side
    ''' by side inside the main form; the same applies to every form-opening handler below.
    ''' </summary>
    Private Sub DatabaseAdministratieToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles DatabaseAdministratieToolStripMenuItem.Click
        Try
            Dim dt As New ZallaLio.frmDatabaseMaintenance
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub QuerysToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles QuerysToolStripMenuItem.Click
        Try
            Dim dt As New ZallaLio.frmDatabaseTables
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ContractenVernieuwenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ContractenVernieuwenToolStripMenuItem.Click
        Try
            Dim dt As New ZenneRo.frmRenewreservations
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub GeografischToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles GeografischToolStripMenuItem.Click
    End Sub

    ''' <summary>
    ''' Unlike the other openers, this sets the parent to this form itself rather than the global
    ''' Mainform, and has no Try block, so a constructor exception is not routed to
    ''' mysql.Errorhandler.
    ''' </summary>
    Private Sub ConverterenDatabaseToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ConverterenDatabaseToolStripMenuItem.Click
        Dim frm As New EvleVan.frmConvert
        frm.MdiParent = Me
        frm.Show()
    End Sub
    Private Sub DatabaseDumpmysqldumpexeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strShell As String
        Try
            ' Builds the mysqldump arguments, with output redirected to a timestamped .sql file in
            ' My Documents. The timestamp has one-second resolution, so two dumps started in the
            ' same second write to the same file name.
            strShell = " -h" & JalveRix.clGlobal.Server & " -u" & UID & " -p" & PWD & " " & Database & " > " & My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\" & Format(Now, "yyyyMMddHHmmss") & ".sql"
            ' The whole command is wrapped in an extra pair of quotes because cmd /c strips the
            ' outer quotes. The quoted exe path can then contain spaces, and the ">" redirection
            ' is still handled by cmd rather than passed to mysqldump.
            strShell = "cmd /c """"" & Application.StartupPath & "\mysqldump.exe""" & strShell & """"
            ' Shell is called without waiting, so the confirmation box appears as soon as the
            ' process starts, not when the dump has finished.
            Shell(strShell, AppWinStyle.MinimizedNoFocus)
            MessageBox.Show("sql dump commando gegeven aan windows" & ControlChars.Lf & strShell, "sql dump", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub DatabaseVersturenNaarCYRIDORMysqlDatabaseServerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Runs syncdatabase on a separate thread so the UI stays responsive while it blocks on the
        ' external program. As a background thread, it does not keep the application alive if the
        ' main form closes.
        Dim sync_app As New Threading.Thread(AddressOf syncdatabase)
        sync_app.IsBackground = True
        sync_app.Start()

    End Sub
    ''' <summary>
    ''' Sequence: load the sync.xml template from the program folder, replace the placeholder tokens
    ''' with source and target connection values, save the result to My Documents, create the target
    ''' database, then run sja.exe on the saved file. The outer Finally always deletes the saved
    ''' copy, even when an earlier step failed.
    ''' </summary>
    Private Sub syncdatabase()
        Try
            Dim cmd As String
            Dim sxml As String
            Dim s As String
            Dim conn As ADODB.Connection
            Try
                s = ""
                ' The empty string s is passed along with the path; whatever GetFileContents
                ' places in it is not inspected here.
                sxml = CM.GetFileContents(Application.StartupPath & "\sync.xml", s, False)
                ' Replacements run in sequence over the whole text. A value inserted early, such
                ' as the source password, is also rewritten by a later call if it happens to
                ' contain a later token such as "targetuid".
                sxml = sxml.Replace("sourcehost", JalveRix.clGlobal.Server)
                sxml = sxml.Replace("sourceuid", UID)
                sxml = sxml.Replace("sourcepwd", PWD)
                sxml = sxml.Replace("sourcedatabase", Database)
                sxml = sxml.Replace("targethost", "upload-server.example")
                sxml = sxml.Replace("targetuid", "root")
                sxml = sxml.Replace("targetpwd", "<TARGET_DB_PASSWORD>")
                sxml = sxml.Replace("targetdatabase", Database & "_upload")
                ' The database is created and sja.exe is started only if the filled template was
                ' written successfully; otherwise the method falls straight through to the
                ' cleanup.
                If CM.SaveTextToFile(sxml, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\sync.xml", s, False) = True Then
                    'first create the new database 
                    conn = New ADODB.Connection
                    With conn
                        .CursorLocation = CursorLocationEnum.adUseClient
                        ' The OPTION value is the sum of three constants, 16384 + 2048 + 131072 =
                        ' 149504, passed as a Long.
                        .ConnectionString = "DRIVER={MySQL ODBC 3.51 Driver};SERVER=" & "upload-server.example" & ";UID=root;PWD=<TARGET_DB_PASSWORD>;OPTION=" & CLng(16384 + 2048 + 131072)
                        .Open()
                        ' "if not exists" makes repeated runs succeed when the upload database
                        ' already exists from an earlier sync.
                        .Execute("create database if not exists " & JalveRix.clGlobal.Database & "_upload" & ";")
                        .Close()
                    End With
                    conn = Nothing
                    cmd = " " & My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\sync.xml"
                    ' The third argument (Wait = True) blocks this worker thread until sja.exe
                    ' exits. Because of that, the Finally block below deletes sync.xml only after
                    ' the external program is done with it.
                    Shell("cmd /c """"" & Application.StartupPath & "\sja.exe""" & cmd & """", AppWinStyle.NormalFocus, True)
                End If

            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        Finally
            ' The temporary file contains the substituted connection values, so it is removed
            ' whether the sync succeeded, failed or was skipped. Errors during deletion are
            ' reported separately and do not propagate.
            Try
                If My.Computer.FileSystem.FileExists(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\sync.xml") Then
                    My.Computer.FileSystem.DeleteFile(My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\sync.xml")
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End Try

    End Sub
#End Region
#Region "Tools>parameters"
    Private Sub ProductToevoegenAanReserveringToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ProductToevoegenAanReserveringToolStripMenuItem.Click
        Try
            Dim frm As New Zennero.frmProductForReservation
            frm.MdiParent = JalveRix.clGlobal.Mainform
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "search"
    Private Sub mnSearchReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSearchReservation.Click
        Dim lReservationID As Long
        Dim proc As Procedures
        If LoggedOn Then
            proc = New Zennero.Procedures
            ' Opens the reservation picker with status Onbepaald and hands whatever id it returns
            ' to ShowReservation; no check on the returned value is made here.
            lReservationID = proc.SelectReservation(0, 0, ResStatus.Onbepaald, True)
            ShowReservation(lReservationID)
        End If
    End Sub
#End Region
#Region "reservations>verlopen reserveringen"
    Private Sub VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem1.Click
        Dim conn As ADODB.Connection
        Try
            ' The prompt uses translated text when _ML is set and falls back to the Dutch literals
            ' otherwise; the other confirmation dialogs in this file follow the same pattern.
            If MessageBox.Show(IIf(_ML, _TL(271), "Reserveringen naar status afgewerkt?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                conn = mysql.open("", "", "", "", True)
                ' Sets fldstatus to 6 for every non-deleted reservation whose end date is strictly
                ' before today. The date is written as yyyy-MM-dd, so a reservation that ended
                ' yesterday is updated while one ending today is not.
                conn.Execute("update tblreservation set fldstatus = " & 6 & " WHERE fldenddate < '" & Format(Now.Date, "yyyy-MM-dd") & "' and flddeleted = 0;")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' If mysql.open threw, conn is still Nothing and no close is attempted.
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub
#End Region
#Region "berekeningen"
    Private Sub BerekeningFactuurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurToolStripMenuItem.Click
        Dim conn As ADODB.Connection
        Try
            conn = mysql.open("", "", "", "", True)
            AutomateInvoice(conn, 5)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try

    End Sub
#End Region
#Region "postcodes"
    Private Sub PostcodesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostcodesToolStripMenuItem.Click
        Try
            Dim dt As New DraveZa.frmSearchPostal
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "meldingen"
    Private Sub OntvangenEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OntvangenEmailToolStripMenuItem.Click
        Dim frm As New ZenneRo.frmListMails
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
    End Sub

    Private Sub VerzondenEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerzondenEmailToolStripMenuItem.Click
        Dim frm As New ZenneRo.frmListSendMails
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
    End Sub

    Private Sub OpruimenEmailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpruimenEmailToolStripMenuItem.Click
        Dim conn As ADODB.Connection
        Try
            conn = mysql.open("", "", "", "", True)
            ' Permanently removes soft-deleted rows (flddeleted = 1) from both the received and
            ' sent mail tables; the two statements run independently, so a failure in the second
            ' leaves the first already applied.
            conn.Execute("delete from tblmails where flddeleted = 1;")
            conn.Execute("delete from tblsendmails where flddeleted = 1;")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub

    ''' <summary>
    ''' For each sent mail still flagged as having attachments, the stored message blob is written
    ''' to a temp .eml file and loaded into Chilkat. Attachments are dropped, the file is re-saved,
    ''' read back into the same column, and fldNoAttachements is set to 1 so later runs skip that
    ''' row.
    ''' </summary>
    Private Sub BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BijlagesVerwijderenVanVerzondenEmailsToolStripMenuItem.Click
        Dim cn As ADODB.Connection
        Dim pad As String
        Dim mailMan As Chilkat.MailMan
        Dim a As Long
        Dim b As Long
        Dim rs As ADODB.Recordset
        Dim rstxt As ADODB.Recordset
        Dim sql As String
        Dim attachements As Boolean
        Dim attachname As String
        Dim objStream As ADODB.Stream
        Dim email As Chilkat.Email
        Dim Pstream As ADODB.Stream
        Try
            ' MessageBoxDefaultButton.Button2 makes "No" the default, so pressing Enter does not
            ' start the irreversible cleanup.
            If MessageBox.Show(IIf(_ML, _TL(272), "Alle bijlages van verzonden e-mail verwijderen?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = DialogResult.Yes Then
                Me.pbMain.Visible = True
                mailMan = New Chilkat.MailMan
                mailMan.UnlockComponent("<CHILKAT_UNLOCK_CODE>")
                cn = mysql.open("", "", "", "", True)
                pad = JalveRix.clGlobal.GlobalDir & "\mail"
                ' Ensures GlobalDir\mail and then GlobalDir\mail\tmp exist before any temp .eml
                ' file is written there.
                If Not My.Computer.FileSystem.DirectoryExists(pad) Then My.Computer.FileSystem.CreateDirectory(pad)
                pad = pad & "\tmp"
                If Not My.Computer.FileSystem.DirectoryExists(pad) Then My.Computer.FileSystem.CreateDirectory(pad)
                sql = " SELECT fldsendid from tblsendmails where fldnoattachements = 0 and fldavailable = 1;"
                rs = New Recordset
                b = 0
                a = 0
                rs.Open(sql, cn)
                b = rs.RecordCount
                Do Until rs.EOF
                    a = a + 1
                    ' Progress is the share of rows visited so far. For example, with b = 4 rows
                    ' the third row gives 100 * 3 / 4 = 75. DoEvents lets the progress bar repaint
                    ' during the loop on the UI thread.
                    Me.pbMain.Value = 100 * a / b
                    Application.DoEvents()
                    attachements = False
                    ' The temp file is named after the row id. For example, fldsendid 42 becomes
                    ' GlobalDir\mail\tmp\42.eml.
                    attachname = pad & "\" & rs("fldsendid").Value & ".eml"
                    rstxt = New ADODB.Recordset
                    ' The blob is fetched in a separate recordset per row instead of in the outer
                    ' query, so the loop recordset only carries ids.
                    rstxt.Open(" select fldmessage from tblsendmails where fldsendid = " & rs("fldsendid").Value & ";", cn)
                    If Not rstxt.EOF Then
                        objStream = New ADODB.Stream
                        objStream.Type = StreamTypeEnum.adTypeBinary
                        objStream.Open()
                        objStream.Write(rstxt.Fields("fldmessage").Value)
                        ' adSaveCreateOverWrite replaces any file with the same id left in the tmp
                        ' folder from an earlier run.
                        objStream.SaveToFile(attachname, SaveOptionsEnum.adSaveCreateOverWrite)
                        objStream.Close()
                        objStream = Nothing
                        attachements = True
                    End If
                    rstxt.Close()
                    rstxt = Nothing
                    ' attachements is True only when the row was found and its blob written to
                    ' disk; otherwise the row is left untouched and its flag stays 0.
                    If attachements Then
                        Application.DoEvents()
                        email = New Chilkat.Email
                        email.LoadEml(attachname)
                        email.DropAttachments()
                        email.SaveEml(attachname)
                        Application.DoEvents()
                        rstxt = New ADODB.Recordset
                        ' Opened with optimistic locking so the row can be edited and written back
                        ' through Update; the earlier read-only recordset could not be used for
                        ' this.
                        rstxt.Open(" SELECT * from tblsendmails where fldsendid = " & rs("fldsendid").Value & ";", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                        Pstream = New ADODB.Stream
                        Pstream.Type = ADODB.StreamTypeEnum.adTypeBinary
                        Pstream.Open()
                        Pstream.LoadFromFile(attachname)
                        ' Read() with no argument returns the whole stream, so the stripped
                        ' message fully replaces the original blob.
                        rstxt.Fields("fldmessage").Value = Pstream.Read()
                        Pstream.Close()
                        Pstream = Nothing
                        rstxt.Fields("fldNoAttachements").Value = 1
                        rstxt.Update()
                        rstxt.Close()
                        rstxt = Nothing
                        email.Dispose()
                    End If
                    rs.MoveNext()
                Loop
                mailMan.Dispose()
                MessageBox.Show(IIf(_ML, _TL(272), "De bijlages van de verzonden e-mails werden verwijderd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Cleanup runs whether the loop completed or threw. Each stream and recordset is
            ' closed only if it still exists and is open, since an exception can leave any of them
            ' in either state.
            Me.pbMain.Visible = False
            If objStream IsNot Nothing AndAlso objStream.State <> ObjectStateEnum.adStateClosed Then objStream.Close()
            If Pstream IsNot Nothing AndAlso Pstream.State <> ObjectStateEnum.adStateClosed Then Pstream.Close()
            If rstxt IsNot Nothing AndAlso rstxt.State <> ObjectStateEnum.adStateClosed Then rstxt.Close()
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub
#End Region
#Region "Automatic Count"
    Private Sub BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurstatusAfgewerktForceerFactuurdatumTOToolStripMenuItem.Click
        Dim conn As ADODB.Connection
        Try
            conn = mysql.open("", "", "", "", True)
            AutomateInvoice(conn, 6)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try

    End Sub
#End Region
#Region "waarborgen"
    Private Sub RegistratiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RegistratiesToolStripMenuItem.Click
        Dim frm As New ZenneRo.frmWarrantyRegistrations
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
    End Sub

    Private Sub OverzichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtToolStripMenuItem.Click
        Dim frm As New ZenneRo.frmWarrantyOverview
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
    End Sub

    Private Sub OpruimenWaarborgenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpruimenWaarborgenToolStripMenuItem.Click
        Dim sql As String = ""
        Dim conn As ADODB.Connection
        Try
            conn = mysql.open("", "", "", "", True)
            sql = " DELETE from tblguarantees where fldvalidated = 1;"
            conn.Execute(sql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub
#End Region
#Region "shortcuts"
    ''' <summary>
    ''' The toolbar shortcut buttons call the same PR* routines directly, with no error handling of
    ''' their own here.
    ''' </summary>
    Private Sub btSHINOUT_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSHINOUT.Click
        PRINOUT()
    End Sub

    Private Sub btSHReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSHReservation.Click
        PRReservation()
    End Sub

    Private Sub btshInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btshInvoice.Click
        PRInvoice()
    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSHCustomer.Click
        PRCustomer()
    End Sub
#End Region
#Region "klanten en documenten"
    Private Sub DetecteerEnVervangDubbeleKlantenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DetecteerEnVervangDubbeleKlantenToolStripMenuItem.Click
        Dim frm As New ZenneRo.frmDetectDoubleCustomer
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
    End Sub

    Private Sub DocumentenSamenvoegenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentenSamenvoegenToolStripMenuItem.Click
        Try
            Dim edit As New ValdeNia.editor
            ' A new editor instance is created for each click, and PrepareMergeAll runs on it; any
            ' exception it raises is reported through mysql.Errorhandler.
            edit.PrepareMergeAll()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
#Region "statistieken"
    ''' <summary>
    ''' This and the following statistics handlers follow the common pattern: a new child form per
    ''' click, parented to the global main form, with exceptions reported and not rethrown.
    ''' </summary>
    Private Sub AlotmentToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlotmentToolStripMenuItem.Click
        Try
            Dim dt As New ZallaLio.frmListAlotment
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub AlotmentToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AlotmentToolStripMenuItem1.Click
        Try
            Dim dt As New CytaNo.frmAlotment
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub PostcodesToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PostcodesToolStripMenuItem1.Click
        Try
            Dim dt As New CytaNo.frmGeoGraph
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub LandenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandenToolStripMenuItem1.Click
        Try
            Dim dt As New CytaNo.frmGeoGraphCountry
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub TellenVanPersonenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TellenVanPersonenToolStripMenuItem.Click
        Try
            Dim dt As New CytaNo.frmCountPersons
            dt.MdiParent = JalveRix.clGlobal.Mainform
            dt.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region
End Class
