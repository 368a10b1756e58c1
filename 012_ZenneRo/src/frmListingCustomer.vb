' Shows a grid of customer records, one row per customer with its main contact, and lets the user
' act on selected rows. btSearch_Click builds a single SQL query whose optional subqueries depend
' on the checked lookup menu items, logs that query through UpdateGdprTransactions, and fills the
' grid vs. setMenu runs on load, after Translation, and builds a show/hide menu entry for each
' column, remembered through GetRegister and SaveRegister. The toolbar handlers print, preview,
' export, open a customer or reservation, print envelopes or labels, or prepare an SMS; most of
' them open their own connection, log the action and close it again.
Imports JalveRix
Imports JalveRix.clsLibrary
Imports System.Drawing.Printing
Imports JalveRix.clGlobal
Public Class frmListingCustomer
    ''' <summary>
    ''' Shared database helper; each handler opens and closes its own connection through it.
    ''' </summary>
    Dim mysql As New clMySQL

    ''' <summary>
    ''' Holds the most recently created column menu item; setMenu also attaches ColumnChanged to
    ''' every item it creates.
    ''' </summary>
    Dim WithEvents column As ToolStripMenuItem
    Dim cm As New clCommon

    ''' <summary>
    ''' Replaces the default captions and tooltips with translated text only when _ML is set. It
    ''' runs before setMenu, so the column menu entries, and the register keys saved under their
    ''' text, use the translated captions.
    ''' </summary>
    Private Sub Translation()
        If _ML Then
            Me.Text = _TL(1324)
            btSearch.ToolTipText = _TL(1325)
            btPrint.ToolTipText = _TL(1326)
            btPreview.ToolTipText = _TL(1327)
            btExport.ToolTipText = _TL(1328)
            btCustomer.ToolTipText = _TL(1329)
            btReservation.ToolTipText = _TL(1330)
            btPrintenveloppes.ToolTipText = _TL(1331)
            btPrintLabels.ToolTipText = _TL(1332)
            btColumn.ToolTipText = _TL(1334)
            ToolStripDropDownButton1.Text = _TL(1335)

            LaatsteReserveringOpzoekenToolStripMenuItem.Text = _TL(1336)
            TotaalGefactureerdOpzoekenToolStripMenuItem.Text = _TL(1337)
            OpenstaandBedragOpzoekenToolStripMenuItem.Text = _TL(1338)
            BedragKlantenrekeningOpzoekenToolStripMenuItem.Text = _TL(1339)

            vs.Cols("customerid").Caption = _TL(1340)
            vs.Cols("title").Caption = _TL(1341)
            vs.Cols("customer").Caption = _TL(1342)
            vs.Cols("firstname1").Caption = _TL(1343)
            vs.Cols("firstname2").Caption = _TL(1344)
            vs.Cols("adress").Caption = _TL(1345)
            vs.Cols("zipcode").Caption = _TL(1346)
            vs.Cols("city").Caption = _TL(1347)
            vs.Cols("state").Caption = _TL(1348)
            vs.Cols("country").Caption = _TL(1349)
            vs.Cols("nation").Caption = _TL(1350)
            vs.Cols("phone").Caption = _TL(1351)
            vs.Cols("fax").Caption = _TL(1352)
            vs.Cols("mobile").Caption = _TL(1353)
            vs.Cols("email").Caption = _TL(1354)
            vs.Cols("language").Caption = _TL(1355)
            vs.Cols("birthdate").Caption = _TL(1356)
            vs.Cols("birthplace").Caption = _TL(1357)
            vs.Cols("carid").Caption = _TL(1358)
            vs.Cols("idcard").Caption = _TL(1359)
            vs.Cols("idgiveby").Caption = _TL(1360)
            vs.Cols("reservation").Caption = _TL(1361)
            vs.Cols("begindate").Caption = _TL(1362)
            vs.Cols("enddate").Caption = _TL(1363)
            vs.Cols("objects").Caption = _TL(1364)
            vs.Cols("invoiced").Caption = _TL(1365)
            vs.Cols("open").Caption = _TL(1366)
            vs.Cols("customeraccount").Caption = _TL(1367)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the whole listing: it sets the visibility of the optional columns, assembles the
    ''' query, logs it, and then copies each record into one grid row.
    ''' </summary>
    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            ' The optional columns follow the lookup menu items at every search, which overrides
            ' any choice made for them in the column menu.
            vs.Cols("reservation").Visible = LaatsteReserveringOpzoekenToolStripMenuItem.Checked
            vs.Cols("begindate").Visible = LaatsteReserveringOpzoekenToolStripMenuItem.Checked
            vs.Cols("enddate").Visible = LaatsteReserveringOpzoekenToolStripMenuItem.Checked
            vs.Cols("objects").Visible = LaatsteReserveringOpzoekenToolStripMenuItem.Checked
            ' The object size column needs both options, because the size is read from the same
            ' reservation object as the other reservation columns.
            vs.Cols("objectsize").Visible = LaatsteReserveringOpzoekenToolStripMenuItem.Checked And ObjectOppervlakteToolStripMenuItem.Checked
            vs.Cols("invoiced").Visible = TotaalGefactureerdOpzoekenToolStripMenuItem.Checked
            vs.Cols("open").Visible = OpenstaandBedragOpzoekenToolStripMenuItem.Checked
            vs.Cols("customeraccount").Visible = BedragKlantenrekeningOpzoekenToolStripMenuItem.Checked

            vs.Cols("partnername").Visible = PartnerToolStripMenuItem.Checked
            vs.Cols("partnerfirstname").Visible = PartnerToolStripMenuItem.Checked
            vs.Cols("partneradress").Visible = PartnerToolStripMenuItem.Checked
            vs.Cols("partnerzipcode").Visible = PartnerToolStripMenuItem.Checked
            vs.Cols("partnercity").Visible = PartnerToolStripMenuItem.Checked

            Dim common As New clCommon
            ' Only customers of type Common are listed; their ids become the WHERE filter below.
            Dim customerids As Long() = common.getCustomerIDs(enCustomerType.Common)

            Me.Cursor = Cursors.WaitCursor
            Dim keys As String = ""

            ' Builds an OR chain; for ids 5 and 9 the result is " WHERE (
            ' tblcustomerids.fldcustomerid = 5  OR  tblcustomerids.fldcustomerid = 9 )".
            For Each ke As Long In customerids
                If keys.Length = 0 Then
                    keys += " WHERE ("
                Else
                    keys += " OR "
                End If
                keys += " tblcustomerids.fldcustomerid = " & ke & " "

            Next
            keys += ")"

            Dim rese As String = ""
            If LaatsteReserveringOpzoekenToolStripMenuItem.Checked Then
                ' Returns only the highest reservation id per customer; the reservation details
                ' are loaded per row further down.
                rese = ",(select MAX(fldreservationid) from tblreservation where tblreservation.fldcustomer = tblcustomerids.fldcustomerid) as reservation"
            End If

            ' This condition is placed in the LEFT JOIN's ON clause rather than the WHERE clause,
            ' so only the contact with index 0 is joined, and a customer without such a contact
            ' still appears with empty contact fields.
            Dim criteria As String = " and tblcustomercontacts.fldindex = 0 "

            Dim invoiced As String = ""
            ' The invoiced total is also selected when only the open amount is wanted, because the
            ' open amount is computed as invoiced minus paid.
            If TotaalGefactureerdOpzoekenToolStripMenuItem.Checked Or OpenstaandBedragOpzoekenToolStripMenuItem.Checked Then
                ' Each invoice line is counted as quantity times nights times price and summed per
                ' customer; a customer with no invoices gets NULL.
                invoiced = ",(select sum(fldqty*fldnights*fldprice) from tblinvoice LEFT JOIN tblinvoicedetail ON tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid WHERE tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid)as invoiced"
            End If

            Dim payed As String = ""
            If OpenstaandBedragOpzoekenToolStripMenuItem.Checked Then
                payed = ",(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldcustomerid = tblcustomerids.fldcustomerid)as payed"
            End If

            Dim partner As String = ""
            ' Each partner field, taken from the contact with index 1, needs its own scalar
            ' subquery; a missing partner gives NULL, which is shown as an empty string.
            If PartnerToolStripMenuItem.Checked Then
                partner = ",(select fldname from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid and tblcustomercontacts.fldindex = 1) as fldpartnername"
                partner += ",(select fldfirstname1 from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid and tblcustomercontacts.fldindex = 1) as fldpartnerfirstname"
                partner += ",(select fldadress from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid and tblcustomercontacts.fldindex = 1) as fldpartneradress"
                partner += ",(select fldzipcode from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid and tblcustomercontacts.fldindex = 1) as fldpartnerzipcode"
                partner += ",(select fldcity from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerids.fldcustomerid and tblcustomercontacts.fldindex = 1) as fldpartnercity"
            End If

            Dim account As String = ""
            If BedragKlantenrekeningOpzoekenToolStripMenuItem.Checked Then
                ' Only payments with invoice id 0 are summed, so that amount counts only payments
                ' not linked to an invoice.
                account = ",(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldcustomerid = tblcustomerids.fldcustomerid and tblinvoicepayment.fldinvoiceid = 0)as customeraccount"
            End If

            Dim sql As String = " select tblcustomerids.fldcustomerid,tblcustomerids.fldlanguage,(select fldshortname from tblcountry where tblcustomerids.fldcountry = tblcountry.fldcountry) as fldcountry,tblcustomerids.fldtva,tblcustomerids.fldphone1,tblcustomerids.fldfax1,tblcustomerids.fldmobile1,tblcustomerids.fldemail1,tblcustomerids.fldtitle,tblcustomerids.fldcarid1,"
            sql += "tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldfirstname2,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomercontacts.fldstate,(select fldshortname from tblcountry where tblcustomercontacts.fldnation = tblcountry.fldcountry)as fldnation,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby"
            sql += partner
            sql += rese
            sql += invoiced
            sql += payed
            sql += account
            sql += " FROM tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid " & criteria & " "
            sql += keys
            ' Sorted by the main contact's name fields and city; customers without a contact sort
            ' by NULL values.
            sql += " ORDER BY tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldfirstname2,tblcustomercontacts.fldcity;"

            cn = mysql.open("", "", "", "", True)
            ' The full query text is written to the transaction log before it runs.
            cm.UpdateGdprTransactions(cn, CurrentUsername, 0, "ALLE", "Klantenlisting", "Werking", "geen", "-", "", "SQL : " & sql)

            rs = New ADODB.Recordset
            rs.Open(sql, cn)
            vs.Redraw = False
            ' Row 0 is the grid header, so the data starts at row 1 and one extra row is needed.
            vs.Rows.Count = rs.RecordCount + 1
            Dim row As Integer = 1
            Do While Not rs.EOF
                vs.Item(row, "customerid") = rs.Fields("fldcustomerid").Value
                vs.Item(row, "title") = rs.Fields("fldtitle").Value
                vs.Item(row, "customer") = rs.Fields("fldname").Value
                vs.Item(row, "firstname1") = rs.Fields("fldfirstname1").Value
                vs.Item(row, "firstname2") = rs.Fields("fldfirstname2").Value
                vs.Item(row, "adress") = rs.Fields("fldadress").Value
                vs.Item(row, "zipcode") = rs.Fields("fldzipcode").Value
                vs.Item(row, "city") = rs.Fields("fldcity").Value
                vs.Item(row, "state") = rs.Fields("fldstate").Value
                vs.Item(row, "country") = rs.Fields("fldcountry").Value
                vs.Item(row, "nation") = rs.Fields("fldnation").Value
                vs.Item(row, "phone") = rs.Fields("fldphone1").Value
                vs.Item(row, "fax") = rs.Fields("fldfax1").Value
                vs.Item(row, "mobile") = rs.Fields("fldmobile1").Value
                vs.Item(row, "email") = rs.Fields("fldemail1").Value

                ' Maps the stored language value to a two-letter code; any value not listed shows
                ' "?".
                Select Case rs.Fields("fldlanguage").Value
                    Case Languages.Dutch
                        vs.Item(row, "language") = "NL"
                    Case Languages.French
                        vs.Item(row, "language") = "FR"
                    Case Languages.English
                        vs.Item(row, "language") = "EN"
                    Case Languages.German
                        vs.Item(row, "language") = "DE"
                    Case Languages.Danish
                        vs.Item(row, "Language") = "DK"
                    Case Else
                        vs.Item(row, "language") = "?"
                End Select

                vs.Item(row, "birthdate") = rs.Fields("fldbirthdate").Value
                vs.Item(row, "birthplace") = rs.Fields("fldbirthplace").Value
                vs.Item(row, "carid") = rs.Fields("fldcarid1").Value
                vs.Item(row, "idcard") = rs.Fields("fldidcard").Value
                vs.Item(row, "idgiveby") = rs.Fields("fldidgiveby").Value

                If LaatsteReserveringOpzoekenToolStripMenuItem.Checked Then
                    If Not IsDBNull(rs.Fields("reservation").Value) Then
                        ' A reservation object is loaded per row on the open connection, so this
                        ' option adds one lookup for each customer that has a reservation.
                        Dim res As New clReservation(rs.Fields("reservation").Value, cn)
                        ' Stored as an lstItem so that btReservation_Click can recover the
                        ' reservation id from the cell.
                        vs.Item(row, "reservation") = New lstItem(res.getID, res.getRes, "", 0)
                        vs.Item(row, "begindate") = res.getBegin
                        vs.Item(row, "enddate") = res.getEnd
                        vs.Item(row, "objects") = res.getObjects
                        If ObjectOppervlakteToolStripMenuItem.Checked Then
                            vs.Item(row, "objectsize") = res.getObjectssize
                        End If
                    End If
                End If

                If TotaalGefactureerdOpzoekenToolStripMenuItem.Checked Then
                    If Not IsDBNull(rs.Fields("invoiced").Value) Then
                        vs.Item(row, "invoiced") = rs.Fields("invoiced").Value
                    Else
                        vs.Item(row, "invoiced") = 0
                    End If
                End If

                If OpenstaandBedragOpzoekenToolStripMenuItem.Checked Then
                    ' Open amount = invoiced minus paid, with NULL counted as 0: invoiced 1200 and
                    ' paid 800 give 400, and no invoices with 300 paid gives -300.
                    Dim op As Double = 0
                    If Not IsDBNull(rs.Fields("invoiced").Value) Then
                        op = CDbl(rs.Fields("invoiced").Value)
                    End If
                    If Not IsDBNull(rs.Fields("payed").Value) Then
                        op -= rs.Fields("payed").Value
                    End If
                    vs.Item(row, "open") = op
                End If

                If BedragKlantenrekeningOpzoekenToolStripMenuItem.Checked Then
                    If Not IsDBNull(rs.Fields("customeraccount").Value) Then
                        vs.Item(row, "customeraccount") = rs.Fields("customeraccount").Value
                    Else
                        vs.Item(row, "customeraccount") = 0
                    End If
                End If

                If PartnerToolStripMenuItem.Checked Then
                    If Not IsDBNull(rs.Fields("fldpartnername").Value) Then
                        vs.Item(row, "partnername") = rs.Fields("fldpartnername").Value
                    Else
                        vs.Item(row, "partnername") = ""
                    End If
                    If Not IsDBNull(rs.Fields("fldpartnerfirstname").Value) Then
                        vs.Item(row, "partnerfirstname") = rs.Fields("fldpartnerfirstname").Value
                    Else
                        vs.Item(row, "partnerfirstname") = ""
                    End If
                    If Not IsDBNull(rs.Fields("fldpartneradress").Value) Then
                        vs.Item(row, "partneradress") = rs.Fields("fldpartneradress").Value
                    Else
                        vs.Item(row, "partneradress") = ""
                    End If
                    If Not IsDBNull(rs.Fields("fldpartnerzipcode").Value) Then
                        vs.Item(row, "partnerzipcode") = rs.Fields("fldpartnerzipcode").Value
                    Else
                        vs.Item(row, "partnerzipcode") = ""
                    End If
                    If Not IsDBNull(rs.Fields("fldpartnercity").Value) Then
                        vs.Item(row, "partnercity") = rs.Fields("fldpartnercity").Value
                    Else
                        vs.Item(row, "partnercity") = ""
                    End If
                End If

                row += 1
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' Closes whatever was opened before the failure, then reports it.
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        Finally
            ' Runs after success or failure, so drawing and the cursor are always restored.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            Me.Cursor = Cursors.Default

        End Try
    End Sub

    Private Sub frmListingCustomer_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Passes the window state so the shared helper can merge or unmerge this form's toolbar
        ' with the main form.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListingCustomer_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes any toolbar merge with the main form so its toolbar is left without this form's
        ' buttons.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListingCustomer_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' When VIRTUAL is set the preview button is hidden.
        If VIRTUAL Then
            btPreview.Visible = False
        End If

        Translation()

        setMenu()
        ' The last reservation lookup is offered only when setting ST1(2) is true.
        LaatsteReserveringOpzoekenToolStripMenuItem.Visible = ST1(2)
    End Sub
    ''' <summary>
    ''' Creates a checkable menu entry for each grid column from index 1 up to, but not including,
    ''' the last seven columns, which get no entry. Each column's saved state, defaulting to 1, sets
    ''' both the check mark and the column's visibility.
    ''' </summary>
    Private Sub setMenu()
        Dim f As Integer = 0
        For f = 1 To vs.Cols.Count - 1 - 7
            column = New ToolStripMenuItem(vs.Cols(f).Caption)
            column.CheckOnClick = True
            Dim checked = cm.GetRegister(Me.Name, vs.Cols(f).Caption, 1)
            column.Checked = checked
            vs.Cols(f).Visible = checked
            ' The column index is kept in Tag because ColumnChanged needs it to find the column
            ' again.
            column.Tag = f
            btColumn.DropDownItems.Add(column)
            AddHandler column.Click, AddressOf ColumnChanged
        Next
    End Sub

    ''' <summary>
    ''' Shows or hides the column whose index is in the item's Tag, and saves the state under the
    ''' item's text, which is the same caption setMenu reads from.
    ''' </summary>
    Private Sub ColumnChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles column.Click
        Dim Checked As Boolean = CType(sender, ToolStripMenuItem).Checked
        vs.Cols(CType(sender, ToolStripMenuItem).Tag).Visible = Checked
        cm.SaveRegister(Me.Name, CType(sender, ToolStripMenuItem).Text, Checked)
    End Sub

    ''' <summary>
    ''' Prints the grid as shown, with the form title as heading, then logs the print action on its
    ''' own connection.
    ''' </summary>
    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, True)
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        cm.UpdateGdprTransactions(cn, CurrentUsername, 0, "Listing", "Afdruk lijst", "-", "Printer", "Afdruk klantenlisting", "", "")
        mysql.Close(cn)
    End Sub
    ''' <summary>
    ''' Same as printing except for the argument that requests a preview instead of direct printing.
    ''' </summary>
    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, True)

        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        cm.UpdateGdprTransactions(cn, CurrentUsername, 0, "Listing", "Afdrukvoorbeeld lijst", "-", "Printer", "Afdrukvoorbeeld klantenlisting", "", "")
        mysql.Close(cn)
    End Sub
    ''' <summary>
    ''' Prints the form itself rather than the grid data.
    ''' </summary>
    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        pp.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cm As New clCommon
        ' The third argument is the translated text, or the Dutch fallback when translation is
        ' off.
        cm.SaveExcel(vs, Me.Text, IIf(_ML, _TL(1370), "Reserveringen"))
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        cm.UpdateGdprTransactions(cn, CurrentUsername, 0, "Listing", "Export naar excel", "-", "EXPORT", "Klantenlisting", "", "")
        mysql.Close(cn)
    End Sub

    Private Sub btCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCustomer.Click
        OpenCustomer()
    End Sub

    ''' <summary>
    ''' Opens the customer of the current grid row; shared by the toolbar button and double-clicking
    ''' the grid.
    ''' </summary>
    Private Sub OpenCustomer()
        Try
            ' Row 0 is the header, so a customer is opened only when a data row is current.
            If vs.Row > 0 Then
                Dim customerid As Long = vs(vs.Row, "customerid")
                ' A zero id counts as false, so an empty customer id shows the "no customer"
                ' message instead.
                If customerid Then
                    Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Mainform.showcustomer(cn, customerid)
                    mysql.Close(cn)
                Else
                    MessageBox.Show(IIf(_ML, _TL(1372), "Geen klant"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Private Sub vs_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vs.DoubleClick
        OpenCustomer()
    End Sub

    ''' <summary>
    ''' Works only when the current row's reservation cell holds an lstItem, which is set only when
    ''' the last reservation was looked up and found.
    ''' </summary>
    Private Sub btReservation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                If TypeOf vs(vs.Row, "reservation") Is lstItem Then
                    Mainform.showreservation(CType(vs(vs.Row, "reservation"), lstItem).GetID)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub
    ''' <summary>
    ''' Collects the customer ids of the selected data rows, skipping zero ids. The array starts as
    ''' a single 0, so when nothing is selected callers get one element with value 0 rather than an
    ''' empty array.
    ''' </summary>
    Private Function getSelectedCustomers() As Array
        Dim result(0) As Long
        result(0) = 0
        Dim row As Integer = 0
        Try
            For r As Integer = 1 To vs.Rows.Count - 1
                If vs.Rows(r).Selected Then
                    Dim cid As Long = vs(r, "customerid")
                    If cid Then
                        ' Grows the array by one entry per id found; ReDim Preserve keeps the
                        ' earlier entries.
                        ReDim Preserve result(row)
                        result(row) = cid
                        row += 1
                    End If
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

        Return result
    End Function
    Private Sub btPrintenveloppes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintenveloppes.Click
        Dim cn As ADODB.Connection = Nothing
        Try
            ' Setting ST2(187) holds the id of the document used for envelopes; a value of 0 or
            ' less shows the warning instead.
            If ST2(187) > 0 Then
                cn = mysql.open("", "", "", "", True)
                Dim editor As New ValdeNia.editor
                Dim cm As New clCommon
                Dim cid As Long() = getSelectedCustomers()
                Dim filename As String = ""

                For Each c As Long In cid
                    ' The file name returned by each call is passed into the next one, so the
                    ' selected customers are printed through one shared file name.
                    filename = editor.PrintDocument(cn, CLng(ST2(187)), c, 0, 0, filename, 0, False)
                Next
                mysql.Close(cn)
                ' Printdoc is disposed only when a file name came back from at least one call.
                If filename.Length > 0 Then
                    Printdoc.Dispose()
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(1373), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            If cn IsNot Nothing Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Private Sub btPrintLabels_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrintLabels.Click
        Dim cn As ADODB.Connection = Nothing
        Try
            Dim pp As New clPrintPreview
            Dim common As New clCommon
            ' Selected ids are read before the connection opens; the full array, including the
            ' single 0 when nothing is selected, goes to PrintLabels.
            Dim customerids() As Long = getSelectedCustomers()
            cn = mysql.open("", "", "", "", True)
            pp.PrintLabels(cn, customerids)
            cm.UpdateGdprTransactions(cn, CurrentUsername, 0, "listing", "afdruk labels", "", "LABELS", "", "", "")
            mysql.Close(cn)
        Catch ex As Exception
            If cn IsNot Nothing Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Joins the mobile numbers of the selected rows with ";" and opens the SMS dialog with them
    ''' locked. Two selected rows with numbers and one without give "n1;n2" and "2 nummers".
    ''' </summary>
    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Dim strnumber As String = ""
        Dim numbers As Integer = 0

        For r As Integer = 1 To vs.Rows.Count - 1
            If vs.Rows(r).Selected Then
                ' Appending an empty string turns an empty cell into "" so the length test works.
                Dim number As String = vs(r, "mobile") & ""
                If number.Length > 0 Then
                    numbers += 1
                    If strnumber.Length > 0 Then
                        strnumber += ";"
                    End If
                    strnumber += number
                End If
            End If
        Next
        ' The dialog opens only when at least one selected row has a mobile number.
        If numbers > 0 Then
            Dim dlg As New frmsendsms
            dlg.txtnumber.Text = strnumber
            dlg.txtnumber.ReadOnly = True
            dlg.lblstatus.Text = numbers & " nummers"
            dlg.ShowDialog()
        End If

    End Sub
End Class
