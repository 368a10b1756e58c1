' Handles main-window menu commands for finding and opening reservations, printing lodging sheets
' for a date range, generating invoices in bulk, and showing the message board panel. Most
' handlers open their own connection with mysql.open, pass it to a worker, close it afterwards,
' and send any exception to mysql.Errorhandler. ShowReservation, ShowInvoice and ShowCustomer
' create child forms under Mainform. Bulk invoicing reuses one frmReservation and, for each
' selected reservation, loads it before creating its invoice. The message board widens pnMessage
' to 200 and fills it, restoring the old width if loading fails.
Imports ADODB
Imports JalveRix.clGlobal
Imports JalveRix
Imports ZenneRo
Imports ValdeNia

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns 0 when the prompt is cancelled or empty, the object name is unknown, no reservation
    ''' covers today, or an error is caught. Otherwise it returns the first reservation holding that
    ''' object whose begin and end dates enclose today. The ordering depends on the hour. With
    ''' bookings running from day 1 to day 5 and from day 5 to day 9, asked on day 5 at 14:00 it
    ''' picks the 5–9 booking (latest begin first); at 09:00 it picks the 1–5 booking.
    ''' </summary>
    Public Function SearchReservationForObject(ByVal dbconn As ADODB.Connection) As Long
        SearchReservationForObject = 0
        Try
            Dim sObject As String = InputBox(IIf(_ML, _TL(250), "Object"), IIf(_ML, _TL(250), "Object"), "")
            If sObject.Length > 0 Then
                Dim rsObjects As ADODB.Recordset
                rsObjects = New Recordset
                ' Backslashes are escaped before quotes on purpose. The other order would turn '
                ' into \' and then double that backslash, leaving the quote unescaped.
                rsObjects.Open(" SELECT fldObjectID FROM tblobjects WHERE fldObjectname = '" & sObject.Replace("\", "\\").Replace("'", "\'") & "' AND flddeleted = 0;", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsObjects.EOF Then
                    Dim sSQL As String
                    Dim bHour As Byte = Now.Hour
                    ' Dates are compared as yyyy-MM-dd text, so both bounds include today. The
                    ' filter on fldObjectid drops reservations without a matching object row, even
                    ' though the join is a LEFT JOIN.
                    sSQL = " SELECT tblreservation.fldReservationID FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE fldObjectid = " & rsObjects.Fields("fldObjectid").Value & " AND fldBegindate <= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldEnddate >= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldDeleted = 0"
                    If bHour >= 12 Then
                        sSQL &= " ORDER BY fldBegindate DESC ;"
                    Else
                        sSQL &= " ORDER BY fldBegindate ASC ;"
                    End If
                    Dim rs As ADODB.Recordset
                    rs = New Recordset
                    rs.Open(sSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then
                        SearchReservationForObject = rs.Fields("fldReservationid").Value
                    Else
                        MsgBox(IIf(_ML, _TL(251), "Geen reservatie!"), MsgBoxStyle.Information, IIf(_ML, _TL(252), "Zoeken"))
                    End If
                    rs.Close()
                    rs = Nothing
                Else
                    MsgBox(IIf(_ML, _TL(253), "Object niet gevonden!"), MsgBoxStyle.Exclamation, IIf(_ML, _TL(252), "Zoeken"))
                End If
                rsObjects.Close()
                rsObjects = Nothing
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Function
    ''' <summary>
    ''' Does nothing unless logged on. The lookup connection is closed before ShowReservation runs,
    ''' because ShowReservation opens its own.
    ''' </summary>
    Private Sub ObjectVandaagGeboektToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ObjectVandaagGeboektToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim dbConnL As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim lReservationID As Long = SearchReservationForObject(dbConnL)
                ' SearchReservationForObject catches its own exceptions, so this close is reached
                ' even when the lookup fails.
                mysql.Close(dbConnL)
                If lReservationID > 0 Then
                    ShowReservation(lReservationID)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Only reservations with a nonzero fldcustomer can match. If several share the voucher, the
    ''' first row returned is used. An empty or cancelled prompt does nothing.
    ''' </summary>
    Private Sub VoicherIDToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoicherIDToolStripMenuItem.Click
        Try
            Dim sVoucher As String = InputBox(IIf(_ML, _TL(254), "Voicher:"), "Voicherid", "")
            If sVoucher.Length > 0 Then
                Dim dbConnL As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim _reservationID As Long = 0
                ' The Finally closes the connection even when the query throws. The exception then
                ' reaches the outer Catch, and no reservation is shown.
                Try

                Dim sSQLv As String = " SELECT fldreservationid from tblreservation where flddeleted = 0 and fldvoicher = '" & sVoucher.Replace("\", "\\").Replace("'", "\'") & "' and fldcustomer <> 0 ;"
                Dim rsv As ADODB.Recordset
                rsv = New Recordset
                rsv.Open(sSQLv, dbConnL, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not rsv.EOF Then _reservationID = rsv.Fields("fldreservationid").Value
                rsv.Close()
                Finally
                    mysql.Close(dbConnL)
                End Try
                If _reservationID > 0 Then
                    ShowReservation(_reservationID)
                Else
                    MessageBox.Show(IIf(_ML, _TL(255), "Voicher ID  onbekend"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub OnderhoudObjectenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OnderhoudObjectenToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim frm As New ZallaLio.frmMaintenance
                frm.MdiParent = Me
                frm.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Printing runs only when CM.Selectdates returns True. It uses the values dFromL and dTillL
    ''' hold after that call, as an inclusive range on fldbegindate. Each reservation with a
    ''' customer is printed in begin-date order.
    ''' </summary>
    Private Sub LogementsFichesPrintenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogementsFichesPrintenToolStripMenuItem.Click
        Try
            Cursor = Cursors.WaitCursor
            Dim dFromL As Date = Now.Date
            Dim dTillL As Date = Now.Date
            If CM.Selectdates(dFromL, dTillL) Then
                Dim dbconnl As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim rs As ADODB.Recordset = New Recordset
                Try
                rs.Open(" SELECT fldreservationid,fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(dFromL, "yyyy-MM-dd") & "' and fldbegindate <='" & Format(dTillL, "yyyy-MM-dd") & "' ORDER BY fldbegindate,fldreservationid;", dbconnl, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    ' A new clPrintPreview is created for every reservation row, even when the
                    ' editor or ticket branch does not use it.
                    Dim pp As New clPrintPreview
                    ' ST1(221) takes precedence and selects the ticket print. Otherwise ST1(223)
                    ' selects editor.PrintDocument with the ST2(199) and ST3(126) arguments, and
                    ' when neither is set PrintLogement is used.
                    If Not ST1(221) Then
                        If Not ST1(223) Then
                            pp.PrintLogement(dbconnl, rs.Fields("fldreservationid").Value, 0, 0)
                        Else
                            Dim Reservation As New editor
                            Reservation.PrintDocument(dbconnl, ST2(199), rs.Fields("fldcustomer").Value, rs.Fields("fldreservationid").Value, 0, ST3(126), 0, False)
                        End If
                    Else
                        pp.PrintLogementOnTicket(rs.Fields("fldreservationid").Value, 0)
                    End If
                    rs.MoveNext()
                End While
                Finally
                    ' The state check matters because ADO raises an error when Close is called on
                    ' a recordset that never opened, for example if Open threw.
                    If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
                    mysql.Close(dbconnl)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' lType selects which reservations are invoiced. 1 and 2 ask for a year and match fldtype to
    ''' that same number. 3 takes reservations ended by today that are of neither type. 4, 5 and 6
    ''' take reservations with fldstatus 6 that have at least one product row. Type 5 turns on bTax,
    ''' and 6 turns on both bTax and bCompaniePayTax. The menu handlers in this file pass 1 to 4.
    ''' </summary>
    Private Sub AutomateInvoice(ByVal dbconn As ADODB.Connection, ByVal lType As Byte)
        Try
            Dim bTax As Boolean = False
            Dim bCompaniePayTax As Boolean = False
            If lType = 5 Then bTax = True
            If lType = 6 Then
                bTax = True
                bCompaniePayTax = True
            End If
            ' The wait cursor is set before the confirmation, and the outer Finally restores it
            ' however the method exits.
            Cursor = Cursors.WaitCursor
            If MessageBox.Show(IIf(_ML, _TL(256), "Facturen maken?"), IIf(_ML, _TL(17), "Waarschuwing"), _
         MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
                Dim sSQL As String = ""
                Select Case lType
                    Case 1
                        Dim sJaar As String = InputBox(IIf(_ML, _TL(257), "Jaartal:"), IIf(_ML, _TL(258), "Geef jaar"), Now.Year)
                        ' The year is placed in the SQL unquoted, so IsNumeric is the only guard.
                        ' A cancelled or non-numeric entry leaves sSQL empty, and nothing is
                        ' invoiced.
                        If IsNumeric(sJaar) Then
                            sSQL = " select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldyear = " & sJaar & " AND fldtype = " & 1 & " ORDER BY fldreservationid"
                        End If
                    Case 2
                        Dim sJaar As String = InputBox(IIf(_ML, _TL(257), "Jaartal:"), IIf(_ML, _TL(258), "Geef jaar"), Now.Year)
                        If IsNumeric(sJaar) Then
                            sSQL = " select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldyear = " & sJaar & " AND fldtype = " & 2 & " ORDER BY fldreservationid"
                        End If
                    Case 3
                        sSQL = " select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldenddate <= '" & Format(Now.Date, "yyyy-MM-dd") & "' AND fldtype <> " & 1 & " AND fldtype <> " & 2 & " ORDER By fldbegindate,fldreservationid"
                    Case 4, 5, 6
                        sSQL = " select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldstatus = " & 6 & " AND fldreservationid in (select fldreservationid from tblreservationproducts) ORDER BY fldbegindate,fldreservationid;"
                End Select
                ' An empty sSQL means either a year check failed or lType matched no case, so no
                ' form is opened.
                If sSQL.Length > 0 Then
                    ' One reservation form is reused for every row. LoadReservation replaces its
                    ' contents, so it must run before CreateInvoiceForReservation, which acts on
                    ' whatever is loaded.
                    Dim frmRes As New frmReservation
                    frmRes.MdiParent = Mainform
                    frmRes.Show()
                    Dim rs As New Recordset
                    rs.Open(sSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    While Not rs.EOF
                        ' DoEvents lets the UI repaint and process messages between each load and
                        ' invoice step during a long run.
                        Application.DoEvents()
                        frmRes.LoadReservation(dbconn, rs.Fields("fldreservationid").Value)
                        Application.DoEvents()
                        frmRes.CreateInvoiceForReservation(False, bTax, bCompaniePayTax)
                        Application.DoEvents()
                        rs.MoveNext()
                    End While
                    rs.Close()
                    frmRes.Close()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Each invoicing menu item opens a connection, runs AutomateInvoice with a fixed type and
    ''' closes the connection. AutomateInvoice handles its own exceptions, so the close normally
    ''' runs.
    ''' </summary>
    Private Sub BerekeningFactuurJaarcontractenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurJaarcontractenToolStripMenuItem.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            AutomateInvoice(dbconn, 1)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub BerekeningFactuurSeizoensContractenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurSeizoensContractenToolStripMenuItem.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            AutomateInvoice(dbconn, 2)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub BerekeningFactuurverlopenEinddatumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurverlopenEinddatumToolStripMenuItem.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            AutomateInvoice(dbconn, 3)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub BerekeningFactuurstatusAfgewerktToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BerekeningFactuurstatusAfgewerktToolStripMenuItem.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            AutomateInvoice(dbconn, 4)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The caller owns dbconn and keeps it open. The invoice is loaded before the form is attached
    ''' to Mainform and shown. Errors are reported through a fresh clMySQL instance rather than the
    ''' mysql member.
    ''' </summary>
    Public Sub ShowInvoice(ByVal dbconn As ADODB.Connection, ByVal lID As Long)
        Dim localSQL As New clMySQL
        Try
            Dim frm As New frmInvoice
            frm.LoadInvoice(dbconn, lID)
            frm.MdiParent = Mainform
            frm.Show()
        Catch ex As Exception
            localSQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' An lID of 0 or less does nothing. The toolbar items are set from ST1 flags, and blnLoaded is
    ''' set before LoadCustomer is called.
    ''' </summary>
    Public Sub ShowCustomer(ByVal dbconn As ADODB.Connection, ByVal lID As Long)
        Dim localSQL As New clMySQL
        Try
            If lID > 0 Then
                Dim Custform As New frmCustomer
                Custform.initForm()
                Custform.ToolStripSeparator6.Visible = ST1(6)
                Custform.btAgenda.Visible = ST1(6)
                Custform.btNewReservation.Visible = ST1(2)
                Custform.blnLoaded = True
                Custform.Customer1.LoadCustomer(dbconn, lID)

                Custform.MdiParent = Mainform
                Custform.Show()
            End If
        Catch ex As Exception
            localSQL.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The form is shown even when lReservationid is 0 or less; in that case it stays unloaded. A
    ''' connection is opened only for a real ID and is closed in the Finally whether or not loading
    ''' succeeds. The status label and cursor are reset in every case.
    ''' </summary>
    Public Sub ShowReservation(ByVal lReservationid As Long)
        lblStatus.Text = "Loading ..."
        Mainform.Cursor = Cursors.WaitCursor
        Try
            Dim frmRes As New frmReservation
            frmRes.MdiParent = Mainform
            frmRes.Show()
            If lReservationid > 0 Then
                Dim dbconnl As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    frmRes.LoadReservation(dbconnl, lReservationid)
                Finally
                    mysql.Close(dbconnl)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "Error loading preloaded screen", 0, False, False)
        Finally
            Mainform.Cursor = Cursors.Default
            lblStatus.Text = ""
        End Try
    End Sub
    Private Sub DocumentOpstellenTussen2PartijenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DocumentOpstellenTussen2PartijenToolStripMenuItem.Click
        Try
            Dim form As New ZallaLio.frmContracts
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub pnMessage_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnMessage.MouseEnter
        ShowMessageBoard()
    End Sub
    ''' <summary>
    ''' A width of 200 marks the board as expanded. Further MouseEnter events do nothing until
    ''' btCloseMessage1 shrinks it back to 10, so the data reloads once per expansion.
    ''' </summary>
    Private Sub ShowMessageBoard()
        Try
            If Not pnMessage.Width = 200 Then
                Dim iWidth As Integer = pnMessage.Width
                ' The width is set before loading so that repeated hover events during the load
                ' skip the refresh.
                pnMessage.Width = 200
                Cursor = Cursors.WaitCursor
                pnMessage.SuspendLayout()
                ' The connection starts as Nothing so the Finally closes it only if mysql.open
                ' succeeded.
                Dim dbconnl As ADODB.Connection = Nothing
                Try
                dbconnl = mysql.open("", "", "", "", True)
                GetReservationsToCheck(dbconnl)
                ' Each My.Settings flag turns on one section. GetArrDep is called once with True
                ' and once with False, each under its own flag.
                If My.Settings.MBR7 Then GetArrDep(dbconnl, True)
                If My.Settings.MBR8 Then GetArrDep(dbconnl, False)
                If My.Settings.MBR5 Then getOptionalReservations(dbconnl)
                If My.Settings.MBR6 Then getReservationPayterm(dbconnl)
                Catch
                    ' The previous width is restored so that the next hover retries the load. The
                    ' rethrow then reaches the outer Catch for reporting.
                    pnMessage.Width = iWidth
                    Throw
                Finally
                    pnMessage.ResumeLayout()
                    Cursor = Cursors.Default
                    If dbconnl IsNot Nothing Then mysql.Close(dbconnl)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Collapsing to 10 resets the expanded marker that ShowMessageBoard checks. The panel is
    ''' hidden too unless the menu item keeps it visible.
    ''' </summary>
    Private Sub btCloseMessage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCloseMessage1.Click
        pnMessage.Width = 10
        If Not MessageBoardrechtsToolStripMenuItem.Checked Then pnMessage.Visible = False
    End Sub

    ''' <summary>
    ''' The panel's visibility follows the menu item's checked state. That state is saved as "1" or
    ''' "0" under the form's name with the key messageboardvisible.
    ''' </summary>
    Private Sub MessageBoardlinksToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessageBoardrechtsToolStripMenuItem.Click
        pnMessage.Visible = MessageBoardrechtsToolStripMenuItem.Checked
        CM.SaveRegister(Me.Name, "messageboardvisible", IIf(pnMessage.Visible, "1", "0"))
    End Sub
End Class
