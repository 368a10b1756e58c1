' Copies articles from a point-of-sale database into tblproducts, then turns its unexported
' receipts into one invoice with lines and payments in the local database. ImportCassysProducts
' upserts articles by article number and fldtype, which is 3 when lCassys is True and 4 otherwise.
' CassysBCKInvoice calls it first, so its product lookups can find each article's account and
' product id. Both methods open a source connection from ST3 entries chosen by lCassys and a
' target connection through clMySQL. Every parameterized statement goes through CreateCommand with
' positional ? placeholders, and article numbers always pass through SqlText first.
Imports System.Collections.Generic
Imports JalveRix.clGlobal
Public Class cassys
    'Cassys
    Private mysql As New JalveRix.clMySQL()

    ''' <summary>
    ''' Returns True only after every source article has been read and written, and False when any
    ''' exception is caught and reported through mysql.Errorhandler. lMessage only controls the
    ''' confirmation box. No transaction is used, so rows written before a failure stay.
    ''' </summary>
    Public Function ImportCassysProducts(Optional lMessage As Boolean = True, Optional lCassys As Boolean = True) As Boolean
        Dim res As Boolean = False
        Dim strcatalog As String
        Dim CassysConn As ADODB.Connection = Nothing
        Dim myconn As ADODB.Connection = Nothing
        Try
            ' strtype is concatenated into the SQL rather than bound. The same 3 and 4 are
            ' hard-coded in the product lookup of CassysBCKInvoice, so both must stay in step.
            Dim strtype As String = "3"
            If Not lCassys Then strtype = "4"
            myconn = mysql.open("", "", "", "", True)
            Dim strServer As String
            Dim strUser As String
            Dim strTest As String
            If lCassys Then
                ' The four source connection values are ST3 entries 69 to 72 for lCassys and 82 to
                ' 85 otherwise, passed to mysql.open in that order.
                strServer = JalveRix.clGlobal.ST3(69)
                strcatalog = JalveRix.clGlobal.ST3(70)
                strUser = JalveRix.clGlobal.ST3(71)
                strTest = JalveRix.clGlobal.ST3(72)
            Else
                strServer = JalveRix.clGlobal.ST3(82)
                strcatalog = JalveRix.clGlobal.ST3(83)
                strUser = JalveRix.clGlobal.ST3(84)
                strTest = JalveRix.clGlobal.ST3(85)
            End If
            CassysConn = mysql.open(strServer, strcatalog, strUser, strTest, True)
            Dim rstArticles As Object
            rstArticles = New ADODB.Recordset
            ' A forward-only, read-only cursor, so the articles are read once in order with
            ' MoveNext only.
            rstArticles.Open("SELECT fldPLU,fldDescription,fldBTW1, fldPrice1 FROM tblArticles;", CassysConn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rstArticles.EOF
                Dim strdesciption As String = rstArticles("flddescription").Value
                ' Assigning the value to a Double makes CreateCommand bind it as adDouble. A
                ' DBNull price fails this conversion and ends the whole import through the Catch.
                Dim iPrice As Double = rstArticles("fldprice1").Value
                ' Checks whether the article already exists for this type. The article number is
                ' bound as text through SqlText, while strtype is part of the SQL text.
                Dim rst As ADODB.Recordset = CreateCommand(myconn, " SELECT * FROM tblproducts WHERE fldArticlenr = ? AND fldtype = " & strtype & ";", SqlText(rstArticles("fldPLU").Value)).Execute()
                If Not rst.EOF Then
                    ' Only description, VAT (from fldbtw1) and default price are refreshed, so
                    ' account and product id already stored for the product survive a re-import.
                    ' The argument order matches the four placeholders.
                    CreateCommand(myconn, "update tblproducts set flddescription = ?,fldtva = ?,flddefaultprice  = ? where fldarticlenr = ? and fldtype = " & strtype & ";", strdesciption, rstArticles("fldbtw1").Value, iPrice, SqlText(rstArticles("fldplu").Value)).Execute()
                Else
                    Dim strQry As String
                    ' 25 columns get 25 values. The eight ? are bound as article number,
                    ' description, price and VAT, then the description four more times for the
                    ' four language description columns. Account 700000 and fldgroup 'cassys' are
                    ' fixed for both types.
                    strQry = "insert into tblproducts (fldproductid,fldarticlenr,fldaccount,flddescription,flddefaultprice,fldtva,fldreservation,fldproductgroup,flddeleted,flddiscount,fldinsurrance,fldshortname,fldgroup,fldextra,fldobj,fldgroupdescription,fldmaildescription,fldsales,flddescnl,flddescfr,flddescen,flddescdu,fldqtyextra,fldtype,fldupdate)values("
                    strQry = strQry & "0"
                    strQry = strQry & ",?"
                    strQry = strQry & ",700000"
                    strQry = strQry & ",?"
                    strQry = strQry & ",?"
                    strQry = strQry & ",?"
                    strQry = strQry & ",0"
                    strQry = strQry & ",0"
                    strQry = strQry & ",0"
                    strQry = strQry & ",0"
                    strQry = strQry & ",0"
                    strQry = strQry & ",''"
                    strQry = strQry & ",'" & "cassys" & "'"
                    strQry = strQry & ",0"
                    strQry = strQry & ",0"
                    strQry = strQry & ",''"
                    strQry = strQry & ",''"
                    strQry = strQry & ",0"
                    strQry = strQry & ",?"
                    strQry = strQry & ",?"
                    strQry = strQry & ",?"
                    strQry = strQry & ",?"
                    strQry = strQry & ",0"
                    strQry = strQry & "," & strtype
                    strQry = strQry & ",now()"
                    strQry = strQry & ");"
                    CreateCommand(myconn, strQry, SqlText(rstArticles("fldplu").Value), strdesciption, iPrice, rstArticles("fldbtw1").Value, strdesciption, strdesciption, strdesciption, strdesciption).Execute()
                End If
                ' rst only serves the existence check and is closed on each pass before moving to
                ' the next article.
                rst.Close()
                rstArticles.MoveNext()
            End While
            rstArticles.Close()
            rstArticles = Nothing
            res = True
            If lMessage Then MsgBox("Import OK", vbInformation, "Velsarix.net")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            If CassysConn IsNot Nothing Then mysql.Close(CassysConn)
            If myconn IsNot Nothing Then mysql.Close(myconn)
        End Try
        Return res

    End Function
    ''' <summary>
    ''' Returns the new invoice id, or 0 when ST2(136) is 0, when no receipt qualifies, or when any
    ''' exception is caught. Receipts with pay method 8 or 9 never add lines or payments.
    ''' </summary>
    Public Function CassysBCKInvoice(Optional lCassys As Boolean = True) As Long
        Dim res As Long = 0
        Dim iExportId As Long
        Dim myconn As ADODB.Connection = Nothing
        Dim inTrans As Boolean = False
        Try
            ' Refreshes tblproducts without a message box, so the lookups below see current
            ' articles. Its Boolean result is not checked, and its own errors are reported inside
            ' it without stopping this run.
            ImportCassysProducts(False, lCassys)
            Dim strServer As String = ""
            Dim strcatalog As String = ""
            Dim strUser As String = ""
            Dim strTest As String = ""
            Dim CassysConn As ADODB.Connection
            Dim iYear As Integer
            Dim lp As Integer
            Dim rst As ADODB.Recordset
            Dim strvalues As String
            Dim myCommon As JalveRix.clCommon

            myconn = mysql.open("", "", "", "", True)
            If lCassys Then
                strServer = JalveRix.clGlobal.ST3(69)
                strcatalog = JalveRix.clGlobal.ST3(70)
                strUser = JalveRix.clGlobal.ST3(71)
                strTest = JalveRix.clGlobal.ST3(72)
            Else
                strServer = JalveRix.clGlobal.ST3(82)
                strcatalog = JalveRix.clGlobal.ST3(83)
                strUser = JalveRix.clGlobal.ST3(84)
                strTest = JalveRix.clGlobal.ST3(85)
            End If

            ' When this value is 0 nothing is read from the source. Otherwise it is passed to
            ' CreateNewInvoice and stored as fldcustomerid on each payment.
            iExportId = ST2(136)
            'periode
            Select Case Now.Month
                Case Is < CInt(ST2(131))
                    iYear = Now.Year - 1
                Case CInt(ST2(131))
                    Select Case Now.Day
                        Case Is < CInt(ST2(131))
                            iYear = Now.Year - 1
                        Case CInt(ST2(131))
                            iYear = Now.Year
                        Case Is > CInt(ST2(131))
                            iYear = Now.Year
                    End Select
                Case Is > CInt(ST2(131))
                    iYear = Now.Year
            End Select
            If Not iExportId = 0 Then
                Dim strQry As String
                Dim iProductId As Long
                Dim iAccount As Long
                Dim iInvoiceid As Long
                Dim strqry1 As String
                Dim iProductPrice As Double

                CassysConn = mysql.open(strServer, strcatalog, strUser, strTest, True)
                ' Only receipts up to the highest unexported receipt number found here take part
                ' in this run.
                rst = New ADODB.Recordset
                rst.Open(" SELECT MAX(fldBonNumber) as maxBon FROM tblBackupOfficial WHERE not fldExport ;", CassysConn)
                ' With no unexported receipts, MAX yields NULL and CreateCommand binds it as a
                ' null parameter. Since fldBonNumber <= NULL matches nothing, the count is 0 and
                ' nothing is written.
                Dim maxBon As Object = rst.Fields("maxBon").Value
                rst.Close()
                rst = CreateCommand(CassysConn, " SELECT COUNT(fldBonNumber) as totalRecords " & _
                            " FROM tblBackupOfficial " & _
                            "  WHERE not fldExport AND fldBonNumber <= ? " & _
                            " AND fldpaymethod <> 8 AND fldpaymethod <> 9  ;", maxBon).Execute()
                ' The count excludes pay methods 8 and 9. If every unexported receipt uses those
                ' methods, iSize is 0 and they stay unexported in this run because the final
                ' UPDATE is skipped.
                Dim iSize As Long = rst.Fields("totalrecords").Value
                rst.Close()
                If iSize > 0 Then
                    myCommon = New JalveRix.clCommon
                    Dim strType As String = "Cassys"
                    If Not lCassys Then strType = "Shop"
                    ' The invoice, its lines and payments are one transaction, committed only after
                    ' the receipts are marked exported, so an error leaves neither a partial invoice
                    ' nor receipts that the next run would bill again.
                    myconn.BeginTrans() : inTrans = True
                    ' The invoice header is created on myconn inside the transaction, labelled
                    ' "Cassys" or "Shop" through strType.
                    iInvoiceid = myCommon.CreateNewInvoice(myconn, iExportId, 0, strType)
                    rst = New ADODB.Recordset
                    ' Grouping by PLU, description, price and VAT sums quantities, so one article
                    ' sold at two prices gives two invoice lines. The LEFT JOIN returns a receipt
                    ' without detail rows as a row with NULL description, which the loop skips.
                    rst = CreateCommand(CassysConn, " SELECT fldPLU, fldDescription, fldPrice, fldBTW, sum(fldQTY) as QTY " & _
                                        " FROM tblBackupOfficial LEFT JOIN tblBackupOfficialDetail " & _
                                        " ON tblBackupOfficial.fldBonNumber = tblBackupOfficialDetail.fldBonNumber " & _
                                        " WHERE NOT fldExport AND tblBackupOfficial.fldBonNumber <= ? " & _
                                        " AND fldpaymethod <> 8 and fldpaymethod <> 9" & _
                                        " GROUP BY fldPLU, fldDescription, fldPrice, fldBTW " & _
                                        " ORDER BY fldPLU, fldDescription, fldPrice, fldBTW " & _
                                        " ;", maxBon).Execute()
                    lp = 0
                    strvalues = ""
                    Dim lineValues As New List(Of Object)
                    Dim strDescription As String
                    While Not rst.EOF
                        If Not IsDBNull(rst.Fields("flddescription").Value) Then
                            strQry = ""
                            ' These defaults stay when the article has no tblProducts row for this
                            ' type: account 700000 and product id 0.
                            iAccount = 700000
                            iProductId = 0
                            strDescription = rst.Fields("flddescription").Value
                            iProductPrice = rst.Fields("fldprice").Value
                            If lCassys Then
                                strQry = " SELECT fldProductid, fldAccount " & _
                                         " FROM tblProducts " & _
                                         " WHERE fldArticlenr = ? AND fldtype = 3 " & _
                                         " ;"
                            Else
                                strQry = " SELECT fldProductid, fldAccount " & _
                                         " FROM tblProducts " & _
                                         " WHERE fldArticlenr = ? AND fldtype = 4 " & _
                                         " ;"
                            End If

                            Dim rst1 As ADODB.Recordset = CreateCommand(myconn, strQry, SqlText(rst.Fields("fldPLU").Value)).Execute()
                            If Not rst1.EOF Then
                                iAccount = rst1.Fields("fldaccount").Value
                                iProductId = rst1.Fields("fldproductid").Value
                            End If
                            rst1.Close()
                            ' lp counts only lines actually written, so sequence numbers run 1, 2,
                            ' 3 without gaps for skipped rows.
                            lp = lp + 1
                            ' All lines go into one multi-row VALUES list with five ? per tuple,
                            ' and lineValues collects the five values in the same order. Two
                            ' grouped rows give "(id,1,0,?,acct,?,?,?,?,1,pid),(id,2,…)" and ten
                            ' bound values. Trim(Str(...)) drops the leading space Str adds, so
                            ' Str(42) " 42" becomes "42".
                            If strvalues.Length > 0 Then strvalues = strvalues & ","
                            strvalues = strvalues & "("
                            strvalues = strvalues & Trim(Str(iInvoiceid))
                            strvalues = strvalues & "," & Trim(Str(lp))
                            strvalues = strvalues & ",0"  'comment
                            strvalues = strvalues & ",?"
                            lineValues.Add(SqlText(rst.Fields("fldplu").Value))
                            strvalues = strvalues & "," & Trim(Str(iAccount))
                            strvalues = strvalues & ",?"
                            lineValues.Add(strDescription)
                            strvalues = strvalues & ",?"
                            lineValues.Add(iProductPrice)
                            strvalues = strvalues & ",?"
                            lineValues.Add(rst.Fields("fldbtw").Value)
                            strvalues = strvalues & ",?"
                            lineValues.Add(rst.Fields("qty").Value)
                            ' fldnights is always 1 for these lines.
                            strvalues = strvalues & ",1"
                            strvalues = strvalues & "," & Trim(Str(iProductId)) & ")"
                        End If
                        rst.MoveNext()
                    End While
                    rst.Close()
                    ' The insert runs only when at least one line was built, since an empty VALUES
                    ' list would not be valid SQL.
                    If strvalues.Length > 0 Then
                        strqry1 = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values" & strvalues & ";"
                        CreateCommand(myconn, strqry1, lineValues.ToArray()).Execute()
                    End If

                    ' PAYMENTS CASH IMPORT
                    rst = New ADODB.Recordset
                    ' Sums qty*price over the same receipt set and filters as the lines, giving
                    ' one row per pay method.
                    rst = CreateCommand(CassysConn, " SELECT fldPayMethod, SUM(fldQTY*fldprice) as total " & _
                            " FROM tblBackupOfficial LEFT JOIN tblBackupOfficialDetail " & _
                            "ON tblBackupOfficial.fldBonnumber = tblBackupOfficialDetail.fldBonnumber " & _
                            " WHERE NOT fldExport AND tblBackupOfficial.fldBonNumber <= ? " & _
                            " AND fldpaymethod <> 8 AND fldpaymethod <> 9" & _
                            " GROUP BY fldPaymethod " & _
                            " ORDER BY fldPayMethod " & _
                            " ;", maxBon).Execute()
                    While Not rst.EOF
                        ' A NULL total, from a pay method whose receipts have no detail rows,
                        ' becomes 0. Zero totals write no payment row.
                        Dim iValue As Double = IIf(IsDBNull(rst.Fields("total").Value), 0, rst.Fields("total").Value)
                        If Not iValue = 0 Then
                            Dim strReference As String = "Cassys Import"
                            If Not lCassys Then strReference = "Shop Import"
                            ' Method 1 is used when tblPayMethods has no row mapped to this source
                            ' pay method. The mapping column is fldCassysid or fldshopid,
                            ' depending on lCassys.
                            Dim iPayment As Integer = 1
                            Dim rstPayment As ADODB.Recordset
                            If lCassys Then
                                rstPayment = CreateCommand(myconn, " SELECT fldPayID " & _
                                                        " FROM tblPayMethods " & _
                                                        " WHERE fldCassysid = ? " & _
                                                        " ;", rst.Fields("fldPayMethod").Value).Execute()
                            Else
                                rstPayment = CreateCommand(myconn, " SELECT fldPayID " & _
                                                        " FROM tblPayMethods " & _
                                                        " WHERE fldshopid = ? " & _
                                                        " ;", rst.Fields("fldPayMethod").Value).Execute()
                            End If
                            If Not rstPayment.EOF Then
                                iPayment = rstPayment.Fields("fldPayid").Value
                            End If
                            rstPayment.Close()
                            ' Values are concatenated, not bound. Str formats with a decimal point
                            ' regardless of culture, so 12.5 becomes "12.5". This runs on myconn
                            ' and so belongs to the open transaction.
                            strQry = "insert into tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport)values("
                            strQry = strQry & "0,"
                            strQry = strQry & iInvoiceid
                            strQry = strQry & "," & Trim(Str(iValue))
                            strQry = strQry & ",'" & strReference.Replace("\", "\\").Replace("'", "\'") & "'"
                            strQry = strQry & "," & iPayment
                            strQry = strQry & ",now()," & CurrentUser
                            strQry = strQry & "," & intTerminal
                            strQry = strQry & "," & iExportId
                            strQry = strQry & ",0,0);"
                            myconn.Execute(strQry)
                        End If
                        rst.MoveNext()
                    End While
                    rst.Close()
                    rst = Nothing
                    ' This marks every unexported receipt up to maxBon, including pay methods 8
                    ' and 9 that the queries above leave out, so those are never picked up by a
                    ' later run. It runs only after the invoice lines and payments are written, so an error
                    ' before this point leaves the sales unexported and the invoice rolled back.
                    CreateCommand(CassysConn, " UPDATE tblBackupOfficial " & _
                                        " SET fldExport = TRUE " & _
                                        " WHERE NOT fldExport AND fldBonNumber <= ? " & _
                                        " ;", maxBon).Execute()
                    ' Committing last makes the invoice, its lines and its payments visible
                    ' together.
                    myconn.CommitTrans() : inTrans = False

                    res = iInvoiceid
                End If
                ' Both connections are closed here on the normal path.
                mysql.Close(CassysConn)
            End If
            'real close
            mysql.Close(myconn)

        Catch ex As Exception
            ' inTrans prevents a rollback when no transaction is open, such as a failure before
            ' BeginTrans or after CommitTrans.
            If inTrans Then myconn.RollbackTrans()
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        Return res
    End Function

    ''' <summary>
    ''' Returns "" for Nothing or DBNull and CStr of anything else, so article numbers are always
    ''' bound as text. A numeric PLU 123 is bound as "123", and a missing one as an empty string
    ''' rather than NULL.
    ''' </summary>
    Private Shared Function SqlText(value As Object) As String
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return CStr(value)
    End Function

    ''' <summary>
    ''' Builds an unexecuted text command whose parameters are appended in argument order, so values
    ''' must follow the order of the ? placeholders. Callers run it with Execute.
    ''' </summary>
    Private Shared Function CreateCommand(conn As ADODB.Connection, sql As String, ParamArray values() As Object) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = conn
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = sql
        For Each value As Object In values
            If value Is Nothing OrElse IsDBNull(value) Then
                ' Nothing and DBNull are bound as a one-character text parameter holding DBNull,
                ' which SQL treats as NULL.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, 1, DBNull.Value))
            ElseIf TypeOf value Is String Then
                ' The size is at least 1, so an empty string, such as one from SqlText, still gets
                ' a valid parameter length.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, CStr(value).Length), value))
            ElseIf TypeOf value Is Double OrElse TypeOf value Is Single OrElse TypeOf value Is Decimal Then
                ' Double, Single and Decimal are all widened to Double before binding.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adDouble, ADODB.ParameterDirectionEnum.adParamInput, 0, CDbl(value)))
            Else
                ' Every other value is converted with CLng and bound as a 64-bit integer, so
                ' Boolean True becomes -1. A value CLng cannot convert throws, and the caller's
                ' Catch reports it.
                cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adBigInt, ADODB.ParameterDirectionEnum.adParamInput, 0, CLng(value)))
            End If
        Next
        Return cmd
    End Function
End Class
