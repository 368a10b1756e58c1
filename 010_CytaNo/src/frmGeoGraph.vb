' Builds a table of reservation counts per checked country and per zip-code prefix within a chosen
' date range, with optional average-age columns and one count column per checked criterion.
' GetGraph shows the search dialog, adds columns from its choices, then loops over countries and
' prefixes, running one count query per prefix. Each prefix with a nonzero count gets a row, which
' follow-up queries fill. After the loops, per-country subtotals are added, and the result can be
' previewed, printed or exported. The toolbar merge made on resize is reverted when the form
' closes.
Imports JalveRix.clsLibrary
Imports C1.Win.C1FlexGrid
Public Class frmGeoGraph
    Private mysql As New JalveRix.clMySQL
    Private cm As New JalveRix.clCommon
    Private Sub frmGeoGraph_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmGeoGraph_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reverting on close keeps the main form's toolstrip from holding this form's items after
        ' the form is gone.
        ToolStripManager.RevertMerge(JalveRix.clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmGeoGraph_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In VIRTUAL mode only the preview button is hidden; btPrint stays available.
        If JalveRix.clGlobal.VIRTUAL = True Then Me.btPreview.Visible = False
    End Sub
    Private Sub GetGraph()
        Try
            pb.Visible = True
            lblCountry.Visible = True
            ' Only the first row and the first three columns are kept, so a rerun starts from an
            ' empty table. Rows added later write to columns named country, zipcode and qty, so
            ' those names must exist among these three.
            Me.vs.Rows.Count = 1
            Me.vs.Cols.Count = 3
            ' Lets the progress bar and label repaint before the modal dialog blocks.
            Application.DoEvents()
            Using s As New frmGeoGraphSearch
            Dim result = s.ShowDialog()
            If result = Windows.Forms.DialogResult.OK Then
                Dim beginloop As Integer = 1
                Dim endloop As Integer = 9
                Dim dtBegindate As Date
                Dim dtEndDate As Date
                dtBegindate = s.dtBegindate.Value
                dtEndDate = s.dtEndDate.Value
                txtDescription.Text = dtBegindate & " - " & dtEndDate
                ' Zip prefixes are matched with LIKE 'L%'. By default L runs 1 to 9, so 4 matches
                ' any zip starting with 4. RadioButton2 switches to two-digit prefixes 10 to 99,
                ' so 45 matches 4500 but not 4600.
                If s.RadioButton2.Checked = True Then
                    beginloop = 10
                    endloop = 99
                End If
                '====== create columns=========
                If s.chkAverageAge.Checked = True Then
                    ' The new column is always the last one, so it is named through index Count -
                    ' 1; every later access goes by that name.
                    vs.Cols.Count += 1
                    vs.Cols(vs.Cols.Count - 1).Name = "AverageAge"
                    vs.Cols("AverageAge").Caption = "Gem. Leef. klant"
                    vs.Cols("AverageAge").DataType = GetType(Double)
                    vs.Cols("AverageAge").Format = "N2"
                End If
                If s.chkAverageAgeFamily.Checked = True Then
                    vs.Cols.Count += 1
                    vs.Cols(vs.Cols.Count - 1).Name = "AverageAgeFamily"
                    vs.Cols("AverageAgeFamily").Caption = "Gem. Leef. gezin"
                    vs.Cols("AverageAgeFamily").DataType = GetType(Double)
                    vs.Cols("AverageAgeFamily").Format = "N2"
                End If

                ' Each checked criterion becomes a Long column named and captioned by its
                ' description. Its cells are filled per row by the criterion query further down.
                For Each item As lstItem In s.lstCriteria.CheckedItems
                    vs.Cols.Count += 1
                    vs.Cols(vs.Cols.Count - 1).Name = item.GetDescription
                    vs.Cols(item.GetDescription).Caption = item.GetDescription
                    vs.Cols(item.GetDescription).DataType = GetType(Long)
                Next
                ' One connection serves every query in the loops below and is closed only after
                ' all countries are processed.
                Dim cn = mysql.open("", "", "", "", True)
                Dim i As Integer = 0
                ' Loops by index so GetItemChecked can skip unchecked countries while the item is
                ' cast to lstCountry.
                For i = 0 To s.lstcountry.Items.Count - 1
                    If s.lstcountry.GetItemChecked(i) Then
                        Dim item As lstCountry = s.lstcountry.Items(i)
                        lblCountry.Text = item.GetShortname
                        Dim L As Integer = 0
                        For L = beginloop To endloop
                            '================= the row =========================
                            Dim sql As String = " select count(fldreservationid) as qty from tblreservation where flddeleted = 0 and fldcustomer <> 0 "
                            sql += " AND tblreservation.fldbegindate >= '" & Format(dtBegindate, "yyyy-MM-dd") & "' AND fldbegindate <= '" & Format(dtEndDate, "yyyy-MM-dd") & "' "
                            sql += " AND fldcustomer IN (SELECT tblcustomerids.fldcustomerid from tblcustomerids LEFT JOIN tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid and tblcustomercontacts.fldindex = 0 WHERE tblcustomerids.fldcountry = " & item.GetID & " AND fldzipcode LIKE '" & L & "%');"
                            Dim rs As New ADODB.Recordset
                            Dim total As Long = 0
                            rs.Open(sql, cn)
                            If rs.EOF = False Then
                                If IsDBNull(rs.Fields("qty").Value) = False Then total = rs.Fields("qty").Value
                            End If
                            rs.Close()
                            ' Prefixes with no reservations get no row, so the table lists only
                            ' prefixes that occur.
                            If total <> 0 Then
                                vs.Rows.Count += 1
                                Dim row As Integer = vs.Rows.Count - 1
                                vs(row, "country") = item.GetISO
                                vs(row, "zipcode") = L & "xxx"
                                vs(row, "qty") = total

                                For Each criteria As lstItem In s.lstCriteria.CheckedItems
                                    ' Counts tblcustomerlinked rows for this criterion among
                                    ' customers who have a reservation in the range, whose
                                    ' fldindex 0 contact has the zip prefix, and who belong to the
                                    ' country bound to the ? parameter. This counts customers,
                                    ' unlike qty, which counts reservations.
                                    sql = "select count(fldcustomerid)as qty from tblcustomerlinked where fldlinkedid = " & criteria.GetID & " and fldcustomerid "
                                    sql += "in (select fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(dtBegindate, "yyyy-MM-dd") & "' and fldbegindate <= '" & Format(dtEndDate, "yyyy-MM-dd") & "'"
                                    sql += " and fldcustomer in (select fldcustomerid from tblcustomercontacts where fldindex = 0 AND fldzipcode LIKE '" & L & "%') and fldcustomer in (select fldcustomerid from tblcustomerids where fldcountry = ?));"
                                    Dim cmd As New ADODB.Command With {.ActiveConnection = cn, .CommandText = sql}
                                    cmd.Parameters.Append(cmd.CreateParameter("country", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , item.GetID))
                                    rs = cmd.Execute()
                                    If rs.EOF = False Then
                                        If IsDBNull(rs.Fields("qty").Value) = False Then
                                            ' A NULL count is written as 0. If no row comes back,
                                            ' the cell stays empty.
                                            vs(row, criteria.GetDescription) = rs.Fields("qty").Value
                                        Else
                                            vs(row, criteria.GetDescription) = 0
                                        End If
                                    End If
                                    rs.Close()
                                Next
                                If s.chkAverageAge.Checked Then
                                    '============== average age ==========================
                                    Dim sql1 As String = "select avg(datediff(now(),fldbirthdate)/365) as age from tblcustomercontacts where  fldindex = 0 and fldcustomerid "
                                    sql1 += "in (select fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(dtBegindate, "yyyy-MM-dd") & "' and fldbegindate <= '" & Format(dtEndDate, "yyyy-MM-dd") & "'"
                                    sql1 += " and fldcustomer in (select fldcustomerid from tblcustomercontacts where fldindex = 0 AND fldzipcode LIKE '" & L & "%') and fldcustomer in (select fldcustomerid from tblcustomerids where fldcountry = ?));"
                                    Dim cmd As New ADODB.Command With {.ActiveConnection = cn, .CommandText = sql1}
                                    cmd.Parameters.Append(cmd.CreateParameter("country", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , item.GetID))
                                    Dim rs1 As ADODB.Recordset = cmd.Execute()
                                    If rs1.EOF = False Then
                                        If IsDBNull(rs1.Fields("age").Value) = False Then
                                            vs(row, "AverageAge") = rs1.Fields("age").Value
                                        End If
                                    End If
                                    rs1.Close()
                                End If
                                If s.chkAverageAgeFamily.Checked Then
                                    '============== average age family ==========================
                                    Dim sql1 As String = "select avg(datediff(now(),fldbirthdate)/365) as age from tblcustomercontacts where  fldcustomerid "
                                    sql1 += "in (select fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldbegindate >= '" & Format(dtBegindate, "yyyy-MM-dd") & "' and fldbegindate <= '" & Format(dtEndDate, "yyyy-MM-dd") & "'"
                                    sql1 += " and fldcustomer in (select fldcustomerid from tblcustomercontacts where fldindex = 0 AND fldzipcode LIKE '" & L & "%') and fldcustomer in (select fldcustomerid from tblcustomerids where fldcountry = ?));"
                                    Dim cmd As New ADODB.Command With {.ActiveConnection = cn, .CommandText = sql1}
                                    cmd.Parameters.Append(cmd.CreateParameter("country", ADODB.DataTypeEnum.adInteger, ADODB.ParameterDirectionEnum.adParamInput, , item.GetID))
                                    Dim rs1 As ADODB.Recordset = cmd.Execute()
                                    If rs1.EOF = False Then
                                        If IsDBNull(rs1.Fields("age").Value) = False Then
                                            vs(row, "AverageAgeFamily") = rs1.Fields("age").Value
                                        End If
                                    End If
                                    rs1.Close()
                                End If
                                ' Progress restarts for each country and moves only when a row is
                                ' added. For example, L = 5 with endloop 9 gives about 55; L = 45
                                ' with endloop 99 gives about 45.
                                pb.Value = L * 100 / endloop
                                Application.DoEvents()
                            End If
                        Next
                    End If
                Next
                mysql.Close(cn)
                ' Clearing first removes subtotal rows left by an earlier run before new ones are
                ' added.
                vs.Tree.Column = 1
                vs.Subtotal(AggregateEnum.Clear)
                ' Groups on the country column at level 0 and adds a "Totalen" row summing qty for
                ' each country.
                vs.Subtotal(AggregateEnum.Sum, 0, "country", "qty", "Totalen")
                ' Averages the per-prefix averages, so each prefix row weighs the same whatever
                ' its number of customers.
                If s.chkAverageAge.Checked Then vs.Subtotal(AggregateEnum.Average, 0, "country", "averageage", "Totalen")
                If s.chkAverageAgeFamily.Checked Then vs.Subtotal(AggregateEnum.Average, 0, "country", "AverageAgeFamily", "Totalen")
                ' Criterion columns are summed per country like qty.
                For Each item1 As lstItem In s.lstCriteria.CheckedItems
                    vs.Subtotal(AggregateEnum.Sum, 0, "country", item1.GetDescription, "Totalen")
                Next
                vs.AutoSizeCols(1)
            End If

            ' Close runs only inside the Using block; the End Using disposes the dialog even when
            ' an exception skips this line.
            s.Close()
            End Using

        Catch ex As Exception
            ' Any failure during querying or filling goes to Errorhandler. The Finally block then
            ' hides the progress controls whether or not the build finished.
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            pb.Visible = False
            lblCountry.Visible = False
        End Try
    End Sub

    Private Sub btPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.Click
        Dim prt As New JalveRix.clPrintPreview
        ' The fourth argument True is the only difference from btPrint_Click. The date-range text
        ' set in GetGraph is passed along as the description.
        prt.PrintFlex(Me.vs, JalveRix.clGlobal.Mainform, 0, True, txtDescription.Text, False)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim prt As New JalveRix.clPrintPreview
        prt.PrintFlex(Me.vs, JalveRix.clGlobal.Mainform, 0, False, txtDescription.Text, False)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        ' Exports the table with the form's Text and a fixed name.
        cm.SaveExcel(Me.vs, Text, "Geopgraph")
    End Sub


    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        ' Each search rebuilds the whole table from scratch, because GetGraph resets rows and
        ' columns first.
        GetGraph()
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
