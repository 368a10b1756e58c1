' Database maintenance commands on the main form, each run from a menu item. Most handlers open
' one connection with mysql.open(True), run a fixed series of SQL statements and close it, and
' failures go to mysql.Errorhandler. The multi-table cleanups delete child rows through subqueries
' on a parent table, so the parent rows have to stay in place until the children are gone. The
' invoice routines also shift ids and invoice numbers down so that no gaps remain after a
' deletion.
Imports JalveRix
Imports ADODB
Imports VB = Microsoft.VisualBasic
Imports DraveZa
Imports MelteVik
Imports ValdeNia
Imports EvleVan
Imports Velsarix_Eid
Imports DormeRex
Imports System.Net.Mail
Imports ZallaLio
Imports ZenneRo
Imports CytaNo
Imports System.Threading.Thread
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    Private Sub ExucuteQueryToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles ExucuteQueryToolStripMenuItem.Click
        ' since  2.0.2.27 - 20151023
        ' to be used with caution
        Try

            ' Runs one SQL statement typed by the user. Cancelling the InputBox returns an empty
            ' string, so nothing runs.
            Dim sQry As String
            sQry = InputBox(VB.IIf(_ML = True, _TL(263), "Query :"), VB.IIf(_ML = True, _TL(264), "Geef een query om uit te voeren!"))
            ' InStr returns 0 when the text is absent, and False converts to 0. The statement
            ' therefore runs only if "tblconnections" appears nowhere in it, in any letter case.
            ' Otherwise it is skipped with no message.
            If sQry.Length > 0 Then
                If InStr(sQry, "tblconnections", CompareMethod.Text) = False Then
                    Dim conn As ADODB.Connection

                    conn = mysql.open(True)
                    ' The inner Try keeps SQL errors as a message box, so mysql.Close below is
                    ' still reached after a failed statement.
                    Try
                        conn.Execute(sQry)
                    Catch ex As Exception
                        MsgBox(ex.Message, MsgBoxStyle.Critical, VB.IIf(_ML = True, _TL(17), "Waarschuwing"))
                    End Try
                    mysql.Close(conn)

                End If
            End If
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub VerlopenReserveringenNaarStatusAfgewerktToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' since  2.0.4.19 - 20160720
        ' changed status for all old reservations (will not delete) in order to be sure that they will not become a start of a contract
        '
        Try

            Dim conn As ADODB.Connection

            conn = mysql.open(True)
            Try
                ' Marks reservations with a customer as status 6 when their end date is today or
                ' earlier. A reservation ending today is included because of the <=. Rows with
                ' fldcustomer 0 are left alone. The date is formatted as yyyy-MM-dd so it compares
                ' with the stored value as a date.
                conn.Execute(" UPDATE tblreservation SET fldStatus = " & 6 & " WHERE fldEndDate <= '" & VB.Format(Now.Date, "yyyy-MM-dd") & "' AND tblreservation.fldcustomer <> 0;")
            Finally
                mysql.Close(conn)
            End Try


        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub OpruimenVanDeMeterstandenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpruimenVanDeMeterstandenToolStripMenuItem.Click
        ' since  2.0.4.16 - 20160815
        ' to be used with caution
        ' te gebruiken in samenwerking met Velsarix
        Try
            Dim conn As ADODB.Connection

            conn = mysql.open(True)
            ' Removes energy readings and settings only for objects whose flddeleted is exactly 1.
            ' The object rows themselves stay.
            conn.Execute("delete from tblenergydata where fldobjectid IN (select fldobjectid from tblobjects where tblobjects.flddeleted = 1);")
            conn.Execute("delete from tblenergysettings where fldobjectid IN (select fldobjectid from tblobjects where tblobjects.flddeleted =1);")
            mysql.Close(conn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub OpruimenVanDeVerwijderdeKlantenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpruimenVanDeVerwijderdeKlantenToolStripMenuItem.Click
        ' since  2.0.4.12 - 20160815
        ' to be used with caution
        ' te gebruiken in samenwerking met Velsarix
        Try
            Dim conn As ADODB.Connection

            conn = mysql.open(True)
            ' History rows that are flagged deleted themselves go first. The later statements
            ' select by customer through tblcustomerids, whose rows are never deleted here, so
            ' each subquery sees the same set of customers.
            conn.Execute("delete from tblcustomerhistory where flddeleted <> 0;")
            conn.Execute("delete from tblcustomerhistory where tblcustomerhistory.fldcustomerid IN (select tblcustomerids.fldcustomerid from tblcustomerids where tblcustomerids.flddeleted <> 0);")
            conn.Execute("delete from tblcustomerlinked where tblcustomerlinked.fldcustomerid IN (select tblcustomerids.fldcustomerid from tblcustomerids where tblcustomerids.flddeleted <> 0);")
            conn.Execute("delete from tblcustomerletters where tblcustomerletters.fldcustomerid IN (select tblcustomerids.fldcustomerid from tblcustomerids where tblcustomerids.flddeleted <> 0);")
            conn.Execute("delete from tblcustomeraccountnumbers where tblcustomeraccountnumbers.fldcustomerid IN (select tblcustomerids.fldcustomerid from tblcustomerids where tblcustomerids.flddeleted <> 0 );")
            ' Contacts with fldindex 0 are kept even for deleted customers. Only the
            ' higher-indexed contacts are removed.
            conn.Execute("delete from tblcustomercontacts where tblcustomercontacts.fldindex > 0 and tblcustomercontacts.fldcustomerid in (select tblcustomerids.fldcustomerid from tblcustomerids where tblcustomerids.flddeleted <> 0);")
            mysql.Close(conn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub

    Private Sub OpruimenVanVerwijderdeReserveringenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles OpruimenVanVerwijderdeReserveringenToolStripMenuItem.Click
        ' since  2.0.4.08 - 20160815
        ' to be used with caution
        ' te gebruiken in samenwerking met Velsarix
        Try
            Dim conn As ADODB.Connection

            conn = mysql.open(True)
            ' Clears every child table of soft-deleted reservations. tblreservation is not
            ' touched, so the subquery returns the same ids for each of the seven statements.
            conn.Execute("delete from tblreservationfollowup where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationitems where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationobjectcomment where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationpayterm where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationplanning where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationproductqty where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")
            conn.Execute("delete from tblreservationproducts where fldreservationid in (select fldreservationid from tblreservation where flddeleted <> 0);")

            mysql.Close(conn)
        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub


    Private Sub AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles AfgewerkteReserveringenUitHetSysteemVerwijderenToolStripMenuItem.Click
        ' since  2.0.4.09 - 20160815
        ' to be used with caution
        ' alle afgewerkte reserveringen uit het systeem verwijderen
        ' te gebruiken in samenwerking met Velsarix
        ' note do NOT use this 

        'statusindex 
        '1 -	reservation
        '2 -	offer
        '4 -  contract (2.0.4.14)
        '8 -  demand -	- obsolete
        '16	-	realization - obsolete
        '32 - payment (since 2.64.27) obsolete
        '64 - after work - (since 2.64.29) obsolete
        'status symbols
        '1	-	In uitvoering
        '2	-	In opmaak
        '3	-	Gerealizeerd
        '4	-	Gefactureerd
        '5	-	Betaald
        '6	-	Afgewerkt
        '7	-	Verwijderd
        Try
            ' DefaultButton2 makes No the default answer, so pressing Enter does not start the
            ' deletion.
            If VB.MsgBox(VB.IIf(_ML = True, _TL(265), "Weet u zeker dat u alle afgewerkte reserveringen uit het systeem wilt verwijderen?"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, VB.IIf(_ML = True, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim conn As ADODB.Connection

                conn = mysql.open(True)
                Try
                ' Order matters. Each statement finds its rows through tblreservation with status
                ' 6, so the children are deleted and the invoice and ticket links set to 0 while
                ' those reservation rows still exist. The reservations themselves are deleted
                ' last. Deleting them earlier would leave every later subquery empty.
                conn.Execute("delete from tblreservationfollowup where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationitems where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationobjectcomment where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationpayterm where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationplanning where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationproductqty where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationproducts where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservationobjects where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                ' Invoices and tickets are kept but unlinked by setting fldreservationid to 0.
                ' This way they do not point at a removed reservation.
                conn.Execute("update tblinvoice set fldreservationid = 0 where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("update tblticket set fldreservationid = 0 where fldreservationid in (select fldreservationid from tblreservation where fldstatus = " & 6 & ");")
                conn.Execute("delete from tblreservation where fldstatus = " & 6 & ";")
                Finally
                    mysql.Close(conn)
                End Try
                ' Reached only when no statement threw, because an exception skips from Finally
                ' straight to the outer Catch.
                VB.MsgBox(VB.IIf(_ML = True, _TL(266), "De afgewerkte reserveringen werden uit het systeem verwijderd!"), MsgBoxStyle.Information, VB.IIf(_ML = True, _TL(17), "Waarschuwing"))

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)
        End Try

    End Sub

    ' functie mag enkel gebruikt worden door Velsarix
    Private Sub DeleteZeroinvoice()
        ' since  2.0.4.07 - 120160807
        ' to be used with caution
        ' te gebruiken in samenwerking met Velsarix
        ' can be used to eliminate all invoices with total = 0!!!
        Dim sLast As String = "start"

        ' sLast records progress, the invoice being handled and the last step number reached. It
        ' is appended to the error message, so a failure shows how far the deletion got.
        Try
            Dim sYear As String = InputBox("Geef jaartal", "Jaartal", Str(Now.Year))
            ' A typed year passes IsNumeric even with the leading space that Str adds. Any other
            ' text shows "geen jaartal" and nothing runs.
            If IsNumeric(sYear) = True Then
                Dim iYear As Integer = CInt(sYear)
                ' Invoices are read from the highest number down. Renumbering only lowers numbers
                ' above the deleted one, so the rows still to come in the loop keep the numbers
                ' that were read.
                Dim sSql As String = "select fldinvoiceid,fldinvoicenumber from tblinvoice where fldinvoiceyear = " & iYear & " order by fldinvoicenumber desc;"
                Dim rs As New ADODB.Recordset
                Dim conn As ADODB.Connection
                conn = mysql.open(True)
                Try
                rs.Open(sSql, conn)
                sLast = "10"
                Do While Not rs.EOF = True
                    Dim dTotal As Double = CM.GetInvoiceTotal(conn, CLng(rs.Fields("fldinvoiceid").Value))
                    ' Only a total of exactly 0 leads to deletion.
                    If dTotal = 0 Then
                        Dim iID As Long
                        Dim iNr As Long = CLng(rs.Fields("fldinvoicenumber").Value)
                        iID = CLng(rs.Fields("fldinvoiceid").Value)
                        sLast = "invoicenumber " & iNr & " id = " & iID
                        ' The invoice, its detail lines and its payments are deleted. Then every
                        ' higher id in four tables is lowered by one so that no gap remains. For
                        ' example, deleting id 57 makes 58 into 57 and 59 into 58.
                        conn.Execute(" DELETE FROM tblinvoice WHERE fldInvoiceid = " & iID & " ;")
                        sLast &= vbLf & " 20"
                        conn.Execute(" DELETE FROM tblinvoicedetail WHERE fldInvoiceid = " & iID & " ;")
                        sLast &= vbLf & " 30"
                        conn.Execute(" DELETE from tblinvoicepayment where fldinvoiceid = " & iID & ";")
                        ' In MySQL, ORDER BY with ascending ids makes each row move into the id
                        ' just freed, so a unique key on fldinvoiceid does not collide during the
                        ' shift.
                        conn.Execute(" update tblinvoice set fldinvoiceid = fldinvoiceid -1 where fldinvoiceid > " & iID & " order by fldinvoiceid;")
                        sLast &= vbLf & " 40"
                        conn.Execute(" update tblinvoicedetail set fldinvoiceid = fldinvoiceid - 1 where fldinvoiceid > " & iID & " order by fldinvoiceid;")
                        sLast &= vbLf & " 50"
                        conn.Execute(" update tblinvoicepayment set fldinvoiceid = fldinvoiceid - 1 where fldinvoiceid > " & iID & ";")
                        sLast &= vbLf & " 60"
                        conn.Execute(" update tblenergydata set fldinvoiceid = fldinvoiceid - 1 where fldinvoiceid > " & iID & ";")
                        sLast &= vbLf & " 70"
                        ' MySQL raises an auto_increment set below the current maximum to maximum
                        ' plus one. The next new invoice therefore continues directly after the
                        ' last id.
                        conn.Execute(" ALTER TABLE tblinvoice auto_increment = 0;")
                        sLast &= vbLf & " 80"
                        ' Invoice numbers of the same year above the deleted one drop by one.
                        ' Deleting number 12 turns 13 into 12.
                        conn.Execute(" update tblinvoice set fldinvoicenumber = fldinvoicenumber - 1 where fldinvoiceyear = " & iYear & " and fldinvoicenumber > " & iNr & ";")
                        sLast &= vbLf & " 90"
                    End If

                    rs.MoveNext()
                Loop
                Finally
                    ' The recordset is closed only if it is open, because rs.Open may have thrown
                    ' before opening it.
                    If rs.State = ADODB.ObjectStateEnum.adStateOpen Then rs.Close()
                    mysql.Close(conn)
                End Try
                VB.MsgBox("ok")
            Else
                VB.MsgBox("geen jaartal")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message & vbLf & sLast, "WAARSCHUWING")

        End Try
    End Sub


    Private Sub LaatsteFactuurVerwijderenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles LaatsteFactuurVerwijderenToolStripMenuItem.Click
        ' since  2.0.4.07 - 120160807
        'uitgebreid 20220331
        Try
            Dim lID As Long
            If VB.MsgBox(VB.IIf(_ML = True, _TL(267), "Laatste factuur verwijderen?"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, VB.IIf(_ML = True, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim conn As ADODB.Connection

                conn = mysql.open(True)
                Try
                lID = 0
                Dim rs As New ADODB.Recordset

                ' MAX on an empty table returns one row holding NULL. The IsDBNull check keeps lID
                ' at 0 in that case.
                rs.Open(" SELECT MAX(fldInvoiceID) as LastID FROM tblinvoice ;", conn)
                If rs.EOF = False AndAlso Not VB.IsDBNull(rs.Fields("lastid").Value) Then
                    lID = CLng(rs.Fields("lastid").Value)
                End If
                rs.Close()
                ' rechten
                ' 20220331 - een factuur mag enkel verwijderd worden door wie hem uitgevoerd heeft of wie tot de admin crops behoort
                Dim b As Boolean = True
                ' These defaults cover a missing row. b stays True, so the delete is refused with
                ' the message about exported invoices.
                Dim sG As String = ""
                Dim iY As Integer = Now.Year
                ' The brackets are needed because In is a Visual Basic keyword.
                Dim [iN] As Integer = 1
                rs = New ADODB.Recordset
                rs.Open(" SELECT fldAccounting,fldinvoiceyear, fldinvoicenumber , fldgroupid,(select fldgroup from tblinvoicegroup where fldid = tblinvoice.fldgroupid) as fldgroup FROM tblinvoice WHERE fldInvoiceid = " & lID & ";", conn)
                If rs.EOF = False Then
                    b = CBool(rs.Fields("fldaccounting").Value)
                    ' A NULL group name makes CStr throw, which sends control to the outer handler
                    ' without deleting anything.
                    sG = CStr(rs.Fields("fldgroup").Value)
                    iY = CInt(rs.Fields("fldinvoiceyear").Value)
                    [iN] = CInt(rs.Fields("fldinvoicenumber").Value)
                End If
                rs.Close()

                ' The deletion happens only when a last invoice exists and its fldaccounting is
                ' false.
                If lID <> 0 And b = False Then
                    conn.Execute(" DELETE FROM tblinvoice WHERE fldInvoiceid = " & lID & " ;")
                    conn.Execute(" DELETE FROM tblinvoicedetail WHERE fldInvoiceid = " & lID & " ;")
                    ' Payments are kept but detached by setting their invoice id to 0.
                    conn.Execute(" UPDATE tblinvoicepayment SET fldInvoiceid = 0 WHERE fldInvoiceid = " & lID & " ;")
                    ' With the highest id removed, the auto_increment reset lets the next invoice
                    ' reuse that id.
                    conn.Execute("ALTER TABLE tblinvoice auto_increment = 0;")
                    VB.MsgBox("Factuur " & iY & "/" & [iN] & " uit factuurgroep " & sG & " werd verwijderd!", MsgBoxStyle.Information, VB.IIf(_ML = True, _TL(3044), "Laatste factuur verwijderen!"))
                Else
                    VB.MsgBox(VB.IIf(_ML = True, _TL(268), "De factuur kan niet verwijderd worden. Deze factuur werd reeds geëxporteerd"), MsgBoxStyle.Critical, VB.IIf(_ML = True, _TL(3044), "Laatste factuur verwijderen!"))
                End If

                Finally
                    mysql.Close(conn)
                End Try

            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub


    Private Sub VerlopenAgendapuntenVerwijderenToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles VerlopenAgendapuntenVerwijderenToolStripMenuItem.Click
        ' since  2.0.4.07 - 120160807
        Try
            If VB.MsgBox(VB.IIf(_ML = True, _TL(269), "Weet u zeker dat u alle agenda punten wilt verwijderen?"), MsgBoxStyle.Critical + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, VB.IIf(_ML = True, _TL(17), "Waarschuwing")) = MsgBoxResult.Yes Then
                Dim conn As ADODB.Connection

                conn = mysql.open(True)
                ' Deletes agenda rows whose fldfrom is before the database server's current time.
                ' Future items stay.
                conn.Execute("delete from tblagenda where fldfrom < now();")
                VB.MsgBox(VB.IIf(_ML = True, _TL(270), "Alle agenda punten werden uit de database verwijderd!"), MsgBoxStyle.Information, VB.IIf(_ML = True, _TL(17), "Waarschuwing"))
                ' The connection is closed only after the user dismisses the confirmation message.
                mysql.Close(conn)
            End If

        Catch ex As Exception
            mysql.Errorhandler(ex.Message, ex.ToString, True)

        End Try
    End Sub


End Class
