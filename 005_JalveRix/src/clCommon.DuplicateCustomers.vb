' Methods on clCommon that work on customer records through ADODB and the project's mysql helper.
' One finds an earlier customer whose main contact matches given personal details. One moves every
' linked row from one customer id to another and marks the old id deleted. One books an invoice's
' overpayment as a pair of opposite payment rows, and one fills a list with tariff names. Each
' method opens and closes its own connection, except ToCustomerAccount, which uses the caller's.
' Errors go to mysql.Errorhandler together with the SQL text, and the method then returns
' normally.
Imports System.Security.Permissions
Imports System.Security.Principal
Imports ADODB

Partial Public Class clCommon

    ''' <summary>
    ''' Returns the highest matching customer id, or 0 when nothing matches, when no criteria group
    ''' can be built, or when an error occurs. Every group needs the name plus at least one other
    ''' field, and the groups are joined with OR. lcustomerid leaves that id out of the search, and
    ''' lFrom keeps only smaller ids, so lFrom = 500 searches ids up to 499.
    ''' </summary>
    Public Function CheckExistingCustomer(Optional ByVal lEmail As String = "", Optional ByVal lname As String = "", Optional ByVal lfirstname As String = "", Optional ByVal lzipcode As String = "", Optional ByVal lcity As String = "", Optional ByVal lAdress As String = "", Optional ByVal BirthDate As String = "", Optional lcustomerid As Long = 0, Optional lFrom As Long = 0) As Long
        Dim lReturn As Long = 0
        Dim sSql As String = ""
        Dim bCheck As Boolean = True
        Dim dbconn As ADODB.Connection = Nothing

        Try
            dbconn = mysql.open("", "", "", "", True)
            ' Only the contact row with fldindex 0 is joined. Since every criteria group tests
            ' contact columns in the WHERE clause, a customer id with no such contact row can
            ' never match.
            sSql = " select tblcustomerids.fldcustomerid from tblcustomerids left join tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 WHERE tblcustomerids.flddeleted = 0 "
            Dim sWhere As String = ""
            ' The Length checks run on every argument, so passing Nothing for one of these strings
            ' throws; the exception is logged and the result stays 0.
            If lname.Length > 0 And lfirstname.Length > 0 And lzipcode.Length > 0 Then
                If sWhere.Length > 0 Then sWhere += " OR "
                ' Backslashes are doubled before quotes are prefixed. If the order were reversed,
                ' the backslash added before a quote would itself be doubled and end the literal
                ' early. O'Brien becomes O\'Brien.
                sWhere += "(tblcustomercontacts.fldname = '" & lname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldfirstname1 = '" & lfirstname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldzipcode = '" & lzipcode.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            If lname.Length > 0 And lfirstname.Length > 0 And lcity.Length > 0 Then
                If sWhere.Length > 0 Then sWhere += " OR "
                sWhere += " (tblcustomercontacts.fldname = '" & lname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldfirstname1 = '" & lfirstname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldcity = '" & lcity.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            If lname.Length > 0 And lfirstname.Length > 0 And lAdress.Length > 0 Then
                If sWhere.Length > 0 Then sWhere += " OR "
                sWhere += "(tblcustomercontacts.fldname = '" & lname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldfirstname1 = '" & lfirstname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldadress = '" & lAdress.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            ' An empty or unparsable BirthDate fails IsDate, so both birth-date groups are
            ' skipped. A valid date is compared in yyyy-MM-dd form.
            If IsDate(BirthDate) Then
                If lname.Length > 0 And lfirstname.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere += " OR "
                    sWhere += " (tblcustomercontacts.fldname = '" & lname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldfirstname1 = '" & lfirstname.Replace("\", "\\").Replace("'", "\'") & "' AND tblcustomercontacts.fldbirthdate = '" & Format(CDate(BirthDate), "yyyy-MM-dd") & "')"
                End If
                If lname.Length > 0 And lzipcode.Length > 0 Then
                    If sWhere.Length > 0 Then sWhere += " OR "
                    sWhere += " (tblcustomercontacts.fldname = '" & lname.Replace("\", "\\").Replace("'", "\'") & "' and tblcustomercontacts.fldzipcode = '" & lzipcode.Replace("\", "\\").Replace("'", "\'") & "' and tblcustomercontacts.fldbirthdate = '" & Format(CDate(BirthDate), "yyyy-MM-dd") & "')"
                End If
            End If
            ' With no group built, bCheck stays False and no query runs. Otherwise the WHERE
            ' clause would match every non-deleted customer.
            If sWhere.Length > 0 Then
                sSql += " AND (" & sWhere & ") "
            Else
                bCheck = False
            End If
            If Not lcustomerid = 0 Then
                sSql += " AND tblcustomerids.fldcustomerid <> " & lcustomerid & " "
            End If
            If lFrom > 0 Then
                sSql += " AND tblcustomerids.fldcustomerid < " & lFrom & " "
            End If
            ' GROUP BY collapses the rows per id, and the descending order puts the highest id
            ' first, which is the only row read.
            sSql += " GROUP BY tblcustomerids.fldcustomerid ORDER BY tblcustomerids.fldcustomerid desc;"
            If bCheck Then
                Dim rs As New ADODB.Recordset
                ' Cursor type 0 and lock type 1 are the ADODB forward-only and read-only values,
                ' which are enough for reading a single row.
                rs.Open(sSql, dbconn, 0, 1)
                If Not rs.EOF Then
                    lReturn = rs.Fields("fldcustomerid").Value
                End If
                rs.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, 0, False, False)
        Finally
            ' The connection is closed on success and after a logged error alike.
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
        Return lReturn
    End Function

    ''' <summary>
    ''' Repoints every listed table from oldcustomer to newcustomer and marks oldcustomer deleted.
    ''' Each statement runs on its own, so if one throws, the statements before it stay applied and
    ''' the later ones never run.
    ''' </summary>
    Public Sub ReplaceExistingCustomer(ByVal oldcustomer As Long, ByVal newcustomer As Long)
        Dim sSql As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            sSql = "update tblassurance set fldcustomerid = " & newcustomer & " WHERE fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblcompubonuscards set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblcpicture set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            ' Once flddeleted is 1, CheckExistingCustomer no longer returns the old id, because it
            ' filters on flddeleted = 0.
            sSql = "update tblcustomerids set flddeleted = 1 where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblcustomerhistory set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblcustomerletters set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblcustomerpayements set fldcustomerid = " & newcustomer & " WHERE fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblinvoice set fldcustomerid = " & newcustomer & " WHERE fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblinvoicepayment set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblkeys set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblmails set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblmessage set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            ' The link column here is named fldcustomer, and in tblschedule it is
            ' fldlinkedcustomer, not fldcustomerid.
            sSql = "update tblreservation set fldcustomer = " & newcustomer & " where fldcustomer = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblschedule set fldlinkedcustomer = " & newcustomer & " where fldlinkedcustomer = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblsheet set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
            sSql = "update tblticket set fldcustomerid = " & newcustomer & " where fldcustomerid = " & oldcustomer & ";"
            dbconn.Execute(sSql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, 0, False, False)
        Finally
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

    ''' <summary>
    ''' Works on the caller's open connection and never closes it. The balance is the sum of nights
    ''' × qty × price over the invoice's non-comment detail lines with a product, minus all payments
    ''' on the invoice. Only a negative balance (an overpayment) leads to any insert.
    ''' </summary>
    Public Sub ToCustomerAccount(ByVal dbconn As ADODB.Connection, ByVal lInvoice As Long)
        Dim sSql As String = ""
        Try
            Dim dTotal As Double = 0
            Dim dPayed As Double = 0
            Dim lcustomerid As Long = 0
            Dim lreservationid As Long = 0
            sSql = " select (select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0) as total,(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as payed,tblinvoice.fldcustomerid, tblinvoice.fldreservationid from tblinvoice where fldinvoiceid = " & lInvoice & ";"
            Dim rs As New ADODB.Recordset
            rs.Open(sSql, dbconn, 0, 1)
            If Not rs.EOF Then
                ' SUM yields NULL when the invoice has no matching detail or payment rows, and
                ' such a value is treated as 0.
                If Not IsDBNull(rs.Fields("total").Value) Then dTotal = rs.Fields("total").Value
                If Not IsDBNull(rs.Fields("payed").Value) Then dPayed = rs.Fields("payed").Value
                ' If the invoice id is not found, the customer and reservation ids stay 0 and the
                ' balance is 0, so nothing is inserted.
                lcustomerid = rs.Fields("fldcustomerid").Value
                lreservationid = rs.Fields("fldreservationid").Value
            End If
            rs.Close()
            ' Example: total 100 and payed 130 give -30. The first insert books -30 on the
            ' invoice, so its payments sum to 100. The second books +30 with invoice id 0 for the
            ' same customer and reservation.
            Dim dValue As Double = dTotal - dPayed
            If dValue < 0 Then
                ' Str always uses a period as the decimal separator whatever the culture, and Trim
                ' strips the leading space Str adds to non-negative numbers. The rows are stamped
                ' with the current user and terminal from clGlobal.
                sSql = "insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values(0," & lInvoice & "," & Trim(Str(dValue)) & ",'Terugbetaling naar klantenrekening',1,now()," & clGlobal.CurrentUser & "," & clGlobal.intTerminal & "," & lcustomerid & "," & lreservationid & " ,0);"
                dbconn.Execute(sSql)
                sSql = "insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values(0,0," & Trim(Str(dValue * -1)) & ",'Terugbetaling naar klantenrekening',1,now()," & clGlobal.CurrentUser & "," & clGlobal.intTerminal & "," & lcustomerid & "," & lreservationid & ",0);"
                dbconn.Execute(sSql)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' lList is late-bound and only needs an Items collection with Add. Each item carries the
    ''' tariff id and a label made of a one-letter type prefix plus the tariff name. Rows of type 8
    ''' are excluded in SQL, and any type not listed in the Select Case is skipped.
    ''' </summary>
    Public Sub GetTariffs(ByVal lList As Object)
        Dim sSql As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            ' The name subquery joins fldto to a customer's main contact, giving "name firstname"
            ' trimmed. Only tour-operator rows use it.
            sSql = "Select fldtariffid,fldtarifftype,fldtariffname,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tbltariffnames.fldto and fldindex = 0) as name from tbltariffnames where flddeleted = 0 " & _
                " and tbltariffnames.fldtarifftype <> " & 8 & " order by tbltariffnames.fldtarifftype,tbltariffnames.fldto,tbltariffnames.fldtariffid;"
            rs.Open(sSql, dbconn, 0, 1)
            While Not rs.EOF
                Select Case rs.Fields("fldtarifftype").Value
                    Case clGlobal.ReservationType.Type_Year
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "J : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_SeaSon
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "S : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_Period
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "P : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_Day
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "D : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Type_MidWeekEnd
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "M : " & rs.Fields("fldtariffname").Value, "", 0))
                    Case clGlobal.ReservationType.Touroperator
                        ' Tour-operator labels show the contact name before the tariff name, and
                        ' the ORDER BY on fldto keeps each operator's tariffs together.
                        lList.Items.Add(New clsLibrary.lstItem(rs.Fields("fldtariffid").Value, "T : " & rs.Fields("name").Value & " > " & rs.Fields("fldtariffname").Value, "", 0))
                End Select
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, 0, False, False)
        Finally
            ' Closes the recordset only if an exception left it open, since the normal path
            ' already closed it.
            If rs IsNot Nothing AndAlso rs.State <> ObjectStateEnum.adStateClosed Then rs.Close()
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try
    End Sub

End Class
