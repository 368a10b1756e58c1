' Lists reservations with their customer, object and invoice figures in the rows of "vs", from one
' SQL SELECT that Makesql builds and a caller completes with its own WHERE tail: btSearch takes it
' from frmSelectReservation, btOpen from the chosen reservation ids, ExternalQuery from its
' caller, and GetChangedReservations from a change-date range and sections. Each load opens an
' ADODB connection, passes the finished SQL to FillList, and closes the connection afterwards;
' FillList writes one row per record, the money totals and the form title. Typelist must be set
' before the first activation, because it decides which toolbar buttons show and whether the
' changed-reservation list loads at once. dtFrom, dtTill and SelectedSections are state shared by
' the date and section buttons, which change them and then reload. The other buttons act on the
' current or selected rows through the lstItem values that FillList stores in the "reservation"
' and "customer" columns.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports ADODB
Public Class frmlistingReservation
    ''' <summary>
    ''' Read once in the first Activated call and again in FillList's Finally to pick the title, so
    ''' a caller must set it before showing the form.
    ''' </summary>
    Public Typelist As enTypeList = enTypeList.freesearch
    ''' <summary>
    ''' Both bounds start at today, so the first changed-reservation load covers only the current
    ''' day; GetChangedReservations widens dtTill to 23:59:59 of its day.
    ''' </summary>
    Dim dtFrom As DateTime = Now.Date
    Dim dtTill As DateTime = Now.Date
    ''' <summary>
    ''' Activated fires every time the form regains focus; this flag limits the button setup and the
    ''' initial load to the first successful activation.
    ''' </summary>
    Dim blnActivated As Boolean = False
    ''' <summary>
    ''' An empty list means no section filter; a non-empty list also adds the section names to the
    ''' title.
    ''' </summary>
    Dim SelectedSections As New List(Of lstItem)
#Region "objects"
    Dim mysql As New JalveRix.clMySQL
    Dim cm As New JalveRix.clCommon
#End Region

    ''' <summary>
    ''' Runs only when _ML is set; otherwise the designer's captions and tooltips stay. It runs
    ''' before setMenu, so the column menu shows these captions and uses them as register keys. An
    ''' exception skips all remaining assignments and goes to mysql.Errorhandler.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Text = _TL(1455)
                btSelectedDates.ToolTipText = _TL(1456)
                btSections.ToolTipText = _TL(1457)
                btOpen.ToolTipText = _TL(1458)
                btSearch.ToolTipText = _TL(1459)
                btPrint.ToolTipText = _TL(1460)
                btPreview.ToolTipText = _TL(1461)
                btExport.ToolTipText = _TL(1462)
                btCustomer.ToolTipText = _TL(1463)
                btReservation.ToolTipText = _TL(1464)
                btPrintenveloppes.ToolTipText = _TL(1465)
                btPrintLabels.ToolTipText = _TL(1466)
                btColumn.ToolTipText = _TL(1468)


                vs.Cols("reservation").Caption = _TL(1469)
                vs.Cols("begindate").Caption = _TL(1470)
                vs.Cols("enddate").Caption = _TL(1471)
                vs.Cols("object").Caption = _TL(1472)
                vs.Cols("reservationtype").Caption = _TL(1473)
                vs.Cols("status").Caption = _TL(1474)
                vs.Cols("tariff").Caption = _TL(1475)
                vs.Cols("adults").Caption = _TL(1476)
                vs.Cols("child1").Caption = _TL(1477)
                vs.Cols("child2").Caption = _TL(1478)
                vs.Cols("child").Caption = _TL(1479)
                vs.Cols("persons").Caption = _TL(1480)
                vs.Cols("makedate").Caption = _TL(1481)
                vs.Cols("calctotal").Caption = _TL(1482)
                vs.Cols("payedforreservation").Caption = _TL(1483)
                vs.Cols("customerid").Caption = _TL(1484)
                vs.Cols("customer").Caption = _TL(1485)
                vs.Cols("firstname").Caption = _TL(1486)
                vs.Cols("adress").Caption = _TL(1487)
                vs.Cols("state").Caption = _TL(1488)
                vs.Cols("zipcode").Caption = _TL(1489)
                vs.Cols("city").Caption = _TL(1490)
                vs.Cols("country").Caption = _TL(1491)
                vs.Cols("nation").Caption = _TL(1492)
                vs.Cols("phone").Caption = _TL(1493)
                vs.Cols("fax").Caption = _TL(1494)
                vs.Cols("mobile").Caption = _TL(1495)
                vs.Cols("email").Caption = _TL(1496)
                vs.Cols("idcard").Caption = _TL(1497)
                vs.Cols("idgiveby").Caption = _TL(1498)
                vs.Cols("birthdate").Caption = _TL(1499)
                vs.Cols("birthplace").Caption = _TL(1500)
                vs.Cols("invoices").Caption = _TL(1501)
                vs.Cols("ftotal").Caption = _TL(1502)
                vs.Cols("fpayed").Caption = _TL(1503)
                vs.Cols("funpayed").Caption = _TL(1504)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Setup is keyed on Typelist: freesearch relies on the user's search buttons, while
    ''' ChangedReservations loads immediately with the shared date and section state.
    ''' </summary>
    Private Sub frmlistingReservation_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            If blnActivated = False Then
                ' The date and section buttons only reload data for ChangedReservations, so they
                ' are hidden in free search.
                If Typelist = enTypeList.freesearch Then
                    btSections.Visible = False
                    btSelectedDates.Visible = False
                ElseIf Typelist = enTypeList.ChangedReservations Then
                    btSearch.Visible = False
                    btOpen.Visible = False

                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    GetChangedReservations(dbconn)
                    mysql.Close(dbconn)
                End If
                ' Set only after the setup succeeded; an exception jumps to Catch first, so the
                ' next activation tries again.
                blnActivated = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' A reservation matches a section when any of its objects has that fldsection; sections are
    ''' joined with OR, so for section ids 3 and 5 any object in section 3 or 5 qualifies.
    ''' </summary>
    Private Sub GetChangedReservations(dbconn As ADODB.Connection)
        Try
            Dim strsections As String = ""
            For Each s As lstItem In SelectedSections
                If strsections.Length > 0 Then strsections &= " OR "
                strsections &= " tblreservation.fldreservationid in (select tblreservationobjects.fldreservationid from tblreservationobjects LEFT JOIN tblobjects ON tblreservationobjects.fldobjectid = tblobjects.fldobjectid WHERE tblobjects.fldsection = " & s.GetID & ")"
            Next
            ' Always excludes deleted reservations and those with fldcustomer 0. The lower bound
            ' formats as a bare date (midnight) and the upper as 23:59:59, so when dtFrom equals
            ' dtTill the whole day is included.
            Dim sql As String = Makesql() & " WHERE tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 and fldchangedate >='" & Format(dtFrom, "yyyy-MM-dd") & "' AND fldchangedate <='" & Format(dtTill, "yyyy-MM-dd 23:59:59") & "'"
            ' The parentheses keep the OR chain from escaping the preceding AND conditions;
            ' without them a section match would bypass the deleted, customer and date filters.
            If strsections.Length > 0 Then sql &= " AND (" & strsections & ")"
            ' No ORDER BY is added, so rows arrive in whatever order the database returns.
            sql &= ";"

            FillList(dbconn, sql)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' cm.MergeToolbar receives the new window state together with ToolStrip1 each time the client
    ''' size changes, including maximise and restore.
    ''' </summary>
    Private Sub frmlistingReservation_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmlistingReservation_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes ToolStrip1's items back out of Mainform.toolstrip so that they do not stay on the
        ' main toolbar after this form is gone.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    ''' <summary>
    ''' translate must precede setMenu so that menu items and saved-visibility keys use the final
    ''' column captions.
    ''' </summary>
    Private Sub frmReservationListing_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        If VIRTUAL Then btPreview.Visible = False
        translate()
        setMenu()

    End Sub

    ''' <summary>
    ''' Builds one checkable menu item per column from index 1 onward, skipping column 0. Each
    ''' column's visibility is read from the register under the form Name and the column caption,
    ''' defaulting to 1 (visible). The column index is kept in Tag so ColumnChanged can find the
    ''' column without matching text. Because the caption is the key, a different translation reads
    ''' and writes different entries.
    ''' </summary>
    Private Sub setMenu()
        Dim b As Boolean
        For i As Integer = 1 To vs.Cols.Count - 1
            column = New ToolStripMenuItem(vs.Cols(i).Caption)
            column.CheckOnClick = True
            b = cm.GetRegister(Name, vs.Cols(i).Caption, 1)
            column.Checked = b
            vs.Cols(i).Visible = b
            column.Tag = i
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
        ' btDalnorio stays hidden unless clGlobal.ST1(244) is true.
        If clGlobal.ST1(244) Then btDalnorio.Visible = True
    End Sub

    ''' <summary>
    ''' With CheckOnClick set in setMenu, Checked already holds the toggled state when Click is
    ''' raised, so it is applied directly to the column found through Tag.
    ''' </summary>
    Private Sub ColumnChanged(sender As Object, e As System.EventArgs) Handles column.Click
        Dim b As Boolean = DirectCast(sender, ToolStripMenuItem).Checked
        vs.Cols.Item(DirectCast(sender, ToolStripMenuItem).Tag).visible = b
        ' Saved under the item Text, which is the column caption, the same key setMenu reads at
        ' load.
        cm.SaveRegister(Name, DirectCast(sender, ToolStripMenuItem).Text, b)
    End Sub

#Region "enums"
    ''' <summary>
    ''' freesearch (1) is the default; ChangedReservations (2) switches on the date and section
    ''' filtering.
    ''' </summary>
    Enum enTypeList
        freesearch = 1
        ChangedReservations = 2
    End Enum
#End Region

    ''' <summary>
    ''' Returns SELECT and FROM with joins but no WHERE, so callers must append their own condition
    ''' or terminator. Most figures are correlated subqueries evaluated per reservation: calctotal
    ''' sums fldnights*fldqty*fldsum over reservation products, for example 7 nights × 2 × 15 = 210.
    ''' Payments are split by fldinvoiceid: 0 counts toward payedforreservation and nonzero toward
    ''' fpayed. Partner name fields come from contact index 1, falling back to an empty string.
    ''' </summary>
    Private Function Makesql() As String
        Dim sql As String = " select fldreservationid,fldyear,fldresnr,fldbegindate,fldenddate,fldtype,fldstatus,fldlinkedreservationid,"
        ' A reservation without a matching tariff id yields NULL here, which FillList stores as
        ' is.
        sql &= "(select fldtariffname from tbltariffnames where tbltariffnames.fldtariffid = tblreservation.fldtariffid) as fldtariff,"
        ' Derived in SQL: 2 adults, 1 child1 and 1 child2 give child = 2 and persons = 4.
        sql &= "fldadults,fldchild1,fldchild2,(fldchild1+fldchild2)as child,(fldadults+fldchild1+fldchild2)as persons,fldmakedate,"
        sql &= "(select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid) as calctotal,"
        sql &= "(Select sum(fldsum) from tblinvoicepayment where fldinvoiceid = 0 and tblinvoicepayment.fldreservationid = tblreservation.fldreservationid) as payedforreservation,"
        sql &= " tblreservation.fldcustomer,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,"
        sql &= "tblcustomercontacts.fldstate,(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as fldcountry,"
        sql &= "(select fldshortname from tblcountry where tblcountry.fldcountry = tblcustomercontacts.fldnation) as fldnation,"
        sql &= " tblcustomerids.fldphone1, tblcustomerids.fldfax1,tblcustomerids.fldmobile1,tblcustomerids.fldemail1,tblcustomerids.fldlanguage,tblcustomercontacts.fldbirthdate,"
        sql &= "tblcustomercontacts.fldbirthplace,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby,"
        ' Comma-separated invoice ids, NULL when the reservation has no invoice.
        sql &= "(select group_concat(fldinvoiceid separator ',') from tblinvoice where tblinvoice.fldreservationid = tblreservation.fldreservationid ) as invoices,"
        ' Invoice total over all invoice detail lines, for example 3 nights × 1 × 80 = 240; the
        ' LEFT JOIN lets an invoice with no details contribute NULL.
        sql &= "(select sum(fldnights*fldqty*fldprice) from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid) as ftotal,"
        ' For fldtype 8 the object names, the lowest fldsort and the summed fldobjectsize come
        ' from fldlinkedreservationid instead of the row's own id; ifnull gives '' or 0 when no
        ' objects match.
        sql &= "(select sum(fldsum) from tblinvoicepayment where fldinvoiceid <> 0 and tblinvoicepayment.fldreservationid = tblreservation.fldreservationid) as fpayed,  ifnull((select fldname from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as fldpartnername,  ifnull((select fldfirstname1 from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as fldpartnerfirstname , (select case when fldtype = 8 then                    ifnull((select group_concat(fldobjectname separator ',')                            from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldlinkedreservationid),'')               else                    ifnull((select group_concat(fldobjectname separator ',')                             from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldreservationid),'')  end ) as objects,  (select case when fldtype = 8 then                    ifnull((select tblobjects.fldsort                            from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldlinkedreservationid order by tblobjects.fldsort limit 1),0)               else                    ifnull((select tblobjects.fldsort                             from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldreservationid order by tblobjects.fldsort limit 1),0)  end ) as objectsort, (select case when fldtype = 8 then                    ifnull((select sum(fldobjectsize)                            from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldlinkedreservationid),0)               else                    ifnull((select sum(fldobjectsize)                             from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid                            where fldreservationid = tblreservation.fldreservationid),0)  end ) as objectsize"
        sql &= " from tblreservation LEFT JOIN tblcustomerids ON tblreservation.fldcustomer = tblcustomerids.fldcustomerid "
        ' Putting fldindex = 0 in the join condition instead of a WHERE keeps reservations whose
        ' customer has no index-0 contact, with NULL contact fields.
        sql &= " LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0"
        Return sql
    End Function

    ''' <summary>
    ''' lQuery is appended directly after the join text, so it must start with its own WHERE or
    ''' other clause. Text is set after FillList because FillList's Finally overwrites the title.
    ''' </summary>
    Public Sub ExternalQuery(ByVal dbconn As ADODB.Connection, ByVal lQuery As String, ByVal lDescription As String)
        FillList(dbconn, Makesql() & lQuery)
        Text = lDescription
    End Sub

    ''' <summary>
    ''' Fills one row per record and accumulates four totals for lblinfo. The title is set in
    ''' Finally, so it is updated even when the query fails.
    ''' </summary>
    Private Sub FillList(ByVal dbconn As ADODB.Connection, ByVal sql As String)
        Try
            Dim invoicetotal As Double = 0
            Dim payedtotal As Double = 0
            Dim gefactureerd As Double = 0
            Dim gepayed As Double = 0
            ' Redraw stays off during the fill and is switched back on in Finally, even after an
            ' error.
            vs.Redraw = False
            Dim rs As New Recordset
            rs.Open(sql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' Row 0 is never written; data rows start at index 1, which setMenu's column loop and
            ' the button handlers' row loops also assume.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            Do While Not rs.EOF
                ' Stores the id together with a "year, resnr" label, so a row shows "fldyear,
                ' fldresnr" while btReservation, btDocuments and ToolStripButton1 read the id back
                ' with GetID.
                vs.Item(i, "reservation") = New lstItem(rs.Fields.Item("fldreservationid").Value, rs.Fields.Item("fldyear").Value & ", " & rs.Fields.Item("fldresnr").Value, "", 0)
                vs.Item(i, "begindate") = rs.Fields.Item("fldbegindate").Value
                vs.Item(i, "enddate") = rs.Fields.Item("fldenddate").Value
                vs.Item(i, "object") = rs.Fields.Item("objects").Value
                vs.Item(i, "objectsort") = rs.Fields.Item("objectsort").Value
                vs.Item(i, "objectsize") = rs.Fields.Item("objectsize").Value

                ' A type matching none of the cases leaves the cell unset; with _ML the text comes
                ' from _TL, otherwise the fixed string.
                Select Case rs.Fields.Item("fldtype").Value
                    Case ReservationType.Type_Year : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1507), "Jaarcontract")
                    Case ReservationType.Type_SeaSon : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1508), "Seizoenscontract")
                    Case ReservationType.Type_Period : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1509), "Periode contract")
                    Case ReservationType.Type_Day : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1510), "Dag berekening")
                    Case ReservationType.Type_MidWeekEnd : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1511), "MidWeekend")
                    Case ReservationType.Touroperator : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1512), "Touroperator")
                    Case ReservationType.Visitor : vs.Item(i, "reservationtype") = IIf(_ML, _TL(1513), "Bezoeker")
                End Select

                ' The first two statuses use fixed text even when _ML is set; an unmatched status
                ' leaves the cell empty.
                Select Case rs.Fields.Item("fldstatus").Value
                    Case ResStatus.webpending : vs.Item(i, "status") = ("Nieuw van website")
                    Case ResStatus.Voorbehoud : vs.Item(i, "status") = ("Voorbehoud")
                    Case ResStatus.Prospect : vs.Item(i, "status") = IIf(_ML, _TL(1514), "Optie")
                    Case ResStatus.Voorlopig : vs.Item(i, "status") = IIf(_ML, _TL(1515), "Voorlopig")
                    Case ResStatus.Definitief : vs.Item(i, "status") = IIf(_ML, _TL(1516), "Definitief")
                    Case ResStatus.Aangekomen : vs.Item(i, "status") = IIf(_ML, _TL(1517), "Aangekomen")
                    Case ResStatus.Betaald : vs.Item(i, "status") = IIf(_ML, _TL(1518), "Betaald")
                    Case ResStatus.Aangekomenbetaald : vs.Item(i, "status") = IIf(_ML, _TL(1519), "Aangekomen en betaald")
                    Case ResStatus.Afgewerkt : vs.Item(i, "status") = IIf(_ML, _TL(1520), "Afgewerkt")
                End Select
                vs.Item(i, "tariff") = rs.Fields.Item("fldtariff").Value
                vs.Item(i, "adults") = rs.Fields.Item("fldadults").Value
                vs.Item(i, "child1") = rs.Fields.Item("fldchild1").Value
                vs.Item(i, "child2") = rs.Fields.Item("fldchild2").Value
                vs.Item(i, "child") = rs.Fields.Item("child").Value
                vs.Item(i, "persons") = rs.Fields.Item("persons").Value
                vs.Item(i, "makedate") = rs.Fields.Item("fldmakedate").Value
                vs.Item(i, "partnername") = rs.Fields.Item("fldpartnername").Value
                vs.Item(i, "partnerfirstname") = rs.Fields.Item("fldpartnerfirstname").Value
                ' A NULL sum (no products) shows as "0" and is left out of invoicetotal.
                If Not IsDBNull(rs.Fields.Item("calctotal").Value) Then
                    vs.Item(i, "calctotal") = rs.Fields.Item("calctotal").Value
                    invoicetotal += rs.Fields.Item("calctotal").Value
                Else
                    vs.Item(i, "calctotal") = "0"
                End If
                ' A NULL (no unlinked payments) shows as "0" and is not added to payedtotal.
                If Not IsDBNull(rs.Fields.Item("payedforreservation").Value) Then
                    vs.Item(i, "payedforreservation") = rs.Fields.Item("payedforreservation").Value
                    payedtotal += rs.Fields.Item("payedforreservation").Value
                Else
                    vs.Item(i, "payedforreservation") = "0"
                End If
                vs.Item(i, "customerid") = rs.Fields.Item("fldcustomer").Value
                ' The customer cell is only filled when the main contact has a name; the buttons
                ' that read customers skip or fail on rows without it.
                If Not IsDBNull(rs.Fields.Item("fldname").Value) Then vs.Item(i, "customer") = New lstItem(rs.Fields.Item("fldcustomer").Value, rs.Fields.Item("fldname").Value, "", 0)
                vs.Item(i, "firstname") = rs.Fields.Item("fldfirstname1").Value
                vs.Item(i, "adress") = rs.Fields.Item("fldadress").Value
                vs.Item(i, "zipcode") = rs.Fields.Item("fldzipcode").Value
                vs.Item(i, "city") = rs.Fields.Item("fldcity").Value
                vs.Item(i, "state") = rs.Fields.Item("fldstate").Value
                vs.Item(i, "country") = rs.Fields.Item("fldcountry").Value
                vs.Item(i, "nation") = rs.Fields.Item("fldnation").Value
                vs.Item(i, "invoices") = rs.Fields.Item("invoices").Value

                ' NULL invoice figures count as 0 so funpayed is always a number: 500 invoiced and
                ' 350 paid give funpayed 150.
                Dim ftotal As Double = 0
                If Not IsDBNull(rs.Fields.Item("ftotal").Value) Then
                    ftotal = rs.Fields.Item("ftotal").Value
                    gefactureerd += rs.Fields.Item("ftotal").Value
                End If
                vs.Item(i, "ftotal") = ftotal

                Dim fpayed As Double = 0
                If Not IsDBNull(rs.Fields.Item("fpayed").Value) Then
                    fpayed = rs.Fields.Item("fpayed").Value
                    gepayed += rs.Fields.Item("fpayed").Value
                End If
                vs.Item(i, "fpayed") = fpayed

                Dim funpayed As Double = ftotal - fpayed
                vs.Item(i, "funpayed") = funpayed

                vs.Item(i, "phone") = rs.Fields.Item("fldphone1").Value
                vs.Item(i, "fax") = rs.Fields.Item("fldfax1").Value
                vs.Item(i, "mobile") = rs.Fields.Item("fldmobile1").Value
                vs.Item(i, "email") = rs.Fields.Item("fldemail1").Value
                vs.Item(i, "idcard") = rs.Fields.Item("fldidcard").Value
                vs.Item(i, "idgiveby") = rs.Fields.Item("fldidgiveby").Value
                ' A bad birthdate or birthplace value is ignored, so one such record does not
                ' abort the whole listing.
                Try
                    If Not IsDBNull(rs.Fields.Item("fldbirthdate").Value) Then
                        If IsDate(rs.Fields.Item("fldbirthdate").Value) Then vs.Item(i, "birthdate") = rs.Fields.Item("fldbirthdate").Value
                    End If
                Catch ex As Exception
                End Try
                Try
                    vs.Item(i, "birthplace") = rs.Fields.Item("fldbirthplace").Value
                Catch ex As Exception
                End Try
                ' Undefined is shown the same as Dutch; other language codes leave the cell empty.
                Select Case rs.Fields.Item("fldlanguage").Value
                    Case Languages.Dutch, Languages.Undefined : vs.Item(i, "language") = "Nederlands"
                    Case Languages.French : vs.Item(i, "language") = "Frans"
                    Case Languages.English : vs.Item(i, "language") = "Engels"
                    Case Languages.German : vs.Item(i, "language") = "Duits"
                    Case Languages.Danish : vs.Item(i, "language") = "Deens"
                End Select
                ' After the loop i is one past the last row written, hence i - 1 rows in
                ' lblrowcount.
                i += 1
                rs.MoveNext()
            Loop
            rs.Close()

            ' The expected-turnover figure adds the uninvoiced calculation total to the invoiced
            ' total: 210 + 500 gives 710.
            lblinfo.Text = "Totaal berekening : " & invoicetotal & " €" & vbCrLf
            lblinfo.Text &= "Betaald op klantenrekening : " & payedtotal & " €" & vbCrLf
            lblinfo.Text &= "Totaal gefactureerd : " & gefactureerd & " €      (verwachte omzet : " & invoicetotal + gefactureerd & " €)" & vbCrLf
            lblinfo.Text &= "Totaal betaald : " & gepayed & " €"

            lblrowcount.Text = "rijen : " & i - 1
        Catch ex As Exception
            ' The failing SQL text is passed along so that Errorhandler can report it.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            ' Runs on success and on failure: columns are auto-sized, drawing resumes and the
            ' title is rebuilt from Typelist, the date range and the section names.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            If Typelist = enTypeList.freesearch Then
                Text = "Lijst reserveringen"
            Else
                ' A single day shows one date; otherwise both bounds are shown.
                If dtFrom = dtTill Then
                    Text = IIf(_ML, _TL(1521), "Gewijzigde reserveringen op ") & dtFrom
                Else
                    Text = IIf(_ML, _TL(1522), "Gewijzigde reserveringen tussen ") & dtFrom & IIf(_ML, _TL(1523), " en ") & dtTill
                End If
                ' Section names are joined with "/" and appended in brackets, for example "A/B".
                If SelectedSections.Count > 0 Then
                    Dim l As String = ""
                    For Each s As lstItem In SelectedSections
                        If l.Length > 0 Then l &= "/"
                        l &= s.ToString
                    Next
                    Text += IIf(_ML, _TL(1524), " [Secties : ") & l & "]"
                End If
            End If
        End Try
    End Sub

#Region "buttons"
    ''' <summary>
    ''' vs.Redraw is turned off before the dialog; FillList turns it back on in its Finally.
    ''' </summary>
    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        Dim sql As String = ""
        Try
            vs.Redraw = False
            Dim fSel As New frmSelectReservation
            If fSel.ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.Cursor = Cursors.WaitCursor
                ' Lets the wait cursor appear before the query blocks the UI thread.
                Application.DoEvents()
                ' The dialog's Result is appended as the tail of the SQL.
                sql = Makesql() & fSel.Result
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                FillList(dbconn, sql)
                mysql.Close(dbconn)
            End If
            fSel.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>
    ''' ListBox selection mode allows several reservations to be picked. The connection is opened
    ''' before the dialog and closed after it, whatever the user chooses.
    ''' </summary>
    Private Sub btOpen_Click(sender As System.Object, e As System.EventArgs) Handles btOpen.Click
        Dim fSel As New frmSearchReservation
        fSel.vsRes.SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox
        Dim dbconn As Connection = mysql.open("", "", "", "", True)
        fSel.Init(dbconn, 0, 0, ResStatus.Onbepaald)
        If fSel.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not IsNothing(fSel.Reservations) Then
                Dim tmp As String = "", r As Long
                ' Builds one equality per chosen id joined by OR: ids 12 and 15 give
                ' "fldreservationid = 12 OR fldreservationid = 15", ordered by fldyear and
                ' fldresnr.
                For Each r In fSel.Reservations
                    If tmp.Length > 0 Then tmp &= " OR "
                    tmp &= " tblreservation.fldreservationid = " & r
                Next
                If tmp.Length > 0 Then
                    tmp = Makesql() & " WHERE " & tmp & " ORDER BY fldyear,fldresnr;"
                    Me.Cursor = Cursors.WaitCursor
                    FillList(dbconn, tmp)
                    Me.Cursor = Cursors.Default
                End If
            Else
                ' Shown when the dialog returned OK but produced no Reservations list.
                MessageBox.Show(IIf(_ML, _TL(1525), "Geen reserveringen geselecteerd!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
        mysql.Close(dbconn)
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim c As New clPrintPreview
        ' Differs from btPrint only in the fourth argument (True here); the form title is passed
        ' as the heading.
        c.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Text, True)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim c As New clPrintPreview
        ' Same call as btPreview with False as the fourth argument.
        c.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Text, True)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim c As New clPrintPreview
        c.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        Dim c As New clCommon
        ' Exports the rows with the current form title as the name.
        c.SaveExcel(vs, Text, "Sheet1")
    End Sub

    ''' <summary>
    ''' Opens the customer stored in the current row; row 0 is skipped because it holds no data.
    ''' </summary>
    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        Try
            If vs.Row > 0 Then
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                Mainform.showcustomer(dbconn, DirectCast(vs.Item(vs.Row, "customer"), lstItem).GetID)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                ' The TypeOf check skips rows whose reservation cell holds no lstItem.
                If TypeOf (vs.Item(vs.Row, "reservation")) Is lstItem Then Mainform.showreservation(DirectCast(vs.Item(vs.Row, "reservation"), lstItem).GetID)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' clGlobal.ST2(187) holds the document id to print and must be positive. tmp is passed into
    ''' each PrintDocument call and replaced by its result, and when it ends non-empty the shared
    ''' clGlobal.Printdoc is disposed.
    ''' </summary>
    Private Sub btPrintenveloppes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintenveloppes.Click
        Try
            If clGlobal.ST2(187) > 0 Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim firm As New ValdeNia.editor
                Dim c As New clCommon
                Dim customers() As Long = getSelectedCustomers()
                Dim tmp As String = ""
                For Each cs As Long In customers
                    tmp = firm.PrintDocument(dbconn, CLng(clGlobal.ST2(187)), cs, 0, 0, tmp, 0, False)
                Next
                mysql.Close(dbconn)
                If tmp.Length > 0 Then clGlobal.Printdoc.Dispose()
            Else
                MessageBox.Show(IIf(_ML, _TL(1527), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Collects the customer ids of the selected data rows, growing the array with ReDim Preserve
    ''' only for rows whose customer cell is set: rows holding customers 40 and 41 give {40, 41}.
    ''' When no selected row qualifies, the array keeps its single initial element 0.
    ''' </summary>
    Private Function getSelectedCustomers() As Array
        Dim customers As Long() = {0}, t As Integer = 0
        Try
            For i As Integer = 1 To vs.Rows.Count - 1
                If vs.Rows(i).Selected = True Then
                    Dim cs As lstItem = DirectCast(vs.Item(i, "customer"), lstItem)
                    If Not IsNothing(cs) Then
                        ReDim Preserve customers(t)
                        customers(t) = cs.GetID
                        t += 1
                    End If
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        Return customers
    End Function

    Private Sub btPrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintLabels.Click
        Try
            Dim c As New clPrintPreview
            Dim d As New clCommon
            ' The array from getSelectedCustomers, including its single 0 when no selected row has
            ' a customer, goes straight to PrintLabels.
            Dim customers() As Long = getSelectedCustomers()
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            c.PrintLabels(dbconn, customers)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Reloads with whatever dtFrom and dtTill hold after c.Selectdates; in free search nothing is
    ''' reloaded.
    ''' </summary>
    Private Sub btSelectedDates_Click(sender As System.Object, e As System.EventArgs) Handles btSelectedDates.Click
        Try
            Dim c As New clCommon
            c.Selectdates(dtFrom, dtTill)
            If Typelist = enTypeList.ChangedReservations Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                GetChangedReservations(dbconn)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btSections_Click(sender As System.Object, e As System.EventArgs) Handles btSections.Click
        Try
            Dim c As New clCommon
            ' Replaces the whole section list; the reload applies it only for ChangedReservations.
            SelectedSections = c.GetSections
            If Typelist = enTypeList.ChangedReservations Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                GetChangedReservations(dbconn)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Walks every data row, selected or not, opening, loading, printing and closing one
    ''' frmReservation per reservation on a connection of its own. The DoEvents calls let each form
    ''' load and render before PrintMe and finish closing before the next row.
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Dim msq As New JalveRix.clMySQL
        Dim dbconn As ADODB.Connection = msq.open("", "", "", "", True)
        For i As Integer = 1 To vs.Rows.Count - 1
            Dim r As New frmReservation
            Dim res As lstItem = DirectCast(vs.Item(i, "reservation"), lstItem)
            r.MdiParent = Mainform
            r.Show()
            r.LoadReservation(dbconn, res.GetID)
            Application.DoEvents()
            r.PrintMe()
            r.Close()
            Application.DoEvents()
        Next
        msq.Close(dbconn)
    End Sub

    ''' <summary>
    ''' firm.GetDocument fills doc and title first. Each selected row then prints with its customer
    ''' and reservation ids, each 0 when the cell holds no lstItem, threading tmp through the calls
    ''' as btPrintenveloppes does but with True as the last argument.
    ''' </summary>
    Private Sub btDocuments_Click(sender As System.Object, e As System.EventArgs) Handles btDocuments.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim c As New clCommon
            Dim i As Integer = 0
            Dim tmp As String = ""
            Dim firm As New ValdeNia.editor
            Dim doc As Long = 0
            Dim title As String = ""
            firm.GetDocument(doc, title)
            For y As Integer = 1 To vs.Rows.Count - 1
                If vs.Rows(y).Selected Then
                    Dim subid As Long = 0
                    Dim cst As Long = 0
                    If TypeOf (vs.Item(y, "customer")) Is lstItem Then cst = DirectCast(vs.Item(y, "customer"), lstItem).GetID
                    Dim resid As Long = 0
                    If TypeOf (vs.Item(y, "reservation")) Is lstItem Then resid = DirectCast(vs.Item(y, "reservation"), lstItem).GetID
                    tmp = firm.PrintDocument(dbconn, doc, cst, resid, subid, tmp, i, True)
                End If
            Next
            mysql.Close(dbconn)
            If tmp.Length > 0 Then clGlobal.Printdoc.Dispose()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Gathers the positive customer ids of the selected rows into the preset form and shows it
    ''' with their count; when none qualify the form is closed unshown.
    ''' </summary>
    Private Sub btDalnorio_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDalnorio.Click
        Dim frm As New DormeRex.DalnorioPresets
        frm.MdiParent = Mainform
        frm.lstcustomers.Clear()
        For i As Integer = 1 To vs.Rows.Count - 1
            If vs.Rows(i).Selected Then
                Dim cst As Long = 0
                If TypeOf (vs.Item(i, "customer")) Is lstItem Then cst = DirectCast(vs.Item(i, "customer"), lstItem).GetID
                If cst > 0 Then

                    frm.lstcustomers.Add(cst)
                End If
            End If
        Next
        If frm.lstcustomers.Count > 0 Then
            frm.lblcustomerqty.Text = frm.lstcustomers.Count
            frm.Show()
        Else

            frm.Close()
        End If


    End Sub

#End Region

    ''' <summary>
    ''' Closing raises FormClosing, which reverts the toolbar merge.
    ''' </summary>
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Close()
    End Sub
End Class
