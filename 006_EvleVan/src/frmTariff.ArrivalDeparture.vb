' Loads and saves the tariff form's day-by-day arrival/departure grid, its linked-object list and
' its price grid. Each loader fills its control only when the tab index passed in matches its page
' (4 for arrivals/departures, 2 for objects), and otherwise empties it. SavePrices is the save
' entry point: it writes the price rows and then calls the other save routines. Which of them run
' depends on CurrentTariff and on whether a period id override was given. The form-level
' CurrentTariff, blnChanged and the vsarrdep, vsprices and lstObjects controls are shared across
' these methods.
Imports C1.Win.C1FlexGrid
Imports JalveRix.clConversion
Imports JalveRix.clGlobal
Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills vsarrdep with one row per calendar day from the tariff's begin to end inclusive,
    ''' taking stored values where a row exists for that date and defaults otherwise.
    ''' </summary>
    Private Sub LoadArrDep(ByVal dbconn As ADODB.Connection, ByVal lTariff As Tariff, ByVal SelectedTab As Integer, Optional ByVal lReset As Boolean = False)
        If SelectedTab = 4 And Not IsNothing(lTariff) Then
            Dim sSql As String = ""
            Dim myDate As DateTime
            Dim days As Integer
            Dim sdate As String = ""

            myDate = lTariff.getBegin
            days = DateDiff(DateInterval.Day, lTariff.getBegin, lTariff.getEnd)
            ' Row 0 is the header, so a range of 1 to 3 January gives days = 2 and 4 rows, with
            ' data in rows 1 to 3.
            vsarrdep.Rows.Count = days + 2
            ' Clears only the data cells from row 1 and column 1, keeping the header row and
            ' column 0.
            vsarrdep.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 1, vsarrdep.Rows.Count - 1, vsarrdep.Cols.Count - 1)

            sSql = " SELECT fldtariffid,flddate,fldmin,fldarr,flddep,fldcuralot,fldmaxalot from tbltariffarrdep where fldtariffid = " & lTariff.getID & " and flddate >= '" & Format(lTariff.getBegin, "yyyy-MM-dd") & "' and flddate <= '" & Format(lTariff.getEnd, "yyyy-MM-dd") & "' order by flddate;"
            Dim rec As ADODB.Recordset = New ADODB.Recordset
            rec.Open(sSql, dbconn, ADODB.CursorTypeEnum.adOpenStatic, ADODB.LockTypeEnum.adLockReadOnly)
            Try
                ' Painting is suspended during the fill and turned back on in Finally, even after
                ' an error.
                vsarrdep.Redraw = False
                Dim i As Integer = 0
                For i = 1 To days + 1
                    ' A failed Find leaves the recordset at EOF, and the next Find searches
                    ' forward from there, so the cursor is moved back to the first record before
                    ' each search.
                    If rec.EOF And Not rec.BOF Then rec.MoveFirst()
                    rec.Find("flddate = '" & Format(myDate, "yyyy-MM-dd") & "'", 0, ADODB.SearchDirectionEnum.adSearchForward)
                    If Not rec.EOF Then
                        vsarrdep(i, "tariffid") = rec.Fields("fldtariffid").Value
                        vsarrdep(i, "date") = rec.Fields("flddate").Value
                        vsarrdep(i, "arr") = CType(rec.Fields("fldarr").Value, Boolean)
                        vsarrdep(i, "dep") = CType(rec.Fields("flddep").Value, Boolean)
                        vsarrdep(i, "min") = rec.Fields("fldmin").Value
                        vsarrdep(i, "curalot") = rec.Fields("fldcuralot").Value
                        vsarrdep(i, "maxalot") = rec.Fields("fldmaxalot").Value
                    Else
                        vsarrdep(i, "tariffid") = lTariff.getID
                        vsarrdep(i, "date") = myDate
                        vsarrdep(i, "arr") = True
                        vsarrdep(i, "dep") = True
                        vsarrdep(i, "min") = 1
                        vsarrdep(i, "curalot") = 0
                        vsarrdep(i, "maxalot") = 0
                    End If
                    ' The next date is computed from the begin date plus i rather than by
                    ' incrementing, so row i + 1 always holds begin + i days.
                    myDate = lTariff.getBegin.AddDays(i)
                Next
                rec.Close()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                ' Closes the recordset here if an exception skipped the Close inside Try.
                If rec.State = ADODB.ObjectStateEnum.adStateOpen Then rec.Close()
                vsarrdep.AutoSizeCols()
                vsarrdep.Redraw = True
            End Try
        Else
            vsarrdep.Rows.Count = 1
        End If
    End Sub

    ''' <summary>
    ''' Lists the objects linked to the tariff; the tab check uses CurrentTariff, while the query
    ''' uses lTariffID.
    ''' </summary>
    Private Sub LoadObjects(ByVal dbconn As ADODB.Connection, ByVal lTariffID As Long, ByVal SelectedTAB As Integer)
        If SelectedTAB = 2 And CurrentTariff <> 0 Then
            lstObjects.Items.Clear()
            Dim rec As ADODB.Recordset = New ADODB.Recordset
            ' The qty subquery counts how many tariffs each object is linked to, across all
            ' tariffs.
            rec.Open(" SELECT tbltariffobjects.fldobjectid,tblobjects.fldobjectname,tblobjects.fldinternetchanged,(select count(fldtariffid) from tbltariffobjects where tbltariffobjects.fldobjectid = tblobjects.fldobjectid group by tblobjects.fldobjectid) as qty from tbltariffobjects left join tblobjects on tbltariffobjects.fldobjectid = tblobjects.fldobjectid where tbltariffobjects.fldtariffid = " & lTariffID & " and tblobjects.flddeleted = 0 ORDER BY tblobjects.fldsort, tblobjects.fldobjectid;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rec.EOF
                Dim ssize As Integer = 0
                ' A FontStyle value of 3 is Bold combined with Italic, applied when the object's
                ' fldinternetchanged flag is set.
                If CType(rec.Fields("fldinternetchanged").Value, Boolean) Then ssize = 3
                ' An object linked to exactly one tariff is shown in blue; one shared with other
                ' tariffs is shown in red.
                If rec.Fields("qty").Value = 1 Then
                    lstObjects.Items.Add(New TariffObject(CLng(rec.Fields("fldobjectid").Value), CStr(rec.Fields("fldobjectname").Value), Color.Blue, New Font("Ms Sans Serif", 8.25!, CType(ssize, FontStyle), GraphicsUnit.Point, CType(0, Byte)), False, CBool(rec.Fields("fldinternetchanged").Value)))
                Else
                    lstObjects.Items.Add(New TariffObject(CLng(rec.Fields("fldobjectid").Value), CStr(rec.Fields("fldobjectname").Value), Color.Red, New Font("Ms Sans Serif", 8.25!, CType(ssize, FontStyle), GraphicsUnit.Point, CType(0, Byte)), False, CBool(rec.Fields("fldinternetchanged").Value)))
                End If
                rec.MoveNext()
            End While
            rec.Close()
        Else
            lstObjects.Items.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Maps a tariff type name to its numeric code; any name not listed returns 0, the default of
    ''' an unassigned Byte.
    ''' </summary>
    Private Function GetTarifftype(ByVal lName As String) As Byte
        Dim iRet As Byte
        Try
            If lName = "year" Then iRet = 1
            If lName = "season" Then iRet = 2
            If lName = "period" Then iRet = 3
            If lName = "day" Then iRet = 4
            If lName = "midweekend" Then iRet = 6
            If lName = "touroperator" Then iRet = 7
            If lName = "visitor" Then iRet = 8
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return iRet
    End Function

    ''' <summary>
    ''' Writes every vsprices row into tbltariffprices. With lPeriodid = 0, each row goes to its own
    ''' tariff's period and the dependent saves also run. With a nonzero lPeriodid, all rows go to
    ''' that period and only the blocked-objects save follows.
    ''' </summary>
    Private Sub SavePrices(ByVal dbconn As ADODB.Connection, Optional ByVal lPeriodid As Long = 0)
        Dim sSql As String = ""
        Try
            If CurrentTariff <> 0 Then
                Dim lPeriods As List(Of Long) = New List(Of Long)
                With vsprices
                    For i As Integer = 1 To .Rows.Count - 1
                        If sSql.Length > 0 Then sSql += ","
                        Dim lPrice As Double = vsprices.GetData(i, "price")
                        Dim lProduct As Long = vsprices.GetData(i, "productid")
                        Dim lDefault As Integer = GetDefault(vsprices.GetData(i, "default"))
                        If ST1(4) = True Then lPrice = CM.CalcInclTVA(lPrice, CDbl(CM.GetProductTVA(dbconn, lProduct, False)))
                        Dim lTariff As Tariff = vsprices.Item(i, "tariff")
                        Dim lfound As Boolean = False
                        For Each lPer As Long In lPeriods
                            ' Collects each distinct period once, so the delete below names each
                            ' period a single time.
                            If lPer = lTariff.getPeriod Then lfound = True
                        Next
                        If lfound = False Then lPeriods.Add(lTariff.getPeriod)
                        ' Rows whose default code is one of these values are forced to have the 1n
                        ' flag set before the row is written.
                        If lDefault = 120 Or lDefault = 130 Or lDefault = 132 Or lDefault = 133 Or lDefault = 134 Or lDefault = 135 Or lDefault = 136 Or lDefault = 137 Or lDefault = 121 Then .SetData(i, "1n", True)
                        ' A blank or non-numeric max cell is stored as 0.
                        Dim lMax As Integer = IIf(IsNumeric(.GetData(i, "max")), .GetData(i, "max"), 0)

                        ' The grid row index is stored as fldsort, so the saved order follows the
                        ' grid's order. Str always formats the price with a period as the decimal
                        ' separator, whatever the regional settings.
                        sSql += "(" & IIf(lPeriodid = 0, lTariff.getPeriod, lPeriodid) & "," & lProduct & "," & Trim(Str(lPrice)) & "," & CBool(.GetData(i, "to")) & "," & CBool(.GetData(i, "1n")) & "," & i & "," & GetDefault(.GetData(i, "default")) & ",now()," & CBool(.GetData(i, "internet")) & "," & lMax & ")"
                    Next
                End With

                If sSql.Length > 0 Then
                    Dim pstr As String = ""
                    For Each lPer As Long In lPeriods
                        If pstr.Length > 0 Then pstr += " OR "
                        pstr += " fldperiodid = " & IIf(lPeriodid = 0, lPer, lPeriodid)
                    Next
                    If pstr.Length > 0 Then
                        ' Existing prices for the affected periods are removed first, so rows
                        ' taken out of the grid do not survive the replace.
                        dbconn.Execute("delete from tbltariffprices where " & pstr & ";")
                    End If
                    sSql = "replace into tbltariffprices (fldperiodid,fldproductid,fldprice,fldto,fld1n,fldsort,flddefault,fldupdate,fldinternet,fldmax)values" & sSql
                    dbconn.Execute(sSql)
                End If

                ' Objects and common settings are saved only for a positive CurrentTariff on a
                ' full save, not when saving to a single given period.
                If CurrentTariff > 0 And lPeriodid = 0 Then
                    SaveObjects(dbconn, TAB.SelectedIndex)
                    save_common(dbconn, TAB.SelectedIndex)
                End If
                SaveBlockedObjects(dbconn, TAB.SelectedIndex)
                If lPeriodid = 0 Then
                    save_ArrDep(dbconn, TAB.SelectedIndex)
                    blnChanged = False
                    ' iType stays 255 when ST1(181) is off or no tariffname row is found.
                    Dim iType As JalveRix.clGlobal.ReservationType = CType(255, JalveRix.clGlobal.ReservationType)
                    If ST1(181) = True Then
                        Dim rec As New ADODB.Recordset
                        sSql = "select fldtarifftype from tbltariffnames where fldtariffid = " & CurrentTariff & ";"
                        rec.Open(sSql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rec.EOF Then
                            iType = CType(CInt(rec.Fields("fldtarifftype").Value), JalveRix.clGlobal.ReservationType)
                        End If
                        rec.Close()
                    End If
                    Save_Discount(dbconn, TAB.SelectedIndex)
                    ' For Extra3 or Extra4 tariff types, the global (terminal 0) setting row 217
                    ' is set to 1 after the discount save.
                    If iType = JalveRix.clGlobal.ReservationType.Extra3 Or iType = JalveRix.clGlobal.ReservationType.Extra4 Then
                        sSql = " update tblsettings1 set fldvalue = 1 where fldterminal = 0 and fldid = " & 217 & ";"
                        dbconn.Execute(sSql)
                    End If
                End If
            End If
        Catch ex As Exception
            ' sSql is passed to the error handler, so it holds whichever statement was built last.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sSql, 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Saves vsarrdep only when tab 4 is selected, which is the only case in which LoadArrDep has
    ''' filled it. Every row is written, including rows that were filled with defaults.
    ''' </summary>
    Private Sub save_ArrDep(ByVal dbconn As ADODB.Connection, ByVal SelectedTab As Integer)
        If SelectedTab = 4 Then
            Dim sSql As String = ""
            Try
                For i As Integer = 1 To vsarrdep.Rows.Count - 1
                    If sSql.Length > 0 Then sSql += ","
                    sSql += "(" & CLng(vsarrdep.GetData(i, "tariffid")) & ",'" & Format(vsarrdep.GetData(i, "date"), "yyyy-MM-dd") & "'," & CBool(vsarrdep.GetData(i, "arr")) & "," & CBool(vsarrdep.GetData(i, "dep")) & "," & CLng(vsarrdep.GetData(i, "min")) & ",now()," & CLng(vsarrdep(i, "curalot")) & "," & CLng(vsarrdep(i, "maxalot")) & ")"
                Next
                If sSql.Length > 0 Then
                    sSql = "replace into tbltariffarrdep (fldtariffid,flddate,fldarr,flddep,fldmin,fldupdate,fldcuralot,fldmaxalot)values" & sSql & ";"
                    ' When ST1(273) is set, the full statement is appended to a per-day log file
                    ' in My Documents named after the current date.
                    If ST1(273) Then CM.WriteLog(sSql & vbCrLf, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Format(Now, "yyyyMMdd") & "log_query.txt")
                    dbconn.Execute(sSql)
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If
    End Sub

End Class
