' Holds the main MDI form's maintenance and help menu handlers. Each handler either opens a child
' form, runs a bulk update through a connection from mysql.open that it closes itself, or launches
' a utility such as the speed test or Quick Assist. Two timer handlers switch their timer off
' before doing anything, so each timer fires only once. CreateAdvanceInvoice works on the caller's
' open connection and writes three things in order: an invoice, its single detail line, and a
' matching product line on the reservation.
Imports JalveRix
Imports JalveRix.clGlobal
Imports System.IO
Imports System.Windows.Forms.Application
Imports System.Drawing.Imaging

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


#Region "events"

    Private Sub ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ALLEReserveringenMetDeStatusvoorbehoudVerwijderenToolStripMenuItem.Click
        ' Button2 makes "No" the default, so pressing Enter on the warning cancels the bulk
        ' update.
        If MessageBox.Show("Weet U zeker dat U deze bewerking wilt uitvoeren?" & vbNewLine & "Ook reserveringen onder voorbehoud na de controledatum zullen verwijderd worden!", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Information, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            ' Set to Nothing first so the Catch block can tell whether mysql.open ever returned a
            ' connection.
            Dim dbconn As ADODB.Connection = Nothing
            Try
                dbconn = mysql.open

                ' This is a soft delete that only sets flddeleted. It hits every reservation with
                ' status voorbehoud, with no date filter, which is what the warning text says.
                Dim sqlstring As Object = "update tblreservation set flddeleted = 1  where fldstatus = " & ResStatus.voorbehoud & ";"
                dbconn.Execute(sqlstring)

                'add logging
                mysql.addErrTransaction(dbconn, "Reserveringen verwijderen", "Verwijder alle reserveringen met de status 'voorbehoud'")

                ' On success the connection is closed here. The Catch block closes it only when it
                ' exists, so every path through the handler releases it.
                mysql.Close(dbconn)

            Catch ERR As Exception
                If dbconn IsNot Nothing Then mysql.Close(dbconn)
                mysql.Errorhandler(ERR.Message, ERR.ToString)
                ' The update and its log entry run as separate statements. If the logging call
                ' throws, the update has already been applied.
                Exit Sub
            End Try
        End If
    End Sub

    Private Sub ResetOnbehandeldeAanvragenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResetOnbehandeldeAanvragenToolStripMenuItem.Click
        ' Web-module requests with fldstatus 0 are the ones the unhandled-request button counts.
        ' Setting them to 2 resets that count, after which the button is hidden.
        If MessageBox.Show("Weet u zeker dat U de telling van de onbehandelde aanvragen wilt resetten?", "Vraag", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
            Dim dbconn As ADODB.Connection

            ' The connection is opened before the Try, so the Finally block always has a
            ' connection to close.
            dbconn = mysql.open
            Try
                dbconn.Execute("update tblwebmodule set fldstatus = 2 where fldstatus = 0;")
                Me.btUnhandledrequest.Visible = False
            Catch ErR As Exception
                mysql.Errorhandler(ErR.Message, ErR.ToString)
            Finally
                mysql.Close(dbconn)
            End Try
        End If
    End Sub

    Private Sub btNewReservationsFromWebsite_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btNewReservationsFromWebsite.Click
        Try
            Dim PR As New ZenneRo.Procedures
            ' Asks for the first reservation with status webpending. A result of 0 or less means
            ' there is none, so nothing opens and the button stays visible.
            Dim fldid As Object = PR.SelectReservation(0, 0, ResStatus.webpending, True)
            If fldid > 0 Then
                ShowReservation(fldid)
                Me.btNewReservationsFromWebsite.Visible = False
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub SSHTunnelBeveiligingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SSHTunnelBeveiligingToolStripMenuItem.Click
        Dim SSH As New EvleVan.frmSSHconnection
        SSH.MdiParent = Me
        SSH.Show()
    End Sub

    ''' <summary>
    ''' A one-shot timer: it disables itself and then builds a fresh frmReservation instance into
    ''' the shared frmreservation field, presumably after startup.
    ''' </summary>
    Private Sub tmpNewReservation_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmpNewReservation.Tick
        tmpNewReservation.Enabled = False
        frmreservation = New ZenneRo.frmReservation
    End Sub

    Private Sub WijzigingenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles WijzigingenToolStripMenuItem.Click
        Dim ch As New frmChanges
        ch.MdiParent = Me
        ch.Show()
        ' DoEvents lets the new child window paint before the RTF file is read into it.
        DoEvents()
        ' The file is read from the application's start folder, so it has to be installed next to
        ' the executable.
        ch.loaddocument(IO.Path.Combine(Application.StartupPath, "wijzigingen.rtf"))
    End Sub

    Private Sub BookdirectInternetModuleToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles BookdirectInternetModuleToolStripMenuItem.Click
        Dim ch As New frmChanges
        ch.MdiParent = Me
        ch.Show()
        DoEvents()
        ch.loaddocument(IO.Path.Combine(Application.StartupPath, "bookdirect.rtf"))
    End Sub

    Private Sub InternetSpeedtestslqcloudserverToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles InternetSpeedtestslqcloudserverToolStripMenuItem.Click
        Me.Cursor = Cursors.WaitCursor
        lblStatus.Text = "SPEEDTEST naar cloud server"
        DoEvents()
        Dim sSourceURL As String, sDestinationPath As String, sMessage As String
        Dim client As System.Net.WebClient
        Dim info As System.IO.FileInfo
        Dim spd As Single
        Dim sw As System.Diagnostics.Stopwatch
        Dim totaltime As String, sPath As String
        ' The download URL comes from application settings. The downloaded file is written to
        ' CM.GetDownloadDir, and that folder is created if it is missing.
        sSourceURL = JalveRix.My.MySettings.Default.speedtesturl

        sDestinationPath = CM.GetDownloadDir
        If My.Computer.FileSystem.DirectoryExists(sDestinationPath) = False Then My.Computer.FileSystem.CreateDirectory(sDestinationPath)
        sDestinationPath = IO.Path.Combine(sDestinationPath, "tempfile.dump")
        sPath = "..."
        totaltime = "..."
        Try
        client = New System.Net.WebClient()
        sw = New Stopwatch
        sw.Start()
        ' The stopwatch covers only the DownloadFile call, so the timing measures the transfer
        ' alone and not the file size lookup.
        client.DownloadFile(sSourceURL, sDestinationPath)
        sw.Stop()
        info = New System.IO.FileInfo(sDestinationPath)
        ' Dividing bytes by milliseconds gives bytes per ms, and dividing again by 1000 gives
        ' decimal MB/s. For example, 10,000,000 bytes in 2000 ms gives 5000 bytes/ms, which
        ' becomes 5 MB/s.
        spd = Math.Round(info.Length / sw.Elapsed.TotalMilliseconds / 1000, 2)
        Me.Cursor = Cursors.Default
        ' Minutes, seconds and zero-padded milliseconds are shown separately. For example, 2.045 s
        ' is displayed as "0m 2,045s".
        sMessage = "Resultaten :" & vbLf & "download : " & sw.Elapsed.Minutes & "m " & sw.Elapsed.Seconds & "," & sw.Elapsed.Milliseconds.ToString("000") & "s" & vbCrLf &
            "Bestand grootte : " & info.Length & "bytes" & vbCrLf &
            "Snelheid : " & spd & "MB/s"

        MessageBox.Show(sMessage, "Info", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Me.lblStatus.Text = ""
        ' The temp file is deleted only after the result dialog has been closed.
        If My.Computer.FileSystem.FileExists(sDestinationPath) Then My.Computer.FileSystem.DeleteFile(sDestinationPath)
        Catch ex As Exception
            ' On failure the cursor and status label are restored here, because the success path
            ' resets them only after a completed download.
            Me.Cursor = Cursors.Default
            Me.lblStatus.Text = ""
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub QuickAssistToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles QuickAssistToolStripMenuItem.Click
        Dim p As New Process
        ' Quick Assist is started by executable name, so Windows resolves it through its normal
        ' search path.
        p = Process.Start("quickassist.exe", "")
    End Sub

    ''' <summary>
    ''' Rescales every stored tariff picture whose width differs from a configured target and
    ''' rewrites its row with JPEG bytes.
    ''' </summary>
    Private Sub VerschalenTariefAfbeeldingenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerschalenTariefAfbeeldingenToolStripMenuItem.Click
        Dim dbconn As ADODB.Connection
        Dim rds, rdtemp As ADODB.Recordset
        Dim pic As Image
        Dim mstream, tmpstream As MemoryStream
        dbconn = mysql.open

        Try
            ' Only the key pairs are read up front. Each picture blob is then loaded one row at a
            ' time in its own recordset.
            rds = dbconn.Execute("select fldtariffid, fldid from tbltariffpictures;")
            Do While Not rds.EOF
                rdtemp = New ADODB.Recordset
                rdtemp.Open("select * from tbltariffpictures where fldtariffid = " & rds("fldtariffid").Value & " and fldid = " & rds("fldid").Value & ";", dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockOptimistic)
                If Not rdtemp.EOF Then
                    pic = Nothing
                    ' Rows with a NULL picture are skipped and left untouched.
                    If Not IsDBNull(rdtemp("fldpicture").Value) Then
                        mstream = New MemoryStream(CType(rdtemp("fldpicture").Value, Byte()))
                        pic = Image.FromStream(mstream)
                        ' The target width is ST2(276), or 800 when that setting is 0. For
                        ' example, a 1200-px picture with the setting at 0 is scaled to 800, while
                        ' an 800-px picture is left as it is.
                        If pic.Width <> IIf(ST2(276) = 0, 800, ST2(276)) Then
                            Dim resizedimage As Image = CM.ScaleImage(pic, 0, IIf(ST2(276) = 0, 800, ST2(276)))
                            tmpstream = New MemoryStream
                            ' The result is always re-encoded as JPEG, whatever format the
                            ' original blob had.
                            resizedimage.Save(tmpstream, ImageFormat.Jpeg)
                            resizedimage.Dispose()
                            resizedimage = Nothing
                            ' The row is deleted and then re-added rather than updated in place.
                            ' The dynamic, pessimistic recordset below should therefore come back
                            ' empty, which lets AddNew insert the same key pair with the new
                            ' bytes.
                            dbconn.Execute("delete from tbltariffpictures where fldtariffid = " & rds("fldtariffid").Value & " and fldid =" & rds("fldid").Value & ";")
                            Dim rdstorepic As New ADODB.Recordset
                            rdstorepic.Open("select * from tbltariffpictures where fldtariffid = " & rds("fldtariffid").Value & " and fldid = " & rds("fldid").Value & ";", dbconn, ADODB.CursorTypeEnum.adOpenDynamic, ADODB.LockTypeEnum.adLockPessimistic)
                            ' If a row with this key still exists, no new row is added, and the
                            ' resized image is simply not stored.
                            If rdstorepic.EOF Then
                                rdstorepic.AddNew()
                                rdstorepic("fldtariffid").Value = rds("fldtariffid").Value
                                rdstorepic("fldid").Value = rds("fldid").Value
                                rdstorepic("fldpicture").Value = tmpstream.ToArray()
                                rdstorepic.Update()
                                rdstorepic.Close()
                            End If
                            rdstorepic = Nothing
                            tmpstream = Nothing
                        End If
                        pic.Dispose()
                        mstream = Nothing
                        pic = Nothing
                    End If
                End If
                rdtemp.Close()
                rdtemp = Nothing
                rds.MoveNext()
            Loop
            rds.Close()
        Catch err As Exception
            ' Any failure stops the whole run with a plain message box. Pictures rewritten before
            ' the failure keep their new size.
            MsgBox(err.Message)
            mysql.Close(dbconn)
            Exit Sub
        End Try

        mysql.Close(dbconn)
        MessageBox.Show("Verschaling ok", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
    End Sub

    Private Sub TellingAktieveObjectenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles TellingAktieveObjectenToolStripMenuItem.Click
        Dim dbconn As ADODB.Connection = Nothing
        Try
            Dim nr As Integer = 0

            Dim rs As ADODB.Recordset
            Dim sql As String
            dbconn = mysql.open

            ' Counts only objects that are not soft-deleted.
            sql = "select count(fldobjectid) as _count from tblobjects where flddeleted = 0;"
            rs = New ADODB.Recordset
            rs.Open(sql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
            If Not rs.EOF Then
                ' If the query returns no row, nr stays 0 and the dialog reports zero objects.
                nr = rs("_count").Value
            End If
            rs.Close()
            mysql.Close(dbconn)

            MessageBox.Show("Er zijn " & nr & " actieve objecten in gebruik.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            If dbconn IsNot Nothing Then mysql.Close(dbconn)
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub tmrVirtuzlLogon_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrVirtuzlLogon.Tick
        ' Another one-shot timer: it disables itself before calling virtualLogon, so the logon
        ' runs once.
        tmrVirtuzlLogon.Enabled = False
        virtualLogon()
    End Sub

    Private Sub HerberekenGestructureerdeMededelingToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles HerberekenGestructureerdeMededelingToolStripMenuItem.Click
        Dim yr As String = InputBox("Geef jaartal", "")
        ' A non-numeric or cancelled input, which InputBox returns as an empty string, does
        ' nothing.
        If IsNumeric(yr) Then
            Dim strsql As String = "select * from tblinvoice where fldinvoiceyear = " & yr & ";"
            Dim dbconn As ADODB.Connection
            dbconn = mysql.open
            Try
                Dim rds As New ADODB.Recordset
                rds.Open(strsql, dbconn, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                Do While Not rds.EOF
                    ' Each invoice of that year gets its payment reference recomputed from the
                    ' year and its own invoice number, then written back one row at a time.
                    Dim prnr As String = CM.CalcPayRef(Int(yr), rds("fldinvoicenumber").Value, 0)
                    Dim strsql2 As String = "update tblinvoice set fldpayref = '" & prnr & "' where fldinvoiceid = " & rds("fldinvoiceid").Value & ";"
                    dbconn.Execute(strsql2)
                    rds.MoveNext()
                Loop
                rds.Close()
            Catch ED As Exception
                MessageBox.Show(ED.Message, "waarschuwing", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
            End Try
            ' Close sits after the Try, so the connection is closed even when an error was shown
            ' to the user.
            mysql.Close(dbconn)
        End If
    End Sub

    Private Sub OerzichtBetaalmethodesToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OerzichtBetaalmethodesToolStripMenuItem.Click
        Try
            Dim lsttickets As New ZenneRo.frmlistingtickets
            lsttickets.MdiParent = Mainform
            lsttickets.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub VerstuurSMSToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles VerstuurSMSToolStripMenuItem.Click
        Dim frmsend As New ZenneRo.frmsendsms
        With frmsend
            .MdiParent = Me
            .Show()
        End With
    End Sub

    Private Sub SplashToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles SplashToolStripMenuItem.Click
        Splash.Show()
    End Sub

    Private Sub ValvaDexEnergieKoppelingenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValvaDexEnergieKoppelingenToolStripMenuItem.Click
        Try
            Dim dbf As New EvleVan.frmdValvaDexObjects
            dbf.MdiParent = Me
            With dbf
                Me.Cursor = Cursors.WaitCursor
                .LoadValvaDex()
                Me.Cursor = Cursors.Default
                .Show()
            End With
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    Private Sub ValvaDexDashboardToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValvaDexDashboardToolStripMenuItem.Click
        Dim dbf As New JalveRix.frmValvaDexDashBoard
        dbf.MdiParent = Me
        dbf.Show()
    End Sub

    Private Sub ValvaDexActivatieCodeToevoegenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ValvaDexActivatieCodeToevoegenToolStripMenuItem.Click
        Dim dbf As New JalveRix.frmValvaDexAddCode
        dbf.ShowDialog()
    End Sub

    Private Sub CATZwembadkaartToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles CATZwembadkaartToolStripMenuItem.Click
        Try
            Dim frm As New DormeRex.frmCATactivateswimmingcodes
            ' Only an OK result goes on to show a ticket or print barcodes. Cancelling does
            ' neither.
            If frm.ShowDialog = Windows.Forms.DialogResult.OK Then
                Dim lNewticket As Long = frm.NewTicket
                If lNewticket > 0 Then
                    Dim FRM3 As New ZenneRo.frmTicket
                    FRM3.MdiParent = Me
                    FRM3.Show()
                    ' The ticket form is shown first and then loaded on a connection of its own,
                    ' which is closed right after Loadticket.
                    Dim dbconn As ADODB.Connection = mysql.open
                    FRM3.Loadticket(dbconn, lNewticket)
                    mysql.Close(dbconn)
                End If

                Dim clPrt As New clPrintPreview
                ' One barcode is printed per item in the dialog's lstBarcodes, using each item's
                ' info and description. This does not depend on whether a ticket was created.
                If frm.lstBarcodes.Count > 0 Then
                    For Each lst As JalveRix.clsLibrary.lstItem In frm.lstBarcodes
                        clPrt.PrintCatSwimmingPoolBarcode(lst.GetInfo, lst.GetDescription)
                    Next
                End If

            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False)
        End Try
    End Sub

    Private Sub ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ProductOmzerPerMaandVolgensReserveringenToolStripMenuItem.Click
        Dim frm As New CytaNo.frmReservationProductOverview
        frm.MdiParent = Me
        frm.Show()
    End Sub
#End Region

    ''' <summary>
    ''' Returns the new invoice number, or 0 when the reservation has no customer. In that case
    ''' nothing is inserted.
    ''' </summary>
    Private Function CreateAdvanceInvoice(dbconn As ADODB.Connection,
                                          amount As Decimal,
                                          reservationid As Long) As Long

        Dim invnr As Long = 0
        Dim line As String

        line = "select fldcustomer from tblreservation where fldreservationid = " & reservationid & ";"
        Dim customerid As Long
        ' Only this lookup decides the customer; the select text built just above is replaced
        ' before it is executed.
        customerid = CM.CustomerFromReservation(dbconn, reservationid)

        ' Without a customer, none of the three inserts happen.
        If customerid > 0 Then
            'create a global invoice
            invnr = CM.CreateNewInvoice(dbconn, customerid, reservationid, CM.getReservationDescription(dbconn, reservationid, False),
            CM.GetCustomerName(dbconn, customerid), 0)

            'insert invoice line before add to reservation
            line = "insert into tblinvoicedetail (fldinvoiceid,fldsequence,fldcomment,fldarticlenr,fldaccount,flddescription,fldprice,fldtva,fldqty,fldnights,fldproductid)values"
            ' The detail line always uses sequence 1 and the product id held in ST2(133). Its
            ' article number, account, VAT rate and description are all taken from that product
            ' row.
            line &= "(" & invnr & ",1,0,(select fldarticlenr from tblproducts where fldproductid = " & ST2(133) & " ),(select fldaccount from tblproducts where fldproductid  = " & ST2(133) & "),concat((select case (select fldlanguage from tblcustomerids where fldcustomerid = " & customerid & ") "
            ' The customer's fldlanguage picks the description column: '0' nl, '1' fr, '2' en, '3'
            ' du, and anything else the generic flddescription. The reservation's "fldyear,
            ' fldresnr" is then appended after a space.
            line &= "        when '0' then (select flddescnl from tblproducts where fldproductid = " & ST2(133) & ") "
            line &= "         when '1' then (select flddescfr from tblproducts where fldproductid = " & ST2(133) & ") "
            line &= "         when '2' then (select flddescen from tblproducts where fldproductid = " & ST2(133) & ") "
            line &= "         when '3' then (select flddescdu from tblproducts where fldproductid = " & ST2(133) & ") "
            line &= "         else (select flddescription from tblproducts where fldproductid = " & ST2(133) & ") "
            line &= " end),' ',(SELECT concat(fldyear,', ',fldresnr) from tblreservation where fldreservationid = " & reservationid & ")),"
            ' Str always writes a dot as the decimal separator and a leading space for positive
            ' values, which Trim removes. For example, 125.5 becomes "125.5", so the SQL number
            ' does not depend on the Windows locale.
            line &= Trim(Str(amount)) & ",(select fldtva from tblproducts where fldproductid = " & ST2(133) & "),1,1," & ST2(133) & ");"
            dbconn.Execute(line)

            ' The reservation line has to be written after the invoice exists, because its
            ' description is read from that invoice.
            line = "insert into tblreservationproducts (fldreservationid,fldsequence,fldproductid,flddescription,fldnights,fldqty,fldsum,fldcalc,fldto,fldextra)values ("
            ' The new sequence is max(fldsequence) + 1 for this reservation, wrapped in a derived
            ' table so MySQL will read the table being inserted into. If the reservation has no
            ' product lines yet, max() is NULL and the new sequence starts at 1.
            line &= reservationid & ",(select fldsequence from (select (ifnull(max(fldsequence),0) + 1)as fldsequence from tblreservationproducts where fldreservationid = " & reservationid & ")as fldsequence),"
            ' Backslashes are doubled before quotes are doubled so the description survives as a
            ' MySQL string literal. The line gets quantity -1, while fldsum carries the positive
            ' amount.
            line &= "" & ST2(133) & ",'" & Replace(Replace(CM.GetInvoiceDescription(dbconn, invnr, True, reservationid) & "", "\", "\\"), "'", "''") & "',1,-1, " & Trim$(Str(amount)) & ",1,0,0);"
            dbconn.Execute(line)

        End If
        ' invnr is still 0 here when no customer was found.
        Return invnr
    End Function
End Class
