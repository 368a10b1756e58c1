' Main-form menu handlers for invoice maintenance and for access-control and barrier commands. One
' routine deletes unpaid invoices in a chosen date range, along with their linked reservation
' data, then closes the gaps in invoice ids and numbers. Another registers a payment for the open
' balance of each invoice in a chosen year. The remaining handlers each create a fresh
' DormeRex.cDalnorio, call one command on it, and report success only when it returns True. The
' barrier submenus read the current status into the check marks when they drop down; each click
' sends a command based on the item's Checked value and then re-reads the status from cDalnorio.
Imports C1.Win.C1Ribbon
Imports System.Windows.Forms
Imports System.Drawing
Imports C1.Win.C1SuperTooltip
Imports C1.C1Pdf
Imports C1.Win.C1Input
Imports JalveRix.clGlobal
Imports TXTextControl
Imports C1.Win.C1Command
Imports C1.Win.C1Ribbon.ToolBarItemCheckOptions
Imports ADODB
Imports Chilkat
Imports Telnorex.clMain

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Tolmaatzant"
    ''' <summary>
    ''' Runs only after two confirmations and a date selection, and does all its work directly over
    ''' one connection. For each matching invoice it first clears the linked reservation, then
    ''' deletes the invoice and its dependent rows. It then lowers every higher invoice id and
    ''' invoice number by one so the sequence has no gap.
    ''' </summary>
    Private Sub OpruimenOnbetaaldeFacturenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpruimenOnbetaaldeFacturenToolStripMenuItem.Click
        Try
            Dim start, einde As Date
            Dim sqlv As String
            Dim rs As Recordset
            Dim cn As Connection
            Dim fact As Long
            If MessageBox.Show("Opdracht uitvoeren?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = System.Windows.Forms.DialogResult.Yes Then
                If MessageBox.Show("Weet u dit zeker?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
                    start = Now.Date
                    einde = Now.Date
                    ' start and einde are both set to today before being passed to CM.Selectdates;
                    ' nothing further runs unless that call returns True.
                    If CM.Selectdates(start, einde) Then
                        ' Both bounds are inclusive and are formatted as yyyy-MM-dd text, so
                        ' invoices dated on the first and on the last selected day are included.
                        sqlv = "select * from tblinvoice where fldinvoicedate >= '" & Strings.Format(start, "yyyy-MM-dd") & "' and fldinvoicedate <= '" & Strings.Format(einde, "yyyy-MM-dd") & "' "
                        ' The subquery excludes any invoice with at least one payment row.
                        ' Descending order matters: each pass shifts only ids above the deleted
                        ' one, so the rows still to come, which all have lower ids, keep the ids
                        ' this recordset already holds.
                        sqlv &= " and fldinvoiceid not in (select fldinvoiceid from tblinvoicepayment) order by fldinvoiceid desc;"
                        cn = mysql.open("", "", "", "", True)
                        rs = New Recordset
                        rs.Open(sqlv, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockOptimistic)
                        Do While rs.EOF = False
                            ' fact first holds the reservation id of the current invoice and is
                            ' later reused for the invoice id. A reservation id of 0 skips the
                            ' reservation cleanup.
                            fact = rs.Fields("fldreservationid").Value
                            'reservation
                            If fact <> 0 Then
                            sqlv = "delete from tblagenda where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblfeedqty where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblguarantees where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            ' Payments linked to the reservation are kept but detached by setting
                            ' their reservation id to 0 rather than being deleted; tickets are
                            ' handled the same way further down.
                            sqlv = "update tblinvoicepayment set fldreservationid = 0 where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblmails where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservation where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationfollowup where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationitems where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationobjectcomment where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationobjects where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationplanning where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationproductqty where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblreservationproducts where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblrpicture where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            ' The schedule table links to the reservation through
                            ' fldlinkedreservation instead of fldreservationid.
                            sqlv = "delete from tblschedule where fldlinkedreservation = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "update tblticket set fldreservationid = 0 where fldreservationid = " & fact & ";"
                            cn.Execute(sqlv)
                            End If

                            ' From here fact is the invoice id, read from the same row before any
                            ' renumbering touches it.
                            fact = rs.Fields("fldinvoiceid").Value
                            'deleting
                            sqlv = "delete from tblinvoicepayment where fldinvoiceid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblinvoicedetail where fldinvoiceid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblsheet where fldinvoiceid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblinvoice where fldinvoiceid = " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "delete from tblenergydata where fldinvoiceid = " & fact & ";"
                            cn.Execute(sqlv)
                            'renummering
                            sqlv = "update tblinvoice set fldinvoicenumber = fldinvoicenumber -1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)

                            sqlv = "update tblinvoice set fldinvoiceid = fldinvoiceid -1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)

                            'detail
                            sqlv = "update tblinvoicedetail set fldinvoiceid = fldinvoiceid -1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)
                            'payment
                            sqlv = "update tblinvoicepayment set fldinvoiceid = fldinvoiceid -1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "update tblsheet set fldinvoiceid = fldinvoiceid - 1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)
                            sqlv = "update tblenergydata set fldinvoiceid = fldinvoiceid - 1 where fldinvoiceid > " & fact & ";"
                            cn.Execute(sqlv)
                            ' Runs after every deleted invoice. In MySQL, an auto_increment value
                            ' below the current maximum is raised to the highest existing id plus
                            ' one, so the next new invoice continues right after the last
                            ' remaining id.
                            sqlv = "ALTER TABLE tblinvoice auto_increment = 0;"
                            cn.Execute(sqlv)
                            rs.MoveNext()
                        Loop
                        rs.Close()
                        mysql.Close(cn)
                    End If
                End If
            End If
        Catch ex As Exception
            ' Any failure, including one partway through the loop, goes to the shared error
            ' handler.
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub NulFacturenVerwijderenToolStripMenuItem_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' For one chosen year, registers a payment equal to the unpaid remainder of each invoice.
    ''' Invoices whose total is already covered are left alone.
    ''' </summary>
    Private Sub OnbetaaldeFacturenCashBetalingToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OnbetaaldeFacturenCashBetalingToolStripMenuItem.Click
        Try
            ' The prompt defaults to the current year. Non-numeric input ends the handler with no
            ' message.
            Dim jrs As String = InputBox("geef jaartal", "Jaartal", Now.Year, -1, -1)
            If IsNumeric(jrs) Then
                Dim dbl As Double
                Dim jaar As Long = jrs
                ' total is the sum of nights × qty × price over the invoice's detail lines.
                ' Example: a line with 2 nights, qty 1, price 50 and a line with 1 night, qty 3,
                ' price 10 give 100 + 30 = 130. An invoice with no detail lines gets a NULL total.
                Dim sql As String = "Select fldinvoiceid,(select sum(fldnights*fldqty*fldprice) from tblinvoicedetail where tblinvoicedetail.fldinvoiceid = tblinvoice.fldinvoiceid) as total, fldcustomerid,fldinvoicedate,fldreservationid  from tblinvoice where fldinvoiceyear = " & jaar & ";"
                Dim cn As Connection
                Dim rs As ADODB.Recordset
                cn = mysql.open("", "", "", "", True)
                rs = New ADODB.Recordset
                rs.Open(sql, cn, CursorTypeEnum.adOpenForwardOnly, LockTypeEnum.adLockReadOnly)
                Do While rs.EOF = False
                    ' dbl holds the value CM.GetInvoicePayed returns for this invoice on the same
                    ' open connection. It is compared against total below.
                    dbl = CM.GetInvoicePayed(cn, rs.Fields("fldinvoiceid").Value)
                    ' The DBNull test stops invoices without detail lines from reaching the
                    ' comparison. Equal or smaller totals are skipped.
                    If Not IsDBNull(rs.Fields("total").Value) AndAlso rs.Fields("total").Value > dbl Then
                        ' Registers only the difference. For example, total 130 with dbl 100
                        ' records 30. The payment carries the invoice's customer and reservation
                        ' ids and uses the invoice date as its date.
                        CM.RegisterPayment(cn, rs.Fields("fldinvoiceid").Value, (rs.Fields("total").Value - dbl), "", rs.Fields("fldcustomerid").Value, rs.Fields("fldreservationid").Value, 1, rs.Fields("fldinvoicedate").Value, -1)
                    End If
                    rs.MoveNext()
                Loop
                rs.Close()
                mysql.Close(cn)
                ' Shown after any completed run, even when no invoice needed a payment.
                MessageBox.Show("Voor de onbetaalde facturen werd een cash regsitratie gemaakt.")
            End If
        Catch ex As Exception
            ' Errors here are only shown to the user, unlike the other maintenance routine, which
            ' uses the shared error handler.
            MessageBox.Show(ex.Message, "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VoorschottenVorigJaarOpBerekeningPlaatsenToolStripMenuItem.Click
        Try
            ' The window becomes an MDI child of Mainform, while the access-control forms below
            ' use Me as their parent.
            Dim frm As New ZenneRo.frmvoorschotten
            frm.MdiParent = Mainform
            frm.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub InvoegenAlleKlantenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InvoegenAlleKlantenToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        ' The second button is the default, so pressing Enter cancels. The warning text tells the
        ' user that the counter maximums will be set to 1.
        If MessageBox.Show("Alle klanten exporteren?" & vbLf & "Tellermaximums worden op 1 gezet.", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            ' The confirmation appears only when InsertALLCustomers returns True; a False result
            ' ends silently.
            If tolm.InsertALLCustomers() Then
                MessageBox.Show("Alle klanten naar toegangscontrole geëxporteerd!", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub ResetAlleKaartenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ResetAlleKaartenToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        If MessageBox.Show("Kaarten resetten?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            ' The success text names the expected effects: cards set up for all customers, linked
            ' cards neutral and active, zones unchanged. These effects come from InsertALLCards,
            ' not from this handler.
            If tolm.InsertALLCards() Then
                MessageBox.Show("Alle kaarten ingesteld voor alle klanten." & vbLf & "Alle gekoppelde kaarten op neutraal." & vbLf & "Alle gekoppelde kaarten aktief" & vbLf & "Geen zones gewijzigd", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub ExportAlleReserveringenNaarToegangToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportAlleReserveringenNaarToegangToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        ' Unlike the neighbouring handlers, this one resends all reservation dates without asking
        ' for confirmation.
        If tolm.ResetAllReservations() Then
            MessageBox.Show("Alle datums voor alle kaarten opnieuw doorgegeven." & vbLf & "(Begin en einddatum van de reserveringen)", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub AnnuleerHuidigeSlagboomstatusToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AnnuleerHuidigeSlagboomstatusToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        ' StatusReset is called without confirmation; the message appears only when it returns
        ' True.
        If tolm.StatusReset Then
            MessageBox.Show("De slagboomstatus werd gereset." & vbLf & "De werking is terug normaal.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub SlagboomAltijdOpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SlagboomAltijdOpenToolStripMenuItem.Click

    End Sub

    Private Sub AlleKaartenNeutraalToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleKaartenNeutraalToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        If MessageBox.Show("Alle kaarten op neutraal?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            ' Asks for confirmation, then SetAllNeutral; success is reported only on a True
            ' result.
            If tolm.SetAllNeutral() Then
                MessageBox.Show("Alle kaarten werden neutraal gezet.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub AlleKaartenAktiefToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleKaartenAktiefToolStripMenuItem.Click
        If MessageBox.Show("Alle gebruikte kaarten op aktief?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            Dim tolm As New DormeRex.cDalnorio
            ' SetAllActive(True) and the handler below with SetAllActive(False) share one method,
            ' and the Boolean selects active or inactive.
            If tolm.SetAllActive(True) Then
                MessageBox.Show("Alle kaarten werden aktief gezet.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    Private Sub AlleKaartenNietAktiefToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AlleKaartenNietAktiefToolStripMenuItem.Click
        If MessageBox.Show("Alle kaarten op non-aktief?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = System.Windows.Forms.DialogResult.Yes Then
            Dim tolm As New DormeRex.cDalnorio
            If tolm.SetAllActive(False) Then
                MessageBox.Show("Alle kaarten werden op non-aktief gezet.", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

#End Region
    Private Sub EventsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EventsToolStripMenuItem.Click
        ' The events, barrier and parameter windows each open as a new MDI child of this form on
        ' every click, so repeated clicks give multiple windows.
        Dim frm As New DormeRex.DalnorioEvents
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub SlagbomenOpenensluitenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SlagbomenOpenensluitenToolStripMenuItem.Click
        Dim frm As New DormeRex.DalnorioBarrier
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub ParametersToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ParametersToolStripMenuItem.Click
        Dim frm As New DormeRex.DalnorioParameters
        frm.MdiParent = Me
        frm.Show()
    End Sub

    Private Sub AllesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AllesToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        ' The item's current Checked value is passed as the flag to StatusOpen. Zone 0 with an
        ' empty direction is used for the "all zones" command.
        If AllesToolStripMenuItem.Checked Then
            bln = True
        End If
        If tolm.StatusOpen(0, bln, "") Then
            ' After a successful send, the check mark is re-read through GetStatus rather than
            ' toggled locally, so it shows the stored status. The message then depends on that
            ' re-read value.
            AllesToolStripMenuItem.Checked = tolm.GetStatus(True, 0, "")
            If AllesToolStripMenuItem.Checked Then
                MessageBox.Show("Het commando 'Alle zones altijd open' werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'Alle zones altijd open' werd geannuleerd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refreshes every "always open" check mark each time the submenu drops down, so the click
    ''' handlers start from the current status. The first GetStatus argument True selects the open
    ''' status.
    ''' </summary>
    Private Sub SlagboomAltijdOpenToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles SlagboomAltijdOpenToolStripMenuItem.DropDownOpened
        Dim bln As Boolean = True
        Dim tolm As New DormeRex.cDalnorio
        ' Zone 0 matches the "all zones" item. Zones 1 and 2 with an empty direction match the
        ' whole-zone items, and "IN"/"OUT" match the directional items named after them.
        AllesToolStripMenuItem.Checked = tolm.GetStatus(True, 0, "")
        Zone1ToolStripMenuItem.Checked = tolm.GetStatus(bln, 1, "")
        Zone2ToolStripMenuItem.Checked = tolm.GetStatus(bln, 2, "")
        Zone1INToolStripMenuItem.Checked = tolm.GetStatus(bln, 1, "IN")
        Zone1UITToolStripMenuItem.Checked = tolm.GetStatus(bln, 1, "OUT")
        Zone2INToolStripMenuItem.Checked = tolm.GetStatus(bln, 2, "IN")
        Zone2UITToolStripMenuItem.Checked = tolm.GetStatus(bln, 2, "OUT")
    End Sub

    ''' <summary>
    ''' Same pattern as the all-zones item, but for zone 1: send StatusOpen with the current check
    ''' state, then re-read GetStatus(True, 1, "").
    ''' </summary>
    Private Sub Zone1ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Zone1ToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1ToolStripMenuItem.Checked Then
            bln = True
        End If
        If tolm.StatusOpen(1, bln, "") Then
            Zone1ToolStripMenuItem.Checked = tolm.GetStatus(True, 1, "")
            If Zone1ToolStripMenuItem.Checked Then
                MessageBox.Show("Het commando 'slagboom altijd open' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom altijd open' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zone 2 counterpart of the zone 1 open handler, using zone number 2 for both the command and
    ''' the status read.
    ''' </summary>
    Private Sub Zone2ToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles Zone2ToolStripMenuItem.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2ToolStripMenuItem.Checked Then
            bln = True
        End If
        If tolm.StatusOpen(2, bln, "") Then
            Zone2ToolStripMenuItem.Checked = tolm.GetStatus(True, 2, "")
            If Zone2ToolStripMenuItem.Checked Then
                MessageBox.Show("Het commando 'slagboom altijd open' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom altijd open' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirror of the open submenu: GetStatus with False reads the "always closed" status into the
    ''' items that carry the suffix 1.
    ''' </summary>
    Private Sub SlagboomAltijdDichtToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles SlagboomAltijdDichtToolStripMenuItem.DropDownOpened
        Dim tolm As New DormeRex.cDalnorio
        AllesToolStripMenuItem1.Checked = tolm.GetStatus(False, 0, "")
        Zone1ToolStripMenuItem1.Checked = tolm.GetStatus(False, 1, "")
        Zone2ToolStripMenuItem1.Checked = tolm.GetStatus(False, 2, "")
        Zone1INToolStripMenuItem1.Checked = tolm.GetStatus(False, 1, "IN")
        Zone1UITToolStripMenuItem1.Checked = tolm.GetStatus(False, 1, "OUT")
        Zone2INToolStripMenuItem1.Checked = tolm.GetStatus(False, 2, "IN")
        Zone2UITToolStripMenuItem1.Checked = tolm.GetStatus(False, 2, "OUT")
    End Sub

    ''' <summary>
    ''' Sends StatusClose for zone 0, meaning all zones, with the item's current Checked value. The
    ''' check mark then comes from GetStatus(False, 0, "").
    ''' </summary>
    Private Sub AllesToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles AllesToolStripMenuItem1.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If AllesToolStripMenuItem1.Checked Then
            bln = True
        End If
        If tolm.StatusClose(0, bln, "") Then
            AllesToolStripMenuItem1.Checked = tolm.GetStatus(False, 0, "")
            If AllesToolStripMenuItem1.Checked Then
                MessageBox.Show("Het commando 'Alle zones altijd dicht' werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'Alle zones altijd dict' werd geannuleerd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zone 1 close command. The result is confirmed by reading the closed status for zone 1 back
    ''' into the check mark.
    ''' </summary>
    Private Sub Zone1ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Zone1ToolStripMenuItem1.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1ToolStripMenuItem1.Checked Then
            bln = True
        End If
        If tolm.StatusClose(1, bln, "") Then
            Zone1ToolStripMenuItem1.Checked = tolm.GetStatus(False, 1, "")
            If Zone1ToolStripMenuItem1.Checked Then
                MessageBox.Show("Het commando 'slagboom altijd dicht' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom altijd dicht' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Zone 2 close command, following the same send-then-re-read order as the other barrier
    ''' handlers.
    ''' </summary>
    Private Sub Zone2ToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles Zone2ToolStripMenuItem1.Click
        Dim tolm As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2ToolStripMenuItem1.Checked Then
            bln = True
        End If
        If tolm.StatusClose(2, bln, "") Then
            Zone2ToolStripMenuItem1.Checked = tolm.GetStatus(False, 2, "")
            If Zone2ToolStripMenuItem1.Checked Then
                MessageBox.Show("Het commando 'slagboom altijd dicht' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom altijd dicht' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

End Class
