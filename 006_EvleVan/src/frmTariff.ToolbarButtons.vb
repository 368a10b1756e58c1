' Toolbar handlers and save helpers for a tariff editing form that stores its data through ADODB
' commands on a connection from mysql.open. Most handlers open a connection, act on the node
' selected in the TV1 tree or on the vsprices grid, then close it. Saving goes through SavePrices
' with tab 0, and this also runs just before the tree selection changes. Discount and object links
' are saved by deleting every row for CurrentTariff and reinserting the current set in one
' multi-row insert, gated by the selected tab index. Form state shared across these methods
' includes CurrentTariff, cTariff, lstcopy and blnChanged.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports EvleVan.frmTariff.Tariff

Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Acts only when tab 1 is selected and a tariff is loaded. It replaces all discount rows of
    ''' CurrentTariff with the valid rows of the vsdiscount grid. A row is skipped without a message
    ''' when its from date or till date is not a date, or when its discount resolves to type 0.
    ''' </summary>
    Private Sub Save_Discount(ByVal dbconn As ADODB.Connection, ByVal SelectedTab As Integer)
        If SelectedTab = 1 And CurrentTariff <> 0 Then

            Try
                ' The old rows are deleted before the grid is read, so if no row is valid the
                ' tariff ends up with no discounts at all.
                dbconn.Execute("delete from tbltariffdiscount where fldtariffid = " & CurrentTariff & ";")
                Dim sqlinsert As String = ""
                ' Starts at row 1 and stops one row before the last, so the final grid row is
                ' never saved. For example, with 4 rows only rows 1 and 2 are read.
                For x As Integer = 1 To vsdiscount.Rows.Count - 2
                    Dim blnDateOK As Boolean = True
                    Dim dateFrom As Date = Now()
                    Dim dateTill As Date = Now()
                    ' The value 0 is the "no valid discount" marker tested below. Whatever
                    ' GetDiscount returns as 0 causes the row to be dropped.
                    Dim discountType As clGlobal.enDiscountMethods = 0
                    If IsDate(vsdiscount(x, 1)) Then
                        dateFrom = vsdiscount(x, 1)
                    Else
                        blnDateOK = False
                    End If
                    If blnDateOK Then
                        If IsDate(vsdiscount(x, 2)) Then
                            dateTill = vsdiscount(x, 2)
                        Else
                            blnDateOK = False
                        End If
                    End If
                    If blnDateOK Then
                        Dim discount As String = vsdiscount(x, 3)
                        discountType = GetDiscount(discount)
                        If discountType = 0 Then
                            blnDateOK = False
                        End If
                    End If
                    If blnDateOK Then
                        If sqlinsert.Length > 0 Then sqlinsert &= ","
                        ' Each valid row becomes one value tuple: tariff id, from date, till date,
                        ' discount type, a percent that is always 0, and the current time. Tuples
                        ' are comma-joined into a single list.
                        sqlinsert &= "(" & CurrentTariff & ",'" & Format(dateFrom, "yyyy-MM-dd") & "','" & Format(dateTill, "yyyy-MM-dd") & "'," & discountType & ",0,now())"
                    End If
                Next
                If sqlinsert.Length > 0 Then
                    ' The prefix is added only when at least one tuple exists, so an all-invalid
                    ' grid issues no insert.
                    sqlinsert = "insert into tbltariffdiscount (fldtariffid,fldfrom,fldtill,fldtype,fldpercent,fldupdate)values" & sqlinsert & ";"
                    dbconn.Execute(sqlinsert)
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Acts only on tab 2. It relinks the tariff to exactly the objects in lstObjects, then calls
    ''' CampingCareUpdate for the tariff. That call sits outside the Try, so it runs even when
    ''' saving raised an error.
    ''' </summary>
    Private Sub SaveObjects(ByVal dbconn As ADODB.Connection, ByVal SelectedTab As Integer)
        If SelectedTab = 2 And CurrentTariff <> 0 Then
            Try
                Dim sqlinsert As String = ""
                ' The value list is built before the delete. If casting an item to TariffObject
                ' throws, the existing links are left untouched.
                For x As Integer = 0 To lstObjects.Items.Count - 1
                    If sqlinsert.Length > 0 Then sqlinsert &= ","
                    sqlinsert &= "(" & CurrentTariff & "," & CType(lstObjects.Items(x), TariffObject).GetID & ",now())"
                Next
                dbconn.Execute(" DELETE from tbltariffobjects where fldtariffid = " & CurrentTariff & ";")
                If sqlinsert.Length > 0 Then
                    dbconn.Execute("insert into tbltariffobjects (fldtariffid,fldobjectid,fldupdate)values" & sqlinsert & ";")
                End If
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True)
            End Try
            CM.CampingCareUpdate(dbconn, 0, CInt(CurrentTariff))
        End If
    End Sub

    ''' <summary>
    ''' A tariff-name node is soft-deleted by setting flddeleted, and its object, arrival/departure
    ''' and language rows are removed. A period node in tree mode deletes the period, its prices and
    ''' the arrival/departure days inside its date span. In grid mode only the current grid row is
    ''' removed. blnChanged is set on every path, including a declined confirmation.
    ''' </summary>
    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Dim dbconn As ADODB.Connection = mysql.open
        Try
        With TV1

            If .SelectedNode IsNot Nothing Then

                Dim objTag As Object = .SelectedNode.Tag
                If TypeOf (objTag) Is TNAME Then
                    ' The prompt and title come from _TL when _ML is on; otherwise fixed Dutch
                    ' text is shown.
                    If MsgBox(IIf(clGlobal._ML = True, clGlobal._TL(2979), "Tarief verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing")) = vbYes Then
                        dbconn.Execute(" update tbltariffnames set flddeleted = 1,fldupdate = now() where fldtariffid = " & CType(objTag, TNAME).getID & ";")
                        dbconn.Execute("delete from tbltariffobjects where fldtariffid = " & CType(objTag, TNAME).getID() & ";")
                        dbconn.Execute("delete from tbltariffarrdep where fldtariffid = " & CType(objTag, TNAME).getID() & ";")
                        dbconn.Execute("delete from tbltarifflanguage where fldtariffid = " & CType(objTag, TNAME).getID() & ";")
                        LoadTree(dbconn)
                    End If
                ElseIf TypeOf (objTag) Is Tariff Then
                    If Currentfunction = enfunction.TVactive Then
                        If MsgBox(IIf(clGlobal._ML = True, clGlobal._TL(2980), "Periode verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing")) = vbYes Then
                            dbconn.Execute("delete from tbltariffperiod where fldperiodid = " & CType(objTag, Tariff).getPeriod() & ";")
                            dbconn.Execute("delete from tbltariffprices where fldperiodid = " & CType(objTag, Tariff).getPeriod() & ";")
                            ' Both ends of the period are inclusive, so the days on the begin and
                            ' end dates are removed too.
                            dbconn.Execute("delete from tbltariffarrdep where fldtariffid = " & CType(objTag, Tariff).getID() & " AND flddate >= '" & Format(CType(objTag, Tariff).getBegin(), "yyyy-MM-dd") & "' and flddate <= '" & Format(CType(objTag, Tariff).getEnd, "yyyy-MM-dd") & "';")
                            ' The active period no longer exists. Clearing it makes btPaste refuse
                            ' to paste until another period is selected.
                            cTariff = Nothing
                            LoadTree(dbconn)
                        End If
                    ElseIf Currentfunction = enfunction.vsActive Then
                        Try
                            ' Any error from Remove, for example when no row is current, is
                            ' ignored.
                            vsprices.Rows.Remove(vsprices.Row)
                        Catch ex As Exception

                        End Try
                    End If
                End If
            End If
        End With
        Finally
            mysql.Close(dbconn)
        End Try
        blnChanged = True
    End Sub

    ''' <summary>
    ''' Adds every non-deleted object, ordered by fldsort and then by id, to cbAllObject as id/name
    ''' items. Items are appended to whatever the combo already holds.
    ''' </summary>
    Private Sub LoadAllObjects(ByVal dbconn As ADODB.Connection)
        Try
            Dim rst As New ADODB.Recordset

            rst.Open(" SELECT fldobjectid,fldobjectname,fldobjectsize from tblobjects where flddeleted = 0 ORDER BY fldsort,fldobjectid;", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While rst.EOF = False
                cbAllObject.Items.Add(New clsLibrary.lstItem(rst.Fields("fldobjectid").Value, rst.Fields("fldobjectname").Value, "", 0))
                rst.MoveNext()
            End While
            rst.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Saves with tab 0 and then closes the form. If saving throws, the error is reported and the
    ''' form stays open.
    ''' </summary>
    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click

        Try
            Dim dbconn As ADODB.Connection = mysql.open
            SavePrices(dbconn, 0)
            mysql.Close(dbconn)
            Me.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' Saves with tab 0 without closing the form. There is no error handling here, so exceptions
    ''' leave this handler.
    ''' </summary>
    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Dim dbconn As ADODB.Connection = mysql.open
        SavePrices(dbconn, 0)
        mysql.Close(dbconn)
    End Sub

    ''' <summary>
    ''' Only flags unsaved changes. No Handles clause attaches it here.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)
        blnChanged = True
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pPreview As New JalveRix.clPrintPreview
        pPreview.PrintForm(Me)
    End Sub

    ''' <summary>
    ''' Replaces lstcopy with every price row from row 1 onward. If a conversion fails partway,
    ''' lstcopy keeps the rows copied before the failure.
    ''' </summary>
    Private Sub btCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCopy.Click
        Try
            lstcopy.Clear()
            For x As Integer = 1 To vsprices.Rows.Count - 1
                lstcopy.Add(New tProduct(CLng(vsprices.GetData(x, "productid")), vsprices.GetData(x, "description"), CDbl(vsprices.GetData(x, "price")), CBool(vsprices.GetData(x, "to")), CBool(vsprices.GetData(x, "1n")), GetDefault(vsprices.GetData(x, "default")), CBool(vsprices.GetData(x, "internet")), vsprices.GetData(x, "max")))
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Appends one grid row per copied product to the end of vsprices. Each row is tagged with the
    ''' active period cTariff and its "begin &lt;-&gt; end" text. Redraw is switched off for the
    ''' loop and restored in Finally, even on error or when nothing was pasted.
    ''' </summary>
    Private Sub btPaste_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPaste.Click
        Try
            If Not IsNothing(cTariff) Then 'Check geldige actieve tariefperiode
                With vsprices
                    .Redraw = False
                    For Each itm In lstcopy
                        Dim xsel As Integer
                        With .Rows
                            ' Growing the row count by one and taking Count - 1 addresses the new
                            ' last row. For example, a 5-row grid becomes 6 rows and row 5 is
                            ' filled.
                            .Count += 1
                            xsel = vsprices.Rows.Count - 1
                        End With
                        .SetData(xsel, "productid", itm.getProductidID)
                        .SetData(xsel, "description", itm.getDescription)
                        .SetData(xsel, "price", itm.getPrice)
                        .SetData(xsel, "to", itm.getTO)
                        .SetData(xsel, "1n", itm.get1N)
                        .SetData(xsel, "default", SetDefault(itm.getDV))
                        .SetData(xsel, "tariff", cTariff)
                        .SetData(xsel, "periode", cTariff.getBegin & " <-> " & cTariff.getEnd)
                        .SetData(xsel, "internet", itm.getInternet)
                        .SetData(xsel, "max", itm.getMax)
                    Next

                    blnChanged = True
                End With
            Else
                MessageBox.Show(IIf(clGlobal._ML = True, clGlobal._TL(2977), "Er is geen tariefperiode gekend!"), IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vsprices.Redraw = True
        End Try
    End Sub

    ''' <summary>
    ''' Closes without saving. No Handles clause attaches it here.
    ''' </summary>
    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    ''' <summary>
    ''' For a tariff-name node, it renames the tariff through a parameterized command. For a period
    ''' node, it lets the user choose new dates, rejects overlaps with the tariff's other periods,
    ''' rewrites the arrival/departure days and updates the period. The connection is closed in
    ''' Finally only when it was opened.
    ''' </summary>
    Private Sub btChange_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChange.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open
            With TV1
                If .SelectedNode IsNot Nothing Then
                    Dim objTag As Object = .SelectedNode.Tag
                    If TypeOf (objTag) Is TNAME Then
                        ' Nodes whose text is numeric are not renamed.
                        If Not IsNumeric(TV1.SelectedNode.Text) Then 'Niet van perioden veranderen
                            Dim tariffName As String = InputBox("Tarifnaam :", "Geef een nieuwe tariefnaam.", CType(objTag, TNAME).getName)
                            ' An empty answer, which is also what Cancel yields, leaves the name
                            ' unchanged.
                            If tariffName.Length > 0 Then
                                Dim cmd As New ADODB.Command
                                cmd.ActiveConnection = dbconn
                                cmd.CommandText = "UPDATE tbltariffnames set fldtariffname = ?,fldupdate = now() where fldtariffid = " & CType(objTag, TNAME).getID & ";"
                                ' The parameter size equals the typed name's length, so the whole
                                ' name is sent.
                                cmd.Parameters.Append(cmd.CreateParameter("tariffname", ADODB.DataTypeEnum.adVarWChar, ADODB.ParameterDirectionEnum.adParamInput, tariffName.Length, tariffName))
                                cmd.Execute()
                                LoadTree(dbconn)
                            End If
                        End If
                    ElseIf TypeOf (objTag) Is Tariff Then
                        Dim beginDate As Date = CType(objTag, Tariff).getBegin
                        Dim endDate As Date = CType(objTag, Tariff).getEnd
                        If CM.Selectdates(beginDate, endDate) Then


                            Dim DateOK As Boolean = False
                            Dim sqlquery As String
                            Dim rst As New ADODB.Recordset


                            ' Two ranges overlap when the other period ends on or after the new
                            ' begin and starts on or before the new end. The edited period itself
                            ' is excluded. For example, days 10–20 against a new range of days
                            ' 15–25 overlap, because 20 >= 15 and 10 <= 25.
                            sqlquery = " SELECT fldperiodid from tbltariffperiod where fldtill >= '" & Format(beginDate, "yyyy-MM-dd") & "' and fldfrom <= '" & Format(endDate, "yyyy-MM-dd") & "' and fldperiodid <> " & CType(objTag, Tariff).getPeriod() & " AND fldtariffid = " & CType(objTag, Tariff).getID() & " ;"
                            rst.Open(sqlquery, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                            If rst.EOF Then DateOK = True
                            rst.Close()

                            ' For tariff type 3 with setting ST1(260) on, the overlap result is
                            ' overridden and the change is always allowed.
                            If (CType(objTag, Tariff).gettType = 3) And ST1(260) Then
                                DateOK = True
                            End If
                            If DateOK Then
                                Dim sqlinsert As String = ""
                                Dim currentDate As Date = beginDate
                                ' Runs the day difference plus one times, so both ends are
                                ' included. A range that begins and ends on the same day yields
                                ' one tuple. Step x writes the begin date plus x-1 days.
                                For x As Integer = 1 To DateDiff(DateInterval.Day, beginDate, endDate) + 1
                                    If sqlinsert.Length > 0 Then sqlinsert &= ","
                                    ' Every day gets arrival and departure set to 1 and the
                                    ' minimum set to 0.
                                    sqlinsert &= "(" & CType(objTag, Tariff).getID() & ",'" & Format(currentDate, "yyyy-MM-dd") & "',1,1,0,now())"
                                    currentDate = beginDate.AddDays(x)
                                Next
                                ' REPLACE overwrites existing rows with the same key. Days that
                                ' were in the old period but fall outside the new range are not
                                ' removed here.
                                sqlinsert = "replace into tbltariffarrdep (fldtariffid,flddate,fldarr,flddep,fldmin,fldupdate)values" & sqlinsert
                                dbconn.Execute(sqlinsert)
                                ' With setting ST1(273) on, the overlap query, not the insert, is
                                ' appended to a log file in My Documents whose name starts with
                                ' today's date.
                                If ST1(273) Then
                                    CM.WriteLog(sqlquery & vbNewLine, My.Computer.FileSystem.SpecialDirectories.MyDocuments & "\" & Format(Now(), "yyyyMMdd") & "log_query.txt")
                                End If

                                dbconn.Execute("update tbltariffperiod set fldfrom = '" & Format(beginDate, "yyyy-MM-dd") & "',fldtill = '" & Format(endDate, "yyyy-MM-dd") & "',fldupdate = now() where fldperiodid = " & CType(objTag, Tariff).getPeriod() & ";")
                                LoadTree(dbconn)
                            Else
                                MsgBox(IIf(clGlobal._ML = True, clGlobal._TL(2976), "Overschrijdende periode voor dit tarief!"), MsgBoxStyle.Information, IIf(clGlobal._ML = True, clGlobal._TL(17), "Waarschuwing"))
                            End If
                        End If
                    End If

                End If
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
        End Try

    End Sub

    ''' <summary>
    ''' After an edit in column 4, 5 or 6, the edited value is copied down to every row from the
    ''' next row through RowSel. For example, editing row 3 with the selection reaching row 6 fills
    ''' rows 4 to 6. When RowSel is not below the edited row, nothing is copied.
    ''' </summary>
    Private Sub vsAD_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs)
        blnChanged = True
        If e.Col = 4 Or e.Col = 5 Or e.Col = 6 Then 'momenteel enkel periode omzetten
            Dim cSel As Integer = vsarrdep.RowSel
            For x As Integer = e.Row + 1 To cSel
                vsarrdep.SetData(x, e.Col, vsarrdep.GetData(e.Row, e.Col))
            Next
        End If

    End Sub

    ''' <summary>
    ''' Passing False switches to the year view: the edit buttons are disabled, blnYearView is set
    ''' and the periode column is shown. Passing True reverses all of these.
    ''' </summary>
    Private Sub enableButtons(value As Boolean)

        btCopy.Enabled = value
        btPaste.Enabled = value
        btChange.Enabled = value
        btDelete.Enabled = value
        btEqual.Enabled = value
        blnYearView = Not value
        vsprices.Cols("periode").Visible = Not value

    End Sub

    ''' <summary>
    ''' Saves prices before the tree selection changes, so edits belong to the node being left.
    ''' blockloaded is reset first. The selection itself is never cancelled.
    ''' </summary>
    Private Sub TV1_BeforeSelect(sender As Object, e As TreeViewCancelEventArgs) Handles TV1.BeforeSelect
        Me.blockloaded = False
        Dim dbconn As ADODB.Connection = mysql.open()
        SavePrices(dbconn, 0)
        mysql.Close(dbconn)
    End Sub


End Class
