' Imports bank payment records from three file layouts (Isabel, Fortis, Cyteren) into
' tblimportpayment and lists them for review. OpenImport sets ImportType and loads the rows.
' btOpen then runs Import for that type, which parses the chosen file, inserts rows through
' positional-parameter commands, and reloads the list. Moving to a row in vs calls ShowPayment,
' which copies that row into the shared frmCreatePayment instance f and calls its DetectPayment.
' btAutomate steps through every row with blnAutomate set, so each row is passed with automatic
' registration. Editing column 1, or using btCheck, writes fldchecked back to the table.
Imports System.IO
Imports JalveRix
Imports C1.Win.C1FlexGrid

Public Class frmImportedPayements
    ''' <summary>
    ''' Connection helper used by every method: each method opens its own connection with mysql.open
    ''' and releases it with mysql.Close.
    ''' </summary>
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Reassigned to a new menu item for each column in setMenu, and each item also gets
    ''' ColumnChanged through AddHandler.
    ''' </summary>
    Friend WithEvents column As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' Members are concatenated into SQL as their integer values (Isabel 0, Fortis 1, Cyteren 2)
    ''' and stored in fldtype, so reordering them would mismatch rows already in the table.
    ''' </summary>
    Enum PaymentImport
        Isabel
        Fortis
        Cyteren
    End Enum
    ''' <summary>
    ''' Stays Fortis until OpenImport is called, and btOpen, btReload and ShowPayment all act on it.
    ''' </summary>
    Dim ImportType As PaymentImport = PaymentImport.Fortis
    ''' <summary>
    ''' A single frmCreatePayment instance is reused for every row shown; FormClosing closes it.
    ''' </summary>
    Dim f As New frmCreatePayment
    ''' <summary>
    ''' True only while btAutomate walks the rows; ShowPayment receives it through
    ''' vs_AfterRowColChange.
    ''' </summary>
    Dim blnAutomate As Boolean = False
    Dim cm As New clCommon
    ''' <summary>
    ''' Builds one check item per column of vs, from index 1 through Count - 8, so column 0 and the
    ''' last seven columns get no item. For example, 17 columns give items for columns 1 to 9. Each
    ''' item's state and the column's visibility come from the register, keyed by form name and
    ''' caption. The default 1 makes a column visible the first time. Tag keeps the column index for
    ''' ColumnChanged.
    ''' </summary>
    Private Sub setMenu()
        Dim x As Integer
        For x = 1 To Me.vs.Cols.Count - 1 - 7
            column = New ToolStripMenuItem(vs.Cols(x).Caption)
            column.CheckOnClick = True
            Dim handle As Object = CBool(cm.GetRegister(Me.Name, vs.Cols(x).Caption, 1))
            column.Checked = handle
            vs.Cols(x).Visible = handle
            column.Tag = x
            Me.btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next x
    End Sub
    ''' <summary>
    ''' Applies the item's Checked state to the column stored in Tag. It saves the state under the
    ''' item's caption, which is the same key setMenu reads, so a renamed caption starts again from
    ''' the visible default.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As EventArgs) Handles column.Click

        Dim handle As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        vs.Cols(DirectCast(sender, ToolStripMenuItem).Tag).visible = handle
        cm.SaveRegister(Me.Name, DirectCast(sender, ToolStripMenuItem).Text, handle)
    End Sub
    ''' <summary>
    ''' Entry point for callers: it selects which import layout this form works on and shows that
    ''' layout's unchecked rows.
    ''' </summary>
    Sub OpenImport(ByVal PaymentImport As PaymentImport)
        ImportType = PaymentImport
        LoadImported(ImportType)
    End Sub
    ''' <summary>
    ''' With Unchecked True, it lists only rows of lType whose fldchecked is 0. Otherwise it asks
    ''' for a date range through Selectdates and lists all rows of lType in that range. The upper
    ''' bound is to + 1 day with "&lt;", so the whole last day is included. Row 0 of vs stays the
    ''' header, and data fills rows 1 to RecordCount. The Finally block resizes and re-enables
    ''' drawing even after an error.
    ''' </summary>
    Private Sub LoadImported(Optional ByVal lType As PaymentImport = PaymentImport.Isabel, Optional ByVal Unchecked As Boolean = True)
        Try
            ' Drawing is suspended while rows are filled and turned back on in Finally.
            vs.Redraw = False
            Dim cn As ADODB.Connection
            Dim rs As ADODB.Recordset
            Dim lSql As String
            Dim ldatefrom As Date
            Dim ldateto As Date


            Dim blnDate As Boolean = True
            lSql = " select fldid,fldaccount,fldtransactionid,fldtransactiondate,fldsum,fldmessage1,fldmessage2,fldpaperid,fldcurrency,fldchecked from tblimportpayment "
            If Unchecked = True Then
                lSql = lSql & " WHERE fldchecked = 0 "
            Else
                ldatefrom = Now.Date
                ldateto = Now.Date

                Dim cm As New clCommon
                blnDate = cm.Selectdates(ldatefrom, ldateto)
                lSql = lSql & " WHERE fldtransactiondate >='" & Format(ldatefrom, "yyyy-MM-dd") & "' and fldtransactiondate <'" & Format(ldateto.AddDays(1), "yyyy-MM-dd") & "' "
            End If
            ' lType is appended as its enum integer, matching the fldtype value written by Import.
            lSql = lSql & " AND fldtype = " & lType & " "

            lSql = lSql & " ORDER BY fldtype"

            cn = mysql.open
            rs = New ADODB.Recordset
            rs.Open(lSql, cn)
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            Do Until rs.EOF
                vs(i, "checked") = CBool(rs.Fields("fldchecked").Value)
                vs(i, "account") = rs.Fields("fldaccount").Value
                vs(i, "id") = rs.Fields("fldid").Value
                vs(i, "transactioncode") = rs.Fields("fldtransactionid").Value
                vs(i, "transactiondate") = rs.Fields("fldtransactiondate").Value
                vs(i, "sum") = rs.Fields("fldsum").Value
                ' Both message fields pass through Wrapfield so that space-padded bank text shows
                ' as separate lines.
                vs(i, "message1") = Wrapfield(rs.Fields("fldmessage1").Value)
                vs(i, "message2") = Wrapfield(rs.Fields("fldmessage2").Value)
                vs(i, "currency") = rs.Fields("fldcurrency").Value
                vs(i, "paperid") = rs.Fields("fldpaperid").Value
                i = i + 1

                rs.MoveNext()

            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            vs.AutoSizeCols(1)
            vs.AutoSizeRows()
            vs.Redraw = True
        End Try
    End Sub
    ''' <summary>
    ''' Turns every run of three spaces into a line break. Five passes then merge doubled breaks,
    ''' and each pass halves a run (n breaks become ceil(n/2)), so up to 32 consecutive breaks
    ''' collapse to one. For example, "A" followed by six spaces and "B" becomes A, two breaks, B,
    ''' and then A, one break, B.
    ''' </summary>
    Private Function Wrapfield(ByVal lMessage As String) As String
        Dim lText As String = lMessage
        lText = lText.Replace("   ", vbCrLf)
        lText = lText.Replace(vbCrLf + vbCrLf, vbCrLf)
        lText = lText.Replace(vbCrLf + vbCrLf, vbCrLf)
        lText = lText.Replace(vbCrLf + vbCrLf, vbCrLf)
        lText = lText.Replace(vbCrLf + vbCrLf, vbCrLf)
        lText = lText.Replace(vbCrLf + vbCrLf, vbCrLf)
        Return lText
    End Function
    Private Function SqlText(ByVal lValue As String) As String
        ' Backslashes are doubled before quotes are escaped, so the backslash added in front of a
        ' quote is not doubled again: a'b becomes a\'b.
        Return lValue.Replace("\", "\\").Replace("'", "\'")
    End Function
    ''' <summary>
    ''' Appends one input parameter of type adVarWChar per value, in order, and these bind
    ''' positionally to the "?" markers in lSql, so the argument order must match the marker order.
    ''' Nothing becomes an empty string, and Math.Max keeps the declared size at least 1 for empty
    ''' values.
    ''' </summary>
    Private Function CreateTextCommand(ByVal cn As ADODB.Connection, ByVal lSql As String, ByVal ParamArray lValues() As String) As ADODB.Command
        Dim cmd As New ADODB.Command
        cmd.ActiveConnection = cn
        cmd.CommandType = ADODB.CommandTypeEnum.adCmdText
        cmd.CommandText = lSql
        For Each lValue As String In lValues
            If lValue Is Nothing Then lValue = ""
            cmd.Parameters.Append(cmd.CreateParameter("", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, lValue.Length), lValue))
        Next
        Return cmd
    End Function
    ''' <summary>
    ''' For the chosen type, it shows a file dialog whose folder is remembered in the register,
    ''' reads the whole file, splits it on CRLF and parses each line into an INSERT with fldchecked
    ''' 0. It then reloads the unchecked rows of that type. No transaction is used, so on an error
    ''' the lines already processed stay inserted, and the exception goes to Errorhandler without
    ''' the reload.
    ''' </summary>
    Private Sub Import(ByVal lType As PaymentImport)
        Try
            Select Case lType
                Case PaymentImport.Isabel
                    Dim fd As OpenFileDialog = New OpenFileDialog()
                    fd.InitialDirectory = cm.GetRegister(Me.Name, "isabelfolder", "c:\")
                    fd.Filter = "*.*|*.*"
                    If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim strFileName As String = fd.FileName
                        cm.SaveRegister(Me.Name, "isabelfolder", My.Computer.FileSystem.GetParentPath(strFileName))

                        Dim strcontent As String = "unKnown"

                        If My.Computer.FileSystem.FileExists(strFileName) Then
                            Dim MyReader As New System.IO.StreamReader(strFileName)
                            ' Read the whole file into a string.   
                            strcontent = MyReader.ReadToEnd
                            MyReader.Close()

                        End If
                        If strcontent.Length > 0 Then
                            Dim lAccount As String = ""
                            Dim lIDPayment As Long = 0
                            Dim str() As String = Split(strcontent, vbCrLf)
                            Dim cn2 As ADODB.Connection
                            cn2 = mysql.open()
                            Try
                            For Each Item As String In str
                                ' The first character is the record type. Type 1 sets the account
                                ' for the records after it, type 2 inserts a movement, and type 3
                                ' adds message text to the last inserted movement. All other codes
                                ' are ignored.
                                Dim code As String = Mid(Item, 1, 1)
                                Select Case code
                                    Case 0
                                    Case 1
                                        ' lAccount lives outside the loop, so every type-2 record
                                        ' after a type-1 record gets that account until the next
                                        ' type-1 record.
                                        lAccount = Mid(Item, 6, 42)
                                    Case 2
                                        ' Only records with "0" at position 32 are inserted;
                                        ' otherwise lIDPayment is reset to 0 so that the type-3
                                        ' records that follow are skipped.
                                        If Mid(Item, 32, 1) = "0" Then

                                            ' Two-digit day, month and year are read from
                                            ' positions 116-117, 118-119 and 120-121.
                                            Dim dDatePayment As Date = DateSerial(CInt(Mid(Item, 120, 2)), CInt(Mid(Item, 118, 2)), CInt(Mid(Item, 116, 2)))
                                            Dim lSum As Double
                                            Dim ldec As Double
                                            ' The amount is a 12-digit whole part plus a 3-digit
                                            ' fraction in thousandths: "000000001234" and "560"
                                            ' give 1234 + 0.56 = 1234.56.
                                            lSum = CLng(Mid(Item, 33, 12))
                                            ldec = CInt(Mid(Item, 45, 3)) / 1000
                                            lSum = lSum + ldec

                                            Dim lIDExtract As String = Mid(Item, 3, 4)
                                            Dim lMessage1 As String = ""
                                            ' The flag at position 62 chooses the text start: 63
                                            ' for 53 characters or 66 for 50, so both end at
                                            ' position 115.
                                            If Mid(Item, 62, 1) = "0" Then
                                                lMessage1 = Trim(Mid(Item, 63, 53))
                                            Else
                                                lMessage1 = Trim(Mid(Item, 66, 50))
                                            End If

                                            Dim lCurrency As String = Mid(Item, 122, 3)
                                            Dim strSql As String = " INSERT INTO tblimportpayment (fldid,fldaccount,fldtransactionid,fldtransactiondate,fldsum,fldmessage1,fldmessage2,fldpaperid,fldcurrency,fldchecked,fldpayid,fldtype)values"
                                            ' Conversion.Str always writes a period as the decimal
                                            ' separator, whatever the culture, and adds a leading
                                            ' space for non-negative numbers, which Trim removes.
                                            ' fldmessage1 starts empty for type-3 records to fill,
                                            ' and the currency column is the literal 'EUR'.
                                            strSql = strSql & "(0,?,?,'" & Format(dDatePayment, "yyyy-MM-dd") & "'," & Trim(Conversion.Str(lSum)) & ",'',?,?,'EUR',0,0," & lType & ")"
                                            ' Positional binding puts lAccount in fldaccount,
                                            ' lIDExtract in fldtransactionid, lMessage1 in
                                            ' fldmessage2 and lCurrency in fldpaperid.
                                            CreateTextCommand(cn2, strSql, lAccount, lIDExtract, lMessage1, lCurrency).Execute()
                                            ' Keeps the new row's id so that the type-3 records
                                            ' following it can update that row.
                                            lIDPayment = mysql.GetInsertID(cn2)
                                        Else
                                            lIDPayment = 0
                                        End If
                                    Case 3
                                        If lIDPayment > 0 Then

                                            ' The second character chooses the update: "1"
                                            ' replaces fldmessage1, picking its text start from
                                            ' the flag at position 40. "2" reads the current
                                            ' fldmessage1 back and appends positions 11-115, so
                                            ' continuation lines build one long text in file
                                            ' order.
                                            Select Case Mid(Item, 2, 1)
                                                Case "1"
                                                    'uitgaande betaling

                                                    Dim lMessage2 As String = ""
                                                    If Mid(Item, 40, 1) = "0" Then
                                                        'message
                                                        lMessage2 = Trim(Mid(Item, 41, 73))
                                                    Else
                                                        'structured message
                                                        lMessage2 = Trim(Mid(Item, 44, 70))
                                                    End If

                                                    CreateTextCommand(cn2, "update tblimportpayment set fldmessage1 = ? WHERE fldid = " & lIDPayment & ";", lMessage2).Execute()
                                                Case "2"

                                                    Dim lMessage2 As String = ""
                                                    Dim rs2 As ADODB.Recordset
                                                    rs2 = New ADODB.Recordset
                                                    rs2.Open(" SELECT fldmessage1 from tblimportpayment where fldid = " & lIDPayment & ";", cn2)
                                                    If Not rs2.EOF Then
                                                        lMessage2 = rs2.Fields("fldmessage1").Value
                                                    End If
                                                    rs2.Close()
                                                    lMessage2 = lMessage2 & Trim(Mid(Item, 11, 105))
                                                    CreateTextCommand(cn2, "update tblimportpayment set fldmessage1 = ? WHERE fldid = " & lIDPayment & ";", lMessage2).Execute()
                                            End Select
                                        End If
                                    Case 4

                                    Case 5

                                    Case 6

                                    Case 7

                                    Case 8

                                    Case 9


                                End Select
                            Next Item
                            Finally
                                ' Closing in Finally releases the connection even when a line
                                ' fails to convert.
                                mysql.Close(cn2)
                            End Try
                        End If
                    End If
                Case PaymentImport.Fortis
                    Dim fd As OpenFileDialog = New OpenFileDialog()
                    fd.InitialDirectory = cm.GetRegister(Me.Name, "fortisfolder", "c:\")
                    fd.Filter = "*.csv|*.csv"
                    If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim strFileName As String = fd.FileName
                        cm.SaveRegister(Me.Name, "fortisfolder", My.Computer.FileSystem.GetParentPath(strFileName))

                        Dim strcontent As String = "unKnown"

                        If My.Computer.FileSystem.FileExists(strFileName) Then
                            Dim MyReader As New System.IO.StreamReader(strFileName)
                            ' Read the whole file into a string.   
                            strcontent = MyReader.ReadToEnd
                            MyReader.Close()

                        End If
                        If strcontent.Length > 0 Then

                            Dim cn2 As ADODB.Connection
                            cn2 = mysql.open()
                            Try
                            ' The first line (i = 0) is skipped as the header, and lines without a
                            ' ";" are skipped, such as a trailing empty line.
                            Dim str() As String = Split(strcontent, vbCrLf)
                            Dim i As Integer = 0
                            For Each item As String In str
                                If i > 0 Then
                                    Dim cols() As String = Split(item, ";")
                                    If cols.Length > 1 Then
                                        ' Column mapping: 0 is the transaction id, 1 the date, 3
                                        ' the amount, 4 the currency, 5 message2, 6 message1 and 7
                                        ' the account, each with surrounding quotes removed.
                                        Dim lAccount As String = UndoQuotes(cols(7))
                                        Dim ltransactionid As String = UndoQuotes(cols(0))
                                        Dim ldate As String = UndoQuotes(cols(1))
                                        Dim lYear As String = ldate.Substring(6, 4)
                                        ' The date is read by position as dd?MM?yyyy: day at 0-1,
                                        ' month at 3-4 and year at 6-9, with the separators
                                        ' ignored.
                                        Dim dDatePayment As Date = DateSerial(CInt(ldate.Substring(6, 4)), CInt(ldate.Substring(3, 2)), CInt(ldate.Substring(0, 2)))
                                        ' The implicit String-to-Double conversion uses the
                                        ' current culture's decimal separator.
                                        Dim lsum As Double = UndoQuotes(cols(3))
                                        Dim lMessage1 As String = UndoQuotes(cols(6))
                                        Dim lMessage2 As String = UndoQuotes(cols(5))
                                        Dim lCurrency As String = UndoQuotes(cols(4))
                                        Dim lIDpayment As String = ""
                                        ' A row with the same type, transaction id and date is
                                        ' treated as already imported, so loading the same file
                                        ' twice adds no duplicates.
                                        Dim strselect As String = "SELECT fldid FROM tblimportpayment WHERE fldtype = " & lType & " AND fldtransactionid = ? AND fldtransactiondate = '" & Format(dDatePayment, "yyyy-MM-dd") & "';"
                                        Dim rs2 As ADODB.Recordset = New ADODB.Recordset
                                        rs2.Open(CreateTextCommand(cn2, strselect, ltransactionid))
                                        If rs2.RecordCount = 0 Then
                                            Dim strSql As String = " insert into tblimportpayment (fldid,fldaccount,fldtransactionid,fldtransactiondate,fldsum,fldmessage1,fldmessage2,fldpaperid,fldcurrency,fldchecked,fldpayid,fldtype)values"
                                            ' Conversion.Str gives a period-separated literal
                                            ' here; its leading space is harmless in SQL. The six
                                            ' markers take account, transaction id, message1,
                                            ' message2, the empty lIDpayment as fldpaperid, and
                                            ' the currency.
                                            strSql = strSql & "(0,?,?,'" & Format(dDatePayment, "yyyy-MM-dd") & "'," & Conversion.Str(lsum) & ",?,?,?,?,0,0," & lType & ");"
                                            CreateTextCommand(cn2, strSql, lAccount, ltransactionid, lMessage1, lMessage2, lIDpayment, lCurrency).Execute()
                                        End If
                                        rs2.Close()

                                    End If
                                End If
                                i = i + 1
                            Next

                            Finally
                                mysql.Close(cn2)
                            End Try
                        End If
                    End If
                Case PaymentImport.Cyteren
                    Dim fd As OpenFileDialog = New OpenFileDialog()
                    fd.InitialDirectory = cm.GetRegister(Me.Name, "CyterenFolder", "c:\")
                    fd.Filter = "*.txt|*.txt"
                    If fd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim strFileName As String = fd.FileName
                        cm.SaveRegister(Me.Name, "CyterenFolder", My.Computer.FileSystem.GetParentPath(strFileName))

                        Dim strcontent As String = "unKnown"

                        If My.Computer.FileSystem.FileExists(strFileName) Then
                            Dim MyReader As New System.IO.StreamReader(strFileName)
                            ' Read the whole file into a string.   
                            strcontent = MyReader.ReadToEnd
                            MyReader.Close()

                        End If
                        If strcontent.Length > 0 Then

                            Dim cn2 As ADODB.Connection
                            cn2 = mysql.open()
                            Try
                            Dim str() As String = Split(strcontent, vbCrLf)

                            For Each item As String In str
                                ' Lines of 75 characters or fewer, including empty ones, are
                                ' skipped. Longer lines that stop short of the later fields yield
                                ' empty strings from Mid, and Val turns those into 0.
                                If item.Length > 75 Then
                                    Dim lAccount As String = Mid(item, 1, 12)
                                    Dim lIDTransaction As String = Mid(item, 13, 3)
                                    ' Fixed-width fields: account 1-12, transaction id 13-15, date
                                    ' 16-23 as yyyyMMdd, whole amount 24-35, thousandths 36-38 and
                                    ' sign flag 39.
                                    Dim ldate As String = Mid(item, 16, 8)
                                    Dim dDatePayment As Date = DateSerial(CInt(Mid(ldate, 1, 4)), CInt(Mid(ldate, 5, 2)), CInt(Mid(ldate, 7, 2)))
                                    ' Example: "000000000050" and "250" with the flag at 1 give
                                    ' -(50 + 0.25) = -50.25.
                                    Dim lSum As Double = Val(Mid(item, 24, 12)) + Val(Mid(item, 36, 3)) / 1000
                                    If Mid(item, 39, 1) = 1 Then lSum = lSum * -1
                                    Dim lStructCom As String = Trim(Mid(item, 40, 32))
                                    Dim lComMessage As String = Trim(Mid(item, 72, 105))
                                    Dim lCom As String = Trim(Mid(item, 177, 25))
                                    Dim lTransmission As String = Trim(Mid(item, 228, 4))
                                    Dim lAddInfo As String = Trim(Mid(item, 232, 22))

                                    Dim lMessage1 As String = lComMessage
                                    ' The four extra fields are joined with line breaks, so they
                                    ' show as separate lines in message2.
                                    Dim lMessage2 As String = lStructCom & vbCrLf & lCom & vbCrLf & lTransmission & vbCrLf & lAddInfo


                                    Dim strSql As String = " insert into tblimportpayment (fldid,fldaccount,fldtransactionid,fldtransactiondate,fldsum,fldmessage1,fldmessage2,fldpaperid,fldcurrency,fldchecked,fldpayid,fldtype)values"
                                    ' fldpaperid is left empty and the currency is fixed as 'EUR'.
                                    ' Unlike Fortis, no duplicate check is made before the insert.
                                    strSql = strSql & "(0,?,?,'" & Format(dDatePayment, "yyyy-MM-dd") & "'," & Trim(Conversion.Str(lSum)) & ",?,?,'','EUR',0,0," & lType & ")"
                                    CreateTextCommand(cn2, strSql, lAccount, lIDTransaction, lMessage1, lMessage2).Execute()
                                End If
                            Next item
                            Finally
                                mysql.Close(cn2)
                            End Try
                        End If
                        ' The source file is deleted only after a confirmed dialog and a completed
                        ' parse; an exception while parsing jumps to Catch and leaves the file in
                        ' place.
                        My.Computer.FileSystem.DeleteFile(strFileName)
                    End If
            End Select

            ' Reloads with the default Unchecked = True, so the new rows of this type appear at
            ' once.
            LoadImported(lType)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' Removes one leading and one trailing double quote if present, keeping any inner quotes. For
    ''' example, "abc" in quotes has length 5 and becomes Substring(1, 3), which is abc. An unquoted
    ''' value comes back unchanged.
    ''' </summary>
    Private Function UndoQuotes(ByVal lfield As String) As String
        Dim l As Integer = lfield.Length
        Dim lStart As Integer = 0
        Dim lstring As String
        lstring = lfield

        If lfield.StartsWith("""") Then
            l = l - 1
            lStart = 1
        End If
        If lfield.EndsWith("""") Then
            l = l - 1
        End If

        lstring = lfield.Substring(lStart, l)
        Return lstring
    End Function


    Private Sub btOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btOpen.Click
        Import(ImportType)
    End Sub

    Private Sub frmImportedPayements_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' The toolbar merge depends on the current window state; FormClosing undoes it.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmImportedPayements_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes ToolStrip1's items from the main form's toolstrip and closes the shared payment
        ' form with this one.
        Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
        f.Close()

    End Sub

    Private Sub frmImportedPayements_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The column menu is built once per load, after btPreview is hidden in VIRTUAL mode.
        If clGlobal.VIRTUAL Then btPreview.Visible = False

        setMenu()

    End Sub

    ''' <summary>
    ''' Only edits in column 1 are written: the row's "checked" value sets fldchecked to 1 or 0 for
    ''' that row's id, using a short-lived connection.
    ''' </summary>
    Private Sub vs_AfterEdit(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        Try
            If vs.Col = 1 Then
                Dim cn As ADODB.Connection
                cn = mysql.open()
                If vs(e.Row, "checked") Then
                    'update database
                    cn.Execute("UPDATE tblimportpayment set fldchecked = 1 WHERE fldid = " & vs(e.Row, "id") & ";")
                Else
                    'update database
                    cn.Execute("UPDATE tblimportpayment set fldchecked = 0 WHERE fldid = " & vs(e.Row, "id") & ";")
                End If
                mysql.Close(cn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub vs_AfterRowColChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vs.AfterRowColChange
        Dim rng As CellRange = e.NewRange
        ' Row 0 is the header and is ignored. Changing vs.Row from code also raises this event,
        ' which is how btAutomate reaches ShowPayment.
        If rng.r1 > 0 Then
            ShowPayment(blnAutomate)
        End If
    End Sub
    Private Sub vs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.DoubleClick
        ' Shows the shared payment form again if it was hidden.
        f.Show()
    End Sub
    ''' <summary>
    ''' On first display it hands vs to f, then copies the current row into f's fields. Unchecked
    ''' rows go to DetectPayment with the caller's auto-registration flag and keep OK enabled.
    ''' Checked rows always get False and OK disabled, so an automated pass never re-registers them.
    ''' </summary>
    Private Sub ShowPayment(Optional ByVal AutoRegistration As Boolean = False)
        Try
            If vs.Row > 0 Then
                If Not f.Visible Then
                    f.vs = vs
                    f.Show()
                End If

                f.txtID.Text = vs(vs.Row, "id") & " : " & vs(vs.Row, "transactioncode")
                f.txtAccount.Text = vs(vs.Row, "account")
                f.txtSUM.Text = vs(vs.Row, "sum")
                f.txtPaperid.Text = vs(vs.Row, "paperid")
                f.lblCurrency.Text = vs(vs.Row, "currency")
                f.txtMessage1.Text = vs(vs.Row, "message1")
                f.txtMessage2.Text = vs(vs.Row, "message2")
                f.txtDate.Text = vs(vs.Row, "transactiondate")
                If Not vs(vs.Row, "checked") = True Then
                    f.DetectPayment(ImportType, AutoRegistration, vs(vs.Row, "id"), vs(vs.Row, "checked"))
                    f.btOK.Enabled = True
                Else
                    f.DetectPayment(ImportType, False, vs(vs.Row, "id"), vs(vs.Row, "checked"))
                    f.btOK.Enabled = False
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub btCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCheck.Click
        Try
            ' After confirmation, every row with a negative sum is marked checked both in vs and
            ' in the table, over one connection.
            If MessageBox.Show("Uitgaande betalingen verwerken (- bedragen)", IIf(clGlobal._ML, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then

                Dim x As Integer = 1
                Dim cn As ADODB.Connection
                cn = mysql.open()
                For x = 1 To Me.vs.Rows.Count - 1
                    If Me.vs(x, "sum") < 0 Then
                        Me.vs(x, "checked") = True
                        cn.Execute("UPDATE tblimportpayment set fldchecked = 1 WHERE fldid = " & vs(x, "id") & ";")
                    End If
                Next x
                mysql.Close(cn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btReload_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReload.Click
        LoadImported(ImportType)
    End Sub

    Private Sub btAutomate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btAutomate.Click
        Try
            blnAutomate = True
            Dim x As Integer
            ' Moving the current row to each row in turn raises AfterRowColChange, which calls
            ' ShowPayment(True). DoEvents lets f process each row before the next one.
            For x = 1 To Me.vs.Rows.Count - 1
                Me.vs.Row = x
                System.Windows.Forms.Application.DoEvents()
            Next x
            blnAutomate = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        ' Closing goes through FormClosing, which reverts the toolbar merge and closes f.
        Me.Close()
    End Sub
    Private Sub vs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.Click

    End Sub

End Class
