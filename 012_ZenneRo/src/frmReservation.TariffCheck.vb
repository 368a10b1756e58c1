' Validates a chosen tariff against the reservation's dates and runs the price calculation. When
' the tariff list closes, a connection is opened and handed to CheckTariff, which reads the
' arrival flag for dtFrom, the departure flag for dtTill and the minimum stay from
' tbltariffarrdep, then shows at most one warning. The calculation button goes through
' DoCalculation, which first counts invoices for cReservationid and asks for confirmation if any
' exist. It then calls Calculation and appends a follow-up row to ResFollowUp.
Imports JalveRix
Imports ADODB
Imports JalveRix.clsMeasurement


Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Form properties"
#End Region

    ''' <summary>
    ''' Exceptions from opening the connection or checking the tariff go to mysql.Errorhandler
    ''' rather than out of the event.
    ''' </summary>
    Private Sub cbTarif_DropDownClosed(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbTarif.DropDownClosed
        Try

            Dim dbconn As Connection
            dbconn = mysql.open("", "", "", "", True)
            Call CheckTariff(dbconn, cbTarif.selectedItem)
            mysql.Close(dbconn)
        Catch exp As Exception
            mysql.Errorhandler(exp.Message, exp.ToString, Me.blnErrorMessage, "", 0, False, False)
        End Try
    End Sub
    Private Sub CheckTariff(ByVal dbconn As Connection, ByVal lTariff As clsLibrary.lstItem)

        ' With no item selected, no check is made and no message is shown.
        If Not lTariff Is Nothing Then
            Dim rsTariff As Recordset = New Recordset

            Dim blnArrival As Boolean = False
            Dim blnDeparture As Boolean = False
            Dim intMinStay As Integer = 0
            Dim intReservationdays As Integer = 0


            ' The outer SELECT has no FROM, so it returns one row even when a date has no tariff
            ' record; that subselect then gives NULL.
            rsTariff.Open(" SELECT (select fldarr from tbltariffarrdep where flddate = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldtariffid = " & lTariff.GetID & ") as fldarr," & _
         "(select flddep from tbltariffarrdep where flddate = '" & Format(dtTill.Value, "yyyy-MM-dd") & "' AND fldtariffid = " & lTariff.GetID & ") as flddep, (select fldmin from tbltariffarrdep where flddate = '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and fldtariffid = " & lTariff.GetID & ") as fldmin", dbconn)
            If rsTariff.EOF = False Then
                ' A NULL leaves the default False or 0, so a missing arrival or departure record
                ' is treated as not allowed.
                If Not IsDBNull(rsTariff.Fields("fldarr").Value) Then blnArrival = rsTariff.Fields("fldarr").Value
                If Not IsDBNull(rsTariff.Fields("flddep").Value) Then blnDeparture = rsTariff.Fields("flddep").Value
                If Not IsDBNull(rsTariff.Fields("fldmin").Value) Then intMinStay = rsTariff.Fields("fldmin").Value
            End If
            rsTariff.Close()
            mysql.Close(dbconn)
            ' Only the first failing check is reported: arrival, then departure, then minimum
            ' stay.
            If Not blnArrival Then
                MsgBox(IIf(_ML, _TL(1199), "Geen geldige aankomst datum!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
            ElseIf Not blnDeparture Then
                ' The departure warning is skipped when ST1(13) is True, and then the minimum-stay
                ' check is not reached either.
                If ST1(13) = False Then
                    MsgBox(IIf(_ML, _TL(1200), "Geen geldige vertrek datum!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                End If
            Else
                If intMinStay > 0 Then
                    ' A from date on the 1st and a till date on the 4th give 3 days, so a fldmin
                    ' of 5 shows the warning.
                    intReservationdays = DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value)
                    If intMinStay > intReservationdays Then
                        MsgBox(IIf(_ML, _TL(1201), "De verblijfsduur is te kort!") & vbLf & _
                               IIf(_ML, _TL(1203), "Minimum verblijf = ") & intMinStay & IIf(_ML, _TL(1034), " dagen."), _
                               MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    End If
                End If
            End If
        End If
    End Sub
    Private Sub Customer1_CustomerChangedReset(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerChangedReset
        customer_changed = False
    End Sub
    Private Sub Customer1_CustomerLanguageChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Customer1.CustomerLanguageChanged
        ' The language number arrives as the sender object and is converted with CInt.
        Calculation1.Language = CInt(sender)
    End Sub
    Private Sub DoCalculation()
        Dim strSql As String = ""
        Dim dbconn As Connection, blnDoReservationCalculation As Boolean = True
        Try
            ' Unsaved reservations (id 0) skip the invoice lookup and go straight to the
            ' calculation.
            If Not cReservationid = 0 Then
                dbconn = mysql.open("", "", "", "", True)
                strSql = "select count(fldinvoiceid) as qty from tblinvoice where fldreservationid = " & cReservationid & ";"
                Dim rs As Recordset = New Recordset
                rs.Open(strSql, dbconn)
                Dim qty As Integer = rs.Fields(0).Value
                rs.Close()
                mysql.Close(dbconn)
                If qty > 0 Then
                    ' No is the default button, so confirming with Enter keeps the existing
                    ' calculation.
                    If MessageBox.Show(IIf(_ML, _TL(3181), "Er is al een factuur voor deze reservering.") & vbLf & _
                                       IIf(_ML, _TL(3182), "Toch een nieuwe berekening maken?"), _
                                       IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.No Then
                        blnDoReservationCalculation = False
                    End If
                End If
            End If
            If blnDoReservationCalculation = True Then
                Call Calculation()
                ' The Tag on nmPay1 is reset to 0 after each recalculation.
                nmPay1.Tag = 0
                If cReservationid > 0 Then
                    ' Each call appends a leading-comma value tuple with reservation, user,
                    ' terminal, the fixed code 4 and the current time, so repeated calculations
                    ' add multiple tuples.
                    ResFollowUp &= ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",4,'" & Format(Now(), "yyyy-MM-dd HH:mm:ss") & "')"
                End If
            End If
        Catch exp As Exception
            mysql.Errorhandler(exp.Message, exp.ToString, Me.blnErrorMessage, strSql, 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The button only delegates, so the invoice check also applies to clicks.
    ''' </summary>
    Private Sub btCalculation_Click(sender As System.Object, e As System.EventArgs) Handles btCalculation.Click
        DoCalculation()
    End Sub

End Class
