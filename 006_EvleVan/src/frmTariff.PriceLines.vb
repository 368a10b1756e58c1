' Helpers and handlers of frmTariff: the price lines, their default labels, arrival and departure
' days, the New button and the discount rows.
Imports JalveRix.clGlobal

Partial Public Class frmTariff

    ' The prices of one period into vsprices; lAppend keeps the rows already shown (a year node
    ' lists all its periods one after the other).
    Private Sub LoadPrices(ByVal dbconn As ADODB.Connection, ByVal lTariff As Tariff, ByVal lAppend As Boolean)
        ' Painting is suspended while rows are added one by one and turned back on once the
        ' recordset is closed.
        vsprices.Redraw = False
        ' Row 0 is the header, so setting Count to 1 removes every data row; when lAppend is True
        ' the new period's lines go below the rows already there.
        If Not lAppend Then vsprices.Rows.Count = 1
        ' lTariff.getPeriod is passed as the value for the ? placeholder; the product description
        ' comes from a subquery on tblproducts per line, and ORDER BY fldsort keeps the stored
        ' line order.
        Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "select fldproductid, fldprice,fldto,fld1n,flddefault,(select flddescription from tblproducts where tblproducts.fldproductid = tbltariffprices.fldproductid) as flddescription,fldmax,fldinternet from tbltariffprices where fldperiodid = ? ORDER BY fldsort;", lTariff.getPeriod)
        While Not rs.EOF
            ' Each record adds one row at the end, e.g. header plus 3 rows gives Count 4, which
            ' becomes 5, so the new row index is 4.
            vsprices.Rows.Count += 1
            Dim row As Integer = vsprices.Rows.Count - 1
            vsprices(row, "productid") = rs.Fields("fldproductid").Value
            vsprices(row, "description") = rs.Fields("flddescription").Value
            vsprices(row, "price") = rs.Fields("fldprice").Value
            ' fldto and fld1n are converted to Boolean here, so these cells hold True or False.
            vsprices(row, "to") = CBool(rs.Fields("fldto").Value)
            vsprices(row, "1n") = CBool(rs.Fields("fld1n").Value)
            vsprices(row, "default") = SetDefault(rs.Fields("flddefault").Value)
            ' Keeping the Tariff object on each row lets lines from several periods share one grid
            ' while each still knows its own period.
            vsprices(row, "tariff") = lTariff
            vsprices(row, "internet") = CBool(rs.Fields("fldinternet").Value)
            ' A stored maximum of 0 shows as a single space, while any other value such as 3 is
            ' shown as it is.
            vsprices(row, "max") = IIf(rs.Fields("fldmax").Value = 0, " ", rs.Fields("fldmax").Value)
            vsprices(row, "periode") = lTariff.getBegin & " <-> " & lTariff.getEnd
            rs.MoveNext()
        End While
        rs.Close()
        vsprices.Redraw = True
    End Sub

    ' Reverse of GetDefault: the label the price grid shows for a default-value type.
    Private Function SetDefault(ByVal value As enDefaultValue) As String
        ' Cases with an _ML branch return the text of _TL(n) when _ML is set and the Dutch label
        ' otherwise; the other cases always return their Dutch label.
        Select Case value
            Case enDefaultValue.Objecten : Return IIf(_ML, _TL(2953), "Object")
            Case enDefaultValue.enObjectMinusExclude : Return "Object (enkel telling)"
            Case enDefaultValue.Personen : Return IIf(_ML, _TL(2954), "Personen")
            Case enDefaultValue.Adults : Return IIf(_ML, _TL(2955), "Volwassenen")
            Case enDefaultValue.Child_1 : Return IIf(_ML, _TL(2956), "Kind 1")
            Case enDefaultValue.Child_2 : Return IIf(_ML, _TL(2957), "Kind 2")
            Case enDefaultValue.AdultsChild1 : Return IIf(_ML, _TL(3221), "Volw. + Kind1")
            Case enDefaultValue.AdultsChild1minus2 : Return "Volw. + Kind1 - 2"
            Case enDefaultValue.AdultsChild1minus4 : Return "Volw. + Kind1 - 4"
            Case enDefaultValue.Default_1 : Return IIf(_ML, _TL(2958), "1")
            Case enDefaultValue.Default_2 : Return IIf(_ML, _TL(2959), "2")
            Case enDefaultValue.Default_3 : Return IIf(_ML, _TL(2960), "3")
            Case enDefaultValue.Default_4 : Return IIf(_ML, _TL(2961), "4")
            Case enDefaultValue.Default_5 : Return IIf(_ML, _TL(2962), "5")
            ' The label is the offset from Default_1 plus one, e.g. if Default_1 were 20 and
            ' Default_6 were 25, the result is 25 - 20 + 1 = "6"; this numbering holds only while
            ' the enum values run consecutively.
            Case enDefaultValue.Default_6 To enDefaultValue.Default_10 : Return CStr(value - enDefaultValue.Default_1 + 1)
            Case enDefaultValue.nights : Return IIf(_ML, _TL(2963), "Nachten")
            Case enDefaultValue.Child : Return IIf(_ML, _TL(2964), "Kinderen")
            Case enDefaultValue.PersonsMinus2 : Return IIf(_ML, _TL(2965), "Personen - 2")
            Case enDefaultValue.PersonsMinus4 : Return IIf(_ML, _TL(2966), "Personen - 4")
            Case enDefaultValue.AdultsMinus2 : Return IIf(_ML, _TL(2967), "Volwassenen - 2")
            Case enDefaultValue.AdultsMinus4 : Return IIf(_ML, _TL(2968), "Volwassenen - 4")
            Case enDefaultValue.ChildrenMinus2 : Return IIf(_ML, _TL(2969), "Kinderen - 2")
            Case enDefaultValue.ChildrenMinus4 : Return IIf(_ML, _TL(2970), "Kinderen - 4")
            Case enDefaultValue.VoorkeursObject : Return IIf(_ML, _TL(2971), "Voorkeur")
            Case enDefaultValue.Insurance : Return IIf(_ML, _TL(2972), "Verzekering")
            Case enDefaultValue.ExtraNight : Return IIf(_ML, _TL(3223), "Extra nacht")
            Case enDefaultValue.ExtraNights3 : Return "Nachten - 3"
            Case enDefaultValue.ExtraNights4 : Return "Nachten - 4"
            Case enDefaultValue.ExtraNights5 : Return "Nachten - 5"
            Case enDefaultValue.ExtraNights7 : Return "Nachten - 7"
            Case enDefaultValue.ExtraNights10 : Return "Nachten - 10"
            Case enDefaultValue.ExtraNights14 : Return "Nachten - 14"
            Case enDefaultValue.Animals : Return "Huisdieren"
            Case enDefaultValue.AnimalsMinus1 : Return "Huisdieren - 1"
            Case enDefaultValue.DefaultObjectSize : Return "Extra m²"
            Case enDefaultValue.korting : Return "Korting"
            Case enDefaultValue.Week : Return "week"
            Case enDefaultValue.Weekend : Return "weekend"
            Case enDefaultValue.Midweek : Return "midweek"
            Case enDefaultValue.RestDagen : Return "restdagen"
            Case enDefaultValue.kortingfixed7 : Return "vaste korting vanaf 7 dagen"
            Case enDefaultValue.Reservationcost : Return "Reserveringkost"
            Case enDefaultValue.ReservationCost1 : Return "kost vanaf 1 dag"
            Case enDefaultValue.ReservationCost2 : Return "kost vanaf 2 dagen"
            Case enDefaultValue.ReservationCost3 : Return "kost vanaf 3 dagen"
            Case enDefaultValue.ReservationCost4 : Return "kost vanaf 4 dagen"
            Case enDefaultValue.Reservationcost5 : Return "kost vanaf 5 dagen"
            Case enDefaultValue.DammageInsurance : Return "Verzekering (Schade)"
            Case enDefaultValue.Object_7 : Return "Object (7n)"
            Case enDefaultValue.Object_7x : Return "Object (<>7n)"
            Case enDefaultValue.earlybooking : Return "vroegboek"
            Case enDefaultValue.earlybookingfixed : Return "vroegboek (vast bedrag)"
            Case enDefaultValue.enKeyQTY : Return "Sleutels"
            Case enDefaultValue.enKeyQTYMinus1 : Return "Sleutels - 1"
            ' Same offset rule as the Default range: enKey3 gives "Sleutel 3" when enKey1 to
            ' enKey5 are consecutive values.
            Case enDefaultValue.enKey1 To enDefaultValue.enKey5 : Return "Sleutel " & (value - enDefaultValue.enKey1 + 1)
            Case enDefaultValue.OneIncluded : Return "1 inbegrepen"
            Case enDefaultValue.enStartAt7 : Return "per beginnende 7 dagen"
            Case enDefaultValue.en60plus : Return "korting 60 +"
            Case enDefaultValue.encusRecur1 : Return "terugkerend 1 jaar"
            Case enDefaultValue.encusRecur2 : Return "terugkerende 2 jaar"
        End Select
        ' A value with no matching case gets a single space, so its cell looks empty.
        Return " "
    End Function

    ' Arrival and departure allowed on every day from dBegin to dEnd, with lMin as minimum stay;
    ' rules already stored for those days are replaced.
    Private Sub CreateARRDEP(ByVal dbconn As ADODB.Connection, ByVal lTariff As Long, ByVal dBegin As Date, ByVal dEnd As Date, Optional ByVal lMin As Integer = 0)
        ' sql gathers one "(?,?,1,1,?,now())" group per day, and values holds the three parameters
        ' of each group in the same order.
        Dim sql As String = ""
        Dim values As New List(Of Object)
        ' Both ends are included: 1 to 3 July gives DateDiff 2, so x runs 0, 1, 2 and three days
        ' are written; if dEnd is before dBegin the loop does not run at all.
        For x As Integer = 0 To DateDiff(DateInterval.Day, dBegin, dEnd)
            If sql.Length > 0 Then sql &= ","
            ' fldarr and flddep are fixed at 1, and fldmin comes last in the column list to match
            ' the third parameter of each group.
            sql &= "(?,?,1,1,?,now())"
            values.AddRange({lTariff, dBegin.AddDays(x).Date, lMin})
        Next
        ' One statement carries every day, e.g. 3 days give 3 groups and 9 parameters; the length
        ' check skips the call when no day was produced.
        If sql.Length > 0 Then JalveRix.RunSql(dbconn, "replace into tbltariffarrdep (fldtariffid,flddate,fldarr,flddep,fldmin,fldupdate)values" & sql & ";", values.ToArray())
    End Sub

    ' On a tariff type: a new tariff of that type. On a tariff: a new period, which may not overlap
    ' the tariff's other periods. On a period: a new price line for a product.
    Private Sub btNew_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btNew.Click
        ' Without a selected node there is nothing to act on, and no connection has been opened
        ' yet.
        If TV1.SelectedNode Is Nothing Then Exit Sub
        Dim dbconn As ADODB.Connection = mysql.open
        Try
            Dim node As TreeNode = TV1.SelectedNode
            ' A root node whose Name gives a tariff type above 0 is treated as a tariff-type node.
            If node.Parent Is Nothing AndAlso GetTarifftype(node.Name) > 0 Then
                Dim frm As New frmInput("Tariefnaam :", "Nieuw tarief")
                ' A cancelled dialog or an empty name adds nothing.
                If frm.ShowDialog(Me) = DialogResult.OK AndAlso frm.Result.Length > 0 Then
                    JalveRix.RunSql(dbconn, "insert into tbltariffnames (fldtariffname,fldtarifftype,fldupdate)values(?,?,now());", frm.Result, CInt(GetTarifftype(node.Name)))
                    ' The new tariff's id is kept in LastNodename before LoadTree rebuilds the
                    ' tree.
                    LastNodename = CStr(mysql.GetInsertID(dbconn, ""))
                    LoadTree(dbconn)
                End If
            ElseIf TypeOf node.Tag Is Tariff Then
                Dim description As String = ""
                ' A product id above 0 means a product was chosen; only then is a line added.
                Dim product As Long = CM.SelectProduct(dbconn, description)
                If product > 0 Then
                    ' The new line exists only in the grid, with price 0 and internet on; nothing
                    ' is written to the database here, only blnChanged is set.
                    vsprices.Rows.Count += 1
                    Dim row As Integer = vsprices.Rows.Count - 1
                    vsprices(row, "productid") = product
                    vsprices(row, "description") = description
                    vsprices(row, "price") = 0
                    vsprices(row, "to") = False
                    vsprices(row, "1n") = False
                    vsprices(row, "default") = SetDefault(enDefaultValue.Default_0)
                    vsprices(row, "tariff") = node.Tag
                    vsprices(row, "internet") = True
                    vsprices(row, "max") = " "
                    vsprices(row, "periode") = CType(node.Tag, Tariff).getBegin & " <-> " & CType(node.Tag, Tariff).getEnd
                    blnChanged = True
                End If
            ElseIf TypeOf node.Tag Is TNAME Then
                Dim lTariff As Long = CType(node.Tag, TNAME).getID
                Dim beginDate As Date = Now.Date, endDate As Date = Now.Date
                If CM.Selectdates(beginDate, endDate) Then
                    ' A period overlaps when it ends on or after the new begin and starts on or
                    ' before the new end, e.g. a new 10–20 July range overlaps 15–25 July and also
                    ' 1–10 July.
                    Dim rs As ADODB.Recordset = JalveRix.RunSql(dbconn, "select fldperiodid from tbltariffperiod where fldtariffid = ? and fldtill >= ? and fldfrom <= ?;", lTariff, beginDate.Date, endDate.Date)
                    ' An overlap is still accepted when the tariff is of Type_Period and ST1(260)
                    ' is True; Or evaluates both sides.
                    Dim free As Boolean = rs.EOF Or (CType(node.Tag, TNAME).gettType = ReservationType.Type_Period And ST1(260))
                    rs.Close()
                    If free Then
                        ' An id of 0 lets the database assign the period id, which is read back so
                        ' LastNodename becomes e.g. "12 _ 345" for tariff 12 and period 345.
                        JalveRix.RunSql(dbconn, "insert into tbltariffperiod (fldperiodid,fldtariffid,fldfrom,fldtill,fldupdate)values(0,?,?,?,now());", lTariff, beginDate.Date, endDate.Date)
                        LastNodename = lTariff & " _ " & mysql.GetInsertID(dbconn, "")
                        ' Each day of the new period gets arrival and departure allowed with a
                        ' minimum stay of 0, the default of lMin.
                        CreateARRDEP(dbconn, lTariff, beginDate, endDate)
                        LoadTree(dbconn)
                    Else
                        MsgBox(IIf(_ML, _TL(2976), "Overschrijdende periode voor dit tarief!"), MsgBoxStyle.Information, IIf(_ML, _TL(17), "Waarschuwing"))
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
        ' The connection is closed after the Try block, so it is closed whether or not an error
        ' was caught, since the Catch does not rethrow.
        mysql.Close(dbconn)
    End Sub

    ' The discount tab: a row above the new-row line, and removing the selected row.
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton1.Click
        ' Rows.Count - 1 is the last row's index, e.g. header, two rows and the new-row line give
        ' Count 4, so the new row is inserted at 3.
        vsdiscount.Rows.Insert(vsdiscount.Rows.Count - 1)
        blnChanged = True
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripButton3.Click
        ' Only rows between the header and the last line can be removed, e.g. with Count 4 just
        ' rows 1 and 2 qualify; And evaluates both tests.
        If vsdiscount.Row > 0 And vsdiscount.Row < vsdiscount.Rows.Count - 1 Then
            vsdiscount.Rows.Remove(vsdiscount.Row)
            blnChanged = True
        End If
    End Sub
End Class
