' Gathers booking figures for one reservation and one customer and reports each result through
' events, so the class never touches any screen itself. Callers set cReservationid and cCustomerid
' and then call Check. Check reads every count and sum in a single SELECT and raises StatusUpdate
' for each yes/no flag and DataUpdate for the payment state and the invoiced amount. The customer
' card lookup runs only when a global setting allows it, and toolstripupdate comes last, after
' both parts.
Imports JalveRix
Imports JalveRix.clLibrary
Imports ADODB
Imports TXTextControl

Public Class bckCheck

    ''' <summary>
    ''' DataUpdate carries a text value with an enumBackupupdateTypes kind, and StatusUpdate carries
    ''' a flag with an enumBackupStatusTypes kind, both passed as Byte.
    ''' </summary>
    Public Event DataUpdate(ByVal strData As String, lType As Byte)
    Public Event StatusUpdate(lValue As Boolean, lType As Byte)
    Public Event toolstripupdate()

    ''' <summary>
    ''' Both ids are 0 after New, and Check skips any part whose id is not above zero.
    ''' </summary>
    Public cReservationid As Long
    Public cCustomerid As Long

    Public Sub New()

        cReservationid = 0
        cCustomerid = 0

    End Sub

    Public Sub Check()

        Dim mysql As New clMySQL
        Dim strSQL As String = ""

        Try

            ' The reservation part also uses cCustomerid for the cards and extra-persons counts,
            ' so both ids should be set before the call.
            If cReservationid > 0 Then

                Dim cn As Connection
                Dim Calc As Double
                Dim Invoiced As Double
                Dim payed As Double

                Dim rs As New Recordset

                cn = mysql.open("", "", "", "", True)

                Try

                ' Each subquery is wrapped in ifnull, so the single result row holds 0 instead of
                ' NULL when there are no matching rows, and the numeric comparisons below still
                ' work.
                strSQL = "select ifnull((select count(fldkey) from tblkeys where fldcustomerid = " &
                    cCustomerid & "),0) as cards,ifnull((select count(fldcustomerid) from tblcustomercontacts where fldcustomerid = " &
                    cCustomerid & " and fldindex > 1),0) as extrapersons, ifnull((select count(fldlink) from tblnotes where fldtype = 2 and fldlink = " &
                    cReservationid & "),0)as notes, ifnull((select sum(fldqty*fldnights*fldsum) from tblreservationproducts where fldreservationid = " &
                    cReservationid & "),0) as calc, ifnull((select sum(fldqty*fldnights*fldprice) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid " &
                    "= tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = " &
                    cReservationid & ") ,0) as invoiced, ifnull((select sum(fldsum) from tblinvoicepayment where fldreservationid = " & cReservationid & "),0)as payed," &
                    " ifnull((SELECT sum(fldqty*fldprice) from tblguarantees where fldreservationid = " & cReservationid & "),0)as guarantee"

                ' Only the first row is read, so a forward-only, read-only cursor is enough.
                rs.Open(strSQL, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                If rs.Fields("cards").Value > 0 Then
                    RaiseEvent StatusUpdate(True, enumBackupStatusTypes.CardsRegistered)
                Else
                    RaiseEvent StatusUpdate(False, enumBackupStatusTypes.CardsRegistered)
                End If

                If rs.Fields("extrapersons").Value > 0 Then

                    RaiseEvent StatusUpdate(True, enumBackupStatusTypes.EaterRegistered)

                Else

                    RaiseEvent StatusUpdate(False, enumBackupStatusTypes.EaterRegistered)

                End If

                If rs.Fields("notes").Value = 0 Then

                    RaiseEvent StatusUpdate(False, enumBackupStatusTypes.NotesRegistered)

                Else

                    RaiseEvent StatusUpdate(True, enumBackupStatusTypes.NotesRegistered)

                End If

                Calc = rs.Fields("calc").Value
                Invoiced = rs.Fields("invoiced").Value
                payed = rs.Fields("payed").Value

                ' For example, calc 100 and invoiced 50 give 150: payed 0 sends "0", payed 120
                ' sends "1", and payed 150 or more sends "2". With everything at 0, the first test
                ' fails and "2" is sent.
                Dim Subtotal As Double = Calc + Invoiced

                If Subtotal > 0 And payed = 0 Then

                    RaiseEvent DataUpdate("0", enumBackupupdateTypes.reservationStatus)

                ElseIf Subtotal > payed Then

                    RaiseEvent DataUpdate("1", enumBackupupdateTypes.reservationStatus)

                ElseIf Subtotal <= payed Then

                    RaiseEvent DataUpdate("2", enumBackupupdateTypes.reservationStatus)

                Else

                    RaiseEvent DataUpdate("2", enumBackupupdateTypes.reservationStatus)

                End If

                ' The raw invoiced value is passed to DataUpdate's String parameter.
                RaiseEvent DataUpdate(rs.Fields("invoiced").Value, enumBackupupdateTypes.invoiceValue)

                If rs.Fields("guarantee").Value = 0 Then

                    RaiseEvent StatusUpdate(False, enumBackupStatusTypes.GuaranteeRegistered)

                Else

                    RaiseEvent StatusUpdate(True, enumBackupStatusTypes.GuaranteeRegistered)

                End If

                Finally

                    ' The recordset is closed only if it was actually opened, and the connection
                    ' is released even when the query throws.
                    If rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()

                    mysql.Close(cn)

                End Try

            End If

            If cCustomerid > 0 Then

                ' The card lookup depends on clGlobal.ST1(177) being true, and its result is
                ' reported as the PayByCard status.
                If clGlobal.ST1(177) And cCustomerid > 0 Then

                    Dim objCompubonus As TordeDor.Compubonus = New TordeDor.Compubonus
                    Dim Result As Boolean = objCompubonus.CustomerHasCards(cCustomerid)

                    RaiseEvent StatusUpdate(Result, enumBackupStatusTypes.PayByCard)

                End If

            End If

            ' Any exception is caught and discarded below, so this event is not raised when an
            ' earlier step fails.
            RaiseEvent toolstripupdate()

        Catch ex As Exception

        End Try

    End Sub

End Class
