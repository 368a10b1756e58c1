''' <summary>
''' Finds customers entered twice (same name and first name with the same zip code, city, address
''' or birth date, as clCommon.CheckExistingCustomer compares them) and merges a chosen pair: the
''' older record's reservations, invoices and the rest move to the newer one, and the older one is
''' marked deleted (clCommon.ReplaceExistingCustomer).
''' </summary>
Public Class frmDetectDoubleCustomer
    Inherits Form

    ''' <summary>
    ''' ListBox selection lets several rows be picked at once, and btMerge_Click merges each picked
    ''' row; AllowEditing False keeps the listed ids from being typed over.
    ''' </summary>
    Friend WithEvents vs As New C1.Win.C1FlexGrid.C1FlexGrid With {.Name = "vs", .Dock = DockStyle.Fill, .AllowEditing = False, .SelectionMode = C1.Win.C1FlexGrid.SelectionModeEnum.ListBox}
    Friend WithEvents btSearch As New Button With {.Name = "btSearch", .Text = "Zoeken", .Width = 120}
    Friend WithEvents btMerge As New Button With {.Name = "btMerge", .Text = "Samenvoegen", .Width = 120}
    Private mysql As New clMySQL
    Private CM As New clCommon

    Public Sub New()
        Text = "Dubbele klanten"
        ClientSize = New Size(700, 450)
        ' Column 0 stays without a caption, and row 0 is the only row, so the grid starts as a
        ' header with no data.
        vs.Cols.Count = 5
        vs.Rows.Count = 1
        Dim captions = {"", "Klant", "Naam", "Dubbel", "Naam dubbel"}
        For c = 1 To 4
            vs(0, c) = captions(c)
        Next
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        bar.Controls.AddRange({btSearch, btMerge})
        ' The fill grid is added before the top bar, so the bar is docked first and the grid takes
        ' only the space left below it.
        Controls.Add(vs)
        Controls.Add(bar)
    End Sub

    ''' <summary>Lists each customer next to the older customer it doubles.</summary>
    Public Sub SearchDoubles()
        Dim cn = mysql.open()
        Try
            ' Only non-deleted customers whose first contact row has a name, a first name and at
            ' least one of zip code, city, address or birth date are checked, newest id first.
            Dim rs = RunSql(cn, "select i.fldcustomerid, i.fldemail1, c.fldname, c.fldfirstname1, c.fldzipcode, c.fldcity, c.fldadress, c.fldbirthdate" &
                " from tblcustomerids i join tblcustomercontacts c on c.fldcustomerid = i.fldcustomerid and c.fldindex = 0" &
                " where i.flddeleted = 0 and c.fldname <> '' and c.fldfirstname1 <> '' and (c.fldzipcode <> '' or c.fldcity <> '' or c.fldadress <> '' or c.fldbirthdate is not null)" &
                " order by i.fldcustomerid desc;")
            ' Cutting back to the header row makes a repeated search replace earlier results
            ' instead of adding to them.
            vs.Rows.Count = 1
            Do While Not rs.EOF
                Dim id As Long = CLng(rs.Fields("fldcustomerid").Value)
                Dim other As Long = CM.CheckExistingCustomer(TextOrEmpty(rs, "fldemail1"), TextOrEmpty(rs, "fldname"), TextOrEmpty(rs, "fldfirstname1"), TextOrEmpty(rs, "fldzipcode"),
                                                             TextOrEmpty(rs, "fldcity"), TextOrEmpty(rs, "fldadress"), TextOrEmpty(rs, "fldbirthdate"), id, id)
                ' A result of 0 or less adds no row.
                If other > 0 Then
                    Dim r = vs.Rows.Count
                    vs.Rows.Count = r + 1
                    vs(r, 1) = id
                    vs(r, 2) = CM.GetCustomerName(cn, id)
                    vs(r, 3) = other
                    vs(r, 4) = CM.GetCustomerName(cn, other)
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            vs.AutoSizeCols()
        Finally
            ' The connection is closed even when the query throws; the exception still reaches
            ' btSearch_Click, which reports it.
            mysql.Close(cn)
        End Try
    End Sub

    Private Shared Function TextOrEmpty(rs As ADODB.Recordset, field As String) As String
        ' A null field becomes empty text, the same as an empty field.
        Return If(IsDBNull(rs.Fields(field).Value), "", CStr(rs.Fields(field).Value))
    End Function

    Private Sub btSearch_Click(sender As Object, e As EventArgs) Handles btSearch.Click
        Cursor = Cursors.WaitCursor
        Try
            SearchDoubles()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub

    ''' <summary>Merges every selected pair, then searches again.</summary>
    Private Sub btMerge_Click(sender As Object, e As EventArgs) Handles btMerge.Click
        Dim pairs As New List(Of (Long, Long))
        For r = 1 To vs.Rows.Count - 1
            ' Item1 takes the id from column 3 and Item2 the id from column 1, in that order, for
            ' ReplaceExistingCustomer.
            If vs.Rows(r).Selected Then pairs.Add((CLng(vs(r, 3)), CLng(vs(r, 1))))
        Next
        ' With no data row selected, nothing is asked and nothing merges.
        If pairs.Count = 0 Then Exit Sub
        If MessageBox.Show(pairs.Count & " klant(en) samenvoegen?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> DialogResult.Yes Then Exit Sub
        ' All pairs are read before any merge, because the search below rebuilds the grid.
        For Each p In pairs
            CM.ReplaceExistingCustomer(p.Item1, p.Item2)
        Next
        ' PerformClick goes through btSearch_Click, so the new search gets its wait cursor and
        ' error handling.
        btSearch.PerformClick()
    End Sub
End Class
