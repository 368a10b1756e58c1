' Builds a reservation filter from the user's choices and stores it as SQL text in the public
' Result field: a WHERE clause, extra AND conditions and an ORDER BY. On load, the checklists are
' filled from the database, from shared collections in clGlobal and from clCommon helpers. The OK
' handler then reads the checked items back by their GetID values. A product picked with
' btSelectProduct is kept in the product field until OK is pressed, so the product filter depends
' on that button having been used first.
Imports ADODB
Public Class frmSelectReservation
    Private mysql As New clMySQL
    ''' <summary>
    ''' Holds the finished SQL fragment. It is rebuilt from scratch on each OK click, because the
    ''' first matching date option assigns it rather than appending.
    ''' </summary>
    Public Result As String = ""
    ''' <summary>
    ''' Product ID chosen through btSelectProduct. Zero means no product filter is added.
    ''' </summary>
    Private product As Long = 0
    Private CM As New clCommon

    Private Sub translate()
        Try
            ' Labels are replaced by translated texts only when _ML is set; otherwise the designer
            ' texts stay.
            If _ML = True Then
                Me.Text = _TL(1817)
                rbBegin.Text = _TL(1818)
                rbEnddate.Text = _TL(1819)
                rbCheck.Text = _TL(1820)
                rbBetween.Text = _TL(1821)
                rbIn.Text = _TL(1822)
                Label1.Text = _TL(1823)
                Label3.Text = _TL(1824)
                Label4.Text = _TL(1825)
                Label5.Text = _TL(1826)
                Label6.Text = _TL(1827)
                Label7.Text = _TL(1828)
                Label8.Text = _TL(1829)
                chkGroup.Text = _TL(1830)
                chkDeleted.Text = _TL(1831)
                chkGuarantee.Text = _TL(1832)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub frmSelectReservation_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim cn As ADODB.Connection = Nothing
        Try
            translate()

            ' The date range defaults to the whole current year, from 1 January to 31 December.
            dtFrom.Value = DateSerial(Now.Year, 1, 1)
            dtTill.Value = DateSerial(Now.Year, 12, 31)

            CM.InsertReservationType(lstType)
            CM.InsertReservationStatus(lstStatus)

            ' The connection is closed in Finally, so it is released even when a query or list
            ' fill throws.
            cn = mysql.open("", "", "", "", True)
            Dim oRs As New ADODB.Recordset

            oRs.Open(" SELECT fldtariffid,fldtariffname from tbltariffnames where flddeleted = 0;", cn, 0, 1)
            While oRs.EOF = False
                ' Each list item pairs a database ID with its display text. The OK handler later
                ' uses that ID through GetID.
                lstTariff.Items.Add(New clsLibrary.lstItem(oRs.Fields("fldtariffid").Value, oRs.Fields("fldtariffname").Value))
                oRs.MoveNext()
            End While
            oRs.Close()

            oRs = New ADODB.Recordset
            oRs.Open(" SELECT tblcustomerids.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1))as name from tblcustomerids LEFt JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid WHERE fldtypecustomer = " & clGlobal.enCustomerType.Touroperator & " AND tblcustomerids.flddeleted = 0;", cn, 0, 1)
            While oRs.EOF = False
                ' Appending "" turns a database null name into an empty string.
                lstTO.Items.Add(New clsLibrary.lstItem(oRs.Fields("fldcustomerid").Value, oRs.Fields("name").Value & ""))
                oRs.MoveNext()
            End While
            oRs.Close()

            For Each o As clsLibrary.lstItem In clGlobal.oCriteria
                lstCriteria.Items.Add(o)
            Next

            For Each o As clsLibrary.lstItem In clGlobal.Sections
                lstSections.Items.Add(o)
            Next

            ' The guarantee filter is only offered when the warranty setting is on.
            chkGuarantee.Visible = ST1(S1.WarrantyInUse)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
        ' This loop sits outside the Try, so the customer criteria list is filled even if loading
        ' from the database failed.
        For Each o As clsLibrary.lstItem In clGlobal.cCriteria
            lstcustomer.Items.Add(o)
        Next
    End Sub

    Private Sub btSelectDates_Click(sender As Object, e As EventArgs) Handles btSelectDates.Click
        Dim d1 As DateTime = dtFrom.Value
        Dim d2 As DateTime = dtTill.Value
        ' If the date selection is cancelled, the pickers keep their current values.
        If Not CM.Selectdates(d1, d2) Then
            Return
        End If
        ' The chosen dates are clamped to the pickers' MinDate and MaxDate, because a
        ' DateTimePicker throws when given a value outside its range.
        If d1 >= dtFrom.MinDate Then
            dtFrom.Value = d1
        Else
            dtFrom.Value = dtFrom.MinDate
        End If
        If d2 <= dtTill.MaxDate Then
            dtTill.Value = d2
        Else
            dtTill.Value = dtTill.MaxDate
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btOK.Click
        ' Only the first checked option in this chain sets the WHERE clause. Dates are written as
        ' yyyy-MM-dd strings, so 31 Dec 2020 becomes '2020-12-31'.
        If rbBegin.Checked = True Then
            Result = " WHERE tblreservation.fldbegindate >='" & Format(dtFrom.Value, "yyyy-MM-dd") & "' AND tblreservation.fldbegindate <= '" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbEnddate.Checked = True Then
            Result = " WHERE tblreservation.fldenddate >='" & Format(dtFrom.Value, "yyyy-MM-dd") & "' AND tblreservation.fldenddate <= '" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbCheck.Checked = True Then
            Result = " WHERE tblreservation.fldcheckdate >='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldcheckdate <='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbBetween.Checked = True Then
            ' Finds reservations that lie completely inside the range: they begin on or after From
            ' and end on or before Till.
            Result = " WHERE tblreservation.fldbegindate >='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldenddate <='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbBT1.Checked = True Then
            Result = " WHERE tblreservation.fldpaydate1 >='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldpaydate1 <='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbBT2.Checked = True Then
            Result = " WHERE tblreservation.fldpaydate2 >='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldpaydate2 <='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbcreate.Checked = True Then
            Result = " WHERE tblreservation.fldmakedate >='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldmakedate <='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        ElseIf rbIn.Checked = True Then
            ' The opposite of the option above: it finds reservations that begin on or before From
            ' and end on or after Till, so the stay covers the whole range.
            Result = " WHERE tblreservation.fldbegindate <='" & Format(dtFrom.Value, "yyyy-MM-dd") & " ' AND tblreservation.fldenddate >='" & Format(dtTill.Value, "yyyy-MM-dd") & "' "
        End If

        ' Deleted reservations are excluded unless the user asks to include them.
        If chkDeleted.Checked = False Then
            Result &= " AND tblreservation.flddeleted = 0 "
        End If

        Result &= " AND tblreservation.fldcustomer <> 0 "

        If chkGroup.Checked = True Then
            ' A reservation counts as a group when it has more than one linked object row.
            Result &= " AND (select COUNT(*) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid) > 1 "
        End If

        If chkGuarantee.Checked = True Then
            ' Keeps reservations whose not-yet-validated guarantees add up to a non-zero amount.
            Result &= " AND (select sum(fldqty*fldprice) from tblguarantees where tblguarantees.fldreservationid = tblreservation.fldreservationid AND fldvalidated = 0) <> 0 "
        End If

        If chkCalculation.Checked = True Then
            Result &= " and (select sum(fldqty*fldsum*fldnights) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid) <> 0 "
            Result &= " and fldreservationid in (select fldreservationid from tblreservationproducts)"
        End If

        If rbInvoiceYes.Checked = True Then
            Result &= " and fldreservationid in (select fldreservationid from tblinvoice) "
        End If
        If rbInvoiceNo.Checked = True Then
            Result &= " and fldreservationid not in (select fldreservationid from tblinvoice) "
        End If

        Dim result1 As String = ""
        ' Checked types are joined with OR inside one bracket. For example, IDs 1 and 3 give " AND
        ' (tblreservation.fldtype = 1 OR tblreservation.fldtype = 3)". If nothing is checked, no
        ' condition is added. The status, tariff, tour operator, section and customer lists below
        ' follow the same pattern.
        For Each oTypes As clsLibrary.lstItem In lstType.CheckedItems
            If result1.Length > 0 Then result1 &= " OR "
            result1 &= "tblreservation.fldtype = " & oTypes.GetID
        Next
        If result1.Length > 0 Then Result &= " AND (" & result1 & ")"

        Dim result2 As String = ""
        For Each oStatus As clsLibrary.lstItem In lstStatus.CheckedItems
            If result2.Length > 0 Then result2 &= " OR "
            result2 &= "tblreservation.fldstatus = " & oStatus.GetID
        Next
        If result2.Length > 0 Then Result &= " AND (" & result2 & ")"

        Dim result3 As String = ""
        For Each oTarifs As clsLibrary.lstItem In lstTariff.CheckedItems
            If result3.Length > 0 Then result3 = result3 & " OR "
            result3 &= "tblreservation.fldtariffid = " & oTarifs.GetID
        Next
        ' VB names are case-insensitive, so result here is the same field as Result.
        If result3.Length > 0 Then result = result & " AND (" & result3 & ")"

        Dim result4 As String = ""
        For Each oTO As clsLibrary.lstItem In lstTO.CheckedItems
            If result4.Length > 0 Then result4 = result4 & " OR "
            result4 &= "tblreservation.fldtoid = " & oTO.GetID
        Next
        If result4.Length > 0 Then result = result & " AND (" & result4 & ")"

        ' Unlike the other lists, each checked criterion adds its own AND condition. A reservation
        ' must therefore match every checked criterion, not just one of them.
        For Each opr As clsLibrary.lstItem In lstCriteria.CheckedItems
            Result &= " AND fldreservationid  IN (SELECT fldreservationid FROM tblobjectlinked LEFT JOIN tblreservationobjects ON tblobjectlinked.fldobjectid = tblreservationobjects.fldobjectid where fldlinkedid = " & opr.GetID & ")"
        Next

        Dim result5 As String = ""
        For Each ogr As clsLibrary.lstItem In lstSections.CheckedItems
            If result5.Length > 0 Then result5 &= " OR "
            result5 &= " fldreservationid in (select fldreservationid from tblreservationobjects where fldsectionid = " & ogr.GetID & " )"
        Next
        If result5.Length > 0 Then
            Result &= " AND (" & result5 & ") "
        End If
        Dim result6 As String = ""
        For Each co As clsLibrary.lstItem In lstcustomer.CheckedItems
            If result6.Length > 0 Then result6 &= " OR "
            result6 &= " tblreservation.fldcustomer in  (select fldcustomerid from tblcustomerlinked where fldlinkedid = " & co.GetID & ") "
        Next
        If result6.Length > 0 Then
            Result &= " AND ( " & result6 & ") "
        End If

        ' A filter is added only after btSelectProduct has set a non-zero product. Only product
        ' lines with a non-zero quantity match.
        If product <> 0 Then
            Result &= " and fldreservationid in (select fldreservationid from tblreservationproducts where fldproductid = " & product & " and fldqty <> 0)"
        End If

        If chkBT1NotOK.Checked = True Then
            ' Keeps reservations whose first payment date has passed and whose non-zero pay term
            ' is larger than the sum of payments received so far. No payments counts as 0 through
            ' ifnull.
            Result &= "  and fldpaydate1 < curdate() and fldpayterm <> 0 and fldpayterm > (select ifnull(sum(fldsum),0) from tblinvoicepayment where fldreservationid = tblreservation.fldreservationid)"
        End If
        If chkBT2NotOK.Checked = True Then
            ' Keeps reservations whose second payment date has passed and whose product total is
            ' at least the amount paid so far.
            Result &= " and fldpaydate2 < curdate() and (select sum(fldqty*fldsum*fldnights) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid)>=(select ifnull(sum(fldsum),0) from tblinvoicepayment where fldreservationid = tblreservation.fldreservationid)"
        End If
        Result &= " ORDER BY tblreservation.fldyear,tblreservation.fldresnr;"
        ' Setting DialogResult closes a modal form. Result keeps the text built above.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ToolStripButton2_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        ' Result is left unchanged on cancel.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btSelectProduct_Click(sender As Object, e As EventArgs) Handles btSelectProduct.Click
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            ' If the product lookup throws, the product is reset to 0 and the text box is cleared,
            ' so no product filter is applied.
            product = CM.SelectProduct(cn, txtproductincalculation.Text, clGlobal.enTypeProduct.Normal)
        Catch ex As Exception
            product = 0
            txtproductincalculation.Clear()
        Finally
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        For i As Integer = 0 To lstStatus.Items.Count - 1
            Dim tmp As clsLibrary.lstItem = lstStatus.Items(i)
            ' Checks every status except the one whose ID is 6. Statuses that are already checked
            ' stay checked.
            If tmp.GetID <> 6 Then
                lstStatus.SetItemChecked(i, True)
            End If
        Next
    End Sub

    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        ' Clicking this label unchecks all statuses.
        For i As Integer = 0 To lstStatus.Items.Count - 1
            lstStatus.SetItemChecked(i, False)
        Next
    End Sub
End Class
