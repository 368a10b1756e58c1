' Loads, resets and saves the reservation being edited on this form against a MySQL database
' through ADODB. SaveReservation opens its own connection. When cReservationid is 0 it first
' inserts a bare row so that an id and a yearly number exist, then writes the header fields in one
' UPDATE, rewrites the linked object rows from lstObjects, and passes the same connection to
' Calculation1.Save. LoadObjects fills lstObjects with items of the same shape that the save later
' reads back. NewReservation sets cReservationid to 0 and the controls to defaults, so the next
' save takes the insert path.
Imports ADODB
Imports JalveRix.clGlobal
Imports JalveRix
Imports JalveRix.clsLibrary
Imports ZallaLio
Imports DormeRex
Imports Velsarix_Eid
Imports VideoCapture
Imports System.Globalization
Imports MelteVik
Imports TordeDor

Partial Public Class frmReservation
    Inherits System.Windows.Forms.Form

#Region "Functions_Stuff"
    ''' <summary>
    ''' Rebuilds lstObjects from the object rows of one reservation, taking each object's name from
    ''' tblobjects through a correlated subquery. Every item gets 0 as its last constructor
    ''' argument.
    ''' </summary>
    Private Sub LoadObjects(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Int64)
        lstObjects.Items.Clear()
        Dim ldataset As New ADODB.Recordset

        ' The id is concatenated as a number, and the list is cleared first, so a reservation
        ' without object rows leaves the list empty.
        ldataset.Open(" SELECT fldobjectid,fldsectionid,(select fldobjectname from tblobjects where tblreservationobjects.fldobjectid = tblobjects.fldobjectid) as objectname from tblreservationobjects where fldreservationid = " & lReservationid & ";", dbconn)
        Do While Not ldataset.EOF()
            If ODBC5 = False Then
                lstObjects.Items.Add(New clReservationObjects(ldataset.Fields("fldobjectid").Value, ldataset.Fields("fldsectionid").Value, ldataset.Fields("objectname").Value, 0))
            Else
                ' On the ODBC5 path the name is first assigned to a String variable, so the field
                ' value is converted to String before the item is built; otherwise both branches
                ' add the same item.
                Dim lname As String = ldataset.Fields("objectname").Value
                lstObjects.Items.Add(New clReservationObjects(ldataset.Fields("fldobjectid").Value, ldataset.Fields("fldsectionid").Value, lname, 0))
            End If
            ldataset.MoveNext()
        Loop

        ldataset.Close()
    End Sub
#End Region

    ''' <summary>
    ''' Returns True only when ctrlcheckReservation passes and every statement after it runs without
    ''' an exception. Any failure goes to the error handler with the last SQL text, and the result
    ''' stays False.
    ''' </summary>
    Private Function SaveReservation() As Boolean
        Try
            ' Moving focus away from the input control being edited lets its pending edit be
            ' committed before values are read; a focus failure is ignored on purpose.
            Me.ToolStrip1.Focus()
        Catch ex As Exception
        End Try


        Dim blnReturn As Boolean = False
        ' INSERTSTRING always holds the most recent statement, so the error handlers in Catch and
        ' Finally can report which SQL failed.
        Dim INSERTSTRING As String = ""
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)

            Dim SQLSTRING As String
            If ctrlcheckReservation(dbconn) = True Then
                CancelPaytermReserveringQuestion = 0
                If cReservationid = 0 Then
                    ' create reservation

                    dtCreateDate = Now
                    ' The new yearly number is the highest fldresnr of the start date's year plus
                    ' one, or 1 when that year has no rows: with a maximum of 41 the row gets 42.
                    ' The nested derived table wraps the read of tblreservation inside the insert.
                    INSERTSTRING = "insert into tblreservation (fldreservationid,fldyear,flduserid,fldmakedate,flddeleted,fldproducts,fldresnr) " & _
                    " values " & _
                    " (0," & dtFrom.Value.Year & ",1,curdate(),0,'',(select fldresnr from (select ifnull((select (max(fldresnr) + 1)as fldnum from tblreservation where fldyear = " & dtFrom.Value.Year & "),1)as fldresnr)as fldresnr));"
                    dbconn.Execute(INSERTSTRING)
                    Dim lidentity_GET As String = ",(select fldresnr from tblreservation where fldreservationid = last_insert_id()) as value"

                    ' From here on cReservationid is non-zero, so a repeated save updates this row
                    ' instead of inserting another.
                    cReservationid = mysql.GetInsertID(dbconn, lidentity_GET)
                    Me.txtresnr.Text = dtFrom.Value.year & ", " & lidentity_GET
                End If
                Calculation1.ReservationID = cReservationid
                ' A missing check date defaults to today plus the ST2(195) days, the same default
                ' NewReservation sets.
                If IsDBNull(Me.dtControle.Value) Then
                    dtControle.Value = Now.Date.AddDays(ST2(195))
                End If

                ' update reservation
                SQLSTRING = " update tblreservation set " & _
                "fldcustomer = " & Customer1.CurrentCustomer & "," & _
                "fldbegindate = '" & Format(dtFrom.Value.Date, "yyyy-MM-dd") & "'," & _
                "fldenddate = '" & Format(dtTill.Value.Date, "yyyy-MM-dd") & "'," & _
                "fldadults = " & Me.nupAdult.Value & "," & _
                "fldchild1 = " & Me.nupChild1.Value & "," & _
                "fldchild2 = " & Me.nupChild2.Value & "," & _
                "fldanimals = " & Me.nupAnimal.Value & "," & _
                "fldchangedate = now()," & _
    "fldextratext = '" & Me.txtRemark.Text.Replace("\", "\\").Replace("'", "\'") & "'," & _
    "fldvoicher = '" & txtdossier.Text.Replace("\", "\\").Replace("'", "\'") & "'," & _
    "fldcheckdate = '" & Format(dtControle.Value.Date, "yyyy-MM-dd") & "'"
                ' Each flag column is written explicitly as 1 or 0, so unchecking a box clears the
                ' stored value.
                If chkOBJFixed.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldpreventobject = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldpreventobject = 0"
                End If
                ' optStatus gives 0, optStatusIN gives 1, and any other state gives 2.
                If Me.optStatus.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldinout = 0"
                ElseIf Me.optStatusIN.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldinout = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldinout = 2"
                End If

                Dim ltariff As lstItem

                ltariff = cbTarif.selectedItem

                ' Without a selected tariff the column is reset to 0 instead of keeping its old
                ' value.
                If Not IsNothing(ltariff) Then
                    SQLSTRING = SQLSTRING & ",fldtariffid = " & ltariff.GetID
                Else
                    SQLSTRING = SQLSTRING & ",fldtariffid = 0"
                End If

                ' The version is incremented in SQL relative to the stored value, so each
                ' successful save adds exactly one.
                SQLSTRING = SQLSTRING & ",fldversion = fldversion + 1"
                SQLSTRING = SQLSTRING & ",fldinternetchanged = 1"

                ' Both boxes checked gives 2 and only chkSendLu gives 1. When chkSendLu is off but
                ' chkSendLUOK is on, no clause is appended and the stored state is kept.
                If chkSendLu.Checked = True And chkSendLUOK.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldlufichestate = 2"
                ElseIf chkSendLu.Checked = True And chkSendLUOK.Checked = False Then
                    SQLSTRING = SQLSTRING & ",fldlufichestate = 1"
                ElseIf chkSendLu.Checked = False And chkSendLUOK.Checked = False Then
                    SQLSTRING = SQLSTRING & ",fldlufichestate = 0"
                End If

                ' The index is shifted by one, so the first entry stores 1 and an empty selection
                ' (-1) stores 0.
                SQLSTRING = SQLSTRING & ",fldjourneypurpose = " & Me.cbPurpose.SelectedIndex + 1 & " "
                SQLSTRING = SQLSTRING & ",fldjourneytype = " & Me.cbPurposeType.SelectedIndex + 1 & " "

                ' An unselected status combo is forced to its first entry before the cast below
                ' reads it.
                If cbReservationStatus_1.SelectedIndex = -1 Then
                    cbReservationStatus_1.SelectedIndex = 0
                End If
                Dim lStatus As ResStatus
                lStatus = CType(CType(cbReservationStatus_1.selectedItem, lstItem).GetID(), ResStatus)
                ' A NotSet status is replaced by the ST2(277) setting, and the combo is moved to
                ' the matching entry. If no entry matches, the For loop ends with liteller equal
                ' to Count and the selection stays unchanged.
                If lStatus = ResStatus.NotSet Then
                    lStatus = CType(CInt(ST2(277)), ResStatus)
                    Dim liteller As Integer = 0
                    For liteller = 0 To cbReservationStatus_1.Items.Count - 1
                        If CType(cbReservationStatus_1.Items(liteller), clsLibrary.lstItem).GetID = lStatus Then
                            Exit For
                        End If
                    Next
                    If liteller < cbReservationStatus_1.Items.Count Then cbReservationStatus_1.SelectedIndex = liteller


                End If
                If Not IsNothing(lStatus) Then
                    SQLSTRING = SQLSTRING & ",fldstatus = " & lStatus
                End If

                Dim ltype As clsLibrary.lstItem
                ltype = Me.cbReservationType.selectedItem
                ' With no type selected, fldtype is left out of the UPDATE and keeps its stored
                ' value.
                If Not IsNothing(ltype) Then
                    SQLSTRING = SQLSTRING & ",fldtype = " & ltype.GetID
                End If

                Dim ltoproute As clsLibrary.lstItem = CType(Me.cbTO.SelectedItem, clsLibrary.lstItem)

                If Not IsNothing(ltoproute) Then
                    SQLSTRING = SQLSTRING & ",fldtoid = " & ltoproute.GetID
                Else
                    SQLSTRING = SQLSTRING & ",fldtoid = 0"
                End If

                SQLSTRING = SQLSTRING & ",fldchangedate = now() "

                ' Str always uses a period as decimal separator and puts a leading space before
                ' non-negative numbers, which Trim removes; for 12.5 the clause becomes "12.5".
                SQLSTRING = SQLSTRING & ",fldpayterm = " & Trim(Str((nmPay1.Value)))
                SQLSTRING = SQLSTRING & ",fldpaydate1 = '" & Format(Me.dtPay1.Value, "yyyy-MM-dd") & "'"
                SQLSTRING = SQLSTRING & ",fldpaydate2 = '" & Format(Me.dtPay2.Value, "yyyy-MM-dd") & "'"
                ' Tag 1 marks the pay term as saved; resetBT sets it back to 0.
                nmPay1.Tag = 1
                ' 20100121 Fix lastcalculation date = null
                If IsDBNull(Me.dtLastCalculation.Value) Then
                    Me.dtLastCalculation.Value = Now.Date
                End If
                SQLSTRING = SQLSTRING & ",fldlastcalculationdate = '" & Format(dtLastCalculation.Value, "yyyy-MM-dd") & "'"
                SQLSTRING = SQLSTRING & ",fldlinkedreservationid = " & Me.cLinkedReservationId
                If Me.chkInternet.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldemailimported = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldemailimported = 0"
                End If
                If Me.chkBreakfast.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldbreakfast = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldbreakfast = 0"
                End If
                If Me.chkLunch.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldlunch = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldlunch = 0"
                End If
                If Me.chkdiner.Checked = True Then
                    SQLSTRING = SQLSTRING & ",flddiner = 1"
                Else
                    SQLSTRING = SQLSTRING & ",flddiner = 0"
                End If

                If Me.chkBadlinnen.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldtowels = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldtowels = 0"
                End If

                If Me.chkLakens.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldbedding = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldbedding = 0"
                End If

                If Me.chkHotelService.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldhotelservice = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldhotelservice = 0"
                End If
                If chkLateDeparture.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldlatedeparture = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldlatedeparture = 0"
                End If
                If Me.chkNoBulkEnergy.Checked = True Then
                    SQLSTRING = SQLSTRING & ",fldnobulkenergy = 1"
                Else
                    SQLSTRING = SQLSTRING & ",fldnobulkenergy = 0"
                End If

                SQLSTRING = SQLSTRING & ",fldpostnumber = '" & Me.txtpostnumber.Text.Replace("\", "\\").Replace("'", "\'") & "'"


                ' Every value above is concatenated into this single statement, and the WHERE
                ' clause restricts it to the current reservation.
                SQLSTRING = SQLSTRING & " where fldreservationid = " & cReservationid & ";"
                INSERTSTRING = SQLSTRING

                dbconn.Execute(SQLSTRING)

                ' The object rows are only touched when a type is selected. Type 8 deletes all of
                ' them. Any other type replaces them with lstObjects, but only when the list has
                ' items; an empty list leaves the existing rows in place.
                If Not IsNothing(ltype) Then
                    If ltype.GetID <> 8 Then
                        SQLSTRING = ""
                        Dim lReservationObject As clsLibrary.clReservationObjects

                        For Each lReservationObject In Me.lstObjects.Items
                            If SQLSTRING.Length > 0 Then SQLSTRING = SQLSTRING & ","
                            ' Builds one multi-row VALUES list, for example "(5,3,1),(5,7,2)" for
                            ' two objects of reservation 5.
                            SQLSTRING = SQLSTRING & "(" & cReservationid & "," & lReservationObject.GetID & "," & lReservationObject.getSection & ")"
                        Next
                        If SQLSTRING.Length > 0 Then
                            ' The old rows are deleted before the insert, so the stored set
                            ' matches the list exactly and holds no duplicates from earlier saves.
                            INSERTSTRING = "delete from tblreservationobjects where fldreservationid = " & cReservationid & ";"
                            dbconn.Execute(INSERTSTRING)
                            INSERTSTRING = "insert into tblreservationobjects (fldreservationid,fldobjectid,fldsectionid)values" & SQLSTRING
                            dbconn.Execute(INSERTSTRING)
                        End If
                    Else
                        INSERTSTRING = "delete from tblreservationobjects where fldreservationid = " & cReservationid & ";"
                        dbconn.Execute(INSERTSTRING)
                    End If

                End If

                ' The calculation is saved on the same connection after the reservation row,
                ' because Calculation1.ReservationID was set earlier in this method.
                Me.Calculation1.Save(dbconn)
                ' A pending mail is linked to this reservation and customer once, and cMailid is
                ' cleared so a later save does not touch it again.
                If cMailid > 0 Then
                    INSERTSTRING = " update tblmails set fldhandled = 1,fldhandledby = " & CurrentUser & ",fldhandleddatetime = now(),fldcustomerid = " & Customer1.CurrentCustomer & ",fldreservationid = " & cReservationid & " where fldmailid = " & cMailid & ";"
                    dbconn.Execute(INSERTSTRING)
                    cMailid = 0

                End If
                INSERTSTRING = "update tblwebmodule set fldstatus = 1 where fldreservationid = " & cReservationid & ";"
                dbconn.Execute(INSERTSTRING)
                ' Adds a value tuple with a leading comma, so several saves build one
                ' comma-separated list in ResFollowUp.
                ResFollowUp = ResFollowUp & ",(0," & cReservationid & "," & CurrentUser & "," & intTerminal & ",1,'" & Format(Now, "yyyy-MM-dd HH:mm:ss") & "')"

                blnReturn = True

                CM.CampingCareUpdate(dbconn, CInt(cReservationid), 0)

            End If

        Catch Ex As Exception

            ' The failing statement in INSERTSTRING is handed to the error handler together with
            ' the exception text.
            mysql.Errorhandler(Ex.Message, Ex.ToString(), blnErrorMessage, INSERTSTRING, 0, False, False)
        Finally
            ' The connection is closed and CheckReservation runs whether or not the save
            ' succeeded; a close failure is reported the same way as a save failure.
            Try
                If Not IsNothing(dbconn) Then mysql.Close(dbconn)
            Catch ExClose As Exception
                mysql.Errorhandler(ExClose.Message, ExClose.ToString(), blnErrorMessage, INSERTSTRING, 0, False, False)
            End Try
            Me.CheckReservation()
        End Try
        Return blnReturn

    End Function

#Region "Payment"

    ''' <summary>
    ''' Clears the payment amounts and totals shown on the form and resets nmPay1.Tag to 0, the
    ''' unsaved marker that SaveReservation sets to 1.
    ''' </summary>
    Private Sub resetBT()
        Me.nmPay1.Value = 0
        nmPay1.Tag = 0
        Me.nmPay2.Value = 0
        Me.nmPay1.BackColor = Color.White
        Me.nmPay2.BackColor = Color.White
        Me.txtAlreadyPayed.Text = "0"
        Me.txttopay.Text = "0"
        txttopay.BackColor = Color.LightGreen
        Me.txttotaltopay.Text = "0"

    End Sub

#End Region
    ''' <summary>
    ''' Widens the calendar ranges of both date pickers so that the defaults NewReservation assigns
    ''' next fall inside them.
    ''' </summary>
    Private Sub ResetMinMax()
        Me.dtFrom.Calendar.MinDate = DateSerial(2000, 1, 1)
        Me.dtFrom.Calendar.MaxDate = DateSerial(2030, 12, 13)
        Me.dtTill.Calendar.MinDate = DateSerial(2000, 1, 1)
        Me.dtTill.Calendar.MaxDate = DateSerial(2030, 12, 25)

    End Sub

    ''' <summary>
    ''' Resets the form to an empty reservation. blnLoadingReservation stays True while most fields
    ''' are reset, and cReservationid is 0 so that the next SaveReservation inserts a new row.
    ''' </summary>
    Private Sub NewReservation(ByVal dbconn As ADODB.Connection)
        Try
            blnLoadingReservation = True
            Me.cReservationid = 0
            Me.CancelPaytermReserveringQuestion = 0
            dtCreateDate = Now
            Me.txtresnr.Text = "****, ****"
            ResetMinMax()
            GoToReservation()
            Me.dtFrom.Value = Now.Date
            Me.dtTill.Value = Now.Date.AddDays(1)

            Me.Customer1.Emptyfields(False)
            Me.nupAdult.Value = 0
            Me.nupChild1.Value = 0
            Me.nupChild2.Value = 0
            Me.txtdossier.Clear()
            Me.txtRemark.Clear()
            Me.chkOBJFixed.Checked = False
            Me.optStatus.Checked = True

            ' The calculation is loaded with zero ids and its product and quantity lists are then
            ' cleared.
            Me.Calculation1.LoadCalc(dbconn, 0, 0)
            Me.Calculation1.lstProducts.Clear()
            Me.Calculation1.lstQTY.Clear()
            Me.lstObjects.Items.Clear()


            Dim liteller As Integer
            ' Selects the reservation type whose id equals the ST2(54) setting; without a match
            ' the selection stays unchanged.
            For liteller = 0 To Me.cbReservationType.Items.Count - 1
                Dim actType As lstItem = CType(Me.cbReservationType.Items(liteller), lstItem)
                If actType.GetID = ST2(54) Then
                    cbReservationType.SelectedIndex = liteller
                    Exit For
                End If
            Next

            liteller = 0
            ' Uses the same search as the status fallback in SaveReservation. When ST2(196)
            ' matches no entry, liteller ends at Count and the guard below skips the selection.
            For liteller = 0 To Me.cbReservationStatus_1.Items.Count - 1
                Dim actType As lstItem = CType(Me.cbReservationStatus_1.Items(liteller), lstItem)
                If actType.GetID = ST2(196) Then
                    Exit For
                End If
            Next
            If liteller < Me.cbReservationStatus_1.Items.Count Then cbReservationStatus_1.SelectedIndex = liteller

            Me.cbTO.Items.Clear()
            Me.cbTO.SelectedIndex = -1
            Me.cbTO.Text = ""

            Me.cbTarif.Items.Clear()

            Me.chkInternet.Checked = True


            blnPayTermFixed = False
            Me.btEWarranty.BackColor = Color.Green
            Me.btECompuBonus.BackColor = Color.Green

            ' The loading flag is cleared before the check date and the remaining controls are
            ' reset, so those assignments run with the flag False.
            blnLoadingReservation = False
            Me.dtControle.Value = Now.Date.AddDays(ST2(195))
            txtInvoiced.Clear()
            Mailfields = Nothing


            Me.resetBT()
            Me.btCalcPayterms.BackColor = Color.FromArgb(224, 224, 224)
            Me.btStatusPayment.BackColor = Color.Green
            Me.btKeys.BackColor = Color.Transparent
            Me.btExtraPersons.BackColor = Color.Transparent
            Me.btNotes.BackColor = Color.Transparent
            Me.btReservationnotes.ForeColor = Color.Black

            Me.chkNoBulkEnergy.Checked = False
            Me.Calculation1.chkAutodiscount.Checked = True

            Me.cLinkedReservationId = 0
            Me.txtLinkedReservation.Text = ""
            Me.txtLinkedCustomer.Text = ""
            Me.chkOBJFixed.Checked = False

            Me.chkSendLu.Enabled = False
            Me.chkSendLu.Checked = False
            Me.chkSendLUOK.Checked = False
            Me.cbPurpose.SelectedIndex = 0
            ' The purpose type starts at index 2, which SaveReservation stores as 3 because of its
            ' +1 shift.
            Me.cbPurposeType.SelectedIndex = 2
            Me.dtLastCalculation.Value = Now.Date

            Me.chkBreakfast.Checked = False
            Me.chkLunch.Checked = False
            Me.chkdiner.Checked = False
            Me.txtpostnumber.Clear()
            emptyCriteria()
            Me.tbRemark.TabForeColor = Color.Black
            Me.tbRemark.TabForeColorSelected = Color.Black
            Me.tbExtra1.TabForeColor = Color.Black
            Me.tbExtra1.TabForeColorSelected = Color.Black
            Me.tbExtra2.TabForeColor = Color.Black
            Me.tbExtra2.TabForeColorSelected = Color.Black
            Me.txtTariffFilter.Text = ""
            chkLateDeparture.Checked = False

            Me.C1DockingTab2.TabPages(0).Show()
            emptyCriteria()

            blnwarningshowed = False

        Catch Ex As Exception
            mysql.Errorhandler(Ex.Message, Ex.ToString(), blnErrorMessage, "", 0, False, False)
        End Try
    End Sub



    ''' <summary>
    ''' Shows the invoiced amount in the form's currency format only when lControle is 0; any other
    ''' value leaves the text box as it is.
    ''' </summary>
    Public Sub DisplayInvoiced(ByVal lvalue As String, ByVal lControle As Byte)
        ' The CType conversion parses the text as a Double using the current culture and throws if
        ' the text is not numeric.
        If lControle = 0 Then txtInvoiced.Text = CM.GetCurformat(CType(lvalue, Double), "", "")
    End Sub



End Class
