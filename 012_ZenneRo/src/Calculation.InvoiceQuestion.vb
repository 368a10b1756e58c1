' Handles what happens to a reservation's invoice after it is made, and writes calculation grid
' rows into an invoice. A dialog lets the user open, print, pay, pay and print, or cancel an
' invoice. Cancelling copies the invoice lines back into the reservation products and deletes the
' invoice, but only when it is the newest invoice. AddInvoiceDetail turns rows of the grid vs into
' one multi-row insert on tblinvoicedetail and returns the total of the line sums it wrote. Both
' run their SQL through ADODB and report failures to mysql.Errorhandler along with the statement
' last built in strSQL.
Imports C1.Win.C1FlexGrid
Imports ADODB

Partial Public Class Calculation
    Inherits UserControl

#Region "face"


    ''' <summary>
    ''' Shows the invoice question dialog for one invoice and acts on the choice stored in its
    ''' result. Rollback only sets whether the dialog's rollback button is enabled. Each branch
    ''' opens its own connection and closes it again. Any exception goes to mysql.Errorhandler with
    ''' whatever strSQL held at that moment.
    ''' </summary>
    Private Sub question(ByVal linvoiceid As Long, ByVal lcustomerid As Long, ByVal lReservationid As Long, Optional ByVal Rollback As Boolean = True)
        Dim strSQL As String = ""
        Dim frmInvoices As frmInvoiceQuestion = Nothing
        Try
            frmInvoices = New frmInvoiceQuestion
            frmInvoices.btRollback.Enabled = Rollback
            frmInvoices.cInvoiceId = linvoiceid
            frmInvoices.ShowDialog()

            ' Only values 0 to 4 are handled; any other result does nothing except close the
            ' dialog.
            Select Case frmInvoices.result
                Case 0
                    'Open factuur
                    Dim tmpConnection As Connection = mysql.open
                    JalveRix.clGlobal.Mainform.ShowInvoice(tmpConnection, linvoiceid)
                    mysql.Close(tmpConnection)
                Case 1
                    'Print factuur
                    Dim lprint As New JalveRix.clPrintPreview
                    Dim MyConnection = mysql.open
                    ' Sends the invoice template for this invoice id straight to the printer, not
                    ' to a preview.
                    lprint.PrintTemplate(MyConnection, JalveRix.clGlobal.TemplateType.Invoice, linvoiceid, False, JalveRix.clGlobal.InvoiceDestination.Print, False)
                    mysql.Close(MyConnection)
                Case 2
                    PR.PayRegistration(linvoiceid, lcustomerid, lReservationid, 0)
                Case 3

                    ' Payment is registered before printing, so if the payment call throws, the
                    ' outer handler takes over and nothing is printed.
                    PR.PayRegistration(linvoiceid, lcustomerid, lReservationid, 0)

                    'Print factuur
                    Dim lprint As New JalveRix.clPrintPreview
                    Dim MyConnection = mysql.open
                    lprint.PrintTemplate(MyConnection, JalveRix.clGlobal.TemplateType.Invoice, linvoiceid, False, JalveRix.clGlobal.InvoiceDestination.Print, False)
                    mysql.Close(MyConnection)
                Case 4
                    'Annuleren
                    If MessageBox.Show("Weet U zeker dat U het de gemaakte factuur wilt annuleren?" & vbLf & "Dit is enkel mogelijk als dit de laatste factuur is!", "WAARSCUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                        ' This connection is closed in the inner Finally, so a failure in any step
                        ' below still releases it before the outer handler runs.
                        Dim tmpConnection As Connection = mysql.open
                        Try
                        ' New reservation lines are numbered after the highest existing sequence
                        ' of the reservation, starting at 1 when there are none. Example: a max
                        ' sequence of 4 gives 5, 6 and so on for the copied lines.
                        Dim volgnr As Integer = 1
                        strSQL = "select max(fldsequence) as sequence from tblreservationproducts where fldreservationid = " & lReservationid & ";"
                        Dim adors As New Recordset
                        adors.Open(strSQL, tmpConnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not IsDBNull(adors.Fields("sequence").Value) Then
                            volgnr = adors.Fields("sequence").Value + 1
                        End If
                        adors.Close()

                        ' The newest invoice id decides whether this invoice may be removed. An
                        ' empty table leaves it at 0.
                        strSQL = "select max(fldinvoiceid)as lastinvoice from tblinvoice;"
                        Dim lastinvoiceid As Long = 0
                        adors = New Recordset
                        adors.Open(strSQL, tmpConnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If Not IsDBNull(adors.Fields("lastinvoice").Value) Then
                            lastinvoiceid = adors.Fields("lastinvoice").Value
                        End If
                        adors.Close()

                        ' Lines are read in invoice order so they keep that order once they are
                        ' copied into the reservation.
                        strSQL = "select fldproductid,flddescription,fldnights,fldprice,fldqty from tblinvoicedetail where fldinvoiceid = " & linvoiceid & " order by fldsequence;"
                        adors = New Recordset
                        adors.Open(strSQL, tmpConnection, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        strSQL = ""
                        Dim omschrijving As String
                        Dim prijs As Double
                        Dim aantal As Double
                        Dim soort As Integer
                        While Not adors.EOF
                            omschrijving = adors.Fields("flddescription").Value
                            prijs = adors.Fields("fldprice").Value
                            aantal = adors.Fields("fldqty").Value
                            soort = 1
                            ' Lines without a product (product id 0) are copied with calc type 3,
                            ' and all others with 1.
                            If adors.Fields("fldproductid").Value = 0 Then
                                soort = 3
                            End If
                            If strSQL.Length > 0 Then strSQL = strSQL & ","
                            ' Values follow the insert's column order: the invoice price goes into
                            ' fldsum, and fldto and fldextra are 0. Backslashes are doubled before
                            ' quotes are escaped; in the other order, the backslash added for a
                            ' quote would be doubled too and end the string early. Str writes
                            ' numbers with a period whatever the locale.
                            strSQL = strSQL & "(" & lReservationid & "," & volgnr & "," & adors.Fields("fldproductid").Value & ",'" & omschrijving.Replace("\", "\\").Replace("'", "\'") & "'," & adors.Fields("fldnights").Value & "," & Str(aantal) & "," & Str(prijs) & "," & soort & ",0,0)"
                            volgnr = volgnr + 1
                            adors.MoveNext()
                        End While
                        adors.Close()
                        ' All lines go in one multi-row insert. It is skipped when the invoice has
                        ' no lines, because an empty VALUES list is not valid SQL, and when the
                        ' invoice is not the latest, because it then stays.
                        If strSQL.Length > 0 AndAlso linvoiceid = lastinvoiceid Then
                            strSQL = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values" & strSQL
                            tmpConnection.Execute(strSQL)
                        End If

                        If linvoiceid = lastinvoiceid Then

                            ' The header is deleted, then its lines, then linked payments are set
                            ' to invoice 0. This keeps the payment records but detaches them from
                            ' the removed number.
                            tmpConnection.Execute(" DELETE FROM tblinvoice WHERE fldInvoiceid = " & linvoiceid & " ;")
                            tmpConnection.Execute(" DELETE FROM tblinvoicedetail WHERE fldInvoiceid = " & linvoiceid & " ;")
                            tmpConnection.Execute(" UPDATE tblinvoicepayment SET fldInvoiceid = 0 WHERE fldInvoiceid = " & linvoiceid & " ;")
                            ' Setting auto_increment to 0 makes MySQL move the counter to one
                            ' above the highest remaining id, so the next invoice reuses the
                            ' removed number.
                            tmpConnection.Execute("ALTER TABLE tblinvoice auto_increment = 0;")
                        Else
                            MessageBox.Show("Deze factuur kan niet meer verwijderd worden. Het is niet de laatste factuur!", "Waarsschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                        ' Reloaded even when deletion was refused, so the grid shows the
                        ' current lines.
                        LoadCalc(tmpConnection, lReservationid, lcustomerid)
                        Finally
                        mysql.Close(tmpConnection)
                        End Try
                    End If
            End Select


            ' Close runs only when no exception occurred; the Dispose in Finally covers both
            ' paths.
            frmInvoices.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
        Finally
            If frmInvoices IsNot Nothing Then frmInvoices.Dispose()
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' Writes rows of vs as lines of invoice linvoiceid and returns the sum of column 7 over the
    ''' product rows it wrote. With lOverwrite, the invoice's existing lines are deleted first and
    ''' numbering starts from 0; otherwise numbering continues after the invoice's highest sequence.
    ''' lTO switches between writing only TO rows and writing all other rows, and selected limits
    ''' the latter to selected rows.
    ''' </summary>
    Private Function AddInvoiceDetail(ByVal dbconn As Connection, ByVal linvoiceid As Long, Optional ByVal lOverwrite As Boolean = True, Optional ByVal lTO As Boolean = False, Optional ByVal selected As Boolean = False) As Decimal
        Dim strSQL As String = ""
        Dim Sum As Decimal = 0
        Try
            ' voldindex is the offset added to each grid row index to form the line sequence.
            Dim voldindex As Integer = 0
            If lOverwrite = False Then
                Dim adors As New Recordset
                strSQL = " SELECT MAX(fldsequence) from tblinvoicedetail where fldinvoiceid = " & linvoiceid & ";"
                adors.Open(strSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not IsDBNull(adors.Fields(0).Value) Then
                    voldindex = adors.Fields(0).Value
                End If
                adors.Close()
            Else
                strSQL = "delete from tblinvoicedetail where fldinvoiceid = " & linvoiceid & " ;"
                dbconn.Execute(strSQL)
                voldindex = 0
            End If
            Dim insertSQL As String = ""
            ' In TO mode with a reservation loaded, a comment line describing the reservation
            ' comes first. It takes the next sequence and pushes the grid rows one further.
            ' Example: when overwriting, the header gets 1 and grid row 1 gets 2.
            If lTO And ReservationID <> 0 Then
                Dim adors As New Recordset
                'Entiteiten informatie laden.
                Dim voicher As String
                strSQL = " SELECT (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as name,tblreservation.fldyear,tblreservation.fldresnr,tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldvoicher FROM tblreservation WHERE tblreservation.fldreservationid = " & ReservationID & ";"
                adors.Open(strSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                If Not adors.EOF Then
                    voicher = "Voicher : " & adors.Fields("fldvoicher").Value & " ==> " & adors.Fields("fldyear").Value & ", " & adors.Fields("fldresnr").Value & " : " & adors.Fields("fldbegindate").Value & " <-> " & adors.Fields("fldenddate").Value & " (" & adors.Fields("name").Value & ")"
                    If insertSQL.Length > 0 Then insertSQL = insertSQL & ","
                    voldindex = voldindex + 1
                    ' Comment lines use fldcomment 1, an empty article number, account 700000 and
                    ' zero for every amount.
                    insertSQL = insertSQL & "(" & linvoiceid & "," & voldindex & ",1,'',700000,'" & voicher.Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0,0)"
                End If
                adors.Close()
            End If
            ' Reading starts at row 1 and the last grid row is never read. The sequence is the
            ' grid row index plus the offset, so skipped rows leave gaps. Example: writing rows 1
            ' and 3 with offset 2 gives sequences 3 and 5.
            For i As Integer = 1 To vs.Rows.Count - 2
                If lTO = False Then
                    ' Outside TO mode, TO rows are never written. With selected set, only
                    ' selected rows are written.
                    If vs.Rows(i).UserData <> JalveRix.clGlobal.calcType.enTO Then
                        If selected = False Or (selected = True And vs.Rows(i).Selected = True) Then
                            'Omschrijving toevoegen
                            Dim voldproductid As Long = vs.GetData(i, 1)
                            If vs.Rows(i).UserData = JalveRix.clGlobal.calcType.enComment Then
                                If insertSQL.Length > 0 Then insertSQL = insertSQL & ","
                                ' Comment rows are written as comment lines with every amount at zero.
                                insertSQL = insertSQL & "(" & linvoiceid & "," & (i + voldindex) & ",1,'',700000,'" & vs.GetDataDisplay(i, 3).Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0,0)"
                            Else
                                Dim voldomschrijving As String = vs.GetDataDisplay(i, 3)
                                Dim voldnights As Integer = vs.GetData(i, 4)
                                Dim voldqty As Double = vs.GetData(i, 5)
                                Dim voldprice As Double = vs.GetData(i, 6)
                                Dim voldsum As Double = vs.GetData(i, 7)
                                ' Product rows whose sum is 0 are left out and add nothing to the
                                ' total.
                                If voldsum <> 0 Then
                                    If insertSQL.Length > 0 Then insertSQL = insertSQL & ","
                                    ' Article number, account and VAT come from tblproducts by
                                    ' subquery when the insert runs, not from the grid.
                                    ' Str(...).Trim drops the leading space that Str adds to
                                    ' non-negative numbers.
                                    insertSQL = insertSQL & "(" & linvoiceid & "," & (i + voldindex) & ",0,(select fldarticlenr from tblproducts where tblproducts.fldproductid = " & voldproductid & "),(select fldaccount from tblproducts where tblproducts.fldproductid = " & voldproductid & "),'" & voldomschrijving.Replace("\", "\\").Replace("'", "\'") & "'," & Str(voldprice).Trim & ",(select fldtva from tblproducts where tblproducts.fldproductid = " & voldproductid & ")," & Str(voldqty).Trim & "," & Str(voldnights).Trim & "," & voldproductid & ")"
                                    ' When global setting 213 is on, a product of type 1 also gets
                                    ' a guarantee record. That record is executed at once, before
                                    ' the batched invoice insert, so it stays even if that insert
                                    ' later fails.
                                    If JalveRix.clGlobal.ST1(213) = True Then
                                        Dim lcreated As Boolean = False
                                        Dim lrecset As New Recordset
                                        strSQL = " select fldtype from tblproducts where fldproductid = " & voldproductid & ";"
                                        lrecset.Open(strSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                                        If Not lrecset.EOF Then
                                            If lrecset.Fields("fldtype").Value = 1 Then
                                                lcreated = True
                                            End If
                                        End If
                                        lrecset.Close()
                                        If lcreated = True Then
                                            strSQL = "insert into tblguarantees (fldid,fldreservationid,fldproductid,fldqty,fldprice,fldguarantee,fldvalidated,fldpayid,fldfreetext,flddatetime,flduserid)values(0," & ReservationID & "," & voldproductid & "," & Trim(Str(voldqty)) & "," & Trim(Str(voldprice)) & ",0,0,1,'',now()," & JalveRix.clGlobal.CurrentUser & ");"
                                            dbconn.Execute(strSQL)
                                        End If
                                    End If
                                    Sum = Sum + voldsum
                                End If
                            End If

                            ' Every row reaching this point is hidden afterwards, including
                            ' comment rows and rows with sum 0 that were not written.
                            vs.Rows(i).Visible = False
                        End If
                    End If
                Else
                    ' In TO mode only TO rows are written.
                    If vs.Rows(i).UserData = JalveRix.clGlobal.calcType.enTO Then
                        Dim voldproductid As Long = vs.GetData(i, 1)
                        If vs.Rows(i).UserData = JalveRix.clGlobal.calcType.enComment Then
                            If insertSQL.Length > 0 Then insertSQL = insertSQL & ","
                            insertSQL = insertSQL & "(" & linvoiceid & "," & (i + voldindex) & ",1,'',700000,'" & Str(vs.GetData(i, 3)).Replace("\", "\\").Replace("'", "\'") & "',0,0,0,0,0)"
                        Else
                            Dim voldomschrijving As String = vs.GetDataDisplay(i, 3)
                            Dim voldnights As Integer = vs.GetData(i, 4)
                            Dim voldqty As Double = vs.GetData(i, 5)
                            Dim voldprice As Double = vs.GetData(i, 6)
                            Dim voldsum As Double = vs.GetData(i, 7)
                            ' TO rows are written the same way as product rows above, but they
                            ' create no guarantee records and stay visible in the grid.
                            If voldsum <> 0 Then
                                If insertSQL.Length > 0 Then insertSQL = insertSQL & ","
                                insertSQL = insertSQL & "(" & linvoiceid & "," & (i + voldindex) & ",0,(select fldarticlenr from tblproducts where tblproducts.fldproductid = " & voldproductid & "),(select fldaccount from tblproducts where tblproducts.fldproductid = " & voldproductid & "),'" & voldomschrijving.Replace("\", "\\").Replace("'", "\'") & "'," & Str(voldprice).Trim & ",(select fldtva from tblproducts where tblproducts.fldproductid = " & voldproductid & ")," & Str(voldqty).Trim & "," & Str(voldnights).Trim & "," & voldproductid & ")"
                                Sum = Sum + voldsum
                            End If
                        End If
                    End If
                End If

            Next
            ' An empty VALUES list would be invalid SQL, so nothing is inserted when no row
            ' qualified.
            If insertSQL.Length > 0 Then
                strSQL = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values" & insertSQL
                dbconn.Execute(strSQL)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
        End Try
        ' After an exception, the total gathered so far is still returned, whether or not the
        ' insert ran.
        Return Sum
    End Function

End Class
