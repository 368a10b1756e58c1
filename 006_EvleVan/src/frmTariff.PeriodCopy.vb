' Copies tariff prices from one period to another, either into the editing grid or straight into
' the database for a different tariff. btEqual_Click fills the vsprices grid with the prices of
' the nearest earlier period and sets blnChanged. btCopyToDifferentTariff_Click takes the tariff
' returned by CM.SelectTariff and calls copyperiod for the selected tree node, or for every child
' of a year node, on one shared connection, then reloads the tree. copyperiod replaces the target
' tariff's periods inside the same date span and copies the prices and tbltariffarrdep rows. The
' focus handlers set Currentfunction.
Imports JalveRix.clsControls
Imports C1.Win.C1FlexGrid
Imports System.Windows.Forms
Imports ZenneRo

Imports ZenneRo.clGlobal
Imports JalveRix
Imports System.Data.SqlClient
Imports JalveRix.clsLibrary
Imports System
Imports EvleVan.frmInput
Imports ValdeNia.frmEdit

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    'object to connect with mysql

    'object clCommon

    Private Sub btEqual_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btEqual.Click
        ' Declared outside Try so the Catch block can still close the connection when a later step
        ' throws.
        Dim dbconn As ADODB.Connection = Nothing
        Try
            If Not IsNothing(cTariff) Then
                Dim row As Integer
                ' Redraw is off while rows are added one at a time, and Finally restores it so an
                ' error cannot leave the grid frozen.
                vsprices.Redraw = False
                ' Keeps only the first row, which the loop never writes to. If no earlier period
                ' exists, the grid simply stays emptied.
                vsprices.Rows.Count = 1
                dbconn = mysql.open("", "", "", "", True)

                Dim rsPreviousperiod As ADODB.Recordset = New ADODB.Recordset
                ' Lower ids come newest first, and only the first record is used. With periods 5,
                ' 8 and 12 on this tariff and 12 current, prices come from 8.
                rsPreviousperiod.Open("select fldperiodid from tbltariffperiod where fldtariffid = " & cTariff.getID & " and fldperiodid < " & cTariff.getPeriod() & " ORDER BY fldperiodid DESC;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                If Not rsPreviousperiod.EOF Then
                    'if first is not the current on
                    Dim rs As ADODB.Recordset = New ADODB.Recordset
                    rs.Open("select fldproductid, fldprice,fldto,fld1n,flddefault,(select flddescription from tblproducts where tblproducts.fldproductid = tbltariffprices.fldproductid) as flddescription,fldmax,fldinternet from tbltariffprices where fldperiodid = " & rsPreviousperiod.Fields("fldperiodid").Value & " ORDER BY fldsort;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                    While Not rs.EOF

                        With vsprices.Rows
                            .Count = .Count + 1
                        End With
                        row = vsprices.Rows.Count - 1
                        vsprices(row, "productid") = rs.Fields("fldproductid").Value
                        vsprices(row, "description") = rs.Fields("flddescription").Value
                        vsprices(row, "price") = rs.Fields("fldprice").Value
                        vsprices(row, "to") = rs.Fields("fldto").Value
                        vsprices(row, "1n") = rs.Fields("fld1n").Value
                        vsprices(row, "default") = SetDefault(rs.Fields("flddefault").Value)
                        ' Each row is tagged with the current tariff and, below, the current
                        ' period's dates, so the copied prices present as the current period's
                        ' own.
                        vsprices(row, "tariff") = cTariff
                        vsprices(row, "internet") = CBool(rs.Fields("fldinternet").Value)
                        ' A maximum of 0 is shown as a single space instead of the number.
                        vsprices(row, "max") = IIf(rs.Fields("fldmax").Value = 0, " ", rs.Fields("fldmax").Value)
                        vsprices(row, "periode") = cTariff.getBegin & " <-> " & cTariff.getEnd

                        rs.MoveNext()
                    End While


                    rs.Close()
                End If

                rsPreviousperiod.Close()


                mysql.Close(dbconn)

                ' Set whenever a tariff exists, even when no earlier period was found and the grid
                ' was only cleared.
                blnChanged = True
            Else
                MessageBox.Show(IIf(_ML, _TL(2977), "Er is geen tariefperiode gekend!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            If Not IsNothing(dbconn) AndAlso (dbconn.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then mysql.Close(dbconn)
        Finally
            vsprices.Redraw = True
        End Try
    End Sub

    Private Sub btCopyToDifferentTariff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btCopyToDifferentTariff.Click
        ' When nothing is returned, no connection is opened and nothing is copied.
        Dim selectedTariff As lstItem = CM.SelectTariff()
        If Not IsNothing(selectedTariff) Then
            ' Opened before Try and closed in Finally, so it is released even if a copy throws.
            ' All copies and the tree reload use it.
            Dim dbconn = mysql.open("", "", "", "", True)
            Try
            Dim tag = TV1.SelectedNode.Tag
            If (TypeOf tag Is Tariff) Then
                copyperiod(dbconn, CType(tag, Tariff).getPeriod, selectedTariff.GetID)

            ElseIf (TypeOf tag Is TNAME) Then
                ' A TNAME node with numeric text is handled as a year, and its child nodes are the
                ' periods to copy.
                Dim sYear = TV1.SelectedNode.Text
                If IsNumeric(sYear) Then
                    ' The default button is No, so pressing Enter does not start a whole-year
                    ' copy.
                    If MessageBox.Show(IIf(_ML, _TL(2982), "Volledig jaar kopieren?"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        For Each xTariff As TreeNode In TV1.SelectedNode.Nodes
                            ' Each child's tag is cast straight to Tariff, so every child of a
                            ' year node is expected to be a period node.
                            copyperiod(dbconn, CType(xTariff.Tag, Tariff).getPeriod, selectedTariff.GetID)
                        Next
                    End If
                End If

            End If
            LoadTree(dbconn)


            blnChanged = True
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Finally
                mysql.Close(dbconn)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns blnError. The deletes and inserts each run separately through dbconn.Execute.
    ''' </summary>
    Private Function copyperiod(ByVal dbconn As ADODB.Connection, ByVal lPeriodid As Long, ByVal newTariff As Long) As Boolean
        Dim blnError = False
        Dim rs As ADODB.Recordset
        Dim sSQL As String = ""
        Dim lTariffOld As Long = 0
        Dim dbegin As Date = Now.Date
        Dim dend As Date = Now.Date
        sSQL = "select fldtariffid,fldfrom,fldtill from tbltariffperiod where fldperiodid = " & lPeriodid & ";"

        rs = New ADODB.Recordset
        rs.Open(sSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
        ' An unknown period id leaves lTariffOld at 0, and the check below then skips the whole
        ' copy.
        If Not rs.EOF Then
            lTariffOld = rs.Fields("fldtariffid").Value
            dbegin = rs.Fields("fldfrom").Value
            dend = rs.Fields("fldtill").Value
        End If
        rs.Close()

        If lTariffOld > 0 Then
            ' Copying to the period's own tariff does nothing, which also keeps the deletes below
            ' from removing the source period.
            If Not lTariffOld = newTariff Then
                ' Only target periods lying wholly inside the source span match. If the source
                ' runs from day 1 to day 30, a target period from day 5 to day 20 is deleted, but
                ' one from day 25 to day 40 is kept.
                sSQL = " select fldperiodid from tbltariffperiod where fldtariffid = " & newTariff & " and fldfrom >= '" & Format(dbegin, "yyyy-MM-dd") & "' and fldtill <= '" & Format(dend, "yyyy-MM-dd") & "' ORDER BY fldperiodid ;"
                rs = New ADODB.Recordset
                rs.Open(sSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                While Not rs.EOF
                    'rs found
                    sSQL = "delete from tbltariffprices where fldperiodid = " & rs.Fields("fldperiodid").Value & ";"
                    dbconn.Execute(sSQL)
                    sSQL = "delete from tbltariffperiod where fldperiodid = " & rs.Fields("fldperiodid").Value & ";"
                    dbconn.Execute(sSQL)
                    rs.MoveNext()
                End While
                rs.Close()

                ' Under MySQL's default mode, 0 in the auto-increment column makes the server
                ' assign the id. The value from mysql.GetInsertID then becomes the period id for
                ' the copied prices.
                sSQL = "insert into tbltariffperiod (fldperiodid,fldtariffid,fldfrom,fldtill,fldupdate)values(0," & newTariff & ",'" & Format(dbegin, "yyyy-MM-dd") & "','" & Format(dend, "yyyy-MM-dd") & "',now());"

                dbconn.Execute(sSQL)
                Dim newPeriode = mysql.GetInsertID(dbconn)

                ' rows in prices
                rs = New ADODB.Recordset
                sSQL = " SELECT * from tbltariffprices where fldperiodid = " & lPeriodid & ";"
                rs.Open(sSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                Dim sValues = ""
                While Not rs.EOF
                    ' All price rows go into one multi-row VALUES list written by a single
                    ' statement. With no source prices, that statement is skipped.
                    If sValues.Length > 0 Then sValues = sValues & ","
                    sValues = sValues & "(" & newPeriode
                    sValues += "," & rs.Fields("fldproductid").Value
                    ' Str always uses a period as the decimal separator and pads positive numbers
                    ' with a leading space, which Trim removes. For example, 12.5 becomes " 12.5"
                    ' and then "12.5".
                    sValues = sValues & "," & Trim(Str(rs.Fields("fldprice").Value))
                    sValues += "," & rs.Fields("fldto").Value
                    sValues += "," & rs.Fields("fldsort").Value
                    sValues += "," & rs.Fields("fld1n").Value
                    sValues += ",now()"
                    sValues += "," & rs.Fields("flddefault").Value
                    sValues += "," & rs.Fields("fldinternet").Value
                    sValues += "," & rs.Fields("fldmax").Value & ")"
                    rs.MoveNext()
                End While
                rs.Close()
                If sValues.Length > 0 Then
                    ' REPLACE overwrites any existing row with the same key instead of failing on
                    ' it.
                    sSQL = " replace into tbltariffprices (fldperiodid,fldproductid,fldprice,fldto,fldsort,fld1n,fldupdate,flddefault,fldinternet,fldmax)values" & sValues & ";"
                    dbconn.Execute(sSQL)
                End If
                '' rows in Arrdep
                rs = New ADODB.Recordset
                ' These rows are keyed by tariff and date, so every date in the source span,
                ' inclusive at both ends, is copied.
                sSQL = " SELECT * from tbltariffarrdep where fldtariffid = " & lTariffOld & " and flddate >= '" & Format(dbegin, "yyyy-MM-dd") & "' AND flddate <= '" & Format(dend, "yyyy-MM-dd") & "';"
                rs.Open(sSQL, dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockOptimistic)
                sValues = ""
                While Not rs.EOF
                    ' Each row gets its own statement here, so the value list restarts on every
                    ' pass.
                    sValues = ""
                    sValues = sValues & "(" & newTariff
                    sValues += ",'" & Format(rs.Fields("flddate").Value, "yyyy-MM-dd") & "'"
                    sValues += "," & rs.Fields("fldmin").Value
                    sValues += "," & rs.Fields("fldarr").Value
                    sValues += "," & rs.Fields("flddep").Value & ",now())"
                    ' On a key clash, the target row takes the source's fldmin, fldarr and flddep,
                    ' so repeating a copy updates rows rather than failing.
                    sSQL = " insert into tbltariffarrdep (fldtariffid,flddate,fldmin,fldarr,flddep,fldupdate)values" & sValues & _
                        " on duplicate key update fldmin = " & rs.Fields("fldmin").Value & ",fldarr = " & rs.Fields("fldarr").Value & ",flddep = " & rs.Fields("flddep").Value & ", fldupdate = now();"
                    ' When ST1(S1.enLogQuery) is true, each statement is appended to a file in My
                    ' Documents whose name starts with today's date.
                    If ST1(S1.enLogQuery) Then CM.WriteLog(sSQL & ControlChars.NewLine, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Format(Now, "yyyyMMdd") & "log_query.txt")
                    dbconn.Execute(sSQL)
                    rs.MoveNext()

                End While
                rs.Close()

            End If
        End If
        Return blnError
    End Function

    Private Sub vs_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles vsprices.GotFocus
        ' Marks the price grid as the active control; TV1_GotFocus below sets the tree value
        ' instead.
        Currentfunction = enfunction.vsActive
    End Sub

    Private Sub TV1_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles TV1.GotFocus
        Currentfunction = enfunction.TVactive
    End Sub

End Class
