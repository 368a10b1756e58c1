' Pushes the selected tariff's changes to the web database for the configured web client.
' CreateWebUpdate reads the tariff, its periods, prices, product texts, arrival/departure rules
' and objects from the local database, and turns them into one batch of semicolon-separated
' statements in SQL. When chkInternet is unchecked the batch only deletes this client's copy of
' the tariff. When it is checked, the batch replaces that copy. The local connection is closed
' before the batch is sent through clWeb.ExecuteExternal, and a failed send only shows a warning.
Imports JalveRix.clGlobal
Imports JalveRix.clFunctions

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    Private Sub CreateWebUpdate()
        Dim SQL As String
        Dim clSetup As New JalveRix.clSetup
        Dim ClientID As Object
        ClientID = clSetup.getWebClientID(False)
        ' Nothing is read or sent unless a tariff is selected and getWebClientID returns a
        ' non-zero ID; ClientID is an Object, so this comparison is late-bound.
        If CurrentTariff > 0 And ClientID <> 0 Then
            Dim MyCon As ADODB.Connection
            Dim rs As ADODB.Recordset
            Dim rsP As ADODB.Recordset
            Dim rsD As ADODB.Recordset
            Dim pName As String
            Dim pLng As String
            Dim mOjB As Double
            Dim mChT As String
            Dim cRad As DateTime
            ' This connection is used for every local read and for the one local update below;
            ' remote changes are only appended to SQL and run later by clWeb.
            MyCon = mysql.open
            Try
            SQL = ""
            ' With the web option off, the batch removes this client's rows for the tariff from
            ' every remote table that the publish branch fills.
            If chkInternet.Checked = False Then
                SQL = "delete from tbltariffname where fldclientid = " & ClientID & " AND fldtariffid = " & CurrentTariff & ";"
                SQL = SQL + "delete from tbltariffnames where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & ";"
                SQL = SQL + "delete from tbltariffobject where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & ";"
                SQL = SQL + "delete from tbltariffperiod where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & ";"
                rs = New ADODB.Recordset
                ' The remote price deletes key on period id alone, so the tariff's period ids are
                ' looked up locally to find which price rows to remove.
                rs.Open(" SELECT fldperiodid from tbltariffperiod where fldtariffid = " & CurrentTariff & ";", MyCon)
                Do Until rs.EOF
                    SQL = SQL + "delete from tbltariffperiod where fldclientid = " & ClientID & " and fldtariffperiodid = " & rs.Fields("fldperiodid").Value & " and fldtariffid = " & CurrentTariff & ";"
                    SQL = SQL + "delete from tbltariffprices where fldclientid = " & ClientID & " and fldperiodid = " & rs.Fields("fldperiodid").Value & ";"
                    rs.MoveNext()
                Loop
                rs.Close()
                SQL = SQL + "delete from tbltariffarrdep where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & ";"
            Else
                ' With the web option on, the batch rewrites the remote copy. It starts by
                ' dropping arrival/departure rows dated more than 30 days back.
                SQL = "delete from tbltariffarrdep where flddate < adddate(now(),-30);"
                rs = New ADODB.Recordset
                rs.Open(" SELECT * from tbltariffnames where fldtariffid = " & CurrentTariff & ";", MyCon)
                If Not rs.EOF Then
                    pName = rs.Fields("fldtariffname").Value
                    ' Backslashes are doubled before quotes are escaped; in the other order the
                    ' backslash added for a quote would itself be doubled. For example, O'Brien
                    ' becomes O\'Brien.
                    SQL = SQL + "replace into tbltariffname (fldclientid,fldtariffid,fldtarifftype,fldtariffname,fldmaxpersons,fldaccomodation,fldfixeddays,fldexactfixeddays)" & _
                        "values(" & ClientID & "," & CurrentTariff & "," & rs.Fields("fldtarifftype").Value & ",'" & pName.Replace("\", "\\").Replace("'", "\'") & "'," & rs.Fields("fldmaxpersons").Value & "," & rs.Fields("fldaccomodation").Value & "," & rs.Fields("fldfixeddays").Value & "," & rs.Fields("fldexactfixeddays").Value & ");"
                End If
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open(" SELECT * from tbltarifflanguage where fldtariffid = " & CurrentTariff & ";", MyCon)
                Do Until rs.EOF
                    pName = rs.Fields("fldtariffname").Value
                    pLng = rs.Fields("fldinfo").Value
                    ' One row per local language entry for the tariff; REPLACE overwrites an
                    ' existing remote row that has the same key.
                    SQL = SQL + "replace into tbltariffnames (fldclientid,fldlg,fldtariffid,fldtariffname,fldupdate,fldinfo)" & _
                        "values(" & ClientID & "," & rs.Fields("fldlanguage").Value & "," & CurrentTariff & ",'" & pName.Replace("\", "\\").Replace("'", "\'") & "',now(),'" & pLng.Replace("\", "\\").Replace("'", "\'") & "');"
                    rs.MoveNext()
                Loop
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("SELECT fldperiodid,fldfrom,fldtill from tbltariffperiod where fldtariffid = " & CurrentTariff & " ORDER BY fldtill;", MyCon)
                Do Until rs.EOF
                    ' Only periods that ended before today are removed remotely. A period whose
                    ' fldtill is today is still published, and one that ended yesterday is deleted
                    ' along with its prices.
                    If rs.Fields("fldtill").Value < Now.Date Then
                        SQL = SQL + "delete from tbltariffprices where fldclientid = " & ClientID & " and fldperiodid = " & rs.Fields("fldperiodid").Value & ";"
                        SQL = SQL + "delete from tbltariffperiod where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & " and fldtariffperiodid = " & rs.Fields("fldperiodid").Value & ";"
                    Else
                        SQL = SQL + " replace into tbltariffperiod (fldclientid,fldtariffperiodid,fldtariffid,fldfrom,fldtill)" & _
                                    "values(" & ClientID & "," & rs.Fields("fldperiodid").Value & "," & CurrentTariff & ",'" & Format(CDate(rs.Fields("fldfrom").Value), "yyyy-MM-dd") & "','" & Format(CDate(rs.Fields("fldtill").Value), "yyyy-MM-dd") & "');"

                        ' Remote prices for the period are cleared before the local ones are
                        ' re-inserted, so a price removed locally also disappears on the web.
                        SQL = SQL + " delete from tbltariffprices where fldclientid = " & ClientID & " and fldperiodid = " & rs.Fields("fldperiodid").Value & ";"
                        rsP = New ADODB.Recordset
                        ' The LEFT JOIN keeps prices whose product has no tblproducts row, so they
                        ' are still sent.
                        rsP.Open("select tbltariffprices.*,tblproducts.flddiscount from tbltariffprices LEFT JOIN tblproducts on tbltariffprices.fldproductid = tblproducts.fldproductid where tbltariffprices.fldperiodid = " & rs.Fields("fldperiodid").Value & " ORDER BY tbltariffprices.fldsort;", MyCon)
                        Do Until rsP.EOF
                            mOjB = rsP.Fields("fldprice").Value
                            ' Str always writes a period as the decimal separator and adds a
                            ' leading space for non-negative numbers, which Trim removes. For
                            ' example, 12.5 becomes "12.5" whatever the regional settings are.
                            SQL = SQL + "replace into tbltariffprices (fldclientid,fldperiodid,fldproductid,fldprice,fldsort,fld1n,flddefault,flddiscount)" & _
                                        "values(" & ClientID & "," & rs.Fields("fldperiodid").Value & "," & rsP.Fields("fldproductid").Value & "," & Trim(Str(mOjB)) & "," & rsP.Fields("fldsort").Value & "," & rsP.Fields("fld1n").Value & "," & rsP.Fields("flddefault").Value & "," & rsP.Fields("flddiscount").Value & ");"
                            rsP.MoveNext()
                        Loop
                        rsP.Close()

                        rsD = New ADODB.Recordset
                        rsD.Open(" select flddescription,flddescnl,flddescfr,flddescen,flddescdu,fldproductid from tblproducts where fldproductid in (select fldproductid from tbltariffprices where fldperiodid = " & rs.Fields("fldperiodid").Value & ");", MyCon)
                        Do Until rsD.EOF
                            ' Each product used in this period gets one REPLACE statement with a
                            ' row for each of five language codes.
                            SQL = SQL + " replace into tblproducts (fldclientid,fldproductid,fldlg,flddescription)values"
                            mChT = rsD.Fields("flddescnl").Value
                            SQL = SQL + "(" & ClientID & "," & rsD.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.Dutch & ",'" & mChT.Replace("\", "\\").Replace("'", "\'") & "')"
                            mChT = rsD.Fields("flddescfr").Value
                            SQL = SQL + ",(" & ClientID & "," & rsD.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.French & ",'" & mChT.Replace("\", "\\").Replace("'", "\'") & "')"
                            mChT = rsD.Fields("flddescen").Value
                            SQL = SQL + ",(" & ClientID & "," & rsD.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.English & ",'" & mChT.Replace("\", "\\").Replace("'", "\'") & "')"
                            mChT = rsD.Fields("flddescen").Value
                            SQL = SQL + ",(" & ClientID & "," & rsD.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.Danish & ",'" & mChT.Replace("\", "\\").Replace("'", "\'") & "')"
                            mChT = rsD.Fields("flddescdu").Value
                            SQL = SQL + ",(" & ClientID & "," & rsD.Fields("fldproductid").Value & "," & JalveRix.clGlobal.Languages.German & ",'" & mChT.Replace("\", "\\").Replace("'", "\'") & "');"
                            rsD.MoveNext()
                        Loop
                        rsD.Close()
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
                rs = New ADODB.Recordset
                rs.Open("select * from tbltariffarrdep where fldtariffid = " & CurrentTariff & ";", MyCon)
                ' The first row is written without a leading comma and the rest with one. The EOF
                ' check prevents a VALUES keyword with no rows when the tariff has no
                ' arrival/departure rules.
                If Not rs.EOF Then
                    cRad = rs.Fields("flddate").Value
                    SQL = SQL + "replace into tbltariffarrdep (fldclientid,fldtariffid,flddate,fldmin,fldarr,flddep)values"
                    SQL = SQL + "(" & ClientID & "," & CurrentTariff & ",'" & Format(cRad, "yyyy-MM-dd") & "'," & rs.Fields("fldmin").Value & "," & rs.Fields("fldarr").Value & "," & rs.Fields("flddep").Value & ")"
                    rs.MoveNext()
                    Do Until rs.EOF
                        cRad = rs.Fields("flddate").Value
                        SQL = SQL + ",(" & ClientID & "," & CurrentTariff & ",'" & Format(cRad, "yyyy-MM-dd") & "'," & rs.Fields("fldmin").Value & "," & rs.Fields("fldarr").Value & "," & rs.Fields("flddep").Value & ")"
                        rs.MoveNext()
                    Loop
                    SQL = SQL + ";"
                End If
                rs.Close()
                ' The remote object list is always cleared, and only objects marked
                ' fldinternetchanged = 1 are inserted again, so the statement is skipped when none
                ' are marked.
                SQL = SQL + "delete from tbltariffobject where fldclientid = " & ClientID & " and fldtariffid = " & CurrentTariff & ";"
                rs = New ADODB.Recordset
                rs.Open("select fldobjectid,(select tblobjects.fldobjectname from tblobjects where tblobjects.fldobjectid = tbltariffobjects.fldobjectid) as objectname from tbltariffobjects where fldtariffid = " & CurrentTariff & " and fldobjectid in (select fldobjectid from tblobjects where fldinternetchanged = 1);", MyCon)
                If Not rs.EOF Then
                    SQL = SQL + "insert into tbltariffobject (fldclientid,fldtariffid,fldobjectid,fldobjectname)values"
                    ' Convert.ToString turns a DBNull name from the subquery into an empty string
                    ' before escaping.
                    SQL = SQL + "(" & ClientID & "," & CurrentTariff & "," & rs.Fields("fldobjectid").Value & ",'" & Convert.ToString(rs.Fields("objectname").Value).Replace("\", "\\").Replace("'", "\'") & "')"
                    rs.MoveNext()
                    Do Until rs.EOF
                        SQL = SQL + ",(" & ClientID & "," & CurrentTariff & "," & rs.Fields("fldobjectid").Value & ",'" & Convert.ToString(rs.Fields("objectname").Value).Replace("\", "\\").Replace("'", "\'") & "')"
                        rs.MoveNext()
                    Loop
                    SQL = SQL + ";"
                End If
                rs.Close()
                ' This statement runs on the local connection at once, before the batch is sent,
                ' and only in the publish branch.
                MyCon.Execute(" update tblsettings3 set fldvalue = '2000-01-01 00:00:00' where fldterminal = 0 and fldid = " & 112 & ";")
            End If

            Finally
                ' The connection is closed even when a read throws. In that case the exception
                ' leaves the method before anything is sent.
                mysql.Close(MyCon)
            End Try

            Dim MyWeb As New JalveRix.clWeb
            ' The whole batch goes to the web database as one string, after the local connection
            ' has already been closed.
            If MyWeb.ExecuteExternal(SQL, True) = False Then
                ' In multi-language mode the text comes from _TL; otherwise the Dutch text is
                ' shown.
                MessageBox.Show(IIf(_ML, _TL(2941), "Wijzigingen konden niet doorgestuurd worden naar de webmodule!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub
End Class
