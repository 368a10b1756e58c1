' Reports, for each chosen product, how many reservations begin in a date range and the summed
' adults, children, animals and persons on them. The chosen product ids are stored as one
' semicolon-separated string under "ReservationPerProduct"/"Products". Load parses that string
' into lstproducts. Adding or removing a product rewrites the string through productstostring and
' then calls DoSearch again. DoSearch opens one connection, runs one aggregate query per product
' id and adds a grid row per result. Loading the form fills no rows; the first search comes from a
' button.
Imports JalveRix
Imports ADODB
Imports C1.Win.C1FlexGrid
Imports JalveRix.clsLibrary
Public Class frmReservationPerProduct
    Dim cm As New clCommon
    Dim lstproducts As New List(Of Long)

    ''' <summary>
    ''' The default range is the whole current calendar year, 1 January to 31 December, and both
    ''' ends count as included in the search.
    ''' </summary>
    Dim dtstart As Date = DateSerial(Now.Year, 1, 1)
    Dim dtend As Date = DateSerial(Now.Year, 12, 31)
    Private mysql As New clMySQL
    Private Sub btExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub frmReservationPerProduct_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Products As String = cm.GetRegister("ReservationPerProduct", "Products", "")

        lblperiode.Text = "Periode : " & dtstart & " <-> " & dtend
        Dim lst() As String
        lst = Products.Split(";"c)
        For Each a As String In lst
            ' Empty segments are skipped, as are those from an empty stored value or a trailing
            ' ";". The placeholder "0" is also skipped, so neither becomes a product id.
            If a.Length > 0 And a <> "0" Then
                lstproducts.Add(CLng(a))
            End If
        Next

    End Sub
    ''' <summary>
    ''' Joins the ids with ";" only between items, so {12, 7} gives "12;7" and an empty list gives
    ''' "". This is the same format the load handler parses.
    ''' </summary>
    Private Function productstostring() As String
        Dim result As String = ""
        For Each a As Long In lstproducts
            If result.Length > 0 Then result &= ";"
            result &= a
        Next
        Return result
    End Function
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPeriod.Click

        cm.Selectdates(dtstart, dtend)
        lblperiode.Text = "Periode : " & dtstart & " <-> " & dtend
        DoSearch()
    End Sub
    

    Private Sub DoSearch()
        Const functionname As String = "DoSearch"
        Dim schema As String = ""
        Me.Cursor = Cursors.WaitCursor
        vs.Redraw = False
        Dim conn As Connection = mysql.open("", "", "", "", True)
        Try
            ' Keeping only the first row drops the previous results, so each search rebuilds every
            ' product row from the start.
            vs.Rows.Count = 1
            For Each a As Long In lstproducts
                ' A reservation counts for product a if an invoice detail line for that
                ' reservation has the product or a reservation-products entry names it. Its begin
                ' date must also fall in the range; yyyy-MM-dd keeps the comparison in date order.
                ' Persons sums adults, child1 and child2 only.
                schema = "select count(fldreservationid) as reservations, sum(fldadults) as adults,sum(fldchild1) as child1, sum(fldchild2) as child2 ,sum(fldanimals) as animals, sum(fldadults+fldchild1+fldchild2) as persons ,(select flddescription from tblproducts where fldproductid = " & a & ") as product " & _
                        " from tblreservation " & _
                        " where ( " & _
                        " fldreservationid in " & _
                        " (select fldreservationid from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid and fldproductid = " & a & ") " & _
                        " or " & _
                        " fldreservationid in " & _
                        " (select fldreservationid from tblreservationproducts where fldproductid = " & a & ") " & _
                        " ) " & _
                        " and fldbegindate >= '" & Format(dtstart, "yyyy-MM-dd") & "' and fldbegindate <='" & Format(dtend, "yyyy-MM-dd") & "';"

                Dim rs As New Recordset
                rs.Open(schema, conn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                ' An aggregate query without GROUP BY returns one row even when nothing matches.
                ' In that case reservations is 0 and the sums are NULL.
                If rs.EOF = False Then
                    vs.Rows.Count += 1
                    ' Storing the id in the lstItem lets the remove handler read it back with
                    ' GetID.
                    vs(vs.Rows.Count - 1, "product") = New lstItem(a, rs("product").Value, "", 0)
                    vs(vs.Rows.Count - 1, "reservation") = rs("reservations").Value
                    vs(vs.Rows.Count - 1, "persons") = rs("persons").Value
                    vs(vs.Rows.Count - 1, "adults") = rs("adults").Value
                    vs(vs.Rows.Count - 1, "child1") = rs("child1").Value
                    vs(vs.Rows.Count - 1, "child2") = rs("child2").Value
                    vs(vs.Rows.Count - 1, "animal") = rs("animals").Value
                End If
                rs.Close()
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            vs.Redraw = True
            ' Redraw is restored and the connection closed even after an error. The exception is
            ' caught, so the cursor reset below still runs.
            mysql.Close(conn)
        End Try
        
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btProduct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btProduct.Click
        Const functionname As String = "btProduct_Click"

        Dim conn As Connection = mysql.open("", "", "", "", True)
        Try
            Dim errormessage As String = ""
            Dim id As Long = cm.SelectProduct(conn, errormessage, clGlobal.enTypeProduct.Normal, False)
            If id > 0 Then
                Dim exist As Boolean = False
                ' This duplicate check keeps each id once. The list is still saved and the search
                ' rerun when the id was already present.
                If IsNothing(lstproducts) = False Then
                    For Each a As Long In lstproducts
                        If a = id Then
                            exist = True
                        End If
                    Next
                End If
                If exist = False Then
                    lstproducts.Add(id)
                End If
                cm.SaveRegister("ReservationPerProduct", "Products", productstostring())
                DoSearch()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        Finally
            mysql.Close(conn)
        End Try
    End Sub

    
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        DoSearch()
    End Sub

    Private Sub ToolStripButton2_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' Selection index 0 is the row kept at search time, so only result rows can be removed.
        If vs.RowSel > 0 Then
            Dim a As lstItem = vs(vs.RowSel, "product")
            ' List.Remove drops the first matching id and does nothing if the id is absent.
            lstproducts.Remove(a.GetID)
            cm.SaveRegister("ReservationPerProduct", "Products", productstostring())
            DoSearch()
        End If
    End Sub

    Private Sub btPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btPrint.Click
        Dim print As New clPrintPreview
        ' The print title joins the form caption and the period label so the printout shows which
        ' range it covers.
        print.PrintFlex(vs, clGlobal.Mainform, PrintGridFlags.ActualSize, False, Me.Text & " ==> " & lblperiode.Text, False)
    End Sub
End Class
