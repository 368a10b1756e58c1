' Builds a product picker in code, fills its list with the products that are not deleted, and lets
' the user stack product rows with quantities in a grid. On Activeren, each grid row becomes one
' CAT barcode per unit, collected in lstBarcodes. Only when cReservationid is still 0 is a ticket
' written, with one detail line per grid row, and its id kept in NewTicket. Both are public for
' the caller to read after an OK result.
Imports JalveRix
Imports JalveRix.clsLibrary

''' <summary>
''' Swimming-pool codes on the CAT card system, opened by 012 (reservation calculation) and 017 (menu).
''' The products and quantities in vsproducts get one code each from the CAT server (lstBarcodes:
''' id = product, description = product text, info = barcode). Without a reservation the products are
''' booked on a new ticket (NewTicket); with one, the caller adds them to the reservation.
''' </summary>
Public Class frmCATactivateswimmingcodes
    Inherits Form
    Public cReservationid As Long = 0
    Public NewTicket As Long = 0
    Public lstBarcodes As New List(Of lstItem)
    Public vsproducts As New C1.Win.C1FlexGrid.C1FlexGrid
    Friend cbProduct As New ComboBox
    Friend udQty As New NumericUpDown
    Friend WithEvents btAdd As New Button
    Friend WithEvents btOK As New Button
    Friend WithEvents btCancel As New Button
    Private mysql As New clMySQL

    Public Sub New()
        Text = "CAT zwembadcodes activeren"
        ClientSize = New Size(520, 320)
        cbProduct.SetBounds(10, 10, 300, 24)
        cbProduct.DropDownStyle = ComboBoxStyle.DropDownList
        udQty.SetBounds(320, 10, 60, 24)
        udQty.Minimum = 1
        btAdd.SetBounds(390, 8, 120, 26)
        btAdd.Text = "Toevoegen"
        vsproducts.SetBounds(10, 44, 500, 230)
        ' Column 0 is left as the row header, so the four named columns sit at 1 to 4, which the c
        ' + 1 in the loop matches.
        vsproducts.Cols.Count = 5
        Dim names() As String = {"fldproductid", "flddescription", "fldqty", "fldprice"}
        Dim captions() As String = {"Product", "Omschrijving", "Aantal", "Prijs"}
        For c As Integer = 0 To 3
            vsproducts.Cols(c + 1).Name = names(c)
            vsproducts.Cols(c + 1).Caption = captions(c)
        Next
        ' Only the fixed header row remains, so data rows start at 1, as both loops in btOK_Click
        ' assume.
        vsproducts.Rows.Count = 1
        btOK.SetBounds(300, 284, 100, 28)
        btOK.Text = "Activeren"
        btCancel.SetBounds(410, 284, 100, 28)
        btCancel.Text = "Annuleren"
        Controls.AddRange(New Control() {cbProduct, udQty, btAdd, vsproducts, btOK, btCancel})
    End Sub

    Private Sub frmCATactivateswimmingcodes_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim db As ADODB.Connection = mysql.open()
        Dim rs As New ADODB.Recordset
        rs.Open("select fldproductid,flddescription,flddefaultprice from tblproducts where flddeleted = 0 order by flddescription;", db, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
        While Not rs.EOF
            ' The default price travels as text in the item's info slot and is turned back into a
            ' number with CDbl in btAdd_Click; & "" turns a null description into an empty string.
            cbProduct.Items.Add(New lstItem(rs.Fields("fldproductid").Value, rs.Fields("flddescription").Value & "", CStr(rs.Fields("flddefaultprice").Value)))
            rs.MoveNext()
        End While
        rs.Close()
        mysql.Close(db)
        ' Preselecting the first item gives btAdd a selection; with no products, SelectedItem
        ' stays Nothing and btAdd_Click exits.
        If cbProduct.Items.Count > 0 Then cbProduct.SelectedIndex = 0
    End Sub

    Private Sub btAdd_Click(sender As Object, e As EventArgs) Handles btAdd.Click
        Dim p As lstItem = cbProduct.SelectedItem
        If p Is Nothing Then Exit Sub
        vsproducts.Rows.Count += 1
        Dim r As Integer = vsproducts.Rows.Count - 1
        vsproducts(r, "fldproductid") = p.GetID
        vsproducts(r, "flddescription") = p.GetDescription
        vsproducts(r, "fldqty") = CInt(udQty.Value)
        vsproducts(r, "fldprice") = CDbl(p.GetInfo)
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Try
            ' Cleared so that pressing again does not add to codes from an earlier press. Rows
            ' with quantities 2 and 3 give five barcodes but only two ticket detail lines.
            lstBarcodes.Clear()
            For r As Integer = 1 To vsproducts.Rows.Count - 1
                For i As Integer = 1 To CInt(vsproducts(r, "fldqty"))
                    Dim barcode As String = CATCONNECTION.getBarcode()
                    ' An empty code stops at once without setting DialogResult, so the form stays
                    ' open and lstBarcodes holds only the codes fetched so far.
                    If barcode.Length = 0 Then
                        MsgBox("Geen zwembadcode ontvangen van de CAT server.", MsgBoxStyle.Exclamation, "Waarschuwing")
                        Exit Sub
                    End If
                    lstBarcodes.Add(New lstItem(vsproducts(r, "fldproductid"), vsproducts(r, "flddescription"), barcode))
                Next
            Next
            ' The Rows.Count > 1 check skips the ticket when the grid has only its header row.
            If cReservationid = 0 AndAlso vsproducts.Rows.Count > 1 Then
                Dim db As ADODB.Connection = mysql.open()
                RunSql(db, "insert into tblticket (fldticketid,flddatetime,flduserid,fldpayementid,fldref1,fldupdatable,fldterminal,fldaccounting,fldreservationid,fldcustomerid)values(0,now(),?,?,?,1,?,0,0,0);",
                       CurrentUser, CLng(ST2(S2.enDefaultPayMethod)), "zwembadcodes", intTerminal)
                ' Read on the same connection straight after the insert, so it gives the new
                ' tblticket id that every detail row refers to.
                NewTicket = mysql.GetInsertID(db)
                For r As Integer = 1 To vsproducts.Rows.Count - 1
                    ' fldsequence is the grid row number, starting at 1, and the VAT rate is
                    ' copied from the product by the subquery.
                    RunSql(db, "insert into tblticketdetail (fldticketid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldprice,fldtva)values(?,?,?,?,1,?,?,(select fldtva from tblproducts where fldproductid = ?));",
                           NewTicket, r, CLng(vsproducts(r, "fldproductid")), CStr(vsproducts(r, "flddescription")), CDbl(vsproducts(r, "fldqty")), CDbl(vsproducts(r, "fldprice")), CLng(vsproducts(r, "fldproductid")))
                Next
                mysql.Close(db)
            End If
            DialogResult = DialogResult.OK
        Catch ex As Exception
            ' On any error DialogResult stays unset, so the dialog does not close with OK.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub
End Class
