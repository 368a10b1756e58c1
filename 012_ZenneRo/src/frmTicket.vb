' Edits one sales ticket at a time: a header with reference, customer, reservation, payment method
' and date, and a grid of product lines with nights, quantity, price and line total. Loadticket
' fills the form from tblticket and tblticketdetail, and Save writes it back by inserting or
' updating the header, then deleting and reinserting every line. The navigation buttons call
' Loadticket with neighbouring ids. The fields cTicketid, cCustomerid and cReservationid carry the
' shown ticket between these calls, and each handler opens its own connection, passes it down and
' closes it.
Imports ADODB
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports JalveRix

Public Class frmTicket

    ''' <summary>
    ''' Used for opening and closing connections, reading the id generated by an insert, and
    ''' reporting every caught exception.
    ''' </summary>
    Private mysql As New clMySQL
    Private cCustomerid As Long = 0
    Private cReservationid As Long = 0
    ''' <summary>
    ''' Id of the ticket on screen; 0 means a new ticket that Save must insert rather than update.
    ''' </summary>
    Private cTicketid As Long = 0
    ''' <summary>
    ''' Mirrors the ticket's fldupdatable flag through UpdatePossible; when False, Save returns
    ''' without writing anything.
    ''' </summary>
    Private blnupdate As Boolean = True
    ''' <summary>
    ''' Stays False until the Load handler finishes, so setting chkPrint from the stored setting
    ''' during load is not written back as a change.
    ''' </summary>
    Private boloaded As Boolean = False
    Private cm As New JalveRix.clCommon

    Private Sub translate()
        Try
            If _ML = True Then Exit Sub

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)

        End Try
    End Sub
    ''' <summary>
    ''' Writes the header first, because the detail rows need its id, then replaces all detail rows
    ''' in one multi-row insert. Grid columns 3, 4 and 5 go to fldnights, fldqty and fldprice, the
    ''' same columns Loadticket reads them from, whatever the local variable names suggest.
    ''' </summary>
    Private Sub Save(ByVal dbconn As ADODB.Connection)
        Try
            Dim strInsert As String
            Dim strUpdate As String
            Dim lngrows As Integer

            Dim intprice As Double
            Dim intdays As Long
            Dim intTVA As Double

            ' A ticket loaded as not updatable is left untouched in the database.
            If Not blnupdate Then Exit Sub
            If cbPay.SelectedIndex = -1 Then cbPay.SelectedIndex = 0
            If cTicketid = 0 Then

                ' The new row's id comes from the database; the user's reference text goes through
                ' the "?" parameter, not into the SQL text.
                strInsert = " insert into tblticket (fldticketid,flddatetime,flduserid,fldpayementid,fldref1,fldupdatable,fldterminal,fldaccounting,fldreservationid,fldcustomerid)values"
                strInsert += "(0,now()," & CurrentUser & "," & DirectCast(cbPay.SelectedItem, lstItem).GetID & ","
                strInsert += "?,1," & intTerminal & ",0," & cReservationid & "," & cCustomerid & ")"

                Dim cmdInsert As New ADODB.Command
                AddParameter(cmdInsert, DataTypeEnum.adVarWChar, txtRef.Text)
                cmdInsert.ActiveConnection = dbconn
                cmdInsert.CommandText = strInsert
                cmdInsert.CommandType = CommandTypeEnum.adCmdText
                cmdInsert.Execute()


                txtDate.Text = Now
                ' Must run on the same connection right after the insert to get the generated id,
                ' which the detail rows below store as their ticket id.
                cTicketid = mysql.GetInsertID(dbconn)
                lblticketid.Text = cTicketid
            Else
                ' Only the reference, customer, reservation and payment method are rewritten;
                ' date, user and terminal keep their first-saved values.
                strUpdate = " update tblticket set fldref1 = ?, fldcustomerid = " & cCustomerid & ",fldreservationid = " & cReservationid
                strUpdate &= ",fldpayementid = " & DirectCast(cbPay.SelectedItem, lstItem).GetID & " WHERE fldticketid = " & cTicketid & ";"
                Dim cmdUpdate As New ADODB.Command
                AddParameter(cmdUpdate, DataTypeEnum.adVarWChar, txtRef.Text)
                cmdUpdate.ActiveConnection = dbconn
                cmdUpdate.CommandText = strUpdate
                cmdUpdate.CommandType = CommandTypeEnum.adCmdText
                cmdUpdate.Execute()
            End If
            '################# details opslaan
            strInsert = ""
            Dim cmdDetail As New ADODB.Command

            ' Row 0 is the grid header, so data rows run from 1. A Double used as a condition is
            ' True when nonzero, so a line is kept only if nights, quantity and price are all
            ' nonzero: 2 nights, 3 units at 10 is kept, while a line with quantity 0 is dropped.
            For lngrows = 1 To vs.Rows.Count - 1
                intdays = vs(lngrows, 3)
                intprice = vs(lngrows, 4)
                intTVA = vs(lngrows, 5)
                If intdays * intprice * intTVA Then
                    If strInsert.Length > 0 Then strInsert &= ","
                    ' Each kept row adds eight placeholders, and the eight AddParameter calls
                    ' below must stay in the same order. The product id is bound twice, once for
                    ' fldproductid and once for the subquery that copies the product's current
                    ' fldtva. The grid row number becomes fldsequence.
                    strInsert += "(?,?,?,?,?,?,(select fldtva from tblproducts where fldproductid = ?),?)"
                    AddParameter(cmdDetail, DataTypeEnum.adBigInt, cTicketid)
                    AddParameter(cmdDetail, DataTypeEnum.adInteger, lngrows)
                    AddParameter(cmdDetail, DataTypeEnum.adBigInt, CLng(vs(lngrows, 1)))
                    AddParameter(cmdDetail, DataTypeEnum.adVarWChar, CStr(vs(lngrows, 2)))
                    AddParameter(cmdDetail, DataTypeEnum.adBigInt, intdays)
                    AddParameter(cmdDetail, DataTypeEnum.adDouble, intprice)
                    AddParameter(cmdDetail, DataTypeEnum.adBigInt, CLng(vs(lngrows, 1)))
                    AddParameter(cmdDetail, DataTypeEnum.adDouble, intTVA)

                End If
            Next
            ' Existing lines are deleted even when no grid row qualifies, so saving a ticket with
            ' no valid lines leaves it with none.
            dbconn.Execute("delete from tblticketdetail where fldticketid = " & cTicketid & ";")
            If strInsert.Length > 0 Then
                strInsert = "INSERT INTO tblticketdetail (fldticketid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldtva,fldprice)values" & strInsert & ";"
                cmdDetail.ActiveConnection = dbconn
                cmdDetail.CommandText = strInsert
                cmdDetail.CommandType = CommandTypeEnum.adCmdText
                cmdDetail.Execute()
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds one positional input parameter. Text parameters are sized to their length but at least
    ''' 1, so an empty string still gets a valid size; other types pass size 0.
    ''' </summary>
    Private Sub AddParameter(ByVal cmd As ADODB.Command, ByVal dataType As DataTypeEnum, ByVal value As Object)
        Dim size As Integer = 0
        If dataType = DataTypeEnum.adVarWChar Then size = Math.Max(1, CStr(value).Length)
        cmd.Parameters.Append(cmd.CreateParameter("", dataType, ParameterDirectionEnum.adParamInput, size, value))
    End Sub

    ''' <summary>
    ''' Returns True only when the header row exists. On success it sets the three id fields, the
    ''' labels, the edit state and the payment method, then fills the grid. When no row matches, the
    ''' grid is reduced to its header row and the other fields keep their values.
    ''' </summary>
    Public Function Loadticket(ByVal dbconn As ADODB.Connection, ByVal Id As Long) As Boolean
        Dim strselect As String
        Dim rs As ADODB.Recordset
        Dim dblTotal As Double = 0


        Dim i As Integer
        Loadticket = False
        Try
            ' Redraw is switched back on in Finally, so an error while filling cannot leave the
            ' grid frozen.
            vs.Redraw = False
            Dim pCommon As New clCommon
            strselect = " select fldticketid, flddatetime,fldpayementid,fldref1,fldupdatable,fldreservationid,fldcustomerid,fldaccounting from tblticket where fldticketid = " & Id & ";"
            rs = New ADODB.Recordset
            rs.Open(strselect, dbconn)
            If Not rs.EOF Then
                cTicketid = rs.Fields("fldticketid").Value
                lblticketid.Text = cTicketid
                txtDate.Text = rs.Fields("flddatetime").Value
                txtRef.Text = rs.Fields("fldref1").Value
                cCustomerid = rs.Fields("fldcustomerid").Value
                ' A customer id of 0 means no customer is linked, and the label is cleared.
                If cCustomerid > 0 Then lblCustomer.Text = pCommon.SetFullCustomer(dbconn, rs.Fields("fldcustomerid").Value) Else lblCustomer.Text = ""
                cReservationid = rs.Fields("fldreservationid").Value
                If cReservationid = 0 Then mnbtReservation.Visible = False Else mnbtReservation.Visible = True
                If rs.Fields("fldaccounting").Value Then
                    lblstatus.Text = "Gefactureerd!"
                Else
                    lblstatus.Text = ""
                End If
                UpdatePossible(rs.Fields("fldupdatable").Value)
                SetPayment(dbconn, rs.Fields("fldpayementid").Value)
                Loadticket = True


            End If
            rs.Close()
            dblTotal = 0
            If Loadticket Then
                ' Line totals are computed by the query as nights × quantity × price, the same
                ' formula vs_AfterEdit uses, so loaded and edited rows agree: 2 × 3 × 10 gives 60.
                strselect = " SELECT fldproductid,flddescription,fldnights,fldqty,fldprice,(fldnights*fldqty*fldprice)as total from tblticketdetail where fldticketid = " & cTicketid & " ORDER BY fldsequence;"
                rs = New ADODB.Recordset
                rs.Open(strselect, dbconn)
                vs.Rows.Count = rs.RecordCount + 1
                i = 1
                Do While Not rs.EOF
                    vs(i, 1) = rs.Fields("fldproductid").Value
                    vs(i, 2) = rs.Fields("flddescription").Value
                    vs(i, 3) = rs.Fields("fldnights").Value
                    vs(i, 4) = rs.Fields("fldqty").Value
                    vs(i, 5) = rs.Fields("fldprice").Value
                    vs(i, 6) = rs.Fields("total").Value
                    dblTotal += rs.Fields("total").Value
                    i += 1
                    rs.MoveNext()

                Loop

                rs.Close()
            Else
                vs.Rows.Count = 1
            End If
            ' The sum of the line totals is formatted as currency; it is 0 when the ticket was not
            ' found.
            txtTotal.Text = pCommon.GetCurformat(dblTotal)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            vs.Redraw = True
        End Try


    End Function

    ''' <summary>
    ''' Selects the list entry whose id matches. If there is none, the method is read from
    ''' tblpaymethods and appended, so a saved ticket still shows its method. If that lookup also
    ''' fails, nothing stays selected.
    ''' </summary>
    Private Sub SetPayment(ByVal dbconn As ADODB.Connection, ByVal Id As Long)
        Try
            Dim lststItem As JalveRix.clsLibrary.lstItem
            Dim rs As ADODB.Recordset
            Dim x As Integer
            cbPay.SelectedIndex = -1
            For x = 0 To cbPay.Items.Count - 1
                lststItem = cbPay.Items(x)
                If lststItem.GetID = Id Then
                    cbPay.SelectedIndex = x
                    Exit For
                End If


            Next
            If cbPay.SelectedIndex = -1 Then
                rs = New ADODB.Recordset
                rs.Open(" SELECT fldpayid,fldmethod from tblpaymethods where fldpayid = " & Id & ";", dbconn)
                If Not rs.EOF Then
                    cbPay.Items.Add(New JalveRix.clsLibrary.lstItem(rs.Fields("fldpayid").Value, rs.Fields("fldmethod").Value, "", 0))
                    cbPay.SelectedIndex = cbPay.Items.Count - 1
                End If
                rs.Close()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub
    ''' <summary>
    ''' Applies the ticket's updatable flag to Save and to every control that could change the
    ''' ticket.
    ''' </summary>
    Private Sub UpdatePossible(ByVal value As Boolean)

        blnupdate = value
        txtRef.ReadOnly = Not value
        mnbtAdd.Enabled = value
        mnbtSave.Enabled = value
        cmdDeleteLine.Enabled = value
        btChangeCustomer.Visible = value
        cbPay.Enabled = value

    End Sub

    ''' <summary>
    ''' Tries ticket id 1 and falls back to an empty new ticket when that id does not exist.
    ''' </summary>
    Private Sub mnbtFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtFirst.Click


        Dim dbconn As ADODB.Connection
        Try
            dbconn = mysql.open("", "", "", "", True)
            If Not Loadticket(dbconn, 1) Then SetNew()
            mysql.Close(dbconn)


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub
    ''' <summary>
    ''' Resets the form to an unsaved ticket (id 0) and may pre-fill product lines. ST3(157) is
    ''' split on ";", and each numeric part is added as a product with quantity 0. For "12;x;7",
    ''' products 12 and 7 are added. Because Save skips rows whose product is zero, these lines are
    ''' stored only once a quantity is entered.
    ''' </summary>
    Private Sub SetNew()
        UpdatePossible(True)
        Dim pc As New clCommon
        txtTotal.Text = pc.GetCurformat(0)

        vs.Rows.Count = 1
        txtRef.Text = ""
        txtDate.Text = ""
        cCustomerid = 0
        lblCustomer.Text = ""
        lblstatus.Text = ""
        cReservationid = 0
        cTicketid = 0
        lblticketid.Text = cTicketid
        If cbPay.Items.Count > 0 Then cbPay.SelectedIndex = 0

        If clGlobal.ST3(157).Length > 0 Then
            Dim dbconn As ADODB.Connection
            Dim tmp() As String
            Dim str As String


            dbconn = mysql.open("", "", "", "", True)
            tmp = Split(clGlobal.ST3(157), ";")
            For Each str In tmp
                If IsNumeric(str) Then
                    Addproduct(dbconn, str, 0)
                End If
            Next
            mysql.Close(dbconn)

        End If


    End Sub

    Private Sub mnbtNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNew.Click
        SetNew()
    End Sub

    ''' <summary>
    ''' Shows the linked reservation only when the ticket has one.
    ''' </summary>
    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtReservation.Click
        Try
            If cReservationid > 0 Then clGlobal.Mainform.ShowReservation(cReservationid)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    Private Sub mnbtShowCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtShowCustomer.Click
        Dim dbconn As ADODB.Connection
        Try
            If cCustomerid > 0 Then
                dbconn = mysql.open("", "", "", "", True)
                clGlobal.Mainform.ShowCustomer(dbconn, cCustomerid)
                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub btChangeCustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        Try
            Dim pcm As New clCommon
            Dim lngid As Long
            Dim dbconn As ADODB.Connection
            ' A returned id of 0 or less means no customer was chosen, and the current customer
            ' stays.
            lngid = pcm.GetCustomerID(255, "")
            If lngid > 0 Then
                cCustomerid = lngid
                dbconn = mysql.open("", "", "", "", True)
                lblCustomer.Text = pcm.SetFullCustomer(dbconn, lngid)
                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Ids may have gaps, so it steps back one id at a time until Loadticket succeeds. From ticket
    ''' 50 it tries 49 down to -51, at most 101 attempts. A successful load changes cTicketid and
    ''' ends the loop through blnerror.
    ''' </summary>
    Private Sub mnbtPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrevious.Click
        Dim dbconn As ADODB.Connection
        Dim blnerror As Boolean
        Dim lngid As Long
        Try
            If cTicketid > 1 Then
                dbconn = mysql.open("", "", "", "", True)
                lngid = cTicketid
                blnerror = False
                Do Until blnerror Or lngid < cTicketid - 100
                    lngid -= 1
                    blnerror = Loadticket(dbconn, lngid)

                Loop

                mysql.Close(dbconn)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub mnbtLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtLast.Click
        Dim dbconn As ADODB.Connection
        Try
            dbconn = mysql.open("", "", "", "", True)
            GetLastTicket(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Loads the highest ticket id. On an empty table that id is 0, no row is found and the grid is
    ''' cleared.
    ''' </summary>
    Public Function GetLastTicket(ByVal dbconn As ADODB.Connection) As Boolean
        Dim lngid As Long
        GetLastTicket = False
        Try
            lngid = GetLastTicketID(dbconn)
            Loadticket(dbconn, lngid)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Function

    ''' <summary>
    ''' Returns 0 when the table is empty, because MAX then yields NULL.
    ''' </summary>
    Private Function GetLastTicketID(ByVal dbconn As ADODB.Connection) As Long
        Dim rs As ADODB.Recordset
        GetLastTicketID = 0
        Try
            rs = New ADODB.Recordset
            rs.Open(" SELECT MAX(fldticketid) as last from tblticket;", dbconn)
            If Not IsDBNull(rs.Fields("last").Value) Then GetLastTicketID = rs.Fields("last").Value
            rs.Close()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Function

    ''' <summary>
    ''' Moves forward the same way Previous moves back, but only while the current id is below the
    ''' highest one, trying at most 101 ids past the current.
    ''' </summary>
    Private Sub mnbtNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtNext.Click
        Dim dbconn As ADODB.Connection
        Dim lngLastid As Long
        Dim blnerror As Boolean
        Dim lngid As Long
        Try
            dbconn = mysql.open("", "", "", "", True)
            lngLastid = GetLastTicketID(dbconn)
            If cTicketid < lngLastid Then
                lngid = cTicketid
                blnerror = False
                Do Until blnerror Or lngid > cTicketid + 100
                    lngid += 1
                    blnerror = Loadticket(dbconn, lngid)

                Loop

            End If
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Walks from the last row upward so removing a row does not shift the rows not yet checked;
    ''' row 0, the header, is never removed.
    ''' </summary>
    Private Sub cmdDeleteLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteLine.Click

        Dim i As Long
        Try

            For i = vs.Rows.Count - 1 To 1 Step -1
                If vs.Rows(i).Selected Then vs.Rows.Remove(i)
            Next
            CalcTotal()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub


    ''' <summary>
    ''' SelectProduct returns the chosen product id, with 0 meaning nothing was picked. The
    ''' connection is closed and redraw restored in Finally whatever happens.
    ''' </summary>
    Private Sub mnbtAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtAdd.Click
        Dim dbconn = mysql.open("", "", "", "", True)
        Try
            Dim lngrows As Long
            Dim strName As String = ""

            lngrows = cm.SelectProduct(dbconn, strName, 255, ST1(317))
            vs.Redraw = False
            If lngrows Then
                Addproduct(dbconn, lngrows)

            End If
            CalcTotal()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            mysql.Close(dbconn)
            vs.Redraw = True

        End Try
    End Sub


    ''' <summary>
    ''' Appends one grid row for the product, or nothing if the id is not in tblproducts. The line
    ''' total is set directly rather than through vs_AfterEdit. The caller recalculates the ticket
    ''' total.
    ''' </summary>
    Private Sub Addproduct(ByVal dbconn As ADODB.Connection, ByVal productid As Long, Optional ByVal DefaultQTY As Double = 1)
        Dim rs As New ADODB.Recordset
        Dim lngrowid As Integer

        rs.Open(" SELECT fldproductid,flddescription,fldtva,flddefaultprice,fldarticlenr from tblproducts where fldproductid = " & productid & ";", dbconn)
        If Not rs.EOF Then
            vs.Rows.Count += 1
            lngrowid = vs.Rows.Count - 1
            vs(lngrowid, 1) = rs.Fields("fldproductid").Value
            vs(lngrowid, 2) = rs.Fields("flddescription").Value
            ' New lines start at one night and the given quantity. The line total starts at the
            ' default price times the quantity.
            vs(lngrowid, 3) = 1
            vs(lngrowid, 4) = DefaultQTY
            vs(lngrowid, 5) = rs.Fields("flddefaultprice").Value
            vs(lngrowid, 6) = rs.Fields("flddefaultprice").Value * DefaultQTY



        End If
        rs.Close()
    End Sub

    ''' <summary>
    ''' Sums column 6 of the data rows. The total box is written in Finally, so after an error it
    ''' shows the partial sum reached so far.
    ''' </summary>
    Private Sub CalcTotal()
        Dim dblTotal As Double = 0
        Dim i As Integer
        Try

            For i = 1 To vs.Rows.Count - 1

                dblTotal += vs(i, 6)

            Next

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            Dim cc As New clCommon
            txtTotal.Text = cc.GetCurformat(dblTotal)

        End Try

    End Sub

    ''' <summary>
    ''' Only edits to nights, quantity or price (columns 3 to 5) recompute the line total: nights 2,
    ''' quantity 3, price 10 gives 60 in column 6, and then the ticket total is refreshed.
    ''' </summary>
    Private Sub vs_AfterEdit(ByVal sender As Object, ByVal e As C1.Win.C1FlexGrid.RowColEventArgs) Handles vs.AfterEdit

        Try

            If e.Col = 3 Or e.Col = 4 Or e.Col = 5 Then

                Dim pr As Double = CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 3) * CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 4) * CType(sender, C1.Win.C1FlexGrid.C1FlexGrid).GetData(e.Row, 5)

                vs(e.Row, 6) = pr
                CalcTotal()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Fills the payment list from PayMethodes, restores the print-on-close choice stored under
    ''' this form's name, and opens a new ticket when ST1(265) is set. boloaded is set in Finally,
    ''' so a failed load still enables saving that choice.
    ''' </summary>
    Private Sub frmTicket_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            If VIRTUAL Then Me.mnBTPreview.Visible = False
            translate()
            For Each lstitem As JalveRix.clsLibrary.lstItem In PayMethodes
                cbPay.Items.Add(lstitem)
            Next
            If cbPay.Items.Count > 0 Then cbPay.SelectedIndex = 0
            mnbtReservation.Visible = ST1(2)
            Dim blnPrintClose As Boolean = CBool(cm.GetRegister(Me.Name, "PrintOnClose", "0"))
            chkPrint.Checked = blnPrintClose
            If ST1(265) Then SetNew()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            boloaded = True
        End Try

    End Sub

    Private Sub mnbtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtSave.Click
        Dim dbconn As ADODB.Connection
        Try
            dbconn = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Only changes the customer shown on screen; the database is updated on the next Save.
    ''' </summary>
    Private Sub btChangeCustomer_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChangeCustomer.Click
        Try
            Dim pcm As New clCommon
            Dim lngid As Long
            Dim dbconn As ADODB.Connection
            lngid = pcm.GetCustomerID(255, "")
            If lngid > 0 Then
                cCustomerid = lngid
                dbconn = mysql.open("", "", "", "", True)
                lblCustomer.Text = pcm.SetFullCustomer(dbconn, lngid)
                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

  
    Private Sub mnbtPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtPrint.Click
        print()
    End Sub

    ''' <summary>
    ''' Prints only a ticket that has been saved, meaning its id is above 0.
    ''' </summary>
    Private Sub print()
        Try

            If cTicketid > 0 Then
                Dim pcpreview As New clPrintPreview
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                pcpreview.PrintTemplate(dbconn, TemplateType.Ticket, cTicketid, False, 1, False)
                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    ''' <summary>
    ''' Same template call as printing, with different flag and number arguments, again only for a
    ''' saved ticket.
    ''' </summary>
    Private Sub mnBTPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTPreview.Click
        Try

            If cTicketid > 0 Then
                Dim pcpreview As New clPrintPreview
                Dim dbconn As ADODB.Connection
                dbconn = mysql.open("", "", "", "", True)
                pcpreview.PrintTemplate(dbconn, TemplateType.Ticket, cTicketid, True, 2, False)
                mysql.Close(dbconn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try

    End Sub

    ''' <summary>
    ''' Loads the id returned by the search dialog only when the dialog ends with OK.
    ''' </summary>
    Private Sub mnbtOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnbtOpen.Click
        Try

            Dim frm As New frmSearchtTicket
            Dim dbconn As ADODB.Connection

            If (frm.ShowDialog = DialogResult.OK) Then
                dbconn = mysql.open("", "", "", "", True)
                Loadticket(dbconn, frm.Result)
                mysql.Close(dbconn)
            End If
            frm.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub


    ''' <summary>
    ''' Deleting the whole ticket needs ST1(224) set, a right mouse button release on the
    ''' delete-line button, a saved ticket and a confirmation that defaults to No. Higher ids in
    ''' both tables are shifted down by one, so deleting 5 of 1 to 8 turns 6 to 8 into 5 to 7, and
    ''' AUTO_INCREMENT is then reset to max + 1, here 8.
    ''' </summary>
    Private Sub cmdDeleteLine_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles cmdDeleteLine.MouseUp
        If ST1(224) Then
            If e.Button = Windows.Forms.MouseButtons.Right Then
                If Not cTicketid = 0 Then
                    If MessageBox.Show("Ticket verwijderen?", IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        Dim dbconn = mysql.open("", "", "", "", True)
                        Dim strSql As String = ""
                        Try


                            strSql = "delete from tblticket where fldticketid = " & cTicketid & ";"
                            dbconn.Execute(strSql)


                            strSql = "delete from tblticketdetail where fldticketid = " & cTicketid & ";"
                            dbconn.Execute(strSql)

                            strSql = "update tblticket set fldticketid = fldticketid - 1 where fldticketid > " & cTicketid & ";"
                            dbconn.Execute(strSql)

                            strSql = "update tblticketdetail set fldticketid = fldticketid - 1 where fldticketid > " & cTicketid & ";"
                            dbconn.Execute(strSql)

                            'Corrigeren auto extension
                            Dim rs As New ADODB.Recordset
                            Dim lngMax As Long = 0
                            strSql = "select max(fldticketid) as max from tblticket;"
                            rs.Open(strSql, dbconn)
                            If Not IsDBNull(rs.Fields("max").Value) Then lngMax = rs.Fields("max").Value
                            rs.Close()
                            lngMax += 1

                            strSql = "ALTER TABLE tblticket AUTO_INCREMENT = " & lngMax & ";"
                            dbconn.Execute(strSql)

                            ' Shows the ticket before the deleted one, or an empty new ticket when
                            ' none exists.
                            If Not Loadticket(dbconn, cTicketid - 1) Then SetNew()


                        Catch ex As Exception
                            ' The statement being executed is passed along so the error report
                            ' shows which step failed.
                            mysql.Errorhandler(ex.Message, ex.ToString, True, strSql)
                        Finally
                            mysql.Close(dbconn)
                        End Try
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Stores the choice as "1" or "0" under this form's name, the value the Load handler reads
    ''' back.
    ''' </summary>
    Private Sub chkPrint_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPrint.CheckedChanged

        If boloaded Then cm.SaveRegister(Me.Name, "PrintOnClose", IIf(chkPrint.Checked, "1", "0"))
    End Sub

    Private Sub cbPay_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbPay.DropDown
        Dim pcm As New clCommon
        pcm.GetCombo(sender)

    End Sub

    Private Sub btmnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Saves, prints if chosen, and closes. Close is in Finally, so the form closes even when
    ''' saving or printing raises an error.
    ''' </summary>
    Private Sub btmnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmnOK.Click
        Dim dbconn As ADODB.Connection
        Try
            dbconn = mysql.open("", "", "", "", True)
            Save(dbconn)
            mysql.Close(dbconn)
            If chkPrint.Checked Then
                print()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        Finally
            Me.Close()
        End Try

    End Sub

  
End Class
