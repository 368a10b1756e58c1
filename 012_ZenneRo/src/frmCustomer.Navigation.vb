' Handles navigating between customers and loading the form's extra fields. The four navigation
' buttons each open a connection, call findcustomer with a code from 1 to 4, and close the
' connection again. findcustomer runs a MIN or MAX query over non-deleted ids, relative to
' CurrentCustomer, and passes the resulting id to Customer1.LoadCustomer. When Customer1 raises
' CustomerLoaded with an id as sender, the handler sets CurrentCustomer and fills the remaining
' text boxes, account numbers and linked criteria from three queries. Emptyfields clears those
' same fields and sets CurrentCustomer to 0, and Customer1's events set or clear Customer_Change.
Imports System
Imports JalveRix
Imports JalveRix.clGlobal
Imports JalveRix.clsLibrary
Imports ADODB

Partial Public Class frmCustomer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' lType selects the move: 1 first, 2 previous, 3 next, 4 last. Any other value leaves strsql
    ''' empty, so the query below has no source.
    ''' </summary>
    Private Sub findcustomer(ByVal dbconn As ADODB.Connection, ByVal lType As Byte)
        Try
            Dim idCustomer As Int64
            Dim rdcustomer As ADODB.Recordset
            Dim strsql As String
            strsql = ""
            Select Case (lType)
                Case 1
                    strsql = "Select min(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0;"
                Case 2
                    ' Previous takes the highest non-deleted id below the current one, e.g.
                    ' current 40 with ids 12, 38, 55 gives 38. With no current customer (0) it
                    ' falls back to the first id.
                    If CurrentCustomer > 0 Then
                        strsql = "select max(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0 and tblcustomerids.fldcustomerid < " & CurrentCustomer & ";"
                    Else
                        strsql = "Select min(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0;"
                    End If
                Case 3
                    ' Next takes the lowest id above the current one, e.g. current 40 gives 55.
                    ' With no current customer it jumps to the last id, not the first, so this
                    ' branch does not mirror Previous.
                    If CurrentCustomer > 0 Then
                        strsql = "select min(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0 and tblcustomerids.fldcustomerid > " & CurrentCustomer & ";"
                    Else
                        strsql = "select max(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0;"
                    End If
                Case 4
                    strsql = "select max(tblcustomerids.fldcustomerid) as value from tblcustomerids where tblcustomerids.flddeleted = 0;"
            End Select

            ' Reset before the query, so an empty result loads id 0. That happens when moving past
            ' either end, e.g. Next from 55, or when no customer rows exist.
            idCustomer = 0
            rdcustomer = New Recordset
            rdcustomer.Open(strsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' A MIN or MAX over no matching rows still returns one row whose value is NULL, so the
            ' DBNull check is the only empty-case test needed.
            If Not IsDBNull(rdcustomer.Fields("value").Value) Then idCustomer = rdcustomer.Fields("value").Value
            rdcustomer.Close()
            Customer1.LoadCustomer(dbconn, idCustomer)
            ' This call runs after every navigation, including when idCustomer is 0.
            CM.UpdateGdprTransactions(dbconn, CurrentUsername, idCustomer, "", "Opladen klant", "Klantenfiche", "Geen", "Klantenfiche", "", "")
        Catch ex As Exception
            ' Errors are reported and not rethrown, so the calling button handler still reaches
            ' its Close call.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub
    ''' <summary>
    ''' Public entry point for loading a customer by id. initForm runs first whenever blnLoaded is
    ''' false.
    ''' </summary>
    Public Overloads Sub LoadCustomer(ByVal dbconn As ADODB.Connection, ByVal lcustomerid As Int64)
        If Not blnLoaded Then initForm()
        Customer1.LoadCustomer(dbconn, lcustomerid)
    End Sub
    Private Sub mnBTNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTNew.Click
        ' New only clears the form, including CurrentCustomer, without touching the database.
        Emptyfields()
    End Sub

    Private Sub mnBtFirst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtFirst.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            findcustomer(dbconn, 1)
            ' findcustomer catches its own exceptions, so this Close is skipped only when
            ' mysql.open itself throws.
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub


    Private Sub mnBtSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtSave.Click
        DoSaveCustomer()
    End Sub

    Private Sub mnBTPrevious_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTPrevious.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            findcustomer(dbconn, 2)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub mnBTNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBTNext.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            findcustomer(dbconn, 3)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub mnBtLast_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtLast.Click
        Try
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            findcustomer(dbconn, 4)
            mysql.Close(dbconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub mnBtFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnBtFind.Click
        Dim idCustomer As Int64
        ' A result of 0 is treated as no selection, and then no connection is opened and nothing
        ' is loaded.
        idCustomer = CM.GetCustomerID(enCustomerType.Common, "")
        If idCustomer <> 0 Then
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open("", "", "", "", True)
            Customer1.LoadCustomer(dbconn, idCustomer)
            CM.UpdateGdprTransactions(dbconn, CurrentUsername, idCustomer, "", "Opladen klant", "Klantenfiche", "Geen", "Klantenfiche", "", "")
            mysql.Close(dbconn)
        End If
    End Sub
    Private Sub Emptyfields()
        Try
            ' Customer1's own fields are cleared first. The lines below clear the fields this form
            ' owns and fills in Customer1_CustomerLoaded.
            Customer1.Emptyfields(False)
            CurrentCustomer = 0
            txtemail2.Clear()
            txtemail3.Clear()
            txtExtra1.Clear()
            txtExtra2.Clear()
            txtfax1.Clear()
            txtfax2.Clear()
            txtMobile2.Clear()
            txtNationNumber.Clear()
            txtPhone2.Clear()
            txtprof.Clear()
            txtStatus.Clear()
            txttva.Clear()
            txtcarid3.Clear()
            txthourPrice.Value = 0
            txtSector.Clear()
            txtURL.Clear()
            txtinvoicemail.Clear()
            EmptyAccountfields()
            lstcontacts.Items.Clear()
            emptyCriteria()
            ' This assumes cbInvoicecontact has at least one item, since index 0 must exist.
            cbInvoicecontact.SelectedIndex = 0
            ' Row 0 of vsPDF is the header row. Data rows are cleared and then dropped, which
            ' leaves only the header.
            If vsPDF.Rows.Count > 1 Then
                vsPDF.Clear(C1.Win.C1FlexGrid.ClearFlags.Content, 1, 1, vsPDF.Rows.Count - 1, vsPDF.Cols.Count - 1)
            End If
            vsPDF.Rows.Count = 1
            chkcontractant.Checked = False
            chkChangeDescription.Checked = False
            txtCreditCard.Clear()
            txtccNameOnCard.Clear()
            txtccNumber.Clear()
            txtccSecurity.Clear()
            txtccValidTill.Clear()
            txtdamagevalue.Text = "0"
            ' Resets the title to the bare _TL(922) text, without the customer name suffix added
            ' at the end of Customer1_CustomerLoaded.
            Me.Text = _TL(922)
            ' Set last, so a freshly cleared form counts as having no unsaved changes.
            Customer_Change = False
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

    Private Sub emptyCriteria()
        ' Every criterion is unchecked here. Customer1_CustomerLoaded then rechecks the ones
        ' linked to the loaded customer.
        For index As Integer = 0 To lstCriteria.Items.Count - 1 Step 1
            lstCriteria.SetItemChecked(index, False)
        Next
    End Sub
    Private Sub EmptyAccountfields()
        txtAccount1.Clear()
        txtAccount2.Clear()
        txtAccount3.Clear()
        txtAccount4.Clear()
    End Sub

    Private Sub Customer1_Customer_value_changed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.Customer_value_changed
        Customer_Change = True
    End Sub

    Private Sub Customer1_CustomerChangedReset(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerChangedReset
        Customer_Change = False
    End Sub

    Private Sub Customer1_CustomerChangeType(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerChangeType

        ' The event passes the customer type as sender. Only a company type shows the contacts
        ' tab.
        If sender = enCustomerType.Company Then
            tbcontacts.TabVisible = True
        Else
            tbcontacts.TabVisible = False
        End If
    End Sub

    Private Sub Customer1_CustomerEmptyFields(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerEmptyFields
        Emptyfields()
    End Sub

    ''' <summary>
    ''' lstep marks how far loading got. It is passed with the last strsql to the error handler, so
    ''' a failure can be located, e.g. lstep 7 means the account query.
    ''' </summary>
    Private Sub Customer1_CustomerLoaded(ByVal sender As Object, ByVal e As System.EventArgs) Handles Customer1.CustomerLoaded
        Dim strsql As String
        Dim lstep As Integer
        strsql = ""
        lstep = 0
        Dim dbconn As ADODB.Connection = Nothing
        Try
            dbconn = mysql.open("", "", "", "", True)
            ' The sender carries the loaded customer's id, and every query below filters on it.
            CurrentCustomer = sender

            ' The LEFT JOIN with fldindex = 0 attaches at most the index-0 contact row. Without
            ' such a row its columns come back NULL, which is why those three are appended with ""
            ' below.
            strsql = " select tblcustomerids.fldcustomerid,tblcustomerids.fldphone2,tblcustomerids.fldfax1, tblcustomerids.fldfax2,tblcustomerids.fldmobile1,tblcustomerids.fldmobile2,tblcustomerids.fldemail2,tblcustomerids.fldemail3,tblcustomercontacts.fldprofession,tblcustomerids.fldtva,tblcustomerids.fldmailing,tblcustomerids.fldrefused,tblcustomerids.fldextra1,tblcustomerids.fldextra2,tblcustomercontacts.fldnationalnumber,tblcustomercontacts.fldcivilstatus,tblcustomerids.fldhourprice,tblcustomerids.fldcolor,tblcustomerids.fldcontractant,tblcustomerids.fldurl,tblcustomerids.fldsector,tblcustomerids.fldinvoicecontact,tblcustomerids.fldcreditcard,tblcustomerids.fldccnameoncard,tblcustomerids.fldccnumber,tblcustomerids.fldccsecurity,tblcustomerids.fldccvalidtill,tblcustomerids.fldinvoicemail,tblcustomerids.fldavalue,tblcustomerids.fldcarid3 from tblcustomerids LEFT JOIN tblcustomercontacts ON tblcustomerids.fldcustomerid = tblcustomercontacts.fldcustomerid AND tblcustomercontacts.fldindex = 0  where tblcustomerids.fldcustomerid = " & CurrentCustomer & ";"
            lstep = 1
            Dim rdcustomer As ADODB.Recordset
            rdcustomer = New Recordset
            rdcustomer.Open(strsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            ' EOF means no row for this id. Emptyfields then also sets CurrentCustomer to 0, so
            ' the account and linked queries below run for id 0.
            If Not rdcustomer.EOF Then
                txtemail2.Text = rdcustomer.Fields("fldemail2").Value
                txtemail3.Text = rdcustomer.Fields("fldemail3").Value
                txtcarid3.Text = rdcustomer.Fields("fldcarid3").Value
                txtExtra1.Text = rdcustomer.Fields("fldextra1").Value
                txtExtra2.Text = rdcustomer.Fields("fldextra2").Value
                txtPhone2.Text = rdcustomer.Fields("fldphone2").Value
                txtfax1.Text = rdcustomer.Fields("fldfax1").Value
                txtfax2.Text = rdcustomer.Fields("fldfax2").Value
                txtMobile2.Text = rdcustomer.Fields("fldmobile2").Value
                txtNationNumber.Text = rdcustomer.Fields("fldnationalnumber").Value & ""
                txtPhone2.Text = rdcustomer.Fields("fldphone2").Value
                txtprof.Text = rdcustomer.Fields("fldprofession").Value & ""
                txtStatus.Text = rdcustomer.Fields("fldcivilstatus").Value & ""
                txttva.Text = rdcustomer.Fields("fldtva").Value
                chkcontractant.Checked = rdcustomer.Fields("fldcontractant").Value
                txtSector.Text = rdcustomer.Fields("fldsector").Value
                txtURL.Text = rdcustomer.Fields("fldurl").Value
                cbInvoicecontact.SelectedIndex = rdcustomer.Fields("fldinvoicecontact").Value
                txtCreditCard.Text = rdcustomer.Fields("fldcreditcard").Value
                txtccNameOnCard.Text = rdcustomer.Fields("fldccnameoncard").Value
                txtccNumber.Text = rdcustomer.Fields("fldccnumber").Value
                txtccSecurity.Text = rdcustomer.Fields("fldccsecurity").Value
                txtccValidTill.Text = rdcustomer.Fields("fldccvalidtill").Value
                txtinvoicemail.Text = rdcustomer.Fields("fldinvoicemail").Value
                txtdamagevalue.Text = rdcustomer.Fields("fldavalue").Value
                lstep = 2
                txthourPrice.Value = CM.ViewPrice(rdcustomer.Fields("fldhourprice").Value, CByte(ST2(190)))
                ' The colour is applied only when the stored value is numeric. Otherwise the panel
                ' keeps whatever colour it already had.
                If IsNumeric(rdcustomer.Fields("fldcolor").Value) Then pnColor.BackColor = Color.FromArgb(rdcustomer.Fields("fldcolor").Value)

                ' Only a stored 1 checks the warning box. Every other value unchecks it.
                If rdcustomer.Fields("fldrefused").Value = 1 Then
                    chkWarning.Checked = True
                Else
                    chkWarning.Checked = False
                End If
                lstep = 3
                tbExtra.Show()
            Else
                lstep = 4
                Emptyfields()
                lstep = 5
            End If
            rdcustomer.Close()
            lstep = 6
            ' The boxes are cleared first because only indexes 1 to 4 that exist are filled. Rows
            ' with any other index are ignored.
            EmptyAccountfields()
            lstep = 7
            strsql = " SELECT fldindex,fldaccountnumber from tblcustomeraccountnumbers where fldcustomerid = " & CurrentCustomer & ";"
            Dim rdaccount As ADODB.Recordset
            rdaccount = New Recordset
            rdaccount.Open(strsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
            While Not rdaccount.EOF()
                Select Case rdaccount.Fields("fldindex").Value
                    Case 1
                        txtAccount1.Text = rdaccount.Fields("fldaccountnumber").Value
                    Case 2
                        txtAccount2.Text = rdaccount.Fields("fldaccountnumber").Value
                    Case 3
                        txtAccount3.Text = rdaccount.Fields("fldaccountnumber").Value
                    Case 4
                        txtAccount4.Text = rdaccount.Fields("fldaccountnumber").Value
                End Select
                rdaccount.MoveNext()
            End While
            rdaccount.Close()
            lstep = 8
            emptyCriteria()
            lstep = 9
            Dim rdLinked As New ADODB.Recordset
            strsql = "select fldlinkedid from tblcustomerlinked where fldcustomerid = " & CurrentCustomer & ";"
            rdLinked.Open(strsql, dbconn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)

            ' For each linked id, only the first lstCriteria item whose GetID matches is checked.
            ' Linked ids with no matching item are skipped.
            Do While Not rdLinked.EOF
                Dim critItem As lstItem
                For x As Integer = 0 To lstCriteria.Items.Count - 1 Step 1
                    critItem = lstCriteria.Items(x)
                    If critItem.GetID = rdLinked.Fields("fldlinkedid").Value Then
                        lstCriteria.SetItemChecked(x, True)
                        Exit For
                    End If
                Next
                rdLinked.MoveNext()
            Loop
            rdLinked.Close()

            ' Closed here on success. Finally closes the connection only while it is still open,
            ' which covers an exception thrown before this line.
            mysql.Close(dbconn)
            lstep = 10
            C1TAB1.TabPages(0).Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, strsql, lstep, False, False)
        Finally
            If dbconn IsNot Nothing AndAlso dbconn.State = ObjectStateEnum.adStateOpen Then mysql.Close(dbconn)
            ' Built in Finally, so the title becomes "<_TL(922)> ==> first name last name" from
            ' Customer1's text boxes even after a load error.
            Me.Text = _TL(922) & " ==> " & Customer1.txtfirstname.Text & " " & Customer1.txtname.Text
        End Try
    End Sub


End Class
