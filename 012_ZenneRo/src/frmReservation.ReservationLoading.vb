' Loads one reservation by its id into the reservation form, pulling everything from a single wide
' query on the ADODB connection. Correlated subqueries in that query also return the assigned
' objects and calculation lines as packed strings, the guarantee, invoice, calculation and payment
' sums, and counts of notes, keys and extra contacts. LoadReservation keeps layout suspended and
' blnLoadingReservation set while it fills the controls. It then passes the products string to
' Calculation1 and computes pay terms from the resulting total. For visitor reservations the
' objects come from the linked reservation through LoadObjects. On any exception the error handler
' receives the query and the progress marker t, and NewReservation is called; the Finally block
' closes the recordset, clears the flag and resumes layout.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports C1.Win.C1Input
Imports System.Drawing.Color
Imports System.Drawing.Font
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports System.Drawing
Imports System.Data.SqlTypes


Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the form for reservation lReservationid over the open connection dbconn. If no row
    ''' matches, the controls keep their previous contents, but the pay-term step, the follow-up
    ''' entry and the timing message still run.
    ''' </summary>
    Public Sub LoadReservation(ByVal dbconn As Connection, lReservationid As Long)
        Dim t0 As Date = Date.Now
        Dim t1 As Date
        Dim sQuery As String = ""
        Dim dcost As Decimal = 0
        Dim recordset As Recordset = Nothing
        Dim invoiced As Double
        Dim ceCustomer As JalveRix.clsLibrary.clCustomer
        Dim sProducts As String
        Dim index As Integer
        Dim statusitem As clsLibrary.lstItem
        Dim rstemp As Recordset = Nothing
        Dim e As Exception
        Dim sTempObjects As String
        Dim e1 As Exception
        ' t is a progress marker raised at checkpoints (10 to 190). It is passed to Errorhandler
        ' so a failure can be placed between two checkpoints.
        Dim t As Long = 0

        Try

            'stop drawing
            Me.SuspendLayout()
            Me.C1DockingTab2.TabPages(0).Show()

            Me.txtTariffFilter.Clear()

            blnwarningshowed = True

            Me.Cursor = Cursors.WaitCursor
            ' Initial values are loaded only while blnLoaded is still False, so later calls reuse
            ' what the first call loaded.
            If blnLoaded = False Then
                LoadInitialvalues()
            End If
            ' Lets pending window messages run, so the wait cursor shows before the long query
            ' starts.
            Application.DoEvents()
            ResetMinMax()
            t = 10
            ' Cleared in the Finally block, so the flag cannot stay set after an exception.
            blnLoadingReservation = True

            ' The objects and products columns are built with MySQL group_concat, which cuts its
            ' result at this session length. Raising it to 4096 lets longer object and product
            ' lists arrive whole.
            dbconn.Execute("SET group_concat_max_len = 4096;")
            'load details
            sQuery = "SELECT fldreservationid,fldyear,fldresnr,fldbegindate,fldenddate,fldcustomer,fldtype,fldadults,fldchild1,fldchild2,fldanimals,fldchangedate,fldtariffid,fldmakedate,fldlatedeparture, (select fldtariffname from tbltariffnames where tbltariffnames.fldtariffid = tblreservation.fldtariffid) as fldtariffname,fldbreakfast,fldlunch,flddiner,fldvoicher,fldextratext,fldinout,fldcheckdate,fldpreventobject,fldstatus,fldtoid, ifnull((select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldtoid AND tblcustomercontacts.fldindex = 0),'') as fldTO, fldlinkedreservationid,tblreservation.fldpaydate1, tblreservation.fldpaydate2,tblreservation.fldpayterm,tblreservation.fldemailimported,tblreservation.fldnobulkenergy,tblcustomerids.fldlanguage,fldlufichestate,fldjourneypurpose,fldjourneytype,fldlastcalculationdate,fldpostnumber,fldbedding, fldtowels,fldhotelservice,tblcustomerids.fldextra1,tblcustomerids.fldextra2, tblcustomerids.fldtypecustomer, tblcustomerids.fldmailing, tblcustomercontacts.fldname, tblcustomercontacts.fldfirstname1, tblcustomercontacts.fldfirstname2, tblcustomercontacts.fldadress,tblcustomercontacts.fldstate,tblcustomercontacts.fldzipcode, tblcustomercontacts.fldcity,tblcustomerids.fldcountry, tblcustomercontacts.fldnation,tblcustomerids.fldphone1,tblcustomerids.fldmobile1,tblcustomerids.fldemail1, tblcustomerids.fldtitle, tblcustomerids.fldtva,tblcustomerids.fldlanguage, ifnull(DATE_FORMAT(tblcustomercontacts.fldbirthdate, '%d/%m/%Y'),'') as fldbirthdate, tblcustomercontacts.fldbirthplace, tblcustomerids.fldcarid1, tblcustomerids.fldcarid2, tblcustomercontacts.fldidcard, tblcustomercontacts.fldidgiveby, tblcustomerids.fldreclame, tblcustomerids.fldsociety, tblcustomercontacts.fldsex, tblcustomerids.fldcontractant, tblcustomerids.fldmanualchanged, ifnull((select fldname from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as partnername, ifnull((select fldfirstname1 from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as partnerfirstname, ifnull((select DATE_FORMAT(fldbirthdate,'%d/%m/%Y') from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as partnerbirthdate, ifnull((select fldbirthplace from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex = 1),'') as partnerbirthplace, ifnull((select group_concat(concat(tblreservationobjects.fldobjectid,'|',fldobjectname,'|',fldsectionid,'|',fldobjectsize) order by tblobjects.fldsort separator ';')" & _
              "         from tblreservationobjects left join tblobjects on tblreservationobjects.fldobjectid = tblobjects.fldobjectid" & _
              "         where fldreservationid = tblreservation.fldreservationid),'') as objects, ifnull((select group_concat(concat(fldproductid,'|||',flddescription,'|||',fldnights,'|||',fldqty,'|||',fldsum,'|||',fldcalc,'|||',ifnull((select fldtva from tblproducts where tblreservationproducts.fldproductid = tblproducts.fldproductid),'0'),'|||',fldsequence) order by fldsequence separator ';;')" & _
              "        from tblreservationproducts where fldreservationid = tblreservation.fldreservationid ) ,'')as products, ifnull((SELECT sum(fldqty*fldprice) from tblguarantees where fldreservationid = tblreservation.fldreservationid),0)as guarantee," & _
              " ifnull((select sum(fldnights*fldqty*fldprice) as total from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid and tblinvoicedetail.fldcomment = 0 and tblinvoicedetail.fldproductid <> 0),0)as invoiced, ifnull((select sum(fldqty*fldnights*fldsum) from tblreservationproducts where fldreservationid = tblreservation.fldreservationid),0)as calc, ifnull((select sum(fldsum) from tblinvoicepayment where fldreservationid = tblreservation.fldreservationid),0)as payed, ifnull((select count(fldlink) from tblnotes where fldtype = 2 and fldlink = tblreservation.fldreservationid),0) as notes, ifnull((select count(fldlink) from tblnotes where fldtype = 1 and fldlink = tblreservation.fldcustomer),0) as cnotes, ifnull((select count(fldkey) from tblkeys where fldcustomerid = tblreservation.fldcustomer),0)as cards,ifnull((select count(fldcustomerid) from tblcustomercontacts where fldcustomerid = tblreservation.fldcustomer and fldindex > 1),0)as extrapersons from tblreservation left join tblcustomerids on tblreservation.fldcustomer = tblcustomerids.fldcustomerid left join tblcustomercontacts on tblreservation.fldcustomer = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 where fldreservationid = " & lReservationid & ";"

            ' Objects arrive as "id|name|section|size" records joined by ';' in tblobjects.fldsort
            ' order. Products arrive as eight '|||'-separated fields joined by ';;' in fldsequence
            ' order. The main contact is fldindex 0, the partner fldindex 1, and extrapersons
            ' counts fldindex above 1. Missing values are turned into '' or 0 by ifnull.
            recordset = dbconn.Execute(sQuery)
            t = 20
            dcost = 0
            ' Only one row is expected for the id; when there is none, every control update below
            ' is skipped.
            If recordset.EOF = False Then


                ' State 2 disables chkSendLu and ticks both boxes; 0 and 1 leave it enabled. Any
                ' other value leaves all three controls untouched.
                If recordset.Fields("fldlufichestate").Value = 0 Then
                    Me.chkSendLu.Enabled = True
                    Me.chkSendLu.Checked = False
                    Me.chkSendLUOK.Checked = False
                ElseIf recordset.Fields("fldlufichestate").Value = 1 Then
                    Me.chkSendLu.Enabled = True
                    Me.chkSendLu.Checked = True
                    Me.chkSendLUOK.Checked = False
                ElseIf recordset.Fields("fldlufichestate").Value = 2 Then
                    Me.chkSendLu.Enabled = False
                    Me.chkSendLu.Checked = True
                    Me.chkSendLUOK.Checked = True
                End If
                ' Stored values are one-based with 0 meaning unset: a fldjourneypurpose of 3
                ' selects index 2, and 0 falls back to the first item.
                If recordset.Fields("fldjourneypurpose").Value = 0 Then
                    Me.cbPurpose.SelectedIndex = 0
                Else
                    Me.cbPurpose.SelectedIndex = recordset.Fields("fldjourneypurpose").Value - 1
                End If
                ' Unlike the purpose, an unset journey type defaults to the third item (index 2).
                If recordset.Fields("fldjourneytype").Value = 0 Then
                    Me.cbPurposeType.SelectedIndex = 2
                Else
                    Me.cbPurposeType.SelectedIndex = recordset.Fields("fldjourneytype").Value - 1
                End If
                Me.Calculation1.Language = recordset.Fields("fldlanguage").Value
                t = 30
                ' These form-level fields are read later in this method: cLinkedReservationId by
                ' the visitor branch and cReservationid by CalcPayterm.
                cReservationid = recordset.Fields("fldreservationid").Value
                CancelPaytermReserveringQuestion = 0
                dtCreateDate = recordset.Fields("fldmakedate").Value
                cLinkedReservationId = recordset.Fields("fldlinkedreservationid").Value
                t = 31
                ' Shows year and number joined by ", ", e.g. year 7 and number 117 give "7, 117".
                ' If either value is NULL the box shows "Error".
                If IsDBNull(recordset.Fields("fldyear").Value) = False And IsDBNull(recordset.Fields("fldresnr").Value) = False Then
                    t = 32
                    txtresnr.Text = CStr(recordset.Fields("fldyear").Value & ", " & recordset.Fields("fldresnr").Value)
                Else
                    t = 33
                    txtresnr.Text = "Error"
                End If
                t = 34
                ' The calendar range is set to today ±10 years before the stored date is assigned.
                Me.dtFrom.Calendar.MinDate = Now.Date.AddYears(-10)
                Me.dtFrom.Calendar.MaxDate = Now.Date.AddYears(10)
                dtFrom.Value() = recordset.Fields("fldbegindate").Value
                Me.tabreservation.Refresh()


                Me.dtTill.Calendar.MinDate = Now.Date.AddYears(-10)
                Me.dtTill.Calendar.MaxDate = Now.Date.AddYears(10)
                dtTill.Value() = recordset.Fields("fldenddate").Value
                dtTill.Refresh()


                ' The customer is built in memory from the joined columns rather than by a second
                ' query. A NULL birth date becomes "".
                ceCustomer = New clCustomer(0, Nothing, 0)
                ceCustomer.NewMem(recordset.Fields("fldcustomer").Value, recordset.Fields("fldname").Value, recordset.Fields("fldfirstname1").Value, recordset.Fields("fldfirstname2").Value, recordset.Fields("fldtitle").Value, recordset.Fields("fldadress").Value, recordset.Fields("fldzipcode").Value, recordset.Fields("fldcity").Value, recordset.Fields("fldstate").Value, recordset.Fields("fldcountry").Value, recordset.Fields("fldtva").Value, recordset.Fields("fldlanguage").Value, recordset.Fields("fldnation").Value, recordset.Fields("fldidcard").Value, recordset.Fields("fldidgiveby").Value, recordset.Fields("fldcarid1").Value, recordset.Fields("fldcarid2").Value, IIf(IsDBNull(recordset.Fields("fldbirthdate").Value), "", recordset.Fields("fldbirthdate").Value), recordset.Fields("fldbirthplace").Value, recordset.Fields("fldemail1").Value, recordset.Fields("fldtypecustomer").Value, recordset.Fields("partnername").Value, recordset.Fields("partnerfirstname").Value, recordset.Fields("partnerbirthdate").Value, recordset.Fields("partnerbirthplace").Value, recordset.Fields("fldphone1").Value, recordset.Fields("fldreclame").Value, recordset.Fields("fldsociety").Value, recordset.Fields("fldmailing").Value, recordset.Fields("fldmobile1").Value)
                Me.Customer1.LoadCustomerFromMem(ceCustomer)

                ' Receives txtresnr.Text, so it has to run after the reservation number is filled
                ' in.
                CM.UpdateGdprTransactions(dbconn, CurrentUsername, recordset.Fields("fldcustomer").Value, ceCustomer.getNameAndFirstname(), "Opladen klantgegevens", "Opladen reservering", "Geen", "Reserverings fiche", Me.txtresnr.Text, "")

                Me.nupAdult.Value() = recordset.Fields("fldadults").Value
                Me.nupChild1.Value() = recordset.Fields("fldchild1").Value
                Me.nupChild2.Value() = recordset.Fields("fldchild2").Value
                Me.nupAnimal.Value() = recordset.Fields("fldanimals").Value
                ' The "" & prefix turns a NULL field into an empty string instead of an invalid
                ' assignment.
                Me.txtdossier.Text = "" & recordset.Fields("fldvoicher").Value
                Me.txtRemark.Text = "" & recordset.Fields("fldextratext").Value
                ' A tab caption turns red whenever its text box holds anything, so content is
                ' visible without opening the tab. The same rule is repeated for both extra
                ' fields.
                If Me.txtRemark.Text.Length > 0 Then
                    Me.tbRemark.TabForeColor = Color.Red
                    Me.tbRemark.TabForeColorSelected = Color.Red
                Else
                    Me.tbRemark.TabForeColor = Color.Black
                    Me.tbRemark.TabForeColorSelected = Color.Black
                End If
                Me.txtExtra1.Text = "" & recordset.Fields("fldextra1").Value
                If Me.txtExtra1.Text.Length > 0 Then
                    Me.tbExtra1.TabForeColor = Color.Red
                    Me.tbExtra1.TabForeColorSelected = Color.Red
                Else
                    Me.tbExtra1.TabForeColor = Color.Black
                    Me.tbExtra1.TabForeColorSelected = Color.Black
                End If

                Me.txtExtra2.Text = "" & recordset.Fields("fldextra2").Value
                If Me.txtExtra2.Text.Length > 0 Then
                    Me.tbExtra2.TabForeColor = Color.Red
                    Me.tbExtra2.TabForeColorSelected = Color.Red
                Else
                    Me.tbExtra2.TabForeColor = Color.Black
                    Me.tbExtra2.TabForeColorSelected = Color.Black
                End If

                Me.chkBreakfast.Checked = recordset.Fields("fldbreakfast").Value
                Me.chkLunch.Checked = recordset.Fields("fldlunch").Value
                Me.chkdiner.Checked = recordset.Fields("flddiner").Value
                Me.txtpostnumber.Text() = recordset.Fields("fldpostnumber").Value
                Me.chkHotelService.Checked = recordset.Fields("fldhotelservice").Value

                Me.chkLakens.Checked = recordset.Fields("fldbedding").Value
                Me.chkBadlinnen.Checked = recordset.Fields("fldtowels").Value
                t = 60
                Me.chkOBJFixed.Checked = recordset.Fields("fldpreventobject").Value
                Me.chkLateDeparture.Checked = recordset.Fields("fldlatedeparture").Value
                Me.chkInternet.Checked = recordset.Fields("fldemailimported").Value
                Me.chkNoBulkEnergy.Checked = recordset.Fields("fldnobulkenergy").Value

                t = 70

                ' fldinout 0, 1 and 2 select the three option buttons, and NULL is treated like 0.
                ' Other values leave the buttons as they were.
                If IsDBNull(recordset.Fields("fldinout").Value) = False Then
                    If recordset.Fields("fldinout").Value = 0 Then
                        Me.optStatus.Checked = True
                    ElseIf recordset.Fields("fldinout").Value = 1 Then
                        Me.optStatusIN.Checked = True
                    ElseIf recordset.Fields("fldinout").Value = 2 Then
                        Me.optStatusOut.Checked = True
                    End If
                Else
                    Me.optStatus.Checked = True
                End If

                ' Selects the status whose ID equals fldstatus. If none matches, the previous
                ' selection stays, because this combo is not reset the way cbReservationType is.
                For index = 0 To Me.cbReservationStatus_1.Items.Count - 1
                    statusitem = Me.cbReservationStatus_1.Items.Item(index)
                    If statusitem.GetID() = recordset.Fields("fldstatus").Value Then
                        Me.cbReservationStatus_1.SelectedIndex = index
                        Exit For
                    End If
                Next

                ' Reset first, so an unmatched fldtype leaves the type combo empty rather than
                ' showing the previous reservation's type.
                Me.cbReservationType.SelectedIndex = -1
                t = 90
                For index = 0 To Me.cbReservationType.Items.Count - 1
                    If CType(Me.cbReservationType.Items.Item(index), clsLibrary.lstItem).GetID() = recordset.Fields("fldtype").Value Then
                        Me.cbReservationType.SelectedIndex = index
                        Exit For
                    End If
                Next
                t = 100

                ' cbTO is rebuilt with at most one item, and only when fldtoid is above 0 and a
                ' name was found.
                Me.cbTO.Items.Clear()
                If recordset.Fields("fldtoid").Value > 0 Then
                    If IsDBNull(recordset.Fields("fldto").Value) = False Then
                        Me.cbTO.Items.Add(New clsLibrary.lstItem(recordset.Fields("fldtoid").Value, recordset.Fields("fldto").Value, "", 0))
                        Me.cbTO.SelectedIndex = 0
                    End If
                End If
                t = 110
                ' The tariff combo is handled the same way: one item, only for a positive
                ' fldtariffid with a resolvable tariff name.
                Me.cbTarif.Clear()
                If recordset.Fields("fldtariffid").Value > 0 And IsDBNull(recordset.Fields("fldtariffname").Value) = False Then
                    cbTarif.AddItem(New clsLibrary.lstItem(recordset.Fields("fldtariffid").Value, recordset.Fields("fldtariffname").Value, "", 0))
                    cbTarif.SelectedIndex = 0
                End If

                t = 120
                ' Visitor reservations show the linked reservation's number and customer and load
                ' that reservation's objects, with the energy menu hidden. Other types parse their
                ' own objects string.
                If recordset.Fields("fldtype").Value = JalveRix.clGlobal.ReservationType.Visitor Then

                    Try
                        rstemp = New Recordset
                        rstemp.Open(" SELECT fldyear,fldresnr,(select trim(concat(fldname,' ',fldfirstname1))  from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer AND tblcustomercontacts.fldindex = 0) As name,fldbegindate,fldenddate  FROM tblreservation where fldreservationid = " & cLinkedReservationId & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                        If rstemp.EOF = False Then
                            ResetMinMax()
                            Me.txtLinkedReservation.Text = CStr(rstemp.Fields("fldyear").Value & ", " & rstemp.Fields("fldresnr").Value)
                            Me.txtLinkedCustomer.Text = rstemp.Fields("name").Value

                        End If
                        ' rstemp is closed before LoadObjects runs. The Catch closes it only if it
                        ' is still open and reports the error without aborting the rest of the
                        ' load.
                        rstemp.Close()
                        LoadObjects(dbconn, cLinkedReservationId)
                    Catch e
                        If rstemp IsNot Nothing AndAlso (rstemp.State And ObjectStateEnum.adStateOpen) <> 0 Then rstemp.Close()
                        mysql.Errorhandler(e.Message, e.ToString, blnErrorMessage, "", 0, False, False)
                    End Try
                    mnbtEnergy.Visible = False
                Else
                    Me.lstObjects.Items.Clear()
                    sTempObjects = ""
                    Try
                        ' If assigning the objects column to a string throws, the value is passed
                        ' to ByteTostring instead.
                        sTempObjects = recordset.Fields("objects").Value
                    Catch e1
                        sTempObjects = CM.ByteTostring(recordset.Fields("objects").Value)
                    End Try
                    If sTempObjects.Length > 0 Then
                        ' "12|A1|3|40;15|A2|3|40" yields two items. The constructor receives id,
                        ' section, name and size, i.e. fields 0, 2, 1 and 3. Each record must
                        ' contain four parts.
                        Dim da() As String = Split(sTempObjects, ";")
                        Dim daa() As String
                        For Each s As String In da
                            daa = Split(s, "|")
                            Me.lstObjects.Items.Add(New clsLibrary.clReservationObjects(daa(0), daa(2), daa(1), daa(3)))
                        Next
                        mnbtEnergy.Visible = True
                    Else
                        ' Loading continues after this message, with an empty object list.
                        MessageBox.Show("Error : geen objecten gevonden voor deze reserveringen.")
                    End If

                End If
                t = 130
                ' A reservation that was never checked shows today's date instead.
                If IsDBNull(recordset.Fields("fldcheckdate").Value) = False Then
                    dtControle.Value = recordset.Fields("fldcheckdate").Value
                Else
                    dtControle.Value = Now.Date
                End If
                t = 140
                Me.dtPay1.Value = recordset.Fields("fldpaydate1").Value
                Me.dtPay2.Value = recordset.Fields("fldpaydate2").Value

                Me.dtLastCalculation.Value = recordset.Fields("fldlastcalculationdate").Value
                ' The stored pay term is shown as-is. Tag 1, the grey button and blnPayTermFixed
                ' all mark the pay terms as loaded rather than recalculated.
                Me.nmPay1.Value = recordset.Fields("fldpayterm").Value
                Me.nmPay1.Tag = 1
                Me.btCalcPayterms.BackColor = Color.FromArgb(224, 224, 224)

                blnPayTermFixed = True
                'loading calculation rules

                sProducts = ""
                Try
                    ' Same fallback as for the objects column: ByteTostring is used when the
                    ' direct assignment throws.
                    sProducts = recordset.Fields("products").Value
                Catch ex2 As Exception
                    sProducts = CM.ByteTostring(recordset.Fields("products").Value)
                End Try
                ' Calculation1 parses the ';;' and '|||' product string itself, together with the
                ' reservation and customer ids.
                Me.Calculation1.LoadCalcFromString(sProducts, recordset.Fields("fldreservationid").Value, recordset.Fields("fldcustomer").Value)

                Me.Calculation1.chkAutodiscount.Checked = False
                ' No guarantee at all shows green; any nonzero guarantee total shows red.
                If recordset.Fields("guarantee").Value = 0 Then
                    Me.btEWarranty.BackColor = Color.Green
                Else
                    Me.btEWarranty.BackColor = Color.Red
                End If

                ' Shows the summed invoice lines, which count only non-comment details with a
                ' nonzero product id.
                DisplayInvoiced(recordset.Fields("invoiced").Value, 0)


                ' Thresholds differ per button: one key card already turns red, but extra persons,
                ' reservation notes and customer notes need more than one.
                If recordset.Fields("cards").Value > 0 Then
                    Me.btKeys.BackColor = Color.Red
                Else
                    Me.btKeys.BackColor = Color.Transparent
                End If

                If recordset.Fields("extrapersons").Value > 1 Then
                    Me.btExtraPersons.BackColor = Color.Red
                Else
                    Me.btExtraPersons.BackColor = Color.Transparent
                End If

                If recordset.Fields("notes").Value > 1 Then
                    Me.btReservationnotes.ForeColor = Color.Red
                Else
                    Me.btReservationnotes.ForeColor = Color.Black
                End If
                If recordset.Fields("cnotes").Value > 1 Then
                    Me.btNotes.BackColor = Color.Red
                Else
                    Me.btNotes.BackColor = Color.Transparent
                End If

                ' Total is invoiced plus calculated amount. With invoiced 100 and calc 200 the
                ' total is 300: payed 0 gives red, payed 150 gives orange, and payed 350 gives
                ' green. Payed exactly 300 gives orange, since green needs payed strictly above
                ' the total. A total of 0 is always green.
                invoiced = recordset.Fields("invoiced").Value + recordset.Fields("calc").Value
                dcost = recordset.Fields("payed").Value
                If invoiced = 0 Or dcost > invoiced Then
                    Me.btStatusPayment.BackColor = Color.Green
                ElseIf (invoiced <> 0) And (dcost <= 0) Then
                    Me.btStatusPayment.BackColor = Color.Red
                ElseIf (invoiced <> 0) And (dcost > 0) Then
                    Me.btStatusPayment.BackColor = Color.Orange
                End If
            End If

            ' Closed here on the normal path; the Finally block checks the state, so it does not
            ' close it a second time.
            recordset.Close()
            ' Pay terms are recalculated from the calculation total only when that text is
            ' numeric; otherwise the second pay amount is set to 0.
            If IsNumeric(Calculation1.txtTotal.Text) = True Then
                CalcPayterm(dbconn, cReservationid, CDec(Calculation1.txtTotal.Text), False)
            Else
                Me.nmPay2.Value = 0
            End If
            t = 170
            Me.Cursor = Cursors.Default
            changeTAB()
            t = 180

            t = 190
            ' Appends one value tuple (0, reservation id, user, terminal, 0, timestamp) with a
            ' leading comma. This lets several loads accumulate in ResFollowUp as a
            ' comma-separated row list. The timestamp uses the yyyy-MM-dd HH:mm:ss format.
            ResFollowUp = ResFollowUp & ",(0," & lReservationid & "," & CurrentUser & "," & intTerminal & ",0,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"

            ' Cleared last, after every customer control has been filled.
            customer_changed = False

        Catch ex2 As Exception
            ' Reports the failing query and checkpoint t, then calls NewReservation(dbconn)
            ' instead of keeping the partial fill.
            mysql.Errorhandler(ex2.Message, ex2.ToString, blnErrorMessage, sQuery, t, False, False)
            NewReservation(dbconn)
        Finally
            ' Closes only a recordset that is still open, which covers both an exception before
            ' the normal close and the case where it already happened.
            If recordset IsNot Nothing AndAlso (recordset.State And ObjectStateEnum.adStateOpen) <> 0 Then recordset.Close()
            blnLoadingReservation = False
            'resume drawing
            Me.ResumeLayout()
        End Try

        t1 = Date.Now
        ' Shows the Seconds and Milliseconds components of the elapsed time, e.g. 1.25 s displays
        ' as "1:250s". Whole minutes are not shown.
        JalveRix.clGlobal.Mainform.lblstatus.text = "reservering geladen in " & (t1 - t0).Seconds & ":" & (t1 - t0).Milliseconds & "s"

    End Sub

End Class
