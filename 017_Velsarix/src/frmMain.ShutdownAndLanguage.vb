' Runs the main window's shutdown, view toggles, MDI window layout, UI-text loading and the
' helpers that hand files to the browser session. The Exit menu calls Shutdown, which closes the
' other forms and calls Application.Exit; that raises FormClosing here. FormClosing warns about
' unsent mail, refuses to close while blnDownloadUpdate is set, and otherwise shuts the database
' down. In VIRTUAL mode it also logs the session off and clears its documents. LoadLanguage fills
' _TL from lng.csv, and the messages here read _TL only when _ML is set, otherwise using the Dutch
' literals.
Imports JalveRix.clLibrary
Imports JalveRix.clCommon
Imports JalveRix.clGD
Imports JalveRix.clGlobal
Imports JalveRix.Languages
Imports JalveRix.clMySQL
Imports Chilkat
Imports System.Net.Mail
Imports System.IO
Imports ZenneRo
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Dim n As Integer
    ''' <summary>
    ''' Only the VIRTUAL build logs the stop request before the common shutdown path.
    ''' </summary>
    Private Sub ExitToolsStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        If VIRTUAL Then
            CM.WriteLog(UniqueBrowserID & " ==> Stop command given in menu", "")
        End If
        Shutdown()
    End Sub
    ''' <summary>
    ''' GDPR data is saved before anything is closed. Any exception still ends in Application.Exit,
    ''' so a failed cleanup cannot keep the program running.
    ''' </summary>
    Private Sub Shutdown()
        Try
            update_gdpr_data()

            If VIRTUAL Then
                CM.WriteLog(UniqueBrowserID & " ==> shutdown", "")
                ' Deletes every file in the download directory, including files in subfolders, but
                ' leaves the folders in place. DeletePermanently bypasses the recycle bin, and
                ' OnlyErrorDialogs means a failed delete can show a dialog.
                For Each mfile In My.Computer.FileSystem.GetFiles(CM.GetDownloadDir(), Microsoft.VisualBasic.FileIO.SearchOption.SearchAllSubDirectories, "*.*")
                    My.Computer.FileSystem.DeleteFile(mfile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                Next
            End If

            For Each cform As Form In My.Application.OpenForms
                If cform.Name <> "frmmain" Then
                    cform.Close()
                End If
            Next
            Application.Exit()

        Catch ex As Exception
            Application.Exit()
        End Try

    End Sub
    ''' <summary>
    ''' Scans every open form rather than stopping at the first match, so the result is True if any
    ''' reservation window holds this id. Any form named "frmReservation" is cast to
    ''' ZenneRo.frmReservation, so a differently typed form with that name throws out of here.
    ''' </summary>
    Public Overloads Function isReservationOnScreen(lreservation As Long) As Boolean
        Dim val = False
        For Each openform As Form In My.Application.OpenForms
            If openform.Name = "frmReservation" Then
                Dim id = CType(openform, ZenneRo.frmReservation).cReservationid
                If id = lreservation Then
                    val = True
                End If
            End If
        Next
        Return val
    End Function

    Private Sub CutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub CopyToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PasteToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub ToolBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolBarToolStripMenuItem.Click
        ' The new Checked state drives visibility and is stored as "1" or "0" under this form's
        ' Name, keyed "toolstripvisible".
        Me.ToolStrip.Visible = ToolBarToolStripMenuItem.Checked
        CM.SaveRegister(Name, "toolstripvisible", IIf(ToolStrip.Visible, "1", "0"))
    End Sub

    Private Sub StatusBarToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusBarToolStripMenuItem.Click
        Me.C1StatusBar1.Visible = StatusBarToolStripMenuItem.Checked
        CM.SaveRegister(Name, "statusbarvisible", IIf(C1StatusBar1.Visible, "1", "0"))
    End Sub

    Private Sub CascadeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CascadeToolStripMenuItem.Click
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Private Sub TileVerticleToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileVerticalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    Private Sub TileHorizontalToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TileHorizontalToolStripMenuItem.Click
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Private Sub ArrangeIconsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ArrangeIconsToolStripMenuItem.Click
        LayoutMdi(MdiLayout.ArrangeIcons)
    End Sub

    ''' <summary>
    ''' MdiChildren returns an array snapshot, so closing children inside the loop does not disturb
    ''' the iteration. An exception from any child's Close stops the loop and goes to the error
    ''' handler.
    ''' </summary>
    Private Sub CloseAllToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CloseAllToolStripMenuItem.Click
        ' Close all child forms of the parent.
        Try
            For Each ChildForm As Form In Me.MdiChildren
                ChildForm.Close()
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub
    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' Uses the AboutBox default instance and shows it as an MDI child of this window.
        AboutBox.MdiParent = Me
        AboutBox.Show()
    End Sub

    Private Sub frmmain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try

            Dim mfile As String = IO.Path.Combine(GlobalDir, "mail", "output")
            If My.Computer.FileSystem.DirectoryExists(mfile) Then
                Dim MailExist As Boolean = False
                ' The loop only detects whether at least one file exists directly in mail\output;
                ' subfolders are not checked. The resulting message is informational and does not
                ' cancel the close.
                For Each cmailfile As String In My.Computer.FileSystem.GetFiles(mfile)
                    MailExist = True
                Next
                If MailExist Then
                    MessageBox.Show(IIf(_ML, _TL(225), "Er zijn nog e-mails gevonden die nog niet verstuurd zijn.") & vbLf & IIf(_ML, _TL(226), "Deze mails zullen bij de volgende velsarix sessie verstuurd worden."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                End If
            End If

            ' The database is shut down only when no update is downloading. Otherwise e.Cancel
            ' keeps the application open, which also stops an Application.Exit issued by Shutdown.
            If blnDownloadUpdate = False Then
                Initdatabase(DatabaseAction.shutdown)
            Else
                e.Cancel = True
                MessageBox.Show(IIf(_ML, _TL(227), "Programma kan nog niet afgesloten worden. ") & vbCrLf & IIf(_ML, _TL(228), "Er wordt een update gedownloaded!") & vbCrLf & IIf(_ML, _TL(229), "Probeert U het later nog eens opnieuw!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
            ' Only a close that goes ahead logs the browser session off and wipes its documents.
            If VIRTUAL And Not e.Cancel Then
                ' Concatenating with "" turns a Nothing property into an empty string, so
                ' value.Length below cannot fail.
                Dim ip As String = "" & mVirtualUI.BrowserInfo.IPAddress
                Dim username As String = "" & mVirtualUI.BrowserInfo.Username
                Dim location As String = "" & mVirtualUI.BrowserInfo.Location
                Dim userAgent As String = "" & mVirtualUI.BrowserInfo.UserAgent
                Dim UniqueBrowserID As String = "" & mVirtualUI.BrowserInfo.UniqueBrowserId
                Dim conn = mysql.open(ACCOUNTSERVER, ACCOUNTDATABASE, ACCOUNTUID, ACCOUNTPWD, True)
                Try
                    Dim cmd As New ADODB.Command
                    cmd.ActiveConnection = conn
                    ' Logs a type '4' transaction, looking the account id up through
                    ' VirtualConnectionID. The five ? markers are filled by position, so the array
                    ' order ip, username, location, browser id, user agent must match the column
                    ' list.
                    cmd.CommandText = "insert into tbltransactions (fldip,fldusername,fldlocation,fldaccountid,fldtype,flduniquebrowserid,flduseragent)values(?,?,?,(select fldaccountid from tblconnections where fldid = " & VirtualConnectionID & "),'4',?,?);"
                    For Each value As String In New String() {ip, username, location, UniqueBrowserID, userAgent}
                        ' The size is at least 1, so an empty value such as "" is still appended
                        ' with a size of 1 rather than 0.
                        cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, value.Length), value))
                    Next
                    ' A failure in the logging insert is swallowed, so the connection row below is
                    ' deleted either way.
                    cmd.Execute()
                Catch ex As Exception

                End Try
                conn.Execute("delete from tblconnections where fldid = " & VirtualConnectionID & ";")
                conn.Close()
                ' The demo database keeps its tmpdocs. The path is built by plain concatenation,
                ' so PRESYSFOLDER must end with a separator.
                If Database <> "velsarix_demo" Then
                    For Each mfile In My.Computer.FileSystem.GetFiles(PRESYSFOLDER & Database & "\tmpdocs")
                        My.Computer.FileSystem.DeleteFile(mfile, FileIO.UIOption.OnlyErrorDialogs, FileIO.RecycleOption.DeletePermanently)
                    Next
                End If
            End If

        Catch ex As Exception
            ' Any exception is logged with a closing-screen context, and the close is not
            ' cancelled because of it.
            mysql.Errorhandler(ex.Message, ex.ToString, False, "Afsluiten van het scherm", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Logs the requested language, then chooses the CSV column. German and Undefined fall back to
    ''' Dutch, and Danish reads the English column. Example: "17;a;b;Waarschuwing;Avertissement" has
    ''' five fields, so English takes "Waarschuwing" (Length is not &gt; 5) and French takes
    ''' "Avertissement".
    ''' </summary>
    Public Sub LoadLanguage(Optional lng As JalveRix.clGlobal.Languages = JalveRix.clGlobal.Languages.Dutch)
        Dim currentRecord As Long = 1
        Dim Records As Integer = 0
        Dim lastRecord As Integer = 0

        Try
            Dim lng2 As Languages
            lng2 = lng
            Select Case lng
                Case JalveRix.clGlobal.Languages.Danish
                    lstStatusMessages.Add(Now() & " : gebruikertaal: deens")
                Case JalveRix.clGlobal.Languages.Dutch
                    lstStatusMessages.Add(Now() & " : gebruikertaal: nederlands")
                Case JalveRix.clGlobal.Languages.English
                    lstStatusMessages.Add(Now() & " : gebruikertaal: engels")
                Case JalveRix.clGlobal.Languages.French
                    lstStatusMessages.Add(Now() & " : gebruikertaal: frans")
                Case JalveRix.clGlobal.Languages.German
                    lstStatusMessages.Add(Now() & " : gebruikertaal: duits")
                Case JalveRix.clGlobal.Languages.Undefined
                    lstStatusMessages.Add(Now() & " : gebruikertaal: onbekend")
            End Select

            If lng = JalveRix.clGlobal.Languages.German Then
                lng2 = JalveRix.clGlobal.Languages.Dutch
            End If
            If lng = JalveRix.clGlobal.Languages.Undefined Then
                lng2 = JalveRix.clGlobal.Languages.Dutch
            End If
            Dim content As String = ""
            Dim allLanguages As String = CM.GetFileContents(IO.Path.Combine(Application.StartupPath, "lng.csv"), content, True)
            ' Lines must be separated by CRLF. A file with LF-only endings comes through as one
            ' line, and only its first number is used.
            Dim Lines As String() = Split(allLanguages, vbNewLine)
            Records = Lines.Length
            For Each currentLine In Lines
                ' currentRecord starts at 1 and is incremented before each line, so it runs one
                ' ahead of the 1-based line number that the error and Finally messages report.
                currentRecord += 1
                If currentLine.Length > 0 Then
                    Dim itemSplit As String() = Split(currentLine, ";")
                    ' Lines with fewer than four fields are skipped. Column 3 holds Dutch, 4
                    ' French and 5 English; a line without the French or English column gives
                    ' the Dutch one.
                    If itemSplit.Length >= 4 Then
                        ' Val reads a leading number, so a line whose first field is not numeric
                        ' writes to _TL(0).
                        Dim itemNumber As Long = Val(itemSplit(0))
                        Select Case lng2
                            Case JalveRix.clGlobal.Languages.Dutch
                                _TL(itemNumber) = itemSplit(3)
                            Case JalveRix.clGlobal.Languages.English, JalveRix.clGlobal.Languages.Danish
                                _TL(itemNumber) = If(itemSplit.Length > 5, itemSplit(5), itemSplit(3))
                            Case JalveRix.clGlobal.Languages.French
                                _TL(itemNumber) = If(itemSplit.Length > 4, itemSplit(4), itemSplit(3))
                        End Select
                        lstStatusMessages.Add(Now() & " : record :" & itemNumber & " ==> " & _TL(itemNumber))
                    End If
                End If
            Next
            ' Exit Sub inside Try still runs Finally, so the record summary is logged on both
            ' success and failure.
            Exit Sub
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString & " Records : " & Records & " en currentrecord : " & currentRecord, True, currentRecord, 0, False, False)
        Finally
            lstStatusMessages.Add(Now() & " : Records : " & Records & " en currentrecord : " & currentRecord)
        End Try

    End Sub
    Public Sub OpenURL(ByVal URL As String)
        Try
            Dim lform As New frmBrowser
            lform.MdiParent = Me
            lform.Show()
            ' DoEvents processes pending messages after Show, so the browser form is displayed
            ' before its address is set and search runs.
            Application.DoEvents()
            lform.txtAdress.Text = URL
            lform.search()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Public Sub SendPDFToBrowser(ByVal lfile As String)
        Try
            ' Only an existing file is handed to mVirtualUI.PrintPdf. A missing file is logged and
            ' reported, and exceptions are logged and shown without rethrowing.
            If My.Computer.FileSystem.FileExists(lfile) = True Then
                mVirtualUI.PrintPdf(lfile)
                CM.WriteLog("Print file : " & lfile, "")
            Else
                CM.WriteLog("Error print file : " & lfile, "")
                MsgBox("not printed")
            End If
        Catch ex As Exception
            CM.WriteLog("Error print file : " & lfile, "")
            MessageBox.Show("Error sending print to browser", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub
    Public Sub UploadExcel(_flex As C1.Win.C1FlexGrid.C1FlexGrid, Optional ltitle As String = "", Optional lSheetname As String = "Sheet1")
        ' Spaces in the title become underscores, followed by year, month, day and four
        ' fractional-second digits. "Omzet per dag" therefore becomes "Omzet_per_dag" plus that
        ' stamp and ".xls". The stamp has no hours, minutes or seconds, and an empty title leaves
        ' only the stamp.
        Dim lExcelName As String = ltitle.Replace(" ", "_") & Format(Now(), "yyyyMMddffff") & ".xls"
        Dim lfile As String = CM.GetDownloadDir()
        lfile = lfile & "\" & lExcelName
        ' Writes the grid as displayed, with fixed cells and merged ranges, to a sheet whose
        ' spaces are also replaced. DoEvents then runs before the file is sent to the browser
        ' under its bare name.
        _flex.SaveExcel(lfile, lSheetname.Replace(" ", "_"), C1.Win.C1FlexGrid.FileFlags.IncludeFixedCells Or C1.Win.C1FlexGrid.FileFlags.AsDisplayed Or C1.Win.C1FlexGrid.FileFlags.IncludeMergedRanges)
        Application.DoEvents()
        mVirtualUI.DownloadFile(lfile, lExcelName)
    End Sub
    Public Sub DownloadFile(ByVal lFile As String)
        ' The browser receives the file under its own name, without the directory part.
        mVirtualUI.DownloadFile(lFile, IO.Path.GetFileName(lFile))
    End Sub
    ''' <summary>
    ''' Opens a new reservation window and looks for the reservation type whose GetID is 8. Every
    ''' combo item must be a lstItem or the cast throws. If no such type exists, the window is
    ''' closed again. Otherwise the type is selected before linking to lreservationid over a
    ''' connection opened with empty server arguments. The first tariff is selected only after
    ''' linking and only when the list has items.
    ''' </summary>
    Public Sub CreateNewvisitor(lreservationid As Long)
        Dim Result As Boolean
        Dim frm As New frmReservation
        frm.MdiParent = JalveRix.clGlobal.Mainform
        frm.Show()
        Dim record As Integer = 0
        Result = False
        For record = 0 To frm.cbReservationType.Items.Count - 1
            If CType(frm.cbReservationType.Items(record), JalveRix.clsLibrary.lstItem).GetID = 8 Then
                frm.cbReservationType.SelectedIndex = record
                Result = True
                Exit For
            End If
        Next
        If Result Then
            Dim conn = mysql.open("", "", "", "", True)
            frm.SetLinkedReservation(conn, lreservationid)
            mysql.Close(conn)
            If frm.cbTarif.Items.Count > 0 Then
                frm.cbTarif.SelectedIndex = 0
            End If
        Else
            frm.Close()
        End If


    End Sub


End Class
