' Shows the invoices of one chosen year in the grid vs, with customer name, net total and an
' accounting export flag, and writes each change of that flag straight back to tblinvoice. On load
' the year combo is filled with every distinct invoice year and the current year is preselected,
' which leads into Loadinvoices; picking another year reloads the grid the same way. Each handler
' opens and closes its own connection, so no database state is held between calls. The form's
' toolbar buttons are merged into the main toolbar and unmerged when the form closes.
Option Explicit On

Imports JalveRix

Public Class frmExportedInvoices

#Region "Class variables"
    ''' <summary>
    ''' Shared data-access helper; every query in the form goes through it and its Errorhandler.
    ''' </summary>
    Dim mysql As New clMySQL()
    Dim cm As New clCommon()
#End Region

#Region "Form events"
    Private Sub frmExportedInvoices_ClientSizeChanged(sender As System.Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        'check if we must add the toolbuttons from this form to  '
        'the main toolbar                                        '
        ''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    ''' <summary>
    ''' Without the revert, the main toolbar would keep buttons that belong to this form's
    ''' ToolStrip1 after the form is gone.
    ''' </summary>
    Private Sub frmExportedInvoices_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'remove my toolbuttons from the main toolbar
        ToolStripManager.RevertMerge(clGlobal.Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmExportedInvoices_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        ' In virtual mode only direct printing stays available.
        If clGlobal.VIRTUAL Then
            btPreview.Visible = False
        End If

        Try
            Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim rs As New ADODB.Recordset

            'Read the invoice years
            rs.Open("select fldinvoiceyear from tblinvoice group by fldinvoiceyear order by fldinvoiceyear;", cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            ' Years arrive sorted, so the combo is in ascending order and the current year is
            ' selected only if at least one invoice exists for it.
            Do While Not rs.EOF
                cbYear.Items.Add(rs.Fields("fldinvoiceyear").Value)
                If rs.Fields("fldinvoiceyear").Value = Now.Year Then
                    cbYear.SelectedIndex = cbYear.Items.Count - 1
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)

            Loadinvoices(cbYear.SelectedItem)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region

#Region "Loadinvoices"
    ''' <summary>
    ''' Rebuilds the whole grid for one year in a single query, replacing whatever rows were shown
    ''' before.
    ''' </summary>
    Private Sub Loadinvoices(Optional lyear As Integer = 2000)
        Dim sql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            '----------------------------------------------------------------------------------------------------------------------------
            'This SQL query is quite large , but allows me to get all invoice data from multiple tables in one run (faster processing)
            '----------------------------------------------------------------------------------------------------------------------------
            cn = mysql.open("", "", "", "", True)

            ' The name is the contact with fldindex 0, as name, a space, then first name. The sum
            ' covers only real product lines (not comments, product id not 0), each as qty times
            ' nights times price, so 2 × 3 × 50 gives 300; an invoice with no such lines yields
            ' NULL.
            sql = "select " & _
                  "fldinvoiceid,fldinvoiceyear,fldinvoicenumber,fldinvoicedate,tblinvoice.fldcustomerid," & _
                  "(select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblinvoice.fldcustomerid and tblcustomercontacts.fldindex = 0) as name," & _
                  "(select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid and fldcomment = 0 and fldproductid <> 0) as sum, " & _
                  "fldaccounting from tblinvoice " & _
                  "where fldinvoiceyear = " & lyear & " " & _
                  "ORDER by fldinvoicenumber;"

            rs = New ADODB.Recordset

            rs.Open(sql, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly, -1)

            ' Row 0 is the grid header, so data rows start at index 1.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            While Not rs.EOF
                ' The cell keeps the invoice id for later updates, while the text shows year and
                ' number, such as "Y/ 17" for number 17.
                vs.Item(i, "invoice") = New clsLibrary.lstItem(rs.Fields("fldinvoiceid").Value, rs.Fields("fldinvoiceyear").Value & "/ " & rs.Fields("fldinvoicenumber").Value, "", 0)
                vs.Item(i, "date") = rs.Fields("fldinvoicedate").Value
                vs.Item(i, "customer") = New clsLibrary.lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0)
                ' Turns the NULL total of an invoice without product lines into 0.
                vs.Item(i, "sum") = IIf(IsDBNull(rs.Fields("sum").Value), 0, rs.Fields("sum").Value)
                vs.Item(i, "export") = CBool(rs.Fields("fldaccounting").Value)
                i += 1
                rs.MoveNext()
            End While

            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            ' Releases only what was actually opened before the failure, then passes the query
            ' text to the handler so the failing SQL is reported.
            If rs IsNot Nothing AndAlso rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State = ADODB.ObjectStateEnum.adStateOpen Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        End Try
    End Sub
#End Region

#Region "Combos"
    Private Sub cbYear_DropDown(sender As Object, e As System.EventArgs) Handles cbYear.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbYear_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbYear.SelectedIndexChanged
        Loadinvoices(cbYear.SelectedItem)
    End Sub
#End Region

#Region "toolbar"

    Private Sub btPrint_Click(sender As System.Object, e As System.EventArgs) Handles btPrint.Click
        ''''''''''''''''''''''''''''''
        ' print grid
        ' print preview of this grid
        ''''''''''''''''''''''''''''''
        Dim pp As New clPrintPreview
        pp.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, False, Me.Text + " ==> " + cbYear.Text, False)
    End Sub

    Private Sub btPreview_Click(sender As System.Object, e As System.EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview
        ' Same as printing, except the flag that asks for a preview is true.
        pp.PrintFlex(vs, clGlobal.Mainform, C1.Win.C1FlexGrid.PrintGridFlags.None, True, Me.Text + " ==> " + cbYear.Text, False)
    End Sub
#End Region

#Region "flex events"
    ''' <summary>
    ''' Runs after a cell edit and stores the edited cell's checked state as 1 or 0 in fldaccounting
    ''' of that row's invoice.
    ''' </summary>
    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        ''''''''''''''''''''''''''''''''''''''''''''''
        ' set for an invoice (row) the accounting flag
        ''''''''''''''''''''''''''''''''''''''''''''''
        Try
            Dim Li As clsLibrary.lstItem = vs.Item(e.Row, "invoice")
            ' Rows without an invoice item are skipped, so no update is sent for them.
            If Not IsNothing(Li) Then
                Dim Export As Integer = 0
                If CBool(vs.Item(e.Row, e.Col)) = True Then
                    Export = 1
                End If
                Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
                Dim sql As String = "update tblinvoice set fldaccounting = " & Export & " where fldinvoiceid = " & Li.GetID & ";"
                cn.Execute(sql)
                mysql.Close(cn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub
#End Region

    Private Sub btExit_Click(sender As System.Object, e As System.EventArgs) Handles btExit.Click
        ' Closing raises FormClosing, which also removes the merged toolbar buttons.
        Me.Close()
    End Sub
End Class
