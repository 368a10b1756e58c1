' Menu handlers for the main MDI window: most create a new child form under Mainform, and the
' Export items start Brilliant or ExpertM exports. Every handler sends exceptions to
' mysql.Errorhandler, so a failed click shows an error instead of closing the application. The
' invoicing region does the real work. InvoiceForCompany gathers the unbilled reservation products
' of one company's customers into a single new invoice inside one transaction, then clears those
' products so they are not billed twice. SpecifiekBedrijfToolStripMenuItem_Click runs it for one
' chosen company and shows its message; AlleBedrijvenToolStripMenuItem_Click runs it for every
' company on one shared connection.
Imports ADODB
Imports JalveRix.clGlobal
Imports ZenneRo
Imports DraveZa
Imports MelteVik
Imports CytaNo
Imports EvleVan

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Routines"

#End Region

#Region "Common"

    ''' <summary>
    ''' Each click creates a new form instance, so repeated clicks open more windows instead of
    ''' bringing an existing one forward; most handlers below follow this pattern.
    ''' </summary>
    Private Sub OverzichtRapportenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OverzichtRapportenToolStripMenuItem.Click
        Try
            Dim form As New frmListingWorkSheet()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub MeldingenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MeldingenToolStripMenuItem.Click
        Try
            Dim form As New frmListMessages()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub


    ''' <summary>
    ''' The form is shown before OpenImport runs, so the import starts with the window already
    ''' visible inside Mainform; OpenImport is passed the Fortis value.
    ''' </summary>
    Private Sub ImporterenBetalingenFortisToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterenBetalingenFortisToolStripMenuItem.Click
        Try
            Dim form As New frmImportedPayements()
            form.MdiParent = Mainform
            form.Show()
            form.OpenImport(frmImportedPayements.PaymentImport.Fortis)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' When LoggedOn is False the click does nothing and shows no message.
    ''' </summary>
    Private Sub AgendaToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AgendaToolStripMenuItem.Click
        Try
            If LoggedOn Then
                Dim form As New frmAgenda()
                form.MdiParent = Mainform
                form.Show()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Same as the Fortis handler except that OpenImport is passed the Isabel value.
    ''' </summary>
    Private Sub ImporterenBetalingenIsabelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ImporterenBetalingenIsabelToolStripMenuItem.Click
        Try
            Dim form As New frmImportedPayements()
            form.MdiParent = Mainform
            form.Show()
            form.OpenImport(frmImportedPayements.PaymentImport.Isabel)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

#End Region

#Region "Export"

#Region "Brilliant"

    ''' <summary>
    ''' The Brilliant exports run entirely inside that class; this handler only turns their
    ''' exceptions into an error report.
    ''' </summary>
    Private Sub KlantenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles KlantenToolStripMenuItem1.Click
        Try
            Dim export As New Brilliant()
            export.ExportCustomers()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub FacturenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FacturenToolStripMenuItem1.Click
        Try
            Dim export As New Brilliant()
            export.ExportInvoices()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' The menu item under this name calls ExportTickets.
    ''' </summary>
    Private Sub RekeningenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles RekeningenToolStripMenuItem1.Click
        Try
            Dim export As New Brilliant()
            export.ExportTickets()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

#End Region

#Region "ExpertM"

    ''' <summary>
    ''' ExportCustomers is called with an empty string and True; the ExpertM invoice export below
    ''' takes one more flag, passed as False.
    ''' </summary>
    Private Sub KlantenToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles KlantenToolStripMenuItem2.Click
        Try
            Dim export As New ExpertM()
            export.ExportCustomers("", True)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub FacturenToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles FacturenToolStripMenuItem2.Click
        Try
            Dim export As New ExpertM()
            export.ExportInvoices("", True, False)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

#End Region

#Region "Invoicing"

    ''' <summary>
    ''' Returns an empty string on success and when an error is caught; it returns text only when
    ''' the company has nothing to bill. The caller owns dbconn and must pass it open; this function
    ''' neither opens nor closes it.
    ''' </summary>
    Private Function InvoiceForCompany(ByVal dbconn As Connection, ByVal lsociety As Long) As String
        Dim sResult As String = ""
        Dim rs1 As Recordset = Nothing
        Dim rs_art As Recordset = Nothing
        ' Set once BeginTrans has run and cleared after CommitTrans, so the Catch block rolls back
        ' only a transaction that is still open.
        Dim inTrans As Boolean = False
        Try
            ' Despite its name, this flag means the company has a positive amount to bill.
            Dim svat As Boolean = False
            Dim rs As New Recordset
            Dim sSQL As String
            Dim lInvoiceID As Long
            Dim t As Integer

            ' Sums nights × qty × price over product lines of undeleted reservations that ended on
            ' or before today and belong to undeleted customers of this company. For example, a
            ' line with 3 nights, quantity 2 and price 50 adds 300. SUM over no rows returns NULL,
            ' which is why the result is checked with IsDBNull.
            sSQL = "select sum(fldnights*fldqty*fldsum)as value from tblreservationproducts where fldreservationid IN (select fldreservationid from tblreservation where flddeleted = 0 and fldenddate <= curdate() and fldcustomer IN (select fldcustomerid from tblcustomerids where flddeleted = 0 and fldsociety = " & lsociety & "));"
            rs.Open(sSQL, dbconn)
            If Not IsDBNull(rs.Fields("value").Value) Then
                ' A NULL total and a total of zero or less both leave svat False, so negative
                ' lines that cancel the positive ones also count as nothing to bill.
                If (rs.Fields("value").Value > 0) Then
                    svat = True
                End If
            End If
            rs.Close()

            If svat = False Then
                ' _ML chooses the translated text _TL(261); otherwise the Dutch fallback is used.
                sResult = IIf(_ML, _TL(261), "Niets om aan te rekenen!")
            Else

                Dim sNote As String
                Dim sArticlenr As String

                ' t numbers every detail row of the invoice. Reservation comment rows and product
                ' rows share this one counter, so they alternate in a single rising sequence.
                t = 0
                ' The invoice, its lines and the cleared product lines are written as one
                ' transaction, so an error on the way leaves none of them behind.
                dbconn.BeginTrans()
                inTrans = True
                ' The invoice header is created on the same connection after BeginTrans, and its
                ' ID keys every detail row written below.
                lInvoiceID = CM.CreateNewInvoice(dbconn, lsociety, 0, "", "", 0, False, 0)

                rs1 = New Recordset
                ' Uses the same filters as the total above, but also requires at least one product
                ' line. It sorts by begin date and then end date, so reservations appear on the
                ' invoice in date order. The customer column is the trimmed name and first name of
                ' the contact with index 0.
                sSQL = " select tblreservation.fldreservationid,tblreservation.fldbegindate,tblreservation.fldenddate,tblreservation.fldyear,tblreservation.fldresnr,(select trim(concat(fldname,' ',fldfirstname1)) from tblcustomercontacts where tblcustomercontacts.fldcustomerid = tblreservation.fldcustomer and tblcustomercontacts.fldindex = 0) as customer from tblreservation where tblreservation.flddeleted = 0 and fldenddate <= curdate() and tblreservation.fldreservationid in (select fldreservationid from tblreservationproducts) and tblreservation.fldcustomer IN (Select fldcustomerid from tblcustomerids WHERE flddeleted = 0 and fldsociety = " & lsociety & ") ORDER BY tblreservation.fldbegindate, tblreservation.fldenddate;"
                rs1.Open(sSQL, dbconn)
                Do While rs1.EOF = False
                    t = t + 1
                    ' Builds the heading text: year and reservation number, begin and end dates as
                    ' dd/MM/yyyy, then the customer name.
                    sNote = "Res : " & rs1.Fields("fldyear").Value & ", " & rs1.Fields("fldresnr").Value & "  (" & Format(rs1.Fields("fldbegindate").Value, "dd/MM/yyyy") & " - " & Format(rs1.Fields("fldenddate").Value, "dd/MM/yyyy") & ")  ==> " & rs1.Fields("customer").Value
                    ' The comment row has fldcomment 1, zero price, quantity and VAT, and 1 night.
                    ' Backslashes are doubled before quotes are escaped; reversing that order
                    ' would double the backslash just added in front of each quote.
                    dbconn.Execute(" INSERT INTO tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldqty,fldtva,fldnights,fldproductid) VALUES  (" & lInvoiceID & "," & t & ",1,'',0,'" & (sNote.Replace("\", "\\")).Replace("'", "\'") & "',0,0,0,1,0)")

                    rs_art = New Recordset
                    ' The LEFT JOIN adds the article number, VAT and account from tblproducts.
                    ' Lines with product ID 0 are left out, and fldsequence keeps the
                    ' reservation's own line order.
                    sSQL = " SELECT tblreservationproducts.fldproductid, tblreservationproducts.flddescription, tblreservationproducts.fldnights, tblreservationproducts.fldqty, tblreservationproducts.fldsum, tblproducts.fldarticlenr, tblproducts.fldtva, tblproducts.fldaccount from tblreservationproducts LEFt JOIN tblproducts ON tblreservationproducts.fldproductid = tblproducts.fldproductid where tblreservationproducts.fldreservationid = " & rs1.Fields("fldreservationid").Value & " and tblreservationproducts.fldproductid <> 0 ORDER BY fldsequence;"
                    rs_art.Open(sSQL, dbconn)
                    Do While rs_art.EOF = False
                        ' t increases before the zero check, so a skipped line still uses a
                        ' number. Example: a comment at 1, a billed line at 2 and a zero line at 3
                        ' mean the next reservation's comment gets 4.
                        t = t + 1
                        ' Lines whose nights × qty × price is zero get no invoice row, but the
                        ' DELETE below still removes them.
                        If rs_art.Fields("fldnights").Value * rs_art.Fields("fldqty").Value * rs_art.Fields("fldsum").Value <> 0 Then
                            ' Despite the variable's name, this holds the reservation line's
                            ' description; it fills flddescription, while fldarticlenr comes from
                            ' the product.
                            sArticlenr = rs_art.Fields("flddescription").Value
                            ' Str always writes a period as the decimal separator, whatever the
                            ' Windows culture, so prices and quantities form valid SQL numbers.
                            ' Price, quantity and nights are stored as separate factors, not as
                            ' their product.
                            dbconn.Execute(" INSERT INTO tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldQTY,fldTVA,fldnights,fldproductid) VALUES " & "(" & lInvoiceID & "," & t & ",0,'" & (CStr(rs_art.Fields("fldArticlenr").Value).Replace("\", "\\")).Replace("'", "\'") & "'," & rs_art.Fields("fldaccount").Value & ",'" & (sArticlenr.Replace("\", "\\")).Replace("'", "\'") & "'," & Str(rs_art.Fields("fldsum").Value) & "," & Str(rs_art.Fields("fldqty").Value) & "," & rs_art.Fields("fldTVA").Value & "," & rs_art.Fields("fldnights").Value & "," & rs_art.Fields("fldproductid").Value & ");")
                        End If
                        rs_art.MoveNext()
                    Loop
                    rs_art.Close()

                    ' Removing the reservation's product lines is what keeps it from being billed
                    ' again: both queries above require product lines, so a later run skips this
                    ' reservation.
                    dbconn.Execute("DELETE from tblreservationproducts WHERE fldreservationid = " & rs1.Fields("fldreservationid").Value & ";")
                    dbconn.Execute("UPDATE tblreservation set fldstatus = " & 6 & " WHERE fldreservationid = " & rs1.Fields("fldreservationid").Value & ";")

                    rs1.MoveNext()
                Loop
                rs1.Close()
                ' The commit happens only after every reservation has been processed, so the
                ' company gets exactly one invoice or, after an error, none.
                dbconn.CommitTrans()
                inTrans = False

                ' Runs after the commit with inTrans already False, so an error while showing the
                ' invoice cannot roll back the saved invoice.
                Mainform.ShowInvoice(dbconn, lInvoiceID)
            End If

        Catch ex As Exception
            ' After a rollback, sResult is still empty, so the caller sees no message beyond the
            ' error report.
            If inTrans Then dbconn.RollbackTrans()
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            ' On the normal path both recordsets are already closed; the State checks prevent a
            ' second Close and only close recordsets that an exception left open.
            If rs_art IsNot Nothing AndAlso rs_art.State = ObjectStateEnum.adStateOpen Then rs_art.Close()
            If rs1 IsNot Nothing AndAlso rs1.State = ObjectStateEnum.adStateOpen Then rs1.Close()
        End Try

        Return (sResult)
    End Function

    Private Sub SpecifiekBedrijfToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SpecifiekBedrijfToolStripMenuItem.Click
        Try
            ' Only a value above 0 leads to invoicing; any other result ends the click without
            ' action.
            Dim lsociety As Long = CM.GetCustomerID(enCustomerType.company, "")

            If lsociety > 0 Then
                ' The connection is opened just for this call and closed right after it.
                Dim dbconn As Connection = mysql.open("", "", "", "", True)
                Dim str As String = InvoiceForCompany(dbconn, lsociety)
                mysql.Close(dbconn)

                ' A non-empty result only happens when there is nothing to bill, so this box
                ' reports that case; _TL(17) or the Dutch fallback supplies the title.
                If str.Length > 0 Then
                    Dim msg As String = IIf(_ML, _TL(17), "Waarschuwing")
                    MessageBox.Show(str, msg, MessageBoxButtons.OK, MessageBoxIcon.Information)

                End If

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    ''' <summary>
    ''' Each company gets its own transaction and its own invoice window, because InvoiceForCompany
    ''' begins and commits per call. The returned message is not used, so companies with nothing to
    ''' bill are skipped silently.
    ''' </summary>
    Private Sub AlleBedrijvenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleBedrijvenToolStripMenuItem.Click
        Try
            ' The wait cursor stays on for the whole loop and is reset in Finally, even when an
            ' error stops the loop.
            Me.Cursor = Cursors.WaitCursor

            Dim dbconn As Connection = mysql.open("", "", "", "", True)
            Dim rs As New Recordset
            ' Goes through the undeleted customers whose type is company and passes each ID on as
            ' the society for InvoiceForCompany.
            rs.Open(" SELECT fldcustomerid from tblcustomerids where flddeleted = 0 and fldtypecustomer = " & enCustomerType.company & ";", dbconn)
            Do While rs.EOF = False
                Dim str As String = InvoiceForCompany(dbconn, rs.Fields("fldcustomerid").Value)
                rs.MoveNext()
            Loop
            rs.Close()
            mysql.Close(dbconn)

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub

#End Region

#End Region

#Region "Listing"

    Private Sub TouroperatorsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TouroperatorsToolStripMenuItem.Click
        Try
            Dim form As New frmListingTouroperator()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

#End Region

#Region "Statistics"

    ''' <summary>
    ''' The form is named through CytaNo explicitly, not through the imported namespaces alone.
    ''' </summary>
    Private Sub ProductenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ProductenToolStripMenuItem1.Click
        Try
            Dim form As New CytaNo.frmProducts()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub ReserveringenToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ReserveringenToolStripMenuItem1.Click
        Try
            Dim form As New frmSReservation()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub TouroperatorsToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles TouroperatorsToolStripMenuItem1.Click
        Try
            Dim form As New frmSTouroperator()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub KlantenToolStripMenuItem3_Click(sender As Object, e As EventArgs) Handles KlantenToolStripMenuItem3.Click
        Try
            Dim form As New frmSCustomer()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub BezettingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BezettingToolStripMenuItem.Click
        Try
            Dim form As New frmSOccupation()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub PresyslicentiesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PresyslicentiesToolStripMenuItem.Click
        Try
            Dim form As New frmLicence()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub NISToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NISToolStripMenuItem.Click
        Try
            Dim form As New frmNIS()
            form.MdiParent = Mainform
            form.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

#End Region

#Region "Start update"

    ''' <summary>
    ''' The menu item only calls StartUpdate.
    ''' </summary>
    Private Sub mnuUpdate_Click(sender As Object, e As EventArgs) Handles mnuUpdate.Click
        StartUpdate()
    End Sub

    ''' <summary>
    ''' Nothing is downloaded or installed; the user only sees an information box saying the update
    ''' must be downloaded by hand.
    ''' </summary>
    Private Sub StartUpdate()
        MessageBox.Show("De update kan manueel gedownloaded worden op www.softwareupdate.example", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

#End Region

#Region "Show Connections"

    ''' <summary>
    ''' VIRTUAL chooses which form opens: frmshowConnections when False, frmShowOnlineConnections
    ''' otherwise. Each branch has its own error handling.
    ''' </summary>
    Private Sub mnuconnections_Click(sender As Object, e As EventArgs) Handles mnuconnections.Click
        If VIRTUAL = False Then

            Try
                Dim frm As New frmshowConnections
                frm.MdiParent = Mainform
                frm.Show()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try

        Else

            Try
                Dim frm As New frmShowOnlineConnections
                frm.MdiParent = Mainform
                frm.Show()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
            End Try

        End If

    End Sub

#End Region

#Region "Add Licence"

    ''' <summary>
    ''' Opens the licence entry form as an MDI child; any saving happens inside that form.
    ''' </summary>
    Private Sub mnuLicentie_Click(sender As Object, e As EventArgs) Handles mnuLicentie.Click
        Try
            Dim frm As New frmAddLicence
            frm.MdiParent = Mainform
            frm.Show()

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try

    End Sub

#End Region

End Class
