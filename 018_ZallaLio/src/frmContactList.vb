' A form that lists the customer records tied to one customer through fldsociety and lets the user
' unlink or print them. Loadcontacts must be called with an open connection and a customer id. It
' titles the form from that customer's primary contact (fldindex 0) and fills grid vs, one row per
' linked customer. Column 1 holds an lstItem carrying each linked customer's id, which
' btDelete_Click reads back to clear fldsociety over a connection it opens itself. The print
' handlers pass the grid or the whole form to clPrintPreview, and on load captions are translated
' when _ML is set.
Imports JalveRix
Imports C1.Win.C1FlexGrid
Imports ADODB
Public Class frmContactList
    Dim currentcustomer As Int64 = 0
    Dim mysql As New clMySQL
    Dim cm As New clCommon
    Public Sub Loadcontacts(ByVal dbconn As Connection, ByVal lcustomerid As Int64)
        Try
            ' Redraw stays off while the rows are filled and is switched back on after the
            ' columns are sized, or when an error ends the load.
            vs.Redraw = False
            currentcustomer = lcustomerid
            ' Only the contact with fldindex 0 is read; if the customer has none, the title keeps
            ' the caption set on load.
            Dim strsql As String = " SELECT trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where fldcustomerid = " & currentcustomer & " and fldindex = 0;"
            Dim rs As New ADODB.Recordset
            rs.Open(strsql, dbconn)
            If Not rs.EOF Then
                Me.Text = IIf(_ML, _TL(671), "contacten van ") & rs.Fields(0).Value
            End If
            rs.Close()


            ' The WHERE test on tblcustomercontacts.fldindex = 0 drops the rows the left join
            ' would have kept, so linked customers with no primary contact are not listed.
            strsql = " SELECT tblcustomerids.fldcustomerid, trim(concat(tblcustomercontacts.fldname,' ',tblcustomercontacts.fldfirstname1)) as name, tblcustomercontacts.fldadress,tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity,(select tblcountry.fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as country from tblcustomerids left join tblcustomercontacts on tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid where fldsociety = " & currentcustomer & " and tblcustomercontacts.fldindex = 0 order by tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1;"
            rs = New ADODB.Recordset
            rs.Open(strsql, dbconn)
            ' Row 0 is the header, so three records give four rows, filled at x = 1, 2 and 3.
            vs.Rows.Count = rs.RecordCount + 1
            Dim x As Integer = 1

            Do Until rs.EOF
                ' The id travels inside the cell object with the display name, so the grid needs
                ' no hidden id column.
                vs.Item(x, 1) = New clsLibrary.lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0)
                vs.Item(x, 2) = rs.Fields("fldadress").Value
                vs.Item(x, 3) = rs.Fields("fldzipcode").Value
                vs.Item(x, 4) = rs.Fields("fldcity").Value
                vs.Item(x, 5) = rs.Fields("country").Value
                x = x + 1
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AutoSizeCols(1)
            vs.Redraw = True
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' This also runs after an error, so the grid is never left with drawing switched off.
            vs.Redraw = True
        End Try

    End Sub

    Private Sub btDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btDelete.Click
        Try
            If MsgBox(IIf(_ML, _TL(672), "Geselecteerde contacten loskoppelen?"), vbQuestion + vbYesNo, IIf(_ML, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim lcn As Connection = mysql.open
                Try
                Dim x As Integer = 0
                ' Rows are walked from the bottom up because RemoveItem shifts later rows up. If
                ' rows 2 and 4 are selected, removing 4 first leaves row 2 at index 2.
                For x = vs.Rows.Count - 1 To 1 Step -1
                    If vs.Rows(x).Selected Then
                        ' The record is only unlinked, not deleted, and its row leaves the grid
                        ' only after the UPDATE returns. An exception stops the loop with earlier
                        ' rows already updated, and the Finally still closes the connection.
                        lcn.Execute("UPDATE tblcustomerids set fldsociety = 0 where fldcustomerid = " & CType(vs.Item(x, 1), clsLibrary.lstItem).GetID & ";")
                        vs.RemoveItem(x)
                    End If
                Next
                Finally
                mysql.Close(lcn)
                End Try
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim aPreview As New clPrintPreview
        aPreview.PrintFlex(vs, Me.ParentForm, 0, False, Me.Text, False)
    End Sub

    Private Sub ToolStripSplitButton1_ButtonClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripSplitButton1.ButtonClick
        Dim aPreview As New clPrintPreview
        aPreview.PrintFlex(vs, Me.ParentForm, 0, True, Me.Text, False)
    End Sub

    Private Sub SchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SchermToolStripMenuItem.Click
        Dim aPreview As New clPrintPreview
        aPreview.PrintForm(Me, True)
    End Sub


    Private Sub frmContactList_ClientSizeChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmContactList_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' This undoes the toolbar merge that MergeToolbar applies on resize, so the main toolbar
        ' does not keep this form's buttons.
        System.Windows.Forms.ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmContactList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        translate()
        If VIRTUAL Then
            ToolStripSplitButton1.Visible = False
        End If
    End Sub

    Private Sub translate()
        Try
            If _ML Then
                Me.Text = _TL(660)
                Me.btDelete.ToolTipText = _TL(661)
                Me.btPrint.ToolTipText = _TL(662)
                Me.ToolStripSplitButton1.ToolTipText = _TL(663)
                SchermToolStripMenuItem.Text = _TL(673)
                ' Columns are found by their key names, while Loadcontacts fills them by index 1
                ' to 5.
                vs.Cols("name").Caption = _TL(664)
                vs.Cols("fldadress").Caption = _TL(665)
                vs.Cols("fldzipcode").Caption = _TL(666)
                vs.Cols("fldcity").Caption = _TL(667)
                vs.Cols("fldcountry").Caption = _TL(668)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
