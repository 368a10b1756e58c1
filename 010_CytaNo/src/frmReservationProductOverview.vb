' Builds a revenue overview for one calendar year, with one row per product and one column per
' month, and shows it in vs with totals. It also offers print, preview, screen print and Excel
' export of that result. Loading the form styles the total rows and computes the current year, and
' btSearch asks for another year and runs do_Calc_Overview again. do_Calc_Overview stores the year
' in currentYear and txtDates, so the print titles and the next search default follow it. For
' every product and month it adds up each overlapping reservation's amount, prorated by the nights
' that fall inside that month, and then rebuilds the subtotal rows.
Imports JalveRix

Public Class frmReservationProductOverview
    ''' <summary>
    ''' Set when the form is created and overwritten by each do_Calc_Overview run, so it holds the
    ''' year currently shown.
    ''' </summary>
    Dim currentYear As Integer = Date.Now.Date.Year
    Dim mysql As New clMySQL
    Dim CM As New clCommon
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim g As New clPrintPreview
        ' The title passed to PrintFlex joins the form caption with txtDates, which holds the
        ' computed year.
        g.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text & " ==> " & txtDates.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim g As New clPrintPreview
        ' Same call as in btPrint_Click, except that the fourth argument is True.
        g.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text & " ==> " & txtDates.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim g As New clPrintPreview
        g.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim C As New clCommon
        C.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub

    Private Sub frmReservationProductOverview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When VIRTUAL is True only the preview button is hidden; print, export and screen print
        ' stay available.
        If VIRTUAL = True Then
            btPreview.Visible = False
        End If
        txtDates.Text = currentYear
        'eindtotaal
        With vs.Styles(C1.Win.C1FlexGrid.CellStyleEnum.GrandTotal)
            .BackColor = Color.Black
            .ForeColor = Color.White
            .Font = New Font(vs.Font, FontStyle.Bold)
        End With

        'subtotalen 0
        With vs.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal0)
            .BackColor = Color.DarkBlue
            .ForeColor = Color.White
        End With

        'subtotalen 1
        With vs.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal1)
            .BackColor = Color.DarkRed
            .ForeColor = Color.White
        End With

        'subtotalen 2
        With vs.Styles(C1.Win.C1FlexGrid.CellStyleEnum.Subtotal2)
            .BackColor = Color.LightBlue
            .ForeColor = Color.Black
        End With
        do_Calc_Overview(currentYear)
    End Sub
    Private Sub do_Calc_Overview(ByVal cYear As Integer)
        Mainform.pbMain.visible = True
        currentYear = cYear
        ' Index 0 is blank so that month number i from the loop below addresses its column name
        ' directly, e.g. i = 3 gives "maa".
        Dim arFields() As String = {"", "jan", "feb", "maa", "apr", "mei", "jun", "jul", "aug", "sep", "okt", "nov", "dec"}
        txtDates.Text = cYear
        ' Lists each product that has a reservation line or an invoice line on a non-deleted
        ' reservation lying wholly inside cYear, ordered by fldtva and then description. A product
        ' used only by stays that cross the year boundary is not listed.
        Dim sql As String = "select fldproductid, flddescription, fldtva from tblproducts " & _
        " where fldproductid in (select fldproductid from tblreservationproducts where fldreservationid in " & _
        "(select fldreservationid from tblreservation where flddeleted = 0 and fldbegindate >= '" & cYear & "-01-01' and fldenddate <= '" & cYear & "-12-31')) " & _
        " or fldproductid in (select fldproductid from tblinvoicedetail where fldinvoiceid in (select fldinvoiceid from tblinvoice where fldreservationid in " & _
        "(select fldreservationid from tblreservation where flddeleted = 0 and fldbegindate >= '" & cYear & "-01-01' and fldenddate <= '" & cYear & "-12-31'))) " & _
        " order by fldtva,flddescription;"

        Dim connection As ADODB.Connection = mysql.open("", "", "", "", True)
        Dim rsProducts As New ADODB.Recordset
        rsProducts.Open(sql, connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        ' Clears the old contents and drops every row after row 0, subtotal rows from an earlier
        ' run included, before sizing one row per product.
        If vs.Rows.Count > 1 Then
            vs.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 1, vs.Rows.Count - 1, vs.Cols.Count - 1)
            vs.Rows.Count = 1
        End If
        vs.Rows.Count = rsProducts.RecordCount + 1
        ' r is the row being filled; filling starts at row 1 and row 0 is never written here.
        Dim r As Integer = 1
        Mainform.pbMain.Maximum = vs.Rows.Count
        Mainform.pbMain.Value = 0
        Dim RSC As ADODB.Recordset
        Do While Not rsProducts.EOF
            ' The progress bar advances once per product.
            Mainform.pbMain.Value += 1
            Dim tv As Integer = rsProducts("fldtva").Value
            vs(r, "TVA") = TVA(tv) & "%"
            vs(r, "description") = rsProducts("flddescription").Value
            Dim i As Integer = 1
            Dim endDate, beginDate As Date
            For i = 1 To 12
                ' For month i the window runs from beginDate up to but not including endDate, the
                ' first of the next month; e.g. i = 12 gives 1 December to 1 January of the
                ' following year.
                beginDate = DateSerial(cYear, i, 1)
                endDate = beginDate.AddMonths(1)
                Dim db, de As String
                ' de holds the month start and db the next month's start, and the query below uses
                ' them in that sense.
                de = Format(beginDate, "yyyy-MM-dd")
                db = Format(endDate, "yyyy-MM-dd")


                ' Keeps every non-deleted reservation with a nonzero customer whose stay overlaps
                ' the month by at least one night; a day stay counts as one night on its begin
                ' date. The invoice and reservation amounts are summed over the whole stay, and
                ' each becomes 0 when the product has no lines.
                sql = "select tblreservation.fldreservationid, tblreservation.fldbegindate,tblreservation.fldenddate,greatest(datediff(tblreservation.fldenddate,tblreservation.fldbegindate),1)as diff, " & _
                                     "ifnull((select sum(fldprice*fldqty*fldnights) from tblinvoice left join tblinvoicedetail " & _
                                       " on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid " & _
                                       " where tblinvoice.fldreservationid = tblreservation.fldreservationid and fldproductid = " & rsProducts("fldproductid").Value & "),0) as total, " & _
                                     "ifnull((select sum(fldnights*fldqty*fldsum) from tblreservationproducts " & _
                                       " where tblreservationproducts.fldreservationid = tblreservation.fldreservationid and fldproductid = " & rsProducts("fldproductid").Value & "),0) as calc " & _
                                        " from tblreservation " & _
                                        " where flddeleted = 0 And fldcustomer <> 0 " & _
                                        " and fldbegindate < '" & db & "' " & _
                                        " and (fldenddate > '" & de & "' or fldbegindate = '" & de & "') " & _
                             ";"


                RSC = New ADODB.Recordset
                Dim totaalNew As Decimal = 0
                RSC.Open(sql, connection, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not RSC.EOF
                    Dim db_r, de_r As Date
                    db_r = RSC("fldbegindate").Value
                    de_r = RSC("fldenddate").Value
                    ' d1 is negative when the stay began before the month, and d2 is negative when
                    ' it ends after endDate. Adding either to the stay's night count removes the
                    ' nights outside the month, which leaves d3 as the nights inside it.
                    Dim d1 As Integer = DateDiff(DateInterval.Day, beginDate, CDate(RSC("fldbegindate").Value))
                    Dim d2 As Integer = DateDiff(DateInterval.Day, CDate(RSC("fldenddate").Value), endDate)
                    Dim d3 As Integer = RSC("diff").Value
                    If d1 < 0 Then
                        d3 = d3 + d1
                    End If
                    If d2 < 0 Then
                        d3 = d3 + d2
                    End If
                    ' The per-night amount is the invoice and reservation amounts together,
                    ' divided by the nights of the whole stay. Example: a 600 stay from 28 Jan to
                    ' 3 Feb has diff 6. In January d2 = -2, so d3 = 4 and 400 is counted; in
                    ' February d1 = -4, so d3 = 2 and 200 is counted.
                    Dim d4 As Decimal = (RSC("calc").Value + RSC("total").Value) / RSC("diff").Value
                    Dim totaal = d4 * d3
                    totaalNew = totaalNew + totaal
                    RSC.MoveNext()
                Loop
                ' A product with no overlapping reservation in month i gets 0 in that column.
                vs(r, arFields(i)) = totaalNew
                RSC.Close()

            Next
            r += 1
            rsProducts.MoveNext()
        Loop
        rsProducts.Close()
        vs.Tree.Column = 1
        ' Removes the previous subtotal rows first, so a rerun does not add new totals on top of
        ' the old ones.
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
        ' Level 0 with group column -1 adds grand total rows, and columns 3 to 14 are each summed
        ' by their own call. The caption is _TL(1814) when _ML is set.
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 3, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 4, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 5, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 6, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 7, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 8, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 9, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 10, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 11, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 12, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 13, IIf(_ML, _TL(1814), "Totalen"))
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 0, -1, 14, IIf(_ML, _TL(1814), "Totalen"))

        ' Level 1 adds a subtotal after each run of adjacent rows that share a value in column 1,
        ' with {0} in the caption replaced by that value. Which rows are adjacent depends on the
        ' order the product query returns.
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 3, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 4, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 5, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 6, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 7, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 8, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 9, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 10, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 11, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 12, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 13, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Sum, 1, 1, 14, IIf(_ML, _TL(1815), "Totaal voor ") & "{0}")
        Mainform.pbMain.visible = False
    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        Dim jaar As String = InputBox("Jaartal", "Geef jaartal voor de berekening", currentYear)
        ' Input that is not numeric, or not strictly between 2000 and 2050, is ignored without a
        ' message and the shown year stays unchanged. Cancelling InputBox returns an empty string,
        ' which fails IsNumeric.
        If IsNumeric(jaar) Then
            Dim jaarNummer As Integer = jaar
            If jaar > 2000 And jaar < 2050 Then
                do_Calc_Overview(jaar)
            End If
        End If
    End Sub

End Class
