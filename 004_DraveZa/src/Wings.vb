' Builds a Wings accounting text export from the database through ADODB: WingsExportALL opens one
' connection, passes it to ExportCustomers and then ExportInvoices, joins their [YCustomer] and
' [YBooking] sections and writes them to one file. Customer IDs in both sections go through
' setCustomerID, so a booking's account ID matches the exported customer record. ExportInvoices
' only takes invoices whose fldaccounting is 0 and sets it to 1 for those it wrote, so a later run
' for the same period skips them. Both exports drive the shared progress bar on mainform.
Imports ADODB
Imports JalveRix.clGlobal

Public Class Wings
    ''' <summary>
    ''' Opens and closes the connection and reports every caught exception; errors are handled here
    ''' rather than rethrown, so each export returns whatever text it had built before the failure.
    ''' </summary>
    Private mysql As JalveRix.clMySQL = New JalveRix.clMySQL()
    ''' <summary>
    ''' Adds 50000000 to the database ID unless ST1(236) is True, then returns the sum as text, e.g.
    ''' ID 123 becomes "50000123", or "123" when the setting is True.
    ''' </summary>
    Private Function setCustomerID(ByVal lcustomerid As Long) As String
        Dim x As Integer
        x = 0
        If ST1(236) = False Then
            x = 50000000
        End If
        Return x + lcustomerid

    End Function
    ''' <summary>
    ''' Writes the [YCustomer] and [YBooking] sections for the year and month (0 = all months)
    ''' chosen in frmExportWings into one file in the Wings export location of the settings
    ''' (ST3(130)), named after the year and month, and returns its path.
    ''' </summary>
    Public Function WingsExportALL(ByVal lyear As Integer, ByVal lMonth As Integer, Optional ByVal lAll As Boolean = False) As String
        Dim lFile As String = ""
        Try
            ' The folder is made first: ExportInvoices marks the invoices as exported.
            IO.Directory.CreateDirectory(ST3(130))
            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            ' The customers section must come before the bookings section in the file; lAll only
            ' widens the customer list and has no effect on which invoices are exported.
            Dim lText As String = ExportCustomers(dbconn, lyear, lAll) & ExportInvoices(dbconn, lyear, lMonth)
            mysql.Close(dbconn)
            ' The month is padded to two digits, so month 3 gives a name ending in "03.txt" and
            ' the all-months case ends in "00.txt".
            lFile = IO.Path.Combine(ST3(130), "Wings" & lyear & Format(lMonth, "00") & ".txt")
            IO.File.WriteAllText(lFile, lText, System.Text.Encoding.Default)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message(), ex.ToString)
        End Try
        ' Stays empty when an exception occurs before the file name is set, which tells the caller
        ' that no file was written.
        Return lFile
    End Function
    Private Function ExportCustomers(ByVal dbconn As Connection, ByVal lyear As Integer, Optional ByVal lAll As Boolean = False) As String
        Dim retstr As String
        Dim sqlstr As String
        Dim rs As Recordset
        Dim buf As String
        Dim lStr As String

        retstr = "[YCustomer]" & vbCrLf
        sqlstr = ""

        Try
            ' Takes every non-deleted customer with only its contact of fldindex 0; the left join
            ' keeps customers without such a contact, whose contact fields then come back as null.
            sqlstr = " SELECT tblcustomerids.fldcustomerid, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1, tblcustomercontacts.fldadress, tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as country,(select fldiso from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as iso, tblcustomercontacts.fldstate, tblcustomerids.fldTVA,tblcustomerids.fldextra1 from tblcustomerids left join tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where tblcustomerids.flddeleted = 0 "
            If lAll = False Then
                ' Without lAll, only customers that have at least one invoice in the chosen year
                ' are written, across all months of that year.
                sqlstr = sqlstr & " and tblcustomerids.fldcustomerid in (select fldcustomerid from tblinvoice where fldinvoiceyear = " & lyear & ")"
            End If
            sqlstr = sqlstr & ";"
            rs = New ADODB.Recordset
            rs.Open(sqlstr, dbconn)
            ' The extra step keeps the maximum above zero even when the recordset is empty.
            mainform.pbmain.maximum = rs.RecordCount + 1
            mainform.pbmain.value = 0
            While rs.EOF = False
                mainform.pbmain.value += 1
                buf = "Action=0" & vbCrLf
                buf = buf & "CustomerID=" & setCustomerID(rs.Fields("fldcustomerid").Value) & vbCrLf
                buf = buf + "Name1=" & rs.Fields("fldname").Value & " " & rs.Fields("fldfirstname1").Value & vbCrLf
                lStr = ""
                ' Appending "" turns a null field into an empty string, so the optional keys below
                ' are left out rather than written with no value.
                lStr = rs.Fields("fldadress").Value & ""
                If lStr.Length > 0 Then
                    buf = buf + "Address1=" & lStr & vbCrLf
                End If
                lStr = rs.Fields("fldstate").Value & ""
                If lStr.Length > 0 Then
                    buf = buf + "Address2=" & lStr & vbCrLf
                End If
                buf = buf + "CountryID=" & rs.Fields("country").Value & vbCrLf
                buf = buf + "CountryISO2=" & rs.Fields("iso").Value & vbCrLf
                lStr = rs.Fields("fldzipcode").Value & ""
                If lStr.Length > 0 Then
                    buf = buf + "PostCode=" & lStr & vbCrLf
                End If
                lStr = rs.Fields("fldcity").Value & ""
                If lStr.Length > 0 Then
                    buf = buf + "PlaceName=" & lStr & vbCrLf
                End If
                lStr = rs.Fields("fldtva").Value
                If lStr.Length > 0 Then
                    buf = buf + "VatNumber=" & lStr & vbCrLf
                End If
                buf = buf + "CurrencyID=" & "EUR" & vbCrLf
                lStr = rs.Fields("fldextra1").Value
                If lStr.Length > 0 Then
                    buf = buf + "Memo=" & lStr & vbCrLf
                End If
                ' Each customer record starts with Action=0 and is closed by this Send line.
                buf = buf & "Send" & vbCrLf
                retstr = retstr & buf
                rs.MoveNext()
            End While
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message(), ex.ToString)
        End Try
        Return retstr
    End Function
    Private Function ExportInvoices(ByVal dbconn As Connection, ByVal lyear As Integer, Optional ByVal lMonth As Integer = 0) As String
        Dim retstr As String
        Dim sqlstr As String
        Dim rs As Recordset = Nothing
        Dim rs2 As Recordset = Nothing
        Dim lIds As String = ""
        Dim buf, buf2 As String
        Dim lStr As String
        Dim lRun As String
        Dim ltva, ldays As Integer
        Dim total, lqty, lamount, lbase, lvat As Double
        Dim lvatstr As String
        Dim lstart, lend As Date

        retstr = "[YBooking]" & vbCrLf
        sqlstr = ""

        Try
            ' The total column adds nights × quantity × price over lines with a positive product
            ' ID and falls back to 0 when an invoice has no such lines.
            sqlstr = "select tblinvoice.*,(select coalesce(sum(fldnights*fldqty*fldprice),0) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and fldproductid > 0) as total,fldref1,fldref2 from tblinvoice where fldinvoiceyear = " & lyear & " and fldaccounting = 0"
            If lMonth > 0 Then
                lstart = DateSerial(lyear, lMonth, 1)
                ' The range is half-open, from the first day of the month up to the first day of
                ' the next; for month 12, AddMonths moves the end into January of the following
                ' year.
                lend = lstart.AddMonths(1)
                sqlstr = sqlstr & " and fldinvoicedate >= '" & Format(lstart, "yyyy-MM-dd") & "' and fldinvoicedate < '" & Format(lend, "yyyy-MM-dd") & "' "
            End If
            sqlstr = sqlstr & " ORDER BY fldinvoiceid;"

            rs = New ADODB.Recordset
            rs.Open(sqlstr, dbconn)
            mainform.pbmain.maximum = rs.RecordCount + 1
            mainform.pbmain.value = 0
            While rs.EOF = False
                mainform.pbmain.value += 1
                buf = "Action=1" & vbCrLf
                buf = buf + "BookCode=" & ST3(129) & vbCrLf
                lRun = ""
                lRun = "000000" & rs.Fields("fldinvoicenumber").Value
                ' Pads the invoice number to six digits, e.g. 42 becomes "000042"; longer numbers
                ' keep only their last six digits.
                lRun = Microsoft.VisualBasic.Right(lRun, 6)
                buf = buf + "Runningnumber=" & lRun & vbCrLf
                buf = buf + "OpDate=" & Format(rs.Fields("fldinvoicedate").Value, "yyyyMMdd") & vbCrLf
                buf = buf + "HdrCurrencyID=" & "EUR" & vbCrLf
                ' A zero or positive total is written as document sort 1, a negative total as 2.
                If rs.Fields("total").Value >= 0 Then
                    buf = buf + "DocumentSort=" & "1" & vbCrLf
                Else
                    buf = buf + "DocumentSort=" & "2" & vbCrLf
                End If
                buf = buf & "SendHeader" & vbCrLf
                buf = buf & "AccountType=2" & vbCrLf
                buf = buf + "Accountid=" & setCustomerID(rs.Fields("fldcustomerid").Value) & vbCrLf

                lStr = Trim(rs.Fields("fldref1").Value & " / " & rs.Fields("fldref2").Value)
                ' When both references are empty the trimmed text is just "/", and no Comment line
                ' is written.
                If lStr.Length > 0 AndAlso lStr <> "/" Then
                    buf = buf & "Comment=" & lStr & vbCrLf
                End If

                ' Str always uses a period as decimal separator and puts a leading space before
                ' non-negative numbers, which Trim removes.
                buf = buf + "LineAmountHC=" & Trim(Str(rs.Fields("total").Value)) & vbCrLf
                buf = buf + "LineAmountDC=" & Trim(Str(rs.Fields("total").Value)) & vbCrLf
                buf = buf & "SendDetail" & vbCrLf
                sqlstr = "select * from tblinvoicedetail where fldinvoiceid = " & rs.Fields("fldinvoiceid").Value & " and fldproductid <> 0;"
                rs2 = New ADODB.Recordset
                rs2.Open(sqlstr, dbconn)
                While rs2.EOF = False
                    buf2 = "AccountType=1" & vbCrLf
                    buf2 = buf2 + "AccountID=" & rs2.Fields("fldaccount").Value & vbCrLf
                    ldays = rs2.Fields("fldnights").Value
                    lqty = rs2.Fields("fldqty").Value
                    lamount = rs2.Fields("fldprice").Value
                    total = ldays * lqty * lamount
                    ' Detail lines carry the opposite sign of the header amount, so a header of
                    ' 100 is matched by lines adding up to -100.
                    total = total * -1
                    buf2 = buf2 + "LineAmountHC=" & Trim(Str(total)) & vbCrLf
                    buf2 = buf2 + "LineAmountDC=" & Trim(Str(total)) & vbCrLf
                    ltva = TVA(rs2.Fields("fldtva").Value)
                    ' The line amount is treated as VAT-inclusive: -121 at rate 21 gives a base of
                    ' -100 and VAT of -21, each rounded to cents.
                    lbase = Math.Round(total / (1 + (ltva / 100)), 2)
                    buf2 = buf2 + "BaseAmountDC=" & Trim(Str(lbase)) & vbCrLf
                    lvat = Math.Round(total - lbase, 2)
                    ' Rounding leftovers below one cent are written as a plain 0.
                    If lvat < 0.01 And lvat > -0.01 Then
                        buf2 = buf2 + "VatAmountDC=" & 0.0 & vbCrLf
                    Else
                        buf2 = buf2 + "VatAmountDC=" & Trim(Str(lvat)) & vbCrLf
                    End If
                    buf2 = buf2 & "VatCodeType=2" & vbCrLf
                    lvatstr = "21"
                    lvatstr = Trim(Str(ltva))
                    ' Rates 0, 6 and 1 are padded to two-digit codes; any other rate, such as 21
                    ' or 12, is written unchanged.
                    If lvatstr = "0" Then
                        lvatstr = "00"
                    ElseIf lvatstr = "6" Then
                        lvatstr = "06"
                    ElseIf lvatstr = "1" Then
                        lvatstr = "01"
                    End If
                    buf2 = buf2 + "VATCode=" & lvatstr & vbCrLf
                    buf2 = buf2 & "Senddetail" & vbCrLf
                    buf = buf & buf2
                    rs2.MoveNext()
                End While
                rs2.Close()
                buf = buf & "SendBooking" & vbCrLf
                buf = buf & "SendBatch" & vbCrLf
                retstr = retstr & buf
                ' Collects the exported invoice IDs with a leading comma, which is trimmed off
                ' when they are put into the update.
                lIds = lIds & "," & rs.Fields("fldinvoiceid").Value
                rs.MoveNext()
            End While
            rs.Close()
            ' Only the invoices written above are marked, and the same year and month conditions
            ' are repeated, so rows added or changed during the export are not touched.
            sqlstr = "update tblinvoice set fldaccounting = 1 where fldinvoiceyear = " & lyear & " and fldaccounting = 0 and fldinvoiceid in (" & lIds.TrimStart(","c) & ")"

            If lMonth > 0 Then
                lstart = DateSerial(lyear, lMonth, 1)
                lend = lstart.AddMonths(1)
                sqlstr = sqlstr & " and fldinvoicedate >= '" & Format(lstart, "yyyy-MM-dd") & "' and fldinvoicedate < '" & Format(lend, "yyyy-MM-dd") & "' "
            End If
            sqlstr = sqlstr & ";"
            ' With no exported invoices the IN list would be empty, so the update is skipped; an
            ' error before this point leaves every invoice unmarked for the next run.
            If lIds.Length > 0 Then dbconn.Execute(sqlstr)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message(), ex.ToString)
        Finally
            ' Closes whichever recordset an exception left open; after a normal run both are
            ' already closed.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If rs2 IsNot Nothing AndAlso rs2.State <> ObjectStateEnum.adStateClosed Then rs2.Close()
        End Try
        Return retstr
    End Function
End Class
