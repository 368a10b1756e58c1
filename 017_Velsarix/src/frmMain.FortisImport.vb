' Imports a semicolon-separated bank statement file into the booking database and matches each
' incoming amount to an invoice or reservation. Each data line is first checked against
' tblpayments by account and paper id. The code then pulls a reference out of the detail text and
' looks it up as an invoice year plus number, or as a reservation year plus number after a leading
' 9. Matched amounts become tblinvoicepayment rows linked to a tblpayments row, and a payment
' document is sent when a reservation is involved. Unmatched lines are shown in a reused payment
' dialog so a user can pick an invoice, reservation or customer. Every line that passes the
' duplicate check ends up in tblpayments, with one exception: a reference that starts with 9 but
' matches no reservation.
Imports JalveRix.clGlobal
Imports System.Windows.Forms
Imports System.IO

Imports C1.C1Pdf
Imports C1.Win.C1FlexGrid

Imports JalveRix
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the whole import for one chosen file. A single payment form and a single database
    ''' connection are reused for every line. The form is disposed only after the loop, and the
    ''' connection is closed after both the normal and the failing path.
    ''' </summary>
    Private Sub FortisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FortisToolStripMenuItem.Click
        Dim ss As String
        ' Created once, before any file is read, so every unmatched line reuses the same dialog.
        ' NewPayement(0) at the Done label resets it before each use.
        Dim paymentForm As New DraveZa.frmCreatePayment
        ' The flag is set and the navigation, ID and save-account controls are hidden so the form
        ' acts as a picker for one imported line instead of a record browser.
        paymentForm.fortis = True
        paymentForm.ToolStripLabel1.Visible = False
        paymentForm.txtID.Visible = False
        paymentForm.btFirst.Visible = False
        paymentForm.btPrevious.Visible = False
        paymentForm.btNext.Visible = False
        paymentForm.btLast.Visible = False
        paymentForm.Label11.Visible = False
        paymentForm.txtCustomerAccount.Visible = False
        paymentForm.ckhSaveAccount.Visible = False

        ss = ""
        ' In VIRTUAL mode the path comes from CM.VirtualUpload instead of a file dialog. An empty
        ' result from either source skips the import entirely.
        If (VIRTUAL) Then
            ss = CM.VirtualUpload

        Else
            Dim [of] As New OpenFileDialog
            [of].Filter = "*.csv bestand|*.csv"
            ' Cancelling the dialog leaves ss empty, so nothing is opened and only the form is
            ' disposed.
            If [of].ShowDialog(Me) = Windows.Forms.DialogResult.OK Then ss = [of].FileName
        End If
        If ss <> "" Then
            Dim reader As StreamReader
            reader = My.Computer.FileSystem.OpenTextFileReader(ss)
            Dim line As String
            Dim first As Boolean
            line = ""
            ' first stays False during the first pass and is set True at the end of every pass, so
            ' the first line of the file is always skipped as a header.
            first = False
            Dim mydbpool As ADODB.Connection
            ' One connection carries every query and statement of the import, including the
            ' lookups inside the per-line branches.
            mydbpool = mysql.open("", "", "", "", True)

            Try
                ' ReadLine returns Nothing at end of file. The body checks for that before
                ' splitting, and the loop condition then ends the loop.
                Do
                    line = reader.ReadLine()
                    ' A line with fewer than eight fields, or a date without two slashes, raises
                    ' an index error. The outer Catch handles it, which stops the rest of the
                    ' file; rows already written stay in place.
                    If first And Not IsNothing(line) Then
                        Dim data() As String
                        ' Field use in this method: 0 paper id, 1 date, 3 amount, 5 counterparty,
                        ' 6 detail text, 7 account.
                        data = Split(line, ";")
                        Dim paperid() As String
                        paperid = Split(data(0), "-")
                        Dim mydate() As String
                        mydate = Split(data(1), "/")
                        Dim jjjjmmdd As String
                        ' Reorders a DD/MM/YYYY field into the YYYY-MM-DD text used in every
                        ' insert below.
                        jjjjmmdd = mydate(2) & "-" & mydate(1) & "-" & mydate(0)

                        ' Only paper ids that contain a dash with something after the first dash
                        ' are processed. Other lines are skipped without writing anything.
                        If paperid.Length > 1 Then
                            If paperid(1) <> "" Then
                                Dim rs As New ADODB.Recordset
                                Dim found As Boolean
                                found = False
                                ' Checks for a line already imported, keyed on account plus full
                                ' paper id. Importing the same file twice therefore books each
                                ' payment only once.
                                rs.Open("select * from tblpayments where fldaccount = '" & data(7).Replace("\", "\\").Replace("'", "\'") & "' and fldid = '" & data(0).Replace("\", "\\").Replace("'", "\'") & "';", mydbpool, 0, 1)
                                If Not rs.EOF Then found = True
                                rs.Close()
                                If Not found Then
                                    Dim sum As Decimal
                                    Dim s1 As String
                                    ' CDec parses the amount with the current culture and is used
                                    ' only for the sign test. The SQL statements use the raw field
                                    ' with commas turned into dots, so "12,50" is written as
                                    ' 12.50.
                                    sum = CDec(data(3))
                                    ' Negative amounts skip all matching and are only logged in
                                    ' tblpayments, in the Else branch further down.
                                    If sum >= 0 Then
                                        Dim message As String
                                        message = ""
                                        ' Any exception from Mid or Substring is swallowed here
                                        ' and leaves message empty. For example, a closing marker
                                        ' found before the opening one gives Mid a negative
                                        ' length. The exception also skips the fallback below, so
                                        ' the 12-digit scan is tried next.
                                        Try
                                            Dim i1 As Integer
                                            Dim i2 As Integer
                                            Dim search1 As String
                                            Dim search2 As String
                                            search1 = "MEDEDELING : "
                                            ' The leading space is part of the marker, so i2
                                            ' points at the space just before the word and the
                                            ' extracted text needs no trailing trim for it.
                                            search2 = " BANKREFERENTIE" 'no space on the end!!
                                            i1 = data(6).IndexOf(search1)
                                            i2 = data(6).IndexOf(search2)
                                            If i1 > -1 AndAlso i2 > -1 Then
                                                ' Mid is 1-based, hence the +1. With the opening
                                                ' marker at index 3 (13 characters), text starts at
                                                ' 0-based index 16, and the length i2-3-13 covers
                                                ' exactly the characters between the two markers.
                                                message = Trim(Mid(data(6), i1 + search1.Length + 1, i2 - i1 - search1.Length))
                                            End If
                                            If message.Length = 0 Then
                                                If i1 > -1 Then
                                                    ' Without a closing marker, or with only blanks
                                                    ' between the markers, everything after the opening
                                                    ' marker is taken.
                                                    message = data(6).Substring(i1 + search1.Length)
                                                End If
                                            End If
                                        Catch ex As Exception

                                        End Try

                                        ' Last resort: the first space-separated token of exactly
                                        ' 12 characters that IsNumeric accepts becomes the
                                        ' reference.
                                        If (message.Length = 0) Then

                                            Dim a2() As String
                                            a2 = data(6).Split(" "c)
                                            For index = 0 To a2.Length - 1
                                                If (a2(index).Length = 12) Then
                                                    If IsNumeric(a2(index)) Then
                                                        message = a2(index)
                                                        Exit For
                                                    End If
                                                End If
                                            Next
                                        End If
                                        If (message <> "") Then
                                            ' Removes separator characters so a formatted
                                            ' reference collapses to its digits before the year
                                            ' and number are split off.
                                            message = message.Replace("*", "").Replace("+", "").Replace("/", "").Replace("\", "").Replace("-", "")
                                            Dim invoice As Object = 0 'invoiceid


                                            ' Math.Min keeps this safe for references shorter than
                                            ' four characters; such a short reference then fails
                                            ' the length checks below.
                                            Dim syear As String = message.Substring(0, Math.Min(4, message.Length))

                                            Dim i3 As Object = 0
                                            If (IsNumeric(syear)) Then
                                                i3 = CInt(syear)
                                                ' First search: the leading four digits must be a
                                                ' year from 2020 up to 2049, and more than ten
                                                ' characters are needed, because six characters
                                                ' after the year are read next.
                                                If i3 >= 2020 And i3 < 2050 Then 'invoice from 2020 - 2049
                                                    If message.Length > 10 Then
                                                        ' Takes characters 4 to 9 as the invoice number. For
                                                        ' "202300001234" this gives year 2023 and "000012",
                                                        ' so invoice number 12.
                                                        Dim smonth As String = message.Substring(4, 6)
                                                        Dim i4 As Integer = 0
                                                        If (IsNumeric(smonth)) Then i4 = smonth
                                                        ' A zero or non-numeric six-character slice skips
                                                        ' the first search and leaves invoice at 0.
                                                        If (i4 > 0) Then

                                                            'first search
                                                            rs.Open("select fldinvoiceid from tblinvoice where fldinvoiceyear = " & i3 & " and fldinvoicenumber = " & i4 & ";", mydbpool, 0, 3)
                                                            If Not rs.EOF Then
                                                                invoice = rs.Fields("fldinvoiceid").Value
                                                            End If
                                                            rs.Close()
                                                        End If
                                                    End If
                                                End If
                                            End If


                                            ' Second search when the first found nothing: the year
                                            ' is still the first four characters, but the number
                                            ' is the whole rest. For "202300001234" that is year
                                            ' 2023 and number 1234.
                                            If invoice = 0 Then
                                                If (message.Length > 5) Then
                                                    Dim s() As String = {"a", "a"}
                                                    s(0) = message.Substring(0, 4) ' year
                                                    s(1) = message.Substring(4)
                                                    If (s.Length > 1) Then
                                                        ' Both parts must be numeric because they are placed
                                                        ' unquoted into the query.
                                                        If IsNumeric(s(0)) And IsNumeric(s(1)) Then
                                                            'first search

                                                            rs.Open("select fldinvoiceid from tblinvoice where fldinvoiceyear = " & s(0) & " and fldinvoicenumber = " & s(1) & ";", mydbpool, 0, 3)
                                                            If Not rs.EOF Then
                                                                invoice = rs.Fields("fldinvoiceid").Value
                                                            End If
                                                            rs.Close()
                                                        End If
                                                    End If
                                                End If
                                            End If

                                            ' invoice is an Object holding either 0 or the
                                            ' database id, so these comparisons are late-bound
                                            ' numeric comparisons.
                                            If invoice > 0 Then
                                                ' Books the amount against the invoice. The method
                                                ' id is the first non-deleted method whose name
                                                ' contains fortis, or 1 when there is none. Customer
                                                ' and reservation are copied from the invoice by
                                                ' subqueries.
                                                s1 = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & invoice & "," & CType(data(3), String).Replace(",", ".") & "," & "'" & data(6).Replace("\", "\\").Replace("'", "\'") & "',ifnull((select fldpayid from tblpaymethods where fldmethod like '%fortis%' and flddeleted = 0 limit 1),1),'" & jjjjmmdd & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomerid from tblinvoice where fldinvoiceid=" & invoice & "),(select fldreservationid from tblinvoice where fldinvoiceid=" & invoice & "));"
                                                mydbpool.Execute(s1)
                                                ' Recomputes the paid flag for this invoice: 1 when
                                                ' all its payments reach the total of qty times
                                                ' nights times price, otherwise 0. If a sum is NULL,
                                                ' the comparison is not true and the ELSE sets 1.
                                                s1 = " update tblinvoice     set fldpayed =  CASE " & _
                                                "                          WHEN (select sum(fldsum) from tblinvoicepayment where fldinvoiceid = tblinvoice.fldinvoiceid)" & _
                                                "                              <(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where fldinvoiceid = tblinvoice.fldinvoiceid)" & _
                                                "                          THEN 0 " & _
                                                "                    ELSE 1 END  where fldinvoiceid=" & invoice & ";"
                                                mydbpool.Execute(s1)
                                                ' last_insert_id() ties this tblpayments row to the
                                                ' tblinvoicepayment row inserted two statements
                                                ' earlier. In MySQL the UPDATE between them does not
                                                ' change that value, but any other insert placed in
                                                ' between would.
                                                s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                                                    " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                                                               data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                                                             "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',last_insert_id());"
                                                mydbpool.Execute(s1)
                                                'send paydocument
                                                Dim rs1 As New ADODB.Recordset
                                                ' A payment document is sent only when the paid
                                                ' invoice belongs to a reservation, that is, when
                                                ' its reservation id is above zero.
                                                rs1.Open("select fldreservationid from tblinvoice where fldinvoiceid = " & invoice & ";", mydbpool, 0, 1)
                                                If Not rs1.EOF Then
                                                    If rs1.Fields("fldreservationid").Value > 0 Then
                                                        SendPaymentDocument(mydbpool, rs1.Fields("fldreservationid").Value, invoice)
                                                    End If

                                                End If
                                                rs1.Close()

                                            Else

                                                ' StartsWith(9) compares against the text "9". A
                                                ' reservation reference is 9, a four-digit year and
                                                ' a five-digit number: "9202300042" gives year 2023
                                                ' and reservation number 42.
                                                If message.StartsWith(9) AndAlso message.Length >= 10 Then
                                                    Dim reservation As Integer = 0
                                                    syear = message.Substring(1, 4)
                                                    If IsNumeric(syear) Then
                                                        i3 = CInt(syear)
                                                        Dim sres As String = message.Substring(5, 5)
                                                        If (IsNumeric(sres)) Then
                                                            Dim i5 As Integer = sres
                                                            ' The year is not range-checked here. Any numeric
                                                            ' four characters are used for the lookup.
                                                            rs.Open("select fldreservationid from tblreservation where fldyear = " & i3 & " and fldresnr =" & i5 & ";", mydbpool, 0, 3)
                                                            If Not rs.EOF Then
                                                                reservation = rs.Fields("fldreservationid").Value
                                                            End If
                                                            rs.Close()
                                                        End If

                                                    End If
                                                    ' When no reservation matches, nothing is written
                                                    ' for this line, not even in tblpayments. A later
                                                    ' import therefore finds it again as new.
                                                    If reservation > 0 Then
                                                        ' The invoice id is 0 and the customer is taken from
                                                        ' the reservation. The method id subquery has no
                                                        ' ifnull fallback here.
                                                        s1 = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (0," & CType(data(3), String).Replace(",", ".") & ",'" & data(6).Replace("\", "\\").Replace("'", "\'") & "',(select fldpayid from tblpaymethods where fldmethod like '%fortis%' and flddeleted = 0 limit 1),'" & jjjjmmdd & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomer from tblreservation where fldreservationid=" & reservation & ")," & reservation & ");"

                                                        mydbpool.Execute(s1)
                                                        s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                           data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                         "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',last_insert_id());"
                                                        mydbpool.Execute(s1)
                                                        'send paydocument
                                                        SendPaymentDocument(mydbpool, reservation, 0)
                                                    End If

                                                Else
                                                    'ask if known customer
Done:

                                                    ' Reached directly for references that fit neither
                                                    ' pattern, and by GoTo Done when no reference could
                                                    ' be extracted. The dialog is prefilled with the raw
                                                    ' line values and the extracted reference.
                                                    paymentForm.NewPayement(0)
                                                    paymentForm.txtAccount.Text = data(5)
                                                    paymentForm.txtSUM.Text = data(3)
                                                    paymentForm.txtPaperid.Text = data(0)
                                                    paymentForm.txtMessage1.Text = message
                                                    paymentForm.txtMessage2.Text = data(6)
                                                    paymentForm.txtDate.Text = data(1)
                                                    ' The result is checked in order: chosen invoice,
                                                    ' then reservation, then customer. The first id
                                                    ' above zero decides which booking is made.
                                                    If paymentForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                                                        If paymentForm.cInvoiceID > 0 Then
                                                            ' Same invoice booking as the automatic path, but
                                                            ' with the invoice chosen in the dialog.
                                                            s1 = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (" & paymentForm.cInvoiceID & "," & CType(data(3), String).Replace(",", ".") & "," & "'" & data(6).Replace("\", "\\").Replace("'", "\'") & "',ifnull((select fldpayid from tblpaymethods where fldmethod like '%fortis%' and flddeleted = 0 limit 1),1),'" & jjjjmmdd & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomerid from tblinvoice where fldinvoiceid=" & paymentForm.cInvoiceID & "),(select fldreservationid from tblinvoice where fldinvoiceid=" & paymentForm.cInvoiceID & "));"
                                                            mydbpool.Execute(s1)
                                                            ' Same paid-flag recalculation as above, so manual
                                                            ' bookings also mark invoices paid once the total is
                                                            ' reached.
                                                            s1 = " update tblinvoice     set fldpayed =  CASE " & _
                                                            "                          WHEN (select sum(fldsum) from tblinvoicepayment where fldinvoiceid = tblinvoice.fldinvoiceid)" & _
                                                            "                              <(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where fldinvoiceid = tblinvoice.fldinvoiceid)" & _
                                                            "                          THEN 0 " & _
                                                            "                    ELSE 1 END  where fldinvoiceid=" & paymentForm.cInvoiceID & ";"
                                                            mydbpool.Execute(s1)
                                                            ' last_insert_id() again refers to the
                                                            ' tblinvoicepayment row just inserted for the chosen
                                                            ' invoice.
                                                            s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                        " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                                   data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                                 "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',last_insert_id());"
                                                            mydbpool.Execute(s1)
                                                            'send paydocument
                                                            Dim rs1 As New ADODB.Recordset
                                                            ' As in the automatic path, a document is sent only
                                                            ' when the chosen invoice has a reservation.
                                                            rs1.Open("select fldreservationid from tblinvoice where fldinvoiceid = " & paymentForm.cInvoiceID & ";", mydbpool, 0, 1)
                                                            If Not rs1.EOF Then
                                                                If rs1.Fields("fldreservationid").Value > 0 Then
                                                                    SendPaymentDocument(mydbpool, rs1.Fields("fldreservationid").Value, paymentForm.cInvoiceID)
                                                                End If

                                                            End If
                                                            rs1.Close()
                                                        Else


                                                            If paymentForm.cReservationID > 0 Then
                                                                ' A payment for the chosen reservation without an
                                                                ' invoice, with the customer taken from the
                                                                ' reservation.
                                                                s1 = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (0," & CType(data(3), String).Replace(",", ".") & ",'" & data(6).Replace("\", "\\").Replace("'", "\'") & "',ifnull((select fldpayid from tblpaymethods where fldmethod like '%fortis%' and flddeleted = 0 limit 1),1),'" & jjjjmmdd & "'," & CurrentUser & "," & intTerminal & ",(select fldcustomer from tblreservation where fldreservationid=" & paymentForm.cReservationID & ")," & paymentForm.cReservationID & ");"
                                                                mydbpool.Execute(s1)
                                                                s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                           data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                         "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',last_insert_id());"
                                                                ' This insert links to the reservation payment row
                                                                ' inserted just before it.
                                                                mydbpool.Execute(s1)
                                                                'send paydocument
                                                                SendPaymentDocument(mydbpool, paymentForm.cReservationID, 0)
                                                            Else


                                                                If paymentForm.cCustomerID > 0 Then
                                                                    ' Customer-only payment: both invoice id and
                                                                    ' reservation id are 0, and no payment document is
                                                                    ' sent.
                                                                    s1 = "insert into tblinvoicepayment (fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid) values (0," & CType(data(3), String).Replace(",", ".") & ",'" & data(6).Replace("\", "\\").Replace("'", "\'") & "',ifnull((select fldpayid from tblpaymethods where fldmethod like '%fortis%' and flddeleted = 0 limit 1),1),'" & jjjjmmdd & "'," & CurrentUser & "," & intTerminal & "," & paymentForm.cCustomerID & ",0);"
                                                                    mydbpool.Execute(s1)
                                                                    s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                    " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                               data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                             "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',last_insert_id());"
                                                                    mydbpool.Execute(s1)

                                                                Else


                                                                    ' OK without any chosen target still records the
                                                                    ' line, with fldpayid 0, so the duplicate check
                                                                    ' skips it on later imports.
                                                                    s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                           data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                         "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',0);"
                                                                    mydbpool.Execute(s1)
                                                                End If
                                                            End If

                                                        End If
                                                    Else
                                                        ' A cancelled dialog also records the line with
                                                        ' fldpayid 0. After that, the line is never offered
                                                        ' again by a reimport.
                                                        s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                           data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                         "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',0);"
                                                        mydbpool.Execute(s1)
                                                    End If



                                                End If

                                            End If
                                        Else
                                            ' An empty reference jumps to the Done label inside
                                            ' the manual branch and skips both invoice searches
                                            ' and the reservation pattern.
                                            GoTo Done
                                        End If


                                    Else
                                        ' Negative amounts are stored only here, with -255 in
                                        ' place of a linked payment id.
                                        s1 = " insert into tblpayments (fldaccount,fldid,flddate,fldamount,fldcounterparty,flddetail,fldpayid) " & _
                " values ('" & data(7).Replace("\", "\\").Replace("'", "\'") & "','" & data(0).Replace("\", "\\").Replace("'", "\'") & "','" & jjjjmmdd & "'," & _
                           data(3).Replace(",", ".") & ",'" & data(5).Replace("\", "\\").Replace("'", "\'") & _
                         "','" & data(6).Replace("\", "\\").Replace("'", "\'") & "',-255);"
                                        mydbpool.Execute(s1)
                                    End If

                                End If

                            End If
                        End If

                    End If
                    ' Set after the first pass's body has been skipped, which is what drops the
                    ' header line.
                    first = True
                Loop Until line Is Nothing
                ' Reached only when the whole file was read; the completion message confirms this
                ' to the user.
                reader.Close()
                MessageBox.Show("Import van de betalingen is beëindigd", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                ' Any error from parsing or SQL ends the import at the current line. The reader is
                ' closed and the exception text is shown.
                reader.Close()
                MessageBox.Show(ex.Message, "waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try

            ' Runs after both the normal and the error path, because the Catch does not rethrow.
            mysql.Close(mydbpool)
        End If
        ' Disposed only here, because the same form instance served every line of the file.
        paymentForm.Dispose()

    End Sub

End Class
