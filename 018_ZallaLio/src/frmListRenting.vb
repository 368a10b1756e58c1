' Shows, for each day in a chosen period, how many units of each product with a positive
' fldqtyextra are reserved, and applies the warning style where a count exceeds that quantity.
' Loading translates the captions, hides preview when VIRTUAL is set, then builds the grid in
' Loadview. The period button asks for new dates and rebuilds the grid. Print and preview pass the
' grid to clPrintPreview. The toolbar is merged according to window state on resize, and the merge
' is reverted from the main form's toolbar when the form closes.
Imports JalveRix
Imports JalveRix.clsLibrary
Imports JalveRix.clGlobal
Imports JalveRix.clCommon
Imports C1.Win.C1FlexGrid
Public Class frmListRenting
    Private mysql As New clMySQL
    ''' <summary>
    ''' _From and _Till are both inclusive bounds of the day rows and start as today and one month
    ''' later.
    ''' </summary>
    Private _From As Date = Now.Date
    Private _Till As Date = Now.Date.AddMonths(1)
    Private cm As New JalveRix.clCommon
    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(758)
                btPeriode.ToolTipText = _TL(759)
                btPrint.ToolTipText = _TL(760)
                btPreview.ToolTipText = _TL(761)
                ToolStripLabel1.Text = _TL(762)


            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString) 'Errorhandler
        End Try
    End Sub

    Private Sub frmListRenting_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListRenting_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmListRenting_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        translate()
        If VIRTUAL Then btPreview.Visible = False
        Loadview()
    End Sub
    Private Sub Loadview()
        Dim sql As String = ""
        Try
            Dim day As Date
            vs.Redraw = False

            txtPeriod.Text = _From & " <-> " & _Till

            Dim con As ADODB.Connection = mysql.open()
            day = _From
            Dim rs As New ADODB.Recordset
            'VULLEN Kolommen
            sql = " select fldproductid,flddescription,fldqtyextra from tblproducts where flddeleted = 0 and fldqtyextra  > 0 ORDER BY flddescription;"
            rs.Open(sql, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Column 0 holds the dates, so each product gets one column starting at 1.
            vs.Cols.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            While rs.EOF = False
                ' The header shows the description above the extra quantity in parentheses, for
                ' example a line break then "(4)".
                vs.Item(0, i) = rs.Fields("flddescription").Value & vbLf & "(" & rs.Fields("fldqtyextra").Value & ")"
                ' The day loop reads the product id and its limit back from this lstItem.
                vs.Cols(i).UserData = New lstItem(rs.Fields("fldproductid").Value, rs.Fields("flddescription").Value, rs.Fields("fldqtyextra").Value)
                vs.Cols(i).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols(i).TextAlignFixed = TextAlignEnum.CenterCenter
                i += 1
                rs.MoveNext()
            End While
            rs.Close()

            ' One header row plus one row per day, both ends included, so 1 to 3 March gives a
            ' DateDiff of 2 and 4 rows.
            vs.Rows.Count = DateDiff(DateInterval.Day, _From, _Till) + 2
            Dim r As Integer = 1
            For i = 0 To DateDiff(DateInterval.Day, _From, _Till)
                day = _From.AddDays(i)
                vs.Item(r, 0) = day
                For c As Integer = 1 To vs.Cols.Count - 1

                    If Not IsNothing(vs.Cols(c).UserData) Then
                        Dim info As lstItem = vs.Cols(c).UserData
                        Dim pr As Integer = info.GetID
                        sql = "select sum(fldqty)as qty from tblreservationitems LEFT JOIN tblreservation on tblreservationitems.fldreservationid = tblreservation.fldreservationid "
                        ' A reservation counts on a day if it began on or before that day and its
                        ' end date plus the product's fldbetweenrent days is after it. With an end
                        ' on the 10th and fldbetweenrent 2, it counts through the 11th.
                        sql &= "where fldbegindate <= '" & Format(day, "yyyy-MM-dd") & "' and date_add(fldenddate,interval (select fldbetweenrent from tblproducts where tblproducts.fldproductid = tblreservationitems.fldproductid) day) > '" & Format(day, "yyyy-MM-dd") & "' and tblreservationitems.fldproductid = " & pr & ";"
                        Dim rs2 As New ADODB.Recordset
                        rs2.Open(sql, con, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)

                        ' SUM gives NULL when no reservation matches, so the cell shows 0.
                        If Not IsDBNull(rs2.Fields("qty").Value) Then
                            vs.Item(r, c) = rs2.Fields("qty").Value
                            ' The cell gets the warning style only when the reserved sum is
                            ' greater than the stored extra quantity.
                            If rs2.Fields("qty").Value > CInt(info.GetInfo) Then vs.SetCellStyle(r, c, "warning")
                        Else
                            vs.Item(r, c) = "0"
                        End If
                        rs2.Close()
                    End If

                Next
                r += 1
            Next

            mysql.Close(con)

        Catch ex As Exception
            ' The last query is passed along, so the handler sees which statement failed.
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql) 'Errorhandler
        Finally
            ' This runs even after an error, so the grid is sized and redraw is turned back on.
            vs.AutoSizeRows()
            vs.AutoSizeCols()
            vs.Redraw = True
        End Try
    End Sub

    Public Sub New()
        'InitializeComponent = aanmaken van object.
        InitializeComponent()
        ' The style is created here, before the first Loadview can apply it to cells.
        Dim style As CellStyle = vs.Styles.Add("Warning")
        style.BackColor = Color.Red
    End Sub

    Private Sub btPeriode_Click(sender As Object, e As EventArgs) Handles btPeriode.Click
        ' The grid is rebuilt only when Selectdates returns True.
        If cm.Selectdates(_From, _Till) Then Loadview()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        ' False prints directly, while the preview button passes True. The title joins the form
        ' caption and the period text.
        p.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text & " ==> " & txtPeriod.Text)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim p As New clPrintPreview
        p.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text & " ==> " & txtPeriod.Text)
    End Sub
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
