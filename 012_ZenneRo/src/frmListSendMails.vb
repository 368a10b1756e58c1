' Shows sent-mail records from tblsendmails in the grid vs, either for a date range or for one
' address, and lets the user open, soft-delete or print them, or jump to the customer behind a
' row. Load translates the captions and then fills the grid for today. Date selection and address
' search both refill the grid through LoadSendMails. Row selection sets CurrentMail, which the
' view button depends on. The toolbar is merged with the main form's toolbar by window state, and
' that merge is reverted on closing.
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1FlexGrid.Util.PrintGrid
Imports ADODB
Imports System.Windows.Forms
Imports JalveRix
Imports JalveRix.MailHandling

Public Class frmListSendMails

    ''' <summary>
    ''' Both dates start as today and hold the range last chosen; btSelectDates hands them to
    ''' cm.Selectdates and reloads with them only when it returns True.
    ''' </summary>
    Private dtFrom As Date = Now.Date
    Private dtTo As Date = Now.Date
    Private mysql As New clMySQL
    ''' <summary>
    ''' Set on each row change; it stays Nothing for rows whose available flag is false, so ViewMail
    ''' then does nothing.
    ''' </summary>
    Private CurrentMail As Mail
    Private cm As New clCommon

    Private Sub Translate()
        Try
            ' Captions are replaced only when _ML is true; otherwise the designer texts remain.
            If _ML Then
                Me.Text = _TL(1672)
                btSearch.ToolTipText = _TL(1673)
                btDelete.ToolTipText = _TL(1674)
                btPrint.ToolTipText = _TL(1675)
                btPreview.ToolTipText = _TL(1676)
                btExport.ToolTipText = _TL(1653)
                btCustomer.ToolTipText = _TL(1677)
                btViewmail.ToolTipText = _TL(1679)
                ToolStripLabel1.Text = _TL(1680)
                vs.Cols("datetime").Caption = _TL(1681)
                vs.Cols("mailid").Caption = _TL(1682)
                vs.Cols("email").Caption = _TL(1683)
                vs.Cols("available").Caption = _TL(1684)
                vs.Cols("removed").Caption = _TL(1685)
                btSelectDates.ToolTipText = _TL(1688)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub frmListSendMails_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListSendMails_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListSendMails_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then btPreview.Visible = False
        Translate()
        LoadSendMails(dtFrom, dtTo)
    End Sub


    ''' <summary>
    ''' With an empty address, rows come from the date range, with the upper bound taken as lTo plus
    ''' one day and compared with "&lt;". A range ending on day D therefore includes every time on D
    ''' but nothing from D+1. With an address, the dates are ignored and the whole history for that
    ''' address is listed.
    ''' </summary>
    Private Sub LoadSendMails(ByVal lfrom As Date, lTo As Date, Optional adress As String = "")
        Dim s As String = ""
        Dim conn As Connection = Nothing
        Dim rs As Recordset = Nothing
        Try
            ' Redrawing is suspended while filling and restored in Finally, so an error cannot
            ' leave the grid frozen.
            vs.Redraw = False
            conn = mysql.open("", "", "", "", True)
            If adress.Length = 0 Then
                s = "select fldsendid,flddatetime,fldemail,fldavailable,fldnoattachements from tblsendmails where flddeleted = 0 and flddatetime >= '" _
                    + Format(lfrom, "yyyy-MM-dd") + "' AND flddatetime < '" _
                    + Format(lTo.AddDays(1), "yyyy-MM-dd") + "' ORDER BY fldsendid;"
                ' txtPeriod also becomes part of the print title in btPrint and btPreview.
                If lfrom = lTo Then
                    txtPeriod.Text = lfrom
                Else
                    txtPeriod.Text = lfrom + " <-> " + lTo
                End If
            Else
                txtPeriod.Text = "alle"
                ' Backslashes are doubled before quotes are escaped; in the reverse order, the
                ' backslash added before each quote would itself be doubled.
                Dim safeAdress As String = adress.Replace("\", "\\").Replace("'", "\'")
                s = "select fldsendid,flddatetime,fldemail,fldavailable,fldnoattachements from tblsendmails where flddeleted = 0 and fldemail = '" + safeAdress + "' ORDER BY fldsendid;"
            End If
            rs = New Recordset
            rs.Open(s, conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so data rows are filled from index 1 upward.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            While Not rs.EOF
                vs(i, "datetime") = rs.Fields("flddatetime").Value
                vs(i, "mailid") = rs.Fields("fldsendid").Value
                vs(i, "email") = rs.Fields("fldemail").Value
                vs(i, "available") = CBool(rs.Fields("fldavailable").Value)
                vs(i, "removed") = CBool(rs.Fields("fldnoattachements").Value)
                i += 1
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            ' The SQL text is passed along so the error report shows the query that failed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, s)
        Finally
            vs.AutoSizeCols(1)
            vs.Redraw = True
            ' The recordset is closed here only if it is still open, because an exception can skip
            ' the Close inside the loop path.
            If rs IsNot Nothing AndAlso (rs.State And ObjectStateEnum.adStateOpen) <> 0 Then rs.Close()
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub


    Private Sub btPrint_Click(sender As Object, e As System.EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        p.PrintFlex(vs, Mainform, PrintGridFlags.None, False, Me.Text + " ==> " + txtPeriod.Text)
    End Sub


    Private Sub btPreview_ButtonClick(sender As Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim p As New clPrintPreview
        p.PrintFlex(vs, Mainform, PrintGridFlags.None, True, Me.Text + " ==> " + txtPeriod.Text)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim p As New clPrintPreview
        p.PrintForm(Me)
    End Sub

    Private Sub ViewMail()
        Try
            If Not IsNothing(CurrentMail) Then
                Dim mv As New frmMailMessage
                mv.ShowMail(CurrentMail.GetReceived, CurrentMail.GetID)
                mv.MdiParent = Mainform
                mv.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Row 0 is the header and is ignored, so clicking it keeps the previous CurrentMail.
    ''' </summary>
    Private Sub vs_AfterRowColChange(sender As Object, e As RangeEventArgs) Handles vs.AfterRowColChange
        If vs.Row > 0 Then
            Dim mailid As Long = vs(vs.Row, "mailid")
            Dim mailavailable As Boolean = vs(vs.Row, "available")
            If mailavailable Then
                CurrentMail = New Mail(False, mailid)
            Else
                CurrentMail = Nothing
            End If
        End If
    End Sub

    Private Sub btViewmail_Click(sender As Object, e As System.EventArgs) Handles btViewmail.Click
        ViewMail()
    End Sub

    ''' <summary>
    ''' Deletion is soft: flddeleted is set to 1, which the load queries exclude, and the grid row
    ''' is removed locally instead of reloading.
    ''' </summary>
    Private Sub btDelete_Click(sender As Object, e As System.EventArgs) Handles btDelete.Click
        Dim lMailID As Long
        Dim conn As Connection = Nothing
        Try

            If vs.Row > 0 Then
                lMailID = vs(vs.Row, "mailid")

                If lMailID > 0 Then
                    conn = mysql.open("", "", "", "", True)
                    conn.Execute(" update tblsendmails set flddeleted = 1 where fldsendid = " + lMailID.ToString + ";")
                    vs.Rows.Remove(vs.Row)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub

    ''' <summary>
    ''' Looks up a customer whose first, second or third e-mail field equals the row's address,
    ''' takes only the first match, and opens it over the same connection when the id is positive.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As System.EventArgs) Handles btCustomer.Click
        Dim conn As Connection = Nothing
        Try
            If vs.Row > 0 Then
                Dim mailid As String = vs(vs.Row, "email")
                ' Same escaping as in LoadSendMails, applied before the address is embedded in the
                ' query.
                Dim email As String = mailid.Replace("\", "\\").Replace("'", "\'")
                If email.Length > 0 Then
                    Dim lcustomerid As Long = 0
                    conn = mysql.open("", "", "", "", True)
                    Dim s As String = " SELECT fldcustomerid from tblcustomerids where flddeleted = 0 and (fldemail1 = '" + email + "' OR fldemail2 = '" + email + "' OR fldemail3 = '" + email + "');"
                    Dim rs As New Recordset
                    rs.Open(s, conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then lcustomerid = rs.Fields("fldcustomerid").Value
                    rs.Close()
                    If lcustomerid > 0 Then Mainform.showcustomer(conn, lcustomerid)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If conn IsNot Nothing Then mysql.Close(conn)
        End Try
    End Sub

    Private Sub btSelectDates_Click(sender As Object, e As System.EventArgs) Handles btSelectDates.Click
        If cm.Selectdates(dtFrom, dtTo) Then
            LoadSendMails(dtFrom, dtTo)
        End If
    End Sub


    ''' <summary>
    ''' InputBox returns an empty string on cancel, so nothing is reloaded then; the dates passed
    ''' are unused because an address is given.
    ''' </summary>
    Private Sub btSearch_Click(sender As Object, e As System.EventArgs) Handles btSearch.Click
        Dim s As String = InputBox("Geef e-mail ades:", "E-mail adres")
        If s.Length > 0 Then
            LoadSendMails(Now.Date, Now.Date, s)
        End If
    End Sub


    ''' <summary>
    ''' Closing raises FormClosing, which undoes the toolbar merge.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
