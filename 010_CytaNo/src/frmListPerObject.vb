' A year-based report form that lists revenue per object in the grid vs and lets it be printed,
' previewed or exported to Excel. The year is read from txtYear, not from the combo box. Load and
' the select-year button set txtYear before loading, so that the list is built for that year. The
' form's toolbar is merged into the main form's toolbar when its size changes, and that merge is
' reverted when the form closes.
Imports JalveRix
Imports JalveRix.clGlobal

Public Class frmListPerObject
    Dim cm As New clCommon

    Private Sub Translate()
        If _ML Then
            btPrint.ToolTipText = _TL(3214)
            btPreview.ToolTipText = _TL(3215)
            btExport.ToolTipText = _TL(3216)
            ToolStripLabel1.Text = _TL(3217)
            ToolStripLabel2.Text = _TL(3218)
        End If
    End Sub
    Private Sub frmListPerObject_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        Call cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListPerObject_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This undoes the toolbar merge done in the ClientSizeChanged handler, so the main toolbar
        ' does not keep this form's buttons after it closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListPerObject_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then btPreview.Visible = False
        Dim current As Integer = Now.Year
        Dim i As Integer
        Translate()
        ' The combo box holds Integer years from ten years ago up to MaxYear minus 1. For example,
        ' with a current year of 2024 and a MaxYear of 2030, it holds 2014 to 2029.
        For i = current - 10 To MaxYear - 1
            cbyear.Items.Add(i)
            If i = current Then
                ' txtYear must be set before SelectedIndex changes, because that change raises
                ' SelectedIndexChanged, which calls LoadList and reads txtYear. If the current
                ' year is outside the range, nothing is selected and no list is loaded.
                txtYear.Text = i.ToString
                cbyear.SelectedIndex = cbyear.Items.Count - 1
            End If
        Next
    End Sub

    Private Sub LoadList()
        Dim db As New clMySQL
        Dim sql As String = ""
        Dim myconn As ADODB.Connection = db.open("", "", "", "", True)
        Try
            vs.Redraw = False
            Dim iyear As Integer = CInt(txtYear.Text)

            ' Clears everything in the grid, row 0 included, before it is rebuilt. Column 0 holds
            ' the object names, and column 1 holds the totals, with the year as its header.
            vs.Clear(C1.Win.C1FlexGrid.ClearFlags.All, 0, 0, vs.Rows.Count - 1, vs.Cols.Count - 1)
            vs.Cols.Count = 2
            vs.Cols(0).DataType = GetType(String)
            vs.Cols(1).DataType = GetType(Double)
            vs.Cols(1).Format = "N2"
            vs(0, 0) = IIf(_ML, _TL(3213), "object")
            vs(0, 1) = iyear
            Dim firstdate As Date = DateSerial(iyear, 1, 1)
            Dim lastdate As Date = DateSerial(iyear, 12, 31)

            sql = "select tblreservationobjects.fldobjectid ,(select fldobjectname from tblobjects where tblobjects.fldobjectid = tblreservationobjects.fldobjectid) as objectname,"
            ' Each reservation's invoice total (the sum of nights times quantity times price) is
            ' split evenly over the objects in that reservation. For example, 300 for two objects
            ' gives 150 to each. Those shares are then summed per object and rounded to 2
            ' decimals.
            sql &= "round(sum(((select sum(fldnights*fldqty*fldprice) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservationobjects.fldreservationid) /"
            sql &= "(select count(fldobjectid) from tblreservationobjects where tblreservationobjects.fldreservationid = tblreservation.fldreservationid ))),2) as total"
            sql &= " from tblobjects LEFT JOIN tblreservationobjects ON tblobjects.fldobjectid = tblreservationobjects.fldobjectid left join tblreservation on tblreservationobjects.fldreservationid = tblreservation.fldreservationid"
            ' Only reservations that begin within the chosen calendar year, are not deleted and
            ' have a nonzero customer are counted.
            sql &= " where tblreservation.fldbegindate >= '" & Format(firstdate, "yyyy-MM-dd") & "' and tblreservation.fldbegindate <= '" & Format(lastdate, "yyyy-MM-dd") & "' and tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 group by tblreservationobjects.fldobjectid"
            sql = sql & " order by tblobjects.fldsort,tblobjects.fldobjectid;"

            Dim rs As New ADODB.Recordset
            rs.Open(sql, myconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 is the header, so the data rows start at index 1.
            vs.Rows.Count = rs.RecordCount + 1
            Dim index As Integer = 0
            Do While Not rs.EOF
                index += 1
                vs(index, 0) = rs.Fields("objectname").Value

                If Not IsDBNull(rs.Fields("total").Value) Then
                    vs(index, 1) = rs.Fields("total").Value
                Else
                    ' A reservation with no invoice rows gives a null total, which is shown as 0.
                    vs(index, 1) = 0
                End If
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            db.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
            Exit Sub
        Finally
            ' This runs even after the Exit Sub in the error path, so the connection is closed and
            ' grid redraw is turned back on.
            db.Close(myconn)
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub cbyear_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles cbyear.SelectedIndexChanged
        LoadList()
    End Sub
    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview
        ' Print and preview differ only in the boolean argument. In both, the title is the form
        ' caption followed by the year in the combo box.
        Call pp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, False, Text & "  (" & cbyear.Text & ")", False)
    End Sub
    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview
        Call pp.PrintFlex(vs, Mainform, C1.Win.C1FlexGrid.PrintGridFlags.ActualSize, True, Text & "  (" & cbyear.Text & ")", False)
    End Sub
    Private Sub btExport_Click(sender As System.Object, e As System.EventArgs) Handles btExport.Click
        cm.SaveExcel(vs, Text, "Sheet1")
    End Sub
    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Close()
    End Sub

    Private Sub btSelectYear_Click(sender As System.Object, e As System.EventArgs) Handles btSelectYear.Click
        Dim str As String = cm.SelectFromList(cbyear)?.ToString
        ' A Nothing result from the list selection leaves the year and the grid unchanged.
        If Not IsNothing(str) Then
            txtYear.Text = str
            cbyear.SelectedItem = str
            LoadList()
        End If
    End Sub

End Class
