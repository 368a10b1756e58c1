' Menu handlers for the main MDI form. Most open a child form parented to this form, run an export
' or lookup object, or open a web page, and route exceptions to mysql.Errorhandler. The two purge
' handlers at the end take a cut-off year from an input box and check it against the current year.
' After a confirmation dialog, they open one connection from mysql.open and delete dependent rows
' before the parent rows, because the subqueries that find those rows read the parent table. The
' connection is closed in Finally, even when a statement fails.
Imports System
Imports System.Math
Imports ADODB
Imports JalveRix
Imports ZenneRo
Imports ZallaLio
Imports EvleVan
Imports DormeRex
Imports MelteVik
Imports CytaNo
Imports ValdeNia
Imports Velsarix_Eid
Imports DraveZa
Imports System.Xml
Partial Public Class frmMain

    Inherits System.Windows.Forms.Form

    Private Sub ExporterenNaarWingsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExporterenNaarWingsToolStripMenuItem.Click
        ' Non-modal child window: setting MdiParent before Show keeps it inside this form's client
        ' area.
        Dim F As New frmExportWings
        F.MdiParent = Me
        F.Show()
    End Sub

    Private Sub OverzichtGeëxporteerdeFacturenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OverzichtGeëxporteerdeFacturenToolStripMenuItem.Click
        Try
            Dim F As New frmExportedInvoices
            F.MdiParent = Me
            F.Show()
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub MaakXMLExportficheLuxemburgToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MaakXMLExportficheLuxemburgToolStripMenuItem.Click
        ' Nothing is exported unless the user answers Yes.
        If MessageBox.Show("Export XML maken. Deze wordt in de map ""mijn documenten"" opgeslagen.", "Waarschuwning", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            Dim F As New ExportFicheLU
            F.ExportXML()
        End If
    End Sub

    Private Sub CATConnectionbeheerSleutelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CATConnectionbeheerSleutelsToolStripMenuItem.Click
        Dim F As New frmCATkeys
        ' Parent is the shared main form from clGlobal rather than Me, so the window can be opened
        ' the same way from code outside this form.
        F.MdiParent = clGlobal.Mainform
        ' LoadKeys must run before Show so the list is filled when the form first paints.
        F.LoadKeys(0)
        F.Show()
    End Sub

    Private Sub CATConnectieSchermToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CATConnectieSchermToolStripMenuItem.Click
        clGlobal.CATCONNECTION.show()
    End Sub

    Private Sub DalnorioExporteerAlleKlantenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DalnorioExporteerAlleKlantenToolStripMenuItem.Click
        Try
            Dim C As New Dalnorio
            C.CopyAllClients()
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub OntbijtenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OntbijtenToolStripMenuItem.Click
        Try
            Dim F As New frmListBreakfast
            F.MdiParent = clGlobal.Mainform
            F.Show()
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub CATKaartenOpwaarderenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CATKaartenOpwaarderenToolStripMenuItem.Click
        Try
            Dim F As New frmCATPayments
            ' checkopen is set before ShowDialog, because the modal form reads its fields while it
            ' loads.
            F.checkopen = True
            F.ShowDialog()
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
        End Try
        
    End Sub

    Private Sub CATZoekReserveringViaKaartToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CATZoekReserveringViaKaartToolStripMenuItem.Click
        Try
            ' A card id of zero skips the lookup and the connection entirely.
            Dim k As Long = clGlobal.CATCONNECTION.getcardid
            If k <> 0 Then
                Dim CN As ADODB.Connection = Nothing
                Dim RS As New ADODB.Recordset
                Try
                    ' Stays 0 when no key row matches, and getLastReservationfromCustomer is then
                    ' still called with 0.
                    Dim CUSTOMERID As Long = 0
                    CN = mysql.open("", "", "", "", True)
                    ' The numeric card id is compared as a quoted string against fldkey.
                    Dim SQL As String = "select fldcustomerid from tblkeys where fldkey = '" & k & "';"
                    RS.Open(SQL, CN, ADODB.CursorTypeEnum.adOpenForwardOnly, ADODB.LockTypeEnum.adLockReadOnly)
                    If Not RS.EOF Then
                        ' Only the first matching row is read on this forward-only, read-only
                        ' cursor.
                        CUSTOMERID = RS.Fields("fldcustomerid").Value
                    End If
                    RS.Close()
                    Dim x As Long = CM.getLastReservationfromCustomer(CUSTOMERID)
                    ShowReservation(x)
                Catch ex As Exception
                    mysql.Errorhandler(ex.Message, ex.ToString, False, "", 0, False, False)
                Finally
                    ' State is a bit mask, so the test is true only when the recordset is still
                    ' open, which happens when an exception fires before the Close above.
                    If (RS.State And ADODB.ObjectStateEnum.adStateOpen) <> 0 Then RS.Close()
                    ' CN stays Nothing if mysql.open threw, so Close is called only for a
                    ' connection that was opened.
                    If CN IsNot Nothing Then mysql.Close(CN)
                End Try
                
            End If
        Catch ex As System.Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub NederlandsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NederlandsToolStripMenuItem.Click
        Try
            ' The index-181 flag of clGlobal.ST1 gates all four language handlers. They differ
            ' only in the lg value (NL, FR, EN, DE) appended to the query string. The id comes
            ' from index 108 of clGlobal.ST3.
            If clGlobal.ST1(181) Then
                Dim URL As String
                URL = "http://www.catc.be/module/input.php?id=" & clGlobal.ST3(108) & "&lg=NL&source=0"
                OpenURL(URL)
            Else
                MsgBox("Web interface is niet geactiveerd!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Waarschuwing")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
        
    End Sub

    Private Sub FransToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FransToolStripMenuItem.Click
        Try
            If clGlobal.ST1(181) Then
                Dim URL As String
                URL = "http://www.catc.be/module/input.php?id=" & clGlobal.ST3(108) & "&lg=FR&source=0"
                OpenURL(URL)
            Else
                MsgBox("Web interface is niet geactiveerd!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Waarschuwing")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
        
    End Sub

    Private Sub EngelsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EngelsToolStripMenuItem.Click
        Try
            If clGlobal.ST1(181) Then
                Dim URL As String
                URL = "http://www.catc.be/module/input.php?id=" & clGlobal.ST3(108) & "&lg=EN&source=0"
                OpenURL(URL)
            Else
                MsgBox("Web interface is niet geactiveerd!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Waarschuwing")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
        
    End Sub

    Private Sub DuitsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DuitsToolStripMenuItem.Click
        Try
            If clGlobal.ST1(181) Then
                Dim URL As String
                URL = "http://www.catc.be/module/input.php?id=" & clGlobal.ST3(108) & "&lg=DE&source=0"
                OpenURL(URL)
            Else
                MsgBox("Web interface is niet geactiveerd!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "Waarschuwing")
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)

        End Try
        
    End Sub

    Private Sub SleutelsKaartenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SleutelsKaartenToolStripMenuItem.Click
    End Sub

    Private Sub EvalutieVanHetWeerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EvalutieVanHetWeerToolStripMenuItem.Click
        Dim F As New frmListWeather
        F.MdiParent = clGlobal.Mainform
        F.Show()
    End Sub

    Private Sub WeerToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeerToolStripMenuItem.Click
        Dim F As New frmSWeather
        F.MdiParent = clGlobal.Mainform
        F.Show()
    End Sub

    Private Sub StatusGewijzigdeKlantenResettenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StatusGewijzigdeKlantenResettenToolStripMenuItem.Click
        Dim SQL As String = ""
        Try
            If MessageBox.Show("Weet U zeker dat U de status voor gewijzigde klanten wilt resetten?", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Yes Then
                Dim CN As ADODB.Connection = mysql.open("", "", "", "", True)
                ' No WHERE clause, so the flag is cleared on every customer row in a single
                ' statement.
                SQL = "update tblcustomerids set fldmanualchanged = 0;"
                CN.Execute(SQL)
                mysql.Close(CN)
                MessageBox.Show("De status werd gewijzigd.", "MELDING", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End If
            
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

    Private Sub WeerToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WeerToolStripMenuItem1.Click
        ' Persists the toggle as "1" or "0" under this form's name, so the setting can be restored
        ' later. Then every MDI child named frmWeather is shown or hidden to match. Children with
        ' other names are untouched.
        CM.SaveRegister(Me.Name, "weathervisible", IIf(WeerToolStripMenuItem1.Checked, "1", "0"))
        For Each f As Form In Me.MdiChildren
            If f.Name = "frmWeather" Then
                If WeerToolStripMenuItem1.Checked Then
                    f.Show()
                Else
                    f.Hide()
                End If
            End If
        Next
    End Sub

    Private Sub OmzetPerMaandVolgensReserveringenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OmzetPerMaandVolgensReserveringenToolStripMenuItem.Click
        Dim F As New frmReturnByMonth
        F.MdiParent = Me
        F.Show()
    End Sub

    Private Sub OmzetPerDagVolgensReserveringenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OmzetPerDagVolgensReserveringenToolStripMenuItem.Click
        Dim F As New frmReturnByDay
        F.MdiParent = Me
        F.Show()
    End Sub

    Private Sub OmzetPerKwartaalVolgensReserveringenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OmzetPerKwartaalVolgensReserveringenToolStripMenuItem.Click
        Dim F As New frmReturnByMonth
        ' The monthly form is reused for quarters. blnByMonth must be set before Show so the form
        ' builds the quarterly view on load.
        F.blnByMonth = False
        F.MdiParent = Me
        F.Show()
    End Sub

    Private Sub OpruimenFacturenTotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpruimenFacturenTotToolStripMenuItem.Click
        Try
            ' The default cut-off is ten years back, kept as a string because it also seeds the
            ' InputBox. For a current year Y the default is Y-10.
            Dim LastYear As String = Now().AddYears(-10).Year
            Dim yr As Integer
            Dim CN As ADODB.Connection
            Dim SQL As String
            ' The string is converted for the numeric comparison against Y-3.
            If LastYear < Now.Year - 3 Then ' laatste jaar
                LastYear = InputBox("Jaar:", "Facturen verwijderen tot", LastYear)
                ' A non-numeric answer ends the method silently.
                If IsNumeric(LastYear) Then
                    yr = CInt(LastYear)
                    ' Only years at least four years old pass. With current year Y, Y-4 is
                    ' accepted and Y-3 is refused with the three-year message. The confirmation
                    ' defaults to No (Button2), so pressing Enter does not delete anything.
                    If yr < Now().Year - 3 Then
                        If MessageBox.Show("Weet U zeker dat U de facturen wilt verwijderen tot en met " & LastYear & "?" & ControlChars.Lf & "Deze bewerking is onomkeerbaar!", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                            ' The four statements run one by one on the same connection. If one
                            ' throws, Finally closes the connection, the rows already deleted stay
                            ' deleted, the success message is skipped, and the outer Catch reports
                            ' the error.
                            CN = mysql.open("", "", "", "", True)
                            Try
                            ' Payments, details and energy data are deleted first. Their subquery
                            ' finds invoice ids in tblinvoice, so deleting the invoices earlier
                            ' would leave those rows behind with no matching invoice. The limit is
                            ' inclusive: <= yr also removes the entered year itself.
                            SQL = "delete from tblinvoicepayment where fldinvoiceid in (select fldinvoiceid from tblinvoice where fldinvoiceyear <= " & yr & ");"
                            CN.Execute(SQL)
                            SQL = "delete from tblinvoicedetail where fldinvoiceid in(select fldinvoiceid from tblinvoice where fldinvoiceyear <= " & yr & ");"
                            CN.Execute(SQL)
                            SQL = "delete from tblenergydata where fldinvoiceid in(select fldinvoiceid from tblinvoice where fldinvoiceyear <= " & yr & ");"
                            CN.Execute(SQL)
                            ' The parent rows go last, once nothing that refers to them remains.
                            SQL = "delete from tblinvoice where fldinvoiceyear <= " & yr & ";"
                            CN.Execute(SQL)
                            Finally
                            mysql.Close(CN)
                            End Try
                            MessageBox.Show("Bewerking ok", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        End If
                    Else
                        MessageBox.Show("Facturen van de laatste 3 jaar kunnen niet verwijderd worden.", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            Else
                MessageBox.Show("Facturen van de laatste 3 jaar kunnen niet verwijderd worden.", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
        
    End Sub

    Private Sub OpruimenReserveringenTotToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpruimenAfgewerkteReserveringenToolStripMenuItem.Click
        Try
            ' Same default as the invoice purge (Y-10), but there is no pre-check here. Any year
            ' before the current one is accepted, so only the current year's reservations are
            ' protected. A future year or the current year ends the method without a message.
            Dim LastYear As String = Now().AddYears(-10).Year
            Dim yr As Integer
            Dim CN As ADODB.Connection
            Dim SQL As String
            Dim sqlwhere As String
            LastYear = InputBox("Jaar:", "Reserveringen verwijderen tot", LastYear)
            If IsNumeric(LastYear) Then
                yr = CInt(LastYear)
                If yr < Now().Year Then
                    ' The Button2 default again makes No the Enter-key answer.
                    If MessageBox.Show("Weet U zeker dat U de reserveringen wilt verwijderen tot en met " & LastYear & "?" & ControlChars.Lf & "Deze bewerking is onomkeerbaar!", "WAARSCHUWING", MessageBoxButtons.YesNo, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button2) = Windows.Forms.DialogResult.Yes Then
                        CN = mysql.open("", "", "", "", True)
                        Try
                        ' The subquery text is built once and spliced into every statement that
                        ' follows. It reads tblreservation, which is why the reservations
                        ' themselves are deleted only at the end.
                        sqlwhere = "(select fldreservationid from tblreservation where fldyear <= " & yr & ")"
                        SQL = "delete from tblagenda where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblguarantees where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' Payments not tied to an invoice (fldinvoiceid = 0) are removed together
                        ' with the reservation. This must run before the update below: once the
                        ' update has reset their reservation id to 0, this filter could no longer
                        ' find them.
                        SQL = "delete from tblinvoicepayment where fldinvoiceid = 0 and fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' Payments that belong to an invoice are kept. Only their reservation link
                        ' is cleared, so invoice records stay intact when old reservations are
                        ' purged.
                        SQL = "update tblinvoicepayment set fldreservationid = 0 where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblmails where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' Only notes of type 1 have fldlink matched against reservation ids. Notes
                        ' of other types are left alone, even when their link value happens to
                        ' equal a purged id.
                        SQL = "delete from tblnotes where fldtype = 1 and fldlink in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationfollowup where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationitems where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationobjectcomment where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationobjects where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationplanning where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationproductqty where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        SQL = "delete from tblreservationproducts where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' The schedule links through fldlinkedreservation rather than
                        ' fldreservationid.
                        SQL = "delete from tblschedule where fldlinkedreservation in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' Tickets are detached rather than deleted, the same way as invoiced
                        ' payments.
                        SQL = "update tblticket set fldreservationid = 0 where fldreservationid in " & sqlwhere & ";"
                        CN.Execute(SQL)
                        ' Deleting the parent rows last keeps the shared subquery valid for every
                        ' earlier statement.
                        SQL = "delete from tblreservation where fldyear <= " & yr & ";"
                        CN.Execute(SQL)
                        Finally
                        ' As with invoices, there is no rollback: a failure partway leaves the
                        ' earlier deletes and updates in place, and Finally still closes the
                        ' connection.
                        mysql.Close(CN)
                        End Try
                        MessageBox.Show("Bewerking ok", "Melding", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End If
                End If
            End If
            
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True, "", 0, False, False)
        End Try
    End Sub

End Class
