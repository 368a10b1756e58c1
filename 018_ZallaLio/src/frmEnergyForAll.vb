' Lets the user review meter readings per object and energy type for reservations that have
' already started, enter or fetch new readings, store them, and then either post the consumption
' to reservation calculations or write it out as invoice lines. LoadForAll fills vs with one row
' per used energy setting, taking the latest stored reading as the old value and today as the new
' date. GetStoredValues and btReadValvaDex_Click can later overwrite the reading columns. Edits
' mark a row through its UserData, and btOK_Click always runs Savevalues first, which writes only
' marked rows to tblenergydata. It then calls PutEnergyOnCalc or CreateInvoices for ticked rows.
' Rows are addressed both by column name and by fixed position 1 to 9, so the column layout of vs
' must stay in step with both.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmEnergyForAll
    ''' <summary>
    ''' Database helper used for opening and closing connections, error reporting and insert ids
    ''' throughout the form.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Shared helper instance used by every method here; its members are only called, so their
    ''' behaviour is not described here.
    ''' </summary>
    Private cm As New JalveRix.clCommon
    ''' <summary>
    ''' Stays False until frmEnergyForAll_Load has finished, so that setting cbTypes.SelectedIndex
    ''' during load does not trigger a data load.
    ''' </summary>
    Private blnLoaded As Boolean = False
    ''' <summary>
    ''' Replaces the reading columns of every row with the two most recent tblenergydata records for
    ''' that object and type. The newest record goes into nd1..nd3 and the one before it into
    ''' od1..od3. The method opens and closes its own connection.
    ''' </summary>
    Private Sub GetStoredValues()
        Dim dbconn As ADODB.Connection
        Dim strsql As String = ""


        ' The connection is closed in Finally, so it is released even when a query fails halfway
        ' through the rows.
        dbconn = mysql.open("", "", "", "", True)
        Try
            Dim a As Integer = 1
            cm.SetPBMain(IIf(_ML, _TL(3228), "Opladen van de bewaarde energie waarden."), vs.Rows.Count)
            ' Row 0 is the header row, so data rows run from 1 to Rows.Count - 1.
            For a = 1 To vs.Rows.Count - 1
                Dim asNew As Boolean = True
                Dim objectid As Long = vs(a, "objectid")
                Dim vtype As Integer = vs(a, "vtype")
                ' The query is sorted by fldid DESC with LIMIT 2, so the first record read is the
                ' newest. With only one record, the od columns keep whatever LoadForAll put there;
                ' with none, the row is left untouched.
                strsql = "select fldid,fldvalue,flddate from tblenergydata where fldobjectid = " & objectid & " and fldtype = " & vtype & " ORDER BY fldid DESC LIMIT 2;"
                Dim rs As New ADODB.Recordset
                rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not rs.EOF
                    ' asNew is True only for the first record of each row, which sends that record
                    ' to the nd columns; every later record goes to the od columns.
                    If asNew Then
                        vs(a, "nd1") = rs.Fields("fldvalue").Value
                        vs(a, "nd2") = rs.Fields("flddate").Value
                        vs(a, "nd3") = rs.Fields("fldid").Value
                    Else
                        vs(a, "od1") = rs.Fields("fldvalue").Value
                        vs(a, "od2") = rs.Fields("flddate").Value
                        vs(a, "od3") = rs.Fields("fldid").Value
                    End If
                    asNew = False
                    rs.MoveNext()
                End While
                rs.Close()
            Next
        Catch ex As Exception
            ' The failing SQL text is passed along so the error report shows which row's query
            ' broke; rows after the failure are not processed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        Finally
            mysql.Close(dbconn)
            cm.ResetPBMain()
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds vs from the database for the chosen contract type: 255 loads all types, 20 loads
    ''' other types, 1 loads year contracts and 2 loads season contracts. Rows whose latest
    ''' reservation has a different type are dropped while reading. The caller owns dbconn; this
    ''' method neither opens nor closes it.
    ''' </summary>
    Public Sub LoadForAll(ByVal dbconn As ADODB.Connection, Optional lType As JalveRix.clGlobal.ReservationType = 255)
        Dim s As Integer
        Dim strsql As String = ""
        Try
            Dim currenttype As String = ""

            ' currenttype is appended inside the object subquery of the main SQL, right after the
            ' begindate condition. Any other value of lType adds no type filter at all, the same
            ' as 255.
            Select Case lType
                Case 255
                    currenttype = ""
                Case 20
                    currenttype = "AND fldtype <> 1 AND fldtype <> 2 "

                Case 1
                    currenttype = " AND fldtype = 1 "
                Case 2
                    currenttype = " AND fldtype = 2 "
                Case Else
                    currenttype = ""
            End Select
            cm.SetPBMain("", 100)
            Application.DoEvents()
            Dim dtenow As Date = Now
            ' Today is formatted as yyyy-MM-dd so it can be compared directly with fldbegindate in
            ' the SQL text.
            Dim mysqldatenow As String = Format(dtenow.Date, "yyyy-MM-dd")

            ' Year and season contracts look up the latest reservation of the object with no date
            ' limit. The other branch at the next statement only considers reservations that began
            ' before today, except for the type column.
            If lType = clGlobal.ReservationType.Type_Year Or lType = clGlobal.ReservationType.Type_SeaSon Then
                strsql = "Select (select fldsort from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid)as sort,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as objectname,(select fldbeflex01 from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as fldbeflex01,(select fldbeflex02 from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as fldbeflex02,tblenergysettings.fldobjectid, tblenergysettings.fldtype, (SELECT fldvalue from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as value,(SELECT flddate from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as valuedatetime,(SELECT fldid from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as valueid,(SELECT tblreservation.fldreservationid FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as reservationid,(SELECT tblreservation.fldnobulkenergy FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as nobulkenergy," &
                "(SELECT tblreservation.fldcustomer FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as customerid," &
                "(SELECT tblreservation.fldbegindate FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as begindate," &
                "(SELECT tblreservation.fldenddate FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as enddate," &
                "(SELECT tblreservation.fldyear FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as fldyear," &
                "(SELECT tblreservation.fldresnr FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as fldresnr,(SELECT (SELECT trim(concat(fldfirstname1,' ',fldname)) from tblcustomercontacts WHERE tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as customer, (SELECT tblreservation.fldtype FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as type FROM tblenergysettings where fldused = 1 AND tblenergysettings.fldobjectid IN (SELECT fldobjectid from tblreservationobjects LEFT JOIN tblreservation ON tblreservationobjects.fldreservationid = tblreservation.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "'" & currenttype & ") order by sort,fldobjectid,fldtype;"


            Else
                ' One result row per tblenergysettings record with fldused = 1, limited to objects
                ' that have a non-deleted reservation with a customer that began before today.
                ' Each value/valuedatetime/valueid subquery picks the reading with the highest
                ' fldid for that object and type. The reservation columns all come from the
                ' reservation with the latest begindate. Results are ordered by object sort,
                ' object id and energy type.
                strsql = "Select (select fldsort from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid)as sort,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as objectname,(select fldbeflex01 from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as fldbeflex01,(select fldbeflex02 from tblobjects where tblobjects.fldobjectid = tblenergysettings.fldobjectid) as fldbeflex02,tblenergysettings.fldobjectid, tblenergysettings.fldtype, (SELECT fldvalue from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as value,(SELECT flddate from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as valuedatetime,(SELECT fldid from tblenergydata WHERE tblenergydata.fldobjectid = tblenergysettings.fldobjectid  AND tblenergysettings.fldtype = tblenergydata.fldtype ORDER BY fldid DESC LIMIT 1) as valueid,(SELECT tblreservation.fldreservationid FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as reservationid,(SELECT tblreservation.fldnobulkenergy FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as nobulkenergy,(SELECT tblreservation.fldcustomer FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as customerid,(SELECT tblreservation.fldbegindate FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as begindate,(SELECT tblreservation.fldenddate FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as enddate,(SELECT tblreservation.fldyear FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as fldyear,(SELECT tblreservation.fldresnr FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as fldresnr,(SELECT (SELECT trim(concat(fldfirstname1,' ',fldname)) from tblcustomercontacts WHERE tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "' AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as customer, (SELECT tblreservation.fldtype FROM tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid = tblreservationobjects.fldreservationid WHERE tblreservation.flddeleted = 0  AND tblreservationobjects.fldobjectid = tblenergysettings.fldobjectid ORDER BY tblreservation.fldbegindate DESC limit 1) as type FROM tblenergysettings where fldused = 1 AND tblenergysettings.fldobjectid IN (SELECT fldobjectid from tblreservationobjects LEFT JOIN tblreservation ON tblreservationobjects.fldreservationid = tblreservation.fldreservationid WHERE tblreservation.flddeleted = 0 AND tblreservation.fldcustomer <> 0 AND tblreservation.fldbegindate <'" & mysqldatenow & "'" & currenttype & ") order by sort,fldobjectid,fldtype;"

            End If
            ' Redraw is switched off while rows are filled and switched back on in Finally, so an
            ' error cannot leave the grid frozen.
            vs.Redraw = False
            Dim rs As New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            ' The row count is the record count plus the header row. Example: 5 records give 6
            ' rows; if 2 of them are rejected below, the count drops to 4, so filled rows stay
            ' contiguous from row 1.
            cm.SetPBMain("", rs.RecordCount + 1)
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1

            ' s records the last step reached and is sent with any error as "line : s", so a
            ' failing record can be traced to a step.
            While Not rs.EOF
                s = 1
                Mainform.pbmain.value = i
                s = 2
                Dim ok As Boolean = True
                s = 3
                ' Only the Other, Type_Year and Type_SeaSon filters reject records here; for All
                ' every record is kept.
                Select Case lType
                    Case clGlobal.ReservationType.Other
                        s = 4
                        currenttype = "AND fldtype <> 1 AND fldtype <> 2 "
                        s = 5
                        ' For the Other filter, a record is dropped when its latest reservation
                        ' type is year or season.
                        If rs.Fields("type").Value = clGlobal.ReservationType.Type_Year Then
                            s = 6
                            ok = False
                        End If
                        s = 7
                        If rs.Fields("type").Value = clGlobal.ReservationType.Type_SeaSon Then
                            s = 8
                            ok = False
                        End If
                    Case clGlobal.ReservationType.Type_Year
                        s = 10
                        If rs.Fields("type").Value <> clGlobal.ReservationType.Type_Year Then
                            s = 11
                            ok = False
                        End If
                    Case clGlobal.ReservationType.Type_SeaSon
                        s = 12
                        If rs.Fields("type").Value <> clGlobal.ReservationType.Type_SeaSon Then ok = False
                End Select
                s = 20
                ' i only advances for accepted rows, so the next accepted record overwrites the
                ' same grid row as a rejected one would have.
                If ok = True Then
                    s = 50
                    vs(i, "fldobjectname") = rs.Fields("objectname").Value
                    s = 51
                    vs(i, "objectid") = rs.Fields("fldobjectid").Value

                    s = 52
                    ' Starts as today and keeps that value only if the begin date cannot be read.
                    Dim reservationbegin As Date = Now.Date
                    s = 53
                    ' ADO field type 204 is binary. The bytes are turned into text and read as
                    ' yyyy-MM-dd by position: Substring(0,4) is the year, Substring(5,2) the month
                    ' and Substring(8,2) the day.
                    If rs.Fields("begindate").Type = 204 Then
                        s = 54
                        Dim str As String = cm.ByteTostring(rs.Fields("begindate").Value)
                        s = 55
                        reservationbegin = DateSerial(str.Substring(0, 4), str.Substring(5, 2), str.Substring(8, 2))
                        s = 56
                    Else
                        s = 57
                        ' If CDate fails, the value is converted from bytes to text and parsed
                        ' again.
                        Try
                            reservationbegin = CDate(rs.Fields("begindate").Value)
                        Catch ex As Exception
                            reservationbegin = CDate(cm.ByteTostring(rs.Fields("begindate").Value))
                        End Try

                    End If
                    s = 60
                    ' Same three-way parsing as the begin date, applied to the end date.
                    Dim reservationend As Date = Now.Date
                    s = 61
                    If rs.Fields("enddate").Type = 204 Then
                        s = 62
                        Dim str As String = cm.ByteTostring(rs.Fields("enddate").Value)
                        s = 63
                        reservationend = DateSerial(str.Substring(0, 4), str.Substring(5, 2), str.Substring(8, 2))
                        s = 64
                    Else
                        s = 65
                        Try
                            reservationend = CDate(rs.Fields("enddate").Value)
                        Catch ex As Exception
                            reservationend = CDate(cm.ByteTostring(rs.Fields("enddate").Value))
                        End Try
                    End If
                    s = 100
                    ' Label shows year, reservation number, begin and end date, and the customer
                    ' name, for example "<year>, <resnr> : <begin> ==> <end> (<customer>)".
                    vs(i, "fldreservation") = rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value & " : " & reservationbegin.Date & " ==> " & reservationend.Date & " (" & rs.Fields("customer").Value & ")"
                    s = 101
                    ' A reservation flagged with fldnobulkenergy colours column 2 with the red
                    ' NoCalc style created at load. btOK_Click later reads the same flag from the
                    ' database and skips such rows when calculating.
                    If rs.Fields("nobulkenergy").Value = "1" Then
                        s = 102
                        vs.SetCellStyle(i, 2, "NoCalc")

                        s = 103

                    Else
                        ' The style is reset explicitly so that a row only shows NoCalc when the
                        ' current record asks for it.
                        vs.SetCellStyle(i, 2, CType(Nothing, C1.Win.C1FlexGrid.CellStyle))
                    End If
                    s = 104
                    vs(i, "reservationid") = rs.Fields("reservationid").Value

                    s = 105
                    vs(i, "vtype") = rs.Fields("fldtype").Value
                    s = 106
                    ' Only electricity and water get a metering-service id (fldbeflex01 and
                    ' fldbeflex02). Night electricity and gas rows get an empty valvadex cell, so
                    ' btReadValvaDex_Click reads 0 and skips them.
                    vs(i, "valvadex") = Nothing
                    ' Column 5 gets an icon and a letter code per energy type: E, E(n), W or G.
                    Select Case rs.Fields("fldtype").Value
                        Case clGlobal.enEnergy.Electricity
                            s = 107
                            vs.SetCellImage(i, 5, My.Resources.Electriciteit)
                            s = 108
                            vs(i, 5) = "E"
                            s = 109
                            vs(i, "valvadex") = rs.Fields("fldbeflex01").Value
                        Case clGlobal.enEnergy.ElectricityNight
                            s = 130
                            vs.SetCellImage(i, 5, My.Resources.Electriciteit_nacht)
                            s = 131
                            vs(i, 5) = "E(n)"
                            s = 132
                        Case clGlobal.enEnergy.Water
                            s = 140
                            vs.SetCellImage(i, 5, My.Resources.Water)
                            s = 141
                            vs(i, 5) = "W"
                            s = 142
                            vs(i, "valvadex") = rs.Fields("fldbeflex02").Value
                        Case clGlobal.enEnergy.Gas
                            s = 150
                            vs.SetCellImage(i, 5, My.Resources.GAS)
                            s = 151
                            vs(i, 5) = "G"
                            s = 152
                    End Select
                    s = 160
                    ' A missing reading becomes 0, so the old value is always numeric and
                    ' Savevalues will store it once the row is edited.
                    If IsDBNull(rs.Fields("value").Value) = False Then
                        s = 170
                        vs(i, "od1") = rs.Fields("value").Value
                    Else
                        s = 171
                        vs(i, "od1") = 0
                    End If

                    s = 180
                    ' Uses the same binary, CDate and byte-text fallbacks as the reservation
                    ' dates. With no stored reading, today is used instead.
                    If IsDBNull(rs.Fields("valuedatetime").Value) = False Then
                        If rs.Fields("valuedatetime").Type = 204 Then
                            s = 181
                            Dim str As String = cm.ByteTostring(rs.Fields("valuedatetime").Value)
                            s = 182
                            Dim valuedate As Date = DateSerial(str.Substring(0, 4), str.Substring(5, 2), str.Substring(8, 2))
                            s = 183
                            vs(i, "od2") = valuedate
                        Else
                            Try
                                vs(i, "od2") = CDate(rs.Fields("valuedatetime").Value)

                            Catch ex As Exception
                                vs(i, "od2") = CDate(cm.ByteTostring(rs.Fields("valuedatetime").Value))
                            End Try
                        End If

                    Else
                        s = 184
                        vs(i, "od2") = Now.Date
                    End If
                    s = 185
                    ' The new reading is dated today until a stored value or a metering read
                    ' replaces it.
                    vs(i, "nd2") = Now.Date
                    s = 186
                    ' od3 holds the id of the existing reading, or 0 if there is none. nd3 = 0
                    ' marks the new reading as not yet stored, so Savevalues inserts it rather
                    ' than replacing it.
                    vs(i, "od3") = If(IsDBNull(rs.Fields("valueid").Value), 0, rs.Fields("valueid").Value)
                    s = 187
                    vs(i, "nd3") = 0
                    s = 188
                    ' Freshly loaded rows start unmarked; only vs_AfterEdit marks a row for
                    ' Savevalues.
                    CType(vs.Rows(i), C1.Win.C1FlexGrid.RowCol).UserData = False
                    s = 189
                    ' Every loaded row starts ticked for calculation or invoicing.
                    vs(i, "createinvoice") = True

                    i = i + 1
                Else
                    s = 190
                    ' Removes the last row instead of this one, because i did not advance and the
                    ' next record reuses row i.
                    vs.Rows.Count -= 1
                End If
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            ' The error handler receives no SQL text here, only the step marker and the message.
            mysql.Errorhandler("line : " & s & "    " & ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' AutoSizeCols runs even after an error, so whatever rows were filled are still sized.
            vs.AutoSizeCols()
            vs.Redraw = True
            cm.ResetPBMain()
        End Try
    End Sub
    ''' <summary>
    ''' Writes invoice lines for every ticked row with a positive value in column 8. Consecutive
    ''' rows with the same column 1 value and reservation share one invoice, and seq keeps numbering
    ''' their lines. Each grid row produces a single multi-row INSERT into tblinvoicedetail.
    ''' </summary>
    Private Sub CreateInvoices(ByVal dbconn As ADODB.Connection)
        Dim strsql As String = ""
        Try
            Dim invoiceid As Long
            Dim c = Languages.dutch
            Dim seq As Integer = 1
            ' When checked, lines are appended to the newest invoice of the reservation with
            ' fldnochange = 0 and fldaccounting = 0, if one exists. Otherwise a new invoice is
            ' created.
            Dim blnAddTOReservation As Boolean = chkAddToInvoice.Checked
            Dim checkREservation As Long = 0
            Dim reservationid As Long = 0
            Dim oldreservationid As Long = 0
            cm.SetPBMain(IIf(_ML, _TL(3228), "Opmaken van de energie facturen"), vs.Rows.Count)
            ' checkREservation and reservationid carry the current column 1 value and reservation
            ' across rows. invoiceid and seq carry the current invoice and the next line number.
            For a = 1 To vs.Rows.Count - 1
                Dim addon As Long = 0

                If vs(a, "createinvoice") = True Then
                    Mainform.pbmain.value = a
                    ' Rows whose column 8 value is 0 or less get no lines and do not change the
                    ' current invoice.
                    If vs(a, 8) > 0 Then
                        Dim kwhid As Long = vs(a, 1)
                        ' A change in column 1 always starts a fresh invoice lookup. When column 1
                        ' is unchanged, the current invoice is reused if column 3 holds the same
                        ' reservation; otherwise the lookup is repeated in the Else branch.
                        If vs(a, 1) <> checkREservation Then
                            checkREservation = vs(a, 1)
                            oldreservationid = vs(a, 3)
                            reservationid = oldreservationid

                            Dim customerid As Long = cm.CustomerFromReservation(dbconn, oldreservationid)
                            If blnAddTOReservation Then
                                addon = 0

                                Dim rs As New ADODB.Recordset
                                ' Only the newest matching invoice of the reservation is
                                ' considered.
                                strsql = "select fldinvoiceid from tblinvoice where fldreservationid = " & oldreservationid & " and fldnochange = 0 and fldaccounting = 0 order by fldinvoiceid DESC LIMIT 1;"
                                rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                If Not rs.EOF Then

                                    addon = rs.Fields("fldinvoiceid").Value

                                End If
                                rs.Close()
                                ' New lines continue after the highest existing fldsequence.
                                ' Example: a maximum of 4 makes seq 5. An invoice with no detail
                                ' lines returns NULL, which gives 1.
                                If addon > 0 Then
                                    Dim rs2 As New ADODB.Recordset
                                    ' addon is a numeric id taken from the database, so it goes
                                    ' into the SQL text unquoted.
                                    strsql = "select max(fldsequence) from tblinvoicedetail where fldinvoiceid = " & addon & ";"
                                    rs2.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                    If Not rs2.EOF Then
                                        If IsDBNull(rs2.Fields(0).Value) = False Then
                                            seq = rs2.Fields(0).Value + 1
                                        Else
                                            seq = 1
                                        End If
                                        rs2.Close()
                                    End If
                                End If
                            End If
                            ' If there was no open invoice, or adding to one is switched off, a
                            ' new invoice is created from the customer and reservation, and
                            ' numbering restarts at 1.
                            If addon = 0 Then
                                addon = cm.CreateNewInvoice(dbconn, customerid, oldreservationid, "", "", 0, False, 0)
                                seq = 1
                            End If
                            ' invoiceid keeps this invoice for the following rows of the same
                            ' reservation.
                            invoiceid = addon

                            ' The customer's language picks the label texts and the product
                            ' description used below.
                            c = cm.CustomerLanguage(dbconn, customerid)
                        Else
                            If vs(a, 3) = reservationid Then
                                addon = invoiceid
                            Else
                                ' Same lookup as the branch above, run when column 1 is unchanged
                                ' but the reservation differs.
                                kwhid = vs(a, 1)
                                oldreservationid = vs(a, 3)
                                reservationid = oldreservationid
                                Dim customerid As Long = cm.CustomerFromReservation(dbconn, oldreservationid)
                                If blnAddTOReservation Then
                                    addon = 0

                                    Dim rs As New ADODB.Recordset
                                    strsql = "select fldinvoiceid from tblinvoice where fldreservationid = " & oldreservationid & " and fldnochange = 0 and fldaccounting = 0 order by fldinvoiceid DESC LIMIT 1;"
                                    rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                    If Not rs.EOF Then
                                        addon = rs.Fields("fldinvoiceid").Value
                                    End If
                                    rs.Close()
                                    If addon > 0 Then
                                        Dim rs2 As New ADODB.Recordset
                                        strsql = "select max(fldsequence) from tblinvoicedetail where fldinvoiceid = " & addon & ";"
                                        rs2.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                        If Not rs2.EOF Then
                                            If IsDBNull(rs2.Fields(0).Value) = False Then
                                                seq = rs2.Fields(0).Value + 1
                                            Else
                                                seq = 1
                                            End If
                                            rs2.Close()
                                        End If
                                    End If
                                End If
                                If addon = 0 Then
                                    addon = cm.CreateNewInvoice(dbconn, customerid, oldreservationid, "", "", 0, False, 0)
                                    seq = 1
                                End If
                                invoiceid = addon

                                c = cm.CustomerLanguage(dbconn, customerid)
                            End If

                        End If

                        Dim t As String
                        Dim txtto As String
                        Dim freename As String
                        ' Danish shares the English labels, and any language not listed falls back
                        ' to the Dutch texts.
                        Select Case c
                            Case Languages.dutch
                                t = "Beginstand : "
                                txtto = "Eindstand : "
                                freename = "Vrijgestelde eenheden : "
                            Case Languages.french
                                t = "La valeur début : "
                                txtto = "La valeur fin : "
                                freename = "Unités exonérées : "
                            Case Languages.english, Languages.Danish
                                t = "Begin value : "
                                txtto = "End value : "
                                freename = "Free units : "
                            Case Languages.German
                                t = "der Angang Wert : "
                                txtto = "der Ende Wert : "
                                freename = "Freigestellte einheiten : "
                            Case Else
                                t = "Beginstand : "
                                txtto = "Eindstand : "
                                freename = "Vrijgestelde eenheden : "

                        End Select
                        ' Each grid row becomes one INSERT with a row per invoice line, run once
                        ' at the end of this iteration.
                        strsql = "INSERT INTO tblinvoicedetail (fldInvoiceid,fldSequence,fldcomment,fldNights,fldArticlenr,fldAccount,fldTVA,fldProductid,fldPrice,fldQTY,fldDescription) VALUES "
                        ' The two text lines have fldcomment = 1 and price and quantity 0. They
                        ' show the begin value of column 6 with the date of column 7, and the end
                        ' value of column 8 with the date of column 9, both in dd/MM/yyyy.
                        strsql += "(" & invoiceid & "," & seq & ",1,1,'',0,1,0,0,0,'" & SqlText(t & vs(a, 6) & "    (" & Format(vs(a, 7), "dd/MM/yyyy") & ")") & "')"
                        seq += 1
                        strsql += ",(" & invoiceid & "," & seq & ",1,1,'',0,1,0,0,0,'" & SqlText(txtto & vs(a, 8) & "    (" & Format(vs(a, 9), "dd/MM/yyyy") & ")") & "')"
                        seq += 1

                        ' The free-unit count and two product ids are read from ST2 entries chosen
                        ' by the energy type in column 4. For every type, the first product is
                        ' billed by consumption and the second with quantity 1.
                        Dim freeenergy As Integer = 0
                        Dim IDelectricity As Long = 0
                        Dim IDwater As Long = 0
                        ' An energy type not listed leaves all three values at 0, so only the two
                        ' text lines are written.
                        Select Case vs(a, 4)
                            Case clGlobal.enEnergy.Electricity
                                freeenergy = CInt(ST2(169))
                                IDelectricity = CLng(ST2(167))
                                IDwater = CLng(ST2(168))

                            Case clGlobal.enEnergy.ElectricityNight
                                freeenergy = CInt(ST2(174))
                                IDelectricity = CLng(ST2(172))
                                IDwater = CLng(ST2(173))
                            Case clGlobal.enEnergy.Water
                                freeenergy = CInt(ST2(179))
                                IDelectricity = CLng(ST2(177))
                                IDwater = CLng(ST2(178))
                            Case clGlobal.enEnergy.Gas
                                freeenergy = CInt(ST2(184))
                                IDelectricity = CLng(ST2(182))
                                IDwater = CLng(ST2(183))

                        End Select
                        ' The free-units line is added only when the setting for this type is
                        ' positive.
                        If freeenergy > 0 Then
                            strsql += ",(" & invoiceid & "," & seq & ",1,1,'',0,1,0,0,0,'" & freename & freeenergy & "')"
                            seq += 1
                        End If
                        ' The first product's quantity comes from Procedures.CalcEnergy, using
                        ' column 1, the energy type, the begin and end values and the free units.
                        ' Str and Trim write numbers with a period and no leading space, whatever
                        ' the culture.
                        If IDelectricity > 0 Then
                            Dim rs As Object = New ADODB.Recordset
                            With rs
                                .Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice,fldarticlenr,fldaccount,fldtva from tblproducts where fldproductid = " & IDelectricity & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                If Not .EOF Then
                                    Dim description As String
                                    Select Case c
                                        Case Languages.dutch
                                            description = "" & rs("flddescnl").Value
                                        Case Languages.french
                                            description = "" & rs("flddescfr").Value
                                        Case Languages.english, Languages.Danish
                                            description = "" & rs("flddescen").Value
                                        Case Languages.German
                                            description = "" & rs("flddescdu").Value

                                        Case Else
                                            description = "" & rs("flddescription").Value
                                    End Select

                                    ' Article number and description pass through SqlText.
                                    ' Account, TVA, product id and price are placed in the SQL
                                    ' unquoted.
                                    strsql += ",(" & invoiceid & "," & seq & ",0,1,'" & SqlText(rs("fldarticlenr").value) & "'," & rs("fldaccount").value & "," & rs("fldtva").value & "," & rs("fldproductid").value & "," & Trim(Str(rs("flddefaultprice").value)) & "," & Trim(Str(Procedures.CalcEnergy(dbconn, kwhid, vs(a, 4), vs(a, 6), vs(a, 8), freeenergy))) & ",'" & SqlText(description) & "')"
                                    seq += 1

                                End If
                                .Close()
                            End With
                        End If
                        ' The second product is added with quantity 1 and the same language-based
                        ' description choice.
                        If IDwater > 0 Then
                            Dim description As String = ""
                            Dim rs As Object = New ADODB.Recordset
                            With rs
                                .Open("SELECT fldproductid,flddescription,flddescnl,flddescfr,flddescen,flddescdu,flddefaultprice,fldarticlenr,fldaccount,fldtva from tblproducts where fldproductid = " & IDwater & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                If Not .EOF Then
                                    Select Case c
                                        Case Languages.dutch
                                            description = "" & rs("flddescnl").Value
                                        Case Languages.french
                                            description = "" & rs("flddescfr").Value
                                        Case Languages.english, Languages.Danish
                                            description = "" & rs("flddescen").Value
                                        Case Languages.German
                                            description = "" & rs("flddescdu").Value

                                        Case Else
                                            description = "" & rs("flddescription").Value
                                    End Select
                                    strsql += ",(" & invoiceid & "," & seq & ",0,1,'" & SqlText(rs("fldarticlenr").value) & "'," & rs("fldaccount").value & "," & rs("fldtva").value & "," & rs("fldproductid").value & "," & Trim(Str(rs("flddefaultprice").value)) & ",1,'" & SqlText(description) & "')"
                                    seq += 1
                                End If

                                .Close()
                            End With
                        End If
                        ' Runs the statement built for this grid row; an exception stops the loop,
                        ' so the rows after it get no lines.
                        dbconn.Execute(strsql)
                    End If
                End If

            Next
        Catch ex As Exception
            ' The SQL text being built or run at the time of failure is passed to the error
            ' handler.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        Finally
            cm.ResetPBMain()
            ' The OK button stays disabled afterwards, whether or not invoicing finished.
            btok.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Turns a value into text for a quoted SQL literal by doubling backslashes and single quotes.
    ''' Example: O'Brien becomes O''Brien and a\b becomes a\\b. Concatenating with "" turns Nothing
    ''' into an empty string.
    ''' </summary>
    Private Function SqlText(ByVal value As Object) As String
        Dim text As String = "" & value
        Return text.Replace("\", "\\").Replace("'", "''")
    End Function

    ''' <summary>
    ''' Merges the form's toolbar according to the window state; FormClosing reverts the merge from
    ''' Mainform.toolstrip.
    ''' </summary>
    Private Sub frmEnergyForAll_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(WindowState, ToolStrip1)
    End Sub

    Private Sub frmEnergyForAll_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Sets translated texts, fills the type filter, creates the NoCalc style and restores the last
    ''' filter choice from the register.
    ''' </summary>
    Private Sub frmEnergyForAll_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Translate()


        ' The preview button is hidden when clGlobal.VIRTUAL is set.
        If clGlobal.VIRTUAL Then btPreview.Visible = False


        ' The order of these four entries must match the index cases in
        ' cbTypes_SelectedIndexChanged: 0 year, 1 season, 2 other, 3 all.
        cbTypes.Items.Add("Jaarcontracten")
        cbTypes.Items.Add("Seizoenscontracten")
        cbTypes.Items.Add("Andere")
        cbTypes.Items.Add("Alles")
        ' NoCalc is the style LoadForAll puts on column 2 for reservations with fldnobulkenergy
        ' set.
        Dim style As C1.Win.C1FlexGrid.CellStyle = vs.Styles.Add("NoCalc")
        vs.Styles("NoCalc").BackColor = Color.Red
        vs.Styles.Alternate.BackColor = Color.LightYellow
        ' The stored values 255, 20, 1 and 2 are mapped back to combo indexes 3, 2, 0 and 1. Any
        ' other stored value leaves the combo without a selection. The change event raised here
        ' does nothing yet, because blnLoaded is still False.
        If cm.GetRegister("energy", "forreservation", "255") = 255 Then
            cbTypes.SelectedIndex = 3
        ElseIf cm.GetRegister("energy", "forreservation", "255") = 20 Then
            cbTypes.SelectedIndex = 2
        ElseIf cm.GetRegister("energy", "forreservation", "255") = 1 Then
            cbTypes.SelectedIndex = 0
        ElseIf cm.GetRegister("energy", "forreservation", "255") = 2 Then
            cbTypes.SelectedIndex = 1
        End If
        ' Without ST1(37), only calculation can be chosen: the invoice option is hidden and
        ' calculation is preselected.
        If Not ST1(37) Then
            rbCalculation.Checked = True
            rbInvoice.Visible = False
        End If
        ' From here on, changing the combo reloads the grid.
        blnLoaded = True
    End Sub

    ''' <summary>
    ''' Saves the chosen contract type to the register and reloads vs with it, using a connection
    ''' opened and closed here.
    ''' </summary>
    Private Sub cbTypes_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbTypes.SelectedIndexChanged

        Try
            ' Ignored during form load; see blnLoaded.
            If blnLoaded Then
                Me.Cursor = Cursors.WaitCursor
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)

                ' Index 0 saves and loads Type_Year, 1 Type_SeaSon, 2 Other and 3 All, which
                ' matches the item order added in frmEnergyForAll_Load.
                Select Case cbTypes.SelectedIndex
                    Case 0
                        cm.SaveRegister("energy", "forreservation", clGlobal.ReservationType.Type_Year)
                        LoadForAll(dbconn, clGlobal.ReservationType.Type_Year)


                    Case 1


                        cm.SaveRegister("energy", "forreservation", clGlobal.ReservationType.Type_SeaSon)
                        LoadForAll(dbconn, clGlobal.ReservationType.Type_SeaSon)
                    Case 2

                        cm.SaveRegister("energy", "forreservation", clGlobal.ReservationType.Other)
                        LoadForAll(dbconn, clGlobal.ReservationType.Other)


                    Case 3


                        cm.SaveRegister("energy", "forreservation", clGlobal.ReservationType.All)
                        LoadForAll(dbconn, clGlobal.ReservationType.All)

                End Select


                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the reservation of the selected row through Mainform. Row 0 is the header, so nothing
    ''' happens when no data row is selected.
    ''' </summary>
    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Dim dbconnection As ADODB.Connection = mysql.open("", "", "", "", True)
        Try

            ' vs.Row greater than 0 means a data row is selected.
            If vs.Row > 0 Then
                Dim optionId As Long = vs(vs.Row, "reservationid")
                Mainform.loadreservation(dbconnection, optionId)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconnection)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the customer of the selected row's reservation, looked up through
    ''' cm.CustomerFromReservation.
    ''' </summary>
    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Try
            If vs.Row > 0 Then
                Dim optionId As Long = vs(vs.Row, "reservationid")
                Dim dbconnection As ADODB.Connection = mysql.open("", "", "", "", True)
                Mainform.loadcustomer(dbconnection, cm.CustomerFromReservation(dbconnection, optionId))
                mysql.Close(dbconnection)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the old and new readings of every row marked by vs_AfterEdit to tblenergydata.
    ''' Readings that already have an id are collected into one REPLACE statement. Readings without
    ''' an id are inserted one at a time, and the id reported by mysql.GetInsertID is stored back in
    ''' od3 or nd3.
    ''' </summary>
    Private Sub Savevalues(ByVal dbconn As ADODB.Connection)
        Dim strSQLADD As String = ""

        Try
            Dim s As Integer = 0
            cm.SetPBMain(IIf(_ML, _TL(3226), "Bewaren van de energie waarden."), vs.Rows.Count)
            For a = 1 To vs.Rows.Count - 1
                Mainform.pbmain.value = a
                ' Rows filled by GetStoredValues or btReadValvaDex_Click are not flagged, because
                ' neither method sets UserData. Their values are written only if the user also
                ' edits the row.
                If CType(vs.Rows(a), C1.Win.C1FlexGrid.RowCol).UserData = True Then
                    ' An old reading without a valid date is given today, so the yyyy-MM-dd
                    ' formatting below always has a date.
                    If IsDate(vs(a, "od2")) = False Then vs(a, "od2") = Now.Date
                    Dim objecttype As Integer = vs(a, "vtype")
                    Dim objectid As Long = vs(a, "objectid")
                    Dim oid As Long = vs(a, "od3")
                    Dim nid As Long = vs(a, "nd3")
                    Dim ovalue As Double
                    Dim strinsert As String
                    ' A non-numeric old value is skipped, and the row stays marked unless the new
                    ' value is saved.
                    If IsNumeric(vs(a, "od1")) Then
                        ovalue = vs(a, "od1")

                        ' A known id adds a tuple such as (57,12,1,1234.5,'yyyy-MM-dd',0) to the
                        ' batch, replacing the stored record with that fldid.
                        If oid <> 0 Then
                            If strSQLADD.Length > 0 Then strSQLADD += ","
                            strSQLADD += "(" & oid
                            strSQLADD += "," & objectid
                            strSQLADD += "," & objecttype
                            strSQLADD += "," & Trim(Str(ovalue))
                            strSQLADD += ",'" & Format(vs(a, "od2"), "yyyy-MM-dd") & "'"
                            strSQLADD += ",0)"
                        Else

                            ' The insert passes fldid = 0. The id read back into od3 makes the
                            ' next save of this row go through the REPLACE batch instead of
                            ' inserting again.
                            strinsert = "insert into tblenergydata (fldid,fldobjectid,fldtype,fldvalue,flddate,fldinvoiceid)values(" & oid & "," & objectid & "," & objecttype & "," & Trim(Str(ovalue)) & ",'" & Format(vs(a, "od2"), "yyyy-MM-dd") & "'" & ",0)"
                            dbconn.Execute(strinsert)
                            vs(a, "od3") = mysql.GetInsertID(dbconn, "")
                        End If


                        ' The row is unmarked as soon as one of its two readings has been written.
                        CType(vs.Rows(a), C1.Win.C1FlexGrid.RowCol).UserData = False
                    End If
                    ' The new reading follows the same rules, using nd1, nd2 and nd3.
                    If IsNumeric(vs(a, "nd1")) Then
                        Dim nvalue As Double = vs(a, "nd1")

                        If nid <> 0 Then
                            If strSQLADD.Length > 0 Then strSQLADD += ","
                            strSQLADD += "(" & nid
                            strSQLADD += "," & objectid
                            strSQLADD += "," & objecttype
                            strSQLADD += "," & Trim(Str(nvalue))
                            strSQLADD += ",'" & SqlText(Format(vs(a, "nd2"), "yyyy-MM-dd")) & "'"
                            strSQLADD += ",0)"
                        Else

                            dbconn.Execute("insert into tblenergydata (fldid,fldobjectid,fldtype,fldvalue,flddate,fldinvoiceid)values(" & nid & "," & objectid & "," & objecttype & "," & Trim(Str(nvalue)) & ",'" & SqlText(Format(vs(a, "nd2"), "yyyy-MM-dd")) & "'" & ",0)")
                            vs(a, "nd3") = mysql.GetInsertID(dbconn, "")
                        End If


                        CType(vs.Rows(a), C1.Win.C1FlexGrid.RowCol).UserData = False

                    End If


                End If
            Next
            ' The REPLACE batch runs only after all rows are processed, so an error in an earlier
            ' insert means none of the batch is written.
            If strSQLADD.Length > 0 Then

                ' The column order here must match the tuple order built above: id, object, type,
                ' value, date and invoice id 0.
                strSQLADD = "replace into tblenergydata (fldid,fldobjectid,fldtype,fldvalue,flddate,fldinvoiceid)values" & strSQLADD & ";"
                dbconn.Execute(strSQLADD)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQLADD, 0, False, False)
        Finally
            cm.ResetPBMain()
        End Try
    End Sub
    ''' <summary>
    ''' Saves marked readings first. Then, for the calculation option, it posts each ticked row to
    ''' its reservation; for the invoice option, it hands off to CreateInvoices. With neither option
    ''' checked, only the save happens.
    ''' </summary>
    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btok.Click
        Dim strsql As String = ""
        Try

            ' Collects each reservation id once, so the extra energy product is added once per
            ' reservation, however many rows it has.
            Dim food As New List(Of Long)

            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)



            ' Saving runs first, so rows that were just entered are already stored when they are
            ' calculated or invoiced.
            Savevalues(dbconn)
            If rbCalculation.Checked Then
                Try


                    cm.SetPBMain(IIf(_ML, _TL(3227), "Berekenen van de energiewaarden."), vs.Rows.Count)
                    For a = 1 To vs.Rows.Count - 1
                        If vs(a, "createinvoice") = True Then
                            Mainform.pbmain.value = a
                            ' Rows with a non-numeric value in column 8 are skipped.
                            If IsNumeric(vs(a, 8)) Then
                                ' Defaults to True, so a reservation id not found in
                                ' tblreservation is not calculated. The flag is read from the
                                ' database again rather than from the grid.
                                Dim blnNoBulk As Boolean = True
                                Dim lreservationid As Long = vs(a, "reservationid")
                                strsql = " select fldnobulkenergy from tblreservation where fldreservationid = " & lreservationid & ";"
                                Dim rs As New ADODB.Recordset
                                rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                                If Not rs.EOF Then
                                    blnNoBulk = rs.Fields("fldnobulkenergy").Value

                                End If
                                rs.Close()
                                ' PutEnergyOnCalc receives the reservation, the energy type from
                                ' column 4, column 1, the begin value and date (columns 6 and 7),
                                ' the end value and date (columns 8 and 9), and the advances
                                ' checkbox.
                                If blnNoBulk = False Then
                                    Procedures.PutEnergyOnCalc(dbconn, lreservationid, vs(a, 4), vs(a, 1), vs(a, 6), vs(a, 7), vs(a, 8), vs(a, 9), True, chkVoorschotten.Checked, 0, False)
                                    ' Example: rows for reservation 40 (electricity and water) and
                                    ' reservation 41 leave food as 40, 41, so
                                    ' AddExtraEnergyProduct runs twice.
                                    Dim bfound As Boolean = False
                                    For Each l As Long In food
                                        If l = lreservationid Then bfound = True
                                    Next
                                    If bfound = False Then food.Add(lreservationid)
                                End If
                            End If
                        End If
                    Next
                    ' Runs after all rows are posted, once for each distinct reservation.
                    For Each resid As Long In food
                        Procedures.AddExtraEnergyProduct(dbconn, resid)
                    Next
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

                Finally
                    cm.ResetPBMain()
                End Try


            ElseIf rbInvoice.Checked Then
                ' CreateInvoices reuses the connection opened here; this method closes it
                ' afterwards.
                CreateInvoices(dbconn)
            End If

            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Exports the grid as shown, using the form caption.
    ''' </summary>
    Private Sub btexcell_Click(sender As Object, e As EventArgs) Handles btexcell.Click
        cm.SaveExcel(vs, Me.Text, "book1")
    End Sub

    ''' <summary>
    ''' The same print call as btPreview_Click, with the preview flag False, which prints directly.
    ''' </summary>
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub


    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub


    ''' <summary>
    ''' Applies texts from _TL when _ML is set; otherwise the designer texts remain. Failures are
    ''' passed to the error handler.
    ''' </summary>
    Private Sub Translate()
        Try


            ' od1 and od2 share one caption, and nd1 and nd2 share another.
            If _ML Then
                Me.Text = _TL(719)
                btPrint.ToolTipText = _TL(720)
                btPreview.ToolTipText = _TL(721)
                btexcell.ToolTipText = _TL(722)
                btReservation.ToolTipText = _TL(724)
                btCustomer.ToolTipText = _TL(275)

                vs.Cols("fldobjectname").Caption = _TL(729)
                vs.Cols("fldreservation").Caption = _TL(730)
                vs.Cols("type").Caption = _TL(731)
                vs.Cols("od1").Caption = _TL(732)
                vs.Cols("od2").Caption = _TL(732)
                vs.Cols("nd1").Caption = _TL(733)
                vs.Cols("nd2").Caption = _TL(733)
                rbCalculation.Text = _TL(726)
                rbInvoice.Text = _TL(727)
                Label1.Text = _TL(728)
                btok.Text = _TL(734)
                btcancel.Text = _TL(735)
                rbNoCalculation.Text = _TL(3225)
                btGetStoredvalues.ToolTipText = _TL(3229)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Marking the row is what makes Savevalues write it; any edit counts, whichever column was
    ''' changed.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        CType(vs.Rows(e.Row), C1.Win.C1FlexGrid.RowCol).UserData = True
    End Sub

    ''' <summary>
    ''' Overwrites the reading columns with stored records without marking the rows.
    ''' </summary>
    Private Sub btGetStoredvalues_Click(sender As Object, e As EventArgs) Handles btGetStoredvalues.Click
        GetStoredValues()
    End Sub

    ''' <summary>
    ''' Gives every data row the height the user just dragged one row to, so all rows stay the same
    ''' height.
    ''' </summary>
    Private Sub vs_AfterResizeRow(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterResizeRow
        Dim newsize As Integer
        newsize = vs.Rows(e.Row).Height
        Dim a As Integer = 0
        vs.Redraw = False
        ' Heights below 15 become 17. Example: dragging to 10 sets every row to 17, while dragging
        ' to 20 keeps 20.
        If (newsize < 15) Then
            newsize = 17
        End If
        For a = 1 To vs.Rows.Count - 1
            vs.Rows(a).Height = newsize
        Next
        vs.Redraw = True
    End Sub

    ''' <summary>
    ''' Both radio handlers share SetCreateinvoicecol, so the column follows whichever option ends
    ''' up checked.
    ''' </summary>
    Private Sub rbCalculation_CheckedChanged(sender As Object, e As EventArgs) Handles rbCalculation.CheckedChanged
        SetCreateinvoicecol()
    End Sub
    ''' <summary>
    ''' The createinvoice tick column is shown only when calculation or invoicing is selected, since
    ''' only btOK_Click reads it for those two options.
    ''' </summary>
    Private Sub SetCreateinvoicecol()
        If rbCalculation.Checked Or rbInvoice.Checked Then
            CType(vs.Cols("createinvoice"), C1.Win.C1FlexGrid.RowCol).Visible = True
        Else
            CType(vs.Cols("createinvoice"), C1.Win.C1FlexGrid.RowCol).Visible = False
        End If

    End Sub
    Private Sub rbInvoice_CheckedChanged(sender As Object, e As EventArgs) Handles rbInvoice.CheckedChanged
        SetCreateinvoicecol()
    End Sub

    Private Sub vs_Click(sender As Object, e As EventArgs) Handles vs.Click
    End Sub

    ''' <summary>
    ''' Fetches the latest meter reading for each row that has a metering-service id. The id, with
    ''' the account from ST3(225) and the password from ST3(226), is posted to
    ''' My.Settings.valvadexurl. Matching answers fill nd1 and nd2 only.
    ''' </summary>
    Private Sub btReadValvaDex_Click(sender As Object, e As EventArgs) Handles btReadValvaDex.Click
        ' Both settings must be non-empty; otherwise a warning is shown and nothing is read.
        If ST3(225).Length > 0 And ST3(226).Length > 0 Then
            cm.SetPBMain("Inlezen ValvaDex meterstanden", vs.Rows.Count)
            For a = 1 To vs.Rows.Count - 1
                ' An empty valvadex cell converts to 0, which is what the check below relies on.
                Dim beflexnr As Integer = vs(a, "valvadex")
                Mainform.pbmain.value = a
                If beflexnr <> 0 Then
                    Dim Http1 As New Chilkat.Http
                    Dim success As Boolean = False

                    ' If the component cannot be unlocked, the row is skipped without a message.
                    success = Http1.UnlockComponent("YOUR_CHILKAT_UNLOCK_CODE")
                    If (success = True) Then
                        Dim req As New Chilkat.HttpRequest

                        ' The request is sent as form fields: account, pwd, cmd = device and value
                        ' = the device id.
                        req.AddParam("account", ST3(225))
                        req.AddParam("pwd", ST3(226))
                        req.AddParam("cmd", "device")
                        req.AddParam("value", beflexnr)
                        Dim resp As Chilkat.HttpResponse = Http1.PostUrlEncoded(My.Settings.valvadexurl, req)
                        ' With no response, the error is logged, a warning is shown, the form is
                        ' closed and the loop stops; the remaining rows are not read.
                        If resp Is Nothing Then
                            mysql.Errorhandler(Http1.LastErrorText, "", False, "", 0, False, False)
                            MessageBox.Show("Error connection to ValvaDex System", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                            Close()
                            Exit For
                        Else
                            Dim respBody As String = resp.BodyStr

                            Dim json As New Chilkat.JsonObject
                            success = json.Load(respBody)
                            ' Only answers with result "valid" and type "me" or "mw" are used; all
                            ' others leave the row as it was.
                            If json.StringOf("result") = "valid" Then
                                Dim t As Object = json.StringOf("type")
                                If t = "me" Or t = "mw" Then
                                    Dim decreaseforprice As Integer = json.StringOf("decreaseforprice")
                                    Dim v As Decimal
                                    Dim vd As Date
                                    ' The reading is the pulse counter divided by
                                    ' decreaseforprice. Example: c_tillpulse 125000 and
                                    ' decreaseforprice 1000 give 125. A non-numeric pulse text
                                    ' gives 0.
                                    v = Me.Value((json.StringOf("c_tillpulse"))) / decreaseforprice
                                    vd = Me.Date((json.StringOf("c_tilldate")))

                                    ' Only the new reading and its date change; od columns, nd3
                                    ' and the row's UserData mark stay as they were.
                                    vs(a, "nd1") = v
                                    vs(a, "nd2") = vd.Date
                                End If

                            End If
                        End If

                    End If
                End If
            Next

            cm.ResetPBMain()
        Else
            MessageBox.Show("Geen ValvaDex.net account gegevens gekend!", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub
    ''' <summary>
    ''' Parses text as Decimal with the current culture and returns 0 when IsNumeric rejects it.
    ''' </summary>
    Private ReadOnly Property Value(ByVal t As String) As Decimal
        Get
            Value = 0
            If IsNumeric(t) Then
                Return CDec(t)
            End If
        End Get
    End Property
    ''' <summary>
    ''' Parses text as a date with the current culture and returns the current date and time when
    ''' IsDate rejects it. The caller keeps only the date part.
    ''' </summary>
    Private ReadOnly Property [Date](ByVal t As String) As Date
        Get
            [Date] = Now
            If IsDate(t) Then
                Return Date.Parse(t)
            End If
        End Get
    End Property
End Class
