' Event handlers of the main MDI form: they open child windows, switch the zone 1 and 2 barriers
' in or out of a permanent open or closed mode, and run bulk database jobs on reservations,
' invoices and warnings. Each barrier handler creates a new cDalnorio and passes it the menu
' item's Checked value. Only when StatusOpen or StatusClose returns true does it re-read Checked
' from GetStatus and show a Dutch confirmation. Each database handler opens its own ADODB
' connection through mysql.open, builds SQL by concatenating the current date or year, and sends
' errors to mysql.Errorhandler or a message box. Two one-shot timers undo temporary UI state: one
' closes a dropped-down combo box, the other merges a tool strip into the main one.
Imports System.Data.OleDb
Imports ADODB
Imports System.Net.Mail
Imports System.IO
Imports JalveRix
Imports JalveRix.clGlobal
Imports Chilkat

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the new-card form as an MDI child of this form. A new instance is made on every click,
    ''' so repeated clicks give several open copies.
    ''' </summary>
    Private Sub NieuwKaartenToevoegenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NieuwKaartenToevoegenToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.DalnorioAddNewCard
        Dalnorio.MdiParent = Me
        Dalnorio.Show()
    End Sub


    ''' <summary>
    ''' Opens the card reset form as an MDI child of this form, again as a fresh instance on each
    ''' click.
    ''' </summary>
    Private Sub KaartenLoskoppelenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KaartenLoskoppelenToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.DalnorioResetCard
        Dalnorio.MdiParent = Me
        Dalnorio.Show()
    End Sub

    ''' <summary>
    ''' Sends zone 1, direction "IN" and the item's Checked state at the time of the click to
    ''' StatusOpen. If StatusOpen returns false, the check mark is left as it is and no message
    ''' appears.
    ''' </summary>
    Private Sub Zone1INToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone1INToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1INToolStripMenuItem.Checked = True Then bln = True

        If (Dalnorio.StatusOpen(1, bln, "IN")) Then
            ' The check mark comes from GetStatus rather than from the click itself, so the menu
            ' shows the state read back after the command. Every "always open" handler here passes
            ' True as the first argument; every "always closed" handler passes False.
            Zone1INToolStripMenuItem.Checked = Dalnorio.GetStatus(True, 1, "IN")
            ' A checked item after the read-back gives the "sent" message; an unchecked one gives
            ' the "cancelled" message.
            If Zone1INToolStripMenuItem.Checked = True Then
                MessageBox.Show("Het commando 'slagboom IN altijd open' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom IN altijd open' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow as the zone 1 IN handler. The menu says UIT, but the string passed to the
    ''' controller is "OUT".
    ''' </summary>
    Private Sub Zone1UITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone1UITToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1UITToolStripMenuItem.Checked = True Then bln = True

        If (Dalnorio.StatusOpen(1, bln, "OUT")) Then
            Zone1UITToolStripMenuItem.Checked = Dalnorio.GetStatus(True, 1, "OUT")
            If Zone1UITToolStripMenuItem.Checked = True Then
                MessageBox.Show("Het commando 'slagboom UIT altijd open' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom UIT altijd open' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow for zone 2, direction "IN".
    ''' </summary>
    Private Sub Zone2INToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone2INToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2INToolStripMenuItem.Checked = True Then bln = True

        If (Dalnorio.StatusOpen(2, bln, "IN")) Then
            Zone2INToolStripMenuItem.Checked = Dalnorio.GetStatus(True, 2, "IN")
            If Zone2INToolStripMenuItem.Checked = True Then
                MessageBox.Show("Het commando 'slagboom IN altijd open' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom IN altijd open' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Same flow for zone 2, direction "OUT".
    ''' </summary>
    Private Sub Zone2UITToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone2UITToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2UITToolStripMenuItem.Checked = True Then bln = True

        If (Dalnorio.StatusOpen(2, bln, "OUT")) Then
            Zone2UITToolStripMenuItem.Checked = Dalnorio.GetStatus(True, 2, "OUT")
            If Zone2UITToolStripMenuItem.Checked = True Then
                MessageBox.Show("Het commando 'slagboom UIT altijd open' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom UIT altijd open' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The "always closed" counterpart for zone 1 IN: it calls StatusClose instead of StatusOpen
    ''' and reads the state back with GetStatus(False, ...).
    ''' </summary>
    Private Sub Zone1INToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone1INToolStripMenuItem1.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1INToolStripMenuItem1.Checked = True Then bln = True

        If (Dalnorio.StatusClose(1, bln, "IN")) Then
            Zone1INToolStripMenuItem1.Checked = Dalnorio.GetStatus(False, 1, "IN")
            If Zone1INToolStripMenuItem1.Checked = True Then
                MessageBox.Show("Het commando 'slagboom IN altijd dicht' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom IN altijd dicht' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' "Always closed" flow for zone 1, direction "OUT".
    ''' </summary>
    Private Sub Zone1UITToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone1UITToolStripMenuItem1.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone1UITToolStripMenuItem1.Checked = True Then bln = True

        If (Dalnorio.StatusClose(1, bln, "OUT")) Then
            Zone1UITToolStripMenuItem1.Checked = Dalnorio.GetStatus(False, 1, "OUT")
            If Zone1UITToolStripMenuItem1.Checked = True Then
                MessageBox.Show("Het commando 'slagboom UIT altijd dicht' voor zone 1 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom UIT altijd dicht' voor zone 1 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' "Always closed" flow for zone 2, direction "IN".
    ''' </summary>
    Private Sub Zone2INToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone2INToolStripMenuItem1.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2INToolStripMenuItem1.Checked = True Then bln = True

        If (Dalnorio.StatusClose(2, bln, "IN")) Then
            Zone2INToolStripMenuItem1.Checked = Dalnorio.GetStatus(False, 2, "IN")
            If Zone2INToolStripMenuItem1.Checked = True Then
                MessageBox.Show("Het commando 'slagboom IN altijd dicht' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom IN altijd dicht' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' "Always closed" flow for zone 2, direction "OUT".
    ''' </summary>
    Private Sub Zone2UITToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Zone2UITToolStripMenuItem1.Click
        Dim Dalnorio As New DormeRex.cDalnorio
        Dim bln As Boolean = False
        If Zone2UITToolStripMenuItem1.Checked = True Then bln = True

        If (Dalnorio.StatusClose(2, bln, "OUT")) Then
            Zone2UITToolStripMenuItem1.Checked = Dalnorio.GetStatus(False, 2, "OUT")
            If Zone2UITToolStripMenuItem1.Checked = True Then
                MessageBox.Show("Het commando 'slagboom UIT altijd dicht' voor zone 2 werd doorgestuurd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show("Het commando 'slagboom UIT altijd dicht' voor zone 2 werd geannuleerd.'", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub


    ''' <summary>
    ''' Opens the combined barrier form under Mainform, not under Me as the card forms above do.
    ''' </summary>
    Private Sub SlagboomAltijdOpendichtToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SlagboomAltijdOpendichtToolStripMenuItem.Click
        Dim Dalnorio As New DormeRex.DalnorioBarrierAlways
        Dalnorio.MdiParent = Mainform
        Dalnorio.Show()
    End Sub

    ''' <summary>
    ''' Hands the whole job to DeleteZeroinvoice; this handler asks for no confirmation itself.
    ''' </summary>
    Private Sub NulFacturenVerwijderenToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NulFacturenVerwijderenToolStripMenuItem1.Click
        DeleteZeroinvoice()
    End Sub


    ''' <summary>
    ''' For each reservation of the current year, takes qty, nights and price from a previous-year
    ''' invoice line of that customer. It adds the selected product with those values to the
    ''' customer's newest invoice and prints that invoice.
    ''' </summary>
    Private Sub GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GefactureerdeProductenVorigJaarAanReserveringToevoegenToolStripMenuItem.Click

        Dim msyconn As ADODB.Connection
        Dim itemname As String = ""
        Dim Rs, Rs2, rs3 As ADODB.Recordset
        Dim SQL As String
        Dim CurInvoiceID As Long
        Dim product As Long

        msyconn = mysql.open()
        Try
            product = 0
            ' product is set to 0 first. If CM.SelectProduct returns 0 or less, no reservation is
            ' touched and only the connection is closed.
            product = CM.SelectProduct(msyconn, itemname)
            If product > 0 Then
                Dim price As Long
                Dim qty As Double
                Dim nights As Long

                Rs = New Recordset
                ' Only fldcustomer is read, one row per reservation. A customer with two
                ' reservations this year is therefore handled twice and gets the product twice.
                SQL = "select fldcustomer from tblreservation where fldyear = " & Now.Year & ";"
                Rs.Open(SQL, msyconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not Rs.EOF
                    ' The subquery collects all of the customer's invoices with fldinvoiceyear
                    ' equal to last year. Sorting descending by invoice id with limit 1 keeps one
                    ' line of the highest-numbered of those invoices. Which line of that invoice
                    ' is taken is not fixed by the ordering.
                    SQL = "select fldprice,fldqty,fldnights from tblinvoicedetail where fldinvoiceid in (select fldinvoiceid from tblinvoice where fldcustomerid = " & Rs.Fields("fldcustomer").Value & " and fldinvoiceyear = " & Now.AddYears(-1).Year & ") order by tblinvoicedetail.fldinvoiceid desc limit 1"
                    Rs2 = New Recordset
                    Rs2.Open(SQL, msyconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    ' Customers with no previous-year invoice line are skipped completely.
                    If (Not Rs2.EOF) Then
                        CurInvoiceID = 0
                        ' The target is the customer's highest-numbered invoice of any year, not
                        ' necessarily one from the current year.
                        SQL = "select fldinvoiceid from tblinvoice where fldcustomerid = " & Rs.Fields("fldcustomer").Value & " order by fldinvoiceid desc limit 1;"
                        rs3 = New Recordset
                        rs3.Open(SQL, msyconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                        If (Not rs3.EOF) Then CurInvoiceID = rs3.Fields("fldinvoiceid").Value
                        rs3.Close()
                        ' CurInvoiceID was reset to 0 just before the lookup, so a customer
                        ' without any invoice never receives the product.
                        If CurInvoiceID > 0 Then

                            ' Arguments in order: target invoice, chosen product, then qty, nights
                            ' and price copied directly from the previous-year line's fields.
                            CM.producttoinvoice(CurInvoiceID, product, Rs2.Fields("fldqty").Value, Rs2.Fields("fldnights").Value, Rs2.Fields("fldprice").Value)
                            Dim prt As New clPrintPreview
                            ' Prints each changed invoice at once, giving one print job per
                            ' handled customer.
                            prt.PrintTemplate(msyconn, clGlobal.TemplateType.Invoice, CurInvoiceID)

                        End If
                    End If

                    ' Rs2 is closed on every pass, whether or not it had a row.
                    Rs2.Close()
                    Rs.MoveNext()
                Loop

                Rs.Close()
            End If
        Catch ex As Exception
            ' Any exception stops the loop. Invoices already changed and printed stay as they are,
            ' and later customers are not handled.
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            ' The connection is closed on both the normal path and the error path.
            mysql.Close(msyconn)
        End Try


    End Sub

    ''' <summary>
    ''' Runs on btUpload clicks. It creates the per-database filecontainer folder under PRESYSFOLDER
    ''' if it is missing, uploads into it, and shows the success message once UploadFile returns.
    ''' </summary>
    Private Sub TestToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btUpload.Click
        If My.Computer.FileSystem.DirectoryExists(clGlobal.PRESYSFOLDER & clGlobal.Database & "\filecontainer") = False Then
            My.Computer.FileSystem.CreateDirectory(clGlobal.PRESYSFOLDER & clGlobal.Database & "\filecontainer")
        End If
        mVirtualUI.UploadFile(clGlobal.PRESYSFOLDER & clGlobal.Database & "\filecontainer")
        MessageBox.Show("Bestand werd naar de server opgeladen!", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' One-shot timer. currentcombo must be set before the timer is enabled, because the first line
    ''' uses it. The timer then turns itself off, clears currentcombo and returns focus to Mainform.
    ''' </summary>
    Private Sub tmrclosecombo_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrclosecombo.Tick
        currentcombo.DroppedDown = False

        tmrclosecombo.Enabled = False
        currentcombo = Nothing
        Mainform.focus()
    End Sub

    ''' <summary>
    ''' Export runs only when the user answers Yes; the default button is No. ExportToEasi is called
    ''' with True and an empty string.
    ''' </summary>
    Private Sub ExporterenEasiBoekhoudingToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExporterenEasiBoekhoudingToolStripMenuItem.Click
        Dim easi As New DraveZa.easi
        Dim mdwnam As Object
        If MessageBox.Show("exporteren?", "Waarschuwing", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            easi.ExportToEasi(True, "", mdwnam)
        End If

    End Sub

    ''' <summary>
    ''' Creates an icy instance and calls GetDevice with 2.
    ''' </summary>
    Private Sub TestToolStripMenuItem1_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestToolStripMenuItem1.Click
        Dim icy As New DormeRex.icy
        icy.GetDevice(2)
    End Sub

    ''' <summary>
    ''' alive is set back to 0 each time a child window becomes active.
    ''' </summary>
    Private Sub frmMain_MdiChildActivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.MdiChildActivate
        alive = 0
    End Sub

    ''' <summary>
    ''' Opens the warning report as a child of Mainform.
    ''' </summary>
    Private Sub btWarningMessage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btWarningMessage.Click
        Dim report As New frmWarningReport
        report.MdiParent = Mainform
        report.Show()
    End Sub

    ''' <summary>
    ''' Does nothing if agent.exe is missing from the application folder. When VIRTUAL is false the
    ''' file is started locally; otherwise it is offered to the user as a download through
    ''' mVirtualUI.
    ''' </summary>
    Private Sub RemoteSupportEnkelWindowsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RemoteSupportEnkelWindowsToolStripMenuItem.Click
        If My.Computer.FileSystem.FileExists(My.Application.Info.DirectoryPath & "\agent.exe") Then
            If VIRTUAL = False Then
                Process.Start(My.Application.Info.DirectoryPath & "\agent.exe")
            Else
                Mainform.mVirtualUI.DownloadFile(My.Application.Info.DirectoryPath & "\agent.exe", "agent.exe")
            End If

        End If
    End Sub
    ''' <summary>
    ''' One-shot timer: it turns itself off, merges ActiveToolStrip's items into ToolStrip, then
    ''' hides ActiveToolStrip.
    ''' </summary>
    Private Sub tmrToolstrip_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrToolstrip.Tick
        tmrToolstrip.Enabled = False

        ToolStripManager.Merge(ActiveToolStrip, ToolStrip)
        ActiveToolStrip.Visible = False
    End Sub


    ''' <summary>
    ''' Opens a new chat window as a child of this form.
    ''' </summary>
    Private Sub btChat_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btChat.Click
        Dim frm As New frmChat
        frm.MdiParent = Me
        frm.Show()
    End Sub


    ''' <summary>
    ''' Opens the card release form as a child of this form.
    ''' </summary>
    Private Sub btReleasecards_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btReleasecards.Click
        Dim rc As New Telnorex.frmReleaseCards
        rc.MdiParent = Me
        rc.Show()
    End Sub

    ''' <summary>
    ''' The confirmation defaults to No. "Expired" means fldenddate is strictly before today,
    ''' compared as yyyy-MM-dd text: an end date of yesterday qualifies, one of today does not.
    ''' </summary>
    Private Sub mnuReservationToOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuReservationToOut.Click
        If MessageBox.Show("Alle verlopen reservering op status 'UIT' plaatsen?" & vbLf & "Verlopen reservering = reservering waar de einddatum voorbij is.", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then


            Try
                Dim reservationList As New List(Of Long)

                Dim reservationid As Long
                Dim sql As String
                Dim msyconn As ADODB.Connection

                msyconn = mysql.open()
                ' When ST1(271) is true, expired reservations with fldinout '1' and flddeleted = 0
                ' are only collected here, so their cards can be released through the reservation
                ' form. Otherwise a single UPDATE changes fldinout from '1' to '2' directly,
                ' without releasing cards and without checking flddeleted.
                If ST1(271) Then
                    sql = "select fldreservationid from tblreservation where flddeleted = 0 and fldinout = '1' and fldenddate < '" & Format(Now, "yyyy-MM-dd") & "';"
                    Dim Rs As Recordset = New Recordset
                    Rs.Open(sql, msyconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    Do While Not Rs.EOF
                        reservationList.Add(Rs.Fields("fldreservationid").Value)
                        Rs.MoveNext()
                    Loop
                    Rs.Close()
                Else
                    sql = "update tblreservation set fldinout = '2' where fldinout = '1' and fldenddate < '" & Format(Now, "yyyy-MM-dd") & "';"
                    msyconn.Execute(sql)
                End If

                ' The list stays empty in the UPDATE branch, so the form loop runs only in the
                ' ST1(271) branch.
                If reservationList.Count > 0 Then
                    Dim rsv As New ZenneRo.frmReservation
                    rsv.MdiParent = Mainform
                    rsv.Show()
                    ' Each reservation is loaded in turn into the one shared form, and its cards
                    ' are released. DoEvents lets the form redraw between loading and releasing.
                    For Each reservationid In reservationList
                        Application.DoEvents()
                        rsv.LoadReservation(msyconn, reservationid)
                        Application.DoEvents()
                        rsv.ReleaseAllCards(msyconn)
                    Next
                    rsv.Close()

                    mysql.Close(msyconn)
                End If
            Catch ex As Exception
            End Try

        End If

    End Sub

    ''' <summary>
    ''' Opens the mail queue form; errors while opening go to mysql.Errorhandler.
    ''' </summary>
    Private Sub btmailque_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btmailque.Click
        Try
            Dim msg As New ValdeNia.frmmailque
            msg.MdiParent = Mainform
            msg.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the product lines of every reservation with status Afgewerkt and a non-zero
    ''' fldcustomer. The reservations themselves remain, and no confirmation is asked.
    ''' </summary>
    Private Sub VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem.Click
        Try
            Dim msyconn As ADODB.Connection
            msyconn = mysql.open
            msyconn.Execute("delete from tblreservationproducts where tblreservationproducts.fldreservationid IN (select tblreservation.fldreservationid from tblreservation where fldstatus = " & ResStatus.Afgewerkt & " and tblreservation.fldcustomer <> 0);")
            mysql.Close(msyconn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UitsplitsingBetalingenfacturatiereceptiehoreacawinkelToolStripMenuItem.Click

        ' Allowed for administrators, managers, or when ST1(282) is true. Or does not
        ' short-circuit, so ST1(282) is evaluated every time.
        If (CurrentUserFunction = UserFunction.uf_Administrator Or CurrentUserFunction = UserFunction.uf_Manager Or ST1(282)) Then
            Dim paysourcesplit As New ZenneRo.frmpaysourcesplit
            paysourcesplit.MdiParent = Mainform
            paysourcesplit.Show()
        Else
            MessageBox.Show("Enkel mogelijk voor manager en administrator", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    ''' <summary>
    ''' Only administrators can open GDPR maintenance. An error while opening is shown as a plain
    ''' message box.
    ''' </summary>
    Private Sub GDPRToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GDPRToolStripMenuItem.Click
        Try
            If CurrentUserFunction = UserFunction.uf_Administrator Then
                Dim gdpr As New ZallaLio.frmgdprmaintenance
                gdpr.MdiParent = Mainform
                gdpr.Show()
            Else
                MessageBox.Show("Enkel mogelijk administrator", "WAARSCHUWING", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Opens the reservations-per-product form under Mainform.
    ''' </summary>
    Private Sub ReserveringenPerProductToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringenPerProductToolStripMenuItem.Click
        Try
            Dim rpp As New CytaNo.frmReservationPerProduct
            rpp.MdiParent = Mainform
            rpp.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' A double-click deletes all rows of tblwarning. Finally hides the button even when the delete
    ''' throws.
    ''' </summary>
    Private Sub btWarningMessage_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles btWarningMessage.DoubleClick
        Dim msyconn As ADODB.Connection

        msyconn = mysql.open()
        Try
            msyconn.Execute("delete * from tblwarning;")
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
        Finally
            btWarningMessage.Visible = False
        End Try


    End Sub

    ''' <summary>
    ''' Opens the GDPR registrations form under Mainform.
    ''' </summary>
    Private Sub GDPRRegistratiesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GDPRRegistratiesToolStripMenuItem.Click
        Try
            Dim gdpr As New ZenneRo.frmgdprregister
            gdpr.MdiParent = Mainform
            gdpr.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Marks reservations as deleted with flddeleted = 1 instead of removing the rows. It targets
    ''' status voorbehoud with an fldcheckdate before the database's now(). The log entry is written
    ''' before the UPDATE runs, so it is recorded even if the UPDATE fails.
    ''' </summary>
    Private Sub ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReserveringenMetStatusVoorbehoudVerwijderenIndienVerlopenControledatumToolStripMenuItem.Click
        If MessageBox.Show("Weet U zeker dat U deze bewerking wilt uitvoeren?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Try
                Dim msyconn As ADODB.Connection
                msyconn = mysql.open
                Dim sql As String = "update tblreservation set flddeleted = 1  where fldstatus = " & ResStatus.voorbehoud & " and fldcheckdate < now();"
                mysql.addErrTransaction(msyconn, "Reserveringen verwijderen", "Verwijder alle reserveringen met de status 'voorbehoud' en waarbij de controledatum van " & Now.Date & " niet verstreken is")
                msyconn.Execute(sql)
                mysql.Close(msyconn)
            Catch ex As Exception
                mysql.Errorhandler(ex.Message, ex.ToString)
            End Try
        End If
    End Sub

End Class
