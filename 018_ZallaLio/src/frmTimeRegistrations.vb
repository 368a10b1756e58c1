' Shows time registrations from tbltimeregistrations in a C1FlexGrid for a chosen date range,
' optionally limited to one name. Grid edits, soft deletes and name changes are written straight
' back to the database. The period fields dtFrom and dtTill are shared by the loader and the
' rename action, so both act on the range shown in txtPeriod. Each database action opens a
' connection through clMySQL and closes it on success; on failure it closes whatever is still open
' and passes the message and SQL to Errorhandler. Loadregistrations is the one refresh path, and
' it rebuilds both the rows and the subtotal tree.
Imports C1.Win.C1FlexGrid
Imports JalveRix.clGlobal

Public Class frmTimeRegistrations
    ''' <summary>
    ''' Both bounds start at today. Loadregistrations treats them as whole days, so the range covers
    ''' dtFrom through the end of dtTill.
    ''' </summary>
    Private dtFrom As Object = Now.Date
    Private dtTill As Object = Now.Date
    Private cm As New JalveRix.clCommon
    Private mysql As New JalveRix.clMySQL
    Private Sub frmTimeRegistrations_ClientSizeChanged(sender As Object, e As System.EventArgs) Handles Me.ClientSizeChanged
        ' Keeps the form's toolbar merged with the main window's toolbar as the window state
        ' changes.
        cm.MergeToolbar(Me.WindowState, Me.ToolStrip1)
    End Sub

    Private Sub frmTimeRegistrations_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Unmerges the buttons so the main toolstrip does not keep this form's items after it
        ' closes.
        ToolStripManager.RevertMerge(JalveRix.clGlobal.Mainform.toolstrip, Me.ToolStrip1)
    End Sub

    Private Sub frmTimeRegistrations_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        If VIRTUAL = True Then
            ' With VIRTUAL set, only direct printing stays available; the preview button is
            ' hidden.
            btPreview.Visible = False
        End If
        txtPeriod.Text = dtFrom
        ' Index 0 is the no-filter entry. Loadregistrations adds a name condition only when
        ' SelectedIndex is not 0, so real names must come after it.
        cbNames.Items.Add("Allemaal")
        Dim strsql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            cn = mysql.open("", "", "", "", True)
            strsql = "select * from tbltimeusers order by fldname;"
            rs = New ADODB.Recordset
            ' ADO cursor type 0 is forward-only and lock type 3 is optimistic.
            rs.Open(strsql, cn, 0, 3)
            Do Until rs.EOF
                cbNames.Items.Add(rs.Fields("fldname").Value)
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        Finally
            ' This runs even when the query fails, so the combo always has a selection. Moving
            ' from -1 to 0 raises SelectedIndexChanged, which performs the first load for today.
            cbNames.SelectedIndex = 0
        End Try
    End Sub

    Private Sub btPeriode_Click(sender As System.Object, e As System.EventArgs) Handles btPeriode.Click
        If cm.Selectdates(dtFrom, dtTill) Then
            Call Loadregistrations()
        End If
    End Sub
    Private Sub Loadregistrations()
        Dim strsql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Dim rs As ADODB.Recordset = Nothing
        Try
            If vs.Rows.Count > 1 Then
                ' Clears cell contents from row 1 down and keeps header row 0. The row count is
                ' reset below.
                vs.Clear(ClearFlags.Content, 1, 0, vs.Rows.Count - 1, 8)
            End If
            If dtFrom = dtTill Then
                txtPeriod.Text = dtFrom
            Else
                txtPeriod.Text = dtFrom & "  -  " & dtTill
            End If
            Dim namefilter As String = ""
            If cbNames.SelectedIndex <> 0 Then
                ' Backslashes are escaped before quotes so the added escape characters are not
                ' doubled. O'Brien becomes O\'Brien.
                namefilter = " and fldname = '" & cbNames.Text.Replace("\", "\\").Replace("'", "\'") & "' "
            End If
            ' The upper bound is the day after dtTill and is exclusive. A range ending on the 5th
            ' queries fldin < the 6th, which keeps every time on the last day. Ordering by fldname
            ' is required by the per-name subtotals built in Finally.
            strsql = "select * from tbltimeregistrations where flddeleted = 0 and fldin >= '" & Format(dtFrom, "yyyy-MM-dd") & "' and fldin < '" _
                & Format(dtTill.AddDays(1), "yyyy-MM-dd") & "'" & namefilter & "  ORDER BY fldname,fldin;"
            cn = mysql.open("", "", "", "", True)
            rs = New ADODB.Recordset
            rs.Open(strsql, cn, 0, 1)
            ' One grid row per record plus the header row. Row starts at 1 to skip the header.
            vs.Rows.Count = rs.RecordCount + 1
            Dim row As Int32 = 1
            Do Until rs.EOF
                vs.Item(row, "name") = rs.Fields("fldname").Value
                vs.Item(row, "id") = rs.Fields("fldid").Value
                ' The same fldin value fills both the date and in columns.
                vs.Item(row, "date") = rs.Fields("fldin").Value
                vs.Item(row, "in") = rs.Fields("fldin").Value
                If Not IsDBNull(rs.Fields("fldout").Value) Then
                    vs.Item(row, "out") = rs.Fields("fldout").Value
                    ' Minutes between check-in and check-out; 08:00 to 12:30 gives 270. An open
                    ' registration without fldout counts as 0, so it adds nothing to the totals.
                    Dim diff As Double = DateDiff(DateInterval.Minute, rs.Fields("fldin").Value, rs.Fields("fldout").Value)
                    vs.Item(row, "time") = diff
                Else
                    vs.Item(row, "time") = 0
                End If
                vs.Item(row, "changed") = rs.Fields("fldchanged").Value
                vs.Item(row, "remark") = rs.Fields("flddescription").Value
                row += 1
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(cn)
        Catch ex As Exception
            If rs IsNot Nothing AndAlso rs.State <> ADODB.ObjectStateEnum.adStateClosed Then rs.Close()
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        Finally
            ' Runs even after a failed query, so old subtotal rows are always cleared and rebuilt.
            ' Level 0 (group -1) adds a grand total of column 6. Level 1 adds a total each time
            ' column 1, the name, changes, with {0} replaced by that name. The caption comes from
            ' _TL when _ML is True, otherwise from the fixed text.
            vs.Tree.Column = 1
            vs.Subtotal(AggregateEnum.Clear)
            vs.Subtotal(AggregateEnum.Sum, 0, -1, 6, IIf(_ML = True, _TL(1734), "Totalen"))
            vs.Subtotal(AggregateEnum.Sum, 1, 1, 6, IIf(_ML = True, _TL(1735), "Totaal voor ") & "{0}")
            vs.AutoSizeCols(1)
        End Try
    End Sub

    Private Sub cbNames_DropDown(sender As Object, e As System.EventArgs) Handles cbNames.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub cbNames_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cbNames.SelectedIndexChanged
        ' Each name selection reloads the grid for the current period.
        Call Loadregistrations()
    End Sub

    Private Sub vs_AfterEdit(sender As Object, e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit
        Dim strsql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Try
            ' Only the edited column is written back, together with fldchanged = 1. The time cell
            ' is recalculated locally in minutes so the grid matches the new values without a
            ' reload.
            Select Case vs.Cols(e.Col).Name
                Case "in"
                    Dim dtin As DateTime = vs.Item(e.Row, "in")
                    Dim dtout As DateTime = vs.Item(e.Row, "out")
                    ' An empty out cell gives 0 minutes instead of a difference against an empty
                    ' date.
                    Dim diff As Double = If(vs.Item(e.Row, "out") Is Nothing, 0, DateDiff(DateInterval.Minute, dtin, dtout))
                    vs.Item(e.Row, "time") = diff
                    strsql = "update tbltimeregistrations set fldin = '" & Format(dtin, "yyyy-MM-dd HH:mm:ss") & "',fldchanged = 1 where fldid = " & vs.Item(e.Row, "id") & ";"
                Case "out"
                    Dim dtin As DateTime = vs.Item(e.Row, "in")
                    Dim dtout As DateTime = vs.Item(e.Row, "out")
                    Dim diff As Double = DateDiff(DateInterval.Minute, dtin, dtout)
                    vs.Item(e.Row, "time") = diff
                    strsql = "update tbltimeregistrations set fldout = '" & Format(dtout, "yyyy-MM-dd HH:mm:ss") & "',fldchanged = 1 where fldid = " & vs.Item(e.Row, "id") & ";"
                Case "remark"
                    Dim dtin As DateTime = vs.Item(e.Row, "in")
                    Dim dtout As DateTime = vs.Item(e.Row, "out")
                    Dim diff As Double = If(vs.Item(e.Row, "out") Is Nothing, 0, DateDiff(DateInterval.Minute, dtin, dtout))
                    vs.Item(e.Row, "time") = diff
                    Dim remark As String = vs.Item(e.Row, "remark")
                    ' The remark gets the same backslash-then-quote escaping as the name filter.
                    strsql = "update tbltimeregistrations set flddescription = '" & remark.Replace("\", "\\").Replace("'", "\'") & "',fldchanged = 1 where fldid = " & vs.Item(e.Row, "id") & ";"
            End Select
            cn = mysql.open("", "", "", "", True)
            cn.Execute(strsql)
            mysql.Close(cn)
            ' Set only after the update succeeds, so the changed flag in the grid reflects what
            ' the database holds.
            vs.Item(e.Row, "changed") = True
        Catch ex As Exception
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        End Try
    End Sub

    Private Sub btDeleteRegistration_Click(sender As System.Object, e As System.EventArgs) Handles btDeleteRegistration.Click
        Dim id As Int32
        Dim cn As ADODB.Connection = Nothing
        Try
            ' An empty or subtotal row has no id and converts to 0, so nothing is deleted.
            id = vs.Item(vs.Row, "id")
            If id = 0 Then Exit Sub
            If MessageBox.Show("Het verwijderen van een registratie is definitief. Wilt U verdergaan?", "Registratie verwijderen.", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) <> Windows.Forms.DialogResult.Yes Then Exit Sub
            ' Soft delete: the row stays in the table but Loadregistrations excludes it through
            ' flddeleted = 0.
            Dim strsql = "update tbltimeregistrations set flddeleted = 1 where fldid = " & id & ";"
            cn = mysql.open("", "", "", "", True)
            cn.Execute(strsql)
            mysql.Close(cn)

            Call Loadregistrations()
        Catch ex As Exception
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub btExcell_Click(sender As System.Object, e As System.EventArgs) Handles btExcell.Click
        cm.SaveExcel(vs, Me.Text, "sheet1")
    End Sub

    Private Sub btAddregistration_Click(sender As System.Object, e As System.EventArgs) Handles btAddregistration.Click
        Dim frm As New frmAddTimeRegistration
        If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Loadregistrations()
        End If
    End Sub

    Private Sub ToolStripButton1_Click(sender As System.Object, e As System.EventArgs) Handles ToolStripButton1.Click
        Dim strsql As String = ""
        Dim cn As ADODB.Connection = Nothing
        Try
            ' Renames a card id to a person's name by rewriting fldname. Only non-deleted rows
            ' whose fldin falls in the current dtFrom–dtTill range are affected.
            Dim oldid As String = InputBox("Kaart id :", "Geef het te wijzigen kaart id", "")
            If oldid.Length > 0 Then
                Dim newname As String = InputBox("Naam : ", "Geef de naam waarin het kaart id moet gewijzigd worden.", "")
                If newname.Length > 0 Then
                    If MessageBox.Show("Weet U zeker dat U " & oldid & " wilt wijzigen in " & newname & "." & vbLf & "We wijziging wordt doorgevoerd in de geselecteerde periode.", "Bevestiging", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                        cn = mysql.open("", "", "", "", True)
                        strsql = "update tbltimeregistrations set fldname = '" & newname.Replace("\", "\\").Replace("'", "\'") & "' where fldname = '" & oldid.Replace("\", "\\").Replace("'", "\'") & "' and flddeleted = 0 and fldin >= '" & Format(dtFrom, "yyyy-MM-dd") & "' and fldin < '" & Format(dtTill.AddDays(1), "yyyy-MM-dd") & "';"
                        cn.Execute(strsql)
                        mysql.Close(cn)
                    End If

                    ' The grid reloads even when the confirmation is declined.
                    Call Loadregistrations()
                End If
            End If
        Catch ex As Exception
            If cn IsNot Nothing AndAlso cn.State <> ADODB.ObjectStateEnum.adStateClosed Then mysql.Close(cn)
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, 0, False, False)
        End Try
    End Sub

    Private Sub btexit_Click(sender As System.Object, e As System.EventArgs) Handles btexit.Click
        Me.Close()
    End Sub
    Private Sub btPrint_Click(sender As Object, e As EventArgs) Handles btPrint.Click
        ' Prints the grid fitted to page width, with the form text as the title. The preview
        ' button makes the same call with the preview flag set to True.
        Call New JalveRix.clPrintPreview().PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, False, Me.Text, False)
    End Sub
    Private Sub btPreview_Click(sender As Object, e As EventArgs) Handles btPreview.Click
        Call New JalveRix.clPrintPreview().PrintFlex(vs, Me, C1.Win.C1FlexGrid.PrintGridFlags.FitToPageWidth, True, Me.Text, False)
    End Sub
End Class
