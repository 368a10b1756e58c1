' Fills the common tab of the tariff form with the settings of the tariff in CurrentTariff, or
' resets that tab when no tariff applies. LoadCommon runs two read-only, forward-only queries over
' the same connection, one after the other. The first fills the header controls from
' tbltariffnames. The second walks tbltarifflanguage, one row per language, and fills the
' description, info text, booking link and a 15-row document grid for Dutch, French, English,
' German or Danish. Any exception closes the open recordset and goes to mysql.Errorhandler, so
' controls filled before the failure keep their new values.
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Selectedtab is only compared with 5, and the database is read only when that tab is chosen
    ''' and CurrentTariff is non-zero; in every other case the Else branch resets the controls. For
    ''' example, Selectedtab = 5 with CurrentTariff = 0 resets the tab, and Selectedtab = 3 with any
    ''' tariff also resets it.
    ''' </summary>
    Private Sub LoadCommon(ByVal dbconn As ADODB.Connection, ByVal Selectedtab As Integer)
        ' One recordset variable serves both queries and is replaced between them. It starts as
        ' Nothing so the Catch block can tell whether a recordset was ever created before it tries
        ' to close one.
        Dim rstTariff As ADODB.Recordset = Nothing
        ' Both conditions are evaluated here, and both must be true to reach the database branch.
        If Selectedtab = 5 And CurrentTariff <> 0 Then
            Try
                '******get tariffname**********************************************************
                rstTariff = New ADODB.Recordset
                ' CurrentTariff is inserted into the SQL text as is, so the query matches the
                ' tariff row by that id alone. The forward-only, read-only cursor allows one pass,
                ' which is enough because at most the first row is read.
                rstTariff.Open("SELECT fldtariffname, fldinternet,fldmaxpersons,fldaccomodation, fldfixeddays,fldexactfixeddays,fldearlybooking,  flddeposit,fldfullpay,fldshowlayout,fldminimumprice,  fldcriteria,fldcriteriafrom,fldcriteriatill  from tbltariffnames where fldtariffid = " & CurrentTariff & ";", dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                ' If no row matches, the header controls keep whatever they showed before. The
                ' language query below still runs for the same id.
                If Not rstTariff.EOF Then
                    Dim FromDate As Object
                    Dim TillDate As Object
                    Dim EarlyBooking As Object

                    ' The tariff name is shown inside parentheses; the Else branch writes "()" for
                    ' the empty case to keep the same shape.
                    Me.lblTarifname.Text = "(" & rstTariff.Fields("fldtariffname").Value & ")"
                    ' Field values go straight into Checked and numeric controls without a null
                    ' check. A database null here raises an exception, the Catch handles it, and
                    ' the controls after this point are left unfilled.
                    Me.chkInternet.Checked = rstTariff.Fields("fldinternet").Value
                    Me.chkAccomodation.Checked = rstTariff.Fields("fldaccomodation").Value
                    Me.chkShowLayout.Checked = rstTariff.Fields("fldshowlayout").Value
                    Me.txtMinimumPrice.Text = CM.GetCurformat(rstTariff.Fields("fldminimumprice").Value, "", "")
                    ' A value outside the numeric control's Minimum to Maximum range throws, and
                    ' the Catch handles it the same way.
                    MaxPersons.Value = rstTariff.Fields("fldmaxpersons").Value
                    nmfixeddays.Value = rstTariff.Fields("fldfixeddays").Value

                    ' A null or non-date early-booking value falls back to two days before today,
                    ' so the picker always receives a valid date. When the stored value is a real
                    ' date, it is shown unchanged.
                    If IsDBNull(rstTariff.Fields("fldearlybooking")) Then
                        dtEarlyBooking.Value = Now.Date.AddDays(-2)
                    Else
                        EarlyBooking = rstTariff.Fields("fldearlybooking").Value
                        ' IsDate also accepts strings that parse as dates, so a text column
                        ' holding a date string still reaches the picker rather than the fallback.
                        If Not IsDate(EarlyBooking) Then
                            dtEarlyBooking.Value = Now.Date.AddDays(-2)
                        Else
                            dtEarlyBooking.Value = EarlyBooking
                        End If
                    End If

                    Me.chkCriteria.Checked = rstTariff.Fields("fldcriteria").Value

                    ' A missing criteria start date shows today instead of leaving the picker on
                    ' an earlier tariff's value. The end date below follows the same rule, so two
                    ' nulls give a range from today to today.
                    If Not IsDBNull(rstTariff.Fields("fldcriteriafrom").Value) Then
                        FromDate = rstTariff.Fields("fldcriteriafrom").Value
                        dtcriteriabegin.Value = FromDate
                    Else
                        dtcriteriabegin.Value = Now.Date
                    End If

                    ' Handled separately from the start date, so one end of the range can be
                    ' stored while the other falls back to today.
                    If Not IsDBNull(rstTariff.Fields("fldcriteriatill").Value) Then
                        TillDate = rstTariff.Fields("fldcriteriatill").Value
                        dtcriteriaend.Value = TillDate
                    Else
                        dtcriteriaend.Value = Now.Date
                    End If

                    ' Any non-zero stored value counts as exact days. For example, 0 gives False,
                    ' while 1 or -1 gives True.
                    Me.chkExactDays.Checked = IIf(rstTariff.Fields("fldexactfixeddays").Value = 0, False, True)
                    ' Deposit and the full-pay value are copied as stored, with no null fallback,
                    ' unlike the date fields above.
                    Me.numdeposit.Value = rstTariff.Fields("flddeposit").Value
                    Me.pndagenvoorschot.Value = rstTariff.Fields("fldfullpay").Value
                End If
                ' The first recordset is closed before the variable is pointed at a new one, so
                ' only one recordset is open at a time. This keeps the Catch check on
                ' rstTariff.State meaningful.
                rstTariff.Close()

                '******document per language****************************************************
                rstTariff = New ADODB.Recordset
                Dim ExtraWhere As String = ""

                ' Each flddoc column is a letter id, paired with a correlated subquery that looks
                ' up that letter's name in tbldefaultletters. ifnull turns a missing letter into
                ' an empty name so the grid never receives a null. The aliases d1 to d15 follow
                ' the column order of this SELECT, so d3 belongs to flddocconfirm and d4 to
                ' flddocautodelete; keep each id and alias pair together when changing the list.
                Dim strSQL As String = "select fldlanguage,fldtariffname, " & _
                                       "flddocnoobject,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocnoobject),'')as d1, " & _
                                       "flddocnoconfirm,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocnoconfirm),'')as d2, " & _
                                       "flddocconfirm, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocconfirm),'')as d3," & _
                                       "flddocautodelete, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocautodelete),'')as d4," & _
                                       "flddocconfirmfixed,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocconfirmfixed),'')as d5, " & _
                                       "flddocpayement,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocpayement),'')as d6, " & _
                                       "flddocpayementcomplete,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocpayementcomplete),'')as d7, " & _
                                       "flddoc8weekbefore,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc8weekbefore),'')as d8, " & _
                                       "flddoc4weekbefore,ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc4weekbefore),'')as d9, " & _
                                       "flddoc2weekbefore, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc2weekbefore),'')as d10," & _
                                       "flddoc1weekbefore, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc1weekbefore),'')as d11," & _
                                       "flddoc1daybefore, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc1daybefore),'')as d12," & _
                                       "flddocarrival, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocarrival),'')as d13," & _
                                       "flddocdeparture, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddocdeparture),'')as d14," & _
                                       "flddoc2weekafter, ifnull((select fldlettername from tbldefaultletters where fldletterid = tbltarifflanguage.flddoc2weekafter),'')as d15,fldinfo" & _
                                       " from tbltarifflanguage where fldtariffid = " & CurrentTariff & ";"

                ' The same tariff id selects every language row of that tariff; the loop below
                ' expects one row per language.
                rstTariff.Open(strSQL, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

                ' A language that has no row leaves its controls exactly as they were. If two rows
                ' share a language, the later row overwrites the earlier one.
                Do While Not rstTariff.EOF

                    ' Only the five listed languages are handled; a row with any other fldlanguage
                    ' value is read and skipped.
                    Select Case rstTariff.Fields("fldlanguage").Value
                        Case Languages.Dutch
                            Me.txtDescriptionNL.Text = rstTariff.Fields("fldtariffname").Value

                            ' Each grid row gets a fixed label in its description column and a
                            ' lstItem built from the letter id and its looked-up name. The same
                            ' Dutch labels are used in all five language grids, and rows 1 to 15
                            ' match the loop that clears them in the Else branch.
                            vsdocnl(1, "description") = "Geen object" : vsdocnl(1, "document") = New lstItem(rstTariff.Fields("flddocnoobject").Value, rstTariff.Fields("d1").Value, "", 0)
                            vsdocnl(2, "description") = "niet bevestigd" : vsdocnl(2, "document") = New lstItem(rstTariff.Fields("flddocnoconfirm").Value, rstTariff.Fields("d2").Value, "", 0)
                            ' Grid row 3 is automatic deletion and row 4 is confirmed, which is
                            ' the reverse of the SELECT order. That is why this row reads d4 and
                            ' the next row reads d3; swapping them would put a letter's id beside
                            ' another letter's name.
                            vsdocnl(3, "description") = "automatisch verwijderd" : vsdocnl(3, "document") = New lstItem(rstTariff.Fields("flddocautodelete").Value, rstTariff.Fields("d4").Value, "", 0)
                            vsdocnl(4, "description") = "Bevestigd" : vsdocnl(4, "document") = New lstItem(rstTariff.Fields("flddocconfirm").Value, rstTariff.Fields("d3").Value, "", 0)
                            vsdocnl(5, "description") = "Bevestigd (vast object)" : vsdocnl(5, "document") = New lstItem(rstTariff.Fields("flddocconfirmfixed").Value, rstTariff.Fields("d5").Value, "", 0)
                            vsdocnl(6, "description") = "Ontvangst betaling" : vsdocnl(6, "document") = New lstItem(rstTariff.Fields("flddocpayement").Value, rstTariff.Fields("d6").Value, "", 0)
                            vsdocnl(7, "description") = "Ontvangst betaling (compleet)" : vsdocnl(7, "document") = New lstItem(rstTariff.Fields("flddocpayementcomplete").Value, rstTariff.Fields("d7").Value, "", 0)
                            vsdocnl(8, "description") = "8 weken voor aankomst" : vsdocnl(8, "document") = New lstItem(rstTariff.Fields("flddoc8weekbefore").Value, rstTariff.Fields("d8").Value, "", 0)
                            vsdocnl(9, "description") = "4 weken voor aankomst" : vsdocnl(9, "document") = New lstItem(rstTariff.Fields("flddoc4weekbefore").Value, rstTariff.Fields("d9").Value, "", 0)
                            vsdocnl(10, "description") = "2 weken voor aankomst" : vsdocnl(10, "document") = New lstItem(rstTariff.Fields("flddoc2weekbefore").Value, rstTariff.Fields("d10").Value, "", 0)
                            vsdocnl(11, "description") = "1 week voor aankomst" : vsdocnl(11, "document") = New lstItem(rstTariff.Fields("flddoc1weekbefore").Value, rstTariff.Fields("d11").Value, "", 0)
                            vsdocnl(12, "description") = "1 dag voor aankomst" : vsdocnl(12, "document") = New lstItem(rstTariff.Fields("flddoc1daybefore").Value, rstTariff.Fields("d12").Value, "", 0)
                            vsdocnl(13, "description") = "aankomst" : vsdocnl(13, "document") = New lstItem(rstTariff.Fields("flddocarrival").Value, rstTariff.Fields("d13").Value, "", 0)
                            vsdocnl(14, "description") = "vertrek" : vsdocnl(14, "document") = New lstItem(rstTariff.Fields("flddocdeparture").Value, rstTariff.Fields("d14").Value, "", 0)
                            vsdocnl(15, "description") = "2 weken na vertrek" : vsdocnl(15, "document") = New lstItem(rstTariff.Fields("flddoc2weekafter").Value, rstTariff.Fields("d15").Value, "", 0)

                            ' The stored info is passed through htmltotext before it goes into the
                            ' plain text box.
                            Me.txtInfoNL.Text = htmltotext(rstTariff.Fields("fldinfo").Value)
                            ' The booking link joins entries 198 and 199 of ST3 with the fixed
                            ' bookdirect.php path, the tariff id and a language code. For example,
                            ' with tariff 12 the Dutch link ends in "&tariff=12&lg=nl".
                            txtbookdirectlinkNL.Text = JalveRix.clGlobal.ST3(198) & "/bookdirect.php?key=" & JalveRix.clGlobal.ST3(199) & "&tariff=" & CurrentTariff & "&lg=nl"

                        Case Languages.French
                            Me.txtDescriptionFR.Text = rstTariff.Fields("fldtariffname").Value

                            ' French fills its own grid, vsdocfr, using the same row layout and
                            ' the same row 3 and row 4 swap as the Dutch grid.
                            vsdocfr(1, "description") = "Geen object" : vsdocfr(1, "document") = New lstItem(rstTariff.Fields("flddocnoobject").Value, rstTariff.Fields("d1").Value, "", 0)
                            vsdocfr(2, "description") = "niet bevestigd" : vsdocfr(2, "document") = New lstItem(rstTariff.Fields("flddocnoconfirm").Value, rstTariff.Fields("d2").Value, "", 0)
                            vsdocfr(3, "description") = "automatisch verwijderd" : vsdocfr(3, "document") = New lstItem(rstTariff.Fields("flddocautodelete").Value, rstTariff.Fields("d4").Value, "", 0)
                            vsdocfr(4, "description") = "Bevestigd" : vsdocfr(4, "document") = New lstItem(rstTariff.Fields("flddocconfirm").Value, rstTariff.Fields("d3").Value, "", 0)
                            vsdocfr(5, "description") = "Bevestigd (vast object)" : vsdocfr(5, "document") = New lstItem(rstTariff.Fields("flddocconfirmfixed").Value, rstTariff.Fields("d5").Value, "", 0)
                            vsdocfr(6, "description") = "Ontvangst betaling" : vsdocfr(6, "document") = New lstItem(rstTariff.Fields("flddocpayement").Value, rstTariff.Fields("d6").Value, "", 0)
                            vsdocfr(7, "description") = "Ontvangst betaling (compleet)" : vsdocfr(7, "document") = New lstItem(rstTariff.Fields("flddocpayementcomplete").Value, rstTariff.Fields("d7").Value, "", 0)
                            vsdocfr(8, "description") = "8 weken voor aankomst" : vsdocfr(8, "document") = New lstItem(rstTariff.Fields("flddoc8weekbefore").Value, rstTariff.Fields("d8").Value, "", 0)
                            vsdocfr(9, "description") = "4 weken voor aankomst" : vsdocfr(9, "document") = New lstItem(rstTariff.Fields("flddoc4weekbefore").Value, rstTariff.Fields("d9").Value, "", 0)
                            vsdocfr(10, "description") = "2 weken voor aankomst" : vsdocfr(10, "document") = New lstItem(rstTariff.Fields("flddoc2weekbefore").Value, rstTariff.Fields("d10").Value, "", 0)
                            vsdocfr(11, "description") = "1 week voor aankomst" : vsdocfr(11, "document") = New lstItem(rstTariff.Fields("flddoc1weekbefore").Value, rstTariff.Fields("d11").Value, "", 0)
                            vsdocfr(12, "description") = "1 dag voor aankomst" : vsdocfr(12, "document") = New lstItem(rstTariff.Fields("flddoc1daybefore").Value, rstTariff.Fields("d12").Value, "", 0)
                            vsdocfr(13, "description") = "aankomst" : vsdocfr(13, "document") = New lstItem(rstTariff.Fields("flddocarrival").Value, rstTariff.Fields("d13").Value, "", 0)
                            vsdocfr(14, "description") = "vertrek" : vsdocfr(14, "document") = New lstItem(rstTariff.Fields("flddocdeparture").Value, rstTariff.Fields("d14").Value, "", 0)
                            vsdocfr(15, "description") = "2 weken na vertrek" : vsdocfr(15, "document") = New lstItem(rstTariff.Fields("flddoc2weekafter").Value, rstTariff.Fields("d15").Value, "", 0)

                            Me.txtInfoFR.Text = htmltotext(rstTariff.Fields("fldinfo").Value)
                            txtbookdirectlinkFR.Text = JalveRix.clGlobal.ST3(198) & "/bookdirect.php?key=" & JalveRix.clGlobal.ST3(199) & "&tariff=" & CurrentTariff & "&lg=fr"

                        ' In the English, German and Danish branches the info text is set before
                        ' the grid rather than after it. Nothing here depends on that order.
                        Case Languages.English
                            Me.txtDescriptionEN.Text = rstTariff.Fields("fldtariffname").Value
                            txtInfoEN.Text = htmltotext(rstTariff.Fields("fldinfo").Value)

                            ' The English grid follows the same 15-row layout, so each row index
                            ' means the same letter event in every language.
                            vsdocen(1, "description") = "Geen object" : vsdocen(1, "document") = New lstItem(rstTariff.Fields("flddocnoobject").Value, rstTariff.Fields("d1").Value, "", 0)
                            vsdocen(2, "description") = "niet bevestigd" : vsdocen(2, "document") = New lstItem(rstTariff.Fields("flddocnoconfirm").Value, rstTariff.Fields("d2").Value, "", 0)
                            vsdocen(3, "description") = "automatisch verwijderd" : vsdocen(3, "document") = New lstItem(rstTariff.Fields("flddocautodelete").Value, rstTariff.Fields("d4").Value, "", 0)
                            vsdocen(4, "description") = "Bevestigd" : vsdocen(4, "document") = New lstItem(rstTariff.Fields("flddocconfirm").Value, rstTariff.Fields("d3").Value, "", 0)
                            vsdocen(5, "description") = "Bevestigd (vast object)" : vsdocen(5, "document") = New lstItem(rstTariff.Fields("flddocconfirmfixed").Value, rstTariff.Fields("d5").Value, "", 0)
                            vsdocen(6, "description") = "Ontvangst betaling" : vsdocen(6, "document") = New lstItem(rstTariff.Fields("flddocpayement").Value, rstTariff.Fields("d6").Value, "", 0)
                            vsdocen(7, "description") = "Ontvangst betaling (compleet)" : vsdocen(7, "document") = New lstItem(rstTariff.Fields("flddocpayementcomplete").Value, rstTariff.Fields("d7").Value, "", 0)
                            vsdocen(8, "description") = "8 weken voor aankomst" : vsdocen(8, "document") = New lstItem(rstTariff.Fields("flddoc8weekbefore").Value, rstTariff.Fields("d8").Value, "", 0)
                            vsdocen(9, "description") = "4 weken voor aankomst" : vsdocen(9, "document") = New lstItem(rstTariff.Fields("flddoc4weekbefore").Value, rstTariff.Fields("d9").Value, "", 0)
                            vsdocen(10, "description") = "2 weken voor aankomst" : vsdocen(10, "document") = New lstItem(rstTariff.Fields("flddoc2weekbefore").Value, rstTariff.Fields("d10").Value, "", 0)
                            vsdocen(11, "description") = "1 week voor aankomst" : vsdocen(11, "document") = New lstItem(rstTariff.Fields("flddoc1weekbefore").Value, rstTariff.Fields("d11").Value, "", 0)
                            vsdocen(12, "description") = "1 dag voor aankomst" : vsdocen(12, "document") = New lstItem(rstTariff.Fields("flddoc1daybefore").Value, rstTariff.Fields("d12").Value, "", 0)
                            vsdocen(13, "description") = "aankomst" : vsdocen(13, "document") = New lstItem(rstTariff.Fields("flddocarrival").Value, rstTariff.Fields("d13").Value, "", 0)
                            vsdocen(14, "description") = "vertrek" : vsdocen(14, "document") = New lstItem(rstTariff.Fields("flddocdeparture").Value, rstTariff.Fields("d14").Value, "", 0)
                            vsdocen(15, "description") = "2 weken na vertrek" : vsdocen(15, "document") = New lstItem(rstTariff.Fields("flddoc2weekafter").Value, rstTariff.Fields("d15").Value, "", 0)
                            ' The English link is built the same way as the Dutch one, with lg=en.
                            txtbookdirectlinkEN.Text = JalveRix.clGlobal.ST3(198) & "/bookdirect.php?key=" & JalveRix.clGlobal.ST3(199) & "&tariff=" & CurrentTariff & "&lg=en"

                        Case Languages.German
                            Me.txtDescriptionDE.Text = rstTariff.Fields("fldtariffname").Value
                            txtInfoDE.Text = htmltotext(rstTariff.Fields("fldinfo").Value)

                            vsdocde(1, "description") = "Geen object" : vsdocde(1, "document") = New lstItem(rstTariff.Fields("flddocnoobject").Value, rstTariff.Fields("d1").Value, "", 0)
                            vsdocde(2, "description") = "niet bevestigd" : vsdocde(2, "document") = New lstItem(rstTariff.Fields("flddocnoconfirm").Value, rstTariff.Fields("d2").Value, "", 0)
                            vsdocde(3, "description") = "automatisch verwijderd" : vsdocde(3, "document") = New lstItem(rstTariff.Fields("flddocautodelete").Value, rstTariff.Fields("d4").Value, "", 0)
                            vsdocde(4, "description") = "Bevestigd" : vsdocde(4, "document") = New lstItem(rstTariff.Fields("flddocconfirm").Value, rstTariff.Fields("d3").Value, "", 0)
                            vsdocde(5, "description") = "Bevestigd (vast object)" : vsdocde(5, "document") = New lstItem(rstTariff.Fields("flddocconfirmfixed").Value, rstTariff.Fields("d5").Value, "", 0)
                            vsdocde(6, "description") = "Ontvangst betaling" : vsdocde(6, "document") = New lstItem(rstTariff.Fields("flddocpayement").Value, rstTariff.Fields("d6").Value, "", 0)
                            vsdocde(7, "description") = "Ontvangst betaling (compleet)" : vsdocde(7, "document") = New lstItem(rstTariff.Fields("flddocpayementcomplete").Value, rstTariff.Fields("d7").Value, "", 0)
                            vsdocde(8, "description") = "8 weken voor aankomst" : vsdocde(8, "document") = New lstItem(rstTariff.Fields("flddoc8weekbefore").Value, rstTariff.Fields("d8").Value, "", 0)
                            vsdocde(9, "description") = "4 weken voor aankomst" : vsdocde(9, "document") = New lstItem(rstTariff.Fields("flddoc4weekbefore").Value, rstTariff.Fields("d9").Value, "", 0)
                            vsdocde(10, "description") = "2 weken voor aankomst" : vsdocde(10, "document") = New lstItem(rstTariff.Fields("flddoc2weekbefore").Value, rstTariff.Fields("d10").Value, "", 0)
                            vsdocde(11, "description") = "1 week voor aankomst" : vsdocde(11, "document") = New lstItem(rstTariff.Fields("flddoc1weekbefore").Value, rstTariff.Fields("d11").Value, "", 0)
                            vsdocde(12, "description") = "1 dag voor aankomst" : vsdocde(12, "document") = New lstItem(rstTariff.Fields("flddoc1daybefore").Value, rstTariff.Fields("d12").Value, "", 0)
                            vsdocde(13, "description") = "aankomst" : vsdocde(13, "document") = New lstItem(rstTariff.Fields("flddocarrival").Value, rstTariff.Fields("d13").Value, "", 0)
                            vsdocde(14, "description") = "vertrek" : vsdocde(14, "document") = New lstItem(rstTariff.Fields("flddocdeparture").Value, rstTariff.Fields("d14").Value, "", 0)
                            vsdocde(15, "description") = "2 weken na vertrek" : vsdocde(15, "document") = New lstItem(rstTariff.Fields("flddoc2weekafter").Value, rstTariff.Fields("d15").Value, "", 0)
                            ' The German link uses lg=de.
                            txtbookdirectlinkDE.Text = JalveRix.clGlobal.ST3(198) & "/bookdirect.php?key=" & JalveRix.clGlobal.ST3(199) & "&tariff=" & CurrentTariff & "&lg=de"

                        Case Languages.Danish
                            Me.txtDescriptionDK.Text = rstTariff.Fields("fldtariffname").Value
                            txtInfoDK.Text = htmltotext(rstTariff.Fields("fldinfo").Value)

                            vsdocdk(1, "description") = "Geen object" : vsdocdk(1, "document") = New lstItem(rstTariff.Fields("flddocnoobject").Value, rstTariff.Fields("d1").Value, "", 0)
                            vsdocdk(2, "description") = "niet bevestigd" : vsdocdk(2, "document") = New lstItem(rstTariff.Fields("flddocnoconfirm").Value, rstTariff.Fields("d2").Value, "", 0)
                            vsdocdk(3, "description") = "automatisch verwijderd" : vsdocdk(3, "document") = New lstItem(rstTariff.Fields("flddocautodelete").Value, rstTariff.Fields("d4").Value, "", 0)
                            vsdocdk(4, "description") = "Bevestigd" : vsdocdk(4, "document") = New lstItem(rstTariff.Fields("flddocconfirm").Value, rstTariff.Fields("d3").Value, "", 0)
                            vsdocdk(5, "description") = "Bevestigd (vast object)" : vsdocdk(5, "document") = New lstItem(rstTariff.Fields("flddocconfirmfixed").Value, rstTariff.Fields("d5").Value, "", 0)
                            vsdocdk(6, "description") = "Ontvangst betaling" : vsdocdk(6, "document") = New lstItem(rstTariff.Fields("flddocpayement").Value, rstTariff.Fields("d6").Value, "", 0)
                            vsdocdk(7, "description") = "Ontvangst betaling (compleet)" : vsdocdk(7, "document") = New lstItem(rstTariff.Fields("flddocpayementcomplete").Value, rstTariff.Fields("d7").Value, "", 0)
                            vsdocdk(8, "description") = "8 weken voor aankomst" : vsdocdk(8, "document") = New lstItem(rstTariff.Fields("flddoc8weekbefore").Value, rstTariff.Fields("d8").Value, "", 0)
                            vsdocdk(9, "description") = "4 weken voor aankomst" : vsdocdk(9, "document") = New lstItem(rstTariff.Fields("flddoc4weekbefore").Value, rstTariff.Fields("d9").Value, "", 0)
                            vsdocdk(10, "description") = "2 weken voor aankomst" : vsdocdk(10, "document") = New lstItem(rstTariff.Fields("flddoc2weekbefore").Value, rstTariff.Fields("d10").Value, "", 0)
                            vsdocdk(11, "description") = "1 week voor aankomst" : vsdocdk(11, "document") = New lstItem(rstTariff.Fields("flddoc1weekbefore").Value, rstTariff.Fields("d11").Value, "", 0)
                            vsdocdk(12, "description") = "1 dag voor aankomst" : vsdocdk(12, "document") = New lstItem(rstTariff.Fields("flddoc1daybefore").Value, rstTariff.Fields("d12").Value, "", 0)
                            vsdocdk(13, "description") = "aankomst" : vsdocdk(13, "document") = New lstItem(rstTariff.Fields("flddocarrival").Value, rstTariff.Fields("d13").Value, "", 0)
                            vsdocdk(14, "description") = "vertrek" : vsdocdk(14, "document") = New lstItem(rstTariff.Fields("flddocdeparture").Value, rstTariff.Fields("d14").Value, "", 0)
                            vsdocdk(15, "description") = "2 weken na vertrek" : vsdocdk(15, "document") = New lstItem(rstTariff.Fields("flddoc2weekafter").Value, rstTariff.Fields("d15").Value, "", 0)
                            ' Unlike the other four links, the Danish language code is written in
                            ' upper case as "DK".
                            txtbookdirectlinkDK.Text = JalveRix.clGlobal.ST3(198) & "/bookdirect.php?key=" & JalveRix.clGlobal.ST3(199) & "&tariff=" & CurrentTariff & "&lg=DK"
                    End Select

                    ' Without this move the forward-only loop would never reach EOF.
                    rstTariff.MoveNext()
                Loop
                ' The second recordset is closed only on success; on failure the Catch block
                ' closes it instead.
                rstTariff.Close()

            Catch ex As Exception
                ' The state check stops Close from being called on a recordset that was never
                ' opened or is already closed. One example is a failure inside the first Open
                ' call, where the object exists but is not open.
                If rstTariff IsNot Nothing AndAlso rstTariff.State = ObjectStateEnum.adStateOpen Then
                    rstTariff.Close()
                End If
                ' The error is reported and the method returns normally, so the caller cannot tell
                ' that loading stopped partway.
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        Else
            'clear
            Me.lblTarifname.Text = "()"
            Me.chkInternet.Checked = False
            Me.chkAccomodation.Checked = False
            Me.chkShowLayout.Checked = False
            ' The reset price is a fixed literal with a comma as the decimal separator; it is not
            ' passed through the currency formatting used when loading.
            Me.txtMinimumPrice.Text = "0,00"

            ' These defaults must lie within the numeric controls' Minimum and Maximum, or the
            ' assignment throws, and this branch has no Catch.
            MaxPersons.Value = 6
            nmfixeddays.Value = 365

            'tariffname
            txtDescriptionNL.Clear()

            ' Id 0 with an empty name stands for no letter chosen, matching the empty name the SQL
            ' gives when no letter is found.
            Dim EmptyItem As lstItem = New lstItem(0, "", "", 0)
            ' Only the document column of rows 1 to 15 is reset in each of the five grids. The
            ' description labels stay as the last load left them.
            For i As Integer = 1 To 15
                vsdocnl(i, "document") = EmptyItem : vsdocfr(i, "document") = EmptyItem : vsdocen(i, "document") = EmptyItem : vsdocde(i, "document") = EmptyItem : vsdocdk(i, "document") = EmptyItem
            Next

            ' Every language's description, info and booking link are cleared. The Dutch
            ' description is cleared earlier, before the grid loop.
            txtInfoNL.Clear() : txtbookdirectlinkNL.Clear()
            txtDescriptionFR.Clear() : txtInfoFR.Clear() : txtbookdirectlinkFR.Clear()
            txtDescriptionEN.Clear() : txtInfoEN.Clear() : txtbookdirectlinkEN.Clear()
            txtDescriptionDE.Clear() : txtInfoDE.Clear() : txtbookdirectlinkDE.Clear()
            txtDescriptionDK.Clear() : txtInfoDK.Clear() : txtbookdirectlinkDK.Clear()

        End If
    End Sub
End Class
