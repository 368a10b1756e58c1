' Menu handlers on the main MDI form open report and listing child windows, each parented to
' Mainform and shown without blocking. Some handlers set flags such as blnInvoice or blnGroup
' before Show, and others call a load method after Show so the window is already visible while its
' data loads. Most handlers pass exceptions to mysql.Errorhandler with the message and the full
' exception text. One handler works differently: it turns unbilled tickets up to a chosen day into
' a single invoice. It counts and bounds the tickets, creates the invoice, adds grouped detail
' lines and one payment row per ticket, and then marks the tickets, all on one connection that is
' closed in a Finally block.
Imports System.Resources

Imports JalveRix.clGlobal
Imports ZenneRo
Imports EvleVan
Imports ValdeNia
Imports Velsarix_Eid
Imports ZallaLio
Imports C1.Win.C1Input

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the invoice listing as an MDI child of Mainform, with no flags set and no load call
    ''' after Show.
    ''' </summary>
    Private Sub FactuurLijstenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles FactuurLijstenToolStripMenuItem.Click
        Try
            Dim frmList As New frmInvoiceListing
            frmList.MdiParent = Mainform
            frmList.Show()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the sales overview with blnInvoice True; the handler below opens the same form with
    ''' False. The flag is set before Show, so the value is in place before the form is displayed.
    ''' </summary>
    Private Sub FactuurOverzichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FactuurOverzichtToolStripMenuItem.Click
        Try
            Dim frmOverview As New frmOverviewSales
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = True
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub OverzichtRekeningenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtRekeningenToolStripMenuItem.Click
        Try
            Dim frmOverview As New frmOverviewSales
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = False
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub OverzichtBetalingenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtBetalingenToolStripMenuItem.Click
        ' VB Or does not short-circuit, so ST1(282) is read even when the user function already
        ' passes. A function value of 0 or 1 always gets through; a value of 2 or higher gets
        ' through only when ST1(282) is True.
        If JalveRix.clGlobal.CurrentUserFunction < 2 Or ST1(282) Then 'administrator or manager
            Try
                Dim frmOverview As New frmListingPayements
                frmOverview.MdiParent = Mainform
                frmOverview.Show()
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try
        Else
            ' Any other user gets only this warning, and no form is created.
            MessageBox.Show("Enkel mogelijk voor manager en administrator", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    Private Sub DebetCreditToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DebetCreditToolStripMenuItem.Click
        Try
            ' The form is shown first and then filled by LoadOverview(0, True), so the window
            ' appears before its data is loaded.
            Dim frmOverview As New frmCustomerPayStatus
            frmOverview.MdiParent = Mainform
            frmOverview.Show()
            frmOverview.LoadOverview(0, True)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub OverzichtPerRekeningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerRekeningToolStripMenuItem.Click
        Try
            ' Same pattern as the sales overview pair: this handler and the next open
            ' frmOverviewAccount and differ only in the blnInvoice value.
            Dim frmOverview As New frmOverviewAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = True
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub OverzichtPerRekeningToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtPerRekeningToolStripMenuItem1.Click
        Try
            Dim frmOverview As New frmOverviewAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = False
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub AnalytischOverzichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalytischOverzichtToolStripMenuItem.Click
        Try
            ' Again paired with the next handler, with blnInvoice True here and False there.
            Dim frmOverview As New frmOverviewAnalytical
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = True
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub AnalytischOverzichtToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AnalytischOverzichtToolStripMenuItem1.Click
        Try
            Dim frmOverview As New frmOverviewAnalytical
            frmOverview.MdiParent = Mainform
            frmOverview.blnInvoice = False
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub HelpMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenu.Click

    End Sub

    ''' <summary>
    ''' There is no Try block here, so an exception from creating or showing the form goes to the
    ''' caller and is not passed to mysql.Errorhandler.
    ''' </summary>
    Private Sub FacturatieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FacturatieToolStripMenuItem.Click
        Dim frmStat As New CytaNo.frmStatistiek
        frmStat.MdiParent = Mainform
        frmStat.Show()
    End Sub

    Private Sub OpenstaandeKlantenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenstaandeKlantenToolStripMenuItem.Click
        Dim frmList As New frmListingOpencustomers
        frmList.MdiParent = Mainform
        frmList.Show()
        ' GetOpenCustomers runs after Show, so the listing is visible before it is filled.
        frmList.GetOpenCustomers()
    End Sub

    Private Sub OverzichtFacturenGedetailleerdToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtFacturenGedetailleerdToolStripMenuItem.Click
        Dim frmOverView As New frmOverviewInvoices
        frmOverView.MdiParent = Mainform
        frmOverView.Show()
    End Sub

    ''' <summary>
    ''' Builds one invoice from tickets whose fldaccounting is 0 and marks those tickets so they are
    ''' not billed twice. The wait cursor is reset both in the Finally block and at the end of the
    ''' method, because the early exits never enter the Try.
    ''' </summary>
    Private Sub RekeningExporterenNaarEenFactuurToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RekeningExporterenNaarEenFactuurToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        ' A positive customer id in ST2(136) is required; zero or a negative value shows the
        ' warning at the end of the method instead.
        If ST2(136) > 0 Then
            Dim dtmDay As Date = Now.Date
            ' When ST1(268) is True, only tickets of the chosen day are taken; otherwise every
            ' unbilled ticket before the end of that day is taken, however old it is.
            Dim blnOneDay As Boolean = ST1(268)
            ' When CM.SelectDate returns False, nothing is queried or written, and the cursor is
            ' reset at the end of the method.
            If CM.SelectDate(dtmDay) Then
                ' The end day is an exclusive bound. A chosen day D gives the range from D at
                ' 00:00 up to, but not including, D+1 at 00:00, so every time on D is included.
                Dim dtmEndDay As Date = dtmDay.AddDays(1)
                ' The connection is opened before the Try, so the Finally block only ever closes a
                ' connection that was actually opened.
                Dim dbPlanning As ADODB.Connection = mysql.open()
                Try
                Dim blnRecords As Boolean = False
                Dim lngLastTicket As Long = 0
                Dim rs As New ADODB.Recordset

                Dim sql As String = ""

                If blnOneDay Then
                    sql = "SELECT COUNT(fldticketid) as totalrecords, max(fldticketid) as lastticket from tblticket where fldaccounting = 0 and flddatetime >= '" & Format(dtmDay, "yyyy-MM-dd") & "' and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "';"
                Else
                    sql = "SELECT COUNT(fldticketid) as totalrecords, max(fldticketid) as lastticket from tblticket where fldaccounting = 0 and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "';"
                End If

                ' Counting first means no invoice is created when there is nothing to bill. COUNT
                ' always returns exactly one row, so no EOF check is needed. The highest ticket id
                ' counted bounds every query below, so a ticket saved meanwhile waits for the
                ' next run.
                rs.Open(sql, dbPlanning, 0, 1)
                If rs.Fields("totalrecords").Value > 0 Then
                    blnRecords = True
                    lngLastTicket = rs.Fields("lastticket").Value
                End If
                rs.Close()
                If blnRecords Then
                    ' The id returned here becomes fldinvoiceid for every detail and payment row
                    ' inserted below, and it is also the invoice shown at the end.
                    Dim lngInvoice As Long = CM.CreateNewInvoice(dbPlanning, ST2(136), 0, "Rekeningen", dtmDay, 1, 0, 1)
                    Dim rsTickets As New ADODB.Recordset
                    Dim SQLDetails As String = ""
                    ' The sequence number grows only when a row is written, so skipped rows leave
                    ' no gaps. For example, with three groups where the second has no article
                    ' number, the lines get sequences 1 and 2.
                    Dim lngLine As Long = 1
                    sql = ""
                    If blnOneDay Then
                        ' Rows are grouped by product, description, price and VAT, so equal sales
                        ' on different tickets merge into one line. qty sums fldqty*fldnights; for
                        ' example, lines of 2 times 3 nights and 1 times 1 night give 7. Article
                        ' number and account come from tblproducts by subquery, and they are null
                        ' for a product missing there.
                        sql = " SELECT fldproductid,flddescription,fldprice,fldtva,sum(fldqty*fldnights) as qty," & _
                              "(select fldarticlenr from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldarticlenr," & _
                              "(select fldaccount from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldaccount " & _
                              "from tblticketdetail LEFT JOIN tblticket on tblticketdetail.fldticketid = tblticket.fldticketid WHERE tblticket.fldaccounting = 0 " & _
                        "and flddatetime >= '" & Format(dtmDay, "yyyy-MM-dd") & "' and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and tblticket.fldticketid <= " & lngLastTicket & " " & _
                        "GROUP BY fldproductid,flddescription,fldprice,fldtva order by fldproductid,flddescription,fldprice,fldtva;"
                    Else
                        sql = " SELECT fldproductid,flddescription,fldprice,fldtva,sum(fldqty*fldnights) as qty," & _
                              "(select fldarticlenr from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldarticlenr," & _
                              "(select fldaccount from tblproducts where tblproducts.fldproductid = tblticketdetail.fldproductid) as fldaccount " & _
                              "from tblticketdetail LEFT JOIN tblticket on tblticketdetail.fldticketid = tblticket.fldticketid WHERE tblticket.fldaccounting = 0 " & _
                        "and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and tblticket.fldticketid <= " & lngLastTicket & " " & _
                        "GROUP BY fldproductid,flddescription,fldprice,fldtva order by fldproductid,flddescription,fldprice,fldtva;"
                    End If

                    rsTickets.Open(sql, dbPlanning, 0, 1)
                    Dim dblPrice As Double
                    Dim dblQty As Double
                    While rsTickets.EOF = False
                        ' Groups without an article number get no detail line. Their tickets still
                        ' appear in the payment rows and are still marked below, because those
                        ' queries do not filter on products.
                        If IsDBNull(rsTickets.Fields("fldarticlenr").Value) = False Then
                            If SQLDetails.Length > 0 Then SQLDetails = SQLDetails & ","
                            SQLDetails = SQLDetails & "(" & lngInvoice
                            SQLDetails = SQLDetails & "," & lngLine
                            ' This 0 fills fldcomment, the third column of the insert list.
                            SQLDetails = SQLDetails & ",0"
                            'comment
                            Dim x As String = ""
                            x = rsTickets.Fields("fldarticlenr").Value
                            ' Backslashes are escaped before quotes. Reversing the order would
                            ' double the backslash added for a quote. With this order, O'Neil
                            ' becomes O\'Neil.
                            SQLDetails = SQLDetails & ",'" & x.Replace("\", "\\").Replace("'", "\'") & "'"
                            SQLDetails = SQLDetails & "," & rsTickets.Fields("fldaccount").Value
                            x = rsTickets.Fields("flddescription").Value
                            SQLDetails = SQLDetails & ",'" & x.Replace("\", "\\").Replace("'", "\'") & "'"
                            dblPrice = rsTickets.Fields("fldprice").Value
                            ' Str always writes a period as the decimal separator whatever the
                            ' culture, which keeps the SQL literal valid. It also puts a leading
                            ' space before positive numbers, which Trim removes: 12.5 gives "
                            ' 12.5" and then "12.5".
                            SQLDetails = SQLDetails & "," & Trim(Str(dblPrice))
                            SQLDetails = SQLDetails & "," & rsTickets.Fields("fldtva").Value
                            dblQty = rsTickets.Fields("qty").Value
                            SQLDetails = SQLDetails & "," & Trim(Str(dblQty))
                            ' fldnights is written as 1 because the qty summed above already
                            ' includes the nights; any other value would multiply them a second
                            ' time.
                            SQLDetails = SQLDetails & ",1"
                            SQLDetails = SQLDetails & "," & rsTickets.Fields("fldproductid").Value & ")"
                            lngLine = lngLine + 1
                        End If
                        rsTickets.MoveNext()
                    End While
                    rsTickets.Close()

                    ' All detail lines go in one multi-row INSERT, and it runs only when at least
                    ' one line was built.
                    If SQLDetails.Length > 0 Then
                        SQLDetails = " insert into tblinvoicedetail " & _
                                    "(fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)" & _
                                    "values" & SQLDetails & ";"
                        dbPlanning.Execute(SQLDetails)
                    End If

                    Dim rsPayments As New ADODB.Recordset
                    SQLDetails = ""
                    Dim dblTotal As Double

                    sql = ""

                    If blnOneDay Then
                        ' One row per ticket, whose total is the sum of price times quantity times
                        ' nights. The LEFT JOIN keeps tickets that have no detail rows, and their
                        ' total is null.
                        sql = "SELECT tblticket.fldTicketid,fldPayementID, fldUserid, fldTerminal, fldDateTime, SUM(fldPrice*fldQTY*fldNights) as total " & _
                                          "FROM tblticket LEFt JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE tblticket.fldaccounting = 0 " & _
                                          "and flddatetime >= '" & Format(dtmDay, "yyyy-MM-dd") & "' and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and tblticket.fldticketid <= " & lngLastTicket & " " & _
                                          "GROUP BY tblticket.fldticketid ORDER BY fldticketID;"
                    Else
                        sql = "SELECT tblticket.fldTicketid,fldPayementID, fldUserid, fldTerminal, fldDateTime, SUM(fldPrice*fldQTY*fldNights) as total " & _
                                          "FROM tblticket LEFt JOIN tblticketdetail ON tblticket.fldticketid = tblticketdetail.fldticketid WHERE tblticket.fldaccounting = 0  " & _
                                          "and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and tblticket.fldticketid <= " & lngLastTicket & " " & _
                                          "GROUP BY tblticket.fldticketid ORDER BY fldticketID;"
                    End If

                    rsPayments.Open(sql, dbPlanning, 0, 1)
                    While rsPayments.EOF = False
                        ' A null total, from a ticket with no details, adds no payment row, though
                        ' the ticket is still marked below.
                        If IsDBNull(rsPayments.Fields("total").Value) = False Then
                            If SQLDetails.Length > 0 Then SQLDetails = SQLDetails & ","
                            SQLDetails = SQLDetails & "(" & lngInvoice
                            dblTotal = rsPayments.Fields("total").Value
                            ' Trim(Str(...)) is used again so the amount has a period as decimal
                            ' separator and no leading space.
                            SQLDetails = SQLDetails & "," & Trim(Str(dblTotal)) 'sum
                            SQLDetails = SQLDetails & "," & rsPayments.Fields("fldpayementid").Value 'fldmethod
                            SQLDetails = SQLDetails & "," & rsPayments.Fields("flduserid").Value 'flduserid
                            SQLDetails = SQLDetails & "," & rsPayments.Fields("fldterminal").Value 'fldterminal
                            ' The payment is booked to the same customer id that the invoice was
                            ' created for, not to any customer on the ticket.
                            SQLDetails = SQLDetails & "," & ST2(136) 'fldcustomerid
                            SQLDetails = SQLDetails & ",0" ' fldreservationid
                            ' The ticket's own date and time is kept on each payment, written in a
                            ' form the SQL literal accepts.
                            SQLDetails = SQLDetails & ",'" & Format(rsPayments.Fields("flddatetime").Value, "yyyy-MM-dd HH:mm:ss") & "')"
                        End If
                        rsPayments.MoveNext()
                    End While
                    rsPayments.Close()
                    ' The payment rows are inserted in one statement, as with the detail lines,
                    ' and only when at least one exists.
                    If SQLDetails.Length > 0 Then
                        SQLDetails = " insert into tblinvoicepayment " & _
                                    "(fldinvoiceid,fldsum,fldmethod,flduserid,fldterminal,fldcustomerid,fldreservationid,flddatetime)" & _
                                    "values" & SQLDetails & ";"
                        dbPlanning.Execute(SQLDetails)
                    End If

                    ' Marking comes last and uses the same filter and last ticket id as the three
                    ' queries above, so it marks the tickets they billed. Setting fldaccounting
                    ' to 2 keeps these tickets out of the next run, because every query here
                    ' requires fldaccounting = 0.
                    If blnOneDay Then
                        ' fldupdatable is also set to 0 here, together with fldaccounting.
                        dbPlanning.Execute("update tblticket SET fldaccounting = 2,fldupdatable = 0 where fldaccounting = 0 and flddatetime >= '" & Format(dtmDay, "yyyy-MM-dd") & "' and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and fldticketid <= " & lngLastTicket & ";")
                    Else
                        dbPlanning.Execute("update tblticket SET fldaccounting = 2,fldupdatable = 0 where fldaccounting = 0 and flddatetime < '" & Format(dtmEndDay, "yyyy-MM-dd") & "' and fldticketid <= " & lngLastTicket & ";")
                    End If

                    ' The invoice is shown while the connection is still open, since the Finally
                    ' block closes it only after this call.
                    Mainform.ShowInvoice(dbPlanning, lngInvoice)
                Else
                    ' IIf evaluates both branches, so _TL(259) is called even when the fallback
                    ' text is the one used.
                    MessageBox.Show(IIf(_ML, _TL(259), "Er zijn geen rekeningen om te exporteren naar een factuur voor de algemene klant!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
                End If
                Finally
                ' Reached on both branches and on an error, so the connection opened after the date
                ' was chosen is always closed here, and the cursor is reset.
                mysql.Close(dbPlanning)
                Me.Cursor = Cursors.Default
                End Try
            End If
        Else
            MessageBox.Show(IIf(_ML, _TL(260), "Er is geen algemene klant gekend!"), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
        End If
        ' This line covers the paths that never enter the Try: no customer id, or no day chosen.
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' The four handlers from here combine blninvoice and blnGroup on frmListTotalAccount:
    ''' True/False, True/True, False/False and False/True, in that order.
    ''' </summary>
    Private Sub TotalenPerRekeningToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalenPerRekeningToolStripMenuItem.Click
        Try
            Dim frmOverview As New frmListTotalAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blninvoice = True
            frmOverview.blnGroup = False
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub TotalenPerGroepToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalenPerGroepToolStripMenuItem.Click
        Try
            Dim frmOverview As New frmListTotalAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blninvoice = True
            frmOverview.blnGroup = True
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub TotalenPerRekeningToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalenPerRekeningToolStripMenuItem1.Click
        Try
            Dim frmOverview As New frmListTotalAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blninvoice = False
            frmOverview.blnGroup = False
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub TotalenPerGroepToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TotalenPerGroepToolStripMenuItem1.Click
        Try
            Dim frmOverview As New frmListTotalAccount
            frmOverview.MdiParent = Mainform
            frmOverview.blninvoice = False
            frmOverview.blnGroup = True
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub VrijePeriodesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VrijePeriodesToolStripMenuItem.Click
        Try
            ' Opens the free-periods listing with no flags set.
            Dim frmOverview As New frmListingFreePeriods
            frmOverview.MdiParent = Mainform
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub AanwezigePesonenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AanwezigePesonenToolStripMenuItem.Click
        Try
            ' Opens the listing of reservation persons with no flags set.
            Dim frmOverview As New frmListingReservationPersons
            frmOverview.MdiParent = Mainform
            frmOverview.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub OpenstaandeRapportenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenstaandeRapportenToolStripMenuItem1.Click
        Try
            Dim frmList As New frmWorksheets
            frmList.MdiParent = Mainform
            frmList.Show()
            ' A temporary connection is passed to loadsheets and closed right after the load. The
            ' 0 and Invoiced.unchecked arguments choose what is loaded.
            Dim dbTemp As ADODB.Connection = mysql.open()
            frmList.loadsheets(dbTemp, 0, frmWorksheets.Invoiced.unchecked)
            mysql.Close(dbTemp)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BetalingenIngevenOpenstaandeFacturenToolStripMenuItem1.Click
        Try
            Dim frmList As New frmInvoiceListing
            frmList.MdiParent = Mainform
            frmList.Show()
            ' DoEvents lets pending window messages run, so the new form can paint before
            ' Loadinvoices starts its work.
            Application.DoEvents()
            ' The topay list type limits the listing to the invoices that this menu item is for.
            frmList.Loadinvoices(frmInvoiceListing.InvoiceTypeList.topay)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


End Class
