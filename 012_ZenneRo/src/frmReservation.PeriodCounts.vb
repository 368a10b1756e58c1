' Splits a stay into full weeks, weekends, midweeks and leftover single nights, and handles the
' reservation form's actions: linked reservation, customer saving, guarantee, notes, payment,
' energy reading and printing. The period counters walk day by day from the start date, and
' CountSingleDays subtracts their nights from the total. Most actions open their own ADODB
' connection with mysql.open, hand it to a dialog or routine, close it, and send exceptions to
' mysql.Errorhandler. The actions work on the shared cReservationid and cLinkedReservationId.
' Several call SaveReservation first, so the database is current before amounts, meters or
' guarantees are read.
Imports JalveRix
Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Counts full Friday-to-Friday weeks in the stay. Each counted week jumps the cursor seven
    ''' days to the next Friday, so weeks never overlap. Example: from a Friday to the Sunday
    ''' sixteen days later, the Fridays on day 0 and day 7 each have day+7 within range, giving 2.
    ''' The Friday on day 14 does not (day 21 &gt; 16), so it only steps on.
    ''' </summary>
    Private Function countweeks(lfrom As Date, ltill As Date) As Integer
        Dim counter As Integer
        Dim i As Integer = 0
        Dim lday As Date
        counter = 0
        Do While DateAdd(DateInterval.Day, counter, lfrom) <= ltill
            lday = DateAdd(DateInterval.Day, counter, lfrom)
            If lday.DayOfWeek = DayOfWeek.Friday Then
                ' The week counts only if the following Friday is still on or before the end date.
                If DateAdd(DateInterval.Day, 7, lday) <= ltill Then
                    i += 1
                    counter += 7
                Else
                    counter += 1
                End If
            Else
                counter += 1
            End If
        Loop
        Return i
    End Function

    ''' <summary>
    ''' Returns 0 or 1. It walks to the first Friday whose distance to ltill is under 8 days,
    ''' skipping earlier Fridays that are further away. That Friday counts as a weekend when the
    ''' stay reaches at least the Monday after it but ends before the next Friday. Example: Friday
    ''' to Monday gives 3 days, which is under 8, and Friday+3 &lt;= ltill, so 1. Friday to Sunday
    ''' gives 0.
    ''' </summary>
    Private Function countweekend(lfrom As Date, ltill As Date) As Integer
        Dim counter As Integer
        Dim i As Integer = 0
        Dim lday As Date
        counter = 0
        Dim days As Integer
        Do While DateAdd(DateInterval.Day, counter, lfrom) <= ltill
            lday = DateAdd(DateInterval.Day, counter, lfrom)
            If lday.DayOfWeek = DayOfWeek.Friday Then
                days = DateDiff(DateInterval.Day, lday, ltill)
                If days < 8 Then 'weekend
                    ' A stay ending exactly on the next Friday (days = 7) fails the second test
                    ' and returns 0; countweeks covers that week instead.
                    If DateAdd(DateInterval.Day, 3, lday) <= ltill And DateAdd(DateInterval.Day, 7, lday) > ltill Then i = 1
                    Return i
                Else
                    counter += 1
                End If
            Else
                counter += 1
            End If
        Loop
        Return i
    End Function

    ''' <summary>
    ''' Returns 0 or 1 for one Monday-to-Friday block. It only looks at the first Monday on or after
    ''' lfrom. That Monday qualifies when the following Friday (Monday+4) is within the stay and the
    ''' stay started no earlier than Saturday, so that Monday-3 is before lfrom. Example: Monday to
    ''' Friday gives 4 days; Monday+4 &lt;= ltill and Monday-3 &lt; lfrom, so 1.
    ''' </summary>
    Private Function countmidweek(lfrom As Date, ltill As Date) As Integer
        Dim counter As Integer
        Dim i As Integer = 0
        Dim lday As Date
        counter = 0
        Dim days As Integer
        days = DateDiff(DateInterval.Day, lfrom, ltill)
        ' Stays shorter than four nights can never hold a Monday-to-Friday block.
        If days < 4 Then Return 0
        Do While DateAdd(DateInterval.Day, counter, lfrom) <= ltill
            lday = DateAdd(DateInterval.Day, counter, lfrom)
            If lday.DayOfWeek = DayOfWeek.Monday Then
                If DateAdd(DateInterval.Day, 4, lday) > ltill Then Return 0
                ' A start on Friday or earlier in the week before is rejected here, so a
                ' Friday-to-Friday stay gives 0 midweeks.
                If DateAdd(DateInterval.Day, -3, lday) >= lfrom Then Return 0
                i = 1
                Return i
            Else
                counter += 1
            End If
        Loop
        Return i
    End Function

    ''' <summary>
    ''' Single nights are the total nights minus 3 per weekend, 4 per midweek and 7 per week.
    ''' Example: Friday to the Friday ten days later has 10 nights. There is 1 week, plus a weekend
    ''' from the second Friday to the Monday, while the midweek is rejected because the stay began
    ''' on a Friday. That gives 10 - 7 - 3 = 0 single nights.
    ''' </summary>
    Private Function CountSingleDays(lfrom As Date, ltill As Date) As Integer
        Dim counter As Integer
        Dim i As Integer = 0
        Dim w As Integer
        Dim m As Integer
        counter = 0
        Dim days As Integer
        w = countweekend(lfrom, ltill)
        m = countmidweek(lfrom, ltill)
        days = countweeks(lfrom, ltill)
        i = DateDiff(DateInterval.Day, lfrom, ltill) - (w * 3) - (m * 4) - (days * 7)
        Return i
    End Function

    Private Sub btGetLinked_Click(sender As System.Object, e As System.EventArgs) Handles btGetLinked.Click
        Try
            Dim resnr As Int64
            ' A result of 0 means nothing was chosen, so the handler leaves without touching the
            ' database.
            resnr = pr.SelectReservation(0, 0, 253, True)
            If resnr = 0 Then Exit Sub
            Dim cndb As ADODB.Connection = mysql.open("", "", "", "", True)
            SetLinkedReservation(cndb, resnr)
            mysql.Close(cndb)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Stores the linked reservation id and shows its year/number and the name of contact index 0.
    ''' It also limits both date pickers to the linked stay, so any chosen period keeps at least one
    ''' night inside it. LoadObjects runs even when no row is found, using the same connection.
    ''' </summary>
    Public Sub SetLinkedReservation(dbconn As ADODB.Connection, lLinkedReservationid As Int64)
        Try
            cLinkedReservationId = lLinkedReservationid
            Dim rsResp As New ADODB.Recordset
            rsResp.Open(" SELECT fldyear,fldresnr,(select trim(concat(fldname,' ',fldfirstname1))  from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND tblcustomercontacts.fldindex = 0) As name,fldbegindate,fldenddate  FROM tblreservation where fldreservationid = " & cLinkedReservationId & ";", dbconn)
            If Not rsResp.EOF Then
                ' The old limits are reset before the new MinDate/MaxDate values are applied.
                ResetMinMax()
                txtLinkedReservation.Text = rsResp.Fields("fldyear").Value & ", " & rsResp.Fields("fldresnr").Value
                txtLinkedCustomer.Text = rsResp.Fields("name").Value
                ' From may run from the linked begin date to the day before its end, and Till from
                ' the day after its begin to its end date.
                dtFrom.Calendar.MinDate = rsResp.Fields("fldbegindate").Value
                dtFrom.Calendar.MaxDate = CDate(rsResp.Fields("fldenddate").Value).AddDays(-1)

                dtTill.Calendar.MinDate = CDate(rsResp.Fields("fldbegindate").Value).AddDays(1)
                dtTill.Calendar.MaxDate = rsResp.Fields("fldenddate").Value

                ' Today becomes the start when it lies within the current From up to the night
                ' before Till; otherwise the start falls back to the linked begin date.
                If Now.Date >= dtFrom.Value And Now.Date <= dtTill.Value.AddDays(-1) Then
                    dtFrom.Value = Now.Date
                Else
                    dtFrom.Value = dtFrom.Calendar.MinDate

                End If

                dtTill.Value = rsResp.Fields("fldenddate").Value
            End If
            rsResp.Close()
            LoadObjects(dbconn, cLinkedReservationId)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    Private Sub btOpenLinkedReservationid_Click(sender As System.Object, e As System.EventArgs) Handles btOpenLinkedReservationid.Click
        Try
            ' Nothing opens until a reservation has been linked (id above 0).
            If cLinkedReservationId > 0 Then
                Mainform.ShowReservation(cLinkedReservationId)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when SaveCustomer ran. It returns False when the user answers No or an
    ''' exception is caught. Customer ids above 1 are saved without asking; for ids 0 and 1, the
    ''' user is asked first when lMessage is True. The connection is closed in Finally even if the
    ''' save throws.
    ''' </summary>
    Private Function CheckAndSavecustomer(Optional lMessage As Boolean = True) As Boolean
        CheckAndSavecustomer = False
        Try
            'Store customer Info
            If Customer1.CurrentCustomer > 1 Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    Customer1.SaveCustomer(dbconn)
                Finally
                    mysql.Close(dbconn)
                End Try
                CheckAndSavecustomer = True
            Else
                Dim save As Boolean = True
                If lMessage Then
                    If MessageBox.Show(IIf(_ML, _TL(1206), "Klant bewaren?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.No Then save = False
                End If
                If save Then
                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Try
                        Customer1.SaveCustomer(dbconn)
                    Finally
                        mysql.Close(dbconn)
                    End Try
                    CheckAndSavecustomer = True
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Function

    Private Sub GetTelnorexKeys()
        Dim ff As New Telnorex.frmEmployees
        ' Passes the reservation id and the current date range to the modal employee form.
        ff.SetRes(cReservationid, dtFrom.Value, dtTill.Value)
        ff.ShowDialog()
    End Sub

    Private Sub showWarranty()
        Try
            'Warranty
            If cReservationid = 0 Then SaveReservation()
            If Not cReservationid = 0 Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    'Calculation bewaren
                    Calculation1.Save(dbconn)
                    ShowGuarantee(dbconn, False)
                    Calculation1.LoadCalc(dbconn, cReservationid, 0)
                Finally
                    mysql.Close(dbconn)
                End Try
            Else
                MessageBox.Show(IIf(_ML, _TL(1207), "Geen reservering!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Setting ST1(251) picks the energy guarantee form instead of the plain one. Both branches
    ''' load, flag CheckOut and show the dialog modally the same way. The dialog result is not used,
    ''' and CheckReservation runs after either dialog.
    ''' </summary>
    Private Sub ShowGuarantee(dbconn As ADODB.Connection, Optional lCheckOut As Boolean = False)
        Try
            If cReservationid > 0 Then
                If Not ST1(251) Then
                    Dim frm As New frmGuarantee
                    Cursor = Cursors.WaitCursor
                    frm.LoadForReservation(dbconn, cReservationid)
                    Cursor = Cursors.Default
                    frm.CheckOut = lCheckOut
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    End If
                    frm.Close()
                Else
                    Dim frm As New frmGuaranteeEnergy
                    Cursor = Cursors.WaitCursor
                    frm.LoadForReservation(dbconn, cReservationid)
                    Cursor = Cursors.Default
                    frm.CheckOut = lCheckOut
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    End If
                    frm.Close()
                End If
                CheckReservation()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles btReservationnotes.Click
        Try
            If cReservationid > 0 Then
                Dim fnotes As New ZallaLio.frmNotes
                ' The connection is closed before the notes window is shown non-modally, so
                ' LoadNotes must read everything it needs while the connection is open.
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                fnotes.LoadNotes(dbconn, 2, cReservationid, "")
                mysql.Close(dbconn)
                fnotes.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the payment screen for the outstanding amount. That amount is the sum of
    ''' qty*nights*sum over the reservation's products, minus payments not yet tied to an invoice
    ''' (fldinvoiceid = 0). Example: one product with qty 2, 3 nights and 50 each gives 300; with
    ''' 100 already paid, 200 is passed to PayRegistration. CheckReservation and closing the
    ''' connection run in Finally, whatever happened.
    ''' </summary>
    Private Sub btPayment_Click(sender As System.Object, e As System.EventArgs) Handles btPayment.Click
        Dim sql As String = ""
        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            If cReservationid > 0 And Customer1.CurrentCustomer > 0 Then
                ' Saving first makes sure the product rows summed below match what is on screen.
                SaveReservation()
                Dim paymentsum, calculation, payed As Double
                Dim rs As ADODB.Recordset
                'Calculate values of the reservation'
                paymentsum = 0
                rs = New ADODB.Recordset
                calculation = 0
                sql = "select sum(fldqty*fldnights*fldsum)as calculation from tblreservationproducts where fldreservationid = " & cReservationid & ";"
                rs.Open(sql, dbconn)
                ' SUM returns NULL when there are no rows, so the totals stay 0 in that case.
                If Not IsDBNull(rs.Fields("calculation").Value) Then
                    calculation = rs.Fields("calculation").Value
                End If
                payed = 0
                sql = "select sum(fldsum)as payed from tblinvoicepayment where fldreservationid = " & cReservationid & " and fldinvoiceid = 0;"
                rs = New ADODB.Recordset
                rs.Open(sql, dbconn)
                If Not IsDBNull(rs.Fields("payed").Value) Then
                    payed = rs.Fields("payed").Value
                End If
                paymentsum = calculation - payed
                pr.PayRegistration(0, Customer1.CurrentCustomer, cReservationid, paymentsum)
                GoToExtra()
                ' Appends one more value tuple (action code 7 with the current timestamp) to the
                ' pending follow-up list.
                ResFollowUp += ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",7,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                ' With ST1(249), the status may have been changed during payment, so it is re-read
                ' and the matching combo item is selected.
                If ST1(249) Then
                    sql = "select fldstatus from tblreservation where fldreservationid = " & cReservationid & ";"
                    rs = New ADODB.Recordset
                    rs.Open(sql, dbconn)
                    If Not rs.EOF Then
                        Dim i As Integer = 0
                        For i = 0 To Me.cbReservationStatus_1.Items.Count - 1
                            If DirectCast(Me.cbReservationStatus_1.Items(i), clsLibrary.lstItem).GetID = rs.Fields("fldstatus").Value Then Exit For
                        Next
                        cbReservationStatus_1.SelectedIndex = i
                    End If
                    rs.Close()
                End If
                LoadPayments(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, sql, 0, False, False)
        Finally
            CheckReservation()
            mysql.Close(dbconn)
        End Try
    End Sub

    Private Sub mnbtEnergy_Click(sender As System.Object, e As System.EventArgs) Handles mnbtEnergy.ButtonClick
        GetEnergy()
    End Sub

    ''' <summary>
    ''' Saves the reservation, then shows the energy meter dialog, which can read meters
    ''' automatically when AutoRead is set. The calculation is reloaded only when the dialog returns
    ''' OK.
    ''' </summary>
    Private Sub GetEnergy(Optional AutoRead As Boolean = False)
        Try
            'Read energy meter
            If cReservationid > 0 Then
                SaveReservation()
                Dim frm As New ZallaLio.frmEnergyForReservation
                Cursor = Cursors.WaitCursor
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Try
                    ' Lets the wait cursor appear before the possibly slow load.
                    Application.DoEvents()
                    frm.LoadForReservation(dbconn, cReservationid, AutoRead)
                    Cursor = Cursors.Default
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Calculation1.LoadCalc(dbconn, cReservationid, 0)
                    End If
                Finally
                    Cursor = Cursors.Default
                    mysql.Close(dbconn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Prints the logement form for the main contact (index 0). ST1(221) chooses ticket printing,
    ''' and otherwise ST1(223) chooses the ST2(199) editor template over PrintLogement. It can then
    ''' print further contacts and, with ST1(259), advance the status. Finally closes the connection
    ''' only if it is still open, since the main path may already have closed it.
    ''' </summary>
    Private Sub mnbtFiche_Click(sender As System.Object, e As System.EventArgs) Handles mnbtFiche.Click
        'Print 
        Dim sql As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            If cReservationid > 0 Then
                Dim pp As New clPrintPreview
                Cursor = Cursors.WaitCursor
                dbconn = mysql.open("", "", "", "", True)
                If Not ST1(221) Then 'do not print system setting
                    If Not ST1(223) Then
                        pp.PrintLogement(dbconn, cReservationid, 0, 0)
                    Else
                        Dim edit1 As New ValdeNia.editor
                        edit1.PrintDocument(dbconn, ST2(199), Customer1.CurrentCustomer, cReservationid, 0, ST3(126), 0, False)
                    End If
                Else
                    pp.PrintLogementOnTicket(cReservationid, 0)
                End If

                Dim more_customers As Boolean = False
                ' Counts contacts with index above 1 for the reservation's customer, at any age;
                ' the print loop below prints only those born more than 16 years ago.
                sql = " select count(fldindex) from tblcustomercontacts where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = " & cReservationid & ") and fldindex > 1 ;"
                Dim rs As ADODB.Recordset
                rs = New ADODB.Recordset
                rs.Open(sql, dbconn)
                If rs.Fields(0).Value > 0 Then more_customers = True
                rs.Close()
                ' The connection is closed before the question is asked and reopened only if the
                ' user answers Yes.
                mysql.Close(dbconn)
                If Customer1.CurrentCustomer > 0 And more_customers Then
                    If MessageBox.Show("Print bijkomende personen?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                        dbconn = mysql.open("", "", "", "", True)
                        Dim rs1 As New ADODB.Recordset
                        ' Contacts are printed in index order, each with the same routing as the
                        ' main print.
                        rs1.Open("select fldindex from tblcustomercontacts where fldcustomerid = " & Customer1.CurrentCustomer & " and fldindex > 1 and fldbirthdate < '" & Format(Now.AddYears(-16), "yyyy-MM-dd") & "' ORDER BY fldindex;", dbconn)
                        Do While Not rs1.EOF
                            If Not ST1(221) Then 'do not print system setting
                                If Not ST1(223) Then
                                    pp.PrintLogement(dbconn, cReservationid, rs1.Fields("fldindex").Value, 0)
                                Else
                                    Dim edit1 As New ValdeNia.editor
                                    edit1.PrintDocument(dbconn, ST2(199), Customer1.CurrentCustomer, cReservationid, 0, ST3(126), rs1.Fields("fldindex").Value, False)
                                End If
                            Else
                                pp.PrintLogementOnTicket(cReservationid, rs1.Fields("fldindex").Value)
                            End If
                            Application.DoEvents()
                            ' Pauses 250 ms and processes messages between prints, so each print
                            ' job is handed on before the next starts.
                            Threading.Thread.Sleep(250)
                            Application.DoEvents()
                            rs1.MoveNext()
                        Loop
                        rs1.Close()
                        mysql.Close(dbconn)
                    End If
                End If
                If ST1(259) Then
                    ' Reservations marked Definitief, voorbehoud or Voorlopig move to Definitief
                    ' after printing; Aangekomen moves to Afgewerkt; other statuses stay as they
                    ' are.
                    Select Case CType(CType(Me.cbReservationStatus_1.selectedItem, clsLibrary.lstItem).GetID, clGlobal.ResStatus)
                        Case clGlobal.ResStatus.Definitief, clGlobal.ResStatus.voorbehoud, clGlobal.ResStatus.Voorlopig
                            Dim i As Integer = 0
                            For i = 0 To Me.cbReservationStatus_1.Items.Count - 1
                                If DirectCast(Me.cbReservationStatus_1.Items(i), clsLibrary.lstItem).GetID = clGlobal.ResStatus.Definitief Then Exit For
                            Next
                            cbReservationStatus_1.SelectedIndex = i
                        Case clGlobal.ResStatus.Aangekomen
                            Dim i As Integer = 0
                            For i = 0 To Me.cbReservationStatus_1.Items.Count - 1
                                If DirectCast(Me.cbReservationStatus_1.Items(i), clsLibrary.lstItem).GetID = clGlobal.ResStatus.Afgewerkt Then Exit For
                            Next
                            cbReservationStatus_1.SelectedIndex = i
                    End Select
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), blnErrorMessage, "", 0, False, False)
        Finally
            Me.Cursor = Cursors.Default
            If dbconn IsNot Nothing AndAlso dbconn.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
        End Try
    End Sub
End Class
