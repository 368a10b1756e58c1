' Exports customers, unbooked invoices and unexported payments from the database into fixed-width
' text files, with each field padded or cut to a set width. ExportToEasi chooses the target folder
' and one timestamp prefix for the run. It then calls the customer export and, only when that
' returns True, the invoice export and then the payment export. The order matters: the customer
' query picks customers that still have invoices with fldaccounting = 0, the invoice export sets
' that flag to 1 once its files are saved, and payments are flagged with fldexport = 1 after their
' files are saved, so a later run picks up only new records.
Imports ADODB
Imports JalveRix
Imports JalveRix.clGlobal

Public Class easi
    ''' <summary>
    ''' All three exports use this object, and each one opens and closes its own connection through
    ''' it.
    ''' </summary>
    Dim mysql As New clMySQL
    Dim CM As New clCommon
    ''' <summary>
    ''' Any customer id equal to ST2(136) is replaced with this value in all three exports, so the
    ''' invoice and payment lines for that customer carry the same code as its customer line.
    ''' </summary>
    Dim EasiCommonCustomer As Long = 999999

#Region "Main program"

    ''' <summary>
    ''' Takes a payment reference and replaces the two characters at positions 15-16 with "97" when
    ''' they are "00". For example, "123456789012345" &amp; "00" &amp; "678" gives "123456789012345"
    ''' &amp; "97" &amp; "678". A NULL or shorter input is first padded with spaces to 20 characters.
    ''' Anything past character 20 is dropped.
    ''' </summary>
    Private Function ChangeStrucMed(ByVal ltmp As Object) As String
        ' Appending an empty string before CStr turns a DBNull or Nothing argument into an empty
        ' string. PadRight then supplies the 20 characters that the three Substring calls below
        ' read; Substring(17, 3) would throw on anything shorter.
        Dim tmp As String = CStr(ltmp & "").PadRight(20)
        Dim l1, l2, l3 As String
        l1 = tmp.Substring(0, 15)
        l2 = tmp.Substring(15, 2)
        l3 = tmp.Substring(17, 3)
        ' Only an exact "00" pair is swapped. A NULL reference becomes 15, 2 and 3 spaces, so it
        ' comes back as 20 blanks.
        If l2 = "00" Then l2 = "97"
        tmp = l1 & l2 & l3
        Return tmp
    End Function

    ''' <summary>
    ''' Writes &lt;folder&gt;\&lt;subfolder&gt;\&lt;stamp&gt;-customers.txt plus the invoice and
    ''' payment files, and returns a CrLf-separated log of the steps. lMessage turns the closing
    ''' message box on or off. status, when given, is used late-bound and must expose a text
    ''' property, which receives the strings returned by the invoice and payment exports.
    ''' </summary>
    Public Function ExportToEasi(Optional ByVal lMessage As Boolean = True, Optional ByVal lFolder As String = "", Optional ByRef status As Object = Nothing) As String
        Dim tmp As String = ""

        Dim Facturen As String = ""

        ' One stamp is used both in the log and in every file name of this run, so the customer,
        ' invoice and payment files can be matched by their common prefix.
        Dim tmpdate As String = Format(Now, "yyyyMMddHHmmss")
        tmp &= "    " & tmpdate
        Dim rootfile As String = ""

        ' An empty lFolder falls back to a fixed subfolder of the user's Documents folder. The
        ' folder is created when missing, and the subfolder chosen below is created the same way.
        If lFolder.Length = 0 Then
            rootfile = IO.Path.Combine(My.Computer.FileSystem.SpecialDirectories.MyDocuments, "EASI")
        Else
            rootfile = lFolder
        End If
        If My.Computer.FileSystem.DirectoryExists(rootfile) = False Then My.Computer.FileSystem.CreateDirectory(rootfile)

        ' The subfolder name falls back from ST3(164) to ST3(108) and finally to "unknown". An
        ' empty setting therefore never leaves the files directly in the root folder.
        Dim dossier As String = ST3(164)
        If dossier.Length = 0 Then dossier = ST3(108)
        If dossier.Length = 0 Then dossier = "unknown"

        rootfile = IO.Path.Combine(rootfile, dossier)
        tmp &= vbCrLf & "    " & rootfile
        If My.Computer.FileSystem.DirectoryExists(rootfile) = False Then My.Computer.FileSystem.CreateDirectory(rootfile)
        ' Passing a file name makes each export skip its folder dialog. The customer export acts
        ' as a gate: when it returns False (no customer with an unflagged invoice, or an error),
        ' no invoices or payments are exported. The invoice export gets lAll = True, which skips
        ' the date prompt and uses today as the inclusive cutoff.
        If Easi_ExportCustomers(IO.Path.Combine(rootfile, tmpdate & "-customers.txt"), False) = True Then
            tmp &= vbCrLf & "    export customers ==> ok"
            Facturen = Easi_ExportInvoices(IO.Path.Combine(rootfile, tmpdate & "-invoices"), False, True)
            ' The invoice and payment exports each return CrLf followed by "ok" or by the
            ' exception message, so status.text gains one line per step.
            If IsNothing(status) = False Then
                status.text += Facturen
            End If
            tmp &= vbCrLf & "    export invoices ==> ok"
            Facturen = Easi_ExportPayment(IO.Path.Combine(rootfile, tmpdate & "-payments"), False)
            If IsNothing(status) = False Then
                status.text += Facturen
            End If
            tmp &= vbCrLf & "    export payments ==> ok"
            ' Both branches show a message box only when lMessage is True; the returned log is
            ' built either way.
            If lMessage = True Then
                MessageBox.Show("Export in map " & rootfile & vbCrLf & "Bestanden beginnend met " & tmpdate, "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        Else
            tmp &= vbCrLf & "    Nothing to export"
            If lMessage = True Then
                MessageBox.Show("Er is niets om te exporteren.", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
        End If
        Return tmp
    End Function

#End Region

#Region "Functions"

    ''' <summary>
    ''' Writes one fixed-width line for each customer that has at least one invoice with
    ''' fldaccounting = 0, reading rows 250 at a time. With no tmpfile it asks for a folder, stores
    ''' it through CM.SaveRegister and deletes any existing klanten.txt there; cancelling the dialog
    ''' leaves filename empty and the method returns False. It returns True only when at least one
    ''' line was built and no exception occurred before the save.
    ''' </summary>
    Private Function Easi_ExportCustomers(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False) As Boolean
        Dim result As Boolean = False

        Dim _Expertid As Long
        Dim strSQL As String
        Dim errormessage As String = ""

        Dim folderdialog As FolderBrowserDialog
        Dim rootfolder As String
        Dim filename As String
        Try
            ' This setup is paired with CM.ResetPBMain in the Finally block, so it is undone on
            ' every exit path, including exceptions.
            CM.SetPBMain(IIf(_ML, _TL(3135), "Export klanten:"), 100)
            filename = ""
            folderdialog = New FolderBrowserDialog()
            If tmpfile.Length = 0 Then
                If folderdialog.ShowDialog() = DialogResult.OK Then

                    rootfolder = folderdialog.SelectedPath
                    CM.SaveRegister("ExpertM", "ExportFolder", rootfolder)
                    filename = rootfolder & "\" & "klanten.txt"
                    If My.Computer.FileSystem.FileExists(filename) = True Then My.Computer.FileSystem.DeleteFile(filename)

                End If
            Else
                filename = tmpfile
            End If

            If filename.Length > 0 Then
                Dim tmpconnection As ADODB.Connection = mysql.open("", "", "", "", False)
                Dim rstSQL As ADODB.Recordset
                ' The count uses the same joins and filters as the paged query below, so the
                ' progress maximum matches the number of lines written. The +1 keeps the maximum
                ' above zero when the count is 0. Progress-bar errors are caught and ignored so
                ' they never stop the export.
                strSQL = "SELECT count(tblcustomerids.fldcustomerid)as qty From tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 WHERE fldDeleted = 0 AND tblcustomerids.fldcustomerid > 0"
                strSQL &= " and tblcustomerids.fldcustomerid in (select fldcustomerid from tblinvoice where fldaccounting = 0 ) ;"
                rstSQL = New Recordset
                rstSQL.Open(strSQL, tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Try
                    MainForm.pbmain.maximum = rstSQL.Fields("qty").Value + 1
                    MainForm.pbmain.value = 0
                Catch ex As Exception

                End Try
                rstSQL.Close()
                ' The counting connection is closed and a fresh one is opened for the paging loop;
                ' the new one stays open until after the file is written.
                mysql.Close(tmpconnection)


                Dim blnBrowse As Boolean = True
                Dim lLimit As Long = 0
                ' Rows are read in pages with LIMIT offset,size. lLimit starts at 0 and grows by
                ' lSize after each page, and the loop stops at the first page that returns no
                ' rows. For 600 customers the queries use offsets 0, 250 and 500; the query at 750
                ' returns nothing and ends the loop.
                Dim lSize As Long = 250
                Dim tmpstring As String = ""
                tmpconnection = mysql.open("", "", "", "", False)
                Do While blnBrowse = True
                    strSQL = " SELECT tblcustomerids.fldCustomerID, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1, (select fldiso from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry, tblcustomercontacts.fldAdress, tblcustomercontacts.fldCity, tblcustomercontacts.fldZipcode, tblcustomercontacts.fldState, tblcustomerids.fldPhone1, tblcustomerids.fldFax1, tblcustomerids.fldMobile1, tblcustomerids.fldEmail1, tblcustomerids.fldTVA, tblcustomerids.fldLanguage, fldexpertid from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 WHERE fldDeleted = 0 AND tblcustomerids.fldcustomerid > 0"
                    strSQL &= " and tblcustomerids.fldcustomerid in (select fldcustomerid from tblinvoice where fldaccounting = 0 ) limit " & lLimit & "," & lSize & " ;"
                    Dim rstClients As Recordset
                    rstClients = New Recordset
                    rstClients.Open(strSQL, tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    If rstClients.EOF = False Then
                        Dim lClients As Long = rstClients.RecordCount
                        Do While rstClients.EOF = False
                            Try
                                MainForm.pbmain.value += 1
                            Catch ex As Exception

                            End Try
                            ' The current customer id is kept in errormessage. If a field
                            ' conversion fails, the error handler in the Catch block then reports
                            ' which customer caused it.
                            errormessage = rstClients.Fields("fldcustomerid").Value
                            _Expertid = rstClients.Fields("fldcustomerid").Value

                            If _Expertid = ST2(136) Then _Expertid = EasiCommonCustomer
                            Dim tmpline As String = ""
                            ' A CrLf goes before every line except the first, so the file has no
                            ' trailing line break.
                            If tmpstring.Length > 0 Then tmpstring &= vbCrLf
                            Dim tmp As String = "000000000"
                            ' The customer code is the ST2(144) prefix followed by the id,
                            ' zero-padded and cut to its last 8 digits. Id 1234 gives "000001234"
                            ' after padding and "00001234" after Right(..., 8), and the common
                            ' customer gives "00999999". The invoice and payment exports build the
                            ' same code, so their lines match this one.
                            tmp = ST2(144) & Right(tmp & _Expertid, 8)
                            ' The ISO code from tblcountry is written when it is exactly two
                            ' characters long. The value "22" and any other length fall back to
                            ' "BE". Or does not short-circuit, so both tests are always evaluated.
                            If rstClients.Fields("fldcountry").Value = "22" Or Len(rstClients.Fields("fldcountry").Value) <> 2 Then
                                tmpline = tmpline & tmp & "BE"
                            Else
                                tmpline += tmp & rstClients.Fields("fldcountry").Value
                            End If
                            tmp = "          "
                            Dim deckname As String = ""
                            ' A purely numeric name gets a "K" prefix, so "1234" becomes "K1234".
                            ' The "" & form turns a NULL name into an empty string, and single
                            ' quotes are then replaced with spaces.
                            If IsNumeric(rstClients.Fields("fldname").Value) = True Then
                                deckname = "K" & rstClients.Fields("fldname").Value
                            Else
                                deckname = "" & rstClients.Fields("fldname").Value
                            End If
                            deckname = deckname.Replace("'", " ")
                            ' Every text field follows the same pattern: filter the value, append
                            ' a run of spaces, then Left to the field width. Each field is
                            ' therefore exactly that wide, padded when the value is shorter and
                            ' cut when it is longer; "Smith" becomes "Smith" plus five spaces in
                            ' this 10-character field. fctFilterChar does not change the length,
                            ' so it does not upset the widths.
                            tmpline &= Left(fctFilterChar("" & CM.ChangeAccountingChars(deckname)) & tmp, 10)
                            tmp = "                              "
                            ' This 30-character field holds the name and first name joined by a
                            ' space; the name part gets the same conversion and filtering as the
                            ' short field.
                            tmpline &= Left(fctFilterChar("" & CM.ChangeAccountingChars(deckname) & " " & rstClients.Fields("fldFirstname1").Value) & tmp, 30)
                            ' The padding run here is 62 spaces, but Left(..., 60) still fixes the
                            ' address field at 60 characters.
                            tmp = "                                                              "
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldAdress").Value) & tmp, 60)
                            ' Two blank fields of 10 and 5 characters keep the zip code that
                            ' follows at its fixed position.
                            tmpline &= "          "
                            tmpline &= "     "
                            tmp = "          "
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldZipcode").Value) & tmp, 10)
                            tmp = "                                                  "
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldCity").Value) & tmp, 50)
                            ' Language code mapping: 0 becomes "1", 1 becomes "2", 3 becomes "4",
                            ' and 2, 4 or any other value becomes "3".
                            Select Case rstClients.Fields("fldLanguage").Value
                                Case 0
                                    tmpline &= "1"
                                Case 1
                                    tmpline &= "2"
                                Case 2, 4
                                    tmpline &= "3"
                                Case 3
                                    tmpline &= "4"
                                Case Else
                                    tmpline &= "3"
                            End Select
                            tmpline &= "EUR"

                            ' A customer with any fldTVA text is written with "1B" and one without
                            ' with "0G". The 30-character field after it holds the fldTVA value
                            ' itself, or blanks when it is empty.
                            If Len("" & rstClients.Fields("fldTVA").Value) > 0 Then
                                tmpline &= "1B"
                            Else
                                tmpline &= "0G"
                            End If
                            tmp = "                              "
                            tmpline &= Left(rstClients.Fields("fldTVA").Value & tmp, 30)
                            tmpline &= "1"
                            tmpline &= "0"
                            tmp = "                              "
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldState").Value) & tmp, 30)
                            ' tmp still holds 30 spaces from the state field, so these two appends
                            ' add two blank 30-character fields.
                            tmpline &= tmp
                            tmpline &= tmp
                            tmp = "                                                  "
                            ' Phone, fax, mobile and e-mail each take a 50-character field, padded
                            ' from the same 50-space run.
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldPhone1").Value) & tmp, 50)
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldFax1").Value) & tmp, 50)
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldMobile1").Value) & tmp, 50)
                            tmpline &= Left(fctFilterChar("" & rstClients.Fields("fldEmail1").Value) & tmp, 50)
                            tmp = "         "
                            ' ST2(138) is right-aligned in 9 characters and padded on the left
                            ' with spaces, not zeros.
                            tmpline &= Right(tmp & ST2(138), 9)
                            tmpline &= "        "
                            tmpline &= "3"
                            tmpline &= "1"
                            tmpline &= "                              "
                            tmpline &= "                    "
                            tmpline &= "0"
                            tmpstring &= tmpline
                            lClients -= 1
                            rstClients.MoveNext()
                        Loop
                        rstClients.Close()
                    Else
                        blnBrowse = False
                    End If
                    ' The offset grows after every page, including the last, empty one that ends
                    ' the loop.
                    lLimit += lSize
                Loop
                ' The file is written only when at least one customer line was built. An empty
                ' result writes no file and returns False, which stops the whole export run.
                If tmpstring.Length > 0 Then
                    CM.SaveTextToFile(CM.ReplaceAccountingChar(tmpstring), filename, "", ST1(219))
                    If lMessage = True Then
                        MessageBox.Show("Klanten geëxporteerd :" & filename, "Expert M", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                    End If
                    result = True
                End If
                mysql.Close(tmpconnection)
            End If

        Catch ex As Exception
            ' Errors go to mysql.Errorhandler together with the last customer id read. result
            ' stays False unless the save had already completed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, errormessage, 0, False, False)
        Finally
            CM.ResetPBMain()
        End Try

        Return result
    End Function

    ''' <summary>
    ''' Builds three texts from every invoice with fldaccounting = 0 dated on or before a cutoff. V1
    ''' has one header line per invoice, V2 has two lines per detail (net and VAT), and V5 has two
    ''' analytic lines per detail with five keys each. V1 and V2 are saved, the exported invoices
    ''' are flagged, and V5 is saved only when ST1(98) is True. Returns CrLf plus "ok" (also when
    ''' the date or folder prompt is cancelled), or CrLf plus the exception message.
    ''' </summary>
    Private Function Easi_ExportInvoices(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False, Optional ByVal lAll As Boolean = False) As String
        Dim result As String
        Try
            CM.SetPBMain(IIf(_ML, _TL(3136), "Export facturen"), 100)
            ' With lAll True the cutoff stays today. Otherwise the date is passed to
            ' CM.SelectDate, and the export runs only when that call returns True.
            Dim lastdate As Date = Now.Date
            Dim tmpsearch As Boolean = lAll
            If lAll = False Then
                If CM.SelectDate(lastdate, "Facturen exporteren tot en met ....") = True Then
                    tmpsearch = True
                Else
                    tmpsearch = False
                End If
            End If
            If tmpsearch = True Then
                Dim Facturen As String = ""
                If tmpfile.Length = 0 Then
                    Dim folderdialog As FolderBrowserDialog = New FolderBrowserDialog()
                    If folderdialog.ShowDialog() = DialogResult.OK Then
                        Dim rootfolder As String = folderdialog.SelectedPath
                        CM.SaveRegister("ExpertM", "ExportFolder", rootfolder)
                        ' Facturen is a path prefix, not a file name: "-V1.txt", "-V2.txt" and
                        ' "-V5.txt" are appended when saving.
                        Facturen = rootfolder & "\" & "Facturen(" & Format(Now, "yyyyMMddHHmmss") & ")"
                    End If
                Else
                    Facturen = tmpfile
                End If
                If Facturen.Length > 0 Then
                    Dim strV1 As String = ""
                    Dim strV2 As String = ""
                    Dim strV5 As String = ""
                    Dim strSQL As String
                    Dim tmpconnection As ADODB.Connection = mysql.open("", "", "", "", False)
                    Dim strInvoiceIds As String = ""
                    Try
                    Dim rstInvoice As ADODB.Recordset
                    rstInvoice = New Recordset
                    ' The total column sums qty * price * nights over product lines that are not
                    ' comments. The detail query uses the same filter, so the per-line split below
                    ' can be checked against this total. It is NULL when an invoice has no such
                    ' lines. Comparing fldinvoicedate with <= makes the cutoff day inclusive.
                    strSQL = " SELECT tblinvoice.*,(select sum(fldqty*fldprice*fldnights) from tblinvoicedetail WHERE tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0)as total " & _
                    "from tblinvoice where fldaccounting = 0 and fldinvoicedate <=  '" & Format(lastdate, "yyyy-MM-dd") & "' ORDER BY tblinvoice.fldinvoiceid;"
                    rstInvoice.Open(strSQL, tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Try
                        ' The progress maximum is set to RecordCount + 1; any progress-bar error
                        ' is caught and ignored so the export goes on.
                        MainForm.pbmain.value = 0
                        MainForm.pbmain.maximum = rstInvoice.RecordCount + 1
                    Catch ex As Exception

                    End Try
                    Do Until rstInvoice.EOF = True
                        Dim totalInvoice As Double = 0

                        Try
                            MainForm.pbmain.value += 1
                        Catch ex As Exception

                        End Try

                        If strV1.Length > 0 Then strV1 &= vbCrLf
                        ' V1 line: ST2(137) and ST2(140), each zero-padded to 9. Then comes the
                        ' customer code, built exactly as in the customer file (ST2(144) plus 8
                        ' digits, with the common customer mapped), and then "EUR".
                        strV1 &= Right("000000000" & ST2(137), 9)
                        strV1 &= Right("000000000" & ST2(140), 9)
                        Dim tmp As String = "000000000"
                        Dim intexpertid As Long = rstInvoice.Fields("fldcustomerid").Value
                        If intexpertid = ST2(136) Then intexpertid = EasiCommonCustomer
                        strV1 &= ST2(144) & Right(tmp & intexpertid, 8)

                        strV1 &= "EUR"
                        Dim _bTVANormal As Boolean = False
                        ' The sign of the invoice total sets the document type for every line of
                        ' this invoice in V1, V2 and V5. A total of 0 or more, or NULL, gives "F"
                        ' with _bTVANormal False; a negative total gives "C" with _bTVANormal
                        ' True.
                        If IsDBNull(rstInvoice.Fields("Total").Value) = False Then
                            If rstInvoice.Fields("Total").Value >= 0 Then
                                strV1 &= "F"
                                _bTVANormal = False
                            Else
                                strV1 &= "C"
                                _bTVANormal = True
                            End If
                        Else
                            strV1 &= "F"
                            _bTVANormal = False
                        End If
                        ' The invoice number is zero-padded to 9, so 517 becomes "000000517". The
                        ' invoice date and the due date follow as ddMMyyyy.
                        strV1 &= Right("000000000" & rstInvoice.Fields("fldInvoiceNumber").Value, 9)
                        strV1 &= Format(rstInvoice.Fields("fldInvoiceDate").Value, "ddMMyyyy") 'value date equal to invoice date
                        strV1 &= Format(rstInvoice.Fields("fldPayDate").Value, "ddMMyyyy") 'due date
                        strV1 &= "00000010000+"
                        strV1 &= "0"
                        strV1 &= "1"
                        ' Both references end up exactly 20 characters long; the padding literals
                        ' hold more spaces than needed, and Left trims them.
                        strV1 &= Left(rstInvoice.Fields("fldRef1").Value & "                     ", 20)
                        strV1 &= Left(ChangeStrucMed(rstInvoice.Fields("fldPAyRef").Value) & "                      ", 20)
                        ' The amount is written twice and always as a positive number. A credit
                        ' note of -150.50 is written through Accounting_FixNumber(150.5), while
                        ' totalInvoice keeps the signed -150.50 for the rounding check on the
                        ' detail lines. A NULL total writes zeros and sets totalInvoice to 0.
                        If _bTVANormal = False Then
                            If IsDBNull(rstInvoice.Fields("Total").Value) = False Then
                                strV1 &= CM.Accounting_FixNumber(rstInvoice.Fields("Total").Value)
                                strV1 &= CM.Accounting_FixNumber(rstInvoice.Fields("Total").Value)
                                totalInvoice = rstInvoice.Fields("Total").Value
                            Else
                                strV1 &= CM.Accounting_FixNumber(0)
                                strV1 &= CM.Accounting_FixNumber(0)
                                totalInvoice = 0
                            End If
                        Else
                            strV1 &= CM.Accounting_FixNumber(rstInvoice.Fields("Total").Value * -1)
                            strV1 &= CM.Accounting_FixNumber(rstInvoice.Fields("Total").Value * -1)
                            totalInvoice = rstInvoice.Fields("Total").Value
                        End If
                        strV1 &= CM.Accounting_FixNumber(0)
                        ' With ST1(31) True the period is a quarter derived from month - 1: month
                        ' 5 gives 4, which falls in 3 to 5 and writes "02". Otherwise the month is
                        ' written as two digits. The next field is always the year plus the
                        ' two-digit month, such as "yyyy05" for month 5.
                        If ST1(31) = True Then
                            Select Case Month(rstInvoice.Fields("fldInvoicedate").Value) - 1
                                Case 0, 1, 2
                                    strV1 &= "01"
                                Case 3, 4, 5
                                    strV1 &= "02"
                                Case 6, 7, 8
                                    strV1 &= "03"
                                Case 9, 10, 11
                                    strV1 &= "04"
                            End Select
                        Else
                            strV1 &= Right("0" & Month(rstInvoice.Fields("fldInvoicedate").Value), 2)
                        End If
                        strV1 &= Format(rstInvoice.Fields("fldinvoicedate").Value, "yyyy") & Right("0" & Month(rstInvoice.Fields("fldInvoicedate").Value), 2)
                        strV1 &= "0"
                        ' Each detail row carries five analytic keys and the product's account,
                        ' read through scalar subqueries. Each subquery must yield at most one row
                        ' per product for the query to succeed. The rows are read in fldsequence
                        ' order.
                        Dim sqldetail As String = " SELECT tblinvoicedetail.*" & _
                        ",(select fldkey1 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey1" & _
                        ",(select fldkey2 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey2" & _
                        ",(select fldkey3 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey3" & _
                        ",(select fldkey4 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey4" & _
                        ",(select fldkey5 from tblproductsanalytical where tblproductsanalytical.fldproductid = tblinvoicedetail.fldproductid) as fldkey5" & _
                        ",(select fldaccount from tblproducts where tblproducts.fldproductid = tblinvoicedetail.fldproductid) as fldaccount" & _
                        " from tblinvoicedetail WHERE fldinvoiceid = " & rstInvoice.Fields("fldinvoiceid").Value & " AND fldcomment = 0 and fldproductid <> 0 ORDER BY fldsequence;"
                        ' ridetail is reset for each invoice and goes up twice per detail. The net
                        ' line and its V5 line take one number, and the VAT line and its V5 line
                        ' take the next, so an invoice with three details uses 1 to 6.
                        Dim ridetail As Integer = 1
                        Dim rstInvoiceDetail As Recordset
                        rstInvoiceDetail = New Recordset
                        rstInvoiceDetail.Open(sqldetail, tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        ' totalSplit collects the rounded line totals and lIndex counts the
                        ' details read, both per invoice.
                        Dim totalSplit As Double = 0
                        Dim lIndex As Integer = 0
                        Do Until rstInvoiceDetail.EOF = True
                            ' Each key is 10 blanks when NULL. A numeric key is zero-padded on the
                            ' left, so "42" becomes "0000000042"; other text is left-aligned and
                            ' padded or cut to 10.
                            Dim strKey1 As String = "          "
                            Dim strKey2 As String = "          "
                            Dim strKey3 As String = "          "
                            Dim strKey4 As String = "          "
                            Dim strKey5 As String = "          "

                            If IsDBNull(rstInvoiceDetail.Fields("fldkey1").Value) = False Then
                                If IsNumeric(rstInvoiceDetail.Fields("fldkey1").Value) = True Then
                                    strKey1 = Right("0000000000" & rstInvoiceDetail.Fields("fldkey1").Value, 10)
                                Else
                                    strKey1 = Left(rstInvoiceDetail.Fields("fldkey1").Value & "          ", 10)
                                End If
                            End If
                            If IsDBNull(rstInvoiceDetail.Fields("fldkey2").Value) = False Then
                                If IsNumeric(rstInvoiceDetail.Fields("fldkey2").Value) = True Then
                                    strKey2 = Right("0000000000" & rstInvoiceDetail.Fields("fldkey2").Value, 10)
                                Else
                                    strKey2 = Left(rstInvoiceDetail.Fields("fldkey2").Value & "          ", 10)
                                End If
                            End If
                            If IsDBNull(rstInvoiceDetail.Fields("fldkey3").Value) = False Then
                                If IsNumeric(rstInvoiceDetail.Fields("fldkey3").Value) = True Then
                                    strKey3 = Right("0000000000" & rstInvoiceDetail.Fields("fldkey3").Value, 10)
                                Else
                                    strKey3 = Left(rstInvoiceDetail.Fields("fldkey3").Value & "          ", 10)
                                End If
                            End If
                            If IsDBNull(rstInvoiceDetail.Fields("fldkey4").Value) = False Then
                                If IsNumeric(rstInvoiceDetail.Fields("fldkey4").Value) = True Then
                                    strKey4 = Right("0000000000" & rstInvoiceDetail.Fields("fldkey4").Value, 10)
                                Else
                                    strKey4 = Left(rstInvoiceDetail.Fields("fldkey4").Value & "          ", 10)
                                End If
                            End If
                            If IsDBNull(rstInvoiceDetail.Fields("fldkey5").Value) = False Then
                                If IsNumeric(rstInvoiceDetail.Fields("fldkey5").Value) = True Then
                                    strKey5 = Right("0000000000" & rstInvoiceDetail.Fields("fldkey5").Value, 10)
                                Else
                                    strKey5 = Left(rstInvoiceDetail.Fields("fldkey5").Value & "          ", 10)
                                End If
                            End If


                            Dim total As Double = rstInvoiceDetail.Fields("fldprice").Value * rstInvoiceDetail.Fields("fldqty").Value * rstInvoiceDetail.Fields("fldnights").Value
                            'controle na afronding
                            Dim tmpqty As Double = rstInvoiceDetail.Fields(("fldqty")).Value
                            Dim tmpnights As Double = rstInvoiceDetail.Fields(("fldnights")).Value
                            Dim tmpprice As Double = rstInvoiceDetail.Fields(("fldprice")).Value
                            ' The line total is rounded to cents and added to totalSplit; this
                            ' rounded value replaces the product computed just above.
                            total = Math.Round(tmpqty * tmpnights * tmpprice, 2)
                            totalSplit += total
                            ' On the last detail, when lIndex reaches RecordCount - 1, any gap
                            ' between the rounded sum and the invoice total is added to that line.
                            ' Two lines of 10.004 each round to 10.00; totalSplit is then 20.00
                            ' against a total of 20.008, so the last line becomes 10.008 and the
                            ' V2 lines add up to the V1 amount.
                            If lIndex = rstInvoiceDetail.RecordCount - 1 Then
                                If Math.Round(totalSplit, 4) <> Math.Round(totalInvoice, 4) Then
                                    total += totalInvoice - totalSplit
                                End If
                            End If
                            ' The net part comes from CM.CalcExclTVA using the rate TVA returns
                            ' for fldtva. The VAT part is the remainder, so net plus VAT always
                            ' equals the line total.
                            Dim lPrice As Double = CM.CalcExclTVA(total, TVA(rstInvoiceDetail.Fields("fldtva").Value))
                            Dim lPriceTVA As Double = total - lPrice
                            If strV2.Length > 0 Then strV2 &= vbCrLf
                            ' V2 net line: the product account zero-padded to 9, the document
                            ' letter, the invoice number, the description cut to 50, the net
                            ' amount twice, D or C, fldTVA as 3 digits, and the detail sequence
                            ' number.
                            strV2 &= Right("000000000" & rstInvoiceDetail.Fields("fldaccount").Value, 9)
                            If _bTVANormal = True Then
                                strV2 &= "C"
                            Else
                                strV2 &= "F"
                            End If
                            strV2 &= Right("000000000" & rstInvoice.Fields("fldInvoiceNumber").Value, 9)
                            strV2 &= Left(rstInvoiceDetail.Fields("fldDescription").Value & "                                                  ", 50)

                            ' The sign comes from the line total, not from the invoice. A negative
                            ' line is written as a positive amount with "D", and any other line
                            ' with "C", so a negative line inside a normal invoice still gets "D".
                            If total < 0 Then
                                strV2 &= CM.Accounting_FixNumber(lPrice * -1)
                                strV2 &= CM.Accounting_FixNumber(lPrice * -1)
                                strV2 &= "D"
                            Else
                                strV2 &= CM.Accounting_FixNumber(lPrice)
                                strV2 &= CM.Accounting_FixNumber(lPrice)
                                strV2 &= "C"
                            End If
                            strV2 &= Right("000" & rstInvoiceDetail.Fields("fldTVA").Value, 3)
                            strV2 &= Right("000000000" & (ridetail), 9)
                            ' The V5 net line repeats the document letter, invoice number and
                            ' sequence of the V2 net line, then adds ST2(130), the five keys, the
                            ' net amount twice, a quantity and the description. The shared
                            ' sequence number lets each V5 line be matched to its V2 line.
                            If strV5.Length > 0 Then strV5 &= vbCrLf
                            If _bTVANormal = True Then
                                strV5 &= "C"
                            Else
                                strV5 &= "F"
                            End If
                            strV5 &= Right("000000000" & rstInvoice.Fields("fldInvoiceNumber").Value, 9)
                            strV5 &= Right("000000000" & ridetail, 9)
                            ' Str puts a leading space before a non-negative number, and Trim
                            ' removes it, so only the digits are written.
                            strV5 &= Trim(Str(ST2(130)))
                            strV5 &= strKey1
                            strV5 &= strKey2
                            strV5 &= strKey3
                            strV5 &= strKey4
                            strV5 &= strKey5
                            If total < 0 Then
                                strV5 &= CM.Accounting_FixNumber(lPrice * -1)
                            Else
                                strV5 &= CM.Accounting_FixNumber(lPrice)
                            End If
                            If total < 0 Then
                                strV5 &= CM.Accounting_FixNumber(lPrice * -1)
                            Else
                                strV5 &= CM.Accounting_FixNumber(lPrice)
                            End If
                            ' With ST1(186) False the quantity field is nights * qty; with it True
                            ' the field is 0.
                            If ST1(186) = False Then
                                strV5 &= CM.Accounting_FixNumber(rstInvoiceDetail.Fields("fldNights").Value * rstInvoiceDetail.Fields("fldQTY").Value)
                            Else
                                strV5 &= CM.Accounting_FixNumber(0)
                            End If
                            strV5 &= Left(rstInvoiceDetail.Fields("fldDescription").Value & "                                                       ", 50)

                            If total < 0 Then
                                strV5 &= "D"
                            Else
                                strV5 &= "C"
                            End If
                            ridetail += 1

                            'tva
                            strV2 &= vbCrLf
                            ' VAT line: the account comes from ST3(61) for a credit note and from
                            ' ST3(60) otherwise, followed by the document letter. The amount is
                            ' lPriceTVA, with D or C from the line total, then the fixed code
                            ' "011" and the next sequence number.
                            If _bTVANormal = True Then
                                strV2 &= Right("000000000" & ST3(61), 9) & "C"
                            Else
                                strV2 &= Right("000000000" & ST3(60), 9) & "F"
                            End If
                            strV2 &= Right("000000000" & rstInvoice.Fields("fldInvoiceNumber").Value, 9)
                            strV2 &= Left(rstInvoiceDetail.Fields("fldDescription").Value & "                                                       ", 50)
                            If total < 0 Then
                                strV2 &= CM.Accounting_FixNumber(lPriceTVA * -1)
                                strV2 &= CM.Accounting_FixNumber(lPriceTVA * -1)
                                strV2 &= "D"
                            Else
                                strV2 &= CM.Accounting_FixNumber(lPriceTVA)
                                strV2 &= CM.Accounting_FixNumber(lPriceTVA)
                                strV2 &= "C"
                            End If
                            strV2 &= "011"
                            strV2 &= Right("000000000" & ridetail, 9)

                            strV5 &= vbCrLf
                            ' The V5 line for VAT mirrors the V5 net line, with lPriceTVA in place
                            ' of lPrice.
                            If _bTVANormal = True Then
                                strV5 &= "C"
                            Else
                                strV5 &= "F"
                            End If
                            strV5 &= Right("000000000" & rstInvoice.Fields("fldInvoiceNumber").Value, 9)
                            strV5 &= Right("000000000" & ridetail, 9)
                            strV5 &= Trim(Str(ST2(130)))
                            strV5 &= strKey1
                            strV5 &= strKey2
                            strV5 &= strKey3
                            strV5 &= strKey4
                            strV5 &= strKey5
                            If total < 0 Then
                                strV5 &= CM.Accounting_FixNumber(lPriceTVA * -1)
                            Else
                                strV5 &= CM.Accounting_FixNumber(lPriceTVA)
                            End If
                            If total < 0 Then
                                strV5 &= CM.Accounting_FixNumber(lPriceTVA * -1)
                            Else
                                strV5 &= CM.Accounting_FixNumber(lPriceTVA)
                            End If
                            If ST1(186) = False Then
                                strV5 &= CM.Accounting_FixNumber(rstInvoiceDetail.Fields("fldNights").Value * rstInvoiceDetail.Fields("fldQTY").Value)
                            Else
                                strV5 &= CM.Accounting_FixNumber(0)
                            End If
                            ' Appending "" turns a NULL description into an empty string before it
                            ' is padded and cut to 50.
                            Dim tmprcd As String = rstInvoiceDetail.Fields("flddescription").Value & ""
                            tmprcd &= "                                                                     "
                            tmprcd = Left(tmprcd, 50)
                            strV5 &= tmprcd
                            If total < 0 Then
                                strV5 &= "D"
                            Else
                                strV5 &= "C"
                            End If
                            ridetail += 1
                            lIndex += 1
                            rstInvoiceDetail.MoveNext()
                        Loop
                        rstInvoiceDetail.Close()
                        ' Each invoice id is collected here and flagged once V1 and V2 are saved.
                        ' fldaccounting = 1 keeps it out of later runs and out of the customer query.
                        strInvoiceIds &= "," & rstInvoice.Fields("fldinvoiceid").Value
                        rstInvoice.MoveNext()
                    Loop
                    rstInvoice.Close()
                    ' Files are saved in the order V1, V2, V5. Invoices are flagged only after
                    ' both V1 and V2 report True, and before V5 is written, so a V5 failure does
                    ' not undo or hold back the flag. With no matching invoices, V1 and V2 are
                    ' passed as empty texts and no update runs.
                    If CM.SaveTextToFile(CM.ReplaceAccountingChar(strV1), Facturen & "-V1.txt", "", ST1(219)) = True Then
                        If CM.SaveTextToFile(CM.ReplaceAccountingChar(strV2), Facturen & "-V2.txt", "", ST1(219)) = True Then
                            If strInvoiceIds.Length > 0 Then
                                ' Substring(1) drops the leading comma, so ",12,15" becomes
                                ' "12,15". fldnochange is set to 1 together with fldaccounting.
                                tmpconnection.Execute(" update tblinvoice set fldnochange = 1, fldaccounting = 1 where fldinvoiceid in (" & strInvoiceIds.Substring(1) & ");")
                            End If
                            If ST1(98) = True Then
                                If CM.SaveTextToFile(CM.ReplaceAccountingChar(strV5), Facturen & "-V5.txt", "", ST1(219)) = True Then
                                    If lMessage = True Then
                                        MessageBox.Show("Facturen werden geëxporteerd!", "Expert M", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                                    End If
                                End If
                            Else
                                If lMessage = True Then
                                    MessageBox.Show("Facturen werden geëxporteerd!", "Expert M", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                                End If
                            End If
                        End If
                    End If
                    Finally
                        ' The Finally closes the connection on every path. An exception then
                        ' reaches the outer Catch, which logs it and returns its message.
                        mysql.Close(tmpconnection)
                    End Try
                End If
            End If


            result = vbCrLf & "ok"
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            result = vbCrLf & ex.Message
        Finally
            CM.ResetPBMain()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Exports every payment that is not yet flagged with fldexport, is linked to an invoice
    ''' (fldInvoiceId not 0) and has a non-zero fldSum. Each payment gives one B1 header line and
    ''' two B2 lines, one on the customer code and one on a payment account, with opposite D/C
    ''' letters. A trace of the query, the counts and the payment ids is stored in tblerrors on
    ''' every run. Returns CrLf plus "ok" or plus the exception message.
    ''' </summary>
    Private Function Easi_ExportPayment(Optional ByVal tmpfile As String = "", Optional ByVal lMessage As Boolean = False) As String
        Dim tmp As String
        Try
            CM.SetPBMain(IIf(_ML, _TL(3137), "Export betalingen : "), 100)
            Dim filename As String = ""
            If tmpfile.Length = 0 Then
                Dim folderdialog As FolderBrowserDialog = New FolderBrowserDialog()
                If folderdialog.ShowDialog() = DialogResult.OK Then
                    Dim rootfolder As String = folderdialog.SelectedPath
                    CM.SaveRegister("ExpertM", "ExportFolder", rootfolder)
                    ' The name is a prefix; "-B1.txt" and "-B2.txt" are added when saving.
                    filename = rootfolder & "\" & "Betalingen(" & Format(Now, "yyyyMMddHHmmss") & ")"
                End If
            Else
                filename = tmpfile
            End If

            Dim tmpstring As String = ""
            If filename.Length > 0 Then
                Dim strMain As String = ""
                Dim strDetail As String = ""
                Dim tmpconnection As ADODB.Connection = mysql.open("", "", "", "", False)
                Dim strPaymentIds As String = ""
                Try
                Dim rstSQL As ADODB.Recordset
                rstSQL = New Recordset
                ' The invoice total uses the same sum as the invoice export, so a payment on a
                ' credit note shows up as a negative total. Both joins are LEFT JOINs, so
                ' fldAccount, fldpayref and total can be NULL, and each use below either checks
                ' for NULL or tolerates it.
                Dim strSQL As String = " SELECT fldID, tblinvoicepayment.fldInvoiceid, fldSum, fldAccount, flddateTime, fldExport, tblinvoicepayment.fldcustomerid, fldInfo " & _
                ", fldInvoiceYear, fldInvoiceNumber" & _
                ",(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoicepayment.fldinvoiceid" & _
                " and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0) as total" & _
                ",tblinvoice.fldpayref " & _
                " FROM (tblinvoicepayment LEFT JOIN tblpaymethods  On tblinvoicepayment.fldMethod = tblpaymethods.fldPayID) " & _
                " LEFT JOIN tblinvoice  " & _
                "ON tblinvoicepayment.fldInvoiceid = tblinvoice.fldInvoiceID " & _
                " WHERE NOT fldExport  " & _
                "AND NOT tblinvoicepayment.fldInvoiceId = 0  " & _
                "AND fldSum <> 0 " & _
                " ORDER BY fldId  " & _
                ";"
                ' tmpstring is only a trace. It starts with the SQL and gains the record count and
                ' each payment id, and it goes to tblerrors, not to the export files.
                tmpstring &= strSQL
                rstSQL.Open(strSQL, tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Try
                    tmpstring &= vbCrLf & "recordcount : " & rstSQL.RecordCount
                    MainForm.pbmain.maximum = rstSQL.RecordCount + 1
                Catch ex As Exception
                    tmpstring &= vbCrLf & ex.Message
                End Try
                Do Until rstSQL.EOF = True
                    tmpstring += vbCrLf & "record start : " & rstSQL.Fields("fldid").Value
                    Dim _Expertid As Long
                    _Expertid = rstSQL.Fields("fldcustomerid").Value
                    ' The common customer mapping is repeated here, so the B2 lines use the same
                    ' code as the customer and invoice files.
                    If _Expertid = ST2(136) Then _Expertid = EasiCommonCustomer
                    Try
                        MainForm.pbmain.value += 1
                    Catch ex As Exception

                    End Try

                    If strMain.Length > 0 Then strMain &= vbCrLf
                    ' Each payment id is collected with a leading comma for the final UPDATE. One
                    ' id is added per row, so the list matches the B1 lines.
                    strPaymentIds &= "," & rstSQL.Fields("fldID").Value
                    ' B1 line: ST3(59) and the payment id, each zero-padded to 9, then the payment
                    ' date as ddMMyyyy. The period follows (quarter or month, as in the invoice
                    ' export), then year and month, "0", and the converted payment reference.
                    strMain &= Right("000000000" & ST3(59), 9)
                    strMain &= Right("000000000" & rstSQL.Fields("fldID").Value, 9)
                    strMain &= Format(rstSQL.Fields("fldDateTime").Value, "ddMMyyyy")
                    If ST1(31) = True Then
                        Select Case Month(rstSQL.Fields("fldDateTime").Value) - 1
                            Case 0, 1, 2
                                strMain &= "01"
                            Case 3, 4, 5
                                strMain &= "02"
                            Case 6, 7, 8
                                strMain &= "03"
                            Case 9, 10, 11
                                strMain &= "04"
                        End Select
                    Else
                        strMain &= Format(rstSQL.Fields("fldDateTime").Value, "MM")
                    End If
                    strMain &= Format(rstSQL.Fields("fldDateTime").Value, "yyyyMM")
                    strMain &= "0"
                    ' fldpayref comes through a LEFT JOIN; ChangeStrucMed pads a NULL or short one to
                    ' 20 characters.
                    strMain &= "" & ChangeStrucMed(rstSQL.Fields("fldpayref").Value)

                    If strDetail.Length > 0 Then strDetail &= vbCrLf
                    ' B2 customer line: Right of the 10-character literal gives "000000001",
                    ' followed by line type "1", the payment id and the same customer code as in
                    ' the customer file.
                    strDetail &= Right("0000000001", 9)
                    strDetail &= "1"
                    strDetail &= Right("000000000" & rstSQL.Fields("fldID").Value, 9)
                    strDetail &= ST2(144) & Right("00000000" & _Expertid, 8)
                    ' When the invoice total is negative the payment sum is negated, so a fldSum
                    ' of -50 on a credit note is written as 50. A non-negative or NULL total
                    ' writes fldSum unchanged.
                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstsql.fields("total").value >= 0 Then
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                        Else
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value * -1)
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value * -1)
                        End If
                    Else
                        strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                        strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                    End If

                    strdetail &= "EUR"
                    Dim Payment As String = ""
                    ' fldInfo becomes the 50-character description. Line breaks are replaced with
                    ' two spaces, which keeps the field on one line and keeps its length.
                    If IsDBNull(rstSQL.Fields("fldinfo").Value) = False Then
                        Payment = rstSQL.Fields("fldinfo").Value
                    End If
                    strdetail &= Left(Payment.Replace(vbCrLf, "  ") & "                                                  ", 50)
                    ' The customer line gets C for a normal invoice and D for a credit note. The
                    ' account line below uses the opposite letter, so the two lines balance.
                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstSQL.Fields("total").Value >= 0 Then
                            strDetail &= "C"
                        Else
                            strDetail &= "D"
                        End If
                    Else
                        strDetail &= "C"
                    End If
                    strDetail &= "00"
                    ' The document letter F or C and the 9-digit invoice number match the V1 line
                    ' of the paid invoice, which links the payment to that invoice.
                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstSQL.Fields("total").Value >= 0 Then
                            strDetail &= "F"
                        Else
                            strDetail &= "C"
                        End If
                    Else
                        strDetail &= "F"
                    End If
                    strDetail &= Right("000000000" & rstSQL.Fields("fldInvoiceNumber").Value, 9)
                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstSQL.Fields("total").Value >= 0 Then
                            strDetail &= CM.Accounting_FixNumber(rstSQL.Fields("fldSum").Value)
                        Else
                            strDetail &= CM.Accounting_FixNumber(rstSQL.Fields("fldSum").Value * -1)
                        End If
                    Else
                        strdetail &= CM.Accounting_FixNumber(rstsql.fields("fldsum").value)
                    End If
                    ' Here the id is zero-padded to 9 without the ST2(144) prefix.
                    strDetail &= Right("000000000" & _Expertid, 9)
                    strDetail &= "000000000"
                    strDetail &= "" & ChangeStrucMed(rstSQL.Fields("fldpayref").Value)

                    strDetail &= vbCrLf
                    strDetail &= Right("0000000002", 9)
                    strDetail &= "3"
                    strDetail &= Right("000000000" & rstSQL.Fields("fldID").Value, 9)
                    ' Second B2 line, of type "3". Its account is the payment method's account;
                    ' when that is NULL, the account of pay method 1 is read for this payment, and
                    ' a fixed account is used when that row is missing.
                    If IsDBNull(rstSQL.Fields("fldAccount").Value) = False Then
                        strDetail &= Right("000000000" & rstSQL.Fields("fldAccount").Value, 9)
                    Else
                        Dim Betaalwijzen As ADODB.Recordset
                        Betaalwijzen = New Recordset
                        Betaalwijzen.Open(" SELECT fldAccount  FROM tblpaymethods  WHERE fldPayId = 1  ;", tmpconnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Betaalwijzen.EOF = False Then
                            strDetail &= Right("000000000" & Betaalwijzen.Fields("fldAccount").Value, 9)
                        Else
                            strDetail &= Right("000000000580000", 9)
                        End If
                        Betaalwijzen.Close()
                    End If

                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstSQL.Fields("total").Value >= 0 Then
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                        Else
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value * -1)
                            strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value * -1)
                        End If
                    Else
                        strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                        strdetail &= cm.accounting_fixnumber(rstsql.fields("fldsum").value)
                    End If
                    strdetail &= "EUR"

                    strdetail &= Left(Payment.Replace(vbCrLf, "  ") & "                                                  ", 50)
                    If IsDBNull(rstsql.fields("total").value) = False Then
                        If rstsql.fields("total").value >= 0 Then
                            strdetail &= "D"
                        Else
                            strdetail &= "C"
                        End If
                    Else
                        strdetail &= "D"
                    End If
                    strdetail &= "00"
                    If IsDBNull(rstsql.fields("total").value) = False Then
                        If rstsql.fields("total").value >= 0 Then
                            strdetail &= "F"
                        Else
                            strdetail &= "C"
                        End If
                    Else
                        strdetail &= "F"
                    End If
                    strdetail &= right("000000000" & rstsql.fields("fldInvoiceNumber").value, 9)
                    If IsDBNull(rstSQL.Fields("total").Value) = False Then
                        If rstSQL.Fields("total").Value >= 0 Then
                            strdetail &= CM.Accounting_FixNumber(rstSQL.Fields("fldSum").Value)
                        Else
                            strdetail &= CM.Accounting_FixNumber(rstSQL.Fields("fldSum").Value * -1)
                        End If
                    Else
                        strdetail &= CM.Accounting_FixNumber(rstsql.fields("fldsum").value)
                    End If
                    strdetail &= Right("000000000" & _expertid, 9)
                    strdetail &= "000000000"
                    strdetail &= "" & ChangeStrucMed(rstsql.fields("fldpayref").value)

                    rstSQL.MoveNext()
                Loop
                rstSQL.Close()
                tmpstring &= vbCrLf & "sluiten van de recordset"
                tmpstring &= vbCrLf & "Lengte strmain : " & strMain.Length
                tmpstring &= vbCrLf & "Lengte strdetail :" & strDetail.Length

                ' The trace is inserted into tblerrors before any file is saved, on every run,
                ' including runs with no payments. Backslashes and single quotes are escaped so
                ' the text fits inside the quoted SQL literals.
                tmpconnection.Execute("insert into tblerrors (fldid,flddatetime,fldmessage,flddescription,fldcomputername,flduser)values(0,now(),'Easi Export - payment info','" & tmpstring.Replace("\", "\\").Replace("'", "\'") & "','" & My.Computer.Name.Replace("\", "\\").Replace("'", "\'") & "','" & My.User.Name.Replace("\", "\\").Replace("'", "\'") & "');")

                ' With no payments strMain is empty, so no files are saved and no update runs.
                ' Otherwise strPaymentIds holds at least one id, so Substring(1) in the update is
                ' valid.
                If strMain.Length > 0 Then
                    If CM.SaveTextToFile(CM.ReplaceAccountingChar(strMain), filename & "-B1.txt", "", ST1(219)) = True Then
                        Dim tmpname As String = filename & "-B2.txt"
                        If CM.SaveTextToFile(CM.ReplaceAccountingChar(strDetail), tmpname, "", ST1(219)) = True Then
                            ' Payments are flagged only after both B1 and B2 are saved, so a
                            ' failed write leaves them for the next run. This update flags only
                            ' the payments read above.
                            tmpconnection.Execute("UPDATE tblinvoicepayment SET fldexport = 1 WHERE fldexport = 0 AND fldid IN (" & strPaymentIds.Substring(1) & ");")
                        End If
                    End If
                End If
                Finally
                    mysql.Close(tmpconnection)
                End Try
                ' The confirmation appears whenever a file name was set, even when there were no
                ' payments to save.
                If lMessage = True Then
                    MessageBox.Show(IIf(_ML, _TL(3138), "Betalingen werden geëxporteerd!") & vbCrLf & filename & "-B1.txt" & vbCrLf & filename & "-B2.txt", "Expert M", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Information)
                End If
            End If
            tmp = vbCrLf & "ok"
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            tmp = vbCrLf & ex.Message
        Finally
            CM.ResetPBMain()
        End Try
        Return tmp
    End Function

#End Region

#Region "Functions"

    ''' <summary>
    ''' Replaces each of * ' " ? # ] [ with a space and returns the result, so "A*B#C" becomes "A B
    ''' C". The length never changes, which keeps the fixed-width fields built from the result
    ''' aligned.
    ''' </summary>
    Private Function fctFilterChar(ByVal lString As String) As String
        Dim tmpString As String = ""
        ' Each pass picks one of the seven characters; all seven are handled in turn.
        For it As Integer = 1 To 7
            Select Case it
                Case 1
                    tmpString = "*"
                Case 2
                    tmpString = "'"
                Case 3
                    tmpString = Chr(34)
                Case 4
                    tmpString = "?"
                Case 5
                    tmpString = "#"
                Case 6
                    tmpString = "]"
                Case 7
                    tmpString = "["
            End Select
            Dim li As Integer = 1
            Do While li > 0
                ' InStr is 1-based and returns 0 when the character is absent, which ends the
                ' inner loop. The search resumes at the replaced position, which is now a space,
                ' so both characters of a run like "**" are replaced.
                li = InStr(li, lString, tmpString, CompareMethod.Text)
                If li > 0 Then
                    ' Left keeps the text before the match and Mid keeps the text after it, so
                    ' exactly one character is swapped for a space.
                    lString = Left(lString, li - 1) & " " & Mid(lString, li + 1)
                End If
            Loop
        Next
        Return lString
    End Function

#End Region

End Class
