''' <summary>
''' Releases a scanned key card for every customer entry that holds it, keeping the database and the
''' customer files handled by rallalor.exe in step. For each matching tblkeys row, rallalor.exe is
''' run with "r" before the customer file is loaded and the badge removed, and with "w" after the
''' file is saved. The key row is then deleted. If that customer and index have no keys left,
''' rallalor.exe runs with "d" and one ended reservation of the customer is checked out. A single
''' connection serves every query of a scan.
''' </summary>
Public Class frmReleaseCards
    Dim mysql As New JalveRix.clMySQL
    Dim telnorex As New telnorex
    Private Sub btExit_Click(sender As Object, e As EventArgs) Handles btExit.Click
        Me.Close()
    End Sub

    Private Sub txtCard_TextChanged(sender As Object, e As EventArgs) Handles txtCard.TextChanged
        If txtCard.Text.EndsWith(vbLf) Then
            ' The scanner ends each read with Enter (CR LF, or LF alone under Mono); only then is
            ' the scan handled, with the line end cut off.
            Dim sCard As String = txtCard.Text.TrimEnd(vbCr, vbLf)
            txtCard.Clear()
            ' Leading zeros are stripped, so "000123" becomes "123". An all-zero scan becomes
            ' empty, and the loop ends on length 0.
            Do Until sCard.Length = 0
                If sCard.StartsWith("0") Then
                    sCard = sCard.Substring(1)
                Else
                    Exit Do
                End If
            Loop
            ' Only this escaped copy is placed in SQL literals. The raw number is still what
            ' DeleteBadge receives.
            Dim sCardSql As String = sCard.Replace("\", "\\").Replace("'", "''")
            Dim conn As ADODB.Connection = mysql.open("", "", "", "", True)
            Dim sSQL As String = "select fldcustomerid,fldcustomerindex  from tblkeys where fldkey ='" & sCardSql & "';"
            Dim rs As New ADODB.Recordset
            rs.Open(sSQL, conn)
            Do While Not rs.EOF
                sSQL = "select count(fldkey) from tblkeys where fldcustomerid = " & rs.Fields("fldcustomerid").Value & ";"
                ' The search key is the first 7 characters of the database name, a dash and the
                ' customer search string, cut to 20 characters. Both Substring calls throw if
                ' their source is shorter than that.
                Dim scardsearch As String = JalveRix.clGlobal.Database.Substring(0, 7) & "-" & telnorex.CreateCustomerSearch(rs.Fields("fldcustomerid").Value, rs.Fields("fldcustomerindex").Value)
                scardsearch = scardsearch.Substring(0, 20)

                Dim pProces As Process = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "r" & scardsearch)
                ' WaitForExit gives up after 5 seconds and the code carries on, so the file may be
                ' read before the "r" run has finished.
                pProces.WaitForExit(5000)

                Dim telnorexcustomer As New telnorex.TelnorexCustomer(scardsearch)
                telnorexcustomer.FromFile()
                telnorexcustomer.DeleteBadge(sCard)
                telnorexcustomer.ToFile()

                pProces = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "w" & scardsearch)
                pProces.WaitForExit(5000)

                ' Only the row for this customer, index and key is deleted; other keys of the
                ' customer stay.
                sSQL = "delete from tblkeys where fldcustomerid = " & rs.Fields("fldcustomerid").Value & " and fldcustomerindex = " & rs.Fields("fldcustomerindex").Value & " and fldkey = '" & sCardSql & "';"
                conn.Execute(sSQL)
                mysql.addErrTransaction(conn, "DELETE KEY => frmreleasecards.txtcard.savekeys", sSQL)
                sSQL = "select count(fldkey) as qty from tblkeys where fldcustomerid = " & rs.Fields("fldcustomerid").Value & " and fldcustomerindex = " & rs.Fields("fldcustomerindex").Value & ";"
                'Checking to delete the user if there are no other keys
                Dim rsx As New ADODB.Recordset
                rsx.Open(sSQL, conn)
                Dim bdeleted As Boolean = False
                ' A count of zero means this card was the last key for the customer and index, so
                ' the external delete runs and the reservation step below is unlocked.
                If rsx.Fields("qty").Value = 0 Then
                    pProces = Process.Start(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rallalor.exe"), "d" & scardsearch)
                    pProces.WaitForExit(5000)
                    bdeleted = True
                End If
                rsx.Close()
                'Find reservation for this customer for releasing the reservation
                If bdeleted = True Then
                    ' This picks one non-deleted reservation ending today or earlier. With no
                    ' ORDER BY, which one is returned when several match is not fixed.
                    sSQL = "select fldreservationid, " & _
                    "ifnull((select sum(fldnights*fldqty*fldsum) from tblreservationproducts where tblreservationproducts.fldreservationid = tblreservation.fldreservationid),0) as calculation, " & _
                    "ifnull((select sum(fldnights*fldprice*fldqty) from tblinvoice left join tblinvoicedetail on tblinvoice.fldinvoiceid = tblinvoicedetail.fldinvoiceid where tblinvoice.fldreservationid = tblreservation.fldreservationid),0) as invoiced, " & _
                    "ifnull((select sum(fldsum) from tblinvoicepayment where fldreservationid = tblreservation.fldreservationid),0) as payed, " & _
                    "ifnull((select sum(fldqty*fldprice) from tblguarantees where fldreservationid = tblreservation.fldreservationid),0) as guarantee " & _
                    "from tblreservation  where fldcustomer = " & rs.Fields("fldcustomerid").Value & " and flddeleted = 0 and fldenddate <= '" & Format(Now, "yyyy-MM-dd") & "' limit 1;"
                    rsx.Open(sSQL, conn)
                    If rsx.EOF = False Then
                        ' The reservation is updated whatever its balance; the balance only
                        ' decides whether it is also opened.
                        conn.Execute("update tblreservation set fldinout = 2, fldstatus = " & 6 & " where fldreservationid = " & rsx.Fields("fldreservationid").Value & ";")
                        ' For example, calculation 100, invoiced 0 and payed 150 gives 100 < 150,
                        ' so the reservation opens. Any guarantee above 0 opens it too.
                        If rsx.Fields("calculation").Value + rsx.Fields("invoiced").Value < rsx.Fields("payed").Value Or rsx.Fields("guarantee").Value > 0 Then
                            'starting checkout to calculate costs
                            JalveRix.clGlobal.Mainform.showreservation(rsx.Fields("fldreservationid").Value)
                        End If
                    End If
                    rsx.Close()
                End If
                rs.MoveNext()
            Loop
            rs.Close()
            ' The connection is closed only after every matching key row has been processed.
            mysql.Close(conn)
        End If
    End Sub

    Private Sub frmReleaseCards_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
