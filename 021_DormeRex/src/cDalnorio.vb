' Copies customer, card and reservation data from the connection that mysql.open gives with no
' arguments into a second database opened with ST3(159) to ST3(162), and keeps ALWAYS_OPEN or
' ALWAYS_CLOSED markers in that database's status table. The bulk methods read source rows through
' a forward-only recordset. They then build either one multi-row REPLACE statement or one UPDATE
' per row, and execute it against the target. Single-row methods open the target, execute one
' statement and close it. Each method returns False until its statement has run, and shows any
' exception in a message box instead of rethrowing it.
Imports JalveRix.clGlobal

Public Class cDalnorio
    ''' <summary>
    ''' Shared by all methods, but each method opens and closes its own connections through it, so
    ''' no connection outlives a call.
    ''' </summary>
    Dim mysql As New JalveRix.clMySQL
    Dim cm As New JalveRix.clCommon
    Public Function InsertALLCustomers() As Boolean
        InsertALLCustomers = False
        Try
            Dim connMySEtup As ADODB.Connection = mysql.open
            Dim rsMySetup As ADODB.Recordset
            ' The join condition keeps only the contact with fldindex 0, and the LEFT JOIN keeps
            ' customers that have no such contact, giving them null names.
            Dim lsql As String = "select tblcustomerids.fldcustomerid,tblcustomerids.flddeleted,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldname" & _
            " from tblcustomerids" & _
            " left join tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0;"
            rsMySetup = New ADODB.Recordset
            rsMySetup.Open(lsql, connMySEtup, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            ' All rows are appended to this one statement; REPLACE overwrites any customer already
            ' stored under the same cu_id.
            Dim lSql2 As String = "replace into customers (cu_id,cu_firstname,cu_lastname,cu_recordstatus)values"
            Dim lcount As Long = 0
            While Not rsMySetup.EOF
                ' A comma goes before every tuple except the first, so three source rows give
                ' "values(...),(...),(...)".
                If lcount > 0 Then
                    lSql2 &= ","
                End If
                lcount += 1
                Dim lfirstname As String = ""
                ' Null names become empty strings so the Replace calls below never see DBNull.
                If Not IsDBNull(rsMySetup.Fields("fldfirstname1").Value) Then
                    lfirstname = CStr(rsMySetup.Fields("fldfirstname1").Value)
                End If
                Dim lName As String = ""
                If Not IsDBNull(rsMySetup.Fields("fldname").Value) Then
                    lName = CStr(rsMySetup.Fields("fldname").Value)
                End If
                ' Backslashes are doubled before quotes are escaped; the reverse order would
                ' double the backslash just added for a quote. For example, O'Brien becomes
                ' O\'Brien. An flddeleted of 0 stores status '0' and any other value stores 'd'.
                lSql2 &= "(" & rsMySetup.Fields("fldcustomerid").Value & ",'" & lfirstname.Replace("\", "\\").Replace("'", "\'") & "','" & lName.Replace("\", "\\").Replace("'", "\'") & "','" & IIf(rsMySetup.Fields("flddeleted").Value = 0, "0", "d") & "')"
                rsMySetup.MoveNext()
            End While
            ' The source is closed before the target is opened, so only one connection is open at
            ' a time here.
            rsMySetup.Close()
            mysql.Close(connMySEtup)
            lSql2 &= ";"
            ' With zero source rows the statement ends in "values;", which is not valid SQL, so
            ' Execute fails and the outer Catch shows the message.
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            Try
                ' The inner Finally closes the target even when Execute throws; the exception
                ' still reaches the outer Catch, so the result stays False.
                conn3.Execute(lSql2)
            Finally
                mysql.Close(conn3)
            End Try

            InsertALLCustomers = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Function UpdateCustomer(lid As Long, lname As String, lFirstname As String) As Boolean
        UpdateCustomer = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' cu_recordstatus is not in this statement, so an existing customer keeps its status
            ' and a new row gets the column default.
            Dim lSql As String = "insert into customers (cu_id,cu_firstname,cu_lastname)values(" & lid & ",'" & lFirstname.Replace("\", "\\").Replace("'", "\'") & "','" & lname.Replace("\", "\\").Replace("'", "\'") & "') on duplicate key update cu_firstname = values(cu_firstname), cu_lastname = values(cu_lastname);"
            conn3.Execute(lSql)
            mysql.Close(conn3)
            UpdateCustomer = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function InsertALLCards() As Boolean
        InsertALLCards = False
        Try
            Dim connMySEtup As ADODB.Connection = mysql.open
            ' Both connections stay open together because each key row issues its own UPDATE while
            ' the recordset is still being read.
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            Dim rsMySetup As ADODB.Recordset
            Dim lsql As String = "select fldkey,fldcustomerid from tblkeys;"
            rsMySetup = New ADODB.Recordset
            rsMySetup.Open(lsql, connMySEtup, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            Dim lSql2 As String
            While Not rsMySetup.EOF
                ' This only updates cards whose cd_card already exists; a key with no matching
                ' card changes nothing, and no card rows are inserted.
                lSql2 = "update cards set "
                lSql2 &= "cd_customers_id = " & rsMySetup.Fields("fldcustomerid").Value & " "
                lSql2 &= ",cd_zone = '3' "
                lSql2 &= ",cd_neutral = '1' "
                lSql2 &= ",cd_noAntiPassBack = '0' "
                lSql2 &= ",cd_active = '1'"
                lSql2 &= ",cd_recordstatus = '0' "
                ' Convert.ToString turns a DBNull key into an empty string instead of throwing.
                lSql2 &= "where cd_card = '" & Convert.ToString(rsMySetup.Fields("fldkey").Value).Replace("\", "\\").Replace("'", "\'") & "';"
                conn3.Execute(lSql2)
                rsMySetup.MoveNext()
            End While
            rsMySetup.Close()
            mysql.Close(connMySEtup)
            mysql.Close(conn3)
            InsertALLCards = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The return type is not declared, so the Boolean result comes back as Object. The flags are
    ''' written as '1' or '0', and lzone is written as its digits, so 2 becomes '2'.
    ''' </summary>
    Function UpdateCard(lCard As String, lCustomerid As Long, lzone As Byte, Optional lNeutral As Boolean = False, Optional lNoAntipassback As Boolean = False, Optional lActive As Boolean = True)
        UpdateCard = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            Dim lSql As String = "update cards set "
            lSql &= "cd_customers_id = " & lCustomerid & " "
            lSql &= ",cd_zone = '" & lzone & "' "
            lSql &= ",cd_neutral = '" & IIf(lNeutral, "1", "0") & "' "
            lSql &= ",cd_noAntiPassBack = '" & IIf(lNoAntipassback, "1", "0") & "' "
            lSql &= ",cd_active = '" & IIf(lActive, "1", "0") & "' "
            lSql &= ",cd_recordstatus = '0'"
            lSql &= "where cd_card = '" & lCard.Replace("\", "\\").Replace("'", "\'") & "';"
            conn3.Execute(lSql)
            mysql.Close(conn3)
            UpdateCard = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function SetAllNeutral() As Boolean
        SetAllNeutral = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' There is no WHERE clause, so every card is marked neutral.
            Dim lSql As String = "update cards set cd_neutral = '1';"
            conn3.Execute(lSql)
            mysql.Close(conn3)
            SetAllNeutral = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Public Function SetAllActive(Optional lActive As Boolean = False) As Boolean
        SetAllActive = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' Only cards tied to a customer, meaning cd_customers_id is not 0, are affected; the
            ' default of False deactivates them.
            Dim lSql As String = "update cards set cd_active = '" & IIf(lActive, "1", "0") & "' where cd_customers_id <> 0;"
            conn3.Execute(lSql)
            mysql.Close(conn3)
            SetAllActive = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Function SetReservation(lReservationid As Long, lcustomerid As Long, lBegin As Date, lEnd As Date)
        SetReservation = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' Status is taken from the end time: an end later than Now stores '0', and an end at
            ' or before Now stores 'd'. Dates are written in 24-hour yyyy-MM-dd HH:mm:ss form.
            Dim lSql As String = "replace into reservations (res_id,res_customers_id,res_startDate,res_EndDate,res_recordstatus)values(" & _
            lReservationid & "," & lcustomerid & ",'" & Format(lBegin, "yyyy-MM-dd HH:mm:ss") & "','" & Format(lEnd, "yyyy-MM-dd HH:mm:ss") & "','" & IIf(lEnd > Now, "0", "d") & "');"

            conn3.Execute(lSql)
            mysql.Close(conn3)
            SetReservation = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    Function ResetAllReservations()
        ResetAllReservations = False
        Try
            Dim connMySEtup As ADODB.Connection = mysql.open

            Dim rsMySetup As ADODB.Recordset
            ' The filter selects reservations that have not ended more than one day before now,
            ' are not deleted and belong to a customer. For example, an end time 25 hours ago is
            ' skipped and one 23 hours ago is copied.
            Dim lsql As String = "select fldreservationid,fldcustomer,fldbegindate,fldenddate from tblreservation where fldenddate >= '" & _
            Format(Now.AddDays(-1), "yyyy-MM-dd HH:mm:ss") & "' and flddeleted = 0 and fldcustomer <> 0 ;"
            Dim lSql2 As String = "replace into reservations (res_id,res_customers_id,res_startDate,res_EndDate,res_recordstatus)values"
            Dim lcount As Long = 0
            rsMySetup = New ADODB.Recordset
            rsMySetup.Open(lsql, connMySEtup, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            While Not rsMySetup.EOF
                If lcount > 0 Then
                    lSql2 &= ","
                End If
                lcount += 1
                Dim lBegin As Date = CDate(rsMySetup.Fields("fldbegindate").Value)
                Dim lEnd As Date = CDate(rsMySetup.Fields("fldenddate").Value)
                ' Every copied row gets status '0', because the filter already excluded deleted
                ' and long-finished reservations.
                lSql2 &= "(" & rsMySetup.Fields("fldreservationid").Value & "," & rsMySetup.Fields("fldcustomer").Value & ",'" & _
                Format(lBegin, "yyyy-MM-dd HH:mm:ss") & "','" & Format(lEnd, "yyyy-MM-dd HH:mm:ss") & "','0')"
                rsMySetup.MoveNext()
            End While
            rsMySetup.Close()
            mysql.Close(connMySEtup)
            lSql2 &= ";"

            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' Every reservation is first marked 'd', and the REPLACE then rewrites the copied ones
            ' with '0', so target reservations missing from the source stay 'd'. Running the two
            ' statements in the other order would leave everything marked 'd'. With no source
            ' rows, the first statement still runs before the malformed second one fails.
            lsql = "update reservations set res_recordstatus = 'd';"
            Try
                conn3.Execute(lsql)
                conn3.Execute(lSql2)
            Finally
                mysql.Close(conn3)
            End Try
            ResetAllReservations = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function
    Function StatusReset() As Boolean
        StatusReset = False
        Try
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' Removes every marker, so afterwards GetStatus returns False for any key.
            Dim lsql As String = "delete from status"
            conn3.Execute(lsql)
            mysql.Close(conn3)
            StatusReset = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' The key is built exactly as in StatusOpen and StatusClose. It starts with the zone and ";"
    ''' when the zone is above 0, then INOUT and ";" when INOUT is not empty, then ALWAYS_OPEN or
    ''' ALWAYS_CLOSED. For example, zone 2, INOUT "IN" and lopen True give "2;IN;ALWAYS_OPEN".
    ''' </summary>
    Function GetStatus(Optional ByVal lopen As Boolean = True, Optional ByVal lzone As Integer = 0, Optional ByVal INOUT As String = "") As Boolean
        GetStatus = False
        Try
            Dim lvalue As String = ""
            If lzone > 0 Then
                lvalue = lzone & ";"
            End If

            If INOUT.Length > 0 Then
                lvalue &= INOUT.Replace("\", "\\").Replace("'", "\'") & ";"
            End If
            If lopen Then
                lvalue &= "ALWAYS_OPEN"
            Else
                lvalue &= "ALWAYS_CLOSED"
            End If

            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            Dim lsql As String = "select * from status where st_value = '" & lvalue & "';"
            Dim rs As New ADODB.Recordset
            rs.Open(lsql, conn3, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            ' The result is True only when at least one matching marker exists; an error leaves it
            ' False after the message is shown.
            If Not rs.EOF Then
                GetStatus = True
            End If
            rs.Close()
            mysql.Close(conn3)
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Function

    Function StatusOpen(Optional ByVal lZone As Integer = 0, Optional ByVal delete As Boolean = False, Optional ByVal INOUT As String = "") As Boolean
        StatusOpen = False
        Try
            Dim lvalue As String = ""
            If lZone > 0 Then
                lvalue = lZone & ";"
            End If

            If INOUT.Length > 0 Then
                lvalue &= INOUT.Replace("\", "\\").Replace("'", "\'") & ";"
            End If
            lvalue &= "ALWAYS_OPEN"
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            ' delete removes the exact marker; otherwise REPLACE inserts it, first removing any
            ' row that conflicts with it on a unique key.
            If delete Then
                conn3.Execute("delete from status where st_value = '" & lvalue & "';")
            Else
                conn3.Execute("replace into status (st_value) values ('" & lvalue & "');")
            End If
            mysql.Close(conn3)
            StatusOpen = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Function

    ''' <summary>
    ''' This mirrors StatusOpen with an ALWAYS_CLOSED suffix. Neither method removes the other's
    ''' marker, so open and closed markers for the same zone and direction can coexist.
    ''' </summary>
    Function StatusClose(Optional ByVal lZone As Integer = 0, Optional ByVal delete As Boolean = False, Optional inout As String = "") As Boolean
        StatusClose = False
        Try
            Dim lvalue As String = ""
            If lZone > 0 Then
                lvalue = lZone & ";"
            End If

            If inout.Length > 0 Then
                lvalue &= inout.Replace("\", "\\").Replace("'", "\'") & ";"
            End If
            lvalue &= "ALWAYS_CLOSED"
            Dim conn3 As ADODB.Connection = mysql.open(ST3(159), ST3(160), ST3(161), ST3(162))
            If delete Then
                conn3.Execute("delete from status where st_value = '" & lvalue & "';")
            Else
                conn3.Execute("replace into status (st_value) values ('" & lvalue & "');")
            End If
            mysql.Close(conn3)
            StatusClose = True
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Function

End Class
