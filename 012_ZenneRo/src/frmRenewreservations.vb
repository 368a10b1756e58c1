' Lists the year or season reservations of one year in a grid, proposes each one's dates moved a
' year ahead, and on OK copies every ticked reservation into a new reservation for the new period.
' Load fills the year and type combos, and a change in either combo reloads the grid through
' LoadReservations. btOK runs RenewReservations, which walks the grid rows on one shared
' connection and writes the result of do_renewreservation into each row's info cell.
' do_renewreservation checks that the objects are free, then inserts and numbers the new
' reservation and copies fields, objects and guarantees. It then optionally builds a calculation
' and moves payments, prints offers or creates an invoice. The extra product id and its percentage
' index live in the ST2 settings array and are written to tblsettings2 under terminal 0.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Public Class frmRenewreservations
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Stays True while the combos are filled in Load so that setting their indexes does not query
    ''' the database. It is cleared just before cbType is set, so that assignment triggers exactly
    ''' one initial load.
    ''' </summary>
    Dim blnLoading As Boolean = True
    Dim cm As New clCommon
    ''' <summary>
    ''' Read from the settings array once, when the form is created; it is used both for the product
    ''' description box and for copying extra products in do_renewreservation.
    ''' </summary>
    Dim lngExtraProduct As Long = CLng(ST2(clGlobal.S2.enExtraRenewallProduct))

    ''' <summary>
    ''' Holds one calculation line taken from a tariff row; do_renewreservation collects these first
    ''' and writes them all with one multi-row insert. Values are fixed by the constructor and only
    ''' read back through the getters.
    ''' </summary>
    Private Class cProduct
        Private Productid As Long
        Private Type As clGlobal.calcType
        Private nights As Integer
        Private QTY As Double
        Private Price As Double
        Private ExtraText As String

        Public Sub New(lProductid As Long, lType As clGlobal.calcType, lNights As Integer, lQTY As Double, lPrice As Double, lExtraText As String)
            Productid = lProductid
            Type = lType
            nights = lNights
            QTY = lQTY
            Price = lPrice
            ExtraText = lExtraText
        End Sub

        Public Function getProductid() As Long
            Return Productid
        End Function
        Public Function GetAddType() As clGlobal.calcType
            Return Type
        End Function
        Public Function getNights() As Integer
            Return nights
        End Function
        Public Function getQTY() As Double
            Return QTY
        End Function
        Public Function getPrice() As Double
            Return Price
        End Function
        Public Function GetExtraText() As String
            Return ExtraText
        End Function
    End Class

    ''' <summary>
    ''' Captions change only when _ML is True, each taken from _TL by a fixed text number; otherwise
    ''' the designer texts stay. Any error, for example a missing grid column name, goes to the
    ''' shared error handler.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML = True Then
                Me.Text = _TL(2041)
                Me.ToolStripButton1.ToolTipText = _TL(2042)
                Me.ToolStripButton2.ToolTipText = _TL(2043)
                Me.ToolStripLabel1.Text = _TL(2044)
                Me.ToolStripLabel2.Text = _TL(2045)
                vs.Cols("objectid").Caption = _TL(2046)
                vs.Cols("customer").Caption = _TL(2047)
                vs.Cols("reservation").Caption = _TL(2048)
                vs.Cols("oldbegindate").Caption = _TL(2049)
                vs.Cols("oldenddate").Caption = _TL(2050)
                vs.Cols("renew").Caption = _TL(2051)
                vs.Cols("newbegindate").Caption = _TL(2052)
                vs.Cols("newenddate").Caption = _TL(2053)
                vs.Cols("info").Caption = _TL(2054)
                chkCalculation.Text = _TL(2055)
                chkdocument.Text = _TL(2056)
                chkInvoice.Text = _TL(2057)
                chkPrintInvoice.Text = _TL(2058)
                btOK.Text = _TL(2059)
                btcancel.Text = _TL(2060)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub frmRenewreservations_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        ' Passes the current window state to the common toolbar merge so the form's toolbar is
        ' handled the same way after every resize.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmRenewreservations_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' A non-numeric index is not saved, and the stored setting keeps its old value. Str always
        ' writes a period as decimal separator and puts a leading space before positive numbers,
        ' which Trim removes, so the SQL literal does not depend on the regional settings.
        If IsNumeric(txtIndex.Text) Then
            ST2(clGlobal.S2.enExtraProductIndex) = CDbl(txtIndex.Text)
            Dim dbconn As ADODB.Connection = mysql.open()
            ' REPLACE INTO inserts the row or overwrites the existing one with the same key, so
            ' repeated closes leave a single setting row for terminal 0.
            Dim lQuery As String = "replace into tblsettings2 (fldterminal,fldid,fldvalue)values(0," & clGlobal.S2.enExtraProductIndex & "," & Trim(Str(ST2(clGlobal.S2.enExtraProductIndex))) & ");"
            dbconn.Execute(lQuery)
            mysql.Close(dbconn)
        End If
    End Sub

    Private Sub frmRenewreservations_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's toolbar items back out of the main form's toolbar before the form goes
        ' away.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub
    Private Sub frmRenew_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' In VIRTUAL mode only the second print button is hidden; it differs from the first only
        ' in the True it passes to PrintFlex.
        If VIRTUAL = True Then
            ToolStripButton2.Visible = False
        End If
        Translate()
        ' Offers the previous, current and next year; index 1 selects the current year while
        ' blnLoading still blocks a reload.
        cbYear.Items.Add(Now.Year - 1)
        cbYear.Items.Add(Now.Year)
        cbYear.Items.Add(Now.Year + 1)
        cbYear.SelectedIndex = 1

        ' Index 0 maps to year contracts and index 1 to season contracts in both
        ' SelectedIndexChanged handlers.
        cbType.Items.Add("Jaarcontracten")
        cbType.Items.Add("Seizoenscontracten")
        blnLoading = False
        cbType.SelectedIndex = 0

        ' Shows the description of the configured extra product and the stored index percentage,
        ' which the user can then change.
        Dim dbconn As ADODB.Connection = mysql.open()
        txtProduct.Text = cm.GetProductDescription(dbconn, lngExtraProduct)
        txtIndex.Text = ST2(clGlobal.S2.enExtraProductIndex)
        mysql.Close(dbconn)
    End Sub


    ''' <summary>
    ''' Fills the grid with one row per reservation of the given year and type and proposes new
    ''' dates for each. The rows are then read by RenewReservations and the two date buttons.
    ''' </summary>
    Private Sub LoadReservations(lYear As Integer, Optional ltype As clGlobal.ReservationType = clGlobal.ReservationType.Type_Year)
        Dim lQuery As String = ""
        Dim lreservation As Long = 0
        Try
            Me.Cursor = Cursors.WaitCursor
            vs.Redraw = False
            ' The name comes from the customer's contact with index 0 only; a customer without
            ' such a contact gives a null name.
            lQuery = " SELECT fldReservationID, fldCustomer, fldBegindate, fldEndDate, fldYear,fldResnr, (select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0) as name,fldinout "
            lQuery += " FROM tblreservation "
            lQuery += " WHERE fldYear = " & lYear & " "
            lQuery += " AND fldType = " & ltype & " "
            ' Deleted reservations and reservations without a customer (fldcustomer 0) are left
            ' out, and rows keep the order of their reservation ids.
            lQuery += " AND NOT tblreservation.fldDeleted "
            lQuery += " AND fldcustomer <> 0 "
            lQuery += " ORDER BY fldReservationID;"

            Dim dbconn As ADODB.Connection = mysql.open()
            Dim rsReservation As New ADODB.Recordset
            rsReservation.Open(lQuery, dbconn)
            ' Row 0 is the header, so data rows run from 1 to RecordCount, and every loop over the
            ' grid starts at 1.
            vs.Rows.Count = rsReservation.RecordCount + 1
            Dim i As Integer = 1
            While rsReservation.EOF = False
                ' Kept outside the loop body so the error handler can report which reservation was
                ' being read when a failure occurred.
                lreservation = rsReservation.Fields("fldreservationid").Value
                vs(i, "objectid") = cm.GetReservationObjects(dbconn, rsReservation.Fields("fldreservationid").Value)

                vs(i, "customer") = New clsLibrary.lstItem(rsReservation.Fields("fldcustomer").Value, rsReservation.Fields("name").Value, "")


                ' RenewReservations reads this item back from the grid and do_renewreservation
                ' uses its GetID as the old reservation id.
                vs(i, "reservation") = New clsLibrary.lstItem(rsReservation.Fields("fldreservationid").Value, rsReservation.Fields("fldyear").Value, ", " & rsReservation.Fields("fldresnr").Value)

                vs(i, "oldbegindate") = rsReservation.Fields("fldbegindate").Value
                vs(i, "oldenddate") = rsReservation.Fields("fldenddate").Value
                ' A fldinout of 2 leaves the row unticked by default; null or any other value
                ' ticks it. The user can still change the tick before pressing OK.
                If Not IsDBNull(rsReservation.Fields("fldinout").Value) Then
                    If rsReservation.Fields("fldinout").Value = 2 Then
                        vs(i, "renew") = False
                    Else
                        vs(i, "renew") = True
                    End If
                Else
                    vs(i, "renew") = True
                End If

                ' The proposal is the old period plus one year; AddYears turns a 29 February into
                ' 28 February in a non-leap year. btSetBegin and btSetEnd can overwrite these
                ' values for all rows.
                vs(i, "newbegindate") = CDate(rsReservation.Fields("fldbegindate").Value).AddYears(1)
                vs(i, "newenddate") = CDate(rsReservation.Fields("fldenddate").Value).AddYears(1)
                i += 1
                rsReservation.MoveNext()
            End While
            rsReservation.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            ' The extra text carries the query, the last reservation id read, the year and the
            ' type for diagnosis.
            mysql.Errorhandler(ex.Message, ex.ToString, True, lQuery & vbCrLf & "reservation : " & lreservation & vbCrLf & "year = " & lYear & vbCrLf & "type = " & ltype)
        Finally
            ' Runs on success and on error, so the cursor and grid drawing are always restored and
            ' the columns fitted to their contents.
            Me.Cursor = Cursors.Default
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try

    End Sub

    Private Sub cbYear_DropDown(sender As Object, e As EventArgs) Handles cbYear.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbYear_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbYear.SelectedIndexChanged
        ' cbYear.Text is converted implicitly to the Integer year parameter, and the type follows
        ' cbType's index.
        If blnLoading = False Then
            If cbType.SelectedIndex = 0 Then
                LoadReservations(cbYear.Text, clGlobal.ReservationType.Type_Year)
            Else
                LoadReservations(cbYear.Text, clGlobal.ReservationType.Type_SeaSon)
            End If
        End If
    End Sub

    Private Sub cbType_DropDown(sender As Object, e As EventArgs) Handles cbType.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbType.SelectedIndexChanged
        ' Same reload as for a year change, so either combo leads to the same query for the
        ' current pair of selections.
        If blnLoading = False Then
            If cbType.SelectedIndex = 0 Then
                LoadReservations(cbYear.Text, clGlobal.ReservationType.Type_Year)
            Else
                LoadReservations(cbYear.Text, clGlobal.ReservationType.Type_SeaSon)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Creates a renewed copy of one reservation for new_begin to new_end and returns its number
    ''' text as "year, number", or a not-free message when an object is taken. UsedDocumentPrinter
    ''' is passed ByRef so the printer chosen for one offer is reused for later rows. Payments,
    ''' documents, invoice and energy all sit inside the calculation block, so they run only when
    ''' bln_calculation is True and the old reservation has a tariff.
    ''' </summary>
    Public Function do_renewreservation(dbconn As ADODB.Connection, old_reservation As lstItem, new_begin As Date, new_end As Date, ByRef UsedDocumentPrinter As String, _
                                    Optional bln_calculation As Boolean = True, _
                                    Optional bln_moveoldcalculation As Boolean = False, _
                                    Optional bln_electricity As Boolean = False, _
                                    Optional bln_electricity_night As Boolean = False, _
                                    Optional bln_water As Boolean = False, _
                                    Optional bln_gas As Boolean = False, _
                                    Optional bln_extra_products As Boolean = False, _
                                    Optional bln_payements As Boolean = False, _
                                    Optional bln_documents As Boolean = False, _
                                    Optional bln_invoice As Boolean = False, _
                                    Optional bln_print_invoice As Boolean = False) As String
        Dim lquery As String = ""
        Dim rs As ADODB.Recordset
        Dim lDBEntry As String = ""
        Dim newresnr As String = ""

        'get the objects of the old reservation
        Dim lReservationObjects As New List(Of JalveRix.clsLibrary.clReservationObjects)
        rs = New ADODB.Recordset
        ' Collects each object and section of the old reservation; the list is used for the free
        ' check, the new object rows and the energy readings.
        rs.Open("select tblreservationobjects.fldobjectid,tblreservationobjects.fldsectionid,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid)as objectname from tblreservationobjects where tblreservationobjects.fldreservationid = " & old_reservation.GetID & ";", dbconn)
        While rs.EOF = False
            Dim temp As New JalveRix.clsLibrary.clReservationObjects(rs.Fields("fldobjectid").Value, rs.Fields("fldsectionid").Value, rs.Fields("objectname").Value, 0D)
            lReservationObjects.Add(temp)
            rs.MoveNext()
        End While

        rs.Close()

        Dim begin_date As Date = new_begin
        Dim end_date As Date = new_end
        ' When any object is not free for the new period, nothing is written and only the message
        ' is returned.
        If cm.CheckObjectsFree(dbconn, lReservationObjects, begin_date, end_date) = True Then
            Dim ltariffid As Long = 0
            Dim lCustomer As Long = 0

            'create the new reservation
            lquery = " insert into tblreservation (fldreservationid,fldyear,flduserid,fldmakedate,flddeleted,fldproducts)values(0," & begin_date.Year & "," & clGlobal.CurrentUser & ",curdate(),0,'');"
            dbconn.Execute(lquery)
            Dim newreservationid = mysql.GetInsertID(dbconn)
            Dim rsresnr As New ADODB.Recordset
            ' The number is the highest fldresnr of that year plus one, or 1 when the year has
            ' none yet. With a highest number of 41, the new reservation gets 42 and the function
            ' returns the year, a comma and 42.
            lquery = " SELECT max(fldresnr) from tblreservation where fldyear = " & begin_date.Year & ";"
            rsresnr.Open(lquery, dbconn)
            If IsDBNull(rsresnr.Fields(0).Value) = False Then
                lquery = "update tblreservation set fldresnr = " & rsresnr.Fields(0).Value + 1 & " where fldreservationid = " & newreservationid & ";"
                dbconn.Execute(lquery)
                newresnr = begin_date.Year & ", " & rsresnr.Fields(0).Value + 1
            Else
                lquery = "update tblreservation set fldresnr = 1 where fldreservationid = " & newreservationid & ";"
                dbconn.Execute(lquery)
                newresnr = begin_date.Year & ", " & "1"
            End If
            rsresnr.Close()

            'get necessary information to create the new reservation
            lDBEntry = ""
            Dim rsReservation As New ADODB.Recordset
            ' Copies customer, guest counts, tariff, type, fldtoid and linked reservation from the
            ' old row, and resets texts, status (2), fldinout (0), pay term and several dates.
            lquery = " SELECT * from tblreservation where fldreservationid = " & old_reservation.GetID & ";"
            rsReservation.Open(lquery, dbconn)
            If rsReservation.EOF = False Then
                lCustomer = rsReservation.Fields("fldcustomer").Value
                lDBEntry = " update tblreservation set fldcustomer = " & rsReservation.Fields("fldcustomer").Value & _
                                                     ",fldbegindate = '" & Format(begin_date, "yyyy-MM-dd") & _
                                                     "',fldenddate = '" & Format(end_date, "yyyy-MM-dd") & _
                                                     "',fldadults = " & rsReservation.Fields("fldadults").Value & _
                                                     ",fldchild1 = " & rsReservation.Fields("fldchild1").Value & _
                                                     ",fldchild2 = " & rsReservation.Fields("fldchild2").Value & _
                                                     ",fldchangedate = now(),fldextratext = '',fldvoicher = '',fldcheckdate = now()"
                lDBEntry += ",fldpreventobject = 1,fldinout = 0"
                lDBEntry += ",fldtariffid = " & rsReservation.Fields("fldtariffid").Value


                ' Remembered for the calculation; it stays 0 when the old reservation row is not
                ' found, and that skips every later optional step.
                ltariffid = rsReservation.Fields("fldtariffid").Value

                lDBEntry += ",fldversion = 1"
                lDBEntry += ",fldinternetchanged = 1"
                lDBEntry += ",fldstatus = 2"
                lDBEntry += ",fldtype = " & rsReservation.Fields("fldtype").Value
                lDBEntry += ",fldtoid = " & rsReservation.Fields("fldtoid").Value
                lDBEntry += ",fldchangedate = now() "
                lDBEntry += ",fldpaydate1 = now()"
                lDBEntry += ",fldpaydate2 = now()"
                lDBEntry += ",fldpayterm = 0"
                lDBEntry += ",fldlinkedreservationid = " & rsReservation.Fields("fldlinkedreservationid").Value
                lDBEntry += ",fldemailimported = 0"
                Dim lpostnumber As String = CStr(rsReservation.Fields("fldpostnumber").Value)

                ' Backslashes are doubled before quotes are escaped; in the reverse order the
                ' backslash added for a quote would be doubled again.
                lDBEntry += ",fldpostnumber = '" & lpostnumber.Replace("\", "\\").Replace("'", "\'") & "'"

                lDBEntry += " where fldreservationid = " & newreservationid & ";"
                lquery = lDBEntry
                dbconn.Execute(lDBEntry)
            End If
            rsReservation.Close()

            'create the reservationobject entries
            lDBEntry = ""
            ' Builds one VALUES list with commas only between entries, and the insert is skipped
            ' when the old reservation had no objects.
            For Each clObject In lReservationObjects
                If lDBEntry.Length > 0 Then lDBEntry += ","
                lDBEntry += "(" & newreservationid & "," & clObject.GetID & "," & clObject.getSection & ")"
            Next
            If lDBEntry.Length > 0 Then
                lquery = "insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values" & lDBEntry
                dbconn.Execute(lquery)
            End If
            ' Guarantees are moved, not copied, so after this the old reservation no longer owns
            ' them.
            lquery = " UPDATE tblguarantees SET fldreservationid = " & newreservationid & " WHERE fldReservationid = " & old_reservation.GetID & ";"
            dbconn.Execute(lquery)

            If bln_calculation Then
                If ltariffid > 0 Then
                    'make a new calculation
                    Dim Products As New List(Of cProduct)
                    ' Selects price rows of the tariff's periods that overlap the new stay (period
                    ' start before the end date, period end on or after the begin date), ordered
                    ' by period start and then by sort, which fixes the sequence of the
                    ' calculation lines.
                    lquery = " select tbltariffnames.fldtariffid, fldtarifftype,fldtariffname,tbltariffperiod.fldperiodid,fldfrom,fldtill,fldproductid,fldprice,tbltariffprices.fldto,fld1n,fldsort,flddefault "
                    lquery += "from tbltariffnames LEFT JOIN tbltariffperiod on tbltariffnames.fldtariffid = tbltariffperiod.fldtariffid LEFT JOIN tbltariffprices on tbltariffperiod.fldperiodid = tbltariffprices.fldperiodid "
                    lquery += " where tbltariffnames.fldtariffid = " & ltariffid & " and tbltariffperiod.fldfrom < '" & Format(end_date, "yyyy-MM-dd") & "' and tbltariffperiod.fldtill >= '" & Format(begin_date, "yyyy-MM-dd") & "' order by tbltariffperiod.fldfrom,tbltariffprices.fldsort;"
                    Dim rstp As New ADODB.Recordset
                    rstp.Open(lquery, dbconn)
                    While rstp.EOF = False
                        Dim lAddType As clGlobal.calcType = clGlobal.calcType.enAutomatic
                        Dim lQty As Integer = 0
                        Dim lNights As Integer = 1
                        Dim lstrPrice As String = ""
                        ' A period without price rows gives a null price through the LEFT JOIN,
                        ' and it becomes an empty string here.
                        If IsDBNull(rstp.Fields("fldprice").Value) = False Then lstrPrice = rstp.Fields("fldprice").Value


                        Dim lprice As String = lstrPrice
                        Dim lextra_text As String = ""
                        ' Only rows with a default value set become calculation lines; rows with a
                        ' null flddefault are skipped entirely.
                        If IsDBNull(rstp.Fields("flddefault").Value) = False Then
                            Select Case rstp.Fields("flddefault").Value
                                Case clGlobal.enDefaultValue.Default_1
                                    lQty = 1
                                Case clGlobal.enDefaultValue.Default_2
                                    lQty = 2
                                Case clGlobal.enDefaultValue.Default_3
                                    lQty = 3
                                Case clGlobal.enDefaultValue.Default_4
                                    lQty = 4
                                Case clGlobal.enDefaultValue.Default_5
                                    lQty = 5
                                Case clGlobal.enDefaultValue.Default_6
                                    lQty = 6
                                Case clGlobal.enDefaultValue.Default_7
                                    lQty = 7
                                Case clGlobal.enDefaultValue.Default_8
                                    lQty = 8
                                Case clGlobal.enDefaultValue.Default_9
                                    lQty = 9
                                Case clGlobal.enDefaultValue.Default_10
                                    lQty = 10
                                ' The quantity is the total size of the new reservation's objects
                                ' minus the default size. That default is taken once when ST1(322)
                                ' is set, otherwise once per object. Objects of size 12 and 10
                                ' with a default of 8 give 14 in the first case and 22 - 16 = 6 in
                                ' the second; without objects the quantity stays 0.
                                Case clGlobal.enDefaultValue.DefaultObjectSize
                                    'check if products are present execpt campingsites
                                    lquery = "select sum(tblobjects.fldobjectsize)as totalsize,count(tblreservationobjects.fldreservationid)as qty from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid where tblreservationobjects.fldreservationid = " & newreservationid & ";"
                                    Dim rssize As New ADODB.Recordset
                                    rssize.Open(lquery, dbconn)
                                    If rssize.Fields("qty").Value > 0 Then
                                        If ST1(322) = True Then
                                            lQty = rssize.Fields("totalsize").Value - ST2(clGlobal.S2.enDefaultObjectsize) 'not the size of a boat
                                        Else
                                            lQty = rssize.Fields("totalsize").Value - (rssize.Fields("qty").Value * ST2(clGlobal.S2.enDefaultObjectsize)) 'not the size of a boat
                                        End If

                                    End If
                                    rssize.Close()
                                ' The price becomes the customer's stored value times the damage
                                ' coefficient, replacing the tariff price when the customer has
                                ' such a value. Any error in this block is swallowed, keeping
                                ' whatever price and text were set so far.
                                Case clGlobal.enDefaultValue.DammageInsurance
                                    Try
                                        'get the ordernumber and fill it in
                                        Dim rsordno As New ADODB.Recordset
                                        Dim lordquery As String = "select fldavalue from tblcustomerids where fldcustomerid = " & lCustomer & ";"
                                        rsordno.Open(lordquery, dbconn)
                                        If rsordno.EOF = False Then
                                            lprice = rsordno.Fields("fldavalue").Value
                                        End If
                                        rsordno.Close()
                                        lprice = CDbl(lprice) * clGlobal.ST2(clGlobal.S2.enDammagedCoefficent)

                                        ' A five-character setting such as "15/03" is split on "/"
                                        ' into day and month. The text then shows the period from
                                        ' that day in the begin year to the same day a year later;
                                        ' otherwise it shows only the begin year.
                                        If ST3(clGlobal.S3.enDammagePolisStart).Length = 5 Then
                                            Dim values() As String
                                            values = Split(ST3(clGlobal.S3.enDammagePolisStart), "/")
                                            If IsNumeric(values(0)) And IsNumeric(values(1)) Then
                                                Dim Day As String = CInt(values(0))
                                                Dim Month As Short = CInt(values(1))

                                                Dim lstartdate As Date = DateSerial(begin_date.Year(), Month, Day)
                                                Dim lEnddate As Date = lstartdate.AddYears(1)
                                                lextra_text = "(" & Format(lstartdate, "dd/MM/yyyy") & " - " & Format(lEnddate, "dd/MM/yyyy") & ")"

                                            Else
                                                lextra_text = " (" & begin_date.Year() & ")"
                                            End If
                                        Else
                                            lextra_text = " (" & begin_date.Year() & ")"
                                        End If
                                    Catch ex As Exception

                                    End Try
                                Case clGlobal.enDefaultValue.enKeyQTY
                                    ' The key counts come from cm.get_qty_keys for the customer;
                                    ' this case takes the count as is.
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                Case clGlobal.enDefaultValue.enKeyQTYMinus1
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    ' Takes the key count and only clamps a negative result to
                                    ' zero.
                                    If lQty < 0 Then lQty = 0
                                Case clGlobal.enDefaultValue.enKey1
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    ' enKey1 to enKey4 give 1 when the customer has at least that
                                    ' many keys, else 0.
                                    lQty = IIf(lQty >= 1, 1, 0)
                                Case clGlobal.enDefaultValue.enKey2
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    lQty = IIf(lQty >= 2, 1, 0)
                                Case clGlobal.enDefaultValue.enKey3
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    lQty = IIf(lQty >= 3, 1, 0)
                                Case clGlobal.enDefaultValue.enKey4
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    lQty = IIf(lQty >= 4, 1, 0)
                                Case clGlobal.enDefaultValue.enKey5
                                    lQty = cm.get_qty_keys(dbconn, lCustomer)
                                    ' Counts only keys beyond the fourth: 7 keys give 3 and 4 keys
                                    ' give 0.
                                    lQty = IIf(lQty >= 5, lQty - 4, 0)
                            End Select

                            ' For every default other than object size and the key kinds, the
                            ' quantity set above is replaced. Damage insurance gets 1; the others
                            ' get the quantity invoiced on the old reservation, so Default_1 to
                            ' Default_10 end up with that invoiced amount.
                            If rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.DefaultObjectSize And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKeyQTY _
                                And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKeyQTYMinus1 And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKey1 _
                                And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKey2 And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKey3 _
                                And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKey4 And rstp.Fields("flddefault").Value <> clGlobal.enDefaultValue.enKey5 Then
                                If (rstp.Fields("flddefault").Value = clGlobal.enDefaultValue.DammageInsurance) Then
                                    lQty = 1
                                Else
                                    lQty = fctDetectQTY(dbconn, old_reservation.GetID(), rstp.Fields("fldproductid").Value)
                                End If
                            End If
                            ' Every tariff line is added as automatic with one night; the string
                            ' price is converted to the Double parameter here.
                            Products.Add(New cProduct(rstp.Fields("fldproductid").Value, lAddType, lNights, lQty, lprice, lextra_text))
                        End If

                        rstp.MoveNext()
                    End While

                    rstp.Close()
                    ' The customer's language selects the product descriptions and, further on,
                    ' which offer letter is printed.
                    Dim lLanguage As clGlobal.Languages = cm.CustomerLanguage(dbconn, lCustomer)
                    Dim lSeq As Integer = 1
                    lDBEntry = ""
                    For Each clproduct In Products
                        If lDBEntry.Length > 0 Then lDBEntry += ","
                        ' Sequences start at 1 in tariff order; Trim(Str()) writes quantity and
                        ' price with a period as decimal separator. Only quotes in the description
                        ' are escaped here.
                        lDBEntry += "(" & newreservationid & "," & lSeq & "," & clproduct.getProductid & ",'" & cm.GetProductDescription(dbconn, clproduct.getProductid, lLanguage).Replace("'", "\'") & "'," & clproduct.getNights & "," & Trim(Str(clproduct.getQTY())) & "," & Trim(Str(clproduct.getPrice)) & ",0,0,0)"
                        lSeq += 1
                    Next
                    If lDBEntry.Length > 0 Then
                        lquery = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values" & lDBEntry & ";"
                        dbconn.Execute(lquery)
                    End If

                    If bln_moveoldcalculation = True Then
                        'get the products of the old reservation and add them to the calculation

                        lDBEntry = ""
                        Dim lquerynoninvoice As String = "select * from tblreservationproducts where fldreservationid = " & old_reservation.GetID & " order by fldsequence;"
                        Dim rsnoninvoice As New ADODB.Recordset
                        rsnoninvoice.Open(lquerynoninvoice, dbconn)
                        If rsnoninvoice.EOF = False Then
                            lDBEntry = "(" & newreservationid & "," & lSeq & ",0,'  ',0,0,0,0,0,0)"
                            lSeq += 1
                        End If
                        While rsnoninvoice.EOF = False
                            Dim lnights As Integer = rsnoninvoice.Fields("fldnights").Value
                            Dim lqty As Double = rsnoninvoice.Fields("fldqty").Value
                            Dim ldescription As String = rsnoninvoice.Fields("flddescription").Value
                            Dim lprice As Double = rsnoninvoice.Fields("fldsum").Value
                            lDBEntry += ",(" & newreservationid & "," & lSeq & "," & rsnoninvoice.Fields("fldproductid").Value & ",'" & ldescription.Replace("\", "\\").Replace("'", "\'") & "'," & Str(lnights) & "," & Str(lqty) & "," & Str(lprice) & ",0,0,0)"
                            lSeq += 1
                            rsnoninvoice.MoveNext()
                        End While
                        rsnoninvoice.Close()
                        If lDBEntry.Length > 0 Then
                            If lDBEntry.Length > 0 Then
                                lquery = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values" & lDBEntry & ";"
                                dbconn.Execute(lquery)
                            End If
                        End If

                    End If

                    ' Finds lines with the extra product on any invoice of the old reservation and
                    ' adds each one as a new calculation line. The price of each is raised by the
                    ' index percentage, so 100 with an index of 2.5 becomes 102.5.
                    If bln_extra_products = True Then
                        'copy the extra products of last year to the calculation
                        lquery = "select fldqty,fldnights,fldprice,flddescription from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = " & old_reservation.GetID & " and fldproductid = " & lngExtraProduct & ";"
                        Dim rsextrainvoice As New ADODB.Recordset
                        rsextrainvoice.Open(lquery, dbconn, , 3)
                        While rsextrainvoice.EOF = False
                            Dim lPrice As Double = rsextrainvoice.Fields("fldprice").Value
                            lPrice = lPrice + ((lPrice / 100) * ST2(clGlobal.S2.enExtraProductIndex))
                            ' The description is the extra product's own text in the customer's
                            ' language, not the text on the old invoice.
                            Dim lDescription As String = cm.GetProductDescription(dbconn, lngExtraProduct, lLanguage)
                            Dim lNights As Double = rsextrainvoice.Fields("fldnights").Value
                            Dim lQTY As Double = rsextrainvoice.Fields("fldqty").Value

                            lquery = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values"
                            lquery += "(" & newreservationid & "," & lSeq & "," & lngExtraProduct & ",'" & lDescription.Replace("\", "\\").Replace("'", "\'") & "'," & Str(lNights) & "," & Str(lQTY) & "," & Str(lPrice) & ",0,0,0);"
                            dbconn.Execute(lquery)



                            lSeq += 1
                            rsextrainvoice.MoveNext()
                        End While
                        rsextrainvoice.Close()

                    End If

                    'energyusage
                    Dim lenergyyear As Date = Date.Now.Date.AddMonths(-3)

                    Dim lValueEnergy As Double = 0
                    ' Reads the energy checkbox on the form directly, so this step depends on the
                    ' form's state and not on a parameter.
                    If chkenergy.Checked = True Then
                        If bln_electricity Then
                            For Each clObject In lReservationObjects
                                Dim lmorethenoneused As Boolean = True

                                ' Takes the two newest readings by id: the first row read (newest)
                                ' fills lFirst, the second (older) fills lLast. PutEnergyOnCalc
                                ' receives the older reading and then the newer one and returns a
                                ' value added to lValueEnergy. With no readings lFirstDate stays
                                ' at its minimum and the object is skipped; with one reading the
                                ' older value and date keep their defaults.
                                lquery = "select fldid,fldvalue,flddate from tblenergydata where fldobjectid = " & clObject.GetID & " and fldtype = " & clGlobal.enEnergy.electricity & " ORDER BY fldid DESC LIMIT 2;"
                                Dim rselectricity As New ADODB.Recordset
                                rselectricity.Open(lquery, dbconn)
                                Dim lFirstDate As Date = Nothing
                                Dim lFirstValue As Single
                                Dim lLastDate As Date
                                Dim lLaststValue As Single
                                While rselectricity.EOF = False
                                    If lmorethenoneused = True Then
                                        lFirstValue = rselectricity.Fields("fldvalue").Value
                                        lFirstDate = rselectricity.Fields("flddate").Value
                                    Else
                                        lLaststValue = rselectricity.Fields("fldvalue").Value
                                        lLastDate = rselectricity.Fields("flddate").Value
                                    End If
                                    lmorethenoneused = False
                                    rselectricity.MoveNext()
                                End While
                                rselectricity.Close()
                                If lFirstDate > lenergyyear Then
                                    lValueEnergy += cm.PutEnergyOnCalc(dbconn, newreservationid, clGlobal.enEnergy.electricity, clObject.GetID, lLaststValue, lLastDate, lFirstValue, lFirstDate)
                                End If
                            Next
                        End If
                        If bln_electricity_night Then
                            For Each clObject In lReservationObjects
                                Dim lmorethenoneused As Boolean = True

                                ' Same two-reading pattern as for electricity, for the night
                                ' electricity meter of each object.
                                lquery = "select fldid,fldvalue,flddate from tblenergydata where fldobjectid = " & clObject.GetID & " and fldtype = " & clGlobal.enEnergy.electricitynight & " ORDER BY fldid DESC LIMIT 2;"
                                Dim rselectricity As New ADODB.Recordset
                                rselectricity.Open(lquery, dbconn)
                                Dim lFirstDate As Date = Nothing
                                Dim lFirstValue As Single
                                Dim lLastDate As Date
                                Dim lLaststValue As Single
                                While rselectricity.EOF = False
                                    If lmorethenoneused = True Then
                                        lFirstValue = rselectricity.Fields("fldvalue").Value
                                        lFirstDate = rselectricity.Fields("flddate").Value
                                    Else
                                        lLaststValue = rselectricity.Fields("fldvalue").Value
                                        lLastDate = rselectricity.Fields("flddate").Value
                                    End If
                                    lmorethenoneused = False
                                    rselectricity.MoveNext()
                                End While
                                rselectricity.Close()
                                If lFirstDate > lenergyyear Then
                                    lValueEnergy += cm.PutEnergyOnCalc(dbconn, newreservationid, clGlobal.enEnergy.electricitynight, clObject.GetID, lLaststValue, lLastDate, lFirstValue, lFirstDate)
                                End If
                            Next
                        End If
                        If bln_water Then
                            For Each clObject In lReservationObjects

                                Dim lmorethenoneused As Boolean = True
                                ' Same two-reading pattern, for the water readings of each object.
                                lquery = "select fldid,fldvalue,flddate from tblenergydata where fldobjectid = " & clObject.GetID & " and fldtype = " & clGlobal.enEnergy.water & " ORDER BY fldid DESC LIMIT 2;"
                                Dim rsWater As New ADODB.Recordset
                                rsWater.Open(lquery, dbconn)
                                Dim lFirstDate As Date = Nothing
                                Dim lFirstValue As Single
                                Dim lLastDate As Date
                                Dim lLaststValue As Single
                                While rsWater.EOF = False

                                    If lmorethenoneused = True Then
                                        lFirstValue = rsWater.Fields("fldvalue").Value
                                        lFirstDate = rsWater.Fields("flddate").Value
                                    Else
                                        lLaststValue = rsWater.Fields("fldvalue").Value
                                        lLastDate = rsWater.Fields("flddate").Value
                                    End If
                                    lmorethenoneused = False
                                    rsWater.MoveNext()
                                End While
                                rsWater.Close()
                                If lFirstDate > lenergyyear Then
                                    lValueEnergy += cm.PutEnergyOnCalc(dbconn, newreservationid, clGlobal.enEnergy.water, clObject.GetID, lLaststValue, lLastDate, lFirstValue, lFirstDate)
                                End If

                            Next
                        End If
                        If bln_gas Then
                            For Each clObject In lReservationObjects
                                Dim lmorethenoneused As Boolean = True
                                ' Same two-reading pattern, for the gas readings of each object.
                                lquery = "select fldid,fldvalue,flddate from tblenergydata where fldobjectid = " & clObject.GetID & " and fldtype = " & clGlobal.enEnergy.gas & " ORDER BY fldid DESC LIMIT 2;"
                                Dim rsgas As New ADODB.Recordset
                                rsgas.Open(lquery, dbconn)
                                Dim lFirstDate As Date = Nothing
                                Dim lFirstValue As Single
                                Dim lLastDate As Date
                                Dim lLaststValue As Single
                                While rsgas.EOF = False
                                    If lmorethenoneused = True Then
                                        lFirstValue = rsgas.Fields("fldvalue").Value
                                        lFirstDate = rsgas.Fields("flddate").Value
                                    Else
                                        lLaststValue = rsgas.Fields("fldvalue").Value
                                        lLastDate = rsgas.Fields("flddate").Value
                                    End If
                                    lmorethenoneused = False
                                    rsgas.MoveNext()
                                End While
                                rsgas.Close()
                                If lFirstDate > lenergyyear Then
                                    lValueEnergy += cm.PutEnergyOnCalc(dbconn, newreservationid, clGlobal.enEnergy.gas, clObject.GetID, lLaststValue, lLastDate, lFirstValue, lFirstDate)
                                End If
                            Next
                        End If

                        ' Runs only for one named database and only when energy was added and a
                        ' prepayment product is configured. It appends a line after the last
                        ' sequence with half the summed energy value, so a total of 300 gives 150;
                        ' the description is passed to RunSql as the value of the "?" placeholder.
                        If clGlobal.Database = "bonanza2" Then
                            If lValueEnergy <> 0 Then
                                If Not ST2(clGlobal.S2.enEnergyPrePay) = 0 Then
                                    'there must be a productnumber defined on this system
                                    Dim lastsequence As Long = cm.getLastCalcSequence(dbconn, newreservationid)
                                    lquery = " insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values"
                                    lquery += "(" & newreservationid & "," & lastsequence + 1 & "," & ST2(clGlobal.S2.enEnergyPrePay) & ",?,1,1," & Trim(Str(lValueEnergy / 2)) & ",1,0,0);"
                                    RunSql(dbconn, lquery, cm.GetProductDescription(dbconn, ST2(clGlobal.S2.enEnergyPrePay), cm.CustomerLanguage(dbconn, lCustomer)))
                                End If
                            End If

                        End If
                    End If

                    'payments
                    If bln_payements = True Then
                        ' Moves only payments not yet linked to an invoice (fldinvoiceid 0) from
                        ' the old reservation to the new one.
                        lquery = "update tblinvoicepayment set fldreservationid = " & newreservationid & " where fldreservationid = " & old_reservation.GetID & " and fldinvoiceid = 0;"
                        dbconn.Execute(lquery)
                    End If

                    'Print the offer if necessary
                    If bln_documents = True Then
                        ' A printing error is shown in a message box and the renewal goes on to
                        ' the payment-independent invoice step, so the reservation still exists.
                        Try
                            'check if there is a default language
                            Dim lEditor As New ValdeNia.editor
                            ' Each language prints its own offer document, an undefined language
                            ' the Dutch one. Any other language prints nothing, and neither does a
                            ' document setting of 0. The printer returned is kept for the next row.
                            Select Case lLanguage
                                Case JalveRix.clGlobal.Languages.Dutch, clGlobal.Languages.Undefined
                                    'This reservation is an offer
                                    If ST2(clGlobal.S2.OfferLetterDutch) > 0 Then
                                        UsedDocumentPrinter = lEditor.PrintDocument(dbconn, ST2(clGlobal.S2.OfferLetterDutch), lCustomer, newreservationid, 0, UsedDocumentPrinter)
                                    End If
                                Case JalveRix.clGlobal.Languages.French
                                    If ST2(clGlobal.S2.OfferLetterFrench) > 0 Then
                                        UsedDocumentPrinter = lEditor.PrintDocument(dbconn, ST2(clGlobal.S2.OfferLetterFrench), lCustomer, newreservationid, 0, UsedDocumentPrinter)
                                    End If
                                Case JalveRix.clGlobal.Languages.English
                                    If ST2(clGlobal.S2.OfferLetterEnglish) > 0 Then
                                        UsedDocumentPrinter = lEditor.PrintDocument(dbconn, ST2(clGlobal.S2.OfferLetterEnglish), lCustomer, newreservationid, 0, UsedDocumentPrinter)
                                    End If
                                Case JalveRix.clGlobal.Languages.German
                                    If ST2(clGlobal.S2.OfferLetterGerman) > 0 Then
                                        UsedDocumentPrinter = lEditor.PrintDocument(dbconn, ST2(clGlobal.S2.OfferLetterGerman), lCustomer, newreservationid, 0, UsedDocumentPrinter)
                                    End If
                                Case Else
                            End Select
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                    End If

                    'Create the invoice
                    If bln_invoice Then
                        ' Creates the invoice through a hidden-error reservation form, shown as an
                        ' MDI child, loaded with the new reservation and then closed. DoEvents
                        ' between the steps lets the form process its pending messages.
                        Application.DoEvents()
                        Dim lreservation As New frmReservation
                        lreservation.blnErrorMessage = False
                        lreservation.MdiParent = Mainform
                        lreservation.Show()
                        Application.DoEvents()
                        lreservation.LoadReservation(dbconn, newreservationid)
                        Application.DoEvents()
                        Dim linvoicenr As Long = lreservation.CreateInvoiceForReservation(False, False, False)
                        Application.DoEvents()
                        lreservation.Close()
                        lreservation.Dispose()
                        If bln_print_invoice = True Then
                            ' Printing happens only when an invoice number above zero came back,
                            ' through the invoice template sent to the printer.
                            If linvoicenr > 0 Then
                                Dim lPreview As New clPrintPreview
                                lPreview.PrintTemplate(dbconn, clGlobal.TemplateType.invoice, linvoicenr, False, clGlobal.InvoiceDestination.print)
                            End If
                        End If

                    End If

                End If
            End If

        Else
            ' The message takes the place of the reservation number, so the grid's info cell shows
            ' it for the row that could not be renewed.
            newresnr = IIf(_ML = True, _TL(2066), "Object niet vrij gedurende de gevraagde periode")
        End If


        Return newresnr
    End Function

    ''' <summary>
    ''' Asks for confirmation, with No as the default button, then renews every ticked grid row on
    ''' one connection while advancing the main progress bar. Each row's result text goes into its
    ''' info cell.
    ''' </summary>
    Private Sub RenewReservations()
        Dim lquery As String = ""
        Try
            If MessageBox.Show(IIf(_ML = True, _TL(3112), "Contracten vernieuwen?"), IIf(_ML = True, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                ' Shared across rows so that do_renewreservation can pass back the printer used
                ' and reuse it for the next offer.
                Dim docPrinted As String = ""
                Dim dbconn As ADODB.Connection = mysql.open()
                cm.SetPBMain("Vernieuwen reserveringen.", vs.Rows.Count)
                Dim i As Integer = 1
                ' An exception in any row leaves the loop, so rows after it are not renewed; those
                ' before it stay renewed.
                For i = 1 To vs.Rows.Count - 1
                    Mainform.pbmain.value = i
                    If vs(i, "renew") Then
                        Dim oldreservation As lstItem = vs(i, "reservation")
                        vs(i, "info") = do_renewreservation(dbconn, oldreservation, vs(i, "newbegindate"), vs(i, "newenddate"), docPrinted, chkCalculation.Checked, chkMoveOldCalculation.Checked, _
                                                            chkelectricity.Checked, chkelectricityNight.Checked, chkWater.Checked, chkGas.Checked, chkExtraProduct.Checked, _
                                                            chkpayments.Checked, chkdocument.Checked, chkInvoice.Checked, chkPrintInvoice.Checked)
                    End If
                Next
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, lquery)
        Finally
            ' Runs whether or not the loop finished, so the main progress bar is always cleared.
            cm.ResetPBMain()
        End Try

    End Sub

    ''' <summary>
    ''' Sums the quantity of one product over all invoice lines of a reservation. It returns
    ''' lDefault when there are no lines or the query fails. The Double sum is converted to Long on
    ''' return with banker's rounding, so 2.5 gives 2 and 3.5 gives 4.
    ''' </summary>
    Private Function fctDetectQTY(dbconn As ADODB.Connection, lReservationid As Long, lProductID As Long, Optional lDefault As Double = 0) As Long
        'this functions wil check the invoicedetails for the related reservationid and product.
        'when found the qty will be checked
        Dim lQTY As Double = lDefault
        Try
            Dim rs As New ADODB.Recordset
            rs.Open(" SELECT SUM(fldQTY) as totalqty " & _
                    " FROM tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldInvoiceid = tblinvoicedetail.fldInvoiceid " & _
                    " WHERE fldReservationid = " & lReservationid & " " & _
                    " AND fldProductid = " & lProductID & " " & _
                    " ;", dbconn)
            If IsDBNull(rs.Fields("totalQTY").Value) = False Then
                lQTY = rs.Fields("totalqty").Value
            End If
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

        Return lQTY
    End Function
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim lprint As New clPrintPreview
        ' Prints the grid scaled to the page width with the form title; the second button differs
        ' only in passing True.
        lprint.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text)
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles ToolStripButton2.Click
        Dim lprint As New clPrintPreview
        lprint.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text)
    End Sub

    Private Sub btSetBegin_Click(sender As Object, e As EventArgs) Handles btSetBegin.Click
        Try
            ' SelectDate starts from this value; only when it returns True is the chosen date
            ' written into every row, ticked or not.
            Dim lbegindate As Date = DateSerial(2001, 1, 1)
            If cm.SelectDate(lbegindate) Then
                For i As Integer = 1 To vs.Rows.Count - 1
                    vs(i, "newbegindate") = lbegindate
                Next
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btSetEnd_Click(sender As Object, e As EventArgs) Handles btSetEnd.Click
        Try
            ' Same as btSetBegin, but sets the new end date of every grid row.
            Dim lEndate As Date = DateSerial(2001, 1, 1)
            If cm.SelectDate(lEndate) Then
                For i As Integer = 1 To vs.Rows.Count - 1
                    vs(i, "newenddate") = lEndate
                Next
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try

    End Sub

    Private Sub chkInvoice_CheckedChanged(sender As Object, e As EventArgs) Handles chkInvoice.CheckedChanged
        ' Keeps the options consistent with do_renewreservation: an invoice needs a calculation,
        ' so ticking it ticks the calculation, and unticking it also unticks printing.
        If chkInvoice.Checked = True Then
            chkCalculation.Checked = True
        Else
            chkPrintInvoice.Checked = False
        End If
    End Sub

    Private Sub chkPrintInvoice_CheckedChanged(sender As Object, e As EventArgs) Handles chkPrintInvoice.CheckedChanged
        ' Printing needs an invoice, so ticking it ticks the invoice, which in turn ticks the
        ' calculation.
        If chkPrintInvoice.Checked Then chkInvoice.Checked = True
    End Sub

    Private Sub chkCalculation_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalculation.CheckedChanged
        ' Unticking the calculation unticks the invoice, whose own handler then unticks printing,
        ' so the three stay in step.
        If chkCalculation.Checked = False Then chkInvoice.Checked = False
    End Sub

    Private Sub btSelectProduct_Click(sender As Object, e As EventArgs) Handles btSelectProduct.Click
        Dim dbconn As ADODB.Connection = mysql.open()
        Try
            ' Stores the chosen product in the settings array and in tblsettings2 for terminal 0
            ' with REPLACE INTO, so the setting has one row.
            ST2(clGlobal.S2.enExtraRenewallProduct) = cm.SelectProduct(dbconn, txtProduct.Text)
            Dim lquery As String = "replace into tblsettings2 (fldterminal,fldid,fldvalue)values(0," & clGlobal.S2.enExtraRenewallProduct & "," & clGlobal.ST2(clGlobal.S2.enExtraRenewallProduct) & ");"
            dbconn.Execute(lquery)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.Close(dbconn)
        End Try

    End Sub

    Private Sub txtIndex_TextChanged(sender As Object, e As EventArgs) Handles txtIndex.TextChanged
        ' Every numeric edit updates the index at once for later renewals; non-numeric text is
        ' ignored until it becomes numeric, and the value is written to the database when the form
        ' closes.
        If IsNumeric(txtIndex.Text) Then
            ST2(clGlobal.S2.enExtraProductIndex) = CDbl(txtIndex.Text)
        End If
    End Sub

    Private Sub btcancel_Click(sender As Object, e As EventArgs) Handles btcancel.Click
        Me.Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' The button stays disabled after the run, so the same list cannot be renewed a second
        ' time from this form.
        btOK.Enabled = False
        RenewReservations()
    End Sub
End Class
