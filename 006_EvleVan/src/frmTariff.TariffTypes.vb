' Backs the tariff editing form with small holder classes and the form's event handlers. The
' holder classes carry a tariff, a tariff name, a product or a tariff object, and serve as tree
' node tags and grid cell values. The handlers generate weekly periods for a year, copy prices to
' later periods, fill the arrival/departure grid from a dialog, and toggle and save blocked dates
' per object. Switching tabs is where persistence happens: the tab being left is saved and the tab
' being entered is loaded, both on one connection opened from mysql. Most handlers share form
' state such as cTariff, CurrentTariff, blockdates, blockloaded and blnChanged.
Imports JalveRix.clGlobal
Imports DormeRex
Imports ADODB
Imports JalveRix
Imports C1.Win.C1FlexGrid.Util.MemoryStream
Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

#Region "declarations"

    ''' <summary>
    ''' Holds one tariff period selection: the tariff id, its reservation type, the selected period
    ''' id and that period's date range. The copy handler reads the period and id from cTariff, and
    ''' the blocked tab reads the date range from it.
    ''' </summary>
    Friend Class Tariff
        Private ID As Long
        Private dtBegin, dtend As Date
        Private tType As ReservationType
        Private Period As Long
        ''' <summary>
        ''' The arguments come in the order id, type, period, begin, end, which differs from the
        ''' field order, so callers must pass the period before the two dates.
        ''' </summary>
        Public Sub New(ByVal lID As Long, ByVal lType As ReservationType, ByVal lPeriod As Long, ByVal lBegin As Date, ByVal lEnd As Date)
            ID = lID
            dtBegin = lBegin
            dtend = lEnd
            tType = lType
            Period = lPeriod
        End Sub
        ''' <summary>
        ''' The Long id is converted implicitly to String, so a node or list showing this object
        ''' displays the numeric tariff id.
        ''' </summary>
        Public Overrides Function ToString() As String
            Return ID
        End Function
        Public Function getBegin() As Date
            Return dtBegin
        End Function
        Public Function getEnd() As Date
            Return dtend
        End Function
        Public Function getID() As Long
            Return ID
        End Function
        Public Function gettType() As ReservationType
            Return tType
        End Function
        Public Function getPeriod() As Long
            Return Period
        End Function
    End Class
    ''' <summary>
    ''' Pairs a display name with an id and reservation type; ToString returns the name, so list
    ''' controls show the name while the id travels with the item.
    ''' </summary>
    Private Class TNAME
        Private ID As Long
        Private Name As String
        Private Type As ReservationType

        Public Sub New(ByVal lID As Long, ByVal lType As ReservationType, ByVal lName As String)
            ID = lID
            Type = lType
            Name = lName
        End Sub
        Public Overrides Function ToString() As String
            Return Name
        End Function
        Public Function getName() As String
            Return Name
        End Function
        Public Function gettType() As ReservationType
            Return Type
        End Function
        ''' <summary>
        ''' The stored Long is narrowed to Integer on return, so an id above Integer.MaxValue raises
        ''' an OverflowException here.
        ''' </summary>
        Public Function getID() As Integer
            Return ID
        End Function
    End Class
    ''' <summary>
    ''' Keeps a reservation type next to a Long value, but only the value can be read back, through
    ''' getTO.
    ''' </summary>
    Private Class tTO
        Private Type As ReservationType
        Private TOvalue As Long
        Public Sub New(ByVal lType As ReservationType, ByVal lTO As Long)
            Type = lType
            TOvalue = lTO
        End Sub
        Public Function getTO() As Long
            Return TOvalue
        End Function
    End Class
    Private Class tProduct
        Private productid As Long
        Private Description As String
        Private price As Double
        Private tTO As Boolean
        Private t1n As Boolean
        Private tInternet As Boolean
        Private max As String
        Private DV As enDefaultValue
        ''' <summary>
        ''' When the last two arguments are omitted, the product counts as available on the internet
        ''' and max holds a single space rather than an empty string.
        ''' </summary>
        Public Sub New(ByVal lproductid As Long, ByVal ldescription As String, ByVal lprice As Double, ByVal lTO As Boolean, ByVal l1n As Boolean, ByVal lDV As enDefaultValue, Optional ByVal lInternet As Boolean = True, Optional ByVal lMax As String = " ")
            productid = lproductid
            Description = ldescription
            price = lprice
            Me.tTO = lTO
            t1n = l1n
            Me.DV = lDV
            Me.tInternet = lInternet
            max = lMax
        End Sub
        Public Overrides Function ToString() As String
            Return Description
        End Function
        Public Function getProductidID() As Long
            Return productid
        End Function
        Public Function getDescription() As String
            Return Description
        End Function
        Public Function getPrice() As Double
            Return price
        End Function
        Public Function getTO() As Boolean
            Return tTO
        End Function
        Public Function get1N() As Boolean
            Return t1n
        End Function
        Public Function getDV() As enDefaultValue
            Return DV
        End Function
        Public Function getInternet() As Boolean
            Return tInternet
        End Function
        Public Function getMax() As String
            Return max
        End Function
    End Class
    ''' <summary>
    ''' Describes a rentable object in the tariff grids; SaveBlockedObjects casts column 0 of each
    ''' vsblocked object row to this type and uses Objectid. GetObjectID and GetID return the same
    ''' field.
    ''' </summary>
    Public Class TariffObject
        Public Objectid As Long = 0
        Public Objectname As String = ""
        ''' <summary>
        ''' Assigning Nothing to the Color structure leaves it at its default value, not at a null
        ''' reference.
        ''' </summary>
        Public _Color As Color = Nothing
        Public _font As Font
        Public _internetchange As Boolean = False
        Public Sub New(ByVal _id As Long, ByVal _Name As String, ByVal Color As Color, ByVal Font As Font, Optional ByVal NameFirst As Boolean = False, Optional ByVal internetchange As Boolean = False)
            Objectid = _id
            Objectname = _Name
            _Color = Color
            _font = Font
            _internetchange = internetchange
        End Sub
        Public Overrides Function ToString() As String
            Return Objectname
        End Function
        Public Function GetObjectID() As Long
            Return Objectid
        End Function
        Public Function GetID() As Long
            Return Objectid
        End Function
        Public Function GetObjectname() As String
            Return Objectname
        End Function
        Public Function GetInternetChanged() As Boolean
            Return _internetchange
        End Function
    End Class
    Private Enum enfunction
        None = 0
        TVactive = 1
        vsActive = 2
    End Enum


#End Region

#Region "Set Mid Week / week / end periods"

    ''' <summary>
    ''' Builds 52 consecutive weeks starting on the first Friday of the chosen year and writes three
    ''' tariff periods for each week. For 2024, Jan 1 is a Monday, so the first week runs Fri Jan 5
    ''' to Thu Jan 11, split into Jan 5–7 (Fri–Sun) and Jan 8–11 (Mon–Thu). The last week starts Dec
    ''' 27 and ends Jan 2 2025.
    ''' </summary>
    Private Sub btAddMidWeekEndDates_Click(sender As Object, e As EventArgs) Handles btAddMidWeekEndDates.Click
        Try
            Dim strYear As String
            ' The current year is offered as the default; Cancel returns an empty string, which
            ' fails IsNumeric, so nothing is written.
            strYear = InputBox("Periodes voor jaar :", "Mid / Week / End periodes", Now.Date.Year)
            If IsNumeric(strYear) Then
                Dim intYear As Integer
                intYear = Int(strYear)
                ' Both bounds are exclusive, so only years 2011 through 2049 are accepted; any
                ' other number is ignored without a message.
                If intYear > 2010 And intYear < 2050 Then
                    Dim dtfrom As Date 'will be set on first Friday of the year
                    dtfrom = DateSerial(intYear, 1, 1)
                    While dtfrom.DayOfWeek <> DayOfWeek.Friday
                        dtfrom = dtfrom.AddDays(1)
                    End While
                    Dim oConn As ADODB.Connection
                    oConn = mysql.open
                    Try
                    For i = 1 To 52
                        Dim dtStart As Date
                        dtStart = dtfrom
                        Dim dtEnd As Date
                        dtEnd = dtfrom.AddDays(6)

                        Dim dtmidstart As Date
                        dtmidstart = dtfrom
                        Dim dtmidEnd As Date
                        dtmidEnd = dtfrom.AddDays(2)

                        Dim dtfridstart As Date
                        dtfridstart = dtfrom.AddDays(3)
                        Dim dtfridEnd As Date
                        dtfridEnd = dtfrom.AddDays(6)

                        ' The Friday is advanced before the inserts, but the three ranges for this
                        ' week were already copied into their own variables.
                        dtfrom = dtfrom.AddDays(7)
                        ' Called once per week with the full Friday-to-Thursday range and the
                        ' shared connection, before that week's period rows are inserted.
                        CreateARRDEP(oConn, CurrentTariff, dtStart, dtEnd)
                        ' All three inserts use CurrentTariff and yyyy-MM-dd literals for the date
                        ' columns; fldupdate is stamped by the database clock.
                        oConn.Execute("insert into tbltariffperiod (fldperiodid,fldtariffid,fldfrom,fldtill,fldupdate)values(0," & CurrentTariff & ",'" & Format(dtStart, "yyyy-MM-dd") & "','" & Format(dtEnd, "yyyy-MM-dd") & "',now())")
                        'add midweek
                        oConn.Execute("insert into tbltariffperiod (fldperiodid,fldtariffid,fldfrom,fldtill,fldupdate)values(0," & CurrentTariff & ",'" & Format(dtmidstart, "yyyy-MM-dd") & "','" & Format(dtmidEnd, "yyyy-MM-dd") & "',now())")
                        'add weekend
                        oConn.Execute("insert into tbltariffperiod (fldperiodid,fldtariffid,fldfrom,fldtill,fldupdate)values(0," & CurrentTariff & ",'" & Format(dtfridstart, "yyyy-MM-dd") & "','" & Format(dtfridEnd, "yyyy-MM-dd") & "',now())")

                    Next
                    ' The tree is reloaded once, after all 156 inserts, so the new periods appear;
                    ' the Finally still closes the connection if an insert throws, and the outer
                    ' Catch reports the error.
                    LoadTree(oConn)
                    Finally
                        mysql.Close(oConn)
                    End Try
                End If

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region


#Region "Copy MidWeekEnd products"
    ''' <summary>
    ''' After a warning whose default button is No, the current period's prices are pushed into
    ''' every later period of the same tariff through SavePrices.
    ''' </summary>
    Private Sub btCopyMidWeekEndProducts_Click(sender As Object, e As EventArgs) Handles btCopyMidWeekEndProducts.Click
        Try

            If MessageBox.Show("Weet U zeker dat U de producten naar de volgende periodes wilt overschrijven?", "Waarschuwing", _
  MessageBoxButtons.YesNo, MessageBoxIcon.Warning, _
  MessageBoxDefaultButton.Button2) = DialogResult.Yes Then

                Dim oConn As ADODB.Connection
                oConn = mysql.open
                Try
                ' Without a selected tariff the connection is opened and closed and nothing
                ' changes.
                If Not IsNothing(cTariff) Then
                    Dim lCurrentPeriod As Long = cTariff.getPeriod
                    ' A period qualifies only if its id is higher than the current one and it does
                    ' not start earlier than the current period's start. A period with a higher id
                    ' but an earlier start date is therefore skipped.
                    Dim strSql As String = "select fldperiodid from tbltariffperiod where fldperiodid > " & cTariff.getPeriod & " and fldtariffid = " & cTariff.getID & " and fldfrom >= (select fldfrom from tbltariffperiod where fldtariffid = " & cTariff.getID & " and fldperiodid = " & cTariff.getPeriod & ");"
                    Dim rsPeriod As New Recordset
                    rsPeriod.Open(strSql, oConn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                    Try
                    While Not rsPeriod.EOF
                        ' Each qualifying period id is handed to SavePrices on the same
                        ' connection, one call per row, while the forward-only cursor is still
                        ' open.
                        SavePrices(oConn, rsPeriod.Fields("fldperiodid").Value)
                        rsPeriod.MoveNext()
                    End While
                    Finally
                        rsPeriod.Close()
                    End Try

                End If
                Finally
                    mysql.Close(oConn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
#End Region
    Private Sub btCancel_Click_1(sender As Object, e As EventArgs) Handles btCancel.Click
        Me.Close()

    End Sub

    ''' <summary>
    ''' Every change to the filter text reloads the whole tree on a new connection, so typing a word
    ''' hits the database once per keystroke.
    ''' </summary>
    Private Sub txtFilter_TextChanged(sender As Object, e As EventArgs) Handles txtFilter.TextChanged
        Dim oconn As ADODB.Connection
        oconn = mysql.open
        LoadTree(oconn)
        mysql.Close(oconn)
    End Sub


#Region "Arr Dep Events"
    ''' <summary>
    ''' Works only when the selected tree node carries a Tariff. The arrival/departure dialog is
    ''' shown, and on OK every row of vsarrdep is overwritten with the settings chosen for that
    ''' row's weekday.
    ''' </summary>
    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Try

            Dim obj As Object
            obj = TV1.SelectedNode.Tag
            If TypeOf obj Is Tariff Then
                arrdep.Visible = True
                SETARRDEP.ShowDialog()
                If SETARRDEP.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim j As Integer = 0
                    ' Row 0 is the header row, so data starts at row 1. For example, a row whose
                    ' date column holds a Saturday gets chkArrSat, chkDepSat and minsat.
                    For i As Integer = 1 To vsarrdep.Rows.Count - 1
                        Dim dt As Date
                        dt = CType(vsarrdep.Item(i, "date"), Date)
                        Select Case dt.DayOfWeek
                            Case Is = DayOfWeek.Sunday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrSun.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepSun.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minsun.Value
                            Case Is = DayOfWeek.Monday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrMon.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepMon.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minmon.Value
                            Case Is = DayOfWeek.Tuesday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrTu.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepTu.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.mintu.Value
                            Case Is = DayOfWeek.Wednesday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrWed.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepWed.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minwed.Value
                            Case Is = DayOfWeek.Thursday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrThu.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkSetThu.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minthu.Value
                            Case Is = DayOfWeek.Friday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrFri.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepFri.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minfri.Value
                            Case Is = DayOfWeek.Saturday
                                vsarrdep.Item(i, "arr") = SETARRDEP.chkArrSat.Checked
                                vsarrdep.Item(i, "dep") = SETARRDEP.chkDepSat.Checked
                                vsarrdep.Item(i, "min") = SETARRDEP.minsat.Value
                        End Select
                    Next
                End If

            End If
        Catch ex As Exception

        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Clicking a cell toggles it between the free and blocked styles, and only the top-left cell
    ''' of the new selection is toggled. A style other than free, including no named style, becomes
    ''' free. Nothing happens until blockloaded is set.
    ''' </summary>
    Private Sub vsblocked_AfterSelChange(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsblocked.AfterSelChange
        Try
            If blockloaded Then
                If vsblocked.GetCellStyle(e.NewRange.r1, e.NewRange.c1).Name = "free" Then
                    vsblocked.SetCellStyle(e.NewRange.r1, e.NewRange.c1, "blocked")
                Else
                    vsblocked.SetCellStyle(e.NewRange.r1, e.NewRange.c1, "free")
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Reports the blocked runs in row 3 as text. A run starts at the first blocked column and
    ''' stops at the first free column after it. For columns free, blocked, blocked, free, the text
    ''' is Start blockdates(2) - Stop blockdates(4). A run that reaches the last column gets no
    ''' Stop.
    ''' </summary>
    Private Sub detectblocked()
        Dim strTemp As String = ""
        Dim i As Integer = 0
        Dim strbegin As String = ""
        Dim locked As Boolean = False
        For i = 1 To vsblocked.Cols.Count - 1
            If vsblocked.GetCellStyle(3, i).Name = "blocked" And Not locked Then
                strTemp &= "Start " & blockdates(i) & " - "
                locked = True
            ElseIf vsblocked.GetCellStyle(3, i).Name = "free" And locked Then
                strTemp &= "Stop " & blockdates(i) & vbNewLine
                locked = False
            End If
        Next
        MsgBox(strTemp)
    End Sub
    ''' <summary>
    ''' Acts only when SelectedTab is 3, the blocked-objects tab index used in
    ''' TAB_SelectedIndexChanging. Rows from 3 onward each hold one object. Their existing blocks in
    ''' the shown range are deleted one statement per row, and all new runs go out together in a
    ''' single multi-row insert at the end.
    ''' </summary>
    Private Sub SaveBlockedObjects(ByVal dbconn As ADODB.Connection, ByVal SelectedTab As Integer)
        If SelectedTab = 3 Then
            'save blocked
            Try
                Dim i As Integer = 0
                Dim strTemp As String = ""
                Dim dtbegin As Date
                For j As Integer = 3 To vsblocked.Rows.Count - 1
                    Dim obj As TariffObject = vsblocked.Item(j, 0)
                    Dim lObjectid As Long = obj.Objectid
                    ' Deletes only blocks lying wholly inside the displayed range from
                    ' blockdates(1) to the last blockdates entry, so stored blocks that cross
                    ' either edge are left in place.
                    Dim strSql As String = "delete from tblobjectsblocked where fldobjectid = " & lObjectid & " and fldbegin >= '" & Format(blockdates(1), "yyyy-MM-dd") & "' and fldend <= '" & Format(blockdates(UBound(blockdates)), "yyyy-MM-dd") & "';"
                    dbconn.Execute(strSql)
                    i = 0
                    Dim blocked As Boolean = False
                    'zoeken naar startdates en enddates
                    For i = 1 To vsblocked.Cols.Count - 1
                        If vsblocked.GetCellStyle(j, i).Name = "blocked" And Not blocked Then
                            dtbegin = blockdates(i)
                            blocked = True
                        ElseIf vsblocked.GetCellStyle(j, i).Name = "free" And blocked Then
                            blocked = False
                            If strTemp.Length > 0 Then strTemp &= ","
                            ' A run is stored from its first blocked column's date up to the date
                            ' of the first free column after it, so the end date is the day the
                            ' object becomes free again.
                            strTemp &= "(" & lObjectid & ",'" & Format(dtbegin, "yyyy-MM-dd") & "','" & Format(blockdates(i), "yyyy-MM-dd") & "',now())"
                        End If
                    Next
                    'incase the vacance begins this year ...
                    If blocked Then
                        ' After the For loop i equals Cols.Count, one past the last column, so a
                        ' run still open at the end takes its end date from
                        ' blockdates(Cols.Count).
                        If strTemp.Length > 0 Then strTemp &= ","
                        strTemp &= "(" & lObjectid & ",'" & Format(dtbegin, "yyyy-MM-dd") & "','" & Format(blockdates(i), "yyyy-MM-dd") & "',now())"
                    End If

                Next

                ' strTemp collects the runs for all object rows, so a single insert covers every
                ' object, and it is skipped when no cell is blocked.
                If strTemp.Length > 0 Then dbconn.Execute("insert into tblobjectsblocked (fldobjectid,fldbegin,fldend,fldupdate)values" & strTemp)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try
        End If
    End Sub
    Private Sub ToolStripTextBox1_Click(sender As Object, e As EventArgs)
        detectblocked()
    End Sub

    Private Sub ToolStripButton4_Click(sender As Object, e As EventArgs) Handles ToolStripButton4.Click
        CM.showinfo("http://www.vendor.example/presysinfo/201809013.htm")
    End Sub

    ''' <summary>
    ''' Text that CDbl cannot parse under the current culture is replaced by 0 after a warning. That
    ''' replacement raises TextChanged, which marks the form as changed through _Changed.
    ''' </summary>
    Private Sub txtMinimumPrice_LostFocus(sender As Object, e As EventArgs) Handles txtMinimumPrice.LostFocus
        Dim strValue As String = txtMinimumPrice.Text
        Try
            Dim dValue As Double = CDbl(strValue)
        Catch ex As Exception
            MessageBox.Show("Waarde moet numeric zijn.", "WAARSCHUWING", _
            MessageBoxButtons.OK, MessageBoxIcon.Warning)
            txtMinimumPrice.Text = "0"
        End Try

    End Sub

    ''' <summary>
    ''' Any edit to these common-tab controls sets the shared blnChanged flag; nothing in this
    ''' handler ever clears it.
    ''' </summary>
    Private Sub _Changed(sender As Object, e As EventArgs) Handles txtMinimumPrice.TextChanged, dtEarlyBooking.ValueChanged, chkInternet.CheckedChanged, chkExactDays.CheckedChanged, chkAccomodation.CheckedChanged, chkShowLayout.CheckedChanged, pndagenvoorschot.ValueChanged, numdeposit.ValueChanged, nmfixeddays.TextChanged
        blnChanged = True
    End Sub
    Private Sub select_document(sender As Object, e As EventArgs)
        Dim c1 As Control
        ' The clicked button's Tag is passed with the form to CM.FindControl. The Tag and Text of
        ' the control that comes back are then handed to the editor's GetDocument.
        c1 = CM.FindControl(Me, CType(sender, Button).Tag)
        Dim ed As New ValdeNia.editor
        ed.GetDocument(c1.Tag, c1.Text)
    End Sub
    ''' <summary>
    ''' Each language button's Tag points to the text control holding that language's booking link;
    ''' Clipboard.SetText throws ArgumentNullException if that Text is empty.
    ''' </summary>
    Private Sub CopyBookDirectLink(sender As Object, e As EventArgs) Handles btCopyBookDirectLinkNL.Click, btCopyBookDirectLinkEN.Click, btCopyBookDirectLinkFR.Click, btCopyBookDirectLinkDE.Click, btCopyBookDirectLinkDK.Click
        Dim c1 As Control
        c1 = CM.FindControl(Me, CType(sender, Button).Tag)
        Clipboard.SetText(c1.Text)
    End Sub
    ''' <summary>
    ''' While this event runs, TAB.SelectedIndex still names the tab being left, so that tab is
    ''' saved first and then the tab in e.NewIndex is loaded on the same connection. Moving from tab
    ''' 3 to tab 4, for example, runs SaveBlockedObjects and then LoadArrDep.
    ''' </summary>
    Private Sub TAB_SelectedIndexChanging(sender As Object, e As C1.Win.C1Command.SelectedIndexChangingEventArgs) Handles TAB.SelectedIndexChanging
        Dim oconn As ADODB.Connection
        oconn = mysql.open
        Try

            Select Case TAB.SelectedIndex
                Case 0
                    ToolStripSeparator3.Visible = False
                    btCopy.Visible = False
                    btPaste.Visible = False
                Case 1
                    Save_Discount(oconn, TAB.SelectedIndex)
                Case 2
                    SaveObjects(oconn, TAB.SelectedIndex)
                Case 3
                    SaveBlockedObjects(oconn, TAB.SelectedIndex)
                Case 4
                    btResetDates.Visible = False
                    save_ArrDep(oconn, TAB.SelectedIndex)
                Case 5
                    save_common(oconn, TAB.SelectedIndex)
                Case 6
                    'trying to add pictures for periods inside a tariff
                Case Else

            End Select


            Select Case e.NewIndex
                Case 0
                    ToolStripSeparator3.Visible = True
                    btCopy.Visible = True
                    btPaste.Visible = True
                Case 1
                    Load_Discount(oconn, e.NewIndex)
                Case 2
                    LoadObjects(oconn, CurrentTariff, e.NewIndex)

                Case 3

                    ' With no tariff selected, the blocked grid is emptied down to one column and
                    ' three rows, the same three header rows that SaveBlockedObjects skips.
                    If Not IsNothing(cTariff) Then
                        setBlockedDates(oconn, cTariff.getBegin, cTariff.getEnd, e.NewIndex)
                    Else
                        vsblocked.Clear(C1.Win.C1FlexGrid.ClearFlags.Content)
                        vsblocked.Cols.Count = 1
                        vsblocked.Rows.Count = 3
                    End If

                Case 4
                    btResetDates.Visible = True
                    LoadArrDep(oconn, cTariff, e.NewIndex)
                Case 5
                    LoadCommon(oconn, e.NewIndex)

                Case 6
                    LoadPictures(oconn, e.NewIndex)

            End Select


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        ' The Catch reports without rethrowing, so this Close runs after both successful and
        ' failed saves or loads.
        mysql.Close(oconn)
    End Sub

    Private Sub vsprices_Click(sender As Object, e As EventArgs) Handles vsprices.Click

    End Sub
    ''' <summary>
    ''' After the restriction dialog closes, the blocked grid is rebuilt for the current tariff.
    ''' This happens whichever tab is showing, and the current tab index is passed along. Without a
    ''' tariff, reading cTariff throws, and the message is shown in the warning box.
    ''' </summary>
    Private Sub ToolStripButton5_Click(sender As Object, e As EventArgs) Handles ToolStripButton5.Click
        Dim freset As New frmobjectrestriction
        freset.ShowDialog()
        Try
            Dim oconn As ADODB.Connection
            oconn = mysql.open
            Try
                setBlockedDates(oconn, cTariff.getBegin, cTariff.getEnd, TAB.SelectedIndex)
            Finally
                mysql.Close(oconn)
            End Try
        Catch ex As Exception
            MessageBox.Show(ex.Message, "WAARSCHUWING")
        End Try
    End Sub

    ''' <summary>
    ''' One handler serves every language's document grid. The clicked cell holds a lstItem whose id
    ''' and description open the editor. Afterwards a new lstItem with the same id and description
    ''' is written back into that cell. The late-bound sender indexing only compiles with Option
    ''' Strict off.
    ''' </summary>
    Private Sub vsdocnl_CellButtonClick(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsdocfr.CellButtonClick, vsdocen.CellButtonClick, vsdocnl.CellButtonClick, vsdocde.CellButtonClick, vsdocdk.CellButtonClick
        Dim item As JalveRix.clsLibrary.lstItem
        Dim doc As New ValdeNia.editor
        Dim lID As Integer
        Dim strDescr As String

        item = sender(e.Row, e.Col)
        lID = item.GetID
        strDescr = item.GetDescription
        doc.GetDocument(lID, strDescr)
        item = New JalveRix.clsLibrary.lstItem(lID, strDescr)

        sender(e.Row, e.Col) = item
    End Sub

    Private Sub btdocument_Click(sender As Object, e As EventArgs) Handles btdocument.Click
        If TAB.SelectedIndex = 5 Then
            'velden eerst bewaren voordat we naar dokumenten gaan.
            Dim oconn As ADODB.Connection
            oconn = mysql.open
            save_common(oconn, TAB.SelectedIndex)
            mysql.Close(oconn)
        End If
        Dim frm As New frmdocumenttotariff
        frm.ShowDialog(Me)
        ' The common tab is reloaded after the document dialog closes, so fields changed through
        ' that dialog show up in the form.
        If TAB.SelectedIndex = 5 Then
            Dim oconn As ADODB.Connection
            oconn = mysql.open
            LoadCommon(oconn, TAB.SelectedIndex)
            mysql.Close(oconn)
        End If
    End Sub

End Class
