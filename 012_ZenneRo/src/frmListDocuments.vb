' Shows the customer letters dated within a chosen period in a grid, with their date, document,
' customer, reservation and availability flag, and opens the selected row's document, customer or
' reservation. On load the period defaults to today, captions are translated and LoadDocuments
' fills the grid; btPeriod refills it after a new period is picked. The private toolstrip is
' merged into the main form's toolstrip on resize and unmerged when the form closes. Print and
' preview both send the grid with the form caption and period text as title.
Imports JalveRix
Imports JalveRix.clsLibrary
Public Class frmListDocuments
    ''' <summary>
    ''' _From and _Till bound the listed period by whole days, both ends included; a default Date
    ''' value means the bound has not been set yet.
    ''' </summary>
    Private _From As Date
    Private _Till As Date
    Private cm As New clCommon
    Private mysql As New clMySQL

    ' translate form
    Private Sub Translate()
        Try
            ' Captions change only when clGlobal._ML is True; otherwise the designer texts stay.
            If clGlobal._ML = True Then
                Me.Text = clGlobal._TL(1289)
                btPeriod.ToolTipText = clGlobal._TL(1290)
                ToolStripLabel1.Text = clGlobal._TL(1291)
                btPrint.ToolTipText = clGlobal._TL(1292)
                btPrintPreview.ToolTipText = clGlobal._TL(1293)
                btCustomer.ToolTipText = clGlobal._TL(1294)
                btReservation.ToolTipText = clGlobal._TL(1295)
                btdocument.ToolTipText = clGlobal._TL(1296)
                vs.Cols("date").Caption = clGlobal._TL(1297)
                vs.Cols("document").Caption = clGlobal._TL(1298)
                vs.Cols("customer").Caption = clGlobal._TL(1299)
                vs.Cols("reservation").Caption = clGlobal._TL(1300)
                vs.Cols("available").Caption = clGlobal._TL(1301)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), False, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        Dim p As New clPrintPreview
        ' Differs from the preview handler only in the fourth argument, False here and True there.
        p.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text & " " & txtPeriod.Text, False)
    End Sub

    Private Sub btPrintPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPrintPreview.Click
        Dim p As New clPrintPreview
        p.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text & " " & txtPeriod.Text, False)
    End Sub

    Private Sub frmListDocuments_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListDocuments_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Reverts the merge of ToolStrip1 into the main form's toolstrip so its buttons do not
        ' remain there after this form closes.
        Windows.Forms.ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListDocuments_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        ' A Date equals Nothing only at its default value, so unset bounds both become today,
        ' giving a one-day period.
        If _From = Nothing Then _From = Now.Date
        If _Till = Nothing Then _Till = Now.Date
        If clGlobal.VIRTUAL Then btPrintPreview.Visible = False
        Translate()
        ' LoadDocuments rewrites this text at once in dd/MM/yyyy form.
        txtPeriod.Text = _From
        LoadDocuments()
    End Sub

    Public Sub LoadDocuments()
        Cursor = Cursors.WaitCursor
        ' The connection is opened outside the Try so the Finally block can always close it, even
        ' when the query fails.
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            Dim rs As ADODB.Recordset
            Dim sql As String
            ' Equal bounds show a single date; otherwise the text reads "from - till".
            If _Till = _From Then
                txtPeriod.Text = Format(_From, "dd/MM/yyyy")
            Else
                txtPeriod.Text = Format(_From, "dd/MM/yyyy") & " - " & Format(_Till, "dd/MM/yyyy")
            End If
            ' Drawing is suspended while rows are filled; the Finally block turns it back on even
            ' after an error.
            vs.Redraw = False
            ' Covers whole days from _From to _Till: the lower bound is midnight of _From and the
            ' upper bound is midnight of the day after _From's end date. For a one-day period,
            ' only times from that day's midnight and before the next midnight match. Customer
            ' name comes from the contact with fldindex 0 only.
            sql = " select fldid, flddatetime,flddocument,fldavailable,fldreservationid,(select fldyear from tblreservation where tblreservation.fldreservationid = tblcustomerletters.fldreservationid) as fldyear,(select fldresnr from tblreservation where tblreservation.fldreservationid = tblcustomerletters.fldreservationid) as fldresnr,fldcustomerid,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblcustomerletters.fldcustomerid and tblcustomercontacts.fldindex = 0) as name from tblcustomerletters where flddatetime >= '" & Format(_From, "yyyy-MM-dd") & "' and flddatetime < '" & Format(_Till.AddDays(1), "yyyy-MM-dd") & "' ORDER BY fldid;"
            rs = New ADODB.Recordset
            rs.Open(sql, cn)
            ' Row 0 holds the column headers, so the grid needs one row per record plus one, and
            ' filling starts at r = 1.
            vs.Rows.Count = rs.RecordCount + 1
            Dim r As Integer = 1
            While Not rs.EOF
                vs.Item(r, "id") = rs.Fields("fldid").Value
                vs.Item(r, "date") = rs.Fields("flddatetime").Value
                ' lstItem pairs the record id with the shown text; the buttons later read the id
                ' back through GetID.
                vs.Item(r, "document") = New lstItem(rs.Fields("fldid").Value, rs.Fields("flddocument").Value, "", 0L)
                vs.Item(r, "available") = CBool(rs.Fields("fldavailable").Value)
                ' The reservation cell is filled only for a nonzero id, shown as "year, number";
                ' rows without one keep an empty cell, so btReservation does nothing for them.
                If rs.Fields("fldreservationid").Value <> 0 Then vs.Item(r, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, rs.Fields("fldyear").Value & ", " & rs.Fields("fldresnr").Value, "", 0L)
                vs.Item(r, "customer") = New lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0L)
                r += 1
                rs.MoveNext()
            End While
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        Finally
            ' Column widths are fitted after filling, whether or not the load succeeded.
            vs.AutoSizeCols(1)
            vs.Redraw = True
            mysql.Close(cn)
        End Try
        Cursor = Cursors.Default
    End Sub

    Private Sub btPeriod_Click(sender As System.Object, e As System.EventArgs) Handles btPeriod.Click
        Try
            ' The grid is reloaded only when Selectdates returns True, using whatever _From and
            ' _Till hold afterwards.
            If cm.Selectdates(_From, _Till) Then LoadDocuments()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btCustomer_Click(sender As System.Object, e As System.EventArgs) Handles btCustomer.Click
        Try
            ' Row 0 is the header row, so only a data row can name a customer.
            If vs.Row > 0 Then
                Dim item As lstItem = vs.Item(vs.Row, "customer")
                If Not IsNothing(item) Then
                    ' showcustomer gets its own connection, opened just for this call and closed
                    ' right after it.
                    Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                    clGlobal.Mainform.showcustomer(cn, item.GetID)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btReservation_Click(sender As System.Object, e As System.EventArgs) Handles btReservation.Click
        Try
            If vs.Row > 0 Then
                Dim item As lstItem = vs.Item(vs.Row, "reservation")
                If Not IsNothing(item) Then clGlobal.Mainform.showreservation(item.GetID)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub btdocument_Click(sender As System.Object, e As System.EventArgs) Handles btdocument.Click
        Showdocument()
    End Sub

    Private Sub Showdocument()
        Try
            ' Shared by the document button and the grid double-click; the id comes from the fldid
            ' stored in the current row's document cell.
            Dim item As lstItem = vs.Item(vs.Row, "document")
            If Not IsNothing(item) Then
                Dim p As New ValdeNia.editor
                p.showdocument(item.GetID)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0L, False, False)
        End Try
    End Sub

    Private Sub vs_DoubleClick(sender As Object, e As System.EventArgs) Handles vs.DoubleClick
        ' Double-clicking the grid opens the same document as the document button.
        Showdocument()
    End Sub

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
