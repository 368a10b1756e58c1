''' <summary>
''' Picks one invoice (or several) of a customer and/or reservation. Column 1 of vsInvoice holds
''' the invoice id; result is the id picked with OK.
''' </summary>
Public Class frmSearchInvoice
    Inherits Form

    ''' <summary>
    ''' Stays 0 unless the dialog closes with OK while a data row is current, because only
    ''' FormClosing sets it.
    ''' </summary>
    Public result As Long = 0
    Friend WithEvents vsInvoice As New C1.Win.C1FlexGrid.C1FlexGrid With {.Dock = DockStyle.Fill, .AllowEditing = False}
    Friend WithEvents rbSortAsc As New RadioButton With {.Text = "Oplopend", .AutoSize = True}
    Friend WithEvents rbSortDesc As New RadioButton With {.Text = "Aflopend", .AutoSize = True, .Checked = True}
    Private mysql As New clMySQL
    ''' <summary>
    ''' Both ids are kept so that a change of sort order can run the query again with the same
    ''' filter.
    ''' </summary>
    Private customerid As Long, reservationid As Long

    Public Sub New()
        Text = "Factuur zoeken"
        StartPosition = FormStartPosition.CenterParent
        ClientSize = New Size(640, 420)
        ' Column 0 is left blank, column 1 holds the hidden id and columns 2 to 6 show the data.
        vsInvoice.Cols.Count = 7
        vsInvoice.Rows.Count = 1
        Dim captions = {"", "id", "Jaar", "Nummer", "Datum", "Klant", "Totaal"}
        For c = 1 To 6
            vsInvoice(0, c) = captions(c)
        Next
        vsInvoice.Cols(1).Visible = False
        Dim bar As New FlowLayoutPanel With {.Dock = DockStyle.Bottom, .Height = 34}
        bar.Controls.AddRange({rbSortAsc, rbSortDesc, New Button With {.Text = "OK", .DialogResult = DialogResult.OK}, New Button With {.Text = "Annuleren", .DialogResult = DialogResult.Cancel}})
        Controls.Add(vsInvoice)
        Controls.Add(bar)
    End Sub

    ''' <summary>Lists the invoices of the customer and/or reservation (0 = any); multi allows
    ''' picking several rows.</summary>
    Public Sub Init(ByVal lcustomer As Long, ByVal lReservation As Long, ByVal multi As Boolean)
        customerid = lcustomer
        reservationid = lReservation
        ' ListBox mode lets the user select several rows; Row mode allows one.
        vsInvoice.SelectionMode = If(multi, C1.Win.C1FlexGrid.SelectionModeEnum.ListBox, C1.Win.C1FlexGrid.SelectionModeEnum.Row)
        LoadInvoices()
    End Sub

    Private Sub LoadInvoices()
        Dim cn = mysql.open()
        Try
            ' Each id is passed twice because each ? binds the next argument in order. A 0 makes
            ' "? = 0" true, so that filter is skipped. For example, customer 12 and reservation 0
            ' list every invoice of customer 12. An invoice with no detail lines totals 0, and one
            ' with no contact at index 0 shows an empty name.
            Dim rs = RunSql(cn, "select fldinvoiceid, fldinvoiceyear, fldinvoicenumber, fldinvoicedate," &
                " ifnull((select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts c where c.fldcustomerid = tblinvoice.fldcustomerid and c.fldindex = 0),'') as name," &
                " ifnull((select sum(fldnights*fldqty*fldprice) from tblinvoicedetail d where d.fldinvoiceid = tblinvoice.fldinvoiceid),0) as total" &
                " from tblinvoice where (? = 0 or fldcustomerid = ?) and (? = 0 or fldreservationid = ?) order by fldinvoiceid" & If(rbSortAsc.Checked, "", " desc") & ";",
                customerid, customerid, reservationid, reservationid)
            ' Cutting back to the header row makes a reload replace the rows instead of appending
            ' to them.
            vsInvoice.Rows.Count = 1
            Do While Not rs.EOF
                Dim r = vsInvoice.Rows.Count
                vsInvoice.Rows.Count = r + 1
                vsInvoice(r, 1) = rs.Fields("fldinvoiceid").Value
                vsInvoice(r, 2) = rs.Fields("fldinvoiceyear").Value
                vsInvoice(r, 3) = rs.Fields("fldinvoicenumber").Value
                vsInvoice(r, 4) = rs.Fields("fldinvoicedate").Value
                vsInvoice(r, 5) = rs.Fields("name").Value
                vsInvoice(r, 6) = rs.Fields("total").Value
                rs.MoveNext()
            Loop
            rs.Close()
            vsInvoice.AutoSizeCols()
        Finally
            ' The connection is closed even when the query or the grid fill throws.
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub rbSortAsc_CheckedChanged(sender As Object, e As EventArgs) Handles rbSortAsc.CheckedChanged
        ' Toggling either radio button changes rbSortAsc too, so this one handler covers both.
        ' Until the handle exists, Init does the loading.
        If IsHandleCreated Then LoadInvoices()
    End Sub

    Private Sub vsInvoice_DoubleClick(sender As Object, e As EventArgs) Handles vsInvoice.DoubleClick
        ' Row 0 is the header, so a double-click there does not close the dialog.
        If vsInvoice.Row > 0 Then DialogResult = DialogResult.OK
    End Sub

    Private Sub frmSearchInvoice_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If DialogResult = DialogResult.OK AndAlso vsInvoice.Row > 0 Then result = CLng(vsInvoice(vsInvoice.Row, 1))
    End Sub
End Class
