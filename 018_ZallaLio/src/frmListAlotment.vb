' Shows, for each day of a period, how many reservation objects each checked tariff has booked
' next to its current allotment. It lets the allotments be edited and writes them back to the
' database. Filling the tariff list, changing its selection or picking a period all lead to
' GetAlotment, which rebuilds the grid: two header rows, then one row per day, with one column
' pair per tariff. vs_AfterEdit copies an edit down the selection and recomputes the day totals.
' SaveAlotment later writes either the tariff columns or those totals.
Imports System.Windows.Forms
Imports C1.Win.C1FlexGrid

Public Class frmListAlotment

    Dim mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Start and end of the period; both days get a grid row. They default to today and one month
    ''' later and are changed through btPeriode.
    ''' </summary>
    Dim from As Date = Now.Date
    Dim till As Date = Now.Date.AddMonths(1)
    Dim cm As New JalveRix.clCommon

#Region "init"
    Private Sub frmListAlotment_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Passes the window state so this form's toolbar can be merged with the main form's;
        ' FormClosing undoes that merge.
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListAlotment_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(JalveRix.clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    ''' <summary>
    ''' Registers the named cell styles used by GetAlotment and vs_AfterEdit: gray text for
    ''' booked-object counts, and red backgrounds for both cells of a day whose bookings exceed the
    ''' allotment.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        Dim style As CellStyle = vs.Styles.Add("objects")
        style.ForeColor = Color.Gray

        Dim style1 As CellStyle = vs.Styles.Add("objectswarning")
        style1.ForeColor = Color.Gray
        style1.BackColor = Color.Red

        Dim style2 As CellStyle = vs.Styles.Add("alotmentwarning")
        style2.ForeColor = Color.Black
        style2.BackColor = Color.Red

    End Sub

    Private Sub frmListAlotment_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load

        Translate()

        If JalveRix.clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If

        ' Fills lstTariff; its SelectedValueChanged handler then reloads the grid.
        cm.GetTariffs(lstTariff)

        txtPeriod.Text = from & " <-> " & till


    End Sub

    Private Sub lstTariff_SelectedValueChanged(sender As System.Object, e As System.EventArgs) Handles lstTariff.SelectedValueChanged
        GetAlotment()
    End Sub
#End Region

#Region "data"

    ''' <summary>
    ''' Rebuilds the whole grid, running one query per day and per checked tariff on a single
    ''' connection.
    ''' </summary>
    Private Sub GetAlotment()
        Dim qy As String = ""
        Dim dt As Date
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing

        Try
            txtPeriod.Text = from & " <-> " & till

            vs.Redraw = False

            ' Two header rows plus one row per day, counting both ends. If till is 30 days after
            ' from, the grid gets 33 rows with data in rows 2 to 32.
            vs.Rows.Count = 3 + DateDiff(DateInterval.Day, from, till)
            ' Keeps only column 0 (date) and column 1 (total), which drops tariff columns from an
            ' earlier load.
            vs.Cols.Count = 2
            vs.Clear(ClearFlags.Content)

            cn = mysql.open
            Dim curdate = 0

            dt = from

            'Write boundry
            'write Description

            vs.Rows(0).AllowMerging = True
            ' Each checked tariff appends an objects column at an even index and an editable
            ' alotment column at the odd index after it. Both carry the list item in UserData,
            ' which SaveAlotment reads back.
            For Each obj As JalveRix.clsLibrary.lstItem In lstTariff.CheckedItems
                Dim id As Long = obj.GetID
                vs.Cols.Count = vs.Cols.Count + 2

                vs.Cols(vs.Cols.Count - 2).Name = "objects_" & id
                vs.Cols(vs.Cols.Count - 1).Name = "alotment_" & id

                vs(0, "objects_" & id) = obj.GetDescription
                vs(0, "alotment_" & id) = obj.GetDescription

                vs(1, "objects_" & id) = "Objecten"
                vs(1, "alotment_" & id) = "Alotment"

                vs.Cols("objects_" & id).UserData = obj
                vs.Cols("alotment_" & id).UserData = obj

                vs.Cols("objects_" & id).AllowEditing = False
                vs.Cols("alotment_" & id).AllowEditing = True

                vs.Cols("objects_" & id).DataType = GetType(System.Int64)
                vs.Cols("alotment_" & id).DataType = GetType(System.Int64)

                vs.Cols("objects_" & id).Style = vs.Styles("objects")


                vs.Cols("objects_" & id).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols("objects_" & id).TextAlignFixed = TextAlignEnum.CenterCenter

                vs.Cols("alotment_" & id).TextAlign = TextAlignEnum.CenterCenter
                vs.Cols("alotment_" & id).TextAlignFixed = TextAlignEnum.CenterCenter

            Next


            'Write data
            For curdate = 0 To DateDiff(DateInterval.Day, from, till)
                dt = from.AddDays(curdate)

                vs(curdate + 2, 0) = dt
                ' Walks the pairs in the same order as the header loop because both iterate
                ' CheckedItems: 2 and 3 for the first tariff, 4 and 5 for the second.
                Dim col As Integer = 2
                Dim total As Integer = 0

                For Each obj As JalveRix.clsLibrary.lstItem In lstTariff.CheckedItems
                    ' alot is the tariff's fldcuralot for the day. qty counts objects of
                    ' reservations that are not deleted, have a customer, use the tariff and cover
                    ' the day, from the begin date up to but not including the end date.
                    qy = "select (select fldcuralot from tbltariffarrdep where fldtariffid = " & obj.GetID & " and flddate = '" & Format(dt, "yyyy-MM-dd") & "') as alot,count(fldobjectid) as qty from tblreservationobjects " & _
                    "where fldreservationid in (select fldreservationid from tblreservation where flddeleted = 0 " & _
                    "and fldcustomer <> 0 and fldtariffid = " & obj.GetID & " and fldbegindate <= '" & Format(dt, "yyyy-MM-dd") & _
                    "' and fldenddate > '" & Format(dt, "yyyy-MM-dd") & "');"
                    rs = New ADODB.Recordset
                    rs.Open(qy, cn)
                    If rs.EOF = False Then

                        ' A null value is shown as the text "0", so later CLng conversions still
                        ' work.
                        If IsDBNull(rs.Fields("qty").Value) = False Then
                            vs(curdate + 2, col) = rs.Fields("qty").Value
                        Else
                            vs(curdate + 2, col) = "0"
                        End If
                        If IsDBNull(rs.Fields("alot").Value) = False Then
                            vs(curdate + 2, col + 1) = rs.Fields("alot").Value
                            ' Only non-null allotments add to the day's total.
                            total = total + rs.Fields("alot").Value
                        Else
                            vs(curdate + 2, col + 1) = "0"
                        End If

                        ' Bookings above the allotment mark both cells red, for example 5 objects
                        ' against an allotment of 3.
                        If CLng(vs(curdate + 2, col)) > CLng(vs(curdate + 2, col + 1)) Then
                            vs.SetCellStyle((curdate + 2), col, "objectswarning")
                            vs.SetCellStyle((curdate + 2), col + 1, "alotmentwarning")
                        End If

                    End If
                    rs.Close()

                    ' Written after each tariff, so column 1 ends up holding the sum over all
                    ' checked tariffs.
                    vs((curdate + 2), 1) = total
                    col = col + 2
                Next
            Next

            mysql.Close(cn)
            ' Clearing cn keeps the Finally block from closing the connection a second time.
            cn = Nothing

        Catch ex As Exception
            ' The last query text is passed along so the failing statement can be reported.
            mysql.Errorhandler(ex.Message, ex.ToString, True, qy)
        Finally
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then
                rs.Close()
            End If
            If cn IsNot Nothing Then
                mysql.Close(cn)
            End If
            ' Runs after an error as well, so redrawing is always switched back on.
            vs.AutoSizeCols()
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btPeriode_Click(sender As System.Object, e As System.EventArgs) Handles btPeriode.Click
        ' Reloads the grid only when Selectdates returns True.
        If cm.Selectdates(from, till) Then
            GetAlotment()
        End If
    End Sub

    ''' <summary>
    ''' Writes the grid back one UPDATE per tariff and per day. Days with no existing
    ''' tbltariffarrdep row for the tariff change nothing.
    ''' </summary>
    Private Sub SaveAlotment(Optional SaveTotal As Boolean = False)
        Dim qy As String = ""
        Dim col As Integer
        Me.Cursor = Cursors.WaitCursor
        Try
            Dim cn As ADODB.Connection = mysql.open

            col = 3
            ' Visits the odd alotment columns. With two tariffs Cols.Count is 6, so col takes the
            ' values 3 and 5.
            For col = 3 To vs.Cols.Count Step 2
                Dim obj As JalveRix.clsLibrary.lstItem = vs.Cols(col).UserData
                If Not IsNothing(obj) Then
                    Dim tarid As Long = obj.GetID
                    Dim row As Integer = 0

                    For row = 2 To vs.Rows.Count - 1
                        Dim dat As Date = CDate(vs(row, 0))
                        ' Without SaveTotal, each tariff's own cell goes into fldcuralot. With it,
                        ' the day's column 1 total goes into fldmaxalot for every tariff shown, so
                        ' they all get the same value.
                        If SaveTotal = False Then
                            Dim alot As Integer = CInt(vs(row, col))
                            qy = "update tbltariffarrdep set fldcuralot = " & alot & ",fldupdate = now() WHERE fldtariffid = " & tarid & " and flddate = '" & Format(dat, "yyyy-MM-dd") & "';"
                        Else
                            Dim alot As Integer = CInt(vs(row, 1))
                            qy = "update tbltariffarrdep set fldmaxalot = " & alot & ",fldupdate = now() WHERE fldtariffid = " & tarid & " and flddate = '" & Format(dat, "yyyy-MM-dd") & "';"
                        End If
                        cn.Execute(qy)
                    Next


                End If
            Next
            mysql.Close(cn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            Me.Cursor = Cursors.Default
        End Try

    End Sub

#End Region

    Private Sub btSave_Click(sender As System.Object, e As System.EventArgs) Handles btSave.Click
        SaveAlotment()
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim pr As New JalveRix.clPrintPreview
        pr.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, False, Me.Text & " ==> " & txtPeriod.Text)
    End Sub

    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim pr As New JalveRix.clPrintPreview
        pr.PrintFlex(vs, Me, PrintGridFlags.FitToPageWidth, True, Me.Text & " ==> " & txtPeriod.Text)
    End Sub

    Private Sub btSaveMax_Click(sender As System.Object, e As System.EventArgs) Handles btSaveMax.Click
        SaveAlotment(True)
    End Sub

    ''' <summary>
    ''' Edits land only in the alotment columns, which are the only tariff columns marked editable.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        vs.Redraw = False

        'Set data for rows 
        For row As Integer = Math.Min(e.Row, vs.RowSel) To Math.Max(e.Row, vs.RowSel)
            ' Copies the edited value into every row of the selection between e.Row and RowSel.
            vs.SetData(row, e.Col, vs.GetData(e.Row, e.Col))

            'Calculate
            Dim cl As Integer
            Dim val As Integer = 0
            ' Recomputes the day total from every alotment column, the same columns GetAlotment
            ' totals.
            For cl = 3 To vs.Cols.Count Step 2
                Dim v As Long = CLng(vs(row, cl))
                val = val + v
            Next
            'Set max
            vs(row, 1) = val

            ' The objects count sits in the column left of the edited one. Setting 2 where 4
            ' objects are booked turns both cells red, and raising it to 4 restores the plain
            ' styles.
            Dim data As Integer = vs(row, e.Col)
            Dim qty As Integer = vs(row, e.Col - 1)

            If qty > data Then
                vs.SetCellStyle(row, e.Col, "alotmentwarning")
                vs.SetCellStyle(row, e.Col - 1, "objectswarning")
            Else
                vs.SetCellStyle(row, e.Col, "normal")
                vs.SetCellStyle(row, e.Col - 1, "objects")
            End If

        Next

        vs.Redraw = True
    End Sub

#Region "translate"
    ''' <summary>
    ''' Replaces captions and tooltips with translated texts only when the multilingual flag is set.
    ''' The grid columns named "date" and "total" must exist for the last two lines.
    ''' </summary>
    Private Sub Translate()
        Try
            If JalveRix.clGlobal._ML Then
                Me.Text = JalveRix.clGlobal._TL(746)
                Me.btPeriode.ToolTipText = JalveRix.clGlobal._TL(747)
                Me.btSave.ToolTipText = JalveRix.clGlobal._TL(748)
                Me.btSaveMax.ToolTipText = JalveRix.clGlobal._TL(749)
                Me.btPrint.ToolTipText = JalveRix.clGlobal._TL(750)
                Me.btPreview.ToolTipText = JalveRix.clGlobal._TL(751)
                Me.ToolStripLabel1.Text = JalveRix.clGlobal._TL(752)


                vs.Cols("date").Caption = JalveRix.clGlobal._TL(754)
                vs.Cols("total").Caption = JalveRix.clGlobal._TL(755)

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

#End Region
End Class
