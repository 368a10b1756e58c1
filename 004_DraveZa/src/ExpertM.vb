' Builds fixed-width text exports of customers, invoices and payments from database tables read
' through ADODB recordsets, and marks exported invoices and payments in the database once their
' files are saved. ExportCustomers reads recently invoiced customers 250 at a time into one file.
' ExportInvoices writes a header file, a booking file and, when ST1(98) is set, an analytic file,
' and then flags the invoices. ExportPaymentExpertM writes two payment files and then flags the
' payments. Each public method gets its target from a folder dialog or from tmpfile, advances
' Mainform.pbmain while it loops, and resets the bar in Finally. CreateExpertID assigns and stores
' a new customer number when one is needed, and fctFilterChar blanks awkward characters in free
' text before the text is padded into fixed columns.
Imports JalveRix
Imports ADODB

Public Class ExpertM

    ''' <summary>
    ''' Used by the three exports and by CreateExpertID to open and close connections, and to
    ''' receive each exception those methods catch.
    ''' </summary>
    Dim mysql As New clMySQL
    Dim CM As New clCommon

    ''' <summary>
    ''' With tmpfile empty, the user picks a folder and the output is klanten.txt inside it;
    ''' otherwise tmpfile is used as the complete output path. Only customers that are not deleted,
    ''' have an ID above 0 and have an invoice dated after the day two years before today are read,
    ''' with one fixed-width line written per exported customer. lMessage only controls the closing
    ''' message box.
    ''' </summary>
    Public Sub ExportCustomers(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False)

        ' Holds the customer ID of the record currently being built, so the handler at the end can
        ' report which customer was in progress; it stays empty if the failure happens before the
        ' first record.
        Dim strRenvorixCode As String = ""

        Try
            Call CM.SetPBMain(IIf(_ML, _TL(3135), "Export klanten:"), 100)

            Dim strExportFile As String = ""
            ' The dialog object is created in every case but is shown only when no tmpfile was
            ' given.
            Dim fdlg As New FolderBrowserDialog

            ' If the dialog is cancelled, strExportFile stays empty and the check below skips the
            ' whole export without touching the database.
            If tmpfile.Length = 0 Then
                If fdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim strExportfolder As String = fdlg.SelectedPath
                    ' The chosen folder is passed to CM.SaveRegister with the keys ExpertM and
                    ' ExportFolder; the invoice and payment exports make the same call.
                    Call CM.SaveRegister("ExpertM", "ExportFolder", strExportfolder)
                    strExportFile = IO.Path.Combine(strExportfolder, "klanten.txt")
                    ' Any earlier klanten.txt in the chosen folder is deleted before the export
                    ' starts; a tmpfile path is not deleted here.
                    If My.Computer.FileSystem.FileExists(strExportFile) Then My.Computer.FileSystem.DeleteFile(strExportFile)
                End If
            Else
                strExportFile = tmpfile
            End If

            ' Both the dialog path and the tmpfile path converge here; an empty path means nothing
            ' further happens except the progress reset in Finally.
            If strExportFile.Length > 0 Then
                ' This first connection serves only the count query and is closed right after;
                ' each page below opens its own connection.
                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
                ' The FROM and WHERE clauses match the paged query below, so the count equals the
                ' number of rows the loop will read. The cut-off is today minus two years,
                ' formatted yyyy-MM-dd and compared with a strict greater-than, so an invoice
                ' dated exactly on that day does not qualify a customer.
                Dim strSQL As String = "SELECT count(tblcustomerids.fldcustomerid)as qty From tblcustomerids " &
                    "LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 " &
                    "WHERE fldDeleted = 0 AND tblcustomerids.fldcustomerid > 0" & " and tblcustomerids.fldcustomerid in " &
                    "(select fldcustomerid from tblinvoice where fldinvoicedate > '" & Format(Now.Date.AddYears(-2), "yyyy-MM-dd") & "') ;"

                Dim rs As New Recordset
                rs.Open(strSQL, conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The maximum is the count plus one; the loop adds one per row read, so with 600
                ' customers the bar ends at 600 of 601.
                Mainform.pbmain.maximum = rs.Fields("qty").Value + 1
                Mainform.pbmain.value = 0
                rs.Close()
                mysql.Close(conn)

                ' lstart is the row offset and ltot the page size for the LIMIT clause; lstart
                ' grows by 250 after every page.
                Dim lstart As Long = 0
                Dim ltot As Long = 250
                ' The loop runs until a page comes back empty. With 600 matching customers, the
                ' pages at offsets 0, 250 and 500 return 250, 250 and 100 rows, and the query at
                ' 750 returns none, which ends the loop.
                Dim lContinue As Boolean = True

                ' Collects every exported line across all pages; nothing is written to disk until
                ' the loop has finished.
                Dim strImportToExpertString As String = ""

                While lContinue

                    ' A new connection is opened for every page and closed after that page. It is
                    ' also the connection CreateExpertID writes through while rscustomers is still
                    ' open on it.
                    Dim conn_first As ADODB.Connection = mysql.open("", "", "", "", True)
                    ' Same filter as the count query, with LIMIT lstart,ltot added. The country
                    ' column holds the ISO code from tblcountry under the alias fldcountry, and it
                    ' is NULL when no country row matches.
                    strSQL = " SELECT tblcustomerids.fldCustomerID, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1, " &
                        "(select fldiso from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry, tblcustomercontacts.fldAdress, tblcustomercontacts.fldCity, tblcustomercontacts.fldZipcode, tblcustomercontacts.fldState, " &
                        "tblcustomerids.fldPhone1, tblcustomerids.fldFax1, tblcustomerids.fldMobile1, tblcustomerids.fldEmail1, " &
                        "tblcustomerids.fldTVA, tblcustomerids.fldLanguage, fldexpertid " &
                        "from tblcustomerids " &
                        "LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 " &
                        "WHERE fldDeleted = 0 AND tblcustomerids.fldcustomerid > 0" & " and tblcustomerids.fldcustomerid in " &
                        "(select fldcustomerid from tblinvoice where fldinvoicedate > '" & Format(Now.Date.AddYears(-2), "yyyy-MM-dd") & "') " & "limit " & lstart & "," & ltot & " ;"

                    Dim rscustomers As New Recordset
                    rscustomers.Open(strSQL, conn_first, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    ' Only an empty page stops the loop. A short page such as the final 100 rows
                    ' does not, so one extra query at the next offset always runs.
                    If Not rscustomers.EOF Then
                        Dim lQty As Long = rscustomers.RecordCount
                        Do While Not rscustomers.EOF
                            ' The bar advances for every row read, including rows the filter on
                            ' the next line skips, so it tracks reading progress rather than
                            ' exported records.
                            Mainform.pbmain.value += 1

                            ' This amounts to: export every customer when ST1(149) is false, and
                            ' only customers with a non-empty fldtva when it is true. A skipped
                            ' row adds no line and no separator.
                            If Not ST1(149) Or (ST1(149) And Len(rscustomers.Fields("fldtva").Value) > 0) Then
                                strRenvorixCode = rscustomers.Fields("fldcustomerid").Value
                                Dim strExpertMString As String = ""
                                ' A newline goes before each record except the first, across page
                                ' boundaries as well, so the file has no trailing newline.
                                If strImportToExpertString.Length > 0 Then strImportToExpertString &= vbNewLine
                                ' The nine zeros serve only as a pad source; Right(... , 8) keeps
                                ' the last eight characters. Customer 1234 gives "0000000001234",
                                ' which becomes "00001234", prefixed by ST2(144).
                                Dim strExpertID As String = "000000000"
                                ' With ST1(149) false, the customer ID itself is the number.
                                ' Otherwise the stored fldexpertid is used, or a new one is
                                ' created and saved when it is 0.
                                If Not ST1(149) Then
                                    strExpertID = ST2(144) & Microsoft.VisualBasic.Right(strExpertID & rscustomers.Fields("fldCustomerID").Value, 8)
                                Else
                                    If Not CInt(rscustomers.Fields("fldexpertid").Value) = 0 Then
                                        strExpertID = ST2(144) & Microsoft.VisualBasic.Right(strExpertID & rscustomers.Fields("fldexpertid").Value, 8)
                                    Else
                                        ' CreateExpertID writes the new number to the customer row
                                        ' during this export, so later runs and ExportInvoices
                                        ' find it non-zero.
                                        strExpertID = ST2(144) & Microsoft.VisualBasic.Right(strExpertID & CreateExpertID(conn_first, rscustomers.Fields("fldcustomerid").Value), 8)
                                    End If
                                End If
                                ' A value of "22", or any value that is not exactly two characters
                                ' (including NULL, which becomes ""), is written as BE; otherwise
                                ' the two-letter code from the query follows the ID.
                                If rscustomers.Fields("fldcountry").Value & "" = "22" Or Not Len(rscustomers.Fields("fldcountry").Value & "") = 2 Then
                                    strExpertMString &= strExpertID & "BE"
                                Else
                                    strExpertMString += strExpertID & rscustomers.Fields("fldcountry").Value
                                End If

                                ' schar is reused as the padding source for each column; it is
                                ' reset before each column so that it is at least as long as that
                                ' column's width.
                                Dim schar As String = "          "
                                Dim strname As String = ""
                                ' A purely numeric name gets a K in front, so "12" becomes "K12".
                                ' A NULL name fails IsNumeric and becomes "" through the
                                ' concatenation with "".
                                If IsNumeric(rscustomers.Fields("fldname").Value) Then strname = "K" & rscustomers.Fields("fldname").Value Else strname = "" & rscustomers.Fields("fldname").Value
                                ' Apostrophes become spaces here; fctFilterChar would blank them
                                ' too, but this happens before ChangeAccountingChars sees the
                                ' text.
                                strname = strname.Replace("'", " ")

                                ' Left(value & padding, 10) both pads and truncates, so the column
                                ' is exactly 10 characters: "K12" becomes "K12" followed by seven
                                ' spaces, and a 14-character name loses its last four characters.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & CM.ChangeAccountingChars(strname)) & schar, 10)
                                schar = "                              "
                                ' The second column is the name, a space and the first name, cut
                                ' to 30 characters. A NULL first name concatenates as empty,
                                ' leaving only the trailing space, which the padding absorbs.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & CM.ChangeAccountingChars(strname) & " " & rscustomers.Fields("fldFirstname1").Value) & schar, 30)
                                schar = "                                                              "
                                'Straat
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldAdress").Value) & schar, 60)
                                'Nummer (?)
                                strExpertMString &= "          "
                                'Busnummer (?)
                                strExpertMString &= "     "
                                'Postnummer
                                schar = "          "
                                ' Zip code in 10 characters, after the fixed 10 and 5 blank
                                ' columns above.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldZipcode").Value) & schar, 10)
                                'gemeente
                                schar = "                                                  "
                                ' City in 50 characters, filtered and padded like the other text
                                ' columns.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldCity").Value) & schar, 50)
                                'Taal
                                Select Case rscustomers.Fields("fldLanguage").Value
                                    ' The language field is matched against the Languages enum and
                                    ' turned into a single digit. Danish, English and any value
                                    ' not listed all produce 3.
                                    Case Languages.Dutch
                                        strExpertMString &= "1"
                                    Case Languages.French
                                        strExpertMString &= "2"
                                    Case Languages.Danish, Languages.English
                                        strExpertMString &= "3"
                                    Case Languages.German
                                        strExpertMString &= "4"
                                    Case Else
                                        strExpertMString &= "3"
                                End Select
                                'munteenheid
                                strExpertMString &= "EUR"
                                'BTW
                                If Len("" & rscustomers.Fields("fldTVA").Value) > 0 Then strExpertMString &= "1B" Else strExpertMString &= "0G"
                                schar = "                              "
                                ' The raw fldTVA is written in 30 characters without
                                ' fctFilterChar; a NULL value yields 30 spaces.
                                strExpertMString &= Microsoft.VisualBasic.Left(rscustomers.Fields("fldTVA").Value & schar, 30)
                                'soort btw-plichtige
                                strExpertMString &= "1"
                                'soort klant
                                strExpertMString &= "0"
                                'btw nr in geval van een andere munte als het euro
                                schar = "                              "
                                ' fldState fills this 30-character column. The two columns that
                                ' follow reuse schar, which still holds 30 spaces, as blank
                                ' fields.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldState").Value) & schar, 30)
                                'klant stand
                                strExpertMString &= schar
                                'wedervebalingskorting
                                strExpertMString &= schar
                                'Telefoon
                                schar = "                                                  "
                                ' Phone, fax, mobile and email are each filtered and padded to 50
                                ' characters; schar keeps its 50 spaces for all four.
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldPhone1").Value) & schar, 50)
                                'fax
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldFax1").Value) & schar, 50)
                                'gsm
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldMobile1").Value) & schar, 50)
                                'email
                                strExpertMString &= Microsoft.VisualBasic.Left(fctFilterChar("" & rscustomers.Fields("fldEmail1").Value) & schar, 50)
                                'stamnummer klant
                                schar = "         "
                                ' Right(spaces & value, 9) right-aligns ST2(138) in 9 characters
                                ' with leading spaces; a longer value keeps only its last nine
                                ' characters.
                                strExpertMString &= Microsoft.VisualBasic.Right(schar & ST2(138), 9)
                                'schuldbetalingsdatum
                                strExpertMString &= "        "
                                'betaalmodus
                                strExpertMString &= "3"
                                'bankverantwoodelijke
                                strExpertMString &= "1"
                                'naam Bankverantwoordelijke
                                strExpertMString &= "                              "
                                'functie Bankverantwoordelijke
                                strExpertMString &= "                    "
                                'account (sinds 3.1 verplicht)
                                strExpertMString &= "0"
                                ' The record is appended only after all of its columns have been
                                ' built, so a field that throws leaves no partial line in the
                                ' buffer.
                                strImportToExpertString &= strExpertMString
                            End If
                            lQty -= 1
                            ' Moving forward is the only navigation; the recordset is forward-only
                            ' and read-only.
                            rscustomers.MoveNext()
                        Loop
                        rscustomers.Close()
                    Else
                        lContinue = False
                    End If
                    ' The page's connection is closed whether the page had rows or not, before the
                    ' offset advances by 250.
                    mysql.Close(conn_first)
                    lstart += ltot
                End While
                ' The whole buffer passes through ReplaceAccountingChar once and is saved in a
                ' single call, with ST1(219) handed on to SaveTextToFile. A customer file with no
                ' exported customers is written as empty text.
                Call CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString), strExportFile, "", ST1(219))
                ' The path shown is the full file path, whether it came from the dialog or from
                ' tmpfile.
                If lMessage Then MessageBox.Show("Klanten geëxporteerd :" & strExportFile, "Expert M", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Exit Sub

        Catch ex As Exception
            ' Every exception in the export ends up here, together with the customer ID last being
            ' processed; output collected so far is not written.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strRenvorixCode, 0, False, False)
            Exit Sub
        Finally
            ' Finally also runs after the Exit Sub statements, so the progress bar is reset on
            ' success, on cancel and on error.
            Call CM.ResetPBMain()
        End Try

    End Sub

    ''' <summary>
    ''' Exports every invoice with fldaccounting = 0 dated on or before a cut-off. lAll skips the
    ''' date prompt and uses today as the cut-off. Three buffers are filled per invoice and detail
    ''' line, saved as V1, V2 and optionally V5, and only then are the invoices flagged as
    ''' accounted.
    ''' </summary>
    Sub ExportInvoices(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False, Optional ByVal lAll As Boolean = False)

        Try

            Call CM.SetPBMain(IIf(_ML, _TL(3136), "Export facturen"), 100)

            Dim datLast As Date = Now.Date
            ' With lAll true, the prompt is skipped and datLast stays today's date. Otherwise the
            ' Boolean returned by CM.SelectDate decides whether the export continues, and the
            ' query uses whatever datLast holds after that call.
            Dim lDateSelect As Boolean = lAll
            If Not lAll Then
                If CM.SelectDate(datLast, "Facturen exporteren tot en met ....") Then lDateSelect = True Else lDateSelect = False
            End If


            If lDateSelect Then
                Dim strExportFolder As String = ""
                If tmpfile.Length = 0 Then
                    Dim fdlg As New FolderBrowserDialog
                    If fdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                        Dim strSelectedFolder As String = fdlg.SelectedPath
                        Call CM.SaveRegister("ExpertM", "ExportFolder", strSelectedFolder)
                        ' V1.txt, V2.txt and V5.txt are later appended to this string without a
                        ' path separator, so the timestamped name works as a file-name prefix
                        ' inside the chosen folder, e.g. Facturen(<timestamp>)V1.txt. A tmpfile
                        ' value is used as that prefix in the same way.
                        strExportFolder = IO.Path.Combine(strSelectedFolder, "Facturen(" & Format(Now, "yyyyMMddHHmmss") & ")")
                    End If
                Else
                    strExportFolder = tmpfile
                End If

                If strExportFolder.Length > 0 Then

                    ' strImportToExpertString2 collects the V1 invoice headers,
                    ' strImportToExpertString the V2 booking lines, strImportToExpertString5 the
                    ' V5 analytic lines, and strInvoiceIds a comma-led list of exported invoice
                    ' IDs.
                    Dim strImportToExpertString As String = ""
                    Dim strImportToExpertString2 As String = ""
                    Dim strImportToExpertString5 As String = ""
                    Dim strInvoiceIds As String = ""

                    ' One connection serves the header query, the per-invoice lookups, the detail
                    ' queries and the final update; the lookup and detail recordsets are opened
                    ' while rsheader is still open on it.
                    Dim conn_customers As ADODB.Connection = mysql.open("", "", "", "", True)
                    Dim rsheader As New Recordset
                    ' The total sums qty*price*nights over detail lines that are not comments and
                    ' have a product. It is NULL when an invoice has no such lines. Rows come in
                    ' invoice-ID order.
                    rsheader.Open(" SELECT tblinvoice.*,(select sum(fldqty*fldprice*fldnights) from tblinvoicedetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0)as total " &
                                  "from tblinvoice where fldaccounting = 0 and fldinvoicedate <=  '" & Format(datLast, "yyyy-MM-dd") & "' ORDER BY tblinvoice.fldinvoiceid;", conn_customers, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Mainform.pbmain.value = 0
                    ' As in the customer export, the maximum is one more than the number of rows
                    ' the loop advances through.
                    Mainform.pbmain.maximum = rsheader.RecordCount + 1

                    While Not rsheader.EOF

                        Dim dTotal As Double = 0
                        Mainform.pbmain.value += 1

                        ' Each invoice adds exactly one V1 line; a newline goes before every
                        ' header except the first.
                        If strImportToExpertString2.Length > 0 Then strImportToExpertString2 &= vbNewLine
                        ' Two fixed ST2 values open each header, each zero-padded to 9 digits.
                        strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & ST2(137), 9)
                        strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & ST2(140), 9)
                        Dim strRelationID As String = "000000000"
                        ' With ST1(149) false, the customer ID, padded to 8 digits behind
                        ' ST2(144), identifies the customer. With it true, the stored fldexpertid
                        ' is used, and ST2(153) replaces it when the number is 0 or the customer
                        ' row is missing. No new number is created here, unlike in
                        ' ExportCustomers.
                        If Not ST1(149) Then
                            strImportToExpertString2 &= ST2(144) & Microsoft.VisualBasic.Right(strRelationID & rsheader.Fields("fldCustomerID").Value, 8)
                        Else
                            'haal expert m nr op
                            Dim rsExpertM As New Recordset
                            rsExpertM.Open(" SELECT fldexpertid from tblcustomerids where fldcustomerid = " & rsheader.Fields("fldcustomerid").Value & ";", conn_customers, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                            If Not rsExpertM.EOF Then
                                If CInt(rsExpertM.Fields("fldexpertid").Value) = 0 Then
                                    strImportToExpertString2 &= ST2(144) & Microsoft.VisualBasic.Right(strRelationID & ST2(153), 8)
                                Else
                                    strImportToExpertString2 &= ST2(144) & Microsoft.VisualBasic.Right(strRelationID & CInt(rsExpertM.Fields("fldexpertid").Value), 8)
                                End If
                            Else
                                strImportToExpertString2 &= ST2(144) & Microsoft.VisualBasic.Right(strRelationID & ST2(153), 8)
                            End If
                            rsExpertM.Close()
                        End If

                        'Munteenheid
                        strImportToExpertString2 &= "EUR"
                        'soort boeking (1 factuur klant = F)
                        Dim lCredit As Boolean = False
                        ' A NULL or non-negative total is booked as F, a negative total as C;
                        ' lCredit carries this choice to the amount columns and to every V2 and V5
                        ' line of the invoice.
                        If Not IsDBNull(rsheader.Fields("total").Value) Then
                            If rsheader.Fields("total").Value >= 0 Then
                                strImportToExpertString2 &= "F"
                                lCredit = False
                            Else
                                strImportToExpertString2 &= "C"
                                lCredit = True
                            End If
                        Else
                            strImportToExpertString2 &= "F"
                            lCredit = False
                        End If

                        'Nr factuur
                        strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rsheader.Fields("fldInvoiceNumber").Value, 9)
                        'Datum factuur
                        strImportToExpertString2 &= Format(rsheader.Fields("fldInvoiceDate").Value, "ddMMyyyy")
                        'Datum schuldvordering
                        strImportToExpertString2 &= Format(rsheader.Fields("fldPayDate").Value, "ddMMyyyy")
                        'Treasury code
                        strImportToExpertString2 &= "00000010000+"
                        'betalingsmodus
                        strImportToExpertString2 &= "0"
                        'wissel leverancier/rembstorting
                        strImportToExpertString2 &= "1"
                        'eigen referentie
                        strImportToExpertString2 &= Microsoft.VisualBasic.Left(rsheader.Fields("fldRef1").Value & "                     ", 20)
                        'vreemde reference
                        strImportToExpertString2 &= Microsoft.VisualBasic.Left(rsheader.Fields("fldPAyRef").Value & "                      ", 20)
                        'omzet
                        If Not lCredit Then
                            If Not IsDBNull(rsheader.Fields("total").Value) Then
                                ' The same amount goes into two consecutive columns. dTotal keeps
                                ' the total for the rounding check on the last detail line.
                                strImportToExpertString2 &= CM.Accounting_FixNumber(rsheader.Fields("total").Value)
                                strImportToExpertString2 &= CM.Accounting_FixNumber(rsheader.Fields("total").Value)
                                dTotal = rsheader.Fields("total").Value
                            Else
                                strImportToExpertString2 &= CM.Accounting_FixNumber(0)
                                strImportToExpertString2 &= CM.Accounting_FixNumber(0)
                                dTotal = 0
                            End If
                        Else
                            ' A credit note's amounts are written negated, so a total of -120.5 is
                            ' written as 120.5 under the C type. dTotal still holds the signed
                            ' -120.5, so the comparison with the signed line sum still works.
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rsheader.Fields("total").Value * -1)
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rsheader.Fields("total").Value * -1)
                            dTotal = rsheader.Fields("total").Value
                        End If
                        ' A third amount column is always written as zero.
                        strImportToExpertString2 &= CM.Accounting_FixNumber(0)
                        'periode

                        If ST1(31) Then

                            ' When ST1(31) is set, the period is a quarter: Month minus 1 gives 0
                            ' to 11, and month 5 becomes Case 4, which writes 02. Otherwise the
                            ' two-digit month is written, so month 5 gives 05.
                            Select Case Month(rsheader.Fields("fldInvoicedate").Value) - 1
                                Case 0, 1, 2
                                    strImportToExpertString2 &= "01"
                                Case 3, 4, 5
                                    strImportToExpertString2 &= "02"
                                Case 6, 7, 8
                                    strImportToExpertString2 &= "03"
                                Case 9, 10, 11
                                    strImportToExpertString2 &= "04"
                            End Select

                        Else
                            strImportToExpertString2 &= Microsoft.VisualBasic.Right("0" & Month(rsheader.Fields("fldInvoicedate").Value), 2)
                        End If
                        ' The year and two-digit month of the invoice date follow the period, e.g.
                        ' a May invoice ends in its year followed by 05.
                        strImportToExpertString2 &= Format(rsheader.Fields("fldinvoicedate").Value, "yyyy") & Microsoft.VisualBasic.Right("0" & Month(rsheader.Fields("fldInvoicedate").Value), 2)
                        'dagboek
                        strImportToExpertString2 &= "0"


                        ' Line numbers restart at 1 for each invoice and are shared by V2 and V5;
                        ' every detail row uses two numbers, one for the revenue entry and one for
                        ' the VAT entry.
                        Dim lLine As Integer = 1
                        Dim rs As New Recordset
                        ' The detail filter matches the header's total subquery, so these lines
                        ' add up to dTotal. Each row brings its product's five analytic keys and
                        ' its booking account through subselects, and the rows are ordered by
                        ' fldsequence.
                        rs.Open(" SELECT tblinvoicedetail.*,(select fldkey1 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey1,(select fldkey2 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey2,(select fldkey3 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey3,(select fldkey4 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey4,(select fldkey5 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey5,(select fldaccount from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldaccount" &
                                  " from tblinvoicedetail WHERE fldinvoiceid = " & rsheader.Fields("fldinvoiceid").Value & " AND fldcomment = 0 and fldproductid <> 0 ORDER BY fldsequence;", conn_customers, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        ' dTotalInvoice accumulates the line amounts, and lCount counts processed
                        ' rows so that the last row can be recognised.
                        Dim dTotalInvoice As Double = 0
                        Dim lCount As Integer = 0
                        While Not rs.EOF
                            'je moet per analytische code uitbrengen, niet per productid dus
                            Dim strkey1 As String = "          "
                            Dim strkey2 As String = "          "
                            Dim strkey3 As String = "          "
                            Dim strkey4 As String = "          "
                            Dim strkey5 As String = "          "
                            ' Each analytic key becomes exactly 10 characters. A numeric key is
                            ' zero-padded on the left, so 42 becomes 0000000042. A text key is
                            ' space-padded on the right and cut to 10 characters. A NULL key, or a
                            ' product without an analytic row, stays as 10 spaces.
                            If Not IsDBNull(rs.Fields("fldkey1").Value) Then
                                If IsNumeric(rs.Fields("fldkey1").Value) Then
                                    strkey1 = Microsoft.VisualBasic.Right("0000000000" & rs.Fields("fldkey1").Value, 10)
                                Else
                                    strkey1 = Microsoft.VisualBasic.Left(rs.Fields("fldkey1").Value & "          ", 10)
                                End If
                            End If
                            If Not IsDBNull(rs.Fields("fldkey2").Value) Then
                                If IsNumeric(rs.Fields("fldkey2").Value) Then
                                    strkey2 = Microsoft.VisualBasic.Right("0000000000" & rs.Fields("fldkey2").Value, 10)
                                Else
                                    strkey2 = Microsoft.VisualBasic.Left(rs.Fields("fldkey2").Value & "          ", 10)
                                End If
                            End If
                            If Not IsDBNull(rs.Fields("fldkey3").Value) Then
                                If IsNumeric(rs.Fields("fldkey3").Value) Then
                                    strkey3 = Microsoft.VisualBasic.Right("0000000000" & rs.Fields("fldkey3").Value, 10)
                                Else
                                    strkey3 = Microsoft.VisualBasic.Left(rs.Fields("fldkey3").Value & "          ", 10)
                                End If
                            End If
                            If Not IsDBNull(rs.Fields("fldkey4").Value) Then
                                If IsNumeric(rs.Fields("fldkey4").Value) Then
                                    strkey4 = Microsoft.VisualBasic.Right("0000000000" & rs.Fields("fldkey4").Value, 10)
                                Else
                                    strkey4 = Microsoft.VisualBasic.Left(rs.Fields("fldkey4").Value & "          ", 10)
                                End If
                            End If
                            If Not IsDBNull(rs.Fields("fldkey5").Value) Then
                                If IsNumeric(rs.Fields("fldkey5").Value) Then
                                    strkey5 = Microsoft.VisualBasic.Right("0000000000" & rs.Fields("fldkey5").Value, 10)
                                Else
                                    strkey5 = Microsoft.VisualBasic.Left(rs.Fields("fldkey5").Value & "          ", 10)
                                End If
                            End If

                            Dim dBTW As Double
                            Dim dExcl As Double

                            Dim dTotalLine As Double = rs.Fields("fldprice").Value * rs.Fields("fldqty").Value * rs.Fields("fldnights").Value

                            Dim dQty As Double = rs.Fields("fldqty").Value
                            Dim dNights As Double = rs.Fields("fldnights").Value
                            Dim dPrice As Double = rs.Fields("fldprice").Value

                            ' The line amount is the product of the three Double copies; this is
                            ' the value summed and used for the amounts below.
                            dTotalLine = dQty * dNights * dPrice

                            dTotalInvoice += dTotalLine
                            ' On the last detail row, any difference between the running sum and
                            ' the header total at 4 decimals is added to this line. If the header
                            ' says 100 and the lines summed to 99.9999, the last line grows by
                            ' 0.0001, so the exported lines add up to the header total.
                            If lCount = rs.RecordCount - 1 Then
                                If Not Math.Round(dTotalInvoice, 4) = Math.Round(dTotal, 4) Then
                                    dTotalLine += (dTotal - dTotalInvoice)
                                End If
                            End If
                            ' fldtva is used as an index into TVA, and CalcExclTVA yields the
                            ' amount without VAT. The VAT part is whatever remains: if 121 gives
                            ' 100 excluding VAT, dBTW is 21.
                            dExcl = CM.CalcExclTVA(dTotalLine, TVA(CInt(rs.Fields("fldtva").Value)))
                            dBTW = dTotalLine - dExcl

                            ' The V2 buffer gets two lines per detail row, a revenue line and a
                            ' VAT line, with newlines only between lines.
                            If strImportToExpertString.Length > 0 Then strImportToExpertString &= vbNewLine
                            'oude methode
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldaccount").Value, 9)
                            ' The F or C type follows the invoice, not the sign of this line.
                            If lCredit Then
                                strImportToExpertString &= "C"
                            Else
                                strImportToExpertString &= "F"
                            End If
                            ' The invoice number is zero-padded to 9 digits on every V2 and V5
                            ' line, so lines can be grouped by invoice.
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & rsheader.Fields("fldInvoiceNumber").Value, 9)
                            ' The description is padded and cut to exactly 50 characters; a NULL
                            ' description concatenates as empty and yields 50 spaces.
                            strImportToExpertString &= Microsoft.VisualBasic.Left(rs.Fields("fldDescription").Value & "                                                  ", 50)
                            ' The sign of the line decides the side. A negative line writes the
                            ' absolute amount excluding VAT twice and ends with D; zero or
                            ' positive writes it unchanged and ends with C.
                            If dTotalLine < 0 Then
                                strImportToExpertString &= CM.Accounting_FixNumber(dExcl * -1)
                                strImportToExpertString &= CM.Accounting_FixNumber(dExcl * -1)
                                strImportToExpertString &= "D"
                            Else
                                strImportToExpertString &= CM.Accounting_FixNumber(dExcl)
                                strImportToExpertString &= CM.Accounting_FixNumber(dExcl)
                                strImportToExpertString &= "C"
                            End If

                            ' The line's fldTVA value, zero-padded to 3 digits, so 6 becomes 006.
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000" & rs.Fields("fldTVA").Value, 3)
                            ' The 9-digit line number taken from lLine, e.g. 1 for the first
                            ' revenue entry of the invoice.
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & lLine, 9)
                            'VAT Export
                            If strImportToExpertString5.Length > 0 Then strImportToExpertString5 &= vbNewLine
                            ' V5 repeats the entry for the analytic file, using the same type
                            ' letter, invoice number and line number as the V2 line just written.
                            If lCredit Then
                                strImportToExpertString5 &= "C"
                            Else
                                strImportToExpertString5 &= "F"
                            End If
                            strImportToExpertString5 &= Microsoft.VisualBasic.Right("000000000" & rsheader.Fields("fldInvoiceNumber").Value, 9)
                            strImportToExpertString5 &= Microsoft.VisualBasic.Right("000000000" & lLine, 9)
                            ' Str puts a leading space before a non-negative number; Trim removes
                            ' it so only the digits of ST2(130) are written.
                            strImportToExpertString5 &= Trim(Str(ST2(130)))
                            'kostencodes
                            strImportToExpertString5 &= strkey1
                            strImportToExpertString5 &= strkey2
                            strImportToExpertString5 &= strkey3
                            strImportToExpertString5 &= strkey4
                            strImportToExpertString5 &= strkey5
                            'omzet
                            If dTotalLine < 0 Then
                                ' Both V5 amount columns carry the same absolute amount excluding
                                ' VAT, with the sign moved to the closing D or C.
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dExcl * -1)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dExcl)
                            End If
                            If dTotalLine < 0 Then
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dExcl * -1)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dExcl)
                            End If
                            'aantal
                            If Not ST1(186) Then
                                ' The quantity column is nights times qty unless ST1(186) is set,
                                ' in which case it is zero.
                                strImportToExpertString5 &= CM.Accounting_FixNumber(rs.Fields("fldNights").Value * rs.Fields("fldQTY").Value)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(0)
                            End If
                            'omschrijving
                            strImportToExpertString5 &= Microsoft.VisualBasic.Left(rs.Fields("fldDescription").Value & "                                                       ", 50)
                            If dTotalLine < 0 Then
                                strImportToExpertString5 &= "D"
                            Else
                                strImportToExpertString5 &= "C"
                            End If

                            ' Advances to the number used by this row's VAT entry, so the first
                            ' detail row gets 1 and 2, and the second gets 3 and 4.
                            lLine += 1
                            ' ALGEMENE BTW KLANT / BELASTINGEN FACTUREN

                            strImportToExpertString &= vbNewLine
                            ' The VAT entry books to ST3(61) for a credit note and ST3(60)
                            ' otherwise, each padded to 9 digits and followed by the type letter.
                            If lCredit Then
                                'klant op debet
                                strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & ST3(61), 9) & "C"
                            Else
                                'klant op credit
                                strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & ST3(60), 9) & "F"
                            End If
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & rsheader.Fields("fldInvoiceNumber").Value, 9)
                            strImportToExpertString &= Microsoft.VisualBasic.Left(rs.Fields("fldDescription").Value & "                                                       ", 50)
                            ' The VAT line follows the same sign rule as the revenue line, but
                            ' carries dBTW instead of dExcl.
                            If dTotalLine < 0 Then
                                strImportToExpertString &= CM.Accounting_FixNumber(dBTW * -1)
                                strImportToExpertString &= CM.Accounting_FixNumber(dBTW * -1)
                                strImportToExpertString &= "D"
                            Else
                                strImportToExpertString &= CM.Accounting_FixNumber(dBTW)
                                strImportToExpertString &= CM.Accounting_FixNumber(dBTW)
                                strImportToExpertString &= "C"
                            End If
                            ' A fixed 011 takes the place of the product's TVA code on the VAT
                            ' entry.
                            strImportToExpertString &= "011"
                            ' lLine now holds the second number of this detail row.
                            strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & lLine, 9)

                            ' The V5 VAT entry mirrors the V5 revenue entry: same keys, quantity
                            ' rule and description width, but carries dBTW.
                            strImportToExpertString5 &= vbNewLine
                            If lCredit Then
                                'klant op debet
                                strImportToExpertString5 &= "C"
                            Else
                                strImportToExpertString5 &= "F"
                            End If
                            strImportToExpertString5 &= Microsoft.VisualBasic.Right("000000000" & rsheader.Fields("fldInvoiceNumber").Value, 9)
                            strImportToExpertString5 &= Microsoft.VisualBasic.Right("000000000" & lLine, 9)
                            strImportToExpertString5 &= Trim(Str(ST2(130)))

                            'kostencodes
                            strImportToExpertString5 &= strkey1
                            strImportToExpertString5 &= strkey2
                            strImportToExpertString5 &= strkey3
                            strImportToExpertString5 &= strkey4
                            strImportToExpertString5 &= strkey5
                            'bedrag in BTW
                            If dTotalLine < 0 Then
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dBTW * -1)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dBTW)
                            End If
                            'bedrag in BTW
                            If dTotalLine < 0 Then
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dBTW * -1)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(dBTW)
                            End If
                            'aantal
                            If Not ST1(186) Then
                                strImportToExpertString5 &= CM.Accounting_FixNumber(rs.Fields("fldNights").Value * rs.Fields("fldQTY").Value)
                            Else
                                strImportToExpertString5 &= CM.Accounting_FixNumber(0)
                            End If
                            'omschrijving
                            Dim strdesc As String = rs.Fields("flddescription").Value & ""
                            strdesc &= "                                                                     "
                            strdesc = Microsoft.VisualBasic.Left(strdesc, 50)
                            strImportToExpertString5 &= strdesc
                            If dTotalLine < 0 Then
                                strImportToExpertString5 &= "D"
                            Else
                                strImportToExpertString5 &= "C"
                            End If

                            ' Leaves lLine ready for the next detail row's revenue entry.
                            lLine += 1

                            ' Counted after the row is fully written, so the last-row test above
                            ' compares against RecordCount - 1.
                            lCount += 1

                            rs.MoveNext()
                        End While
                        rs.Close()

                        ' The invoice is flagged as exported only after all its files were saved,
                        ' below; an exception or a failed save leaves it for the next run.
                        strInvoiceIds &= "," & rsheader.Fields("fldinvoiceid").Value

                        rsheader.MoveNext()
                    End While
                    ' All three buffers are now complete for every invoice up to the cut-off.
                    rsheader.Close()

                    ' Files are saved in order: V1, then V2, then V5 only when ST1(98) is set.
                    ' Each save runs only if the previous one succeeded. The invoices are flagged
                    ' and the message appears only when all required files were saved.
                    If CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString2), strExportFolder & "V1.txt", "", ST1(219)) Then
                        If CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString), strExportFolder & "V2.txt", "", ST1(219)) Then
                            If ST1(98) Then
                                If CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString5), strExportFolder & "V5.txt", "", ST1(219)) Then
                                    ' strInvoiceIds starts with a comma, so Substring(1) turns
                                    ' ",12,15" into "12,15". The update sets fldnochange as well
                                    ' as fldaccounting, and the fldaccounting flag keeps these
                                    ' invoices out of the next run's header query.
                                    If strInvoiceIds.Length > 0 Then conn_customers.Execute(" update tblinvoice set fldnochange = 1, fldaccounting = 1 where fldinvoiceid in (" & strInvoiceIds.Substring(1) & ");")
                                    If lMessage Then MessageBox.Show("Facturen werden geëxporteerd!", "Expert M", MessageBoxButtons.OK, MessageBoxIcon.Information)
                                End If
                            Else
                                If strInvoiceIds.Length > 0 Then conn_customers.Execute(" update tblinvoice set fldnochange = 1, fldaccounting = 1 where fldinvoiceid in (" & strInvoiceIds.Substring(1) & ");")
                                If lMessage Then MessageBox.Show("Facturen werden geëxporteerd!", "Expert M", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            End If
                        End If
                    End If

                    ' The connection is closed here after the saves and the update.
                    mysql.Close(conn_customers)
                End If
            End If

            Exit Sub
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        Finally
            CM.ResetPBMain()
        End Try
    End Sub

    ''' <summary>
    ''' Exports every payment not yet flagged as exported that is linked to an invoice and has a
    ''' non-zero sum. Each payment adds one line to B1 and two lines to B2, and the payments are
    ''' flagged once both files are saved. The output name comes from tmpfile or from a folder
    ''' dialog, as in the invoice export.
    ''' </summary>
    Sub ExportPaymentExpertM(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False)

        Try

            Call CM.SetPBMain(IIf(_ML, _TL(3137), "Export betalingen : "), 100)

            Dim tmpExportFolder As String = ""
            If tmpfile.Length = 0 Then
                Dim fdlg As New FolderBrowserDialog
                If fdlg.ShowDialog = Windows.Forms.DialogResult.OK Then
                    Dim strExportfolder As String = fdlg.SelectedPath
                    Call CM.SaveRegister("ExpertM", "ExportFolder", strExportfolder)
                    ' As with the invoice files, B1.txt and B2.txt are appended to this string
                    ' directly, so the timestamped name acts as a file-name prefix inside the
                    ' chosen folder.
                    tmpExportFolder = IO.Path.Combine(strExportfolder, "Betalingen(" & Format(Now, "yyyyMMddHHmmss") & ")")
                End If
            Else
                tmpExportFolder = tmpfile
            End If

            If tmpExportFolder.Length > 0 Then
                ' strImportToExpertString collects B1, strImportToExpertString2 collects B2, and
                ' strPaymentIds holds the comma-led list of payment IDs written.
                Dim strImportToExpertString As String = ""
                Dim strImportToExpertString2 As String = ""
                Dim strPaymentIds As String = ""

                Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)

                Dim rs As New Recordset
                ' The left joins keep a payment even when its pay method or invoice row is
                ' missing; a missing pay method leaves fldAccount NULL, which is handled below.
                ' The total subquery is the invoice total, as in the invoice export, and its sign
                ' decides how each payment is booked.
                rs.Open(" SELECT fldID, tblinvoicepayment.fldInvoiceid, fldSum, fldAccount, flddateTime, fldExport, tblinvoicepayment.fldcustomerid, fldInfo " & _
                        ", fldInvoiceYear, fldInvoiceNumber" & _
                        ",(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoicepayment.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0) as total " & _
                        " FROM (tblinvoicepayment LEFT JOIN tblpaymethods  " & _
                        "On tblinvoicepayment.fldMethod = tblpaymethods.fldPayID)  " & _
                        "LEFT JOIN tblinvoice  " & _
                        "ON tblinvoicepayment.fldInvoiceid = tblinvoice.fldInvoiceID  " & _
                        "WHERE NOT fldExport  " & _
                        "AND NOT tblinvoicepayment.fldInvoiceId = 0  " & _
                        "AND fldSum <> 0  " & _
                        "ORDER BY fldId  ;", conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' The maximum is the row count plus one, following the same pattern as the other
                ' two exports.
                Mainform.pbmain.maximum = rs.RecordCount + 1

                While Not rs.EOF
                    Mainform.pbmain.value += 1
                    ' Each payment adds one B1 line; a newline goes before every line except the
                    ' first.
                    If strImportToExpertString.Length > 0 Then strImportToExpertString &= vbNewLine
                    ' IDs are collected as each row is read; the flag update runs only after both
                    ' saves.
                    strPaymentIds &= "," & rs.Fields("fldID").Value
                    ' Each B1 line starts with ST3(59) in 9 digits, followed by the payment ID in
                    ' 9 digits and the payment date as ddMMyyyy.
                    strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & ST3(59), 9)
                    strImportToExpertString &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldID").Value, 9)
                    strImportToExpertString &= Format(rs.Fields("fldDateTime").Value, "ddMMyyyy")
                    ' The same quarter or month period rule as the invoice export is applied, here
                    ' to the payment date.
                    If ST1(31) Then
                        Select Case Month(rs.Fields("fldDateTime").Value) - 1
                            Case 0, 1, 2
                                strImportToExpertString &= "01"
                            Case 3, 4, 5
                                strImportToExpertString &= "02"
                            Case 6, 7, 8
                                strImportToExpertString &= "03"
                            Case 9, 10, 11
                                strImportToExpertString &= "04"
                        End Select
                    Else
                        strImportToExpertString &= Format(rs.Fields("fldDateTime").Value, "MM")
                    End If
                    ' The year and month of the payment date follow the period, and a fixed 0 ends
                    ' the B1 line.
                    strImportToExpertString &= Format(rs.Fields("fldDateTime").Value, "yyyyMM")
                    strImportToExpertString &= "0"
                    If strImportToExpertString2.Length > 0 Then strImportToExpertString2 &= vbNewLine
                    ' Right("0000000001", 9) yields 000000001; the second line of the pair uses
                    ' 000000002, so each payment is two numbered lines in B2.
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("0000000001", 9)
                    strImportToExpertString2 &= "1"
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldID").Value, 9)
                    ' The customer reference always uses ST2(144) and the customer ID padded to 8
                    ' digits; the fldexpertid branch used for invoices is not applied to payments.
                    strImportToExpertString2 &= ST2(144) & Microsoft.VisualBasic.Right("00000000" & rs.Fields("fldCustomerID").Value, 8)
                    ' A payment on a credit note (negative total) is written negated, so a fldSum
                    ' of -50 appears as 50. A NULL or non-negative total writes fldSum unchanged.
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value)
                        Else
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value * -1)
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value * -1)
                        End If
                    Else
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value)
                    End If
                    strImportToExpertString2 &= "EUR"
                    ' Line breaks in fldInfo are replaced by two spaces so that the record stays
                    ' on one line; the text is padded and cut to 50 characters, and a NULL becomes
                    ' blanks.
                    strImportToExpertString2 &= Microsoft.VisualBasic.Left(CStr(rs.Fields("fldInfo").Value & "").Replace(vbNewLine, "  ") & "                                                  ", 50)
                    ' The first line is C for an invoice and D for a credit note; the second line
                    ' uses the opposite letter, so the pair balances.
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= "C"
                        Else
                            strImportToExpertString2 &= "D"
                        End If
                    Else
                        strImportToExpertString2 &= "C"
                    End If
                    ' A fixed 00 column follows the side letter on both lines.
                    strImportToExpertString2 &= "00"
                    ' The document type repeats the invoice logic: F for a NULL or non-negative
                    ' total, C for a negative one.
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= "F"
                        Else
                            strImportToExpertString2 &= "C"
                        End If
                    Else
                        strImportToExpertString2 &= "F"
                    End If
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldInvoiceNumber").Value, 9)
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                        Else
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value * -1)
                        End If
                    Else
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                    End If
                    ' Here the raw customer ID is zero-padded to 9 digits without the ST2(144)
                    ' prefix, followed by nine zeros.
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldCustomerid").Value, 9)
                    strImportToExpertString2 &= "000000000"

                    ' The second line of the pair carries the payment method's account instead of
                    ' the customer reference.
                    strImportToExpertString2 &= vbNewLine
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("0000000002", 9)
                    strImportToExpertString2 &= "3"
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldID").Value, 9)
                    ' Without a pay-method account, the account of pay method 1 is looked up; when
                    ' that row is missing too, 580000 is used, padded to 000580000.
                    If Not IsDBNull(rs.Fields("fldAccount").Value) Then
                        strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldAccount").Value, 9)
                    Else
                        Dim rsaccount As New Recordset
                        rsaccount.Open(" SELECT fldAccount " & _
                                        " FROM tblpaymethods  " & _
                                        "WHERE fldPayId = 1  ;", conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not rsaccount.EOF Then
                            strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rsaccount.Fields("fldAccount").Value, 9)
                        Else
                            strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & "580000", 9)
                        End If
                        rsaccount.Close()
                    End If
                    ' The amounts follow the same sign rule as on the first line; only the D and C
                    ' letters are swapped.
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value)
                        Else
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value * -1)
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value * -1)
                        End If
                    Else
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldsum").Value)
                    End If
                    strImportToExpertString2 &= "EUR"
                    strImportToExpertString2 &= Microsoft.VisualBasic.Left(CStr(rs.Fields("fldInfo").Value & "").Replace(vbNewLine, "  ") & "                                                  ", 50)
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= "D"
                        Else
                            strImportToExpertString2 &= "C"
                        End If
                    Else
                        strImportToExpertString2 &= "D"
                    End If
                    strImportToExpertString2 &= "00"
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= "F"
                        Else
                            strImportToExpertString2 &= "C"
                        End If
                    Else
                        strImportToExpertString2 &= "F"
                    End If
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldInvoiceNumber").Value, 9)
                    If Not IsDBNull(rs.Fields("total").Value) Then
                        If rs.Fields("total").Value >= 0 Then
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                        Else
                            strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value * -1)
                        End If
                    Else
                        strImportToExpertString2 &= CM.Accounting_FixNumber(rs.Fields("fldSum").Value)
                    End If
                    strImportToExpertString2 &= Microsoft.VisualBasic.Right("000000000" & rs.Fields("fldCustomerid").Value, 9)
                    strImportToExpertString2 &= "000000000"

                    rs.MoveNext()
                End While
                rs.Close()

                ' B2 is attempted only after B1 was saved.
                If CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString), tmpExportFolder & "B1.txt", "", ST1(219)) Then
                    If CM.SaveTextToFile(CM.ReplaceAccountingChar(strImportToExpertString2), tmpExportFolder & "B2.txt", "", ST1(219)) Then
                        ' Payments are flagged only after both B1 and B2 were saved, and only the
                        ' fldID values written above.
                        If strPaymentIds.Length > 0 Then conn.Execute("UPDATE tblinvoicepayment SET fldexport = 1 WHERE fldexport = 0 AND fldid IN (" & strPaymentIds.Substring(1) & ");")
                    End If
                End If
                ' The connection is closed whether or not the saves succeeded.
                mysql.Close(conn)
                ' The message lists both file paths and is shown whenever lMessage is true,
                ' independent of the save results.
                If lMessage Then MessageBox.Show(IIf(_ML, _TL(3138), "Betalingen werden geëxporteerd!") & vbNewLine & tmpExportFolder & "B1.txt" & vbNewLine & tmpExportFolder & "B2.txt", "Expert M", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

            Exit Sub
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        Finally
            CM.ResetPBMain()
        End Try
    End Sub

    ''' <summary>
    ''' Reads the highest fldexpertid over all customers and adds one. When that highest value is 0,
    ''' numbering starts at ST2(153) + 1. The new number is written to lcustomerid's row through
    ''' dbconn and returned. For example, a maximum of 4005 gives 4006.
    ''' </summary>
    Private Function CreateExpertID(ByVal dbconn As Connection, ByVal lcustomerid As Long) As Long
        Dim lExpertid As Long = 0
        Try
            Dim rs_exp As New Recordset
            ' The maximum is taken over every customer row, deleted ones included, so a number is
            ' not handed out twice through this method.
            rs_exp.Open(" SELECT MAX(fldexpertid) as expertm from tblcustomerids", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' A NULL maximum, as from a table with no rows, leaves lExpertid at 0, and 0 is what
            ' the UPDATE writes and the function returns.
            If Not IsDBNull(rs_exp.Fields("expertm").Value) Then
                If CInt(rs_exp.Fields("expertm").Value) = 0 Then
                    lExpertid = ST2(153) + 1
                Else
                    lExpertid = rs_exp.Fields("expertm").Value
                    lExpertid += 1
                End If
            End If
            rs_exp.Close()
            ' The number is saved before it is returned, so callers that read fldexpertid later,
            ' such as the invoice export, see it.
            dbconn.Execute(" UPDATE tblcustomerids set fldexpertid = " & lExpertid & " WHERE fldcustomerid = " & lcustomerid & " ;")
        Catch ex As Exception
            ' On an exception the error is reported and the current lExpertid is returned, which
            ' is 0 if the failure happened before it was assigned.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return lExpertid
    End Function

    ''' <summary>
    ''' Returns the input with ß turned into ss and each of * ' " ? # ] [ turned into a space, so
    ''' "A*B?C" becomes "A B C"; the other characters pass through unchanged.
    ''' </summary>
    Private Function fctFilterChar(ByVal lString As String) As String
        Dim strChar As String = ""
        Dim lChar As Integer
        Dim strReplace As String = " "

        Dim dString As String = lString
        ' ß is expanded before the loop, since the replacement changes the string's length.
        dString = dString.Replace("ß", "ss")

        ' Each pass picks one character and its single-space replacement, then blanks every
        ' occurrence of it.
        For i As Integer = 1 To 7
            Select Case i
                Case 1
                    strChar = "*"
                    strReplace = " "
                Case 2
                    strChar = "'"
                    strReplace = " "
                Case 3
                    strChar = """"
                    strReplace = " "
                Case 4
                    strChar = "?"
                    strReplace = " "
                Case 5
                    strChar = "#"
                    strReplace = " "
                Case 6
                    strChar = "]"
                    strReplace = " "
                Case 7
                    strChar = "["
                    strReplace = " "
                Case 8
                    strChar = "ß"
                    strReplace = "s"
            End Select
            ' The search restarts at the last match position; since the replacement is one
            ' character for one, positions do not shift, and InStr returning 0 ends the scan. An
            ' empty input ends it at once.
            lChar = 1
            Do Until lChar = 0
                ' CompareMethod.Text makes the search case-insensitive, which does not matter for
                ' these punctuation characters.
                lChar = InStr(lChar, dString, strChar, CompareMethod.Text)
                If lChar > 0 Then
                    dString = Microsoft.VisualBasic.Left(dString, lChar - 1) & strReplace & Mid(dString, lChar + 1)
                End If
            Loop
        Next
        ' The result is the filtered copy; the argument itself is left unchanged because it is
        ' passed ByVal.
        fctFilterChar = dString
    End Function

End Class
