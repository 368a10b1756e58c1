''' <summary>
''' Builds a table of daily payment totals for a chosen date range, split by invoice source and
''' payment method, plus a totals block across all sources. On load it shows today only; the search
''' button asks for a range, clears the layout and rebuilds it. getData first tags recent untagged
''' invoices with a source code from their reference text, then fills one cell per source, method
''' and day with its own summing query. The print, export and preview buttons pass the filled vs to
''' the same PrintFlex call, differing only in its fourth and sixth arguments.
''' </summary>
Public Class frmpaysourcesplit
    Dim cm As New JalveRix.clCommon
    Dim mysql As New JalveRix.clMySQL

    Private Sub frmpaysourcesplit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Application.DoEvents()
        Dim dbconn = mysql.open("", "", "", "", True)
        Try
            getData(dbconn, Now.Date, Now.Date)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try

    End Sub

    ''' <summary>
    ''' Expects vs to hold only its header row and the two label columns, because it only appends
    ''' columns and rows.
    ''' </summary>
    Private Sub getData(dbconn As ADODB.Connection, lfrom As Date, till As Date)
        Try
            vs.Redraw = False
            ' Runs before any sums so newly tagged invoices land in their source row; only
            ' invoices still at source 0 and dated after one month before lfrom are touched.
            Dim sql As String = "update tblinvoice set fldsource = 2 where fldref1 like '%Cassys R%' and fldsource = 0 and fldinvoicedate > '" & Format(lfrom.AddMonths(-1), "yyyy-MM-dd") & "';"
            dbconn.Execute(sql)

            sql = "update tblinvoice set fldsource = 3 where (fldref1 like '%shop%' or fldref1 like '%Winkel%') and fldsource = 0 and fldinvoicedate > '" & Format(lfrom.AddMonths(-1), "yyyy-MM-dd") & "';"
            dbconn.Execute(sql)

            ' The array position equals the fldsource value queried below, so the order of these
            ' labels must match the source codes.
            Dim sources() As String = {"Facturatie", "Receptie", "HoReCa", "Winkel"}
            ' Whole days between the dates. For example, the 1st till the 3rd gives 2, so three
            ' date columns are added at indexes 2, 3 and 4.
            Dim days As Integer = DateDiff(DateInterval.Day, lfrom, till)
            vs.Cols.Count = vs.Cols.Count + (days + 1)
            For x = 0 To days
                Dim day As Date = lfrom.AddDays(x)
                vs(0, x + 2) = day
            Next

            Dim pays As New List(Of JalveRix.clsLibrary.lstItem)
            Dim values As New List(Of JalveRix.clsLibrary.lstNumItem)
            sql = "select fldpayid, fldmethod from tblpaymethods where flddeleted = 0 order by fldsort;"
            Dim rs = New ADODB.Recordset
            rs.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            Do Until rs.EOF
                pays.Add(New JalveRix.clsLibrary.lstItem(rs.Fields("fldpayid").Value, rs.Fields("fldmethod").Value, "", 0))
                values.Add(New JalveRix.clsLibrary.lstNumItem(rs.Fields("fldpayid").Value, 0, ""))
                rs.MoveNext()
            Loop
            rs.Close()
            ' Four source blocks, one row per payment method in fldsort order; each cell costs one
            ' query.
            For i = 0 To 3
                For Each pm In pays
                    vs.Rows.Count += 1
                    vs(vs.Rows.Count - 1, 0) = sources(i)
                    vs(vs.Rows.Count - 1, 1) = pm.GetDescription
                    For x = 0 To days
                        Dim day As Date = lfrom.AddDays(x)
                        Dim total As Decimal = 0
                        ' The day is a half-open range from midnight up to the next midnight, so
                        ' no payment falls into two columns.
                        sql = "select sum(fldsum) as total from tblinvoicepayment where flddatetime >= '" & Format(day, "yyyy-MM-dd 00:00:00") & "' and flddatetime < '" & Format(day.AddDays(1), "yyyy-MM-dd 00:00:00") & "' and fldmethod = " & pm.GetID & " and fldinvoiceid in (select fldinvoiceid from tblinvoice where fldsource = " & i & ");"
                        rs.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                        ' SUM over no rows gives one row holding NULL, so total stays 0 for days
                        ' without payments.
                        If Not rs.EOF Then
                            If Not IsDBNull(rs.Fields("total").Value) Then
                                total = rs.Fields("total").Value
                            End If
                        End If
                        rs.Close()
                        vs(vs.Rows.Count - 1, x + 2) = cm.GetCurformat(total, "€ ", "-")
                    Next
                Next
            Next

            ' Leaves one empty row between the source blocks and the totals block.
            vs.Rows.Count += 1
            For Each pm In pays
                vs.Rows.Count += 1
                vs(vs.Rows.Count - 1, 0) = "Totalen"
                vs(vs.Rows.Count - 1, 1) = pm.GetDescription
                For x = 0 To days
                    Dim day As Date = lfrom.AddDays(x)
                    Dim total As Decimal = 0
                    ' Has no source filter, so this counts payments on invoices of every fldsource
                    ' value, not only the four listed.
                    sql = "select sum(fldsum) as total from tblinvoicepayment where flddatetime >= '" & Format(day, "yyyy-MM-dd 00:00:00") & "' and flddatetime < '" & Format(day.AddDays(1), "yyyy-MM-dd 00:00:00") & "' and fldmethod = " & pm.GetID & " ;"
                    rs.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not rs.EOF Then
                        If Not IsDBNull(rs.Fields("total").Value) Then
                            total = rs.Fields("total").Value
                        End If
                    End If
                    rs.Close()
                    vs(vs.Rows.Count - 1, x + 2) = cm.GetCurformat(total, "€ ", "-")
                Next
            Next
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs even after an error, so vs is never left with redrawing switched off.
            vs.Redraw = True
        End Try

    End Sub

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Dim from As Date = Now.Date
        Dim till As Date = Now.Date
        Call cm.Selectdates(from, till)

        Dim dbconn = mysql.open("", "", "", "", True)
        Try
            ' Resets vs to the header row and label columns, because getData only appends to the
            ' current layout.
            vs.Rows.Count = 1
            vs.Cols.Count = 2
            getData(dbconn, from, till)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(dbconn)
        End Try

    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim exp As New JalveRix.clPrintPreview
        exp.PrintFlex(vs, JalveRix.clGlobal.Mainform, 0, False, Me.Text, False)
    End Sub

    Private Sub btExport_Click(sender As Object, e As EventArgs) Handles btExport.Click
        Dim exp As New JalveRix.clPrintPreview
        exp.PrintFlex(vs, JalveRix.clGlobal.Mainform, 0, False, Me.Text, True)
    End Sub

    Private Sub btpreview_Click(sender As Object, e As EventArgs) Handles btpreview.Click
        Dim exp As New JalveRix.clPrintPreview
        exp.PrintFlex(vs, JalveRix.clGlobal.Mainform, 0, True, Me.Text, False)
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Me.Close()
    End Sub
End Class
