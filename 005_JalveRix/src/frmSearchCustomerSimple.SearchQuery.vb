' Turns the filled-in search controls of a customer search form into one MySQL SELECT, runs it and
' appends the matching customer contacts to the vsResult grid. SearchResult builds a WHERE string
' from fixed base conditions plus one AND fragment per filled control, gathering reservation and
' partner conditions in separate strings that become IN subqueries. It then wraps the string in
' the SELECT with joins, ordering and an optional limit, logs the SQL through
' CM.UpdateGdprTransactions and reads the recordset into the grid. ComparisonOperator vets the
' operator text typed in the birth-date combo boxes before it is pasted into the SQL.
Partial Public Class frmSearchCustomerSimple
    Inherits System.Windows.Forms.Form


#Region "Search"

    ''' <summary>
    ''' dit is de fase waar eigenlijk gezocht wordt.  Per gegeven veld van vul, hoeft slechts simpel iy en and gecheckt te worden .  
    ''' </summary>
    Public Sub SearchResult()
        ' Declared outside the Try so the Catch block can pass the SQL built so far to the error
        ' handler.
        Dim strWhere As String = ""
        ' Starts as Nothing so the Catch block can tell whether a connection was ever opened
        ' before closing it.
        Dim con As ADODB.Connection = Nothing
        Try
            con = mysql.open
            ' The wait cursor is set only after the connection opens; the Finally block restores
            ' it on every path.
            Me.Cursor = Cursors.WaitCursor

            ' Base conditions that always apply; every later fragment begins with AND, so
            ' fragments can be appended in any order and each one narrows the result further.
            strWhere = " WHERE tblcustomerids.fldcustomerid > 0 AND tblcustomerids.flddeleted = 0 "
            ' A blank type selection yields Nothing, which adds no type filter.
            Dim objType As clsLibrary.lstItem = CType(cbType.SelectedItem, clsLibrary.lstItem)
            If IsNothing(objType) = False Then
                strWhere &= " AND fldtypecustomer = " & objType.GetID & " "
            End If
            If chkFrom.Checked = True Then
                ' The time part is kept, so only customers created at or after the exact picked
                ' moment match.
                strWhere &= "AND tblcustomerids.fldcreatedate >= '" & Format(DateTimePicker1.Value, "yyyy-MM-dd HH:mm:ss") & "' "
            End If
            If chkNOTRefused.Checked = True Then
                strWhere &= "AND tblcustomerids.fldrefused = 0 "
            End If
            If chkRefused.Checked = True Then
                strWhere &= " AND tblcustomerids.fldrefused= 1 "
            End If
            ' Only numeric text filters on the customer ID; any other text in this box is ignored
            ' without a message.
            If IsNumeric(txtCustomerNumber.Text) = True Then
                strWhere &= " AND tblcustomerids.fldcustomerid = " & txtCustomerNumber.Text & " "
            End If
            If txtName.Text.Length > 0 Then
                ' Backslashes are doubled before quotes get a backslash, so the backslash added in
                ' front of a quote is not doubled again. Name and first name match as prefixes
                ' ('x%'), while most other text fields match anywhere ('%x%').
                strWhere &= " AND tblcustomercontacts.fldname LIKE '" & txtName.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If chkChangedcustomers.Checked = True Then strWhere &= " and tblcustomerids.fldmanualchanged <> 0 "
            If txtFirstName.Text.Length > 0 Then
                ' One first-name text matches either of the two first-name columns; the OR is
                ' parenthesised so it stays inside the AND chain.
                strWhere &= " AND (tblcustomercontacts.fldFirstName1 LIKE '" & txtFirstName.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                    "OR tblcustomercontacts.fldFirstName2 LIKE '" & txtFirstName.Text.Replace("\", "\\").Replace("'", "\'") & "%') "
            End If
            If txtAdres.Text.Length > 0 Then
                strWhere &= " AND tblcustomercontacts.fldadress LIKE '%" & txtAdres.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If txtTVA.Text.Length > 0 Then
                strWhere &= " and tblcustomerids.fldtva like '%" & txtTVA.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If txtZipcode.Text.Length > 0 Then
                ' With only the first zip box filled, a substring match is used; with both filled,
                ' a numeric range is used instead.
                If txtzipcode2.Text.Length = 0 Then
                    strWhere &= " AND tblcustomercontacts.fldZipcode LIKE '%" & txtZipcode.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
                Else
                    'Postcodegroup
                    If IsNumeric(txtZipcode.Text) And IsNumeric(txtzipcode2.Text) Then
                        ' Values go in unquoted, so the comparison is numeric: 1000 and 1999 match
                        ' every zip code from 1000 to 1999 inclusive.
                        strWhere &= " and tblcustomercontacts.fldzipcode >= " & txtZipcode.Text & " and " & _
                                    " tblcustomercontacts.fldzipcode <= " & txtzipcode2.Text & " "
                    Else
                        ' On non-numeric input both boxes are cleared and the search continues
                        ' with no zip filter at all.
                        MessageBox.Show("Voor de selectie van postcodegroepen dienen beide postcodes numeric te zijn.", "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        txtZipcode.Text = ""
                        txtzipcode2.Text = ""
                    End If
                End If
            End If
            If txtCity.Text.Length > 0 Then
                strWhere &= " AND tblcustomercontacts.fldCity LIKE '%" & txtCity.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If txtCountry.Text.Length > 0 Then
                ' Country is an exact match on the short name, not a LIKE.
                strWhere &= " AND tblcountry.fldShortname = '" & txtCountry.Text.Replace("\", "\\").Replace("'", "\'") & "' "
            End If
            If txtPhone.Text.Length > 0 Then
                strWhere &= " AND (tblcustomerids.fldPhone1 LIKE '%" & txtPhone.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                    "OR tblcustomerids.fldPhone2 LIKE '%" & txtPhone.Text.Replace("\", "\\").Replace("'", "\'") & "%' ) "
            End If
            If txtFax.Text.Length > 0 Then
                strWhere &= " AND (tblcustomerids.fldFax1 LIKE '%" & txtFax.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                    "OR tblcustomerids.fldfax2 LIKE '%" & txtFax.Text.Replace("\", "\\").Replace("'", "\'") & "%' )"
            End If
            If txtMobile.Text.Length > 0 Then
                strWhere &= " AND (tblcustomerids.fldMobile1 LIKE '%" & txtMobile.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                    "OR tblcustomerids.fldmobile2 LIKE '%" & txtMobile.Text.Replace("\", "\\").Replace("'", "\'") & "%' )"
            End If
            ' The three email options are handled separately: option 0 searches the text in all
            ' three email columns, option 1 requires at least one non-empty email, and option 2
            ' requires all three to be empty.
            If optemail0.Checked = True Then
                If txtEmail.Text.Length > 0 Then
                    strWhere &= " AND (tblcustomerids.fldEmail1 LIKE '%" & txtEmail.Text.Replace("\", "\\").Replace("'", "\'") & "%' " &
                    "OR tblcustomerids.fldEmail2 LIKE '%" & txtEmail.Text.Replace("\", "\\").Replace("'", "\'") & "%' " &
                    "OR tblcustomerids.fldEmail3 LIKE '%" & txtEmail.Text.Replace("\", "\\").Replace("'", "\'") & "%' )"
                End If
            End If
            If optemail1.Checked = True Then
                strWhere &= " AND (tblcustomerids.fldemail1 <> '' OR tblcustomerids.fldemail2 <> '' OR tblcustomerids.fldemail3 <> '') "
            End If
            If optemail2.Checked = True Then
                strWhere &= " AND tblcustomerids.fldemail1 = '' AND tblcustomerids.fldemail2 = '' AND tblcustomerids.fldemail3 = '' "
            End If
            If cboLanguage.SelectedIndex > -1 Then
                ' The filter uses the combo's position, not an item ID, so the order of the
                ' language list must match the stored language values.
                strWhere &= " AND tblcustomerids.fldLanguage = " & cboLanguage.SelectedIndex & " "
            End If
            If cboSearchDate1.Text.Trim <> "" Then
                ' The operator text from the combo is checked by ComparisonOperator and then
                ' placed between the column and the quoted date, e.g. ">=" gives fldBirthDate
                ' >='yyyy-MM-dd'.
                strWhere = strWhere & " AND tblcustomercontacts.fldBirthDate " & ComparisonOperator(cboSearchDate1.Text) & "'" & Format(dtBirth1.Value, "yyyy-MM-dd") & "' "
                ' The second bound is only read when the first is set; ">=" on one date and "<="
                ' on another yields a closed birth-date range.
                If cboSearchDate2.Text.Trim <> "" Then
                    strWhere = strWhere & " AND tblcustomercontacts.fldBirthDate " & ComparisonOperator(cboSearchDate2.Text) & "'" & Format(dtBirth2.Value, "yyyy-MM-dd") & "' "
                End If
            End If
            If txtBirthPlace.Text.Length > 0 Then
                strWhere &= " AND tblcustomercontacts.fldBirthPlace LIKE '%" & txtBirthPlace.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If txtCarPlate.Text.Length > 0 Then
                strWhere &= " AND (tblcustomerids.fldCarid1 LIKE '%" & txtCarPlate.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                            "OR tblcustomerids.fldcarid2 LIKE '%" & txtCarPlate.Text.Replace("\", "\\").Replace("'", "\'") & "%' " & _
                            "OR tblcustomerids.fldcarid3 LIKE '%" & txtCarPlate.Text.Replace("\", "\\").Replace("'", "\'") & "%' )"
            End If
            If txtIDCard.Text.Length > 0 Then
                strWhere &= " AND tblcustomercontacts.fldIDCArd LIKE '%" & txtIDCard.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If cboReclame.SelectedIndex > -1 Then
                Dim objItem As clsLibrary.lstItem = CType(cboReclame.SelectedItem, clsLibrary.lstItem)
                strWhere &= " AND tblcustomerids.fldReclame = " & objItem.GetID & " "
            End If
            If optMailing1.Checked = True Then
                strWhere &= " AND tblcustomerids.fldMailing = 1 "
            End If
            If optMailing2.Checked = True Then
                strWhere &= " AND tblcustomerids.fldMailing = 0 "
            End If
            If chkCompleteAdress.Checked = True Then
                strWhere &= " AND tblcustomercontacts.fldAdress <> '' " & _
                            "AND tblcustomercontacts.fldZipCode <> '' " & _
                            "AND tblcustomercontacts.fldCity <> '' "
            End If
            ' zoeken op vereniging of PERSONEN 
            If chkSociety.Checked = True Then
                ' Adds a fixed customer-type value of 2, on top of any type chosen in cbType.
                strWhere &= " AND tblcustomerids.fldtypecustomer = " & 2 & " "
            End If
            '
            ' zoeken op extra persons.
            '
            Dim strPartners As String = ""
            ' Partner conditions are gathered separately because they must hold on the contact row
            ' with index 1, not on the joined contact of the main query.
            If txtPartnerName.Text.Length > 0 Then
                strPartners &= " AND tblcustomercontacts.fldName LIKE '%" & txtPartnerName.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If txtPartnerFirstName.Text.Length > 0 Then
                strPartners &= " AND tblcustomercontacts.fldFirstname1 LIKE '%" & txtPartnerFirstName.Text.Replace("\", "\\").Replace("'", "\'") & "%' "
            End If
            If strPartners.Length > 0 Then
                ' Both partner conditions sit in the same subquery, so one index-1 contact must
                ' match name and first name together.
                strWhere &= " AND tblcustomerids.fldCustomerID IN ( SELECT tblcustomercontacts.fldCustomerID FROM tblcustomercontacts WHERE tblcustomercontacts.fldIndex = 1 " & strPartners & " ) "
            End If
            ' The filter applies only when the lower age is strictly below the upper age; equal or
            ' reversed ages skip it silently.
            If chkAgeExtraPersons.Checked = True And nmAge1.Value < nmAge2.Value Then
                ' The upper age gives the earliest birth date: with ages 20 and 30 and today D,
                ' birth dates from D minus 30 years up to D minus 20 years match, checked on
                ' contacts with index above 1.
                Dim dtAgemax1 As DateTime = Now.Date.AddYears(CInt(nmAge2.Value * -1))
                Dim dTAgemin1 As DateTime = Now.Date.AddYears(CInt(nmAge1.Value * -1))
                strWhere &= "and tblcustomerids.fldcustomerid in (select tblcustomercontacts.fldcustomerid from tblcustomercontacts where tblcustomercontacts.fldindex > 1 and fldbirthdate >= '" & Format(dtAgemax1, "yyyy-MM-dd") & "' and fldbirthdate <= '" & Format(dTAgemin1, "yyyy-MM-dd") & "')"
            End If
            If chkanniversary.Checked = True Then
                ' Matches birthday day and month whatever the year, on the contact row joined in
                ' the main query.
                strWhere &= " AND month(tblcustomercontacts.fldbirthdate) = " & dtAnniversary.Value.Month & " AND day(tblcustomercontacts.fldbirthdate) = " & dtAnniversary.Value.Day & " "
            End If
            Dim strBetweenCriteriaSQL As String = ""
            ' Each selected criterion adds an OR on fldlinkedid, so a customer linked to any one
            ' of the selected criteria matches.
            For Each itm As clsLibrary.lstItem In lstCriteria.SelectedItems
                If strBetweenCriteriaSQL.Length = 0 Then
                    strBetweenCriteriaSQL = " SELECT tblcustomerlinked.fldcustomerid from tblcustomerlinked where fldlinkedid = " & itm.GetID & " "
                Else
                    strBetweenCriteriaSQL = strBetweenCriteriaSQL & " OR fldlinkedid = " & itm.GetID & " "
                End If
            Next
            If strBetweenCriteriaSQL.Length > 0 Then
                ' GROUP BY collapses a customer linked to several selected criteria into one ID
                ' inside the IN list.
                strWhere = strWhere & " AND tblcustomerids.fldcustomerid IN (" & strBetweenCriteriaSQL & " GROUP by tblcustomerlinked.fldcustomerid) "
            End If

            ' Zoeken op reservation criteria 
            Dim strReservationCrirteria As String = ""
            If cboReservationtype.SelectedIndex > -1 Then
                Dim objResType As clsLibrary.lstItem = CType(cboReservationtype.SelectedItem, clsLibrary.lstItem)
                ' An item whose ID is 255 adds no type condition.
                If objResType.GetID <> 255 Then
                    strReservationCrirteria &= " AND tblreservation.fldtype = " & objResType.GetID & " "
                End If
            End If
            If cboReservationState.SelectedIndex > -1 Then
                Dim objstateType As clsLibrary.lstItem = CType(cboReservationState.SelectedItem, clsLibrary.lstItem)
                ' An item whose ID is 253 adds no status condition.
                If objstateType.GetID <> 253 Then
                    strReservationCrirteria &= " AND tblreservation.fldStatus = " & objstateType.GetID & " "
                End If
            End If
            If chkSearchreservation.Checked = True Then
                strReservationCrirteria &= " AND tblreservation.fldBegindate >= '" & Format(dtResStart.Value, "yyyy-MM-dd") & "' AND fldBegindate <= '" & Format(dtResEnd.Value, "yyyy-MM-dd") & "' "
            End If
            If chkreservationon.Checked = True Then
                ' Matches reservations that span the chosen day: begin on or before it and end on
                ' or after it.
                strReservationCrirteria &= " And tblreservation.fldbegindate <= '" & Format(dtReservationON.Value, "yyyy-MM-dd") & "' AND fldenddate >= '" & Format(dtReservationON.Value, "yyyy-MM-dd") & "' "
            End If
            If chkReservationCreatedON.Checked = True Then
                ' The radio buttons pick the comparison against the creation date in this order:
                ' equal, before, on or before, after, on or after; with none checked, no condition
                ' is added.
                If rbReservationCreation1.Checked = True Then
                    strReservationCrirteria &= " and tblreservation.fldmakedate = '" & Format(dtReservationCreatetiondate.Value, "yyyy-MM-dd") & "' "
                Else
                    If rbReservationCreation2.Checked = True Then
                        strReservationCrirteria &= " and tblreservation.fldmakedate < '" & Format(dtReservationCreatetiondate.Value, "yyyy-MM-dd") & "' "
                    Else
                        If rbReservationCreation3.Checked = True Then
                            strReservationCrirteria &= " and tblreservation.fldmakedate <= '" & Format(dtReservationCreatetiondate.Value, "yyyy-MM-dd") & "' "
                        Else
                            If rbReservationCreation4.Checked = True Then
                                strReservationCrirteria &= " and tblreservation.fldmakedate > '" & Format(dtReservationCreatetiondate.Value, "yyyy-MM-dd") & "' "
                            Else
                                If rbReservationCreation5.Checked = True Then
                                    strReservationCrirteria &= " and tblreservation.fldmakedate >= '" & Format(dtReservationCreatetiondate.Value, "yyyy-MM-dd") & "' "
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            If chkReservationLater.Checked = True Then
                strReservationCrirteria &= " and tblreservation.fldbegindate >= '" & Format(dtReservationLater.Value, "yyyy-MM-dd") & "' "
            End If
            If chkReservationNumber.Checked = True And txtReservationnumber.Text.Length > 0 Then
                ' Text is read as number or as year,number: "15" gives the current year and number
                ' 15; two parts use the first as year and the second as number. A non-numeric part
                ' keeps its default (current year, number 1), and parts after the second are
                ' ignored.
                Dim strNum() As String = Split(txtReservationnumber.Text, ",")
                Dim intjaar As Integer = Now.Year
                Dim intnummer As Integer = 1
                If strNum.Length = 1 Then
                    If IsNumeric(strNum(0)) = True Then
                        intnummer = CInt(strNum(0))
                    End If
                Else
                    If IsNumeric(strNum(0)) = True Then
                        intjaar = CInt(strNum(0))
                    End If
                    If IsNumeric(strNum(1)) = True Then
                        intnummer = CInt(strNum(1))
                    End If
                End If
                ' Every comparison choice also fixes the year, so the number range never crosses
                ' into another year.
                If rbReservationNumber1.Checked = True Then
                    strReservationCrirteria &= " and tblreservation.fldyear = " & intjaar & " and tblreservation.fldresnr = " & intnummer & " "
                Else
                    If rbReservationNumber2.Checked = True Then
                        strReservationCrirteria &= " and tblreservation.fldyear = " & intjaar & " and tblreservation.fldresnr < " & intnummer & " "
                    Else
                        If rbReservationNumber3.Checked = True Then
                            strReservationCrirteria &= " and tblreservation.fldyear = " & intjaar & " and tblreservation.fldresnr <= " & intnummer & " "
                        Else
                            If rbReservationNumber4.Checked = True Then
                                strReservationCrirteria &= " and tblreservation.fldyear = " & intjaar & " and tblreservation.fldresnr > " & intnummer & " "
                            Else
                                If rbReservationNumber5.Checked = True Then
                                    strReservationCrirteria &= " and tblreservation.fldyear = " & intjaar & " and tblreservation.fldresnr >= " & intnummer & " "
                                End If
                            End If
                        End If
                    End If
                End If
            End If
            If cboSection.SelectedIndex > -1 Then
                Dim objItem As clsLibrary.lstItem = CType(cboSection.SelectedItem, clsLibrary.lstItem)
                ' Keeps reservations that have at least one object in the selected section.
                strReservationCrirteria &= " AND fldReservationID IN ( SELECT fldReservationID FROM tblreservationobjects LEFT JOIN tblobjects ON tblreservationobjects.fldObjectID = tblobjects.fldObjectID " & _
                                            " WHERE fldSection = " & objItem.GetID & ") "
            End If
            ' Only entries from the third position onward add a tariff condition.
            If cboTarifName.SelectedIndex > 1 Then
                Dim objTarif As clsLibrary.lstItem = CType(cboTarifName.SelectedItem, clsLibrary.lstItem)
                strReservationCrirteria &= " AND fldTariffid = " & objTarif.GetID & " "
            End If
            If strReservationCrirteria.Length > 0 Then
                ' The subquery is tied to the outer customer row and to non-deleted reservations,
                ' so all reservation conditions must hold together on one reservation of that
                ' customer.
                strWhere = strWhere & " AND tblcustomerids.fldcustomerid IN (SELECT tblreservation.fldcustomer as fldcustomerid from tblreservation where tblreservation.flddeleted = 0 and tblcustomerids.fldcustomerid = tblreservation.fldcustomer " & strReservationCrirteria & ")"
            End If
            If chkInvoice.Checked = True Then
                ' Customers with at least one invoice dated inside the range, both ends included.
                strWhere = strWhere & " AND tblcustomerids.fldcustomerid IN (SELECT tblinvoice.fldcustomerid FROM tblinvoice where fldinvoicedate >= '" & Format(dtInvoiceStart.Value, "yyyy-MM-dd") & "' and fldinvoicedate <= '" & Format(dtInvoiceStop.Value, "yyyy-MM-dd") & "' )"
            End If
            If txtAccountnumber.Text.Length > 0 Then
                ' Account number, policy number and insurer are exact matches; the insurer uses
                ' the combo text rather than an item ID.
                strWhere = strWhere & " AND tblcustomerids.fldcustomerid IN (SELECT tblcustomeraccountnumbers.fldcustomerid from tblcustomeraccountnumbers where fldaccountnumber = '" & txtAccountnumber.Text.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            If txtPolis.Text.Length > 0 Then
                strWhere = strWhere & " and tblcustomerids.fldcustomerid in (" & _
                            "select tblassurance.fldcustomerid from tblassurance where fldpolis = '" & txtPolis.Text.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            If cbAssurance.SelectedIndex > -1 Then
                strWhere = strWhere & " and tblcustomerids.fldcustomerid in (" & _
                            "select tblassurance.fldcustomerid from tblassurance where fldvendor = '" & cbAssurance.Text.Replace("\", "\\").Replace("'", "\'") & "')"
            End If
            If IsNumeric(txtInvoiceTotal.Text) = True Then
                Dim strjaar As String = Now.Year
                If cboInvoiceYear.Text.Length > 0 Then
                    ' Non-numeric year text makes CInt throw, which lands in the Catch block and
                    ' aborts the search.
                    strjaar = CInt(cboInvoiceYear.Text).ToString()
                End If
                ' Matches when any single invoice of that year has a detail total above the
                ' amount: details of 2×3×10 and 1×1×5 sum to 65, which passes a limit of 50.
                strWhere &= " AND tblcustomerids.fldcustomerid IN ( SELECT tblinvoice.fldcustomerid FROM tblinvoice where fldinvoiceyear = " & strjaar & " AND (select SUM(fldqty*fldnights*fldprice) FROM tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) > " & Str(txtInvoiceTotal.Text) & ") "
            End If
            If Productid <> 0 Then
                ' The three product tests (invoice detail, ticket detail of a live reservation,
                ' reservation product) are joined by OR inside one pair of parentheses so that
                ' together they form a single AND term.
                strWhere = strWhere & " AND (tblcustomerids.fldcustomerid IN ( SELECT tblinvoice.fldcustomerid from tblinvoice left join tblinvoicedetail on tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid WHERE tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid AND tblinvoicedetail.fldproductid = " & Productid & ") "
                strWhere = strWhere & " OR tblcustomerids.fldcustomerid IN ( SELECT tblreservation.fldcustomer as fldcustomerid from tblreservation left join tblticket on tblreservation.fldreservationid = tblticket.fldreservationid LEFt JOIN tblticketdetail on tblticketdetail.fldticketid = tblticket.fldticketid where tblreservation.flddeleted = 0 and tblreservation.fldcustomer = tblcustomerids.fldcustomerid AND tblticketdetail.fldproductid = " & Productid & ") "
                strWhere = strWhere & " OR tblcustomerids.fldcustomerid IN ( SELECT tblreservation.fldcustomer as fldcustomerid from tblreservation LEFT JOIN tblreservationproducts ON tblreservation.fldreservationid = tblreservationproducts.fldreservationid where tblreservation.flddeleted = 0 and tblreservation.fldcustomer = tblcustomerids.fldcustomerid AND tblreservationproducts.fldproductid = " & Productid & "))"
            End If
            Dim strContacts As String = ""
            If chkCustomerAccount.Checked = True Then
                ' If a customer has no payment rows with invoice ID 0, SUM returns NULL, the
                ' comparison is not true, and the customer is excluded.
                strWhere &= "AND (select sum(fldsum) from tblinvoicepayment where fldinvoiceid = 0 and tblinvoicepayment.fldcustomerid = tblcustomerids.fldcustomerid) <> 0"
            End If
            If chkOpenInvoice.Checked = True Then
                ' This writes to the database before searching: any unpaid invoice whose detail
                ' total minus payments is zero or less is marked paid. An invoice with no payments
                ' gives a NULL difference and stays unpaid.
                con.Execute("update tblinvoice set fldpayed = 1 where fldpayed = 0 and ((select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) - (select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) <= 0) ;")
                strWhere &= " AND tblcustomerids.fldcustomerid in ( select tblinvoice.fldcustomerid from tblinvoice where tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid and tblinvoice.fldpayed = 0)"
            End If
            If chkReservationproducts.Checked = True Then
                strWhere &= " AND tblcustomerids.fldcustomerid IN ( SELECT tblreservation.fldcustomer from tblreservation where tblreservation.flddeleted = 0 AND tblreservation.fldcustomer = tblcustomerids.fldcustomerid AND tblreservation.fldreservationid IN (select fldreservationid from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid))"
            End If

            If chkExtraPersons.Checked = False Then
                ' The condition goes into the join's ON clause, not the WHERE, so a customer
                ' without a contact at index 0 still yields a row with NULL contact columns; such
                ' rows are dropped later when fldindex is NULL.
                strContacts = "and tblcustomercontacts.fldindex = 0"
            End If

            ' From here strWhere holds the complete SELECT statement rather than just the WHERE
            ' part.
            strWhere = " SELECT tblcustomerids.fldcustomerid,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldindex, tblcountry.fldshortname FROM tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid " & strContacts & " LEFT JOIN tblcountry on tblcustomerids.fldcountry = tblcountry.fldcountry " & strWhere & " ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress "

            If txtLimit.Text.Length > 0 Then
                ' CLng rounds, so "12.6" becomes limit 13; non-numeric text throws into the Catch
                ' block. A value of 0 is replaced by 1000.
                Dim limit As String = CLng(txtLimit.Text).ToString()
                If CDbl(txtLimit.Text) = 0 Then limit = "1000"
                strWhere &= " limit " & limit & ";"
            End If

            If strWhere.Length > 0 Then
                ' The full SQL text is logged with the current user before the query runs.
                CM.UpdateGdprTransactions(con, clGlobal.CurrentUsername, 0, "Zoeken", "Opzoeken klanten", "", "GEEN", "", "", "SQL : " & strWhere)
                ' Redraw is switched off during filling and switched back on in the Finally block,
                ' even after an error.
                vsResult.Redraw = False
                Dim rec As New ADODB.Recordset
                rec.Open(strWhere, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                ' The grid is not cleared, so results are appended to rows already shown; intPrev
                ' marks the existing rows that are checked for duplicates.
                Dim intPrev As Integer = vsResult.Rows.Count
                Dim introw As Integer = intPrev
                Dim intDeleted As Integer = 0
                vsResult.Rows.Count += rec.RecordCount
                Do While rec.EOF = False
                    ' Rows without a contact (NULL fldindex) are counted as removed and not shown.
                    If IsDBNull(rec.Fields("fldindex").Value) = False Then
                        Dim bolFound As Boolean = True
                        Dim r As Integer = 0
                        Dim lngCustomerid As Long = CLng(rec.Fields("fldcustomerid").Value)
                        ' A row is skipped when an earlier row (starting at row 1) already holds
                        ' the same customer ID and contact index; only rows present before this
                        ' search are compared.
                        For r = 1 To intPrev
                            If vsResult(r, 0) = lngCustomerid Then
                                If vsResult(r, "index") = rec.Fields("fldindex").Value Then
                                    bolFound = False
                                    Exit For
                                End If
                            End If
                        Next
                        If bolFound = True Then
                            vsResult(introw, 0) = rec.Fields("fldcustomerid").Value
                            vsResult(introw, 1) = rec.Fields("fldname").Value
                            vsResult(introw, 2) = rec.Fields("fldfirstname1").Value
                            vsResult(introw, 3) = rec.Fields("fldadress").Value
                            vsResult(introw, 4) = rec.Fields("fldzipcode").Value
                            vsResult(introw, 5) = rec.Fields("fldcity").Value
                            vsResult(introw, 6) = rec.Fields("fldshortname").Value
                            vsResult(introw, 7) = rec.Fields("fldindex").Value
                            ' Contacts with an index above 0 get the custom style so they stand
                            ' apart from main contacts.
                            If rec.Fields("fldindex").Value > 0 Then
                                vsResult.Rows(introw).Style = vsResult.Styles("customstyle1")
                            End If
                            introw += 1
                        Else
                            intDeleted += 1
                        End If
                    Else
                        intDeleted += 1
                    End If
                    rec.MoveNext()
                Loop
                rec.Close()
                ' Rows were reserved up front for the whole recordset; the skipped duplicates and
                ' rows without a contact are removed here.
                vsResult.Rows.Count -= intDeleted
                vsResult.AutoSizeCols()
                ' One is subtracted for the header row at index 0.
                txtFound.Text = vsResult.Rows.Count - 1
            End If
            mysql.Close(con)
        Catch ex As Exception
            ' Closes the connection only if it was opened and is still open, then reports the
            ' message with the SQL built so far.
            If con IsNot Nothing AndAlso con.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(con)
            mysql.Errorhandler(ex.Message, ex.ToString, True, strWhere)
        Finally
            vsResult.Redraw = True
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' Returns the trimmed text after checking that every character is one of &lt;, &gt;, = or !;
    ''' "&lt;=" passes, while "&lt; =" throws because the inner space is kept. The exception is
    ''' caught by SearchResult's Catch block, which stops the search.
    ''' </summary>
    Private Function ComparisonOperator(ByVal strOperator As String) As String
        Dim strValue As String = strOperator.Trim
        For Each c As Char In strValue
            If "<>=!".IndexOf(c) < 0 Then
                Throw New ArgumentException("Ongeldige vergelijking: " & strValue)
            End If
        Next
        Return strValue
    End Function

#End Region


End Class
