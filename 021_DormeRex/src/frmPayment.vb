Imports ADODB

Public Class frmPayment
    ''' <summary>
    ''' Stays 0 until Init finds the invoice row; the balance query and the payment INSERT both use
    ''' this value, not the Init argument.
    ''' </summary>
    Private cInvoiceid As Long
    ''' <summary>
    ''' Filled from the invoice row in Init and written into the fldcustomerid column of each
    ''' payment row that OK inserts.
    ''' </summary>
    Public cCustomerid As Long = 0

    Private mysql As New JalveRix.clMySQL
    ''' <summary>
    ''' Connection settings kept by Init so that OK can open its own connection later, since Init
    ''' closes the one it uses.
    ''' </summary>
    Private exHost As String = ""
    Private exDatabase As String = ""
    Private exUID As String = ""
    Private exPWD As String = ""

    ''' <summary>
    ''' Must run before the form is shown: it opens one connection, loads the invoice header, the
    ''' open balance and the pay methods, then closes that connection; any error goes to
    ''' Errorhandler and closes the connection if it was opened.
    ''' </summary>
    Public Sub Init(ByVal lhost As String, ByVal lDatabase As String, ByVal luid As String, ByVal lpwd As String, Optional ByVal lInvoiceid As Long = 0, Optional ByVal lamount As Double = 0)
        Dim strSQL As String = ""
        exHost = lhost
        exDatabase = lDatabase
        exUID = luid
        exPWD = lpwd

        Dim mycon As ADODB.Connection = Nothing
        Try

            mycon = mysql.open(exHost, exDatabase, exUID, exPWD, True)

            Dim ADORs As ADODB.Recordset = New Recordset
            Dim cReservationid As Long = 0


            Dim cInvoiceNumberid As Long = 0

            ' The subquery takes only the contact with fldindex 0 for the invoice's customer and
            ' joins name and first name with a space.
            strSQL = " SELECT fldinvoiceyear,fldinvoicenumber,fldcustomerid,(select concat(fldname,' ',fldfirstname1) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblinvoice.fldcustomerid and tblcustomercontacts.fldindex = 0) as name from tblinvoice where fldinvoiceid = " & lInvoiceid & ";"
            ADORs.Open(strSQL, mycon, 0, 1)
            If ADORs.EOF = False Then
                cCustomerid = ADORs.Fields("fldcustomerid").Value

                ' Year 5 and number 17 show as "5/ 17".
                txtInvoice.Text = ADORs.Fields("fldinvoiceyear").Value & "/ " & ADORs.Fields("fldinvoicenumber").Value
                txtCustomer.Text = ADORs.Fields("name").Value
                cInvoiceid = lInvoiceid
            End If
            ADORs.Close()

            'check amount
            ADORs = New Recordset
            ' Total is the sum of qty*nights*price over the detail rows; payed is the sum of the
            ' payments. With no rows, SUM returns NULL, which the IsDBNull checks turn into 0.
            strSQL = "select (select sum(fldqty*fldnights*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) as total,(select sum(fldsum) from tblinvoicepayment where tblinvoicepayment.fldinvoiceid = tblinvoice.fldinvoiceid) as payed from tblinvoice where fldinvoiceid = " & cInvoiceid & ";"
            ADORs.Open(strSQL, mycon, 0, 1)
            If ADORs.EOF = False Then
                Dim total As Double = 0.0
                Dim payed As Double = 0.0
                If IsDBNull(ADORs.Fields("total").Value) = False Then
                    total = ADORs.Fields("total").Value
                End If
                If IsDBNull(ADORs.Fields("payed").Value) = False Then
                    payed = ADORs.Fields("payed").Value
                End If
                Dim common As New JalveRix.clCommon
                ' Example: one detail row of 2*3*50 = 300 with 100 already paid shows 200 in
                ' GetCurformat's currency format as the suggested amount.
                txtSum.Text = common.GetCurformat(total - payed)
            End If
            ADORs.Close()


            'fill methods
            strSQL = " select fldpayid,fldmethod from tblpaymethods where flddeleted = 0 order by fldsort;"
            ADORs = New Recordset

            ADORs.Open(strSQL, mycon, 0, 1)
            While ADORs.EOF = False
                cbMethods.Items.Add(New JalveRix.clsLibrary.lstItem(ADORs.Fields("fldpayid").Value, ADORs.Fields("fldmethod").Value))
                ADORs.MoveNext()
            End While
            ADORs.Close()
            If cbMethods.Items.Count > 0 Then
                cbMethods.SelectedIndex = 0
            End If

            ' OK compares this date with today to decide which timestamp to store.
            DateTimePicker2.Value = Now.Date

            mysql.Close(mycon)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strSQL)
            If mycon IsNot Nothing Then mysql.Close(mycon)
        End Try
    End Sub

    Private Sub btCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btcancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Hide()
    End Sub

    Private Sub btOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btok.Click
        Dim strSQL As String = ""
        Dim mycon As ADODB.Connection = Nothing
        Try
            ' A non-numeric amount does nothing and the dialog stays open.
            If IsNumeric(txtSum.Text) = True Then
                Dim num As Double = txtSum.Text
                ' With no selection the first method is used; if the list is empty, lst is Nothing
                ' and GetID throws into the Catch.
                If cbMethods.SelectedIndex = -1 Then
                    If cbMethods.Items.Count > 0 Then
                        cbMethods.SelectedIndex = 0
                    End If
                End If

                Dim lst As JalveRix.clsLibrary.lstItem = cbMethods.SelectedItem
                Dim datetim As Date = Now
                ' On today's date the current clock time is kept; on any other date the picker's
                ' full value is used instead.
                If datetim.Date <> DateTimePicker2.Value.Date Then
                    datetim = DateTimePicker2.Value
                End If
                ' Backslashes are doubled before quotes are escaped, so the backslash added for a
                ' quote is not doubled again. Str always writes a period as the decimal separator.
                strSQL = "INSERT INTO tblinvoicepayment (fldid,fldinvoiceid,fldsum,fldinfo,fldmethod,flddatetime,flduserid,fldterminal,fldcustomerid,fldreservationid,fldexport) values(0," & cInvoiceid & "," & Str(num) & ",'" & txtInfo.Text.Replace("\", "\\").Replace("'", "\'") & "'," & lst.GetID() & ",'" & Format(datetim, "yyyy-MM-dd HH:mm:ss") & " ',1,1," & cCustomerid & ",0,0)"
                mycon = mysql.open(exHost, exDatabase, exUID, exPWD, True)

                mycon.Execute(strSQL)

                Dim adors As ADODB.Recordset = New ADODB.Recordset
                ' A payment document is sent only when the invoice has a reservation id above 0,
                ' and it is sent over the same open connection.
                adors.Open("select fldreservationid from tblinvoice where fldinvoiceid =" & cInvoiceid & ";", mycon, 0, 1)
                If adors.EOF = False Then
                    If adors.Fields("fldreservationid").Value > 0 Then
                        JalveRix.clGlobal.Mainform.SendPaymentDocument(mycon, adors.Fields("fldreservationid").Value, cInvoiceid)
                    End If
                End If
                adors.Close()

                ' Hide rather than Close keeps the instance, so the caller can read DialogResult
                ' and cCustomerid.
                Me.DialogResult = Windows.Forms.DialogResult.OK
                Me.Hide()
                ' The ticket is printed only when setting 207 is on and the method id is 1;
                ' GetInsertID is asked on the connection that ran the INSERT.
                If JalveRix.clGlobal.ST1(207) And lst.GetID = 1 Then
                    Dim print As New JalveRix.clPrintPreview
                    Dim id As Long = mysql.GetInsertID(mycon)
                    print.TicketPayment(id)
                End If

                mysql.Close(mycon)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, , strSQL)
            If mycon IsNot Nothing Then mysql.Close(mycon)
        End Try

    End Sub

    Private Sub frmPayment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Translate()
    End Sub

    Private Sub Translate()
        Try
            ' When _ML is false, the designer texts stay as they are.
            If JalveRix.clGlobal._ML = True Then
                Me.Text = JalveRix.clGlobal._TL(651)
                Label1.Text = JalveRix.clGlobal._TL(652)
                Label2.Text = JalveRix.clGlobal._TL(653)
                Label18.Text = JalveRix.clGlobal._TL(654)
                Label16.Text = JalveRix.clGlobal._TL(655)
                Label15.Text = JalveRix.clGlobal._TL(656)
                Label14.Text = JalveRix.clGlobal._TL(657)
                btok.Text = JalveRix.clGlobal._TL(658)
                btcancel.Text = JalveRix.clGlobal._TL(659)

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub cbMethods_DropDown(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbMethods.DropDown
        Dim common As New JalveRix.clCommon
        ' The combo box itself is passed to GetCombo each time its list opens.
        common.GetCombo(sender)
    End Sub

End Class
