' Provides a Windows Forms control for viewing, searching, entering and saving one customer. A
' customer is loaded either from the database (LoadCustomer, then LoadPartner) or from a
' clsLibrary.clCustomer object (LoadCustomerFromMem), is edited in the fields, and is written back
' by SaveCustomer. SaveCustomer updates tblcustomerids and the index-0 and index-1 rows of
' tblcustomercontacts, and creates the rows first when CurrentCustomer is 0. All methods share
' CurrentCustomer (0 means not yet stored), Changed, blnLoading and blnLoaded, and they tell the
' host about loads, saves, resets and edits through events. InitUserControl must fill the combo
' lists before any load, because every selection is found by looking up an ID in those lists.
' Typing a surname for an unsaved customer fills the vsResult grid with matches, and picking a row
' there loads that customer.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class Customer
    Inherits System.Windows.Forms.UserControl
    ''' <summary>
    ''' Used to open and close connections, read back the new customer ID after an insert, and send
    ''' every caught exception to Errorhandler.
    ''' </summary>
    Private mysql As New JalveRix.clMySQL
    Dim CM As New JalveRix.clCommon
    ''' <summary>
    ''' Set to True by the edit handlers, by the type, country and language handlers, and by
    ''' Emptyfields. Set back to False at the end of each successful load and save. It is kept apart
    ''' from chkChanged, which is stored as fldmanualchanged.
    ''' </summary>
    Public Changed As Boolean = False
    ''' <summary>
    ''' 0 means the fields hold a customer that is not yet stored. SaveCustomer inserts new rows in
    ''' that case, and the surname search and the duplicate-address check run only while it is 0.
    ''' LoadCustomer, LoadCustomerFromMem and SaveCustomer set it to a real ID.
    ''' </summary>
    Public CurrentCustomer As Long = 0
    ''' <summary>
    ''' Most of these events pass data in the sender argument rather than the control itself.
    ''' Usually that is CurrentCustomer. CustomerChangeName passes the display name string,
    ''' CustomerLanguageChanged passes the language ID and CustomerChangeType passes the type ID.
    ''' </summary>
    Public Event CustomerChanged As System.EventHandler
    Public Event CustomerChangedReset As System.EventHandler
    Public Event Customer_value_changed As System.EventHandler
    Public Event CustomerLoaded As System.EventHandler
    Public Event CustomerSaved As System.EventHandler
    Public Event CustomerEmptyFields As System.EventHandler
    Public Event CustomerChangeName As System.EventHandler
    Public Event CustomerLanguageChanged As System.EventHandler
    Public Event CustomerChangeType As System.EventHandler

    ''' <summary>
    ''' Runs only when _ML is True. It then replaces the designer captions of the labels, the two
    ''' sex options and the grid columns with _TL entries. Otherwise the designer text stays. The
    ''' grid columns are addressed by key, so the keys "name", "adress", "zip", "city" and "country"
    ''' must exist in vsResult or this throws. Errorhandler then reports it and the remaining
    ''' captions stay untranslated.
    ''' </summary>
    Private Sub Translate()
        Try
            If JalveRix.clGlobal._ML = True Then
                customerLabel1.Text = JalveRix.clGlobal._TL(2133)
                CustomerLabel14.Text = JalveRix.clGlobal._TL(2134)
                CustomerLabel2.Text = JalveRix.clGlobal._TL(2135)
                CustomerLabel3.Text = JalveRix.clGlobal._TL(2136)
                CustomerLabel4.Text = JalveRix.clGlobal._TL(2137)
                CustomerLabel5.Text = JalveRix.clGlobal._TL(2138)
                CustomerLabel6.Text = JalveRix.clGlobal._TL(2139)
                CustomerLabel7.Text = JalveRix.clGlobal._TL(2140)
                CustomerLabel9.Text = JalveRix.clGlobal._TL(2141)
                CustomerLabel10.Text = JalveRix.clGlobal._TL(2142)
                CustomerLabel8.Text = JalveRix.clGlobal._TL(2143)
                CustomerLabel29.Text = JalveRix.clGlobal._TL(2144)
                CustomerLabel11.Text = JalveRix.clGlobal._TL(2145)
                CustomerLabel15.Text = JalveRix.clGlobal._TL(2146)
                CustomerLabel12.Text = JalveRix.clGlobal._TL(2147)
                CustomerLabel13.Text = JalveRix.clGlobal._TL(2148)
                CustomerLabel32.Text = JalveRix.clGlobal._TL(2149)
                optSexM.Text = JalveRix.clGlobal._TL(2150)
                optSexF.Text = JalveRix.clGlobal._TL(2151)
                CustomerLabel18.Text = JalveRix.clGlobal._TL(2152)
                CustomerLabel21.Text = JalveRix.clGlobal._TL(2154)
                CustomerLabel30.Text = JalveRix.clGlobal._TL(2155)
                CustomerLabel22.Text = JalveRix.clGlobal._TL(2158)
                vsResult.Cols("name").Caption = JalveRix.clGlobal._TL(2159)
                vsResult.Cols("adress").Caption = JalveRix.clGlobal._TL(2160)
                vsResult.Cols("zip").Caption = JalveRix.clGlobal._TL(2161)
                vsResult.Cols("city").Caption = JalveRix.clGlobal._TL(2162)
                vsResult.Cols("country").Caption = JalveRix.clGlobal._TL(2163)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Dim blnBackGroundoperation As Boolean = False
    ''' <summary>
    ''' True while a load fills the fields. txtname_TextChanged checks it so that filling txtname
    ''' does not mark the record changed or start a surname search. The other change handlers do not
    ''' check it, which is why each load clears Changed and chkChanged at the end.
    ''' </summary>
    Public blnLoading As Boolean = False

    ''' <summary>
    ''' Set in the Finally of InitUserControl, so the lists count as initialised even if filling
    ''' them failed partway.
    ''' </summary>
    Dim blnLoaded As Boolean = False
    ''' <summary>
    ''' When True, SaveCustomer writes fldmailing = 1 whatever chkMailing shows. Loading and
    ''' Emptyfields set it back to False.
    ''' </summary>
    Public blnMailing As Boolean = False
    Public FieldMobile As String = ""
    ''' <summary>
    ''' Translate runs on every Load. InitUserControl is skipped when a LoadCustomer or
    ''' LoadCustomerFromMem call made before the control was shown has already filled the lists.
    ''' </summary>
    Private Sub Customer_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Call Translate()
        If blnLoaded = False Then InitUserControl()

    End Sub
    ''' <summary>
    ''' Fills the language, country, nation, advertising and type combos from clGlobal and picks the
    ''' defaults. Setting SelectedIndex here fires the cbType, cbCountry, cbLanguage and cbNation
    ''' handlers, so those side effects, such as Changed becoming True, happen during
    ''' initialisation. Any exception is swallowed silently. Finally still marks the control loaded.
    ''' </summary>
    Private Sub InitUserControl()
        Try
            Dim lItem As clsLibrary.lstItem
            Dim Country As clsLibrary.lstCountry

            ' GetDefaultLanguage's result is used directly as a SelectedIndex of cbLanguage, here
            ' and in cbCountry_SelectedIndexChanged and Emptyfields. The order of these five Add
            ' calls must therefore match the values that method returns. The fifth entry has the
            ' fixed ID 4 and a text that does not go through _TL.
            cbLanguage.Items.Add(New clsLibrary.lstItem(clGlobal.Languages.Dutch, IIf(clGlobal._ML = True, _TL(3115), "Nederlands"), "", 0))
            cbLanguage.Items.Add(New clsLibrary.lstItem(clGlobal.Languages.French, IIf(clGlobal._ML = True, _TL(3116), "Frans"), "", 0))
            cbLanguage.Items.Add(New clsLibrary.lstItem(clGlobal.Languages.English, IIf(clGlobal._ML = True, _TL(3117), "Engels"), "", 0))
            cbLanguage.Items.Add(New clsLibrary.lstItem(clGlobal.Languages.German, IIf(clGlobal._ML = True, _TL(3118), "Duits"), "", 0))
            cbLanguage.Items.Add(New clsLibrary.lstItem(4, "Deens", "", 0))
            cbLanguage.SelectedIndex = 0
            ' Each country is added to cbCountry and cbNation in the same order, so an index means
            ' the same country in both lists. cbCountry_SelectedIndexChanged relies on this when
            ' it copies the index across.
            For Each Country In clGlobal.Country
                cbCountry.Items.Add(Country)
                cbNation.Items.Add(Country)
                ' Only the country whose ID equals ST2(160) becomes the default, and its default
                ' language is selected. If no country matches, both country combos stay unselected
                ' (-1) and the language stays at position 0.
                If Country.GetID = clGlobal.ST2(160) Then
                    cbCountry.SelectedIndex = cbCountry.Items.Count - 1
                    cbNation.SelectedIndex = cbNation.Items.Count - 1
                    cbLanguage.SelectedIndex = Country.GetDefaultLanguage()
                End If
            Next
            For Each lItem In clGlobal.Advertising
                cbAdvertising.Items.Add(lItem)
            Next
            ' With ST1(280) set, the three sex options and their label become visible and
            ' tab-reachable. pnCustomerPart2 is moved 36 pixels down to make room, once per call
            ' of this method.
            If clGlobal.ST1(280) = True Then
                CustomerLabel32.Visible = True
                optSex1.Visible = True
                optSex1.TabStop = True
                optSexM.Visible = True
                optSexM.TabStop = True
                optSexF.Visible = True
                optSexF.TabStop = True
                pnCustomerPart2.Top += 36
            End If
            For Each lItem In clGlobal.TypeCustomer
                cbType.Items.Add(lItem)
            Next
            ' If clGlobal.TypeCustomer is empty, this throws before chkChanged is reset. The empty
            ' Catch hides that, and Finally still sets blnLoaded.
            cbType.SelectedIndex = 0

            ' Clears the tick that the cbNation selection above put there through _Changed, so a
            ' freshly initialised control does not show as manually changed.
            chkChanged.Checked = False

        Catch ex As Exception

        Finally
            blnLoaded = True
        End Try


    End Sub
    ''' <summary>
    ''' Puts the control back to an unsaved, blank customer. CurrentCustomer becomes 0, the country
    ''' lists are refilled with the default selected, the title is reset and all text fields and the
    ''' partner fields are cleared. lSendEvent only controls CustomerEmptyFields, and
    ''' CustomerChangedReset is always raised. Afterwards Changed is True and chkChanged is ticked,
    ''' so a blank form counts as modified.
    ''' </summary>
    Public Sub Emptyfields(Optional lSendEvent As Boolean = True)
        Dim countries As clsLibrary.lstCountry
        Dim lItem As clsLibrary.lstItem
        Dim lang As clGlobal.Languages
        Try
            CurrentCustomer = 0
            lblID.Text = "{}"
            cbType.SelectedIndex = 0

            ' Position 0 is the fallback. It is replaced below by the default country's language
            ' when a country matches ST2(160).
            cbLanguage.SelectedIndex = 0 'dutch
            ' The lists are cleared before refilling because InitUserControl already added every
            ' country. Without the Clear, each call would append a duplicate set.
            cbCountry.Items.Clear()
            cbNation.Items.Clear()
            For Each countries In clGlobal.Country
                cbCountry.Items.Add(countries)
                cbNation.Items.Add(countries)
                If countries.GetID = clGlobal.ST2(160) Then
                    cbCountry.SelectedIndex = cbCountry.Items.Count - 1
                    cbNation.SelectedIndex = cbNation.Items.Count - 1
                    cbLanguage.SelectedIndex = countries.GetDefaultLanguage()
                End If
            Next

            ' Takes the first lstTitles entry whose ID equals Languages.Dutch. This is fixed here
            ' and does not follow the language just selected. If lstTitles has entries but none
            ' for that ID, cbTitle keeps its previous text.
            If clGlobal.lstTitles.Count > 0 Then
                lang = clGlobal.Languages.Dutch
                For Each lItem In clGlobal.lstTitles
                    If lItem.GetID = lang Then
                        cbTitle.Text = lItem.GetDescription()
                        Exit For
                    End If
                Next
            Else
                cbTitle.Text = ""
            End If

            txtname.Clear()
            txtfirstname.Clear()
            txtfirstname2.Clear()
            txtAdress.Clear()
            txtbirthdate.Clear()
            txtBirthplace.Clear()
            txtcar1.Clear()
            txtCar2.Clear()
            txtcity.Clear()
            txtemail1.Clear()
            txtmobile1.Clear()
            txtID.Clear()
            txtIDGiven.Clear()
            txtPhone1.Clear()
            txtState.Clear()
            txtzipcode.Clear()

            txtPFName.Clear()
            txtPName.Clear()
            txtbirthdatePartner.Clear()
            txtBirthplacePartner.Clear()

            chkMailing.Checked = False
            If cbAdvertising.Items.Count > 0 Then cbAdvertising.SelectedIndex = 0
            ' Defaults to male. SaveCustomer writes this as fldsex = 1 unless another option is
            ' picked.
            optSexM.Checked = True
            blnMailing = False
            FieldMobile = ""
            Changed = True
            ' CurrentCustomer is already 0 at this point, so listeners receive 0 as the sender.
            If lSendEvent = True Then RaiseEvent CustomerEmptyFields(CurrentCustomer, EventArgs.Empty)
            RaiseEvent CustomerChangedReset(CurrentCustomer, EventArgs.Empty)
            chkChanged.Checked = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Setting the text fires txtname_TextChanged. With CurrentCustomer 0 and blnLoading False,
    ''' this can start the surname search and show vsResult.
    ''' </summary>
    Public Sub SetName(ByVal lName As String)
        txtname.Text = lName
    End Sub
    Public Sub SetEmail(ByVal lEmail As String)
        txtemail1.Text = lEmail
    End Sub
    ''' <summary>
    ''' Fills the fields from an in-memory customer without reading the customer tables. The
    ''' exception is type 1, which needs the society list and opens its own connection for it. The
    ''' sex options are not touched here. It ends with the same event order as LoadCustomer:
    ''' CustomerChanged, CustomerLoaded, CustomerChangeName, then CustomerChangedReset.
    ''' </summary>
    Public Sub LoadCustomerFromMem(ByVal cus As clsLibrary.clCustomer)
        blnLoading = True
        'this code is added to ensure that once the form is loaded the load customer proc will go to the select statement right away skipping all the filloption procedures
        If blnLoaded = False Or cbType.Items.Count = 0 Then
            InitUserControl()
        End If
        Dim proc As New Procedures
        ' Setting the type fires cbType_SelectedIndexChanged. For position 1 that handler already
        ' opens a connection and fills cbSociety.
        cbType.SelectedIndex = proc.GetIndex(cbType.vComboBox, cus._getType())
        If cus._getType = 1 Then
            ' LoadSociety queries only while cbSociety is empty, so after the type handler this
            ' mostly just opens and closes a connection. Any error while selecting the society is
            ' swallowed, and the society then stays as it was.
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            Try
                LoadSociety(dbconn)

                cbSociety.SelectedIndex = proc.GetIndex(cbSociety.vComboBox, cus.get_Society)
            Catch ex As Exception

            End Try
            dbconn.Close()
        End If
        ' The country is set before the nation and the language. The cbCountry handler copies its
        ' index to cbNation and picks the country's default language, and the next two lines then
        ' replace both with the stored values.
        cbCountry.SelectedIndex = CM.GetCountyIndex(cbCountry.vComboBox, cus.getCountry())
        cbNation.SelectedIndex = CM.GetCountyIndex(cbNation.vComboBox, cus.getNation())

        cbLanguage.SelectedIndex = proc.GetIndex(cbLanguage.vComboBox, cus.getLanguage)
        cbTitle.Text = cus.getTitle()
        txtname.Text = cus.getName()
        txtfirstname.Text = cus.GetFirstname(True)
        txtfirstname2.Text = cus.GetFirstname(False)
        txtAdress.Text = cus.getAdress()
        Try
            ' VB's Or evaluates both sides. A DBNull birthdate therefore makes the comparison with
            ' "" throw, and the Catch leaves the field blank. An empty string passes the first
            ' test and is copied as empty text anyway.
            If Not IsDBNull(cus.getBirthdate()) Or cus.getBirthdate <> "" Then
                txtbirthdate.Text = cus.getBirthdate
            Else
                txtbirthdate.Text = ""
            End If

        Catch ex As Exception
            txtbirthdate.Text = ""
        End Try
        txtBirthplace.Text = cus.getBirthplace()
        txtcar1.Text = cus.getCarId(1)
        txtCar2.Text = cus.getCarId(2)

        txtcity.Text = cus.getCity()
        txtemail1.Text = cus.getEmail()
        txtmobile1.Text = ""

        txtID.Text = cus.getIDcard()
        txtIDGiven.Text = cus.getIDGiveby()
        txtPhone1.Text = cus.getPhone()
        txtState.Text = cus.getState()
        txtzipcode.Text = cus.getZip()

        chkMailing.Checked = cus.getMailing()
        txtmobile1.Text = cus.getMobile()

        ' Set after the fields are filled. blnLoading is still True, so the txtname change above
        ' did not start a search even though CurrentCustomer was still the old value.
        Me.CurrentCustomer = cus.getID
        lblID.Text = "{" & CurrentCustomer & "}"

        cbAdvertising.SelectedIndex = proc.GetIndex(cbAdvertising.vComboBox, cus.getAdvertising)

        txtPName.Text = cus.GetPartnername()
        txtPFName.Text = cus.getPartnerfirstname()
        Try
            If Not IsDBNull(cus.getPartnerBrithdate) Or cus.getPartnerBrithdate <> "" Then
                txtbirthdatePartner.Text = cus.getPartnerBrithdate
            Else
                txtbirthdatePartner.Text = ""
            End If

        Catch ex As Exception
            txtbirthdatePartner.Text = ""
        End Try

        txtBirthplacePartner.Text = cus.getPartnerBirthplace()

        ' Cleared here because the combo and text handlers fired during the fill have set Changed
        ' back to True.
        Changed = False

        RaiseEvent CustomerChanged(CurrentCustomer, EventArgs.Empty)
        RaiseEvent CustomerLoaded(CurrentCustomer, EventArgs.Empty)
        RaiseEvent CustomerChangeName(cus.getFirstnameAndName, EventArgs.Empty)
        blnMailing = False
        FieldMobile = ""
        ' Unlike LoadCustomer, which restores fldmanualchanged, the in-memory path always ends
        ' unticked.
        chkChanged.Checked = False
        RaiseEvent CustomerChangedReset(CurrentCustomer, EventArgs.Empty)

        blnLoading = False
    End Sub
    ''' <summary>
    ''' Reads one customer by ID using the caller's open connection, which is left open. It fills
    ''' every field, then the partner through LoadPartner, and raises the load events. lCount
    ''' records how far the method got, and Errorhandler receives it together with the ID and the
    ''' SQL. If no row matches, the form is emptied instead. After the recordset is closed, a
    ''' warning box appears when fldrefused was set.
    ''' </summary>
    Public Sub LoadCustomer(ByVal dbconn As ADODB.Connection, ByVal lID As Long)
        blnLoading = True
        Dim lSQL As String = ""

        Dim lRecordset As ADODB.Recordset
        Dim lCount As Integer = 0
        Dim blnWarning As Boolean = False

        Try
            lCount = 1
            'this code is added to ensure that once the form is loaded the load customer proc will go to the select statement right away skipping all the filloption procedures
            If blnLoaded = False Then
                InitUserControl()
            End If
            lCount = 2
            Dim proc As New Procedures

            ' The fldindex = 0 condition sits in the ON clause, so a customer without a main
            ' contact row still returns one row, with NULL contact columns. lID is a Long, so only
            ' digits are concatenated into the statement.
            lSQL = " select tblcustomerids.fldrefused,tblcustomerids.fldcustomerid, tblcustomerids.fldtypecustomer, tblcustomerids.fldmailing, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1, tblcustomercontacts.fldfirstname2, tblcustomercontacts.fldadress,tblcustomercontacts.fldstate,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcustomerids.fldcountry, tblcustomercontacts.fldnation,tblcustomerids.fldphone1,tblcustomerids.fldmobile1,tblcustomerids.fldemail1,tblcustomerids.fldtitle,tblcustomerids.fldlanguage,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace,tblcustomerids.fldcarid1,tblcustomerids.fldcarid2,tblcustomercontacts.fldidcard,tblcustomercontacts.fldidgiveby,tblcustomerids.fldreclame,tblcustomerids.fldsociety,tblcustomercontacts.fldsex,tblcustomerids.fldcontractant,tblcustomerids.fldmanualchanged from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 where tblcustomerids.fldcustomerid = " & lID & ";"
            lRecordset = New ADODB.Recordset
            lRecordset.Open(lSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            lCount = 3
            If lRecordset.EOF = False Then

                ' Read first but acted on only after the fields are filled and the recordset is
                ' closed, so the warning box appears over the loaded customer.
                blnWarning = lRecordset.Fields("fldrefused").Value
                lCount = 4
                'this code is added to ensure that once the form is loaded the load customer proc will go to the select statement right away skipping all the filloption procedures
                If cbType.Items.Count = 0 Then
                    InitUserControl()
                End If
                lCount = 5
                cbType.SelectedIndex = proc.GetIndex(cbType.vComboBox, lRecordset.Fields("fldtypecustomer").Value)

                ' Here the society list is filled with the caller's connection.
                ' cbType_SelectedIndexChanged, fired by the line above, may already have filled it
                ' using a connection of its own.
                If lRecordset.Fields("fldtypecustomer").Value = clGlobal.enCustomerType.contact Then
                    LoadSociety(dbconn)
                    cbSociety.SelectedIndex = proc.GetIndex(cbSociety.vComboBox, lRecordset.Fields("fldsociety").Value)
                End If
                lCount = 6
                cbCountry.SelectedIndex = CM.GetCountyIndex(cbCountry.vComboBox, lRecordset.Fields("fldcountry").Value)
                ' A NULL nation is looked up as -1, which is also the value SaveCustomer stores
                ' when no nation is selected.
                If IsDBNull(lRecordset.Fields("fldnation").Value) = False Then
                    cbNation.SelectedIndex = CM.GetCountyIndex(cbNation.vComboBox, lRecordset.Fields("fldnation").Value)
                Else
                    cbNation.SelectedIndex = CM.GetCountyIndex(cbNation.vComboBox, -1)
                End If
                lCount = 7
                ' The language is set before the title. cbLanguage_SelectedIndexChanged writes a
                ' default title for the language, and the next line replaces it with the stored
                ' one.
                cbLanguage.SelectedIndex = proc.GetIndex(cbLanguage.vComboBox, lRecordset.Fields("fldlanguage").Value)


                ' These values go straight into Text. A NULL in any of these columns, which the
                ' LEFT JOIN allows, fails the conversion to String and jumps to the outer Catch
                ' with the current lCount.
                cbTitle.Text = lRecordset.Fields("fldtitle").Value
                txtname.Text = lRecordset.Fields("fldname").Value
                txtfirstname.Text = lRecordset.Fields("fldfirstname1").Value
                txtfirstname2.Text = lRecordset.Fields("fldfirstname2").Value
                txtAdress.Text = lRecordset.Fields("fldadress").Value
                Try
                    If IsDBNull(lRecordset.Fields("fldbirthdate").Value) = False Then
                        ' Shown as dd-MM-yyyy, for example 1990-03-07 becomes 07-03-1990.
                        ' SaveCustomer parses the text back with CDate and stores it as
                        ' yyyy-MM-dd. Any value that cannot be formatted leaves the field blank.
                        txtbirthdate.Text = Format(lRecordset.Fields("fldbirthdate").Value, "dd-MM-yyyy")
                    Else
                        txtbirthdate.Text = ""
                    End If

                Catch ex As Exception
                    txtbirthdate.Text = ""
                End Try
                lCount = 8
                txtBirthplace.Text = lRecordset.Fields("fldbirthplace").Value
                txtcar1.Text = lRecordset.Fields("fldcarid1").Value
                txtCar2.Text = lRecordset.Fields("fldcarid2").Value

                txtcity.Text = lRecordset.Fields("fldcity").Value
                txtemail1.Text = lRecordset.Fields("fldemail1").Value
                txtmobile1.Text = lRecordset.Fields("fldmobile1").Value

                lCount = 9
                txtID.Text = lRecordset.Fields("fldidcard").Value
                txtIDGiven.Text = lRecordset.Fields("fldidgiveby").Value
                txtPhone1.Text = lRecordset.Fields("fldphone1").Value
                txtState.Text = lRecordset.Fields("fldstate").Value
                txtzipcode.Text = lRecordset.Fields("fldzipcode").Value

                chkMailing.Checked = lRecordset.Fields("fldmailing").Value
                lblID.Text = "{" & lRecordset.Fields("fldcustomerid").Value & "}"
                lCount = 10
                ' The same mapping SaveCustomer writes: 0 is optSex1, 1 is optSexM and 2 is
                ' optSexF. Any other stored value leaves the previously checked option in place.
                Select Case lRecordset.Fields("fldsex").Value
                    Case 0
                        optSex1.Checked = True
                    Case 1
                        optSexM.Checked = True
                    Case 2
                        optSexF.Checked = True
                End Select

                cbAdvertising.SelectedIndex = proc.GetIndex(cbAdvertising.vComboBox, lRecordset.Fields("fldreclame").Value)

                ' Must come before LoadPartner, which builds its query from CurrentCustomer.
                CurrentCustomer = lID
                Call LoadPartner(dbconn)
                Changed = False
                RaiseEvent CustomerChanged(CurrentCustomer, EventArgs.Empty)
                RaiseEvent CustomerLoaded(CurrentCustomer, EventArgs.Empty)
                ' The display name is surname, a space, then first name, trimmed. For example
                ' "Doe" with an empty first name gives "Doe".
                RaiseEvent CustomerChangeName(Trim(txtname.Text + " " + txtfirstname.Text), EventArgs.Empty)
                blnMailing = False
                FieldMobile = ""
                ' Restores the stored manual-change flag. This replaces the tick that the _Changed
                ' handler set while the fields were being filled, and SaveCustomer writes the flag
                ' back.
                chkChanged.Checked = lRecordset.Fields("fldmanualchanged").Value

                RaiseEvent CustomerChangedReset(CurrentCustomer, EventArgs.Empty)
            Else
                ' An ID with no row gives a blank new customer rather than an error, and
                ' CustomerEmptyFields is raised.
                Emptyfields(True)
            End If
            lRecordset.Close()
            If blnWarning = True Then
                System.Windows.Forms.MessageBox.Show("Er is een waarschuwing voor deze klant!", "WAARSCHUWING", System.Windows.Forms.MessageBoxButtons.OK, System.Windows.Forms.MessageBoxIcon.Exclamation)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "customerid = " & lID & vbLf & "Statement = " & lSQL, lCount, False, False)
        End Try
        ' Outside the Try, so the search suppression ends even when loading failed.
        blnLoading = False
    End Sub
    ''' <summary>
    ''' Fills the partner fields from the fldindex = 1 contact row of CurrentCustomer, using the
    ''' caller's connection. If there is no such row, only the two name fields are cleared, and the
    ''' partner birthdate and birthplace keep what they held. There is no Catch around the query, so
    ''' a failure reaches the caller's handler, which is LoadCustomer's Catch.
    ''' </summary>
    Public Sub LoadPartner(ByVal dbconn As ADODB.Connection)
        Dim lSQL As String = " SELECT tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldbirthdate,tblcustomercontacts.fldbirthplace from tblcustomercontacts where tblcustomercontacts.fldcustomerid = " & CurrentCustomer & " AND tblcustomercontacts.fldindex = 1;"
        Dim lRecordset As New ADODB.Recordset
        lRecordset.Open(lSQL, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        If lRecordset.EOF = False Then
            txtPName.Text = lRecordset.Fields("fldname").Value
            txtPFName.Text = lRecordset.Fields("fldfirstname1").Value
            Try
                If IsDBNull(lRecordset.Fields("fldbirthdate").Value) = False Then
                    ' A stored 1899-12-31 is treated as no date and shown as empty.
                    If lRecordset.Fields("fldbirthdate").Value = DateSerial(1899, 12, 31) Then
                        txtbirthdatePartner.Clear()
                    Else
                        txtbirthdatePartner.Text = Format(lRecordset.Fields("fldbirthdate").Value, "dd-MM-yyyy")
                    End If


                Else
                    txtbirthdatePartner.Clear()
                End If
            Catch ex As Exception
                txtbirthdatePartner.Text = ""
            End Try


            txtBirthplacePartner.Text = lRecordset.Fields("fldbirthplace").Value
        Else
            txtPName.Clear()
            txtPFName.Clear()
        End If
        lRecordset.Close()
    End Sub

    ''' <summary>
    ''' Set while txtzipcode_LostFocus runs a postal lookup, so a nested LostFocus during that
    ''' lookup skips it. txtcity_GotFocus clears it again.
    ''' </summary>
    Dim blnZipsearch As Boolean = False
    ''' <summary>
    ''' Returns True only when the main update, the contact update and the partner step all ran
    ''' without an exception. An empty surname saves nothing and returns False without any message.
    ''' Text values are escaped by doubling backslashes first and then prefixing quotes. For
    ''' example, O'Brien becomes O\'Brien and a\b becomes a\\b. Reversing the two Replace calls
    ''' would double the backslash that was just added.
    ''' </summary>
    Public Function SaveCustomer(ByVal dbconn As ADODB.Connection) As Boolean
        Dim lSQL As String = ""
        Dim lCountry As Long = 0
        Dim nation As Long = 0
        Dim lCustomerID As Long = 0
        Dim lCountryNation As clsLibrary.lstCountry
        Dim lCountry2 As clsLibrary.lstCountry
        Dim lLanguage As clsLibrary.lstItem
        Dim lAdertisingType As clsLibrary.lstItem
        Dim lType As clsLibrary.lstItem
        Dim Saved As Boolean = False
        Dim lSociety As clsLibrary.lstItem
        Try

            If Me.txtemail1.Text.Length > 6 Then
                If Me.txtemail1.Text.StartsWith("mailto:%20") = True Then
                    Me.txtemail1.Text = Me.txtemail1.Text.Substring(10)
                End If

            End If

            If txtname.Text.Length > 0 Then


                ' An unselected type falls back to the first entry, so lType is normally set
                ' unless the list is empty.
                If cbType.SelectedIndex = -1 Then cbType.SelectedIndex = 0
                lType = cbType.selectedItem
                lCountryNation = cbCountry.selectedItem
                lCountry2 = cbNation.selectedItem

                lLanguage = cbLanguage.selectedItem
                lAdertisingType = cbAdvertising.selectedItem


                ' A new customer is inserted with fldcustomerid 0 and placeholder values, and the
                ' real ID is read back with GetInsertID. A placeholder contact row with index 0 is
                ' also inserted, so the UPDATE of tblcustomercontacts below finds a row to change.
                If CurrentCustomer = 0 Then
                    lSQL = "insert into tblcustomerids (fldcustomerid,fldupdate,fldcreatedate,fldmailing,fldinvoicecontact,fldcreditcard,fldtva,fldinvoicemail)" & "values(" & CurrentCustomer.ToString & ",now(),now(),1,0,'','','');"
                    dbconn.Execute(lSQL)
                    CurrentCustomer = mysql.GetInsertID(dbconn, "")
                    lblID.Text = "{" & CurrentCustomer & "}"
                    lSQL = "insert into tblcustomercontacts (fldcustomerid,fldindex,fldname)" & "values(" & CurrentCustomer & ",0,'new customer');"
                    dbconn.Execute(lSQL)
                End If
                If txtname.Text.Length = 0 Then
                    txtname.Text = "unknown name ... ==> ID :" & CurrentCustomer
                End If

                ' Without a type item nothing is updated, and the message at the Else is shown
                ' instead.
                If Not IsNothing(lType) Then
                    lSQL = " update tblcustomerids "
                    lSQL = lSQL & " set tblcustomerids.fldtypecustomer = " & lType.GetID
                    lSQL = lSQL & ",tblcustomerids.fldlanguage = " & lLanguage.GetID
                    lSQL = lSQL & ",tblcustomerids.fldphone1 = '" & txtPhone1.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomerids.fldmobile1 = '" & txtmobile1.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomerids.fldemail1 = '" & txtemail1.Text.Replace("\", "\\").Replace("'", "\'") & "'"

                    ' Car IDs are stored without dashes, spaces or dots. For example "1-ABC-234"
                    ' becomes "1ABC234".
                    lSQL = lSQL & ",tblcustomerids.fldcarid1 = '" & txtcar1.Text.Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(" ", "").Replace(".", "") & "'"
                    lSQL = lSQL & ",tblcustomerids.fldcarid2 = '" & txtCar2.Text.Replace("\", "\\").Replace("'", "\'").Replace("-", "").Replace(" ", "").Replace(".", "") & "'"
                    If chkMailing.Checked = True Then
                        lSQL = lSQL & ",tblcustomerids.fldmailing = 1"
                    Else
                        lSQL = lSQL & ",tblcustomerids.fldmailing = 0"
                    End If
                    If Not IsNothing(lAdertisingType) Then
                        lSQL = lSQL & ",tblcustomerids.fldreclame = " & lAdertisingType.GetID
                    Else
                        lSQL = lSQL & ",tblcustomerids.fldreclame = 0"
                    End If
                    ' The society is tested by list position 1, not by type ID. For every other
                    ' position, fldsociety is reset to 0.
                    If cbType.SelectedIndex = 1 Then
                        lSociety = cbSociety.selectedItem
                        If Not IsNothing(lSociety) Then
                            lSQL = lSQL & ",tblcustomerids.fldsociety = " & lSociety.GetID
                        Else
                            lSQL = lSQL & ",tblcustomerids.fldsociety = 0 "
                        End If
                    Else
                        lSQL = lSQL & ",tblcustomerids.fldsociety = 0 "
                    End If
                    lSQL = lSQL & ",tblcustomerids.fldupdate = now()"
                    lSQL = lSQL & ",tblcustomerids.flduserid = " & clGlobal.CurrentUser
                    lSQL = lSQL & ",tblcustomerids.fldtitle = '" & cbTitle.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    If Not IsNothing(lCountryNation) Then
                        lSQL = lSQL + ",tblcustomerids.fldcountry = " & lCountryNation.GetID
                    Else
                        lSQL = lSQL + ",tblcustomerids.fldcountry = -1 "
                    End If
                    ' This comes after the fldmailing assignment above in the SET list. MySQL
                    ' applies single-table assignments left to right, so this value wins.
                    If blnMailing = True Then lSQL = lSQL & ",tblcustomerids.fldmailing = 1 "

                    lSQL = lSQL & ",fldinternetupdate = '0' "
                    ' Stores the chkChanged tick, which _Changed sets whenever a hooked field is
                    ' edited.
                    If chkChanged.Checked = True Then
                        lSQL = lSQL & ",tblcustomerids.fldmanualchanged = 1 "
                    Else
                        lSQL = lSQL & ",tblcustomerids.fldmanualchanged = 0 "
                    End If
                    lSQL = lSQL & " where tblcustomerids.fldcustomerid = " & CurrentCustomer & ";"
                    dbconn.Execute(lSQL)
                    lSQL = "update tblcustomercontacts "

                    lSQL = lSQL & "SET tblcustomercontacts.fldname = '" & txtname.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldfirstname1 = '" & txtfirstname.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldfirstname2 = '" & txtfirstname2.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldadress = '" & txtAdress.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldstate = '" & txtState.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldzipcode = '" & txtzipcode.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldcity = '" & txtcity.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    If Not IsNothing(lCountry2) Then
                        lSQL = lSQL + ",tblcustomercontacts.fldnation = " & lCountry2.GetID
                    Else
                        lSQL = lSQL + ",tblcustomercontacts.fldnation = -1 "
                    End If

                    ' Parsed by CDate under the current culture and written as yyyy-MM-dd. For
                    ' example "07-03-1990" is saved as 1990-03-07 on a day-first culture. Empty or
                    ' unparsable text stores NULL.
                    If IsDate(txtbirthdate.Text) Then
                        lSQL = lSQL & ",tblcustomercontacts.fldbirthdate = '" & Format(CDate(txtbirthdate.Text), "yyyy-MM-dd") & "'"
                    Else
                        lSQL = lSQL & ",tblcustomercontacts.fldbirthdate = null "
                    End If
                    lSQL = lSQL & ",tblcustomercontacts.fldbirthplace ='" & txtBirthplace.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldidcard = '" & txtID.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                    lSQL = lSQL & ",tblcustomercontacts.fldidgiveby = '" & txtIDGiven.Text.Replace("\", "\\").Replace("'", "\'") & "'"

                    ' When neither optSex1 nor optSexM is checked, the value 2 is stored.
                    If optSex1.Checked = True Then
                        lSQL = lSQL & ",tblcustomercontacts.fldsex = 0"
                    ElseIf optSexM.Checked = True Then
                        lSQL = lSQL & ",tblcustomercontacts.fldsex = 1"
                    Else
                        lSQL = lSQL & ",tblcustomercontacts.fldsex = 2"
                    End If
                    lSQL = lSQL & " where tblcustomercontacts.fldcustomerid = " & CurrentCustomer & " and tblcustomercontacts.fldindex = 0;"
                    dbconn.Execute(lSQL)
                    ' With both partner names empty, the index-1 row is deleted and the partner
                    ' birth fields are cleared. Otherwise the INSERT IGNORE creates the row when
                    ' it is missing, without raising a duplicate-key error, and the UPDATE then
                    ' writes every partner field to it.
                    If txtPName.Text.Length = 0 And txtPFName.Text.Length = 0 Then
                        lSQL = " DELETE FROM tblcustomercontacts WHERE fldcustomerid = " & CurrentCustomer & " AND tblcustomercontacts.fldindex = 1;"
                        dbconn.Execute(lSQL)
                        txtbirthdatePartner.Clear()
                        txtBirthplacePartner.Clear()
                    Else

                        lSQL = " insert ignore into tblcustomercontacts(fldcustomerid,fldindex,fldname,fldfirstname1)values(" & CurrentCustomer & ",1,'" & txtPName.Text.Replace("\", "\\").Replace("'", "\'") & "','" & txtPFName.Text.Replace("\", "\\").Replace("'", "\'") & "');"
                        dbconn.Execute(lSQL)

                        lSQL = " update tblcustomercontacts set tblcustomercontacts.fldname = '" & txtPName.Text.Replace("\", "\\").Replace("'", "\'") & "',tblcustomercontacts.fldfirstname1 = '" & txtPFName.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                        If IsDate(txtbirthdatePartner.Text) Then
                            lSQL = lSQL & ",tblcustomercontacts.fldbirthdate = '" & Format(CDate(txtbirthdatePartner.Text), "yyyy-MM-dd") & "'"
                        Else
                            lSQL = lSQL & ",tblcustomercontacts.fldbirthdate = null "
                        End If

                        lSQL = lSQL & ",tblcustomercontacts.fldbirthplace ='" & txtBirthplacePartner.Text.Replace("\", "\\").Replace("'", "\'") & "'"
                        lSQL = lSQL & " WHERE tblcustomercontacts.fldcustomerid = " & CurrentCustomer & " AND tblcustomercontacts.fldindex = 1;"
                        dbconn.Execute(lSQL)
                    End If

                    ' chkChanged is not reset here, so the manual-change tick stays as saved.
                    ' CustomerSaved is raised before CustomerChanged.
                    Changed = False
                    RaiseEvent CustomerSaved(CurrentCustomer, EventArgs.Empty)
                    RaiseEvent CustomerChanged(CurrentCustomer, EventArgs.Empty)
                    Saved = True

                    ' When ST1(244) is set, the saved customer is also copied through
                    ' DormeRex.Dalnorio.
                    If clGlobal.ST1(244) = True Then
                        ' Saved is already True. A failure in the copy is reported through
                        ' Errorhandler, but the function still returns True.
                        Dim Dalnorio As New DormeRex.Dalnorio
                        Dalnorio.CopyClient(dbconn, CurrentCustomer)
                    End If

                Else
                    ' Shown when no type item could be taken from cbType.
                    MsgBox(IIf(clGlobal._ML = True, _TL(2164), "Type klant is niet ingevuld!"), MsgBoxStyle.Information, IIf(clGlobal._ML = True, _TL(17), "Waarschuwing"))
                End If
            End If


        Catch ex As Exception
            ' The last statement built or run is passed along, so the report shows which step
            ' failed. If that step came before the success block, Saved stays False.
            mysql.Errorhandler(ex.Message, ex.ToString, True, lSQL, 0, False, False)
        End Try
        Return Saved
    End Function

    ''' <summary>
    ''' Adjusts the form for the selected type position. Position 1 fills and shows the society
    ''' list, using its own connection. Position 2 only relabels CustomerLabel7 and leaves the
    ''' society visibility as it was. Every other position restores the label and hides the society.
    ''' The type ID is then passed as the sender of CustomerChangeType.
    ''' </summary>
    Private Sub cbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbType.SelectedIndexChanged
        Dim dbconn As ADODB.Connection
        Try
            Changed = True
            Select Case cbType.SelectedIndex
                Case 1
                    dbconn = mysql.open("", "", "", "", True)
                    Call LoadSociety(dbconn)
                    mysql.Close(dbconn)
                    CustomerLabel14.Visible = True
                    cbSociety.Visible = True
                Case 2
                    CustomerLabel7.Text = IIf(clGlobal._ML = True, _TL(2165), "Afdeling")
                Case Else
                    CustomerLabel7.Text = IIf(clGlobal._ML = True, _TL(2166), "Voornaam")
                    CustomerLabel14.Visible = False
                    cbSociety.Visible = False
            End Select
            Dim ltype As clsLibrary.lstItem

            If cbType.SelectedIndex > -1 Then
                ltype = cbType.selectedItem
                RaiseEvent CustomerChangeType(ltype.GetID, EventArgs.Empty)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Fills cbSociety at most once, while it is empty. It lists every customer with
    ''' fldtypecustomer = 2, sorted by name, using the caller's connection, which it does not close.
    ''' CONCAT yields NULL when any part is NULL, for example when a customer has no index-0 contact
    ''' row.
    ''' </summary>
    Private Sub LoadSociety(ByVal dbconn As ADODB.Connection)
        If cbSociety.Items.Count = 0 Then
            'dit is iets om snel de klant kaart te laden... waarom zou ik de namen van  mijn klanten laden bij mijn eerste proces?
            Dim rec As New ADODB.Recordset
            rec.Open(" SELECT trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1,' ',tblcustomercontacts.fldfirstname2))as name ,tblcustomerids.fldcustomerid from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0 where tblcustomerids.fldtypecustomer = 2 order by tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

            Do While rec.EOF = False

                cbSociety.Items.Add(New clsLibrary.lstItem(rec.Fields("fldcustomerid").Value, rec.Fields("name").Value, "", 0))
                rec.MoveNext()
            Loop
            rec.Close()
        End If
    End Sub

    ''' <summary>
    ''' Copies the country position to cbNation, which works because both lists share one order. It
    ''' also switches the language to the country's default. During loads, the stored nation and
    ''' language are set afterwards and replace these values.
    ''' </summary>
    Private Sub cbCountry_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbCountry.SelectedIndexChanged
        Dim country As clsLibrary.lstCountry
        Changed = True
        cbNation.SelectedIndex = cbCountry.SelectedIndex
        country = cbCountry.selectedItem
        If Not IsNothing(country) Then
            cbLanguage.SelectedIndex = country.GetDefaultLanguage()
        End If

    End Sub
    ''' <summary>
    ''' Writes the first lstTitles entry matching the new language ID into cbTitle, then raises
    ''' CustomerLanguageChanged with that ID. If no language is selected, the cast yields Nothing
    ''' and GetID throws, which Errorhandler reports.
    ''' </summary>
    Private Sub cbLanguage_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbLanguage.SelectedIndexChanged
        Dim lang As clGlobal.Languages
        Dim lItem As clsLibrary.lstItem
        Changed = True
        Try
            If clGlobal.lstTitles.Count > 0 Then

                lang = CType(cbLanguage.selectedItem, clsLibrary.lstItem).GetID
                For Each lItem In clGlobal.lstTitles
                    If lItem.GetID = lang Then
                        cbTitle.Text = lItem.GetDescription()
                        Exit For
                    End If
                Next
            End If
            RaiseEvent CustomerLanguageChanged(CType(cbLanguage.selectedItem, clsLibrary.lstItem).GetID, EventArgs.Empty)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the title list each time it opens, for the selected language. The titles come from
    ''' lstTitles when it has entries. Otherwise they are the distinct non-empty fldtitle values
    ''' already stored for that language in tblcustomerids, read over a connection opened and closed
    ''' here.
    ''' </summary>
    Private Sub cbTitle_DropDown(sender As Object, e As EventArgs) Handles cbTitle.DropDown
        Try
            Dim lItem As clsLibrary.lstItem
            Dim lang As Object
            lItem = cbLanguage.selectedItem
            If Not IsNothing(lItem) Then
                lang = lItem.GetID
                cbTitle.Items.Clear()

                If clGlobal.lstTitles.Count > 0 Then

                    For Each lItem In clGlobal.lstTitles
                        If lItem.GetID = lang Then
                            cbTitle.Items.Add(lItem.GetDescription())
                        End If
                    Next
                Else
                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    Dim rec As New ADODB.Recordset
                    rec.Open(" SELECT tblcustomerids.fldtitle from tblcustomerids where tblcustomerids.fldlanguage = " & lang & " AND tblcustomerids.fldtitle <> '' GROUP BY tblcustomerids.fldtitle ORDER BY tblcustomerids.fldTitle;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Do While rec.EOF = False
                        cbTitle.Items.Add(rec.Fields("fldtitle").Value)
                        rec.MoveNext()
                    Loop
                    rec.Close()
                    mysql.Close(dbconn)
                End If
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Focus moving to any other field hides the search results. txtname is not in this list, so
    ''' the grid stays up while the surname is typed.
    ''' </summary>
    Private Sub _GotFocus(sender As Object, e As System.EventArgs) Handles cbAdvertising.GotFocus, optSexM.GotFocus, optSexF.GotFocus, optSex1.GotFocus, txtfirstname.GotFocus, txtemail1.GotFocus, txtPhone1.GotFocus, txtmobile1.GotFocus, txtIDGiven.GotFocus, txtID.GotFocus, txtBirthplace.GotFocus, txtbirthdate.GotFocus, txtzipcode.GotFocus, txtAdress.GotFocus, txtState.GotFocus, txtfirstname2.GotFocus, txtPFName.GotFocus, txtPFName.GotFocus, txtcar1.GotFocus, cbType.GotFocus, cbCountry.GotFocus, cbNation.GotFocus, cbLanguage.GotFocus, txtCar2.GotFocus, cbTitle.GotFocus
        vsResult.Visible = False
    End Sub

    ''' <summary>
    ''' Up or Down in the surname field moves focus into the visible result grid, so a match can be
    ''' picked with the keyboard and Enter.
    ''' </summary>
    Private Sub txtname_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles txtname.KeyDown
        If vsResult.Visible = True Then
            If e.KeyCode = Keys.Down Or e.KeyCode = Keys.Up Then
                vsResult.Focus()
            End If
        End If
    End Sub
    ''' <summary>
    ''' ST1(22) uppercases the whole surname. Otherwise ST1(69) capitalises only the first
    ''' character, for example "van dam" becomes "Van dam". Changing the text fires
    ''' txtname_TextChanged, which for an unsaved customer can run the search again.
    ''' </summary>
    Private Sub txtname_LostFocus(sender As Object, e As System.EventArgs) Handles txtname.LostFocus
        Try
            If clGlobal.ST1(22) = True Then
                txtname.Text = UCase(txtname.Text)
            ElseIf clGlobal.ST1(69) = True And txtname.TextLength > 0 Then
                txtname.Text = txtname.Text.Substring(0, 1).ToUpper & txtname.Text.Substring(1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Outside of loads, every edit marks the record changed and raises CustomerChangeName and
    ''' Customer_value_changed. For an unsaved customer whose surname has at least ST2(112)
    ''' characters, it also lists non-deleted customers whose main-contact surname starts with the
    ''' text. Row 0 of vsResult stays as the header. On error, redraw is restored and the connection
    ''' is closed before reporting.
    ''' </summary>
    Private Sub txtname_TextChanged(sender As Object, e As System.EventArgs) Handles txtname.TextChanged
        Dim dbconn As ADODB.Connection
        Dim rec As ADODB.Recordset
        Try
            If blnLoading = False Then
                Changed = True
                If CurrentCustomer = 0 Then
                    ' For example, with ST2(112) at 3, typing "Do" does not search but "Doe" does.
                    If txtname.Text.Length >= clGlobal.ST2(112) Then
                        vsResult.Redraw = False
                        ' The escaped text is followed by %, so LIKE matches surnames that begin
                        ' with what was typed.
                        Dim lSqlSearch As String = " SELECT tblcustomercontacts.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcountry.fldshortname from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid  AND tblcustomercontacts.fldindex = 0 LEFT JOIN tblcountry on tblcountry.fldcountry = tblcustomerids.fldcountry where tblcustomerids.flddeleted = 0 AND tblcustomercontacts.fldname like '" & txtname.Text.Replace("\", "\\").Replace("'", "\'") & "%' ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress;"
                        dbconn = mysql.open("", "", "", "", True)
                        rec = New ADODB.Recordset

                        rec.Open(lSqlSearch, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        vsResult.Rows.Count = rec.RecordCount + 1

                        Dim rowcount As Integer = 1
                        Do While Not rec.EOF

                            ' The ID goes into both column 0 and column 1. The double-click and
                            ' Enter handlers read column 1.
                            vsResult(rowcount, 0) = rec.Fields("fldcustomerid").Value
                            vsResult(rowcount, 1) = rec.Fields("fldcustomerid").Value
                            vsResult(rowcount, 2) = rec.Fields("name").Value
                            vsResult(rowcount, 3) = rec.Fields("fldadress").Value
                            vsResult(rowcount, 4) = rec.Fields("fldzipcode").Value
                            vsResult(rowcount, 5) = rec.Fields("fldcity").Value
                            vsResult(rowcount, 6) = rec.Fields("fldshortname").Value
                            rowcount += 1
                            rec.MoveNext()

                        Loop
                        rec.Close()
                        vsResult.AutoSizeCols(0)
                        vsResult.Redraw = True
                        vsResult.Visible = True
                        mysql.Close(dbconn)
                    End If

                End If
                RaiseEvent CustomerChangeName(Trim(txtname.Text + " " + txtfirstname.Text), EventArgs.Empty)
                RaiseEvent Customer_value_changed(CurrentCustomer, EventArgs.Empty)

            End If

        Catch ex As Exception
            vsResult.Redraw = True
            If Not IsNothing(dbconn) AndAlso dbconn.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub SearchResult(ByVal dbconn As ADODB.Connection)
        Dim lSqlSearch As String = " SELECT tblcustomercontacts.fldcustomerid,trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name,tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,tblcountry.fldshortname from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.lfdcustomerid = tblcustomercontacts.fldcustomerid  AND tblcustomercontacts.fldindex = 0 LEFT JOIN tblcountry on tblcountry.fldcountry = tblcustomerids.fldcountry where tblcustomerids.flddeleted = AND tblcustomercontacts.fldname like '" & txtname.Text.Replace("\", "\\").Replace("'", "\'") & "%' ORDER BY tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1,tblcustomercontacts.fldadress limit 250;"
        Dim rec As New ADODB.Recordset
        Dim rowcount As Integer
        vsResult.Redraw = False
        rec.Open(lSqlSearch, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        rowcount = 1
        vsResult.Rows.Count = rec.RecordCount + 1
        Do While Not rec.EOF
            vsResult(rowcount, 0) = rec.Fields("fldcustomerid").Value
            vsResult(rowcount, 1) = rec.Fields("fldcustomerid").Value
            vsResult(rowcount, 2) = rec.Fields("name").Value
            vsResult(rowcount, 3) = rec.Fields("fldadress").Value
            vsResult(rowcount, 4) = rec.Fields("fldzipcode").Value
            vsResult(rowcount, 5) = rec.Fields("fldcity").Value
            vsResult(rowcount, 6) = rec.Fields("fldshortname").Value
            rowcount += 1

            rec.MoveNext()

        Loop
        rec.Close()
        vsResult.AutoSizeCols(0)
        vsResult.Redraw = True
    End Sub

    ''' <summary>
    ''' The first name follows ST1(23) for full uppercase, or else ST1(69) for a capital first
    ''' letter, like the surname rule.
    ''' </summary>
    Private Sub txtfirstname_LostFocus(sender As Object, e As System.EventArgs) Handles txtfirstname.LostFocus
        Try
            If clGlobal.ST1(23) = True Then
                txtfirstname.Text = UCase(txtfirstname.Text)

            ElseIf clGlobal.ST1(69) = True And txtfirstname.TextLength > 0 Then
                txtfirstname.Text = txtfirstname.Text.Substring(0, 1).ToUpper & txtfirstname.Text.Substring(1)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Unlike the surname handler, this one does not check blnLoading, so it also fires during
    ''' loads. The loads clear Changed again at their end.
    ''' </summary>
    Private Sub txtfirstname_TextChanged(sender As Object, e As System.EventArgs) Handles txtfirstname.TextChanged
        Changed = True
        RaiseEvent CustomerChangeName(Trim(txtname.Text + " " + txtfirstname.Text), EventArgs.Empty)
        RaiseEvent Customer_value_changed(CurrentCustomer, EventArgs.Empty)
    End Sub

    ''' <summary>
    ''' The second first name uses the same ST1(23) and ST1(69) rules as the first.
    ''' </summary>
    Private Sub txtfirstname2_LostFocus(sender As Object, e As System.EventArgs) Handles txtfirstname2.LostFocus
        Try
            If clGlobal.ST1(23) = True Then
                txtfirstname2.Text = UCase(txtfirstname2.Text)
            ElseIf clGlobal.ST1(69) = True And txtfirstname2.TextLength > 0 Then
                txtfirstname2.Text = txtfirstname2.Text.Substring(0, 1).ToUpper & txtfirstname2.Text.Substring(1)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Shared handler for most fields. It sets Changed, ticks chkChanged, which is saved as
    ''' fldmanualchanged, and raises Customer_value_changed. txtPFName is hooked on both TextChanged
    ''' and LostFocus. For txtbirthdate the hooked event is MaskInputRejected. txtname, the partner
    ''' surname and the partner birth fields are not listed here.
    ''' </summary>
    Private Sub _Changed(sender As Object, e As EventArgs) Handles _
    optSexM.CheckedChanged, optSexF.CheckedChanged, optSex1.CheckedChanged, txtmobile1.TextChanged, txtIDGiven.TextChanged, txtID.TextChanged, txtPhone1.TextChanged, txtbirthdate.MaskInputRejected, txtBirthplace.TextChanged, txtcity.TextChanged, cbNation.SelectedIndexChanged, txtzipcode.TextChanged, txtAdress.TextChanged, txtState.TextChanged, txtfirstname2.TextChanged, _
cbAdvertising.SelectedIndexChanged, txtPFName.TextChanged, txtPFName.LostFocus, txtCar2.TextChanged, txtcar1.TextChanged, txtemail1.TextChanged, cbTitle.SelectedIndexChanged
        Changed = True
        chkChanged.Checked = Changed
        RaiseEvent Customer_value_changed(CurrentCustomer, EventArgs.Empty)

    End Sub

    ''' <summary>
    ''' Rejects a zip code containing "?" and uppercases the rest. When the city is still empty,
    ''' ST1(142) is set and a country is selected, it fills city, state and street from
    ''' CM.GetPostalInfo. It then puts the caret at the end of the street field. lError records the
    ''' step reached and is passed to Errorhandler. Unlike most handlers, errors here are reported
    ''' with False as the third argument.
    ''' </summary>
    Private Sub txtzipcode_LostFocus(sender As Object, e As System.EventArgs) Handles txtzipcode.LostFocus
        Dim lError As Integer = 0
        Try

            If InStr(txtzipcode.Text, "?", CompareMethod.Text) > 0 Then
                lError = 1
                MsgBox(IIf(clGlobal._ML = True, _TL(2167), "Postcode ongeldig ==> '?' is niet toegestaan."), MsgBoxStyle.Information, IIf(clGlobal._ML = True, _TL(17), "Waarschuwing"))

            Else
                If txtzipcode.Text.Length = 0 Then
                    lError = 10
                Else
                    lError = 20
                    txtzipcode.Text = UCase(txtzipcode.Text)

                    If blnZipsearch = False Then
                        lError = 30
                        blnZipsearch = True
                        If txtcity.Text.Length = 0 Then
                            lError = 40
                            ' For example, a zip code typed into an empty city field triggers the
                            ' lookup, but a city already filled in is never overwritten.
                            If clGlobal.ST1(142) = True Then
                                Dim lCountry As clsLibrary.lstCountry
                                lError = 50
                                lCountry = cbCountry.selectedItem
                                lError = 60
                                If Not IsNothing(lCountry) And txtzipcode.Text.Length > 0 Then
                                    lError = 70
                                    Dim city As String = ""
                                    Dim Street As String = ""
                                    Dim State As String = ""
                                    ' On True, the values left in city, Street and State after the
                                    ' call replace the three fields, which fires the _Changed
                                    ' handler for each of them.
                                    If CM.GetPostalInfo(lCountry.GetISO, txtzipcode.Text, city, Street, State) = True Then
                                        lError = 80
                                        txtcity.Text = city
                                        txtState.Text = State
                                        txtAdress.Text = Street
                                        txtAdress.SelectionStart = txtAdress.Text.Length
                                        txtAdress.Focus()
                                    End If
                                End If
                            End If
                        End If
                        blnZipsearch = False
                    End If


                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "Zipcode = " & txtzipcode.Text, lError, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Entering the city hides any search results and releases the zip lookup guard, so the next
    ''' zip change can look up again.
    ''' </summary>
    Private Sub txtcity_GotFocus(sender As Object, e As System.EventArgs) Handles txtcity.GotFocus
        'zip search
        Try
            vsResult.Visible = False
        Catch ex As Exception

        Finally
            blnZipsearch = False
        End Try

    End Sub
    ''' <summary>
    ''' For an unsaved customer with address, zip code and city all filled in, looks for any contact
    ''' row with exactly these three values. Partner rows with index 1 count too. It takes the
    ''' lowest customer ID. If the user answers Yes, LoadCustomer replaces everything typed so far
    ''' with that customer. The comparison is on exact text, so the casing rules applied before this
    ''' call affect whether a row matches.
    ''' </summary>
    Private Sub CheckAdress()
        Dim lSQL As String = ""
        Dim lCustomerID As Long = 0
        Dim ldbconn As ADODB.Connection
        Dim lRecordset As ADODB.Recordset

        Try

            If CurrentCustomer = 0 Then
                If txtAdress.Text.Length > 0 And txtzipcode.Text.Length > 0 And txtcity.Text.Length > 0 Then
                    ldbconn = mysql.open("", "", "", "", True)
                    lSQL = "select fldcustomerid" + _
                                         " from tblcustomercontacts" + _
                                        " where fldadress = '" & txtAdress.Text.Replace("\", "\\").Replace("'", "\'") & "'" +
                                        " and fldzipcode = '" & txtzipcode.Text.Replace("\", "\\").Replace("'", "\'") & "'" +
                                        " and fldcity = '" & txtcity.Text.Replace("\", "\\").Replace("'", "\'") & "'" +
                                        " order by fldcuStomerid,fldindex;"

                    lRecordset = New ADODB.Recordset
                    lRecordset.Open(lSQL, ldbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If lRecordset.EOF = False Then lCustomerID = lRecordset.Fields("fldcustomerid").Value
                    lRecordset.Close()
                    mysql.Close(ldbconn)
                End If
                If lCustomerID <> 0 Then
                    If MsgBox("Er is reeds een klant met dit adres." & vbLf & "Opladen?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "Vraag!") = MsgBoxResult.Yes Then
                        ldbconn = mysql.open("", "", "", "", True)
                        LoadCustomer(ldbconn, lCustomerID)
                        mysql.Close(ldbconn)
                    End If
                End If

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, lSQL, 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' ST1(76) uppercases the city, and the same setting governs birthplace, ID issuer and partner
    ''' birthplace. Otherwise ST1(69) capitalises the first letter.
    ''' </summary>
    Private Sub txtcity_LostFocus(sender As Object, e As System.EventArgs) Handles txtcity.LostFocus
        Try
            If clGlobal.ST1(76) = True Then
                txtcity.Text = UCase(txtcity.Text)
            ElseIf clGlobal.ST1(69) = True And txtcity.TextLength > 0 Then
                txtcity.Text = txtcity.Text.Substring(0, 1).ToUpper & txtcity.Text.Substring(1)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try


    End Sub

    ''' <summary>
    ''' The address casing comes from ST1(24), with ST1(69) as the fallback. The duplicate check
    ''' runs after casing, on the final text.
    ''' </summary>
    Private Sub txtAdress_LostFocus(sender As Object, e As System.EventArgs) Handles txtAdress.LostFocus
        Try
            If clGlobal.ST1(24) = True Then
                txtAdress.Text = UCase(txtAdress.Text)
            ElseIf clGlobal.ST1(69) = True And txtAdress.TextLength > 0 Then
                txtAdress.Text = txtAdress.Text.Substring(0, 1).ToUpper & txtAdress.Text.Substring(1)
            End If
            CheckAdress()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' ST1(25) uppercases the state, with ST1(69) as the fallback.
    ''' </summary>
    Private Sub txtState_LostFocus(sender As Object, e As System.EventArgs) Handles txtState.LostFocus
        Try
            If clGlobal.ST1(25) = True Then
                txtState.Text = UCase(txtState.Text)
            ElseIf clGlobal.ST1(69) = True And txtState.TextLength > 0 Then
                txtState.Text = txtState.Text.Substring(0, 1).ToUpper & txtState.Text.Substring(1)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub txtBirthplace_LostFocus(sender As Object, e As System.EventArgs) Handles txtBirthplace.LostFocus
        Try
            If clGlobal.ST1(76) = True Then
                txtBirthplace.Text = UCase(txtBirthplace.Text)
            ElseIf clGlobal.ST1(69) = True And txtBirthplace.TextLength > 0 Then
                txtBirthplace.Text = txtBirthplace.Text.Substring(0, 1).ToUpper & txtBirthplace.Text.Substring(1)
            End If


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The ID card number can only be uppercased, under ST1(61). There is no first-letter variant.
    ''' </summary>
    Private Sub txtID_LostFocus(sender As Object, e As System.EventArgs) Handles txtID.LostFocus
        Try
            If clGlobal.ST1(61) = True Then txtID.Text = UCase(txtID.Text)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub txtIDGiven_LostFocus(sender As Object, e As System.EventArgs) Handles txtIDGiven.LostFocus
        Try
            If clGlobal.ST1(76) = True Then
                txtIDGiven.Text = UCase(txtIDGiven.Text)
            ElseIf clGlobal.ST1(69) = True And txtIDGiven.TextLength > 0 Then
                txtIDGiven.Text = txtIDGiven.Text.Substring(0, 1).ToUpper & txtIDGiven.Text.Substring(1)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Car IDs are always uppercased. SaveCustomer also strips their separators.
    ''' </summary>
    Private Sub txtcar1_LostFocus(sender As Object, e As System.EventArgs) Handles txtcar1.LostFocus
        Try
            txtcar1.Text = UCase(txtcar1.Text)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub txtCar2_LostFocus(sender As Object, e As System.EventArgs) Handles txtCar2.LostFocus
        Try
            txtCar2.Text = UCase(txtCar2.Text)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The partner surname follows the same ST1(22) and ST1(69) rules as the main surname.
    ''' </summary>
    Private Sub txtPName_LostFocus(sender As Object, e As System.EventArgs) Handles txtPName.LostFocus
        Try
            If clGlobal.ST1(22) = True Then
                txtPName.Text = UCase(txtPName.Text)
            ElseIf clGlobal.ST1(69) = True And txtPName.TextLength > 0 Then
                txtPName.Text = txtPName.Text.Substring(0, 1).ToUpper & txtPName.Text.Substring(1)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' The partner first name follows the ST1(23) and ST1(69) rules of the main first name.
    ''' </summary>
    Private Sub txtPFName_LostFocus(sender As Object, e As System.EventArgs) Handles txtPFName.LostFocus
        Try
            If clGlobal.ST1(23) = True Then
                txtPFName.Text = UCase(txtPFName.Text)
            ElseIf clGlobal.ST1(69) = True And txtPFName.TextLength > 0 Then
                txtPFName.Text = txtPFName.Text.Substring(0, 1).ToUpper & txtPFName.Text.Substring(1)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' Row 0 is the header, so only data rows load. The ID comes from column 1. The grid is hidden
    ''' after the load.
    ''' </summary>
    Private Sub vsResult_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsResult.DoubleClick
        Try
            If vsResult.Row > 0 Then
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                LoadCustomer(dbconn, vsResult.GetData(vsResult.Row, 1))
                mysql.Close(dbconn)
                vsResult.Visible = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Enter in the grid does the same as a double click on the current data row.
    ''' </summary>
    Private Sub vsResult_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles vsResult.KeyDown
        Try
            If e.KeyCode = Keys.Enter Then
                If vsResult.Row > 0 Then
                    Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                    LoadCustomer(dbconn, vsResult.GetData(vsResult.Row, 1))
                    mysql.Close(dbconn)
                    vsResult.Visible = False
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Clicking CustomerLabel6, or the control itself receiving focus, sends focus to the surname
    ''' field.
    ''' </summary>
    Private Sub namefocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles CustomerLabel6.Click, Me.GotFocus
        SetFocus()
    End Sub
    Public Sub SetFocus()
        txtname.Focus()
    End Sub

    Private Sub txtBirthplacePartner_LostFocus(sender As Object, e As System.EventArgs) Handles txtBirthplacePartner.LostFocus
        Try
            If clGlobal.ST1(76) = True Then
                txtBirthplacePartner.Text = UCase(txtBirthplacePartner.Text)
            ElseIf clGlobal.ST1(69) = True And txtBirthplacePartner.TextLength > 0 Then
                txtBirthplacePartner.Text = txtBirthplacePartner.Text.Substring(0, 1).ToUpper & txtBirthplacePartner.Text.Substring(1)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
    Private Sub txtbirthdate_MouseClick(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles txtbirthdate.MouseClick
        txtbirthdate.Focus()
    End Sub

    Private Sub vsResult_Click(sender As Object, e As EventArgs) Handles vsResult.Click

    End Sub

    ''' <summary>
    ''' Opens frmsendsms as a modal dialog with the mobile number prefilled, and disposes it once
    ''' the dialog closes.
    ''' </summary>
    Private Sub picSMS_Click(sender As Object, e As EventArgs) Handles picSMS.Click
        Dim sms As New frmsendsms
        sms.txtnumber.Text = txtmobile1.Text
        sms.ShowDialog()
        sms.Dispose()

    End Sub

End Class
