' Copies last year's advance lines into this year's yearly reservations for a product the user
' picks. Button1 looks up the product and stores its id in productid, which btOK checks before
' doing any work. For each customer with a yearly reservation in the chosen year, btOK finds that
' customer's yearly reservation from the year before. It reads that reservation's invoice lines
' for the product and appends each one, with its quantity negated, to the current reservation's
' product rows.
Imports JalveRix

Public Class frmvoorschotten

    Dim cm As New clCommon
    Dim mysql As New clMySQL
    ''' <summary>
    ''' Zero means no product is chosen; Button1 sets it, and a failed lookup resets it to zero.
    ''' </summary>
    Dim productid As Long = 0
    Private Sub frmvoorschotten_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The list runs from four years back to next year, and the current year is selected before
        ' next year is added. For example, in year Y the items Y-4 to Y give a count of 5, so
        ' index 4 is Y, and Y+1 then goes in at index 5.
        cbYear.Items.Add(Now.Year - 4)
        cbYear.Items.Add(Now.Year - 3)
        cbYear.Items.Add(Now.Year - 2)
        cbYear.Items.Add(Now.Year - 1)
        cbYear.Items.Add(Now.Year)
        cbYear.SelectedIndex = cbYear.Items.Count - 1
        cbYear.Items.Add(Now.Year + 1)
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Dim cn As ADODB.Connection = mysql.open("", "", "", "", True)
        Try

            ' The connection is closed in Finally whether the lookup succeeds or throws.
            productid = cm.SelectProduct(cn, txtProduct.Text, clGlobal.enTypeProduct.ALL, False)

        Catch ex As Exception
            productid = 0
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            mysql.Close(cn)
        End Try
    End Sub

    Private Sub cbYear_DropDown(sender As Object, e As EventArgs) Handles cbYear.DropDown
        cm.GetCombo(sender, 0, 0)
    End Sub

    Private Sub btCancel_Click(sender As Object, e As EventArgs) Handles btCancel.Click
        Close()
    End Sub

    Private Sub btOK_Click(sender As Object, e As EventArgs) Handles btOK.Click
        Dim strSQL As String = ""
        ' Nothing is read or written until a product has been picked through Button1.
        If productid = 0 Then
            MsgBox("Voorschot product selecteren", MsgBoxStyle.Critical, "WAARSCHUWING")
            Exit Sub
        End If
        Dim cn As ADODB.Connection = Nothing
        Try
            cn = mysql.open("", "", "", "", True)
            ' Text that is not a number makes CInt throw, which goes to the Catch below with
            ' strSQL still empty.
            Dim year As Integer = CInt(cbYear.Text)
            strSQL = "SELECT fldreservationid,fldcustomer from tblreservation where flddeleted = 0 and fldcustomer <> 0 and fldtype = " & clGlobal.ReservationType.Type_Year & " and fldyear = " & year & ";"
            Dim rs As New ADODB.Recordset
            rs.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
            Do Until rs.EOF
                Dim reservationid As Long = rs.Fields("fldreservationid").Value
                ' If the customer has several yearly reservations for the previous year, the one
                ' with the highest fldresnr is used.
                strSQL = "select fldreservationid from tblreservation where flddeleted = 0 and fldcustomer = " & rs.Fields("fldcustomer").Value & " and fldyear = " & year - 1 & " and fldtype = " & clGlobal.ReservationType.Type_Year & " order by fldresnr desc limit 1;"
                Dim rs1 As New ADODB.Recordset
                rs1.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rs1.EOF Then
                    'Haal de voorschotten uit het contract van vorige jaar
                    strSQL = "select tblinvoicedetail.fldqty, tblinvoicedetail.flddescription,tblinvoicedetail.fldnights,tblinvoicedetail.fldprice,tblinvoicedetail.fldaccount from tblinvoicedetail left join tblinvoice on tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid where tblinvoice.fldreservationid = " & rs1.Fields("fldreservationid").Value & " and tblinvoicedetail.fldproductid = " & productid & ";"
                    Dim rs2 As New ADODB.Recordset
                    rs2.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                    If Not rs2.EOF Then
                        'insert in producten tabel
                        strSQL = "select max(fldsequence)as sequence from tblreservationproducts where fldreservationid = " & rs.Fields("fldreservationid").Value & ";"
                        Dim rs4 As New ADODB.Recordset
                        rs4.Open(strSQL, cn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        Dim seq As Integer = 0
                        If Not IsDBNull(rs4.Fields("sequence").Value) Then
                            seq = rs4.Fields("sequence").Value
                        End If
                        rs4.Close()
                        seq += 1
                        Do While Not rs2.EOF
                            ' Each invoice line produces one statement with two rows: a blank row,
                            ' then the product row, so seq moves up by two. With an existing
                            ' maximum of 3, the rows get 4 and 5, and the next line gets 6 and 7.
                            strSQL = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)"
                            strSQL += " values (" & reservationid & "," & seq & ",0,'   ',0,0,0,0,0,0)"
                            seq += 1
                            Dim nights As Long = rs2.Fields("fldnights").Value
                            Dim qty As Double = rs2.Fields("fldqty").Value
                            Dim price As Double = rs2.Fields("fldprice").Value
                            Dim description As String = rs2.Fields("flddescription").Value & "    (" & year - 1 & ")"
                            ' The sign is flipped so the copied line cancels last year's amount,
                            ' and the description ends with last year in brackets.
                            qty = qty * -1
                            ' Str always writes a period as the decimal separator, whatever the
                            ' culture. Backslashes and quotes are escaped so the description stays
                            ' a valid MySQL string literal.
                            strSQL += ",(" & reservationid & "," & seq & "," & productid & ",'" & description.Replace("\", "\\").Replace("'", "\'") & "'," & nights & "," & Str(qty) & "," & Str(price) & ",0,0,0);"
                            seq += 1
                            ' Each statement runs on its own, so an error partway through leaves
                            ' the rows already inserted in place.
                            cn.Execute(strSQL)
                            rs2.MoveNext()
                        Loop
                    End If
                    rs2.Close()
                End If
                rs1.Close()
                rs.MoveNext()
            Loop
            rs.Close()
            'close connectie met db
            mysql.Close(cn)
            ' Setting cn to Nothing keeps the Catch from closing the connection a second time.
            cn = Nothing
            MsgBox("De voorschotten werden verwerkt!", MsgBoxStyle.Information, "Melding")
            Me.Close()
        Catch ex As Exception
            ' The last SQL text is passed to the handler, and the form stays open after an error.
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL, 0, False, False)
            If cn IsNot Nothing Then mysql.Close(cn)
        End Try
    End Sub
End Class
