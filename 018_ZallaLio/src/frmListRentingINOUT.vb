' Lists, for each day of a period and each non-deleted product with a positive fldqtyextra, how
' many units go out to reservations starting that day and come back from reservations ending that
' day, plus the difference. Loadview fills the vs grid on load and again after btPeriode changes
' the period. The period is held in the _From and _Till fields. On closing, RevertMerge undoes the
' merge of ToolStrip1 with Mainform.toolstrip. The print and preview buttons pass the filled grid
' to clPrintPreview, with the period in the title.
Option Explicit On
Imports System.Windows
Imports Microsoft.VisualBasic
Imports JalveRix.clGlobal
Imports JalveRix

Public Class frmListRentingINOUT
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Both ends of the period are included by Loadview's day loop; the default runs from today to
    ''' the same day next month.
    ''' </summary>
    Dim _From As Date = Now.Date
    Dim _Till As Date = Now.Date.AddMonths(1)
    Dim CM As New clCommon
    ''' <summary>
    ''' Captions and tooltips are replaced only when _ML is set; otherwise the designer texts stay,
    ''' and any error goes to mysql.Errorhandler.
    ''' </summary>
    Private Sub Translate()
        Try
            If _ML Then
                Me.Text = _TL(765) 'Verhuur producten (aankomers/vertrekkers)
                btPeriode.ToolTipText = _TL(766) 'Periode wijzigen
                btPrint.ToolTipText = _TL(767) 'Afdrukken
                btPreview.ToolTipText = _TL(768) 'Afdrukvoorbeeld
                ToolStripLabel1.Text = _TL(769) 'Periode :
                vs.Cols("date").Caption = _TL(770) 'Datum
                vs.Cols("product").Caption = _TL(771) 'Product
                vs.Cols("out").Caption = _TL(772) 'UIT
                vs.Cols("in").Caption = _TL(773) 'IN
                vs.Cols("diff").Caption = _TL(774) 'Verschil
                ' Three translated texts joined with line feeds form the three-line legend.
                Label1.Text = _TL(775) + Chr(10) + _TL(776) + Chr(10) + _TL(777) 'UIT : producten uit voorraad voor de aankomers
                'IN = producten in voorraad van de vertrekkers
                'Verschil = IN - UIT
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    Private Sub frmListRentingINOUT_ClientSizeChanged(sender As Object, e As EventArgs) Handles Me.ClientSizeChanged
        CM.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListRentingINOUT_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListRentingINOUT_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Translate()
        ' When VIRTUAL is set only the preview button is hidden; printing stays available.
        If VIRTUAL Then btPreview.Visible = False
        Loadview()
    End Sub
    Private Sub Loadview()
        Dim query As String = ""
        Dim MyConn As ADODB.Connection = Nothing
        Try
            ' Redraw stays off while rows are appended; Finally turns it back on and sizes the
            ' grid even after a failed query, so partial rows stay visible.
            vs.Redraw = False
            ' Keeps only the header row, so each reload starts empty.
            vs.Rows.Count = 1
            txtPeriod.Text = _From & " <-> " & _Till
            MyConn = mysql.open
            Dim Currentdate As Date = _From
            ' DateDiff counts whole days, so _From 1 June and _Till 3 June give I = 0 to 2, three
            ' days; a _Till before _From runs no days.
            For I As Integer = 0 To DateDiff(DateInterval.Day, _From, _Till)
                Currentdate = _From.AddDays(I)
                Dim products As New ADODB.Recordset
                ' The product list is queried again for every day, giving each day one row per
                ' product in description order.
                query = " select fldproductid,flddescription,fldqtyextra from tblproducts where flddeleted = 0 and fldqtyextra  > 0 ORDER BY flddescription;"
                products.Open(query, MyConn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                While Not products.EOF
                    Dim outs As Integer = 0
                    Dim ins As Integer = 0
                    Dim diff As Integer = 0
                    vs.Rows.Count += 1
                    Dim row As Integer = vs.Rows.Count - 1
                    vs(row, "date") = Currentdate
                    vs(row, "product") = products.Fields("flddescription").Value
                    'UIT, alle aankomers met dit product voor die aankomdatum
                    query = "select sum(tblreservationitems.fldqty)as qty from tblreservation left join tblreservationitems on tblreservation.fldreservationid = tblreservationitems.fldreservationid"
                    ' Dates are compared as yyyy-MM-dd text and the product id is concatenated
                    ' straight into the SQL.
                    query += (" where tblreservation.fldbegindate = '" & Format(Currentdate, "yyyy-MM-dd") & "' and tblreservationitems.fldproductid = " & products.Fields("fldproductid").Value) & ";"
                    Dim RS As New ADODB.Recordset
                    RS.Open(query, MyConn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' SUM yields NULL when no item matches, so outs then stays 0.
                    If Not IsDBNull(RS.Fields("qty").Value) Then outs = RS.Fields("qty").Value
                    RS.Close()
                    'IN
                    query = "select sum(tblreservationitems.fldqty)as qty from tblreservation left join tblreservationitems on tblreservation.fldreservationid = tblreservationitems.fldreservationid"
                    query += (" where tblreservation.fldenddate = '" & Format(Currentdate, "yyyy-MM-dd") & "' and tblreservationitems.fldproductid = " & products.Fields("fldproductid").Value) & ";"
                    Dim RS1 As New ADODB.Recordset
                    RS1.Open(query, MyConn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not IsDBNull(RS1.Fields("qty").Value) Then ins = RS1.Fields("qty").Value
                    RS1.Close()
                    ' For example 5 in and 3 out give 2; a negative value means more units leave
                    ' than return that day.
                    diff = ins - outs
                    vs(row, "out") = outs
                    vs(row, "in") = ins
                    vs(row, "diff") = diff
                    products.MoveNext()
                End While
                products.Close()
            Next
            mysql.Close(MyConn)
        Catch ex As Exception
            ' The connection is closed only if still open, and the handler receives the query that
            ' was running.
            If MyConn IsNot Nothing AndAlso MyConn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(MyConn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, query)
        Finally
            vs.AutoSizeRows()
            vs.AutoSizeCols()
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btPeriode_Click(sender As Object, e As EventArgs) Handles btPeriode.Click
        ' The grid is reloaded only when CM.Selectdates returns True.
        If CM.Selectdates(_From, _Till) Then Loadview()
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim prevck As New clPrintPreview
        ' Printing and preview differ only in the fourth argument, False here and True for
        ' preview.
        prevck.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim prevck As New clPrintPreview
        prevck.PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text & " ==> " & txtPeriod.Text, False)
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
