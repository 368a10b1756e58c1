' Manages the detail lines of a Calculation user control: column sizing, line subtotals, the
' running total, invoice quantities for a reservation, and saving the lines to the database. On
' load it sets up vs's styles, column 8's combo list and button visibility from ST1 and ST2
' values, sizes the columns, and then clears blnLoading so that later resizes re-run the sizing.
' Editing nights, quantity or price recomputes that line's sub in column 7, refreshes the total
' through calcTotal and raises CalculateDiscount. Deleting a row also raises PriceChanged with
' calcTotal's result. Save builds one multi-row parameterised INSERT for either reservation or
' customer lines, calls KillProducts, and then runs the statement.
Option Explicit On
Imports JalveRix
Imports ADODB
Imports C1.Win.C1FlexGrid

Partial Public Class Calculation
    Inherits System.Windows.Forms.UserControl

    '''<summary>
    '''Takes care of placing columns next to eachother that was poosible in VB6
    '''We need to resize our detail section
    '''</summary>
    '''<remarks></remarks>
    Private Sub resizeDetail()
        Try
            ' peerc is column 3's percentage of the width, and it also absorbs the share of a
            ' hidden column 2 (14) or column 8 (5). With every column visible the shares add up to
            ' 97%. With both hidden, a width of 1000 gives column 3 a width of 640 instead of 450.
            ' Hidden columns still get widths, so showing them later needs no extra step.
            Dim peerc As Integer = 45
            Dim totalwidth As Integer
            If vs.Cols(2).Visible = False Then
                peerc += 14
            End If
            If vs.Cols(8).Visible = False Then
                peerc += 5
            End If

            totalwidth = vs.ScrollableRectangle.Width

            ' The / operator yields a Double that is rounded when stored as an Integer width. For
            ' example, 1013 * 14 / 100 = 141.82 becomes 142.
            vs.Cols(2).Width = totalwidth * 14 / 100
            vs.Cols(3).Width = totalwidth * peerc / 100
            vs.Cols(4).Width = totalwidth * 6 / 100
            vs.Cols(5).Width = totalwidth * 8 / 100
            vs.Cols(6).Width = totalwidth * 9 / 100
            vs.Cols(7).Width = totalwidth * 10 / 100
            vs.Cols(8).Width = totalwidth * 5 / 100

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Public Sub getQTYFromOtherReservation(ByVal lReservationid As Long)
        ' The list is cleared first, so it holds only this reservation's lines. If a read fails
        ' partway, it keeps the rows read up to that point.
        lstQTY.Clear()
        ' Takes the quantity and product of every invoice line on invoices tied to the
        ' reservation, skipping lines with product id 0.
        Dim sSQL As String = "select fldqty,fldproductid from tblinvoicedetail " & _
                                "where tblinvoicedetail.fldinvoiceid in (select fldinvoiceid from tblinvoice " & _
                                "where fldreservationid = " & lReservationid & ") " & _
                                "and tblinvoicedetail.fldproductid  <> 0;"

        Dim mysqlconnection As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            mysqlconnection = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            ' The ADO arguments 0 and 3 mean a forward-only cursor with optimistic locking, which
            ' is enough for one pass from start to end.
            rs.Open(sSQL, mysqlconnection, 0, 3)
            Do While Not rs.EOF
                ' Adds one entry per invoice line, so a product invoiced twice appears twice and
                ' is not summed.
                lstQTY.Add(New clGlobal.cProductQTY(rs.Fields("fldproductid").Value, rs.Fields("fldqty").Value))
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(mysqlconnection)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
            ' On failure the recordset is closed only if it is still open, and the connection only
            ' if it was obtained, so cleanup does not throw a second time.
            If rs IsNot Nothing AndAlso (rs.State And ObjectStateEnum.adStateOpen) = ObjectStateEnum.adStateOpen Then
                rs.Close()
            End If
            If mysqlconnection IsNot Nothing Then
                mysql.Close(mysqlconnection)
            End If
        End Try
    End Sub

    '''<summary>
    '''initialise our component
    '''</summary>
    '''<remarks></remarks>
    Private Sub Calculation_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            translate()

            chkAutodiscount.Visible = ST1(222)

            ' Column 2 starts hidden, so the first resizeDetail call gives its 14% to column 3.
            vs.Cols(2).Visible = False

            ' The five ST2 texts are joined with "|", the separator for a combo list, so each one
            ' becomes a choice in column 8.
            vs.Cols(8).ComboList = ST2(45) & "|" & ST2(46) & "|" & ST2(47) & "|" & ST2(48) & "|" & ST2(49)
            vs.Cols(8).Visible = False
            ' The named styles are registered once here and then looked up by name to set their
            ' colours.
            Dim style As CellStyle = vs.Styles.Add("manual")
            vs.Styles("manual").ForeColor = Color.Blue

            style = vs.Styles.Add("to")
            vs.Styles("to").ForeColor = Color.Red

            style = vs.Styles.Add("automatic")
            vs.Styles("automatic").ForeColor = Color.Black


            vs.Styles.Alternate.BackColor = Color.LightYellow
            ' blnLoading is still set at this point, so vs_Resize skips its sizing during load and
            ' this call does the first layout.
            resizeDetail()

            FactuurToolStripMenuItem.Visible = ST1(37)
            If ST2(133) = 0 Then
                VoorschotFactuurToolStripMenuItem.Visible = False
            End If

            ' The ticket button shows only when ST1(182) is false and ST1(43) is true. Either of
            ' the other cases hides it.
            If ST1(182) Or ST1(43) = False Then
                btTicket.Visible = False
            Else
                btTicket.Visible = True
            End If

            ToolStripDropDownButton1.Visible = ST1(44)
            btTransfert.Visible = Not ST1(245)

            If VIRTUAL Then
                'Only allow to set description when the product is add on fly by user
                vs.Cols("description").AllowEditing = False
            End If

            btCATAddBarcode.Visible = ST1(240)
            ' Clearing blnLoading lets vs_Resize re-run resizeDetail from now on. If anything
            ' above throws, the flag stays as it was and resizes keep being skipped.
            blnLoading = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub vs_AfterDeleteRow(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterDeleteRow
        ' PriceChanged gets calcTotal's return value, which leaves out TO rows. The same call also
        ' refreshes txtTotal.
        RaiseEvent PriceChanged(calcTotal(), EventArgs.Empty)
        RaiseEvent CalculateDiscount(0, EventArgs.Empty)
    End Sub

    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        Try
            ' Columns 4, 5 and 6 hold nights, quantity and price, the same columns Save reads for
            ' these values.
            If e.Col = 4 Or e.Col = 5 Or e.Col = 6 Then
                Dim nights As Integer
                Dim qty As Double
                Dim price As Double
                Dim sub1 As Double
                nights = vs(e.Row, "nights")
                qty = vs(e.Row, "qty")
                price = vs(e.Row, "price")
                ' The line's sub is the product of the three columns. For example, 3 nights × 2 ×
                ' 50 = 300 is stored in column 7, which calcTotal later sums.
                sub1 = DirectCast(sender, C1FlexGrid).GetData(e.Row, 4) * DirectCast(sender, C1FlexGrid).GetData(e.Row, 5) * DirectCast(sender, C1FlexGrid).GetData(e.Row, 6)
                DirectCast(sender, C1FlexGrid).SetData(e.Row, 7, sub1)
                ' A quantity edit is copied down to later rows of the same product whose quantity
                ' is still 0. For example, editing row 2 (product 17) to quantity 4 makes row 5
                ' (product 17, quantity 0, 2 nights, price 10) quantity 4 with sub 80, while a row
                ' already at quantity 1 is left alone. Rows after Count-2 are not visited.
                If (e.Col = 5) Then
                    Dim productid As Integer = vs(e.Row, "productid")
                    If productid > 0 Then
                        ' Redraw is switched off so the grid repaints once after all rows are
                        ' updated, not once per row.
                        vs.Redraw = False
                        Dim i As Integer = e.Row
                        i += 1
                        If i <= vs.Rows.Count - 2 Then
                            While i <= vs.Rows.Count - 2
                                Dim productid1 As Long = vs(i, "productid")
                                If productid1 = productid Then
                                    Dim xqty As Double = vs(i, "qty")
                                    If xqty = 0 Then
                                        vs(i, "qty") = vs(e.Row, "qty")
                                        Dim subtotal As Double = vs(i, "nights") * vs(i, "qty") * vs(i, "price")
                                        vs(i, "sub") = subtotal
                                    End If
                                End If
                                i += 1
                            End While
                        End If
                        vs.Redraw = True
                    End If

                End If

                ' The return value is discarded, so this edit refreshes the shown total and raises
                ' CalculateDiscount but not PriceChanged.
                calcTotal()
                RaiseEvent CalculateDiscount(0, EventArgs.Empty)

            ElseIf e.Col = 3 Then
                Dim sProductid As String = vs(e.Row, "productid")
                ' A description typed without a product id makes a free line: id "0" and type
                ' enAutomatic.
                If sProductid = "" Then
                    vs(e.Row, "productid") = "0"
                    vs.Rows(e.Row).UserData = clGlobal.calcType.enAutomatic
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "row & col : " & e.Row & "," & e.Col, 0, False, False)
    End Try
    End Sub

    ''' <summary>
    ''' Sums quantity × nights × price read straight from the cells, not from column 7, skipping
    ''' free lines (id 0) and every row of the excluded product. With rows 5:(2×3×10) and
    ''' 8:(1×1×40), getTotal(8) returns 60. Because nights is stored as an Integer, a fractional
    ''' value is rounded before multiplying.
    ''' </summary>
    Public Function getTotal(ByVal exclude As Long) As Double
        Dim total As Double = 0
        Dim nights As Integer
        Dim price As Double
        Dim qty As Double
        For i As Integer = 1 To vs.Rows.Count - 1
            Dim productid_temp As Long = vs(i, "productid")
            If productid_temp <> exclude And productid_temp <> 0 Then
                qty = vs(i, "qty")
                nights = vs(i, "nights")
                price = vs(i, "price")
                total += qty * nights * price
            End If
        Next
        Return total
    End Function

    Private Function calcTotal() As Double
        Dim dTotal As Double

        Try
            Dim row As Integer = 0
            Dim total As Double = 0
            Dim discountedsum As Double = 0
            Dim rowsum As Double
            ' Every row counts toward total. TO rows are also summed apart as the
            ' tour-operator share. With rows of 300 and 100, where the 100 is TO, the box shows
            ' 400, the label shows TO 100 / Res 300, and 300 is returned.
            For row = 1 To vs.Rows.Count - 1
                ' Uses the stored sub in column 7, so it relies on vs_AfterEdit having refreshed
                ' it.
                rowsum = vs.GetData(row, 7)
                If vs.Rows(row).UserData = clGlobal.calcType.enTO Then
                    discountedsum += rowsum
                End If
                total += rowsum
            Next
            ' The returned figure leaves out TO rows, while txtTotal below shows the full sum. If
            ' reading fails before this step, 0 is returned.
            dTotal = total - discountedsum

            Dim common As New clCommon()

            txtTotal.Text = common.GetCurformat(total, "", "")
            If discountedsum <> 0 Then
                lblSplitPrice.Visible = True
                lblSplitPrice.Text = "{TO : " & common.GetCurformat(discountedsum, "", "") & " / Res : " & common.GetCurformat(total - discountedsum, "", "") & "}"
            Else
                lblSplitPrice.Visible = False
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

        Return dTotal
    End Function

    Private Sub vs_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.Resize
        Try
            ' Skips sizing while loading, because Calculation_Load runs resizeDetail itself once
            ' its setup is done.
            If Not blnLoading Then
                resizeDetail()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub vs_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.SelChange
        Try
            ' Editing is turned on only when the current column is 2 through 6 or 8, so the
            ' computed sub in column 7 stays read-only. This is checked again on every selection
            ' change.
            If DirectCast(sender, C1FlexGrid).Col = 2 Or DirectCast(sender, C1FlexGrid).Col = 3 Or DirectCast(sender, C1FlexGrid).Col = 4 Or DirectCast(sender, C1FlexGrid).Col = 5 Or DirectCast(sender, C1FlexGrid).Col = 6 Or DirectCast(sender, C1FlexGrid).Col = 8 Then
                DirectCast(sender, C1FlexGrid).AllowEditing = True
            Else
                DirectCast(sender, C1FlexGrid).AllowEditing = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Public Function Save(ByVal dbconn As Connection) As Boolean
        ' Stays False unless an INSERT actually runs. This covers exceptions, having neither ID,
        ' and having no rows to save.
        Dim returnvalue As Boolean = False
        Dim stm As String = ""
        Dim truetosql As String = ""
        ' step1 records how far the build got. Both the marker and the partial SQL are passed to
        ' the error handler.
        Dim step1 As String = ""
        Dim cmd As New ADODB.Command
        Try
            step1 = "10"
            Dim common As New clCommon()

            With vs
                ' ReservationID wins. Customer lines are saved only when there is no reservation
                ' and CustomerID > 0.
                If ReservationID > 0 Then
                    step1 = 1000
                    stm = " INSERT INTO tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra) values "
                    Dim i As Integer
                    step1 = 1010
                    ' Rows 1 to Count-2 are saved and the last row is not. With Count = 2 the loop
                    ' never runs, stm becomes empty and nothing is inserted.
                    For i = 1 To .Rows.Count - 2
                        If i > 1 Then
                            truetosql &= ","
                        End If
                        step1 = "1100." & i

                        Dim productid As Long = 0
                        ' A non-numeric product cell is saved as product 0. The same defaults
                        ' apply to the empty description and to nights, quantity and price below.
                        If IsNumeric(vs(i, "productid")) Then
                            productid = vs(i, "productid")
                        End If
                        step1 = "1200." & i
                        Dim sDescription As String = ""
                        If Not String.IsNullOrEmpty(vs(i, 3)) Then
                            sDescription = vs(i, 3)
                        End If
                        step1 = "1300." & i
                        Dim dNights As Double = 0
                        If IsNumeric(vs(i, 4)) Then
                            dNights = vs(i, 4)
                        End If
                        step1 = "1400." & i
                        Dim dQTY As Double = 0
                        If IsNumeric(vs(i, 5)) Then
                            dQTY = vs(i, 5)
                        End If
                        step1 = "1500." & i
                        Dim dPrice As Double = 0
                        If IsNumeric(vs(i, 6)) Then
                            dPrice = vs(i, 6)
                        End If
                        step1 = "1600." & i
                        ' The price is passed through SavePrice with the product's TVA only for
                        ' real products, and only when ST1(4) is set.
                        If Not productid = 0 And ST1(4) Then
                            step1 = "1650." & i
                            dPrice = common.SavePrice(dPrice, common.GetProductTVA(dbconn, productid, True))
                        End If

                        step1 = "1700." & i
                        Dim calctype As Integer = 0
                        If IsNumeric(.Rows(i).UserData) Then
                            calctype = .Rows(i).UserData
                        End If
                        step1 = "1800." & i

                        ' The placeholders are appended in the same order as the addParameter
                        ' calls, because ADO binds each ? by position. Each row adds 8 parameters
                        ' plus the literals 0,0 for fldto and fldextra, so 3 rows make 24
                        ' parameters. Note that the price goes into fldsum.
                        truetosql &= "(?,?,?,?,?,"
                        addParameter(cmd, DataTypeEnum.adBigInt, ReservationID)
                        addParameter(cmd, DataTypeEnum.adInteger, i)
                        addParameter(cmd, DataTypeEnum.adBigInt, productid)
                        addParameter(cmd, DataTypeEnum.adVarWChar, sDescription)
                        addParameter(cmd, DataTypeEnum.adDouble, dNights)
                        truetosql &= "?,?,"
                        addParameter(cmd, DataTypeEnum.adDouble, dQTY)
                        addParameter(cmd, DataTypeEnum.adDouble, dPrice)
                        step1 = 1850 & "." & i
                        truetosql &= "?"
                        addParameter(cmd, DataTypeEnum.adInteger, calctype)
                        step1 = 1875 & "." & i
                        truetosql &= ",0,0)"
                    Next
                    step1 = "1020"
                    If truetosql.Length > 0 Then
                        stm &= truetosql & ";"
                    Else
                        stm = ""
                    End If
                Else
                    If CustomerID > 0 Then
                        step1 = "2000"
                        ' Customer rows use 7 placeholders: fldproductid takes column 1's text,
                        ' fldqty takes column 4 × column 5, and fldsum takes the price.
                        stm = " INSERT INTO tblcustomerproducts (fldcustomerid,fldsequence,fldproductid,flddescription,fldqty,fldsum,fldcalc) values "
                        Dim i As Integer
                        step1 = "2010"
                        For i = 1 To .Rows.Count - 2
                            step1 = "2100." & i
                            If i > 1 Then
                                truetosql &= ","
                            End If

                            step1 = "2030"

                            Dim productid As Long = vs(i, "productid")
                            Dim sDescription As String = .GetData(i, 3)
                            Dim dQTY As Double = .GetData(i, 4)
                            Dim dSum As Double = .GetData(i, 5)
                            Dim dPrice As Double = .GetData(i, 6)
                            ' Unlike the reservation branch, SavePrice is applied to every row
                            ' here, with no ST1(4) check and no test for product 0.
                            dPrice = common.SavePrice(dPrice, common.GetProductTVA(dbconn, productid, True))


                            truetosql &= "(?,?,?,?,?,?,"
                            addParameter(cmd, DataTypeEnum.adBigInt, CustomerID)
                            addParameter(cmd, DataTypeEnum.adInteger, i)
                            addParameter(cmd, DataTypeEnum.adVarWChar, Convert.ToString(.GetData(i, 1)))
                            addParameter(cmd, DataTypeEnum.adVarWChar, If(sDescription, ""))
                            addParameter(cmd, DataTypeEnum.adDouble, dQTY * dSum)
                            addParameter(cmd, DataTypeEnum.adDouble, dPrice)
                            truetosql &= "?"
                            ' CInt of the row's UserData is used here without the IsNumeric guard
                            ' that the reservation branch has.
                            addParameter(cmd, DataTypeEnum.adInteger, CInt(.Rows(i).UserData))
                            truetosql &= ")"
                        Next
                        step1 = "2050"
                        If truetosql.Length > 0 Then
                            stm &= truetosql & ";"
                        Else
                            stm = ""
                        End If
                    End If
                End If

            End With
            step1 = "3000"
            ' KillProducts is called before the insert whether or not there are rows to insert,
            ' and it uses the same connection as the insert.
            KillProducts(dbconn)
            If stm.Length > 0 Then
                cmd.ActiveConnection = dbconn
                cmd.CommandType = CommandTypeEnum.adCmdText
                cmd.CommandText = stm
                cmd.Execute()
                returnvalue = True
            End If

        Catch ex As Exception
            ' Passes the statement, the step marker and the values text together, so a failure can
            ' be traced to a row and step.
            mysql.Errorhandler(ex.Message, ex.ToString, True, stm & vbCrLf & step1 & vbCrLf & truetosql, 0, False, False)
        End Try
        Return returnvalue
    End Function

    Private Sub addParameter(ByVal cmd As ADODB.Command, ByVal type As DataTypeEnum, ByVal value As Object)
        Dim size As Integer = 0
        If type = DataTypeEnum.adVarWChar Then
            ' Text parameters get their string's length as the size, at least 1, so an empty
            ' description still gets size 1. Other types pass size 0.
            size = Math.Max(1, CStr(value).Length)
        End If
        cmd.Parameters.Append(cmd.CreateParameter("", type, ParameterDirectionEnum.adParamInput, size, value))
    End Sub

End Class
