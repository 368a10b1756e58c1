' Lists web module requests whose date falls in a chosen period and shows, for each, its
' reservation, the reservation's customer and a status flag in the vs rows. The period is kept as
' a half-open range, with from included and till excluded; btPeriode changes it and then calls
' GetList again to reload. The toolbar is merged on resize and unmerged on closing. The
' reservation and customer buttons open whichever item is stored in the selected row.
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary

Public Class frmListRequest
    Dim mysql As New clMySQL
    ''' <summary>
    ''' The period starts as today only: from is today and till is tomorrow, and till itself is
    ''' never included.
    ''' </summary>
    Dim from As Date = Now.Date
    Dim till As Date = Now.Date.AddDays(1)
    Dim cm As New JalveRix.clCommon

    Private Sub frmListRequest_ClientSizeChanged(sender As Object, e As EventArgs) Handles MyBase.ClientSizeChanged
        cm.MergeToolbar(Me.WindowState, ToolStrip1)
    End Sub

    Private Sub frmListRequest_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ToolStripManager.RevertMerge(Mainform.toolstrip, ToolStrip1)
    End Sub

    Private Sub frmListRequest_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If VIRTUAL Then
            btPreview.Visible = False
        End If
        GetList()
    End Sub

    Public Sub GetList()
        Dim sql As String = ""
        Dim rs As ADODB.Recordset
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try
            vs.Redraw = False
            ' When till is exactly one day after from, the period covers a single day and only one
            ' date is shown; otherwise the last shown date is till minus one day, because till is
            ' exclusive.
            If (from.AddDays(1) = till) Then
                txtPeriod.Text = Format(from, "dd/MM/yyyy")
            Else
                txtPeriod.Text = Format(from, "dd/MM/yyyy") + "  -  " + Format(till.AddDays(-1), "dd/MM/yyyy")
            End If

            ' The name is taken from the contact with fldindex 0 of the reservation's customer,
            ' and the filter uses >= from and < till so no rows from the till day are included.
            sql = "select tblwebmodule.fldid,tblwebmodule.flduuid,tblwebmodule.flddatetime,tblwebmodule.fldreservationid,tblwebmodule.fldstatus," &
                   "(select fldcustomer from tblreservation where tblreservation.fldreservationid = tblwebmodule.fldreservationid) as fldcustomerid," &
                   "(select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where tblcustomercontacts.fldindex = 0 and tblcustomercontacts.fldcustomerid = (select fldcustomer from tblreservation where tblreservation.fldreservationid = tblwebmodule.fldreservationid)) as name " &
                   "from tblwebmodule where flddatetime >= '" & Format(from, "yyyy-MM-dd") & "' and flddatetime < '" & Format(till, "yyyy-MM-dd") & "' ORDER BY flddatetime DESC;"

            rs = New ADODB.Recordset
            rs.Open(sql, cn, 0, 1)
            ' Row 0 holds the headers, so the data starts at row 1 and one extra row is added to
            ' the record count.
            vs.Rows.Count = rs.RecordCount + 1
            Dim i As Integer = 1
            Do While Not rs.EOF
                vs.Item(i, "uuid") = New lstItem(rs.Fields("fldid").Value, rs.Fields("flduuid").Value, "", 0)
                vs.Item(i, "datetime") = rs.Fields("flddatetime").Value
                vs.Item(i, "reservation") = New lstItem(rs.Fields("fldreservationid").Value, cm.getReservationDescription(cn, rs.Fields("fldreservationid").Value, False), "", 0)
                ' When the customer has no matching contact, name is DBNull and the cell gets an
                ' empty string, so btCustomer finds no item there and does nothing.
                If (Not IsDBNull(rs.Fields("name").Value)) Then
                    vs.Item(i, "customer") = New lstItem(rs.Fields("fldcustomerid").Value, rs.Fields("name").Value, "", 0)
                Else
                    vs.Item(i, "customer") = ""
                End If

                vs.Item(i, "status") = CBool(rs.Fields("fldstatus").Value)
                i = i + 1
                rs.MoveNext()
            Loop
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, sql, 0, False, False)
        Finally
            mysql.Close(cn)
            vs.AutoSizeCols(1)
            vs.Redraw = True
        End Try
    End Sub

    Private Sub btPeriode_Click(sender As Object, e As EventArgs) Handles btPeriode.Click
        Dim cm As New clCommon
        ' The date selection works with an inclusive last day; after a confirmed choice, one day
        ' is added to make till exclusive again before reloading.
        Dim lastDay As Date = till.AddDays(-1)
        If cm.Selectdates(from, lastDay) Then
            till = lastDay.AddDays(1)
            GetList()
        End If
    End Sub

    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        Dim pp As New clPrintPreview

        ' Differs from btPreview only in the fourth argument, False here and True there.
        pp.PrintFlex(vs, Me, 1, False, Me.Text + " ==> " + txtPeriod.Text, False)
    End Sub

    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Dim pp As New clPrintPreview

        pp.PrintFlex(vs, Me, 1, True, Me.Text + " ==> " + txtPeriod.Text, False)
    End Sub

    Private Sub btReservation_Click(sender As Object, e As EventArgs) Handles btReservation.Click
        Dim lst As lstItem
        Try
            If (vs.Row > 0) Then
                ' The reservation cell holds an item whose ID is the reservation id used to open
                ' it.
                lst = vs.Item(vs.Row, "reservation")
                If (Not IsNothing(lst)) Then
                    Mainform.showreservation(lst.GetID)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btCustomer_Click(sender As Object, e As EventArgs) Handles btCustomer.Click
        Dim lst As lstItem
        Dim cn As ADODB.Connection
        Try
            If (vs.Row > 0) Then
                ' TryCast is used because the customer cell may hold an empty string instead of an
                ' item.
                lst = TryCast(vs.Item(vs.Row, "customer"), lstItem)
                If (Not IsNothing(lst)) Then
                    cn = mysql.open("", "", "", "", True)
                    Mainform.showcustomer(cn, lst.GetID)
                    mysql.Close(cn)
                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString(), True, "", 0, False, False)
        End Try
    End Sub

    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub
End Class
