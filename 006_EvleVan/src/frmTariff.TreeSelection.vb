' Fills the tariff form's grids and toolbar state when a tree node is chosen, and draws the
' blocked-dates grid for a tariff. The node's Tag decides the path: a Tariff loads its prices and
' blocked dates and sets column visibility by tariff type, a TNAME loads its objects and, for a
' year node, the prices of every period starting in that year, and anything else clears the form.
' CurrentTariff is shared state: it gates setBlockedDates and, when it changes to a nonzero id,
' triggers reloading pictures, common data and discounts. One ADODB connection is opened per
' selection and passed to each loader that reads the database before being closed.
Imports JalveRix.clGlobal
Imports C1.Win.C1FlexGrid
Imports C1.Win
Imports ADODB
Partial Public Class frmTariff
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds one column per day from dtblockedbegin to dtblockedend inclusive, under three fixed
    ''' header rows (year, month name, day), then one row per linked object, with blocked periods
    ''' styled over free cells. Runs only on tab index 3 with a tariff selected; otherwise the grid
    ''' stays as the caller reset it.
    ''' </summary>
    Private Sub setBlockedDates(ByVal dbconn As Connection, ByVal dtblockedbegin As Date, ByVal dtblockedend As Date, ByVal SelectedTab As Integer)
        If SelectedTab = 3 And CurrentTariff <> 0 Then
            ' Kept False while the grid is rebuilt; the Finally block sets it True again even when
            ' loading fails.
            blockloaded = False
            Dim AantalDagen As Integer = DateDiff(DateInterval.Day, dtblockedbegin, dtblockedend)
            vsblocked.Clear(ClearFlags.Content)
            vsblocked.Cols.Count = AantalDagen + 2
            vsblocked.Rows.Count = 3
            Try
                vsblocked.Redraw = False
                Dim j As Integer = 0
                ' Example: 1 to 3 January gives AantalDagen 2, four columns, and blockdates(1..3)
                ' for the three days; index 0 stays unused.
                ReDim blockdates(AantalDagen + 2)
                For j = 1 To AantalDagen + 1
                    blockdates(j) = dtblockedbegin.AddDays(j - 1)
                    vsblocked(0, j) = blockdates(j).Year
                    vsblocked(1, j) = Months(blockdates(j).Month)
                    vsblocked(2, j) = blockdates(j).Day
                    DirectCast(vsblocked.Cols(j), C1.Win.C1FlexGrid.Column).TextAlignFixed = TextAlignEnum.CenterCenter
                Next j
                ' After the loop j is AantalDagen + 2, so the last slot holds the day after
                ' dtblockedend (4 January in the example); it serves as the upper date in the
                ' blocked query and lets a period ending that day map to a column bound.
                blockdates(j) = dtblockedbegin.AddDays(j - 1)

                'vullen van al bestaande tarief
                Dim rs As New ADODB.Recordset
                ' Only non-deleted objects with fldinternetchanged = 1 are listed, in fldsort then
                ' id order; each TariffObject is kept in column 0 of its row so the later loop can
                ' read its id back.
                rs.Open(" SELECT tbltariffobjects.fldobjectid,tblobjects.fldobjectname from tbltariffobjects left join tblobjects on tbltariffobjects.fldobjectid = tblobjects.fldobjectid where tbltariffobjects.fldtariffid = " & CurrentTariff & " and tblobjects.flddeleted = 0 and tblobjects.fldinternetchanged = 1 ORDER BY tblobjects.fldsort, tblobjects.fldobjectid;", dbconn)
                While rs.EOF = False
                    Dim TO1 As New TariffObject(rs.Fields("fldobjectid").Value, rs.Fields("fldobjectname").Value, Color.Black, New Font("Ms Sans Serif", 8.25, FontStyle.Regular, GraphicsUnit.Point, 0), False, True)
                    vsblocked.Rows.Count += 1
                    vsblocked(vsblocked.Rows.Count - 1, 0) = TO1

                    rs.MoveNext()
                End While
                rs.Close()

                ' Rows 0 to 2 are headers, so the free style is applied only when at least one
                ' object row exists.
                If (vsblocked.Rows.Count > 3) Then
                    Dim vsblockedranges As C1.Win.C1FlexGrid.CellRange = vsblocked.GetCellRange(3, 1, vsblocked.Rows.Count - 1, vsblocked.Cols.Count - 1)
                    vsblockedranges.Style = vsblocked.Styles("free")
                End If

                For i As Integer = 3 To vsblocked.Rows.Count - 1
                    Dim TO1 As TariffObject = vsblocked(i, 0)
                    ' Fetches periods lying wholly inside the range, up to the day after its end.
                    Dim strsql As String = "select fldbegin,fldend from tblobjectsblocked where fldobjectid = " & TO1.GetObjectID & " and fldbegin >= '" & Format(blockdates(1), "yyyy-MM-dd") & "' and fldend <= '" & Format(blockdates(UBound(blockdates)), "yyyy-MM-dd") & "';"
                    Dim rsBlocked As New ADODB.Recordset
                    rsBlocked.Open(strsql, dbconn)
                    While Not rsBlocked.EOF

                        Try
                            ' fldend is treated as exclusive: a period from 2 to 4 January marks
                            ' the columns for 2 and 3 January. If building or styling the range
                            ' throws, the catch skips just this period, which stays free, and the
                            ' rest still load.
                            Dim rng As C1.Win.C1FlexGrid.CellRange = vsblocked.GetCellRange(i, Array.IndexOf(blockdates, rsBlocked.Fields("fldbegin").Value), i, Array.IndexOf(blockdates, rsBlocked.Fields("fldend").Value) - 1)
                            rng.Style = vsblocked.Styles("blocked")
                        Catch ex As Exception

                        End Try

                        rsBlocked.MoveNext()
                    End While
                    rsBlocked.Close()
                Next i


            Catch ex As System.Exception
                MsgBox(ex.Message)
            Finally
                vsblocked.AutoSizeCols()
                vsblocked.Redraw = True
                blockloaded = True
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Reacts to a tree selection; the node's Tag type picks which of three branches loads the
    ''' form.
    ''' </summary>
    Private Sub TreeView1_AfterSelect(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles TV1.AfterSelect
        Dim dbconn As ADODB.Connection = Nothing
        Try
            Dim refreshPictures As Boolean = False
            enableButtons(True)
            btCopyToDifferentTariff.Enabled = False
            ToolStripSeparator7.Visible = False
            btAddMidWeekEndDates.Visible = False
            btCopyMidWeekEndProducts.Visible = False
            LastNodename = TV1.SelectedNode.Name
            Dim targ As Object = TV1.SelectedNode.Tag

            dbconn = mysql.open("", "", "", "", True)
            ' Empties the blocked grid to its header rows, so it stays empty unless
            ' setBlockedDates fills it.
            vsblocked.Cols.Count = 1
            vsblocked.Rows.Count = 3
            If TypeOf targ Is Tariff Then
                cTariff = targ
                ' refreshPictures is set only when the id actually changes, so reselecting the
                ' same tariff skips the reload at the end.
                If CurrentTariff <> cTariff.getID Then
                    CurrentTariff = cTariff.getID
                    refreshPictures = True
                End If
                lbltariffid.Text = "Tarief id = " & CurrentTariff
                LoadPrices(dbconn, targ, False)
                setBlockedDates(dbconn, cTariff.getBegin, cTariff.getEnd, TAB.SelectedIndex)


                ' Each tariff type shows a different set of price columns and controls; type 5
                ' changes nothing and keeps whatever the previous selection left visible.
                Select Case cTariff.gettType
                    Case 1, 2 : ' engels, quick/fast

                        vsprices.Cols("to").Visible = False
                        vsprices.Cols("1n").Visible = False
                        vsprices.Cols("internet").Visible = False
                        Label4.Visible = False
                        nmfixeddays.Visible = False
                        discount.TabVisible = False
                    Case 3 : 'indexed
                        vsprices.Cols("to").Visible = False
                        vsprices.Cols("1n").Visible = True
                        ' The internet column shows only when ST1(204) is false.
                        If Not ST1(204) Then vsprices.Cols("internet").Visible = True Else vsprices.Cols("internet").Visible = False
                        Label4.Visible = True
                        nmfixeddays.Visible = True
                        discount.TabVisible = False
                        If ST1(260) Then
                            ToolStripSeparator7.Visible = True
                            btCopyMidWeekEndProducts.Visible = True
                        End If
                    Case 8
                        vsprices.Cols("to").Visible = False
                        vsprices.Cols("1n").Visible = True
                        vsprices.Cols("internet").Visible = False
                        Label4.Visible = False
                        nmfixeddays.Visible = False
                        discount.TabVisible = False
                    Case 5
                    Case 4, 6
                        vsprices.Cols("to").Visible = False
                        vsprices.Cols("1n").Visible = True
                        ' For these types the discount tab follows the internet column: both shown
                        ' when ST1(204) is false, both hidden otherwise.
                        If Not ST1(204) Then vsprices.Cols("internet").Visible = True : discount.TabVisible = True Else vsprices.Cols("internet").Visible = False : discount.TabVisible = False
                        Label4.Visible = False
                        nmfixeddays.Visible = False
                    Case 7
                        vsprices.Cols("to").Visible = True
                        vsprices.Cols("1n").Visible = True
                        vsprices.Cols("internet").Visible = False
                        Label4.Visible = False
                        nmfixeddays.Visible = False
                        discount.TabVisible = False
                End Select
                btCopyToDifferentTariff.Enabled = True
            ElseIf TypeOf targ Is TNAME Then
                cTariff = Nothing
                If CurrentTariff <> CType(targ, TNAME).getID Then
                    CurrentTariff = CType(targ, TNAME).getID
                    refreshPictures = True
                End If
                LoadObjects(dbconn, CurrentTariff, TAB.SelectedIndex)
                ' The mid-week/weekend dates button is offered only for period-type names with
                ' ST1(260) set.
                If CType(targ, TNAME).gettType = JalveRix.clGlobal.ReservationType.Type_Period Then
                    If ST1(260) Then
                        ToolStripSeparator7.Visible = True
                        btAddMidWeekEndDates.Visible = True
                    End If
                End If

                vsprices.Rows.Count = 1
                vsarrdep.Rows.Count = 1
                Dim i As Integer = 0

                ' Non-numeric node text leaves i at 0, so the year branch is skipped.
                If IsNumeric(TV1.SelectedNode.Text) Then
                    i = TV1.SelectedNode.Text
                End If


                ' A node text between 2000 and 2049 counts as a year: node "2024" selects periods
                ' whose fldfrom lies from 2024-01-01 to 2024-12-31, and LoadPrices runs once per
                ' period with its third argument True, unlike the single-tariff call above.
                If (i > 1999 And i < 2050) Then
                    enableButtons(False)
                    btCopyToDifferentTariff.Enabled = True
                    Dim rs As New ADODB.Recordset

                    rs.Open(" SELECT fldperiodid,fldtariffid,fldfrom,fldtill from tbltariffperiod where fldtariffid = " & CurrentTariff & " AND fldfrom >= '" & i & "-01-01' and fldfrom <= '" & i & "-12-31' ORDER BY fldfrom;", dbconn)

                    While rs.EOF = False
                        Dim t As New Tariff(rs.Fields("fldtariffid").Value, CType(targ, TNAME).gettType, rs.Fields("fldperiodid").Value, rs.Fields("fldfrom").Value, rs.Fields("fldtill").Value)
                        LoadPrices(dbconn, t, True)
                        rs.MoveNext()
                    End While
                    rs.Close()
                End If
                btChange.Enabled = True
            Else
                ' Any other tag clears the selection; CurrentTariff 0 also stops the reload below.
                cTariff = Nothing
                CurrentTariff = 0
                Reset_fields()
                vsprices.Rows.Count = 1
                vsarrdep.Rows.Count = 1
                lstObjects.Items.Clear()
            End If

            ' Pictures, common data and discounts are reloaded only for a nonzero tariff whose id
            ' changed in this call.
            If CurrentTariff <> 0 And refreshPictures Then
                LoadPictures(dbconn, TAB.SelectedIndex)
                LoadCommon(dbconn, TAB.SelectedIndex)
                Load_Discount(dbconn, TAB.SelectedIndex)
            End If
            mysql.Close(dbconn)
            Exit Sub
        Catch ex As Exception
            ' dbconn is Nothing if opening the connection itself failed, so it is closed only when
            ' set.
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            Exit Sub
        Finally

        End Try
    End Sub
End Class
