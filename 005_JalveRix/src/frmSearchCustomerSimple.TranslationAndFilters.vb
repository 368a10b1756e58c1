' Gives the user customer search filters spread over tabbed pages, lets them clear the filters,
' passes the search to SearchResult, and returns OK or Cancel to the caller. Translate replaces
' captions with _TL texts only when _ML is set, and the constructor fills the fixed lookup lists.
' RefreshSearch resets the tab pages' controls, and RefreshResult also empties the vsResult grid.
' Productid is form state that the product picker sets and RefreshSearch clears. The reservation
' and assurance lists are loaded only the first time they are needed.
Imports JalveRix.clsLibrary

Partial Public Class frmSearchCustomerSimple
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stays 0 until a product is picked through btSelectProduct_Click, and goes back to 0 on every
    ''' filter reset.
    ''' </summary>
    Private Productid As Long = 0
    ''' <summary>
    ''' Shared helper that opens and closes connections and reports errors for all handlers of the
    ''' form.
    ''' </summary>
    Private mysql As New clMySQL
#Region "[Translation]"
    ''' <summary>
    ''' Does nothing when _ML is false, so the designer captions stay as they are.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(2337) '"Search Customer"
                btmnNewSearch.ToolTipText = _TL(2338) '"New search"
                btmnRefresh.ToolTipText = _TL(2339) '"Refresh"
                btmnSearch.ToolTipText = _TL(2340) '"Search"
                btmnPrint.ToolTipText = _TL(2341) '"Print results"
                mnbtPreview.ToolTipText = _TL(2342) '"Preview results"
                ToolStripButton1.ToolTipText = _TL(2343) '"Advanced Options"
                ToolStripLabel1.Text = _TL(2344) '"Search Customer"
                ToolStripLabel2.Text = _TL(2345) '"Results"
                simple.Text = _TL(2346) '"Simple"
                _lblcaption_33.Text = _TL(2347) '"Label"
                chkFrom.Text = _TL(2348) '"With"
                _lblcaption_32.Text = _TL(2349) '"Information"
                _lblcaption_31.Text = _TL(2350) '"Until"
                _lblcaption_30.Text = _TL(2351)
                _lblcaption_29.Text = _TL(2352)
                _lblcaption_28.Text = _TL(2353) '"To"
                _lblcaption_27.Text = _TL(2354) '"Subscribed from"
                _lblcaption_26.Text = _TL(2355) '"Doesn't contain"
                _lblcaption_25.Text = _TL(2356) '"Until"
                _lblcaption_24.Text = _TL(2357) '"Until"
                _lblcaption_23.Text = _TL(2358) '"Reclame"
                optemail0.Text = _TL(2359) '"All"
                optemail1.Text = _TL(2360) '"Have E-mail"
                optemail2.Text = _TL(2361) '"No us"
                _lblcaption_22.Text = _TL(2362) '"E-mail"
                _lblcaption_21.Text = _TL(2363) '"Language"
                _lblcaption_20.Text = _TL(2364) '"Criteria"
                _lblcaption_19.Text = _TL(2365) '"Type"
                _lblcaption_17.Text = _TL(2366) '"Section"
                Label2.Text = _TL(2367) '"Section"
                Label3.Text = _TL(2368) '"Section"
                Advanced.Text = _TL(2369) '"Advanced"
                _lblcaption_18.Text = _TL(2370) '"Year"
                _lblcaption_16.Text = _TL(2371) '"Criteria"
                _lblcaption_15.Text = _TL(2372) '"Member"
                _lblcaption_12.Text = _TL(2373) '"Subscription"
                _lblcaption_10.Text = _TL(2374) '"Result"
                GroupBox1.Text = _TL(2375) '"Don't want mailings "
                optMailing1.Text = _TL(2376) '"Surface mail"
                optMailing2.Text = _TL(2377) '"Electronic mail"
                chkanniversary.Text = _TL(2378) '"Anniversary"
                chkCompleteAdress.Text = _TL(2379) '"Full address"
                chkSociety.Text = _TL(2380) '"Companies"
                chkNOTRefused.Text = _TL(2381) '"Only those who accept mails"
                chkRefused.Text = _TL(2382) '"Only those who don't accept mails"
                _lblcaption_1.Text = _TL(2383) '"Field for the complete address "
                chkExtraPersons.Text = _TL(2384) '"Show extra persons"
                Invoice.Text = _TL(2385) '"Invoice"
                chkInvoice.Text = _TL(2386) '"With invoice in"
                _lblcaption_7.Text = _TL(2387) '"No financial ident."
                _lblcaption_9.Text = _TL(2388) '"Expired invoice"
                _lblcaption_6.Text = _TL(2389) '"Open invoice in"
                chkCustomerAccount.Text = _TL(2390) '"Show customer account"
                chkOpenInvoice.Text = _TL(2391) '"Show open invoice"
                reservation.Text = _TL(2392) '"Reservation"
                chkSearchreservation.Text = _TL(2393) '"With reservation"
                _lblcaption_5.Text = _TL(2394) '"Information"
                _lblcaption_0.Text = _TL(2395) '"Product"
                _lblcaption_3.Text = _TL(2396) '"Language"
                _lblcaption_4.Text = _TL(2397) '"Section"
                chkReservationproducts.Text = _TL(2398) '"Show products"
                Leden.Text = _TL(2399) '"Members"
                _lblcaption_34.Text = _TL(2400) '"Show"
                optMember1.Text = _TL(2401) '"Number of members"
                optMember2.Text = _TL(2402) '"Each member"
                _lblcaption_35.Text = _TL(2403) '"Label members"
                _lblcaption_36.Text = _TL(2404) '"Section"
                btOK.Text = _TL(2405) '"OK"
                btCancel.Text = _TL(2406) '"Cancel"
            End If
        Catch Ex As Exception
            ' The error is reported, not rethrown. If one lookup fails, the captions after it keep
            ' their designer text.
            mysql.Errorhandler(Ex.Message, Ex.ToString, False, "", 0, False, False)
        End Try

    End Sub
#End Region
    ''' <summary>
    ''' Set by the caller. Every reset copies it into chkSociety, so the company filter comes back
    ''' to the caller's choice.
    ''' </summary>
    Public blnCompany As Boolean = False
    Private CM As New clCommon
    Public Sub New()

        ' Deze aanroep is vereist door de designer.
        InitializeComponent()
        ' IIf evaluates both branches, so _TL is called even when _ML is false. The four items are
        ' added in a fixed order, which decides the SelectedIndex of each language.
        cboLanguage.Items.Add(IIf(_ML, _TL(3081), "Nederlands"))
        cboLanguage.Items.Add(IIf(_ML, _TL(3082), "Frans"))
        cboLanguage.Items.Add(IIf(_ML, _TL(3083), "Engels"))
        cboLanguage.Items.Add(IIf(_ML, _TL(3084), "Duits"))

        ' The reservation tab is shown or hidden by ST1(2) when the form is built.
        reservation.TabVisible = ST1(2)
        dtAnniversary.Value = Now.Date
        ' Voeg eventuele initialisaties toe na de InitializeComponent() aanroep.
        For Each Advert As lstItem In Advertising
            cboReclame.Items.Add(Advert)
        Next Advert

        For Each cri As lstItem In cCriteria
            lstCriteria.Items.Add(cri)
        Next cri

        Dim clsCommon = New clCommon

        clsCommon.LoadSections(cboSection, True)

        For Each it As lstItem In TypeCustomer
            cbType.Items.Add(it)
        Next

        ' Starts one year ahead because the counter is decremented before each add. With current
        ' year Y the list holds Y, Y-1, down to Y-9, which is ten entries with the newest first.
        Dim iYear As Integer = Now.Year + 1
        For n = 0 To 9
            iYear -= 1
            cboInvoiceYear.Items.Add(iYear)

        Next n


    End Sub

    ''' <summary>
    ''' Keeps only the first grid row, so all previous result rows are removed.
    ''' </summary>
    Private Sub RefreshResult()
        RefreshSearch()
        vsResult.Rows.Count = 1
    End Sub

    ''' <summary>
    ''' Only the direct children of each tab page are visited. Controls placed inside a group box or
    ''' panel on a page are not reset here.
    ''' </summary>
    Private Sub RefreshSearch()
        Dim ctrl As Object
        For Each pgPage As Object In C1DockingTab1.TabPages
            For Each ctrl In pgPage.Controls
                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).Clear()
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).SelectedIndex = -1
                ElseIf TypeOf ctrl Is DateTimePicker Then
                    CType(ctrl, DateTimePicker).Value = Now.Date
                ElseIf TypeOf ctrl Is RadioButton Then
                    ' Each radio group falls back to the option whose name ends in "0", such as
                    ' optemail0. A group with no such name, like optMember1 and optMember2, ends
                    ' with none checked.
                    If CType(ctrl, RadioButton).Name.EndsWith("0") Then
                        CType(ctrl, RadioButton).Checked = True
                    Else
                        CType(ctrl, RadioButton).Checked = False
                    End If
                ElseIf TypeOf ctrl Is CheckBox Then
                    CType(ctrl, CheckBox).Checked = False
                ElseIf TypeOf ctrl Is CheckedListBox Then
                    For n As Integer = 0 To CType(ctrl, CheckedListBox).Items.Count - 1
                        CType(ctrl, CheckedListBox).SetItemChecked(n, False)
                    Next n
                End If
            Next
        Next
        ' These defaults must follow the loop, because the loop unchecks every checkbox and would
        ' undo them.
        chkNOTRefused.Checked = True
        chkSociety.Checked = blnCompany

        ' Clearing the id here keeps an emptied product box from leaving a hidden product filter
        ' in place.
        Productid = 0
    End Sub

    Private Sub btmnNewSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnNewSearch.Click
        RefreshSearch()
    End Sub

    Private Sub btmnRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnRefresh.Click
        RefreshResult()
    End Sub

    ''' <summary>
    ''' The form button and the toolbar button run the same search.
    ''' </summary>
    Private Sub btSearch_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSearch.Click, btmnSearch.Click
        SearchResult()
    End Sub

    ''' <summary>
    ''' Double-clicking a result row also accepts the dialog. Assigning DialogResult closes a form
    ''' that was shown modally.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btOK.Click, vsResult.DoubleClick
        DialogResult = DialogResult.OK
    End Sub

    Private Sub btCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub btmnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btmnPrint.Click
        Dim pp As New clPrintPreview
        ' Print and preview differ only in the fourth argument, which is False here and True in
        ' the preview handler. Both fit the grid to the page width and use the form title.
        pp.PrintFlex(vsResult, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Text)
    End Sub

    Private Sub mnbtPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtPreview.ButtonClick, SchermToolStripMenuItem.Click
        Dim pp As New clPrintPreview
        pp.PrintFlex(vsResult, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Text)
    End Sub

    ''' <summary>
    ''' Exports the current grid contents to Excel under the form title.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        CM.ExportExcel(vsResult, Text)
    End Sub

    Private Sub btSelectProduct_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btSelectProduct.Click
        ' The connection is opened only for the picker call and closed right after. txtProduct
        ' then shows whatever description holds once SelectProduct returns.
        Dim dbconn As ADODB.Connection = mysql.open()
        Dim description As String = ""
        Productid = CM.SelectProduct(dbconn, description)
        txtProduct.Text = description
        mysql.Close(dbconn)
    End Sub

    Private Sub chkExtraPersons_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkExtraPersons.CheckedChanged
        ' The "index" column is hidden unless extra persons are requested.
        vsResult.Cols("index").Visible = chkExtraPersons.Checked
    End Sub

    ''' <summary>
    ''' Each list is filled only while it is empty, so clicking the tab again adds no duplicates and
    ''' runs no further queries.
    ''' </summary>
    Private Sub reservation_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles reservation.Click
        If cboReservationtype.Items.Count = 0 Then CM.InsertReservationType(cboReservationtype)
        If cboReservationState.Items.Count = 0 Then CM.InsertReservationStatus(cboReservationState, True)
        If cboTarifName.Items.Count = 0 Then CM.GetTariffs(cboTarifName)
    End Sub

    Private Sub simple_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles simple.GotFocus
        txtName.Focus()
    End Sub

    Private Sub tbAssurance_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tbAssurance.GotFocus
        ' The same empty-list guard applies here. If the table has no rows, the list stays empty
        ' and the query runs again on the next focus.
        If cbAssurance.Items.Count > 0 Then Exit Sub
        Dim dbconn As ADODB.Connection = mysql.open()
        Dim rs As New ADODB.Recordset
        ' A forward-only, read-only cursor is enough because the rows are read once in order.
        ' Distinct with order by gives each vendor once, sorted.
        rs.Open("select distinct fldvendor from tblassurance order by fldvendor;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        Do While Not rs.EOF
            cbAssurance.Items.Add(rs.Fields("fldvendor").Value.ToString)
            rs.MoveNext()
        Loop
        rs.Close()
        mysql.Close(dbconn)
    End Sub

    Private Sub vsResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsResult.Click
        ' Shows how many grid rows are selected. The count is converted to text implicitly.
        txtSelected.Text = vsResult.Rows.Selected.Count
    End Sub

End Class
