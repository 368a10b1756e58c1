' Manages the invoice form's detail grid, from product lookup and line amounts to the two invoice
' totals. Editing the article code (column 2) looks the product up in tblproducts, and editing the
' description (column 3) matches it against the ComboBox1 items. Either way the row is filled, and
' calcTotal rebuilds both total labels. Editing columns 4 to 6 recomputes the line amount in
' column 7 and then calls calcTotal. The handlers share form state: blnFixed turns all edit
' handling off, blnloading holds back column sizing until Load ends, and mem carries a cell's text
' from BeforeEdit to AfterEdit.
Imports JalveRix

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the form's starting size at 1100 by 650 pixels when nothing else sets a size.
    ''' </summary>
    Protected Overrides ReadOnly Property DefaultSize() As System.Drawing.Size
        Get
            Return New System.Drawing.Size(1100, 650)
        End Get
    End Property

#Region "Translate"
    ''' <summary>
    ''' Runs only when clGlobal._ML is set; each caption or tooltip is fetched from clGlobal._TL by
    ''' a fixed number, so the number-to-control pairs must stay in step with that table.
    ''' </summary>
    Private Sub Translate()
        Try
            If clGlobal._ML Then
                Me.Text = clGlobal._TL(1023)
                mnbtNew.ToolTipText = clGlobal._TL(1024)
                mnbtOpen.ToolTipText = clGlobal._TL(1025)
                mnbtSave.ToolTipText = clGlobal._TL(1026)
                mnBTPreview.ToolTipText = clGlobal._TL(1028)
                btPrintEnveloppe.ToolTipText = clGlobal._TL(1030)
                mnbtFirst.ToolTipText = clGlobal._TL(1031)
                mnbtPrevious.ToolTipText = clGlobal._TL(1032)
                mnbtNext.ToolTipText = clGlobal._TL(1033)
                mnbtLast.ToolTipText = clGlobal._TL(1034)
                mnbtAdd.ToolTipText = clGlobal._TL(1035)
                mnbtComment.ToolTipText = clGlobal._TL(1036)
                cmdDeleteLine.ToolTipText = clGlobal._TL(1037)
                mnbtShowCustomer.ToolTipText = clGlobal._TL(1038)
                ToolStripButton1.Text = clGlobal._TL(1039)
                mnbtDocument.ToolTipText = clGlobal._TL(1040)
                btBegeleidendschrijven.ToolTipText = clGlobal._TL(1041)
                btBetalingsherinnering.ToolTipText = clGlobal._TL(1042)
                btViewDocument.ToolTipText = clGlobal._TL(1043)
                mnbtCopyMultiple.ToolTipText = clGlobal._TL(1044)
                mnbtCredit.ToolTipText = clGlobal._TL(1045)
                btPayment.ToolTipText = clGlobal._TL(1046)

                TeveelBetaalKlantenrekeningToolStripMenuItem.Text = clGlobal._TL(1047)


                Label2.Text = clGlobal._TL(1048)
                Label3.Text = clGlobal._TL(1049)
                Label4.Text = clGlobal._TL(1050)

                Label10.Text = clGlobal._TL(1051)
                Label6.Text = clGlobal._TL(1052)
                Label7.Text = clGlobal._TL(1053)
                Label8.Text = clGlobal._TL(1054)
                Label9.Text = clGlobal._TL(1055)

                vsPay.Cols("date").Caption = clGlobal._TL(1056)
                vsPay.Cols("amount").Caption = clGlobal._TL(1057)
                vsPay.Cols("method").Caption = clGlobal._TL(1058)
                btPay.Text = clGlobal._TL(1059)
                btWarranty.Text = clGlobal._TL(1060)
                btMail.ToolTipText = clGlobal._TL(2527)
                chkContractant.Text = clGlobal._TL(3211)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Dispatches on the edited column: 4 to 6 recompute the line, 2 looks up an article code, 3
    ''' handles the description.
    ''' </summary>
    Private Sub vsDetail_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsdetail.AfterEdit
        Try
            ' While blnFixed is True nothing below runs, so blnchanged is not set either.
            If blnFixed = False Then
                If e.Col = 4 Or e.Col = 5 Or e.Col = 6 Then
                    ' The line amount is the late-bound product of columns 4, 5 and 6, e.g. 2 × 3
                    ' × 10 = 60 stored in column 7.
                    Dim line As Double = CDbl(DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 4) * DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 5) * DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 6))
                    DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).SetData(e.Row, 7, line)
                    calcTotal()
                Else
                    ' A database connection is opened for each article-code edit and closed
                    ' straight after the lookup.
                    If e.Col = 2 Then
                        'enter product article detail product lookup
                        Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                        ExistProduct(dbconn, DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, e.Col), e.Row)
                        mysql.Close(dbconn)
                    ElseIf e.Col = 3 Then
                        'description
                        Dim productid As Long = CLng(vsdetail(e.Row, "productid"))
                        ' Product id 0 marks a row with no product bound to it, so the typed
                        ' description is matched against the product list.
                        If productid = 0 Then
                            Dim detailid As String = vsdetail.GetDataDisplay(e.Row, e.Col)
                            If detailid.Length > 0 Then
                                Dim idx As Integer = ComboBox1.FindStringExact(detailid)
                                ' No exact match, so the row becomes a free line: id ST2(165),
                                ' article ".", columns 4 and 5 at 1, price and amount 0, and rate
                                ' TVA(5) or TVA(1) when chkContractant is checked; calcTotal is
                                ' not called on this path.
                                If idx = -1 Then 'nieuwe artikel
                                    vsdetail.SetData(e.Row, 1, ST2(165))
                                    vsdetail.SetData(e.Row, 2, ".")
                                    vsdetail.SetData(e.Row, 4, "1")
                                    vsdetail.SetData(e.Row, 5, "1")
                                    vsdetail.SetData(e.Row, 6, "0")
                                    vsdetail.SetData(e.Row, 7, "0")
                                    If chkContractant.Checked = False Then
                                        vsdetail.SetData(e.Row, 8, TVA(5))
                                    Else
                                        vsdetail.SetData(e.Row, 8, TVA(1))
                                    End If
                                Else
                                    ' ComboBox1's items are clsLibrary.clProduct objects, so a
                                    ' match fills the row from the product itself.
                                    Dim prod As clsLibrary.clProduct = DirectCast(ComboBox1.Items(idx), clsLibrary.clProduct)
                                    vsdetail.SetData(e.Row, 1, prod.getID)
                                    vsdetail.SetData(e.Row, 2, prod.getArticle)
                                    vsdetail.SetData(e.Row, 4, "1")
                                    vsdetail.SetData(e.Row, 5, "1")
                                    ' Columns 6 and 7 get the same value because columns 4 and 5
                                    ' are both set to 1, so the line amount equals the unit price.
                                    vsdetail.SetData(e.Row, 6, CM.ViewPrice(prod.GetDefaultPrice, prod.getTVA))
                                    vsdetail.SetData(e.Row, 7, CM.ViewPrice(prod.GetDefaultPrice, prod.getTVA))
                                    If chkContractant.Checked = False Then

                                        vsdetail.SetData(e.Row, 8, TVA(CInt(prod.getTVA)))

                                    Else
                                        vsdetail.SetData(e.Row, 8, TVA(1))
                                    End If
                                    calcTotal()
                                End If
                            End If
                        Else
                            'productid exist, use mem.
                            vsdetail.SetUserData(e.Row, e.Col, mem)
                        End If
                    End If
                End If
                ' Set after any edit while not fixed, including edits to columns this handler does
                ' not process.
                blnchanged = True
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the cell's display text before editing; AfterEdit stores it as user data on a
    ''' description cell of a row already bound to a product.
    ''' </summary>
    Private Sub vsDetail_BeforeEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsdetail.BeforeEdit
        mem = vsdetail.GetDataDisplay(e.Row, e.Col)
    End Sub

    Private Sub vsDetail_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsdetail.Resize
        Try
            ' Sizing waits until Load has finished; Load then calls resizeDetail itself.
            If blnloading Then Exit Sub
            resizeDetail()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Splits the grid's scrollable width over columns 2 to 8 as 14, 47, 6, 8, 10, 10 and 5
    ''' percent, which add up to 100; with a width of 1000, column 3 gets 470 and column 8 gets 50.
    ''' </summary>
    Private Sub resizeDetail()
        Try
            Dim rec As Rectangle = vsdetail.ScrollableRectangle
            Dim total As Integer = rec.Width
            vsdetail.Cols(2).Width = total * 14 / 100
            vsdetail.Cols(3).Width = total * 47 / 100
            vsdetail.Cols(4).Width = total * 6 / 100
            vsdetail.Cols(5).Width = total * 8 / 100
            vsdetail.Cols(6).Width = total * 10 / 100
            vsdetail.Cols(7).Width = total * 10 / 100
            vsdetail.Cols(8).Width = total * 5 / 100
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Fills row lrow from the first non-deleted product whose article number equals lArticles, or
    ''' clears the row when none is found.
    ''' </summary>
    Private Sub ExistProduct(ByVal dbconn As ADODB.Connection, ByVal lArticles As String, Optional ByVal lrow As Integer = 0)
        Dim sql As String
        Try
            sql = " SELECT * from tblproducts where flddeleted = 0 and fldarticlenr = ?;"
            Dim cmd As New ADODB.Command
            cmd.ActiveConnection = dbconn
            cmd.CommandText = sql
            ' The size passed is at least 1 so an empty article code still gives a non-zero
            ' parameter length.
            cmd.Parameters.Append(cmd.CreateParameter("article", ADODB.DataTypeEnum.adVarChar, ADODB.ParameterDirectionEnum.adParamInput, Math.Max(1, lArticles.Length), lArticles))
            Dim rs As New ADODB.Recordset
            rs.Open(cmd, , ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                With Me.vsdetail
                    .SetData(lrow, 1, rs.Fields("fldproductid").Value)
                    .SetData(lrow, 3, rs.Fields("flddescription").Value)
                    .SetData(lrow, 4, "1")
                    .SetData(lrow, 5, "1")
                    ' As in the description path, unit price and line amount start equal because
                    ' columns 4 and 5 are set to 1.
                    .SetData(lrow, 6, CM.ViewPrice(rs.Fields("flddefaultprice").Value, rs.Fields("fldtva").Value))
                    .SetData(lrow, 7, CM.ViewPrice(rs.Fields("flddefaultprice").Value, rs.Fields("fldtva").Value))
                    If chkContractant.Checked = False Then
                        .SetData(lrow, 8, TVA(CInt(rs.Fields("fldtva").Value)))
                    Else
                        .SetData(lrow, 8, TVA(1))
                    End If
                    calcTotal()
                End With
            Else
                ' No match: the product id is reset to "0" and the description, quantities, price,
                ' amount and rate are cleared, so a later description edit is treated as a free
                ' line.
                With Me.vsdetail
                    .SetData(lrow, 1, "0")
                    .SetData(lrow, 3, "")
                    .SetData(lrow, 4, Nothing)
                    .SetData(lrow, 5, Nothing)
                    .SetData(lrow, 6, Nothing)
                    .SetData(lrow, 7, Nothing)
                    .SetData(lrow, 8, Nothing)
                End With
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Sums column 7 into per-rate buckets, derives the other side of each bucket, and writes both
    ''' grand totals to the labels.
    ''' </summary>
    Private Sub calcTotal()
        Dim tvaexcl As Double() = {0, 0, 0, 0, 0, 0}
        Dim tvaincl As Double() = {0, 0, 0, 0, 0, 0}

        Dim tvanr As Double
        Dim price As Double
        Dim row As Integer = 0
        Try
            ' Starts at row 1 to skip the grid's header row 0.
            For row = 1 To vsdetail.Rows.Count - 1
                ' Column 8 holds the rate value; CM.getTVAID maps it to a bucket index, so two
                ' rows with the same rate add into one bucket.
                tvanr = vsdetail(row, 8)
                price = vsdetail(row, 7)
                ' ST1(4) decides whether column 7 amounts are summed as exclusive or inclusive
                ' amounts.
                If ST1(4) Then
                    tvaexcl(CM.getTVAID(tvanr)) += price
                Else
                    tvaincl(CM.getTVAID(tvanr)) += price
                End If
            Next
            ' Each bucket from 1 to 5 gets its other amount from its own rate TVA(tvaIndex), so
            ' rounding happens per rate rather than on the grand total.
            For tvaIndex As Integer = 1 To 5
                If ST1(4) Then
                    tvaincl(tvaIndex) = CM.CalcInclTVA(tvaexcl(tvaIndex), TVA(tvaIndex))
                Else
                    tvaexcl(tvaIndex) = CM.CalcExclTVA(tvaincl(tvaIndex), TVA(tvaIndex))
                End If
            Next


            ' Only buckets 1 to 5 are added into the labels.
            lbltotalincl.Text = CM.GetCurformat(tvaincl(1) + tvaincl(2) + tvaincl(3) + tvaincl(4) + tvaincl(5), "", "")
            lbltotalexcl.Text = CM.GetCurformat(tvaexcl(1) + tvaexcl(2) + tvaexcl(3) + tvaexcl(4) + tvaexcl(5), "", "")
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub



    ''' <summary>
    ''' Passes the current window state to CM.MergeToolbar each time the client area changes size.
    ''' </summary>
    Private Sub frmInvoice_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmInvoice_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Takes this form's toolbar back out of the main window's toolbar before the form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Captions and the rate list are set before LoadProducts runs, and resizeDetail is called here
    ''' because the Resize handler does nothing while blnloading is set.
    ''' </summary>
    Private Sub frmInvoice_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            If VIRTUAL Then
                mnBTPreview.Visible = False
                btPrintEnveloppe.Visible = False
            End If
            Translate()
            With Me.vsdetail
                .Cols(2).Caption = InvoiceTemplate(6)
                .Cols(3).Caption = InvoiceTemplate(7)
                .Cols(4).Caption = "N."
                .Cols(5).Caption = InvoiceTemplate(8)
                .Cols(6).Caption = InvoiceTemplate(9)
                .Cols(7).Caption = InvoiceTemplate(10)
                .Cols(8).Caption = InvoiceTemplate(11)
                ' The rate column gets a pipe-separated drop-down of the five ST2 entries 45 to
                ' 49.
                .Cols(8).ComboList = ST2(45) & "|" & ST2(46) & "|" & ST2(47) & "|" & ST2(48) & "|" & ST2(49)
                .Cols("nights").Visible = ST1(2)
                Dim dbconn As ADODB.Connection = mysql.open("", "", "", "", True)
                LoadProducts(dbconn)
                mysql.Close(dbconn)
            End With
            resizeDetail()
            ToolStripButton1.Visible = ST1(2)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        ' Cleared outside the Try, so resizing starts to work even if loading failed.
        blnloading = False
    End Sub

    ''' <summary>
    ''' Editing is allowed only in columns 2, 3, 4, 5, 6 and 8; column 7 is computed in AfterEdit,
    ''' and column 1 is filled by code.
    ''' </summary>
    Private Sub vsDetail_SelChange(ByVal sender As Object, ByVal e As System.EventArgs) Handles vsdetail.SelChange
        Try
            If blnFixed = False Then
                Try
                    If DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 2 Or DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 3 Or DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 4 Or DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 5 Or DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 6 Or DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).Col = 8 Then
                        DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).AllowEditing = True
                    Else
                        DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).AllowEditing = False
                    End If
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' An empty description cell is edited with ComboBox1 so a product can be picked; a cell that
    ''' already has text gets no editor change here.
    ''' </summary>
    Private Sub vsDetail_StartEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vsdetail.StartEdit
        Try
            If blnFixed = False Then
                If e.Col = 3 Then
                    If DirectCast(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetDataDisplay(e.Row, e.Col).Length = 0 Then 'first time
                        vsdetail.Editor = ComboBox1
                    End If
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
End Class
