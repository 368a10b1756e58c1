' Builds a one-day cash control report: for each user and each payment method it shows three rows
' (invoice payments, tickets with fldaccounting = 0, and guarantees), with one amount column per
' terminal. Load and the search button both call control with a date. control opens one
' connection, collects the terminals, users and payment methods active that day, runs one sum
' query per cell, then adds grand and per-user totals. The print and preview buttons hand vs, as
' it stands, to clPrintPreview. ToolStrip1's merge into the main toolbar is undone when the form
' closes.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Public Class frmKasControl
    ''' <summary>
    ''' Created once per form; control opens and closes a connection through it on every call.
    ''' </summary>
    Private mysql As New clMySQL
    Private cm As New clCommon
    ''' <summary>
    ''' The print and preview handlers differ only in the fourth PrintFlex argument (False here,
    ''' True for preview). Both use a title made of the form text plus the date shown in txtPeriod.
    ''' </summary>
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim prt As New clPrintPreview
        prt.PrintFlex(vs, Mainform, 0, False, Me.Text + " : " + txtPeriod.Text, True)
    End Sub

    Private Sub btPreview_ButtonClick(sender As Object, e As EventArgs) Handles btPreview.ButtonClick
        Dim prt As New clPrintPreview
        prt.PrintFlex(vs, Mainform, 0, True, Me.Text + " : " + txtPeriod.Text, True)
    End Sub

    Private Sub Translate()
        ' Tooltips and the label are replaced only when _ML is set; otherwise the designer texts
        ' stay.
        If _ML Then
            btSearch.ToolTipText = _TL(3195)
            btPrint.ToolTipText = _TL(3199)
            btPreview.ToolTipText = _TL(3200)
            btExport.ToolTipText = _TL(3201)
            ToolStripLabel1.Text = _TL(3202)
        End If
    End Sub

    Private Sub frmKasControl_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Undoes any merge of ToolStrip1 into Mainform.toolstrip, so the main toolbar does not keep
    ''' this form's buttons after it closes.
    ''' </summary>
    Private Sub frmKasControl_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmKasControl_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Preview is hidden when VIRTUAL is set, leaving direct print as the only output button.
        If VIRTUAL Then btPreview.Visible = False
        Translate()
        ' The report opens on today's date, with the time part dropped.
        control(Now.Date)
    End Sub

    ''' <summary>
    ''' Rebuilds vs for lDate. Columns 1 to 3 hold user, method and source; each terminal adds one
    ''' more column. Example: 2 terminals, 2 users and 3 methods give 4 + 2 = 6 columns and 1 + 2 ×
    ''' 3 × 3 = 19 data rows before subtotals.
    ''' </summary>
    Private Sub control(lDate As Date)
        Dim idList As New List(Of Long)
        Dim idList2 As New List(Of Long)
        Dim pmlist As New List(Of clsLibrary.lstItem)
        Dim cn As ADODB.Connection
        cn = mysql.open("", "", "", "", True)
        Dim strSQL As String = ""
        Try
            txtPeriod.Text = lDate
            ' Grows the grid, clears its contents, then shrinks it to the header row and columns 0
            ' to 3, so no values or terminal columns from an earlier date remain.
            vs.Rows.Count = 10
            vs.Cols.Count = 10
            vs.Clear(ClearFlags.Content, 1, 3, vs.Rows.Count - 1, vs.Cols.Count - 1)
            vs.Cols.Count = 4
            vs.Rows.Count = 1
            ' Each query uses a half-open window from midnight of lDate up to midnight of the next
            ' day, so every time of that day counts exactly once. UNION merges the three tables
            ' and drops duplicate terminals.
            strSQL = " select fldterminal from tblinvoicepayment where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' GROUP BY fldterminal"
            strSQL += " UNION "
            strSQL += " select fldterminal from tblticket where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' and fldaccounting = 0 GROUP BY fldterminal"
            strSQL += " UNION "
            strSQL += " select fldterminal from tblguarantees where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' GROUP BY fldterminal;"
            Dim rs As New ADODB.Recordset
            rs.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                idList.Add(rs.Fields("fldterminal").Value)
                rs.MoveNext()
            End While
            rs.Close()
            ' Users are gathered the same way. A user with activity in any of the three sources
            ' gets rows for every method, even where all of that user's sums are zero.
            strSQL = " select flduserid from tblinvoicepayment where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' GROUP BY flduserid"
            strSQL += " UNION "
            strSQL += " select flduserid from tblticket where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' and fldaccounting = 0 GROUP BY flduserid"
            strSQL += " UNION "
            strSQL += " select flduserid from tblguarantees where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' GROUP BY flduserid;"
            rs = New ADODB.Recordset
            rs.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs.EOF
                idList2.Add(rs.Fields("flduserid").Value)
                rs.MoveNext()
            End While
            rs.Close()
            ' Terminal columns are added in idList order, e.g. the first terminal 7 becomes "T 7"
            ' in column 4. The per-cell loop below walks idList in the same order, so the sums
            ' land under the matching header.
            For Each id As Long In idList
                vs.Cols.Count += 1
                vs(0, vs.Cols.Count - 1) = "T " & id
            Next
            ' Each source stores its method id under a different column name. All three are
            ' aliased to fldpayid, with the name looked up in tblpaymethods, so the UNION returns
            ' one row per distinct id and name pair.
            strSQL = "select fldmethod as fldpayid,(select fldmethod from tblpaymethods where tblinvoicepayment.fldmethod = tblpaymethods.fldpayid) as fldmethod from tblinvoicepayment where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' GROUP BY tblinvoicepayment.fldmethod"
            strSQL += " UNION "
            strSQL += "select fldpayementid as fldpayid,(select fldmethod from tblpaymethods where tblticket.fldpayementid = tblpaymethods.fldpayid) as fldmethod from tblticket where flddatetime >= '" +
                Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' and fldaccounting = 0 GROUP BY tblticket.fldpayementid"
            strSQL += " UNION "
            strSQL += "select fldpayid,(select fldmethod from tblpaymethods where tblguarantees.fldpayid = tblpaymethods.fldpayid) as fldmethod from tblguarantees where flddatetime >= '" +
               Format(lDate, "yyyy-MM-dd") + "' and flddatetime < '" + Format(lDate.AddDays(1), "yyyy-MM-dd") + "' group by fldpayid;"
            Dim rs3 As New ADODB.Recordset
            rs3.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            While Not rs3.EOF
                pmlist.Add(New clsLibrary.lstItem(rs3.Fields("fldpayid").Value, rs3.Fields("fldmethod").Value, "", 0))
                rs3.MoveNext()
            End While
            rs3.Close()
            Dim rowcount As Integer = 0
            Dim colcount As Integer = 3
            For Each gId As Long In idList2
                Dim username As String = cm.GetUserName(cn, gId)
                For Each pm As clsLibrary.lstItem In pmlist
                    ' Each user and method pair adds three rows. With 1 row before, the count
                    ' becomes 4 and rowcount is 3, so rows 1, 2 and 3 get Facturen, Rekeningen and
                    ' Waarborgen.
                    vs.Rows.Count += 3
                    rowcount = vs.Rows.Count - 1
                    ' colcount is reset to 3 for every row block and is incremented before use, so
                    ' the first terminal writes to column 4.
                    colcount = 3
                    vs(rowcount, 1) = username
                    vs(rowcount, 2) = pm.GetDescription()
                    vs(rowcount, 3) = "Waarborgen"
                    vs(rowcount - 1, 1) = username
                    vs(rowcount - 1, 2) = pm.GetDescription()
                    vs(rowcount - 1, 3) = "Rekeningen"
                    vs(rowcount - 2, 1) = username
                    vs(rowcount - 2, 2) = pm.GetDescription()
                    vs(rowcount - 2, 3) = "Facturen"
                    For Each id As Long In idList
                        colcount += 1
                        Dim rs2 As New ADODB.Recordset
                        strSQL = " select sum(fldsum) from tblinvoicepayment where flddatetime >= '" &
                            Format(lDate, "yyyy-MM-dd") & "' and flddatetime < '" & Format(lDate.AddDays(1), "yyyy-MM-dd") & "' and fldterminal = " & id & " and flduserid = " & gId & " and fldmethod = " & pm.GetID & " "
                        rs2.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rs2.EOF Then
                            ' SUM returns NULL when no rows match, and that is shown as a
                            ' formatted 0 instead of an empty cell.
                            If Not IsDBNull(rs2.Fields(0).Value) Then
                                vs(rowcount - 2, colcount) = Format(rs2.Fields(0).Value, "fixed")
                            Else
                                vs(rowcount - 2, colcount) = Format(0, "fixed")
                            End If
                        End If
                        rs2.Close()
                        ' Ticket value is nights × quantity × price, summed over the joined detail
                        ' rows. A ticket with no detail rows contributes NULL, which SUM ignores.
                        strSQL = "select sum(fldnights*fldqty*fldprice) from tblticket left join tblticketdetail on tblticket.fldticketid = tblticketdetail.fldticketid where tblticket.flddatetime >= '" &
                        Format(lDate, "yyyy-MM-dd") & "' and tblticket.flddatetime < '" & Format(lDate.AddDays(1), "yyyy-MM-dd") & "' and fldpayementid = " & pm.GetID & " and tblticket.fldaccounting = 0 and fldterminal = " & id & " and flduserid = " & gId & ";"
                        rs2.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rs2.EOF Then
                            If Not IsDBNull(rs2.Fields(0).Value) Then
                                vs(rowcount - 1, colcount) = Format(rs2.Fields(0).Value, "fixed")

                            Else
                                vs(rowcount - 1, colcount) = Format(0, "fixed")
                            End If
                        End If
                        rs2.Close()
                        ' A guarantee's value is quantity × price; the terminal, user and method
                        ' filters are the same as in the other two sums.
                        strSQL = "select sum(fldqty*fldprice) from tblguarantees where flddatetime >= '" &
                           Format(lDate, "yyyy-MM-dd") & "' and flddatetime < '" & Format(lDate.AddDays(1), "yyyy-MM-dd") & "' and flduserid = " & gId & " and fldterminal = " & id & " and fldpayid = " & pm.GetID() & ";"
                        rs2.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        If Not rs2.EOF Then
                            If Not IsDBNull(rs2.Fields(0).Value) Then
                                vs(rowcount, colcount) = Format(rs2.Fields(0).Value, "fixed")

                            Else
                                vs(rowcount, colcount) = Format(0, "fixed")
                            End If
                        End If
                        rs2.Close()
                    Next
                Next
            Next
            ' Existing subtotal rows are removed before new ones are inserted.
            vs.Subtotal(C1.Win.C1FlexGrid.AggregateEnum.Clear)
            ' The outline tree is drawn in column 1, the user name column, which is also the
            ' per-user grouping column below.
            vs.Tree.Column = 1
            If idList.Count > 0 Then
                colcount = 3
                For Each id As Long In idList
                    colcount += 1
                    ' For each terminal column, two subtotals are added: a level 0 grand total
                    ' (group column -1), and a level 1 total each time the user name in column 1
                    ' changes, with {0} replaced by that name.
                    vs.Subtotal(AggregateEnum.Sum, 0, -1, colcount, IIf(_ML, _TL(1610), "Totalen"))
                    vs.Subtotal(AggregateEnum.Sum, 1, 1, colcount, IIf(_ML, _TL(1611), "Totaal voor ") & "{0}")
                Next
            End If
            vs.AutoSizeCols(1)
        Catch ex As Exception
            ' strSQL still holds the query being run when the failure happened, so the error
            ' handler receives the statement that failed.
            mysql.Errorhandler(ex.Message, ex.ToString(), True, strSQL, 0, False, False)
        End Try
        ' The exception is caught rather than rethrown, so the connection is closed after both a
        ' full build and a failed one.
        mysql.Close(cn)
    End Sub

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim editDate As Date = Now.Date
        ' The grid is rebuilt only when SelectDate returns True, using editDate, which starts as
        ' today.
        If cm.SelectDate(editDate, "") Then
            control(editDate)
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles btexit.Click
        Me.Close()
    End Sub

    Private Sub vs_Click(sender As Object, e As EventArgs) Handles vs.Click

    End Sub
End Class
