' Builds the price lines of a reservation from the tariff chosen on the form. When lines already
' exist, Calculation first asks whether their quantities are kept, reset or replaced. It then
' reads the tariff's price rows whose period overlaps the stay, and turns each usable row into a
' day count, a quantity and a price, using the guest counters, the object list, the customer
' record and the dates. Rows with fld1n 0 go straight to Calculation1.Addproduct; the others are
' gathered as cProduct entries, one per product, and added only after the reader is closed, so
' early-booking percentages can include their subtotals. Stored quantities are then restored or
' cleared, and GoToCalculation, discount and rent detection follow.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports JalveRix.ModuleAPIs

Imports ADODB
Imports C1.Win.C1SuperTooltip
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Command

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Takes all its input from the form: dtFrom, dtTill, cbTarif, lstObjects, the guest and animal
    ''' counters, dtCreateDate, Mailfields and Customer1. It returns nothing; its result is the
    ''' lines it adds to Calculation1, followed by whatever GoToCalculation and the optional
    ''' discount and rent steps do with them.
    ''' </summary>
    Private Sub Calculation()

        ' 255 cancels the whole calculation. 1 keeps the entered quantities. 2 resets them. 0 is
        ' used when the user answers Yes, or when there are no lines yet, in which case no dialog
        ' is shown.
        Dim selvalue As Byte = 0
        ' The start value is overwritten by the night count below before any rule reads it.
        Dim intLoop As Integer = 1
        ' Only this branch can change selvalue. A dialog result not listed in the Select Case,
        ' such as No or Ignore, leaves it at 0 and is handled like Yes, so nothing is kept or
        ' reset here.
        If Calculation1.GetLines > 0 Then
            Dim comppart As New frmCalcSelection
            Select Case comppart.ShowDialog
                Case System.Windows.Forms.DialogResult.Cancel
                    selvalue = 255
                Case System.Windows.Forms.DialogResult.OK
                    selvalue = 1
                Case System.Windows.Forms.DialogResult.Yes
                    selvalue = 0
                Case System.Windows.Forms.DialogResult.Abort
                    selvalue = 2
            End Select
            ' Close runs after the result has been read, whichever button was pressed.
            comppart.Close()
        End If
        ' Whole nights of the stay. The Baggingdays rules use this count.
        intLoop = DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value)
        ' A cancel skips everything below, so the existing lines and stored quantities are not
        ' touched and no connection is opened.
        If selvalue < 255 Then
            ' Keep and reset both read the grid quantities with GetQTY on Calculation1.vs before
            ' ResetProducts clears the lines, so the values are captured while the lines still
            ' exist. Only keep also saves the products first with ProdutsToMemory(1). With
            ' selvalue 0 none of these calls is made here.
            If selvalue = 1 Then
                ' Paired with MemoryToProducts(1) after the new lines are added. The connection is
                ' already closed by then.
                Calculation1.ProdutsToMemory(1)
                Calculation1.GetQTY(Calculation1.vs)
                Calculation1.ResetProducts()
            ElseIf selvalue = 2 Then
                Calculation1.GetQTY(Calculation1.vs)
                Calculation1.ResetProducts()
            End If
            ' DirectCast yields Nothing when nothing is selected, which sends control to the
            ' no-tariff message at the end. It throws if the selected item is not an lstItem.
            Dim tariff As clsLibrary.lstItem = DirectCast(cbTarif.selectedItem, clsLibrary.lstItem)

            ' Today is used until a row sets the period bounds.
            Dim tarifFrom As Date = Now.Date
            Dim tarifTill As Date = Now.Date
            ' The connection is opened only inside this branch, so without a tariff no database
            ' work is done.
            If Not tariff Is Nothing Then
                ' Holds the fldperiodid of the last period that received a comment line. Because
                ' it starts at 0, the first period with a nonzero id gets one.
                Dim Period As Long = 0
                Dim rs As ADODB.Recordset
                Dim rs1 As Recordset
                Dim PSQL As String
                Dim mysqlCon As ADODB.Connection


                ' Holds one cProduct per product id for rows whose fld1n is not 0. Entries are
                ' only added and repriced during the loop, and they are handed to Calculation1
                ' after it.
                Dim Products As New List(Of cProduct)
                ' This one connection serves every query below, including CM.get_qty_keys and each
                ' Addproduct call. It is closed by mysql.Close only after all collected products
                ' have been added.
                mysqlCon = mysql.open("", "", "", "", True)
                ' Loads every price row of the chosen tariff whose period overlaps the stay: the
                ' period starts before departure and its last night is on or after arrival. Rows
                ' are sorted by period start and then fldsort, so rows of one period are
                ' consecutive and products come in their set order.
                PSQL = " select tbltariffnames.fldearlybooking, tbltariffnames.fldtariffid, fldtarifftype,fldtariffname,tbltariffperiod.fldperiodid,fldfrom,fldtill,fldproductid,fldprice,tbltariffprices.fldto,fld1n,fldsort,flddefault " _
                & "from tbltariffnames LEFT JOIN tbltariffperiod on tbltariffnames.fldtariffid = tbltariffperiod.fldtariffid LEFT JOIN tbltariffprices on " _
                & "tbltariffperiod.fldperiodid = tbltariffprices.fldperiodid " _
                & "where tbltariffnames.fldtariffid = " & tariff.GetID & " and tbltariffperiod.fldfrom < '" & Format(dtTill.Value, "yyyy-MM-dd") & "' and tbltariffperiod.fldtill >= '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' and tbltariffprices.flddefault <> 50 " _
                & "and tbltariffprices.flddefault <> 60 and tbltariffprices.flddefault <> 250 order by tbltariffperiod.fldfrom,tbltariffprices.fldsort;"
                ' When ST1(260) is on, the tariff type is read first, and only an Extra3 tariff
                ' replaces PSQL with the variant that also sorts by fldtill. With the setting off,
                ' or for any other type, the query built above is used.
                If ST1(260) = True Then
                    ' Reads only the type of the chosen tariff. rs1 is closed again before the
                    ' main query is opened.
                    Dim Sql As String = "select fldtarifftype from tbltariffnames where fldtariffid = " & tariff.GetID & ";"
                    rs1 = New Recordset
                    rs1.Open(Sql, mysqlCon)
                    If Not rs1.EOF Then
                        If rs1.Fields("fldtarifftype").Value = ReservationType.Extra3 Then
                            ' For special tariffs the rows are also sorted by fldtill descending,
                            ' so the longest period with a given start comes first and the
                            ' containment check further down keeps it.
                            PSQL = " select tbltariffnames.fldearlybooking, tbltariffnames.fldtariffid, fldtarifftype,fldtariffname,tbltariffperiod.fldperiodid,fldfrom,fldtill,fldproductid,fldprice,tbltariffprices.fldto,fld1n,fldsort,flddefault "
                            PSQL &= "from tbltariffnames LEFT JOIN tbltariffperiod on tbltariffnames.fldtariffid = tbltariffperiod.fldtariffid LEFT JOIN tbltariffprices on " _
                            & "tbltariffperiod.fldperiodid = tbltariffprices.fldperiodid "
                            PSQL = PSQL & "where tbltariffnames.fldtariffid = " & tariff.GetID & " and tbltariffperiod.fldfrom < '" & Format(dtTill.Value, "yyyy-MM-dd") & "' and tbltariffperiod.fldtill >= '" & Format(dtFrom.Value, "yyyy-MM-dd") & "' "
                            PSQL &= "and tbltariffprices.flddefault <> 50 " _
                            & "and tbltariffprices.flddefault <> 60 and tbltariffprices.flddefault <> 250 " _
                            & "order by tbltariffperiod.fldfrom, tbltariffperiod.fldtill desc, tbltariffprices.fldsort ;"


                        End If
                    End If
                    rs1.Close()
                End If
                ' These hold the bounds of the current window. They are taken from the first row
                ' of each run of overlapping periods and are not widened by later rows. Because
                ' rows arrive in ascending fldfrom order, a row is priced only when it starts on
                ' the window's first day and its last night is on or after the window's last
                ' night.
                Dim newDateFrom As Date = Nothing
                Dim newDateTill As Date = Nothing
                rs = New Recordset
                ' Opened with the default ADODB cursor, which is forward only. That matches the
                ' single pass with MoveNext below.
                rs.Open(PSQL, mysqlCon)
                ' Each row is one product price in one period. A row adds at most one line or one
                ' collected product, and a row without a price ends the loop.
                Do Until rs.EOF
                    ' Cleared only by the window test below. A skipped row goes straight to
                    ' MoveNext and does not stop the loop.
                    Dim starttariff As Boolean = True
                    If IsNothing(newDateFrom) = True Then
                        newDateFrom = rs.Fields("fldfrom").Value
                        newDateTill = rs.Fields("fldtill").Value
                    Else
                        ' A row that starts after the current window's last night opens a new
                        ' window, and that row becomes the one to compare against.
                        If CDate(rs.Fields("fldfrom").Value) > newDateTill Then
                            newDateFrom = rs.Fields("fldfrom").Value
                            newDateTill = rs.Fields("fldtill").Value
                        ElseIf CDate(rs.Fields("fldfrom").Value) > newDateFrom Or CDate(rs.Fields("fldtill").Value) < newDateTill Then
                            starttariff = False
                        End If
                    End If
                    If starttariff = True Then
                        tarifFrom = rs.Fields("fldfrom").Value
                        ' fldtill is the period's last night, so the day after it is the exclusive
                        ' end. Both ends are then clipped to the stay. For a period of 1–7 July
                        ' and a stay of 3–10 July, this gives 3 July to 8 July.
                        tarifTill = CDate(rs.Fields("fldtill").Value).AddDays(1)
                        If rs.Fields("fldfrom").Value < dtFrom.Value Then tarifFrom = dtFrom.Value
                        If rs.Fields("fldtill").Value >= dtTill.Value Then tarifTill = dtTill.Value
                        ' One comment line is written each time fldperiodid changes. Because the
                        ' rows are ordered by period, each period gets its comment once.
                        If ST1(27) = True AndAlso Period <> rs.Fields("fldperiodid").Value Then
                            Dim tmpText As String = ""
                            ' Languages.Undefined falls back to the Dutch label. A language not
                            ' listed leaves tmpText empty, so the line shows only the two dates.
                            Select Case Calculation1.Language
                                Case Languages.Dutch
                                    tmpText = "Periode : "
                                Case Languages.English
                                    tmpText = "Period : "
                                Case Languages.French
                                    tmpText = "Période : "
                                Case Languages.German
                                    tmpText = "Zeitabschnitt : "
                                Case Languages.Undefined
                                    tmpText = "Periode : "


                            End Select
                            ' The end shown is tarifTill, which is either the day after the last
                            ' night or the departure date. A period whose last night is 7 July
                            ' therefore shows 8 July as its end.
                            Calculation1.AddComment(tmpText & tarifFrom & " <-> " & tarifTill)
                            Period = rs.Fields("fldperiodid").Value
                        End If
                        ' Stays enAutomatic unless fldto is exactly 1, which makes the line enTO.
                        ' The type is passed on with the row's line or with the collected product.
                        Dim ProductType As calcType = calcType.enAutomatic
                        ' A null fldto means the LEFT JOIN found no price row for the period. The
                        ' loop stops there, but lines added so far and products already collected
                        ' are still priced below.
                        If Not IsDBNull(rs.Fields("fldto").Value) Then
                            If rs.Fields("fldto").Value = 1 Then ProductType = calcType.enTO
                        Else
                            ' The text comes from _TL(1204) when _ML is True, and is the Dutch
                            ' fallback otherwise, the same pattern as the no-tariff message at the
                            ' end.
                            MsgBox(IIf(_ML, _TL(1204), "Geen producten gekend voor dit tarief!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                            Exit Do
                        End If
                        ' Days is the multiplier passed to Addproduct for fld1n 0 rows. mDays
                        ' stays -1 unless an Object_7 rule sets it, and -1 means Days is kept as
                        ' computed here.
                        Dim Days As Integer = 1
                        Dim mDays As Integer = -1

                        ' Fixed-arrival and special tariffs charge each line once (Days 1) instead
                        ' of per night.
                        If rs.Fields("fldtarifftype").Value = ReservationType.Extra4 Or rs.Fields("fldtarifftype").Value = ReservationType.Extra5 Or rs.Fields("fldtarifftype").Value = ReservationType.Extra3 Then
                            Days = 1
                        ElseIf rs.Fields("fldtarifftype").Value = ReservationType.Type_Period Or rs.Fields("fldtarifftype").Value = ReservationType.Type_Day Or rs.Fields("fldtarifftype").Value = ReservationType.Type_MidWeekEnd Or rs.Fields("fldtarifftype").Value = ReservationType.Other Then
                            If rs.Fields("fld1n").Value = 1 And rs.Fields("flddefault").Value <> enDefaultValue.RestDagen And rs.Fields("flddefault").Value <> enDefaultValue.Week And rs.Fields("flddefault").Value <> enDefaultValue.Weekend And rs.Fields("flddefault").Value = enDefaultValue.Midweek Then
                                Days = 1
                            Else


                                If rs.Fields("flddefault").Value = enDefaultValue.RestDagen Then
                                    ' CountSingleDays receives the clipped bounds rather than the
                                    ' raw period, so only days inside both the period and the stay
                                    ' are passed to it.
                                    Days = CountSingleDays(tarifFrom, tarifTill)
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Week Then
                                    ' These three rules put their count in QTY further down
                                    ' through countweeks, countweekend and countmidweek. Days
                                    ' therefore stays 1 here, and the count is not multiplied by
                                    ' nights.
                                    Days = 1
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Weekend Then
                                    Days = 1
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Midweek Then
                                    Days = 1
                                ElseIf dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, dtFrom.Value.Date, dtTill.Value.Date)
                                ElseIf dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, dtFrom.Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And (dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value)) Then
                                    Days = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, dtTill.Value)
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                End If
                            End If
                        Else
                            If rs.Fields("fldtarifftype").Value = ReservationType.Other Then

                                If rs.Fields("flddefault").Value = enDefaultValue.RestDagen Then
                                    Days = CountSingleDays(tarifFrom, tarifTill)
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Week Then
                                    Days = 1
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Weekend Then
                                    Days = 1
                                ElseIf rs.Fields("flddefault").Value = enDefaultValue.Midweek Then
                                    Days = 1
                                ElseIf dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, dtFrom.Value.Date, dtTill.Value.Date)
                                ElseIf dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, dtFrom.Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And (dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value)) Then
                                    Days = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, dtTill.Value)
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    Days = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                End If
                            Else
                                ' Tariff types not named in either test above end here and price
                                ' each line once.
                                Days = 1
                            End If
                        End If
                        ' The tariff price, which the customer-value and early-booking rules may
                        ' replace below.
                        Dim Price As Decimal = rs.Fields("fldprice").Value
                        ' Extra text passed with the line. Only the damage-insurance rule fills
                        ' it.
                        Dim Extratext As String = ""
                        ' Zero until a kept or computed value replaces it. It is passed unchanged
                        ' to Addproduct or to the collected cProduct.
                        Dim QTY As Integer = 0
                        ' Stored quantities are reused only when the user chose to keep them
                        ' (selvalue 1) and ST2(249) is off. Early-booking rows are always
                        ' recomputed, so a kept quantity cannot hold on to an expired
                        ' early-booking line.
                        If selvalue = 1 Then

                            If Not ST2(249) Then
                                If rs.Fields("flddefault").Value <> enDefaultValue.earlybooking And rs.Fields("flddefault").Value <> enDefaultValue.earlybookingfixed Then
                                    QTY = Calculation1.getStoredQTY(rs.Fields("fldproductid").Value)
                                End If
                            End If
                        End If
                        ' A quantity of zero means none was kept, so the flddefault rule for the
                        ' row decides it. NoCalculation rows leave it at zero.
                        If QTY = 0 Then
                            If rs.Fields("flddefault").Value = enDefaultValue.Objecten Then
                                ' With the default rule, the quantity is one per selected object.
                                QTY = lstObjects.Items.Count
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enObjectMinusExclude Then
                                PSQL = ""
                                ' Runs one count query per selected object and sums the results
                                ' into QTY, which starts at zero in this branch. With three
                                ' objects of which one is deleted, the result is 2.
                                For Each ResObject As clsLibrary.clReservationObjects In lstObjects.Items
                                    Dim rsObjects As Recordset = New Recordset
                                    ' Counts only selected objects that are not deleted and not
                                    ' excluded from counting.
                                    rsObjects.Open("select count(fldobjectid)as qty from tblobjects where fldobjectid = " & ResObject.GetID & " and flddeleted = 0 and fldexcludecount = 0;", mysqlCon)
                                    If Not rsObjects.EOF Then QTY = QTY + rsObjects.Fields("qty").Value
                                    rsObjects.Close()
                                Next
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Personen Then
                                ' All three guest counters together: 2 adults, 1 Child1 and 1
                                ' Child2 give 4.
                                QTY = nupAdult.Value + nupChild1.Value + nupChild2.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.PersonsMinus2 Then
                                ' Guests beyond the first two, never below zero. For example, 3
                                ' adults, 2 Child1 and 1 Child2 gives 6 − 2 = 4.
                                QTY = nupAdult.Value + nupChild1.Value + nupChild2.Value - 2
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.PersonsMinus4 Then
                                ' The same clamp with a threshold of four: 3 guests give 0, and 6
                                ' give 2.
                                QTY = nupAdult.Value + nupChild1.Value + nupChild2.Value - 4
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Adults Then
                                ' Adults only. The child counters count neither here nor in the
                                ' two adult thresholds below.
                                QTY = nupAdult.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AdultsMinus2 Then
                                QTY = nupAdult.Value - 2
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AdultsMinus4 Then
                                QTY = nupAdult.Value - 4
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Child_1 Then
                                QTY = nupChild1.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Child_2 Then
                                QTY = nupChild2.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AdultsChild1 Then
                                ' Adults plus Child1, leaving Child2 out, so 3 adults, 2 Child1
                                ' and 1 Child2 give 5. The two variants below subtract 2 or 4 from
                                ' this sum and stop at zero.
                                QTY = nupAdult.Value + nupChild1.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AdultsChild1minus2 Then
                                QTY = nupAdult.Value + nupChild1.Value - 2
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AdultsChild1minus4 Then
                                QTY = nupAdult.Value + nupChild1.Value - 4
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Child Then
                                ' Both child counters without adults. The two variants below
                                ' subtract 2 or 4 and stop at zero.
                                QTY = nupChild1.Value + nupChild2.Value
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ChildrenMinus2 Then
                                QTY = nupChild1.Value + nupChild2.Value - 2
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ChildrenMinus4 Then
                                QTY = nupChild1.Value + nupChild2.Value - 4
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_1 Then
                                ' From here to FixedQTY10, each flag stands for a fixed quantity
                                ' of 1 to 10.
                                QTY = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_2 Then
                                QTY = 2
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_3 Then
                                QTY = 3
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_4 Then
                                QTY = 4
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_5 Then
                                QTY = 5
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_6 Then
                                QTY = 6
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_7 Then
                                QTY = 7
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_8 Then
                                QTY = 8
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_9 Then
                                QTY = 9
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Default_10 Then
                                QTY = 10
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.nights Then
                                ' The same overlap count as the Days rules above, stored in QTY
                                ' instead. For a period of 5–20 July and a stay of 1–10 July, the
                                ' third branch applies and gives DateDiff(5 July, 10 July) = 5.
                                If dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    QTY = DateDiff(DateInterval.Day, dtFrom.Value.Date, dtTill.Value.Date)
                                ElseIf dtFrom.Value >= rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    QTY = DateDiff(DateInterval.Day, dtFrom.Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And (dtTill.Value <= DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value)) Then
                                    QTY = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, dtTill.Value)
                                ElseIf dtFrom.Value < rs.Fields("fldfrom").Value And dtTill.Value > DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value) Then
                                    QTY = DateDiff(DateInterval.Day, rs.Fields("fldfrom").Value, DateAdd(DateInterval.Day, 1, rs.Fields("fldtill").Value))
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.VoorkeursObject OrElse rs.Fields("flddefault").Value = enDefaultValue.Insurance Then

                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Animals Then
                                QTY = nupAnimal.Value

                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.AnimalsMinus1 Then
                                ' One animal fewer than entered, but never below zero.
                                QTY = nupAnimal.Value
                                If QTY > 0 Then
                                    QTY -= 1
                                End If

                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights3 Then
                                ' Nights beyond a threshold, clamped at zero. With 10 nights, the
                                ' -7 variant gives 3 and the -14 variant gives 0.
                                QTY = intLoop - 3
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights4 Then
                                QTY = intLoop - 4
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights5 Then
                                QTY = intLoop - 5
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights7 Then
                                QTY = intLoop - 7
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights10 Then
                                QTY = intLoop - 10
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ExtraNights14 Then
                                QTY = intLoop - 14
                                If QTY < 0 Then QTY = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.DefaultObjectSize Then
                                PSQL = ""
                                For Each ResObject As clsLibrary.clReservationObjects In lstObjects.Items
                                    ' Builds the filter one object at a time, adding " or" only
                                    ' between terms. Objects 3 and 7 give " fldobjectid = 3 or
                                    ' fldobjectid = 7".
                                    If PSQL.Length > 0 Then PSQL &= " or"
                                    PSQL = PSQL & " fldobjectid = " & ResObject.GetID
                                Next
                                ' An empty object list would leave "where;" in the SQL, so the
                                ' query runs only when there are objects. The result is the total
                                ' size minus ST2(201) per object: sizes 6 and 8 with ST2(201) = 4
                                ' give 14 − 8 = 6.
                                PSQL = "select sum(fldobjectsize) as totalsize from tblobjects where" & PSQL & ";"
                                If lstObjects.Items.Count > 0 Then
                                    Dim rsSize As Recordset = New Recordset
                                    rsSize.Open(PSQL, mysqlCon)
                                    QTY = rsSize.Fields("totalsize").Value - lstObjects.Items.Count * ST2(201)
                                    rsSize.Close()
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Week Then
                                ' When the count is zero, Days is set to zero as well, so the line
                                ' adds nothing.
                                QTY = countweeks(tarifFrom, tarifTill)
                                If QTY = 0 Then Days = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Midweek Then
                                QTY = countmidweek(tarifFrom, tarifTill)
                                If QTY = 0 Then Days = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Weekend Then
                                QTY = countweekend(tarifFrom, tarifTill)
                                If QTY = 0 Then Days = 0
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.RestDagen Then
                                ' Days already holds the count set above: CountSingleDays for the
                                ' period-style tariffs and 1 for the other tariff types. One unit
                                ' is therefore charged per counted day, and a count of 0 leaves
                                ' the quantity at 0.
                                If Days > 0 Then QTY = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.kortingfixed7 Then
                                ' Stays of seven nights or more get the line with quantity -1.
                                ' Shorter stays keep quantity zero.
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) >= 7 Then QTY = -1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Reservationcost5 Then
                                ' Charged once, and only for stays of more than five nights, so
                                ' exactly five gives 0. ReservationCost1 to ReservationCost4 below
                                ' use the same test with thresholds 1 to 4.
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) > 5 Then
                                    QTY = 1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Reservationcost Then
                                ' Gives 1 only when the reservation was created before the arrival
                                ' date.
                                If dtCreateDate >= dtFrom.Value Then
                                    QTY = 0
                                Else
                                    QTY = 1
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ReservationCost1 Then
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) > 1 Then
                                    QTY = 1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ReservationCost2 Then
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) > 2 Then
                                    QTY = 1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ReservationCost3 Then
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) > 3 Then
                                    QTY = 1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.ReservationCost4 Then
                                If DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value) > 4 Then
                                    QTY = 1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.DammageInsurance Then
                                ' The price is taken from the customer's record when one exists.
                                ' Otherwise the tariff price is kept. Either way it is scaled by
                                ' ST2(252), and the arrival year is shown on the line.
                                QTY = 1
                                Days = 1
                                If Customer1.CurrentCustomer > 0 Then
                                    Dim rsValue As Recordset = New Recordset
                                    Dim sqlValue As String = "select fldavalue from tblcustomerids where fldcustomerid = " & Customer1.CurrentCustomer & ";"
                                    ' When the customer id has no row in tblcustomerids, Price
                                    ' keeps the tariff value, just as it does without a customer.
                                    rsValue.Open(sqlValue, mysqlCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                                    If Not rsValue.EOF Then Price = rsValue.Fields("fldavalue").Value
                                    rsValue.Close()
                                    rsValue = Nothing
                                End If
                                Price = Price * ST2(252)
                                ' The year shown comes from the arrival date, not from the
                                ' creation date.
                                Extratext = " (" & dtFrom.Value.Year & ")"
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Object_7 Then
                                ' mDays replaces Days just before the line is added. With 10
                                ' nights this gives 1 whole week, and ObjectsPerRemainingDay gives
                                ' the 3 left over.
                                mDays = Days \ 7
                                QTY = lstObjects.Items.Count
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.Object_7x Then
                                mDays = Days Mod 7
                                QTY = lstObjects.Items.Count
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.earlybooking Then
                                ' The base is this product's total plus the subtotals of the fld1n
                                ' products collected so far in this loop. Products collected later
                                ' are not included, so fldsort decides what is counted. fldprice
                                ' is a percentage: a total of 800 with fldprice 10 gives a price
                                ' of 80.
                                Dim Total As Double = Calculation1.getTotal(rs.Fields("fldproductid").Value)
                                For Each lproduct As cProduct In Products
                                    If rs.Fields("fldproductid").Value <> lproduct.getProductid Then Total += lproduct.GetSubTotal
                                Next
                                Price = Total / 100 * rs.Fields("fldprice").Value
                                Dim EarlyBooking As Date = rs.Fields("fldearlybooking").Value
                                Days = 1
                                ' The line applies only when the reservation was created on or
                                ' before the early-booking date, and in the same calendar year as
                                ' that date. A quantity of -1 enters the line with a negative
                                ' sign.
                                If EarlyBooking.Year = dtCreateDate.Year And dtCreateDate <= EarlyBooking Then
                                    QTY = -1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.earlybookingfixed Then
                                Days = 1
                                Dim EarlyBooking As Date = rs.Fields("fldearlybooking").Value
                                ' Uses the same date test as the percentage rule, but Price keeps
                                ' the tariff amount, so the line is a fixed sum rather than a
                                ' share of the total.
                                If EarlyBooking.Year = dtCreateDate.Year And dtCreateDate <= EarlyBooking Then
                                    QTY = -1
                                Else
                                    QTY = 0
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKeyQTY Then
                                ' Every key rule forces Days to 1, so a key count is never
                                ' multiplied by nights. CM.get_qty_keys receives the open
                                ' connection and the current customer id.
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKeyQTYMinus1 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                If QTY < 0 Then QTY = 0
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKey1 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                ' KeysFrom1 to KeysFrom4 give 1 when the customer holds at least
                                ' that many keys, otherwise 0.
                                QTY = IIf(QTY >= 1, 1, 0)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKey2 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                QTY = IIf(QTY >= 2, 1, 0)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKey3 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                QTY = IIf(QTY >= 3, 1, 0)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKey4 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                QTY = IIf(QTY >= 4, 1, 0)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enKey5 Then
                                QTY = CM.get_qty_keys(mysqlCon, Customer1.CurrentCustomer)
                                ' Counts only the keys above four: 7 keys give 3, and 4 keys give
                                ' 0.
                                QTY = IIf(QTY >= 5, QTY - 4, 0)
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.OneIncluded Then
                                ' Only Days is set here, so this rule leaves the quantity at 0.
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.enStartAt7 Then
                                Dim TotalDays As Object = DateDiff(DateInterval.Day, dtFrom.Value, dtTill.Value)
                                ' Counts started weeks, rounding up: 10 nights give 2, and 14
                                ' nights give 2.
                                QTY = TotalDays \ 7
                                If TotalDays Mod 7 > 0 Then QTY += 1
                                Days = 1
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.en60plus Then
                                Dim rsChilderen As Recordset
                                Dim Sqlscrt As String

                                ' Counts the customer's contacts with index 0 or 1 who were born
                                ' more than 60 years ago and after 1901-01-01. Any such contact
                                ' gives quantity -1.
                                Sqlscrt = "select count(fldcustomerid) as qty from tblcustomercontacts where" _
                                & " fldcustomerid = " & Customer1.CurrentCustomer & " and (fldindex = 0" _
                                & " or fldindex = 1) and fldbirthdate < date_add(curdate(),interval -60 year)" _
                                & " and fldbirthdate >'1901-01-01';"

                                ' Without a customer no query runs and the quantity stays 0. A
                                ' query error goes to mysql.Errorhandler with the SQL text and
                                ' also leaves the quantity at 0, so pricing continues with the
                                ' next row.
                                Try
                                    If Customer1.CurrentCustomer > 0 Then
                                        Dim Childeren As Integer = 0
                                        rsChilderen = New Recordset
                                        rsChilderen.Open(Sqlscrt, mysqlCon, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                                        If rsChilderen.EOF = False Then
                                            Childeren = rsChilderen.Fields("qty").Value
                                        End If
                                        rsChilderen.Close()
                                        rsChilderen = Nothing
                                        If Childeren > 0 Then
                                            QTY = -1
                                        End If
                                    End If
                                Catch ex As Exception
                                    mysql.Errorhandler(ex.Message, ex.ToString, False, Sqlscrt, 0, False, False)
                                End Try
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.encusRecur1 Then

                                ' Only the year of the arrival date is used, so every arrival in
                                ' the same year gives the same bounds.
                                Dim dtJaartal As Date = dtFrom.Value

                                ' No history query runs without a current customer, so the
                                ' quantity stays 0.
                                If Customer1.CurrentCustomer > 0 Then
                                    Dim rsHistory As Recordset

                                    ' Counts non-deleted reservations, other than key
                                    ' reservations, from the previous calendar year of arrival.
                                    ' For an arrival in 2025 that means fldyear 2024. Any such
                                    ' reservation gives quantity -1.
                                    Dim sqlHistory As String = "select count(fldreservationid)as qty from tblreservation where fldcustomer = " & Customer1.CurrentCustomer _
                                    & " and fldyear >= " & (dtJaartal.AddYears(-1)).Year & " and fldyear < " & dtJaartal.Year _
                                    & " and flddeleted = 0 and fldtype <> " & TypeReservation.KeyReservation & ";"

                                    ' Errors are passed to mysql.Errorhandler with the SQL text.
                                    ' The quantity then stays 0, and the loop carries on.
                                    Try
                                        Dim ReservationCount As Integer = 0
                                        rsHistory = New Recordset
                                        rsHistory.Open(sqlHistory, mysqlCon)
                                        If rs.EOF = False Then
                                            ReservationCount = rsHistory.Fields("qty").Value
                                        End If
                                        rsHistory.Close()
                                        rsHistory = Nothing
                                        If ReservationCount > 0 Then
                                            QTY = -1
                                        End If

                                    Catch ex As Exception
                                        mysql.Errorhandler(ex.Message, ex.ToString, False, sqlHistory, 0, False, False)
                                    End Try
                                End If
                            ElseIf rs.Fields("flddefault").Value = enDefaultValue.encusRecur2 Then
                                Dim dtJaartal As Date = dtFrom.Value

                                If Customer1.CurrentCustomer > 0 Then
                                    Dim rsHistory As Recordset

                                    ' Same as the previous rule, but it covers the two previous
                                    ' calendar years.
                                    Dim sqlHistory As String = "select count(fldreservationid)as qty from tblreservation where fldcustomer = " & Customer1.CurrentCustomer _
                                    & " and fldyear >= " & (dtJaartal.AddYears(-2)).Year & " and fldyear < " & dtJaartal.Year _
                                    & " and flddeleted = 0 and fldtype <> " & TypeReservation.KeyReservation & ";"

                                    ' As in the one-year rule, a failed query is reported and
                                    ' leaves the quantity at 0.
                                    Try
                                        Dim ReservationCount As Integer = 0
                                        rsHistory = New Recordset
                                        rsHistory.Open(sqlHistory, mysqlCon)
                                        If rs.EOF = False Then
                                            ReservationCount = rsHistory.Fields("qty").Value
                                        End If
                                        rsHistory.Close()
                                        rsHistory = Nothing
                                        If ReservationCount > 0 Then
                                            QTY = -1
                                        End If

                                    Catch ex As Exception
                                        mysql.Errorhandler(ex.Message, ex.ToString, False, sqlHistory, 0, False, False)
                                    End Try
                                End If
                            Else
                                ' Mail fields are matched by their ID negated, so item ID 12
                                ' applies to product -12. Only a numeric description sets the
                                ' quantity.
                                If Not IsNothing(Mailfields) Then
                                    ' Every item is checked without stopping at a match, so when
                                    ' several items map to the product, the last numeric
                                    ' description wins.
                                    For Each Item As lstItem In Mailfields
                                        Dim PID As Long = Item.GetID * (-1)
                                        If PID = rs.Fields("fldproductid").Value Then
                                            Dim Description As String = Item.GetDescription
                                            If IsNumeric(Description) Then
                                                ' CLng rounds a decimal description to a whole
                                                ' number, taking halves to the even neighbour, so
                                                ' "2.5" gives 2.
                                                QTY = CLng(Description)
                                            End If
                                        End If
                                    Next
                                End If
                            End If

                        End If
                        If QTY = 0 Then
                            Calculation1.getStoredQTY(rs.Fields("fldproductid").Value)
                        End If
                        If mDays <> -1 Then
                            Days = mDays
                        End If
                        ' fld1n 0 rows are added at once, one line per row and period. Other rows
                        ' are collected once per product: the first row fixes the quantity and a
                        ' single night, and later rows for that product only update the price of
                        ' an early-booking line.
                        If rs.Fields("fld1n").Value = 0 Then
                            ' Each such row adds its own line, so a product priced in two separate
                            ' windows gets two lines, each with the Days of its own period.
                            Calculation1.Addproduct(mysqlCon, rs.Fields("fldproductid").Value, ProductType, Days, QTY, Price, Extratext, rs.Fields("flddefault").Value)
                        Else
                            Dim Found As Boolean = False
                            For Each lproduct As cProduct In Products
                                If lproduct.getProductid = rs.Fields("fldproductid").Value Then
                                    Found = True
                                    ' Only the price changes. The quantity and type from the first
                                    ' row stay, so a later early-booking row cannot change a
                                    ' stored 0 into -1 or back.
                                    If rs.Fields("flddefault").Value = enDefaultValue.earlybooking Then lproduct.Changeprice(Price)
                                    Exit For
                                End If
                            Next
                            If Found = False Then
                                ' Stored with 1 night whatever Days was, and together with
                                ' flddefault, so Addproduct later gets the same rule value as the
                                ' per-row lines.
                                Products.Add(New cProduct(rs.Fields("fldproductid").Value, ProductType, 1, QTY, Price, Extratext, rs.Fields("flddefault").Value))
                            End If
                        End If
                    End If

                    rs.MoveNext()
                Loop
                rs.Close()
                ' Collected products are added only after every row has been read. This lets the
                ' early-booking percentage above see their subtotals first.
                For Each lproduct As cProduct In Products
                    ' Products are added in the order in which each product id first appeared in
                    ' the rows, which follows period start and then fldsort.
                    Calculation1.Addproduct(mysqlCon, lproduct.getProductid, lproduct.GetAddType, lproduct.getNights, lproduct.getQTY, lproduct.getPrice, lproduct.GetExtraText, lproduct.GetDefault)
                Next
                mysql.Close(mysqlCon)
                ' ResetStoredQTY runs for every choice. It comes after the loop has read the kept
                ' quantities and, for the keep choice, after MemoryToProducts.
                If selvalue = 1 Then Calculation1.MemoryToProducts(1)
                Calculation1.ResetStoredQTY()
                ' Discount and rent detection run after the lines have gone to the calculation,
                ' and only when their settings are on.
                GoToCalculation()
                ' CalcDiscount depends only on ST1(222), whatever the rent settings are.
                ' DetectRent below needs both ST1(228) and ST1(193) to be on.
                If ST1(222) = True Then
                    CalcDiscount()
                End If
                If ST1(228) = True And ST1(193) = True Then Calculation1.DetectRent()
            Else
                ' Reached when no tariff is selected. A keep or reset choice has already called
                ' ResetProducts by this point, and the MemoryToProducts step is not reached on
                ' this path.
                MsgBox(IIf(_ML, _TL(1205), "Geen tarief gekend!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
            End If
        End If
    End Sub

End Class
