' Saves the common settings of the current tariff to the database through an ADODB connection,
' using two statements. An UPDATE writes the scalar settings taken from the form's controls into
' tbltariffnames. One REPLACE INTO then writes five tbltarifflanguage rows, numbered 0 to 4, each
' holding a description, an info text and document IDs read from the matching grid. Any exception
' from either step goes to mysql.Errorhandler instead of propagating.
Imports ADODB

Partial Public Class frmTariff
    Inherits Form


    ''' <summary>
    ''' Nothing is written unless tab 5 is selected and CurrentTariff is nonzero, so calls for other
    ''' tabs or with no tariff loaded do nothing.
    ''' </summary>
    Private Sub save_common(dbconn As Connection, SelectedTab As Integer)
        Dim query As String
        If SelectedTab = 5 And CurrentTariff <> 0 Then
            Try

                Dim strEarlyBooking As String
                Dim dtcriteriabeginstr As String
                Dim dtcriteriaendstr As String

                Dim isaccomodation As Integer
                Dim persons As Integer
                Dim ifixeddays As Integer
                Dim iexactfixeddays As Integer

                ' CInt rounds half to even, so a value of 2.5 is stored as 2.
                persons = CInt(MaxPersons.Value)

                isaccomodation = 0

                ' Check boxes are stored as integer flags 1 or 0.
                If (chkAccomodation.Checked) Then
                    isaccomodation = 1
                End If

                ifixeddays = nmfixeddays.Value

                iexactfixeddays = 0

                If (chkexactdays.Checked) Then
                    iexactfixeddays = 1
                End If
                ' Dates are quoted as yyyy-MM-dd, so only the date part is kept and the time of
                ' day is dropped.
                strEarlyBooking = format(dtEarlyBooking.Value, "yyyy-MM-dd")
                dtcriteriabeginstr = Format(dtcriteriabegin.Value, "yyyy-MM-dd")
                dtcriteriaendstr = Format(dtcriteriaend.Value, "yyyy-MM-dd")


                Dim minimumprice As Double = 0


                ' Unparseable text, such as "abc" or an empty box, leaves minimumprice at 0 and
                ' resets the box to "0", so the form shows the value that was saved.
                Try
                    minimumprice = CDbl(Me.txtMinimumPrice.Text)
                Catch ex As Exception
                    Me.txtMinimumPrice.Text = "0"
                End Try

                ' Str always writes a period as the decimal separator, whatever the culture, so
                ' 12.5 becomes " 12.5" with a leading space, which SQL accepts.
                query = "update tbltariffnames set fldmaxpersons = " & persons & " ,fldaccomodation = " & isaccomodation & ",fldfixeddays = " & ifixeddays & " ,fldexactfixeddays = " & iexactfixeddays & ",fldearlybooking = '" & strEarlyBooking & "'" & " ,flddeposit = " & Me.numdeposit.Value & ", fldfullpay = " & Me.pndagenvoorschot.Value & " ,fldinternet = " & IIf(chkInternet.Checked = True, "1", "0") & " ,fldshowlayout = " & IIf(chkShowLayout.Checked = True, "1", "0") & " ,fldminimumprice = " & Str(minimumprice) & " ,fldcriteria = " & IIf(chkCriteria.Checked = True, "1", "0") & " ,fldcriteriafrom = '" & dtcriteriabeginstr & "' " & " ,fldcriteriatill = '" & dtcriteriaendstr & "' " & "  where fldtariffid = " & CurrentTariff & ";"
                dbconn.Execute(query)
                ' REPLACE INTO overwrites any existing row that collides on a unique key, so
                ' repeated saves rewrite the language rows instead of failing on duplicates.
                query = "replace into tbltarifflanguage (fldtariffid,fldlanguage,fldtariffname,flddocnoobject,flddocnoconfirm,flddocconfirm,fldinfo,flddocautodelete,flddocconfirmfixed,flddocpayement,flddoc8weekbefore,flddoc4weekbefore,flddoc2weekbefore,flddoc1weekbefore,flddoc1daybefore,flddocarrival,flddocdeparture,flddoc2weekafter,flddocpayementcomplete)values"
                ' Each parenthesised group is one language number, 0 to 4. An empty description
                ' falls back to a subquery that reads the tariff's stored name. Text is escaped by
                ' doubling backslashes first and then turning ' into \', so O'Brien becomes
                ' O\'Brien; reversing the order would double the backslash just added. Grid rows
                ' feed the columns in the order 1, 2, 4, info, 3, 5, 6, 8 through 15, then 7, so a
                ' new document row needs matching edits in both lists.
                query += "(" & CurrentTariff & ",0," & IIf(txtDescriptionNL.Text = "", "(select fldtariffname from tbltariffnames where fldtariffid = " & CurrentTariff & ")", "'" & txtDescriptionNL.Text.Replace("\", "\\").Replace("'", "\'") & "'") & "," & vsdocnl(1, "document").GetID & "," & vsdocnl(2, "document").GetID & "," & vsdocnl(4, "document").GetID & ",'" & texttohtml(txtInfoNL.Text).Replace("\", "\\").Replace("'", "\'") & "'," & vsdocnl(3, "document").GetID & "," _
                & vsdocnl(5, "document").GetID & "," & vsdocnl(6, "document").GetID & "," _
                & vsdocnl(8, "document").GetID & "," & vsdocnl(9, "document").GetID & "," & vsdocnl(10, "document").GetID & "," & vsdocnl(11, "document").GetID & "," & vsdocnl(12, "document").GetID & "," _
                & vsdocnl(13, "document").GetID & "," & vsdocnl(14, "document").GetID & "," & vsdocnl(15, "document").GetID & "," & vsdocnl(7, "document").GetID & ")," _
                & "(" & CurrentTariff & ",1," & IIf(txtDescriptionFR.Text = "", "(select fldtariffname from tbltariffnames where fldtariffid = " & CurrentTariff & ")", "'" & txtDescriptionFR.Text.Replace("\", "\\").Replace("'", "\'") & "'") & "," & vsdocfr(1, "document").GetID & "," & vsdocfr(2, "document").GetID & "," & vsdocfr(4, "document").GetID & ",'" & texttohtml(txtInfoFR.Text).Replace("\", "\\").Replace("'", "\'") & "'," & vsdocfr(3, "document").GetID & "," _
                & vsdocfr(5, "document").GetID & "," & vsdocfr(6, "document").GetID & "," _
                & vsdocfr(8, "document").GetID & "," & vsdocfr(9, "document").GetID & "," & vsdocfr(10, "document").GetID & "," & vsdocfr(11, "document").GetID & "," & vsdocfr(12, "document").GetID & "," _
                & vsdocfr(13, "document").GetID & "," & vsdocfr(14, "document").GetID & "," & vsdocfr(15, "document").GetID & "," & vsdocfr(7, "document").GetID & ")," _
                & "(" & CurrentTariff & ",2," & IIf(txtDescriptionEN.Text = "", "(select fldtariffname from tbltariffnames where fldtariffid = " & CurrentTariff & ")", "'" & txtDescriptionEN.Text.Replace("\", "\\").Replace("'", "\'") & "'") & "," & vsdocen(1, "document").GetID & "," & vsdocen(2, "document").GetID & "," & vsdocen(4, "document").GetID & ",'" & texttohtml(txtInfoEN.Text).Replace("\", "\\").Replace("'", "\'") & "'," & vsdocen(3, "document").GetID & "," _
                & vsdocen(5, "document").GetID & "," & vsdocen(6, "document").GetID & "," _
                & vsdocen(8, "document").GetID & "," & vsdocen(9, "document").GetID & "," & vsdocen(10, "document").GetID & "," & vsdocen(11, "document").GetID & "," & vsdocen(12, "document").GetID & "," _
                & vsdocen(13, "document").GetID & "," & vsdocen(14, "document").GetID & "," & vsdocen(15, "document").GetID & "," & vsdocen(7, "document").GetID & ")," _
                & "(" & CurrentTariff & ",3," & IIf(txtDescriptionDE.Text = "", "(select fldtariffname from tbltariffnames where fldtariffid = " & CurrentTariff & ")", "'" & txtDescriptionDE.Text.Replace("\", "\\").Replace("'", "\'") & "'") & "," & vsdocde(1, "document").GetID & "," & vsdocde(2, "document").GetID & "," & vsdocde(4, "document").GetID & ",'" & texttohtml(txtInfoDE.Text).Replace("\", "\\").Replace("'", "\'") & "'," & vsdocde(3, "document").GetID & "," _
                & vsdocde(5, "document").GetID & "," & vsdocde(6, "document").GetID & "," _
                & vsdocde(8, "document").GetID & "," & vsdocde(9, "document").GetID & "," & vsdocde(10, "document").GetID & "," & vsdocde(11, "document").GetID & "," & vsdocde(12, "document").GetID & "," _
                & vsdocde(13, "document").GetID & "," & vsdocde(14, "document").GetID & "," & vsdocde(15, "document").GetID & "," & vsdocde(7, "document").GetID & ")," _
                & "(" & CurrentTariff & ",4," & IIf(txtDescriptionDK.Text = "", "(select fldtariffname from tbltariffnames where fldtariffid = " & CurrentTariff & ")", "'" & txtDescriptionDK.Text.Replace("\", "\\").Replace("'", "\'") & "'") & "," & vsdocdk(1, "document").GetID & "," & vsdocdk(2, "document").GetID & "," & vsdocdk(4, "document").GetID & ",'" & texttohtml(txtInfoDK.Text).Replace("\", "\\").Replace("'", "\'") & "'," & vsdocdk(3, "document").GetID & "," _
                & vsdocdk(5, "document").GetID & "," & vsdocdk(6, "document").GetID & "," _
                & vsdocdk(8, "document").GetID & "," & vsdocdk(9, "document").GetID & "," & vsdocdk(10, "document").GetID & "," & vsdocdk(11, "document").GetID & "," & vsdocdk(12, "document").GetID & "," _
                & vsdocdk(13, "document").GetID & "," & vsdocdk(14, "document").GetID & "," & vsdocdk(15, "document").GetID & "," & vsdocdk(7, "document").GetID & ")"


                ' The UPDATE has already run by this point, so if this statement fails, the scalar
                ' settings stay saved while the language rows keep their old values.
                dbconn.Execute(query)

            Catch ex As Exception
                ' Failures from parsing, from the grid lookups or from either statement all arrive
                ' here.
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try
        End If
    End Sub

End Class
