' Shows a report of guarantee transactions for a chosen date range, followed by a net balance per
' product of every guarantee not yet validated. Load styles the total rows and calls LoadOverview.
' LoadOverview reads two queries and merges consecutive matching records into single rows through
' addline, then lets vs add subtotal rows. The search button changes the shared dtfrom/dtTill
' range and reloads. Print, preview and export pass vs as it is currently filled.
Imports C1.Win.C1FlexGrid
Imports JalveRix
Imports JalveRix.clGlobal
Public Class frmWarrantyOverview
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Both bounds start at today, so the first load covers only the current day.
    ''' </summary>
    Dim dtfrom As Date = Now.Date
    Dim dtTill As Date = Now.Date
    Dim cm As New clCommon
    ''' <summary>
    ''' Captions change only when _ML is set; otherwise the designer texts stay. A failure here is
    ''' reported without stopping the form.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(1851)
                Me.btSearch.ToolTipText = _TL(1852)
                Me.btPrint.ToolTipText = _TL(1853)
                Me.btPreview.ToolTipText = _TL(1854)
                Me.btExport.ToolTipText = _TL(1855)
                Me.ToolStripLabel1.Text = _TL(1856)
                Me.vs.Cols("method").Caption = _TL(1857)
                Me.vs.Cols("transaction").Caption = _TL(1858)
                Me.vs.Cols("description").Caption = _TL(1859)
                Me.vs.Cols("qty").Caption = _TL(1860)
                Me.vs.Cols("sub").Caption = _TL(1861)


            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
    Private Sub frmWarrantyOverview_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmWarrantyOverview_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Undoes the toolbar merge done on resize, so the main toolstrip does not keep this form's
        ' buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmWarrantyOverview_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If VIRTUAL Then
            btPreview.Visible = False
        End If
        Translate()
        With vs.Styles(CellStyleEnum.GrandTotal)
            .BackColor = Color.Black
            .ForeColor = Color.White
            .Font = New Font(vs.Font, FontStyle.Bold)
        End With
        With vs.Styles(CellStyleEnum.Subtotal0)
            .BackColor = Color.DarkBlue
            .ForeColor = Color.White
        End With
        With vs.Styles(CellStyleEnum.Subtotal1)
            .BackColor = Color.DarkRed
            .ForeColor = Color.White
        End With

        ' Called after the styles are set, so the subtotal rows created during the load use these
        ' colours.
        LoadOverview()

    End Sub
    Private Sub LoadOverview()
        Dim mysqlconn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            Dim cMethod As String
            Dim cBalance As Double
            Dim cSub As Double
            Dim cqty As Long
            Dim cIn As Boolean
            Dim cdescription As String
            Dim sql As String

            ' One date is shown when the range is a single day; otherwise both ends are shown.
            If dtfrom = dtTill Then
                txtPeriod.Text = dtfrom
            Else
                txtPeriod.Text = dtfrom & " <-> " & dtTill
            End If

            ' Redraw stays off until the Finally block. Old subtotals are cleared and only the
            ' first row is kept, so addline always appends below it.
            vs.Redraw = False
            vs.Subtotal(AggregateEnum.Clear)
            vs.Rows.Count = 1

            ' The upper bound is the day after dtTill with "<", so all of dtTill is included. The
            ' sort by pay id, product, then quantity descending keeps each run of method, product
            ' and sign together, which the merge loop below depends on.
            sql = "select fldproductid,(select flddescription from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid) as flddescription," &
            "(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblguarantees.fldpayid) as method," &
            "tblguarantees.fldqty,tblguarantees.fldprice,tblguarantees.fldqty*tblguarantees.fldprice as sub " &
            "from tblguarantees " &
            "where flddatetime >= '" & Format(dtfrom, "yyyy-MM-dd") & _
            "' AND flddatetime < '" & Format(dtTill.AddDays(1), "yyyy-MM-dd") & _
            "' order by fldpayid,fldproductid,fldqty desc;"


            mysqlconn = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            rs.Open(sql, mysqlconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            cMethod = 0
            cBalance = 0
            cSub = 0
            cqty = 0
            cIn = False
            cdescription = ""

            ' The first record seeds the accumulators. cqty holds the product id, not a quantity.
            If Not rs.EOF Then
                cMethod = rs.Fields("method").Value
                ' Only a positive quantity counts as incoming; zero and negative quantities are
                ' grouped as outgoing.
                If rs.Fields("fldqty").Value > 0 Then
                    cIn = True
                End If

                cBalance += rs.Fields("fldqty").Value
                cSub += rs.Fields("sub").Value
                If Not IsDBNull(rs.Fields("flddescription").Value) Then
                    cdescription = rs.Fields("flddescription").Value
                Else
                    cdescription = "?"
                End If
                cqty = rs.Fields("fldproductid").Value
                rs.MoveNext()

                Do While Not rs.EOF

                    Dim cIn1 As Boolean = False
                    If rs.Fields("fldQTY").Value > 0 Then cIn1 = True

                    ' A record joins the current group only when method, product and sign all
                    ' match; otherwise the group is written and restarted. Example: cash/P1/+2,
                    ' cash/P1/+1, cash/P1/-1 gives one IN row with qty 3 and one UIT row with qty
                    ' -1.
                    If rs.Fields("method").Value = cMethod And _
                    cqty = rs.Fields("fldproductid").Value And cIn1 = cIn Then
                        cBalance += rs.Fields("fldqty").Value
                        cSub += rs.Fields("sub").Value
                    Else
                        addline(cMethod, cBalance, cdescription, cSub)
                        If rs.Fields("fldqty").Value > 0 Then
                            cIn = True
                        Else
                            cIn = False
                        End If
                        cBalance = rs.Fields("fldqty").Value
                        cSub = rs.Fields("sub").Value
                        If Not IsDBNull(rs.Fields("flddescription").Value) Then
                            cdescription = rs.Fields("flddescription").Value
                        Else
                            cdescription = "?"
                        End If
                        cqty = rs.Fields("fldproductid").Value
                        cMethod = rs.Fields("method").Value
                    End If
                    rs.MoveNext()
                Loop
                ' The loop writes a group only when the key changes, so the last group is written
                ' here.
                addline(cMethod, cBalance, cdescription, cSub)
            End If
            rs.Close()

            ' Adds a grand total (level 0) and two levels grouped on columns 1 and 2, all summing
            ' column 5. "{0}" in the caption takes the grouped value.
            vs.Tree.Column = 1
            vs.Subtotal(AggregateEnum.Clear)

            vs.Subtotal(AggregateEnum.Sum, 0, -1, 5, IIf(_ML, _TL(1864), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 5, IIf(_ML, _TL(1865), "Totaal voor ") & "{0}")
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 5, IIf(_ML, _TL(1865), "Totaal voor ") & "{0}")

            ' This query has no date filter and covers every unvalidated guarantee. It is sorted
            ' by product only, because the rows are merged per product with positive and negative
            ' quantities netted together.
            sql = "select fldproductid,(select flddescription from tblproducts where tblproducts.fldproductid = tblguarantees.fldproductid) as flddescription," &
       "(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblguarantees.fldpayid) as method," &
       "tblguarantees.fldqty,tblguarantees.fldprice,tblguarantees.fldqty*tblguarantees.fldprice as sub " &
       "from tblguarantees " &
       "where fldvalidated = false order by fldproductid,fldqty desc;"


            rs = New ADODB.Recordset
            rs.Open(sql, mysqlconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            ' Every row in this section gets the same method text, so the rows form one block
            ' apart from the pay methods above.
            cMethod = IIf(_ML, _TL(1866), "Alle openstaande waarborgen")
            cBalance = 0
            cSub = 0
            cqty = 0
            cdescription = ""

            If Not rs.EOF Then
                cBalance += rs.Fields("fldqty").Value
                cSub += rs.Fields("sub").Value
                If Not IsDBNull(rs.Fields("flddescription").Value) Then
                    cdescription = rs.Fields("flddescription").Value
                Else
                    cdescription = "?"
                End If
                cqty = rs.Fields("fldproductid").Value
                rs.MoveNext()

                Do While Not rs.EOF

                    If cqty = rs.Fields("fldproductid").Value Then
                        cBalance += rs.Fields("fldqty").Value
                        cSub += rs.Fields("sub").Value
                    Else
                        ' lall = True makes addline label the row OPEN instead of deriving IN/UIT
                        ' from the sign.
                        addline(cMethod, cBalance, cdescription, cSub, True)
                        cBalance = rs.Fields("fldqty").Value
                        cSub = rs.Fields("sub").Value
                        If Not IsDBNull(rs.Fields("flddescription").Value) Then
                            cdescription = rs.Fields("flddescription").Value
                        Else
                            cdescription = "?"
                        End If
                        cqty = rs.Fields("fldproductid").Value
                    End If
                    rs.MoveNext()
                Loop
                addline(cMethod, cBalance, cdescription, cSub, True)
            End If
            rs.Close()
            ' The earlier subtotals are not cleared first. This pass adds a total grouped on
            ' column 2 with its own caption for the open guarantees appended after the first pass.
            vs.Subtotal(AggregateEnum.Sum, 2, 2, 5, IIf(_ML, _TL(1867), "Totaal waarborgen ") & "{0}")

            mysql.Close(mysqlconn)


        Catch ex As Exception
            ' Closes whatever is still open before reporting, so a failed query does not leave the
            ' connection open.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If mysqlconn IsNot Nothing AndAlso mysqlconn.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(mysqlconn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' Runs on success and on error alike, so vs is never left with redraw switched off.
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub
    ''' <summary>
    ''' Appends one row at the end of vs. Without lall, a qty above 0 shows IN, and 0 or below shows
    ''' UIT.
    ''' </summary>
    Private Sub addline(ByVal Method As String, ByVal qty As Double, ByVal description As String, ByVal cSub As Double, Optional ByVal lall As Boolean = False)
        Dim row As Integer

        vs.Rows.Count += 1
        row = vs.Rows.Count - 1

        vs.Item(row, "method") = Method
        If Not lall Then
            If qty > 0 Then
                vs.Item(row, "transaction") = IIf(_ML, _TL(1868), "IN")
            Else
                vs.Item(row, "transaction") = IIf(_ML, _TL(1869), "UIT")
            End If
        Else
            vs.Item(row, "transaction") = IIf(_ML, _TL(1870), "OPEN")
        End If
        vs.Item(row, "description") = description
        vs.Item(row, "qty") = qty
        vs.Item(row, "sub") = cSub


    End Sub

    Private Sub btSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSearch.Click
        ' Reloads only when cm.Selectdates returns True; otherwise the current rows and period
        ' stay.
        If cm.Selectdates(dtfrom, dtTill) Then LoadOverview()
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim ppreview As New clPrintPreview
        ' Print and preview differ only in the fourth argument. The title joins the form caption
        ' and the shown period.
        ppreview.PrintFlex(vs, Mainform, PrintGridFlags.None, False, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub

    Private Sub btPreview_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim ppreview As New clPrintPreview
        ppreview.PrintFlex(vs, Mainform, PrintGridFlags.None, True, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        cm.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
