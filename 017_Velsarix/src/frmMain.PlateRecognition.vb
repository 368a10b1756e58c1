' Handles the main form's menu actions and runs a loop that keeps licence-plate cameras up to
' date. The menu handlers open setup and lookup child forms inside this MDI window, search
' invoices and customers, print labels and envelopes, and open the cash drawer. Each database
' action gets a connection from mysql.open and closes it in a Finally block or right after its
' Try, and errors are passed to mysql.Errorhandler rather than thrown out of the handler. The
' helpers write queued GDPR log rows and match a caller id to a customer. HandlePlateRecognition
' periodically builds an XML allow list of plates from active reservations and global plates, and
' posts it over HTTP to up to two configured devices when it has changed.
Imports System.Threading

Imports System.Xml

Imports VideoCapture

Imports System.Runtime.InteropServices

Imports Microsoft.Win32

Imports Telnorex

Imports Chilkat

Imports System.ComponentModel

Imports System.IO.Ports

Imports System.Text

Imports JalveRix.clGlobal

Imports System.Net.Sockets

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Private vars "

#End Region

#Region " Form subs and functions "

    ''''$V   Maakt van een nummer een tweetekens string ( 1 >> 01 , 10 >> 10 )

    ' tijdelijke functie

    Private Function mini_format(ByVal num As String) As String

        ' Prefixing a zero and keeping the last two characters pads single digits: "1" becomes
        ' "01" and then "01", while "10" becomes "010" and then "10". Longer input keeps only its
        ' last two characters, so "123" gives "23". The input must not be empty, because "0" has
        ' no two-character tail.
        mini_format = "0" & num

        mini_format = mini_format.Substring(mini_format.Length - 2)
    End Function 'mini_format
    ''''$>

    Private Sub update_gdpr_data()
        ' GDPR_data must already hold one or more comma-separated value tuples for the eleven
        ' listed columns, since it is appended directly after "values". An empty string skips the
        ' database entirely.
        If Jalverix.clglobal.GDPR_data.Length > 0 Then
            Dim dbconn As ADODB.Connection
            ' The connection is opened outside the Try, so a failure to open propagates to the
            ' caller and GDPR_data is not cleared.
            dbconn = mysql.open()
            Try
                Dim strsql As String

                strsql = "insert into tblgdprtransactions (fldid,flddatetime,flduser,fldcustomerid,fldcustomer,fldaction,fldreason,fldreceivers,fldtype,fldinfo1,fldinfo2)values" & Jalverix.clglobal.GDPR_data & ";"
                dbconn.Execute(strsql)

            Catch ex As System.Exception
                mysql.Errorhandler(ex.Message, ex.ToString, False, Jalverix.clglobal.GDPR_data)
            Finally
                ' Cleared in Finally, so rows from a failed insert are not sent again on the next
                ' call; the error above is logged in tblerrors with those rows as its statement.
                Jalverix.clglobal.GDPR_data = ""
            End Try
            ' The Catch handles every exception from the insert, so this close runs after both
            ' success and failure.
            mysql.close(dbconn)
        End If
    End Sub
    ''' <summary>
    ''' Strips all leading "+" characters first and then all leading zeros. For example, "+0031612"
    ''' becomes "0031612" and then "31612", and "0475123456" becomes "475123456". Because of this
    ''' order, "0+32" only loses its zero and returns "+32". Input made only of plus signs and zeros
    ''' returns an empty string.
    ''' </summary>
    Private Function fctSearchCallerid(ByVal lCallerid As String) As String
        fctSearchCallerid = lCallerid
        Do While fctSearchCallerid.StartsWith("+")
            fctSearchCallerid = fctSearchCallerid.Remove(0, 1)
            If fctSearchCallerid.Length = 0 Then
                Exit Do
            End If
        Loop
        Do While fctSearchCallerid.StartsWith("0")
            fctSearchCallerid = fctSearchCallerid.Remove(0, 1)
            If fctSearchCallerid.Length = 0 Then
                Exit Do
            End If
        Loop
    End Function

    ''' <summary>
    ''' Returns the fldcustomerid of a customer whose phone, fax or mobile field ends with the given
    ''' value, or 0 when none matches or the query fails. A caller id trimmed the way
    ''' fctSearchCallerid trims it matches stored numbers written with or without a country or trunk
    ''' prefix.
    ''' </summary>
    Private Function fctSearchCustomerFromCallerid(ByVal dbconn As ADODB.Connection, ByVal lCallerid As String) As Long
        fctSearchCustomerFromCallerid = 0
        Try
            Dim strsql As String
            Dim rs As ADODB.Recordset
            Dim strCallerid As String
            ' MySQL treats a backslash inside a string literal as an escape, so each backslash is
            ' doubled and each single quote is doubled, which keeps the value inside the quoted
            ' LIKE pattern.
            strCallerid = Replace(Replace(lCallerid, "\", "\\"), "'", "''")
            strsql = "select fldcustomerid from tblcustomerids" & _
                   " where fldphone1 like '%" & strCallerid & "'" & _
                   " or fldphone2 like '%" & strCallerid & "'" & _
                   " or fldfax1 like '%" & strCallerid & "'" & _
                   " or fldfax2 like '%" & strCallerid & "'" & _
                   " or fldmobile1 like '%" & strCallerid & "'" & _
                   " or fldmobile2 like '%" & strCallerid & "';"
            rs = New ADODB.Recordset

            ' Only the first row returned is read. When several customers match, the one the
            ' server returns first is used, because the query has no ORDER BY.
            rs.Open(strsql, dbconn, , ADODB.LockTypeEnum.adLockOptimistic)
            If Not rs.EOF Then
                fctSearchCustomerFromCallerid = rs.Fields("fldcustomerid").Value
            End If
            rs.Close()
        Catch ex As System.Exception
            ' On an error the result keeps its initial 0, so the caller cannot tell a failed
            ' lookup from a lookup with no match.
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Function

    ''''$K   button mnSearchInvoice.click 

    Private Sub mnSearchInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSearchInvoice.Click
        Dim lInoiceID As Long
        Dim dbconnection As ADODB.Connection
        Try
            If LoggedOn Then
                ' A zero result is treated as no invoice chosen, and no database connection is
                ' opened.
                lInoiceID = PR.SelectInvoice()
                If Not lInoiceID = 0 Then
                    ' The connection is opened only for ShowInvoice and is closed in the inner
                    ' Finally even if showing the invoice fails.
                    dbconnection = mysql.open()
                    Try
                        Mainform.ShowInvoice(dbconnection, lInoiceID)
                    Finally
                        mysql.close(dbconnection)
                    End Try
                End If
            End If
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'mnSearchInvoice_Click
    ''''$>

    ''''$K   button mnSearchcustomer.click 

    Private Sub mnSearchcustomer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnSearchcustomer.Click
        Dim lCustomerid As Long
        Dim dbconnection As ADODB.Connection

        ' Unlike the invoice search, the connection is opened before the logon check, so it is
        ' opened and closed even when no one is logged on. It is opened outside the Try, so a
        ' failure here is not passed to Errorhandler.
        dbconnection = mysql.open()
        Try
            If LoggedOn Then
                lCustomerid = CM.GetCustomerID()
                If Not lCustomerid = 0 Then
                    ShowCustomer(dbconnection, lCustomerid)
                End If
            End If
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            mysql.close(dbconnection)
        End Try
    End Sub 'mnSearchcustomer_Click
    ''''$>

    ''''$K   Menupunt Reservaties.click
    Private Sub ReservatieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReservatieToolStripMenuItem.Click

        ' The call runs before the logon check, so it happens whatever the logon state, and its
        ' result is discarded.
        Dim dummy = isReservationOnScreen(10000)
        If LoggedOn Then
            PRReservation()
        End If

    End Sub 'ReservatieToolStripMenuItem_Click
    ''''$>


    ''''$K   Roept reservatiescherm op
    Private Sub PRReservation()
        Try
            ' Passes reservation id 0. Any exception is reported here instead of reaching the menu
            ' handler.
            ShowReservation(0)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'PRReservation
    ''''$>


#End Region

#Region " Setup Menu "

    ''''$K   Roept tarievenscherm op
    Private Sub TarievenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TarievenToolStripMenuItem.Click
        Try
            ' Each click creates a new instance, so several tariff windows can be open at once.
            ' MdiParent is set before Show so the form opens inside this window.
            Dim frmTariff As New EvleVan.frmTariff
            frmTariff.MdiParent = Me
            frmTariff.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'TarievenToolStripMenuItem_Click
    ''''$>

    ''''$V   Roept energiescherm op
    Private Sub EnergieToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergieToolStripMenuItem.Click
        Try
            Dim frmenergy As New EvleVan.frmEnergy, dbconn As ADODB.Connection
            frmenergy.MdiParent = Me
            ' The wait cursor covers the time spent loading values. The Finally resets it and
            ' closes the connection even if LoadValues throws, and in that case the form is never
            ' shown.
            Cursor = Cursors.WaitCursor
            dbconn = mysql.open

            Try
                frmenergy.LoadValues(dbconn)
            Finally
                mysql.Close(dbconn)
                Cursor = Cursors.Default
            End Try
            ' Show comes after the connection is closed, so the energy form must not need the
            ' connection once LoadValues has returned.
            frmenergy.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''''$V   Roept energiescherm op in uitzonderingsfunctie
    Private Sub EnergieToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnergieToolStripMenuItem1.Click
        Try
            Dim frmenergyforall As New ZallaLio.frmEnergyForAll, dbconn As ADODB.Connection
            frmenergyforall.MdiParent = Me
            Cursor = Cursors.WaitCursor
            dbconn = mysql.open
            Try
                ' Unlike the energy screen above, this form is shown before it is loaded, so it is
                ' already visible while LoadForAll runs on the open connection.
                frmenergyforall.Show()
                frmenergyforall.LoadForAll(dbconn, CM.GetRegister("energy", "forreservation", "255"))
            Finally
                mysql.Close(dbconn)
                Cursor = Cursors.Default
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''''$V   Laadt reservatieformulier
    Public Sub LoadReservation(ByVal dbconn As ADODB.Connection, ByVal lReservationid As Long)
        Try

            ' Sets the wait cursor on Mainform and writes a status text. DoEvents lets both
            ' repaint before the load blocks the UI thread.
            Mainform.Cursor = Cursors.WaitCursor
            lblStatus.Text = "Loading ..."
            Application.DoEvents()

            Dim Frmreservation As ZenneRo.frmReservation
            ' The reservation screen comes from GetReservationScreen rather than being created
            ' here, and the given connection is used to fill it.
            Frmreservation = GetReservationScreen()
            Frmreservation.LoadReservation(dbconn, lReservationid)

            ' Mainform's cursor and the status text are reset only on the success path. After an
            ' error, the Finally resets only this form's cursor, and the label keeps "Loading
            ' ...".
            Mainform.Cursor = Cursors.Default

            lblStatus.Text = "....."
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub 'LoadReservation
    ''''$>
    Public Sub LoadCustomer(ByVal dbconn As ADODB.Connection, ByVal lcustomerid As Long)
        Try
            Cursor = Cursors.WaitCursor
            ' The customer form is filled before Show, so if LoadCustomer throws, the form is
            ' never shown and the cursor is still reset in the Finally.
            Dim frmCustomer As New ZenneRo.frmCustomer
            frmCustomer.MdiParent = Me

            frmCustomer.LoadCustomer(dbconn, lcustomerid)

            frmCustomer.Show()


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        Finally
            Cursor = Cursors.Default
        End Try
    End Sub 'LoadCustomer

    ''''$V   Roept Producten-scherm op
    Private Sub ProductenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ProductenToolStripMenuItem.Click
        Try
            Dim frmProducts As New EvleVan.frmProducts
            frmProducts.MdiParent = Me
            ' Same pattern as the other setup screens: a new MDI child is created on each click.
            frmProducts.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''''$V

    Private Sub LandenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LandenToolStripMenuItem.Click
        Try
            Dim frmCountry As New EvleVan.frmCountry
            frmCountry.MdiParent = Me
            frmCountry.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''''$K   Roept tekstverwerker op
    Private Sub TekstVerwerkerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TekstVerwerkerToolStripMenuItem.Click
        Try

            Dim editor As New ValdeNia.editor
            ' The editor object is not made an MDI child. simpleEditor is called on it directly.
            editor.simpleEditor()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'TekstVerwerkerToolStripMenuItem_Click
    ''''$>

    ''''$K   Roept document-instelligen op
    Private Sub DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DToolStripMenuItem.Click
        Try

            Dim editor As New ValdeNia.editor
            ' Uses the same editor class as the word processor entry but calls SetupEditor on it.
            editor.SetupEditor()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'DToolStripMenuItem_Click
    ''''$>

    ''''$W   roept labels scherm open
    Private Sub LabelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LabelsToolStripMenuItem.Click
        Try
            Dim FTicket As New EvleVan.frmLabels
            FTicket.MdiParent = Me
            FTicket.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub

    ''''$W   Print labels 
    Private Sub PrintLabelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintLabelsToolStripMenuItem.Click
        Dim PrintPreview As JalveRix.clPrintPreview
        Dim arrLong() As Long
        Dim dbconnection As ADODB.Connection
        Try
            PrintPreview = New JalveRix.clPrintPreview
            ' The whole array of ids from CM.getCustomerIDs is passed to PrintLabels in one call.
            ' The connection is opened only after the ids have been obtained.
            arrLong = CM.getCustomerIDs()


            dbconnection = mysql.open()
            Try
                PrintPreview.PrintLabels(dbconnection, arrLong)
            Finally
                mysql.Close(dbconnection)
            End Try
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub


    ''''$K   Roept ticket-instellingen scherm op
    Private Sub TicketPrinterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TicketPrinterToolStripMenuItem.Click
        Try
            Dim FTicket As New EvleVan.frmTicket
            FTicket.MdiParent = Me
            FTicket.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'TicketPrinterToolStripMenuItem_Click
    ''''$>


    ''''$V   Opent de kassalade
    Private Sub OpenKassaladeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenKassaladeToolStripMenuItem.Click
        Try
            Dim PrintPreview As JalveRix.clPrintPreview
            ' The drawer is opened only when someone is logged on. Otherwise the click does
            ' nothing.
            If LoggedOn Then
                PrintPreview = New JalveRix.clPrintPreview
                PrintPreview.OpenDrawer()
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub 'OpenKassaladeToolStripMenuItem_Click

    ''''$>

    ''''$S   Print enveloppes zonder adres  
    Private Sub EnveloppeszonderAdresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnveloppeszonderAdresToolStripMenuItem.Click
        Dim dbconnection As ADODB.Connection
        Try
            ' ST2(187) holds the document id passed to PrintDocument. Zero or a negative value
            ' shows the warning instead, and the text is taken from _TL(240) when _ML is set or
            ' from the Dutch fallback otherwise.
            If ST2(187) > 0 Then
                Dim letter As ValdeNia.editor
                Dim filename As String
                letter = New ValdeNia.editor
                filename = ""
                dbconnection = mysql.open()
                Try
                    ' Customer id 0 is passed. The file name returned by PrintDocument is kept so
                    ' that Printdoc is disposed only when a non-empty name came back.
                    filename = letter.PrintDocument(dbconnection, CLng(ST2(187)), 0, , , filename)
                    Application.DoEvents()
                Finally
                    mysql.Close(dbconnection)
                End Try
                If filename.Length > 0 Then
                    Printdoc.Dispose()
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(240), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        ' st2(187) = sjabloon letter ->actie M
    End Sub
    ''''$S   Print enveloppes met adres van alle locaties
    Private Sub EnveloppesmetAdresToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EnveloppesmetAdresToolStripMenuItem.Click
        Dim dbconnection As ADODB.Connection
        Try
            If ST2(187) > 0 Then


                Dim arrLong() As Long
                Dim letter As ValdeNia.editor
                Dim filename As String
                Dim lCustomer As Long

                letter = New ValdeNia.editor
                arrLong = CM.getCustomerIDs()
                filename = ""
                dbconnection = mysql.open()
                Try
                    ' One document per customer id. The file name returned by each call is passed
                    ' into the next, and DoEvents keeps the UI responsive between documents. An
                    ' empty array makes no calls, so filename stays empty and Printdoc is not
                    ' disposed.
                    For Each lCustomer In arrLong
                        filename = letter.PrintDocument(dbconnection, CLng(ST2(187)), lCustomer, , , filename)
                        Application.DoEvents()
                    Next
                Finally
                    mysql.Close(dbconnection)
                End Try
                ' Disposal happens after the connection is closed and only if at least one call
                ' returned a non-empty file name.
                If filename.Length > 0 Then
                    Printdoc.Dispose()
                End If
            Else
                MessageBox.Show(IIf(_ML, _TL(240), "Enveloppe document is niet ingesteld."), IIf(_ML, _TL(17), "Waarschuwing"), MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
        ' st2(187) = sjabloon letter ->actie M
    End Sub
    ''''$W   Roept instelling logies op
    Private Sub LogementsficheToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LogementsficheToolStripMenuItem.Click
        Try
            Dim frmLogement As New EvleVan.frmLogement
            frmLogement.MdiParent = Me
            frmLogement.Show()
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString)
        End Try
    End Sub
    ''''$>
#End Region

#Region " TCP functions "


    ''' <summary>
    ''' Runs as a background loop. Each pass sleeps about one second, and every 301st pass rebuilds
    ''' the camera allow list. The loop stops only when an exception escapes the inner Try.
    ''' </summary>
    Private Sub HandlePlateRecognition()
        Dim strL As Boolean = True
        ' Starting at 290 makes the first refresh happen on the 11th pass, when iI reaches 301,
        ' which is about 11 seconds after start. After each refresh it restarts from 0, so later
        ' refreshes come every 301 passes, about five minutes at 995 ms per pass plus the time the
        ' work takes.
        Dim iI As Integer = 290
        Dim strprevious As String = ""
        Dim iStart As Integer
        Try
            Do While strL
                iStart = 1
                iI += 1


                Threading.Thread.Sleep(995)
                ' Only this branch touches the database and the network. All other passes just
                ' sleep.
                If iI > 300 Then
                    iI = 0
                    Dim dbconnection As ADODB.Connection = Nothing
                    Try
                        dbconnection = mysql.open
                        ' fields: plate
                        Dim strsql As String
                        ' Collects fldcarid1, fldcarid2 and fldcarid3 of customers with a
                        ' reservation active now, plus every plate in tblglobalplates. The window
                        ' is widened by ST2(293) hours on the begin date and ST2(294) hours on the
                        ' end date. For example, with -2 and 3 a stay from 14:00 to 18:00 counts
                        ' from 12:00 to 21:00. UNION drops duplicate plates and empty ones are
                        ' excluded. In MySQL the final ORDER BY sorts the whole union, so an
                        ' unchanged set of plates produces an identical string.
                        strsql = "select fldcarid1 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation" &
                           "                                                                                          where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" &
                           "                                                                                         and now() < date_add(fldenddate,interval " & ST2(294) & " hour))" &
                           "                                               and fldcarid1 <> ''" &
                           " " &
                           " UNION select fldcarid2 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation" &
                           "                                                                                          where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" &
                           "                                                                                          and now() < date_add(fldenddate,interval " & ST2(294) & " hour))" &
                           " " &
                           " and fldcarid2 <> ''" &
                           " " &
                           " UNION " &
                           "  select fldcarid3 as plate from tblcustomerids where fldcustomerid in (select fldcustomer from tblreservation" &
                           "                                                                                           where now() > date_add(fldbegindate, interval " & ST2(293) & " hour)" &
                           "                                                                                           and now() < date_add(fldenddate,interval " & ST2(294) & " hour))" &
                           "  and fldcarid3 <> ''" &
                        "  UNION select fldplate as plate from tblglobalplates group by plate order by plate;"
                        ' gecombineerd met nummerplaat lijst van property management

                        Dim strmessage As String
                        ' The allow list is built as plain text. A query with no rows still
                        ' produces an empty bw_list, which is compared and posted like any other
                        ' list.
                        strmessage = "<?xml version=""1.0"" encoding=""utf-8""?><bw_list mode=""allow"">"
                        Dim rs As New ADODB.Recordset
                        rs.Open(strsql, dbconnection, , ADODB.LockTypeEnum.adLockReadOnly)


                        While Not rs.EOF()
                            ' Each plate becomes one <s> element, in the sorted order of the
                            ' query.
                            strmessage += "<s>" & rs.Fields("plate").Value & "</s>"
                            rs.MoveNext()
                        End While
                        rs.Close()
                        strmessage += "</bw_list>"

                        ' Posts only when the list differs from the last one built. strprevious is
                        ' set only when every post succeeds, so a failed post is retried on the
                        ' next refresh.
                        Dim bPosted As Boolean = True
                        ' Comparing the full XML text avoids reposting an identical list every
                        ' five minutes.
                        If Not strprevious = strmessage Then
                            Dim strMonitor, strReader As String()

                            ' ST3(249) and ST3(250) are semicolon-separated entries. Field 0 is
                            ' the name shown in status messages, field 1 the host, field 3 the
                            ' login and field 4 the password. Fields 3 and 4 may be left out
                            ' when the camera needs no login.
                            strMonitor = Split(ST3(249), ";")
                            strReader = Split(ST3(250), ";")
                            ' An entry needs at least two semicolon-separated fields before field
                            ' 1, the host, can be read. An empty or single-field setting skips
                            ' this device.
                            If strMonitor.Length > 1 Then
                                If Not strMonitor(1) = "" Then
                                    Dim hMonitor As Chilkat.Http
                                    Dim bMonitor As Boolean = False
                                    Dim strURL As String
                                    hMonitor = New Chilkat.Http()
                                    ' UnlockComponent is called on each new Chilkat.Http object
                                    ' before it is configured and used for the post.
                                    bMonitor = hMonitor.UnlockComponent("CHILKAT_UNLOCK_CODE")
                                    hMonitor.SetRequestHeader("Content-Type", "text/xml")
                                    If strMonitor.Length > 3 AndAlso Not strMonitor(3) = "" Then
                                        hMonitor.Login = strMonitor(3)
                                    End If
                                    If strMonitor.Length > 4 AndAlso Not strMonitor(4) = "" Then
                                        hMonitor.Password = strMonitor(4)
                                    End If
                                    ' Posts over plain http to a fixed path on the configured
                                    ' host.
                                    strURL = "http://" & strMonitor(1) & "/local/fflprapp/allow_list.cgi"
                                    Dim resp As Chilkat.HttpResponse
                                    resp = hMonitor.PostXml(strURL, strmessage, "utf-8")
                                    ' A failed post adds a timestamped status line naming the
                                    ' device from field 0, and clears bPosted so the list is sent
                                    ' again at the next refresh.
                                    If Not hMonitor.LastMethodSuccess Then

                                        lstStatusMessages.Add(Now() & " : " & hMonitor.LastErrorText & "(" & strMonitor(0) & ")")
                                        bPosted = False
                                    End If
                                    hMonitor = Nothing
                                End If
                            End If
                            ' The second device is handled exactly like the first and
                            ' independently of it. A failure on either one blocks the update of
                            ' strprevious, so both are posted again next time.
                            If strReader.Length > 1 Then
                                If Not strReader(1) = "" Then
                                    Dim hReader As Chilkat.Http
                                    Dim bReader As Boolean = False
                                    Dim strURL As String
                                    hReader = New Chilkat.Http()
                                    bReader = hReader.UnlockComponent("CHILKAT_UNLOCK_CODE")
                                    hReader.SetRequestHeader("Content-Type", "text/xml")
                                    If strReader.Length > 3 AndAlso Not strReader(3) = "" Then
                                        hReader.Login = strReader(3)
                                    End If
                                    If strReader.Length > 4 AndAlso Not strReader(4) = "" Then
                                        hReader.Password = strReader(4)
                                    End If
                                    strURL = "http://" & strReader(1) & "/local/fflprapp/allow_list.cgi"
                                    Dim respReader As Chilkat.HttpResponse
                                    respReader = hReader.PostXml(strURL, strmessage, "utf-8")
                                    If Not hReader.LastMethodSuccess Then

                                        lstStatusMessages.Add(Now() & " : " & hReader.LastErrorText & "(" & strReader(0) & ")")
                                        bPosted = False
                                    End If
                                    hReader = Nothing
                                End If
                            End If
                        End If
                        ' strprevious changes only after a successful refresh, so a database error
                        ' or a failed post leaves the old value and forces another attempt.
                        If bPosted Then
                            strprevious = strmessage
                        End If

                    Catch ex As Exception
                        ' Catching here keeps the loop running after a database or network error.
                        ' Only a fixed status line is recorded, without the exception text.
                        lstStatusMessages.Add(Now() & " : fout database nummerplaat herkenning")

                    Finally
                        ' dbconnection stays Nothing when mysql.open itself fails, so it is closed
                        ' only if it was actually opened.
                        If dbconnection IsNot Nothing Then
                            mysql.Close(dbconnection)
                        End If
                    End Try
                End If

            Loop
        Catch ex As Exception

            ' Reached only when an exception escapes the pass itself. The message is stored in
            ' strStatusMessages and the sub returns, which ends the loop for good.
            strStatusMessages = ex.Message
        End Try
    End Sub 'HandlePlateRecognition

#End Region


End Class 'frmMain
