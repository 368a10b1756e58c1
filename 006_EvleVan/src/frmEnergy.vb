' Shows an editable grid with one row for each non-deleted object and each enabled energy type
' (electricity, night electricity, water, gas). LoadValues fills the grid from tblenergysettings
' and from the newest tblenergydata reading, using a connection the caller supplies. Editing the
' date or value cell sets the row's UserData to 1. Saving rewrites the settings of every row with
' a single REPLACE statement, then inserts a new reading only for flagged rows and clears the
' flags. The device-read menu fills the status and power cells in the grid only, and a later save
' stores them.
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmEnergy
    Dim mysql As New JalveRix.clMySQL
    Dim cm As New JalveRix.clCommon
    ''' <summary>
    ''' Reset at the start of every saveValues call and set in its Catch; btOK_Click reads it to
    ''' decide whether the form may close.
    ''' </summary>
    Private saveFailed As Boolean = False
    'ophalen vertalingen
    Private Sub Translate()
        Try
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(2514)

                btSave.ToolTipText = clGlobal._TL(2515)
                btPrint.ToolTipText = clGlobal._TL(2516)
                btpreview.ToolTipText = clGlobal._TL(2517)

                ' The column keys must match the grid's column names. One bad key throws, and the
                ' shared Try then skips every caption after it.
                vs.Cols("object").Caption = clGlobal._TL(2518)
                vs.Cols("picture").Caption = clGlobal._TL(2519)
                vs.Cols("fldnumber").Caption = clGlobal._TL(2520)
                vs.Cols("flddigits").Caption = clGlobal._TL(2521)
                vs.Cols("fldused").Caption = clGlobal._TL(2522)
                vs.Cols("fldvalue").Caption = clGlobal._TL(2523)
                vs.Cols("flddate").Caption = clGlobal._TL(2524)

                btok.Text = clGlobal._TL(2525)
                btCancel.Text = clGlobal._TL(2526)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    ''' <summary>
    ''' Builds two multi-row SQL statements from grid rows 1 to Count-1, with row 0 as the header,
    ''' and runs them only after the loop. A failure while building therefore writes nothing at all.
    ''' </summary>
    Private Sub saveValues(ByVal dbconn As ADODB.Connection)
        saveFailed = False
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim svalue As String = ""
            Dim i As Integer = 0
            Dim svaluedata As String = ""
            ' For example, with 3 objects and 2 enabled types LoadValues sets Rows.Count to 7, so
            ' i runs from 1 to 6.
            For i = 1 To vs.Rows.Count - 1
                Dim fldicyid As Long = 0
                ' An empty or non-numeric id is swallowed and leaves fldicyid at 0.
                Try
                    If vs(i, "fldicyid") <> "" Then
                        fldicyid = vs(i, "fldicyid")
                    End If
                Catch : End Try
                ' The defaults are written back into the grid, so the display matches what is
                ' stored.
                If Not IsNumeric(vs(i, "flddigits")) Then vs(i, "flddigits") = 5
                If IsDBNull(vs(i, "fldused")) Then vs(i, "fldused") = False
                'settings
                If svalue.Length > 0 Then svalue &= ","
                ' The object cell must hold the lstItem placed there by LoadValues; its id becomes
                ' fldobjectid.
                svalue &= "(" & CType(vs(i, "object"), JalveRix.clsLibrary.lstItem).GetID
                svalue &= "," & vs(i, "fldtype")
                ' Backslashes are doubled and single quotes doubled, so the text stays inside its
                ' quoted SQL literal: 12'3\ becomes '12''3\\'. The other fields are concatenated
                ' unquoted as numbers.
                svalue &= ",'" & Replace(Replace(CStr(vs(i, "fldnumber") & ""), "\", "\\"), "'", "''") & "'"
                svalue &= "," & vs(i, "flddigits")
                If CType(vs(i, "fldused"), Boolean) = True Then
                    svalue &= ",1"
                Else
                    svalue &= ",0"
                End If
                svalue &= "," & fldicyid
                If CType(vs(i, "fldicystatus"), Boolean) = True Then
                    svalue &= ",1"
                Else
                    svalue &= ",0"
                End If
                ' Str always uses a period as decimal separator and puts a leading space on
                ' positive numbers, which Trim removes. So 1234.5 becomes "1234.5" whatever the
                ' locale, which keeps the SQL literal valid.
                Dim ivalue As String = "0"
                Try
                    ivalue = Trim(Str(vs(i, "fldvalue")))
                Catch : End Try
                If ivalue = "" Then ivalue = "0"
                ' If the date cell cannot be converted, the reading defaults to today.
                Dim dat As Date = Now.Date
                Try
                    dat = CType(vs(i, "flddate"), Date)
                Catch : End Try
                'power nodig?
                Dim power As Decimal = CType(vs(i, "fldicypower"), Double)
                ' Power goes through Double and Decimal and is formatted with Str for the same
                ' locale-independent literal.
                svalue &= "," & Trim(Str(power))
                'waardes
                svalue &= ")"
                'powerdata
                If vs.Rows(i).UserData = 1 Then
                    If Not IsDate(vs(i, "flddate")) Then vs(i, "flddate") = Now.Date
                    If Not IsNumeric(vs(i, "fldvalue")) Then vs(i, "fldvalue") = 0
                    Dim lid As Long = CType(vs(i, "object"), JalveRix.clsLibrary.lstItem).GetID
                    If svaluedata.Length > 0 Then svaluedata &= ","
                    ' fldid is sent as 0 and fldinvoiceid as 0. LoadValues treats the highest
                    ' fldid as the newest reading.
                    svaluedata &= "(0"
                    svaluedata &= "," & lid
                    svaluedata &= "," & vs(i, "fldtype")
                    svaluedata &= "," & ivalue
                    svaluedata &= ",'" & Format(dat, "yyyy-MM-dd") & "'"
                    svaluedata &= ",0"
                    svaluedata &= ")"
                End If
            Next
            If svalue.Length > 0 Then
                ' Every grid row is written on each save. A row that collides with an existing key
                ' is replaced rather than added a second time.
                svalue = "replace into tblenergysettings (fldobjectid,fldtype,fldnumber,flddigit,fldused,fldicyid,fldicycurstatus,fldicycurpower)values" & svalue & ";"
                dbconn.Execute(svalue)
            End If
            ' The readings run after the settings. If the settings statement throws, no reading is
            ' inserted and the flags stay set, so the next save sends them again.
            If svaluedata.Length > 0 Then
                svaluedata = "insert into tblenergydata (fldid,fldobjectid,fldtype,fldvalue,flddate,fldinvoiceid)values" & svaluedata & ";"
                dbconn.Execute(svaluedata)
                For i = 1 To vs.Rows.Count - 1
                    ' Flags are cleared only after the insert succeeded, so loaded or saved values
                    ' are not inserted twice.
                    vs.Rows(i).UserData = 0
                Next
            End If
        Catch ex As Exception
            ' Keeps btOK_Click from closing the form after a failed save.
            saveFailed = True
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Placed after the Try block, so the cursor is reset on success and on failure alike.
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Counts the enabled types, then gives each object one row per enabled type in the fixed order
    ''' electricity, night, water, gas. With 3 objects and electricity and gas enabled: 7 rows,
    ''' where row 1 is electricity for object 1, row 2 is gas for object 1, row 3 is electricity for
    ''' object 2, and so on.
    ''' </summary>
    Public Sub LoadValues(ByVal dbconn As ADODB.Connection)
        Try
            'nr of energy types
            Dim energytypes As Integer = 0
            If clGlobal.ST2(S2.enEnergyElectricityUsed) > 0 Then energytypes += 1
            If clGlobal.ST2(S2.enEnergyElectricityNightUsed) > 0 Then energytypes += 1
            If clGlobal.ST2(S2.enEnergyWaterUsed) > 0 Then energytypes += 1
            If clGlobal.ST2(S2.enEnergyGasUsed) > 0 Then energytypes += 1
            ' Painting is suspended while rows are filled. The Catch also turns it back on so the
            ' grid is never left frozen.
            vs.Redraw = False
            Dim sql As String = " select fldobjectid,fldobjectname from tblobjects where flddeleted = 0 order by fldsort,fldobjectid;"
            Dim rs As New ADODB.Recordset
            rs.Open(sql, dbconn)
            ' The row total depends on RecordCount times the number of enabled types, plus the
            ' header row.
            vs.Rows.Count = rs.RecordCount * energytypes + 1
            Dim i As Integer = 1
            While Not rs.EOF
                ' One lstItem per object is shared by all of that object's type rows.
                Dim lstitem As New JalveRix.clsLibrary.lstItem(rs!fldobjectid, rs!fldobjectname, "", 0)
                Dim csql As String = ""
                If clGlobal.ST2(S2.enEnergyElectricityUsed) > 0 Then
                    vs(i, "object") = lstitem
                    vs(i, "fldtype") = enEnergy.Electricity
                    ' Column 2 holds the icon for the energy type.
                    vs.SetCellImage(i, 2, My.Resources.Electriciteit)

                    Dim rs1 As New ADODB.Recordset
                    ' Two correlated subqueries pick the value and date of the highest-fldid
                    ' reading for the same object and type. If no settings record exists, the row
                    ' keeps only object, type and icon, and saveValues supplies the defaults.
                    rs1.Open("select fldtype,fldnumber,flddigit,fldused,fldicyid,fldicycurstatus,fldicycurpower,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate from tblenergysettings where fldobjectid = " & rs!fldobjectid & " and fldtype = " & enEnergy.Electricity & ";", dbconn)

                    If Not rs1.EOF Then
                        vs(i, "fldnumber") = rs1!fldnumber.Value
                        vs(i, "flddigits") = rs1!flddigit.Value
                        vs(i, "fldused") = CBool(rs1!fldused)
                        vs(i, "fldicyid") = rs1!fldicyid.Value
                        vs(i, "fldicystatus") = CBool(rs1!fldicycurstatus)
                        vs(i, "fldicypower") = rs1!fldicycurpower.Value

                        ' The value and date are null when settings exist but no reading has been
                        ' stored yet; the grid then shows 0 and today.
                        If Not IsDBNull(rs1!fldvalue.Value) Then
                            vs(i, "fldvalue") = rs1!fldvalue.Value
                        Else
                            vs(i, "fldvalue") = 0
                        End If
                        If Not IsDBNull(rs1!flddate.Value) Then
                            Try
                                ' When CDate fails on the raw value, cm.ByteTostring converts the
                                ' value first and the result is parsed again.
                                vs(i, "flddate") = CDate(rs1!flddate).Date
                            Catch
                                vs(i, "flddate") = CDate(cm.ByteTostring(rs1!flddate))
                            End Try
                        Else
                            vs(i, "flddate") = Now.Date
                        End If


                    End If
                    rs1.Close()
                    ' Loaded rows start unflagged. i advances only inside an enabled block, which
                    ' keeps the positions consistent with the row count set above.
                    vs.Rows(i).UserData = 0
                    i += 1
                End If


                ' Same steps as the electricity block, for night electricity.
                If clGlobal.ST2(S2.enEnergyElectricityNightUsed) > 0 Then
                    vs(i, "object") = lstitem
                    vs(i, "fldtype") = enEnergy.ElectricityNight
                    vs.SetCellImage(i, 2, My.Resources.Electriciteitnacht)
                    Dim rs1 As New ADODB.Recordset
                    rs1.Open("select fldtype,fldnumber,flddigit,fldused,fldicyid,fldicycurstatus,fldicycurpower,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate from tblenergysettings where fldobjectid = " & rs!fldobjectid & " and fldtype = " & enEnergy.ElectricityNight & ";", dbconn)

                    If Not rs1.EOF Then
                        vs(i, "fldnumber") = rs1!fldnumber.Value
                        vs(i, "flddigits") = rs1!flddigit.Value
                        vs(i, "fldused") = CBool(rs1!fldused)
                        vs(i, "fldicyid") = rs1!fldicyid.Value
                        vs(i, "fldicystatus") = CBool(rs1!fldicycurstatus)
                        vs(i, "fldicypower") = rs1!fldicycurpower.Value

                        If Not IsDBNull(rs1!fldvalue.Value) Then
                            vs(i, "fldvalue") = rs1!fldvalue.Value
                        Else
                            vs(i, "fldvalue") = 0
                        End If
                        If Not IsDBNull(rs1!flddate.Value) Then
                            Try
                                vs(i, "flddate") = CDate(rs1!flddate).Date
                            Catch
                                vs(i, "flddate") = CDate(cm.ByteTostring(rs1!flddate))
                            End Try
                        Else
                            vs(i, "flddate") = Now.Date
                        End If


                    End If
                    rs1.Close()
                    vs.Rows(i).UserData = 0
                    i += 1
                End If

                ' Same steps for water.
                If clGlobal.ST2(S2.enEnergyWaterUsed) > 0 Then
                    vs(i, "object") = lstitem
                    vs(i, "fldtype") = enEnergy.water
                    vs.SetCellImage(i, 2, My.Resources.Water)

                    Dim rs1 As New ADODB.Recordset
                    rs1.Open("select fldtype,fldnumber,flddigit,fldused,fldicyid,fldicycurstatus,fldicycurpower,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate from tblenergysettings where fldobjectid = " & rs!fldobjectid & " and fldtype = " & enEnergy.water & ";", dbconn)


                    If Not rs1.EOF Then
                        vs(i, "fldnumber") = rs1!fldnumber.Value
                        vs(i, "flddigits") = rs1!flddigit.Value
                        vs(i, "fldused") = CBool(rs1!fldused)
                        vs(i, "fldicyid") = rs1!fldicyid.Value
                        vs(i, "fldicystatus") = CBool(rs1!fldicycurstatus)
                        vs(i, "fldicypower") = rs1!fldicycurpower.Value

                        If Not IsDBNull(rs1!fldvalue.Value) Then
                            vs(i, "fldvalue") = rs1!fldvalue.Value
                        Else
                            vs(i, "fldvalue") = 0
                        End If
                        If Not IsDBNull(rs1!flddate.Value) Then
                            Try
                                vs(i, "flddate") = CDate(rs1!flddate).Date
                            Catch
                                vs(i, "flddate") = CDate(cm.ByteTostring(rs1!flddate))
                            End Try
                        Else
                            vs(i, "flddate") = Now.Date
                        End If


                    End If
                    rs1.Close()
                    vs.Rows(i).UserData = 0
                    i += 1
                End If

                ' Same steps for gas.
                If clGlobal.ST2(S2.enEnergyGasUsed) > 0 Then
                    vs(i, "object") = lstitem
                    vs(i, "fldtype") = enEnergy.gas
                    vs.SetCellImage(i, 2, My.Resources.GAS)
                    Dim rs1 As New ADODB.Recordset
                    rs1.Open("select fldtype,fldnumber,flddigit,fldused,fldicyid,fldicycurstatus,fldicycurpower,(select fldvalue from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as fldvalue,(select flddate from tblenergydata where tblenergysettings.fldobjectid = tblenergydata.fldobjectid and tblenergysettings.fldtype = tblenergydata.fldtype order by fldid desc limit 1) as flddate from tblenergysettings where fldobjectid = " & rs!fldobjectid & " and fldtype = " & enEnergy.gas & ";", dbconn)

                    If Not rs1.EOF Then
                        vs(i, "fldnumber") = rs1!fldnumber.Value
                        vs(i, "flddigits") = rs1!flddigit.Value
                        vs(i, "fldused") = CBool(rs1!fldused)
                        vs(i, "fldicyid") = rs1!fldicyid.Value
                        vs(i, "fldicystatus") = CBool(rs1!fldicycurstatus)
                        vs(i, "fldicypower") = rs1!fldicycurpower.Value
                        If Not IsDBNull(rs1!fldvalue.Value) Then
                            vs(i, "fldvalue") = rs1!fldvalue.Value
                        Else
                            vs(i, "fldvalue") = 0
                        End If
                        If Not IsDBNull(rs1!flddate.Value) Then
                            Try
                                vs(i, "flddate") = CDate(rs1!flddate).Date
                            Catch
                                vs(i, "flddate") = CDate(cm.ByteTostring(rs1!flddate))
                            End Try
                        Else
                            vs(i, "flddate") = Now.Date
                        End If


                    End If
                    rs1.Close()
                    vs.Rows(i).UserData = 0
                    i += 1
                End If
                rs.MoveNext()
            End While
            rs.Close()
            vs.AutoSizeCols()
            vs.Redraw = True
        Catch ex As Exception
            ' Restores painting on failure; the partly filled rows stay in the grid.
            vs.Redraw = True
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub frmEnergy_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub
    Private Sub frmEnergy_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Removes this form's toolbar items from the main form's merged toolstrip so they do not
        ' stay there after closing.
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub
    Private Sub frmEnergy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In virtual mode the preview button is hidden.
        If clGlobal.VIRTUAL = True Then
            btpreview.Visible = False
        End If
        ' The device id, status and power columns, the separator and the read menu appear only
        ' when the ST1 enICY setting is on.
        vs.Cols("fldicyid").Visible = clGlobal.ST1(S1.enICY)
        vs.Cols("fldicystatus").Visible = clGlobal.ST1(S1.enICY)
        vs.Cols("fldicypower").Visible = clGlobal.ST1(S1.enICY)
        ToolStripSeparator3.Visible = clGlobal.ST1(S1.enICY)
        mnbtreadicy.Visible = clGlobal.ST1(S1.enICY)

        ' Captions are translated after the visibility setup. Translate addresses columns by key,
        ' so it is not affected by hidden columns.
        Translate()
        vs.Styles.Alternate.BackColor = Color.LightYellow
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim pre As New JalveRix.clPrintPreview
        ' Print and preview differ only in the fourth argument: False here, True for preview.
        pre.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub btpreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btpreview.ButtonClick
        Dim pre As New JalveRix.clPrintPreview
        pre.PrintFlex(vs, Me.ParentForm, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim pre As New JalveRix.clPrintPreview
        ' Prints the form itself instead of the grid contents.
        pre.PrintForm(Me, True)
    End Sub
    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        ' Columns 6 and 7 are the date and value cells, matching the checks inside. Edits to other
        ' columns do not flag the row; those cells are still saved through the REPLACE statement.
        If e.Col = 6 Or e.Col = 7 Then
            vs.Rows(e.Row).UserData = 1
            If e.Col = 6 Then
                If Not IsDate(vs(e.Row, "flddate")) Then vs(e.Row, "flddate") = Now.Date
            ElseIf e.Col = 7 Then
                If Not IsNumeric(vs(e.Row, "fldvalue")) Then vs(e.Row, "fldvalue") = 0
            End If
        End If
    End Sub

    Private Sub btSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSave.Click
        Try
            ' Moves focus off the grid so a cell edit in progress ends before saveValues reads the
            ' cells.
            ToolStrip1.Focus()
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            saveValues(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Try
            Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
            saveValues(dbconn)
            ' The form closes only after a successful save. The connection is closed afterwards in
            ' either case.
            If Not saveFailed Then Me.Close()
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btCancel.Click
        ' Closes without saving, so unsaved grid edits are discarded.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Queries each row that has a device id. Val returns 0 for empty or non-numeric ids, so those
    ''' rows are skipped.
    ''' </summary>
    Private Sub mnbtreadicy_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnbtreadicy.Click
        Try
            Me.Cursor = Cursors.WaitCursor
            Dim picy As New DormeRex.icy
            Dim i As Integer = 0
            ' max starts at 1 and adds one per device row. With 3 devices max is 4, and the bar
            ' ends at 3.
            Dim max As Integer = 1
            For i = 1 To vs.Rows.Count - 1
                If Val(vs(i, "fldicyid")) > 0 Then max += 1
            Next
            JalveRix.clGlobal.Mainform.pbmain.visible = True
            JalveRix.clGlobal.Mainform.pbmain.maximum = max
            JalveRix.clGlobal.Mainform.pbmain.value = 0
            ' Lets the progress bar repaint before the device calls start.
            Application.DoEvents()
            For i = 1 To vs.Rows.Count - 1
                If Val(vs(i, "fldicyid")) > 0 Then

                    JalveRix.clGlobal.Mainform.pbmain.value += 1
                    Dim objicy As New JalveRix.clsLibrary.Campere
                    objicy = picy.GetDevice(vs(i, "fldicyid"))
                    Dim istatus As Boolean = objicy.GetOnOff
                    ' Power is stored as a whole number. It reaches the database only when the
                    ' user saves afterwards.
                    Dim ipower As Long = Convert.ToInt64(objicy.getPower)
                    vs(i, "fldicystatus") = istatus
                    vs(i, "fldicypower") = ipower
                    Application.DoEvents()
                End If
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' The Finally block resets the cursor and hides the bar even if a device call throws.
            ' In that case the remaining rows are left unread.
            Me.Cursor = Cursors.Default
            JalveRix.clGlobal.Mainform.pbmain.visible = False
        End Try
    End Sub
End Class
