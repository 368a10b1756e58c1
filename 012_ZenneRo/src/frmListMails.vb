' Lists the mails stored in tblmails that are not flagged deleted and fall in a chosen date range.
' From the list the user can open the linked customer, reservation or message, flag a mail as
' deleted, or print. On load the form sets its texts and shows today's mails; btSearch_Click asks
' for a new range and reloads through LoadMail. LoadMail stores customer and reservation cells as
' lstItem objects, and the buttons later read their IDs back. Selecting a row builds CurrentMail,
' which ViewMail then displays.
Imports JalveRix
Imports JalveRix.MailHandling

Public Class frmListMails
    '/// datum interval
    Dim dtFrom As Date = Now.Date
    Dim dtTo As Date = Now.Date
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Stays Nothing until a row is first selected; vs_AfterRowColChange sets it and ViewMail reads
    ''' it.
    ''' </summary>
    Dim CurrentMail As Mail

    Dim cm As New clCommon

    ''' <summary>
    ''' Texts are replaced only when _ML is true; otherwise the designer texts stay.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1628)

                btSearch.ToolTipText = clGlobal._TL(1629)
                btDelete.ToolTipText = clGlobal._TL(1630)
                btPrint.ToolTipText = clGlobal._TL(1631)
                btPreview.ToolTipText = clGlobal._TL(1632)
                btExport.ToolTipText = clGlobal._TL(1644)
                btCustomer.ToolTipText = clGlobal._TL(1633)
                btReservation.ToolTipText = clGlobal._TL(1634)
                btViewmail.ToolTipText = clGlobal._TL(1635)

                ToolStripLabel1.Text = clGlobal._TL(1636)

                vs.Cols("datetime").Caption = clGlobal._TL(1637)
                vs.Cols("mailid").Caption = clGlobal._TL(1638)
                vs.Cols("customer").Caption = clGlobal._TL(1639)
                vs.Cols("reservation").Caption = clGlobal._TL(1640)
                vs.Cols("remark").Caption = clGlobal._TL(1641)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub frmListMails_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Runs on every client size change and passes the current window state along with
        ' ToolStrip1.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListMails_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the merge of ToolStrip1 into the main form's toolstrip, so its buttons do not
        ' remain there after this form closes.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListMails_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '/// enable/disable print preview in VIRTUAL mode
        If clGlobal.VIRTUAL = True Then
            btPreview.Visible = False
        End If
        ' Called before the column setup and the first load, so captions are set before any rows
        ' appear.
        Translate()

        '/// set the view
        vs.Cols("reservation").Visible = clGlobal.ST1(2)

        LoadMail(dtFrom, dtTo)

    End Sub

    Private Sub LoadMail(ByVal lFrom As Date, ByVal lTo As Date)
        Dim SQL As String
        Dim RS As ADODB.Recordset = Nothing
        Dim cn As ADODB.Connection = Nothing
        Dim r As Integer

        Try
            ' A single-day range shows one date; otherwise both bounds are joined with " <-> ".
            If lFrom = lTo Then
                txtPeriod.Text = lFrom
            Else
                txtPeriod.Text = lFrom & " <-> " & lTo
            End If
            cn = mysql.open
            ' Subqueries fetch the contact name (only the contact with fldindex 0), the
            ' reservation year and the reservation number. The upper bound is lTo plus one day,
            ' compared with "<", so the whole last day is included: a mail at 23:59 on lTo still
            ' matches.
            SQL = " SELECT fldmailid,flddatetime,fldcustomerid," & _
                  "(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblmails.fldcustomerid and tblcustomercontacts.fldindex = 0) as name," & _
                  "tblmails.fldreservationid,(select fldyear from tblreservation where tblmails.fldreservationid = tblreservation.fldreservationid) as fldyear," & _
                  "(select fldresnr from tblreservation where tblmails.fldreservationid = tblreservation.fldreservationid) as fldresnr," & _
                  "fldremark,fldhandled from tblmails where flddeleted = 0 and " & _
                  "flddatetime >= '" & Format(lFrom, "yyyy-MM-dd") & "' AND " & _
                  "flddatetime < '" & Format(lTo.AddDays(1), "yyyy-MM-dd") & "' " & _
                  "ORDER BY fldmailid;"
            RS = New ADODB.Recordset
            ' Cursor type 0 and lock type 1 are the ADO forward-only and read-only settings.
            RS.Open(SQL, cn, 0, 1)
            ' Repainting is suspended while rows are filled; the Finally block turns it back on
            ' even after an error.
            vs.Redraw = False
            ' Setting the count to 1 first removes all old data rows and keeps only header row 0.
            ' The count is then sized to one row per record.
            vs.Rows.Count = 1
            vs.Rows.Count = RS.RecordCount + 1
            r = 1

            Do Until RS.EOF
                vs(r, "datetime") = RS.Fields("flddatetime").Value
                vs(r, "mailid") = RS.Fields("fldmailid").Value
                ' The customer cell is filled only for an ID above 0. Otherwise it stays empty,
                ' and btCustomer_Click reads Nothing from it.
                If RS.Fields("fldcustomerid").Value > 0 Then
                    vs(r, "customer") = New clsLibrary.lstItem(RS.Fields("fldcustomerid").Value, RS.Fields("name").Value, "")
                End If
                If RS.Fields("fldreservationid").Value > 0 Then
                    ' The cell shows "year, resnr", while lstItem keeps the reservation ID for
                    ' btReservation_Click.
                    vs(r, "reservation") = New clsLibrary.lstItem(RS.Fields("fldreservationid").Value, CStr(RS.Fields("fldyear").Value & ", " & RS.Fields("fldresnr").Value), "")
                End If
                vs(r, "remark") = RS.Fields("fldremark").Value

                r = r + 1
                RS.MoveNext()
            Loop

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' The recordset is closed only if it is still open (State not 0). Columns from index 1
            ' are autosized whatever the outcome.
            If RS IsNot Nothing AndAlso RS.State <> 0 Then RS.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btCustomer.Click
        Dim lst As clsLibrary.lstItem
        Try
            ' Row 0 is the header, so it is ignored. A row without a customer yields Nothing and
            ' nothing happens.
            If vs.Row > 0 Then
                lst = DirectCast(vs(vs.Row, "customer"), clsLibrary.lstItem)
                If IsNothing(lst) = False Then
                    '/// continue
                    Dim cn As ADODB.Connection = mysql.open
                    ' A connection is opened only for the showcustomer call and closed right after
                    ' it.
                    clGlobal.Mainform.showcustomer(cn, lst.GetID())
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btReservation_Click(sender As System.Object, e As System.EventArgs) Handles btReservation.Click
        Dim lst As clsLibrary.lstItem
        Try
            If vs.Row > 0 Then
                lst = DirectCast(vs(vs.Row, "reservation"), clsLibrary.lstItem)
                If IsNothing(lst) = False Then
                    '/// continue
                    clGlobal.Mainform.showreservation(lst.GetID())
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        Dim cm As New clCommon

        ' The list is reloaded only when Selectdates returns True.
        If cm.Selectdates(dtFrom, dtTo) = True Then
            LoadMail(dtFrom, dtTo)
        End If
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim cp As New clPrintPreview

        ' Differs from btPreview_ButtonClick only in the fourth argument, False here and True
        ' there. The title joins the form caption and the shown period.
        cp.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text & " ==> " & txtPeriod.Text, True)
    End Sub

    Private Sub btPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cp As New clPrintPreview

        cp.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text & " ==> " & txtPeriod.Text, True)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cp As New clPrintPreview

        cp.PrintForm(Me, True)
    End Sub

    Private Sub ViewMail()
        Try
            ' Needs a selected data row and a CurrentMail built by a row change. Each call opens a
            ' new message window as an MDI child of the main form.
            If vs.Row > 0 AndAlso IsNothing(CurrentMail) = False Then
                Dim f As New JalveRix.frmMailMessage
                f.ShowMail(CurrentMail.GetReceived, CurrentMail.GetID)
                f.MdiParent = clGlobal.Mainform
                f.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub vs_AfterRowColChange(sender As System.Object, e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        '/// open mail
        If vs.Row > 0 Then
            Dim mailid As Long
            ' Every row change builds a new Mail from the mailid cell of that row.
            mailid = vs(vs.Row, "mailid")
            CurrentMail = New Mail(True, mailid)
        End If
    End Sub

    Private Sub btViewmail_Click(sender As System.Object, e As System.EventArgs) Handles btViewmail.Click
        ViewMail()
    End Sub

    Private Sub btDelete_Click(sender As System.Object, e As System.EventArgs) Handles btDelete.Click
        Dim mailid As Long
        Dim cn As ADODB.Connection
        Try
            If vs.Row > 0 Then
                ' Mails with an ID of 0 or less are skipped.
                mailid = vs(vs.Row, "mailid")
                If mailid > 0 Then
                    cn = mysql.open
                    ' The mail is only flagged with flddeleted = 1, and LoadMail's filter then
                    ' leaves it out.
                    cn.Execute(" update tblmails set flddeleted = 1 where fldmailid = " & mailid & ";")
                    ' The row is removed locally, so the list updates without reloading from the
                    ' database.
                    vs.Rows.Remove(vs.Row)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub vs_DoubleClick(sender As System.Object, e As System.EventArgs) Handles vs.DoubleClick
        ' A double-click does the same as btViewmail.
        ViewMail()

    End Sub


    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which undoes the toolbar merge.
        Me.Close()
    End Sub
End Class
