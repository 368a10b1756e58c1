' Reads and writes reservation, product, object and invoice data through an open ADODB connection,
' building each SQL statement by joining text and returning a default value ("" or 0) when no row
' is found. Most lookups open a forward-only, read-only recordset, read one row or loop over all
' rows, close it, and pass any exception to mysql.Errorhandler. CreateNewInvoice is a fixed
' sequence: choose the invoice group, insert the invoice with a computed year and number, read
' back the new id, then write the payment reference from that year and number. The invoice total,
' paid and description helpers read the rows such invoices own.
Imports ADODB

Partial Public Class clCommon
    '##################################################################################################################################################


    Public Function GetReservationObjects(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long) As String
        ' Joins the names of all objects booked on a reservation, in fldsort then object id order,
        ' into one comma-separated string; two objects "A" and "B" give "A, B", and no objects
        ' give "".
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetReservationObjects = ""
        Try
            rs = New ADODB.Recordset
            sql = " SELECT fldobjectname from tblreservationobjects LEFT JOIN tblobjects ON tblreservationobjects.fldobjectid = tblobjects.fldobjectid where fldreservationid = " & lReservationid & " ORDER BY fldsort,tblobjects.fldobjectid;"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            Do While Not rs.EOF
                ' The separator is added only once text is already present, so the result never
                ' starts or ends with ", ".
                If GetReservationObjects.Length > 0 Then GetReservationObjects &= ", "
                GetReservationObjects += rs.Fields("fldobjectname").Value
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Function
    ''' <summary>
    ''' Returns the product's fldtva value as stored when GetID is True, otherwise the result of
    ''' passing it to TVA; 0 when the product does not exist or the read fails.
    ''' </summary>
    Public Function GetProductTVA(ByVal dbconn As ADODB.Connection, ByVal lProductid As Long, Optional ByVal GetID As Boolean = False) As Integer
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetProductTVA = 0
        Try
            sql = "Select fldtva from tblproducts where fldproductid = " & lProductid & ";"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If GetID Then
                    GetProductTVA = rs.Fields("fldtva").Value
                Else
                    GetProductTVA = TVA(rs.Fields("fldtva").Value)
                End If
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the product's flddefaultprice, or 0 when no product row matches or the read fails.
    ''' </summary>
    Public Function GetProductPrice(ByVal dbconn As ADODB.Connection, ByVal lProductid As Long) As Double
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetProductPrice = 0
        Try
            sql = "Select flddefaultprice from tblproducts where fldproductid = " & lProductid & ";"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                GetProductPrice = rs.Fields("flddefaultprice").Value
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Picks the description column that matches the requested language, falling back to the
    ''' generic flddescription only for Languages.Undefined.
    ''' </summary>
    Public Function GetProductDescription(ByVal dbconn As ADODB.Connection, ByVal lProductid As Long, Optional ByVal lLanguage As Languages = Languages.Undefined) As String
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetProductDescription = ""
        Try
            sql = " SELECT flddescription,flddescnl,flddescfr,flddescen,flddescdu from tblproducts where fldproductid = " & lProductid & ";"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                ' A Languages value not listed in any Case leaves the result as "".
                Select Case lLanguage
                    Case Languages.Dutch
                        GetProductDescription = rs.Fields("flddescnl").Value
                    ' Danish has no column of its own and shares the English description.
                    Case Languages.English, Languages.Danish
                        GetProductDescription = rs.Fields("flddescen").Value
                    Case Languages.French
                        GetProductDescription = rs.Fields("flddescfr").Value
                    Case Languages.German
                        GetProductDescription = rs.Fields("flddescdu").Value
                    Case Languages.Undefined
                        GetProductDescription = rs.Fields("flddescription").Value
                End Select
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the first selected column, fldobjectname, for the object id, or "" when there is
    ''' none.
    ''' </summary>
    Public Function GetObjectName(ByVal dbconn As ADODB.Connection, ByVal lObjectid As Long) As String
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetObjectName = ""
        Try

            rs = New ADODB.Recordset
            sql = "SELECT fldobjectname from tblobjects where fldobjectid = " & lObjectid & ";"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                GetObjectName = rs.Fields(0).Value
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the customer id stored on the reservation, or 0 when the reservation does not exist;
    ''' this method has no Try block, so database errors reach the caller.
    ''' </summary>
    Public Function CustomerFromReservation(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long) As Long
        Dim sql As String
        CustomerFromReservation = 0
        Dim rs As ADODB.Recordset
        Dim mysql As New clMySQL
        rs = New ADODB.Recordset
        sql = " SELECT fldcustomer from tblreservation where fldreservationid = " & lReservationid & ";"
        rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
        If Not rs.EOF Then
            CustomerFromReservation = rs.Fields(0).Value
        End If
        rs.Close()

    End Function
    ''' <summary>
    ''' Appends a product line to a reservation in one INSERT, so the sequence and description are
    ''' computed by the database at insert time.
    ''' </summary>
    Public Sub AddProductToReservation(ByVal dbconn As ADODB.Connection, ByVal lReservation As Long, ByVal lProduct As Long, ByVal qty As Double, ByVal Price As Decimal)
        Dim sql As String

        Try
            ' fldsequence is the count of the reservation's existing lines plus one (3 lines
            ' already give 4); the count is wrapped in a derived table because MySQL does not
            ' otherwise allow reading the table being inserted into. The description uses the
            ' customer's fldlanguage ('0' nl, '1' fr, '2' en, '3' du, anything else the generic
            ' text), followed by the current time as " (dd/MM/yyyy HH:mm)". fldnights is 1,
            ' fldcalc 1, and fldto and fldextra 0.
            sql = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values(" & _
                    lReservation & _
                    ",(select fldmax from(select count(fldreservationid) + 1 as fldmax from tblreservationproducts where fldreservationid = " & lReservation & ")as fldmax)," & _
                    lProduct & _
                    ",concat((select case (select fldlanguage from tblcustomerids where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid= " & lReservation & "))" & _
                            "                            when '0' then flddescnl " & _
                            "                            when '1' then flddescfr " & _
                            "                            when '2' then flddescen " & _
                            "                            when '3' then flddescdu " & _
                            "                            else flddescription " & _
                            "                            end as flddescription from tblproducts where fldproductid = " & lProduct & " )" & _
                            ",' (" & Format(Now, "dd/MM/yyyy HH:mm") & ")'), " & _
                            "1," & Trim(Str(qty)) & "," & _
                            Trim(Str(Price)) & "," & _
                    1 & ",0,0);"

            dbconn.Execute(sql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Converts the stored fldlanguage value to the Languages enum, defaulting to Dutch when the
    ''' customer row is missing or the read fails.
    ''' </summary>
    Public Function CustomerLanguage(ByVal dbconn As ADODB.Connection, ByVal lcustomerid As Long) As Languages
        Dim sql As String
        Dim rs As ADODB.Recordset
        CustomerLanguage = Languages.Dutch
        Try
            rs = New ADODB.Recordset
            sql = " SELECT fldlanguage from tblcustomerids where fldcustomerid = " & lcustomerid & ";"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                CustomerLanguage = rs.Fields("fldlanguage").Value
            End If
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Creates an invoice row and returns its new fldinvoiceid, or 0 if the insert fails.
    ''' </summary>
    Public Function CreateNewInvoice(ByVal dbconn As ADODB.Connection, ByVal lCustomerID As Long, Optional ByVal lReservationID As Long = 0, Optional ByVal lREF1 As String = "", Optional ByVal lREF2 As String = "", Optional ByVal lPayed As Byte = 0, Optional ByVal lForcedate As Boolean = False, Optional ByVal lsource As Integer = 0) As Long
        Dim sql As String
        Dim dtimer As DateTime
        Dim dtimerEnd As DateTime
        Dim mysql As New clMySQL
        Dim rs As ADODB.Recordset
        CreateNewInvoice = 0
        ' Group 1 is used unless the reservation has objects, in which case the group of its first
        ' object by fldsort decides which fldstart the numbering counts from.
        Dim invoicegroup As Integer = 1
        Try
            dtimer = DateTime.Now
            If lReservationID > 0 Then
                sql = "select tblobjects.fldgroupid from tblobjects left join tblreservationobjects on tblobjects.fldobjectid = tblreservationobjects.fldobjectid where fldreservationid = " & lReservationID & " order by fldsort limit 1;"
                rs = New ADODB.Recordset
                rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                If Not rs.EOF Then
                    invoicegroup = rs.Fields("fldgroupid").Value
                End If
                rs.Close()
            End If

            ' The invoice year is the value of setting 159 when setting 158 is '1', otherwise the
            ' current year. The number fills the first gap above the group's fldstart within that
            ' year. Take fldstart 1000 with existing numbers 1001, 1002 and 1004: candidates are
            ' those numbers plus 1000, those whose successor is missing are 1002 and 1004, and MIN
            ' + 1 gives 1003. With no invoices above 1000 yet, the result is 1001.
            sql = "insert into tblinvoice (fldinvoiceid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,fldpaydate,fldnochange, " & _
                       "                       fldprinted,fldref1,fldref2,fldpayref,fldcustomerid,fldreservationid,fldpayed,fldaccounting, " & _
                       "                        fldcreateuserid,fldterminal,fldcontractant,fldgroupid)  values  (0,  " & _
                       " (select case (select fldvalue from tblsettings1 where fldterminal = 0 and fldid=" & 158 & ") " & _
                       "                when '1' then (select fldvalue from tblsettings2 where fldterminal = 0 and fldid=" & 159 & ") " & _
                       "                else date_format(curdate(),'%Y') " & _
                       "        " & vbTab & vbTab & " end), " & _
                       " (select result from (select (SELECT MIN(fldinvoicenumber) + 1 as result " & _
                       "                              FROM ( SELECT fldinvoicenumber " & _
                       "                                     FROM tblinvoice " & _
                       "                                     WHERE fldinvoicenumber > (select fldstart from tblinvoicegroup where fldid = " & invoicegroup & ") " & _
                       "                                     AND fldinvoiceyear = (select case (select fldvalue from tblsettings1 where fldterminal = 0 and fldid=" & 158 & ") " & _
                       "                                                                  when '1' then (select fldvalue from tblsettings2 where fldterminal = 0 and fldid=" & 159 & ") " & _
                       "                                                                  else date_format(curdate(),'%Y') " & _
                       "        " & vbTab & vbTab & "                                                   end) " & _
                       "                              UNION " & _
                       "                              SELECT  (select fldstart from tblinvoicegroup where fldid = " & invoicegroup & ")) as  tmp " & _
                       "                              WHERE NOT EXISTS ( SELECT NULL " & _
                       "                                                 FROM tblinvoice " & _
                       "                                                 WHERE fldinvoicenumber = tmp.fldinvoicenumber + 1 " & _
                       "                                                 and fldinvoiceyear = (select case (select fldvalue from tblsettings1 where fldterminal = 0 and fldid=" & 158 & ") " & _
                       "                                                                              when '1' then (select fldvalue from tblsettings2 where fldterminal = 0 and fldid=" & 159 & ") " & _
                       "                                                                              else date_format(curdate(),'%Y') " & _
                       "        " & vbTab & vbTab & "                                                               end))" & _
                       "                             )as result " & _
                       "                     )as result), " & _
                       "  curdate(), " & _
                       "'" & Format(Now.Date.AddDays(ST2(85)), "yyyy-MM-dd") & "'," & _
                       "  0," & _
                       "  0," & _
                         IIf(lREF1 <> "", "'" & lREF1.Replace("\", "\\").Replace("'", "\'") & "'", "ifnull((select concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = " & lReservationID & "),'')") & ", " & _
                       "'" & lREF2.Replace("\", "\\").Replace("'", "\'") & "', " & _
                       "'unknown'," & _
                       lCustomerID & "," & lReservationID & "," &
                       lPayed & "," & _
                       "  0," & _
                       CurrentUser & "," & _
                       intTerminal & "," & _
                       "(select fldcontractant from tblcustomerids where tblcustomerids.fldcustomerid = " & lCustomerID & ")," & invoicegroup & ");"

            dbconn.Execute(sql)
            ' The new id must be read immediately after the insert on the same connection, because
            ' the next statement targets the row by this id.
            CreateNewInvoice = mysql.GetInsertID(dbconn)

            ' The payment reference is built from B = year*1000000 + number, followed by B mod 97
            ' as two trailing digits, and split 3/4/5. For year 1234 and number 56, B is
            ' 1234000056 and B mod 97 is 6, giving 123400005606 and "+++123/4000/05606+++". The
            ' 3/4/5 split assumes a 12-digit value.
            sql = " update tblinvoice set fldpayref = (select concat('+++', " & _
                                                 "                                                 substring((((fldinvoiceyear*1000000)+fldinvoicenumber)*100)+((fldinvoiceyear*1000000)+fldinvoicenumber)mod 97,1,3), " & _
                                                 "                                                 '/',  " & _
                                                 "                                                 substring((((fldinvoiceyear*1000000)+fldinvoicenumber)*100)+((fldinvoiceyear*1000000)+fldinvoicenumber)mod 97,4,4), " & _
                                                 "                                                 '/', " & _
                                                 "                                                 substring((((fldinvoiceyear*1000000)+fldinvoicenumber)*100)+((fldinvoiceyear*1000000)+fldinvoicenumber)mod 97,8,5), " & _
                                                 "                                                 '+++') " & _
                                                "                                                ) where fldinvoiceid = " & CreateNewInvoice & "; "
            ' If this update fails, the insert has already happened, so the function still returns
            ' the new id with fldpayref left as 'unknown'.
            dbconn.Execute(sql)

            dtimerEnd = DateTime.Now
            Mainform.lblstatus.text = "Factuur gemaakt in " & (dtimerEnd - dtimer).Seconds & ":" & (dtimerEnd - dtimer).Milliseconds & "s"
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Values of field type 128 or 204 are converted to text through ByteTostring; every other
    ''' value is assigned directly and converted implicitly to String.
    ''' </summary>
    Public Function GetField(ByVal field As ADODB.Field) As String
        GetField = ""
        If field.Type = 128 Or field.Type = 204 Then
            GetField = ByteTostring(field.Value)
        Else
            GetField = field.Value
        End If

    End Function
    ''' <summary>
    ''' Returns "description resyear, resnr ==&gt; year/ number", optionally followed by the invoice
    ''' date in parentheses. When lreservationid is 0, the description column is not selected and
    ''' the result stays "".
    ''' </summary>
    Public Function GetInvoiceDescription(ByVal dbconn As ADODB.Connection, ByVal lInvoiceid As Long, Optional ByVal lDate As Boolean = False, Optional ByVal lreservationid As Long = 0) As String
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetInvoiceDescription = ""
        Try
            rs = New ADODB.Recordset
            ' The description text comes from product ST2(133), in the reservation customer's
            ' language, using the same '0' to '3' mapping as AddProductToReservation.
            sql = " SELECT " & IIf(lreservationid = 0, "", _
                "concat((select case (select fldlanguage from tblcustomerids where fldcustomerid = (select fldcustomer from tblreservation where fldreservationid = " & lreservationid & "))" & _
                         "         when '0' then (select flddescnl from tblproducts where fldproductid = " & ST2(133) & ")" & _
                         "          when '1' then (select flddescfr from tblproducts where fldproductid = " & ST2(133) & ")" & _
                         "          when '2' then (select flddescen from tblproducts where fldproductid = " & ST2(133) & ")" & _
                         "          when '3' then (select flddescdu from tblproducts where fldproductid = " & ST2(133) & ")" & _
                         "          else (select flddescription from tblproducts where fldproductid = " & ST2(133) & ")" & _
                         "  end),' ',(SELECT concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = " & lreservationid & "))" & _
                " as resdescription,") & _
                       " concat(fldinvoiceyear,'/ ',fldinvoicenumber) as invoice," & _
                       "fldinvoicedate" & _
                       " from tblinvoice where fldinvoiceid = " & lInvoiceid & ";"

            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                If lreservationid <> 0 Then
                    ' The concatenated columns are read through GetField rather than .Value so
                    ' that values of the two type codes handled there are converted to text.
                    GetInvoiceDescription &= GetField(rs.Fields("resdescription")) & " ==> " & GetField(rs.Fields("invoice"))
                    If lDate Then GetInvoiceDescription &= "   (" & rs.Fields("fldinvoicedate").Value & ")"
                End If
            End If
            rs.Close()

        Catch ex As Exception
            ' On any error, a fallback text of "voorschot" directly followed by today's date is
            ' returned instead of reporting the error.
            GetInvoiceDescription = "voorschot" & Format(Now.Date, "dd/MM/yyyy")
        End Try
    End Function
    ''' <summary>
    ''' Sums qty × nights × price over the invoice's detail lines, skipping comment lines and lines
    ''' with product 0; a line with qty 2, nights 3 and price 10 adds 60.
    ''' </summary>
    Public Function GetInvoiceTotal(ByVal dbconn As ADODB.Connection, ByVal linvoiceid As Long) As Double
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetInvoiceTotal = 0
        Try
            rs = New ADODB.Recordset
            sql = " select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where fldinvoiceid = " & linvoiceid & " AND fldcomment = 0 and fldproductid <> 0;"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' SUM returns NULL when no lines match, so the default of 0 is kept in that case.
            If Not IsDBNull(rs.Fields(0).Value) Then GetInvoiceTotal = rs.Fields(0).Value
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function
    ''' <summary>
    ''' Returns the total of all payments recorded against the invoice, or 0 when there are none
    ''' (SUM gives NULL); the error report includes the invoice id.
    ''' </summary>
    Public Function GetInvoicePayed(ByVal dbconn As ADODB.Connection, ByVal lInvoiceid As Long) As Double
        Dim sql As String
        Dim rs As ADODB.Recordset
        GetInvoicePayed = 0
        Try
            rs = New ADODB.Recordset
            sql = "select sum(fldsum) from tblinvoicepayment where fldinvoiceid = " & lInvoiceid & ";"
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            If Not IsDBNull(rs.Fields(0).Value) Then GetInvoicePayed = rs.Fields(0).Value
            rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , "Invoicid = " & lInvoiceid)
        End Try
    End Function

    '##################################################################################################################################################
End Class
