' Builds a printable grid of breakfast counts per object and per day for a chosen date range and
' an optional set of sections. On load the captions are translated and the grid is filled for
' today only. The search and sections buttons change the shared fields dtfrom, dtTill and
' SelectedSections and then call LoadList again. LoadList is the only method that fills the grid,
' and it rebuilds it from scratch from those fields on every call. The print and preview buttons
' pass the finished grid to clPrintPreview.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Public Class frmListBreakfast
    Private mysql As New clMySQL
    ''' <summary>
    ''' An empty list means LoadList adds no section filter, so every non-deleted object is listed.
    ''' </summary>
    Private SelectedSections As New List(Of clsLibrary.lstItem)
    ''' <summary>
    ''' Both dates start at today, so the first load shows a single day block of four columns.
    ''' </summary>
    Private dtfrom As Date = Now.Date
    Private dtTill As Date = Now.Date
    Private loaded As Boolean = False
    Private cm As New clCommon
    ''' <summary>
    ''' Captions are replaced only when _ML is set; otherwise the designer texts stay.
    ''' </summary>
    Private Sub translate()
        Try
            If _ML Then
                Text = _TL(908)
                btSearch.ToolTipText = _TL(909)
                btSections.ToolTipText = _TL(910)
                btPrint.ToolTipText = _TL(911)
                btPreview.ToolTipText = _TL(912)
                ToolStripLabel1.Text = _TL(913)
                ToolStripLabel2.Text = _TL(914)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub frmListBreakfast_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmListBreakfast_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Takes ToolStrip1's items back out of the main toolbar so they do not stay there after
        ' this form closes.
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListCleaning_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL Then btPreview.Visible = False
        ' translate runs before LoadList, so the form's texts are set before the grid is filled
        ' with the default one-day range.
        translate()
        LoadList()
        txtPeriod.Text = dtfrom
        loaded = True
    End Sub
    Private Sub btSections_Click(sender As System.Object, e As System.EventArgs) Handles btSections.Click
        Try
            ' The chosen sections replace the previous selection entirely.
            SelectedSections = cm.GetSections
            Dim cnSearch As ADODB.Connection = mysql.open
            LoadList()
            mysql.Close(cnSearch)
            ' Builds a comma-separated list of section descriptions for display.
            Dim txt = ""
            For Each item As clsLibrary.lstItem In SelectedSections
                If txt.Length > 0 Then txt &= ","
                txt &= item.GetDescription
            Next
            txtSections.Text = txt

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub btSearch_Click(sender As System.Object, e As System.EventArgs) Handles btSearch.Click
        Try

            cm.Selectdates(dtfrom, dtTill)
            Dim cnSearch As ADODB.Connection = mysql.open
            LoadList()
            mysql.Close(cnSearch)
            ' Shows one date for a single day, or "from <-> till" for a range.
            If dtfrom = dtTill Then
                txtPeriod.Text = dtfrom
            Else
                txtPeriod.Text = dtfrom & " <-> " & dtTill
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Rebuilds the grid. Row 0 holds dates, row 1 holds sub-headers, and column 1 holds object
    ''' names. Each day gets four columns from column 2 on, and the last row holds totals. For a
    ''' three-day range that gives 2 + 3×4 = 14 columns.
    ''' </summary>
    Private Sub LoadList()
        ' Stops repainting while cells are filled; the Finally block turns it back on even after
        ' an error.
        vs.Redraw = False
        Dim cnSearch As ADODB.Connection = mysql.open
        Dim query As String = ""
        Try
            vs.Clear()

            'Fill header 1
            vs(0, 1) = IIf(_ML, _TL(917), "Objecten")
            vs.Cols(0).Width = 17
            vs.Rows(0).AllowMerging = True

            Dim d As Date = dtfrom

            vs.Rows.Count = 2
            vs.Cols.Count = 2

            ' The loop is inclusive: a range from the 1st to the 3rd runs i = 0..2. If dtTill is
            ' before dtfrom, DateDiff is negative and no day columns are added.
            For i As Integer = 0 To DateDiff(DateInterval.Day, dtfrom, dtTill)

                d = DateAdd(DateInterval.Day, i, dtfrom)
                vs.Cols.Count += 4
                vs(0, vs.Cols.Count - 4) = d
                vs(0, vs.Cols.Count - 3) = d
                vs(0, vs.Cols.Count - 2) = d
                vs(0, vs.Cols.Count - 1) = d
                vs(1, vs.Cols.Count - 4) = "V"
                vs(1, vs.Cols.Count - 3) = "K1"
                vs(1, vs.Cols.Count - 2) = "K2"
                vs(1, vs.Cols.Count - 1) = "P"
            Next

            Dim objRes As New ADODB.Recordset
            Dim sections As String = ""
            ' Joins the section IDs with OR and wraps them in AND (...); an empty selection leaves
            ' the filter out.
            For Each section As clsLibrary.lstItem In SelectedSections
                If sections.Length > 0 Then sections &= " OR "
                sections &= " tblobjectsections.fldsectionid = " & section.GetID
            Next
            If sections.Length > 0 Then sections = " AND (" & sections & ")"
            ' Section membership is matched only for the year of dtfrom, even when the range
            ' crosses into another year.
            Dim Year = dtfrom.Year
            query = "select tblobjects.fldobjectid,tblobjects.fldobjectname from tblobjects left join tblobjectsections on tblobjects.fldobjectid = tblobjectsections.fldobjectid and tblobjectsections.fldyear = " & Year & " where flddeleted = 0 " & sections & " order by fldsort,fldobjectname;"
            objRes.Open(query, cnSearch, 0, 1)

            ' Adds one row per object plus a final totals row; object rows start at row 2.
            vs.Rows.Count += objRes.RecordCount + 1
            vs(vs.Rows.Count - 1, 1) = IIf(_ML, _TL(906), "Totalen")

            Dim rw As Integer = 2
            Dim totV As Integer = 0
            Dim totK1 As Integer = 0
            Dim totK2 As Integer = 0

            Do While Not objRes.EOF
                Dim col As Integer = 2
                vs(rw, 1) = objRes.Fields("fldobjectname").Value
                For i As Integer = 0 To DateDiff(DateInterval.Day, dtfrom, dtTill)
                    d = DateAdd(DateInterval.Day, i, dtfrom)
                    ' Finds the reservations on this object that cover day d, where begin < d <=
                    ' end. A stay from the 1st to the 3rd therefore counts on the 2nd and the 3rd.
                    ' Deleted reservations and those with customer 0 are excluded.
                    query = "select fldbegindate,fldenddate,fldadults,fldchild1,fldchild2, (select count(fldobjectid) from tblreservationobjects where tblreservation.fldreservationid = tblreservationobjects.fldreservationid) as objects,fldbreakfast" & _
                    " from tblreservation LEFT JOIN tblreservationobjects ON tblreservation.fldreservationid  = tblreservationobjects.fldreservationid" & _
                    " where fldbegindate <'" & Format(d, "yyyy-MM-dd") & "' and fldenddate >='" & Format(d, "yyyy-MM-dd") & "' and tblreservationobjects.fldobjectid =" & objRes.Fields("fldobjectid").Value & " and tblreservation.flddeleted = 0 and tblreservation.fldcustomer <> 0 ORDER BY fldbegindate;"

                    Dim objResBooking As New ADODB.Recordset

                    objResBooking.Open(query, cnSearch, 0, 1)
                    ' Only the first matching reservation by begin date is used. When its
                    ' breakfast flag is 0, the object's cells for that day stay empty.
                    If Not objResBooking.EOF Then
                        If objResBooking.Fields("fldbreakfast").Value <> 0 Then
                            Dim V As Integer = objResBooking.Fields("fldadults").Value
                            Dim K1 As Integer = objResBooking.Fields("fldchild1").Value
                            Dim K2 As Integer = objResBooking.Fields("fldchild2").Value

                            vs(rw, col) = V
                            vs(rw, col + 1) = K1
                            vs(rw, col + 2) = K2
                            ' The fourth column holds the sum of adults and both child counts.
                            vs(rw, col + 3) = V + K1 + K2
                            totV += V
                            totK1 += K1
                            totK2 += K2
                        End If
                    End If
                    objResBooking.Close()
                    ' Val turns a still-empty totals cell into 0, so each day column adds up over
                    ' all object rows.
                    vs(vs.Rows.Count - 1, col) = Val(vs(vs.Rows.Count - 1, col)) + totV
                    vs(vs.Rows.Count - 1, col + 1) = Val(vs(vs.Rows.Count - 1, col + 1)) + totK1
                    vs(vs.Rows.Count - 1, col + 2) = Val(vs(vs.Rows.Count - 1, col + 2)) + totK2
                    vs(vs.Rows.Count - 1, col + 3) = Val(vs(vs.Rows.Count - 1, col + 3)) + totV + totK1 + totK2

                    ' The counters are reset per day, so each totals column gets only this
                    ' object's counts for that day.
                    totV = 0
                    totK1 = 0
                    totK2 = 0
                    ' Moves to the next day's block of four columns, matching the header layout.
                    col += 4
                Next i
                rw += 1
                objRes.MoveNext()
            Loop
            objRes.Close()
        Catch ex As Exception
            ' The current query text is passed along, so the statement that failed is reported.
            mysql.Errorhandler(ex.Message, ex.ToString, True, query, 0, True)
        Finally
            vs.AutoSizeCols(1)
            vs.Redraw = True
            mysql.Close(cnSearch)
        End Try
    End Sub
    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim prv As New clPrintPreview
        ' Prints at actual size directly; the preview button differs only by passing True, and it
        ' is hidden when VIRTUAL is set.
        prv.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, False, Me.Text, True)
    End Sub

    Private Sub btPreview_ButtonClick(sender As System.Object, e As System.EventArgs) Handles btPreview.ButtonClick
        Dim prv As New clPrintPreview
        prv.PrintFlex(vs, Mainform, PrintGridFlags.ActualSize, True, Me.Text, True)
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
