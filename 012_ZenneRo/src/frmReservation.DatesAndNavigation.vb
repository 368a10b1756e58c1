' Keeps the reservation form's dates consistent, moves between saved reservations, deletes,
' prints, picks a customer and validates before saving. Editing the arrival date moves the
' departure date past it and caps the control date at it. It then refreshes the pay dates and
' recalculates through CalculateOnce, which uses blnNoCalc to block re-entry. While
' blnLoadingReservation is set, that chain is skipped, so dates can be filled in programmatically,
' as btCalendar_Click does. Each navigation menu item opens a connection and lets
' SearchReservation turn the year and number in txtresnr into a MAX or MIN query whose id is
' loaded.
Imports System.Windows.Forms
Imports ADODB
Imports JalveRix

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    Private Sub dtFrom_ValueChanged(sender As Object, e As EventArgs) Handles dtFrom.ValueChanged
        Try
            If Not IsDBNull(dtFrom.Value) Then
                ' An empty control date gets its default first, even while a reservation is
                ' loading, so the comparison against the arrival date below always has a value.
                If IsDBNull(dtControle.Value) Then
                    dtControle.Value = Now.Date.AddDays(ST2(195))
                End If
                ' blnLoadingReservation is set while dates are being filled in (see
                ' btCalendar_Click), so loaded values are not rewritten and no calculation runs
                ' midway.
                If Not blnLoadingReservation Then
                    If Not IsDBNull(dtTill.Value) Then
                        ' The stay must keep at least one night: arrival moved to the 10th with
                        ' departure on the 9th or 10th puts departure on the 11th. Setting dtTill
                        ' also raises dtTill_ValueChanged.
                        If dtTill.Value <= dtFrom.Value Then
                            dtTill.Value = dtFrom.Value.AddDays(1)
                        End If
                    Else
                        dtTill.Value = dtFrom.Value.AddDays(1)
                    End If
                    ' A new reservation's control date starts again from today plus ST2(195) days,
                    ' and the control date may never fall after the arrival date.
                    If cReservationid = 0 Then dtControle.Value = Now.Date.AddDays(ST2(195))
                    If dtControle.Value > dtFrom.Value Then dtControle.Value = dtFrom.Value
                    ' Pay dates are refreshed only after the departure and control dates have been
                    ' settled, so they see the final values.
                    SetPayDates()

                    CalculateOnce()
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            ' The night count is refreshed in Finally, so it follows the dates even when an
            ' adjustment above threw; both dates must be present.
            If Not IsDBNull(dtTill.Value) And Not IsDBNull(dtFrom.Value) Then calcnights()
            tabreservation.Refresh()
            tabreservation.ResumeLayout()
        End Try
    End Sub
    Private Sub calcnights()

        Dim nights As Integer

        ' DateDiff counts whole days from arrival to departure, e.g. the 10th to the 13th gives 3
        ' nights; a departure before arrival gives a negative count.
        nights = DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value)
        txtnightsdbl.Text = nights

    End Sub


    ''' <summary>
    ''' Recalculates once for a date change; blnNoCalc stops re-entry and is released even when
    ''' the calculation throws.
    ''' </summary>
    Private Sub CalculateOnce()
        If Not blnNoCalc Then
            blnNoCalc = True
            Try
                ' The calculation only runs for a positive period and when Calculation1 already
                ' has lines, so an empty or inverted stay is never priced.
                If dtFrom.Value < dtTill.Value AndAlso Calculation1.GetLines > 0 Then
                    Calculation()
                End If
            Finally
                blnNoCalc = False
            End Try
        End If
    End Sub

    Private Sub dtTill_ValueChanged(sender As Object, e As EventArgs) Handles dtTill.ValueChanged
        Try
            Dim dbconn As ADODB.Connection
            ' The night count is updated for every reservation, new or existing, before any
            ' database work.
            calcnights()

            ' Only new reservations (id 0) are checked against existing ones and recalculated; for
            ' a saved reservation a departure change only updates the nights. The connection is
            ' closed in Finally even if the check throws.
            If cReservationid = 0 Then
                dbconn = mysql.open("", "", "", "")
                Try
                    CheckExistingReservations(dbconn)
                Finally
                    mysql.Close(dbconn)
                End Try

                If Not blnLoadingReservation Then
                    CalculateOnce()
                End If

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        Finally
            dtTill.Refresh()
            tabreservation.ResumeLayout()
        End Try
    End Sub

    Private Sub SearchReservation(ByVal dbconn As ADODB.Connection, Optional ByVal lSearch As JalveRix.clGlobal.Search = clGlobal.Search._Last)
        Dim sql As String = ""
        Dim Data As ADODB.Recordset
        Dim intresnr As Long
        Dim intyear As Integer
        Try
            intyear = Now.Year
            ' The first four characters are read as the year when numeric; otherwise the current
            ' year is used.
            If txtresnr.Text.Length >= 4 Then
                If IsNumeric(txtresnr.Text.Substring(0, 4)) Then intyear = CInt(txtresnr.Text.Substring(0, 4))
            End If
            intresnr = 0
            ' The sequence number is the text from index 6 onward; a text of exactly six
            ' characters leaves an empty string, which is not numeric, so intresnr stays 0.
            If txtresnr.Text.Length >= 6 Then
                If IsNumeric(txtresnr.Text.Substring(6)) Then intresnr = CLng(txtresnr.Text.Substring(6))
            End If
            ' _Last ignores the year and takes the highest id. With a known number, _Next takes
            ' the lowest id above it and _Previous the highest id below it, both within the year.
            ' With no number, _Next falls back to the highest id of the year and _Previous to the
            ' lowest. _First takes the lowest id of the year, or of the previous year when the
            ' number is 1.
            If lSearch = clGlobal.Search._Last Then
                sql = "select max(fldreservationid) as id from tblreservation WHERE tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
            ElseIf lSearch = clGlobal.Search._Next Then
                If intresnr = 0 Then
                    sql = "select max(fldreservationid) as id from tblreservation where fldyear = " & intyear & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                Else
                    sql = " select min(fldreservationid) as id from tblreservation where fldyear = " & intyear & " and fldresnr > " & intresnr & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                End If
            ElseIf lSearch = clGlobal.Search._Previous Then
                If intresnr = 0 Then
                    sql = " select min(fldreservationid) as id from tblreservation where fldyear = " & intyear & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                Else
                    sql = " select max(fldreservationid) as id from tblreservation where fldyear = " & intyear & " and fldresnr < " & intresnr & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                End If
            ElseIf lSearch = clGlobal.Search._First Then
                If intresnr = 0 Then
                    sql = " select min(fldreservationid) as id from tblreservation where fldyear = " & intyear & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                Else
                    If intresnr = 1 Then
                        sql = " select min(fldreservationid) as id from tblreservation where fldyear = " & intyear - 1 & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                    Else
                        sql = " select min(fldreservationid) as id from tblreservation where fldyear = " & intyear & " AND tblreservation.flddeleted = 0 AND fldcustomer <> 0;"
                    End If
                End If
            End If
            Data = New Recordset
            Data.Open(sql, dbconn)
            ' When nothing matches, MAX or MIN returns NULL and the form keeps its current
            ' reservation.
            If Not IsDBNull(Data.Fields(0).Value) Then
                LoadReservation(dbconn, Data.Fields(0).Value)
            End If
            Data.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, sql)
        End Try
    End Sub

    Private Sub mnBTLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTLast.Click
        Try
            Dim dbconn As ADODB.Connection
            ' SearchReservation catches its own errors, so Close is still reached after a failed
            ' query.
            dbconn = mysql.open("", "", "", "")
            SearchReservation(dbconn, clGlobal.Search._Last)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub mnbtNext_Click(sender As Object, e As EventArgs) Handles mnbtNext.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "")
            SearchReservation(dbconn, clGlobal.Search._Next)
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub mnbtPrevious_Click(sender As Object, e As EventArgs) Handles mnbtPrevious.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "")
            SearchReservation(dbconn, clGlobal.Search._Previous)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub

    Private Sub mnbtFirst_Click(sender As Object, e As EventArgs) Handles mnbtFirst.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "")
            SearchReservation(dbconn, clGlobal.Search._First)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try
    End Sub


    Private Sub mnbtDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtDelete.Click
        Dim dbconn As ADODB.Connection
        Dim sql As String = ""
        Dim Data As ADODB.Recordset
        Dim intCount As Integer
        Try
            ' Only administrators may delete a reservation.
            If CurrentUserFunction = clGlobal.UserFunction.uf_Administrator Then
                If cReservationid > 0 Then
                    ' DefaultButton2 makes No the default answer, so pressing Enter does not
                    ' delete.
                    If MsgBox(IIf(_ML, _TL(1186), "Reservering verwijderen"), MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                        Try
                            dbconn = mysql.open("", "", "", "")
                            ' Any guarantee for this reservation that is not yet validated blocks
                            ' the deletion; only a count of 0 lets it go ahead.
                            sql = " select count(fldid) from tblguarantees where fldreservationid = " & cReservationid & " AND fldvalidated = 0;"
                            Data = New Recordset
                            Data.Open(sql, dbconn)
                            intCount = Data.Fields(0).Value
                            Data.Close()
                            If intCount = 0 Then
                                CM.DeleteReservation(cReservationid)
                                ' A follow-up tuple (0, reservation id, user, terminal, 2,
                                ' timestamp) is appended to ResFollowUp with a leading comma, so
                                ' several entries can be chained into one list.
                                ResFollowUp &= ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",2,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"
                                ' NewReservation resets the form using the still-open connection,
                                ' before Finally closes it.
                                NewReservation(dbconn)
                            Else
                                MessageBox.Show(IIf(_ML, _TL(1187), "Reserveringen met openstaande waarborgen kunnen niet verwijderd worden!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                            End If
                        Catch ex As Exception
                            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
                        Finally
                            ' dbconn stays Nothing if opening the connection threw, hence the
                            ' check before closing.
                            If dbconn IsNot Nothing Then mysql.Close(dbconn)
                        End Try
                    End If
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(1188), "Geen admin rechten!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage, sql)
        End Try
    End Sub

    Public Sub PrintMe()
        Dim pReport As New clPrintPreview
        pReport.PrintForm(Me)

    End Sub

    ''' <summary>
    ''' Both printing paths pass the whole form to clPrintPreview.PrintForm; the preview item adds
    ''' True as the second argument.
    ''' </summary>
    Private Sub mnbtPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPreview.Click
        Dim pReport As New clPrintPreview
        pReport.PrintForm(Me, True)

    End Sub

    Private Sub SelectCustomer()
        Dim lngCustomerID As Long
        Dim dbconn As ADODB.Connection

        lngCustomerID = CM.GetCustomerID()

        ' A result of 0 or below means no customer was chosen, and Customer1 is left as it is.
        If lngCustomerID > 0 Then
            dbconn = mysql.open("", "", "", "")
            Customer1.LoadCustomer(dbconn, lngCustomerID)
            mysql.Close(dbconn)
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when the reservation may be saved. A type must be chosen, unless the
    ''' reservation already exists, and type 8 needs a linked reservation. Arrival must come before
    ''' departure, and there must be objects. Type 7 needs a tour operator, and the customer must be
    ''' known. The objects must be free, except for type 8. An exception leaves the result False.
    ''' </summary>
    Private Function ctrlcheckReservation(ByVal dbconn As ADODB.Connection) As Boolean
        Dim f_null As Boolean
        Dim f_error_begindate As Boolean
        Dim f_error_object As Boolean
        Dim f_error_tour As Boolean

        Dim lsti As clsLibrary.lstItem

        Dim f_tour As Boolean
        Dim f_agent As Boolean

        Try
            f_null = False
            f_error_begindate = False
            lsti = cbReservationType.selectedItem

            f_tour = False
            f_agent = False
            ' The missing-persons message only informs; it sets no flag and does not stop the
            ' save.
            If cReservationid = 0 And ST1(109) Then
                If nupAdult.Value + nupChild1.Value + nupChild2.Value = 0 Then
                    MessageBox.Show(IIf(_ML, _TL(3185), "Personen ingeven!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
            End If


            ' A missing type blocks only new reservations; an existing one goes on to the date
            ' checks.
            If lsti Is Nothing Then
                If cReservationid = 0 Then
                    MsgBox(IIf(_ML, _TL(3186), "Geen reserverings type ingegeven!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    f_null = True
                End If
            Else
                If lsti.GetID = 8 And cLinkedReservationId = 0 Then
                    MsgBox(IIf(_ML, _TL(3187), "Geen gelinkte reservering voor deze bezoeker!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    f_null = True
                End If

                If lsti.GetID = 7 Then f_tour = True
                If lsti.GetID = 8 Then f_agent = True
            End If

            If Not f_null Then
                ' Equal dates are rejected as well, leaving f_error_begindate False.
                If dtFrom.Value >= dtTill.Value Then
                    MsgBox(IIf(_ML, _TL(3188), "begindatum is groter dan of gelijk aan de einddatum"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                Else
                    If (lstObjects.Items.Count = 0) Then
                        MsgBox(IIf(_ML, _TL(3189), "Geen object(en)!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                        f_error_object = True
                    End If

                    If f_tour And cbTO.SelectedIndex = -1 Then
                        MsgBox(IIf(_ML, _TL(3190), "Touroperator aangeven"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                        f_error_tour = True
                    End If
                    ' Despite its name, f_error_begindate is the success flag: it turns True only
                    ' when dates, objects and tour operator have all passed.
                    If Not f_error_object And Not f_error_tour Then
                        f_error_begindate = True
                    End If
                End If
            End If

            'Check for a new customer or changes

            Dim new_customer As String = IIf(Customer1.CurrentCustomer = 0, "Nieuwe klant", "Gewijzigde gegevens")
            ' The customer is saved before the outcome is known, even when earlier checks have
            ' already failed.
            Customer1.SaveCustomer(dbconn)
            ' The transaction log entry is written only for a known customer when customer_changed
            ' is set; the flag is set to True right after.
            If customer_changed And Customer1.CurrentCustomer <> 0 Then CM.UpdateGdprTransactions(dbconn, CurrentUsername, Customer1.CurrentCustomer, "", "Bewaren klant", new_customer, "Geen", "Reservering fiche", txtresnr.Text)

            customer_changed = True


            ' A customer that is still unknown after saving forces the result to False.
            If Customer1.CurrentCustomer = 0 Then
                f_error_begindate = False
                MessageBox.Show(IIf(_ML, _TL(3191), "Klant is niet gekend!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
            End If
            ' For type 8 the availability check is skipped; otherwise the result becomes whatever
            ' CheckObjectsFree returns for the listed objects and period.
            If f_error_begindate And Not f_agent Then
                f_error_begindate = CM.CheckObjectsFree(dbconn, CM.ObjectsToList(lstObjects), dtFrom.Value, dtTill.Value, cReservationid)
                If Not f_error_begindate Then
                    MsgBox(IIf(_ML, _TL(3192), "De gekozen objecten zijn niet meer vrij gedurende de gevraagde periode!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                End If
            End If
            ctrlcheckReservation = f_error_begindate
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, blnErrorMessage)
        End Try

    End Function

    Private Sub mnBTSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnBTSave.Click
        SaveReservation()
    End Sub

    Private Sub btCalendar_Click(sender As Object, e As EventArgs) Handles btCalendar.Click
        Dim dFrom As DateTime
        Dim dTill As DateTime
        Dim dbconn As ADODB.Connection

        Try
            ' blnNoCalc is set before any date changes, so CalculateOnce inside both ValueChanged
            ' handlers does nothing until one calculation runs at the end.
            blnNoCalc = True
            dFrom = dtFrom.Value
            dTill = dtTill.Value

            If CM.Selectdates(dFrom, dTill) Then
                blnLoadingReservation = True
                ' Picked dates are clamped to the calendar range: arrival is raised to MinDate and
                ' departure lowered to MaxDate.
                If dFrom < dtFrom.Calendar.MinDate Then
                    dtFrom.Value = dtFrom.Calendar.MinDate
                Else
                    dtFrom.Value = dFrom
                End If

                If dTill > dtTill.Calendar.MaxDate Then
                    dtTill.Value = dtTill.Calendar.MaxDate
                Else
                    dtTill.Value = dTill
                End If


                blnLoadingReservation = False
            End If
            ' As in dtTill_ValueChanged, only a new reservation is checked against existing ones.
            If cReservationid = 0 Then
                dbconn = mysql.open("", "", "", "")
                Try
                    CheckExistingReservations(dbconn)
                Finally
                    mysql.Close(dbconn)
                End Try
            End If

            SetPayDates()

            ' The calculation is called directly and only once. Unlike CalculateOnce, it does not
            ' first check that arrival precedes departure.
            blnNoCalc = False
            If Calculation1.GetLines > 0 Then Calculation()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            ' Both flags are cleared again here, so a failure part-way cannot leave the form
            ' blocking later calculations.
            blnNoCalc = False
            blnLoadingReservation = False
        End Try

    End Sub
End Class
