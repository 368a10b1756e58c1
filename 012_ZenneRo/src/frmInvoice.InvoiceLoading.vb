' Fills the invoice form from the database through ADODB recordsets: it loads active products into
' the product combo, resets the form for a new invoice, and loads an existing invoice's header,
' customer address, detail lines and payments. LoadInvoice is the main path. It raises
' Invoiceloading, reads the header into form fields and the shared state (cInvoiceID, cCustomerID,
' cReservationID, blnFixed), and runs CheckWarranty when the invoice has a reservation. It then
' fills vsdetail, calls calcTotal and LoadPay, and finally applies Fixed(blnFixed). newInvoice
' sets that same shared state back to zero, and every loader hands its exceptions to
' mysql.Errorhandler instead of raising them.
Imports JalveRix

Partial Public Class frmInvoice
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Adds one clProduct per non-deleted product, sorted by description, with id, description,
    ''' article number, TVA code and default price. The list is not cleared here, so a second call
    ''' adds the products again.
    ''' </summary>
    Private Sub LoadProducts(ByVal dbconn As ADODB.Connection)
        Try

            Dim Rs As New ADODB.Recordset
            Rs.Open(" SELECT fldproductid,flddescription,fldtva,flddefaultprice,fldarticlenr from tblproducts where flddeleted = 0 order by flddescription;", dbconn)

            Do While Not Rs.EOF
                ComboBox1.Items.Add(New clsLibrary.clProduct(Rs.Fields("fldproductid").Value, Rs.Fields("flddescription").Value, Rs.Fields("fldarticlenr").Value, Rs.Fields("fldtva").Value, Rs.Fields("flddefaultprice").Value))
                Rs.MoveNext()
            Loop
            Rs.Close()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try
    End Sub

    ''' <summary>
    ''' Closes the product list whenever the grid selection moves, so it does not stay open over
    ''' another cell.
    ''' </summary>
    Private Sub vsDetail_AfterSelChange(ByVal sender As System.Object, ByVal e As C1.Win.C1FlexGrid.RangeEventArgs) Handles vsdetail.AfterSelChange
        ComboBox1.DroppedDown = False
    End Sub

    ''' <summary>
    ''' Opens the product list on entry only while the invoice is not fixed.
    ''' </summary>
    Private Sub ComboBox1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If blnFixed Then
            Exit Sub
        End If
        ComboBox1.DroppedDown = True
    End Sub

    Private Sub newInvoice()
        ' The pay date is today plus the day count in clGlobal.ST2(85), with the time stripped;
        ' for example, a value of 30 gives a date 30 days after today.
        txtInvoiceDate.Text = Now.Date
        dtPaydate.Value = Now.AddDays(clGlobal.ST2(85)).Date
        lblCustomer.Text = ""

        txtTVA.Clear()
        txtRef1.Clear()
        txtRef2.Clear()
        txtRef3.Clear()

        ' A row count of 1 keeps only the header row of each grid and drops every data row.
        vsdetail.Rows.Count = 1
        vsPay.Rows.Count = 1
        Fixed(False)
        lblInvoiceID.Text = "xxxx/xxxxx"

        ' Zero ids mean no invoice, customer or reservation is current; LoadPay builds its query
        ' from cInvoiceID.
        cInvoiceID = 0
        cCustomerID = 0
        cReservationID = 0
        btWarranty.Visible = False
        blnchanged = False

    End Sub

    ''' <summary>
    ''' Colours the warranty button red when the guarantee lines of the current reservation sum to a
    ''' nonzero qty*price, and black otherwise. SUM over no rows returns NULL, which also gives
    ''' black, as do lines such as 2×50 and 1×-100 that total 0. cReservationID must be set before
    ''' the call.
    ''' </summary>
    Private Sub CheckWarranty(ByVal dbconn As ADODB.Connection)

        Dim strSQL As String = ""

        Try

            strSQL = " SELECT sum(fldqty*fldprice) from tblguarantees where fldreservationid = " & cReservationID & ";"
            Dim Rs As New ADODB.Recordset
            Rs.Open(strSQL, dbconn)
            If IsDBNull(Rs.Fields(0).Value) = True Then
                btWarranty.ForeColor = Color.Black
            Else
                If Rs.Fields(0).Value = 0 Then
                    btWarranty.ForeColor = Color.Black
                Else
                    btWarranty.ForeColor = Color.Red
                End If

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
        End Try

    End Sub

    Public Sub LoadInvoice(ByVal dbconn As ADODB.Connection, ByVal linvoiceid As Int64)

        Try
            ' Finally resets this flag even when the load fails.
            Invoiceloading = True
            ' The LEFT JOINs return the invoice even without a customer, the contact is limited to
            ' the one with fldindex 0, and the country short name comes from a subquery.
            Dim strSQL As String = " SELECT fldinvoiceid, fldinvoiceyear,fldinvoicenumber, fldinvoicedate,fldpaydate,fldnochange," & _
            "tblinvoice.fldcustomerid,tblinvoice.fldreservationid,fldref1,fldref2,fldpayref,tblcustomercontacts.fldname,tblcustomercontacts.fldfirstname1, tblcustomerids.fldtitle," & _
            "tblcustomercontacts.fldadress,tblcustomercontacts.fldstate, tblcustomercontacts.fldzipcode,tblcustomercontacts.fldcity, " & _
            "(select tblcountry.fldshortname from tblcountry where tblcountry.fldcountry = tblcustomerids.fldcountry) as country, tblcustomerids.fldtva,tblinvoice.fldcontractant " & _
            "FROM tblinvoice LEFT JOIN tblcustomerids ON tblinvoice.fldcustomerid = tblcustomerids.fldcustomerid LEFT JOIN " & _
            "tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0  WHERE tblinvoice.fldinvoiceid = " & linvoiceid & ";"

            Dim Rs As New ADODB.Recordset
            Dim Customer As String
            Rs.Open(strSQL, dbconn)

            If Rs.EOF <> True Then


                cInvoiceID = linvoiceid
                cCustomerID = Rs.Fields("fldcustomerid").Value
                cReservationID = Rs.Fields("fldreservationid").Value
                ' The warranty button is shown only for invoices linked to a reservation.
                If cReservationID > 0 Then
                    btWarranty.Visible = True
                    CheckWarranty(dbconn)
                Else
                    btWarranty.Visible = False
                End If

                lblInvoiceID.Text = Rs.Fields("fldinvoiceyear").Value & "/ " & Rs.Fields("fldinvoicenumber").Value
                txtInvoiceDate.Text = Format(Rs.Fields("fldinvoicedate").Value, "dd/MM/yyyy")
                dtPaydate.Value = Rs.Fields("fldpaydate").Value
                chkContractant.Checked = CBool(Rs.Fields("fldcontractant").Value)

                ' Builds the address block from vbLf-separated lines: the title (when present),
                ' then name and first name, address, zip code and city, state, and country. With
                ' an empty title, the block starts with the name.
                Customer = CStr(Rs.Fields("fldtitle").Value)

                If Customer.Length = 0 Then
                    Customer = Rs.Fields("fldname").Value & " " & Rs.Fields("fldfirstname1").Value
                Else

                    Customer += vbLf & Rs.Fields("fldname").Value & " " & Rs.Fields("fldfirstname1").Value
                End If
                Customer += vbLf & Rs.Fields("fldadress").Value
                Customer += vbLf & Rs.Fields("fldzipcode").Value & " " & Rs.Fields("fldcity").Value
                Dim ST As String = Rs.Fields("fldstate").Value
                If ST.Length > 0 Then
                    Customer += ST
                End If
                Customer += vbLf & Rs.Fields("country").Value
                lblCustomer.Text = Customer

                txtTVA.Text = Rs.Fields("fldtva").Value
                txtRef1.Text = Rs.Fields("fldref1").Value
                txtRef2.Text = Rs.Fields("fldref2").Value
                txtRef3.Text = Rs.Fields("fldpayref").Value

                ' The fldnochange lock is stored here but applied through Fixed only after the
                ' details and payments have loaded.
                blnFixed = Rs.Fields("fldnochange").Value


            End If
            Rs.Close()
            vsdetail.Rows.Count = 1
            vsPay.Rows.Count = 1

            If cInvoiceID > 0 Then
                Dim exclTVA As Double = 0
                Dim Total As Double = 0
                ' Redraw stays off while rows are added, and AllowAddNew is turned off so the grid
                ' shows no blank entry row.
                vsdetail.Redraw = False
                vsdetail.AllowAddNew = False
                strSQL = " SELECT fldarticlenr,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid,(fldnights*fldqty*fldprice)as subtotal from tblinvoicedetail where fldinvoiceid = " & linvoiceid & " ORDER BY fldsequence;"
                Rs = New ADODB.Recordset
                Rs.Open(strSQL, dbconn)
                Dim qty As Double
                Do While Rs.EOF <> True

                    ' Lines with product id 0 are text-only: the grid gets "0" as the id and the
                    ' description in the next column, with no amounts.
                    If Rs.Fields("fldproductid").Value = 0 Then
                        vsdetail.AddItem(vbTab & "0" & vbTab & Rs.Fields("flddescription").Value)
                    Else

                        ' When clGlobal.ST1(4) is True, the grid shows the price excluding TVA,
                        ' from CalcExclTVA at the rate for the line's TVA code, and the total is
                        ' recomputed as exclTVA × nights × qty. For example, 100 × 2 nights × 3
                        ' gives 600. Otherwise it shows the stored price and the SQL subtotal
                        ' unchanged.
                        exclTVA = Common.CalcExclTVA(Rs.Fields("fldprice").Value, clGlobal.TVA(Rs.Fields("fldtva").Value))
                        qty = Rs.Fields("fldqty").Value
                        Total = (exclTVA * Rs.Fields("fldnights").Value) * Rs.Fields("fldqty").Value

                        If clGlobal.ST1(4) = True Then
                            ' The leading tab leaves column 0 empty; the columns are then id,
                            ' article number, description, nights, qty, price, total and TVA rate.
                            vsdetail.AddItem(vbTab & Rs.Fields("fldproductid").Value & vbTab & Rs.Fields("fldarticlenr").Value & vbTab & _
                                         Rs.Fields("flddescription").Value & vbTab & Rs.Fields("fldnights").Value & vbTab & Rs.Fields("fldqty").Value & vbTab & _
                                         exclTVA & vbTab & Total & vbTab & clGlobal.TVA(Rs.Fields("fldtva").Value))
                        Else
                            vsdetail.AddItem(vbTab & Rs.Fields("fldproductid").Value & vbTab & Rs.Fields("fldarticlenr").Value & vbTab & _
                                             Rs.Fields("flddescription").Value & vbTab & Rs.Fields("fldnights").Value & vbTab & Rs.Fields("fldqty").Value & vbTab & _
                                             Rs.Fields("fldprice").Value & vbTab & Rs.Fields("subtotal").Value & vbTab & clGlobal.TVA(Rs.Fields("fldtva").Value))

                        End If
                    End If

                    Rs.MoveNext()
                Loop

                Rs.Close()
                ' Totals are computed only after every line is in the grid, and redraw is turned
                ' back on afterwards.
                calcTotal()

                vsdetail.Redraw = True
                LoadPay(dbconn)
                ' Clearing blnchanged after loading marks the loaded invoice as unchanged.
                blnchanged = False
                Fixed(blnFixed)

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        Finally
            Invoiceloading = False


        End Try


    End Sub


    ''' <summary>
    ''' Refills vsPay with the payments of cInvoiceID, showing the date as dd/MM/yyyy, the amount
    ''' and the method name from a subquery. cInvoiceID must already be set. Unlike the other
    ''' loaders, it reports errors with False and the SQL text.
    ''' </summary>
    Private Sub LoadPay(ByVal dbConn As ADODB.Connection)
        Dim strsql As String = ""
        Try
            With Me.vsPay
                .Redraw = False
                .Rows.Count = 1
                strsql = "select fldsum,flddatetime,(select fldmethod from tblpaymethods where tblpaymethods.fldpayid = tblinvoicepayment.fldmethod)as method,fldinfo " & _
                "from tblinvoicepayment where fldinvoiceid = " & cInvoiceID & ";"

                Dim Rs As New ADODB.Recordset
                Rs.Open(strsql, dbConn)
                Dim totalPaid As Double = 0

                Do While Rs.EOF <> True
                    .AddItem(vbTab & Format(Rs.Fields("flddatetime").Value, "dd/MM/yyyy") & vbTab & Rs.Fields("fldsum").Value & vbTab & Rs.Fields("method").Value)
                    totalPaid += Rs.Fields("fldsum").Value

                    Rs.MoveNext()
                Loop
                Rs.Close()
                .Redraw = True
            End With

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, strsql)
        End Try


    End Sub


End Class
