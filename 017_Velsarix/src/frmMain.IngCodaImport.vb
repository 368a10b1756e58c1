' Imports a bank statement file of fixed-width text lines and books each incoming movement against
' the invoicing and reservation tables. The menu handler reads the file line by line and keeps the
' account number from the type "1" record. For each type "2" movement, which spans three linked
' lines, it first checks tblpayments for the account and transaction reference, so a movement that
' was already imported is skipped. It then tries to match the structured communication to an
' invoice by year and number, or, when the text starts with 9, to a reservation; anything it
' cannot match goes to the payment dialog for the user to assign by hand. CreateTextCommand builds
' the positional-parameter ADO commands used for many of these reads and writes, all on one
' connection that is opened before the loop and closed after it.
Imports System.Data.Odbc
Imports ADODB
Imports System.IO
Imports JalveRix.clGlobal
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' The whole import runs inside this handler, one movement at a time, and each database write
    ''' is executed immediately on the shared connection. A record that fails halfway leaves the
    ''' rows already written for it in place.
    ''' </summary>
    Private Sub INGcodasToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles INGcodasToolStripMenuItem.Click

        ' One dialog instance serves every unmatched movement in the file, so its fields are
        ' refilled for each record. The navigation buttons, the ID box and the account-saving
        ' controls are hidden before it is first shown, and fortis is set on it.
        Dim frm As New DraveZa.frmCreatePayment
        frm.fortis = True
        frm.ToolStripLabel1.Visible = False
        frm.txtID.Visible = False
        frm.btFirst.Visible = False
        frm.btPrevious.Visible = False
        frm.btNext.Visible = False
        frm.btLast.Visible = False
        frm.Label11.Visible = False
        frm.txtCustomerAccount.Visible = False
        frm.ckhSaveAccount.Visible = False
        Dim tactoFile As String = ""
        ' When VIRTUAL is set, the path comes from CM.VirtualUpload instead of a file dialog. In
        ' either case an empty path means nothing is imported.
        If (VIRTUAL) Then
            tactoFile = CM.VirtualUpload()
        Else
            Dim opn As New OpenFileDialog
            ' Only .bc2 files are offered. A cancelled dialog leaves tactoFile empty, and the
            ' handler then ends without opening a connection.
            opn.Filter = "*.bc2 bestand|*.bc2"
            If (opn.ShowDialog(Me) = DialogResult.OK) Then
                tactoFile = opn.FileName
            End If

        End If

        ' Everything below needs a path. The connection is opened here and closed at the end of
        ' this block, after the Using block has disposed the reader.
        If (tactoFile <> "") Then

            ' Holds the account number from the latest type "1" record. If no such record comes
            ' before a movement, it stays an empty string, and that empty string is used both in
            ' the duplicate check and in the tblpayments row.
            Dim myAccount As Object = ""
            Dim cn As Connection = mysql.open("", "", "", "", True)
            ' Counts every line read, including a movement's continuation lines, so each warning
            ' reports the line where the check failed.
            Dim idrow As Integer = 0
            ' Using disposes the reader however the loop ends: at end of file, or through Exit Do
            ' on a type "9" record.
            Using reader As IO.StreamReader = My.Computer.FileSystem.OpenTextFileReader(tactoFile)
            Dim s As String = ""
            ' Starts False, so the first line of the file is read but never parsed. It is set True
            ' at the end of every pass, so every later line is handled.
            Dim skip As Object = False
            Do
                'deel1
                s = reader.ReadLine
                idrow += 1
                ' The Nothing check keeps the final pass, after ReadLine has returned Nothing at
                ' end of file, from calling Substring; Loop While then ends the loop. The first
                ' character of each line gives the record type.
                If (skip And Not IsNothing(s)) Then
                    Dim SoortRecord = s.Substring(0, 1)
                    ' A movement line needs at least 128 characters; a shorter one makes one of
                    ' the Substring calls below throw ArgumentOutOfRangeException.
                    If (SoortRecord = "2") Then
                        Dim Codevolgnummer = s.Substring(1, 1)
                        Dim Volgnummer = s.Substring(2, 4)
                        Dim Referentie = s.Substring(6, 4)
                        ' This 21-character transaction reference, together with myAccount, is the
                        ' key used to recognise a movement that was already imported.
                        Dim TransactieReferentie = s.Substring(10, 21)

                        Dim codeheffing = s.Substring(31, 1)
                        ' The amount is 15 digits in thousandths, so "000000000012500" gives 12500
                        ' / 1000 = 12.5. CInt throws OverflowException above 2147483647, which
                        ' means any amount above 2147483.647.
                        Dim bedrag = s.Substring(32, 15)
                        Dim tabv As Decimal = CInt(bedrag) / 1000
                        ' A "1" in the sign field at position 31 makes the amount negative, so the
                        ' example becomes -12.5.
                        If (codeheffing = "1") Then tabv = -tabv
                        ' Six characters read later as DDMMYY: "150324" becomes DateSerial(2024,
                        ' 3, 15). This date goes into every row written for the movement and into
                        ' the dialog.
                        Dim DatumUitvoering = s.Substring(47, 6)
                        Dim DatumOvereenkomst = s.Substring(53, 8)
                        Dim codeCentVoorafbetaling = s.Substring(61, 1)
                        Dim voorafbetaling As Integer
                        If (codeCentVoorafbetaling = "1") Then voorafbetaling = 1
                        ' The communication is 53 characters: a 3-character type followed by 50
                        ' characters of text.
                        Dim communication = s.Substring(62, 53)
                        Dim omschrijving = ""
                        ' Only types "101" and "102" fill omschrijving with the trimmed text. With
                        ' any other type it stays empty, and the movement can only be assigned
                        ' through the dialog.
                        If (communication.Substring(0, 3) = "101" Or communication.Substring(0, 3) = "102") Then
                            omschrijving = Trim(communication.Substring(3, 50))
                        End If
                        Dim VervRef = s.Substring(115, 6)
                        Dim FunctieCode = s.Substring(121, 3)
                        Dim IntBankRef = s.Substring(124, 1)
                        Dim codeAy = s.Substring(125, 1)
                        Dim GewijzigdArtikel = s.Substring(126, 1)
                        Dim Reserve = s.Substring(127, 1)
                        ' Position 125 flags that a continuation line follows. A movement is
                        ' booked only when the first and second lines both carry "1" here.
                        ' Otherwise it is passed over without a warning, and any continuation
                        ' lines left unread are taken as new records on the next pass.
                        If (codeAy = "1") Then
                            ' Reading here moves past the second line, so the outer loop never
                            ' sees it. If the file ends at this point, s is Nothing and Substring
                            ' throws NullReferenceException.
                            s = reader.ReadLine
                            idrow += 1
                            'deel2
                            If (s.Substring(0, 1) = SoortRecord) Then
                                If (s.Substring(1, 1) = "2") Then
                                    If (s.Substring(2, 4) = Volgnummer) Then
                                        'tegenrekeninginfo

                                        Dim omschrijving3 = s.Substring(10, 53)
                                        ' codeAy is reused to hold the second line's own
                                        ' continuation flag, which must be "1" for the third line
                                        ' to be read.
                                        codeAy = s.Substring(125, 1)

                                        If (codeAy = "1") Then
                                            s = reader.ReadLine
                                            idrow += 1

                                            ' The counter account is read before the checks below,
                                            ' so a third line that is too short throws here
                                            ' instead of reaching a warning.
                                            Dim tegenRekening = Trim(s.Substring(10, 30))
                                            If (s.Substring(0, 1) = "2") Then
                                                If (s.Substring(1, 1) = "3") Then
                                                    ' The third line must have type "2", sub-code "3"
                                                    ' and "0" at position 125, meaning nothing further
                                                    ' follows. Any other value there gives a warning,
                                                    ' and the movement is not booked.
                                                    If (s.Substring(125, 1) <> "0") Then

                                                        MessageBox.Show("Fout in regel 3 bewegingsartikel" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                                                    Else
                                                        'get client account 
                                                        Dim rsAcc As Recordset = New Recordset
                                                        Dim accountexist As Boolean
                                                        Dim isCreditcard As Boolean
                                                        accountexist = False

                                                        ' Duplicate check: a tblpayments row with this
                                                        ' account and transaction reference means the
                                                        ' movement is already in, so it is skipped. Every
                                                        ' branch below that completes writes such a row,
                                                        ' which stops a second import of the same file from
                                                        ' booking it again.
                                                        rsAcc.Open(CreateTextCommand(cn, "select * from tblpayments where fldaccount = ? and fldid = ?;", CStr(myAccount), TransactieReferentie))
                                                        If (Not rsAcc.EOF) Then
                                                            accountexist = True
                                                        End If
                                                        ' Closed before reuse, because the same Recordset
                                                        ' object is opened again for the invoice lookups.
                                                        rsAcc.Close()
                                                        If (Not accountexist) Then
                                                            ' True means "not matched yet". Each automatic
                                                            ' branch that books the payment sets it back to
                                                            ' False; if it is still True at the end, the dialog
                                                            ' is shown.
                                                            isCreditcard = True
                                                            Dim reservationid As Integer = 0

                                                            '------------------------------------------------------------------------------------------

                                                            Dim reservationinfo = DateSerial(2000 + CInt(DatumUitvoering.Substring(4, 2)), DatumUitvoering.Substring(2, 2), DatumUitvoering.Substring(0, 2))


                                                            ' Automatic matching only starts from the text of a
                                                            ' "101" or "102" communication. With no such text,
                                                            ' the movement goes straight to the dialog.
                                                            If (omschrijving.Length > 0) Then
                                                                ' The separators *, +, /, \ and - are removed. The
                                                                ' stripped text needs at least 4 characters, or
                                                                ' Substring(0, 4) below throws.
                                                                Dim reservationinfo1 = omschrijving.Replace("*", "").Replace("+", "").Replace("/", "").Replace("\", "").Replace("-", "")

                                                                '------------------------------------------------------------------------------------------------

                                                                Dim invoiceid As Object = 0
                                                                ' First attempt: a year from 2020 to 2049 followed
                                                                ' by a six-digit invoice number, and the text must
                                                                ' be longer than 10 characters. Example:
                                                                ' "202400123456" gives year 2024 and "001234", that
                                                                ' is 1234, which is looked up in tblinvoice.
                                                                Dim strjaar = reservationinfo1.Substring(0, 4)
                                                                Dim jaar As Object = 0
                                                                If (IsNumeric(strjaar)) Then
                                                                    jaar = CInt(strjaar)
                                                                    If (jaar >= 2020 And jaar < 2050) Then
                                                                        If (reservationinfo1.Length > 10) Then
                                                                            Dim nummer = reservationinfo1.Substring(4, 6)
                                                                            Dim strnummer = 0
                                                                            If (IsNumeric(nummer)) Then strnummer = CInt(nummer)
                                                                            If (strnummer > 0) Then
                                                                                rsAcc.Open("select fldinvoiceid from tblinvoice where fldinvoiceyear = " & jaar & " and fldinvoicenumber = " & strnummer & ";", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                                                                                If (Not rsAcc.EOF) Then
                                                                                    invoiceid = rsAcc.Fields("fldinvoiceid").Value

                                                                                End If
                                                                                rsAcc.Close()
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                                ' Second attempt, when the first found nothing: the
                                                                ' first four characters are the year and everything
                                                                ' after them is the number, and both must be
                                                                ' numeric. "2024123" gives year "2024" and number
                                                                ' "123", passed as parameters.
                                                                If (invoiceid = 0) Then
                                                                    If (reservationinfo1.Length > 5) Then
                                                                        Dim idinvoice = New String() {"a", "a"}
                                                                        idinvoice(0) = reservationinfo1.Substring(0, 4)
                                                                        idinvoice(1) = reservationinfo1.Substring(4)
                                                                        If (idinvoice.Length > 1) Then
                                                                            If (IsNumeric(idinvoice(0)) And IsNumeric(idinvoice(1))) Then

                                                                                ' The command carries its own connection, so
                                                                                ' Type.Missing is passed for the connection
                                                                                ' argument.
                                                                                rsAcc.Open(CreateTextCommand(cn, "select fldinvoiceid from tblinvoice where fldinvoiceyear = ? and fldinvoicenumber = ?;", idinvoice(0), idinvoice(1)), Type.Missing, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                                                                                If (Not rsAcc.EOF) Then
                                                                                    invoiceid = rsAcc.Fields("fldinvoiceid").Value

                                                                                End If
                                                                                rsAcc.Close()
                                                                            End If
                                                                        End If
                                                                    End If
                                                                End If
                                                                'nu id ingevuld als juiste gevonden:
                                                                If (invoiceid > 0) Then
                                                                    ' The payment method is the first non-deleted method
                                                                    ' whose name contains "codas", or 1 if there is
                                                                    ' none. The customer and reservation are copied from
                                                                    ' the invoice. Trim(Str(tabv)) always writes a
                                                                    ' period as the decimal separator and drops Str's
                                                                    ' leading space, so " 12.5" becomes "12.5".
                                                                    Dim qry As String = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & invoiceid & "," & Trim(Str(tabv)) & "," & "?," & "ifnull((select fldpayid from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0 limit 1),1)," & "'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & CurrentUser & "," & intTerminal & "," & "(select fldcustomerid from tblinvoice where fldinvoiceid=" & invoiceid & ")," & "(select fldreservationid from tblinvoice where fldinvoiceid=" & invoiceid & "));"
                                                                    ' The info column gets the communication and the
                                                                    ' second line's text, separated by a line break.
                                                                    CreateTextCommand(cn, qry, communication & vbCrLf & omschrijving3).Execute()
                                                                    ' Recomputes fldpayed for this invoice only: 0 while
                                                                    ' the sum of its payments is below the detail total
                                                                    ' (qty x nights x price), and 1 once the sum reaches
                                                                    ' it. Example: total 200 with payments of 150 and 50
                                                                    ' gives 1.
                                                                    qry = " update tblinvoice     set fldpayed =  CASE                           WHEN (select sum(fldsum) from tblinvoicepayment where fldinvoiceid = tblinvoice.fldinvoiceid)                               <(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where fldinvoiceid = tblinvoice.fldinvoiceid)                           THEN 0                     ELSE 1 END  where fldinvoiceid=" & invoiceid & ";"
                                                                    cn.Execute(qry)
                                                                    ' fldpayid takes last_insert_id(), the key of the
                                                                    ' tblinvoicepayment row inserted just above; the
                                                                    ' update in between inserts no row, so it still
                                                                    ' points there. No other insert may be placed
                                                                    ' between these two statements.
                                                                    qry = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,last_insert_id());"
                                                                    CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()

                                                                    ' Marks the movement as matched so that the dialog
                                                                    ' is skipped.
                                                                    isCreditcard = False
                                                                    Dim rsReservation = New Recordset()
                                                                    rsReservation.Open("select fldreservationid from tblinvoice where fldinvoiceid =" & invoiceid & ";", cn)
                                                                    If (Not rsReservation.EOF) Then
                                                                        ' SendPaymentDocument is only called when the
                                                                        ' invoice is tied to a reservation with an id above
                                                                        ' 0.
                                                                        If (rsReservation.Fields("fldreservationid").Value > 0) Then
                                                                            SendPaymentDocument(cn, rsReservation.Fields("fldreservationid").Value, invoiceid)
                                                                        End If
                                                                    End If
                                                                    rsReservation.Close()

                                                                ElseIf (reservationinfo1.StartsWith(9)) Then
                                                                    '-----reservations betaling----
                                                                    strjaar = reservationinfo1.Substring(1, 4)
                                                                    ' Reservation branch, taken when the text starts
                                                                    ' with 9: characters 1 to 4 are the year and 5 to 9
                                                                    ' the reservation number. "9202400042" gives year
                                                                    ' 2024 and reservation 42, and the text needs at
                                                                    ' least 10 characters. resstatus starts at 8.
                                                                    Dim resstatus As ResStatus = 8
                                                                    Dim payed As Decimal = 0D
                                                                    Dim totalSum As Decimal = 0D
                                                                    If (IsNumeric(strjaar)) Then
                                                                        jaar = CInt(strjaar)
                                                                        Dim strnummer As String = reservationinfo1.Substring(5, 5)
                                                                        If (IsNumeric(strnummer)) Then
                                                                            Dim reservationnummer As Integer = CInt(strnummer)

                                                                            ' Reads the reservation's status, what has been paid
                                                                            ' on it so far and its total. The total is the
                                                                            ' product lines (qty x nights x sum) plus the detail
                                                                            ' lines of every invoice tied to the reservation,
                                                                            ' rounded to 2 decimals, with ifnull turning missing
                                                                            ' parts into 0.
                                                                            rsAcc.Open("select fldreservationid,fldstatus,ifnull((select sum(fldsum) from tblinvoicepayment where fldreservationid = tblreservation.fldreservationid),0) as payed, " & " round((ifnull((select sum(fldqty*fldnights*fldsum) from tblreservationproducts where fldreservationid = tblreservation.fldreservationid),0) +ifnull((select sum(fldqty*fldnights*fldprice) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid),0)),2) as total " & " from tblreservation where fldyear = " & jaar & " and fldresnr =" & reservationnummer & ";", cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                                                                            If Not rsAcc.EOF Then
                                                                                reservationid = rsAcc.Fields("fldreservationid").Value
                                                                                resstatus = rsAcc.Fields("fldstatus").Value
                                                                                payed = rsAcc.Fields("payed").Value
                                                                                totalSum = CDec(rsAcc.Fields("total").Value)
                                                                            End If
                                                                            rsAcc.Close()
                                                                        End If
                                                                    End If
                                                                    ' If no reservation matched, reservationid stays 0,
                                                                    ' isCreditcard stays True and the movement goes to
                                                                    ' the dialog.
                                                                    If (reservationid > 0) Then
                                                                        Dim advanceInvoiceId As Long = 0
                                                                        ' CreateAdvanceInvoice runs first. The id it returns
                                                                        ' goes into the payment row, and only an id above 0
                                                                        ' is marked paid.
                                                                        advanceInvoiceId = CreateAdvanceInvoice(cn, tabv, reservationid)
                                                                        Dim qry As String = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & advanceInvoiceId & "," & Trim(Str(tabv)) & ",?,(select fldpayid from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0 limit 1),'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomer from tblreservation where fldreservationid=" & reservationid & ")," & reservationid & ");"
                                                                        CreateTextCommand(cn, qry, communication & vbCrLf & omschrijving3).Execute()

                                                                        If (advanceInvoiceId > 0) Then
                                                                            qry = "update tblinvoice set fldpayed = 1 where fldinvoiceid = " & advanceInvoiceId & ";"
                                                                            cn.Execute(qry)
                                                                        End If
                                                                        ' Status after this payment. From 8, 0, 7 or 1 it
                                                                        ' becomes 2 if still short of the total, else 4.
                                                                        ' From 2 it becomes 4 once the total is reached, and
                                                                        ' from 3 it becomes 5. Any other status is written
                                                                        ' back unchanged. Example: paid 100, this payment
                                                                        ' 50, total 200 gives 150 < 200, so 2.
                                                                        If (resstatus = 8 Or resstatus = 0 Or resstatus = 7 Or resstatus = 1) Then

                                                                            If ((payed + tabv) < totalSum) Then
                                                                                'statu = 4 >>> 2
                                                                                resstatus = 2
                                                                            Else
                                                                                resstatus = 4
                                                                            End If
                                                                        ElseIf (resstatus = 2) Then
                                                                            If ((payed + tabv) >= totalSum) Then
                                                                                resstatus = 4

                                                                            End If
                                                                        ElseIf (resstatus = 3) Then
                                                                            If ((payed + tabv) >= totalSum) Then
                                                                                resstatus = 5

                                                                            End If
                                                                        End If
                                                                        qry = "update tblreservation set fldstatus = " & resstatus & " where fldreservationid =" & reservationid & ";"
                                                                        cn.Execute(qry)

                                                                        ' As in the invoice branch, last_insert_id() still
                                                                        ' refers to the tblinvoicepayment row, because the
                                                                        ' two updates in between insert nothing.
                                                                        qry = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,last_insert_id());"
                                                                        CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                        ' SendPaymentDocument is called here even when
                                                                        ' CreateAdvanceInvoice returned 0.
                                                                        SendPaymentDocument(cn, reservationid, advanceInvoiceId)
                                                                        isCreditcard = False 'extra veiligheid om af te breken
                                                                    End If
                                                                    '--------------
                                                                End If
                                                            End If
                                                            ' Manual assignment: the dialog is prefilled with
                                                            ' the counter account, the amount, the own account,
                                                            ' both texts and the date as dd/MM/yyyy.
                                                            If (isCreditcard = True) Then
                                                                frm.NewPayement(0)
                                                                frm.txtAccount.Text = tegenRekening
                                                                ' This implicit conversion formats the amount with
                                                                ' the current culture's decimal separator, unlike
                                                                ' the Str used in the SQL.
                                                                frm.txtSUM.Text = tabv
                                                                frm.txtPaperid.Text = myAccount
                                                                frm.txtMessage1.Text = communication
                                                                frm.txtMessage2.Text = omschrijving3
                                                                frm.txtDate.Text = Format(reservationinfo, "dd/MM/yyyy")

                                                                ' On OK the target is chosen in this order: invoice,
                                                                ' then reservation, then customer. With none chosen,
                                                                ' or when the dialog is cancelled, only the bank
                                                                ' line is stored.
                                                                If (frm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                                                                    ' Same three statements as the automatic invoice
                                                                    ' branch: payment row, paid-flag recomputation, then
                                                                    ' the tblpayments row linked through
                                                                    ' last_insert_id(). After that comes the reservation
                                                                    ' lookup for SendPaymentDocument.
                                                                    If (frm.cInvoiceID > 0) Then
                                                                        Dim qry As String = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & frm.cInvoiceID & "," & Trim(Str(tabv)) & ",?,ifnull((select fldpayid from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0 limit 1),1),'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomerid from tblinvoice where fldinvoiceid=" & frm.cInvoiceID & "),(select fldreservationid from tblinvoice where fldinvoiceid=" & frm.cInvoiceID & "));"
                                                                        CreateTextCommand(cn, qry, communication & vbCrLf & omschrijving3).Execute()
                                                                        qry = " update tblinvoice     set fldpayed =  CASE                           WHEN (select sum(fldsum) from tblinvoicepayment where fldinvoiceid = tblinvoice.fldinvoiceid)                               <(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where fldinvoiceid = tblinvoice.fldinvoiceid)                           THEN 0                     ELSE 1 END  where fldinvoiceid=" & frm.cInvoiceID & ";"
                                                                        cn.Execute(qry)
                                                                        qry = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,last_insert_id());"
                                                                        CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                        Dim rsReservation = New Recordset()
                                                                        rsReservation.Open("select fldreservationid from tblinvoice where fldinvoiceid = " & frm.cInvoiceID & ";", cn)
                                                                        If (Not rsReservation.EOF) Then
                                                                            If (rsReservation.Fields("fldreservationid").Value > 0) Then
                                                                                SendPaymentDocument(cn, rsReservation.Fields("fldreservationid").Value, frm.cInvoiceID)
                                                                            End If
                                                                        End If
                                                                        rsReservation.Close()
                                                                    Else
                                                                        ' Reservation chosen: an advance invoice is created,
                                                                        ' and the payment and tblpayments rows are inserted
                                                                        ' back to back so that last_insert_id() links them.
                                                                        ' Only after that is the invoice marked paid. Unlike
                                                                        ' the automatic reservation branch, this path does
                                                                        ' not change the reservation's status.
                                                                        If (frm.cReservationID > 0) Then
                                                                            Dim invoiceid As Long = 0
                                                                            invoiceid = CreateAdvanceInvoice(cn, tabv, frm.cReservationID)
                                                                            Dim qry As String = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & invoiceid & "," & Trim(Str(tabv)) & ",?,ifnull((select fldpayid from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0 limit 1),1),'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomer from tblreservation where fldreservationid=" & frm.cReservationID & ")," & frm.cReservationID & ");"
                                                                            CreateTextCommand(cn, qry, communication & vbCrLf & omschrijving3).Execute()
                                                                            qry = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,last_insert_id());"
                                                                            CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                            If (invoiceid > 0) Then
                                                                                qry = "update tblinvoice set fldpayed = 1 where fldinvoiceid = " & invoiceid & ";"
                                                                                cn.Execute(qry)
                                                                            End If
                                                                            SendPaymentDocument(cn, frm.cReservationID, invoiceid)
                                                                        ElseIf (frm.cCustomerID > 0) Then
                                                                            ' Customer only: the payment row carries invoice 0,
                                                                            ' reservation 0 and the chosen customer id. Its info
                                                                            ' joins the two texts without a line break.
                                                                            Dim qry As String = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (0," & Trim(Str(tabv)) & ",?,ifnull((select fldpayid from tblpaymethods where fldmethod like '%codas%' and flddeleted = 0 limit 1),1),'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & CurrentUser & "," & intTerminal & "," & frm.cCustomerID & ",0);"
                                                                            CreateTextCommand(cn, qry, communication & omschrijving3).Execute()

                                                                            qry = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,last_insert_id());"
                                                                            CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                        Else
                                                                            ' Nothing chosen: the bank line is still written,
                                                                            ' with fldpayid 0, so the duplicate check skips it
                                                                            ' on the next import even though no payment was
                                                                            ' booked.
                                                                            Dim qry As String = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,0);"
                                                                            CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                        End If

                                                                    End If
                                                                Else
                                                                    ' Dialog cancelled: the same row as above, with
                                                                    ' fldpayid 0.
                                                                    Dim qry As String = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid)  values (?,?,'" & Format(reservationinfo, "yyyy-MM-dd") & "'," & Trim(Str(tabv)) & ",?,?,0);"
                                                                    CreateTextCommand(cn, qry, CStr(myAccount), TransactieReferentie, tegenRekening, communication & omschrijving3).Execute()
                                                                End If
                                                            End If

                                                        End If


                                                    End If
                                                Else
                                                    MessageBox.Show("Artikel lijn 3 klopt niet in het bestand" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                                                End If


                                            Else
                                                MessageBox.Show("Vervolg record 3 klopt niet" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                                            End If

                                        End If

                                    Else
                                        MessageBox.Show("Volgnummer 2de detail regel klopt niet in het bestand" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                                    End If
                                Else
                                    MessageBox.Show("Artikel lijn 2 klopt niet in het bestand" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                                End If
                            Else
                                MessageBox.Show("Vervolg record 2 klopt niet" & vbCrLf & "regel : " & idrow, "Waarschuwing", MessageBoxButtons.OK)
                            End If
                        End If
                    ElseIf (SoortRecord = "3") Then
                    ElseIf (SoortRecord = "4") Then
                        'einde record
                    ElseIf (SoortRecord = "0") Then
                        'begin record file
                    ElseIf (SoortRecord = "1") Then
                        ' The account sits at positions 5 to 34 and is trimmed. It applies to
                        ' every following movement until the next type "1" record. Types 0, 3, 4
                        ' and 8 are read and ignored, and type 9 ends the loop.
                        myAccount = Trim(s.Substring(5, 30))
                    ElseIf (SoortRecord = "8") Then
                        'overificatie record
                    ElseIf (SoortRecord = "9") Then
                        'einde file
                        Exit Do
                    End If
                End If
                ''initializatie
                skip = True

            Loop While (Not s Is Nothing)
            End Using
            ' Runs only after the reader has been disposed at End Using.
            mysql.Close(cn)
        End If
    End Sub

    ''' <summary>
    ''' Builds an ADO text command but does not run it. Its ? placeholders are bound by position to
    ''' the values, in the order given. Callers either Execute it or hand it to Recordset.Open,
    ''' which then uses the command's connection.
    ''' </summary>
    Private Function CreateTextCommand(ByVal cn As Connection, ByVal sql As String, ByVal ParamArray values() As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandType = CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each value As String In values
            ' Nothing becomes an empty string, so every placeholder still gets a value.
            Dim text As String = If(value, "")
            ' Each value becomes an input adVarWChar parameter. Its size is the text length, but
            ' at least 1, so an empty value still has a positive size.
            cmd.Parameters.Append(cmd.CreateParameter("", DataTypeEnum.adVarWChar, ParameterDirectionEnum.adParamInput, Math.Max(1, text.Length), text))
        Next
        Return cmd
    End Function

End Class
