' Lists tickets from a date range in the grid vs, with each ticket's user, total and payment
' method. The form's Load and the date-selection button each open a connection, pass it with the
' range fields to Loadlist, and close it. Loadlist fills the grid and sets the window title, which
' the print, preview and Excel export handlers then reuse as their heading.
Imports JalveRix

Public Class frmlistingtickets
    ''' <summary>
    ''' The range defaults to today's midnight up to tomorrow's midnight, so the first load shows
    ''' only today's tickets.
    ''' </summary>
    Dim dtfrom As Date = Now.Date
    Dim dttill As Date = Now.Date.AddDays(1)
    Dim mysql As New ClMySQL 'MYSql Toegang
    Dim cm As New clCommon
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub btSelectedDates_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btSelectedDates.Click
        Try
            Dim c As New clCommon
            ' The shared range fields are passed here and then to Loadlist, so the list reflects
            ' whatever values they hold after this call.
            c.Selectdates(dtfrom, dttill)
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            Call Loadlist(dbconn, dtfrom, dttill)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub
    Private Sub Loadlist(ByVal dbconn As ADODB.Connection, ByVal lfrom As Date, ByVal ltill As Date)
        Dim rs As ADODB.Recordset = Nothing
        Try
            ' Subqueries add the user name, the sum of quantity times price over the ticket's
            ' detail lines (0 when it has none) and the payment method ('?' when no method
            ' matches).
            Dim strsql As String = " select fldticketid,flddatetime,(select fldusername from tblusers where flduserid=tblticket.flduserid) as flduser,"
            strsql &= "ifnull((select sum(fldqty*fldprice) from tblticketdetail where fldticketid = tblticket.fldticketid),0)as fldtotal,"
            strsql &= "ifnull((select fldmethod from tblpaymethods where fldpayid = tblticket.fldpayementid),'?')as fldmethod "
            ' Only the date part of each bound is used and the upper bound is exclusive, so the
            ' default range selects today's tickets only.
            strsql &= " from tblticket where flddatetime >= '" & Format(lfrom, "yyyy-MM-dd") & "' and flddatetime < '" & Format(ltill, "yyyy-MM-dd") & "'"
            ' Redraw stays off while the grid is filled, and the Finally block turns it back on
            ' even after an error.
            vs.Redraw = False
            rs = New ADODB.Recordset
            rs.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            ' Row 0 holds the grid headers, so data rows start at 1 and the count adds one.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            Do While rs.EOF = False
                vs(i, "fldticketid") = rs.Fields("fldticketid").Value
                vs(i, "flddatetime") = rs.Fields("flddatetime").Value
                vs(i, "flduser") = rs.Fields("flduser").Value
                vs(i, "fldtotal") = rs.Fields("fldtotal").Value
                vs(i, "fldmethod") = rs.Fields("fldmethod").Value
                i += 1
                rs.MoveNext()
            Loop
            rs.Close()
            Me.Text = "Overzicht rekeningen " & lfrom & " <-> " & ltill
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            vs.AutoSizeCols(1)
            vs.AutoSizeRows()
            vs.Redraw = True
            ' Closes the recordset only if an exception left it open.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
        End Try

    End Sub

    Private Sub frmlistingtickets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim dbconn As ADODB.Connection
        dbconn = mysql.open("", "", "", "", True)
        Call Loadlist(dbconn, dtfrom, dttill)
        mysql.Close(dbconn)
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim cx As New clPrintPreview
        cx.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim cx As New clPrintPreview
        cx.PrintForm(Me, True)
    End Sub

    Private Sub btExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExport.Click
        Dim cx As New clCommon
        cx.SaveExcel(vs, Me.Text, "Sheet1")
    End Sub
    Private Sub btPreview_ButtonClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btPreview.ButtonClick
        Dim cx As New clPrintPreview
        ' Same call as printing, but with the preview flag set to True.
        cx.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text, False)
    End Sub
End Class
