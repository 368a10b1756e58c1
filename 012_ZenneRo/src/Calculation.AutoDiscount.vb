' Works out an automatic stay discount for a tariff and keeps the product grid vs in step with it.
' It also moves grid rows to and from a product list. CalcDiscount first snapshots each row's
' product id and quantity into lstQTY through GetQTY, which getStoredQTY then reads while pricing
' each discount block. It picks the single largest discount, removes old discount rows and adds
' one new row. ProdutsToMemory copies the rows of one calc type into lstProducts, and
' MemoryToProducts appends that list back as styled rows and empties it. Several methods switch
' AllowAddNew off while walking rows so the blank trailing row is not read.
Imports JalveRix

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

#Region "Handle Procuts"
    ''' <summary>
    ''' Returns False if the feature is off and True once the discount pass finishes. The grid is
    ''' changed only in that True case. An exception is logged and leaves the result False.
    ''' </summary>
    Public Function CalcDiscount(ByVal lTariffid As Long, ByVal Begindate As Date, ByVal Enddate As Date) As Boolean
        CalcDiscount = False
        ' Does nothing unless setting ST1(222) is on and the auto-discount box is checked.
        If clGlobal.ST1(222) And chkAutodiscount.Checked = True Then
            ' The connection serves both queries and the Addproduct call, and the Finally block
            ' closes it.
            Dim vs_ As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim sSQL As String = ""
            Dim com As New clCommon
            Try
                Dim DiscountDescription As String = ""
                Dim dblTotalDiscount As Double = 0
                Dim DiscountType As Byte = 0
                Dim Descriptions As String = ""
                Dim dtBenhalveerr As Boolean
                ' The quantity snapshot must exist before the price loop, because getStoredQTY
                ' reads only lstQTY and never the grid itself.
                GetQTY(vs)
                ' Selects every discount period of the tariff that overlaps the stay, that is, it
                ' starts on or before Enddate and ends on or after Begindate.
                sSQL = "select fldfrom, fldtill,fldtype,fldpercent from tbltariffdiscount where fldtariffid = " & lTariffid & " and fldfrom <= '" & Format(Enddate, "yyyy-MM-dd") & "' and fldtill >= '" & Format(Begindate, "yyyy-MM-dd") & "';"
                Dim rs0 = New ADODB.Recordset
                rs0.Open(sSQL, vs_)
                Do While Not rs0.EOF
                    ' The stay is clipped to the period: dtFrom is the later of the two starts and
                    ' dtTill the earlier of the two ends.
                    Dim dtFrom As Date = Begindate
                    Dim dtTill As Date = Enddate
                    If Begindate < CDate(rs0.Fields("fldfrom").Value) Then dtFrom = rs0.Fields("fldfrom").Value
                    Dim dtPeriodTill As Date = rs0.Fields("fldtill").Value
                    If Enddate > CDate(rs0.Fields("fldtill").Value) Then dtTill = rs0.Fields("fldtill").Value
                    Dim dtDiscountFrom As Date = dtFrom
                    Dim dtDiscountTill As Date = dtDiscountFrom
                    Dim dblDiscount As Double = 0
                    Dim dblTotalPeriodDiscount As Double = 0
                    Dim lLastNights As Integer = 0
                    ' Cleared when a rule cannot apply, which skips block pricing and leaves the
                    ' discount at zero.
                    dtBenhalveerr = True
                    If rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1014 Then
                        lLastNights = 14
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1114 Then
                        lLastNights = 14
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._67 Then
                        lLastNights = 7
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._45 Then
                        lLastNights = 5
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._34 Then
                        ' DayOfWeek 1 is Monday, so this rule needs an arrival on a Monday and
                        ' exactly four days between Begindate and Enddate.
                        If Begindate.DayOfWeek = 1 And DateDiff(DateInterval.Day, Begindate, Enddate) = 4 Then
                            lLastNights = 4
                        Else
                            dtBenhalveerr = False
                        End If
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._78 Then
                        lLastNights = 8
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1416 Then
                        lLastNights = 16
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1214 Then
                        lLastNights = 14
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p10 Or rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p15 Or rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p20 Or rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p25 Then
                        ' For percentage rules one block spans the whole clipped range, so the
                        ' loop below runs once over all nights. A range of no nights (a period
                        ' that only touches the stay) gives no discount.
                        lLastNights = DateDiff(DateInterval.Day, dtFrom, dtTill)
                        If lLastNights <= 0 Then dtBenhalveerr = False
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._68 Then
                        lLastNights = 8
                    End If
                    If dtBenhalveerr = True Then

                        ' Only whole blocks of lLastNights are priced. For example, with a 7-night
                        ' rule and 10 clipped nights, one block is priced and the last 3 nights
                        ' are ignored.
                        Do While dtDiscountFrom.AddDays(lLastNights) <= dtTill
                            dtDiscountTill = dtDiscountFrom.AddDays(lLastNights)
                            Dim dblPeriodDiscount As Double = 0
                            ' Fetches prices of the tariff's periods that overlap the block,
                            ' limited to fld1n = 0 rows and to products that are not deleted and
                            ' have the discount flag set. Rows come in period start order.
                            sSQL = " select fldfrom,fldtill,fldproductid,fldprice from tbltariffnames LEFT JOIN tbltariffperiod on tbltariffnames.fldtariffid = tbltariffperiod.fldtariffid LEFT JOIN tbltariffprices on tbltariffperiod.fldperiodid = tbltariffprices.fldperiodid where tbltariffnames.fldtariffid = " & lTariffid & " and tbltariffperiod.fldfrom < '" & Format(dtDiscountTill, "yyyy-MM-dd") & "' and tbltariffperiod.fldtill >= '" & Format(dtDiscountFrom, "yyyy-MM-dd") & "' AND tbltariffprices.fld1n = 0 and tbltariffprices.fldproductid IN (select fldproductid from tblproducts where tblproducts.flddeleted = 0 and tblproducts.flddiscount = 1 ) order by tbltariffperiod.fldfrom;"
                            Dim rs1 = New ADODB.Recordset
                            rs1.Open(sSQL, vs_)
                            Do While Not rs1.EOF()
                                Dim lStartNight As Integer = 1
                                Dim lQuantity As Integer
                                Dim dblDayPrice As Double
                                ' Counts the block's nights that fall inside this price period,
                                ' treating fldtill + 1 as the period's exclusive end. For example,
                                ' with a block from the 1st to the 8th and fldtill on the 4th, the
                                ' second branch gives 5th minus 1st, which is 4 nights.
                                If dtDiscountFrom >= rs1.Fields("fldfrom").Value And dtDiscountTill <= DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value) Then
                                    lStartNight = DateDiff(DateInterval.Day, dtDiscountFrom, dtDiscountTill)
                                ElseIf dtDiscountFrom >= rs1.Fields("fldfrom").Value And dtDiscountTill > DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value) Then
                                    lStartNight = DateDiff(DateInterval.Day, dtDiscountFrom, DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value))
                                ElseIf dtDiscountFrom < rs1.Fields("fldfrom").Value And dtDiscountTill <= DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value) Then
                                    lStartNight = DateDiff(DateInterval.Day, rs1.Fields("fldfrom").Value, dtDiscountTill)
                                ElseIf dtDiscountFrom < rs1.Fields("fldfrom").Value And dtDiscountTill > DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value) Then
                                    lStartNight = DateDiff(DateInterval.Day, rs1.Fields("fldfrom").Value, DateAdd(DateInterval.Day, 1, rs1.Fields("fldtill").Value))
                                End If
                                ' A product not found in the snapshot gives quantity 0, so its
                                ' price adds nothing.
                                lQuantity = getStoredQTY(rs1.Fields("fldproductid").Value)
                                ' Nights times quantity times nightly price. For example, 7
                                ' nights, 2 units and a price of 50 give 700.
                                dblDayPrice = (lStartNight * lQuantity) * CDbl(rs1.Fields("fldprice").Value)
                                dblPeriodDiscount = dblPeriodDiscount + dblDayPrice
                                rs1.MoveNext()
                            Loop
                            rs1.Close()
                            dtDiscountFrom = dtDiscountFrom.AddDays(lLastNights)
                            dblTotalPeriodDiscount = dblTotalPeriodDiscount + dblPeriodDiscount
                        Loop
                    End If
                    ' For an M/N rule the discount is the total minus M/N of it, so N-M nights are
                    ' free. For example, 6/7 on 700 gives 700 - 600 = 100.
                    If rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1014 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 14) * 10)
                        DiscountDescription = "   (10/14)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._67 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 7) * 6)
                        DiscountDescription = "   (6/7)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._45 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 5) * 4)
                        DiscountDescription = "  (4/5)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._34 And dtBenhalveerr = True Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 4) * 3)
                        DiscountDescription = "   (3/4)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p10 Then
                        ' Percentage rules take a straight share of the priced total.
                        dblDiscount = dblTotalPeriodDiscount * 0.1
                        DiscountDescription = "    (10%)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p15 Then
                        dblDiscount = dblTotalPeriodDiscount * 0.15
                        DiscountDescription = "    (15%)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p20 Then
                        dblDiscount = dblTotalPeriodDiscount * 0.2
                        DiscountDescription = "    (20%)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._p25 Then
                        dblDiscount = dblTotalPeriodDiscount * 0.25
                        DiscountDescription = "    (25%)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1114 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 14) * 11)
                        DiscountDescription = "   (11/14)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._78 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 8) * 7)
                        DiscountDescription = "   (7/8)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._68 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 8) * 6)
                        DiscountDescription = "   (6/8)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1416 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 16) * 14)
                        DiscountDescription = "   (14/16)"
                    ElseIf rs0.Fields("fldtype").Value = clGlobal.enDiscountMethods._1214 Then
                        dblDiscount = dblTotalPeriodDiscount - ((dblTotalPeriodDiscount / 14) * 12)
                        DiscountDescription = "   (12/14)"
                    End If
                    ' Only the largest discount over all matching periods is kept, stored rounded
                    ' to 2 decimals. A tie keeps the earlier one because the test is strictly
                    ' greater.
                    If dblDiscount > dblTotalDiscount Then
                        dblTotalDiscount = Math.Round(dblDiscount, 2)
                        DiscountType = rs0.Fields("fldtype").Value
                        Descriptions = DiscountDescription
                    End If
                    rs0.MoveNext()
                Loop
                rs0.Close()
                ' Set even when no period matched, so True means only that the pass ran without
                ' error.
                CalcDiscount = True
                'verwijder kortingsregels
                Dim l1 As Integer = 0
                ' Walks backward so removing a row does not shift rows not yet checked. The range
                ' skips header row 0 and the last row, which is the add-new row after GetQTY turns
                ' AllowAddNew back on.
                For l1 = vs.Rows.Count - 2 To 1 Step -1
                    ' Rows carrying the discount product id ST2(83) are removed on every run, so a
                    ' stale discount disappears when none now applies.
                    If vs.Item(l1, "productid") = clGlobal.ST2(83) Then
                        vs.Rows.Remove(l1)
                    End If
                Next
                ' At most one discount row is added, and only for a nonzero amount.
                If dblTotalDiscount <> 0 Then
                    Addproduct(vs_, clGlobal.ST2(83), clGlobal.calcType.enManual, 1, -1, dblTotalDiscount, Descriptions, 0)
                End If
            Catch ex As Exception
                ' The last SQL text built is passed along so the failing query can be seen.
                mysql.Errorhandler(ex.Message, ex.ToString(), True, sSQL, 0, False, False)
            Finally
                mysql.Close(vs_)
            End Try
        End If
    End Function

#Region "Get Mehtods"
    ''' <summary>
    ''' Turns AllowAddNew on, then subtracts the header row and the add-new row from the count. For
    ''' example, 5 grid rows give 3 product lines.
    ''' </summary>
    Public Function GetLines() As Integer
        vs.AllowAddNew = True
        GetLines = vs.Rows.Count - 2
    End Function
#End Region

#Region "Reset Mehtods"

    Public Sub ResetProducts()
        ' Keeps only row 0, the header, and drops every product row.
        vs.Rows.Count = 1
    End Sub

#End Region

#Region "Stored QTY Mehtods"
    ''' <summary>
    ''' Turning AllowAddNew off removes the blank row, so rows 1 to Count-1 are all data rows. The
    ''' bound comes from vs while the cells are read from lvs, so both should be the same grid.
    ''' </summary>
    Public Sub GetQTY(ByVal lvs As C1.Win.C1FlexGrid.C1FlexGrid)
        lstQTY.Clear()
        Dim l As Integer = 0
        lvs.AllowAddNew = False
        For l = 1 To vs.Rows.Count - 1
            lstQTY.Add(New clGlobal.cProductQTY(lvs.Item(l, "productid"), lvs.Item(l, "qty")))
        Next
        vs.AllowAddNew = True
    End Sub
    ''' <summary>
    ''' Returns the quantity of the first entry with a matching product id. With no match the
    ''' function ends without a Return and so gives the default 0.
    ''' </summary>
    Public Function getStoredQTY(ByVal lproductid As Long) As Double
        For Each oProductQTY As clGlobal.cProductQTY In lstQTY
            If oProductQTY.getProductid = lproductid Then
                Return oProductQTY.getQTY
            End If
        Next
    End Function
    ''' <summary>
    ''' Empties the snapshot, after which getStoredQTY returns 0 for every product.
    ''' </summary>
    Public Sub ResetStoredQTY()
        lstQTY.Clear()
    End Sub
#End Region
#End Region

#Region "calcProducts"

    ''' <summary>
    ''' Copies only rows whose UserData equals lType. With the default 255, only rows tagged 255 are
    ''' copied. The rows stay in the grid, and each copy is built with False as its first argument.
    ''' </summary>
    Public Sub ProdutsToMemory(Optional ByVal lType As clGlobal.calcType = 255)
        Try

            lstProducts.Clear()
            ' With AllowAddNew off the loop up to Count-1 does not read the empty new row.
            vs.AllowAddNew = False
            Dim l As Integer = 0
            Dim Ci_Article As String
            Dim Ci_Description As String
            Dim Ci_Nights As Integer
            Dim Ci_Price As Double
            Dim Ci_Qty As Double
            Dim Ci_Productid As Long
            Dim Ci_tva As Byte
            Dim Ci_Default As Integer
            ' Any error is handed to mysql.Errorhandler. AllowAddNew is turned back on only when
            ' the loop completes.
            For l = 1 To vs.Rows.Count - 1
                If lType = vs.Rows(l).UserData Then
                    Ci_Article = vs.Item(l, "article")
                    Ci_Description = vs.Item(l, "description")
                    Ci_Nights = vs.Item(l, "nights")
                    Ci_Qty = vs.Item(l, "qty")
                    Ci_Price = vs.Item(l, "price")
                    Ci_Productid = vs.Item(l, "productid")
                    Ci_tva = vs.Item(l, "tva")
                    Ci_Default = vs.Item(l, "default")
                    lstProducts.Add(New clsLibrary.clTemplateDetail(False, Ci_Article, Ci_Description, Ci_Nights, Ci_Qty, Ci_Price, Ci_Productid, Ci_tva, Ci_Default))
                End If
            Next
            vs.AllowAddNew = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Appends each stored product as a new grid row tagged with ltype, then empties lstProducts so
    ''' a second call adds nothing.
    ''' </summary>
    Public Sub MemoryToProducts(Optional ByVal ltype As clGlobal.calcType = 255)
        Try
            ' Redraw stays off while rows are added in bulk and is turned back on after calcTotal.
            vs.Redraw = False
            vs.AllowAddNew = False
            Dim lRow As Integer
            For Each fldProduct In lstProducts
                With vs
                    ' Growing the count by one adds an empty row at the bottom, and the new row's
                    ' index is Count-1.
                    .Rows.Count += 1
                    lRow = .Rows.Count - 1

                    .SetData(lRow, "article", fldProduct.getArticle)
                    .SetData(lRow, "productid", fldProduct.getProductid)
                    .SetData(lRow, "description", fldProduct.getDesciption)
                    .SetData(lRow, "nights", fldProduct.getNights)
                    .SetData(lRow, "qty", fldProduct.getQTY)
                    .SetData(lRow, "price", fldProduct.getPrice)
                    ' The row subtotal is price times nights times quantity. For example, 40 × 3 ×
                    ' 2 = 240.
                    .SetData(lRow, "sub", fldProduct.getPrice * fldProduct.getNights * fldProduct.getQTY)

                    .SetData(lRow, "tva", fldProduct.getTVA)
                    .SetData(lRow, "default", fldProduct.getDefault)
                    ' The type tag in UserData is what ProdutsToMemory filters on later.
                    .Rows(lRow).UserData = ltype
                    ' Manual and enTO rows get their own styles, and every other type, including
                    ' the default 255, gets "automatic".
                    If ltype = clGlobal.calcType.enManual Then
                        .Rows(lRow).Style = .Styles("manual")
                    ElseIf ltype = clGlobal.calcType.enTO Then
                        .Rows(lRow).Style = .Styles("to")
                    Else
                        .Rows(lRow).Style = .Styles("automatic")
                    End If
                End With
            Next
            lstProducts.Clear()
            ' Totals are recalculated once after all rows are added, not once per row.
            calcTotal()
            vs.AllowAddNew = True
            vs.Redraw = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub
#End Region

End Class
